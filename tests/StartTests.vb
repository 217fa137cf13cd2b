Imports MovieBoard

''' <summary>Start-up: the application database that a new data folder gets.</summary>
Public Class StartTests
    <Fact>
    Public Sub NewDataFolderGetsApplicationDatabaseThatReadsBack()
        OnUi(Sub()
                 Dim sFolder As String = NewDataFolder()
                 Assert.True(File.Exists(sFolder & "RensaVanApplicationData.stc"))

                 RensaVanMain.dbApplication = New DataSet
                 Run(Main, "LoadDatabase")
                 Assert.Equal("1.0.0", RensaVanMain.GetValueForProperty("DBVersion"))
                 Assert.Equal("None", RensaVanMain.GetValueForProperty("AutoSaveInterval"))
                 Assert.Equal(10, RensaVanMain.dbApplication.Tables("tblLegend").Rows.Count)
                 Assert.Equal(0, RensaVanMain.dbApplication.Tables("tblScreenPlay").Rows.Count)
             End Sub)
    End Sub
End Class
