Imports System.Xml
Imports System.IO

''' <summary>
''' Corkboard window for one screenplay. It holds the screenplay's DataSet, builds one SceneCard
''' control per on-board scene-card row, and keeps each card's act row and horizontal position in
''' step with the page ranges worked out from the page count. It also owns the title/logline, beat
''' sheet, litter box and scratch-pad windows for this screenplay, and it writes everything back
''' through RensaVanMain.WriteScreenPlay.
''' </summary>
Public Class frmMovieBoard

    ''' <summary>
    ''' Only builds the designer controls. The board stays empty until OpenScreenPlay creates the
    ''' companion forms and loads or creates the DataSet, so every other member needs OpenScreenPlay
    ''' to have run first.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Mono's font metrics differ from the AutoScaleBaseSize the form was designed with, and it
        ' would scale the board and its cards each time it is shown; it stays at its design size.
        Me.AutoScaleMode = AutoScaleMode.None
    End Sub

    ''' <summary>
    ''' 1-based slot of this board in frmMain.mnuScreenplays. When another board closes, its
    ''' FormClosing handler reassigns this value to the order in which the still-open boards are
    ''' found.
    ''' </summary>
    Public MenuTag As Integer
    ''' <summary>
    ''' Companion windows, one set per board. OpenScreenPlay creates all four, and FormClosing
    ''' closes them and clears the references. Code between those two points reads them without
    ''' checking for Nothing.
    ''' </summary>
    Private frmTitleAndLogLine As frmTitleLogLine
    Private frmBeatSheet As frmBeatSheet
    Private frmLitterBox As frmLitterBox
    Private frmGeneralNotes As frmGeneralNotes

    ''' <summary>
    ''' Selects which scene-card column VerifyElements checks. Each value maps to a column name and
    ''' a display name in that method's Select Case.
    ''' </summary>
    Private Enum Element
        Heading = 1
        Description = 2
        EmotionalChange = 3
        Conflict = 4
    End Enum

#Region " Private Variables "

    ''' <summary>
    ''' Set once the form has been minimized. SizeChanged uses it to skip the card re-layout on the
    ''' first Normal-state resize after a restore, because the client width has not really changed
    ''' then.
    ''' </summary>
    Private mbMinimized As Boolean
    ''' <summary>
    ''' Board-level dirty flag. Set it through the IChanged property so the save menu and red act
    ''' borders appear. FormClosing reads it together with the companion forms' own flags.
    ''' </summary>
    Private mbIChanged As Boolean
    ''' <summary>
    ''' Set by every Move event and cleared by ResizeEnd. A drag of the window therefore ends
    ''' without marking the board as changed.
    ''' </summary>
    Private mbMoving As Boolean
    ''' <summary>
    ''' True while GetScreenPlay shows or sizes the form. Resize handlers check it so that layout
    ''' done during loading does not mark the board or its cards as changed.
    ''' </summary>
    Private mbIsLoading As Boolean
    ''' <summary>
    ''' The card most recently made active. Clicking the bare board, printing and verifying pass it
    ''' to ReplaceSceneCard. It is cleared whenever a card is removed from the board, so it may be
    ''' Nothing.
    ''' </summary>
    Public scLastActive As SceneCard
    ''' <summary>
    ''' Negative means "create a new screenplay": the parameterless OpenScreenPlay sets -9999. After
    ''' a new screenplay is created, it holds the ID returned by the master list.
    ''' </summary>
    Private mnScreenPlayID As Integer
    ''' <summary>
    ''' In-memory screenplay. It has tables tblScreenPlay (one row, read as Rows(0) everywhere),
    ''' tblSceneCard, tblSceneSetup and tblScenePayoff. Setup rows point at payoffs through
    ''' ScenePayoffID, and both setup and payoff rows point at cards through SceneCardID.
    ''' </summary>
    Public mdsScreenPlay As DataSet
    ''' <summary>
    ''' Inclusive page ranges of the four board rows (act one, the two halves of act two, act
    ''' three). SetSectionPageRanges recomputes them, and page numbers, beat-sheet labels and card
    ''' placement all read them.
    ''' </summary>
    Public Section1From As Integer
    Public Section1To As Integer
    Public Section2From As Integer
    Public Section2To As Integer
    Public Section3From As Integer
    Public Section3To As Integer
    Public Section4From As Integer
    Public Section4To As Integer

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Splits totalPages into four inclusive, back-to-back ranges and writes them into the act
    ''' labels. For 110 pages: Section2To = 55, Section3From = 56, Section1To = CInt(24.75) = 25,
    ''' Section2From = 26, Section3To = 56 + 29 = 85, Section4From = 86, Section4To = 110. These are
    ''' the same ranges the designer shows.
    ''' </summary>
    Private Sub SetSectionPageRanges(ByVal totalPages As Integer)
        ' Calculates Page Ranges for screenplay sub-sections (Acts)

        Section1From = 1
        ' totalPages / 2 is a Double. Assigning it to an Integer rounds half to even, so 101 pages
        ' gives 50, not 51, and the second half then starts at 51.
        Section2To = totalPages / 2
        Section3From = Section2To + 1
        ' Act one takes 45% of the first half. Steps that rely on Section1To must come after this
        ' line. For 101 pages, CInt(50 * 0.45) = CInt(22.5) = 22 (banker's rounding), so act one
        ' covers pages 1-22.
        Section1To = CInt(Section2To * 0.45)
        Section2From = Section1To + 1
        ' The second half of act two is made exactly as long as the first half, and act three gets
        ' whatever pages remain. For 101 pages: Section3To = 51 + (50 - 23) = 78, so act three
        ' runs from 79 to 101.
        Section3To = Section3From + (Section2To - Section2From)
        Section4From = Section3To + 1
        Section4To = totalPages
        Label1.Text = "Act One (p. 1-" & Section1To & ")"
        Label2.Text = "Act Two (p. " & Section2From & "-" & Section2To & ")"
        Label3.Text = "Act Two (p. " & Section3From & "-" & Section3To & ")"
        Label4.Text = "Act Three (p. " & Section4From & "-" & Section4To & ")"
    End Sub

    ''' <summary>
    ''' Clicking empty corkboard gives the last active card the inactive look and reorders it.
    ''' ReplaceSceneCard ignores Nothing, so a click before any card has been active does nothing.
    ''' </summary>
    Private Sub frmMovieBoard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ReplaceSceneCard(scLastActive)
    End Sub

    ''' <summary>
    ''' Runs when the board closes. It restores minimized windows, asks whether to save unsaved
    ''' work, may show an encouragement tip, closes the companion forms, and then rebuilds frmMain's
    ''' list of open screenplays from the boards that remain. Cancel at the prompt stops the close
    ''' before any of the later steps run.
    ''' </summary>
    Private Sub frmMovieBoard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clean and close the file
        Dim nAnswer As DialogResult
        Dim counter As Integer
        Dim nClosedFiles As Integer
        Dim nLastTipNumber As Integer
        Dim nTipNumber As Integer
        Dim frmHelpForm As frmHelp
        Dim frmToClose As Form

        ' Stops the 15-minute tip timer so no tip dialog can appear while the board is closing.
        Timer1.Enabled = False

        ' Minimized companion windows and the board itself are brought back to Normal before the
        ' prompt, so the user can see what the save question refers to.
        If frmTitleAndLogLine.WindowState = FormWindowState.Minimized Then
            frmTitleAndLogLine.WindowState = FormWindowState.Normal
        End If
        If frmBeatSheet.WindowState = FormWindowState.Minimized Then
            frmBeatSheet.WindowState = FormWindowState.Normal
        End If
        If frmLitterBox.WindowState = FormWindowState.Minimized Then
            frmLitterBox.WindowState = FormWindowState.Normal
        End If
        If frmGeneralNotes.WindowState = FormWindowState.Minimized Then
            frmGeneralNotes.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If

        Dim dxPopup As Boolean

        dxPopup = frmTitleAndLogLine.mbIChanged

        ' The prompt appears if any of the four dirty flags is set. The litter box has no flag,
        ' because its changes are written when they are made.
        If frmTitleAndLogLine.mbIChanged Or frmBeatSheet.mbIChanged Or frmGeneralNotes.mbIChanged Or Me.mbIChanged Then
            nAnswer = MessageBox.Show("There are unsaved changes. Do you want to save the changes?", "Close Screenplay", MessageBoxButtons.YesNoCancel)
            If nAnswer = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf nAnswer = Windows.Forms.DialogResult.Yes Then
                ' SaveScreenPlay saves title/logline, notes and beat sheet only when their own
                ' flags are set, then writes every changed card.
                Me.SaveScreenPlay()
            Else
                ' Answering No clears the companion flags so they do not trigger anything further
                ' while the forms are being closed. The board's own flag is left as it is.
                frmTitleAndLogLine.mbIChanged = False
                frmBeatSheet.mbIChanged = False
                frmGeneralNotes.mbIChanged = False
            End If
        End If

        ' The encouragement tip is shown only when the board has 16 to 30 cards on it. Cards in
        ' the litter box are not counted.
        If RensaVanMain.gbAutoTips Then
            If Me.SceneCardCount >= 16 And Me.SceneCardCount <= 30 Then
                frmHelpForm = New frmHelp
                nLastTipNumber = GetSetting("RensaVan", "Settings", "ATTABOYSTUCK", "1")
                ' Int(2 * Rnd() + 1) is 1 or 2, and the loop repeats until the number differs from
                ' the last one stored. With only two tips this alternates: a stored 1 always gives
                ' 2 next. If the stored value is outside 1-2, the first draw is accepted.
                Do
                    nTipNumber = Int((2 * Rnd()) + 1)
                Loop Until nTipNumber <> nLastTipNumber
                SaveSetting("RensaVan", "Settings", "ATTABOYSTUCK", nTipNumber)
                frmHelpForm.ShowHelp("ATTABOYSTUCK" & nTipNumber.ToString)
                frmHelpForm.ShowDialog()
                frmHelpForm = Nothing
            End If
        End If

        ' The companion forms are closed only after the save, because SaveScreenPlay reads their
        ' text boxes.
        frmTitleAndLogLine.Close()
        frmTitleAndLogLine = Nothing
        frmBeatSheet.Close()
        frmBeatSheet = Nothing
        frmLitterBox.Close()
        frmLitterBox = Nothing
        frmGeneralNotes.Close()
        frmGeneralNotes = Nothing

        ' The menu has six fixed items. All six are hidden first, then re-shown for the other open
        ' boards in the order Application.OpenForms lists them.
        With frmMain.mnuScreenplays
            For counter = 0 To 5
                .MenuItems(counter).Visible = False
            Next

            nClosedFiles = 0
            ' Me is still in OpenForms during FormClosing, so it is skipped explicitly. Each other
            ' board gets its new 1-based slot in MenuTag, so the menu item index and the board
            ' stay matched.
            For Each frmToClose In Application.OpenForms
                If TypeOf frmToClose Is frmMovieBoard Then
                    If Not frmToClose Is Me Then
                        nClosedFiles = nClosedFiles + 1
                        ' Only the first six other boards get a menu slot. Any further open boards
                        ' keep their old MenuTag and have no menu item.
                        If nClosedFiles <= 6 Then
                            CType(frmToClose, frmMovieBoard).MenuTag = nClosedFiles
                            .MenuItems(nClosedFiles - 1).Text = frmToClose.Text
                            .MenuItems(nClosedFiles - 1).Visible = True
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Stacks the four act borders from the bottom of the logline bar at a fixed 143-pixel pitch.
    ''' With the 18-pixel bar the borders land at 18, 161, 304 and 447. Cards sit 4 pixels below a
    ''' border, which gives the 22/165/308/451 tops that NewSceneCard(DataRow) hard-codes, so a
    ''' change to the pitch must change those too.
    ''' </summary>
    Private Sub frmMovieBoard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps border 0 directly under the logline label whatever height the label has.
        lblActBorder0.Top = lblLogLine.Top + lblLogLine.Height
        lblActBorder1.Top = lblActBorder0.Top + 143
        lblActBorder2.Top = lblActBorder1.Top + 143
        lblActBorder3.Top = lblActBorder2.Top + 143
    End Sub

    Private Sub frmMovieBoard_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        mbMoving = True
    End Sub

    ''' <summary>
    ''' Re-centres each act title label vertically between its border and the next one on every
    ''' paint, so the titles follow any move of the borders.
    ''' </summary>
    Private Sub frmMovieBoard_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Centre of the gap minus half the label height. With borders at 18 and 161 (height 4) and
        ' a 16-pixel label, the gap is 161 - 22 = 139, and 18 + 69.5 - 8 places the label near 79.
        Label1.Top = lblActBorder0.Top + (lblActBorder1.Top - (lblActBorder0.Top + lblActBorder0.Height)) / 2 - (Label1.Height / 2)
        Label2.Top = lblActBorder1.Top + (lblActBorder2.Top - (lblActBorder1.Top + lblActBorder1.Height)) / 2 - (Label2.Height / 2)
        Label3.Top = lblActBorder2.Top + (lblActBorder3.Top - (lblActBorder2.Top + lblActBorder2.Height)) / 2 - (Label3.Height / 2)
        Label4.Top = lblActBorder3.Top + (lblActBorder3.Top - (lblActBorder2.Top + lblActBorder2.Height)) / 2 - (Label3.Height / 2)
    End Sub

    ''' <summary>
    ''' ResizeEnd also fires at the end of a drag. The mbMoving flag set by Move tells the two
    ''' apart, so only a real resize marks the board as changed.
    ''' </summary>
    Private Sub frmMovieBoard_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        If mbMoving Then
            mbMoving = False
        Else
            ' The board is marked changed only when it is in Normal state and not loading, and
            ' only if it is not already dirty, so the setter's colour change runs once.
            If mbIChanged = False And Me.WindowState = FormWindowState.Normal And mbIsLoading = False Then
                Me.IChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the height at or below 644 pixels and, for resizes in Normal state, moves every card
    ''' to its stored fraction of the usable width. The first Normal-state resize after a minimize
    ''' is skipped.
    ''' </summary>
    Private Sub frmMovieBoard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Dim ctlMovieBoard As Control

        ' Limits only the height. The width is free, and cards scale horizontally through
        ' PositionPercentage.
        If Me.Height > 644 Then
            Me.Height = 644
        End If
        ' The restore from minimized is the one Normal-state event whose layout pass is skipped.
        ' It clears the flag so later resizes lay the cards out again.
        If mbMinimized And Me.WindowState = FormWindowState.Normal Then
            mbMinimized = False
        Else
            If Me.WindowState = FormWindowState.Normal Then
                For Each ctlMovieBoard In Me.Controls
                    If TypeOf ctlMovieBoard Is SceneCard Then
                        ' Left = (ClientSize.Width - 184) * PositionPercentage. With an 896-pixel
                        ' client area the usable span is 712, so a card at 0.5 goes to 356.
                        ' SetSceneCardPosition does the inverse.
                        ctlMovieBoard.Left = (Me.ClientSize.Width - 184) * CType(ctlMovieBoard, SceneCard).PositionPercentage
                        ' Moved cards are marked changed so the next save stores their new
                        ' PositionLeft, which SaveScreenPlay uses to sort cards within an act.
                        If CType(ctlMovieBoard, SceneCard).IChanged = False And mbIsLoading = False Then
                            CType(ctlMovieBoard, SceneCard).IChanged = True
                        End If
                    End If
                Next
            End If
        End If

        ' Recorded after the checks above, so the next Normal-state resize is recognised as a
        ' restore.
        If Me.WindowState = FormWindowState.Minimized Then
            mbMinimized = True
        End If

    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Removes a card's row together with its setup and payoff rows from the DataSet, writes the
    ''' file and refreshes the litter box list. It does not touch controls, so DeleteSceneCard
    ''' removes the control separately. Setups elsewhere that point at this card's payoffs are
    ''' unlinked.
    ''' </summary>
    Public Sub DeleteSceneRecord(ByVal nSceneCardID As Integer)
        Dim rScreenPlay As DataRow

        Dim sScreenPlayName As String
        Dim tblScreenPlayTable As DataTable
        Dim tblSceneCardTable As DataTable
        Dim tblScenePayoffTable As DataTable
        Dim tblSceneSetupTable As DataTable

        sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()

        tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")
        tblSceneSetupTable = mdsScreenPlay.Tables("tblSceneSetup")
        tblScenePayoffTable = mdsScreenPlay.Tables("tblScenePayoff")

' After each Delete the scan starts again from the first row instead of continuing the same
' enumeration of a table that has just changed. Only the first match per pass is handled.
again:
        For Each rScreenPlay In tblScenePayoffTable.Rows
            If rScreenPlay.Item("SceneCardID") = nSceneCardID Then
                For Each rSetup As DataRow In tblSceneSetupTable.Rows
                    If rSetup.Item("ScenePayoffID") Is DBNull.Value Then
                    ElseIf rSetup.Item("ScenePayoffID") = rScreenPlay.Item("ScenePayoffID") Then
                        rSetup.Item("ScenePayoffID") = DBNull.Value
                    End If
                Next
                rScreenPlay.Delete()
                GoTo again
            End If
        Next

again2:
        For Each rScreenPlay In tblSceneSetupTable.Rows
            If rScreenPlay.Item("SceneCardID") = nSceneCardID Then
                rScreenPlay.Delete()
                GoTo again2
            End If
        Next

        ' A card has one row per SceneCardID, so the scan stops after the first match.
        For Each rScreenPlay In tblSceneCardTable.Rows
            If rScreenPlay.Item("SceneCardID") = nSceneCardID Then
                rScreenPlay.Delete()
                Exit For
            End If
        Next

        ' Save Movie 
        Call RensaVanMain.WriteScreenPlay(mdsScreenPlay)
        ' Refresh Litter Box
        Call RefreshLitterBox()
    End Sub

    ''' <summary>
    ''' Deletes the active card after the user confirms. The confirmation quotes the active card's
    ''' heading, and the record and control removed are those matching nSceneCardID. Nothing happens
    ''' unless the active control is a SceneCard.
    ''' </summary>
    Friend Sub DeleteSceneCard(ByVal nSceneCardID As Integer)
        Dim ctlMovieBoard As Control
        Dim sScreenPlayName As String

        sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()

        ' The caller is expected to be the card itself. Focus must still be on a SceneCard when
        ' this runs, or the request is silently ignored.
        If TypeOf (Me.ActiveControl) Is SceneCard Then
            If MessageBox.Show("Are you sure you want to delete scene card for " & CType(Me.ActiveControl, SceneCard).txtSceneHeading.Text & "?", "Delete Scene Card", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The data is deleted and saved before the control is removed, so the file no
                ' longer holds the card even if removing the control fails.
                Call DeleteSceneRecord(nSceneCardID)
                For Each ctlMovieBoard In Me.Controls
                    If TypeOf ctlMovieBoard Is SceneCard Then
                        If CType(ctlMovieBoard, SceneCard).SceneCardID = nSceneCardID Then
                            ' scLastActive is cleared in case it points at the removed card, so
                            ' later ReplaceSceneCard calls cannot act on a control that has left
                            ' the board.
                            scLastActive = Nothing
                            Me.Controls.Remove(ctlMovieBoard)
                        End If
                    End If
                Next
                ' Removing the control moves focus to another card. That card gets the inactive
                ' look and ordering straight away.
                If TypeOf (Me.ActiveControl) Is SceneCard Then
                    ReplaceSceneCard(CType(Me.ActiveControl, SceneCard))
                End If
                ' The caption shows the title and the number of card controls left on the board.
                Me.Text = sScreenPlayName & " - " & SceneCardCount.ToString & " Scene Cards"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the litter box list from tblSceneCard rows whose OnBoard is False. Each item holds
    ''' the heading (or a placeholder), the description, and the SceneCardID as its third column for
    ''' the litter box to send back.
    ''' </summary>
    Private Sub RefreshLitterBox()
        Dim lviScene As ListViewItem
        Dim rScreenPlay As DataRow
        Dim tblSceneCardTable As DataTable

        tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")

        frmLitterBox.lsvScenes.Items.Clear()

        For Each rScreenPlay In tblSceneCardTable.Rows
            ' Only explicit False rows are listed. GetScreenPlay turns a DBNull OnBoard into True
            ' before this can run.
            If rScreenPlay.Item("OnBoard") = False Then
                ' A null or empty heading is shown as the same "SCENE HEADING" prompt text that
                ' SaveSceneCard refuses to store. The item therefore always has visible text.
                If rScreenPlay.Item("Heading") Is DBNull.Value Then
                    lviScene = frmLitterBox.lsvScenes.Items.Add("SCENE HEADING")
                Else
                    If rScreenPlay.Item("Heading").ToString.Length = 0 Then
                        lviScene = frmLitterBox.lsvScenes.Items.Add("SCENE HEADING")
                    Else
                        lviScene = frmLitterBox.lsvScenes.Items.Add(rScreenPlay.Item("Heading"))
                    End If
                End If

                ' Appending "" turns a DBNull description into an empty string, so a subitem is
                ' always added.
                lviScene.SubItems.Add(rScreenPlay.Item("Description") & "")
                lviScene.SubItems.Add(rScreenPlay.Item("SceneCardID"))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Moves the active card off the board into the litter box after the user confirms. The row
    ''' stays in tblSceneCard with OnBoard = False, keeping its setups, payoffs and text, and only
    ''' the control is removed.
    ''' </summary>
    Public Sub MoveSceneCardToLitterBox(ByVal nSceneCardID As Integer)
        Dim ctlMovieBoard As Control
        Dim rScreenPlay As DataRow
        Dim tblSceneCardTable As DataTable
        Dim sScreenPlayName As String

        sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()

        If TypeOf (Me.ActiveControl) Is SceneCard Then
            If MessageBox.Show("Are you sure you want to move the scene card for " & CType(Me.ActiveControl, SceneCard).txtSceneHeading.Text & " to the Litter Box?", "Move Scene Card", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The whole board is saved first, so unsaved edits in the card being removed reach
                ' its row before its control is destroyed.
                SaveScreenPlay()
                tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")
                For Each rScreenPlay In tblSceneCardTable.Rows
                    If rScreenPlay.Item("SceneCardID") = nSceneCardID Then
                        rScreenPlay.BeginEdit()
                        ' SaveSceneCard always writes OnBoard = True. This flag is therefore set
                        ' after that save and is written directly by WriteScreenPlay below.
                        rScreenPlay.Item("OnBoard") = False
                        rScreenPlay.EndEdit()
                        Exit For
                    End If
                Next

                For Each ctlMovieBoard In Me.Controls
                    If TypeOf ctlMovieBoard Is SceneCard Then
                        If CType(ctlMovieBoard, SceneCard).SceneCardID = nSceneCardID Then
                            scLastActive = Nothing
                            Me.Controls.Remove(ctlMovieBoard)
                        End If
                    End If
                Next

                ' Save Movie 
                Call RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                ' Refresh Litter Box
                Call RefreshLitterBox()
                ' The card that receives focus after the removal gets the inactive look and
                ' ordering, as in DeleteSceneCard.
                If TypeOf (Me.ActiveControl) Is SceneCard Then
                    ReplaceSceneCard(CType(Me.ActiveControl, SceneCard))
                End If
                Me.Text = sScreenPlayName & " - " & SceneCardCount.ToString & " Scene Cards"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts a litter-box card back on the board. It sets OnBoard = True and rebuilds the control
    ''' from the row, so the card returns to its stored position and page.
    ''' </summary>
    Public Sub MoveSceneCardBackToTheBoard(ByVal nSceneCardID As Integer)
        Dim rScreenPlay As DataRow
        Dim tblSceneCardTable As DataTable

        tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")

        For Each rScreenPlay In tblSceneCardTable.Rows
            If rScreenPlay.Item("SceneCardID") = nSceneCardID Then
                rScreenPlay.BeginEdit()
                rScreenPlay.Item("OnBoard") = True
                rScreenPlay.EndEdit()
                ' NewSceneCard(DataRow) places the card by its stored PageNumber and
                ' PositionPercentage and adds it to the board without saving it again.
                Call NewSceneCard(rScreenPlay)
                Exit For
            End If
        Next

        ' Save Movie 
        Call RensaVanMain.WriteScreenPlay(mdsScreenPlay)
        ' Refresh Litter Box
        Call RefreshLitterBox()

    End Sub


    ''' <summary>
    ''' Brings the active card in front of any overlapping cards. Other controls are not moved.
    ''' </summary>
    Friend Sub BringSceneToFront()
        If TypeOf (Me.ActiveControl) Is SceneCard Then
            Me.ActiveControl.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Gives a card the inactive gray background and moves it in the Controls collection, which
    ''' also sets the drawing order, according to the cards to its right in the same act row. Cards
    ''' in other rows are not compared. Nothing happens for Nothing.
    ''' </summary>
    Public Sub ReplaceSceneCard(ByVal sc As SceneCard)
        Dim ctlMovieBoard As Control

        If Not sc Is Nothing Then
            ' Gray is the inactive look. Something else, presumably the card itself, sets its
            ' active colour when it gains focus.
            sc.BackColor = Color.Gray
            For Each ctlMovieBoard In Me.Controls
                If TypeOf ctlMovieBoard Is SceneCard Then
                    ' Only cards with exactly the same Top are compared. Cards are always placed
                    ' at a border top + 4, so equal Top means the same act row.
                    If ctlMovieBoard.Top = sc.Top Then
                        If ctlMovieBoard.Left > sc.Left Then
                            Me.Controls.SetChildIndex(sc, Me.Controls.IndexOf(ctlMovieBoard))
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Colours a card's setup/payoff indicator. Green means every setup on the card is linked to a
    ''' payoff and every payoff on it has some setup pointing at it. Red means at least one link is
    ''' missing. Yellow means the card has neither setups nor payoffs.
    ''' </summary>
    Private Sub SetSceneCardSetupPayoffs(ByVal SC As SceneCard)
        Dim rSceneCard As DataRow
        Dim rSetup As DataRow
        Dim rPayoff As DataRow
        Dim tblSceneCardTable As DataTable
        Dim tblSetupTable As DataTable
        Dim tblPayoffTable As DataTable
        Dim nNumPayoffs As Integer
        Dim nNumSetups As Integer
        Dim nLinkedSetups As Integer
        Dim nMatches As Integer

        tblSetupTable = mdsScreenPlay.Tables("tblSceneSetup")
        tblPayoffTable = mdsScreenPlay.Tables("tblScenePayoff")

        ' Check Setups
        For Each rSetup In tblSetupTable.Rows
            ' The loop stops at the first unlinked setup, after it has been counted. One such
            ' setup is enough to make the totals differ and the indicator red, so the remaining
            ' setups need not be counted.
            If rSetup.Item("SceneCardID") = SC.SceneCardID Then
                nNumSetups += 1
                ' A DBNull ScenePayoffID marks a setup that no payoff has been chosen for.
                If rSetup.Item("ScenePayoffID") Is DBNull.Value Then
                    Exit For
                End If
                nLinkedSetups += 1
            End If
        Next

        ' Check Payoffs
        For Each rPayoff In tblPayoffTable.Rows
            ' For each payoff on this card, any setup in the whole screenplay that points at it
            ' counts as a match. Setups are not limited to this card.
            If rPayoff.Item("SceneCardID") = SC.SceneCardID Then
                nNumPayoffs += 1
                ' One matching setup is enough, so several setups pointing at the same payoff
                ' still count as one match.
                For Each rSetup In tblSetupTable.Rows
                    If Not rSetup.Item("ScenePayOffID") Is DBNull.Value Then
                        If rSetup.Item("ScenePayOffID") = rPayoff.Item("ScenePayOffID") Then
                            nMatches += 1
                            Exit For
                        End If
                    End If
                Next
            End If
        Next

        ' Every setup and payoff must be linked. Two setups (both linked) plus one matched payoff
        ' gives 3 = 2 + 1, which is green. If one setup is unlinked, 3 ≠ 1 + 1 and the indicator
        ' is red.
        If (nNumSetups > 0 Or nNumPayoffs > 0) And nNumSetups + nNumPayoffs = nLinkedSetups + nMatches Then
            SC.lblSetupPayOff.BackColor = Color.Green
        ElseIf nNumSetups > 0 Or nNumPayoffs > 0 Then
            SC.lblSetupPayOff.BackColor = Color.Red
        ElseIf nNumSetups = 0 And nNumPayoffs = 0 Then
            SC.lblSetupPayOff.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Stores the card's current Left as a fraction of the usable width (ClientSize.Width - 184),
    ''' so SizeChanged and later loads can put it back when the window width changes.
    ''' </summary>
    Friend Sub SetSceneCardPosition(ByVal SceneCard As SceneCard)
        Dim nPage As Integer
        Dim nLeft As Integer

        nPage = SceneCard.txtPage.Text
        nLeft = SceneCard.Left
        ' With an 896-pixel client area the usable span is 712, so a card at Left 356 gets 0.5. A
        ' card at the far right edge of the span gets 1.
        SceneCard.PositionPercentage = nLeft / (Me.ClientSize.Width - 184)
    End Sub

    ''' <summary>
    ''' Maps a position fraction within one act row to a page. The result is the start page plus the
    ''' fraction of the range width, rounded to Integer on return. For 110 pages, section 1 at 0.187
    ''' gives 24 * 0.187 + 1 = 5.488, which becomes 5. Section 2 at 0.1379 gives 29 * 0.1379 + 26 =
    ''' 29.9991, which becomes 30.
    ''' </summary>
    Private Function CalcPageNumber(ByVal nSection As Integer, ByVal iPercentage As Single) As Integer
        Select Case nSection
            Case 1
                CalcPageNumber = ((Section1To - Section1From) * iPercentage) + Section1From
            Case 2
                CalcPageNumber = ((Section2To - Section2From) * iPercentage) + Section2From
            Case 3
                CalcPageNumber = ((Section3To - Section3From) * iPercentage) + Section3From
            Case 4
                CalcPageNumber = ((Section4To - Section4From) * iPercentage) + Section4From
            ' Any section number outside 1-4 gives page 1.
            Case Else
                CalcPageNumber = 1
        End Select
    End Function


    ''' <summary>
    ''' Rewrites the fifteen beat-sheet captions with page numbers derived from the current section
    ''' ranges. Call it after SetSectionPageRanges. For 110 pages it gives Theme 5, Set-up 1-10,
    ''' Catalyst 12, Debate 12-25, B Story 30, Midpoint 55, All Is Lost 75 and Finale 86-110.
    ''' </summary>
    Public Sub SetBeatSheetLabels()
        With frmBeatSheet
            Dim nPage As Integer
            .Label1.Text = "1. Opening Image (1)"
            ' These fractions apply to Section1To alone. The result is raised to Section1From when
            ' rounding would put it below page 1, as happens with very short scripts.
            nPage = Section1To * 0.2
            If nPage < Section1From Then
                nPage = Section1From
            End If
            .Label2.Text = "2. Theme Stated (" & nPage & ")"
            nPage = Section1To * 0.4
            If nPage < Section1From Then
                nPage = Section1From
            End If
            .Label3.Text = "3. Set-up (1-" & nPage & ")"
            nPage = Section1To * 0.48
            If nPage < Section1From Then
                nPage = Section1From
            End If
            .Label4.Text = "4. Catalyst (" & nPage & ")"
            .Label5.Text = "5. Debate (" & nPage & "-" & Section1To & ")"
            .Label6.Text = "6. Break Into Two (" & Section1To & ")"
            ' B Story falls about one sixth of the way into the first half of act two. For 110
            ' pages: 30 * 0.1667 + 25 = 30.001, which becomes 30.
            nPage = (((Section2To - Section2From + 1) * 0.1667) + (Section2From - 1))
            If nPage < Section2From Then
                nPage = Section2From
            End If
            .Label7.Text = "7. B Story (" & nPage & ")"
            .Label8.Text = "8. Fun and Games (" & nPage & "-" & Section2To & ")"
            .Label9.Text = "9. Midpoint (" & Section2To & ")"
            ' All Is Lost falls two thirds of the way into the second half of act two. For 110
            ' pages: 30 * 0.6667 + 55 = 75.001, which becomes 75. That page also ends Bad Guys
            ' Close In and starts Dark Night of the Soul.
            nPage = (((Section3To - Section3From + 1) * 0.6667) + (Section3From - 1))
            If nPage < Section3From Then
                nPage = Section3From
            End If
            .Label10.Text = "10. Bad Guys Close In (" & Section3From & "-" & nPage & ")"
            .Label11.Text = "11. All Is Lost (" & nPage & ")"
            .Label12.Text = "12. Dark Night of the Soul (" & nPage & "-" & Section3To & ")"
            .Label13.Text = "13. Break Into Three (" & Section3To & ")"
            .Label14.Text = "14. Finale (" & Section4From & "-" & Section4To & ")"
            .Label15.Text = "15. Final Image (" & Section4To & ")"
        End With
    End Sub

    ''' <summary>
    ''' Applies a new page count. It recomputes the section ranges and beat labels, then gives every
    ''' card on the board a new page number that keeps its act row and horizontal fraction. Each
    ''' card is marked changed so the next save writes the new numbers.
    ''' </summary>
    Public Sub ChangePageCount(ByVal NewPageCount As Integer)
        Dim ctlMovieBoard As Control
        Dim nSection As Integer

        SetSectionPageRanges(NewPageCount)
        SetBeatSheetLabels()

        For Each ctlMovieBoard In Me.Controls
            If TypeOf ctlMovieBoard Is SceneCard Then
                ' A card's act is read from its Top. Any card not exactly 4 pixels below border 0,
                ' 1 or 2 is treated as act three.
                If ctlMovieBoard.Top = lblActBorder0.Top + 4 Then
                    nSection = 1
                ElseIf ctlMovieBoard.Top = lblActBorder1.Top + 4 Then
                    nSection = 2
                ElseIf ctlMovieBoard.Top = lblActBorder2.Top + 4 Then
                    nSection = 3
                Else
                    nSection = 4
                End If
                ' The horizontal fraction is kept and only the page changes. With 120 pages, act
                ' one becomes 1-27, so an act-one card at 0.5 gets (27 - 1) * 0.5 + 1 = 14.
                CType(ctlMovieBoard, SceneCard).txtPage.Text = CalcPageNumber(nSection, CType(ctlMovieBoard, SceneCard).PositionPercentage)
                ' Without this flag SaveScreenPlay would skip the card, and the stored PageNumber
                ' would disagree with the new ranges.
                CType(ctlMovieBoard, SceneCard).IChanged = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one card control into tblSceneCard. Cards with ID 0 get a new row and ID, and cards
    ''' with an ID update their existing row. Returns the card's ID, which stays 0 for a new card if
    ''' anything failed, and callers use that to decide whether to add the control. Does not write
    ''' to disk.
    ''' </summary>
    Public Function SaveSceneCard(ByVal ucSceneCard As SceneCard) As Long
        Dim rMovieBoard As DataRow
        Dim tblMovieBoardTable As DataTable
        Dim tblScreenPlayTable As DataTable
        Dim counter As Integer

        tblMovieBoardTable = mdsScreenPlay.Tables("tblSceneCard")
        tblScreenPlayTable = mdsScreenPlay.Tables("tblScreenPlay")

        Try
            ' ID 0 marks a card that has never been saved. Every NewSceneCard variant except the
            ' DataRow one relies on this.
            If ucSceneCard.SceneCardID = 0 Then
                rMovieBoard = tblMovieBoardTable.NewRow()
            Else
                ' Find the right SceneCardID
                For Each rMovieBoard In tblMovieBoardTable.Rows
                    ' BeginEdit is paired with EndEdit below, so the whole update is applied to
                    ' the row as one edit.
                    If rMovieBoard.Item("SceneCardID") = ucSceneCard.SceneCardID Then
                        rMovieBoard.BeginEdit()
                        Exit For
                    End If
                Next
            End If

            With ucSceneCard
                ' Text still equal to the prompt (compared case-insensitively) is not stored, so
                ' an untouched field stays empty in the data. RefreshLitterBox and VerifyElements
                ' treat empty as missing.
                If UCase(.txtSceneHeading.Text) <> "SCENE HEADING" Then
                    rMovieBoard.Item("Heading") = .txtSceneHeading.Text
                End If
                If UCase(.txtSceneDescription.Text) <> "SCENE DESCRIPTION" Then

                    rMovieBoard.Item("Description") = .txtSceneDescription.Text
                End If
                rMovieBoard.Item("Notes") = .txtNotes.Text
                rMovieBoard.Item("Script") = .txtScript.Text

                If UCase(.txtEmotionalChange.Text) <> "EMOTIONAL CHANGE" Then

                    rMovieBoard.Item("EmotionalChange") = .txtEmotionalChange.Text
                End If
                If UCase(.txtConflict.Text) <> "CONFLICT" Then

                    rMovieBoard.Item("Conflict") = .txtConflict.Text
                End If
                ' CInt on the page text throws for non-numeric input. The Catch then shows the
                ' error and the function returns the card's previous ID without clearing IChanged.
                rMovieBoard.Item("PageNumber") = CInt(.txtPage.Text)
                rMovieBoard.Item("PositionLeft") = .Left
                rMovieBoard.Item("PositionTop") = .Top
                rMovieBoard.Item("PositionWidth") = .Width
                rMovieBoard.Item("PositionPercentage") = .PositionPercentage
                rMovieBoard.Item("ColorKey") = .Color
                rMovieBoard.Item("ColorKey2") = .Color2
                rMovieBoard.Item("ColorKey3") = .Color3
                rMovieBoard.Item("ColorKey4") = .Color4
                rMovieBoard.Item("ColorKey5") = .Color5
                rMovieBoard.Item("ColorKey6") = .Color6
                rMovieBoard.Item("OnBoard") = True

            End With

            ' The ID is assigned only for new rows, and the row is added to the table after all
            ' its fields are filled in.
            If ucSceneCard.SceneCardID = 0 Then
                rMovieBoard.Item("SceneCardID") = RensaVanMain.GetNewSceneCardID(mdsScreenPlay.Tables("tblSceneCard"))
                tblMovieBoardTable.Rows.Add(rMovieBoard)
            Else
                rMovieBoard.EndEdit()
            End If
            ' The card takes its ID back from the row, so a new card learns its assigned ID.
            ' IChanged is cleared only on success.
            ucSceneCard.SceneCardID = CInt(rMovieBoard.Item("SceneCardID"))
            ucSceneCard.IChanged = False
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        ' Always greater than 0 for a row that now exists. 0 means a new card was not stored.
        Return ucSceneCard.SceneCardID
    End Function


#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Board-level dirty flag. Setting True shows the Save menu and turns the act borders red.
    ''' Setting False only clears the flag: SaveScreenPlay turns the borders black and hides the
    ''' menu itself.
    ''' </summary>
    Public Property IChanged() As Boolean
        Get
            IChanged = mbIChanged
        End Get
        Set(ByVal Value As Boolean)
            mbIChanged = Value
            ' Only the True case changes the UI, so repeated True assignments are harmless.
            If mbIChanged Then
                mnuSaveScreenplay.Visible = True
                lblActBorder1.BackColor = Color.Red
                lblActBorder2.BackColor = Color.Red
                lblActBorder3.BackColor = Color.Red
            End If
        End Set
    End Property

    ''' <summary>
    ''' The ID used for the file name and master-list updates. Negative only before a new screenplay
    ''' has been created.
    ''' </summary>
    Public ReadOnly Property ScreenPlayID() As Integer
        Get
            ScreenPlayID = mnScreenPlayID
        End Get
    End Property

    ''' <summary>
    ''' Counts SceneCard controls on the board, not rows in tblSceneCard. Cards in the litter box
    ''' are not included.
    ''' </summary>
    Public ReadOnly Property SceneCardCount() As Integer
        Get
            Dim ctlMovieBoard As Control
            Dim nCount As Integer

            For Each ctlMovieBoard In Me.Controls
                If TypeOf ctlMovieBoard Is SceneCard Then
                    nCount += 1
                End If
            Next
            Return nCount
        End Get
    End Property

#End Region

#Region " Public Functions "

    ''' <summary>
    ''' Blocks new cards in demo mode once seven are on the board. Cards in the litter box do not
    ''' count toward the limit.
    ''' </summary>
    Private Sub mnuFNewSceneCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFNewSceneCard.Click
        If RensaVanMain.gbDemo Then
            If SceneCardCount() >= 7 Then
                MessageBox.Show("The demo version only allows 7 scene cards.", "Demo Version", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        NewSceneCard()

    End Sub
    ''' <summary>
    ''' Creates an empty card at page 1 at the left of act one, saves it to get an ID, adds it to
    ''' the board and opens its large editor. Afterwards it may show milestone tips at 20, 32 or 36
    ''' cards.
    ''' </summary>
    Public Sub NewSceneCard()
        Dim ctlMovieBoard As Control
        Dim scSceneCard As New SceneCard
        Dim nSceneCounter As Integer
        Dim sScreenPlayName As String
        Dim frmHelpForm As frmHelp

        sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()

        ' IsLoading stays True while the properties are set. It is cleared before the save, so
        ' SaveSceneCard clears IChanged on a card that is no longer loading.
        scSceneCard.IsLoading = True

        scSceneCard.txtPage.Text = "1"
        scSceneCard.Top = lblActBorder0.Top + 4
        scSceneCard.Left = 0
        scSceneCard.Color = 0
        scSceneCard.Color2 = 0
        scSceneCard.Color3 = 0
        scSceneCard.Color4 = 0
        scSceneCard.Color5 = 0
        scSceneCard.Color6 = 0
        scSceneCard.PositionPercentage = 0
        scSceneCard.OnBoard = True

        ' Left is 0, so the fraction is recomputed as 0 from the current width.
        SetSceneCardPosition(scSceneCard)

        ' Set Counter equal to number of scene cards in movieboard.
        ' nSceneCounter will be used to name the card (Name)
        nSceneCounter = 0
        ' The count before this card is added becomes its name suffix. With three cards already on
        ' the board the new one is "SceneCard3".
        For Each ctlMovieBoard In Me.Controls
            If TypeOf ctlMovieBoard Is SceneCard Then
                nSceneCounter = nSceneCounter + 1
            End If
        Next
        scSceneCard.Name = "SceneCard" & nSceneCounter
        scSceneCard.IsLoading = False

        ' The control is added only if the save produced an ID. A failed save leaves no control
        ' and no row.
        If SaveSceneCard(scSceneCard) > 0 Then
            Me.Controls.Add(scSceneCard)
            Me.Controls(Me.Controls.Count - 1).BringToFront()
        End If
        Me.Text = sScreenPlayName & " - " & SceneCardCount.ToString & " Scene Cards"

        scSceneCard.Select()
        scSceneCard.txtSceneHeading.Select()
        ' Opens the large editor for the new card in normal mode. VerifyElements passes True
        ' instead.
        scSceneCard.OpenBigSceneCard(False)
        scSceneCard = Nothing
        Dim sNewID As String
        ' From here on, errors in the tip dialogs are ignored so that a missing tip never
        ' interrupts card creation.
        On Error Resume Next
        ' The middle-of-board tip is shown at exactly 20 cards, even when auto tips are off.
        If SceneCardCount() = 20 Then
            frmHelpForm = New frmHelp
            frmHelpForm.ShowHelp("MIDDLEOFBOARD")
            frmHelpForm.ShowDialog()
            frmHelpForm = Nothing
        End If
        ' With auto tips on, cards 32 and 36 get their own tips. Any other count leaves the method
        ' here.
        If RensaVanMain.gbAutoTips Then
            If SceneCardCount() = 32 Then
                sNewID = "ATTABOY80"
            ElseIf SceneCardCount() = 36 Then
                sNewID = "ATTABOY90"
            Else
                Exit Sub
            End If

            frmHelpForm = New frmHelp
            frmHelpForm.ShowHelp(sNewID)
            frmHelpForm.ShowDialog()
            frmHelpForm = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds a card control from an existing tblSceneCard row. It fills the text, fixes the
    ''' width, position and act row from the stored values, repairs null or out-of-range colour keys
    ''' in the row itself, sets the setup/payoff colour and adds the card. The row is not saved
    ''' again, so any repair is written at the next save.
    ''' </summary>
    Public Sub NewSceneCard(ByVal SceneCardData As DataRow)
        Dim ctlMovieBoard As Control
        Dim scSceneCard As New SceneCard
        Dim nSceneCounter As Integer
        Dim nSceneGroup As Integer
        Dim sScreenPlayName As String

        Try
            sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()
            scSceneCard.IsLoading = True

            With SceneCardData
                scSceneCard.SceneCardID = .Item("SceneCardID")
                ' Empty stored values leave the card's built-in prompt text in place.
                ' SaveSceneCard later skips the prompt, so round trips keep the field empty.
                If .Item("Heading").ToString <> String.Empty Then
                    scSceneCard.txtSceneHeading.Text = .Item("Heading")
                End If
                If .Item("Description").ToString <> String.Empty Then
                    scSceneCard.txtSceneDescription.Text = .Item("Description")
                End If
                scSceneCard.txtNotes.Text = .Item("Notes")
                scSceneCard.txtScript.Text = .Item("Script").ToString
                If .Item("EmotionalChange").ToString <> String.Empty Then
                    scSceneCard.txtEmotionalChange.Text = .Item("EmotionalChange").ToString
                End If
                If .Item("Conflict").ToString <> String.Empty Then
                    scSceneCard.txtConflict.Text = .Item("Conflict").ToString
                End If
                ' A missing page number is repaired in the row as page 1 before it is used.
                If .Item("PageNumber") Is DBNull.Value Then
                    .Item("PageNumber") = 1
                End If
                scSceneCard.txtPage.Text = .Item("PageNumber").ToString
                scSceneCard.Top = .Item("PositionTop")
                scSceneCard.Width = .Item("PositionWidth")
                ' Limits the width to the client width minus 8 and stores the limited value, so a
                ' card saved on a wider window still fits.
                If scSceneCard.Width > Me.ClientSize.Width - 8 Then
                    scSceneCard.Width = Me.ClientSize.Width - 8
                    .Item("PositionWidth") = scSceneCard.Width
                End If
                ' Rows without a fraction start at the left edge, and 0 is written back.
                If .Item("PositionPercentage") Is DBNull.Value Then
                    .Item("PositionPercentage") = 0
                    scSceneCard.Left = 0
                    scSceneCard.PositionPercentage = 0
                Else
                    scSceneCard.Left = (Me.ClientSize.Width - 184) * .Item("PositionPercentage")
                    scSceneCard.PositionPercentage = .Item("PositionPercentage")
                    ' If the scaled Left would push the card past the right edge, it is pulled
                    ' back and the fraction is recomputed from the new Left.
                    If scSceneCard.Left > Me.ClientSize.Width - .Item("PositionWidth") - 8 Then
                        scSceneCard.Left = Me.ClientSize.Width - .Item("PositionWidth") - 8
                        scSceneCard.PositionPercentage = scSceneCard.Left / (Me.Width - 193)
                    End If
                End If
                scSceneCard.OnBoard = True

                ' The act row comes from the page number, not from PositionTop. The fixed tops
                ' 22/165/308/451 match border + 4 for the layout set in Load. A page outside the
                ' first three ranges goes to act three.
                nSceneGroup = scSceneCard.txtPage.Text
                If nSceneGroup >= 1 And nSceneGroup <= Section1To Then
                    scSceneCard.Top = 22
                ElseIf nSceneGroup >= Section2From And nSceneGroup <= Section2To Then
                    scSceneCard.Top = 165
                ElseIf nSceneGroup >= Section3From And nSceneGroup <= Section3To Then
                    scSceneCard.Top = 308
                Else
                    scSceneCard.Top = 451
                End If


                ' Colour keys outside 0-10 are reset to 0 in the row. ColorKey itself is not
                ' checked for DBNull here.
                If CInt(.Item("ColorKey")) < 0 Or CInt(.Item("ColorKey")) > 10 Then
                    .Item("ColorKey") = 0
                End If
                scSceneCard.Color = CInt(.Item("ColorKey"))

                ' The extra colour keys may be DBNull in rows created before those columns existed
                ' or before they were filled. They become 0 before the range checks, which would
                ' fail on DBNull.
                If .Item("ColorKey2") Is DBNull.Value Then
                    .Item("ColorKey2") = 0
                End If
                If .Item("ColorKey3") Is DBNull.Value Then
                    .Item("ColorKey3") = 0
                End If
                If .Item("ColorKey4") Is DBNull.Value Then
                    .Item("ColorKey4") = 0
                End If
                If .Item("ColorKey5") Is DBNull.Value Then
                    .Item("ColorKey5") = 0
                End If
                If .Item("ColorKey6") Is DBNull.Value Then
                    .Item("ColorKey6") = 0
                End If
                If CInt(.Item("ColorKey2")) < 0 Or CInt(.Item("ColorKey2")) > 10 Then
                    .Item("ColorKey2") = 0
                End If
                scSceneCard.Color2 = CInt(.Item("ColorKey2"))
                If CInt(.Item("ColorKey3")) < 0 Or CInt(.Item("ColorKey3")) > 10 Then
                    .Item("ColorKey3") = 0
                End If
                scSceneCard.Color3 = CInt(.Item("ColorKey3"))
                If CInt(.Item("ColorKey4")) < 0 Or CInt(.Item("ColorKey4")) > 10 Then
                    .Item("ColorKey4") = 0
                End If
                scSceneCard.Color4 = CInt(.Item("ColorKey4"))
                If CInt(.Item("ColorKey5")) < 0 Or CInt(.Item("ColorKey5")) > 10 Then
                    .Item("ColorKey5") = 0
                End If
                scSceneCard.Color5 = CInt(.Item("ColorKey5"))
                If CInt(.Item("ColorKey6")) < 0 Or CInt(.Item("ColorKey6")) > 10 Then
                    .Item("ColorKey6") = 0
                End If
                scSceneCard.Color6 = CInt(.Item("ColorKey6"))

            End With

            ' Needs SceneCardID, which was set above. It counts this card's setups and payoffs in
            ' the DataSet.
            SetSceneCardSetupPayoffs(scSceneCard)

            ' Set Counter equal to number of scene cards in movieboard.
            ' nSceneCounter will be used to name the card (Name)
            nSceneCounter = 0
            For Each ctlMovieBoard In Me.Controls
                If TypeOf ctlMovieBoard Is SceneCard Then
                    nSceneCounter = nSceneCounter + 1
                End If
            Next
            scSceneCard.Name = "SceneCard" & nSceneCounter
            scSceneCard.IsLoading = False
            ' The card is added after IsLoading has been cleared. Adding it last puts it on top of
            ' the cards already loaded.
            Me.Controls.Add(scSceneCard)
            Me.Controls(Me.Controls.Count - 1).BringToFront()
            Me.Text = sScreenPlayName & " - " & SceneCardCount.ToString & " Scene Cards"
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        scSceneCard = Nothing
    End Sub

    ''' <summary>
    ''' Creates a card from a beat: the description goes in the description field, the beat's own
    ''' text on the line below, and the card is placed by page and fraction. GetScreenPlay uses it
    ''' to seed the fifteen beat cards. The page is clamped to 1 through Section4To.
    ''' </summary>
    Public Sub NewSceneCard(ByVal sDescription As String, ByVal sNote As String, ByVal nPageNumber As Integer, ByVal iPercentage As Single)
        Dim ctlMovieBoard As Control
        Dim scSceneCard As New SceneCard
        Dim nSceneCounter As Integer
        Dim nSceneGroup As Integer
        Dim sScreenPlayName As String

        sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()

        scSceneCard.IsLoading = True

        scSceneCard.txtSceneDescription.Text = sDescription & vbNewLine & sNote
        ' Clamping happens before the act row is chosen, so the page text and the row always
        ' agree.
        If nPageNumber < 1 Then
            nPageNumber = 1
        End If
        If nPageNumber > Section4To Then
            nPageNumber = Section4To
        End If
        scSceneCard.txtPage.Text = nPageNumber.ToString

        ' The act row is chosen from the live section ranges and placed 4 pixels below the
        ' matching border. Pages beyond Section3To go to act three.
        If nPageNumber >= 1 And nPageNumber <= Section1To Then
            scSceneCard.Top = lblActBorder0.Top + 4
        ElseIf nPageNumber >= Section2From And nPageNumber <= Section2To Then
            scSceneCard.Top = lblActBorder1.Top + 4
        ElseIf nPageNumber >= Section3From And nPageNumber <= Section3To Then
            scSceneCard.Top = lblActBorder2.Top + 4
        Else
            scSceneCard.Top = lblActBorder3.Top + 4
        End If
        ' The fraction comes straight from the caller. For fraction 1 the card's left edge sits at
        ' ClientSize.Width - 184.
        scSceneCard.PositionPercentage = iPercentage
        scSceneCard.Left = (Me.ClientSize.Width - 184) * iPercentage
        ' Beat cards start with colour key 1. Plain new cards start with 0.
        scSceneCard.Color = 1
        scSceneCard.Color2 = 0
        scSceneCard.Color3 = 0
        scSceneCard.Color4 = 0
        scSceneCard.Color5 = 0
        scSceneCard.Color6 = 0

        scSceneCard.OnBoard = True
        scSceneCard.Visible = True

        ' Set Counter equal to number of scene cards in movieboard.
        ' nSceneCounter will be used to name the card (Name)
        nSceneCounter = 0
        For Each ctlMovieBoard In Me.Controls
            If TypeOf ctlMovieBoard Is SceneCard Then
                nSceneCounter = nSceneCounter + 1
            End If
        Next
        scSceneCard.Name = "SceneCard" & nSceneCounter
        scSceneCard.IsLoading = False
        ' As in the other variants, the control is added only when SaveSceneCard returns an ID.
        If SaveSceneCard(scSceneCard) > 0 Then
            Me.Controls.Add(scSceneCard)
            Me.Controls(Me.Controls.Count - 1).BringToFront()
        End If
        Me.Text = sScreenPlayName & " - " & SceneCardCount.ToString & " Scene Cards"
        scSceneCard = Nothing
    End Sub

    ''' <summary>
    ''' Creates a note card at a page using a fixed 110-page layout (acts at 1-25, 26-55, 56-85 and
    ''' 86-110) rather than the current section ranges. Left is spread evenly across the row by
    ''' page, and the fraction is then derived from Left.
    ''' </summary>
    Public Sub NewSceneCard(ByVal sNote As String, ByVal nPageNumber As Integer)
        Dim ctlMovieBoard As Control
        Dim scSceneCard As New SceneCard
        Dim nSceneCounter As Integer
        Dim sScreenPlayName As String

        sScreenPlayName = mdsScreenPlay.Tables("tblScreenPlay").Rows(0).Item("Title").ToString()

        scSceneCard.IsLoading = True

        scSceneCard.txtNotes.Text = sNote
        If nPageNumber < 1 Then
            nPageNumber = 1
        End If
        ' Pages are limited to 1-110 whatever the screenplay's page count.
        If nPageNumber > 110 Then
            nPageNumber = 110
        End If

        scSceneCard.txtPage.Text = nPageNumber.ToString

        ' Each act divides the free width (form width - 9 - card width) into equal steps, one per
        ' page after the first. In act one, with 24 steps, page 13 lands 12/24 of the way across,
        ' halfway.
        If nPageNumber >= 1 And nPageNumber <= 25 Then
            scSceneCard.Top = lblActBorder0.Top + 4
            ' The step is based on the form's outer Width, while SetSceneCardPosition below uses
            ' ClientSize.Width - 184.
            scSceneCard.Left = (((Me.Width - 9) - (scSceneCard.Width)) / 24) * (nPageNumber - 1)
        ElseIf nPageNumber >= 26 And nPageNumber <= 55 Then
            scSceneCard.Top = lblActBorder1.Top + 4
            scSceneCard.Left = (((Me.Width - 9) - (scSceneCard.Width)) / 29) * (nPageNumber - 26)
        ElseIf nPageNumber >= 56 And nPageNumber <= 85 Then
            scSceneCard.Top = lblActBorder2.Top + 4
            scSceneCard.Left = (((Me.Width - 9) - (scSceneCard.Width)) / 29) * (nPageNumber - 56)
        Else
            scSceneCard.Top = lblActBorder3.Top + 4
            scSceneCard.Left = (((Me.Width - 9) - (scSceneCard.Width)) / 24) * (nPageNumber - 86)
        End If

        ' A card that would cross the right edge is pulled back to touch it.
        If scSceneCard.Left + scSceneCard.Width > Me.Width - 9 Then
            scSceneCard.Left = (Me.Width - 9) - (scSceneCard.Width)
        End If
        scSceneCard.Color = 1
        ' The fraction is computed after Left is final, so later resizes keep the card where it
        ' was placed here.
        Call SetSceneCardPosition(scSceneCard)
        scSceneCard.Visible = True

        ' Set Counter equal to number of scene cards in movieboard.
        ' nSceneCounter will be used to name the card (Name)
        nSceneCounter = 0
        For Each ctlMovieBoard In Me.Controls
            If TypeOf ctlMovieBoard Is SceneCard Then
                nSceneCounter = nSceneCounter + 1
            End If
        Next
        scSceneCard.Name = "SceneCard" & nSceneCounter
        scSceneCard.IsLoading = False
        If SaveSceneCard(scSceneCard) > 0 Then
            Me.Controls.Add(scSceneCard)
            Me.Controls(Me.Controls.Count - 1).BringToFront()
        End If
        Me.Text = sScreenPlayName & " - " & SceneCardCount.ToString & " Scene Cards"

        scSceneCard = Nothing
    End Sub
    ''' <summary>
    ''' Opens a new screenplay. -9999 makes GetScreenPlay create one and prompt for title, logline
    ''' and beats. Returns False if the user gives up at any step.
    ''' </summary>
    Public Function OpenScreenPlay() As Boolean
        mnScreenPlayID = -9999
        frmTitleAndLogLine = New frmTitleLogLine
        frmBeatSheet = New frmBeatSheet
        frmLitterBox = New frmLitterBox
        frmGeneralNotes = New frmGeneralNotes
        frmLitterBox.MyMovieBoard = Me
        Return GetScreenPlay()
    End Function
    ''' <summary>
    ''' Opens an existing screenplay by ID. The companion forms are created new for this board
    ''' before loading.
    ''' </summary>
    Public Function OpenScreenPlay(ByVal nScreenPlayID As Integer) As Boolean
        mnScreenPlayID = nScreenPlayID
        frmTitleAndLogLine = New frmTitleLogLine
        frmBeatSheet = New frmBeatSheet
        frmLitterBox = New frmLitterBox
        frmGeneralNotes = New frmGeneralNotes
        frmLitterBox.MyMovieBoard = Me
        Return GetScreenPlay()
    End Function

    ''' <summary>
    ''' Loads or creates the screenplay. It starts the autosave timer, then either creates a new
    ''' screenplay from the title and beat-sheet dialogs or reads the stored file and upgrades
    ''' missing columns. It insists on a logline, a genre and all fifteen beats, restores the window
    ''' geometry and builds the cards. Returns False whenever the user cancels, leaves required
    ''' data empty or the screenplay cannot be loaded, after closing the board.
    ''' </summary>
    Private Function GetScreenPlay() As Boolean
        Const BEATCOUNT As Integer = 15
        Dim counter As Long
        Dim dr As DataRow
        Dim rListRow As DataRow
        Dim dt As DataTable
        Dim dc As DataColumn
        Dim frm As Form
        Dim frmHelpForm As frmHelp
        Dim tblSceneCardTable As DataTable
        Dim bEmptyGenre As Boolean = False
        Dim nLastTipNumber As Integer
        Dim nTipNumber As Integer
        Dim bHasLoglineNoGenre As Boolean
        Dim nColumn As Integer
        Dim rList As Rectangle

        ' "None" disables autosave. Any other value is a number of minutes, so "5" becomes 5 * 60
        ' * 1000 = 300000 ms. A non-numeric value makes CInt throw here, which happens before the
        ' Try below.
        If RensaVanMain.gsAutoSaveInterval = "None" Then
            autoSaveTimer.Enabled = False
        Else
            autoSaveTimer.Enabled = False
            ' The timer is disabled before the interval changes so the countdown starts again from
            ' the new interval.
            autoSaveTimer.Interval = CInt(RensaVanMain.gsAutoSaveInterval) * 60 * 1000
            autoSaveTimer.Enabled = True
        End If

        ' This empty DataSet is replaced in both branches below.
        mdsScreenPlay = New DataSet
        frmMain.Cursor = Cursors.WaitCursor

        Try
            ' Are we opening an existing screen play or creating a new one?
            If mnScreenPlayID < 0 Then ' Create a new screen play
                ' A new screenplay starts from an empty schema. The title form shares this DataSet
                ' and sees the negative ID, which marks it as new.
                mdsScreenPlay = RensaVanMain.GetEmptyScreenPlay()
                frmTitleAndLogLine.ScreenPlay = mdsScreenPlay
                frmTitleAndLogLine.ScreenPlayID = mnScreenPlayID

                frmGeneralNotes.ScreenPlay = mdsScreenPlay
                frmTitleAndLogLine.MyMovieBoard = Me
                frmTitleAndLogLine.txtPageCount.Text = "110"
                frmTitleAndLogLine.lblCreatedOn.Text = "Created On " & Date.Today.ToShortDateString
                frmMain.Cursor = Cursors.Arrow
                frmTitleAndLogLine.cmdSave.Text = "&Save"
                frmTitleAndLogLine.mbOpenedModal = True
                ' Cancelling the first title dialog closes the board before anything is written.
                If frmTitleAndLogLine.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    frmTitleAndLogLine = Nothing
                    Me.Close()
                    Return False
                End If
                frmMain.Cursor = Cursors.WaitCursor
                ' Add title to the master list table
                counter = RensaVanMain.AddScreenPlayToMasterList(frmTitleAndLogLine.txtTitle.Text)

                ' Set Last Record Activity
                RensaVanMain.UpdateActivityForClient()

                ' Create screenplay record
                dt = mdsScreenPlay.Tables("tblScreenPlay")
                ' The single screenplay row is keyed by the ID the master list returned. PageCount
                ' comes from the dialog, with 110 as the default.
                dr = dt.NewRow()
                dr.Item("ScreenPlayID") = counter
                dr.Item("Title") = frmTitleAndLogLine.txtTitle.Text
                Me.Text = frmTitleAndLogLine.txtTitle.Text
                lblLogLine.Text = frmTitleAndLogLine.txtLogLine.Text
                dr.Item("LogLine") = frmTitleAndLogLine.txtLogLine.Text
                dr.Item("PageCount") = CInt(Val(frmTitleAndLogLine.txtPageCount.Text))
                dr.Item("GeneralNotes") = String.Empty
                ' PageCount is read from the text box with Val, as its range check reads it.
                SetSectionPageRanges(dr.Item("PageCount"))
                SetBeatSheetLabels()
                ' New boards start at the full width of the screen's working area, and that width
                ' is recorded as FormWidth.
                rList = My.Computer.Screen.WorkingArea
                Me.Width = rList.Size.Width
                dr.Item("Formwidth") = Me.Width
                dr.Item("FormLeft") = Me.Left
                dr.Item("FormTop") = Me.Top
                dr.Item("CreatedDate") = Date.Now

                dt.Rows.Add(dr)
                ' The screenplay is written as soon as the row exists, so it is on disk even if
                ' later prompts are cancelled.
                Call RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                mnScreenPlayID = counter
                frmTitleAndLogLine.ScreenPlayID = mnScreenPlayID
                ' Every frmMain open refreshes its list so the new title appears.
                For Each frm In Application.OpenForms
                    If TypeOf frm Is frmMain Then
                        CType(frm, frmMain).FillList()
                    End If
                Next

                ' A new screenplay without a logline is kept on disk but the board closes.
                ' Reopening it runs the logline loop in the existing-file branch.
                If frmTitleAndLogLine.txtLogLine.Text = String.Empty Then
                    frmMain.Cursor = Cursors.Arrow
                    frmTitleAndLogLine = Nothing
                    frmBeatSheet = Nothing
                    Me.Close()
                    Return False
                End If
                frmMain.Cursor = Cursors.WaitCursor

                ' Picks a logline tip from 1 to 4 that differs from the last one shown. The last
                ' number is stored in the user's settings.
                If RensaVanMain.gbAutoTips Then
                    ' Display Popup tips.
                    nLastTipNumber = GetSetting("RensaVan", "Settings", "LogLineTip", "3")
                    Do
                        nTipNumber = Int((4 * Rnd()) + 1)
                    Loop Until nTipNumber <> nLastTipNumber
                    SaveSetting("RensaVan", "Settings", "LogLineTip", nTipNumber)
                    frmHelpForm = New frmHelp
                    frmHelpForm.ShowHelp("LOGLINETIP" & nTipNumber)
                    frmMain.Cursor = Cursors.Arrow
                    frmHelpForm.ShowDialog()
                    frmHelpForm = Nothing
                End If
                frmMain.Cursor = Cursors.WaitCursor
                frmBeatSheet.myMovieBoard = Me
                frmBeatSheet.ScreenPlay = mdsScreenPlay
                frmBeatSheet.ScreenPlayID = mnScreenPlayID
                frmBeatSheet.Text = dr.Item("Title") & " - Morgan Vale Beat Sheet"
                frmBeatSheet.lblTitle.Text = dr("Title")
                frmBeatSheet.mbIChanged = False

                frmMain.Cursor = Cursors.Arrow
                frmBeatSheet.cmdSave.Text = "&Save"
                frmBeatSheet.mbOpenedModal = True
                ' Cancelling the beat sheet for a new screenplay returns False.
                If frmBeatSheet.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
                frmMain.Cursor = Cursors.WaitCursor

                ' The flag is set when the genre or any of the fifteen beat boxes is empty. Its
                ' name suggests genre only, but a single blank beat is enough to set it.
                bEmptyGenre = False
                If frmBeatSheet.cmbGenre.Text = String.Empty Then
                    bEmptyGenre = True
                End If
                For counter = 1 To BEATCOUNT
                    If frmBeatSheet.Controls("txtBeat" & counter).Text = String.Empty Then
                        bEmptyGenre = True
                    End If
                Next

                ' Set Last Record Activity
                RensaVanMain.UpdateActivityForClient()

                ' Incomplete beats close the new board. Whatever the beat sheet itself saved stays
                ' in the file.
                If bEmptyGenre Then
                    frmMain.Cursor = Cursors.Arrow
                    frmBeatSheet = Nothing
                    frmTitleAndLogLine = Nothing
                    Me.Close()
                    Return False
                End If
                ' The form is shown first so its final client width is known. NewSceneCard lays
                ' cards out from ClientSize.
                Me.Show()
                frmMain.Cursor = Cursors.Arrow
                ' One card per beat, each at a fixed fraction of its act row, with the page
                ' derived from that fraction. For 110 pages, Theme Stated gets CalcPageNumber(1,
                ' 0.187) = 5 at fraction 0.167. End beats use the section's first or last page at
                ' fraction 0 or 1.
                NewSceneCard("Opening Image", dr.Item("Beat1"), 1, 0)
                NewSceneCard("Theme Stated", dr.Item("Beat2"), CalcPageNumber(1, 0.187), 0.167)
                NewSceneCard("Set-up", dr.Item("Beat3"), CalcPageNumber(1, 0.2283), 0.2083)
                NewSceneCard("Catalyst", dr.Item("Beat4"), CalcPageNumber(1, 0.4683), 0.4583)
                NewSceneCard("Debate", dr.Item("Beat5"), CalcPageNumber(1, 0.52), 0.52)
                NewSceneCard("Break Into Two", dr.Item("Beat6"), Section1To, 1)
                NewSceneCard("B Story", dr.Item("Beat7"), CalcPageNumber(2, 0.1379), 0.1379)
                NewSceneCard("Fun and Games", dr.Item("Beat8"), CalcPageNumber(2, 0.1724), 0.1724)
                NewSceneCard("Midpoint", dr.Item("Beat9"), Section2To, 1)
                NewSceneCard("Bad Guys Close In", dr.Item("Beat10"), Section3From, 0)
                NewSceneCard("All Is Lost", dr.Item("Beat11"), CalcPageNumber(3, 0.6551), 0.6551)
                NewSceneCard("Dark Night of the Soul", dr.Item("Beat12"), CalcPageNumber(3, 0.6896), 0.6896)
                NewSceneCard("Break into Three", dr.Item("Beat13"), Section3To, 1)
                NewSceneCard("Finale", dr.Item("Beat14"), Section4From, 0)
                NewSceneCard("Final Image", dr.Item("Beat15"), Section4To, 1)

                ' The start-of-board tip is shown after the beat cards are built, even when auto
                ' tips are off.
                frmHelpForm = New frmHelp
                frmHelpForm.ShowHelp("STARTOFBOARD")
                frmMain.Cursor = Cursors.Arrow
                frmHelpForm.ShowDialog()
                frmHelpForm = Nothing
            Else
                ' Read existing screen play
                Dim x As New Xml.Serialization.XmlSerializer(GetType(DataSet))
                ' Each screenplay is a separate XML-serialized DataSet file named from its ID with
                ' the .stc extension, in the database folder.
                Dim reader As New StreamReader(RensaVanMain.GetDatabasePath() & "RensaVanScreenPlay" & mnScreenPlayID.ToString & ".stc")

                ' The deserialized DataSet replaces the empty one, so every later step works on
                ' the file's tables.
                Try
                    mdsScreenPlay = x.Deserialize(reader)
                Finally
                    reader.Close()
                End Try

                dt = mdsScreenPlay.Tables("tblScreenPlay")
                bHasLoglineNoGenre = False

                ' Files without a PageCount column are upgraded here. The check only looks at the
                ' tblScreenPlay columns.
                For Each dc In dt.Columns
                    If dc.ColumnName = "PageCount" Then
                        bHasLoglineNoGenre = True
                        Exit For
                    End If
                Next
                ' Such files also lack PositionPercentage and the extra colour keys. All are added
                ' together, the page count defaults to 110, and the file is rewritten.
                If Not bHasLoglineNoGenre Then
                    dc = New DataColumn("PageCount", Type.GetType("System.Int32"))
                    dt.Columns.Add(dc)
                    dr = dt.Rows(0)
                    dr.BeginEdit()
                    dr.Item("PageCount") = 110
                    dr.EndEdit()
                    ' The old width minus 184 is the usable span the fractions are measured
                    ' against. A card at PositionLeft 356 on a 904-pixel board (span 720) gets
                    ' about 0.494.
                    nColumn = dr.Item("FormWidth") - 184
                    tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")

                    dc = New DataColumn("PositionPercentage", Type.GetType("System.Double"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey2", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey3", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey4", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey5", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey6", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)

                    For Each dr In tblSceneCardTable.Rows
                        dr.BeginEdit()
                        ' Integer divided by Integer gives a Double in VB, so the fraction keeps
                        ' its decimals.
                        dr.Item("PositionPercentage") = dr("PositionLeft") / nColumn
                        dr.Item("ColorKey2") = 0
                        dr.Item("ColorKey3") = 0
                        dr.Item("ColorKey4") = 0
                        dr.Item("ColorKey5") = 0
                        dr.Item("ColorKey6") = 0
                        dr.EndEdit()
                    Next
                    ' Each upgrade writes the file straight away, so it is not repeated on the
                    ' next open.
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                End If

                ' The same flag variable is reused for each column check. It is reset before every
                ' one.
                bHasLoglineNoGenre = False
                For Each dc In dt.Columns
                    If dc.ColumnName = "GeneralNotes" Then
                        bHasLoglineNoGenre = True
                        Exit For
                    End If
                Next
                ' Older files may lack the scratch-pad column. It is added with an empty value and
                ' saved.
                If Not bHasLoglineNoGenre Then
                    dc = New DataColumn("GeneralNotes", Type.GetType("System.String"))
                    dt.Columns.Add(dc)
                    dr = dt.Rows(0)
                    dr.BeginEdit()
                    dr.Item("GeneralNotes") = String.Empty
                    dr.EndEdit()
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                End If

                ' Check to see if new fields have been added to cards.
                bHasLoglineNoGenre = False
                ' Looks for ColorKey2 in files that already had PageCount but not the extra colour
                ' keys. If the PageCount upgrade above just ran, the column exists and this block
                ' is skipped.
                tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")
                For Each dc In tblSceneCardTable.Columns
                    If dc.ColumnName = "ColorKey2" Then
                        bHasLoglineNoGenre = True
                        Exit For
                    End If
                Next
                ' All five extra colour keys are added together and set to 0 on every row.
                If Not bHasLoglineNoGenre Then
                    dc = New DataColumn("ColorKey2", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey3", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey4", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey5", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    dc = New DataColumn("ColorKey6", Type.GetType("System.Int16"))
                    tblSceneCardTable.Columns.Add(dc)
                    For Each dr In tblSceneCardTable.Rows
                        dr.BeginEdit()
                        dr.Item("ColorKey2") = 0
                        dr.Item("ColorKey3") = 0
                        dr.Item("ColorKey4") = 0
                        dr.Item("ColorKey5") = 0
                        dr.Item("ColorKey6") = 0
                        dr.EndEdit()
                    Next
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                End If

                bHasLoglineNoGenre = False
                For Each dc In tblSceneCardTable.Columns
                    If dc.ColumnName = "OnBoard" Then
                        bHasLoglineNoGenre = True
                        Exit For
                    End If
                Next
                ' Files from before the litter box existed have no OnBoard column. Every card in
                ' them starts on the board.
                If Not bHasLoglineNoGenre Then
                    dc = New DataColumn("OnBoard", Type.GetType("System.Boolean"))
                    tblSceneCardTable.Columns.Add(dc)
                    For Each dr In tblSceneCardTable.Rows
                        dr.BeginEdit()
                        dr.Item("OnBoard") = True
                        dr.EndEdit()
                    Next
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                End If

                bHasLoglineNoGenre = False
                For Each dc In tblSceneCardTable.Columns
                    If dc.ColumnName = "Script" Then
                        bHasLoglineNoGenre = True
                        Exit For
                    End If
                Next
                ' Files without the Script column get it with empty text for every card, so
                ' NewSceneCard(DataRow) can read it.
                If Not bHasLoglineNoGenre Then
                    dc = New DataColumn("Script", Type.GetType("System.String"))
                    tblSceneCardTable.Columns.Add(dc)
                    For Each dr In tblSceneCardTable.Rows
                        dr.BeginEdit()
                        dr.Item("Script") = String.Empty
                        dr.EndEdit()
                    Next
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                End If

                ' Rows(0) is the only screenplay row. The page count is read only after the
                ' upgrades, which guarantee the column exists.
                dr = dt.Rows(0)
                SetSectionPageRanges(dr.Item("PageCount"))
                ' True means "the logline was already present". The loop below sets it False, so
                ' the logline tip shows only after the user has been prompted.
                bHasLoglineNoGenre = True

                frmTitleAndLogLine.ScreenPlay = mdsScreenPlay
                frmTitleAndLogLine.ScreenPlayID = mnScreenPlayID
                frmGeneralNotes.ScreenPlay = mdsScreenPlay
                frmTitleAndLogLine.MyMovieBoard = Me
                frmTitleAndLogLine.lblCreatedOn.Text = "Created On " & dr.Item("CreatedDate").ToString
                frmTitleAndLogLine.txtTitle.Text = dr.Item("Title")
                frmTitleAndLogLine.txtLogLine.Text = dr.Item("LogLine")
                frmTitleAndLogLine.txtPageCount.Text = dr.Item("PageCount")
                frmTitleAndLogLine.mbIChanged = False

                ' The ranges are computed again before the labels, so SetBeatSheetLabels reads the
                ' values for this page count.
                SetSectionPageRanges(dr.Item("PageCount"))
                SetBeatSheetLabels()

                ' Load General Notes
                frmGeneralNotes.txtNotes.Text = dr.Item("GeneralNotes") & ""
                frmGeneralNotes.mbIChanged = False

                ' The title dialog keeps appearing until a logline is stored. Each round writes
                ' the file and updates the master list, and an empty logline after Save closes the
                ' board.
                Do While dr.Item("Logline") = String.Empty
                    frmTitleAndLogLine.cmdSave.Text = "&Save"
                    frmTitleAndLogLine.mbIChanged = False
                    frmMain.Cursor = Cursors.Arrow
                    If frmTitleAndLogLine.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        Me.Close()
                        frmTitleAndLogLine = Nothing
                        Return False
                    End If
                    frmMain.Cursor = Cursors.WaitCursor
                    dr.BeginEdit()
                    dr.Item("Title") = frmTitleAndLogLine.txtTitle.Text
                    Me.Text = frmTitleAndLogLine.txtTitle.Text
                    lblLogLine.Text = frmTitleAndLogLine.txtLogLine.Text
                    dr.Item("LogLine") = frmTitleAndLogLine.txtLogLine.Text
                    dr.EndEdit()
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)
                    RensaVanMain.UpdateTitleInMasterList(mnScreenPlayID, dr.Item("Title"))

                    ' Set Last Record Activity
                    RensaVanMain.UpdateActivityForClient()

                    ' Leaving the logline empty after saving closes the board. The title change
                    ' above has already been written.
                    If frmTitleAndLogLine.txtLogLine.Text = String.Empty Then
                        frmMain.Cursor = Cursors.Arrow
                        frmTitleAndLogLine = Nothing
                        Me.Close()
                        Return False
                    End If
                    bHasLoglineNoGenre = False
                Loop
                ' Shown only when the user had to enter a logline during this load.
                If RensaVanMain.gbAutoTips And Not bHasLoglineNoGenre Then
                    nLastTipNumber = GetSetting("RensaVan", "Settings", "LogLineTip", "3")
                    Do
                        nTipNumber = Int((4 * Rnd()) + 1)
                    Loop Until nTipNumber <> nLastTipNumber
                    SaveSetting("RensaVan", "Settings", "LogLineTip", nTipNumber)
                    frmHelpForm = New frmHelp
                    frmHelpForm.ShowHelp("LOGLINETIP" & nTipNumber)
                    frmMain.Cursor = Cursors.Arrow
                    frmHelpForm.ShowDialog()
                    frmHelpForm = Nothing
                End If
                lblLogLine.Text = dr.Item("Logline")
                frmMain.Cursor = Cursors.WaitCursor

                ' Display beat sheet form

                bEmptyGenre = False
                ' Appending "" lets DBNull genre or beat values count as empty.
                If (dr.Item("Genre") & "") = String.Empty Then
                    bEmptyGenre = True
                End If
                For counter = 1 To BEATCOUNT
                    If (dr.Item("Beat" & counter) & "") = String.Empty Then
                        bEmptyGenre = True
                        Exit For
                    End If
                Next

                ' Set form properties
                frmBeatSheet.myMovieBoard = Me
                frmBeatSheet.ScreenPlay = mdsScreenPlay
                frmBeatSheet.ScreenPlayID = mnScreenPlayID
                frmBeatSheet.Text = dr.Item("Title") & " - Morgan Vale Beat Sheet"
                frmBeatSheet.lblTitle.Text = dr.Item("Title")
                frmBeatSheet.cmbGenre.Text = dr.Item("Genre") & ""
                For counter = 1 To BEATCOUNT
                    frmBeatSheet.Controls("txtBeat" & counter).Text = dr.Item("Beat" & counter) & ""
                Next
                frmBeatSheet.mbIChanged = False

                ' The beat sheet keeps appearing modally while the genre or any beat is empty.
                ' Each round writes the values back into the row and the file before checking
                ' again, and an incomplete result closes the board.
                Do While bEmptyGenre
                    frmBeatSheet.cmdSave.Text = "&Save"
                    frmBeatSheet.mbIChanged = False
                    frmBeatSheet.mbOpenedModal = True
                    frmMain.Cursor = Cursors.Arrow
                    If frmBeatSheet.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        frmTitleAndLogLine.Close()
                        Me.Close()
                        Return False
                    End If
                    frmMain.Cursor = Cursors.WaitCursor
                    dr.BeginEdit()
                    bEmptyGenre = False
                    dr.Item("Genre") = frmBeatSheet.cmbGenre.Text
                    If frmBeatSheet.cmbGenre.Text = String.Empty Then
                        bEmptyGenre = True
                    End If
                    For counter = 1 To BEATCOUNT
                        dr.Item("Beat" & counter) = frmBeatSheet.Controls("txtBeat" & counter).Text
                        If frmBeatSheet.Controls("txtBeat" & counter).Text = String.Empty Then
                            bEmptyGenre = True
                        End If
                    Next
                    dr.EndEdit()
                    RensaVanMain.WriteScreenPlay(mdsScreenPlay)

                    ' Set Last Record Activity
                    RensaVanMain.UpdateActivityForClient()

                    ' After saving, any remaining empty field closes the board and returns False.
                    ' The partial beats stay in the file.
                    If bEmptyGenre Then
                        frmMain.Cursor = Cursors.Arrow
                        frmBeatSheet = Nothing
                        frmTitleAndLogLine.Close()
                        Me.Close()
                        Return False
                    End If
                Loop

                Me.Text = dr("Title")
                lblLogLine.Text = dr("Logline")
                ' Check dimensions of board saved
                If dr("FormWidth") Is DBNull.Value Then
                    ' Boards saved without a width open 904 pixels wide. A negative saved position
                    ' opens at 0.
                    Me.Width = 904
                Else
                    Me.Width = dr("FormWidth")
                End If
                If dr("FormLeft") Is DBNull.Value Then
                    Me.Left = 0
                Else
                    ' Negative positions, for example from a monitor to the left of the main
                    ' screen, are reset to 0.
                    If dr("FormLeft") < 0 Then
                        Me.Left = 0
                    Else
                        Me.Left = dr("FormLeft")
                    End If
                End If
                If dr("FormTop") Is DBNull.Value Then
                    Me.Top = 0
                Else
                    If dr("FormTop") < 0 Then
                        Me.Top = 0
                    Else
                        Me.Top = dr("FormTop")
                    End If
                End If

                ' Load Scene Cards
                tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")
                ' A screenplay that has passed every prompt but has no card rows gets the fifteen
                ' beat cards. The form is widened to the screen and shown first, because the card
                ' layout depends on the client width.
                If tblSceneCardTable.Rows.Count = 0 Then
                    ' Create Beats
                    mbIsLoading = True
                    ' mbIsLoading covers the resize and show, so the width change does not mark
                    ' the board as changed.
                    rList = My.Computer.Screen.WorkingArea
                    Me.Width = rList.Size.Width
                    Me.Show()
                    mbIsLoading = False
                    NewSceneCard("Opening Image", dr.Item("Beat1"), 1, 0)
                    NewSceneCard("Theme Stated", dr.Item("Beat2"), CalcPageNumber(1, 0.187), 0.167)
                    NewSceneCard("Set-up", dr.Item("Beat3"), CalcPageNumber(1, 0.2283), 0.2083)
                    NewSceneCard("Catalyst", dr.Item("Beat4"), CalcPageNumber(1, 0.4683), 0.4583)
                    NewSceneCard("Debate", dr.Item("Beat5"), CalcPageNumber(1, 0.52), 0.52)
                    NewSceneCard("Break Into Two", dr.Item("Beat6"), Section1To, 1)
                    NewSceneCard("B Story", dr.Item("Beat7"), CalcPageNumber(2, 0.1379), 0.1379)
                    NewSceneCard("Fun and Games", dr.Item("Beat8"), CalcPageNumber(2, 0.1724), 0.1724)
                    NewSceneCard("Midpoint", dr.Item("Beat9"), Section2To, 1)
                    NewSceneCard("Bad Guys Close In", dr.Item("Beat10"), Section3From, 0)
                    NewSceneCard("All Is Lost", dr.Item("Beat11"), CalcPageNumber(3, 0.6551), 0.6551)
                    NewSceneCard("Dark Night of the Soul", dr.Item("Beat12"), CalcPageNumber(3, 0.6896), 0.6896)
                    NewSceneCard("Break into Three", dr.Item("Beat13"), Section3To, 1)
                    NewSceneCard("Finale", dr.Item("Beat14"), Section4From, 0)
                    NewSceneCard("Final Image", dr.Item("Beat15"), Section4To, 1)
                Else
                    ' Scene Cards already exist
                    For Each dr In tblSceneCardTable.Rows
                        ' A DBNull OnBoard is repaired to True in the row before the test, so
                        ' every card in an older file appears on the board.
                        If dr.Item("OnBoard") Is DBNull.Value Then
                            dr.Item("OnBoard") = True
                        End If
                        If dr.Item("OnBoard") = True Then
                            NewSceneCard(dr)
                        End If
                    Next
                    ' Cards are built before the form is shown. mbIsLoading covers the show, so
                    ' the resize events it fires do not mark each card as changed.
                    mbIsLoading = True
                    Me.Show()
                    mbIsLoading = False
                End If
            End If
            frmMain.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' A load error is shown and closes the board, as giving up does.
            MessageBox.Show(ex.ToString)
            frmMain.Cursor = Cursors.Arrow
            Me.Close()
            Return False
        End Try
        ' A Move event fired while positioning the form would leave mbMoving set and cause the
        ' next ResizeEnd to be ignored. Clearing it here prevents that.
        mbMoving = False
        Return True
    End Function

    Private Sub mnuSaveScreenplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveScreenplay.Click
        Me.SaveScreenPlay()
    End Sub

    ''' <summary>
    ''' Saves the whole screenplay. It writes the title/logline, notes and beat sheet where changed,
    ''' and every changed card. It then rebuilds tblSceneCard sorted by act and left position,
    ''' stores the window geometry, writes the file and clears the dirty state. A progress form is
    ''' shown while it runs. Always returns True.
    ''' </summary>
    Public Function SaveScreenPlay() As Boolean
        ' Saves Screenplay (to DataSet)
        Dim dr As DataRow
        Dim rscreenplay As DataRow
        Dim rListRow As DataRow
        Dim dtScreenPlay As DataTable
        Dim tblMovieBoard As DataTable
        Dim tblListTable As DataTable
        Dim frmStatusForm As frmStatus
        Dim lviScene As ListViewItem
        Dim counter As Long
        Dim nColumn As Integer
        Dim nIndex As Integer
        Dim nBeat As Integer
        Dim nMaxCount As Integer

        ' The progress maximum is one more than the number of controls, so there is room for every
        ' card that gets saved plus the final step.
        nMaxCount = Me.Controls.Count + 1

        dtScreenPlay = mdsScreenPlay.Tables("tblScreenPlay")

        frmStatusForm = New frmStatus
        Me.Cursor = Cursors.WaitCursor
        frmStatusForm.pb.Maximum = nMaxCount
        frmStatusForm.lblMessage.Text = "Saving Screenplay..."
        frmStatusForm.Show()

        ' Update Title and Logline Information
        dr = dtScreenPlay.Rows(0)
        dr.BeginEdit()

        ' Title fields are read only when that form is dirty. A page-count change re-pages every
        ' card before the new count is stored.
        If frmTitleAndLogLine.mbIChanged Then
            dr.Item("Title") = frmTitleAndLogLine.txtTitle.Text
            dr.Item("LogLine") = frmTitleAndLogLine.txtLogLine.Text
            ' Val compares the text numerically: "110" equals a stored 110, so the cards are not
            ' re-paged.
            If dr.Item("PageCount") <> Val(frmTitleAndLogLine.txtPageCount.Text) Then
                ChangePageCount(CInt(Val(frmTitleAndLogLine.txtPageCount.Text)))
            End If
            dr.Item("PageCount") = CInt(Val(frmTitleAndLogLine.txtPageCount.Text))
        End If

        If frmGeneralNotes.mbIChanged Then
            dr.Item("GeneralNotes") = frmGeneralNotes.txtNotes.Text
        End If

        ' The beat sheet saves its own fields into the shared DataSet.
        If frmBeatSheet.mbIChanged Then
            frmBeatSheet.SaveBeatSheet()
        End If

        dr.EndEdit()

        ' Save Scene Cards
        For Each ctlMovieBoard As Control In Me.Controls
            ' Only cards flagged as changed are written. The progress bar advances only for
            ' successful saves.
            If TypeOf ctlMovieBoard Is SceneCard Then
                If CType(ctlMovieBoard, SceneCard).IChanged Then
                    If Me.SaveSceneCard(CType(ctlMovieBoard, SceneCard)) > 0 Then
                        frmStatusForm.pb.Value += 1
                        frmStatusForm.Refresh()
                    End If
                End If
            End If
        Next

        ' Clean List
        tblMovieBoard = mdsScreenPlay.Tables("tblSceneCard")
        ' Clone copies the schema with no rows. It serves as a staging table for the sorted copy.
        tblListTable = mdsScreenPlay.Tables("tblSceneCard").Clone

        lstSort.Items.Clear()
        If tblMovieBoard.Rows.Count > 0 Then
            ' The clone starts empty, so this loop removes nothing.
            For nIndex = 0 To tblListTable.Rows.Count - 1
                tblListTable.Rows(0).Delete()
            Next
            tblListTable.AcceptChanges()

            ' Load List
            For Each dr In tblMovieBoard.Rows
                ' The sort key is the act number times 100000 plus PositionLeft. A card in act two
                ' at Left 340 gets 200340. Pages outside the first three ranges count as act
                ' three, the same as elsewhere.
                nBeat = dr.Item("PageNumber")
                Select Case nBeat
                    Case Section1From To Section1To
                        ' The ListView sorts the keys as text. Every key has six digits while
                        ' PositionLeft stays under 100000, so text order equals numeric order.
                        counter = CLng(100000 + dr.Item("PositionLeft"))
                    Case Section2From To Section2To
                        counter = CLng(200000 + dr.Item("PositionLeft"))
                    Case Section3From To Section3To
                        counter = CLng(300000 + dr.Item("PositionLeft"))
                    Case Else
                        counter = CLng(400000 + dr.Item("PositionLeft"))
                End Select

                lviScene = New ListViewItem(counter.ToString)
                lviScene.SubItems.Add(dr.Item("SceneCardID").ToString)
                lviScene.SubItems.Add(dr.Item("PageNumber").ToString)

                lstSort.Items.Add(lviScene)
            Next

            ' Sort the list
            lstSort.Sort()

            ' Sort the movieboard
            For nIndex = 0 To lstSort.Items.Count - 1
                ' Each sorted item carries its SceneCardID in subitem 1. The matching row is
                ' copied column by column into the staging table.
                lviScene = lstSort.Items(nIndex)
                For Each dr In tblMovieBoard.Rows
                    ' The DataRow value is compared with the subitem text. VB converts between the
                    ' two for the comparison.
                    If dr.Item("SceneCardID") = lviScene.SubItems(1).Text Then
                        rListRow = tblListTable.NewRow
                        For nColumn = 0 To tblListTable.Columns.Count - 1
                            rListRow.Item(nColumn) = dr.Item(nColumn)
                        Next
                        tblListTable.Rows.Add(rListRow)
                        Exit For
                    End If
                Next
            Next

            ' Empty tblMovieBoard
            For nIndex = 0 To tblMovieBoard.Rows.Count - 1
                ' Always deletes Rows(0), so the loop removes every row whatever the count.
                ' AcceptChanges then commits the deletions.
                tblMovieBoard.Rows(0).Delete()
            Next
            tblMovieBoard.AcceptChanges()

            ' The staged rows are copied back in sorted order, so reports and later scans see
            ' cards by act and then from left to right.
            For Each rListRow In tblListTable.Rows
                dr = tblMovieBoard.NewRow
                For nColumn = 0 To tblListTable.Columns.Count - 1
                    dr.Item(nColumn) = rListRow.Item(nColumn)
                Next
                tblMovieBoard.Rows.Add(dr)
            Next
        End If

        ' Update Form Information
        dr = dtScreenPlay.Rows(0)
        dr.BeginEdit()
        ' Only positive Left and Top values are stored. A window dragged partly off screen keeps
        ' its last positive position in the file.
        dr.Item("FormWidth") = Me.Width
        If Me.Left > 0 Then
            dr.Item("FormLeft") = Me.Left
        End If
        If Me.Top > 0 Then
            dr.Item("FormTop") = Me.Top
        End If
        dr.EndEdit()

        ' Save Movie 
        Call RensaVanMain.WriteScreenPlay(mdsScreenPlay)

        ' End Progress Display
        frmStatusForm.pb.Value = frmStatusForm.pb.Maximum

        ' Set Last Record Activity
        If RensaVanMain.gbMultiUser Then
            RensaVanMain.UpdateActivityForClient()
        End If

        ' Reset Form Color
        Me.IChanged = False
        ' Borders and the save menu are reset here, because setting IChanged to False does not do
        ' it.
        mnuSaveScreenplay.Visible = False
        lblActBorder1.BackColor = Color.Black
        lblActBorder2.BackColor = Color.Black
        lblActBorder3.BackColor = Color.Black

        ' Close out
        frmStatusForm.Close()
        frmStatusForm = Nothing
        Me.Cursor = Cursors.Arrow

        Return True
    End Function

    ''' <summary>
    ''' Shows the single title/logline window for this board without a modal loop. Its dirty flag is
    ''' cleared only when it was hidden, so edits already in progress in a visible window are kept.
    ''' </summary>
    Public Sub ShowTitleAndLogLine()
        With frmTitleAndLogLine
            If .Visible = False Then
                .cmdSave.Text = "&Save"
                .mbIChanged = False
                .mbOpenedModal = False
                .Show()
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
            End If
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Both the menu item and a double-click on the logline bar open the same window.
    ''' </summary>
    Private Sub mnuTitleLogline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTitleLogline.Click, lblLogLine.DoubleClick
        Me.ShowTitleAndLogLine()
    End Sub

    ''' <summary>
    ''' Opens the setup/payoff dialog for one card, filling its two lists from the DataSet. After
    ''' the dialog closes it may recolour every card's indicator and may select a card the user
    ''' asked to go to. In that case bChangedSceneCard is set True for the caller.
    ''' </summary>
    Public Sub SceneCardSetupPayoff(ByVal SceneCardID As Integer, ByRef bChangedSceneCard As Boolean)
        Dim ctlMovieBoard As Control
        Dim ctlSceneCard As Control
        Dim rSceneSetup As DataRow
        Dim rScenePayoff As DataRow
        Dim rSceneCard As DataRow
        Dim tblSceneSetupTable As DataTable
        Dim tblScenePayoffTable As DataTable
        Dim tblSceneCardTable As DataTable
        Dim lviPayoff As ListViewItem
        Dim frmSetupPayoffForm As New frmSetupPayoff

        tblSceneSetupTable = mdsScreenPlay.Tables("tblSceneSetup")
        tblScenePayoffTable = mdsScreenPlay.Tables("tblScenePayOff")
        tblSceneCardTable = mdsScreenPlay.Tables("tblSceneCard")

        ' The dialog gets the card's ID and, further down, the whole DataSet, so it can edit links
        ' directly.
        frmSetupPayoffForm.SceneCardID = SceneCardID

        For Each ctlMovieBoard In Me.Controls
            If TypeOf ctlMovieBoard Is SceneCard Then
                If CType(ctlMovieBoard, SceneCard).SceneCardID = SceneCardID Then
                    With CType(ctlMovieBoard, SceneCard)
                        ' Load SceneSetup list
                        With frmSetupPayoffForm.lsvSetups
                            ' Setup items have columns: setup text, linked payoff description,
                            ' payoff ID, setup ID, the payoff's card ID, then the setup ID again.
                            ' The three IDs read 0 when the setup is unlinked.
                            For Each rSceneSetup In tblSceneSetupTable.Rows
                                If rSceneSetup.Item("SceneCardID") = SceneCardID Then
                                    lviPayoff = .Items.Add(rSceneSetup.Item("Setup"))
                                    ' Unlinked setups have blank payoff columns and are shown in
                                    ' red.
                                    If rSceneSetup.Item("ScenePayoffID") Is DBNull.Value Then
                                        lviPayoff.SubItems.Add("")
                                        lviPayoff.SubItems.Add(0)
                                        lviPayoff.SubItems.Add(rSceneSetup.Item("SceneSetupID"))
                                        lviPayoff.SubItems.Add(0)
                                        lviPayoff.ForeColor = Color.Red
                                    Else
                                        ' Finds the linked payoff row and then the card that holds
                                        ' it, to build "<payoff> in <heading>: <description>".
                                        For Each rScenePayoff In tblScenePayoffTable.Rows
                                            If rScenePayoff.Item("ScenePayoffID") = rSceneSetup.Item("ScenePayoffID") Then
                                                Exit For
                                            End If
                                        Next
                                        For Each rSceneCard In tblSceneCardTable.Rows
                                            If rSceneCard.Item("SceneCardID") = rScenePayoff.Item("SceneCardID") Then
                                                Exit For
                                            End If
                                        Next

                                        lviPayoff.SubItems.Add(rScenePayoff.Item("PayOff") & " in " & rSceneCard.Item("Heading") & ": " & rSceneCard.Item("Description"))
                                        lviPayoff.SubItems.Add(rSceneSetup.Item("ScenePayoffID"))
                                        lviPayoff.SubItems.Add(rSceneSetup.Item("SceneSetupID"))
                                        lviPayoff.SubItems.Add(rScenePayoff.Item("SceneCardID"))
                                    End If
                                    ' This column is added to every setup item, linked or not, so
                                    ' the last column always holds the setup ID.
                                    lviPayoff.SubItems.Add(rSceneSetup.Item("SceneSetupID"))
                                End If
                            Next
                            If frmSetupPayoffForm.lsvSetups.Items.Count > 0 Then
                                frmSetupPayoffForm.lsvSetups.Items(0).Selected = True
                            End If
                        End With

                        ' Load ScenePayoff list
                        With frmSetupPayoffForm.lsvPayoffs
                            Dim bMatchFound As Boolean
                            ' Payoff items have columns: payoff text, setup description, setup ID,
                            ' payoff ID, the setup's card ID, then the payoff ID again. They are
                            ' red when no setup points at the payoff.
                            For Each rScenePayoff In tblScenePayoffTable.Rows
                                If rScenePayoff.Item("SceneCardID") = SceneCardID Then
                                    lviPayoff = .Items.Add(rScenePayoff.Item("PayOff"))

                                    ' Find SceneCardID where PayOff was Setup
                                    bMatchFound = False
                                    ' The first setup anywhere in the screenplay that points at
                                    ' this payoff is used.
                                    For Each rSceneSetup In tblSceneSetupTable.Rows
                                        If rSceneSetup.Item("ScenePayOffID") Is DBNull.Value Then
                                        ElseIf rSceneSetup.Item("ScenePayOffID") = rScenePayoff.Item("ScenePayOffID") Then
                                            bMatchFound = True
                                            For Each rSceneCard In tblSceneCardTable.Rows
                                                If rSceneCard.Item("SceneCardID") = rSceneSetup.Item("SceneCardID") Then
                                                    Exit For
                                                End If
                                            Next

                                            lviPayoff.SubItems.Add(rSceneSetup.Item("Setup") & " in " & rSceneCard.Item("Heading") & ": " & rSceneCard.Item("Description"))
                                            lviPayoff.SubItems.Add(rSceneSetup.Item("SceneSetupID"))

                                            lviPayoff.SubItems.Add(rScenePayoff.Item("ScenePayOffID"))
                                            lviPayoff.SubItems.Add(rSceneSetup.Item("SceneCardID"))
                                            Exit For
                                        End If
                                    Next
                                    ' With no setup found, the ID columns read 0 and the payoff's
                                    ' own ID, so the item has the same number of columns as a
                                    ' matched one.
                                    If bMatchFound = False Then
                                        lviPayoff.SubItems.Add("")
                                        lviPayoff.SubItems.Add(0)
                                        lviPayoff.SubItems.Add(rScenePayoff.Item("ScenePayOffID"))
                                        lviPayoff.SubItems.Add(0)
                                        lviPayoff.ForeColor = Color.Red
                                    End If
                                    ' As with setups, the payoff ID is always repeated in the last
                                    ' column.
                                    lviPayoff.SubItems.Add(rScenePayoff.Item("ScenePayOffID"))
                                End If
                            Next
                            If frmSetupPayoffForm.lsvPayoffs.Items.Count > 0 Then
                                frmSetupPayoffForm.lsvPayoffs.Items(0).Selected = True
                            End If
                        End With

                        frmSetupPayoffForm.lblScene.Text = .txtSceneHeading.Text
                        frmSetupPayoffForm.lblDescription.Text = .txtSceneDescription.Text
                        frmSetupPayoffForm.ScreenPlayDataSet = mdsScreenPlay
                        frmSetupPayoffForm.ShowDialog()
                        ' Only SetupPayOffChanged recolours. Every card on the board is refreshed,
                        ' because a link change affects the card at each end of it.
                        Select Case frmSetupPayoffForm.SetupPayOffActionTaken
                            Case frmSetupPayoff.ActionTaken.SetupPayOffChanged
                                For Each ctlSceneCard In Me.Controls
                                    If TypeOf ctlSceneCard Is SceneCard Then
                                        Call SetSceneCardSetupPayoffs(CType(ctlSceneCard, SceneCard))
                                    End If
                                Next

                        End Select

                        ' A positive GoToSceneID selects that card and focuses its heading. The
                        ' ByRef flag tells the caller that focus has moved.
                        If frmSetupPayoffForm.GoToSceneID > 0 Then
                            ' find scene card it's working with
                            For Each ctlSceneCard In Me.Controls
                                If TypeOf ctlSceneCard Is SceneCard Then
                                    If CType(ctlSceneCard, SceneCard).SceneCardID = frmSetupPayoffForm.GoToSceneID Then
                                        ctlSceneCard.Select()
                                        DirectCast(ctlSceneCard, SceneCard).txtSceneHeading.Focus()
                                        bChangedSceneCard = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        ' Only one control can carry this ID, so the search stops after it has
                        ' been handled.
                        Exit For
                    End With
                End If
            End If
        Next

        ' The dialog is closed here because ShowDialog only hides it.
        Call frmSetupPayoffForm.Close()
        frmSetupPayoffForm = Nothing

    End Sub

    ''' <summary>
    ''' Prints the beat sheet. The screenplay is saved first so the report reads current values,
    ''' then the whole DataSet is given to the report and shown in a viewer with the group tree
    ''' hidden.
    ''' </summary>
    Private Sub mnuRBeatSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRBeatSheet.Click
        Dim rptBeatSheetReport As New rptBeatSheet
        Dim frmReportViewerTwo As frmReportViewer

        frmReportViewerTwo = New frmReportViewer

        ' Saving first pushes pending card and beat-sheet edits into mdsScreenPlay before the
        ' report binds to it.
        Me.SaveScreenPlay()

        rptBeatSheetReport.SetDataSource(mdsScreenPlay)

        frmReportViewerTwo.CRV.DisplayGroupTree = False
        frmReportViewerTwo.CRV.ShowGroupTreeButton = False

        frmReportViewerTwo.CRV.ReportSource = rptBeatSheetReport
        frmReportViewerTwo.ShowDialog()
        rptBeatSheetReport = Nothing
        frmReportViewerTwo = Nothing

    End Sub

    ''' <summary>
    ''' Builds a flat table with one row per setup for the setups subreport. A linked setup gets its
    ''' payoff ID and text of the form "Payoff: &lt;payoff&gt;: &lt;heading&gt;:
    ''' &lt;description&gt;". Unlinked setups keep null payoff columns.
    ''' </summary>
    Private Function SetupsForReport() As DataSet
        Dim dsSceneCardSetup As New DataSet
        Dim dtStcSetup As DataTable
        Dim dtStcPayoff As DataTable
        Dim dtStcScenecard As DataTable
        Dim nColumn As DataColumn
        Dim drSceneCardSetup As DataRow
        Dim drPayOff As DataRow
        Dim drSetup As DataRow
        Dim drScenecard As DataRow
        Dim bFound As Boolean
        Dim sPayoffDescription As String = ""

        dtStcSetup = mdsScreenPlay.Tables("tblSceneSetup")
        dtStcPayoff = mdsScreenPlay.Tables("tblScenePayoff")
        dtStcScenecard = mdsScreenPlay.Tables("tblSceneCard")

        Dim tblSetupsForReport As New DataTable("SetupsForSceneReport")

        nColumn = New DataColumn("SceneSetupID", Type.GetType("System.Int32"))
        tblSetupsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("SceneCardID", Type.GetType("System.Int32"))
        tblSetupsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("Setup", Type.GetType("System.String"))
        tblSetupsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("ScenePayoffID", Type.GetType("System.Int32"))
        tblSetupsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("Payoff", Type.GetType("System.String"))
        tblSetupsForReport.Columns.Add(nColumn)

        ' Every setup row is copied, including those for cards in the litter box.
        For Each drSetup In dtStcSetup.Rows
            drSceneCardSetup = tblSetupsForReport.NewRow
            drSceneCardSetup.Item("SceneSetupID") = drSetup.Item("SceneSetupID")
            drSceneCardSetup.Item("SceneCardID") = drSetup.Item("SceneCardID")
            drSceneCardSetup.Item("Setup") = drSetup.Item("Setup")
            ' DBNull or non-positive payoff IDs count as unlinked and leave both payoff columns
            ' null.
            If drSetup.Item("ScenePayoffID") Is DBNull.Value Then
            ElseIf drSetup.Item("ScenePayoffID") <= 0 Then
            Else
                bFound = False
                For Each drPayOff In dtStcPayoff.Rows
                    If drPayOff.Item("ScenePayoffID") = drSetup.Item("ScenePayoffID") Then
                        drSceneCardSetup.Item("ScenePayoffID") = drSetup.Item("ScenePayoffID")
                        ' If the payoff's card row is not found, the Payoff column stays null
                        ' although ScenePayoffID is filled.
                        sPayoffDescription = "Payoff" & ": " & drPayOff.Item("Payoff") & ": "
                        For Each drScenecard In dtStcScenecard.Rows
                            If drScenecard.Item("SceneCardID") = drPayOff.Item("SceneCardID") Then
                                sPayoffDescription = sPayoffDescription & drScenecard.Item("Heading") & ": " & drScenecard.Item("Description")
                                drSceneCardSetup.Item("Payoff") = sPayoffDescription
                                Exit For
                            End If
                        Next


                        bFound = True
                    End If
                    If bFound Then
                        Exit For
                    End If
                Next
            End If
            tblSetupsForReport.Rows.Add(drSceneCardSetup)
        Next
        dsSceneCardSetup.Tables.Add(tblSetupsForReport)
        Return dsSceneCardSetup

    End Function
    ''' <summary>
    ''' Builds the matching flat table for the payoffs subreport, one row per payoff. The first
    ''' setup pointing at it supplies "Setup: &lt;setup&gt;: &lt;heading&gt;: &lt;description&gt;".
    ''' Payoffs that no setup points at keep a null Setup column.
    ''' </summary>
    Private Function PayoffsForReport() As DataSet
        Dim dsSceneCardPayoff As New DataSet
        Dim dtStcSetup As DataTable
        Dim dtStcPayoff As DataTable
        Dim dtStcScenecard As DataTable
        Dim nColumn As DataColumn
        Dim drSceneCardPayoff As DataRow
        Dim drPayOff As DataRow
        Dim drSetup As DataRow
        Dim drScenecard As DataRow
        Dim bFound As Boolean
        Dim sSetupDescription As String = ""

        dtStcSetup = mdsScreenPlay.Tables("tblSceneSetup")
        dtStcPayoff = mdsScreenPlay.Tables("tblScenePayoff")
        dtStcScenecard = mdsScreenPlay.Tables("tblSceneCard")

        Dim tblPayoffsForReport As New DataTable("PayoffsForSceneReport")

        nColumn = New DataColumn("ScenePayoffID", Type.GetType("System.Int32"))
        tblPayoffsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("SceneCardID", Type.GetType("System.Int32"))
        tblPayoffsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("Payoff", Type.GetType("System.String"))
        tblPayoffsForReport.Columns.Add(nColumn)
        nColumn = New DataColumn("Setup", Type.GetType("System.String"))
        tblPayoffsForReport.Columns.Add(nColumn)


        ' Every payoff row is copied, including those for cards in the litter box.
        For Each drPayOff In dtStcPayoff.Rows
            drSceneCardPayoff = tblPayoffsForReport.NewRow
            drSceneCardPayoff.Item("ScenePayoffID") = drPayOff.Item("ScenePayoffID")
            drSceneCardPayoff.Item("SceneCardID") = drPayOff.Item("SceneCardID")
            drSceneCardPayoff.Item("Payoff") = drPayOff.Item("Payoff")
            bFound = False
            ' Only the first matching setup is used, so a payoff with several setups shows one of
            ' them.
            For Each drSetup In dtStcSetup.Rows
                If drSetup.Item("ScenePayoffID") Is DBNull.Value Then
                ElseIf drSetup.Item("ScenePayoffID") = drPayOff.Item("ScenePayoffID") Then
                    sSetupDescription = "Setup" & ": " & drSetup.Item("Setup") & ": "
                    For Each drScenecard In dtStcScenecard.Rows
                        If drScenecard.Item("SceneCardID") = drSetup.Item("SceneCardID") Then
                            sSetupDescription = sSetupDescription & drScenecard.Item("Heading") & ": " & drScenecard.Item("Description")
                            drSceneCardPayoff.Item("Setup") = sSetupDescription
                            Exit For
                        End If
                    Next
                    bFound = True
                End If
                If bFound Then
                    Exit For
                End If
            Next
            tblPayoffsForReport.Rows.Add(drSceneCardPayoff)

        Next
        dsSceneCardPayoff.Tables.Add(tblPayoffsForReport)
        Return dsSceneCardPayoff


    End Function

    ''' <summary>
    ''' Prints all on-board cards in the layout picked in the print-options dialog. It copies the
    ''' four tables into a separate DataSet, removes litter-box cards from the copy and binds the
    ''' chosen report.
    ''' </summary>
    Private Sub mnuRSceneCardList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRSceneCardList.Click
        Dim dr As DataRow
        Dim dtStcData As DataTable
        Dim dsStcData As DataSet
        Dim frmPrintOptionsForm As New frmPrintOptions
        Dim nOption As Integer
        Dim rptSceneCardListReport As rptSceneCardList
        Dim rptAverySceneCardsReport As rptAverySceneCards
        Dim rptIndividualSceneCardsReport As rptIndividualSceneCards
        Dim rptBusinessCardsReport As rptBusinessCards
        Dim rptIndividual3x5CardsReport As rptIndividual3x5Cards
        Dim frmReportViewerTwo As frmReportViewer
        Dim counter As Integer
        Dim counter2 As Integer
        Dim bFound As Boolean

        dsStcData = New DataSet
        ' Saved before the options dialog, so the copies below hold current data.
        Me.SaveScreenPlay()

        With frmPrintOptionsForm.picPaper
            .BorderStyle = BorderStyle.FixedSingle
        End With

        ' Preselects the first layout. The dialog writes the user's choice back into nOption.
        frmPrintOptionsForm.nOption = 1
        frmPrintOptionsForm.ShowDialog()
        ' Cancel exits before the cursor changes or any data is copied.
        If frmPrintOptionsForm.DialogResult = Windows.Forms.DialogResult.Cancel Then
            frmPrintOptionsForm = Nothing
            Exit Sub
        Else
            nOption = frmPrintOptionsForm.nOption
            frmPrintOptionsForm = Nothing
        End If
        Me.Cursor = Cursors.WaitCursor
        frmReportViewerTwo = New frmReportViewer

        ' The last active card is given its inactive look first, and the board is saved again if
        ' that or anything else left it dirty.
        ReplaceSceneCard(scLastActive)
        If Me.mbIChanged Then
            Me.SaveScreenPlay()
        End If
        ' Copy gives the report its own tables, so deleting litter-box rows below does not touch
        ' mdsScreenPlay.
        dsStcData.Tables.Add(mdsScreenPlay.Tables("tblScreenPlay").Copy)
        dsStcData.Tables.Add(mdsScreenPlay.Tables("tblSceneCard").Copy)
        dsStcData.Tables.Add(mdsScreenPlay.Tables("tblSceneSetup").Copy)
        dsStcData.Tables.Add(mdsScreenPlay.Tables("tblScenePayoff").Copy)

        dtStcData = dsStcData.Tables("tblSceneCard")
' Each deletion restarts the scan, as in DeleteSceneRecord. Rows in the copy are unchanged rather
' than added, so Delete marks them as deleted.
again:

        For Each dr In dtStcData.Rows
            If dr.Item("OnBoard") = False Then
                dr.Delete()
                GoTo again
            End If
        Next
        ' Layouts 1-4 and 6 each bind a different report to the filtered copy. Only the list
        ' layout gets the setups and payoffs subreports, which are built from the full, unfiltered
        ' mdsScreenPlay.
        Select Case nOption
            Case 1
                rptSceneCardListReport = New rptSceneCardList
                rptSceneCardListReport.SetDataSource(dsStcData)
                ' The subreports are found by file name inside the main report, so renaming those
                ' .rpt files would break this lookup.
                rptSceneCardListReport.Subreports("rptSetups.rpt").SetDataSource(SetupsForReport)
                rptSceneCardListReport.Subreports("rptPayoffs.rpt").SetDataSource(PayoffsForReport)

                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptSceneCardListReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
            Case 2
                rptAverySceneCardsReport = New rptAverySceneCards
                rptAverySceneCardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptAverySceneCardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
            Case 3
                rptIndividualSceneCardsReport = New rptIndividualSceneCards
                rptIndividualSceneCardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptIndividualSceneCardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
            Case 4
                rptBusinessCardsReport = New rptBusinessCards
                rptBusinessCardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptBusinessCardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
            Case 6
                rptIndividual3x5CardsReport = New rptIndividual3x5Cards
                rptIndividual3x5CardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptIndividual3x5CardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
        End Select

    End Sub

    ''' <summary>
    ''' Prints cards of one colour. The user picks a colour in the legend, then a layout. The copies
    ''' of the screenplay, card and legend tables are filtered to that colour before the chosen
    ''' report is bound.
    ''' </summary>
    Private Sub mnuRSceneCardsbyColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRSceneCardsbyColor.Click
        Dim dr As DataRow
        Dim dtStcData As DataTable
        Dim dsStcData As New DataSet
        Dim dsStcColor As New DataSet
        Dim dsTwo As New DataSet
        Dim dtStcColors As DataTable
        Dim frmPrintOptionsForm As frmPrintOptions
        Dim nOption As Integer
        Dim rptSceneCardListReport As rptSceneCardList
        Dim rptAverySceneCardsReport As rptAverySceneCards
        Dim rptIndividualSceneCardsReport As rptIndividualSceneCards
        Dim rptBusinessCardsReport As rptBusinessCards
        Dim rptIndividual3x5CardsReport As rptIndividual3x5Cards
        Dim frmReportViewerTwo As New frmReportViewer
        Dim frmLegendForm As New frmLegend
        Dim nColor As Integer

        Me.SaveScreenPlay()

        ' The legend opens in its colour-selection mode. Only OK returns a colour.
        frmLegendForm.Purpose = LegendPurpose.SelectSceneCardColor

        ' SelectedColor is compared below with the cards' six colour keys and with LegendID.
        If frmLegendForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nColor = frmLegendForm.SelectedColor
        Else
            frmLegendForm = Nothing
            Exit Sub
        End If

        frmPrintOptionsForm = New frmPrintOptions
        With frmPrintOptionsForm.picPaper
            .BorderStyle = BorderStyle.FixedSingle
        End With

        frmPrintOptionsForm.nOption = 1
        frmPrintOptionsForm.ShowDialog()
        If frmPrintOptionsForm.DialogResult = Windows.Forms.DialogResult.Cancel Then
            frmPrintOptionsForm = Nothing
            Exit Sub
        End If

        ' As in the card list print, the last card is given its inactive look and the board is
        ' saved again if dirty.
        ReplaceSceneCard(scLastActive)
        If Me.mbIChanged Then
            Me.SaveScreenPlay()
        End If

        nOption = frmPrintOptionsForm.nOption
        frmPrintOptionsForm = Nothing
        dsStcData.Tables.Add(mdsScreenPlay.Tables("tblScreenPlay").Copy)
        dsStcData.Tables.Add(mdsScreenPlay.Tables("tblSceneCard").Copy)
        ' The legend table comes from the application-wide dbApplication, not from the screenplay.
        dsStcData.Tables.Add(RensaVanMain.dbApplication.Tables("tblLegend").Copy)

        dtStcData = dsStcData.Tables("tblSceneCard")
again:
        For Each dr In dtStcData.Rows
            ' A row is removed when none of its six colour keys equals the chosen colour, or when
            ' it is in the litter box.
            If (dr.Item("ColorKey") <> nColor And dr.Item("ColorKey2") <> nColor And _
                      dr.Item("ColorKey3") <> nColor And dr.Item("ColorKey4") <> nColor And _
                      dr.Item("ColorKey5") <> nColor And dr.Item("ColorKey6") <> nColor) Or _
                     dr.Item("OnBoard") = False Then
                dr.Delete()
                GoTo again
            End If
        Next

        dtStcColors = dsStcData.Tables("tblLegend")
again2:
        For Each dr In dtStcColors.Rows
            ' The legend copy keeps only the chosen colour's row, so the report shows one legend
            ' entry.
            If dr.Item("LegendID") <> nColor Then
                dr.Delete()
                GoTo again2
            End If
        Next

        ' The same layout numbers as the card list print. The list layout again builds its
        ' subreports from all setups and payoffs.
        Select Case nOption
            Case 1
                rptSceneCardListReport = New rptSceneCardList
                rptSceneCardListReport.SetDataSource(dsStcData)
                rptSceneCardListReport.Subreports("rptSetups.rpt").SetDataSource(SetupsForReport)
                rptSceneCardListReport.Subreports("rptPayoffs.rpt").SetDataSource(PayoffsForReport)

                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptSceneCardListReport
                frmReportViewerTwo.ShowDialog()
            Case 2
                rptAverySceneCardsReport = New rptAverySceneCards
                rptAverySceneCardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptAverySceneCardsReport
                frmReportViewerTwo.ShowDialog()
            Case 3
                rptIndividualSceneCardsReport = New rptIndividualSceneCards
                rptIndividualSceneCardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptIndividualSceneCardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
            Case 4
                rptBusinessCardsReport = New rptBusinessCards
                rptBusinessCardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptBusinessCardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
            Case 6
                rptIndividual3x5CardsReport = New rptIndividual3x5Cards
                rptIndividual3x5CardsReport.SetDataSource(dsStcData)
                frmReportViewerTwo.CRV.DisplayGroupTree = False
                frmReportViewerTwo.CRV.ShowGroupTreeButton = False

                frmReportViewerTwo.CRV.ReportSource = rptIndividual3x5CardsReport
                Me.Cursor = Cursors.Arrow
                frmReportViewerTwo.ShowDialog()
        End Select

    End Sub

    ''' <summary>
    ''' Walks every setup that has no payoff and opens the setup/payoff dialog on its card, one
    ''' dialog per unlinked setup. A card with two unlinked setups therefore gets two dialogs.
    ''' </summary>
    Private Sub mnuVerifySetups_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVerifySetups.Click
        Dim dr As DataRow
        Dim ctlMovieBoard As Control
        Dim bChangedSceneCart As Boolean
        Dim tblSceneSetupTable As DataTable

        tblSceneSetupTable = mdsScreenPlay.Tables("tblSceneSetup")

        If Me.mbIChanged Then
            Me.SaveScreenPlay()
        End If

        ' Setups whose card is in the litter box match no control and are skipped. The scan runs
        ' over a copy of the rows, because the dialog adds and deletes rows of the table; a row
        ' deleted there is Deleted, or Detached if it was added since the last AcceptChanges.
        For Each dr In tblSceneSetupTable.Select()
            If dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached AndAlso dr.Item("ScenePayOffID") Is DBNull.Value Then
                For Each ctlMovieBoard In Me.Controls
                    If TypeOf ctlMovieBoard Is SceneCard Then
                        If CType(ctlMovieBoard, SceneCard).SceneCardID = dr.Item("SceneCardID") Then
                            ctlMovieBoard.Select()
                            DirectCast(ctlMovieBoard, SceneCard).txtSceneHeading.Focus()
                            ' The dialog works on the live tables. A link made here stops later
                            ' rows from looking unlinked only if the scan reaches them after the
                            ' change.
                            SceneCardSetupPayoff(dr.Item("SceneCardID"), bChangedSceneCart)
                            ' Only one card carries the ID, and the dialog may have deleted dr.
                            Exit For
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks every payoff that no setup points at and opens the setup/payoff dialog on the card
    ''' holding it.
    ''' </summary>
    Private Sub mnuVerifyPayoffs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVerifyPayoffs.Click
        Dim dr As DataRow
        Dim rSceneSetup As DataRow
        Dim ctlMovieBoard As Control
        Dim bChangedSceneCart As Boolean
        Dim nSetupID As Integer
        Dim bFound As Boolean
        Dim tblSceneSetupTable As DataTable
        Dim tblScenePayoffTable As DataTable

        tblSceneSetupTable = mdsScreenPlay.Tables("tblSceneSetup")
        tblScenePayoffTable = mdsScreenPlay.Tables("tblScenePayoff")

        If Me.mbIChanged Then
            Me.SaveScreenPlay()
        End If

        ' For each payoff, the inner loop looks for any setup whose ScenePayOffID matches. Null
        ' IDs are skipped without comparing. The scan runs over a copy of the payoff rows, because
        ' the dialog adds and deletes rows of the table; deleted rows are Deleted or Detached.
        For Each dr In tblScenePayoffTable.Select()
            If dr.RowState = DataRowState.Deleted Or dr.RowState = DataRowState.Detached Then Continue For
            bFound = False
            For Each rSceneSetup In tblSceneSetupTable.Rows
                If rSceneSetup.Item("ScenePayOffID") Is DBNull.Value Then
                ElseIf rSceneSetup.Item("ScenePayOffID") = dr.Item("ScenePayOffID") Then
                    bFound = True
                    Exit For
                End If
            Next
            ' Only payoffs with no setup at all reach a dialog. Payoffs on litter-box cards match
            ' no control.
            If Not bFound Then
                For Each ctlMovieBoard In Me.Controls
                    If TypeOf ctlMovieBoard Is SceneCard Then
                        If CType(ctlMovieBoard, SceneCard).SceneCardID = dr.Item("SceneCardID") Then
                            ctlMovieBoard.Select()
                            DirectCast(ctlMovieBoard, SceneCard).txtSceneHeading.Focus()
                            SceneCardSetupPayoff(dr.Item("SceneCardID"), bChangedSceneCart)
                            ' Only one card carries the ID, and the dialog may have deleted dr.
                            Exit For
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub mnuVerifyEmotionalChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVerifyEmotionalChange.Click
        VerifyElements(Element.EmotionalChange)
    End Sub


    Private Sub mnuVerifyConflict_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVerifyConflict.Click
        VerifyElements(Element.Conflict)
    End Sub

    Private Sub mnuVerifyHeadings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVerifyHeadings.Click
        VerifyElements(Element.Heading)
    End Sub

    ''' <summary>
    ''' Goes through every card row whose chosen column is null or empty and opens that card's large
    ''' editor in verify mode. Declining in any editor stops the whole walk. The success message
    ''' appears only when no row was missing the field.
    ''' </summary>
    Private Sub VerifyElements(ByVal nWhich As Element)
        Dim dr As DataRow
        Dim bNeedAttention As Boolean
        Dim ctlMovieBoard As Control
        Dim sColumnName As String = String.Empty
        Dim sFriendlyname As String = String.Empty
        Dim tblSceneCard As DataTable
        Dim bOpenCard As Boolean = False

        ' Saving first puts pending edits into the table, so fields typed but not yet saved are
        ' not reported as missing.
        ReplaceSceneCard(scLastActive)
        If Me.mbIChanged Then
            Me.SaveScreenPlay()
        End If

        tblSceneCard = mdsScreenPlay.Tables("tblSceneCard")
        Select Case nWhich
            Case Element.Heading
                sColumnName = "Heading"
                sFriendlyname = "Scene Heading"
            Case Element.Description
                sColumnName = "Description"
                sFriendlyname = "Scene Description"
            Case Element.EmotionalChange
                sColumnName = "EmotionalChange"
                sFriendlyname = "Emotional Change"
            Case Element.Conflict
                sColumnName = "Conflict"
                sFriendlyname = "Conflict"
        End Select
        ' Rows are scanned in table order, which SaveScreenPlay keeps sorted by act and left
        ' position, so cards come up in board order.
        For Each dr In tblSceneCard.Rows
            bOpenCard = False
            ' Null and empty both count as missing. SaveSceneCard never stores prompt text, so an
            ' untouched field is empty.
            If dr.Item(sColumnName) Is DBNull.Value Then
                bOpenCard = True
            Else
                If dr.Item(sColumnName) = String.Empty Then
                    bOpenCard = True
                End If
            End If
            ' bNeedAttention is set even when the card is in the litter box and has no control to
            ' open.
            If bOpenCard Then
                bNeedAttention = True

                For Each ctlMovieBoard In Me.Controls
                    If TypeOf ctlMovieBoard Is SceneCard Then
                        If CType(ctlMovieBoard, SceneCard).SceneCardID = dr.Item("SceneCardID") Then
                            ctlMovieBoard.Select()
                            DirectCast(ctlMovieBoard, SceneCard).txtSceneHeading.Focus()
                            ' OpenBigSceneCard(True) returning False ends the walk immediately,
                            ' without the completion message.
                            If Not DirectCast(ctlMovieBoard, SceneCard).OpenBigSceneCard(True) Then
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' Reached only when every row had the field. A cancelled walk leaves the method at the
        ' Exit Sub above instead.
        If bNeedAttention = False Then
            MessageBox.Show("You have completed the " & sFriendlyname & " for all Scene Cards.", "Verify Elements", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    Private Sub mnuVerifyDescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVerifyDescription.Click
        VerifyElements(Element.Description)
    End Sub

    ''' <summary>
    ''' Wraps the logline into lines of at most 50 characters, breaking after the last space or
    ''' comma, and shows it as the logline bar's tooltip.
    ''' </summary>
    Private Sub lblLogLine_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLogLine.MouseHover
        Dim nPos As Integer
        Dim sLogLineNew As String = String.Empty
        Dim sLogLine As String

        sLogLine = lblLogLine.Text
        ' Each pass takes the first 50 characters and walks back to the last space or comma. nPos
        ' is 1-based, so nPos = 45 means the break character is at index 44.
        Do While sLogLine.Length > 50
            Dim sSubStr As String
            sSubStr = sLogLine.Substring(0, 50)
            nPos = sSubStr.Length
            ' The walk stops at nPos = 1 when the 50-character chunk has no space or comma.
            Do Until sSubStr.Substring(nPos - 1, 1) = " " Or sSubStr.Substring(nPos - 1, 1) = "," Or nPos = 1
                nPos = nPos - 1
            Loop
            ' Substring(0, nPos - 1) leaves out the break character itself, so a line never ends
            ' with the space or comma it was broken at.
            sLogLineNew = sLogLineNew & sLogLine.Substring(0, nPos - 1) & vbNewLine
            ' The rest starts after the break character. Leading and trailing spaces are trimmed
            ' before the next pass.
            sLogLine = sLogLine.Substring(nPos).Trim(" ")
        Loop
        sLogLineNew = sLogLineNew & sLogLine
        ToolTip1.ToolTipTitle = "Log Line - Double-click to Edit"
        ' Whatever is shorter than 50 characters after the loop becomes the last line.
        ToolTip1.SetToolTip(sender, sLogLineNew)
    End Sub

    ''' <summary>
    ''' Shows the beat sheet without a modal loop, clearing its dirty flag only when it was hidden,
    ''' the same way as ShowTitleAndLogLine.
    ''' </summary>
    Private Sub mnuBeatSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBeatSheet.Click
        With frmBeatSheet
            If .Visible = False Then
                .cmdSave.Text = "&Save"
                .mbIChanged = False
                .mbOpenedModal = False
                .Show()
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
            End If
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Shows the genre's help popup when auto tips are on. The help key is the stored genre in
    ''' upper case followed by "POPUP".
    ''' </summary>
    Public Sub ShowGenrePopup()
        Dim frmHelpForm As frmHelp

        If Not RensaVanMain.gbAutoTips Then
            Exit Sub
        End If

        ' The beat sheet is saved first so the genre read below is the one just chosen, not the
        ' one last stored.
        frmBeatSheet.SaveBeatSheet()
        With mdsScreenPlay.Tables("tblScreenPlay")
            Dim strKey As String
            strKey = .Rows(0).Item("Genre").ToString.ToUpper
            If strKey <> String.Empty Then
                frmHelpForm = New frmHelp
                ' An empty genre shows nothing. Otherwise "drama" becomes the key "DRAMAPOPUP".
                strKey = strKey & "POPUP"
                frmHelpForm.ShowHelp(strKey)
                frmHelpForm.ShowDialog()
                frmHelpForm = Nothing
            End If
        End With
    End Sub

    ''' <summary>
    ''' Every 15 minutes (the designer interval of 900000 ms), when auto tips are on and a card has
    ''' focus, shows a tip for that card's act. It picks one of three tips, never the same number
    ''' twice in a row.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim nLastTipNumber As Integer
        Dim nTipNumber As Integer
        Dim frmHelpForm As New frmHelp
        Dim ctlControl As Control
        Dim nPage As Integer
        Dim sNewID As String
        Dim nSection As Integer

        ' Errors are ignored. A non-numeric page text leaves nPage at 0, which falls to section 4.
        On Error Resume Next
        If Not RensaVanMain.gbAutoTips Then
            Exit Sub
        End If

        ctlControl = Me.ActiveControl

        ' No tip is shown unless the active control is a scene card.
        If TypeOf (ctlControl) Is SceneCard Then
            nPage = CType(ctlControl, SceneCard).txtPage.Text
            If nPage >= 1 And nPage <= Section1To Then
                nSection = 1
            ElseIf nPage >= Section2From And nPage <= Section2To Then
                nSection = 2
            ElseIf nPage >= Section3From And nPage <= Section3To Then
                nSection = 3
            Else
                nSection = 4
            End If

            ' The tip number, 1 to 3, is stored in the user's settings so the next tick avoids
            ' repeating it.
            nLastTipNumber = GetSetting("RensaVan", "Settings", "BoardSectionTip", "2")

            Do
                nTipNumber = Int((3 * Rnd()) + 1)
            Loop Until nTipNumber <> nLastTipNumber
            SaveSetting("RensaVan", "Settings", "BoardSectionTip", nTipNumber)

            ' For a card on page 30 with tip 2 the key is "BOARDSECTION2POPUP2".
            sNewID = "BOARDSECTION" & nSection.ToString & "POPUP" & nTipNumber.ToString

            frmHelpForm.ShowHelp(sNewID)
            frmHelpForm.ShowDialog()
            frmHelpForm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shows the help entry named by the clicked control's Tag. The designer gives lblAdvice the
    ''' Tag "THEBOARD".
    ''' </summary>
    Private Sub lblAdvice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAdvice.Click
        Dim frmHelpForm As New frmHelp

        ' Tag is read late-bound from sender, so any control wired to this handler must carry a
        ' help key in its Tag.
        frmHelpForm.ShowHelp(sender.tag)
        frmHelpForm.ShowDialog()
        frmHelpForm = Nothing
    End Sub

    ''' <summary>
    ''' Shows the litter box after refreshing its list from the current rows.
    ''' </summary>
    Private Sub mnuShowLitterBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowLitterBox.Click
        ' Closing the litter box disposes it, so a fresh one is created and linked back to this
        ' board before it is shown again.
        If frmLitterBox.IsDisposed Then
            frmLitterBox = New frmLitterBox
            frmLitterBox.MyMovieBoard = Me
        End If
        Call RefreshLitterBox()
        frmLitterBox.Show()
        frmLitterBox.Focus()
    End Sub

    ''' <summary>
    ''' Shows the scratch pad without a modal loop. Its dirty flag is reset only when it was hidden,
    ''' so unsaved text in a visible window keeps counting as a change.
    ''' </summary>
    Public Sub ShowGeneralNotes()
        With frmGeneralNotes
            If .Visible = False Then
                .mbIChanged = False
                .Show()
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
            End If
            .Focus()
        End With
    End Sub

    Private Sub mnuShowNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowNotes.Click
        ShowGeneralNotes()
    End Sub

    ''' <summary>
    ''' Reapplies the autosave setting after it changes. The rules are the same as at load: "None"
    ''' stops the timer, otherwise the minutes are turned into milliseconds.
    ''' </summary>
    Public Sub ResetAutoSaveInterval()
        If RensaVanMain.gsAutoSaveInterval = "None" Then
            autoSaveTimer.Enabled = False
        Else
            ' Disabling before setting the interval restarts the countdown, so a shorter interval
            ' does not fire straight away.
            autoSaveTimer.Enabled = False
            autoSaveTimer.Interval = CInt(RensaVanMain.gsAutoSaveInterval) * 60 * 1000
            autoSaveTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each tick runs a full SaveScreenPlay, with its progress form, even when nothing has changed.
    ''' A new screenplay is saved only once its first title window has given it an ID.
    ''' </summary>
    Private Sub autoSaveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autoSaveTimer.Tick
        If mnScreenPlayID >= 0 Then SaveScreenPlay()
    End Sub

#End Region


End Class
