<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegend))
        Me.lblColor0 = New System.Windows.Forms.Label
        Me.txtMeaning1 = New System.Windows.Forms.TextBox
        Me.lblColor1 = New System.Windows.Forms.Label
        Me.txtMeaning2 = New System.Windows.Forms.TextBox
        Me.lblColor2 = New System.Windows.Forms.Label
        Me.txtMeaning3 = New System.Windows.Forms.TextBox
        Me.lblColor3 = New System.Windows.Forms.Label
        Me.txtMeaning4 = New System.Windows.Forms.TextBox
        Me.lblColor4 = New System.Windows.Forms.Label
        Me.txtMeaning5 = New System.Windows.Forms.TextBox
        Me.lblColor5 = New System.Windows.Forms.Label
        Me.txtMeaning6 = New System.Windows.Forms.TextBox
        Me.lblColor6 = New System.Windows.Forms.Label
        Me.txtMeaning7 = New System.Windows.Forms.TextBox
        Me.lblColor7 = New System.Windows.Forms.Label
        Me.txtMeaning8 = New System.Windows.Forms.TextBox
        Me.lblColor8 = New System.Windows.Forms.Label
        Me.txtMeaning9 = New System.Windows.Forms.TextBox
        Me.lblColor9 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.pnl0 = New System.Windows.Forms.Panel
        Me.txtMeaning0 = New System.Windows.Forms.TextBox
        Me.pnl1 = New System.Windows.Forms.Panel
        Me.pnl2 = New System.Windows.Forms.Panel
        Me.pnl3 = New System.Windows.Forms.Panel
        Me.pnl4 = New System.Windows.Forms.Panel
        Me.pnl5 = New System.Windows.Forms.Panel
        Me.pnl6 = New System.Windows.Forms.Panel
        Me.pnl7 = New System.Windows.Forms.Panel
        Me.pnl8 = New System.Windows.Forms.Panel
        Me.pnl9 = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblAdvice = New System.Windows.Forms.Label
        Me.pnl0.SuspendLayout()
        Me.pnl1.SuspendLayout()
        Me.pnl2.SuspendLayout()
        Me.pnl3.SuspendLayout()
        Me.pnl4.SuspendLayout()
        Me.pnl5.SuspendLayout()
        Me.pnl6.SuspendLayout()
        Me.pnl7.SuspendLayout()
        Me.pnl8.SuspendLayout()
        Me.pnl9.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblColor0
        '
        Me.lblColor0.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor0.Location = New System.Drawing.Point(0, 0)
        Me.lblColor0.Name = "lblColor0"
        Me.lblColor0.Size = New System.Drawing.Size(46, 22)
        Me.lblColor0.TabIndex = 0
        Me.lblColor0.Tag = "1"
        '
        'txtMeaning1
        '
        Me.txtMeaning1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning1.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning1.MaxLength = 100
        Me.txtMeaning1.Name = "txtMeaning1"
        Me.txtMeaning1.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning1.TabIndex = 5
        '
        'lblColor1
        '
        Me.lblColor1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor1.Location = New System.Drawing.Point(0, 0)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(46, 22)
        Me.lblColor1.TabIndex = 4
        Me.lblColor1.Tag = "2"
        '
        'txtMeaning2
        '
        Me.txtMeaning2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning2.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning2.MaxLength = 100
        Me.txtMeaning2.Name = "txtMeaning2"
        Me.txtMeaning2.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning2.TabIndex = 7
        '
        'lblColor2
        '
        Me.lblColor2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor2.Location = New System.Drawing.Point(0, 0)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.Size = New System.Drawing.Size(46, 22)
        Me.lblColor2.TabIndex = 6
        Me.lblColor2.Tag = "3"
        '
        'txtMeaning3
        '
        Me.txtMeaning3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning3.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning3.MaxLength = 100
        Me.txtMeaning3.Name = "txtMeaning3"
        Me.txtMeaning3.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning3.TabIndex = 9
        '
        'lblColor3
        '
        Me.lblColor3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor3.Location = New System.Drawing.Point(0, 0)
        Me.lblColor3.Name = "lblColor3"
        Me.lblColor3.Size = New System.Drawing.Size(46, 22)
        Me.lblColor3.TabIndex = 8
        Me.lblColor3.Tag = "4"
        '
        'txtMeaning4
        '
        Me.txtMeaning4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning4.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning4.MaxLength = 100
        Me.txtMeaning4.Name = "txtMeaning4"
        Me.txtMeaning4.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning4.TabIndex = 11
        '
        'lblColor4
        '
        Me.lblColor4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor4.Location = New System.Drawing.Point(0, 0)
        Me.lblColor4.Name = "lblColor4"
        Me.lblColor4.Size = New System.Drawing.Size(46, 22)
        Me.lblColor4.TabIndex = 10
        Me.lblColor4.Tag = "5"
        '
        'txtMeaning5
        '
        Me.txtMeaning5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning5.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning5.MaxLength = 100
        Me.txtMeaning5.Name = "txtMeaning5"
        Me.txtMeaning5.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning5.TabIndex = 13
        '
        'lblColor5
        '
        Me.lblColor5.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor5.Location = New System.Drawing.Point(0, 0)
        Me.lblColor5.Name = "lblColor5"
        Me.lblColor5.Size = New System.Drawing.Size(46, 22)
        Me.lblColor5.TabIndex = 12
        Me.lblColor5.Tag = "6"
        '
        'txtMeaning6
        '
        Me.txtMeaning6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning6.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning6.MaxLength = 100
        Me.txtMeaning6.Name = "txtMeaning6"
        Me.txtMeaning6.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning6.TabIndex = 15
        '
        'lblColor6
        '
        Me.lblColor6.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor6.Location = New System.Drawing.Point(0, 0)
        Me.lblColor6.Name = "lblColor6"
        Me.lblColor6.Size = New System.Drawing.Size(46, 22)
        Me.lblColor6.TabIndex = 14
        Me.lblColor6.Tag = "7"
        '
        'txtMeaning7
        '
        Me.txtMeaning7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning7.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning7.MaxLength = 100
        Me.txtMeaning7.Name = "txtMeaning7"
        Me.txtMeaning7.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning7.TabIndex = 17
        '
        'lblColor7
        '
        Me.lblColor7.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor7.Location = New System.Drawing.Point(0, 0)
        Me.lblColor7.Name = "lblColor7"
        Me.lblColor7.Size = New System.Drawing.Size(46, 22)
        Me.lblColor7.TabIndex = 16
        Me.lblColor7.Tag = "8"
        '
        'txtMeaning8
        '
        Me.txtMeaning8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning8.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning8.MaxLength = 100
        Me.txtMeaning8.Name = "txtMeaning8"
        Me.txtMeaning8.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning8.TabIndex = 19
        '
        'lblColor8
        '
        Me.lblColor8.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor8.Location = New System.Drawing.Point(0, 0)
        Me.lblColor8.Name = "lblColor8"
        Me.lblColor8.Size = New System.Drawing.Size(46, 22)
        Me.lblColor8.TabIndex = 18
        Me.lblColor8.Tag = "9"
        '
        'txtMeaning9
        '
        Me.txtMeaning9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning9.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning9.MaxLength = 100
        Me.txtMeaning9.Name = "txtMeaning9"
        Me.txtMeaning9.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning9.TabIndex = 21
        '
        'lblColor9
        '
        Me.lblColor9.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor9.Location = New System.Drawing.Point(0, 0)
        Me.lblColor9.Name = "lblColor9"
        Me.lblColor9.Size = New System.Drawing.Size(46, 22)
        Me.lblColor9.TabIndex = 22
        Me.lblColor9.Tag = "10"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(192, 257)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(76, 23)
        Me.cmdSave.TabIndex = 23
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(275, 257)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(76, 23)
        Me.cmdClose.TabIndex = 22
        Me.cmdClose.Text = "C&lose"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'pnl0
        '
        Me.pnl0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl0.Controls.Add(Me.txtMeaning0)
        Me.pnl0.Controls.Add(Me.lblColor0)
        Me.pnl0.Location = New System.Drawing.Point(9, 9)
        Me.pnl0.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl0.Name = "pnl0"
        Me.pnl0.Size = New System.Drawing.Size(342, 24)
        Me.pnl0.TabIndex = 24
        '
        'txtMeaning0
        '
        Me.txtMeaning0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMeaning0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMeaning0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeaning0.Location = New System.Drawing.Point(54, 3)
        Me.txtMeaning0.Name = "txtMeaning0"
        Me.txtMeaning0.ReadOnly = True
        Me.txtMeaning0.Size = New System.Drawing.Size(280, 14)
        Me.txtMeaning0.TabIndex = 2
        '
        'pnl1
        '
        Me.pnl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl1.Controls.Add(Me.txtMeaning1)
        Me.pnl1.Controls.Add(Me.lblColor1)
        Me.pnl1.Location = New System.Drawing.Point(9, 33)
        Me.pnl1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(342, 24)
        Me.pnl1.TabIndex = 25
        '
        'pnl2
        '
        Me.pnl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl2.Controls.Add(Me.txtMeaning2)
        Me.pnl2.Controls.Add(Me.lblColor2)
        Me.pnl2.Location = New System.Drawing.Point(9, 57)
        Me.pnl2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(342, 24)
        Me.pnl2.TabIndex = 26
        '
        'pnl3
        '
        Me.pnl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl3.Controls.Add(Me.txtMeaning3)
        Me.pnl3.Controls.Add(Me.lblColor3)
        Me.pnl3.Location = New System.Drawing.Point(9, 81)
        Me.pnl3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(342, 24)
        Me.pnl3.TabIndex = 27
        '
        'pnl4
        '
        Me.pnl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl4.Controls.Add(Me.txtMeaning4)
        Me.pnl4.Controls.Add(Me.lblColor4)
        Me.pnl4.Location = New System.Drawing.Point(9, 105)
        Me.pnl4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl4.Name = "pnl4"
        Me.pnl4.Size = New System.Drawing.Size(342, 24)
        Me.pnl4.TabIndex = 28
        '
        'pnl5
        '
        Me.pnl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl5.Controls.Add(Me.txtMeaning5)
        Me.pnl5.Controls.Add(Me.lblColor5)
        Me.pnl5.Location = New System.Drawing.Point(9, 129)
        Me.pnl5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl5.Name = "pnl5"
        Me.pnl5.Size = New System.Drawing.Size(342, 24)
        Me.pnl5.TabIndex = 29
        '
        'pnl6
        '
        Me.pnl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl6.Controls.Add(Me.txtMeaning6)
        Me.pnl6.Controls.Add(Me.lblColor6)
        Me.pnl6.Location = New System.Drawing.Point(9, 153)
        Me.pnl6.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl6.Name = "pnl6"
        Me.pnl6.Size = New System.Drawing.Size(342, 24)
        Me.pnl6.TabIndex = 30
        '
        'pnl7
        '
        Me.pnl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl7.Controls.Add(Me.txtMeaning7)
        Me.pnl7.Controls.Add(Me.lblColor7)
        Me.pnl7.Location = New System.Drawing.Point(9, 177)
        Me.pnl7.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl7.Name = "pnl7"
        Me.pnl7.Size = New System.Drawing.Size(342, 24)
        Me.pnl7.TabIndex = 31
        '
        'pnl8
        '
        Me.pnl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl8.Controls.Add(Me.txtMeaning8)
        Me.pnl8.Controls.Add(Me.lblColor8)
        Me.pnl8.Location = New System.Drawing.Point(9, 201)
        Me.pnl8.Name = "pnl8"
        Me.pnl8.Size = New System.Drawing.Size(342, 24)
        Me.pnl8.TabIndex = 32
        '
        'pnl9
        '
        Me.pnl9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl9.Controls.Add(Me.txtMeaning9)
        Me.pnl9.Controls.Add(Me.lblColor9)
        Me.pnl9.Location = New System.Drawing.Point(9, 225)
        Me.pnl9.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnl9.Name = "pnl9"
        Me.pnl9.Size = New System.Drawing.Size(342, 24)
        Me.pnl9.TabIndex = 33
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'lblAdvice
        '
        Me.lblAdvice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdvice.BackColor = System.Drawing.Color.Peru
        Me.lblAdvice.Image = My.Resources.Resources.cat
        Me.lblAdvice.Location = New System.Drawing.Point(9, 259)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(21, 18)
        Me.lblAdvice.TabIndex = 51
        Me.lblAdvice.Tag = "COLORCODE"
        Me.ToolTip1.SetToolTip(Me.lblAdvice, "Click here for advice from The Cat!")
        '
        'frmLegend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Peru
        Me.ClientSize = New System.Drawing.Size(361, 286)
        Me.Controls.Add(Me.lblAdvice)
        Me.Controls.Add(Me.pnl9)
        Me.Controls.Add(Me.pnl8)
        Me.Controls.Add(Me.pnl7)
        Me.Controls.Add(Me.pnl6)
        Me.Controls.Add(Me.pnl5)
        Me.Controls.Add(Me.pnl4)
        Me.Controls.Add(Me.pnl3)
        Me.Controls.Add(Me.pnl2)
        Me.Controls.Add(Me.pnl1)
        Me.Controls.Add(Me.pnl0)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(369, 320)
        Me.MinimumSize = New System.Drawing.Size(369, 320)
        Me.Name = "frmLegend"
        Me.Tag = "COLORCODE"
        Me.Text = "Color Legend"
        Me.pnl0.ResumeLayout(False)
        Me.pnl0.PerformLayout()
        Me.pnl1.ResumeLayout(False)
        Me.pnl1.PerformLayout()
        Me.pnl2.ResumeLayout(False)
        Me.pnl2.PerformLayout()
        Me.pnl3.ResumeLayout(False)
        Me.pnl3.PerformLayout()
        Me.pnl4.ResumeLayout(False)
        Me.pnl4.PerformLayout()
        Me.pnl5.ResumeLayout(False)
        Me.pnl5.PerformLayout()
        Me.pnl6.ResumeLayout(False)
        Me.pnl6.PerformLayout()
        Me.pnl7.ResumeLayout(False)
        Me.pnl7.PerformLayout()
        Me.pnl8.ResumeLayout(False)
        Me.pnl8.PerformLayout()
        Me.pnl9.ResumeLayout(False)
        Me.pnl9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblColor0 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning1 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor1 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning2 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor2 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning3 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor3 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning4 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor4 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning5 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor5 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning6 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor6 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning7 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor7 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning8 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor8 As System.Windows.Forms.Label
    Friend WithEvents txtMeaning9 As System.Windows.Forms.TextBox
    Friend WithEvents lblColor9 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents pnl0 As System.Windows.Forms.Panel
    Friend WithEvents txtMeaning0 As System.Windows.Forms.TextBox
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents pnl4 As System.Windows.Forms.Panel
    Friend WithEvents pnl5 As System.Windows.Forms.Panel
    Friend WithEvents pnl6 As System.Windows.Forms.Panel
    Friend WithEvents pnl7 As System.Windows.Forms.Panel
    Friend WithEvents pnl8 As System.Windows.Forms.Panel
    Friend WithEvents pnl9 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblAdvice As System.Windows.Forms.Label
End Class
