' Drives the main window's screenplay list and menus by calling its handlers through Run,
' answering each message box or form with DialogDriver. Every test starts from a new data folder,
' so the list holds only the screenplays the test makes. Where persistence matters, the test swaps
' in an empty DataSet and calls LoadDatabase, so the assertions read what was written to disk
' rather than what sat in memory.
Imports System.Linq
Imports MovieBoard

''' <summary>The screenplay list: New, Open, double-click, Delete, colours, About and Exit.</summary>
Public Class ScreenplayListTests
    <Fact>
    Public Sub NewScreenplayIsListedAndOnTheWindowMenu()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Assert.True(oBoard.Visible)
                 ' Fifteen cards, one per beat that NewScreenplay fills in.
                 Assert.Equal(15, oBoard.SceneCardCount)
                 ' The folder is new, so this screenplay is the list's only item.
                 Assert.Equal("Heist", Main.lsvScreenplays.Items(0).Text)
                 ' An open board gets a window menu entry that starts with its title; closing the
                 ' board hides it again.
                 Assert.True(Main.mnuScreenplay1.Visible)
                 Assert.StartsWith("Heist", Main.mnuScreenplay1.Text)
                 CloseBoard(oBoard)
                 Assert.False(Main.mnuScreenplay1.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosedScreenplayOpensAgainFromMenuAndDoubleClick()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 ' The ID proves that the board opened from the list is the same screenplay, not a
                 ' new one.
                 Dim nID As Integer = oBoard.ScreenPlayID
                 CloseBoard(oBoard)
                 SelectScreenplay("Heist")
                 Run(Main, "mnuFOpenScreenplay_Click", Nothing, EventArgs.Empty)
                 oBoard = Application.OpenForms.OfType(Of frmMovieBoard).Single
                 Assert.Equal(nID, oBoard.ScreenPlayID)
                 Assert.Equal(15, oBoard.SceneCardCount)
                 ' A second open brings the same board forward.
                 Run(Main.lsvScreenplays, "OnDoubleClick", EventArgs.Empty)
                 Assert.Single(Application.OpenForms.OfType(Of frmMovieBoard))
                 CloseBoard(oBoard)
                 ' The selection made by SelectScreenplay still stands, so double-click reopens
                 ' the closed board with all its cards.
                 Run(Main.lsvScreenplays, "OnDoubleClick", EventArgs.Empty)
                 oBoard = Application.OpenForms.OfType(Of frmMovieBoard).Single
                 Assert.Equal(15, oBoard.SceneCardCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenWithNothingSelectedOrItsFileMissingTellsTheUser()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Using d As New DialogDriver
                     ' The answer step records the message box text, so Messages holds what the
                     ' user was told.
                     d.Answer("OK")
                     Run(Main, "mnuFOpenScreenplay_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("Please select a screenplay to Open.", d.Messages.Single)
                 End Using
                 Assert.Empty(Application.OpenForms.OfType(Of frmMovieBoard))
                 Dim oBoard = NewScreenplay("Heist")
                 Dim nID As Integer = oBoard.ScreenPlayID
                 CloseBoard(oBoard)
                 ' A screenplay's file is the data folder plus a fixed prefix, its ID and .stc;
                 ' removing it while the list still names it makes the open fail.
                 File.Delete(sFolder & "RensaVanScreenPlay" & nID & ".stc")
                 SelectScreenplay("Heist")
                 Using d As New DialogDriver
                     d.Answer("OK")
                     Run(Main, "mnuFOpenScreenplay_Click", Nothing, EventArgs.Empty)
                     ' The shown text starts with the exception's type name.
                     Assert.StartsWith("System.IO.FileNotFoundException", d.Messages.Single)
                 End Using
                 ' A failed open adds no window menu entry and puts the cursor back to an arrow.
                 Assert.False(Main.mnuScreenplay1.Visible)
                 Assert.Equal(Cursors.Arrow, Main.Cursor)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheScreenplayAndItsFile()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim sFile = sFolder & "RensaVanScreenPlay" & oBoard.ScreenPlayID & ".stc"
                 Assert.True(File.Exists(sFile))
                 SelectScreenplay("Heist")
                 Using d As New DialogDriver
                     ' Answers are used in order: Yes for the first message box and No for the
                     ' second.
                     d.Answer("Yes").Answer("No")
                     Run(Main, "mnuScreenplayDelete_Click", Nothing, EventArgs.Empty)
                     ' Zero pending shows both message boxes appeared.
                     Assert.Equal(0, d.Pending)
                 End Using
                 ' Deleting also closes the open board and removes both its file and its list
                 ' item.
                 Assert.Empty(Application.OpenForms.OfType(Of frmMovieBoard))
                 Assert.False(File.Exists(sFile))
                 Assert.Equal(0, Main.lsvScreenplays.Items.Count)
                 RensaVanMain.dbApplication = New DataSet
                 Run(Main, "LoadDatabase")
                 Assert.Equal(0, RensaVanMain.dbApplication.Tables("tblScreenPlay").Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SceneCardColorMeaningIsKept()
        OnUi(Sub()
                 NewDataFolder()
                 Using d As New DialogDriver
                     d.On(Of frmLegend)(Sub(f)
                                            f.txtMeaning0.Text = "Chase"
                                            ' Save becomes enabled once the meaning text is
                                            ' edited.
                                            Assert.True(f.cmdSave.Enabled)
                                            f.cmdSave.PerformClick()
                                            f.cmdClose.PerformClick()
                                        End Sub)
                     Run(Main, "mnuSceneCardColors_Click", Nothing, EventArgs.Empty)
                 End Using
                 RensaVanMain.dbApplication = New DataSet
                 Run(Main, "LoadDatabase")
                 ' After the reload the first legend row holds the edited meaning, so Save wrote
                 ' it to the application database.
                 Assert.Equal("Chase", RensaVanMain.dbApplication.Tables("tblLegend").Rows(0)("Description"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsAndCloses()
        OnUi(Sub()
                 Using d As New DialogDriver
                     d.On(Of frmSplash)(Sub(f)
                                            ' The About window is the splash form, whose Close
                                            ' button must be both visible and enabled here.
                                            Assert.True(f.cmdClose.Visible And f.cmdClose.Enabled)
                                            f.cmdClose.PerformClick()
                                        End Sub)
                     Run(Main, "mnuAbout_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitWithAChangedBoardAsksToSave()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 ' Marking the board changed makes closing the main window ask about saving.
                 oBoard.IChanged = True
                 Using d As New DialogDriver
                     d.Answer("Cancel")
                     Main.Close()
                     Assert.Equal("There are unsaved changes. Do you want to save the changes?", d.Messages.Single)
                 End Using
                 ' Cancel stops the exit, so the board stays open; OnUi then closes it, answering
                 ' No.
                 Assert.True(oBoard.Visible)
             End Sub)
    End Sub
End Class
