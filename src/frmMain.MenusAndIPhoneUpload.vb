' Builds the main window's menus and screenplay list, and handles two menu commands: license
' deactivation and sending the selected screenplay to a remote service. Deactivation reads the
' stored serial number and activation code through RensaVanMain. In the multi-user case it may
' clear rows in a local OLE DB database. It then asks RensaVanActivation to deactivate and ends
' the program on a recognised reply. Upload saves any open editor holding the same screenplay,
' loads that screenplay's serialized DataSet file, flattens its tables into a tagged text
' document, and sends the document's UTF-8 bytes through RensaVanActivation.UploadFromWindows.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Text
Imports System.Data.OleDb
Imports MovieBoard.com.calvelio.www

Partial Public Class frmMain

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFNewScreenPlay = New System.Windows.Forms.MenuItem
        Me.mnuFOpenScreenplay = New System.Windows.Forms.MenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuScreenplayDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuScreenplaytoText = New System.Windows.Forms.MenuItem
        Me.mnuScreenplayExport = New System.Windows.Forms.MenuItem
        Me.mnuScreenplayImport = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuFExportForMac = New System.Windows.Forms.MenuItem
        Me.mnuFImportFromMac = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuImportFromFinalDraftAvid = New System.Windows.Forms.MenuItem
        Me.mnuExportToFinalDraft = New System.Windows.Forms.MenuItem
        Me.menuExportToFinalDraft8 = New System.Windows.Forms.MenuItem
        Me.menuImportFromFinalDraft8 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuUploadForiPhone = New System.Windows.Forms.MenuItem
        Me.mnuDownloadFromiPhone = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuFExit = New System.Windows.Forms.MenuItem
        Me.mnuPreferences = New System.Windows.Forms.MenuItem
        Me.mnuSceneCardColors = New System.Windows.Forms.MenuItem
        Me.mnuAutoTips = New System.Windows.Forms.MenuItem
        Me.menuSetAutoSaveInterval = New System.Windows.Forms.MenuItem
        Me.menuFileLocation = New System.Windows.Forms.MenuItem
        Me.menuForceNewLocation = New System.Windows.Forms.MenuItem
        Me.mnuScreenplays = New System.Windows.Forms.MenuItem
        Me.mnuScreenplay1 = New System.Windows.Forms.MenuItem
        Me.mnuScreenplay2 = New System.Windows.Forms.MenuItem
        Me.mnuScreenplay3 = New System.Windows.Forms.MenuItem
        Me.mnuScreenplay4 = New System.Windows.Forms.MenuItem
        Me.mnuScreenplay5 = New System.Windows.Forms.MenuItem
        Me.mnuScreenplay6 = New System.Windows.Forms.MenuItem
        Me.mnuAllScreenplays = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuTutorial = New System.Windows.Forms.MenuItem
        Me.mnuUserGuide = New System.Windows.Forms.MenuItem
        Me.mnuWhatsNew = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuCheckForUpdates = New System.Windows.Forms.MenuItem
        Me.menuUpdateLicenseQuantity = New System.Windows.Forms.MenuItem
        Me.mnuDeactivate = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.lsvScreenplays = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.dlgFile = New System.Windows.Forms.SaveFileDialog
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuPreferences, Me.mnuScreenplays, Me.mnuHelp})
        Me.mnuFile.Index = 0
        Me.mnuFile.Text = "&File"
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFNewScreenPlay, Me.mnuFOpenScreenplay, Me.mnuFileSaveAs, Me.mnuScreenplayDelete, Me.MenuItem1, Me.mnuScreenplaytoText, Me.mnuScreenplayExport, Me.mnuScreenplayImport, Me.MenuItem2, Me.mnuFExportForMac, Me.mnuFImportFromMac, Me.MenuItem3, Me.mnuImportFromFinalDraftAvid, Me.mnuExportToFinalDraft, Me.menuExportToFinalDraft8, Me.menuImportFromFinalDraft8, Me.MenuItem5, Me.mnuUploadForiPhone, Me.mnuDownloadFromiPhone, Me.MenuItem6, Me.mnuFExit})
        Me.mnuFNewScreenPlay.Index = 0
        Me.mnuFNewScreenPlay.Text = "&New Screenplay"
        Me.mnuFOpenScreenplay.Index = 1
        Me.mnuFOpenScreenplay.Text = "&Open Screenplay"
        Me.mnuFileSaveAs.Index = 2
        Me.mnuFileSaveAs.Text = "Save &As..."
        Me.mnuScreenplayDelete.Index = 3
        Me.mnuScreenplayDelete.Text = "&Delete Screenplay"
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        Me.mnuScreenplaytoText.Index = 5
        Me.mnuScreenplaytoText.Text = "Export to &Text..."
        Me.mnuScreenplayExport.Index = 6
        Me.mnuScreenplayExport.Text = "&Export Screenplay..."
        Me.mnuScreenplayImport.Index = 7
        Me.mnuScreenplayImport.Text = "&Import Screenplay..."
        Me.MenuItem2.Index = 8
        Me.MenuItem2.Text = "-"
        Me.mnuFExportForMac.Index = 9
        Me.mnuFExportForMac.Text = "Export for &Mac..."
        Me.mnuFImportFromMac.Index = 10
        Me.mnuFImportFromMac.Text = "Import from Ma&c..."
        Me.MenuItem3.Index = 11
        Me.MenuItem3.Text = "-"
        Me.mnuImportFromFinalDraftAvid.Index = 12
        Me.mnuImportFromFinalDraftAvid.Text = "Import from Final Draft/Avid Text..."
        Me.mnuExportToFinalDraft.Index = 13
        Me.mnuExportToFinalDraft.Text = "Export to Final Draft..."
        Me.menuExportToFinalDraft8.Index = 14
        Me.menuExportToFinalDraft8.Text = "Export to Final Draft 8..."
        Me.menuImportFromFinalDraft8.Index = 15
        Me.menuImportFromFinalDraft8.Text = "Import from Final Draft 8..."
        Me.MenuItem5.Index = 16
        Me.MenuItem5.Text = "-"
        Me.mnuUploadForiPhone.Index = 17
        Me.mnuUploadForiPhone.Text = "&Upload for iPhone"
        Me.mnuDownloadFromiPhone.Index = 18
        Me.mnuDownloadFromiPhone.Text = "Do&wnload from iPhone"
        Me.MenuItem6.Index = 19
        Me.MenuItem6.Text = "-"
        Me.mnuFExit.Index = 20
        Me.mnuFExit.Text = "E&xit"
        Me.mnuPreferences.Index = 1
        Me.mnuPreferences.Text = "&Preferences"
        Me.mnuPreferences.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSceneCardColors, Me.mnuAutoTips, Me.menuSetAutoSaveInterval, Me.menuFileLocation, Me.menuForceNewLocation})
        Me.mnuSceneCardColors.Index = 0
        Me.mnuSceneCardColors.Text = "Scene Card &Colors..."
        Me.mnuAutoTips.Index = 1
        Me.mnuAutoTips.Text = "&Auto Tips"
        Me.menuSetAutoSaveInterval.Index = 2
        Me.menuSetAutoSaveInterval.Text = "Auto-&Save Interval..."
        Me.menuFileLocation.Index = 3
        Me.menuFileLocation.Text = "&File Location..."
        Me.menuForceNewLocation.Index = 4
        Me.menuForceNewLocation.Text = "Force &New Location..."
        Me.mnuScreenplays.Index = 2
        Me.mnuScreenplays.Text = "&Screenplays"
        Me.mnuScreenplays.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuScreenplay1, Me.mnuScreenplay2, Me.mnuScreenplay3, Me.mnuScreenplay4, Me.mnuScreenplay5, Me.mnuScreenplay6, Me.mnuAllScreenplays})
        Me.mnuScreenplay1.Index = 0
        Me.mnuScreenplay1.Tag = 1
        Me.mnuScreenplay1.Visible = False
        Me.mnuScreenplay2.Index = 1
        Me.mnuScreenplay2.Tag = 2
        Me.mnuScreenplay2.Visible = False
        Me.mnuScreenplay3.Index = 2
        Me.mnuScreenplay3.Tag = 3
        Me.mnuScreenplay3.Visible = False
        Me.mnuScreenplay4.Index = 3
        Me.mnuScreenplay4.Tag = 4
        Me.mnuScreenplay4.Visible = False
        Me.mnuScreenplay5.Index = 4
        Me.mnuScreenplay5.Tag = 5
        Me.mnuScreenplay5.Visible = False
        Me.mnuScreenplay6.Index = 5
        Me.mnuScreenplay6.Tag = 6
        Me.mnuScreenplay6.Visible = False
        Me.mnuAllScreenplays.Index = 6
        Me.mnuAllScreenplays.Text = "&All Screenplays"
        Me.mnuHelp.Index = 3
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTutorial, Me.mnuUserGuide, Me.mnuWhatsNew, Me.MenuItem4, Me.mnuCheckForUpdates, Me.menuUpdateLicenseQuantity, Me.mnuDeactivate, Me.MenuItem7, Me.mnuAbout})
        Me.mnuTutorial.Index = 0
        Me.mnuTutorial.Text = "&Tutorial"
        Me.mnuUserGuide.Index = 1
        Me.mnuUserGuide.Text = "&User Guide"
        Me.mnuWhatsNew.Index = 2
        Me.mnuWhatsNew.Text = "&What's New"
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        Me.mnuCheckForUpdates.Index = 4
        Me.mnuCheckForUpdates.Text = "&Check for Updates"
        Me.menuUpdateLicenseQuantity.Index = 5
        Me.menuUpdateLicenseQuantity.Text = "Update &License Quantity"
        Me.mnuDeactivate.Index = 6
        Me.mnuDeactivate.Text = "&Deactivate this Computer"
        Me.MenuItem7.Index = 7
        Me.MenuItem7.Text = "-"
        Me.mnuAbout.Index = 8
        Me.mnuAbout.Text = "&About"
        Me.menuUpdateLicenseQuantity.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Screenplays"
        '
        'lsvScreenplays
        '
        Me.lsvScreenplays.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvScreenplays.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lsvScreenplays.FullRowSelect = True
        Me.lsvScreenplays.HideSelection = False
        Me.lsvScreenplays.Location = New System.Drawing.Point(15, 28)
        Me.lsvScreenplays.MultiSelect = False
        Me.lsvScreenplays.Name = "lsvScreenplays"
        Me.lsvScreenplays.Size = New System.Drawing.Size(560, 300)
        Me.lsvScreenplays.SmallImageList = Me.ImageList1
        Me.lsvScreenplays.TabIndex = 0
        Me.lsvScreenplays.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Title"
        Me.ColumnHeader1.Width = 400
        Me.ColumnHeader2.Text = "Date"
        Me.ColumnHeader2.Width = 140
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(500, 338)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(75, 23)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "E&xit"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 372)
        Me.Controls.Add(Me.lsvScreenplays)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.Text = "MovieBoard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

#Region "Menus"

    ''' <summary>
    ''' Has three ways out: the user cancels, the program ends after local values are cleared, or
    ''' the handler returns with stored values untouched.
    ''' </summary>
    Private Sub mnuDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuDeactivate.Click

        ' Answering No returns before anything is read or changed.
        If MessageBox.Show("Are you sure you want to deactivate this computer?", "Deactivate this Computer", MessageBoxButtons.YesNo) = _
            DialogResult.No Then Return

        Dim sSerialNumber As String = String.Empty
        Dim sActivationCode As String = String.Empty

        sSerialNumber = RensaVanMain.GetValueForProperty("SerialNumber")
        sActivationCode = RensaVanMain.GetValueForProperty("ComputerNameVersion2")

        ' Serials starting with "STCMU" take the multi-user branch; every other serial goes
        ' straight to the service call further down.
        If sSerialNumber.StartsWith("STCMU") = True Then
            ' Only a machine with both flags set clears the shared database and then falls through
            ' to the service call; a multi-user machine without them only wipes its local values
            ' and quits.
            If gbMultiUser And gbMultiUserRunningServer = True Then
                Dim smdbCmd As OleDbCommand
                Dim smdbcnMSDB As OleDbConnection
                ' The database file is expected beside the executable.
                Dim sDBPath As String = System.Windows.Forms.Application.StartupPath & "\STCMultiUser.mdb"
                smdbcnMSDB = New OleDbConnection
                smdbcnMSDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=""" & sDBPath & """;Jet OLEDB:Database Password='DB_PASSWORD_PLACEHOLDER'"
                Try
                    smdbcnMSDB.Open()
                    ' OLE DB binds ? placeholders by position, so the parameter name added next
                    ' does not matter, only its order.
                    smdbCmd = New OleDbCommand("Delete from Configuration where SerialNumber = ?", smdbcnMSDB)
                    smdbCmd.Parameters.AddWithValue("@SerialNumber", sSerialNumber)
                    Dim liResults As Long = smdbCmd.ExecuteScalar

                    ' This removes every row of ActiveClient, not just rows for this serial.
                    smdbCmd = New OleDbCommand("Delete from ActiveClient", smdbcnMSDB)
                    liResults = smdbCmd.ExecuteScalar

                    smdbcnMSDB.Close()
                Catch ex As Exception
                    ' On a database error the connection is closed if still open and the handler
                    ' returns before the service call, so the stored serial and code stay as they
                    ' were.
                    If smdbcnMSDB.State <> ConnectionState.Closed Then smdbcnMSDB.Close()
                    MessageBox.Show("Unable to deactivate at this time due to the following error: " & ex.Message, "Deactivate this Computer", MessageBoxButtons.OK)
                    Return
                End Try
            Else
                ' Clears ActivationCodeVersion2, while the code sent to the service was read from
                ' ComputerNameVersion2 above.
                RensaVanMain.SetValueForProperty("SerialNumber", "")
                RensaVanMain.SetValueForProperty("ActivationCodeVersion2", "")
                ' The End statement that follows stops the whole application at once.
                MessageBox.Show("This computer has been deactivated.", "Deactivate this Computer", MessageBoxButtons.OK)
                End
            End If
        End If

        Dim objActivation As New RensaVanActivation
        ' Dim sParams(7) makes eight slots; only indexes 0 to 2 are filled and the rest stay
        ' Nothing.
        Dim sParams(7) As String
        sParams(0) = "APP_ID_PLACEHOLDER" 'App ID
        sParams(1) = sSerialNumber
        sParams(2) = sActivationCode

        Dim sResults As String = String.Empty
        Try
            sResults = objActivation.DeactivateV2(sParams)
            ' Two replies count as deactivated, INVALIDACTIVATIONCODE as well as
            ' DEACTIVATIONSUCCESSFUL; both wipe the local values and end the program.
            If sResults = "INVALIDACTIVATIONCODE" Or _
               sResults = "DEACTIVATIONSUCCESSFUL" Then
                RensaVanMain.SetValueForProperty("SerialNumber", "")
                RensaVanMain.SetValueForProperty("ActivationCodeVersion2", "")
                MessageBox.Show("This computer has been deactivated.", "Deactivate this Computer", MessageBoxButtons.OK)
                End
            Else
                ' Any other reply returns without a message and leaves the stored values in place.
                Exit Sub
            End If
        Catch ex As Exception
            ' If the call throws, local values are kept, but any database rows deleted in the
            ' multi-user branch stay deleted.
            MessageBox.Show("Unable to fully deactivate this computer at this time due to the following error: " & ex.Message, "Deactivate this Computer", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub mnuUploadForiPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUploadForiPhone.Click
        ' Demo mode blocks the upload before any file is read.
        If gbDemo Then
            MessageBox.Show("Tranferring screenplays to and from your iPhone requires the full version of RensaVan. You can purchase it at www.screenwriting-tools.example.", "Download from iPhone", MessageBoxButtons.OK)
            Return
        End If

        Dim sDataPath As String = String.Empty

        ' Everything below uses SelectedItems(0); MultiSelect is off, so this is the only selected
        ' row, and its Tag holds the screenplay ID.
        If lsvScreenplays.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a screenplay to upload.", "Upload for the iPhone")
            Return
        End If

        ' The progress form starts at 0, moves to 50 before the service call and is closed before
        ' the result message.
        Dim statusForm As New frmStatus
        statusForm.lblMessage.Text = "Preparing " & lsvScreenplays.SelectedItems(0).Text
        statusForm.pb.Value = 0
        statusForm.pb.Maximum = 100
        statusForm.Show()
        statusForm.Refresh()

        Dim bSaved As Boolean
        ' If an open frmMovieBoard shows this screenplay with unsaved changes, it is saved first
        ' so the file read below holds the edits; the loop stops at the first matching form.
        For Each frm As Form In Application.OpenForms
            If TypeOf (frm) Is frmMovieBoard Then
                If CType(frm, frmMovieBoard).ScreenPlayID = Me.lsvScreenplays.SelectedItems(0).Tag Then
                    If CType(frm, frmMovieBoard).IChanged = True Then
                        bSaved = CType(frm, frmMovieBoard).SaveScreenPlay
                    End If
                    Exit For
                End If
            End If
        Next

        Dim sDB As String
        Dim sResults As String = String.Empty

        Dim ds As DataSet
        Dim xmlSer As XmlSerializer
        Dim xmlR As StreamReader

        xmlSer = New XmlSerializer(GetType(DataSet))
        ' The file name is built from the Tag, e.g. Tag 7 gives RensaVanScreenPlay7.stc under the
        ' database path.
        sDB = RensaVanMain.GetDatabasePath & "RensaVanScreenPlay" & Me.lsvScreenplays.SelectedItems(0).Tag & ".stc"
        xmlR = New StreamReader(sDB)
        Try
            ds = xmlSer.Deserialize(xmlR)
        Finally
            ' The reader is closed whether or not deserialization succeeds.
            xmlR.Close()
        End Try

        'get screenplay info
        Dim tbl As DataTable = ds.Tables("tblScreenPlay")
        ' Requires at least one row in tblScreenPlay; only the first row is used.
        Dim dr As DataRow = tbl.Rows(0)

        Dim sUploadDocument As String = ""

        ' The document has no single root element; it is a run of top-level tags starting with
        ' platform and version.
        sUploadDocument &= "<PLATFORM>WINDOWS</PLATFORM><VERSION>" & String.Format("Version {0}",
                My.Application.Info.Version.ToString) & "</VERSION>"

        ' Owner and review fields are always sent empty from this side.
        sUploadDocument &= "<OWNERSERIALNUMBER></OWNERSERIALNUMBER><OWNERFIRSTNAME></OWNERFIRSTNAME><OWNERLASTNAME></OWNERLASTNAME><RETURNDESTINATION></RETURNDESTINATION><REVIEWTYPE></REVIEWTYPE>"

        sUploadDocument &= "<COLORLEGEND>"
        ' The legend comes from application-wide data, not the screenplay file, so every upload
        ' carries the same color list in table row order.
        Dim tblLegend As DataTable = RensaVanMain.dbApplication.Tables("tblLegend")
        Dim iColorIndex As Integer = -1
        For Each drLegend As DataRow In tblLegend.Rows
            iColorIndex += 1
            sUploadDocument &= "<COLORCODE>"
            ' Color is stored as an ARGB integer; each channel is divided by 255 to get 0 to 1,
            ' e.g. R 255 gives 1 and R 128 gives about 0.50196. ToString uses the current culture,
            ' so the decimal separator can vary.
            sUploadDocument &= "<RED>" & CDbl(System.Drawing.Color.FromArgb(drLegend("Color")).R / 255).ToString & "</RED>"
            sUploadDocument &= "<GREEN>" & CDbl(System.Drawing.Color.FromArgb(drLegend("Color")).G / 255).ToString & "</GREEN>"
            sUploadDocument &= "<BLUE>" & CDbl(System.Drawing.Color.FromArgb(drLegend("Color")).B / 255).ToString & "</BLUE>"
            sUploadDocument &= "<ALPHA>" & CDbl(System.Drawing.Color.FromArgb(drLegend("Color")).A / 255).ToString & "</ALPHA>"
            sUploadDocument &= "</COLORCODE>"
        Next
        sUploadDocument &= "</COLORLEGEND>"


        ' Appending "" turns a DBNull value into an empty string before StripChar is called with
        ' 13.
        sUploadDocument &= "<TITLE>" & StripChar(13, dr("Title") & "") & "</TITLE>"
        sUploadDocument &= "<LOGLINE>" & StripChar(13, dr("LogLine") & "") & "</LOGLINE>"
        ' Genre, FormWidth and PageCount are written as they are, without StripChar.
        sUploadDocument &= "<GENRE>" & dr("Genre") & "</GENRE>"
        sUploadDocument &= "<FORMWIDTH>" & dr("FormWidth") & "</FORMWIDTH>"
        sUploadDocument &= "<BEAT1>" & StripChar(13, dr("Beat1") & "") & "</BEAT1>"
        sUploadDocument &= "<BEAT2>" & StripChar(13, dr("Beat2") & "") & "</BEAT2>"
        sUploadDocument &= "<BEAT3>" & StripChar(13, dr("Beat3") & "") & "</BEAT3>"
        sUploadDocument &= "<BEAT4>" & StripChar(13, dr("Beat4") & "") & "</BEAT4>"
        sUploadDocument &= "<BEAT5>" & StripChar(13, dr("Beat5") & "") & "</BEAT5>"
        sUploadDocument &= "<BEAT6>" & StripChar(13, dr("Beat6") & "") & "</BEAT6>"
        sUploadDocument &= "<BEAT7>" & StripChar(13, dr("Beat7") & "") & "</BEAT7>"
        sUploadDocument &= "<BEAT8>" & StripChar(13, dr("Beat8") & "") & "</BEAT8>"
        sUploadDocument &= "<BEAT9>" & StripChar(13, dr("Beat9") & "") & "</BEAT9>"
        sUploadDocument &= "<BEAT10>" & StripChar(13, dr("Beat10") & "") & "</BEAT10>"
        sUploadDocument &= "<BEAT11>" & StripChar(13, dr("Beat11") & "") & "</BEAT11>"
        sUploadDocument &= "<BEAT12>" & StripChar(13, dr("Beat12") & "") & "</BEAT12>"
        sUploadDocument &= "<BEAT13>" & StripChar(13, dr("Beat13") & "") & "</BEAT13>"
        sUploadDocument &= "<BEAT14>" & StripChar(13, dr("Beat14") & "") & "</BEAT14>"
        sUploadDocument &= "<BEAT15>" & StripChar(13, dr("Beat15") & "") & "</BEAT15>"
        sUploadDocument &= "<GENERALNOTES>" & StripChar(13, dr("GeneralNotes") & "") & "</GENERALNOTES>"
        sUploadDocument &= "<PAGECOUNT>" & dr("PageCount") & "</PAGECOUNT>"

        sUploadDocument &= "<SCENECARDS>"
        Dim tblCards As DataTable = ds.Tables("tblSceneCard")
        ' One SCENECARD element per row, in table order.
        For Each drcard As DataRow In tblCards.Rows
            sUploadDocument &= "<SCENECARD><SCENECARDID>" & drcard("SceneCardID") & "</SCENECARDID>"
            sUploadDocument &= "<HEADING>" & StripChar(13, drcard("Heading") & "") & "</HEADING>"
            sUploadDocument &= "<DESCRIPTION>" & StripChar(13, drcard("Description") & "") & "</DESCRIPTION>"
            sUploadDocument &= "<NOTES>" & StripChar(13, drcard("Notes") & "") & "</NOTES>"
            sUploadDocument &= "<SCRIPT>"

            Dim sScript As String = drcard("Script") & ""

            If sScript.Trim.Length > 0 Then
                Dim sScriptLines() As String
                ' Splitting on CR and LF separately turns "A" & vbCrLf & "B" into "A", "" and "B";
                ' blank pieces are dropped by the check below.
                sScriptLines = sScript.Split(ControlChars.Cr, ControlChars.Lf)
                Dim sScriptLine As String

                For Each sScriptLine In sScriptLines
                    If sScriptLine.Trim.Length > 0 Then
                        While sScriptLine.StartsWith(vbCr) : sScriptLine = sScriptLine.Remove(0, 1) : End While
                        While sScriptLine.StartsWith(vbLf) : sScriptLine = sScriptLine.Remove(0, 1) : End While

                        While sScriptLine.EndsWith(vbCr) : sScriptLine = sScriptLine.Remove(sScriptLine.Length - 1, 1) : End While
                        While sScriptLine.EndsWith(vbLf) : sScriptLine = sScriptLine.Remove(sScriptLine.Length - 1, 1) : End While

                        ' Two leading tabs give "-" plus the text and one CR, e.g. two tabs then
                        ' "JOHN" gives "-JOHN"; one tab gives "--" plus the text and two CRs; an
                        ' untabbed line keeps its text and gets two CRs.
                        If sScriptLine.Substring(0, 1) = vbTab AndAlso sScriptLine.Substring(1, 1) = vbTab Then
                            Dim sTabbed As String
                            While sScriptLine.StartsWith(vbTab) : sScriptLine = sScriptLine.Remove(0, 1) : End While
                            sTabbed = "-" & sScriptLine & vbCr
                            sUploadDocument &= sTabbed
                        ElseIf sScriptLine.Substring(0, 1) = vbTab Then
                            Dim sTabbed As String
                            While sScriptLine.StartsWith(vbTab) : sScriptLine = sScriptLine.Remove(0, 1) : End While
                            sTabbed = "--" & sScriptLine & vbCr & vbCr
                            sUploadDocument &= sTabbed
                        Else
                            Dim sTabbed As String = sScriptLine
                            sTabbed &= vbCr & vbCr
                            sUploadDocument &= sTabbed
                        End If
                    End If
                Next
            End If

            sUploadDocument &= "</SCRIPT>"
            sUploadDocument &= "<EMOTIONALCHANGE>" & StripChar(13, drcard("EmotionalChange") & "") & "</EMOTIONALCHANGE>"
            sUploadDocument &= "<CONFLICT>" & StripChar(13, drcard("Conflict") & "") & "</CONFLICT>"
            sUploadDocument &= "<PAGENUMBER>" & drcard("PageNumber") & "</PAGENUMBER>"
            sUploadDocument &= "<POSITIONLEFT>" & drcard("PositionLeft") & "</POSITIONLEFT>"
            sUploadDocument &= "<POSITIONTOP>" & drcard("PositionTop") & "</POSITIONTOP>"
            sUploadDocument &= "<POSITIONWIDTH>" & drcard("PositionWidth") & "</POSITIONWIDTH>"
            sUploadDocument &= "<COLORKEY>" & drcard("ColorKey") & "</COLORKEY>"
            sUploadDocument &= "<COLORKEY2>" & drcard("ColorKey2") & "</COLORKEY2>"
            sUploadDocument &= "<COLORKEY3>" & drcard("ColorKey3") & "</COLORKEY3>"
            sUploadDocument &= "<COLORKEY4>" & drcard("ColorKey4") & "</COLORKEY4>"
            sUploadDocument &= "<COLORKEY5>" & drcard("ColorKey5") & "</COLORKEY5>"
            sUploadDocument &= "<COLORKEY6>" & drcard("ColorKey6") & "</COLORKEY6>"
            sUploadDocument &= "<POSITIONPERCENTAGE>" & drcard("PositionPercentage") & "</POSITIONPERCENTAGE>"
            sUploadDocument &= "<ONBOARD>"
            ' The OnBoard flag is written as 1 or 0.
            If drcard("OnBoard") = True Then sUploadDocument &= "1" Else sUploadDocument &= "0"
            sUploadDocument &= "</ONBOARD>"
            sUploadDocument &= "</SCENECARD>"
        Next
        sUploadDocument &= "</SCENECARDS>"

        sUploadDocument &= "<SETUPS>"
        ' Each setup row carries its own ID plus the scene card ID and payoff ID it links.
        Dim tblSetups As DataTable = ds.Tables("tblSceneSetup")
        For Each drSetup As DataRow In tblSetups.Rows
            sUploadDocument &= "<SETUP><SCENESETUPID>" & drSetup("SceneSetupID") & "</SCENESETUPID>"
            sUploadDocument &= "<SCENECARDID>" & drSetup("SceneCardID") & "</SCENECARDID>"
            sUploadDocument &= "<SCENESETUP>" & StripChar(13, drSetup("Setup") & "") & "</SCENESETUP>"
            sUploadDocument &= "<PAYOFFID>" & drSetup("ScenePayoffID") & "</PAYOFFID>"
            sUploadDocument &= "</SETUP>"
        Next
        sUploadDocument &= "</SETUPS>"

        sUploadDocument &= "<PAYOFFS>"
        Dim tblPayoffs As DataTable = ds.Tables("tblScenePayoff")
        For Each drPayoff As DataRow In tblPayoffs.Rows
            sUploadDocument &= "<PAYOFF><SCENEPAYOFFID>" & drPayoff("ScenePayoffID") & "</SCENEPAYOFFID>"
            sUploadDocument &= "<SCENECARDID>" & drPayoff("SceneCardID") & "</SCENECARDID>"
            sUploadDocument &= "<SCENEPAYOFF>" & StripChar(13, drPayoff("Payoff") & "") & "</SCENEPAYOFF>"
            sUploadDocument &= "</PAYOFF>"
        Next
        sUploadDocument &= "</PAYOFFS>"

        Dim sTestFileName As String
        ' Reads DataPath from the program's registry settings and adds a backslash only if one is
        ' missing, e.g. "C:\Data" becomes "C:\Data\test.txt".
        sTestFileName = GetSetting("RensaVan", "Settings", "DataPath", "")
        If sTestFileName.EndsWith("\") = False Then sTestFileName &= "\"
        sTestFileName &= "test.txt"

        ' False overwrites any earlier test.txt instead of appending to it.
        My.Computer.FileSystem.WriteAllText(sTestFileName, sUploadDocument, False)

        Dim objActivation As New RensaVanActivation
        Dim sParams(2) As String
        ' Three slots: the serial number, the file name and an unset third entry.
        sParams(0) = RensaVanMain.GetValueForProperty("SerialNumber")
        sParams(1) = "test.txt"

        Dim ioFile As FileInfo
        Dim ioReader As BinaryReader
        Dim iolng As Long
        Dim ioStream As FileStream
        Dim buffer As Byte()

        ioFile = New FileInfo(sTestFileName)
        iolng = ioFile.Length
        ioStream = New FileStream(sTestFileName, FileMode.Open, FileAccess.Read)
        ioReader = New BinaryReader(ioStream)

        Dim enc As New UTF8Encoding
        ' The bytes sent are the UTF-8 encoding of the in-memory string built above.
        buffer = enc.GetBytes(sUploadDocument)
        ioReader.Close()

        ' The progress form is redrawn at 50 before the call, which blocks the UI until the
        ' service answers.
        statusForm.lblMessage.Text = "Uploading " & lsvScreenplays.SelectedItems(0).Text
        statusForm.pb.Value = 50
        statusForm.Refresh()

        Dim sReturnValue As String
        Try
            sReturnValue = objActivation.UploadFromWindows(buffer, sParams)
        Catch ex As Exception
            ' On failure the stream and progress form are closed and the handler returns before
            ' any success message.
            ioStream.Close()
            ioStream.Dispose()
            statusForm.Close()
            MessageBox.Show("Unable to upload the screenplay at this time due to the following error: " & ex.Message, "Upload for iPhone", MessageBoxButtons.OK)
            Return
        End Try

        ioStream.Close()
        ioStream.Dispose()

        statusForm.Close()

        ' Only a reply containing INVALIDSERIALNUMBER is treated as failure; any other reply is
        ' reported as a successful upload.
        If sReturnValue.Contains("INVALIDSERIALNUMBER") Then
            MessageBox.Show("Your serial number is invalid and is required for uploading screenplays to your iPhone. Please contact customer support at tech@screenwriting-tools.example.", "Upload for iPhone", MessageBoxButtons.OK)
        Else
            MessageBox.Show("Screenplay Uploaded Successfully!", "Upload Screenplay for the iPhone", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        End Sub

#End Region    'Menus

End Class
