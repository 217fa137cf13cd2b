' Drives a board window through the user's everyday jobs and checks both what the window shows and
' what reaches the screenplay file. Each test runs its body through OnUi, starts from
' NewDataFolder and a fresh "Heist" screenplay from NewScreenplay, and then calls handlers by name
' through Run as though the user had clicked or typed. Dialogs are set up before the action that
' raises them: a DialogDriver gets replies through Answer and form handlers through On, and
' Messages and Pending are checked afterwards. Saved reads the file back from disk so that asserts
' can be kept apart from the board's in-memory data set. Tests that turn on a shared RensaVanMain
' setting turn it off again before they finish.
Imports System.Linq
Imports MovieBoard

''' <summary>
''' The jobs on a board made with File > New: scene cards (new, edit, tabs, colours, size, drag,
''' next/previous, delete, litter box), title and logline, beat sheet, scratch pad, save, auto-save,
''' verify and help tips.
''' </summary>
Public Class BoardJobTests
    ''' <summary>The screenplay as its file now holds it.</summary>
    Private Shared Function Saved(ByVal oBoard As frmMovieBoard) As DataSet
        ' A new DataSet on each call keeps the result from mixing with earlier reads, so it
        ' reflects only what the last save wrote.
        Dim ds As New DataSet
        ' The file name is the database folder, then "RensaVanScreenPlay", then the board's
        ' ScreenPlayID, with an .stc extension read as XML. The file must already exist, so a save
        ' has to happen before this is called.
        ds.ReadXml(RensaVanMain.GetDatabasePath() & "RensaVanScreenPlay" & oBoard.ScreenPlayID & ".stc")
        Return ds
    End Function

    <Fact>
    Public Sub NewSceneCardIsRefusedAtSevenInTheDemoUntilCardsAreDeleted()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Using d As New DialogDriver
                     d.Answer("OK")
                     ' A new board holds 15 cards, which is already over the 7-card demo limit, so
                     ' the first attempt is refused with one message and the count stays at 15.
                     Run(oBoard, "mnuFNewSceneCard_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("The demo version only allows 7 scene cards.", d.Messages.Single)
                 End Using
                 Assert.Equal(15, oBoard.SceneCardCount)
                 ' The user deletes nine cards from their menus.
                 Using d As New DialogDriver
                     ' One "Yes" is lined up for each of the nine delete confirmations raised by
                     ' the loop below.
                     For i As Integer = 1 To 9
                         d.Answer("Yes")
                     Next
                     ' ToList copies the first nine cards before any is deleted, so removing cards
                     ' from Controls does not disturb the loop.
                     For Each oCard In oBoard.Controls.OfType(Of SceneCard).Take(9).ToList
                         ' Selecting a box on the card first gives each delete a card to act on,
                         ' in the same way the user would first click into the card.
                         oCard.txtSceneHeading.Select()
                         Run(oCard, "mnuDelete_Click", Nothing, EventArgs.Empty)
                     Next
                     Assert.Equal(0, d.Pending)
                 End Using
                 ' 15 minus 9 leaves 6, one under the limit. The file already shows 6 rows without
                 ' an explicit save, so the deletes write to disk themselves.
                 Assert.Equal(6, oBoard.SceneCardCount)
                 Assert.Equal(6, Saved(oBoard).Tables("tblSceneCard").Rows.Count)
                 Using d As New DialogDriver
                     d.On(Of frmSceneCard)(Sub(f)
                                               f.SceneCard1.txtSceneHeading.Text = "INT. BANK - NIGHT"
                                               f.cmdSave.PerformClick()
                                           End Sub)
                     ' With 6 cards a new card is allowed. The frmSceneCard handler fills in the
                     ' heading and presses Save, and so it plays the user's part in the card
                     ' dialog.
                     Run(oBoard, "mnuFNewSceneCard_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Equal(7, oBoard.SceneCardCount)
                 Dim oNew = oBoard.Controls.OfType(Of SceneCard).Single(Function(c) c.txtSceneHeading.Text = "INT. BANK - NIGHT")
                 ' The new card is given page 1.
                 Assert.Equal("1", oNew.txtPage.Text)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(1, Saved(oBoard).Tables("tblSceneCard").Select("Heading = 'INT. BANK - NIGHT'").Length)
                 Using d As New DialogDriver
                     d.Answer("OK")
                     ' At 7 cards the limit applies again, so the second refusal also leaves the
                     ' count at 7.
                     Run(oBoard, "mnuFNewSceneCard_Click", Nothing, EventArgs.Empty)
                     Assert.Single(d.Messages)
                 End Using
                 Assert.Equal(7, oBoard.SceneCardCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub CardFieldsAndTabsAreEditedAndSaved()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 oCard.txtSceneHeading.Text = "EXT. DOCKS - DAY"
                 ' The same tbDescription_Click handler serves every tab, and the sender decides
                 ' which tab opens. Passing tbNotes shows the notes box and hides the description
                 ' box.
                 Run(oCard, "tbDescription_Click", oCard.tbNotes, EventArgs.Empty)
                 Assert.True(oCard.txtNotes.Visible And Not oCard.txtSceneDescription.Visible)
                 oCard.txtNotes.Text = "Rain all day."
                 Run(oCard, "tbDescription_Click", oCard.tbScript, EventArgs.Empty)
                 ' Passing tbScript selects tab index 3.
                 Assert.Equal(3, oCard.SelectedTab)
                 oCard.txtScript.Text = "She waits."
                 oCard.txtConflict.Text = "Guard blocks her"
                 ' Typing into a card marks both the card and its board as changed, and a save
                 ' clears the board's mark again, as checked below.
                 Assert.True(oCard.IChanged And oBoard.IChanged)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 ' The card's row is found by SceneCardID, and Single fails if the file holds zero
                 ' or several rows for the card.
                 Dim r = Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & oCard.SceneCardID).Single
                 Assert.Equal("EXT. DOCKS - DAY", r("Heading"))
                 Assert.Equal("Rain all day.", r("Notes"))
                 Assert.Equal("She waits.", r("Script"))
                 Assert.Equal("Guard blocks her", r("Conflict"))
                 Assert.False(oBoard.IChanged)
             End Sub)
    End Sub

    <Fact>
    Public Sub HoverTextWrapsLongNotesWithoutLosingText()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oCard = Card(NewScreenplay("Heist"), "Catalyst")
                 oCard.txtSceneHeading.Text = "INT. BANK"
                 ' Worked case: 60 x's and then " the end, at last". The tooltip is the heading,
                 ' the description and then the notes, with the notes broken at 50 characters.
                 ' That gives 50 x's on one line and the remaining 10 x's with the rest of the
                 ' text on the next, so nothing is cut off.
                 oCard.txtNotes.Text = New String("x"c, 60) & " the end, at last"
                 ' SetToolTip is called directly with the card as sender so that the text can be
                 ' read back from ToolTip1.
                 Run(oCard, "SetToolTip", oCard, EventArgs.Empty)
                 Assert.Equal("INT. BANK" & vbCrLf & oCard.txtSceneDescription.Text & vbCrLf & New String("x"c, 50) & vbCrLf & New String("x"c, 10) & " the end, at last", oCard.ToolTip1.GetToolTip(oCard))
             End Sub)
    End Sub

    ''' <summary>
    ''' Clicks into a box and types as the keyboard does: each key comes to the box as a character
    ''' message.
    ''' </summary>
    Private Shared Sub TypeInto(ByVal oBox As TextBox, ByVal sKeys As String)
        ' Focus comes first and then a click, so the box goes through the same enter-and-click
        ' steps as under the mouse before any key arrives.
        oBox.Focus()
        Run(oBox, "OnClick", EventArgs.Empty)
        For Each c As Char In sKeys
            ' &H102 is the Windows WM_CHAR message, and it carries the character code in wParam.
            ' Sending it through WndProc makes the box handle each key as it would handle real
            ' typing.
            Run(oBox, "WndProc", Message.Create(oBox.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero))
        Next
    End Sub

    <Fact>
    Public Sub KeysTypedIntoACardOnTheBoardLandAsTyped()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 ' The heading is typed in lower case, and the assertion below expects "INT.
                 ' CABIN", so the heading box turns typed text to upper case.
                 TypeInto(oCard.txtSceneHeading, "int. cabin")
                 TypeInto(oCard.txtConflict, "Guard blocks her")
                 ' Left empty, a box takes its placeholder back.
                 oCard.txtEmotionalChange.Focus()
                 ' Moving focus into the Emotional Change box and then out again leaves it empty,
                 ' and that is what brings its placeholder back.
                 oCard.txtConflict.Focus()
                 Assert.Equal("INT. CABIN", oCard.txtSceneHeading.Text)
                 Assert.Equal("Guard blocks her", oCard.txtConflict.Text)
                 Assert.Equal("Emotional Change", oCard.txtEmotionalChange.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ColourStripTakesTheLegendColourPicked()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 Using d As New DialogDriver
                     ' This handler runs when the legend picker opens and clicks lblColor2 inside
                     ' pnl2. The lblColor0_Click handler is shared by every colour label, and the
                     ' sender decides the colour.
                     d.On(Of frmLegend)(Sub(f) Run(f, "lblColor0_Click", f.Controls("pnl2").Controls("lblColor2"), EventArgs.Empty))
                     ' A left click on the card's second strip opens the legend. The
                     ' MouseEventArgs carries the button, a single click and a point inside the
                     ' strip.
                     Run(oCard, "ColorLabel_Click", oCard.lblColor2, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                     Assert.Equal(0, d.Pending)
                 End Using
                 ' Picking label 2 stores 3 in Color2. The asserted back colour is the ARGB value
                 ' the test expects for that legend entry.
                 Assert.Equal(3, oCard.Color2)
                 Assert.Equal(-25492, oCard.lblColor2.BackColor.ToArgb)
                 ' A meaning changed and saved in the picker, then a colour picked.
                 Using d As New DialogDriver
                     d.On(Of frmLegend)(Sub(f)
                                            ' The meaning is changed and saved in the picker
                                            ' before a colour is picked, so the picker must stay
                                            ' open and usable after its own save.
                                            f.txtMeaning2.Text &= " motifs"
                                            f.cmdSave.PerformClick()
                                            Run(f, "lblColor0_Click", f.Controls("pnl1").Controls("lblColor1"), EventArgs.Empty)
                                        End Sub)
                     ' This time the third strip is clicked and the first legend label is picked,
                     ' which stores 2 in Color3.
                     Run(oCard, "ColorLabel_Click", oCard.lblColor3, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                 End Using
                 Assert.Equal(2, oCard.Color3)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Dim r = Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & oCard.SceneCardID).Single
                 ' The saved row is checked column by column: the second strip's key goes to
                 ' ColorKey2 as 3, and the test expects ColorKey to read 1.
                 Assert.Equal(3, CInt(r("ColorKey2")))
                 Assert.Equal(1, CInt(r("ColorKey")))
             End Sub)
    End Sub

    <Fact>
    Public Sub CardIsWidenedByItsSizeHandle()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 ' Worked case: the press is at x 5 and the move goes to x 45, which is a 40-pixel
                 ' drag, and the card ends 224 wide. Height does not change because y stays 4.
                 Run(oCard, "pnlSize_MouseDown", oCard.pnlSize, New MouseEventArgs(MouseButtons.Left, 1, 5, 4, 0))
                 Run(oCard, "pnlSize_MouseMove", oCard.pnlSize, New MouseEventArgs(MouseButtons.Left, 0, 45, 4, 0))
                 Run(oCard, "pnlSize_MouseUp", oCard.pnlSize, New MouseEventArgs(MouseButtons.Left, 1, 45, 4, 0))
                 Assert.Equal(224, oCard.Width)
                 Assert.True(oCard.IChanged)
                 ' A card is never made narrower than 184.
                 Run(oCard, "pnlSize_MouseMove", oCard.pnlSize, New MouseEventArgs(MouseButtons.Left, 0, -40, 4, 0))
                 Assert.Equal(224, oCard.Width)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 ' The widened size reaches the file as PositionWidth.
                 Assert.Equal(224, CInt(Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & oCard.SceneCardID).Single()("PositionWidth")))
             End Sub)
    End Sub

    <Fact>
    Public Sub CardDraggedIntoActTwoTakesAnActTwoPage()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 ' The card is pressed at (10,10) and moved to (10,160), which is 150 pixels
                 ' straight down.
                 Run(oCard, "SceneCard_MouseDown", oCard, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                 Run(oCard, "SceneCard_MouseMove", oCard, New MouseEventArgs(MouseButtons.Left, 0, 10, 160, 0))
                 Run(oCard, "SceneCard_MouseUp", oCard, New MouseEventArgs(MouseButtons.Left, 1, 10, 160, 0))
                 ' After the drop the card's top snaps to 4 pixels below lblActBorder1 rather than
                 ' staying where the mouse left it.
                 Assert.Equal(oBoard.lblActBorder1.Top + 4, oCard.Top)
                 Dim nPage = CInt(oCard.txtPage.Text)
                 ' The page is recalculated so that it lies inside the board's Section2From to
                 ' Section2To range, and that number is then saved as PageNumber.
                 Assert.InRange(nPage, oBoard.Section2From, oBoard.Section2To)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(nPage, CInt(Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & oCard.SceneCardID).Single()("PageNumber")))
             End Sub)
    End Sub

    <Fact>
    Public Sub PageDownAndPageUpMoveToTheNextAndPreviousCard()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Set-up")
                 oCard.txtSceneHeading.Select()
                 ' PageDown moves the active card to the next card, here from Set-up to Catalyst.
                 ' scLastActive records which card is active.
                 Run(oCard, "txtSceneHeading_KeyUp", oCard.txtSceneHeading, New KeyEventArgs(Keys.PageDown))
                 Assert.Same(Card(oBoard, "Catalyst"), oBoard.scLastActive)
                 Dim oNext = oBoard.scLastActive
                 Run(oNext, "txtSceneHeading_KeyUp", oNext.txtSceneHeading, New KeyEventArgs(Keys.PageUp))
                 Assert.Same(oCard, oBoard.scLastActive)
                 ' Once PageUp moves back to Set-up, the card it left is shown grey, which is the
                 ' look of a card that is not active.
                 Assert.Equal(Drawing.Color.Gray, oNext.BackColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub CardGoesToTheLitterBoxAndBack()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 Dim nID = oCard.SceneCardID
                 oCard.txtSceneHeading.Select()
                 oCard.txtSceneHeading.Text = "EXT. DOCKS - DAY"
                 Using d As New DialogDriver
                     d.Answer("Yes")
                     ' The confirmation names the card by its current heading. Answering "Yes"
                     ' takes the card off the board, from 15 down to 14.
                     Run(oCard, "mnuMoveToLitterBox_Click", Nothing, EventArgs.Empty)
                     Assert.StartsWith("Are you sure you want to move the scene card for EXT. DOCKS - DAY", d.Messages.Single)
                 End Using
                 Assert.Equal(14, oBoard.SceneCardCount)
                 ' A card in the litter box keeps its row in the file, with OnBoard set to False,
                 ' so it can be brought back later.
                 Assert.False(CBool(Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & nID).Single()("OnBoard")))
                 Run(oBoard, "mnuShowLitterBox_Click", Nothing, EventArgs.Empty)
                 ' The litter box opens as its own form, and Single expects exactly one to be
                 ' open.
                 Dim oBox = Application.OpenForms.OfType(Of frmLitterBox).Single
                 Assert.Equal("EXT. DOCKS - DAY", oBox.lsvScenes.Items.Cast(Of ListViewItem).Single.Text)
                 oBox.lsvScenes.Items(0).Selected = True
                 ' Moving the selected item back puts the card on the board again with the same
                 ' SceneCardID and heading. It also empties the list and sets OnBoard to True in
                 ' the file.
                 oBox.cmdToTheBoard.PerformClick()
                 Assert.Equal(15, oBoard.SceneCardCount)
                 Assert.Equal(0, oBox.lsvScenes.Items.Count)
                 Assert.Equal("EXT. DOCKS - DAY", oBoard.Controls.OfType(Of SceneCard).Single(Function(c) c.SceneCardID = nID).txtSceneHeading.Text)
                 Assert.True(CBool(Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & nID).Single()("OnBoard")))
             End Sub)
    End Sub

    <Fact>
    Public Sub TitleAndLoglineWindowSavesANewLoglineAndPageCount()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Run(oBoard, "mnuTitleLogline_Click", Nothing, EventArgs.Empty)
                 ' Field reads the board's frmTitleAndLogLine member, so the test works on the
                 ' same window the menu showed.
                 Dim f As frmTitleLogLine = Field(oBoard, "frmTitleAndLogLine")
                 Assert.True(f.Visible)
                 f.txtTitle.Text = "Heist Two"
                 f.txtLogLine.Text = "A thief robs the bank that ruined her."
                 ' Worked case: a page count of 120 puts Act One at pages 1 to 27 and moves the
                 ' Final Image card to page 120, as the asserts below check.
                 f.txtPageCount.Text = "120"
                 Using d As New DialogDriver
                     d.Answer("OK")
                     f.cmdSave.PerformClick()
                     Assert.Equal("Title and Logline changes have been saved.", d.Messages.Single)
                 End Using
                 Assert.Equal("A thief robs the bank that ruined her.", oBoard.lblLogLine.Text)
                 ' The title also changes in the main window's list of screenplays, and it is the
                 ' first item there.
                 Assert.Equal("Heist Two", Main.lsvScreenplays.Items(0).Text)
                 Assert.Equal("Act One (p. 1-27)", oBoard.Label1.Text)
                 Assert.Equal("120", Card(oBoard, "Final Image").txtPage.Text)
                 Dim r = Saved(oBoard).Tables("tblScreenPlay").Rows(0)
                 Assert.Equal("A thief robs the bank that ruined her.", r("LogLine"))
                 Assert.Equal(120, CInt(r("PageCount")))
                 ' Closing only hides the window; the menu shows it again.
                 f.Close()
                 Run(oBoard, "mnuTitleLogline_Click", Nothing, EventArgs.Empty)
                 Assert.True(f.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub PageCountOutsideFourTo250IsReset()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Run(oBoard, "mnuTitleLogline_Click", Nothing, EventArgs.Empty)
                 Dim f As frmTitleLogLine = Field(oBoard, "frmTitleAndLogLine")
                 Using d As New DialogDriver
                     d.Answer("OK")
                     f.txtPageCount.Text = "300"
                     ' The check runs when the box loses focus. A value of 300 is outside 4 to
                     ' 250, so the user gets one message and the box goes back to "110".
                     Run(f, "txtPageCount_LostFocus", f.txtPageCount, EventArgs.Empty)
                     Assert.Equal("Please enter a page count from 4 to 250.", d.Messages.Single)
                 End Using
                 Assert.Equal("110", f.txtPageCount.Text)
                 ' 4 is the lowest value allowed and is kept as typed.
                 f.txtPageCount.Text = "4"
                 Run(f, "txtPageCount_LostFocus", f.txtPageCount, EventArgs.Empty)
                 Assert.Equal("4", f.txtPageCount.Text)
                 ' The check reads the leading number, and so do the title window's and the board's saves.
                 f.txtPageCount.Text = "120 pages"
                 Using d As New DialogDriver
                     d.Answer("OK")
                     f.cmdSave.PerformClick()
                 End Using
                 Assert.Equal(120, CInt(Saved(oBoard).Tables("tblScreenPlay").Rows(0)("PageCount")))
                 ' The board's own save reads the open title window's box too, since 130 is saved
                 ' without the window's Save being pressed.
                 f.txtPageCount.Text = "130 pages"
                 f.txtLogLine.Text = "A thief robs a bank."
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(130, CInt(Saved(oBoard).Tables("tblScreenPlay").Rows(0)("PageCount")))
             End Sub)
    End Sub

    <Fact>
    Public Sub BeatSheetSavesGenreAndBeatsAndShowsGenreHelp()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Run(oBoard, "mnuBeatSheet_Click", Nothing, EventArgs.Empty)
                 Dim f As frmBeatSheet = Field(oBoard, "frmBeatSheet")
                 Assert.True(f.Visible)
                 ' The genre is picked from the combo box by its text, so "Golden Fleece" must be
                 ' one of the items.
                 f.cmbGenre.SelectedItem = "Golden Fleece"
                 f.txtBeat4.Text = "The vault key arrives."
                 Using d As New DialogDriver
                     d.Answer("OK")
                     f.cmdSave.PerformClick()
                     Assert.Equal("Beat Sheet changes have been saved.", d.Messages.Single)
                 End Using
                 Dim r = Saved(oBoard).Tables("tblScreenPlay").Rows(0)
                 Assert.Equal("Golden Fleece", r("Genre"))
                 Assert.Equal("The vault key arrives.", r("Beat4"))
                 Dim sTopic As String = Nothing
                 Using d As New DialogDriver
                     d.On(Of frmHelp)(Sub(h)
                                          sTopic = h.lblTopic.Text
                                          h.cmdOK.PerformClick()
                                      End Sub)
                     ' Clicking the genre label opens help for the genre now picked. Its topic is
                     ' kept so it can be checked after the help window is closed.
                     Run(f, "lblGenre_Click", f.Label32, EventArgs.Empty)
                 End Using
                 ' Trim is used because the topic label may hold padding around "Genre: Golden
                 ' Fleece".
                 Assert.Equal("Genre: Golden Fleece", sTopic.Trim)
                 ' Closing only hides the sheet; the menu shows it again.
                 f.Close()
                 Run(oBoard, "mnuBeatSheet_Click", Nothing, EventArgs.Empty)
                 Assert.True(f.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub BigBeatViewStepsThroughOneBeatAtATime()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Run(oBoard, "mnuBeatSheet_Click", Nothing, EventArgs.Empty)
                 Dim f As frmBeatSheet = Field(oBoard, "frmBeatSheet")
                 ' The first toggle shows one beat at a time, starting at beat 1, with Previous
                 ' turned off because no beat comes before it.
                 Run(f, "menuBigBeatView_Click", Nothing, EventArgs.Empty)
                 Assert.True(f.txtBeat1.Visible And Not f.txtBeat2.Visible And Not f.cmdPreviousBeat.Enabled)
                 f.cmdNextBeat.PerformClick()
                 Assert.True(f.txtBeat2.Visible And Not f.txtBeat1.Visible And f.cmdPreviousBeat.Enabled)
                 f.cmdPreviousBeat.PerformClick()
                 Assert.True(f.txtBeat1.Visible And Not f.txtBeat2.Visible)
                 ' Toggling again brings back the full sheet, with beat 1 and beat 15 both shown
                 ' and the Next button hidden.
                 Run(f, "menuBigBeatView_Click", Nothing, EventArgs.Empty)
                 Assert.True(f.txtBeat1.Visible And f.txtBeat15.Visible And Not f.cmdNextBeat.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ScratchPadNotesAreSavedWithTheBoardAndReopen()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Run(oBoard, "mnuShowNotes_Click", Nothing, EventArgs.Empty)
                 Dim f As frmGeneralNotes = Field(oBoard, "frmGeneralNotes")
                 Assert.True(f.Visible)
                 f.txtNotes.Text = "Call the locksmith."
                 f.Close()
                 ' Closing the scratch pad only hides it. The notes stay in the form until the
                 ' board is saved, and the save writes them to the GeneralNotes column.
                 Assert.False(f.Visible Or f.IsDisposed)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Assert.Equal("Call the locksmith.", Saved(oBoard).Tables("tblScreenPlay").Rows(0)("GeneralNotes"))
                 CloseBoard(oBoard)
                 SelectScreenplay("Heist")
                 ' The screenplay is reopened from the main window's menu, and the notes are then
                 ' read back from the new board's scratch pad.
                 Run(Main, "mnuFOpenScreenplay_Click", Nothing, EventArgs.Empty)
                 oBoard = Application.OpenForms.OfType(Of frmMovieBoard).Single
                 Run(oBoard, "mnuShowNotes_Click", Nothing, EventArgs.Empty)
                 Assert.Equal("Call the locksmith.", CType(Field(oBoard, "frmGeneralNotes"), frmGeneralNotes).txtNotes.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheBoardInActOrderAndClearsTheChangeMarks()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Final Image")
                 ' Final Image is moved to page 2 and to the left edge, and it is marked as
                 ' changed by hand, so the save has to put it early in the list.
                 oCard.txtPage.Text = "2"
                 oCard.Left = 10
                 oCard.IChanged = True
                 Assert.True(oBoard.mnuSaveScreenplay.Visible)
                 ' Unsaved changes show the Save menu and turn the first act border red. The save
                 ' hides the menu, makes the border black and clears the card's change mark.
                 Assert.Equal(Drawing.Color.Red, oBoard.lblActBorder1.BackColor)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Assert.False(oBoard.mnuSaveScreenplay.Visible Or oCard.IChanged)
                 Assert.Equal(Drawing.Color.Black, oBoard.lblActBorder1.BackColor)
                 Dim t = Saved(oBoard).Tables("tblSceneCard")
                 ' Saved rows follow order on the board, not creation order. Final Image moved to
                 ' page 2 is expected as the second row, index 1.
                 Assert.Equal(oCard.SceneCardID, CInt(t.Rows(1)("SceneCardID")))
                 Assert.Equal(2, CInt(t.Rows(1)("PageNumber")))
             End Sub)
    End Sub

    <Fact>
    Public Sub BoardReopensAtTheSizeAndCardPlacesItWasSavedWith()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim nWidth = oBoard.Width
                 Dim seen As New List(Of String)
                 ' The loop runs twice. Each pass changes a card so that there is something to
                 ' save, closes the board, and reopens it by double-clicking the screenplay list.
                 For i As Integer = 1 To 2
                     Card(oBoard, "Catalyst").txtConflict.Text = "Alarm trips " & i
                     CloseBoard(oBoard)
                     SelectScreenplay("Heist")
                     Run(Main.lsvScreenplays, "OnDoubleClick", EventArgs.Empty)
                     oBoard = Application.OpenForms.OfType(Of frmMovieBoard).Single
                     Assert.Equal(nWidth, oBoard.Width)
                     ' Each card's bounds are joined into one string per reopen. If both strings
                     ' are equal, the saved places came back the same both times.
                     seen.Add(String.Join(" ", oBoard.Controls.OfType(Of SceneCard).Select(Function(c) c.Bounds.ToString)))
                 Next
                 Assert.Equal(seen(0), seen(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoSaveTimerSavesAtTheChosenInterval()
        OnUi(Sub()
                 NewDataFolder()
                 ' An interval of "1" gives a timer Interval of 60000, which is one minute in
                 ' milliseconds.
                 RensaVanMain.gsAutoSaveInterval = "1"
                 ' The timer also ticks while the first title window and beat sheet are open.
                 Dim errors As New List(Of Exception)
                 ' The callback runs a timer tick while NewScreenplay is still in progress.
                 ' Record.Exception stores Nothing when a tick does not throw, so two Nothings
                 ' mean two ticks ran without an error.
                 Dim oBoard = NewScreenplay("Heist", Sub(b) errors.Add(Record.Exception(Sub() Run(b, "autoSaveTimer_Tick", Nothing, EventArgs.Empty))))
                 Assert.Equal(New Exception() {Nothing, Nothing}, errors.ToArray)
                 Dim oTimer As Timer = oBoard.autoSaveTimer
                 Assert.True(oTimer.Enabled)
                 Assert.Equal(60000, oTimer.Interval)
                 Card(oBoard, "Catalyst").txtConflict.Text = "Alarm trips"
                 ' The interval is cut to 100 ms so that a tick comes quickly. The loop then lets
                 ' messages run until the board is no longer marked changed, or until 10 seconds
                 ' have passed.
                 oTimer.Interval = 100
                 Dim tEnd = Date.Now.AddSeconds(10)
                 Do While oBoard.IChanged And Date.Now < tEnd
                     Application.DoEvents()
                 Loop
                 Assert.Equal(1, Saved(oBoard).Tables("tblSceneCard").Select("Conflict = 'Alarm trips'").Length)
                 RensaVanMain.gsAutoSaveInterval = "None"
                 ' With the interval set to "None", ResetAutoSaveInterval turns the timer off.
                 ' This also gives the shared setting back its off state for the other tests.
                 oBoard.ResetAutoSaveInterval()
                 Assert.False(oTimer.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub VerifyHeadingsOpensEachCardWithoutOneUntilCancelled()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim sButton As String = Nothing
                 Using d As New DialogDriver
                     ' The first card without a heading opens with its button reading "Save/Next".
                     ' The handler enters a heading and saves, so the next card without a heading
                     ' opens.
                     d.On(Of frmSceneCard)(Sub(f)
                                               sButton = f.cmdSave.Text
                                               f.SceneCard1.txtSceneHeading.Text = "INT. FLAT - DAWN"
                                               f.cmdSave.PerformClick()
                                           End Sub)
                     ' The second dialog is cancelled, and that ends the run. Theme Stated
                     ' therefore keeps its "SCENE HEADING" placeholder.
                     d.On(Of frmSceneCard)(Sub(f) f.cmdCancel.PerformClick())
                     Run(oBoard, "mnuVerifyHeadings_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                     Assert.Empty(d.Messages)
                 End Using
                 Assert.Equal("Save/Next", sButton)
                 Assert.Equal("INT. FLAT - DAWN", Card(oBoard, "Opening Image").txtSceneHeading.Text)
                 Assert.Equal("SCENE HEADING", Card(oBoard, "Theme Stated").txtSceneHeading.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub VerifyDescriptionReportsEveryCardComplete()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Using d As New DialogDriver
                     d.Answer("OK")
                     ' On a new board every card is taken as having its description filled in, so
                     ' the single message reports all cards complete.
                     Run(oBoard, "mnuVerifyDescription_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("You have completed the Scene Description for all Scene Cards.", d.Messages.Single)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub AdviceIconsOpenHelpForTheirTopic()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 Dim topics As New List(Of String)
                 Using d As New DialogDriver
                     For i As Integer = 1 To 3
                         ' One help handler is set up for each of the three clicks below, and each
                         ' handler records the topic and closes help with OK.
                         d.On(Of frmHelp)(Sub(h)
                                              topics.Add(h.lblTopic.Text.Trim)
                                              h.cmdOK.PerformClick()
                                          End Sub)
                     Next
                     Run(oBoard, "lblAdvice_Click", oBoard.lblAdvice, EventArgs.Empty)
                     Run(oCard, "lblEmotionalChangeAdvice_Click", oCard.lblEmotionalChangeAdvice, EventArgs.Empty)
                     Run(oCard, "lblConflictAdvice_Click", oCard.lblConflictAdvice, EventArgs.Empty)
                 End Using
                 ' The topics are compared in the order of the clicks: the board's own advice
                 ' icon, then the card's two icons.
                 Assert.Equal({"The Board", "Emotional Change", "Conflict"}, topics)
             End Sub)
    End Sub

    <Fact>
    Public Sub CardStaysWhenDeleteOrLitterBoxIsDeclined()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 oCard.txtSceneHeading.Select()
                 Using d As New DialogDriver
                     ' "No" declines the delete and "No" declines the litter box, so the card
                     ' keeps its parent, and its in-memory row still has OnBoard set to True.
                     d.Answer("No").Answer("No")
                     Run(oCard, "mnuDelete_Click", Nothing, EventArgs.Empty)
                     Run(oCard, "mnuMoveToLitterBox_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Same(oBoard, oCard.Parent)
                 Assert.True(CBool(oBoard.mdsScreenPlay.Tables("tblSceneCard").Select("SceneCardID = " & oCard.SceneCardID).Single()("OnBoard")))
             End Sub)
    End Sub

    <Fact>
    Public Sub LitterBoxNeedsASelectionAndDeletesForGood()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 Dim nID = oCard.SceneCardID
                 ' A set-up on another card pays off on the card that is deleted.
                 oBoard.mdsScreenPlay.Tables("tblScenePayoff").Rows.Add(1, nID, "The gun goes off")
                 oBoard.mdsScreenPlay.Tables("tblSceneSetup").Rows.Add(1, Card(oBoard, "Set-up").SceneCardID, "The gun in the drawer", 1)
                 oCard.txtSceneHeading.Select()
                 Using d As New DialogDriver
                     d.Answer("Yes")
                     Run(oCard, "mnuMoveToLitterBox_Click", Nothing, EventArgs.Empty)
                 End Using
                 Run(oBoard, "mnuShowLitterBox_Click", Nothing, EventArgs.Empty)
                 Dim oBox = Application.OpenForms.OfType(Of frmLitterBox).Single
                 Using d As New DialogDriver
                     d.Answer("OK").Answer("Yes")
                     ' Pressing To The Board with nothing selected gives only the "OK" message and
                     ' does nothing else. The "Yes" then confirms the delete that follows.
                     oBox.cmdToTheBoard.PerformClick()
                     Assert.Equal("Select a Scene Card to move back to the Board.", d.Messages.Single)
                     oBox.lsvScenes.Items(0).Selected = True
                     oBox.cmdDelete.PerformClick()
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Equal(0, oBox.lsvScenes.Items.Count)
                 Assert.Equal(14, oBoard.SceneCardCount)
                 ' Deleting from the litter box removes the card's row from the file entirely,
                 ' whereas moving a card to the litter box only cleared OnBoard.
                 Assert.Empty(Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & nID))
                 Assert.Equal(DBNull.Value, Saved(oBoard).Tables("tblSceneSetup").Rows.Cast(Of DataRow).Single()("ScenePayoffID"))
             End Sub)
    End Sub

    ''' <summary>Drags a card by its corner onto another card's place and lets go.</summary>
    Private Shared Sub DropOn(ByVal oCard As SceneCard, ByVal oTarget As SceneCard)
        Run(oCard, "SceneCard_MouseDown", oCard, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        ' The move offset is the gap between the two cards plus the 10-pixel grip, so the card's
        ' grip point lands on the target's grip point.
        Run(oCard, "SceneCard_MouseMove", oCard, New MouseEventArgs(MouseButtons.Left, 0, 10 + oTarget.Left - oCard.Left, 10 + oTarget.Top - oCard.Top, 0))
        ' The release is sent at (10,10), the press point, and not at the end of the move.
        Run(oCard, "SceneCard_MouseUp", oCard, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
    End Sub

    <Fact>
    Public Sub CardDroppedOnAnotherIsShiftedRightAndAllIsLostGivesTheGenreTip()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 ' Auto tips are turned on only for this drop so that the help form opens. They
                 ' are turned off again right after it.
                 RensaVanMain.gbAutoTips = True
                 Dim oCard = Card(oBoard, "Catalyst")
                 Dim oLost = Card(oBoard, "All Is Lost")
                 Dim sTopic As String = Nothing
                 Using d As New DialogDriver
                     d.On(Of frmHelp)(Sub(h)
                                          sTopic = h.lblTopic.Text
                                          h.cmdOK.PerformClick()
                                      End Sub)
                     DropOn(oCard, oLost)
                 End Using
                 RensaVanMain.gbAutoTips = False
                 ' Dropping a card onto another shifts it 15 pixels to the right of the target.
                 ' The tip topic joins the genre to the beat's name.
                 Assert.Equal(oLost.Left + 15, oCard.Left)
                 Assert.Equal("Buddy Love: All Is Lost", sTopic.Trim)
                 ' A card pushed on by the shift keeps its new place when the board is saved.
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 ' A second card dropped on All Is Lost takes the +15 place and pushes the first
                 ' card along to +30. That pushed place has to be saved too.
                 DropOn(Card(oBoard, "Bad Guys"), oLost)
                 Assert.Equal(oLost.Left + 30, oCard.Left)
                 Run(oBoard, "mnuSaveScreenplay_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(oCard.Left, CInt(Saved(oBoard).Tables("tblSceneCard").Select("SceneCardID = " & oCard.SceneCardID).Single()("PositionLeft")))
             End Sub)
    End Sub

    <Fact>
    Public Sub UnsavedBeatSheetAndTitleEditsAreDiscardedOnNoAndCancel()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Run(oBoard, "mnuBeatSheet_Click", Nothing, EventArgs.Empty)
                 Dim fSheet As frmBeatSheet = Field(oBoard, "frmBeatSheet")
                 fSheet.txtBeat2.Text = "Never mind"
                 Using d As New DialogDriver
                     d.Answer("No")
                     ' Closing a sheet with unsaved changes asks whether to save. Answering "No"
                     ' puts back the last saved text, hides the sheet and clears mbIChanged.
                     fSheet.Close()
                     Assert.Equal("There are unsaved changes. Do you want to save the changes?", d.Messages.Single)
                 End Using
                 Assert.Equal("Beat 2", fSheet.txtBeat2.Text)
                 Assert.False(fSheet.Visible Or fSheet.mbIChanged)
                 Run(oBoard, "mnuTitleLogline_Click", Nothing, EventArgs.Empty)
                 Dim fTitle As frmTitleLogLine = Field(oBoard, "frmTitleAndLogLine")
                 fTitle.txtTitle.Text = "Never mind"
                 ' Cancel on the title window also puts back the saved title, and it hides the
                 ' window.
                 fTitle.cmdCancel.PerformClick()
                 Assert.Equal("Heist", fTitle.txtTitle.Text)
                 Assert.False(fTitle.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub RightClickOnAStripPicksNothingAndRemoveColorClearsEveryStrip()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Catalyst")
                 ' A right click on a strip does not open the legend picker.
                 Run(oCard, "ColorLabel_Click", oCard.lblColor2, New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
                 Assert.Empty(Application.OpenForms.OfType(Of frmLegend))
                 ' Remove Color sets Color to 0 and turns the first strip white. The card is
                 ' marked as changed so that the cleared colours get saved.
                 Run(oCard, "mnuRemoveColor_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(0, oCard.Color)
                 Assert.Equal(Drawing.Color.White.ToArgb, oCard.lblColor1.BackColor.ToArgb)
                 Assert.True(oCard.IChanged)
             End Sub)
    End Sub
End Class
