<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintOptions))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.picPaper = New System.Windows.Forms.PictureBox
        Me.picCards = New System.Windows.Forms.PictureBox
        Me.picAvery = New System.Windows.Forms.PictureBox
        Me.picBusinessCards = New System.Windows.Forms.PictureBox
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pic3x5 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picPaper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBusinessCards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3x5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(201, 527)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OK_Button.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&Preview"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(147, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Avery 5388 3 x 5 Cards"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(147, 468)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Individual 4 x 6 Cards"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(147, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "8 1/2 x 11 Paper"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(147, 282)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(206, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Avery 5871 Business Cards"
        '
        'picPaper
        '
        Me.picPaper.Image = CType(resources.GetObject("picPaper.Image"), System.Drawing.Image)
        Me.picPaper.Location = New System.Drawing.Point(44, 12)
        Me.picPaper.Name = "picPaper"
        Me.picPaper.Size = New System.Drawing.Size(76, 100)
        Me.picPaper.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPaper.TabIndex = 4
        Me.picPaper.TabStop = False
        Me.picPaper.Tag = "1"
        '
        'picCards
        '
        Me.picCards.Image = CType(resources.GetObject("picCards.Image"), System.Drawing.Image)
        Me.picCards.Location = New System.Drawing.Point(58, 448)
        Me.picCards.Name = "picCards"
        Me.picCards.Size = New System.Drawing.Size(40, 72)
        Me.picCards.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCards.TabIndex = 3
        Me.picCards.TabStop = False
        Me.picCards.Tag = "3"
        '
        'picAvery
        '
        Me.picAvery.Image = My.Resources.Resources.averypackage
        Me.picAvery.Location = New System.Drawing.Point(32, 127)
        Me.picAvery.Name = "picAvery"
        Me.picAvery.Size = New System.Drawing.Size(100, 100)
        Me.picAvery.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAvery.TabIndex = 2
        Me.picAvery.TabStop = False
        Me.picAvery.Tag = "2"
        '
        'picBusinessCards
        '
        Me.picBusinessCards.Location = New System.Drawing.Point(32, 244)
        Me.picBusinessCards.Name = "picBusinessCards"
        Me.picBusinessCards.Size = New System.Drawing.Size(100, 100)
        Me.picBusinessCards.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBusinessCards.TabIndex = 10
        Me.picBusinessCards.TabStop = False
        Me.picBusinessCards.Tag = "4"
        '
        'Picture1
        '
        Me.Picture1.Image = My.Resources.Resources.BusinessCardPackageSmall3
        Me.Picture1.Location = New System.Drawing.Point(45, 247)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(75, 94)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture1.TabIndex = 11
        Me.Picture1.TabStop = False
        Me.Picture1.Tag = "5"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(147, 381)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Individual 3 x 5 Cards"
        '
        'pic3x5
        '
        Me.pic3x5.Image = CType(resources.GetObject("pic3x5.Image"), System.Drawing.Image)
        Me.pic3x5.Location = New System.Drawing.Point(58, 361)
        Me.pic3x5.Name = "pic3x5"
        Me.pic3x5.Size = New System.Drawing.Size(40, 72)
        Me.pic3x5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic3x5.TabIndex = 12
        Me.pic3x5.TabStop = False
        Me.pic3x5.Tag = "6"
        '
        'frmPrintOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(370, 568)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pic3x5)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.picBusinessCards)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picPaper)
        Me.Controls.Add(Me.picCards)
        Me.Controls.Add(Me.picAvery)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Format"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picPaper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBusinessCards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3x5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents picAvery As System.Windows.Forms.PictureBox
    Friend WithEvents picCards As System.Windows.Forms.PictureBox
    Friend WithEvents picPaper As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picBusinessCards As System.Windows.Forms.PictureBox
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pic3x5 As System.Windows.Forms.PictureBox

End Class
