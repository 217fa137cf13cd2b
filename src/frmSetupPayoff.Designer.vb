<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupPayoff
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupPayoff))
        Me.mnuSetup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSetupAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupSelectPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnlinkPayoffScene = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupGotoPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayoff = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPayoffAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayoffEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayoffDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnlinkSetupScene = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayoffGotoSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblAdvice = New System.Windows.Forms.Label()
        Me.lsvSetups = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.PayOffSceneID = New System.Windows.Forms.ColumnHeader()
        Me.SceneSetupID = New System.Windows.Forms.ColumnHeader()
        Me.PayOffSceneCardID = New System.Windows.Forms.ColumnHeader()
        Me.lsvPayoffs = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.SetupSceneID = New System.Windows.Forms.ColumnHeader()
        Me.ScenePayOffID = New System.Windows.Forms.ColumnHeader()
        Me.SetupSceneCardID = New System.Windows.Forms.ColumnHeader()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuSetupBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSAddSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSEditSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSDeleteSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSSelectPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSUnlinkPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSGoToPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.PayoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPAddPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPEditPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPDeletePayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPUnlinkSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPGoToSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.lblPayoff = New System.Windows.Forms.Label()
        Me.lblSetup = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblScene = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mnuSetup.SuspendLayout()
        Me.mnuPayoff.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSetup
        '
        Me.mnuSetup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupAdd, Me.mnuSetupEdit, Me.mnuSetupDelete, Me.mnuSetupSelectPayoff, Me.mnuUnlinkPayoffScene, Me.mnuSetupGotoPayoff})
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(186, 136)
        '
        'mnuSetupAdd
        '
        Me.mnuSetupAdd.Name = "mnuSetupAdd"
        Me.mnuSetupAdd.Size = New System.Drawing.Size(185, 22)
        Me.mnuSetupAdd.Text = "Add Set-up"
        '
        'mnuSetupEdit
        '
        Me.mnuSetupEdit.Name = "mnuSetupEdit"
        Me.mnuSetupEdit.Size = New System.Drawing.Size(185, 22)
        Me.mnuSetupEdit.Text = "Edit Set-up"
        '
        'mnuSetupDelete
        '
        Me.mnuSetupDelete.Name = "mnuSetupDelete"
        Me.mnuSetupDelete.Size = New System.Drawing.Size(185, 22)
        Me.mnuSetupDelete.Text = "Delete Set-up"
        '
        'mnuSetupSelectPayoff
        '
        Me.mnuSetupSelectPayoff.Name = "mnuSetupSelectPayoff"
        Me.mnuSetupSelectPayoff.Size = New System.Drawing.Size(185, 22)
        Me.mnuSetupSelectPayoff.Text = "Select Pay-off Scene"
        '
        'mnuUnlinkPayoffScene
        '
        Me.mnuUnlinkPayoffScene.Name = "mnuUnlinkPayoffScene"
        Me.mnuUnlinkPayoffScene.Size = New System.Drawing.Size(185, 22)
        Me.mnuUnlinkPayoffScene.Text = "Unlink Pay-off Scene"
        '
        'mnuSetupGotoPayoff
        '
        Me.mnuSetupGotoPayoff.Name = "mnuSetupGotoPayoff"
        Me.mnuSetupGotoPayoff.Size = New System.Drawing.Size(185, 22)
        Me.mnuSetupGotoPayoff.Text = "Go To Pay-off Scene"
        '
        'mnuPayoff
        '
        Me.mnuPayoff.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPayoffAdd, Me.mnuPayoffEdit, Me.mnuPayoffDelete, Me.mnuUnlinkSetupScene, Me.mnuPayoffGotoSetup})
        Me.mnuPayoff.Name = "mnuPayoff"
        Me.mnuPayoff.Size = New System.Drawing.Size(181, 114)
        '
        'mnuPayoffAdd
        '
        Me.mnuPayoffAdd.Name = "mnuPayoffAdd"
        Me.mnuPayoffAdd.Size = New System.Drawing.Size(180, 22)
        Me.mnuPayoffAdd.Text = "Add Pay-off"
        '
        'mnuPayoffEdit
        '
        Me.mnuPayoffEdit.Name = "mnuPayoffEdit"
        Me.mnuPayoffEdit.Size = New System.Drawing.Size(180, 22)
        Me.mnuPayoffEdit.Text = "Edit Pay-off"
        '
        'mnuPayoffDelete
        '
        Me.mnuPayoffDelete.Name = "mnuPayoffDelete"
        Me.mnuPayoffDelete.Size = New System.Drawing.Size(180, 22)
        Me.mnuPayoffDelete.Text = "Delete Pay-off"
        '
        'mnuUnlinkSetupScene
        '
        Me.mnuUnlinkSetupScene.Name = "mnuUnlinkSetupScene"
        Me.mnuUnlinkSetupScene.Size = New System.Drawing.Size(180, 22)
        Me.mnuUnlinkSetupScene.Text = "Unlink Set-up Scene"
        '
        'mnuPayoffGotoSetup
        '
        Me.mnuPayoffGotoSetup.Name = "mnuPayoffGotoSetup"
        Me.mnuPayoffGotoSetup.Size = New System.Drawing.Size(180, 22)
        Me.mnuPayoffGotoSetup.Text = "Go To Set-up Scene"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'lblAdvice
        '
        Me.lblAdvice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAdvice.BackColor = System.Drawing.Color.Peru
        Me.lblAdvice.Image = My.Resources.cat
        Me.lblAdvice.Location = New System.Drawing.Point(15, 291)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(21, 18)
        Me.lblAdvice.TabIndex = 73
        Me.lblAdvice.Tag = "SETUPPAYOFF"
        Me.ToolTip1.SetToolTip(Me.lblAdvice, "Click here for advice from The Cat!")
        '
        'lsvSetups
        '
        Me.lsvSetups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvSetups.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lsvSetups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.PayOffSceneID, Me.SceneSetupID, Me.PayOffSceneCardID})
        Me.lsvSetups.ContextMenuStrip = Me.mnuSetup
        Me.lsvSetups.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvSetups.FullRowSelect = True
        Me.lsvSetups.GridLines = True
        Me.lsvSetups.HideSelection = False
        Me.lsvSetups.Location = New System.Drawing.Point(15, 115)
        Me.lsvSetups.Name = "lsvSetups"
        Me.lsvSetups.Size = New System.Drawing.Size(381, 66)
        Me.lsvSetups.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.lsvSetups, "Right Click for Options")
        Me.lsvSetups.UseCompatibleStateImageBehavior = False
        Me.lsvSetups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Set-up"
        Me.ColumnHeader1.Width = 180
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Pay-off"
        Me.ColumnHeader2.Width = 180
        '
        'PayOffSceneID
        '
        Me.PayOffSceneID.Tag = "NoSize"
        Me.PayOffSceneID.Text = ""
        Me.PayOffSceneID.Width = 0
        '
        'SceneSetupID
        '
        Me.SceneSetupID.Tag = "NoSize"
        Me.SceneSetupID.Text = ""
        Me.SceneSetupID.Width = 0
        '
        'PayOffSceneCardID
        '
        Me.PayOffSceneCardID.Tag = "NoSize"
        Me.PayOffSceneCardID.Text = ""
        Me.PayOffSceneCardID.Width = 0
        '
        'lsvPayoffs
        '
        Me.lsvPayoffs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvPayoffs.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lsvPayoffs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.SetupSceneID, Me.ScenePayOffID, Me.SetupSceneCardID})
        Me.lsvPayoffs.ContextMenuStrip = Me.mnuPayoff
        Me.lsvPayoffs.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvPayoffs.FullRowSelect = True
        Me.lsvPayoffs.GridLines = True
        Me.lsvPayoffs.HideSelection = False
        Me.lsvPayoffs.Location = New System.Drawing.Point(15, 212)
        Me.lsvPayoffs.Name = "lsvPayoffs"
        Me.lsvPayoffs.Size = New System.Drawing.Size(381, 66)
        Me.lsvPayoffs.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.lsvPayoffs, "Right Click for Options")
        Me.lsvPayoffs.UseCompatibleStateImageBehavior = False
        Me.lsvPayoffs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Pay-off"
        Me.ColumnHeader3.Width = 180
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Set-up"
        Me.ColumnHeader4.Width = 180
        '
        'SetupSceneID
        '
        Me.SetupSceneID.Tag = "NoSize"
        Me.SetupSceneID.Text = ""
        Me.SetupSceneID.Width = 0
        '
        'ScenePayOffID
        '
        Me.ScenePayOffID.Tag = "NoSize"
        Me.ScenePayOffID.Text = ""
        Me.ScenePayOffID.Width = 0
        '
        'SetupSceneCardID
        '
        Me.SetupSceneCardID.Tag = "NoSize"
        Me.SetupSceneCardID.Text = ""
        Me.SetupSceneCardID.Width = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupBar, Me.PayoffToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(411, 24)
        Me.MenuStrip1.TabIndex = 63
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuSetupBar
        '
        Me.mnuSetupBar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSAddSetup, Me.mnuSEditSetup, Me.mnuSDeleteSetup, Me.mnuSSelectPayoff, Me.mnuSUnlinkPayoff, Me.mnuSGoToPayoff})
        Me.mnuSetupBar.Name = "mnuSetupBar"
        Me.mnuSetupBar.Size = New System.Drawing.Size(51, 20)
        Me.mnuSetupBar.Text = "Set-up"
        '
        'mnuSAddSetup
        '
        Me.mnuSAddSetup.Name = "mnuSAddSetup"
        Me.mnuSAddSetup.Size = New System.Drawing.Size(185, 22)
        Me.mnuSAddSetup.Text = "Add Set-up"
        '
        'mnuSEditSetup
        '
        Me.mnuSEditSetup.Name = "mnuSEditSetup"
        Me.mnuSEditSetup.Size = New System.Drawing.Size(185, 22)
        Me.mnuSEditSetup.Text = "Edit Set-up"
        Me.mnuSEditSetup.Visible = False
        '
        'mnuSDeleteSetup
        '
        Me.mnuSDeleteSetup.Name = "mnuSDeleteSetup"
        Me.mnuSDeleteSetup.Size = New System.Drawing.Size(185, 22)
        Me.mnuSDeleteSetup.Text = "Delete Set-up"
        Me.mnuSDeleteSetup.Visible = False
        '
        'mnuSSelectPayoff
        '
        Me.mnuSSelectPayoff.Name = "mnuSSelectPayoff"
        Me.mnuSSelectPayoff.Size = New System.Drawing.Size(185, 22)
        Me.mnuSSelectPayoff.Text = "Select Pay-off Scene"
        Me.mnuSSelectPayoff.Visible = False
        '
        'mnuSUnlinkPayoff
        '
        Me.mnuSUnlinkPayoff.Name = "mnuSUnlinkPayoff"
        Me.mnuSUnlinkPayoff.Size = New System.Drawing.Size(185, 22)
        Me.mnuSUnlinkPayoff.Text = "Unlink Pay-off Scene"
        Me.mnuSUnlinkPayoff.Visible = False
        '
        'mnuSGoToPayoff
        '
        Me.mnuSGoToPayoff.Name = "mnuSGoToPayoff"
        Me.mnuSGoToPayoff.Size = New System.Drawing.Size(185, 22)
        Me.mnuSGoToPayoff.Text = "Go To Pay-off Scene"
        Me.mnuSGoToPayoff.Visible = False
        '
        'PayoffToolStripMenuItem
        '
        Me.PayoffToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPAddPayoff, Me.mnuPEditPayoff, Me.mnuPDeletePayoff, Me.mnuPUnlinkSetup, Me.mnuPGoToSetup})
        Me.PayoffToolStripMenuItem.Name = "PayoffToolStripMenuItem"
        Me.PayoffToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.PayoffToolStripMenuItem.Text = "Pay-off"
        '
        'mnuPAddPayoff
        '
        Me.mnuPAddPayoff.Name = "mnuPAddPayoff"
        Me.mnuPAddPayoff.Size = New System.Drawing.Size(180, 22)
        Me.mnuPAddPayoff.Text = "Add Pay-off"
        '
        'mnuPEditPayoff
        '
        Me.mnuPEditPayoff.Name = "mnuPEditPayoff"
        Me.mnuPEditPayoff.Size = New System.Drawing.Size(180, 22)
        Me.mnuPEditPayoff.Text = "Edit Pay-off"
        Me.mnuPEditPayoff.Visible = False
        '
        'mnuPDeletePayoff
        '
        Me.mnuPDeletePayoff.Name = "mnuPDeletePayoff"
        Me.mnuPDeletePayoff.Size = New System.Drawing.Size(180, 22)
        Me.mnuPDeletePayoff.Text = "Delete Pay-off"
        Me.mnuPDeletePayoff.Visible = False
        '
        'mnuPUnlinkSetup
        '
        Me.mnuPUnlinkSetup.Name = "mnuPUnlinkSetup"
        Me.mnuPUnlinkSetup.Size = New System.Drawing.Size(180, 22)
        Me.mnuPUnlinkSetup.Text = "Unlink Set-up Scene"
        Me.mnuPUnlinkSetup.Visible = False
        '
        'mnuPGoToSetup
        '
        Me.mnuPGoToSetup.Name = "mnuPGoToSetup"
        Me.mnuPGoToSetup.Size = New System.Drawing.Size(180, 22)
        Me.mnuPGoToSetup.Text = "Go To Set-up Scene"
        Me.mnuPGoToSetup.Visible = False
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDone.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDone.CausesValidation = False
        Me.cmdDone.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDone.ForeColor = System.Drawing.Color.Black
        Me.cmdDone.Location = New System.Drawing.Point(323, 286)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(76, 23)
        Me.cmdDone.TabIndex = 72
        Me.cmdDone.Text = "&Continue"
        Me.cmdDone.UseVisualStyleBackColor = False
        '
        'lblPayoff
        '
        Me.lblPayoff.AutoSize = True
        Me.lblPayoff.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayoff.ForeColor = System.Drawing.Color.White
        Me.lblPayoff.Location = New System.Drawing.Point(12, 195)
        Me.lblPayoff.Name = "lblPayoff"
        Me.lblPayoff.Size = New System.Drawing.Size(147, 13)
        Me.lblPayoff.TabIndex = 70
        Me.lblPayoff.Tag = "SETUPPAYOFF"
        Me.lblPayoff.Text = "Pay-off In This Scene"
        '
        'lblSetup
        '
        Me.lblSetup.AutoSize = True
        Me.lblSetup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetup.ForeColor = System.Drawing.Color.White
        Me.lblSetup.Location = New System.Drawing.Point(12, 99)
        Me.lblSetup.Name = "lblSetup"
        Me.lblSetup.Size = New System.Drawing.Size(142, 13)
        Me.lblSetup.TabIndex = 68
        Me.lblSetup.Tag = "SETUPPAYOFF"
        Me.lblSetup.Text = "Set-up In This Scene"
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(97, 68)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(305, 20)
        Me.lblDescription.TabIndex = 67
        Me.lblDescription.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Description"
        '
        'lblScene
        '
        Me.lblScene.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScene.BackColor = System.Drawing.Color.Transparent
        Me.lblScene.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScene.Location = New System.Drawing.Point(97, 45)
        Me.lblScene.Name = "lblScene"
        Me.lblScene.Size = New System.Drawing.Size(305, 23)
        Me.lblScene.TabIndex = 65
        Me.lblScene.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Scene"
        '
        'frmSetupPayoff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Peru
        Me.ClientSize = New System.Drawing.Size(411, 322)
        Me.Controls.Add(Me.lblAdvice)
        Me.Controls.Add(Me.lblPayoff)
        Me.Controls.Add(Me.lsvSetups)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lsvPayoffs)
        Me.Controls.Add(Me.lblSetup)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblScene)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(347, 356)
        Me.Name = "frmSetupPayoff"
        Me.Text = "Set-ups and Pay-offs"
        Me.mnuSetup.ResumeLayout(False)
        Me.mnuPayoff.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mnuSetup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSetupAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupSelectPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupGotoPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayoff As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPayoffAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayoffDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayoffGotoSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSetupEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayoffEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnlinkPayoffScene As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnlinkSetupScene As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuSetupBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSAddSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSEditSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSDeleteSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSSelectPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSUnlinkPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSGoToPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAdvice As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents lblPayoff As System.Windows.Forms.Label
    Friend WithEvents lsvSetups As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PayOffSceneID As System.Windows.Forms.ColumnHeader
    Friend WithEvents SceneSetupID As System.Windows.Forms.ColumnHeader
    Friend WithEvents PayOffSceneCardID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsvPayoffs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SetupSceneID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ScenePayOffID As System.Windows.Forms.ColumnHeader
    Friend WithEvents SetupSceneCardID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSetup As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblScene As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PayoffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPAddPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPEditPayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPDeletePayoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPUnlinkSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPGoToSetup As System.Windows.Forms.ToolStripMenuItem
End Class
