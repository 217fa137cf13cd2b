''' <summary>
''' The typed data set that the SceneCardReport table adapters fill: one table of scene cards and
''' one of screenplays.
''' </summary>
Partial Public Class SceneCardReport
    Inherits Global.System.Data.DataSet

    Partial Public Class tblSceneCardDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("tblSceneCard")
        End Sub
    End Class

    Partial Public Class tblScreenPlayDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("tblScreenPlay")
        End Sub
    End Class
End Class
