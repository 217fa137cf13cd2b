Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numbers the outcomes 0 to 4 in declared order, so Failed is 0 and the enum's default value;
    ''' being Private, only frmMain's own code can use it.
    ''' </summary>
    Private Enum VersionCheck
        Failed
        Equal
        DatabaseIsNewer
        DatabaseIsOlder
        DatabaseNotFound
    End Enum

End Class
