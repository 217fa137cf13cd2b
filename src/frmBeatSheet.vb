''' <summary>
''' Holds one screenplay's genre and fifteen beat texts, edited in text boxes named txtBeat1 to
''' txtBeat15 and written back to row 0 of the tblScreenPlay table in the DataSet passed in through
''' ScreenPlay. Edits raise mbIChanged and update the caption of cmdSave between "&amp;Continue" and
''' "&amp;Save", and that caption later decides whether saving ends a modal dialog or only shows a
''' message. mbOpenedModal chooses how the form goes away: a modal session ends through
''' DialogResult, while a non-modal sheet is hidden and its close is cancelled so the same instance
''' can be shown again. A big view hides every beat but one and steps through them with Next and
''' Previous, driven by visibleBeat and the layout switch SetBeatsWithVisible. ScreenPlay must be
''' set before saving, closing with changes, printing or clicking the genre box, since those read
''' mdsScreenPlay directly.
''' </summary>
Public Class frmBeatSheet
    ''' <summary>
    ''' Set by every beat edit and genre click, and cleared only by SaveBeatSheet or by the discard
    ''' path of FormClosing.
    ''' </summary>
    Public mbIChanged As Boolean
    ''' <summary>
    ''' When True, Cancel and the close prompt end the form through DialogResult; when False they
    ''' hide it instead.
    ''' </summary>
    Public mbOpenedModal As Boolean = False
    Private mdsScreenPlay As DataSet
    Private mnScreenPlayID As Long
    Public myMovieBoard As frmMovieBoard
    ''' <summary>
    ''' Filled only when the big view is entered, and used to restore the window size when it is
    ''' left.
    ''' </summary>
    Private originalSize As Size
    ''' <summary>
    ''' The beat shown in the big view, kept between 1 and 15 because ShowBeat disables Previous at
    ''' 1 and Next at 15.
    ''' </summary>
    Private visibleBeat As Integer

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If mbOpenedModal Then 'user wanted to force set-up of beats
            ' Setting DialogResult on a modal form closes it and returns Cancel to whoever called
            ' ShowDialog.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            ' Only hides the form; edits stay in the boxes and mbIChanged keeps its value, so the
            ' unsaved-changes prompt can still appear on a later close.
            Me.Visible = False
        End If



    End Sub

    Private Sub frmBeatSheet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs before any prompt, so window preferences are saved even when the close is then
        ' cancelled.
        ToolKitNET.SavePreferences(Me, My.User.Name)
        ' Under Mono, OK set by Save in a modal session also arrives here as a user close.
        If mbOpenedModal And Me.DialogResult = Windows.Forms.DialogResult.OK Then Exit Sub
        ' Only user closes are prompted; any other close reason skips every branch and the form
        ' closes with unsaved edits left unwritten.
        If mbIChanged And e.CloseReason = CloseReason.UserClosing Then
            Dim dlgrslt As System.Windows.Forms.DialogResult
            dlgrslt = MessageBox.Show("There are unsaved changes. Do you want to save the changes?", "Close Beat Sheet", System.Windows.Forms.MessageBoxButtons.YesNoCancel)
            If dlgrslt = DialogResult.Cancel Then
                ' Cancel keeps the form open with the edits untouched.
                e.Cancel = True
            ElseIf dlgrslt = DialogResult.Yes And mbOpenedModal Then
                ' In a modal session answering Yes ends the dialog with OK instead of calling
                ' SaveBeatSheet here.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            ElseIf dlgrslt = DialogResult.Yes Then
                ' Reuses the Save button handler, so the caption at this moment decides whether it
                ' also sets DialogResult or shows the saved message.
                cmdSave_Click(sender, e)
                Me.Visible = False
                e.Cancel = True
            Else 'dlgrslt = DialogResult.No can happen if it's the only form
                'However, do not write the data to the file.
                'reset fields if we go back
                Dim lRow As DataRow
                Dim dtblScreenPlay As DataTable

                ' Assumes tblScreenPlay has at least one row; Rows(0) throws on an empty table.
                dtblScreenPlay = mdsScreenPlay.Tables("tblScreenPlay")
                lRow = dtblScreenPlay.Rows(0)
                ' Appending an empty string makes a null column come back as empty text.
                cmbGenre.Text = lRow("Genre") & ""
                Dim i As Int64
                For i = 1 To 15
                    ' The boxes are found by name among the form's direct controls, so renaming
                    ' one or moving it into a container breaks this lookup.
                    Me.Controls("txtBeat" & CStr(i)).Text = lRow("Beat" & CStr(i)) & ""
                Next

                If mbOpenedModal = False Then
                    ' Must come after the reset loop, because writing the old text back raises
                    ' TextChanged, which sets mbIChanged to True again.
                    mbIChanged = False
                    Me.Visible = False 'the main movie board handles when this app closes
                    e.Cancel = True
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        ElseIf e.CloseReason = CloseReason.UserClosing Then
            If mbOpenedModal Then
                ' No unsaved changes, so a modal session simply ends with Cancel.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                Me.Visible = False 'the main movie board handles when this app closes
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmBeatSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Pairs with SavePreferences in FormClosing; both are keyed by this form and the current
        ' user name.
        ToolKitNET.LoadPreferences(Me, My.User.Name)

    End Sub
    ''' <summary>
    ''' Copies the genre and the fifteen beat boxes into row 0 of tblScreenPlay and hands the whole
    ''' DataSet to RensaVanMain.WriteScreenPlay. ScreenPlay must already be set and the table must
    ''' hold a row, or this throws.
    ''' </summary>
    Sub SaveBeatSheet()
        ' SaveScreenPlay
        Dim row As DataRow
        Dim table As DataTable

        table = mdsScreenPlay.Tables("tblScreenPlay")
        row = table.Rows(0)
        ' BeginEdit and EndEdit group the sixteen column writes into one row edit.
        row.BeginEdit()
        row("Genre") = cmbGenre.Text

        Dim i As Int64
        For i = 1 To 15
            ' Beat1 to Beat15 line up with txtBeat1 to txtBeat15 by number; a box missing from
            ' Me.Controls makes this line fail.
            row("Beat" & CStr(i)) = Me.Controls("txtBeat" & CStr(i)).Text
        Next
        row.EndEdit()

        RensaVanMain.WriteScreenPlay(mdsScreenPlay)
        ' Cleared only after the write call returns, so an exception from WriteScreenPlay leaves
        ' the sheet marked as changed.
        mbIChanged = False
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveBeatSheet()

        ' The caption is the only state read here; it is set by the TextChanged handler and
        ' cmbGenre_Click, so "&Continue" closes a modal dialog with OK while "&Save" keeps the
        ' form open.
        If cmdSave.Text = "&Continue" Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Beat Sheet changes have been saved.", "Save Beat Sheet Changes")
        End If

    End Sub

    ''' <summary>
    ''' Returns True when no genre is picked or any beat box is empty. Only a zero-length text
    ''' counts as blank, so a box holding spaces or a line break counts as filled.
    ''' </summary>
    Private Function anyBlanks() As Boolean
        ' cmbGenre is a drop-down list, so SelectedIndex is -1 exactly when no genre has been
        ' picked.
        If cmbGenre.SelectedIndex = -1 Then
            Return True
        End If

        If txtBeat1.Text = String.Empty Then
            Return True
        End If
        If txtBeat2.Text = String.Empty Then
            Return True
        End If
        If txtBeat3.Text = String.Empty Then
            Return True
        End If
        If txtBeat4.Text = String.Empty Then
            Return True
        End If
        If txtBeat5.Text = String.Empty Then
            Return True
        End If
        If txtBeat6.Text = String.Empty Then
            Return True
        End If
        If txtBeat7.Text = String.Empty Then
            Return True
        End If
        If txtBeat8.Text = String.Empty Then
            Return True
        End If
        If txtBeat9.Text = String.Empty Then
            Return True
        End If
        If txtBeat10.Text = String.Empty Then
            Return True
        End If
        If txtBeat11.Text = String.Empty Then
            Return True
        End If
        If txtBeat12.Text = String.Empty Then
            Return True
        End If
        If txtBeat13.Text = String.Empty Then
            Return True
        End If
        If txtBeat14.Text = String.Empty Then
            Return True
        End If
        If txtBeat15.Text = String.Empty Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Wired to all fifteen beat boxes despite its name, and it also fires when code writes their
    ''' text, as the reset in FormClosing does.
    ''' </summary>
    Private Sub txtBeat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBeat9.TextChanged, txtBeat8.TextChanged, txtBeat7.TextChanged, txtBeat6.TextChanged, txtBeat5.TextChanged, txtBeat4.TextChanged, txtBeat3.TextChanged, txtBeat2.TextChanged, txtBeat15.TextChanged, txtBeat14.TextChanged, txtBeat13.TextChanged, txtBeat12.TextChanged, txtBeat11.TextChanged, txtBeat10.TextChanged, txtBeat1.TextChanged
        mbIChanged = True
        ' Example: modal session with a genre and all fifteen beats filled gives "&Continue";
        ' clearing any one box, or any non-modal session, gives "&Save".
        If anyBlanks() = False And mbOpenedModal Then
            cmdSave.Text = "&Continue"
        Else
            cmdSave.Text = "&Save"
        End If
    End Sub

    ''' <summary>
    ''' Each of these labels carries a Tag from BEAT1 to BEAT15 that matches its beat, and that tag
    ''' is passed on as the help key. sender.tag is resolved late-bound at run time.
    ''' </summary>
    Private Sub ShowHelp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click, Label18.Click, Label19.Click, Label20.Click, Label21.Click, Label22.Click, Label23.Click, Label24.Click, Label25.Click, Label26.Click, Label27.Click, Label28.Click, Label29.Click, Label30.Click, Label31.Click
        Dim frmHelp As New frmHelp
        frmHelp.ShowHelp(sender.tag)
        frmHelp.ShowDialog()
        frmHelp.Dispose()
        frmHelp = Nothing ' release the form from memory
    End Sub

    ''' <summary>
    ''' Wired both to a double-click on the Genre caption and to a single click on the icon label
    ''' next to it.
    ''' </summary>
    Private Sub lblGenre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGenre.DoubleClick, Label32.Click
        'only do something if there is a legal value
        Dim frmHelp As New frmHelp
        Dim sGenre As String = cmbGenre.Text
        Select Case sGenre
            ' With a drop-down list the text is empty only when nothing is selected, so this is
            ' the no-genre case; the help form is created but never shown.
            Case String.Empty
                MessageBox.Show("Please select a genre.", "Advice From The Cat", MessageBoxButtons.OK)
                cmbGenre.Focus()
            Case Else
                ' the associated help file names are in uppper case
                frmHelp.ShowHelp(sGenre.ToUpper)
                frmHelp.ShowDialog()
        End Select
        frmHelp.Dispose()
        frmHelp = Nothing ' release the form from memory
    End Sub

    ''' <summary>
    ''' Shares the caller's DataSet object, so every edit and save here acts on the caller's data.
    ''' </summary>
    Public Property ScreenPlay() As DataSet
        Get
            Return mdsScreenPlay
        End Get

        Set(ByVal value As DataSet)
            mdsScreenPlay = value
        End Set
    End Property
    ''' <summary>
    ''' Only stored and returned; nothing in this class reads it.
    ''' </summary>
    Public Property ScreenPlayID() As Long
        Get
            Return mnScreenPlayID
        End Get

        Set(ByVal value As Long)
            mnScreenPlayID = value
        End Set
    End Property

    Private Sub mnuTitleLogline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTitleLogline.Click
        ' myMovieBoard must be set by the owner before this menu is used, or this call throws on
        ' Nothing.
        myMovieBoard.ShowTitleAndLogLine()
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Dim rBeatSheet As New rptBeatSheet
        Dim rView As New frmReportViewer
        ' The whole DataSet is bound, so the report shows what was last written into its rows, not
        ' unsaved text still in the boxes.
        rBeatSheet.SetDataSource(mdsScreenPlay)
        ' Both the group tree and its toggle button are hidden, so the viewer opens on the report
        ' alone.
        rView.CRV.DisplayGroupTree = False
        rView.CRV.ShowGroupTreeButton = False
        rView.CRV.ReportSource = rBeatSheet

        ' Modal, so the report and viewer are not dropped until the viewer is closed.
        rView.ShowDialog()

        rView.Dispose()
        rBeatSheet.Dispose()
        rBeatSheet = Nothing
        rView = Nothing
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Unlike the TextChanged handler, this ignores mbOpenedModal and bases "&amp;Continue" on
    ''' tblSceneCard having no rows. It runs on a click of the box, which can happen without the
    ''' genre changing, yet still marks the sheet changed.
    ''' </summary>
    Private Sub cmbGenre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGenre.Click
        If Not anyBlanks() Then
            If mdsScreenPlay.Tables("tblSceneCard").Rows.Count <> 0 Then
                cmdSave.Text = "&Save"
            Else
                cmdSave.Text = "&Continue"
            End If
        Else
            cmdSave.Text = "&Save"
        End If
        mbIChanged = True
    End Sub
    ''' <summary>
    ''' Shows the beat's caption, box and help icon. Example: beat 3 shows Label3, txtBeat3 and
    ''' Label19, since the help icons are numbered 16 above their beats (17 to 31).
    ''' </summary>
    Private Sub ShowBeat(ByVal beat As Integer)
        ' Both buttons are enabled first and then disabled only at the ends, so moving from beat 1
        ' to 2 turns Previous back on.
        cmdNextBeat.Enabled = True
        cmdPreviousBeat.Enabled = True
        Me.Controls("Label" & CStr(beat + 16)).Visible = True
        Me.Controls("Label" & CStr(beat)).Visible = True
        Me.Controls("txtBeat" & CStr(beat)).Visible = True
        Me.Controls("txtBeat" & CStr(beat)).Focus()
        If beat = 1 Then
            cmdPreviousBeat.Enabled = False
        End If
        If beat = 15 Then
            cmdNextBeat.Enabled = False
        End If
        visibleBeat = beat


    End Sub
    ''' <summary>
    ''' Switches the layout: True restores the sheet layout with all fifteen rows stacked 51 pixels
    ''' apart, False hides every row and stacks them all at the first row's position so one row can
    ''' be shown alone. Both branches hide Save and Cancel, so every caller shows them again
    ''' afterwards.
    ''' </summary>
    Private Sub SetBeatsWithVisible(ByVal bVisible As Boolean)
        If bVisible Then

            ' These positions match the ones set in the designer, so returning from the big view
            ' puts every row back where it started.
            Label17.Top = 55
            Label18.Top = 106
            Label19.Top = 157
            Label20.Top = 208
            Label21.Top = 259
            Label22.Top = 310
            Label23.Top = 361
            Label24.Top = 412
            Label25.Top = 463
            Label26.Top = 514
            Label27.Top = 565
            Label28.Top = 616
            Label29.Top = 667
            Label30.Top = 718
            Label31.Top = 769

            Label1.Top = 57
            Label2.Top = 108
            Label3.Top = 159
            Label4.Top = 210
            Label5.Top = 262
            Label6.Top = 312
            Label7.Top = 363
            Label8.Top = 414
            Label9.Top = 465
            Label10.Top = 516
            Label11.Top = 567
            Label12.Top = 618
            Label13.Top = 669
            Label14.Top = 720
            Label15.Top = 771
            txtBeat1.Top = 73
            txtBeat1.Height = 32
            ' Anchored to the top only, so in the sheet layout the boxes widen with the form but
            ' keep their 32-pixel height.
            txtBeat1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat2.Top = 124
            txtBeat2.Height = 32
            txtBeat2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat3.Top = 175
            txtBeat3.Height = 32
            txtBeat3.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat4.Top = 226
            txtBeat4.Height = 32
            txtBeat4.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat5.Top = 277
            txtBeat5.Height = 32
            txtBeat5.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat6.Top = 328
            txtBeat6.Height = 32
            txtBeat6.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat7.Top = 379
            txtBeat7.Height = 32
            txtBeat7.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat8.Top = 430
            txtBeat8.Height = 32
            txtBeat8.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat9.Top = 481
            txtBeat9.Height = 32
            txtBeat9.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat10.Top = 532
            txtBeat10.Height = 32
            txtBeat10.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat11.Top = 583
            txtBeat11.Height = 32
            txtBeat11.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat12.Top = 634
            txtBeat12.Height = 32
            txtBeat12.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat13.Top = 685
            txtBeat13.Height = 32
            txtBeat13.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat14.Top = 736
            txtBeat14.Height = 32
            txtBeat14.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat15.Top = 787
            txtBeat15.Height = 32
            txtBeat15.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            cmdSave.Visible = False
            cmdCancel.Visible = False
            Label17.Visible = True
            Label18.Visible = True
            Label19.Visible = True
            Label20.Visible = True
            Label21.Visible = True
            Label22.Visible = True
            Label23.Visible = True
            Label24.Visible = True
            Label25.Visible = True
            Label26.Visible = True
            Label27.Visible = True
            Label28.Visible = True
            Label29.Visible = True
            Label30.Visible = True
            Label31.Visible = True
            Label1.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Label5.Visible = True
            Label6.Visible = True
            Label7.Visible = True
            Label8.Visible = True
            Label9.Visible = True
            Label10.Visible = True
            Label11.Visible = True
            Label12.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label15.Visible = True
            txtBeat1.Visible = True
            txtBeat2.Visible = True
            txtBeat3.Visible = True
            txtBeat4.Visible = True
            txtBeat5.Visible = True
            txtBeat6.Visible = True
            txtBeat7.Visible = True
            txtBeat8.Visible = True
            txtBeat9.Visible = True
            txtBeat10.Visible = True
            txtBeat11.Visible = True
            txtBeat12.Visible = True
            txtBeat13.Visible = True
            txtBeat14.Visible = True
            txtBeat15.Visible = True

            cmdNextBeat.Visible = False
            cmdPreviousBeat.Visible = False

            ' The anchor is cleared before the move so the new Top is taken as given, and the
            ' anchor set afterwards keeps its distances from the new position.
            cmdSave.Anchor = AnchorStyles.None
            cmdCancel.Anchor = AnchorStyles.None
            cmdSave.Top = 835
            cmdCancel.Top = 835
            cmdSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            cmdCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right

        Else
            Label17.Visible = False
            Label18.Visible = False
            Label19.Visible = False
            Label20.Visible = False
            Label21.Visible = False
            Label22.Visible = False
            Label23.Visible = False
            Label24.Visible = False
            Label25.Visible = False
            Label26.Visible = False
            Label27.Visible = False
            Label28.Visible = False
            Label29.Visible = False
            Label30.Visible = False
            Label31.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            Label7.Visible = False
            Label8.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            Label14.Visible = False
            Label15.Visible = False
            txtBeat1.Visible = False
            txtBeat2.Visible = False
            txtBeat3.Visible = False
            txtBeat4.Visible = False
            txtBeat5.Visible = False
            txtBeat6.Visible = False
            txtBeat7.Visible = False
            txtBeat8.Visible = False
            txtBeat9.Visible = False
            txtBeat10.Visible = False
            txtBeat11.Visible = False
            txtBeat12.Visible = False
            txtBeat13.Visible = False
            txtBeat14.Visible = False
            txtBeat15.Visible = False
            cmdNextBeat.Visible = True
            cmdPreviousBeat.Visible = True
            cmdSave.Visible = False
            cmdCancel.Visible = False

            Label17.Top = 55
            Label18.Top = 55
            Label19.Top = 55
            Label20.Top = 55
            Label21.Top = 55
            Label22.Top = 55
            Label23.Top = 55
            Label24.Top = 55
            Label25.Top = 55
            Label26.Top = 55
            Label27.Top = 55
            Label28.Top = 55
            Label29.Top = 55
            Label30.Top = 55
            Label31.Top = 55

            Label1.Top = 57
            Label2.Top = 57
            Label3.Top = 57
            Label4.Top = 57
            Label5.Top = 57
            Label6.Top = 57
            Label7.Top = 57
            Label8.Top = 57
            Label9.Top = 57
            Label10.Top = 57
            Label11.Top = 57
            Label12.Top = 57
            Label13.Top = 57
            Label14.Top = 57
            Label15.Top = 57
            txtBeat1.Top = 73
            ' The box fills the form height less 73 above and 104 below; e.g. a form height of 600
            ' gives 600 - 73 - 104 = 423 pixels, and anchoring to the bottom keeps it growing with
            ' the form.
            txtBeat1.Height = Me.Height - txtBeat1.Top - 104
            txtBeat1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat2.Top = 73
            txtBeat2.Height = Me.Height - txtBeat2.Top - 104
            txtBeat2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat3.Top = 73
            txtBeat3.Height = Me.Height - txtBeat3.Top - 104
            txtBeat3.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat4.Top = 73
            txtBeat4.Height = Me.Height - txtBeat4.Top - 104
            txtBeat4.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat5.Top = 73
            txtBeat5.Height = Me.Height - txtBeat5.Top - 104
            txtBeat5.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat6.Top = 73
            txtBeat6.Height = Me.Height - txtBeat6.Top - 104
            txtBeat6.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat7.Top = 73
            txtBeat7.Height = Me.Height - txtBeat7.Top - 104
            txtBeat7.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat8.Top = 73
            txtBeat8.Height = Me.Height - txtBeat8.Top - 104
            txtBeat8.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat9.Top = 73
            txtBeat9.Height = Me.Height - txtBeat9.Top - 104
            txtBeat9.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat10.Top = 73
            txtBeat10.Height = Me.Height - txtBeat1.Top - 104
            txtBeat10.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat11.Top = 73
            txtBeat11.Height = Me.Height - txtBeat11.Top - 104
            txtBeat11.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat12.Top = 73
            txtBeat12.Height = Me.Height - txtBeat12.Top - 104
            txtBeat12.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat13.Top = 73
            txtBeat13.Height = Me.Height - txtBeat13.Top - 104
            txtBeat13.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat14.Top = 73
            txtBeat14.Height = Me.Height - txtBeat14.Top - 104
            txtBeat14.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtBeat15.Top = 73
            txtBeat15.Height = Me.Height - txtBeat15.Top - 104
            txtBeat15.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            cmdSave.Anchor = AnchorStyles.None
            cmdCancel.Anchor = AnchorStyles.None
            ' Places the buttons 88 pixels above the form's bottom edge; e.g. a form height of 600
            ' puts them at 512, then the bottom anchor keeps that gap on resize.
            cmdSave.Top = CInt(Me.Height - 88)
            cmdCancel.Top = CInt(Me.Height - 88)
            cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            cmdCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right

        End If
    End Sub
    Private Sub menuBigBeatView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBigBeatView.Click
        ' The menu caption doubles as the mode flag: "&Big Beat View" means the full sheet is
        ' showing now.
        If menuBigBeatView.Text = "&Big Beat View" Then
            ' Saved before any resizing so the later restore can return to the user's own size.
            originalSize = Me.Size

            ' The client height is set before SetBeatsWithVisible, because that method sizes the
            ' boxes and buttons from the form height at the moment it is called.
            Me.SetClientSizeCore(Me.Size.Width, 512)
            SetBeatsWithVisible(False)
            Me.Height = 512
            ' Always starts the big view at beat 1, whichever beat was focused before.
            ShowBeat(1)

            cmdSave.Visible = True
            cmdCancel.Visible = True
            menuBigBeatView.Text = "S&mall Beat View"


        Else
            ' The height is raised to 925, the form's maximum, before the layout switch, so the
            ' stacked rows down to the buttons at 835 fit before the saved size is applied.
            Me.Height = 925
            Me.SetClientSizeCore(originalSize.Width, 925)
            SetBeatsWithVisible(True)
            Me.Size = originalSize
            cmdSave.Visible = True
            cmdCancel.Visible = True
            menuBigBeatView.Text = "&Big Beat View"

        End If
    End Sub

    Private Sub cmdNextBeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextBeat.Click
        ' ShowBeat disables Next at beat 15, so this never steps past the last beat.
        visibleBeat = visibleBeat + 1
        SetBeatsWithVisible(False)
        ShowBeat(visibleBeat)

        ' Shown again here because SetBeatsWithVisible(False) hides them.
        cmdSave.Visible = True
        cmdCancel.Visible = True
    End Sub

    Private Sub cmdPreviousBeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreviousBeat.Click
        ' ShowBeat disables Previous at beat 1, so this never drops below the first beat.
        visibleBeat = visibleBeat - 1
        SetBeatsWithVisible(False)
        ShowBeat(visibleBeat)

        cmdSave.Visible = True
        cmdCancel.Visible = True
    End Sub

    Private Sub mnuShowNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowNotes.Click
        ' Like the title menu, this relies on myMovieBoard having been set by the owner.
        myMovieBoard.ShowGeneralNotes()
    End Sub
End Class
