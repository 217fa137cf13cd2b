<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkTitle = New System.Windows.Forms.CheckBox
        Me.chkLogLine = New System.Windows.Forms.CheckBox
        Me.chkBeats = New System.Windows.Forms.CheckBox
        Me.chkGeneralNotes = New System.Windows.Forms.CheckBox
        Me.chkHeading = New System.Windows.Forms.CheckBox
        Me.chkDescription = New System.Windows.Forms.CheckBox
        Me.chkNotes = New System.Windows.Forms.CheckBox
        Me.chkEmotionalChange = New System.Windows.Forms.CheckBox
        Me.chkConflict = New System.Windows.Forms.CheckBox
        Me.chkScript = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkTitle
        '
        Me.chkTitle.Location = New System.Drawing.Point(12, 12)
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.Size = New System.Drawing.Size(130, 20)
        Me.chkTitle.Text = "Title"
        '
        'chkLogLine
        '
        Me.chkLogLine.Location = New System.Drawing.Point(12, 36)
        Me.chkLogLine.Name = "chkLogLine"
        Me.chkLogLine.Size = New System.Drawing.Size(130, 20)
        Me.chkLogLine.Text = "Logline"
        '
        'chkBeats
        '
        Me.chkBeats.Location = New System.Drawing.Point(12, 60)
        Me.chkBeats.Name = "chkBeats"
        Me.chkBeats.Size = New System.Drawing.Size(130, 20)
        Me.chkBeats.Text = "Beats"
        '
        'chkGeneralNotes
        '
        Me.chkGeneralNotes.Location = New System.Drawing.Point(12, 84)
        Me.chkGeneralNotes.Name = "chkGeneralNotes"
        Me.chkGeneralNotes.Size = New System.Drawing.Size(130, 20)
        Me.chkGeneralNotes.Text = "Scratch Pad"
        '
        'chkHeading
        '
        Me.chkHeading.Location = New System.Drawing.Point(12, 108)
        Me.chkHeading.Name = "chkHeading"
        Me.chkHeading.Size = New System.Drawing.Size(130, 20)
        Me.chkHeading.Text = "Heading"
        '
        'chkDescription
        '
        Me.chkDescription.Location = New System.Drawing.Point(152, 12)
        Me.chkDescription.Name = "chkDescription"
        Me.chkDescription.Size = New System.Drawing.Size(130, 20)
        Me.chkDescription.Text = "Description"
        '
        'chkNotes
        '
        Me.chkNotes.Location = New System.Drawing.Point(152, 36)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(130, 20)
        Me.chkNotes.Text = "Notes"
        '
        'chkEmotionalChange
        '
        Me.chkEmotionalChange.Location = New System.Drawing.Point(152, 60)
        Me.chkEmotionalChange.Name = "chkEmotionalChange"
        Me.chkEmotionalChange.Size = New System.Drawing.Size(130, 20)
        Me.chkEmotionalChange.Text = "Emotional Change"
        '
        'chkConflict
        '
        Me.chkConflict.Location = New System.Drawing.Point(152, 84)
        Me.chkConflict.Name = "chkConflict"
        Me.chkConflict.Size = New System.Drawing.Size(130, 20)
        Me.chkConflict.Text = "Conflict"
        '
        'chkScript
        '
        Me.chkScript.Location = New System.Drawing.Point(152, 108)
        Me.chkScript.Name = "chkScript"
        Me.chkScript.Size = New System.Drawing.Size(130, 20)
        Me.chkScript.Text = "Script"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(110, 140)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(195, 140)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmExportOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(292, 175)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export to Text"
        Me.Controls.Add(Me.chkTitle)
        Me.Controls.Add(Me.chkLogLine)
        Me.Controls.Add(Me.chkBeats)
        Me.Controls.Add(Me.chkGeneralNotes)
        Me.Controls.Add(Me.chkHeading)
        Me.Controls.Add(Me.chkDescription)
        Me.Controls.Add(Me.chkNotes)
        Me.Controls.Add(Me.chkEmotionalChange)
        Me.Controls.Add(Me.chkConflict)
        Me.Controls.Add(Me.chkScript)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "frmExportOptions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkBeats As System.Windows.Forms.CheckBox
    Friend WithEvents chkGeneralNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkHeading As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmotionalChange As System.Windows.Forms.CheckBox
    Friend WithEvents chkConflict As System.Windows.Forms.CheckBox
    Friend WithEvents chkScript As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
