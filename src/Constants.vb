#Region "Compilation Options"
' Absolute Must!
Option Explicit On
Option Strict On

#End Region

Public Class Constants
    ''' <summary>
    ''' Private by default, so other code reaches this file only through the connection string
    ''' below.
    ''' </summary>
    Const DataPath As String = "MovieBoard.mdb"
    ''' <summary>
    ''' The Jet connection string's Data Source is a bare file name, not a full path.
    ''' </summary>
    Public Shared ReadOnly OleDbConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath
    Public Const STCDatabaseName As String = "RensaVanApplicationData.stc"
End Class
#Region "ROBO DOC"
#End Region

''' <summary>
''' What the legend window is opened for: picking a card's colour, or changing the colours and
''' meanings of the scheme.
''' </summary>
Public Enum LegendPurpose
    SelectSceneCardColor
    ChangeColorScheme
End Enum
