' Starts the application by finding the data folder, then reconciling the computer code kept in
' the registry with the one stored in the application database to decide whether activation is
' needed. When it is, a loop shows the activation form until a serial is accepted by one of
' several routes: the web service, an emailed code, a version 1 serial conversion, multi-user
' server or client setup, or demo mode. End quits the whole process on any refusal. Multi-user
' installs then claim a seat in the shared Jet database before the desktop fades, the splash form
' shows, and preferences, settings and the screenplay list load. Flags set early
' (bFirstTimeRunning, bCreateNewDatabase, bActivate, bContinueActivation, bConfirmActivation)
' carry decisions into later steps, so the order of the blocks matters.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the main form loads; every early exit uses End, which stops the whole process
    ''' rather than closing this form, so nothing after a refusal runs.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run before LoadPreferences near the end, which is keyed on My.User.Name;
        ' initializing here makes that name the logged-on Windows user.
        My.User.InitializeWithWindowsUser()

        ' An empty result is treated as the first run on this computer; otherwise the value is
        ' used as a folder ending in a separator, because file names are appended to it directly.
        Dim sKeycodeDatabasePath As String = GetDatabasePath()  'code added to store database in common data folder
        Dim bFirstTimeRunning As Boolean = False           'code added to store database in common data folder
        Dim bCreateNewDatabase As Boolean = False          'code added to store database in common data folder
        ' bActivate makes a new computer code, bContinueActivation enters the activation loop, and
        ' bConfirmActivation marks a matched version 1 activation that only needs its serial
        ' converted.
        Dim bActivate As Boolean = False
        Dim bContinueActivation As Boolean = False
        Dim bConfirmActivation As Boolean = False
        ' Holds the current computer code, a digit string read from the registry value
        ' ComputerCode or generated below; the serial checks convert it with CLng and multiply by
        ' it.
        Dim Version1ActivateApp As String = String.Empty
        Dim sVersion1Activation As String = String.Empty
        Dim sName As String = String.Empty
        Dim sRegistered As String = String.Empty
        Dim sVersion1ComputerCode As String = String.Empty
        Dim iQuantity As Long = 0
        Dim lSum As Long = 0
        Dim sActivationCode As String = String.Empty
        ' Slots sent to the activation service: 0 route tag from the activation form, 1 uppercased
        ' serial, 2 computer code, 3 to 7 first name, last name, city, state and email. Declared
        ' outside the loop so a retry can refill the form.
        Dim sInfo() As String = New String(8) {}
        ' The five serial segments, kept between passes of the activation loop so the form reopens
        ' showing what was typed.
        Dim sSerial() As String = New String(4) {}

        Dim sEmailActivationCode As String = String.Empty

        If sKeycodeDatabasePath = String.Empty Then
            bFirstTimeRunning = True   'this is the first time RensaVan has run
            ' Declining quits before anything is written; accepting forces a new code, a new
            ' database and activation.
            If Not AgreesToLicenseAgreement() Then
                'make them leave
                End
            End If
            bActivate = True
            bContinueActivation = True
            bCreateNewDatabase = True
        Else
            ' The data file name is appended straight to the folder path, which relies on that
            ' path already ending in a separator.
            gsSTCDatabaseFile = GetDatabasePath() & "RensaVanApplicationData.stc"
            ' A folder that no longer exists and a folder missing its data file are handled alike:
            ' No quits with instructions, Yes switches to building a new database and
            ' reactivating.
            If Not My.Computer.FileSystem.DirectoryExists(sKeycodeDatabasePath) Then
                Dim d As Integer = MessageBox.Show("The folder: " & sKeycodeDatabasePath & vbCrLf & "no longer exists. If your files have been moved, you could find them and recreate the folder and copy the files back into the folder or you could start over and RensaVan will create new files for you." & vbCrLf & vbCrLf & "Do you want to start from scratch (no pun intended) and recreate your data files?", _
                          "Data Files Folder Missing", MessageBoxButtons.YesNo)
                If d = System.Windows.Forms.DialogResult.No Then
                    MessageBox.Show("Recreate the folder: " & sKeycodeDatabasePath & " and copy your data files into it. Then restart RensaVan.", "Data Files Folder Missing", MessageBoxButtons.OK)
                    End
                Else
                    bCreateNewDatabase = True
                    bContinueActivation = True
                End If
            ElseIf Not My.Computer.FileSystem.FileExists(gsSTCDatabaseFile) Then
                Dim d As Integer = MessageBox.Show("The RensaVan data files cannot be found in: " & sKeycodeDatabasePath & vbCrLf & "If your files have been moved, you could find them and copy them back into the folder or you could start over and RensaVan will create new files for you." & vbCrLf & vbCrLf & "Do you want to start from scratch (no pun intended) and recreate your data files?", "Data Files Missing", MessageBoxButtons.YesNo)
                If d = System.Windows.Forms.DialogResult.No Then
                    MessageBox.Show("Recreate the folder: " & sKeycodeDatabasePath & " and copy your data files into it. Then restart RensaVan.", "Data Files Folder Missing", MessageBoxButtons.OK)
                    End
                Else
                    bCreateNewDatabase = True
                    bContinueActivation = True
                End If
            End If
            ' Registry copy of the computer code; the empty default means no code has been saved
            ' on this computer.
            Version1ActivateApp = GetSetting("RensaVan", "Settings", "ComputerCode", "")
            ' Both conditions must hold: no registry code together with a new database is treated
            ' as a fresh install needing a new code.
            If Version1ActivateApp = String.Empty And bCreateNewDatabase Then
                'this looks like a fresh install
                bActivate = True
            End If

            ' Only an existing database is checked here; a new one goes straight to activation
            ' with its flags already set.
            If Not bCreateNewDatabase Then
                'need to verify that credit card users are not using a copy on two computers before user activation has been implemented
                If sKeycodeDatabasePath.IndexOf("Apps\2.0") > 0 Then
                    ' The old folder is remembered so the files can be copied from it after the
                    ' user picks the new one.
                    Dim sSave = sKeycodeDatabasePath
                    MessageBox.Show("Your RensaVan screenplay data appears to be stored in the same location as the application." & vbCrLf _
                                    & "This could result in the loss of all of your hard work if you uninstall RensaVan." & vbCrLf _
                                    & "You will now be prompted to select a new location and your files will be copied to the new location.", "WARNING!", MessageBoxButtons.OK)
                    With dlgFileOpen
                        .CheckPathExists = True
                        .CheckFileExists = False
                        .Title = "Select and Open a New Folder"
                        ' The open dialog is used only to choose a folder; CheckFileExists is off
                        ' so a file that does not exist yet can be named, and only its folder part
                        ' is kept.
                        .FileName = "RensaVanApplicationData.stc"
                        .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                        If .ShowDialog() = DialogResult.Cancel Then
                            End
                        Else
                            sKeycodeDatabasePath = .FileName
                            ' Cuts after the last slash or backslash and keeps the separator, e.g.
                            ' D:\Scripts\a.stc becomes D:\Scripts\, so file names can be appended
                            ' directly.
                            sKeycodeDatabasePath = sKeycodeDatabasePath.Substring(0, sKeycodeDatabasePath.LastIndexOfAny("\/".ToCharArray) + 1)
                            'copy application data
                            My.Computer.FileSystem.CopyFile(sSave & "RensaVanApplicationData.stc", sKeycodeDatabasePath & "RensaVanApplicationData.stc", True)
                            'copy screenplay files
                            Dim sScreenplayFile As String
                            ' Copies each file whose full path, uppercased, contains the tested
                            ' literal, overwriting same-named files in the new folder; the
                            ' originals stay where they were.
                            For Each sScreenplayFile In My.Computer.FileSystem.GetFiles(sSave)
                                If sScreenplayFile.ToUpper.IndexOf("RENSAVANSCREENPLAY") > 0 Then
                                    My.Computer.FileSystem.CopyFile(sScreenplayFile, sKeycodeDatabasePath & sScreenplayFile.Substring(sScreenplayFile.LastIndexOfAny("\/".ToCharArray) + 1), True)
                                End If
                            Next
                            ' DataPath is saved first and gsSTCDatabaseFile is rebuilt from
                            ' GetDatabasePath afterwards, so the two are set in that order before
                            ' LoadDatabase runs.
                            SaveSetting("RensaVan", "Settings", "DataPath", sKeycodeDatabasePath)
                            gsSTCDatabaseFile = GetDatabasePath() & "RensaVanApplicationData.stc"
                        End If
                    End With
                End If

                ' A failed load ends the program, since every property read below depends on the
                ' loaded database.
                If Not LoadDatabase() Then
                    End
                End If

                ' Three stored values drive the checks: the activation scheme ("1" or "2"), the
                ' serial, and the database copy of the computer code.
                sRegistered = GetValueForProperty("ActivationVersion")
                sActivationCode = GetValueForProperty("SerialNumber")
                sVersion1ComputerCode = GetValueForProperty("ComputerNameVersion2")

                ' Reconciles the registry and database copies of the computer code: an empty copy
                ' is filled from the other, both empty means a new code plus activation, and two
                ' different codes clear the stored activation.
                If Version1ActivateApp <> String.Empty And sVersion1ComputerCode = String.Empty Then
                    sVersion1ComputerCode = Version1ActivateApp
                    If Not SetValueForProperty("ComputerNameVersion2", Version1ActivateApp) Then
                        'something went wrong be sure user can continue without saving computer id for version 1 computer code
                    End If
                ElseIf Version1ActivateApp = String.Empty And sVersion1ComputerCode <> String.Empty Then
                    Version1ActivateApp = sVersion1ComputerCode
                    SaveSetting("RensaVan", "Settings", "ComputerCode", Version1ActivateApp)
                ElseIf Version1ActivateApp <> String.Empty And sVersion1ComputerCode <> String.Empty Then
                    ' Different codes blank the serial and the version 2 code, set the scheme to
                    ' "2" and force the activation loop.
                    If Version1ActivateApp <> sVersion1ComputerCode Then
                        sRegistered = "2"
                        sActivationCode = String.Empty
                        sName = String.Empty
                        SetValueForProperty("ActivationVersion", "2")
                        SetValueForProperty("ActivationCodeVersion2", "")
                        SetValueForProperty("SerialNumber", "")
                        bContinueActivation = True
                    End If
                ElseIf Version1ActivateApp = String.Empty And sVersion1ComputerCode = String.Empty Then
                    ' Neither copy exists, so a new computer code is generated and activation is
                    ' required.
                    bActivate = True
                    bContinueActivation = True
                End If
                'treat all as version 2
                If Not bContinueActivation Then
                    'version 1 activation is ID style
                    If sRegistered = "1" Then
                        ' A version 1 activation is stored as the disguised computer name joined
                        ' to the disguised serial; the same string is rebuilt here and compared.
                        sVersion1Activation = GetValueForProperty("ActivationCode")
                        ' A mismatch clears the activation as above; a match upgrades the scheme
                        ' to "2" and sets bConfirmActivation so the loop only asks for the version
                        ' 2 serial matching the old one.
                        If ToolKitNET.DisguiseIt(My.Computer.Name) & ToolKitNET.DisguiseIt(sActivationCode) <> sVersion1Activation Then
                            sRegistered = "2"
                            sActivationCode = String.Empty
                            sName = String.Empty
                            SetValueForProperty("ActivationVersion", "2")
                            SetValueForProperty("ActivationCodeVersion2", "")
                            SetValueForProperty("SerialNumber", "")
                            bContinueActivation = True
                        Else
                            sRegistered = "2"
                            SetValueForProperty("ActivationVersion", "2")
                            bConfirmActivation = True
                            bContinueActivation = True
                        End If
                    ElseIf sRegistered = "2" Then
                        ' Version 2 check: the stored ActivationCodeVersion2 must equal the
                        ' computer code times the sum of the serial's character codes. E.g. serial
                        ' "AB" gives 65 + 66 = 131, and with computer code 1000 the expected value
                        ' is 131000.
                        iQuantity = 0
                        sName = GetValueForProperty("ActivationCodeVersion2")
                        'compare
                        For i As Integer = 0 To sActivationCode.Length - 1
                            iQuantity += Asc(sActivationCode.Substring(i, 1))
                        Next
                        lSum = CLng(Version1ActivateApp) * iQuantity
                        ' On a mismatch only the serial and activation code are blanked;
                        ' ActivationVersion stays "2".
                        If sName <> lSum.ToString Then
                            SetValueForProperty("ActivationCodeVersion2", "")
                            SetValueForProperty("SerialNumber", "")
                            bContinueActivation = True
                        End If
                    End If
                End If
            End If
        End If


        ' A new code is generated only when bActivate was set by a first run, a fresh install or
        ' two empty copies.
        If bActivate Then
            Dim dtmNow As DateTime = Now
            ' Two-digit year, month and day are added as numbers rather than joined as text.
            Dim l As Long = Val(dtmNow.Year.ToString.Substring(2, 2)) + dtmNow.Month + dtmNow.Day
            ' Digits are joined in the order sum, minute, second, hour, millisecond; e.g. a sum of
            ' 42 at 14:07:09.005 gives 42070914005.
            Version1ActivateApp = l.ToString & Format(dtmNow.Minute, "00") & Format(dtmNow.Second, "00") & Format(dtmNow.Hour, "00") & Format(dtmNow.Millisecond, "000")
            'saving a computer code in the registry to verify that no other copies are installed that should not be. This
            'code is saved in the db but saved to the registry each time the app is opened. Any difference between the
            'database code and the registry code results in a duplicate installation and the unregistered version will open.
            SaveSetting("RensaVan", "Settings", "ComputerCode", Version1ActivateApp)
        End If

        ' Stays in the loop until a route succeeds with Exit While; each Continue While reopens
        ' the form holding the previous entries, and Cancel or a fatal refusal ends the program.
        If bContinueActivation Then
            ' Each pass creates a fresh activation form, so nothing carries over from a previous
            ' pass except the sSerial and sInfo arrays.
            While True

                'collect or get activation code and sn
                Dim f As New frmActivation

                ' Refills the form from the previous pass; on the first pass the array slots are
                ' Nothing, so the boxes start empty.
                f.txtSerialNumber.Text = sSerial(0)
                f.txtSN2.Text = sSerial(1)
                f.txtSN3.Text = sSerial(2)
                f.txtSN4.Text = sSerial(3)
                f.txtSN5.Text = sSerial(4)

                f.txtFirstName.Text = sInfo(3)
                f.txtLastName.Text = sInfo(4)
                f.txtCity.Text = sInfo(5)
                f.txtState.Text = sInfo(6)
                f.txtEmail.Text = sInfo(7)

                ' Cancel quits; any other result goes on to read the fields.
                If f.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                    'quit application
                    End
                End If

                ' gbDemo is read right after the dialog closes; in demo mode only the route tag is
                ' kept and the serial is blanked, which leads to the demo branch below.
                If Not gbDemo Then
                    sInfo(0) = f.Tag
                    ' Tag 6 marks the email route, whose serial comes from a separate set of five
                    ' boxes; every other tag uses the main serial boxes.
                    If f.Tag = 6 Then      'process came from email activation with newer activation concept and algorithm
                        sInfo(1) = f.txtEmailSerialNumber.Text & f.txtEmailSerial2.Text & f.txtEmailSerial3.Text & f.txtEmailSerial4.Text & f.txtEmailSerial5.Text
                        sSerial(0) = f.txtEmailSerialNumber.Text
                        sSerial(1) = f.txtEmailSerial2.Text
                        sSerial(2) = f.txtEmailSerial3.Text
                        sSerial(3) = f.txtEmailSerial4.Text
                        sSerial(4) = f.txtEmailSerial5.Text
                    Else
                        sInfo(1) = f.txtSerialNumber.Text & f.txtSN2.Text & f.txtSN3.Text & f.txtSN4.Text & f.txtSN5.Text
                        sSerial(0) = f.txtSerialNumber.Text
                        sSerial(1) = f.txtSN2.Text
                        sSerial(2) = f.txtSN3.Text
                        sSerial(3) = f.txtSN4.Text
                        sSerial(4) = f.txtSN5.Text
                    End If

                    ' Uppercased so the STCMU prefix test and the character-code sums below give
                    ' the same result whatever case was typed.
                    sInfo(1) = sInfo(1).ToUpper
                    ' The computer code travels to the service alongside the serial.
                    sInfo(2) = Version1ActivateApp
                    sInfo(3) = f.txtFirstName.Text
                    sInfo(4) = f.txtLastName.Text
                    sInfo(5) = f.txtCity.Text
                    sInfo(6) = f.txtState.Text
                    sInfo(7) = f.txtEmail.Text
                    ' The code typed for email activation; only the tag 6 branches read it.
                    sEmailActivationCode = f.txtActivationCode.Text
                Else
                    sInfo(0) = f.Tag
                    sInfo(1) = String.Empty
                End If

                ' Drops the form reference; every value needed was copied out above.
                f = Nothing

                ' Serials beginning with STCMU take the multi-user route: server setup if the
                ' program runs from a local fixed drive, client setup otherwise.
                If sInfo(1).StartsWith("STCMU") Then

                    ' isLocal stays False for a UNC startup path beginning with \\, which sends
                    ' this computer to client setup.
                    Dim isLocal As Boolean = False
                    MessageBox.Show("Application startup path = " & Application.StartupPath)
                    If Not Application.StartupPath.StartsWith("\\") Then
                        For Each d As DriveInfo In My.Computer.FileSystem.Drives
                            MessageBox.Show("A drive: name = " & d.Name & " type = " & d.DriveType)
                            ' Drive names are roots such as C:\, so that many leading characters
                            ' of the program folder are compared; only fixed drives count as
                            ' local.
                            If d.Name = My.Application.Info.DirectoryPath.Substring(0, d.Name.Length) AndAlso d.DriveType = IO.DriveType.Fixed Then
                                MessageBox.Show("The drive is local")
                                isLocal = True
                                Exit For
                            End If
                        Next
                    End If

                    If isLocal Then
                        ' Answering No on a local drive quits, since server setup has to be run on
                        ' the server.
                        If MessageBox.Show("Is this the server from which clients will run RensaVan?", "Multi-User Server", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                            MessageBox.Show("You will need to start RensaVan on the server in order to properly configure your activation.", "Multi-User Server", MessageBoxButtons.OK)
                            End
                        Else
                            Try
                                Dim StcMultiUserReUsable As Boolean = False
                                ' The service client is created before the route is chosen; an
                                ' exception anywhere in this Try shows the connection message and
                                ' reopens the form.
                                Dim o As New com.calvelio.www.RensaVanActivation
                                Select Case sInfo(0)
                                    Case "6"
                                        ' A trailing -R in any letter case marks a reusable code;
                                        ' the R and dash are then trimmed from the end.
                                        If sEmailActivationCode.ToUpper.EndsWith("-R") Then
                                            StcMultiUserReUsable = True
                                            sEmailActivationCode = sEmailActivationCode.TrimEnd("R")
                                            sEmailActivationCode = sEmailActivationCode.TrimEnd("-")
                                        End If
                                        ' The multi-user email code holds two parts split at the
                                        ' first bar: e.g. "161654|436825" gives code 161654 and
                                        ' second part 436825.
                                        Dim sEmailName As String = sEmailActivationCode.Substring(sEmailActivationCode.IndexOf("|"))
                                        sEmailName = sEmailName.Trim("|")
                                        sEmailActivationCode = sEmailActivationCode.Substring(0, sEmailActivationCode.IndexOf("|"))
                                        sEmailActivationCode = sEmailActivationCode.Trim("|")
                                        'compare activation code to serial number
                                        iQuantity = 0
                                        For i As Integer = 0 To sInfo(1).Length - 1
                                            iQuantity += Asc(sInfo(1).Substring(i, 1))
                                        Next
                                        ' Same rule as the startup check: computer code times the
                                        ' sum of the serial's character codes must equal the first
                                        ' part.
                                        lSum = CLng(Version1ActivateApp) * iQuantity
                                        If sEmailActivationCode <> lSum.ToString Then
                                            MessageBox.Show("The Activation Code you entered is incorrect.", "Email Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            ' A wrong code reopens the form with the entries kept.
                                            Continue While
                                        Else
                                            ' Rejoins the two parts so sName has the same
                                            ' code|number shape as a service reply and goes
                                            ' through the same handling below.
                                            sName = sEmailActivationCode & "|" & sEmailName
                                        End If
                                    Case Else
                                        ' For other routes the service returns either an error
                                        ' word or a value of the form code|number.
                                        sName = o.ActivateV2(sInfo)
                                End Select
                                Select Case sName
                                    Case "INVALIDACTIVATIONCODE"
                                        MessageBox.Show("You have entered an invalid Serial Number.", "Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Continue While
                                    Case "ALLACTIVATIONSUSED"
                                        MessageBox.Show("Sorry but all of your activations have been used.", "Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Continue While
                                    Case Else
                                        ' The number after the bar is divided by 87365 and the
                                        ' quotient rounded into a Long, e.g. 436825 / 87365 = 5;
                                        ' this becomes the seat count written to Configuration.
                                        ' sName keeps only the part before the bar, e.g. 161654.
                                        Dim l As Long = CLng(sName.Substring(sName.IndexOf("|") + 1)) / 87365
                                        sName = sName.Substring(0, sName.IndexOf("|"))
                                        ' A server's new database is put in the program folder,
                                        ' which is where client setup later looks for the data
                                        ' file.
                                        If bCreateNewDatabase Then
                                            sKeycodeDatabasePath = Application.StartupPath
                                            If Not sKeycodeDatabasePath.EndsWith("\") Then
                                                sKeycodeDatabasePath += "\"
                                            End If
                                            SaveSetting("RensaVan", "Settings", "DataPath", sKeycodeDatabasePath)
                                            gsSTCDatabaseFile = GetDatabasePath() & "RensaVanApplicationData.stc"
                                            If Not LoadDatabase() Then
                                                End
                                            End If
                                        End If

                                        ' Stores the serial and the activation code in the
                                        ' application database.
                                        SetValueForProperty("SerialNumber", sInfo(1))
                                        SetValueForProperty("ActivationCodeVersion2", sName)
                                        ' A reusable email code counts as registered, just like
                                        ' route 2.
                                        If sInfo(0) = "6" And StcMultiUserReUsable Then
                                            sInfo(0) = "2"
                                        End If
                                        ' Tag 1 is promoted to "2" only when the service confirms
                                        ' the serial as registered for version 2.
                                        If sInfo(0) = "1" Then       'was version 1 user
                                            If o.VerifyRegistrationVersion2(sInfo(1)) Then
                                                sInfo(0) = "2"
                                            End If
                                        End If
                                        ' Only routes ending as "2" set Registered to 1;
                                        ' gbRegistered is read from it after the splash screen.
                                        If sInfo(0) = "2" Then
                                            'was version 1 or version 2 registered user
                                            SetValueForProperty("Registered", "1")
                                        End If
                                        SetValueForProperty("ActivationVersion", "2")
                                        SetValueForProperty("ComputerNameVersion2", Version1ActivateApp)

                                        'save the configuration to the server
                                        Dim sDatabaseFile As String = Application.StartupPath & "\STCMultiUser.mdb"
                                        ' STCMultiUser.mdb in the program folder holds the seat
                                        ' count per serial in Configuration and the clients in use
                                        ' in ActiveClient.
                                        Dim oleDBCon As New OleDbConnection
                                        oleDBCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=""" & sDatabaseFile & """;Jet OLEDB:Database Password='DATABASE_PASSWORD'"
                                        Try
                                            oleDBCon.Open()
                                            ' The serial is a positional ? parameter; the insert
                                            ' and the update each have exactly one ?, so the same
                                            ' parameter serves whichever text is chosen.
                                            Dim oleDBCmd As New OleDbCommand("select count(*) from Configuration where SerialNumber = ?", oleDBCon)
                                            oleDBCmd.Parameters.AddWithValue("@SerialNumber", sInfo(1))
                                            Dim l2 As Long = oleDBCmd.ExecuteScalar
                                            ' A count of 0 inserts a row with the seat count;
                                            ' otherwise that serial's Quantity is replaced.
                                            If l2 = 0 Then
                                                oleDBCmd.CommandText = "Insert into Configuration (SerialNumber,Quantity) values (?," & l.ToString & ")"
                                            Else
                                                oleDBCmd.CommandText = "Update Configuration set Quantity = " & l.ToString & " where SerialNumber = ?"
                                            End If
                                            oleDBCmd.ExecuteNonQuery()
                                            oleDBCon.Close()
                                        Catch ex As Exception
                                            ' Errors writing the seat count are shown and the
                                            ' connection closed, but activation is not repeated.
                                            If oleDBCon.State <> ConnectionState.Closed Then
                                                oleDBCon.Close()
                                            End If
                                            MessageBox.Show(ex.Message)
                                        End Try
                                        MessageBox.Show("RensaVan Multi-User Server has been successfully activated. You can now activate the client computers.", "Activate RensaVan Multi-User Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                                End Select
                            Catch ex As Exception
                                MessageBox.Show("Unable to connect to the Internet at this time." & vbCrLf & "Be sure you are connected to the Internet." & vbCrLf & "You might try downloading the latest version at http://www.vendor.example/rensavanupdate then trying again." & vbCrLf & "If no are still not able to Activate via the Internet, you may need to Activate via Email.", "Activate")
                                Continue While
                            End Try

                            ' Reached after the success message; leaves the loop for this server.
                            Exit While
                        End If
                    Else
                        ' Client setup: the program folder must already hold STCMultiUser.mdb and
                        ' the data file.
                        Dim sdb As String = Application.StartupPath
                        If Not sdb.EndsWith("\") Then
                            sdb += "\"
                        End If
                        sdb += "STCMultiUser.mdb"

                        ' Without the multi-user database the client cannot go on, so the program
                        ' ends.
                        If Not My.Computer.FileSystem.FileExists(sdb) Then
                            MessageBox.Show("The server must be configured before client applications can be used.", "Multi-User Client", MessageBoxButtons.OK)
                            End
                        Else
                            gsSTCDatabaseFile = Application.StartupPath
                            If Not gsSTCDatabaseFile.EndsWith("\") Then
                                gsSTCDatabaseFile += "\"
                            End If
                            gsSTCDatabaseFile += "RensaVanApplicationData.stc"
                            If Not My.Computer.FileSystem.FileExists(gsSTCDatabaseFile) Then
                                MessageBox.Show("The server must be configured first.", "Multi-User Client", MessageBoxButtons.OK)
                                End
                            End If
                            ' The data file in the program folder is loaded first so its stored
                            ' serial can be compared with the one typed.
                            If Not LoadDatabase() Then
                                MessageBox.Show("Unable to read the RensaVan server database. Aborting activation of client.", "Multi-User Client", MessageBoxButtons.OK)
                                End
                            Else
                                ' Case-insensitive comparison; a mismatch reopens the form.
                                If GetValueForProperty("SerialNumber").ToUpper <> sInfo(1).ToUpper Then
                                    MessageBox.Show("You have entered an invalid Serial Number.", "Multi-User Client", MessageBoxButtons.OK)
                                    Continue While
                                Else
                                    ' A client needing a new database picks its own data folder;
                                    ' the dialog repeats until a choice passes all three checks.
                                    If bCreateNewDatabase Then
                                        Dim b1 As Boolean
                                        Do
                                            b1 = True
                                            With dlgFileOpen
                                                .CheckPathExists = True
                                                .CheckFileExists = False
                                                .Title = "Select and Open the Folder Where Your Local RensaVan Data Should Be Saved"
                                                .FileName = "RensaVanApplicationData.stc"
                                                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                                                If .ShowDialog() = DialogResult.Cancel Then
                                                    End
                                                Else
                                                    sKeycodeDatabasePath = .FileName
                                                    sKeycodeDatabasePath = sKeycodeDatabasePath.Substring(0, sKeycodeDatabasePath.LastIndexOfAny("\/".ToCharArray) + 1)
                                                End If
                                            End With
                                            ' Each failed check clears b1; DataPath is saved only
                                            ' when every check passes.
                                            If sKeycodeDatabasePath.ToUpper = "C:\" Then
                                                MessageBox.Show("Please select a different location than the root of C:", "RensaVan Data Location", MessageBoxButtons.OK)
                                                b1 = False
                                            End If
                                            ' StartupPath has no trailing separator, so one is
                                            ' added before comparing it with the chosen folder,
                                            ' which ends in one.
                                            If sKeycodeDatabasePath.ToUpper = Application.StartupPath.ToUpper & "\" Then
                                                MessageBox.Show("Please select a different location than the folder where the RensaVan application is located.", "RensaVan Data Location", MessageBoxButtons.OK)
                                                b1 = False
                                            End If
                                            'make sure they didn't select the same as before
                                            If My.Computer.FileSystem.FileExists(sKeycodeDatabasePath & "RensaVanApplicationData.stc") Then
                                                ' A folder that already holds a data file is
                                                ' rejected, so this setup never reuses an existing
                                                ' data file.
                                                MessageBox.Show("Please select an empty folder.", "RensaVan Data Location", MessageBoxButtons.OK)
                                                b1 = False
                                            End If
                                            If b1 Then
                                                SaveSetting("RensaVan", "Settings", "DataPath", sKeycodeDatabasePath)
                                            End If
                                        Loop Until b1
                                        gsSTCDatabaseFile = GetDatabasePath() & "RensaVanApplicationData.stc"
                                        ' Tables loaded from the program-folder data file are
                                        ' cleared before the local file is loaded.
                                        dbApplication.Tables.Clear()
                                        If Not LoadDatabase() Then
                                            End
                                        End If
                                    End If
                                    ' The client stores its serial and computes its version 2 code
                                    ' locally with no service call: computer code times the sum of
                                    ' the serial's character codes.
                                    SetValueForProperty("SerialNumber", sInfo(1))
                                    iQuantity = 0
                                    For i As Integer = 0 To sInfo(1).Length - 1
                                        iQuantity += Asc(sInfo(1).Substring(i, 1))
                                    Next
                                    lSum = CLng(Version1ActivateApp) * iQuantity
                                    SetValueForProperty("ActivationCodeVersion2", lSum.ToString)
                                    SetValueForProperty("ActivationVersion", "2")
                                    SetValueForProperty("ComputerNameVersion2", Version1ActivateApp)
                                    MessageBox.Show("RensaVan has been successfully activated.", "Activate RensaVan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit While
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Demo mode needs no serial; a first run still picks a data folder and loads
                    ' the database before leaving the loop.
                    If gbDemo Then
                        If bCreateNewDatabase Then
                            ' The root of C: is refused in any letter case; DataPath is saved only
                            ' for other folders, and the dialog returns until one is picked.
                            Do
                                With dlgFileOpen
                                    .CheckPathExists = True
                                    .CheckFileExists = False
                                    .Title = "Select and Open the Folder Where Your RensaVan Data Should Be Saved"
                                    .FileName = "RensaVanApplicationData.stc"
                                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                                    If .ShowDialog() = DialogResult.Cancel Then
                                        End
                                    Else
                                        sKeycodeDatabasePath = .FileName
                                        sKeycodeDatabasePath = sKeycodeDatabasePath.Substring(0, sKeycodeDatabasePath.LastIndexOfAny("\/".ToCharArray) + 1)
                                        If sKeycodeDatabasePath.ToUpper <> "C:\" Then
                                            SaveSetting("RensaVan", "Settings", "DataPath", sKeycodeDatabasePath)
                                        End If
                                    End If
                                End With
                                If sKeycodeDatabasePath.ToUpper = "C:\" Then
                                    MessageBox.Show("Please select a different location than the root of C:", "RensaVan Data Location", MessageBoxButtons.OK)
                                End If
                            Loop Until sKeycodeDatabasePath.ToUpper <> "C:\"
                            gsSTCDatabaseFile = GetDatabasePath() & "RensaVanApplicationData.stc"
                            If Not LoadDatabase() Then
                                End
                            End If
                        End If
                        ' Demo mode always leaves the loop here.
                        MessageBox.Show("Enjoy your demo version of RensaVan!", "RensaVan Demo", MessageBoxButtons.OK)
                        Exit While
                    Else
                        ' Route for a matched version 1 activation: the old 20-character serial
                        ' converted by ToolKitNET must equal the version 2 serial typed.
                        If bConfirmActivation And sActivationCode.Length = 20 Then
                            If ToolKitNET.ConvertVersion1SerialNumber(sActivationCode) <> sInfo(1) Then
                                MessageBox.Show("You have entered an invalid Serial Number." & vbCrLf & "Be sure you enter your Version 2 Serial Number.", "Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Continue While
                            Else
                                ' On a match the version 2 code is computed locally in the form
                                ' the startup check expects, without contacting the service.
                                SetValueForProperty("SerialNumber", sInfo(1))
                                iQuantity = 0
                                For i As Integer = 0 To sInfo(1).Length - 1
                                    iQuantity += Asc(sInfo(1).Substring(i, 1))
                                Next
                                lSum = CLng(Version1ActivateApp) * iQuantity
                                SetValueForProperty("ActivationCodeVersion2", lSum.ToString)
                                MessageBox.Show("RensaVan has been successfully activated.", "Activate RensaVan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit While
                            End If
                        Else
                            ' Single-user online or email activation; any exception, including a
                            ' failed service call, shows the connection message and reopens the
                            ' form.
                            Try
                                Dim bStcReUsable As Boolean
                                Dim o As New com.calvelio.www.RensaVanActivation
                                Select Case sInfo(0)
                                    Case "6"
                                        ' Single-user email codes have no bar part; only the
                                        ' trailing -R is removed before comparing.
                                        If sEmailActivationCode.ToUpper.EndsWith("-R") Then
                                            bStcReUsable = True
                                            sEmailActivationCode = sEmailActivationCode.TrimEnd("R")
                                            sEmailActivationCode = sEmailActivationCode.TrimEnd("-")
                                        End If
                                        'compare activation code to serial number
                                        iQuantity = 0
                                        For i As Integer = 0 To sInfo(1).Length - 1
                                            iQuantity += Asc(sInfo(1).Substring(i, 1))
                                        Next
                                        lSum = CLng(Version1ActivateApp) * iQuantity
                                        If sEmailActivationCode <> lSum.ToString Then
                                            MessageBox.Show("The Activation Code you entered is incorrect.", "Email Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Continue While
                                        Else
                                            ' The checked code becomes the stored activation code.
                                            sName = sEmailActivationCode
                                        End If
                                    Case Else
                                        sName = o.ActivateV2(sInfo)
                                End Select
                                ' An empty reply counts as a failed attempt and the form is shown
                                ' again.
                                Select Case sName.Length
                                    Case 0
                                        MessageBox.Show("Unable to activate at this time.", "Activation", MessageBoxButtons.OK)
                                        Continue While
                                    Case Else
                                        Select Case sName
                                            Case "INVALIDACTIVATIONCODE"
                                                MessageBox.Show("You have entered an invalid Serial Number.", "Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                Continue While
                                            ' When all activations are used, the request form is
                                            ' offered; the R variant hides the city and state
                                            ' fields.
                                            Case "ALLACTIVATIONSUSED", "ALLACTIVATIONSUSEDR"
                                                With frmActivationRequest
                                                    If sName = "ALLACTIVATIONSUSEDR" Then
                                                        .lblCity.Visible = False
                                                        .lblState.Visible = False
                                                        .txtCity.Visible = False
                                                        .txtState.Visible = False
                                                    End If
                                                    .ShowDialog()
                                                    If .DialogResult = Windows.Forms.DialogResult.Cancel Then
                                                        MessageBox.Show("You can try the demo version or contact activaterensavan@vendor.example.", "Activate", MessageBoxButtons.OK)
                                                    Else
                                                        sInfo(3) = .txtFirstName.Text
                                                        sInfo(4) = .txtLastName.Text
                                                        sInfo(5) = .txtCity.Text
                                                        sInfo(6) = .txtState.Text
                                                        sInfo(7) = .txtEmail.Text
                                                        ' Route tag 3 sends the request form's details as an
                                                        ' activation request.
                                                        sInfo(0) = "3"
                                                        ' The reply is either one of two refusal words or a
                                                        ' value that is then stored as the activation code.
                                                        Dim b2 As String = o.RequestActivation(sInfo)
                                                        If b2 = "REQUESTDENIED" Then
                                                            MessageBox.Show("Unable to activate at this time. Please contact us at activaterensavan@vendor.example.", "Request Activation", MessageBoxButtons.OK)
                                                        ElseIf b2 = "INFORMATIONINCORRECT" Then
                                                            MessageBox.Show("The information you entered does not match your registration information." & vbCrLf & vbCrLf & "Please contact tech support at tech@support.example.", "Request Activation", MessageBoxButtons.OK)
                                                        Else
                                                            ' Any reply other than the two refusals is taken as
                                                            ' the activation code, and GoTo skips the Continue
                                                            ' While below so it gets stored.
                                                            sName = b2
                                                            GoTo ContinueActivate
                                                        End If
                                                    End If

                                                End With
                                                ' A cancelled or refused request returns to the
                                                ' activation form.
                                                Continue While
                                        End Select
' Reached either by falling through from a normal reply or by the GoTo after an approved request.
ContinueActivate:

                                        ' Same folder choice as the demo route, refusing the root
                                        ' of C:.
                                        If bCreateNewDatabase Then
                                            Do
                                                With dlgFileOpen
                                                    .CheckPathExists = True
                                                    .CheckFileExists = False
                                                    .Title = "Select and Open the Folder Where Your RensaVan Data Should Be Saved"
                                                    .FileName = "RensaVanApplicationData.stc"
                                                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                                                    If .ShowDialog() = DialogResult.Cancel Then
                                                        End
                                                    Else
                                                        sKeycodeDatabasePath = .FileName
                                                        sKeycodeDatabasePath = sKeycodeDatabasePath.Substring(0, sKeycodeDatabasePath.LastIndexOfAny("\/".ToCharArray) + 1)
                                                        If sKeycodeDatabasePath.ToUpper <> "C:\" Then
                                                            SaveSetting("RensaVan", "Settings", "DataPath", sKeycodeDatabasePath)
                                                        End If
                                                    End If
                                                End With
                                                If sKeycodeDatabasePath.ToUpper = "C:\" Then
                                                    MessageBox.Show("Please select a different location than the root of C:", "RensaVan Data Location", MessageBoxButtons.OK)
                                                End If
                                            Loop Until sKeycodeDatabasePath.ToUpper <> "C:\"
                                            gsSTCDatabaseFile = GetDatabasePath() & "RensaVanApplicationData.stc"
                                            If Not LoadDatabase() Then
                                                End
                                            End If
                                        End If

                                        ' sName here is the service reply, the checked email code,
                                        ' or the approved request's reply.
                                        SetValueForProperty("SerialNumber", sInfo(1))
                                        SetValueForProperty("ActivationCodeVersion2", sName)
                                        If sInfo(0) = "6" And bStcReUsable Then
                                            sInfo(0) = "2"
                                        End If
                                        If sInfo(0) = "1" Then       'was version 1 user
                                            If o.VerifyRegistrationVersion2(sInfo(1)) Then
                                                sInfo(0) = "2"
                                            End If
                                        End If
                                        If sInfo(0) = "2" Then
                                            'was version 1 or version 2 registered user
                                            SetValueForProperty("Registered", "1")
                                        End If
                                        SetValueForProperty("ActivationVersion", "2")
                                        SetValueForProperty("ComputerNameVersion2", Version1ActivateApp)

                                        'do some clean-up
                                        Dim sDatabaseFile As String = Application.StartupPath & "\STCMultiUser.mdb"
                                        ' A single-user activation removes any multi-user database
                                        ' left in the program folder; a failed delete is ignored.
                                        Try
                                            File.Delete(sDatabaseFile)
                                        Catch ex As Exception

                                        End Try

                                        ' Success message for every single-user path that reaches
                                        ' this point, whichever route supplied the code.
                                        MessageBox.Show("RensaVan has been successfully activated.", "Activate RensaVan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End Select
                            Catch ex As Exception
                                MessageBox.Show("Unable to connect to the Internet at this time." & vbCrLf & "Be sure you are connected to the Internet." & vbCrLf & "You might try downloading the latest version at http://www.vendor.example/rensavanupdate then trying again." & vbCrLf & "If no are still not able to Activate via the Internet, you may need to Activate via Email.", "Activate")
                                Continue While
                            End Try
                            ' Leaves the loop after success; error replies have already gone back
                            ' with Continue While.
                            Exit While
                        End If
                    End If
                End If

            End While

        End If

        'get computer code for current user and save it for later activation checks 
        If GetValueForProperty("SerialNumber").StartsWith("STCMU") Then

            ' The STCMU prefix of the stored serial, not the route just taken, marks a multi-user
            ' install, so this block runs on every start of one.
            gbMultiUser = True
            gbMultiUserRunningServer = True
            ' Same rule as during setup: a UNC path makes this a client, a local fixed drive makes
            ' it the server.
            If Application.StartupPath.StartsWith("\\") Then
                gbMultiUserRunningServer = False
            Else
                gbMultiUserRunningServer = False
                For Each oDrive As DriveInfo In My.Computer.FileSystem.Drives
                    If oDrive.Name = Application.StartupPath.Substring(0, oDrive.Name.Length) AndAlso oDrive.DriveType = IO.DriveType.Fixed Then
                        gbMultiUserRunningServer = True
                        Exit For
                    End If
                Next
            End If

            ' This computer's code serves as its key in ActiveClient.
            gsComputerCode = GetValueForProperty("ComputerNameVersion2")

            'hides the menu choice if this user is not running the server version of STC
            If gbMultiUserRunningServer Then
                ' Only the server shows the license quantity menu; clients claim a seat below.
                Me.menuUpdateLicenseQuantity.Visible = True

            Else
                Me.menuUpdateLicenseQuantity.Visible = False

                ''************** start seg for multi-user db *************
                Dim sDatabaseFile As String = Application.StartupPath & "\STCMultiUser.mdb"
                Dim oleDBCon As New OleDbConnection
                oleDBCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=""" & sDatabaseFile & """;Jet OLEDB:Database Password='DATABASE_PASSWORD'"
                Try

                    oleDBCon.Open()
                    ' ExecuteScalar returns the first column of the first row, so the first
                    ' Configuration row's Quantity is the seat limit.
                    Dim oleDBCmd As New OleDbCommand("Select Quantity from Configuration", oleDBCon)
                    Dim l2 As Integer = oleDBCmd.ExecuteScalar

                    Dim oleDBAdp As New OleDbDataAdapter
                    Dim oleDataTable As New DataTable
                    Dim oleDataRow As DataRow
                    Dim i As Long
                    Dim bFoundComputerCode As Boolean
                    ' The whole ActiveClient table is read into memory once; the updates and
                    ' deletes below act on rows found in this copy.
                    oleDBCmd.CommandText = "Select * from ActiveClient"
                    oleDBAdp.SelectCommand = oleDBCmd
                    oleDBAdp.Fill(oleDataTable)
                    ' An empty table means no seats are taken, so this computer is added with the
                    ' current time written as text.
                    If oleDataTable.Rows.Count = 0 Then
                        'No user but this user so add this user to client users
                        oleDBCmd.CommandText = "Insert into [ActiveClient] ([ComputerCode],[LastActivityDateTime]) values(?,'" & Date.Now & "')"
                        oleDBCmd.Parameters.Clear()
                        oleDBCmd.Parameters.AddWithValue("@ComputerCode", gsComputerCode)
                        i = oleDBCmd.ExecuteNonQuery
                    Else
                        'need to check if this user is already in the log file
                        For Each oleDataRow In oleDataTable.Rows
                            ' A computer already listed only has its last-activity time refreshed
                            ' and takes no new seat.
                            If oleDataRow("ComputerCode") = gsComputerCode Then
                                oleDBCmd.CommandText = "Update ActiveClient set LastActivityDateTime = '" & Date.Now & "' " _
                                                  & "where ActiveClientID = " & oleDataRow("ActiveClientID")
                                oleDBCmd.ExecuteNonQuery()
                                bFoundComputerCode = True
                                Exit For
                            End If
                        Next
                        If Not bFoundComputerCode Then
                            ' A free seat is taken directly: with a limit of 5 and 3 rows, this
                            ' computer becomes the fourth.
                            If oleDataTable.Rows.Count < l2 Then
                                'Add Row, they are under the limit
                                oleDBCmd.CommandText = "Insert into ActiveClient (ComputerCode,LastActivityDateTime) values(?,'" & Date.Now & "')"
                                oleDBCmd.Parameters.Clear()
                                oleDBCmd.Parameters.AddWithValue("@ComputerCode", gsComputerCode)
                                oleDBCmd.ExecuteNonQuery()
                            Else
                                'This computer is not in the list
                                'but the table is full so look for expired codes
                                'clean out expired codes
                                bFoundComputerCode = False
                                For Each oleDataRow In oleDataTable.Rows
                                    ' With every seat taken, each row idle for more than 12 hours
                                    ' is deleted; if at least one was, this computer takes a seat.
                                    If oleDataRow("LastActivityDateTime") < DateAdd(DateInterval.Hour, -12, Date.Now) Then
                                        oleDBCmd.CommandText = "Delete from ActiveClient where ActiveClientID = " & oleDataRow("ActiveClientID")
                                        oleDBCmd.ExecuteNonQuery()
                                        bFoundComputerCode = True
                                    End If
                                Next
                                If bFoundComputerCode Then
                                    oleDBCmd.CommandText = "Insert into ActiveClient (ComputerCode,LastActivityDateTime) values(?,'" & Date.Now & "')"
                                    oleDBCmd.Parameters.Clear()
                                    oleDBCmd.Parameters.AddWithValue("@ComputerCode", gsComputerCode)
                                    oleDBCmd.ExecuteNonQuery()
                                Else
                                    ' No seat could be freed, so the connection is closed and the
                                    ' program ends.
                                    MessageBox.Show("You will have to wait until another user has closed their copy of RensaVan.", "RensaVan", MessageBoxButtons.OK)
                                    oleDBCon.Close()
                                    End
                                End If
                            End If
                        End If
                    End If
                    oleDBCon.Close()
                Catch ex As Exception
                    ' Seat errors are shown and startup carries on.
                    MessageBox.Show(ex.Message)
                    If oleDBCon.State <> ConnectionState.Closed Then
                        oleDBCon.Close()
                    End If
                End Try
                ''************** end seg for multi-user db *************
            End If
        End If


        ' The cover form spans the working area, plus 500 extra pixels of height, before the
        ' splash appears.
        Dim frmHide As New frmHideDesktop
        Dim rect As Rectangle = My.Computer.Screen.WorkingArea

        'setup fade to color before displaying the splash screen
        With frmHide
            .Width = rect.Size.Width
            .Height = rect.Size.Height + 500
            .Left = 0
            .Top = 0
            .Opacity = 0
        End With

        Dim dOpacity As Single = 0
        frmHide.Show()
        ' Raises opacity by 0.05 per pass until it reaches at least 0.5.
        Do Until dOpacity >= 0.5
            bTick = False
            'fade to .5 opacity
            dOpacity = dOpacity + 0.05
            frmHide.Opacity = dOpacity
        Loop

        Dim f1 As New frmSplash
        With f1
            ' The Close and Tutorial buttons appear only on the first run.
            If bFirstTimeRunning Then
                .cmdClose.Visible = True
                .cmdTutorial.Visible = True
            Else
                .cmdClose.Visible = False
                .cmdTutorial.Visible = False
            End If

            'first running is window curtain pulled down
            'everytime thereafter, window is curtain rolled up
            If bFirstTimeRunning = False Then
                ' Later runs show the splash at the top; the first run starts it just above the
                ' screen so it can slide down.
                .Top = 0
            Else
                .Top = -1 * .Height
            End If
            ' Centres the splash on the first screen: a 1920-wide working area and a 600-wide
            ' splash give Left = 660.
            .Left = (Screen.AllScreens(0).WorkingArea.Width / 2) - (.Width / 2)
            .bTick = False
            .Show()
            If bFirstTimeRunning = False Then
                ' Later runs only enable the splash timer with a 2000 ms interval before the final
                ' wait below.
                .Timer1.Interval = 2000
                .Timer1.Enabled = True
            Else

                'lower splash screen until in full view
                For i As Integer = CInt(.Height) * -1 To 0 Step 2
                    ' Moves from -Height to 0 two pixels at a time, pumping events at each step
                    ' until the splash form's bTick turns True.
                    .Top = i
                    .Timer1.Enabled = True
                    .bTick = False
                    While .bTick = False
                        Application.DoEvents()
                    End While
                    Me.Refresh()
                Next
                ' The buttons become clickable only once the splash is fully in view.
                .cmdClose.Enabled = True
                .cmdTutorial.Enabled = True
            End If
            ' A last wait on bTick, for either kind of run, before the timer is disabled and the
            ' splash closed.
            .bTick = False
            While .bTick = False
                Application.DoEvents()
            End While

            .Timer1.Enabled = False

        End With
        f1.Close()

        'Load Preferences- from XML File
        ToolKitNET.LoadPreferences(Me, My.User.Name)

        If Not gbDemo Then
            ' Registered is read as an integer flag only for non-demo runs.
            gbRegistered = CInt(GetValueForProperty("Registered"))
        End If
        ' The stored AutoTips value must convert with CBool; the menu check mirrors it.
        gbAutoTips = CBool(GetValueForProperty("AutoTips"))
        mnuAutoTips.Checked = gbAutoTips


        gsAutoSaveInterval = GetValueForProperty("AutoSaveInterval")
        ' Any stored interval that is 0 or does not begin with a number becomes "None".
        If Val(gsAutoSaveInterval) = 0 Then
            'val("Save Before Closing") = 0
            gsAutoSaveInterval = "None"
            'This option is depreciated to the Save When Closing so that the user does not
            ' have a dialog window pop up on close of screenplay during the screenwriting
            ' process. The record should have "None" for existing records that have the Save
            ' Before Closing option. A better solution is to setup an enhancement for 
            ' the next version concerning reset to original preferences or a restore preferences
            ' option.
        End If

        'Gather the screenplay list array
        FillList()  'all records

        'Close fade to color screen
        frmHide.Close()

        ' With no screenplays listed, the getting-started help opens modally before the main
        ' window is maximized.
        If lsvScreenplays.Items.Count = 0 Then
            Dim frmH As New frmHelp
            frmH.Text = "Meow!"
            frmH.ShowHelp("GETSTARTED")
            frmH.ShowDialog()
            frmH = Nothing
            'control will return here after help window is closed
        End If

        frmHide = Nothing
        ' Maximized only after the splash and any help window have closed.
        Me.WindowState = FormWindowState.Maximized

    End Sub

End Class
