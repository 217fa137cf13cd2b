''' <summary>
''' Lets the user pick a scene card format by clicking its picture: the click handler outlines that
''' picture and stores its Tag number in nOption, and Preview returns OK only once a picture is
''' outlined, so callers read nOption after an OK result.
''' </summary>
Public Class frmPrintOptions
    ''' <summary>
    ''' Chosen format from the picture Tag: 1, 2, 3, 4 or 6; it stays 0 until a picture is clicked.
    ''' </summary>
    Public nOption As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' An outline border is the only record of a choice.
        If picPaper.BorderStyle = BorderStyle.None And _
            picAvery.BorderStyle = BorderStyle.None And _
            picCards.BorderStyle = BorderStyle.None And _
            picBusinessCards.BorderStyle = BorderStyle.None And _
            pic3x5.BorderStyle = BorderStyle.None Then

            MessageBox.Show("Please select a format.", "Print Format", MessageBoxButtons.OK)
            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub picPaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles picPaper.Click, picAvery.Click, picCards.Click, pic3x5.Click, picBusinessCards.Click, Picture1.Click

        picPaper.BorderStyle = BorderStyle.None
        picAvery.BorderStyle = BorderStyle.None
        picCards.BorderStyle = BorderStyle.None
        picBusinessCards.BorderStyle = BorderStyle.None
        pic3x5.BorderStyle = BorderStyle.None

        ' Picture1 (Tag 5) lies over picBusinessCards, so clicking it selects business cards,
        ' option 4.
        If CType(sender, PictureBox).Tag = 5 Then
            picBusinessCards.BorderStyle = BorderStyle.FixedSingle
            nOption = 4
        Else
            CType(sender, PictureBox).BorderStyle = BorderStyle.FixedSingle
            nOption = CInt(CType(sender, PictureBox).Tag)
        End If

    End Sub

    Private Sub frmPrintOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolKitNET.SavePreferences(Me, My.User.Name)
    End Sub

    Private Sub frmPrintOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolKitNET.LoadPreferences(Me, My.User.Name)

        ' Checked after restoring so a saved shorter height cannot hide the lower options.
        If Me.Height < 600 Then Me.Height = 600

    End Sub

End Class
