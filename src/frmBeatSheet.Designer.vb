<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeatSheet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeatSheet))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBeat1 = New System.Windows.Forms.TextBox
        Me.txtBeat2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBeat3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBeat4 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBeat5 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBeat6 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBeat7 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtBeat8 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBeat9 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBeat10 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtBeat11 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtBeat12 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtBeat13 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtBeat14 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtBeat15 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblGenre = New System.Windows.Forms.Label
        Me.Label170 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbGenre = New System.Windows.Forms.ComboBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuTitleLogline = New System.Windows.Forms.MenuItem
        Me.mnuShowNotes = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.menuBigBeatView = New System.Windows.Forms.MenuItem
        Me.cmdNextBeat = New System.Windows.Forms.Button
        Me.cmdPreviousBeat = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(38, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "BEAT1"
        Me.Label1.Text = "1. Opening Image (1):"
        '
        'txtBeat1
        '
        Me.txtBeat1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat1.Location = New System.Drawing.Point(14, 73)
        Me.txtBeat1.MaxLength = 0
        Me.txtBeat1.Multiline = True
        Me.txtBeat1.Name = "txtBeat1"
        Me.txtBeat1.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat1.TabIndex = 1
        '
        'txtBeat2
        '
        Me.txtBeat2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat2.Location = New System.Drawing.Point(15, 124)
        Me.txtBeat2.MaxLength = 0
        Me.txtBeat2.Multiline = True
        Me.txtBeat2.Name = "txtBeat2"
        Me.txtBeat2.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(38, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "BEAT2"
        Me.Label2.Text = "2. Theme Stated (5):"
        '
        'txtBeat3
        '
        Me.txtBeat3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat3.Location = New System.Drawing.Point(15, 175)
        Me.txtBeat3.MaxLength = 0
        Me.txtBeat3.Multiline = True
        Me.txtBeat3.Name = "txtBeat3"
        Me.txtBeat3.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat3.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(38, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "BEAT3"
        Me.Label3.Text = "3. Set-up (1-10):"
        '
        'txtBeat4
        '
        Me.txtBeat4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat4.Location = New System.Drawing.Point(14, 226)
        Me.txtBeat4.MaxLength = 0
        Me.txtBeat4.Multiline = True
        Me.txtBeat4.Name = "txtBeat4"
        Me.txtBeat4.Size = New System.Drawing.Size(800, 32)
        Me.txtBeat4.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(38, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = "BEAT4"
        Me.Label4.Text = "4. Catalyst (12):"
        '
        'txtBeat5
        '
        Me.txtBeat5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat5.Location = New System.Drawing.Point(15, 277)
        Me.txtBeat5.MaxLength = 0
        Me.txtBeat5.Multiline = True
        Me.txtBeat5.Name = "txtBeat5"
        Me.txtBeat5.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat5.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(38, 262)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Tag = "BEAT5"
        Me.Label5.Text = "5. Debate (12-25):"
        '
        'txtBeat6
        '
        Me.txtBeat6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat6.Location = New System.Drawing.Point(15, 328)
        Me.txtBeat6.MaxLength = 0
        Me.txtBeat6.Multiline = True
        Me.txtBeat6.Name = "txtBeat6"
        Me.txtBeat6.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat6.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(38, 312)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Tag = "BEAT6"
        Me.Label6.Text = "6. Break into Two (25):"
        '
        'txtBeat7
        '
        Me.txtBeat7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat7.Location = New System.Drawing.Point(15, 379)
        Me.txtBeat7.MaxLength = 0
        Me.txtBeat7.Multiline = True
        Me.txtBeat7.Name = "txtBeat7"
        Me.txtBeat7.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat7.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(38, 363)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Tag = "BEAT7"
        Me.Label7.Text = "7. B Story (30):"
        '
        'txtBeat8
        '
        Me.txtBeat8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat8.Location = New System.Drawing.Point(15, 430)
        Me.txtBeat8.MaxLength = 0
        Me.txtBeat8.Multiline = True
        Me.txtBeat8.Name = "txtBeat8"
        Me.txtBeat8.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat8.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(38, 414)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Tag = "BEAT8"
        Me.Label8.Text = "8. Fun and Games (30-55):"
        '
        'txtBeat9
        '
        Me.txtBeat9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat9.Location = New System.Drawing.Point(15, 481)
        Me.txtBeat9.MaxLength = 0
        Me.txtBeat9.Multiline = True
        Me.txtBeat9.Name = "txtBeat9"
        Me.txtBeat9.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat9.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(38, 465)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Tag = "BEAT9"
        Me.Label9.Text = "9. Midpoint (55):"
        '
        'txtBeat10
        '
        Me.txtBeat10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat10.Location = New System.Drawing.Point(15, 532)
        Me.txtBeat10.MaxLength = 0
        Me.txtBeat10.Multiline = True
        Me.txtBeat10.Name = "txtBeat10"
        Me.txtBeat10.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat10.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(38, 516)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(206, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Tag = "BEAT10"
        Me.Label10.Text = "10. Bad Guys Close In (55-75):"
        '
        'txtBeat11
        '
        Me.txtBeat11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat11.Location = New System.Drawing.Point(15, 583)
        Me.txtBeat11.MaxLength = 0
        Me.txtBeat11.Multiline = True
        Me.txtBeat11.Name = "txtBeat11"
        Me.txtBeat11.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat11.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(38, 567)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(132, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Tag = "BEAT11"
        Me.Label11.Text = "11. All Is Lost (75):"
        '
        'txtBeat12
        '
        Me.txtBeat12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat12.Location = New System.Drawing.Point(15, 634)
        Me.txtBeat12.MaxLength = 0
        Me.txtBeat12.Multiline = True
        Me.txtBeat12.Name = "txtBeat12"
        Me.txtBeat12.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat12.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(38, 618)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(232, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Tag = "BEAT12"
        Me.Label12.Text = "12. Dark Night of the Soul (75-85):"
        '
        'txtBeat13
        '
        Me.txtBeat13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat13.Location = New System.Drawing.Point(15, 685)
        Me.txtBeat13.MaxLength = 0
        Me.txtBeat13.Multiline = True
        Me.txtBeat13.Name = "txtBeat13"
        Me.txtBeat13.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat13.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(38, 669)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Tag = "BEAT13"
        Me.Label13.Text = "13. Break into Three (85):"
        '
        'txtBeat14
        '
        Me.txtBeat14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat14.Location = New System.Drawing.Point(15, 736)
        Me.txtBeat14.MaxLength = 0
        Me.txtBeat14.Multiline = True
        Me.txtBeat14.Name = "txtBeat14"
        Me.txtBeat14.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat14.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(38, 720)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(137, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Tag = "BEAT14"
        Me.Label14.Text = "14. Finale (85-110):"
        '
        'txtBeat15
        '
        Me.txtBeat15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeat15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBeat15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeat15.Location = New System.Drawing.Point(15, 787)
        Me.txtBeat15.MaxLength = 0
        Me.txtBeat15.Multiline = True
        Me.txtBeat15.Name = "txtBeat15"
        Me.txtBeat15.Size = New System.Drawing.Size(799, 32)
        Me.txtBeat15.TabIndex = 15
        Me.txtBeat15.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(38, 771)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(153, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Tag = "BEAT15"
        Me.Label15.Text = "15. Final Image (110):"
        '
        'lblGenre
        '
        Me.lblGenre.AutoSize = True
        Me.lblGenre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenre.ForeColor = System.Drawing.Color.White
        Me.lblGenre.Location = New System.Drawing.Point(447, 9)
        Me.lblGenre.Name = "lblGenre"
        Me.lblGenre.Size = New System.Drawing.Size(50, 13)
        Me.lblGenre.TabIndex = 30
        Me.lblGenre.Tag = "BEATGENRE"
        Me.lblGenre.Text = "Genre:"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.White
        Me.Label170.Location = New System.Drawing.Point(12, 9)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(91, 13)
        Me.Label170.TabIndex = 32
        Me.Label170.Text = "Project Title:"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(12, 28)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(361, 13)
        Me.lblTitle.TabIndex = 33
        Me.lblTitle.Text = "Project Title:"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Black
        Me.cmdSave.Location = New System.Drawing.Point(656, 835)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(76, 23)
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.Text = "&Continue"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.Black
        Me.cmdCancel.Location = New System.Drawing.Point(738, 835)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Ca&ncel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Peru
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label32.Image = My.Resources.Resources.cat
        Me.Label32.Location = New System.Drawing.Point(420, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 18)
        Me.Label32.TabIndex = 50
        Me.Label32.Tag = "BEATGENRE"
        Me.ToolTip1.SetToolTip(Me.Label32, "Click here for advice from The Cat!")
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Peru
        Me.Label31.Image = My.Resources.Resources.cat
        Me.Label31.Location = New System.Drawing.Point(15, 769)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 18)
        Me.Label31.TabIndex = 49
        Me.Label31.Tag = "BEAT15"
        Me.ToolTip1.SetToolTip(Me.Label31, "Click here for advice from The Cat!")
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Peru
        Me.Label30.Image = My.Resources.Resources.cat
        Me.Label30.Location = New System.Drawing.Point(15, 718)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 18)
        Me.Label30.TabIndex = 48
        Me.Label30.Tag = "BEAT14"
        Me.ToolTip1.SetToolTip(Me.Label30, "Click here for advice from The Cat!")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Peru
        Me.Label29.Image = My.Resources.Resources.cat
        Me.Label29.Location = New System.Drawing.Point(15, 667)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(21, 18)
        Me.Label29.TabIndex = 47
        Me.Label29.Tag = "BEAT13"
        Me.ToolTip1.SetToolTip(Me.Label29, "Click here for advice from The Cat!")
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Peru
        Me.Label28.Image = My.Resources.Resources.cat
        Me.Label28.Location = New System.Drawing.Point(15, 616)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(21, 18)
        Me.Label28.TabIndex = 46
        Me.Label28.Tag = "BEAT12"
        Me.ToolTip1.SetToolTip(Me.Label28, "Click here for advice from The Cat!")
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Peru
        Me.Label27.Image = My.Resources.Resources.cat
        Me.Label27.Location = New System.Drawing.Point(15, 565)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 18)
        Me.Label27.TabIndex = 45
        Me.Label27.Tag = "BEAT11"
        Me.ToolTip1.SetToolTip(Me.Label27, "Click here for advice from The Cat!")
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Peru
        Me.Label26.Image = My.Resources.Resources.cat
        Me.Label26.Location = New System.Drawing.Point(15, 514)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 18)
        Me.Label26.TabIndex = 44
        Me.Label26.Tag = "BEAT10"
        Me.ToolTip1.SetToolTip(Me.Label26, "Click here for advice from The Cat!")
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Peru
        Me.Label25.Image = My.Resources.Resources.cat
        Me.Label25.Location = New System.Drawing.Point(15, 463)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 18)
        Me.Label25.TabIndex = 43
        Me.Label25.Tag = "BEAT9"
        Me.ToolTip1.SetToolTip(Me.Label25, "Click here for advice from The Cat!")
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Peru
        Me.Label24.Image = My.Resources.Resources.cat
        Me.Label24.Location = New System.Drawing.Point(15, 412)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 18)
        Me.Label24.TabIndex = 42
        Me.Label24.Tag = "BEAT8"
        Me.ToolTip1.SetToolTip(Me.Label24, "Click here for advice from The Cat!")
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Peru
        Me.Label23.Image = My.Resources.Resources.cat
        Me.Label23.Location = New System.Drawing.Point(15, 361)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 18)
        Me.Label23.TabIndex = 41
        Me.Label23.Tag = "BEAT7"
        Me.ToolTip1.SetToolTip(Me.Label23, "Click here for advice from The Cat!")
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Peru
        Me.Label22.Image = My.Resources.Resources.cat
        Me.Label22.Location = New System.Drawing.Point(15, 310)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 18)
        Me.Label22.TabIndex = 40
        Me.Label22.Tag = "BEAT6"
        Me.ToolTip1.SetToolTip(Me.Label22, "Click here for advice from The Cat!")
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Peru
        Me.Label21.Image = My.Resources.Resources.cat
        Me.Label21.Location = New System.Drawing.Point(15, 259)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 18)
        Me.Label21.TabIndex = 39
        Me.Label21.Tag = "BEAT5"
        Me.ToolTip1.SetToolTip(Me.Label21, "Click here for advice from The Cat!")
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Peru
        Me.Label20.Image = My.Resources.Resources.cat
        Me.Label20.Location = New System.Drawing.Point(15, 208)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 18)
        Me.Label20.TabIndex = 38
        Me.Label20.Tag = "BEAT4"
        Me.ToolTip1.SetToolTip(Me.Label20, "Click here for advice from The Cat!")
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Peru
        Me.Label19.Image = My.Resources.Resources.cat
        Me.Label19.Location = New System.Drawing.Point(15, 157)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 18)
        Me.Label19.TabIndex = 37
        Me.Label19.Tag = "BEAT3"
        Me.ToolTip1.SetToolTip(Me.Label19, "Click here for advice from The Cat!")
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Peru
        Me.Label18.Image = My.Resources.Resources.cat
        Me.Label18.Location = New System.Drawing.Point(15, 106)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 18)
        Me.Label18.TabIndex = 36
        Me.Label18.Tag = "BEAT2"
        Me.ToolTip1.SetToolTip(Me.Label18, "Click here for advice from The Cat!")
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Peru
        Me.Label17.Image = My.Resources.Resources.cat
        Me.Label17.Location = New System.Drawing.Point(15, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 18)
        Me.Label17.TabIndex = 35
        Me.Label17.Tag = "BEAT1"
        Me.ToolTip1.SetToolTip(Me.Label17, "Click here for advice from The Cat!")
        '
        'cmbGenre
        '
        Me.cmbGenre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGenre.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbGenre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGenre.FormattingEnabled = True
        Me.cmbGenre.Items.AddRange(New Object() {"Buddy Love", "Dude with a Problem", "Fool Triumphant", "Golden Fleece", "Institutionalized", "Monster in the House", "Out of the Bottle", "Rites of Passage", "Superhero", "Whydunit"})
        Me.cmbGenre.Location = New System.Drawing.Point(420, 25)
        Me.cmbGenre.Name = "cmbGenre"
        Me.cmbGenre.Size = New System.Drawing.Size(394, 21)
        Me.cmbGenre.Sorted = True
        Me.cmbGenre.TabIndex = 34
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTitleLogline, Me.mnuShowNotes, Me.mnuPrint, Me.menuBigBeatView})
        '
        'mnuTitleLogline
        '
        Me.mnuTitleLogline.Index = 0
        Me.mnuTitleLogline.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.mnuTitleLogline.Text = "&Title and Logline"
        '
        'mnuShowNotes
        '
        Me.mnuShowNotes.Index = 1
        Me.mnuShowNotes.Text = "Scratch Pad"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 2
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "&Print"
        '
        'menuBigBeatView
        '
        Me.menuBigBeatView.Index = 3
        Me.menuBigBeatView.Text = "&Big Beat View"
        '
        'cmdNextBeat
        '
        Me.cmdNextBeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNextBeat.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNextBeat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextBeat.ForeColor = System.Drawing.Color.Black
        Me.cmdNextBeat.Location = New System.Drawing.Point(738, 49)
        Me.cmdNextBeat.Name = "cmdNextBeat"
        Me.cmdNextBeat.Size = New System.Drawing.Size(76, 23)
        Me.cmdNextBeat.TabIndex = 51
        Me.cmdNextBeat.Text = "&Next"
        Me.cmdNextBeat.UseVisualStyleBackColor = False
        Me.cmdNextBeat.Visible = False
        '
        'cmdPreviousBeat
        '
        Me.cmdPreviousBeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPreviousBeat.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPreviousBeat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreviousBeat.ForeColor = System.Drawing.Color.Black
        Me.cmdPreviousBeat.Location = New System.Drawing.Point(656, 49)
        Me.cmdPreviousBeat.Name = "cmdPreviousBeat"
        Me.cmdPreviousBeat.Size = New System.Drawing.Size(76, 23)
        Me.cmdPreviousBeat.TabIndex = 52
        Me.cmdPreviousBeat.Text = "&Previous"
        Me.cmdPreviousBeat.UseVisualStyleBackColor = False
        Me.cmdPreviousBeat.Visible = False
        '
        'frmBeatSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Peru
        Me.ClientSize = New System.Drawing.Size(826, 868)
        Me.Controls.Add(Me.cmdPreviousBeat)
        Me.Controls.Add(Me.cmdNextBeat)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.cmbGenre)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label170)
        Me.Controls.Add(Me.lblGenre)
        Me.Controls.Add(Me.txtBeat15)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtBeat14)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtBeat13)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtBeat12)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtBeat11)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtBeat10)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtBeat9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtBeat8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtBeat7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtBeat6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtBeat5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBeat4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBeat3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtBeat2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBeat1)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1400, 925)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(621, 480)
        Me.Name = "frmBeatSheet"
        Me.Text = "Morgan Hale Beat Sheet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBeat1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeat2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBeat3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBeat4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBeat5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBeat6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBeat7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBeat8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBeat9 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBeat10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBeat11 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtBeat12 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtBeat13 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBeat14 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtBeat15 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblGenre As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbGenre As System.Windows.Forms.ComboBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuTitleLogline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents menuBigBeatView As System.Windows.Forms.MenuItem
    Friend WithEvents cmdNextBeat As System.Windows.Forms.Button
    Friend WithEvents cmdPreviousBeat As System.Windows.Forms.Button
    Friend WithEvents mnuShowNotes As System.Windows.Forms.MenuItem
End Class
