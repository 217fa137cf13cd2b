Imports System.Linq
Imports System.Xml.Serialization
Imports MovieBoard

''' <summary>
''' Starts the stand-in web service (stubs/ActivationServer) on the port the settings name, with
''' a folder of its own, once for the tests below, and stops it after them.
''' </summary>
Public Class ActivationServerFixture
    Implements IDisposable

    ''' <summary>
    ''' A GUID under the temp path gives each fixture an empty folder of its own; Dispose deletes it
    ''' with everything in it.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "mbserver", Guid.NewGuid.ToString("N"))
    Private ReadOnly mServer As Process

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' The server executable is looked up beside the test assembly; CodeBase is a URI, so it
        ' goes through Uri.LocalPath to become a file path.
        Dim sExe = Path.Combine(Path.GetDirectoryName(New Uri(GetType(ActivationServerFixture).Assembly.CodeBase).LocalPath), "ActivationServer.exe")
        ' The arguments are the port and then the folder, each quoted so paths with spaces
        ' survive; output is redirected and drained asynchronously so the server's per-request
        ' console lines cannot fill the pipe and stall it.
        mServer = Process.Start(New ProcessStartInfo("mono", """" & sExe & """ 8731 """ & Folder & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        mServer.BeginOutputReadLine()
        ' Polls at most 200 times, 100 ms apart (about 20 seconds), until a TCP connect succeeds;
        ' if the process has already exited, the assert fails at once instead of waiting out the
        ' loop.
        For i As Integer = 1 To 200
            Assert.False(mServer.HasExited, "The stand-in web service did not start (is port 8731 in use?).")
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", 8731)
                End Using
                Return
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' Reached only when every one of the 200 connection attempts was refused.
        Throw New TimeoutException("The stand-in web service did not answer on port 8731.")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server loops forever, so it must be killed; waiting for exit makes sure it has ended
        ' before its folder is removed.
        If Not mServer.HasExited Then mServer.Kill()
        mServer.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' The vendor's web service: activation, Check for Updates, Deactivate, and Upload/Download for
''' iPhone, against the running stand-in.
''' </summary>
Public Class ActivationServiceTests
    Implements IClassFixture(Of ActivationServerFixture)

    ''' <summary>
    ''' xUnit builds the fixture once for this class and passes the same instance to each test's
    ''' constructor, so all tests here share one server and folder.
    ''' </summary>
    Private ReadOnly mServer As ActivationServerFixture

    Public Sub New(ByVal server As ActivationServerFixture)
        mServer = server
    End Sub

    ''' <summary>
    ''' The activation dialog as the start-up loop shows it, then the loop's call with its
    ''' answer; the loop takes INVALIDACTIVATIONCODE as "You have entered an invalid Serial
    ''' Number." and asks again.
    ''' </summary>
    <Fact>
    Public Sub InternetActivationWithAnySerialIsRefused()
        OnUi(Sub()
                 Dim f As New frmActivation
                 Using d As New DialogDriver
                     d.On(Of frmActivation)(Sub(a)
                                                a.optInternet.PerformClick()
                                                ' All five boxes are filled, so the serial is
                                                ' complete and the dialog goes on to Internet
                                                ' activation instead of the incomplete-serial
                                                ' message checked in the next test.
                                                For Each t In {a.txtSerialNumber, a.txtSN2, a.txtSN3, a.txtSN4, a.txtSN5}
                                                    t.Text = "abcde"
                                                Next
                                                a.cmdActivate.PerformClick()
                                            End Sub)
                     Assert.Equal(DialogResult.OK, f.ShowDialog)
                 End Using
                 ' The array has nine elements: index 0 holds the dialog's Tag, index 1 the joined
                 ' upper-cased serial (five "abcde" give "ABCDEABCDEABCDEABCDEABCDE"), and index 2
                 ' a fixed number.
                 Dim sInfo(8) As String
                 sInfo(0) = f.Tag
                 sInfo(1) = (f.txtSerialNumber.Text & f.txtSN2.Text & f.txtSN3.Text & f.txtSN4.Text & f.txtSN5.Text).ToUpper
                 sInfo(2) = "4605070908"
                 Assert.Equal("3", sInfo(0))
                 Assert.Equal("INVALIDACTIVATIONCODE", New com.calvelio.www.RensaVanActivation().ActivateV2(sInfo))
             End Sub)
    End Sub

    <Fact>
    Public Sub ActivationDialogAsksForTheWholeSerial()
        OnUi(Sub()
                 ' Cleared first, so the final assert shows that the Demo button set it.
                 RensaVanMain.gbDemo = False
                 Using d As New DialogDriver
                     d.On(Of frmActivation)(Sub(a)
                                                a.optInternet.PerformClick()
                                                a.txtSerialNumber.Text = "ABCDE"
                                                ' Clicked from the message loop, so the driver can answer the message.
                                                a.BeginInvoke(New Action(Sub()
                                                                             ' Only one box of five is filled, so Activate shows
                                                                             ' the message that the queued OK answers; Demo then
                                                                             ' closes the dialog with OK.
                                                                             a.cmdActivate.PerformClick()
                                                                             a.cmdDemo.PerformClick()
                                                                         End Sub))
                                            End Sub)
                     d.Answer("OK")
                     Assert.Equal(DialogResult.OK, New frmActivation().ShowDialog)
                     ' Single proves that the incomplete-serial message was the only message
                     ' shown.
                     Assert.Equal("Please enter the complete Serial Number.", d.Messages.Single)
                 End Using
                 Assert.True(RensaVanMain.gbDemo)
             End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesFollowsTheServerVersion()
        OnUi(Sub()
                 Using d As New DialogDriver
                     ' One OK for each of the three checks.
                     d.Answer("OK").Answer("OK").Answer("OK")
                     ' The server reads version.txt on every GET, so rewriting it between calls
                     ' changes the answer without a restart; by the asserts, 2.0.0 counts as up to
                     ' date and 2.0.1 as newer.
                     File.WriteAllText(Path.Combine(mServer.Folder, "version.txt"), "2.0.0")
                     Run(Main, "mnuCheckForUpdates_Click", Nothing, EventArgs.Empty)
                     File.WriteAllText(Path.Combine(mServer.Folder, "version.txt"), "2.0.1")
                     Run(Main, "mnuCheckForUpdates_Click", Nothing, EventArgs.Empty)
                     ' A version the code can't split into three parts.
                     File.WriteAllText(Path.Combine(mServer.Folder, "version.txt"), "2")
                     Run(Main, "mnuCheckForUpdates_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("You are up to date!", d.Messages(0))
                     Assert.StartsWith("Updates are available.", d.Messages(1))
                     Assert.Equal("Unable to check for updates at this time.", d.Messages(2))
                 End Using
             End Sub)
    End Sub

    ''' <summary>The service refuses; the program keeps its serial and says nothing more.</summary>
    <Fact>
    Public Sub RefusedDeactivationKeepsTheSerial()
        OnUi(Sub()
                 NewDataFolder()
                 RensaVanMain.SetValueForProperty("SerialNumber", "TEST-SERIAL")
                 Using d As New DialogDriver
                     d.Answer("Yes").Answer("OK")
                     Run(Main, "mnuDeactivate_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("Are you sure you want to deactivate this computer?", d.Messages.Single)
                     Assert.Equal(1, d.Pending)
                 End Using
                 ' Still the serial set above, because the refused deactivation left it in place.
                 Assert.Equal("TEST-SERIAL", RensaVanMain.GetValueForProperty("SerialNumber"))
             End Sub)
    End Sub

    <Fact>
    Public Sub IPhoneTransfersNeedTheFullVersion()
        OnUi(Sub()
                 NewDataFolder()
                 Using d As New DialogDriver
                     d.Answer("OK").Answer("OK")
                     ' Both menu items must stop at the full-version message; the count of 2 shows
                     ' that nothing else was shown.
                     Run(Main, "mnuUploadForiPhone_Click", Nothing, EventArgs.Empty)
                     Run(Main, "mnuDownloadFromiPhone_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(2, d.Messages.Count)
                     Assert.All(d.Messages, Sub(m) Assert.Contains("requires the full version", m))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UploadForIPhoneIsStoredByTheService()
        OnUi(Sub()
                 NewDataFolder()
                 RensaVanMain.gbDemo = False
                 RensaVanMain.SetValueForProperty("SerialNumber", "TEST-SERIAL")
                 Dim oBoard = NewScreenplay("Heist")
                 ' A script typed under Mono breaks its lines with LF alone.
                 Card(oBoard, "Catalyst").txtScript.Text = vbTab & vbTab & "BOB" & vbLf & vbTab & "Hello."
                 ' The board is closed before the upload, and the screenplay is then picked from
                 ' the list the upload works on.
                 CloseBoard(oBoard)
                 SelectScreenplay("Heist")
                 Using d As New DialogDriver
                     d.Answer("OK")
                     Run(Main, "mnuUploadForiPhone_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("Screenplay Uploaded Successfully!", d.Messages.Single)
                 End Using
                 ' The server names uploads upload0001.txt, upload0002.txt and so on; Single shows
                 ' that exactly one upload reached this serial's folder.
                 Dim sUploaded = File.ReadAllText(Directory.GetFiles(Path.Combine(mServer.Folder, "TEST-SERIAL", "uploaded")).Single)
                 Assert.Contains("<TITLE>Heist</TITLE>", sUploaded)
                 ' Splitting on a tag gives one part more than its occurrences (text with two tags
                 ' splits into three parts), so this counts 15 scene cards in the upload.
                 Assert.Equal(15, sUploaded.Split({"<SCENECARD>"}, StringSplitOptions.None).Length - 1)
                 ' The regex allows any whitespace after each line, so it holds whichever line
                 ' break the upload writes.
                 Assert.Matches("<SCRIPT>-BOB\s+--Hello\.\s+</SCRIPT>", sUploaded)
             End Sub)
    End Sub

    <Fact>
    Public Sub DownloadFromIPhoneListsTheScreenplayAndClearsTheServer()
        OnUi(Sub()
                 ' NewDataFolder returns the program's data folder; ReadScreenplay appends file
                 ' names to it directly.
                 Dim sFolder = NewDataFolder()
                 RensaVanMain.gbDemo = False
                 RensaVanMain.SetValueForProperty("SerialNumber", "TEST-SERIAL-D")
                 Dim sWaiting = Path.Combine(mServer.Folder, "TEST-SERIAL-D")
                 Directory.CreateDirectory(sWaiting)
                 ' The name phone1.txt does not end in .sent, so the server's next
                 ' DownloadToDesktop sends it; the asserts below expect the title and headings
                 ' back with their escapes turned into spaces.
                 File.WriteAllText(Path.Combine(sWaiting, "phone1.txt"), Block("Heist%00032Two", "INT.%00032BANK", "EXT.%00032ROOF"))
                 Using d As New DialogDriver
                     ' Yes accepts deleting from the server, and OK closes the confirmation that
                     ' Messages(1) checks.
                     d.Answer("Yes").Answer("OK")
                     Run(Main, "mnuDownloadFromiPhone_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("Files have been deleted from the server.", d.Messages(1))
                 End Using
                 Assert.Equal("Heist Two", Main.lsvScreenplays.Items.Cast(Of ListViewItem).Single.Text)
                 Dim ds = ReadScreenplay(sFolder, "Heist Two")
                 Assert.Equal({"INT. BANK", "EXT. ROOF"}, ds.Tables("tblSceneCard").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Heading"))))
                 ' The server's ClearDeskTopFiles deletes every file in the serial's folder,
                 ' including phone1.txt.sent, so nothing is left.
                 Assert.Empty(Directory.GetFiles(sWaiting))
             End Sub)
    End Sub

    ''' <summary>Each screenplay of a reply gets a file of its own rows only.</summary>
    <Fact>
    Public Sub DownloadOfTwoScreenplaysWritesEachItsOwnFile()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 RensaVanMain.gbDemo = False
                 RensaVanMain.SetValueForProperty("SerialNumber", "TEST-SERIAL-2")
                 Dim sWaiting = Path.Combine(mServer.Folder, "TEST-SERIAL-2")
                 Directory.CreateDirectory(sWaiting)
                 File.WriteAllText(Path.Combine(sWaiting, "phone1.txt"), Block("Heist", "INT.%00032BANK"))
                 ' The server returns waiting files in ordinal name order, phone1 then phone2,
                 ' concatenated into one reply.
                 File.WriteAllText(Path.Combine(sWaiting, "phone2.txt"), Block("Chase", "EXT.%00032ROAD", "EXT.%00032BRIDGE"))
                 Using d As New DialogDriver
                     ' No declines clearing the server; Pending 0 shows that this one question was
                     ' the only box shown.
                     d.Answer("No")
                     Run(Main, "mnuDownloadFromiPhone_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 For Each sTitle In {"Heist", "Chase"}
                     Dim ds = ReadScreenplay(sFolder, sTitle)
                     Assert.Equal(sTitle, ds.Tables("tblScreenPlay").Rows.Cast(Of DataRow).Single()("Title"))
                     Dim headings = ds.Tables("tblSceneCard").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Heading")))
                     ' Heist must hold only its one heading and Chase its two, so the rows of one
                     ' screenplay do not leak into the other's file.
                     Assert.Equal(If(sTitle = "Heist", {"INT. BANK"}, {"EXT. ROAD", "EXT. BRIDGE"}), headings)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub TransfersWithoutASerialNumberAreRefused()
        OnUi(Sub()
                 NewDataFolder()
                 ' No SerialNumber is set after the fresh data folder, so both transfers must give
                 ' the invalid-serial messages.
                 RensaVanMain.gbDemo = False
                 CloseBoard(NewScreenplay("Heist"))
                 SelectScreenplay("Heist")
                 Using d As New DialogDriver
                     d.Answer("OK").Answer("OK")
                     Run(Main, "mnuUploadForiPhone_Click", Nothing, EventArgs.Empty)
                     Run(Main, "mnuDownloadFromiPhone_Click", Nothing, EventArgs.Empty)
                     Assert.StartsWith("Your serial number is invalid and is required for uploading", d.Messages(0))
                     Assert.StartsWith("Your serial number is invalid and is required for downloading", d.Messages(1))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub DownloadWithNothingWaitingSaysSo()
        OnUi(Sub()
                 NewDataFolder()
                 RensaVanMain.gbDemo = False
                 ' Nothing is written under this serial on the server, so the download gets an
                 ' empty result and the list must stay empty.
                 RensaVanMain.SetValueForProperty("SerialNumber", "TEST-SERIAL-E")
                 Using d As New DialogDriver
                     d.Answer("OK")
                     Run(Main, "mnuDownloadFromiPhone_Click", Nothing, EventArgs.Empty)
                     Assert.Equal("There are no screenplays to download.", d.Messages.Single)
                 End Using
                 Assert.Equal(0, Main.lsvScreenplays.Items.Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' A screenplay as the device sends it: the tags the download reads, with its %00000 escapes.
    ''' </summary>
    Private Shared Function Block(ByVal sTitle As String, ParamArray headings() As String) As String
        ' LOGLINE uses the same escape form as the titles and headings the tests pass in.
        Dim s = "<SCREENPLAY><TITLE>" & sTitle & "</TITLE><LOGLINE>A%00032chase.</LOGLINE><GENRE>All</GENRE><FORMWIDTH>1000</FORMWIDTH>" &
                "<BEAT1>Opening</BEAT1><PAGECOUNT>110</PAGECOUNT><SCENECARDS>"
        ' Card IDs count from 1 and page numbers run 1, 11, 21 for i = 0, 1, 2.
        For i As Integer = 0 To headings.Length - 1
            s &= "<SCENECARD><SCENECARDID>" & (i + 1) & "</SCENECARDID><HEADING>" & headings(i) & "</HEADING><DESCRIPTION></DESCRIPTION>" &
                 "<NOTES></NOTES><SCRIPT></SCRIPT><EMOTIONALCHANGE></EMOTIONALCHANGE><CONFLICT></CONFLICT><PAGENUMBER>" & (i * 10 + 1) & "</PAGENUMBER>" &
                 "<POSITIONLEFT>0</POSITIONLEFT><POSITIONPERCENTAGE>0</POSITIONPERCENTAGE><COLORKEY>0</COLORKEY><ONBOARD>1</ONBOARD></SCENECARD>"
        Next
        Return s & "</SCENECARDS><SETUPS></SETUPS><PAYOFFS></PAYOFFS></SCREENPLAY>"
    End Function

    ''' <summary>Reads the file of the listed screenplay with this title.</summary>
    Private Shared Function ReadScreenplay(ByVal sFolder As String, ByVal sTitle As String) As DataSet
        ' The list item's Tag holds the screenplay ID used in the file name; for example, ID 3
        ' reads sFolder & "RensaVanScreenPlay3.stc". Single throws unless exactly one item has the
        ' title.
        Dim nID As Integer = Main.lsvScreenplays.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = sTitle).Tag
        Using r As New StreamReader(sFolder & "RensaVanScreenPlay" & nID & ".stc")
            ' The screenplay files are DataSets written with XmlSerializer, so the same serializer
            ' reads them back.
            Return CType(New XmlSerializer(GetType(DataSet)).Deserialize(r), DataSet)
        End Using
    End Function
End Class
