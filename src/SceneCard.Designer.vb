Partial Class SceneCard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtSceneHeading As System.Windows.Forms.TextBox
    Friend WithEvents txtSceneDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents pnlSize As System.Windows.Forms.Panel
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents pnlColor As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmotionalChange As System.Windows.Forms.TextBox
    Friend WithEvents txtConflict As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuSceneCard As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemoveColor As System.Windows.Forms.MenuItem
    Friend WithEvents lblBeat As System.Windows.Forms.Label
    Friend WithEvents lblBeatBorder As System.Windows.Forms.Label
    Friend WithEvents lblEmotionalChangeAdvice As System.Windows.Forms.Label
    Friend WithEvents lblConflictAdvice As System.Windows.Forms.Label
    Friend WithEvents lblSetupPayOff As System.Windows.Forms.Label
    Friend WithEvents lblColor1 As System.Windows.Forms.Label
    Friend WithEvents lblColor2 As System.Windows.Forms.Label
    Friend WithEvents lblColor3 As System.Windows.Forms.Label
    Friend WithEvents lblColor4 As System.Windows.Forms.Label
    Friend WithEvents lblColor5 As System.Windows.Forms.Label
    Friend WithEvents lblColor6 As System.Windows.Forms.Label
    Friend WithEvents tbDescription As System.Windows.Forms.Label
    Friend WithEvents tbNotes As System.Windows.Forms.Label
    Friend WithEvents tbScript As System.Windows.Forms.Label
    Friend WithEvents mnuMoveToLitterBox As System.Windows.Forms.MenuItem
    Friend WithEvents txtScript As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SceneCard))
        Me.txtSceneHeading = New System.Windows.Forms.TextBox()
        Me.txtSceneDescription = New System.Windows.Forms.TextBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.pnlSize = New System.Windows.Forms.Panel()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.pnlColor = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmotionalChange = New System.Windows.Forms.TextBox()
        Me.txtConflict = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mnuSceneCard = New System.Windows.Forms.ContextMenu()
        Me.mnuMoveToLitterBox = New System.Windows.Forms.MenuItem()
        Me.mnuDelete = New System.Windows.Forms.MenuItem()
        Me.mnuRemoveColor = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblEmotionalChangeAdvice = New System.Windows.Forms.Label()
        Me.lblConflictAdvice = New System.Windows.Forms.Label()
        Me.tbDescription = New System.Windows.Forms.Label()
        Me.tbNotes = New System.Windows.Forms.Label()
        Me.tbScript = New System.Windows.Forms.Label()
        Me.lblBeat = New System.Windows.Forms.Label()
        Me.lblBeatBorder = New System.Windows.Forms.Label()
        Me.lblSetupPayOff = New System.Windows.Forms.Label()
        Me.lblColor1 = New System.Windows.Forms.Label()
        Me.lblColor2 = New System.Windows.Forms.Label()
        Me.lblColor3 = New System.Windows.Forms.Label()
        Me.lblColor4 = New System.Windows.Forms.Label()
        Me.lblColor5 = New System.Windows.Forms.Label()
        Me.lblColor6 = New System.Windows.Forms.Label()
        Me.txtScript = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtSceneHeading
        '
        Me.txtSceneHeading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSceneHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSceneHeading.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSceneHeading.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSceneHeading.Location = New System.Drawing.Point(8, 8)
        Me.txtSceneHeading.MaxLength = 0
        Me.txtSceneHeading.Name = "txtSceneHeading"
        Me.txtSceneHeading.Size = New System.Drawing.Size(153, 21)
        Me.txtSceneHeading.TabIndex = 0
        Me.txtSceneHeading.Text = "SCENE HEADING"
        '
        'txtSceneDescription
        '
        Me.txtSceneDescription.AcceptsReturn = True
        Me.txtSceneDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSceneDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSceneDescription.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSceneDescription.Location = New System.Drawing.Point(8, 27)
        Me.txtSceneDescription.MaxLength = 0
        Me.txtSceneDescription.Multiline = True
        Me.txtSceneDescription.Name = "txtSceneDescription"
        Me.txtSceneDescription.Size = New System.Drawing.Size(165, 71)
        Me.txtSceneDescription.TabIndex = 1
        Me.txtSceneDescription.Text = "Scene Description"
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.AcceptsTab = True
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNotes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.Location = New System.Drawing.Point(8, 27)
        Me.txtNotes.MaxLength = 0
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(165, 71)
        Me.txtNotes.TabIndex = 2
        Me.txtNotes.Text = "Notes"
        Me.txtNotes.Visible = False
        '
        'pnlSize
        '
        Me.pnlSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSize.BackColor = System.Drawing.Color.Black
        Me.pnlSize.BackgroundImage = CType(resources.GetObject("pnlSize.BackgroundImage"), System.Drawing.Image)
        Me.pnlSize.Location = New System.Drawing.Point(164, 0)
        Me.pnlSize.Name = "pnlSize"
        Me.pnlSize.Size = New System.Drawing.Size(18, 9)
        Me.pnlSize.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.pnlSize, "Click and drag to resize the scene card")
        '
        'txtPage
        '
        Me.txtPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPage.Location = New System.Drawing.Point(160, 8)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(24, 21)
        Me.txtPage.TabIndex = 5
        Me.txtPage.Text = "110"
        Me.txtPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlColor
        '
        Me.pnlColor.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlColor.BackColor = System.Drawing.Color.Black
        Me.pnlColor.BackgroundImage = CType(resources.GetObject("pnlColor.BackgroundImage"), System.Drawing.Image)
        Me.pnlColor.Location = New System.Drawing.Point(74, 0)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Size = New System.Drawing.Size(36, 9)
        Me.pnlColor.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.pnlColor, "Change the color of the scene card")
        Me.pnlColor.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 21)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "EMOTIONALCHANGE"
        Me.Label1.Text = "+/-"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEmotionalChange
        '
        Me.txtEmotionalChange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmotionalChange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmotionalChange.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmotionalChange.Location = New System.Drawing.Point(28, 97)
        Me.txtEmotionalChange.MaxLength = 0
        Me.txtEmotionalChange.Name = "txtEmotionalChange"
        Me.txtEmotionalChange.Size = New System.Drawing.Size(156, 21)
        Me.txtEmotionalChange.TabIndex = 3
        Me.txtEmotionalChange.Text = "Emotional Change"
        '
        'txtConflict
        '
        Me.txtConflict.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConflict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConflict.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConflict.Location = New System.Drawing.Point(28, 117)
        Me.txtConflict.MaxLength = 0
        Me.txtConflict.Name = "txtConflict"
        Me.txtConflict.Size = New System.Drawing.Size(156, 21)
        Me.txtConflict.TabIndex = 4
        Me.txtConflict.Text = "Conflict"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 21)
        Me.Label2.TabIndex = 10
        Me.Label2.Tag = "CONFLICT"
        Me.Label2.Text = "><"
        '
        'mnuSceneCard
        '
        Me.mnuSceneCard.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMoveToLitterBox, Me.mnuDelete, Me.mnuRemoveColor})
        '
        'mnuMoveToLitterBox
        '
        Me.mnuMoveToLitterBox.Index = 0
        Me.mnuMoveToLitterBox.Text = "Move to Litter Box"
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 1
        Me.mnuDelete.Text = "Delete"
        '
        'mnuRemoveColor
        '
        Me.mnuRemoveColor.Index = 2
        Me.mnuRemoveColor.Text = "Remove Color Coding"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 2000
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 500
        Me.ToolTip1.ShowAlways = True
        '
        'lblEmotionalChangeAdvice
        '
        Me.lblEmotionalChangeAdvice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEmotionalChangeAdvice.BackColor = System.Drawing.Color.White
        Me.lblEmotionalChangeAdvice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEmotionalChangeAdvice.Image = My.Resources.AdviceCat
        Me.lblEmotionalChangeAdvice.Location = New System.Drawing.Point(9, 97)
        Me.lblEmotionalChangeAdvice.Name = "lblEmotionalChangeAdvice"
        Me.lblEmotionalChangeAdvice.Size = New System.Drawing.Size(21, 21)
        Me.lblEmotionalChangeAdvice.TabIndex = 52
        Me.lblEmotionalChangeAdvice.Tag = "EMOTIONALCHANGE"
        Me.ToolTip1.SetToolTip(Me.lblEmotionalChangeAdvice, "Click here for advice from The Cat!")
        Me.lblEmotionalChangeAdvice.Visible = False
        '
        'lblConflictAdvice
        '
        Me.lblConflictAdvice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblConflictAdvice.BackColor = System.Drawing.Color.White
        Me.lblConflictAdvice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConflictAdvice.Image = My.Resources.AdviceCat
        Me.lblConflictAdvice.Location = New System.Drawing.Point(9, 117)
        Me.lblConflictAdvice.Name = "lblConflictAdvice"
        Me.lblConflictAdvice.Size = New System.Drawing.Size(21, 21)
        Me.lblConflictAdvice.TabIndex = 53
        Me.lblConflictAdvice.Tag = "CONFLICT"
        Me.ToolTip1.SetToolTip(Me.lblConflictAdvice, "Click here for advice from The Cat!")
        Me.lblConflictAdvice.Visible = False
        '
        'tbDescription
        '
        Me.tbDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescription.BackColor = System.Drawing.Color.Peru
        Me.tbDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDescription.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescription.ForeColor = System.Drawing.Color.White
        Me.tbDescription.Location = New System.Drawing.Point(172, 27)
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.tbDescription.Size = New System.Drawing.Size(12, 24)
        Me.tbDescription.TabIndex = 61
        Me.tbDescription.Text = "D"
        Me.tbDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.tbDescription, "Click here to view the description")
        '
        'tbNotes
        '
        Me.tbNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNotes.BackColor = System.Drawing.Color.White
        Me.tbNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbNotes.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNotes.Location = New System.Drawing.Point(172, 50)
        Me.tbNotes.Name = "tbNotes"
        Me.tbNotes.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.tbNotes.Size = New System.Drawing.Size(12, 25)
        Me.tbNotes.TabIndex = 62
        Me.tbNotes.Text = "N"
        Me.tbNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.tbNotes, "Click here to view the notes")
        '
        'tbScript
        '
        Me.tbScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbScript.BackColor = System.Drawing.Color.White
        Me.tbScript.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbScript.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbScript.Location = New System.Drawing.Point(172, 74)
        Me.tbScript.Name = "tbScript"
        Me.tbScript.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.tbScript.Size = New System.Drawing.Size(12, 24)
        Me.tbScript.TabIndex = 63
        Me.tbScript.Text = "S"
        Me.tbScript.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.tbScript, "Click here to view the script")
        '
        'lblBeat
        '
        Me.lblBeat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBeat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBeat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeat.Location = New System.Drawing.Point(13, 22)
        Me.lblBeat.Name = "lblBeat"
        Me.lblBeat.Size = New System.Drawing.Size(158, 103)
        Me.lblBeat.TabIndex = 14
        Me.lblBeat.Text = "Label3"
        Me.lblBeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBeat.Visible = False
        '
        'lblBeatBorder
        '
        Me.lblBeatBorder.BackColor = System.Drawing.Color.Peru
        Me.lblBeatBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBeatBorder.Location = New System.Drawing.Point(0, 8)
        Me.lblBeatBorder.Name = "lblBeatBorder"
        Me.lblBeatBorder.Size = New System.Drawing.Size(184, 130)
        Me.lblBeatBorder.TabIndex = 15
        Me.lblBeatBorder.Visible = False
        '
        'lblSetupPayOff
        '
        Me.lblSetupPayOff.BackColor = System.Drawing.Color.Yellow
        Me.lblSetupPayOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSetupPayOff.Location = New System.Drawing.Point(0, 0)
        Me.lblSetupPayOff.Name = "lblSetupPayOff"
        Me.lblSetupPayOff.Size = New System.Drawing.Size(9, 9)
        Me.lblSetupPayOff.TabIndex = 54
        '
        'lblColor1
        '
        Me.lblColor1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColor1.BackColor = System.Drawing.Color.White
        Me.lblColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor1.Location = New System.Drawing.Point(0, 8)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(9, 23)
        Me.lblColor1.TabIndex = 55
        '
        'lblColor2
        '
        Me.lblColor2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColor2.BackColor = System.Drawing.Color.White
        Me.lblColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor2.Location = New System.Drawing.Point(0, 30)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.Size = New System.Drawing.Size(9, 23)
        Me.lblColor2.TabIndex = 56
        '
        'lblColor3
        '
        Me.lblColor3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColor3.BackColor = System.Drawing.Color.White
        Me.lblColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor3.Location = New System.Drawing.Point(0, 52)
        Me.lblColor3.Name = "lblColor3"
        Me.lblColor3.Size = New System.Drawing.Size(9, 23)
        Me.lblColor3.TabIndex = 57
        '
        'lblColor4
        '
        Me.lblColor4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColor4.BackColor = System.Drawing.Color.White
        Me.lblColor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor4.Location = New System.Drawing.Point(0, 74)
        Me.lblColor4.Name = "lblColor4"
        Me.lblColor4.Size = New System.Drawing.Size(9, 24)
        Me.lblColor4.TabIndex = 58
        '
        'lblColor5
        '
        Me.lblColor5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColor5.BackColor = System.Drawing.Color.White
        Me.lblColor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor5.Location = New System.Drawing.Point(0, 97)
        Me.lblColor5.Name = "lblColor5"
        Me.lblColor5.Size = New System.Drawing.Size(9, 21)
        Me.lblColor5.TabIndex = 59
        '
        'lblColor6
        '
        Me.lblColor6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColor6.BackColor = System.Drawing.Color.White
        Me.lblColor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor6.Location = New System.Drawing.Point(0, 117)
        Me.lblColor6.Name = "lblColor6"
        Me.lblColor6.Size = New System.Drawing.Size(9, 21)
        Me.lblColor6.TabIndex = 60
        '
        'txtScript
        '
        Me.txtScript.AcceptsReturn = True
        Me.txtScript.AcceptsTab = True
        Me.txtScript.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScript.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScript.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScript.Location = New System.Drawing.Point(8, 27)
        Me.txtScript.MaxLength = 0
        Me.txtScript.Multiline = True
        Me.txtScript.Name = "txtScript"
        Me.txtScript.Size = New System.Drawing.Size(165, 71)
        Me.txtScript.TabIndex = 64
        Me.txtScript.Visible = False
        '
        'SceneCard
        '
        Me.BackColor = System.Drawing.Color.Gray
        Me.ContextMenu = Me.mnuSceneCard
        Me.Controls.Add(Me.lblBeat)
        Me.Controls.Add(Me.lblBeatBorder)
        Me.Controls.Add(Me.lblColor6)
        Me.Controls.Add(Me.lblColor5)
        Me.Controls.Add(Me.lblColor4)
        Me.Controls.Add(Me.lblColor3)
        Me.Controls.Add(Me.lblColor2)
        Me.Controls.Add(Me.lblColor1)
        Me.Controls.Add(Me.lblSetupPayOff)
        Me.Controls.Add(Me.txtConflict)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtEmotionalChange)
        Me.Controls.Add(Me.pnlColor)
        Me.Controls.Add(Me.pnlSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblConflictAdvice)
        Me.Controls.Add(Me.lblEmotionalChangeAdvice)
        Me.Controls.Add(Me.txtSceneHeading)
        Me.Controls.Add(Me.txtPage)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.txtScript)
        Me.Controls.Add(Me.tbDescription)
        Me.Controls.Add(Me.tbNotes)
        Me.Controls.Add(Me.tbScript)
        Me.Controls.Add(Me.txtSceneDescription)
        Me.Name = "SceneCard"
        Me.Size = New System.Drawing.Size(184, 138)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
