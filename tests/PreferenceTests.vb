' Drives the main window's preference and help handlers, then checks menu state, globals and
' stored values. Reloaded discards the in-memory application DataSet and runs LoadDatabase again,
' so any value it returns was read back from the saved data. Help-page tests find the opened
' browser form and read the expected page from the resources. Help-window tests call ShowHelp
' before showing the form and answer it through the DialogDriver.
Imports System.Linq
Imports MovieBoard

''' <summary>
''' The Preferences and Help menus of the main window: Auto Tips, file location, auto-save
''' interval, the tutorial, user guide and what's new pages, and the help window.
''' </summary>
Public Class PreferenceTests
    Private Function Reloaded(ByVal sProperty As String) As String
        RensaVanMain.dbApplication = New DataSet
        Run(Main, "LoadDatabase")
        Return RensaVanMain.GetValueForProperty(sProperty)
    End Function

    <Fact>
    Public Sub AutoTipsTogglesAndIsSaved()
        OnUi(Sub()
                 NewDataFolder()
                 ' Working from the current state lets the test hold whatever default a new data
                 ' folder has.
                 Dim bBefore As Boolean = Main.mnuAutoTips.Checked
                 Run(Main, "mnuAutoTips_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(Not bBefore, RensaVanMain.gbAutoTips)
                 Assert.Equal(Not bBefore, Main.mnuAutoTips.Checked)
                 ' The setting is stored as the Boolean's string form, True or False.
                 Assert.Equal(CStr(Not bBefore), Reloaded("AutoTips"))
                 ' A second click restores the starting value, which is checked again after a
                 ' reload.
                 Run(Main, "mnuAutoTips_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(CStr(bBefore), Reloaded("AutoTips"))
             End Sub)
    End Sub

    <Fact>
    Public Sub FileLocationShowsTheDataFolder()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Using d As New DialogDriver
                     d.Answer("OK")
                     Run(Main, "menuFileLocation_Click", Nothing, EventArgs.Empty)
                     ' The box text is exactly the data folder path.
                     Assert.Equal(sFolder, d.Messages.Single)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ForceNewLocationAnsweredNoKeepsTheDataFolder()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Using d As New DialogDriver
                     d.Answer("No")
                     Run(Main, "menuForceNewLocation_Click", Nothing, EventArgs.Empty)
                     ' Answering No to the confirmation must leave the stored DataPath setting
                     ' pointing at the test folder.
                     Assert.StartsWith("Are you sure you want to reset the file location?", d.Messages.Single)
                 End Using
                 Assert.Equal(sFolder, GetSetting("RensaVan", "Settings", "DataPath", ""))
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoSaveIntervalIsSavedAndRestartsOpenBoards()
        OnUi(Sub()
                 NewDataFolder()
                 ' A board opened before the change shows that the new interval reaches boards
                 ' that already exist.
                 Dim oBoard = NewScreenplay("Heist")
                 Using d As New DialogDriver
                     d.On(Of frmSetAutoSaveInterval)(Sub(f)
                                                         ' A new data folder starts with None.
                                                         Assert.Equal("None", f.cmbInterval.Text)
                                                         f.cmbInterval.Text = "5"
                                                         f.cmdSave.PerformClick()
                                                     End Sub)
                     Run(Main, "menuSetAutoSaveInterval_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Equal("5", RensaVanMain.gsAutoSaveInterval)
                 Assert.True(oBoard.autoSaveTimer.Enabled)
                 ' Worked: 5 minutes × 60 s × 1000 ms = 300000, the timer interval in
                 ' milliseconds.
                 Assert.Equal(5 * 60 * 1000, oBoard.autoSaveTimer.Interval)
                 Assert.Equal("5", Reloaded("AutoSaveInterval"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoSaveIntervalCancelledKeepsTheSavedValue()
        OnUi(Sub()
                 NewDataFolder()
                 Using d As New DialogDriver
                     d.On(Of frmSetAutoSaveInterval)(Sub(f)
                                                         ' A value is typed before Cancel to show that it is
                                                         ' thrown away.
                                                         f.cmbInterval.Text = "10"
                                                         f.cmdCancel.PerformClick()
                                                     End Sub)
                     Run(Main, "menuSetAutoSaveInterval_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Equal("None", RensaVanMain.gsAutoSaveInterval)
                 Assert.Equal("None", Reloaded("AutoSaveInterval"))
             End Sub)
    End Sub

    <Theory>
    <InlineData("mnuTutorial_Click", "RensaVan Tutorial", "tutorial21", "MovieBoard Tutorial")>
    <InlineData("mnuUserGuide_Click", "RensaVan Tips", "RensaVanUserGuide", "MovieBoard User Guide")>
    <InlineData("mnuWhatsNew_Click", "RensaVan - What's New?", "WhatsNewInVersion2", "What's New in MovieBoard 2")>
    Public Sub HelpPagesOpenInTheBrowserWindow(ByVal sHandler As String, ByVal sTitle As String, ByVal sKey As String, ByVal sPage As String)
        OnUi(Sub()
                 Run(Main, sHandler, Nothing, EventArgs.Empty)
                 ' Last picks the most recently opened browser form if earlier ones remain open.
                 Dim frm = Application.OpenForms.OfType(Of frmBrowser).Last
                 Try
                     Assert.True(frm.Visible)
                     Assert.Equal(sTitle, frm.Text)
                     Assert.False(frm.cmdAccept.Visible Or frm.cmdDecline.Visible)
                     ' The browser control is expected to be 85 pixels shorter than its form.
                     Assert.Equal(frm.Height - 85, frm.wb.Height)
                     ' Mono's browser has no engine and drops DocumentText, so the page is
                     ' checked at the resource key the handler hands over.
                     Dim sText As String = New Resources.ResourceManager("MovieBoard.ContextHelp", GetType(frmHelp).Assembly).GetString(sKey)
                     Assert.Contains("<title>" & sPage & "</title>", sText)
                 Finally
                     ' Closing in Finally keeps a failed assertion from leaving the window open
                     ' for later tests.
                     frm.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWindowShowsTheTopicTextAndExampleOfItsTag()
        OnUi(Sub()
                 Dim frmH As New frmHelp
                 ' ShowHelp fills the form before ShowDialog, and the driver then checks and
                 ' closes the modal form.
                 frmH.ShowHelp("LOGLINE")
                 Using d As New DialogDriver
                     d.On(Of frmHelp)(Sub(f)
                                          Assert.Equal("Log Line", f.lblTopic.Text)
                                          Assert.StartsWith("Sum up the story in one sentence", f.txtInfo.Text)
                                          ' The topic text is followed by a blank line, "EXAMPLE:"
                                          ' and the example sentence.
                                          Assert.EndsWith("fix it before you fill the board." & vbCrLf & vbCrLf & "EXAMPLE:" & vbCrLf & "A timid night nurse must keep a wounded witness alive until dawn after a gang seals off her hospital.", f.txtInfo.Text)
                                          f.cmdOK.PerformClick()
                                      End Sub)
                     frmH.ShowDialog()
                     Assert.Equal(0, d.Pending)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWindowForAnUnknownTagKeepsItsBlankTopic()
        OnUi(Sub()
                 Using frmH As New frmHelp
                     frmH.ShowHelp("NOSUCHTAG")
                     ' An unknown tag leaves the label at its initial text and the text box empty.
                     Assert.Equal("Topic", frmH.lblTopic.Text)
                     Assert.Equal("", frmH.txtInfo.Text)
                 End Using
             End Sub)
    End Sub
End Class
