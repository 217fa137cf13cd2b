' Checks start-up in two cases. A new data folder gets an application database whose defaults read
' back from disk. A first start with no data folder set walks the new user through its dialogs and
' keeps the folder chosen in the file dialog.
Imports System.Linq
Imports MovieBoard

''' <summary>Start-up: a new user's first start, and the application database of a new data folder.</summary>
Public Class StartTests
    <Fact>
    Public Sub NewDataFolderGetsApplicationDatabaseThatReadsBack()
        OnUi(Sub()
                 Dim sFolder As String = NewDataFolder()
                 Assert.True(File.Exists(sFolder & "RensaVanApplicationData.stc"))

                 ' An empty DataSet before LoadDatabase makes the values below come from the file,
                 ' not from memory.
                 RensaVanMain.dbApplication = New DataSet
                 Run(Main, "LoadDatabase")
                 Assert.Equal("1.0.0", RensaVanMain.GetValueForProperty("DBVersion"))
                 Assert.Equal("None", RensaVanMain.GetValueForProperty("AutoSaveInterval"))
                 Assert.Equal(10, RensaVanMain.dbApplication.Tables("tblLegend").Rows.Count)
                 Assert.Equal(0, RensaVanMain.dbApplication.Tables("tblScreenPlay").Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub FirstStartKeepsTheChosenDataFolder()
        OnUi(Sub()
                 ' No trailing separator here; the test adds a forward slash itself and expects
                 ' the same string back from GetDatabasePath.
                 Dim sFolder As String = Path.Combine(Path.GetTempPath, "mbtests", Guid.NewGuid.ToString("N"))
                 Directory.CreateDirectory(sFolder)
                 ' An empty DataPath setting is what this test takes as a first start.
                 SaveSetting("RensaVan", "Settings", "DataPath", "")
                 RensaVanMain.dbApplication = New DataSet
                 ' The splash's Close button is enabled once the splash has come down.
                 Dim oSplash As New Timer With {.Interval = 50}
                 AddHandler oSplash.Tick, Sub()
                                              ' Only one splash is closed per tick.
                                              For Each f In Application.OpenForms.OfType(Of frmSplash).Where(Function(s) s.cmdClose.Enabled)
                                                  f.cmdClose.PerformClick()
                                                  Exit For
                                              Next
                                          End Sub
                 Dim oMain As New frmMain
                 Using d As New DialogDriver
                     ' Steps run in this order: the browser, the activation form's demo choice,
                     ' the file dialog with the database path, the message box, then help.
                     d.On(Of frmBrowser)(Sub(f) f.cmdAccept.PerformClick())
                     d.On(Of frmActivation)(Sub(f) f.cmdDemo.PerformClick())
                     d.AnswerFile(sFolder & "/" & Constants.STCDatabaseName).Answer("OK")
                     d.On(Of frmHelp)(Sub(f) f.cmdOK.PerformClick())
                     oSplash.Start()
                     ' Show runs start-up, which opens each dialog in turn; the timer and the
                     ' driver act while it runs, so every step is done by the time Show returns.
                     oMain.Show()
                     oSplash.Dispose()
                     Assert.Equal(0, d.Pending)
                     Assert.StartsWith("Enjoy your demo", d.Messages.Single)
                 End Using
                 Assert.Equal(sFolder & "/", RensaVanMain.GetDatabasePath())
                 Assert.True(File.Exists(sFolder & "/" & Constants.STCDatabaseName))
                 Assert.True(RensaVanMain.gbDemo)
                 oMain.Close()
             End Sub)
    End Sub
End Class
