Public Class frmTitleLogLine

    ''' <summary>
    ''' Set by any edit to the title or logline. Page count edits do not set it. It is cleared after
    ''' a save or cancel, and FormClosing reads it to decide whether to ask about unsaved changes.
    ''' </summary>
    Public mbIChanged As Boolean
    ''' <summary>
    ''' When True, Save and Cancel only set DialogResult and the caller handles the data. When
    ''' False, the form is hidden rather than closed so the same instance can be shown again.
    ''' </summary>
    Public mbOpenedModal As Boolean

    ''' <summary>
    ''' Expected to hold a tblScreenPlay table; only row 0 is ever read or written.
    ''' </summary>
    Private mdsScreenPlay As System.Data.DataSet
    Private mnScreenPlayID As Long
    ''' <summary>
    ''' Must be assigned before a non-modal save, because saving updates its page count, logline
    ''' label and caption.
    ''' </summary>
    Public MyMovieBoard As frmMovieBoard

    Public Property ScreenPlay() As DataSet
        Get
            Return mdsScreenPlay
        End Get
        Set(ByVal Value As DataSet)
            mdsScreenPlay = Value
        End Set
    End Property

    Public Property ScreenPlayID() As Long
        Get
            Return mnScreenPlayID
        End Get
        Set(ByVal Value As Long)
            mnScreenPlayID = Value
        End Set
    End Property

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dtScreenPlay As DataTable
        Dim drScreenPlay As DataRow

        If (txtTitle.Text = String.Empty) Then
            MessageBox.Show("Please enter a Title.", "Check Title", MessageBoxButtons.OK)
            txtTitle.Focus()
            Exit Sub
        End If

        ' In modal use nothing is written here; the caller reads the text boxes after DialogResult
        ' OK closes the dialog.
        If (mbOpenedModal = True) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        dtScreenPlay = mdsScreenPlay.Tables("tblScreenPlay")

        drScreenPlay = dtScreenPlay.Rows(0)
        drScreenPlay.BeginEdit()

        drScreenPlay("Title") = txtTitle.Text
        drScreenPlay("LogLine") = txtLogLine.Text

        ' ChangePageCount runs only when the count differs, and before the row is updated, so the
        ' row still holds the old count during that call. Example: stored 110 and text "120" calls
        ' ChangePageCount(120).
        If (drScreenPlay("PageCount") <> Val(txtPageCount.Text)) Then
            MyMovieBoard.ChangePageCount(CInt(Val(txtPageCount.Text)))
        End If

        drScreenPlay("PageCount") = CInt(Val(txtPageCount.Text))
        drScreenPlay.EndEdit()

        MyMovieBoard.lblLogLine.Text = txtLogLine.Text

        ' For example, a title of "Jaws" with 40 cards gives the caption "Jaws - 40 Scene Cards".
        MyMovieBoard.Text = txtTitle.Text & " - " & MyMovieBoard.SceneCardCount & " Scene Cards"

        WriteScreenPlay(mdsScreenPlay)
        ' The title is read back from the row just edited, so the master list receives the same
        ' value that was written.
        UpdateTitleInMasterList(mnScreenPlayID, CStr(drScreenPlay("Title")))
        If (gbMultiUser = True) Then
            UpdateActivityForClient()
        End If
        MessageBox.Show("Title and Logline changes have been saved.", "Save Title and Logline")
        ' The flag is cleared only after every step has run; the form stays open after saving.
        mbIChanged = False
        Exit Sub
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim dtScreenPlay As DataTable
        Dim drScreenPlay As DataRow

        ' Title and logline are restored from row 0 only when there are edits and the ID is
        ' positive; the page count text is left as typed.
        If (mbIChanged = True And mnScreenPlayID > 0) Then
            dtScreenPlay = mdsScreenPlay.Tables("tblScreenPlay")
            drScreenPlay = dtScreenPlay.Rows(0)
            txtTitle.Text = CStr(drScreenPlay("Title"))
            txtLogLine.Text = CStr(drScreenPlay("LogLine"))
        End If

        mbIChanged = False

        If (mbOpenedModal = True) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        Me.Visible = False
    End Sub

    Private Sub frmTitleLogLine_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dtScreenPlay As DataTable
        Dim drScreenPlay As DataRow
        Dim dlgResult As DialogResult

        ' Preferences are saved on every close, including a close the user cancels below.
        SavePreferences(Me, My.User.Name)
        ' Under Mono, OK set by Save in a modal session also arrives here as a user close.
        If mbOpenedModal And Me.DialogResult = Windows.Forms.DialogResult.OK Then Exit Sub

        If (mbIChanged = True And e.CloseReason = CloseReason.UserClosing) Then
            ' changed don't save previous values
            dlgResult = MessageBox.Show("There are unsaved changes. Do you want to save the changes?", "Close Title and Logline", MessageBoxButtons.YesNoCancel)
            If (dlgResult = Windows.Forms.DialogResult.Cancel) Then
                e.Cancel = True
            Else
                If (dlgResult = Windows.Forms.DialogResult.Yes And mbOpenedModal = True) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ElseIf (dlgResult = Windows.Forms.DialogResult.Yes) Then
                    ' Saves through the Save handler, then hides the form and cancels the close so
                    ' the instance survives.
                    cmdSave_Click(sender, e)
                    Me.Visible = False
                    e.Cancel = True
                ElseIf (mbOpenedModal = False) Then
                    dtScreenPlay = mdsScreenPlay.Tables("tblScreenPlay")
                    drScreenPlay = dtScreenPlay.Rows(0)
                    txtTitle.Text = CStr(drScreenPlay("Title"))
                    txtLogLine.Text = CStr(drScreenPlay("LogLine"))
                    mbIChanged = False
                    Me.Visible = False
                    e.Cancel = True
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        ElseIf (e.CloseReason = CloseReason.UserClosing) Then
            If (mbOpenedModal = True) Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                Me.Visible = False
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmTitleLogLine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPreferences(Me, My.User.Name)
    End Sub

    ''' <summary>
    ''' Handles both text boxes. The button caption changes only on logline edits: it becomes
    ''' Continue in modal use once the logline is non-empty, and Save otherwise.
    ''' </summary>
    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged, txtLogLine.TextChanged
        mbIChanged = True
        If (sender Is txtLogLine) Then
            If (txtLogLine.Text.Length > 0 And mbOpenedModal = True) Then
                cmdSave.Text = "&Continue"
            Else
                cmdSave.Text = "&Save"
            End If
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click, lblAdvice.Click
        Dim frmNew As frmHelp = New frmHelp

        ' The clicked label's Tag, TITLE or LOGLINE, picks the help topic.
        frmNew.ShowHelp(sender.tag)

        frmNew.ShowDialog()
    End Sub

    Private Sub txtPageCount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPageCount.LostFocus
        ' Val reads only the leading number, so "abc" gives 0 and "300" fails the range check;
        ' either case resets the text to 110.
        If (Val(txtPageCount.Text) < 4 Or Val(txtPageCount.Text) > 250) Then
            MessageBox.Show("Please enter a page count from 4 to 250.", "Page Count")
            txtPageCount.Text = "110"
            Exit Sub
        End If
    End Sub

End Class
