<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSetupPayoff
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddSetupPayoff))
        Me.lblSetupPayoff = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblSelectScene = New System.Windows.Forms.Label
        Me.lsvSetupsPayoffs = New System.Windows.Forms.ListView
        Me.colSetupPayoff = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ScenePayOffID = New System.Windows.Forms.ColumnHeader
        Me.SceneCardID = New System.Windows.Forms.ColumnHeader
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblSetupPayoff
        '
        Me.lblSetupPayoff.AutoSize = True
        Me.lblSetupPayoff.BackColor = System.Drawing.Color.Transparent
        Me.lblSetupPayoff.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetupPayoff.ForeColor = System.Drawing.Color.White
        Me.lblSetupPayoff.Location = New System.Drawing.Point(17, 8)
        Me.lblSetupPayoff.Name = "lblSetupPayoff"
        Me.lblSetupPayoff.Size = New System.Drawing.Size(192, 13)
        Me.lblSetupPayoff.TabIndex = 0
        Me.lblSetupPayoff.Tag = "SETUPPAYOFF"
        Me.lblSetupPayoff.Text = "What is set up in this scene?"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDescription.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(20, 24)
        Me.txtDescription.MaxLength = 255
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(460, 21)
        Me.txtDescription.TabIndex = 1
        '
        'lblSelectScene
        '
        Me.lblSelectScene.AutoSize = True
        Me.lblSelectScene.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectScene.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectScene.ForeColor = System.Drawing.Color.White
        Me.lblSelectScene.Location = New System.Drawing.Point(17, 67)
        Me.lblSelectScene.Name = "lblSelectScene"
        Me.lblSelectScene.Size = New System.Drawing.Size(115, 13)
        Me.lblSelectScene.TabIndex = 2
        Me.lblSelectScene.Tag = "SETUPPAYOFF"
        Me.lblSelectScene.Text = "Select the Scene"
        '
        'lsvSetupsPayoffs
        '
        Me.lsvSetupsPayoffs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvSetupsPayoffs.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lsvSetupsPayoffs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSetupPayoff, Me.ColumnHeader1, Me.ScenePayOffID, Me.SceneCardID})
        Me.lsvSetupsPayoffs.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvSetupsPayoffs.FullRowSelect = True
        Me.lsvSetupsPayoffs.GridLines = True
        Me.lsvSetupsPayoffs.HideSelection = False
        Me.lsvSetupsPayoffs.Location = New System.Drawing.Point(20, 83)
        Me.lsvSetupsPayoffs.Name = "lsvSetupsPayoffs"
        Me.lsvSetupsPayoffs.Size = New System.Drawing.Size(460, 97)
        Me.lsvSetupsPayoffs.TabIndex = 3
        Me.lsvSetupsPayoffs.UseCompatibleStateImageBehavior = False
        Me.lsvSetupsPayoffs.View = System.Windows.Forms.View.Details
        '
        'colSetupPayoff
        '
        Me.colSetupPayoff.Tag = ""
        Me.colSetupPayoff.Text = "Set-up/Pay-off"
        Me.colSetupPayoff.Width = 240
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "From Scene Card"
        Me.ColumnHeader1.Width = 180
        '
        'ScenePayOffID
        '
        Me.ScenePayOffID.Tag = "NoSize"
        Me.ScenePayOffID.Text = ""
        Me.ScenePayOffID.Width = 0
        '
        'SceneCardID
        '
        Me.SceneCardID.Tag = "NoSize"
        Me.SceneCardID.Text = ""
        Me.SceneCardID.Width = 0
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Black
        Me.cmdSave.Location = New System.Drawing.Point(325, 194)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.Black
        Me.cmdCancel.Location = New System.Drawing.Point(406, 194)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Ca&ncel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmAddSetupPayoff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Peru
        Me.ClientSize = New System.Drawing.Size(499, 229)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lsvSetupsPayoffs)
        Me.Controls.Add(Me.lblSelectScene)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblSetupPayoff)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddSetupPayoff"
        Me.Text = "Add Set-up/Pay-off"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetupPayoff As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectScene As System.Windows.Forms.Label
    Friend WithEvents lsvSetupsPayoffs As System.Windows.Forms.ListView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents colSetupPayoff As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ScenePayOffID As System.Windows.Forms.ColumnHeader
    Friend WithEvents SceneCardID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
