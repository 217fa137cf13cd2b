Partial Class frmMovieBoard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents mnuShowNotes As System.Windows.Forms.MenuItem
    Friend WithEvents autoSaveTimer As System.Windows.Forms.Timer
    Friend WithEvents mnuShowLitterBox As System.Windows.Forms.MenuItem
    Friend WithEvents lblActBorder1 As System.Windows.Forms.Label
    Friend WithEvents lblActBorder2 As System.Windows.Forms.Label
    Friend WithEvents lblActBorder3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuTitleLogline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveScreenplay As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLogLine As System.Windows.Forms.Label
    Friend WithEvents lblActBorder0 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRSceneCardList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRSceneCardsbyColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerifySetups As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerifyPayoffs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerify As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerifyEmotionalChange As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerifyConflict As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerifyHeadings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerifyDescription As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRBeatSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBeatSheet As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lstSort As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAdvice As System.Windows.Forms.Label
    Friend WithEvents mnuFNewSceneCard As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovieBoard))
        Me.lblActBorder1 = New System.Windows.Forms.Label
        Me.lblActBorder2 = New System.Windows.Forms.Label
        Me.lblActBorder3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuSaveScreenplay = New System.Windows.Forms.MenuItem
        Me.mnuTitleLogline = New System.Windows.Forms.MenuItem
        Me.mnuBeatSheet = New System.Windows.Forms.MenuItem
        Me.mnuShowLitterBox = New System.Windows.Forms.MenuItem
        Me.mnuShowNotes = New System.Windows.Forms.MenuItem
        Me.mnuFNewSceneCard = New System.Windows.Forms.MenuItem
        Me.mnuVerify = New System.Windows.Forms.MenuItem
        Me.mnuVerifyHeadings = New System.Windows.Forms.MenuItem
        Me.mnuVerifyDescription = New System.Windows.Forms.MenuItem
        Me.mnuVerifyEmotionalChange = New System.Windows.Forms.MenuItem
        Me.mnuVerifyConflict = New System.Windows.Forms.MenuItem
        Me.mnuVerifySetups = New System.Windows.Forms.MenuItem
        Me.mnuVerifyPayoffs = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuRBeatSheet = New System.Windows.Forms.MenuItem
        Me.mnuRSceneCardList = New System.Windows.Forms.MenuItem
        Me.mnuRSceneCardsbyColor = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblAdvice = New System.Windows.Forms.Label
        Me.lblLogLine = New System.Windows.Forms.Label
        Me.lblActBorder0 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lstSort = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.autoSaveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblActBorder1
        '
        Me.lblActBorder1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActBorder1.BackColor = System.Drawing.Color.Black
        Me.lblActBorder1.Location = New System.Drawing.Point(0, 161)
        Me.lblActBorder1.Name = "lblActBorder1"
        Me.lblActBorder1.Size = New System.Drawing.Size(896, 4)
        Me.lblActBorder1.TabIndex = 1
        Me.lblActBorder1.Tag = "Back"
        '
        'lblActBorder2
        '
        Me.lblActBorder2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActBorder2.BackColor = System.Drawing.Color.Black
        Me.lblActBorder2.Location = New System.Drawing.Point(0, 304)
        Me.lblActBorder2.Name = "lblActBorder2"
        Me.lblActBorder2.Size = New System.Drawing.Size(896, 4)
        Me.lblActBorder2.TabIndex = 2
        Me.lblActBorder2.Tag = "Back"
        '
        'lblActBorder3
        '
        Me.lblActBorder3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActBorder3.BackColor = System.Drawing.Color.Black
        Me.lblActBorder3.Location = New System.Drawing.Point(0, 447)
        Me.lblActBorder3.Name = "lblActBorder3"
        Me.lblActBorder3.Size = New System.Drawing.Size(903, 4)
        Me.lblActBorder3.TabIndex = 3
        Me.lblActBorder3.Tag = "Back"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(403, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Tag = "Back"
        Me.Label1.Text = "Act One (p. 1-25)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(400, 220)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Tag = "Back"
        Me.Label2.Text = "Act Two (p. 26-55)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(400, 368)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Tag = "Back"
        Me.Label3.Text = "Act Two (p. 56-85)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(393, 508)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Tag = "Back"
        Me.Label4.Text = "Act Three (p. 86-110)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveScreenplay, Me.mnuTitleLogline, Me.mnuBeatSheet, Me.mnuShowLitterBox, Me.mnuShowNotes, Me.mnuFNewSceneCard, Me.mnuVerify, Me.MenuItem1})
        '
        'mnuSaveScreenplay
        '
        Me.mnuSaveScreenplay.Index = 0
        Me.mnuSaveScreenplay.Text = "&Save Screenplay"
        Me.mnuSaveScreenplay.Visible = False
        '
        'mnuTitleLogline
        '
        Me.mnuTitleLogline.Index = 1
        Me.mnuTitleLogline.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.mnuTitleLogline.Text = "&Title and Logline"
        '
        'mnuBeatSheet
        '
        Me.mnuBeatSheet.Index = 2
        Me.mnuBeatSheet.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuBeatSheet.Text = "&Beat Sheet"
        '
        'mnuShowLitterBox
        '
        Me.mnuShowLitterBox.Index = 3
        Me.mnuShowLitterBox.Text = "Litter Box"
        '
        'mnuShowNotes
        '
        Me.mnuShowNotes.Index = 4
        Me.mnuShowNotes.Text = "Scratch Pad"
        '
        'mnuFNewSceneCard
        '
        Me.mnuFNewSceneCard.Index = 5
        Me.mnuFNewSceneCard.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuFNewSceneCard.Text = "New Scene &Card"
        '
        'mnuVerify
        '
        Me.mnuVerify.Index = 6
        Me.mnuVerify.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuVerifyHeadings, Me.mnuVerifyDescription, Me.mnuVerifyEmotionalChange, Me.mnuVerifyConflict, Me.mnuVerifySetups, Me.mnuVerifyPayoffs})
        Me.mnuVerify.Text = "&Verify Elements"
        '
        'mnuVerifyHeadings
        '
        Me.mnuVerifyHeadings.Index = 0
        Me.mnuVerifyHeadings.Text = "Verify &Headings"
        '
        'mnuVerifyDescription
        '
        Me.mnuVerifyDescription.Index = 1
        Me.mnuVerifyDescription.Text = "Verify &Description"
        '
        'mnuVerifyEmotionalChange
        '
        Me.mnuVerifyEmotionalChange.Index = 2
        Me.mnuVerifyEmotionalChange.Text = "Verify &Emotional Change"
        '
        'mnuVerifyConflict
        '
        Me.mnuVerifyConflict.Index = 3
        Me.mnuVerifyConflict.Text = "Verify &Conflict"
        '
        'mnuVerifySetups
        '
        Me.mnuVerifySetups.Index = 4
        Me.mnuVerifySetups.Text = "Verify &Set-ups"
        '
        'mnuVerifyPayoffs
        '
        Me.mnuVerifyPayoffs.Index = 5
        Me.mnuVerifyPayoffs.Text = "Verify &Pay-offs"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 7
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRBeatSheet, Me.mnuRSceneCardList, Me.mnuRSceneCardsbyColor})
        Me.MenuItem1.Text = "&Print"
        '
        'mnuRBeatSheet
        '
        Me.mnuRBeatSheet.Index = 0
        Me.mnuRBeatSheet.Text = "&Beat Sheet"
        '
        'mnuRSceneCardList
        '
        Me.mnuRSceneCardList.Index = 1
        Me.mnuRSceneCardList.Text = "Scene Card &List"
        '
        'mnuRSceneCardsbyColor
        '
        Me.mnuRSceneCardsbyColor.Index = 2
        Me.mnuRSceneCardsbyColor.Text = "Scene Cards by &Color"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblAdvice)
        Me.Panel1.Controls.Add(Me.lblLogLine)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(896, 18)
        Me.Panel1.TabIndex = 9
        '
        'lblAdvice
        '
        Me.lblAdvice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdvice.BackColor = System.Drawing.Color.White
        Me.lblAdvice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdvice.Image = My.Resources.AdviceCat
        Me.lblAdvice.Location = New System.Drawing.Point(875, 0)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(21, 18)
        Me.lblAdvice.TabIndex = 52
        Me.lblAdvice.Tag = "THEBOARD"
        Me.ToolTip1.SetToolTip(Me.lblAdvice, "Click here for advice from The Cat!")
        '
        'lblLogLine
        '
        Me.lblLogLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLogLine.BackColor = System.Drawing.Color.White
        Me.lblLogLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogLine.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLogLine.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLogLine.Name = "lblLogLine"
        Me.lblLogLine.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblLogLine.Size = New System.Drawing.Size(877, 18)
        Me.lblLogLine.TabIndex = 9
        Me.lblLogLine.Text = "Log Line"
        Me.ToolTip1.SetToolTip(Me.lblLogLine, "Double click to modify your Log Line")
        '
        'lblActBorder0
        '
        Me.lblActBorder0.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActBorder0.BackColor = System.Drawing.Color.Black
        Me.lblActBorder0.Location = New System.Drawing.Point(0, 18)
        Me.lblActBorder0.Name = "lblActBorder0"
        Me.lblActBorder0.Size = New System.Drawing.Size(896, 4)
        Me.lblActBorder0.TabIndex = 10
        Me.lblActBorder0.Tag = "Back"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 1000
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 900000
        '
        'lstSort
        '
        Me.lstSort.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstSort.Location = New System.Drawing.Point(34, 629)
        Me.lstSort.Name = "lstSort"
        Me.lstSort.Size = New System.Drawing.Size(235, 97)
        Me.lstSort.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstSort.TabIndex = 11
        Me.lstSort.UseCompatibleStateImageBehavior = False
        Me.lstSort.View = System.Windows.Forms.View.Details
        '
        'frmMovieBoard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Peru
        Me.BackgroundImage = My.Resources.Cork
        Me.ClientSize = New System.Drawing.Size(896, 610)
        Me.Controls.Add(Me.lstSort)
        Me.Controls.Add(Me.lblActBorder0)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblActBorder1)
        Me.Controls.Add(Me.lblActBorder2)
        Me.Controls.Add(Me.lblActBorder3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(620, 644)
        Me.Name = "frmMovieBoard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "THEBOARD"
        Me.Text = "Movie Board"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
