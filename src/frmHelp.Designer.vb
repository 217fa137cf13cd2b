Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
    Me.picPictures = New System.Windows.Forms.PictureBox
    Me.lblAdvice = New System.Windows.Forms.Label
    Me.lblAdviceFrom = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.lblTopic = New System.Windows.Forms.Label
    Me.pnl = New System.Windows.Forms.Panel
    Me.vs = New System.Windows.Forms.VScrollBar
    Me.txtInfo = New System.Windows.Forms.Label
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cmdOK = New System.Windows.Forms.Button
    CType(Me.picPictures, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnl.SuspendLayout()
    Me.SuspendLayout()
    '
    'picPictures
    '
    Me.picPictures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.picPictures.Image = My.Resources.Resources.HangingCatSmaller
    Me.picPictures.Location = New System.Drawing.Point(9, 31)
    Me.picPictures.Name = "picPictures"
    Me.picPictures.Size = New System.Drawing.Size(124, 204)
    Me.picPictures.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picPictures.TabIndex = 1
    Me.picPictures.TabStop = False
    '
    'lblAdvice
    '
    Me.lblAdvice.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblAdvice.ForeColor = System.Drawing.Color.Black
    Me.lblAdvice.Location = New System.Drawing.Point(6, 9)
    Me.lblAdvice.Name = "lblAdvice"
    Me.lblAdvice.Size = New System.Drawing.Size(127, 16)
    Me.lblAdvice.TabIndex = 2
    Me.lblAdvice.Text = "Advice From"
    Me.lblAdvice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblAdviceFrom
    '
    Me.lblAdviceFrom.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblAdviceFrom.Location = New System.Drawing.Point(6, 242)
    Me.lblAdviceFrom.Name = "lblAdviceFrom"
    Me.lblAdviceFrom.Size = New System.Drawing.Size(127, 16)
    Me.lblAdviceFrom.TabIndex = 3
    Me.lblAdviceFrom.Text = "The Cat"
    Me.lblAdviceFrom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(144, 9)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(51, 16)
    Me.Label3.TabIndex = 4
    Me.Label3.Text = "Topic:"
    '
    'lblTopic
    '
    Me.lblTopic.AutoSize = True
    Me.lblTopic.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTopic.Location = New System.Drawing.Point(191, 9)
    Me.lblTopic.Name = "lblTopic"
    Me.lblTopic.Size = New System.Drawing.Size(44, 16)
    Me.lblTopic.TabIndex = 5
    Me.lblTopic.Text = "Topic"
    '
    'pnl
    '
    Me.pnl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.pnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pnl.Controls.Add(Me.vs)
    Me.pnl.Controls.Add(Me.txtInfo)
    Me.pnl.Location = New System.Drawing.Point(147, 31)
    Me.pnl.Name = "pnl"
    Me.pnl.Size = New System.Drawing.Size(263, 204)
    Me.pnl.TabIndex = 6
    '
    'vs
    '
    Me.vs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.vs.LargeChange = 50
    Me.vs.Location = New System.Drawing.Point(243, 1)
    Me.vs.Name = "vs"
    Me.vs.Size = New System.Drawing.Size(17, 200)
    Me.vs.SmallChange = 5
    Me.vs.TabIndex = 1
    '
    'txtInfo
    '
    Me.txtInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtInfo.Location = New System.Drawing.Point(3, 2)
    Me.txtInfo.Name = "txtInfo"
    Me.txtInfo.Size = New System.Drawing.Size(239, 2000)
    Me.txtInfo.TabIndex = 0
    '
    'ToolTip1
    '
    Me.ToolTip1.IsBalloon = True
    '
    'cmdOK
    '
    Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdOK.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdOK.Location = New System.Drawing.Point(335, 242)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.Size = New System.Drawing.Size(75, 23)
    Me.cmdOK.TabIndex = 7
    Me.cmdOK.Text = "O&K"
    Me.cmdOK.UseVisualStyleBackColor = False
    '
    'frmHelp
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Peru
    Me.ClientSize = New System.Drawing.Size(422, 272)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.pnl)
    Me.Controls.Add(Me.picPictures)
    Me.Controls.Add(Me.lblTopic)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.lblAdviceFrom)
    Me.Controls.Add(Me.lblAdvice)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(410, 306)
    Me.Name = "frmHelp"
    Me.Text = "RensaVan!"
    CType(Me.picPictures, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnl.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents picPictures As System.Windows.Forms.PictureBox
  Friend WithEvents lblAdvice As System.Windows.Forms.Label
  Friend WithEvents lblAdviceFrom As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents lblTopic As System.Windows.Forms.Label
  Friend WithEvents pnl As System.Windows.Forms.Panel
  Friend WithEvents vs As System.Windows.Forms.VScrollBar
  Friend WithEvents txtInfo As System.Windows.Forms.Label
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
