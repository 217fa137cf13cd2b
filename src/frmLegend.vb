''' <summary>
''' Shows the legend rows of the application's tblLegend table, each as a colour swatch label and a
''' meaning box inside a numbered panel, and either edits them or picks one. Load restores the
''' user's window preferences and then RefreshLegend fills the rows; FormClosing saves those
''' preferences. Purpose decides what a swatch click does: in ChangeColorScheme it opens a colour
''' dialog, and in SelectSceneCardColor it hands the swatch's Tag back through SelectedColor and
''' ends the dialog with OK. cmdSave checks every row, writes colours and text back, saves the
''' database and updates scene cards on open boards whose colour changed.
''' </summary>
Public Class frmLegend
    Private mdsLegend As New DataSet
    Private mnPurpose As LegendPurpose
    ''' <summary>
    ''' Zero until a swatch is picked in selection mode, then the picked label's Tag.
    ''' </summary>
    Private mnSelectedColor As Integer

    Public Property Purpose() As LegendPurpose
        Get
            Return mnPurpose
        End Get
        Set(ByVal Value As LegendPurpose)
            mnPurpose = Value
        End Set
    End Property

    Public ReadOnly Property SelectedColor() As Integer
        Get
            Return mnSelectedColor
        End Get
    End Property

    ''' <summary>
    ''' Opens the help topic keyed by the form's Tag, the same topic as the advice label.
    ''' </summary>
    Private Sub frmLegend_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Dim fHelp As New frmHelp
        fHelp.ShowHelp(sender.tag)
        fHelp.ShowDialog()
        fHelp = Nothing
    End Sub

    Private Sub frmLegend_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call SavePreferences(Me, My.User.Name)
    End Sub

    Private Sub frmLegend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadPreferences(Me, My.User.Name)
        RefreshLegend()
    End Sub

    ''' <summary>
    ''' Rows are matched to panels by position, the first table row to pnl0; the Color column holds
    ''' an ARGB integer.
    ''' </summary>
    Private Sub RefreshLegend()
        Dim ctlThis As Control
        Dim dtb As DataTable = dbApplication.Tables("tblLegend")
        Dim drw As DataRow

        Dim i As Integer = -1
        For Each drw In dtb.Rows
            i += 1
            ctlThis = Controls("pnl" & i.ToString).Controls("lblColor" & i.ToString)
            ctlThis.BackColor = Color.FromArgb(drw("Color"))
            ctlThis = Controls("pnl" & i.ToString).Controls("txtMeaning" & i.ToString)
            ctlThis.Text = drw("Description").ToString
        Next
        ' Filling the meaning boxes raises TextChanged, which enables Save, so it is disabled
        ' again once loading is done.
        cmdSave.Enabled = False
    End Sub

    Private Sub lblColor0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor1.Click, lblColor0.Click, lblColor3.Click, lblColor2.Click, lblColor9.Click, lblColor8.Click, lblColor7.Click, lblColor6.Click, lblColor5.Click, lblColor4.Click
        Dim dlgColor As New ColorDialog

        ' An ARGB of -1 is opaque white, which this form treats as an unassigned row, so in
        ' selection mode an empty swatch opens the colour dialog instead of being picked.
        If mnPurpose = LegendPurpose.ChangeColorScheme Or (mnPurpose = LegendPurpose.SelectSceneCardColor And sender.backColor.toargb = -1) Then
            dlgColor.Color = sender.BackColor
            If dlgColor.ShowDialog() = DialogResult.OK Then
                sender.backColor = dlgColor.Color
                cmdSave.Enabled = True
            End If

            dlgColor = Nothing
        ElseIf mnPurpose = LegendPurpose.SelectSceneCardColor And sender.backcolor.toargb = -1 Then
            MessageBox.Show("Please select a color.", "Color Selection")
        ElseIf mnPurpose = LegendPurpose.SelectSceneCardColor Then
            ' Designer tags run from "1" to "10", so the value is the one-based row number, and
            ' setting DialogResult closes the modal form.
            mnSelectedColor = CType(sender, Label).Tag
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' A coloured row needs a meaning, and a white row with a meaning needs a colour; the first
    ''' failing row gets focus and nothing is written.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim ctlThis As Control
        Dim dtb As DataTable = dbApplication.Tables("tblLegend")
        Dim drw As DataRow
        Dim bChanged(9) As Boolean

        For i As Integer = 0 To 9
            If Controls("pnl" & i.ToString).Controls("lblColor" & i.ToString).BackColor.ToArgb <> Color.White.ToArgb Then
                ' Color selected
                If Controls("pnl" & i.ToString).Controls("txtMeaning" & i.ToString).Text = String.Empty Then
                    ' Identified color controls not filled in
                    MessageBox.Show("Please fill in the meaning for the unidentified color.", "Identify a Color")
                    Controls("pnl" & i.ToString).Controls("txtMeaning" & i.ToString).Focus()
                    Exit Sub
                End If
            Else
                ' Color not selected
                If Controls("pnl" & i.ToString).Controls("txtMeaning" & i.ToString).Text <> String.Empty Then
                    If Controls("pnl" & i.ToString).Controls("lblColor" & i.ToString).BackColor.ToArgb = Color.White.ToArgb Then
                        ' Color not selected
                        MessageBox.Show("Please select a color for " & Controls("pnl" & i.ToString).Controls("txtMeaning" & i.ToString).Text & ".", "Identify a Color")
                        Controls("pnl" & i.ToString).Controls("txtMeaning" & i.ToString).Focus()
                        Exit Sub
                    End If
                End If
            End If
        Next

        Dim r As Integer = -1
        For Each drw In dtb.Rows
            r += 1
            ' bChanged(r) is True when the stored colour differs from the swatch, for the card pass
            ' below; the label's Tag keeps its row number for selection mode.
            If drw("Color") <> Controls("pnl" & r.ToString).Controls("lblColor" & r.ToString).BackColor.ToArgb Then
                bChanged(r) = True
            End If
            drw.BeginEdit()
            drw("Color") = Controls("pnl" & r.ToString).Controls("lblColor" & r.ToString).BackColor.ToArgb
            drw("Description") = Controls("pnl" & r.ToString).Controls("txtMeaning" & r.ToString).Text
            drw.EndEdit()
        Next
        ' The table is saved before any open card is touched.
        WriteApplicationDatabase()

        ' Cards hold a one-based legend index, so row r matches cards whose Color is r + 1; for
        ' example, a change on the third row (r = 2) reassigns 3 to those cards, or 0 if that row
        ' was cleared to white.
        For r = 0 To 9
            If bChanged(r) Then
                For Each fThis As Form In Application.OpenForms
                    If TypeOf (fThis) Is frmMovieBoard Then
                        ' Only controls placed directly on the board form are scanned.
                        For Each ctlThis In fThis.Controls
                            If TypeOf (ctlThis) Is SceneCard Then
                                If DirectCast(ctlThis, SceneCard).Color = r + 1 Then
                                    If Controls("pnl" & r.ToString).Controls("lblColor" & r.ToString).BackColor.ToArgb <> Color.White.ToArgb Then
                                        DirectCast(ctlThis, SceneCard).Color = r + 1
                                    Else
                                        DirectCast(ctlThis, SceneCard).Color = 0
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' In selection mode Cancel ends the modal dialog and leaves SelectedColor untouched.
        If mnPurpose = LegendPurpose.SelectSceneCardColor Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.Close()
        End If
    End Sub

    Private Sub txtMeaning0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeaning0.TextChanged, txtMeaning9.TextChanged, txtMeaning8.TextChanged, txtMeaning7.TextChanged, txtMeaning6.TextChanged, txtMeaning5.TextChanged, txtMeaning4.TextChanged, txtMeaning3.TextChanged, txtMeaning2.TextChanged, txtMeaning1.TextChanged
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens help for the topic in the label's Tag.
    ''' </summary>
    Private Sub lblAdvice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAdvice.Click
        Dim fHelp As New frmHelp
        fHelp.ShowHelp(sender.tag)
        fHelp.ShowDialog()
        fHelp = Nothing
    End Sub
End Class
