' Drives the board's dialogs end to end on the UI thread, without a person clicking. Each test
' builds a fresh data folder and screenplay. It queues DialogDriver steps with On(Of form) for
' each modal form it expects, and Answer for each message box, then fires the board or card
' handler that opens them. Steps and answers are used in the order they were queued, and Pending
' counts those never used, so asserting zero proves every expected dialog opened. Run calls a
' member by name with the given arguments, and Field reads a private field by name, so the tests
' reach handlers and the screenplay DataSet as the forms do.
Imports System.Drawing
Imports System.Linq
Imports MovieBoard

''' <summary>
''' The board's dialogs: the big card editor, set-ups and pay-offs, the new screenplay's title
''' prompt, Verify Set-ups/Pay-offs and printing cards by colour.
''' A dialog opened from within another dialog's step is answered by a second driver.
''' </summary>
Public Class BoardDialogTests
    ''' <summary>Clicks a card's set-up/pay-off button with the left mouse button.</summary>
    Private Shared Sub ClickSetupPayoff(ByVal oCard As SceneCard)
        ' The handler receives a MouseEventArgs rather than a plain EventArgs, so it can tell
        ' which button was pressed; this is one left click at point zero with no wheel movement.
        Run(oCard.lblSetupPayOff, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>Opens a right-click menu as a right click does and clicks one of its items.</summary>
    Private Shared Sub ClickMenu(ByVal oMenu As ContextMenuStrip, ByVal oItem As ToolStripItem)
        ' Raising OnOpening runs the menu's Opening handlers, which decide for the current
        ' selection which items are available; clicking without it would test whatever state the
        ' menu was last left in.
        Run(oMenu, "OnOpening", New ComponentModel.CancelEventArgs)
        ' Failing here, with the item's name, shows that the menu itself hid the item, rather than
        ' the click later doing nothing.
        Assert.True(oItem.Available, oItem.Name & " is hidden.")
        oItem.PerformClick()
    End Sub

    ''' <summary>
    ''' The first double-click uses only the first queued step, which saves. The second double-click
    ''' uses the other three: Next opens the following card's editor, which records its description
    ''' and presses Prev, and the first card's editor then shows the saved heading.
    ''' </summary>
    <Fact>
    Public Sub BigCardEditorSavesIntoTheCardAndStepsToNextAndPrevious()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oCard = Card(oBoard, "Theme Stated")
                 Dim seen As New List(Of String)
                 Using d As New DialogDriver
                     d.On(Of frmSceneCard)(Sub(f)
                                               f.SceneCard1.txtSceneHeading.Text = "INT. VAULT - NIGHT"
                                               f.SceneCard1.txtSceneDescription.Text = "She cracks the safe."
                                               f.cmdSave.PerformClick()
                                           End Sub)
                     ' Only the first frmSceneCard step is queued at this point, so this editor
                     ' saves and closes and nothing else opens.
                     Run(oCard, "OnDoubleClick", EventArgs.Empty)
                     ' Next opens the following card's editor, whose Prev comes back.
                     d.On(Of frmSceneCard)(Sub(f) f.cmdNext.PerformClick())
                     d.On(Of frmSceneCard)(Sub(f)
                                               seen.Add(f.SceneCard1.txtSceneDescription.Text)
                                               f.cmdPrev.PerformClick()
                                           End Sub)
                     d.On(Of frmSceneCard)(Sub(f)
                                               seen.Add(f.SceneCard1.txtSceneHeading.Text)
                                               f.cmdCancel.PerformClick()
                                           End Sub)
                     ' This one double-click must use all three remaining steps, because Next and
                     ' Prev each open another editor from inside the current one.
                     Run(oCard, "OnDoubleClick", EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 ' Save writes the editor's fields back into the card on the board itself, not
                 ' just into the editor's copy.
                 Assert.Equal("INT. VAULT - NIGHT", oCard.txtSceneHeading.Text)
                 Assert.Equal("She cracks the safe.", oCard.txtSceneDescription.Text)
                 ' Saving from the editor marks the board as changed.
                 Assert.True(oBoard.IChanged)
                 ' seen(0) was read in the editor that Next opened, so it holds the description of
                 ' the card after Theme Stated, not the edited one.
                 Assert.StartsWith("Set-up", seen(0))
                 Assert.Equal("INT. VAULT - NIGHT", seen(1))
             End Sub)
    End Sub

    ''' <summary>
    ''' Each ClickSetupPayoff opens frmSetupPayoff for that card, answered by dWindow. The window's
    ''' menus open frmAddSetupPayoff or Yes/No questions, answered by dAsk. The label colours seen
    ''' here: red for a card with a set-up or pay-off that is not linked, green once linked, and
    ''' yellow for a card with neither.
    ''' </summary>
    <Fact>
    Public Sub SetupIsAddedLinkedUnlinkedEditedAndDeletedFromItsWindow()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oSetupCard = Card(oBoard, "Catalyst")
                 Dim oPayoffCard = Card(oBoard, "Finale")
                 ' The screenplay's DataSet is a private field, read directly so the tests can
                 ' check the rows behind the windows.
                 Dim ds As DataSet = Field(oBoard, "mdsScreenPlay")
                 Dim dtSetups = ds.Tables("tblSceneSetup")
                 Dim dtPayoffs = ds.Tables("tblScenePayoff")
                 ' These are filled inside the window's step, while it is still open, and asserted
                 ' only after the drivers are disposed.
                 Dim oPayoffID, oUnlinked, oRelinked, sEdited, sEditedItem As Object
                 Using dWindow As New DialogDriver, dAsk As New DialogDriver
                     ' A set-up with nothing to pay it off yet, from the window's menu bar.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       f.mnuSAddSetup.PerformClick()
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The gun in the drawer"
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     ' Add Setup inside the window opens the add dialog, so its step sits on dAsk
                     ' while the window's own step sits on dWindow.
                     ClickSetupPayoff(oSetupCard)
                     ' The board must be usable again once the window closes with Done.
                     Assert.True(oBoard.Enabled)
                     Assert.Equal(Color.Red, oSetupCard.lblSetupPayOff.BackColor)
                     ' The pay-off card has nothing yet, so it stays yellow.
                     Assert.Equal(Color.Yellow, oPayoffCard.lblSetupPayOff.BackColor)

                     ' A pay-off on a later card, linked to that set-up, from the right-click menu.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       ClickMenu(f.mnuPayoff, f.mnuPayoffAdd)
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The gun goes off"
                                                       ' The only set-up listed is the one just added, so
                                                       ' item 0 links the new pay-off to it.
                                                       f.lsvSetupsPayoffs.Items(0).Selected = True
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     ClickSetupPayoff(oPayoffCard)
                     ' The link is stored on the set-up row: its ScenePayOffID holds the pay-off
                     ' row's ID.
                     oPayoffID = dtPayoffs.Rows(0)("ScenePayOffID")
                     Assert.Equal(oPayoffID, dtSetups.Rows(0)("ScenePayOffID"))
                     Assert.Equal(Color.Green, oSetupCard.lblSetupPayOff.BackColor)
                     Assert.Equal(Color.Green, oPayoffCard.lblSetupPayOff.BackColor)

                     ' From the set-up's right-click menu: unlink, link again through Select
                     ' Pay-off, edit, then delete it with its pay-off.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       ' Unlink clears the set-up's ScenePayOffID to DBNull
                                                       ' without deleting either row.
                                                       ClickMenu(f.mnuSetup, f.mnuUnlinkPayoffScene)
                                                       oUnlinked = dtSetups.Rows(0)("ScenePayOffID")
                                                       ' Select Pay-off opens the add dialog, whose first
                                                       ' dAsk step picks the one pay-off and saves,
                                                       ' restoring the same ID.
                                                       ClickMenu(f.mnuSetup, f.mnuSetupSelectPayoff)
                                                       oRelinked = dtSetups.Rows(0)("ScenePayOffID")
                                                       ' Edit opens the add dialog again, answered by the
                                                       ' second dAsk step, which saves the longer
                                                       ' description.
                                                       ClickMenu(f.mnuSetup, f.mnuSetupEdit)
                                                       sEdited = dtSetups.Rows(0)("Setup")
                                                       ' The edit must also refresh the window's list item,
                                                       ' not only the data row.
                                                       sEditedItem = f.lsvSetups.Items(0).Text
                                                       ' Delete asks two questions: first to confirm the
                                                       ' set-up, then whether to delete its pay-off too;
                                                       ' both are answered Yes below.
                                                       ClickMenu(f.mnuSetup, f.mnuSetupDelete)
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.lsvSetupsPayoffs.Items(0).Selected = True
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The loaded gun in the drawer"
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     ' These answers come after the two form steps on dAsk, matching the order
                     ' Select, Edit, Delete opens them.
                     dAsk.Answer("Yes").Answer("Yes")
                     ClickSetupPayoff(oSetupCard)
                     Assert.Equal(0, dWindow.Pending + dAsk.Pending)
                     ' Messages(1) is the second question Delete asked, after the confirmation.
                     Assert.Equal("Do you want to delete the related Pay-off?", dAsk.Messages(1))
                 End Using
                 Assert.Equal(DBNull.Value, oUnlinked)
                 Assert.Equal(oPayoffID, oRelinked)
                 Assert.Equal("The loaded gun in the drawer", sEdited)
                 Assert.Equal(sEdited, sEditedItem)
                 ' Answering Yes to both questions removes the set-up row and its linked pay-off
                 ' row.
                 Assert.Equal(0, dtSetups.Rows.Count)
                 Assert.Equal(0, dtPayoffs.Rows.Count)
                 Assert.Equal(Color.Yellow, oSetupCard.lblSetupPayOff.BackColor)
                 Assert.Equal(Color.Yellow, oPayoffCard.lblSetupPayOff.BackColor)
             End Sub)
    End Sub

    ''' <summary>
    ''' This mirrors the set-up test from the pay-off side. The pay-off is added first, so it shows
    ''' red until a set-up on the earlier card links to it. Its right-click menu then unlinks it,
    ''' relinks it through Edit and jumps to the set-up's card. Deleting it with No to the second
    ''' question keeps the set-up, which turns red.
    ''' </summary>
    <Fact>
    Public Sub PayoffIsAddedEditedUnlinkedAndDeletedFromItsWindow()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim oSetupCard = Card(oBoard, "Catalyst")
                 Dim oPayoffCard = Card(oBoard, "Finale")
                 Dim ds As DataSet = Field(oBoard, "mdsScreenPlay")
                 Dim dtSetups = ds.Tables("tblSceneSetup")
                 Dim dtPayoffs = ds.Tables("tblScenePayoff")
                 Using dWindow As New DialogDriver, dAsk As New DialogDriver
                     ' A pay-off from the menu bar, then a set-up on an earlier card that links to
                     ' it, from the right-click menu.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       f.mnuPAddPayoff.PerformClick()
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The gun goes off"
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     ClickSetupPayoff(oPayoffCard)
                     Assert.Equal(Color.Red, oPayoffCard.lblSetupPayOff.BackColor)
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       ' This window belongs to the set-up card; the
                                                       ' pay-off listed at item 0 in the add dialog is the
                                                       ' one made above.
                                                       ClickMenu(f.mnuSetup, f.mnuSetupAdd)
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The gun in the drawer"
                                                       f.lsvSetupsPayoffs.Items(0).Selected = True
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     ClickSetupPayoff(oSetupCard)
                     Assert.Equal(dtPayoffs.Rows(0)("ScenePayOffID"), dtSetups.Rows(0)("ScenePayOffID"))
                     Assert.Equal(Color.Green, oPayoffCard.lblSetupPayOff.BackColor)

                     ' From the pay-off's right-click menu: unlink, link again through Edit, and go
                     ' to the set-up's card.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       ' No Done step here: Go to Set-up closes this window
                                                       ' and moves focus to the set-up's card.
                                                       ClickMenu(f.mnuPayoff, f.mnuUnlinkSetupScene)
                                                       ' Edit relinks the pay-off as well as renaming it,
                                                       ' since the dAsk step selects item 0 before saving.
                                                       ClickMenu(f.mnuPayoff, f.mnuPayoffEdit)
                                                       ClickMenu(f.mnuPayoff, f.mnuPayoffGotoSetup)
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The gun goes off at last"
                                                       f.lsvSetupsPayoffs.Items(0).Selected = True
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     ClickSetupPayoff(oPayoffCard)
                     Assert.Equal("The gun goes off at last", dtPayoffs.Rows(0)("PayOff"))
                     Assert.Equal(dtPayoffs.Rows(0)("ScenePayOffID"), dtSetups.Rows(0)("ScenePayOffID"))
                     ' Going to the set-up leaves its card as the board's active control.
                     Assert.Same(oSetupCard, oBoard.ActiveControl)

                     ' Deleting the pay-off but keeping its set-up leaves the set-up unlinked.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       ClickMenu(f.mnuPayoff, f.mnuPayoffDelete)
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     ' Yes confirms deleting the pay-off; No keeps its linked set-up.
                     dAsk.Answer("Yes").Answer("No")
                     ClickSetupPayoff(oPayoffCard)
                     Assert.Equal(0, dWindow.Pending + dAsk.Pending)
                 End Using
                 Assert.Equal(0, dtPayoffs.Rows.Count)
                 ' The kept set-up survives with its link cleared, so the card turns red instead
                 ' of losing the row.
                 Assert.Equal(DBNull.Value, dtSetups.Rows.Cast(Of DataRow).Single()("ScenePayOffID"))
                 Assert.Equal(Color.Red, oSetupCard.lblSetupPayOff.BackColor)
                 Assert.Equal(Color.Yellow, oPayoffCard.lblSetupPayOff.BackColor)
             End Sub)
    End Sub

    ''' <summary>
    ''' The dAsk step presses Save with an empty description first, which raises a message box
    ''' answered OK by dMessage, and then saves properly. That message box is owned by the add
    ''' dialog, which is the case the finalizer checks below are about.
    ''' </summary>
    <Fact>
    Public Sub SetupDialogIsDisposedAndLeavesNothingForTheFinalizer()
        OnUi(Sub()
                 Dim oDialog As frmAddSetupPayoff = Nothing
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Using dWindow As New DialogDriver, dAsk As New DialogDriver, dMessage As New DialogDriver
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       f.mnuSAddSetup.PerformClick()
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     ' The check message makes the dialog the owner of a message box.
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       oDialog = f
                                                       ' This first Save is refused because the description
                                                       ' is empty; the message box is closed by the OK
                                                       ' queued on dMessage.
                                                       f.cmdSave.PerformClick()
                                                       f.txtDescription.Text = "The gun in the drawer"
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     dMessage.Answer("OK")
                     ClickSetupPayoff(Card(oBoard, "Catalyst"))
                 End Using
                 ' Left undisposed, Mono's finalizer would lay the dialog out again when it lets
                 ' go of its message box, with fonts that may already be finalized, and end the
                 ' program. The finalizers run while this thread, which owns the forms, waits.
                 Assert.True(oDialog.IsDisposed)
                 ' Clearing the last reference lets the forced collection finalize the dialog on
                 ' this thread, which would surface a crash from a finalizer here.
                 oDialog = Nothing
                 GC.Collect()
                 GC.WaitForPendingFinalizers()
             End Sub)
    End Sub

    ''' <summary>
    ''' The seeded set-up has no pay-off, so Select Pay-off opens the dialog. Each dialog tries Save
    ''' with nothing filled in, gets a message, and is cancelled. The two messages show which field
    ''' each dialog requires.
    ''' </summary>
    <Fact>
    Public Sub SetupDialogAsksForADescriptionAndAPayoffBeforeSaving()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim dtSetups As DataTable = CType(Field(oBoard, "mdsScreenPlay"), DataSet).Tables("tblSceneSetup")
                 ' The columns are the set-up's ID, its card and its text; ScenePayOffID is left
                 ' empty, so the set-up starts unlinked.
                 dtSetups.Rows.Add(1, Card(oBoard, "Catalyst").SceneCardID, "The gun in the drawer")
                 Using dWindow As New DialogDriver, dAsk As New DialogDriver, dMessage As New DialogDriver
                     ' Add Set-up with no description, then Select Pay-off with none picked; each
                     ' is refused and then cancelled.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       f.mnuSAddSetup.PerformClick()
                                                       f.mnuSSelectPayoff.PerformClick()
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     ' The loop queues one dialog step and one OK per menu item: Add Set-up, then
                     ' Select Pay-off.
                     For i As Integer = 1 To 2
                         dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                           f.cmdSave.PerformClick()
                                                           f.cmdCancel.PerformClick()
                                                       End Sub)
                         dMessage.Answer("OK")
                     Next
                     ClickSetupPayoff(Card(oBoard, "Catalyst"))
                     Assert.Equal(0, dWindow.Pending + dAsk.Pending + dMessage.Pending)
                     ' Messages keeps message texts in the order they were shown, so Add Set-up's
                     ' complaint comes first.
                     Assert.Equal({"Please enter a description.", "Please select the pay-off."}, dMessage.Messages)
                 End Using
                 ' Cancelling Select Pay-off leaves the seeded set-up unlinked.
                 Assert.Equal(DBNull.Value, dtSetups.Rows.Cast(Of DataRow).Single()("ScenePayOffID"))
             End Sub)
    End Sub

    ''' <summary>
    ''' Cancelling the title prompt must undo everything the new-screenplay command started. No
    ''' board form stays open, no entry is listed, the first screenplay menu item stays hidden, and
    ''' no screenplay file is written to the data folder.
    ''' </summary>
    <Fact>
    Public Sub NewScreenplayCancelledAtItsTitleLeavesNothing()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Using d As New DialogDriver, dMessage As New DialogDriver
                     ' Save without a title is refused; Cancel then gives up.
                     d.On(Of frmTitleLogLine)(Sub(f)
                                                  ' Save with an empty title is refused with a
                                                  ' message, and the prompt stays open for the
                                                  ' following lines.
                                                  f.cmdSave.PerformClick()
                                                  ' A title typed before Cancel must still not create
                                                  ' a screenplay.
                                                  f.txtTitle.Text = "Heist"
                                                  f.cmdCancel.PerformClick()
                                              End Sub)
                     dMessage.Answer("OK")
                     Run(Main, "mnuFNewScreenPlay_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                     Assert.Equal("Please enter a Title.", dMessage.Messages.Single)
                 End Using
                 Assert.Empty(Application.OpenForms.OfType(Of frmMovieBoard))
                 Assert.Equal(0, Main.lsvScreenplays.Items.Count)
                 Assert.False(Main.mnuScreenplay1.Visible)
                 Assert.Empty(Directory.GetFiles(sFolder, "RensaVanScreenPlay*"))
             End Sub)
    End Sub

    ''' <summary>
    ''' Verify Set-ups opens the window once for each card that holds an unlinked set-up, in board
    ''' order. Here the cards are Catalyst and Finale. The first window changes the rows mid-walk:
    ''' it adds The knife and deletes the two seeded Catalyst set-ups. The walk must go on to Finale
    ''' afterwards and not show Catalyst a second time, as seen.Count of 2 shows.
    ''' </summary>
    <Fact>
    Public Sub VerifySetupsGoesOnAfterItsWindowAddsAndDeletesSetups()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim dtSetups As DataTable = CType(Field(oBoard, "mdsScreenPlay"), DataSet).Tables("tblSceneSetup")
                 ' Three unlinked set-ups, two on Catalyst and one on Finale, give Verify two
                 ' cards to visit.
                 dtSetups.Rows.Add(1, Card(oBoard, "Catalyst").SceneCardID, "The gun in the drawer")
                 dtSetups.Rows.Add(2, Card(oBoard, "Catalyst").SceneCardID, "The spare key")
                 dtSetups.Rows.Add(3, Card(oBoard, "Finale").SceneCardID, "The last bullet")
                 Dim seen As New List(Of String)
                 Using dWindow As New DialogDriver, dAsk As New DialogDriver
                     ' The first window adds a set-up and deletes the card's two unlinked ones.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       seen.Add(f.lblDescription.Text)
                                                       f.mnuSAddSetup.PerformClick()
                                                       ' Each of the two deletes asks for confirmation,
                                                       ' answered by the two Yes answers queued on dAsk.
                                                       f.mnuSDeleteSetup.PerformClick()
                                                       f.lsvSetups.Items(0).Selected = True
                                                       f.mnuSDeleteSetup.PerformClick()
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.On(Of frmAddSetupPayoff)(Sub(f)
                                                       f.txtDescription.Text = "The knife"
                                                       f.cmdSave.PerformClick()
                                                   End Sub)
                     dAsk.Answer("Yes").Answer("Yes")
                     ' The second window, for Finale, just closes.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       seen.Add(f.lblDescription.Text)
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     Run(oBoard, "mnuVerifySetups_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, dWindow.Pending + dAsk.Pending)
                 End Using
                 Assert.Equal(2, seen.Count)
                 Assert.StartsWith("Catalyst", seen(0))
                 Assert.StartsWith("Finale", seen(1))
                 ' The rows left show both seeded Catalyst set-ups gone, with The knife kept after
                 ' the seeded Finale row.
                 Assert.Equal({"The last bullet", "The knife"}, dtSetups.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Setup"))))
             End Sub)
    End Sub

    ''' <summary>
    ''' Verify Pay-offs walks the cards holding unlinked pay-offs in the same way. The first window
    ''' deletes both of Catalyst's pay-offs, each confirmed with Yes. The walk must still reach
    ''' Finale, whose pay-off is the only row left.
    ''' </summary>
    <Fact>
    Public Sub VerifyPayoffsGoesOnAfterItsWindowDeletesPayoffs()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim dtPayoffs As DataTable = CType(Field(oBoard, "mdsScreenPlay"), DataSet).Tables("tblScenePayoff")
                 dtPayoffs.Rows.Add(1, Card(oBoard, "Catalyst").SceneCardID, "The alarm rings")
                 dtPayoffs.Rows.Add(2, Card(oBoard, "Catalyst").SceneCardID, "The door opens")
                 dtPayoffs.Rows.Add(3, Card(oBoard, "Finale").SceneCardID, "The gun goes off")
                 Dim seen As New List(Of String)
                 Using dWindow As New DialogDriver, dAsk As New DialogDriver
                     ' The first window deletes both of its card's pay-offs.
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       seen.Add(f.lblDescription.Text)
                                                       ' The second delete runs after item 0 is selected
                                                       ' again, and together the two remove both Catalyst
                                                       ' pay-offs.
                                                       f.mnuPDeletePayoff.PerformClick()
                                                       f.lsvPayoffs.Items(0).Selected = True
                                                       f.mnuPDeletePayoff.PerformClick()
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     dAsk.Answer("Yes").Answer("Yes")
                     dWindow.On(Of frmSetupPayoff)(Sub(f)
                                                       seen.Add(f.lblDescription.Text)
                                                       f.cmdDone.PerformClick()
                                                   End Sub)
                     Run(oBoard, "mnuVerifyPayoffs_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, dWindow.Pending + dAsk.Pending)
                 End Using
                 Assert.Equal(2, seen.Count)
                 Assert.StartsWith("Catalyst", seen(0))
                 Assert.StartsWith("Finale", seen(1))
                 Assert.Equal("The gun goes off", dtPayoffs.Rows.Cast(Of DataRow).Single()("PayOff"))
             End Sub)
    End Sub

    ''' <summary>
    ''' The legend dialog's first colour label picks the colour, OK accepts the print options, and
    ''' the viewer's step keeps the report's DataSet before closing. The report must hold only cards
    ''' of that colour that are still on the board. Debate is recoloured to 2 and B Story is in the
    ''' litter box, so neither appears; the 13 rows are the colour-1 cards left.
    ''' </summary>
    <Fact>
    Public Sub PrintByColorKeepsOnlyOnBoardCardsOfThatColor()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 ' Every beat card has the first colour; one is recoloured and one goes to the
                 ' litter box.
                 Card(oBoard, "Debate").Color = 2
                 Dim oLitter = Card(oBoard, "B Story")
                 oLitter.Select()
                 Using d As New DialogDriver
                     ' Moving a card to the litter box asks for confirmation first.
                     d.Answer("Yes")
                     oLitter.mnuMoveToLitterBox.PerformClick()
                 End Using
                 Dim oReport As DataSet = Nothing
                 Using d As New DialogDriver
                     ' lblColor0 picks ColorKey 1, as the assertion on every row below shows.
                     d.On(Of frmLegend)(Sub(f) Run(f.lblColor0, "OnClick", EventArgs.Empty))
                     d.On(Of frmPrintOptions)(Sub(f) f.OK_Button.PerformClick())
                     d.On(Of frmReportViewer)(Sub(f)
                                                  oReport = f.CRV.ReportSource.DataSource
                                                  f.Close()
                                              End Sub)
                     Run(oBoard, "mnuRSceneCardsbyColor_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Dim rows = oReport.Tables("tblSceneCard").Rows.Cast(Of DataRow).ToList
                 Assert.Equal(13, rows.Count)
                 ' The litter-box card keeps colour 1, so only the on-board check can leave it
                 ' out.
                 Assert.DoesNotContain(oLitter.SceneCardID, rows.Select(Function(r) CInt(r("SceneCardID"))))
                 Assert.All(rows, Sub(r) Assert.Equal(1, CInt(r("ColorKey"))))
                 ' The legend table holds only the chosen colour.
                 Assert.Equal(1, oReport.Tables("tblLegend").Rows.Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' The two runs stop at different points. The first closes the legend, so no print options
    ''' appear. The second picks a colour but cancels the print options, so no viewer opens. Each
    ''' run uses its own legend step in order, leaving only the viewer's step unused.
    ''' </summary>
    <Fact>
    Public Sub PrintByColorStopsWhenTheColorOrTheLayoutIsCancelled()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Using d As New DialogDriver
                     d.On(Of frmLegend)(Sub(f) f.cmdClose.PerformClick())
                     d.On(Of frmLegend)(Sub(f) Run(f.lblColor0, "OnClick", EventArgs.Empty))
                     d.On(Of frmPrintOptions)(Sub(f) f.Cancel_Button.PerformClick())
                     d.On(Of frmReportViewer)(Sub(f) f.Close())
                     ' Closing the legend without a colour ends this run before the print options
                     ' open.
                     Run(oBoard, "mnuRSceneCardsbyColor_Click", Nothing, EventArgs.Empty)
                     ' With a colour picked, Cancel on the print options ends this run before the
                     ' report viewer opens.
                     Run(oBoard, "mnuRSceneCardsbyColor_Click", Nothing, EventArgs.Empty)
                     ' Only the viewer's step is left.
                     Assert.Equal(1, d.Pending)
                 End Using
             End Sub)
    End Sub
End Class
