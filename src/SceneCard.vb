''' <summary>
''' Card control with two hosts. On frmMovieBoard it is dragged, sized and navigated. Inside
''' frmSceneCard it is the enlarged editing copy. Many handlers test the ParentForm type first, so
''' the same code does nothing board-related in the editor. Fields live in text boxes, colour codes
''' are legend IDs, and the card's place on the board is its Top and Left.
''' </summary>
Public Class SceneCard

    ''' <summary>
    ''' The dirty flag is cleared through its field, not the IChanged property, so building a card
    ''' never flags the parent board as changed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mbIChanged = False
    End Sub

#Region " Property Accessors "

    ''' <summary>
    ''' True while code rather than the user writes fields. The Color setters and the shared
    ''' TextChanged handler skip marking the card changed while it is set. The placeholder swaps in
    ''' the Enter/Leave handlers wrap their assignments in it for the same reason.
    ''' </summary>
    Private mbIsLoading As Boolean
    Public Property IsLoading() As Boolean
        Get
            Return mbIsLoading
        End Get

        Set(ByVal Value As Boolean)
            mbIsLoading = Value
        End Set
    End Property

    Private mbIChanged As Boolean
    ''' <summary>
    ''' Dirty flag for this card. Most callers assign it only while the field is still False, so the
    ''' board is told once per burst of edits rather than on every keystroke.
    ''' </summary>
    Public Property IChanged() As Boolean
        Get
            IChanged = mbIChanged
        End Get

        Set(ByVal Value As Boolean)
            mbIChanged = Value

            ' Whatever value is assigned, the board's own IChanged is set to True. On a card
            ' hosted by frmSceneCard the type test fails and only this card's field changes.
            ' OpenBigSceneCard reads that field after the dialog closes.
            If TypeOf ParentForm Is frmMovieBoard Then
                Dim frm As frmMovieBoard = ParentForm
                If Not frm Is Nothing Then
                    frm.IChanged = True
                End If
                frm = Nothing
            End If
        End Set
    End Property

    Private mbOnBoard As Boolean
    Public Property OnBoard() As Boolean
        Get
            Return mbOnBoard
        End Get

        Set(ByVal Value As Boolean)
            mbOnBoard = Value
        End Set
    End Property

    Private mnSceneCardID As Integer
    ''' <summary>
    ''' Identifies the card to the board's delete, litter-box, position and set-up/pay-off methods.
    ''' It is also matched against SceneCardID columns in the screenplay tables. ShiftSceneCardRight
    ''' compares it to skip the card being dropped.
    ''' </summary>
    Public Property SceneCardID() As Integer
        Get
            SceneCardID = mnSceneCardID
        End Get

        Set(ByVal Value As Integer)
            mnSceneCardID = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps a legend ID to an ARGB value. IDs 0 and -1 mean no colour and give White. Any other ID
    ''' is looked up by LegendID in tblLegend of RensaVanMain.dbApplication, and that row's Color
    ''' column is returned. If no row matches, the function result keeps its default of 0.
    ''' </summary>
    Private Function GetColorFromLegend(ByVal whichColor As Integer) As Long
        Dim dr As DataRow
        Dim dt As DataTable

        If whichColor = 0 Or whichColor = -1 Then
            GetColorFromLegend = System.Drawing.Color.White.ToArgb
            whichColor = 0
        Else
            dt = RensaVanMain.dbApplication.Tables("tblLegend")
            For Each dr In dt.Rows
                ' The scan is linear and stops at the first match, so duplicate LegendIDs resolve
                ' to the earliest row in the table.
                If dr.Item("LegendID") = whichColor Then
                    GetColorFromLegend = dr.Item("Color")
                    Exit For
                End If
            Next
        End If
    End Function

    Private mnColor As Integer
    ''' <summary>
    ''' Colour slot 1 as a legend ID (0 means none), painted on lblColor1, the top strip on the
    ''' card's left edge. Color2 to Color6 follow the same pattern for lblColor2 to lblColor6
    ''' further down the edge.
    ''' </summary>
    Public Property Color() As Integer
        Get
            Color = mnColor
        End Get

        Set(ByVal Value As Integer)

            ' The strip is repainted on every assignment, including during loading, so a loaded
            ' card shows its colours at once; for example, Value 0 paints the strip White.
            lblColor1.BackColor = System.Drawing.Color.FromArgb(GetColorFromLegend(Value))

            mnColor = Value

            ' Not marked while loading, and not marked again once the card is already dirty.
            If Not mbIsLoading And Not mbIChanged Then
                IChanged = True
            End If
        End Set
    End Property

    Private mnColor2 As Integer
    ''' <summary>
    ''' Same contract as Color, for the second strip; the remaining slots repeat it for strips three
    ''' to six.
    ''' </summary>
    Public Property Color2() As Integer
        Get
            Color2 = mnColor2
        End Get

        Set(ByVal Value As Integer)

            lblColor2.BackColor = System.Drawing.Color.FromArgb(GetColorFromLegend(Value))

            mnColor2 = Value

            If Not mbIsLoading And Not mbIChanged Then
                IChanged = True
            End If
        End Set
    End Property

    Private mnColor3 As Integer
    Public Property Color3() As Integer
        Get
            Color3 = mnColor3
        End Get

        Set(ByVal Value As Integer)

            lblColor3.BackColor = System.Drawing.Color.FromArgb(GetColorFromLegend(Value))

            mnColor3 = Value

            If Not mbIsLoading And Not mbIChanged Then
                IChanged = True
            End If
        End Set
    End Property

    Private mnColor4 As Integer
    Public Property Color4() As Integer
        Get
            Color4 = mnColor4
        End Get

        Set(ByVal Value As Integer)

            lblColor4.BackColor = System.Drawing.Color.FromArgb(GetColorFromLegend(Value))

            mnColor4 = Value

            If Not mbIsLoading And Not mbIChanged Then
                IChanged = True
            End If
        End Set
    End Property

    Private mnColor5 As Integer
    Public Property Color5() As Integer
        Get
            Color5 = mnColor5
        End Get

        Set(ByVal Value As Integer)

            lblColor5.BackColor = System.Drawing.Color.FromArgb(GetColorFromLegend(Value))

            mnColor5 = Value

            If Not mbIsLoading And Not mbIChanged Then
                IChanged = True
            End If
        End Set
    End Property

    Private mnColor6 As Integer
    Public Property Color6() As Integer
        Get
            Color6 = mnColor6
        End Get

        Set(ByVal Value As Integer)

            lblColor6.BackColor = System.Drawing.Color.FromArgb(GetColorFromLegend(Value))

            mnColor6 = Value

            If Not mbIsLoading And Not mbIChanged Then
                IChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' mbSizing is set by the first left-button move over pnlSize and tells MouseUp that a resize
    ''' really happened. mbMoving does the same for dragging the card body, and is also used to
    ''' detect the first step of a drag.
    ''' </summary>
    Private mbSizing As Boolean
    Private mbMoving As Boolean

    Private miPositionAdjustment As Single
    Public Property PositionAdjustment() As Single
        Get
            PositionAdjustment = miPositionAdjustment
        End Get

        Set(ByVal Value As Single)
            miPositionAdjustment = Value
        End Set
    End Property

    Private mnPosition As Single
    ''' <summary>
    ''' Horizontal place of the card as a fraction of the usable board width, set during a drag and
    ''' passed to GetBeatTitle. For example, Parent.Width 993 and Left 400 give 400 / 800 = 0.5.
    ''' </summary>
    Public Property PositionPercentage() As Single
        Get
            PositionPercentage = mnPosition
        End Get

        Set(ByVal Value As Single)
            mnPosition = Value
        End Set
    End Property

#End Region

#Region " Global Variables "

    ''' <summary>
    ''' Pointer position captured at mouse-down, in the coordinates of the control pressed: the card
    ''' for dragging, pnlSize for resizing. Moves subtract the current pointer from it to get the
    ''' offset. A drag's MouseUp resets both to 0.
    ''' </summary>
    Private mMX As Single
    Private mMY As Single
    ''' <summary>
    ''' The text tab last shown by SetSelectedTab: 1 description, 2 notes, 3 script.
    ''' </summary>
    Public SelectedTab As Integer

#End Region

#Region " Move/Size Stuff "

    ''' <summary>
    ''' The event args are cast to MouseEventArgs so a right click leaves without opening the
    ''' legend. A legend ID chosen in frmLegend goes to the first colour slot only. Afterwards focus
    ''' returns to the heading box.
    ''' </summary>
    Private Sub pnlColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlColor.Click

        Dim cdiColorPicker As ColorDialog = New ColorDialog
        Dim ctl As Control

        Me.Select()

        Dim mea As MouseEventArgs = e
        If mea.Button = MouseButtons.Right Then
            Exit Sub
        End If

        Dim frm As frmLegend = New frmLegend
        frm.Purpose = LegendPurpose.SelectSceneCardColor

        If frm.ShowDialog = DialogResult.OK Then
            Me.Color = frm.SelectedColor
        End If

        Me.Select()
        txtSceneHeading.Focus()
        ctl = Nothing
    End Sub

    ''' <summary>
    ''' Only the horizontal grab point is kept, because resizing changes the width alone.
    ''' </summary>
    Private Sub pnlSize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSize.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            mMX = e.X
        End If

        Me.Select()
    End Sub

    Private Sub pnlSize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSize.MouseMove
        Dim iNewWidth As Integer

        If e.Button = Windows.Forms.MouseButtons.Left Then
            mbSizing = True
            ' e.X is relative to pnlSize, which is anchored to the card's right edge and so moves
            ' with each resize. The offset therefore measures only movement since the last
            ' accepted width. For example, Width 200, mMX 5 and e.X 15 give 210.
            iNewWidth = Me.Width - (mMX - e.X)
            ' The width never drops below 184, the designer width, and the right edge stays more
            ' than 8 px inside the parent. A move breaking either rule is ignored rather than
            ' clamped.
            If iNewWidth >= 184 And Me.Left + iNewWidth < Me.Parent.Width - 8 Then
                Me.Width = iNewWidth
            End If
        End If

    End Sub

    Private Sub pnlSize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSize.MouseUp
        ' A click on the handle without movement leaves mbSizing False, so nothing is marked
        ' changed.
        If Not mbSizing Then Exit Sub
        If Not mbIChanged Then IChanged = True
        mbSizing = False
    End Sub

    ''' <summary>
    ''' Dragging only works on the board; inside frmSceneCard this handler does nothing. Any button
    ''' brings the card forward, but only the left button records the grab point.
    ''' </summary>
    Private Sub SceneCard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        If TypeOf Me.ParentForm Is frmMovieBoard Then

            If e.Button = Windows.Forms.MouseButtons.Left Then
                mMX = e.X
                mMY = e.Y
            End If

            Dim frm As frmMovieBoard = Me.ParentForm
            frm.BringSceneToFront()
            frm = Nothing
        End If

    End Sub

    Private Sub SceneCard_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Me.MouseMove
        Dim iPos, iPosLeft As Integer

        If TypeOf Me.ParentForm Is frmMovieBoard Then

            ' The new position keeps the grab point under the pointer; for example, Top 200, mMY
            ' 10 and e.Y 25 give 215.
            iPos = Me.Top - (mMY - e.Y)
            iPosLeft = Me.Left - (mMX - e.X)

            ' A move that leaves the position unchanged, such as a press without motion, does not
            ' count as a drag, so a plain click never shows the beat overlay.
            If e.Button = Windows.Forms.MouseButtons.Left And (iPos <> Me.Top Or iPosLeft <> Me.Left) Then

                ' On the first step of a drag, the colour strips are hidden. The beat overlay is
                ' then sized to the card's current width and brought in front of the fields.
                If Not mbMoving Then
                    lblColor1.Visible = False
                    lblColor2.Visible = False
                    lblColor3.Visible = False
                    lblColor4.Visible = False
                    lblColor5.Visible = False
                    lblColor6.Visible = False

                    lblBeatBorder.Width = Me.Width
                    lblBeat.Width = Me.Width - 26
                    lblBeatBorder.Visible = True
                    lblBeat.Visible = True
                    lblBeat.BringToFront()
                End If

                mbMoving = True
                ' Top must stay at least 4 px below the first act border, and Left must stay
                ' inside the board with 8 px to spare on the right. Each axis is tested on its
                ' own, so a drag past one limit still moves along the other.
                If iPos > 0 And iPos >= CType(Me.ParentForm, frmMovieBoard).lblActBorder0.Top + 4 Then Me.Top = iPos
                If iPosLeft > 0 And iPosLeft < Me.Parent.Width - Me.Width - 8 Then Me.Left = iPosLeft

                ' Uses the Left actually kept after clamping, so the beat title follows where the
                ' card really sits.
                Me.PositionPercentage = Me.Left / (Me.Parent.Width - 193)

                ' The page is recomputed on every step so the section below can be read back from
                ' txtPage.
                SetPageNumber(Me)

                Dim iSectionCurrent As Integer
                ' CType needs txtPage to hold an integer; SetPageNumber has just written one.
                Dim iPageCurrent As Integer = CType(txtPage.Text, Integer)
                'Determine the current section
                Dim f As frmMovieBoard = Me.Parent
                ' A page outside the ranges of sections 1 to 3 counts as section 4.
                If iPageCurrent >= f.Section1From And iPageCurrent <= f.Section1To Then
                    iSectionCurrent = 1
                ElseIf iPageCurrent >= f.Section2From And iPageCurrent <= f.Section2To Then
                    iSectionCurrent = 2
                ElseIf iPageCurrent >= f.Section3From And iPageCurrent <= f.Section3To Then
                    iSectionCurrent = 3
                Else
                    iSectionCurrent = 4
                End If

                ' The overlay text is also read in MouseUp to decide whether to show the genre
                ' popup.
                lblBeat.Text = RensaVanMain.GetBeatTitle("All", iSectionCurrent, Me.PositionPercentage)
            End If
        End If
    End Sub

    Private Sub SceneCard_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Me.MouseUp

        If TypeOf Me.ParentForm Is frmMovieBoard Then

            If e.Button = Windows.Forms.MouseButtons.Left Then
                lblBeat.Visible = False
                lblBeatBorder.Visible = False
                mMX = 0
                mMY = 0

                ' Snaps Top to 4 px below the border of the act row the card was dropped in. For
                ' example, borders at 50, 200, 350 and 500 with Top 230 give 204. Anything above
                ' border 1 goes to the first row, anything at or below border 3 to the last. This
                ' runs on every left-button release, even without a drag.
                If Me.Top < CType(Me.Parent, frmMovieBoard).lblActBorder1.Top Then
                    Me.Top = CType(Me.Parent, frmMovieBoard).lblActBorder0.Top + 4
                ElseIf Me.Top >= CType(Me.Parent, frmMovieBoard).lblActBorder1.Top And Me.Top < CType(Me.Parent, frmMovieBoard).lblActBorder2.Top Then
                    Me.Top = CType(Me.Parent, frmMovieBoard).lblActBorder1.Top + 4
                ElseIf Me.Top >= CType(Me.Parent, frmMovieBoard).lblActBorder2.Top And Me.Top < CType(Me.Parent, frmMovieBoard).lblActBorder3.Top Then
                    Me.Top = CType(Me.Parent, frmMovieBoard).lblActBorder2.Top + 4
                ElseIf Me.Top >= CType(Me.Parent, frmMovieBoard).lblActBorder3.Top Then
                    Me.Top = CType(Me.Parent, frmMovieBoard).lblActBorder3.Top + 4
                End If

                ' Strips, shifting, page and genre check only follow a real drag.
                If mbMoving Then
                    lblColor1.Visible = True
                    lblColor2.Visible = True
                    lblColor3.Visible = True
                    lblColor4.Visible = True
                    lblColor5.Visible = True
                    lblColor6.Visible = True

                    ' The shift must come after the snap, because it matches cards in a row by
                    ' exact Top. The page is then recomputed for the final Left.
                    Me.ShiftSceneCardRight(Me)

                    Me.SetPageNumber(Me)
                    mbMoving = False
                    ' The text compared is the beat from the last drag step, computed before the
                    ' snap and the shift.
                    If lblBeat.Text = "All Is Lost" Then
                        Dim f As frmMovieBoard = Me.ParentForm
                        f.ShowGenrePopup()
                        f = Nothing
                    End If
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps cards in a row from stacking. A card whose Left lands 0 to 14 px right of another
    ''' card's Left in the same row is pushed to that Left + 15. Any card it then overlaps is pushed
    ''' on recursively. For example, with cards at 100 and 115, a drop at 105 moves to 115, and the
    ''' card at 115 is shifted to 130.
    ''' </summary>
    Private Sub ShiftSceneCardRight(ByVal sc As SceneCard)
        Dim iSceneCardId As Integer = sc.SceneCardID
        Dim ctl As Control

        For Each ctl In Me.ParentForm.Controls
            If TypeOf ctl Is SceneCard Then
                ' Rows are matched on this card's Top by exact equality, never on the passed
                ' card's Top.
                If CType(ctl, SceneCard).SceneCardID <> iSceneCardId And ctl.Top = Me.Top Then
                    If sc.Left >= ctl.Left And sc.Left < ctl.Left + 15 Then
                        ' The outer loop carries on with the new Left, so cards later in Controls
                        ' order can push it further still.
                        sc.Left = ctl.Left + 15
                        ' SetPageNumber works from the passed card's Top and Left.
                        SetPageNumber(sc)

                        Dim ctl2 As Control
                        For Each ctl2 In Me.ParentForm.Controls
                            If TypeOf ctl2 Is SceneCard Then
                                If CType(ctl2, SceneCard).SceneCardID <> iSceneCardId And ctl2.Top = Me.Top Then
                                    ' Looks for a card now lying 0 to 14 px right of the moved
                                    ' card; only the first one found is pushed.
                                    If sc.Left >= ctl2.Left - 14 And sc.Left <= ctl2.Left Then
                                        ' In the inner call, the card just moved no longer has the
                                        ' skipped ID, so it acts as the obstacle, and the
                                        ' neighbour lands 15 px beyond it.
                                        ShiftSceneCardRight(CType(ctl2, SceneCard))
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        Next

        Dim frm As frmMovieBoard = Me.ParentForm
        ' Every call, recursive ones included, reports the passed card to the board and marks it
        ' changed if it is not already.
        frm.SetSceneCardPosition(sc)
        frm = Nothing
        If Not sc.mbIChanged Then sc.IChanged = True
    End Sub

    ''' <summary>
    ''' Converts position to page. The act row comes from comparing Top with the act borders. The
    ''' page is Left divided by the pixels per page in that row, plus the row's first page; row 1
    ''' adds 1 instead of Section1From. For example, form Width 993, Section2From 30 and Section2To
    ''' 60 give 800 / 30 ≈ 26.67 px per page, so Left 400 yields 15 + 30 = 45.
    ''' </summary>
    Private Sub SetPageNumber(ByVal sc As SceneCard)
        ' in SetPageNumber, set page
        Dim iTop As Integer = sc.Top
        Dim iLeft As Integer = sc.Left
        Dim iSection As Integer
        Dim iPage As Integer
        Dim f As frmMovieBoard = Me.ParentForm

        ' A Top above the first border's +4 line fails every test and falls to the fourth row's
        ' formula.
        If iTop >= f.lblActBorder0.Top + 4 And iTop < f.lblActBorder1.Top Then
            iSection = 1
            ' The quotient is a Double, rounded to the nearest Integer on assignment, with halves
            ' going to the even number.
            iPage = (iLeft / ((f.Width - 9 - 184) / (f.Section1To - f.Section1From))) + 1
        ElseIf iTop >= f.lblActBorder1.Top And iTop < f.lblActBorder2.Top Then
            iSection = 2
            iPage = (iLeft / ((f.Width - 9 - 184) / (f.Section2To - f.Section2From))) + f.Section2From
        ElseIf iTop >= f.lblActBorder2.Top And iTop < f.lblActBorder3.Top Then
            iSection = 3
            iPage = (iLeft / ((f.Width - 9 - 184) / (f.Section3To - f.Section3From))) + f.Section3From
        Else
            iSection = 4
            iPage = (iLeft / ((f.Width - 9 - 184) / (f.Section4To - f.Section4From))) + f.Section4From
        End If

        sc.txtPage.Text = iPage.ToString
    End Sub

#End Region

#Region " Textbox Handlers - txtSceneHeading "

    ''' <summary>
    ''' Clicking into the heading clears its placeholder under mbIsLoading, so the clearing does not
    ''' mark the card changed. The compare ignores case because the box forces upper case.
    ''' </summary>
    Private Sub txtSceneHeading_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneHeading.Enter, txtSceneHeading.Click
        'Select this card

        If UCase(txtSceneHeading.Text) = "SCENE HEADING" Then
            mbIsLoading = True
            txtSceneHeading.Text = ""
            mbIsLoading = False
        End If

        ' Gray is the designer back colour; SceneCardGotFocus paints the card Silver. The
        ' activation here re-runs only for a card that is no longer grey.
        If Not Me.BackColor = System.Drawing.Color.Gray Then
            SceneCardGotFocus()
        End If

    End Sub

    ''' <summary>
    ''' Restores the placeholder when the box is left empty, again without marking a change. It then
    ''' scrolls back to the start so the card shows the beginning of the text.
    ''' </summary>
    Private Sub txtSceneHeading_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneHeading.Leave
        If Me.txtSceneHeading.Text = "" Then
            mbIsLoading = True
            Me.txtSceneHeading.Text = "SCENE HEADING"
            mbIsLoading = False
        End If
        With txtSceneHeading
            .SelectionStart = 0
            .ScrollToCaret()
        End With
    End Sub

#End Region

#Region " Textbox Handlers - txtSceneDescription "

    Private Sub txtSceneDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSceneDescription.Enter, txtSceneDescription.Click
        'Select this card
        If UCase(txtSceneDescription.Text) = "SCENE DESCRIPTION" Then
            mbIsLoading = True
            txtSceneDescription.Text = ""
            mbIsLoading = False
        End If

        If Not Me.BackColor = System.Drawing.Color.Gray Then
            SceneCardGotFocus()
        End If


    End Sub

    Private Sub txtSceneDescription_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneDescription.Leave
        If txtSceneDescription.Text = "" Then
            mbIsLoading = True
            txtSceneDescription.Text = "Scene Description"
            mbIsLoading = False
        End If

        With txtSceneDescription
            .SelectionStart = 0
            .ScrollToCaret()
        End With
    End Sub

#End Region

#Region " Textbox Handlers - txtNotes "

    Private Sub txtNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.Enter, txtNotes.Click

        ' The notes compare is exact; "notes" typed in lower case stays as real text.
        If txtNotes.Text = "Notes" Then
            mbIsLoading = True
            txtNotes.Text = ""
            mbIsLoading = False
        End If

        If Not Me.BackColor = System.Drawing.Color.Gray Then
            SceneCardGotFocus()
        End If

    End Sub

    Private Sub FieldKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNotes.KeyPress, _
    txtSceneDescription.KeyPress, txtSceneHeading.KeyPress, txtEmotionalChange.KeyPress, txtConflict.KeyPress

        ' Escape (character 27) is ignored. Any other key in these fields re-activates a card that
        ' is no longer grey.
        If e.KeyChar = Chr(27) Then Exit Sub

        If Not Me.BackColor = System.Drawing.Color.Gray Then
            SceneCardGotFocus()
        End If

    End Sub

    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave

        If Me.txtNotes.Text = "" Then
            mbIsLoading = True
            Me.txtNotes.Text = "Notes"
            mbIsLoading = False
        End If
        With txtNotes
            .SelectionStart = 0
            .ScrollToCaret()
        End With
    End Sub

    Private Sub txtEmotionalChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmotionalChange.Enter, txtEmotionalChange.Click
        ' Same placeholder pattern as the other boxes, with an exact compare.
        If txtEmotionalChange.Text = "Emotional Change" Then
            mbIsLoading = True
            txtEmotionalChange.Text = ""
            mbIsLoading = False

        End If

        If Not Me.BackColor = System.Drawing.Color.Gray Then
            SceneCardGotFocus()
        End If
    End Sub

    Private Sub txtEmotionalChange_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmotionalChange.Leave
        If Me.txtEmotionalChange.Text = "" Then
            mbIsLoading = True
            Me.txtEmotionalChange.Text = "Emotional Change"
            mbIsLoading = False
        End If
        With txtEmotionalChange
            .SelectionStart = 0
            .ScrollToCaret()
        End With
    End Sub


    Private Sub txtConflict_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConflict.Enter, txtConflict.Click
        ' Same placeholder pattern, exact compare.
        If txtConflict.Text = "Conflict" Then
            mbIsLoading = True
            txtConflict.Text = ""
            mbIsLoading = False

        End If

        If Not Me.BackColor = System.Drawing.Color.Gray Then
            SceneCardGotFocus()
        End If
    End Sub

    Private Sub txtConflict_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConflict.Leave
        If Me.txtConflict.Text = "" Then
            mbIsLoading = True
            Me.txtConflict.Text = "Conflict"
            mbIsLoading = False
        End If
        With txtConflict
            .SelectionStart = 0
            .ScrollToCaret()
        End With
    End Sub

    ''' <summary>
    ''' Activation protocol, also followed by keyboard and dialog navigation. The previously active
    ''' card is handed to ReplaceSceneCard first. Only then is this card brought forward, painted
    ''' Silver, selected and recorded as scLastActive. Recording it earlier would make
    ''' ReplaceSceneCard receive this card instead of the previous one.
    ''' </summary>
    Private Sub SceneCardGotFocus()

        If TypeOf Me.ParentForm Is frmMovieBoard Then
            If CType(Me.ParentForm, frmMovieBoard).scLastActive IsNot Nothing Then
                CType(Me.ParentForm, frmMovieBoard).ReplaceSceneCard(CType(Me.ParentForm, frmMovieBoard).scLastActive)

            End If

            Dim frm As frmMovieBoard = Me.ParentForm
            frm.BringSceneToFront()
            Me.BackColor = System.Drawing.Color.Silver
            If Not Me.ContainsFocus Then Me.Select()
            frm.scLastActive = Me

            frm = Nothing
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' The board removes the card by its ID; the card does not remove itself.
        Dim frm As frmMovieBoard = Me.ParentForm
        frm.DeleteSceneCard(mnSceneCardID)
        frm = Nothing
    End Sub

    Private Sub mnuRemoveColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveColor.Click
        ' Each slot set to 0 repaints its strip White. At most the first assignment marks the card
        ' changed, since the rest find it already dirty.
        Me.Color = 0
        Me.Color2 = 0
        Me.Color3 = 0
        Me.Color4 = 0
        Me.Color5 = 0
        Me.Color6 = 0
    End Sub

    ''' <summary>
    ''' Builds the hover text. The heading and the description are included unless they still hold
    ''' their placeholders. Notes are then wrapped into lines of at most 50 characters. The title is
    ''' set on each hover because other handlers change the title of the shared ToolTip1.
    ''' </summary>
    Private Sub SetToolTip(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        Dim i As Integer
        Dim sText As String = String.Empty
        Dim sNotes As String = String.Empty

        If txtSceneHeading.Text.ToUpper <> "SCENE HEADING" Then
            sText = txtSceneHeading.Text & vbCrLf
        End If

        If txtSceneDescription.Text <> "Scene Description" Then
            sText = sText & txtSceneDescription.Text & vbCrLf
        End If

        If txtNotes.Text <> "Notes" Then
            sNotes = txtNotes.Text
            While sNotes.Length > 50

                Dim preWrap As String = sNotes.Substring(0, 50)
                i = preWrap.Length
                ' Walks back from character 50 to the last space or comma. For example, a space at
                ' index 44 gives i = 45. The line then takes characters 0 to 43, and the rest
                ' resumes at index 45, trimmed of spaces.
                While preWrap.Substring(i - 1, 1) <> " " And preWrap.Substring(i - 1, 1) <> "," And (i <> 1)
                    i -= 1
                End While
                If preWrap.Substring(i - 1, 1) <> " " And preWrap.Substring(i - 1, 1) <> "," Then
                    sText = sText & preWrap & vbCrLf
                    sNotes = sNotes.Substring(50).Trim(" "c)
                Else
                    sText = sText & sNotes.Substring(0, i - 1) & vbCrLf
                    sNotes = sNotes.Substring(i).Trim(" "c)
                End If
            End While

        End If
        ' The final piece of 50 characters or fewer, or the whole of short notes, ends the text.
        ' For placeholder notes sNotes is still empty.
        sText = sText & sNotes

        ToolTip1.ToolTipTitle = "Scene Card"
        ToolTip1.SetToolTip(sender, sText)
    End Sub

    Private Sub SceneCard_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Focus entering any child of the card activates the whole card.
        SceneCardGotFocus()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click, Label2.Click
        ' Clicking either the +/- label or the >< label sends focus to the heading.
        Me.Select()
        txtSceneHeading.Focus()
    End Sub

    Private Sub txtSceneHeading_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPage.ModifiedChanged, txtEmotionalChange.ModifiedChanged, _
        txtConflict.ModifiedChanged, txtNotes.ModifiedChanged, txtSceneDescription.ModifiedChanged, txtSceneHeading.ModifiedChanged

    End Sub

    Private Sub SceneCard_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Double-click opens the enlarged editor in browse mode, with Prev and Next available.
        OpenBigSceneCard(False)
    End Sub

    ''' <summary>
    ''' Finds the card that follows this one in reading order. Each card's key is 100000 × its
    ''' section, taken from its page number, plus its Left; the section outweighs position while
    ''' Left stays under 100000. Only cards whose page is at least ours are considered, and the
    ''' smallest key above ours wins. For example, own key 200300 among 200350, 200500 and 300010
    ''' picks 200350.
    ''' </summary>
    Private Function NextSceneCard() As SceneCard

        Dim sc As SceneCard = Nothing
        Dim ctl As Control
        Dim iCandidate As Long
        Dim iMin As Long
        Dim iMax As Long

        If TypeOf Me.ParentForm Is frmMovieBoard Then
            ' Every card's page text must parse as an integer, since CType throws otherwise.
            If CType(txtPage.Text, Integer) >= 1 And CType(txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                iMax = 100000 + Me.Left
            ElseIf CType(txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                iMax = 200000 + Me.Left
            ElseIf CType(txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                iMax = 300000 + Me.Left
            Else
                iMax = 400000 + Me.Left
            End If

            For Each ctl In Me.ParentForm.Controls
                If TypeOf ctl Is SceneCard And Not ctl Is Me Then
                    If CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(txtPage.Text, Integer) Then
                        If sc Is Nothing Then
                            If CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= 1 And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                                iMin = 100000 + CType(ctl, SceneCard).Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                                iMin = 200000 + CType(ctl, SceneCard).Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                                iMin = 300000 + CType(ctl, SceneCard).Left
                            Else
                                iMin = 400000 + CType(ctl, SceneCard).Left
                            End If
                            ' Until a card is chosen, each candidate goes through this branch. One
                            ' whose key is not above ours leaves sc as Nothing, so the next
                            ' candidate is tried afresh.
                            If iMin > iMax Then
                                sc = CType(ctl, SceneCard)
                            End If

                        Else
                            If CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= 1 And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                                iCandidate = 100000 + ctl.Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                                iCandidate = 200000 + ctl.Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                                iCandidate = 300000 + ctl.Left
                            Else
                                iCandidate = 400000 + ctl.Left
                            End If
                            ' The choice is replaced only by a key strictly between ours and the
                            ' current best. Equal keys keep the card met first in Controls order.
                            If iMin - iMax > iCandidate - iMax And iCandidate > iMax Then
                                sc = CType(ctl, SceneCard)
                                If CType(sc.txtPage.Text, Integer) >= 1 And CType(sc.txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                                    iMin = 100000 + sc.Left
                                ElseIf CType(sc.txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(sc.txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                                    iMin = 200000 + sc.Left
                                ElseIf CType(sc.txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(sc.txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                                    iMin = 300000 + sc.Left
                                Else
                                    iMin = 400000 + sc.Left
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        Return sc
    End Function

    ''' <summary>
    ''' Mirror of NextSceneCard. Only cards whose page is at most ours are considered, and the
    ''' largest key below ours wins. For example, own key 200300 among 200100, 200250 and 100900
    ''' picks 200250. Returns Nothing off the board or when no key is lower.
    ''' </summary>
    Private Function prevSceneCard() As SceneCard
        Dim sc As SceneCard = Nothing
        Dim ctl As Control
        Dim iCandidate As Long
        Dim iMin As Long
        Dim iMax As Long

        If TypeOf Me.ParentForm Is frmMovieBoard Then
            If CType(txtPage.Text, Integer) >= 1 And CType(txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                iMax = 100000 + Me.Left
            ElseIf CType(txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                iMax = 200000 + Me.Left
            ElseIf CType(txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                iMax = 300000 + Me.Left
            Else
                iMax = 400000 + Me.Left
            End If

            For Each ctl In Me.ParentForm.Controls
                If TypeOf ctl Is SceneCard And Not ctl Is Me Then
                    If CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(txtPage.Text, Integer) Then
                        If sc Is Nothing Then
                            If CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= 1 And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                                iMin = 100000 + CType(ctl, SceneCard).Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                                iMin = 200000 + CType(ctl, SceneCard).Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                                iMin = 300000 + CType(ctl, SceneCard).Left
                            Else
                                iMin = 400000 + CType(ctl, SceneCard).Left
                            End If
                            If iMin < iMax Then
                                sc = CType(ctl, SceneCard)
                            End If

                        Else
                            If CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= 1 And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                                iCandidate = 100000 + ctl.Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                                iCandidate = 200000 + ctl.Left
                            ElseIf CType(CType(ctl, SceneCard).txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(CType(ctl, SceneCard).txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                                iCandidate = 300000 + ctl.Left
                            Else
                                iCandidate = 400000 + ctl.Left
                            End If
                            ' Replaces the choice only with a key strictly between the current
                            ' best and ours.
                            If iMax - iMin > iMax - iCandidate And iCandidate < iMax Then
                                sc = CType(ctl, SceneCard)
                                If CType(sc.txtPage.Text, Integer) >= 1 And CType(sc.txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section1To Then
                                    iMin = 100000 + sc.Left
                                ElseIf CType(sc.txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section2From And CType(sc.txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section2To Then
                                    iMin = 200000 + sc.Left
                                ElseIf CType(sc.txtPage.Text, Integer) >= CType(Me.ParentForm, frmMovieBoard).Section3From And CType(sc.txtPage.Text, Integer) <= CType(Me.ParentForm, frmMovieBoard).Section3To Then
                                    iMin = 300000 + sc.Left
                                Else
                                    iMin = 400000 + sc.Left
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        End If
        Return sc
    End Function

#End Region

#Region " Text Box Display "


    ''' <summary>
    ''' Hides all three boxes and resets every tab to white on black. It then shows the requested
    ''' box and marks its tab Peru on white. Values other than 1 to 3 leave every box hidden and
    ''' SelectedTab unchanged.
    ''' </summary>
    Public Sub SetSelectedTab(ByVal NewTab As Integer)
        txtSceneDescription.Visible = False
        txtNotes.Visible = False
        txtScript.Visible = False

        tbDescription.BackColor = System.Drawing.Color.White
        tbNotes.BackColor = System.Drawing.Color.White
        tbScript.BackColor = System.Drawing.Color.White
        tbDescription.ForeColor = System.Drawing.Color.Black
        tbNotes.ForeColor = System.Drawing.Color.Black
        tbScript.ForeColor = System.Drawing.Color.Black

        Select Case NewTab
            Case 1
                txtSceneDescription.Visible = True
                tbDescription.BackColor = System.Drawing.Color.Peru
                tbDescription.ForeColor = System.Drawing.Color.White
                SelectedTab = 1
            Case 2
                txtNotes.Visible = True
                tbNotes.BackColor = System.Drawing.Color.Peru
                tbNotes.ForeColor = System.Drawing.Color.White
                SelectedTab = 2
            Case 3
                txtScript.Visible = True
                tbScript.BackColor = System.Drawing.Color.Peru
                tbScript.ForeColor = System.Drawing.Color.White
                SelectedTab = 3
        End Select

    End Sub

    ''' <summary>
    ''' Edits this card in frmSceneCard's embedded copy. Returns False only when the dialog ends
    ''' with Cancel. The results No (next) and Retry (previous) activate the neighbour and open its
    ''' dialog in turn, nesting modal dialogs; the nested result is not passed back. Off the board
    ''' it does nothing and returns True.
    ''' </summary>
    Public Function OpenBigSceneCard(ByVal bVerification As Boolean) As Boolean
        Dim sc As SceneCard = Nothing
        Dim ctl As Control
        Dim f As frmSceneCard

        If TypeOf Me.ParentForm Is frmMovieBoard Then
            Dim sc1 As SceneCard

            f = New frmSceneCard
            sc1 = f.SceneCard1

            ' Verification mode has no Prev or Next. Otherwise each button is enabled only if a
            ' neighbour exists in that direction.
            If bVerification Then
                f.cmdNext.Visible = False
                f.cmdPrev.Visible = False
                f.cmdSave.Text = "Save/Next"
            Else
                f.cmdNext.Visible = True
                f.cmdPrev.Visible = True
                f.cmdNext.Enabled = True
                f.cmdPrev.Enabled = True
                sc = NextSceneCard()
                If sc Is Nothing Then f.cmdNext.Enabled = False
                sc = prevSceneCard()
                If sc Is Nothing Then f.cmdPrev.Enabled = False
            End If

            ' Colours are copied under IsLoading so the copy itself does not count as an edit of
            ' the embedded card.
            sc1.IsLoading = True
            sc1.lblSetupPayOff.Visible = False
            sc1.pnlSize.Visible = False
            sc1.Color = Me.Color
            sc1.Color2 = Me.Color2
            sc1.Color3 = Me.Color3
            sc1.Color4 = Me.Color4
            sc1.Color5 = Me.Color5
            sc1.Color6 = Me.Color6

            ' Text boxes are matched by control name; both are SceneCards, so every name exists on
            ' each side.
            For Each ctl In f.SceneCard1.Controls
                If TypeOf ctl Is TextBox Then
                    ctl.Text = Me.Controls(ctl.Name).Text
                End If
            Next
            ' The embedded card opens on the same tab as this card.
            If txtSceneDescription.Visible Then
                sc1.SetSelectedTab(1)
            ElseIf txtNotes.Visible Then
                sc1.SetSelectedTab(2)
            Else
                sc1.SetSelectedTab(3)
            End If

            sc1.IsLoading = False
            sc1 = Nothing
            f.ShowDialog()

            ' Text and colours come back only when the embedded card was edited. This card's
            ' TextChanged handler and Color setters then mark it dirty, since the embedded
            ' card cannot reach the board.
            If f.SceneCard1.IChanged Then
                Me.Color = f.SceneCard1.Color
                Me.Color2 = f.SceneCard1.Color2
                Me.Color3 = f.SceneCard1.Color3
                Me.Color4 = f.SceneCard1.Color4
                Me.Color5 = f.SceneCard1.Color5
                Me.Color6 = f.SceneCard1.Color6
                For Each ctl In Me.Controls
                    If TypeOf ctl Is TextBox Then
                        ctl.Text = f.SceneCard1.Controls(ctl.Name).Text
                    End If
                Next
            End If

            ' After the dialog, the board card always returns to the description tab.
            Me.SetSelectedTab(1)

            ' No means move on: the next card goes through the same activation steps as
            ' SceneCardGotFocus and opens its own editor.
            If f.DialogResult = DialogResult.No Then
                sc = NextSceneCard()
                If Not sc Is Nothing Then
                    If CType(Me.ParentForm, frmMovieBoard).scLastActive IsNot Nothing Then
                        CType(Me.ParentForm, frmMovieBoard).ReplaceSceneCard(CType(Me.ParentForm, frmMovieBoard).scLastActive)
                    End If
                    sc.Select()

                    Dim frm As frmMovieBoard = Me.ParentForm
                    frm.BringSceneToFront()
                    sc.BackColor = System.Drawing.Color.Silver
                    sc.txtSceneHeading.Focus()
                    frm.scLastActive = sc
                    frm = Nothing
                    sc.OpenBigSceneCard(False)
                End If
            End If

            ' Retry means step back the same way to the previous card.
            If f.DialogResult = DialogResult.Retry Then
                sc = prevSceneCard()
                If Not sc Is Nothing Then
                    If CType(Me.ParentForm, frmMovieBoard).scLastActive IsNot Nothing Then
                        CType(Me.ParentForm, frmMovieBoard).ReplaceSceneCard(CType(Me.ParentForm, frmMovieBoard).scLastActive)
                    End If
                    sc.Select()

                    Dim frm As frmMovieBoard = Me.ParentForm
                    frm.BringSceneToFront()
                    sc.BackColor = System.Drawing.Color.Silver
                    sc.txtSceneHeading.Focus()
                    frm.scLastActive = sc
                    frm = Nothing
                    sc.OpenBigSceneCard(False)
                End If
            End If
            Dim bCancelled As Boolean = (f.DialogResult = DialogResult.Cancel)
            f.Dispose()
            If bCancelled Then Return False
        End If

        Return True

    End Function

#End Region

#Region "  Mouse Move Handlers "

    ''' <summary>
    ''' On the enlarged card, Move to Litter Box (index 0) and Delete (index 1) are hidden, leaving
    ''' only Remove Color Coding. The items are reached through the late-bound sender.
    ''' </summary>
    Private Sub mnuSceneCard_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSceneCard.Popup
        Dim mnuItem As MenuItem

        If TypeOf Me.ParentForm Is frmSceneCard Then
            mnuItem = sender.menuitems(1)
            mnuItem.Visible = False

            mnuItem = sender.menuitems(0)
            mnuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' PageDown and PageUp pass activation to the next or previous card, applying
    ''' SceneCardGotFocus's steps to that card. In frmSceneCard both searches return Nothing, so the
    ''' keys do nothing there.
    ''' </summary>
    Private Sub txtSceneHeading_KeyUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSceneHeading.KeyUp, txtNotes.KeyUp, _
        txtEmotionalChange.KeyUp, txtConflict.KeyUp, txtSceneDescription.KeyUp


        Dim sc As SceneCard = Nothing
        Dim sceneCards(100) As Array
        Dim f As frmMovieBoard

        If e.KeyCode = Keys.PageDown Then

            sc = NextSceneCard()
            If Not sc Is Nothing Then
                f = Me.ParentForm
                If CType(Me.ParentForm, frmMovieBoard).scLastActive IsNot Nothing Then
                    f.ReplaceSceneCard(f.scLastActive)
                End If
                sc.Select()

                f.BringSceneToFront()
                sc.BackColor = System.Drawing.Color.Silver
                sc.txtSceneHeading.Focus()
                f.scLastActive = sc
                f = Nothing
            End If
        ElseIf e.KeyCode = Keys.PageUp Then
            sc = prevSceneCard()
            If Not sc Is Nothing Then
                f = Me.ParentForm
                If CType(Me.ParentForm, frmMovieBoard).scLastActive IsNot Nothing Then
                    f.ReplaceSceneCard(f.scLastActive)
                End If
                sc.Select()

                f.BringSceneToFront()
                sc.BackColor = System.Drawing.Color.Silver
                sc.txtSceneHeading.Focus()
                f.scLastActive = sc
                f = Nothing
            End If
        End If
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged, txtScript.TextChanged, _
        txtSceneHeading.TextChanged, txtSceneDescription.TextChanged, txtEmotionalChange.TextChanged, txtConflict.TextChanged
        ' Any edit in these fields marks the card dirty unless loading. txtPage is not in the
        ' list, so page changes from drags are marked by ShiftSceneCardRight instead.
        If Not mbIsLoading And Not mbIChanged Then IChanged = True
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        ' The shared tooltip's title is cleared. The advice icon is shown over the +/- label and
        ' hides again when the pointer leaves the icon.
        ToolTip1.ToolTipTitle = ""

        lblEmotionalChangeAdvice.Visible = True
        lblEmotionalChangeAdvice.BringToFront()

    End Sub

    Private Sub lblEmotionalChangeAdvice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmotionalChangeAdvice.Click
        Dim frm As frmHelp = New frmHelp

        ' The label's Tag, "EMOTIONALCHANGE", is read through the late-bound sender and chooses
        ' the help topic.
        frm.ShowHelp(sender.tag)
        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub lblEmotionalChangeAdvice_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmotionalChangeAdvice.MouseLeave
        lblEmotionalChangeAdvice.Visible = False
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        ' Same pattern for the conflict label; the icon's Tag is "CONFLICT".
        ToolTip1.ToolTipTitle = ""

        lblConflictAdvice.Visible = True
        lblConflictAdvice.BringToFront()
    End Sub

    Private Sub lblConflictAdvice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConflictAdvice.Click
        Dim frm As frmHelp = New frmHelp

        frm.ShowHelp(sender.tag)
        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub lblConflictAdvice_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConflictAdvice.MouseLeave
        lblConflictAdvice.Visible = False
    End Sub

    Private Sub pnlColor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlColor.MouseHover
        ' Only the title is set here; the tip text itself comes from the designer.
        ToolTip1.ToolTipTitle = "Color Coding"
    End Sub

    Private Sub lblSetupPayOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSetupPayOff.Click
        Dim bNoUpdateFocus As Boolean
        Me.Select()

        ' A right click leaves at once, without opening the set-up/pay-off editing.
        Dim mea As MouseEventArgs = e
        If mea.Button = MouseButtons.Right Then
            Exit Sub
        End If

        CType(Me.Parent, frmMovieBoard).SceneCardSetupPayoff(mnSceneCardID, bNoUpdateFocus)
        ' Focus goes back to the heading unless bNoUpdateFocus is True after the call.
        If Not bNoUpdateFocus Then
            Me.Select()
            txtSceneHeading.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Builds the set-ups and pay-offs tip from the board's tblSceneSetup, tblScenePayOff and
    ''' tblSceneCard tables. It first lists this card's set-ups, each with its pay-off and that
    ''' pay-off's card. It then lists this card's pay-offs, each with the set-up that leads to it.
    ''' </summary>
    Private Sub lblSetupPayOff_MouseHover1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSetupPayOff.MouseHover
        Dim dtSetup, dtPayOff As DataTable
        Dim drSetup, drPayOff, drSceneCard As DataRow
        Dim sTip As String = String.Empty
        Dim bManyToOne As Boolean

        If TypeOf Me.Parent Is frmMovieBoard Then

            dtSetup = CType(Me.Parent, frmMovieBoard).mdsScreenPlay.Tables("tblSceneSetup")
            dtPayOff = CType(Me.Parent, frmMovieBoard).mdsScreenPlay.Tables("tblScenePayOff")
            Dim dtSceneCard As DataTable = CType(Me.Parent, frmMovieBoard).mdsScreenPlay.Tables("tblSceneCard")
            Dim sThis As String = String.Empty

            'First, find all Set-ups in This scene card
            For Each drSetup In dtSetup.Rows
                If drSetup.Item("SceneCardID") = Me.mnSceneCardID Then
                    sThis = sThis & "SET-UP: " & drSetup.Item("Setup")

                    'If the setup has a pay-off, then display it.
                    If drSetup.Item("ScenePayoffID") IsNot System.DBNull.Value Then
                        'Find the pay-off
                        For Each drPayOff In dtPayOff.Rows
                            ' Exit For leaves the matched row in drPayOff, and drSceneCard below,
                            ' which are read after the loops end.
                            If drPayOff.Item("ScenePayoffID") = drSetup.Item("ScenePayoffID") Then
                                Exit For
                            End If
                        Next
                        'Find the pay-off scene card
                        For Each drSceneCard In dtSceneCard.Rows
                            If drSceneCard.Item("SceneCardID") = drPayOff.Item("SceneCardID") Then
                                Exit For
                            End If
                        Next
                        sThis = sThis & vbCrLf & vbTab & "PAY-OFF: " & drPayOff.Item("PayOff") & " in " & drSceneCard.Item("Heading") & ": " & drSceneCard.Item("Description") & vbCrLf
                    End If
                End If
            Next

            'If this scene card has a Pay-Off, display the Set-up that pays off here.
            For Each drPayOff In dtPayOff.Rows
                If drPayOff.Item("SceneCardID") = Me.mnSceneCardID Then
                    sThis = sThis & "PAY-OFF: " & drPayOff.Item("PayOff")
                    bManyToOne = False
                    For Each drSetup In dtSetup.Rows
                        If drSetup.Item("ScenePayOffID") IsNot System.DBNull.Value Then
                            ' The column is spelled ScenePayOffID here and ScenePayoffID above.
                            ' DataRow lookup by name falls back to a case-insensitive match, so
                            ' both reach the same column.
                            If drSetup.Item("ScenePayOffID") = drPayOff.Item("ScenePayOffID") Then
                                'Find the set-up scene card
                                bManyToOne = True 'flag the heading & description as done
                                For Each drSceneCard In dtSceneCard.Rows
                                    If drSceneCard.Item("SceneCardID") = drSetup.Item("SceneCardID") Then
                                        Exit For
                                    End If
                                Next
                                sThis = sThis & vbCrLf & vbTab & "SET-UP: " & drSetup.Item("Setup") & " in " & drSceneCard.Item("Heading") & ": " & drSceneCard.Item("Description") & vbCrLf
                                ' Only the first set-up linked to each pay-off is listed.
                                Exit For
                            End If
                        End If
                    Next

                End If
            Next

            ToolTip1.ToolTipTitle = "Set-ups and Pay-offs"
            ' A card with no links still gets a tip, reading NONE.
            If sThis.Length = 0 Then
                sThis = "NONE"
            End If
            ToolTip1.SetToolTip(sender, sThis)

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each strip edits its own slot: the strip clicked decides which Color property receives the
    ''' legend ID. A right click leaves without opening the legend.
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor4.Click, lblColor3.Click, _
    lblColor2.Click, lblColor5.Click, lblColor6.Click, lblColor1.Click

        Dim cdiColorPicker As ColorDialog = New ColorDialog
        Dim ctl As Control

        Me.Select()

        Dim mea As MouseEventArgs = e
        If mea.Button = MouseButtons.Right Then
            Exit Sub
        End If

        Dim frm As frmLegend = New frmLegend
        frm.Purpose = LegendPurpose.SelectSceneCardColor

        If frm.ShowDialog = DialogResult.OK Then
            If sender Is lblColor1 Then
                Me.Color = frm.SelectedColor
            ElseIf sender Is lblColor2 Then
                Me.Color2 = frm.SelectedColor
            ElseIf sender Is lblColor3 Then
                Me.Color3 = frm.SelectedColor
            ElseIf sender Is lblColor4 Then
                Me.Color4 = frm.SelectedColor
            ElseIf sender Is lblColor5 Then
                Me.Color5 = frm.SelectedColor
            ElseIf sender Is lblColor6 Then
                Me.Color6 = frm.SelectedColor
            End If

        End If

        Me.Select()
        txtSceneHeading.Focus()
        ctl = Nothing
    End Sub


    ''' <summary>
    ''' Any sender other than the description or notes tab selects the script tab.
    ''' </summary>
    Private Sub tbDescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNotes.Click, tbScript.Click, tbDescription.Click

        If sender Is tbDescription Then
            Me.SetSelectedTab(1)
        ElseIf sender Is tbNotes Then
            Me.SetSelectedTab(2)
        Else
            Me.SetSelectedTab(3)
        End If

    End Sub

    Private Sub mnuMoveToLitterBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoveToLitterBox.Click
        Dim frm As frmMovieBoard = Me.ParentForm
        ' The board moves the card by its ID; the card takes no part in the move itself.
        frm.MoveSceneCardToLitterBox(mnSceneCardID)
        frm = Nothing

    End Sub
End Class
