' Stand-in for the vendor's activation web service (RensaVanActivation.asmx) and its update
' page (RensaVanUpdate/CurrentWindowsVersion.htm), for running the program without the vendor.
' Licence operations always refuse. File exchange works on a local folder:
'   <folder>/version.txt                version shown on the update page (1.0.0 if missing)
'   <folder>/<serial>/uploaded/         screenplays sent by UploadFromWindows
'   <folder>/<serial>/<name>            documents waiting for DownloadToDesktop (a file put here
'                                       stands in for the device); renamed <name>.sent once sent
' Usage: mono ActivationServer.exe [port] [folder]   (defaults 8731 and the current folder)
Module Program

    Const ServiceNs As String = "http://calvelio.com/RensaVanActivation/"
    Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Dim DataFolder As String

    Sub Main(ByVal args() As String)
        Dim port As String = "8731"
        If args.Length > 0 Then port = args(0)
        DataFolder = Directory.GetCurrentDirectory()
        If args.Length > 1 Then DataFolder = Path.GetFullPath(args(1))
        Directory.CreateDirectory(DataFolder)

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & port & "/ with folder " & DataFolder)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Handle(ctx)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
                Reply(ctx, 500, "text/plain", ex.Message)
            End Try
        Loop
    End Sub

    Sub Handle(ByVal ctx As HttpListenerContext)
        Dim urlPath As String = ctx.Request.Url.AbsolutePath
        Console.WriteLine(ctx.Request.HttpMethod & " " & urlPath)
        If ctx.Request.HttpMethod = "GET" AndAlso String.Equals(urlPath, "/RensaVanUpdate/CurrentWindowsVersion.htm", StringComparison.OrdinalIgnoreCase) Then
            Dim version As String = "1.0.0"
            Dim versionFile As String = Path.Combine(DataFolder, "version.txt")
            If File.Exists(versionFile) Then version = File.ReadAllText(versionFile).Trim()
            Reply(ctx, 200, "text/html; charset=utf-8", "<html><body><p>Current Windows version: <VERSION>" & version & "</VERSION></p></body></html>")
        ElseIf ctx.Request.HttpMethod = "POST" AndAlso String.Equals(urlPath, "/RensaVanActivation.asmx", StringComparison.OrdinalIgnoreCase) Then
            Dim body As String
            Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                body = reader.ReadToEnd()
            End Using
            Dim doc As New XmlDocument
            doc.LoadXml(body)
            Dim soapBody As XmlNode = doc.GetElementsByTagName("Body", SoapNs)(0)
            Dim op As XmlElement = Nothing
            For Each n As XmlNode In soapBody.ChildNodes
                If TypeOf n Is XmlElement Then op = CType(n, XmlElement) : Exit For
            Next
            Dim result As String = Answer(op)
            Console.WriteLine("  " & op.LocalName & " -> " & Left(result, 60))
            Reply(ctx, 200, "text/xml; charset=utf-8",
                  "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body>" &
                  "<" & op.LocalName & "Response xmlns=""" & ServiceNs & """><" & op.LocalName & "Result>" &
                  System.Security.SecurityElement.Escape(result) &
                  "</" & op.LocalName & "Result></" & op.LocalName & "Response></soap:Body></soap:Envelope>")
        Else
            Reply(ctx, 404, "text/plain", "Not found")
        End If
    End Sub

    ' Returns the result text for one operation element of the request body.
    Function Answer(ByVal op As XmlElement) As String
        Dim sInfo As New List(Of String)
        Dim infoNode As XmlElement = op.Item("sInfo", ServiceNs)
        If infoNode IsNot Nothing Then
            For Each n As XmlNode In infoNode.ChildNodes
                If TypeOf n Is XmlElement Then sInfo.Add(n.InnerText)
            Next
        End If
        Dim serial As String = ""
        If sInfo.Count > 0 Then serial = sInfo(0).Trim()
        Dim serialFolder As String = Path.Combine(DataFolder, serial)

        Select Case op.LocalName
            Case "Activate", "ActivateV2"
                Return "INVALIDACTIVATIONCODE"
            Case "RequestActivation"
                Return "REQUESTDENIED"
            Case "VerifyRegistration", "VerifyRegistrationVersion2"
                Return "false"
            Case "DeactivateV2"
                Return "DEACTIVATIONDENIED"
            Case "UpgradeToV2", "RequestV2SerialNumber"
                Return ""
            Case "VerifyTest"
                Return "Empty"
            Case "UploadFromWindows", "UploadForIPhone", "UploadForDesktop"
                If serial = "" Then Return "INVALIDSERIALNUMBER"
                If op.LocalName = "UploadFromWindows" Then
                    Dim uploaded As String = Path.Combine(serialFolder, "uploaded")
                    Directory.CreateDirectory(uploaded)
                    Dim count As Integer = Directory.GetFiles(uploaded).Length + 1
                    Dim fileName As String = Path.Combine(uploaded, "upload" & count.ToString("0000") & ".txt")
                    Dim fNode As XmlElement = op.Item("f", ServiceNs)
                    Dim data() As Byte = New Byte() {}
                    If fNode IsNot Nothing Then data = Convert.FromBase64String(fNode.InnerText)
                    File.WriteAllBytes(fileName, data)
                    Console.WriteLine("  stored " & fileName)
                End If
                Return "UPLOADSUCCESSFUL"
            Case "DownloadToDesktop"
                If serial = "" Then Return "INVALIDSERIALNUMBER"
                ' The caller asks once and reads every <SCREENPLAY> block in the reply, so all
                ' waiting documents go out together and each is marked as sent.
                Dim result As String = ""
                For Each fileName As String In WaitingFiles(serialFolder)
                    result &= File.ReadAllText(fileName).Trim()
                    File.Move(fileName, fileName & ".sent")
                Next
                Return result
            Case "ClearDeskTopFiles"
                If serial = "" Then Return "INVALIDSERIALNUMBER"
                If Directory.Exists(serialFolder) Then
                    For Each fileName As String In Directory.GetFiles(serialFolder)
                        File.Delete(fileName)
                    Next
                End If
                Return "FILESCLEARED"
            Case Else
                Return ""
        End Select
    End Function

    ' Files in the serial's folder not yet sent, in name order.
    Function WaitingFiles(ByVal serialFolder As String) As List(Of String)
        Dim files As New List(Of String)
        If Directory.Exists(serialFolder) Then
            For Each fileName As String In Directory.GetFiles(serialFolder)
                If Not fileName.EndsWith(".sent") Then files.Add(fileName)
            Next
        End If
        files.Sort(StringComparer.Ordinal)
        Return files
    End Function

    Sub Reply(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal text As String)
        Dim bytes() As Byte = New UTF8Encoding(False).GetBytes(text)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.OutputStream.Close()
    End Sub

End Module
