Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.calvelio.www
    
    ''' <summary>
    ''' Exposes each operation of a remote SOAP service as a blocking function plus two Async
    ''' overloads. A blocking call sends its arguments through Invoke and casts the first reply
    ''' element. A background call goes through InvokeAsync with a per-operation SendOrPostCallback
    ''' field, filled on first use, whose private handler turns the base completion arguments into
    ''' the matching Completed event. The constructor reads the endpoint from application settings,
    ''' and the Url and UseDefaultCredentials properties share a flag that decides whether leaving a
    ''' localhost endpoint switches Windows credentials back off.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RensaVanActivationSoap", [Namespace]:="http://calvelio.com/RensaVanActivation/")>  _
    Public Class RensaVanActivation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for background Activate calls. It stays Nothing until the first
        ''' ActivateAsync call points it at OnActivateOperationCompleted, and that same instance is
        ''' reused for every later call. Each field below follows the same pattern for its own
        ''' operation.
        ''' </summary>
        Private ActivateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerifyTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerifyRegistrationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpgradeToV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequestV2SerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeactivateV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequestActivationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadFromWindowsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadForIPhoneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadForDesktopOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DownloadToDesktopOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ClearDeskTopFilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerifyRegistrationVersion2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor's automatic credential choice for a localhost endpoint
        ''' is in force. It becomes True once the caller sets UseDefaultCredentials, or at
        ''' construction for a non-local endpoint. The Url setter reads it to decide whether leaving
        ''' localhost should undo the automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy against the address stored in application settings. When that address
        ''' is a localhost endpoint on a high port, the current Windows credentials are sent
        ''' automatically.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url rather than MyBase.Url runs the shadowing setter, so this
            ' first address takes the same path as later assignments.
            Me.Url = My.MySettings.Default.RensaVan_com_calvelio_www_RensaVanActivation
            ' A local endpoint gets default credentials switched on but keeps the flag false, so a
            ' later move to a non-local address can switch them off again. Any other address marks
            ' the setting explicit, so later Url changes never touch credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above. Going through the shadowing
                ' UseDefaultCredentials setter set the flag to true, and this line puts it back to
                ' false so the choice still counts as automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that changing the address can also undo the automatic credential
        ''' choice made in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current address is localhost on port 1024 or
                ' above, the credential setting is still automatic, and the new address is not
                ' such an endpoint. Moving from localhost port 8080 to another host switches
                ' credentials off. Moving to localhost port 80 also switches them off, because 80
                ' is below 1024. Moving from localhost 8080 to localhost 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, because the shadowing setter would mark
                    ' the flag explicit. The setting therefore still counts as automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check needs the old
                ' address still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by the caller, true or false, is recorded
        ''' as an explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Outside the constructor nothing sets the flag back to false. After this, later
                ' Url changes leave the caller's credential choice alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by OnActivateOperationCompleted when a background Activate call finishes, fails
        ''' or is cancelled; blocking calls never raise it. Each event below pairs with its own
        ''' Async method the same way.
        ''' </summary>
        Public Event ActivateCompleted As ActivateCompletedEventHandler
        
        Public Event VerifyTestCompleted As VerifyTestCompletedEventHandler
        
        Public Event VerifyRegistrationCompleted As VerifyRegistrationCompletedEventHandler
        
        Public Event UpgradeToV2Completed As UpgradeToV2CompletedEventHandler
        
        Public Event RequestV2SerialNumberCompleted As RequestV2SerialNumberCompletedEventHandler
        
        Public Event ActivateV2Completed As ActivateV2CompletedEventHandler
        
        Public Event DeactivateV2Completed As DeactivateV2CompletedEventHandler
        
        Public Event RequestActivationCompleted As RequestActivationCompletedEventHandler
        
        Public Event UploadFromWindowsCompleted As UploadFromWindowsCompletedEventHandler
        
        Public Event UploadForIPhoneCompleted As UploadForIPhoneCompletedEventHandler
        
        Public Event UploadForDesktopCompleted As UploadForDesktopCompletedEventHandler
        
        Public Event DownloadToDesktopCompleted As DownloadToDesktopCompletedEventHandler
        
        Public Event ClearDeskTopFilesCompleted As ClearDeskTopFilesCompletedEventHandler
        
        Public Event VerifyRegistrationVersion2Completed As VerifyRegistrationVersion2CompletedEventHandler
        
        ''' <summary>
        ''' Blocking call that sends the string array as the single parameter of the Activate
        ''' operation and waits on the calling thread for the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/Activate", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Activate(ByVal sInfo() As String) As String
            ' Invoke finds the SOAP action and namespaces from this method's attribute by name and
            ' serializes the object array, in order, as the request parameters. It returns the
            ' deserialized reply parts. A SOAP fault or a transport failure surfaces as an
            ' exception rather than a result.
            Dim results() As Object = Me.Invoke("Activate", New Object() {sInfo})
            ' With the wrapped parameter style the return value is the first element. CType turns
            ' it into a String, and a missing value comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so the event arguments will carry Nothing as
        ''' UserState.
        ''' </summary>
        Public Overloads Sub ActivateAsync(ByVal sInfo() As String)
            Me.ActivateAsync(sInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts Activate in the background and returns at once. The userState value comes back
        ''' unchanged in the event arguments and identifies this call to CancelAsync.
        ''' </summary>
        Public Overloads Sub ActivateAsync(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.ActivateOperationCompleted Is Nothing) Then
                Me.ActivateOperationCompleted = AddressOf Me.OnActivateOperationCompleted
            End If
            ' InvokeAsync captures the calling thread's synchronization context, so a call started
            ' on a Windows Forms thread completes back on that thread and handlers can touch
            ' controls. The base class refuses a second pending call that uses the same
            ' non-Nothing user state.
            Me.InvokeAsync("Activate", New Object() {sInfo}, Me.ActivateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class completion arguments as Object and re-raises them as the
        ''' operation's own event.
        ''' </summary>
        Private Sub OnActivateOperationCompleted(ByVal arg As Object)
            ' ActivateCompletedEvent is the delegate field Visual Basic keeps behind the
            ' ActivateCompleted event. With no subscriber the outcome of the call is simply
            ' dropped.
            If (Not (Me.ActivateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed across unchanged, so a failed
                ' or cancelled call still raises the event with Error or Cancelled set.
                RaiseEvent ActivateCompleted(Me, New ActivateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends and receives a VariantType enumeration value. The XML serializer writes it as the
        ''' member's name, and the reply is cast back to VariantType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/VerifyTest", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyTest(ByVal sSerialNumber As VariantType) As VariantType
            Dim results() As Object = Me.Invoke("VerifyTest", New Object() {sSerialNumber})
            Return CType(results(0),VariantType)
        End Function
        
        Public Overloads Sub VerifyTestAsync(ByVal sSerialNumber As VariantType)
            Me.VerifyTestAsync(sSerialNumber, Nothing)
        End Sub
        
        Public Overloads Sub VerifyTestAsync(ByVal sSerialNumber As VariantType, ByVal userState As Object)
            If (Me.VerifyTestOperationCompleted Is Nothing) Then
                Me.VerifyTestOperationCompleted = AddressOf Me.OnVerifyTestOperationCompleted
            End If
            Me.InvokeAsync("VerifyTest", New Object() {sSerialNumber}, Me.VerifyTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerifyTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerifyTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerifyTestCompleted(Me, New VerifyTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one serial number string and blocks until the service's Boolean reply arrives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/VerifyRegistration", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyRegistration(ByVal sSerialNumber As String) As Boolean
            Dim results() As Object = Me.Invoke("VerifyRegistration", New Object() {sSerialNumber})
            ' CType of Nothing to Boolean gives False, so a reply without a value reads as False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub VerifyRegistrationAsync(ByVal sSerialNumber As String)
            Me.VerifyRegistrationAsync(sSerialNumber, Nothing)
        End Sub
        
        Public Overloads Sub VerifyRegistrationAsync(ByVal sSerialNumber As String, ByVal userState As Object)
            If (Me.VerifyRegistrationOperationCompleted Is Nothing) Then
                Me.VerifyRegistrationOperationCompleted = AddressOf Me.OnVerifyRegistrationOperationCompleted
            End If
            Me.InvokeAsync("VerifyRegistration", New Object() {sSerialNumber}, Me.VerifyRegistrationOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerifyRegistrationOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerifyRegistrationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerifyRegistrationCompleted(Me, New VerifyRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two separate strings, and their positions in the object array below set the
        ''' request's parameter order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/UpgradeToV2", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpgradeToV2(ByVal VendorID As String, ByVal SerialNumber As String) As String
            ' VendorID must stay first and SerialNumber second. The wrapped request element is
            ' built from this method's parameter list, and array elements are matched to those
            ' parameters by position.
            Dim results() As Object = Me.Invoke("UpgradeToV2", New Object() {VendorID, SerialNumber})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UpgradeToV2Async(ByVal VendorID As String, ByVal SerialNumber As String)
            Me.UpgradeToV2Async(VendorID, SerialNumber, Nothing)
        End Sub
        
        Public Overloads Sub UpgradeToV2Async(ByVal VendorID As String, ByVal SerialNumber As String, ByVal userState As Object)
            If (Me.UpgradeToV2OperationCompleted Is Nothing) Then
                Me.UpgradeToV2OperationCompleted = AddressOf Me.OnUpgradeToV2OperationCompleted
            End If
            ' Passes the same two values in the same order as the blocking call, so both paths
            ' send an identical request.
            Me.InvokeAsync("UpgradeToV2", New Object() {VendorID, SerialNumber}, Me.UpgradeToV2OperationCompleted, userState)
        End Sub
        
        Private Sub OnUpgradeToV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.UpgradeToV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpgradeToV2Completed(Me, New UpgradeToV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only a vendor identifier and returns whatever string the service replies with.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/RequestV2SerialNumber", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestV2SerialNumber(ByVal VendorID As String) As String
            Dim results() As Object = Me.Invoke("RequestV2SerialNumber", New Object() {VendorID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RequestV2SerialNumberAsync(ByVal VendorID As String)
            Me.RequestV2SerialNumberAsync(VendorID, Nothing)
        End Sub
        
        Public Overloads Sub RequestV2SerialNumberAsync(ByVal VendorID As String, ByVal userState As Object)
            If (Me.RequestV2SerialNumberOperationCompleted Is Nothing) Then
                Me.RequestV2SerialNumberOperationCompleted = AddressOf Me.OnRequestV2SerialNumberOperationCompleted
            End If
            Me.InvokeAsync("RequestV2SerialNumber", New Object() {VendorID}, Me.RequestV2SerialNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestV2SerialNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.RequestV2SerialNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RequestV2SerialNumberCompleted(Me, New RequestV2SerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as Activate, but sends the string array under the separate ActivateV2
        ''' operation; the array is not altered here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/ActivateV2", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateV2(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("ActivateV2", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ActivateV2Async(ByVal sInfo() As String)
            Me.ActivateV2Async(sInfo, Nothing)
        End Sub
        
        Public Overloads Sub ActivateV2Async(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.ActivateV2OperationCompleted Is Nothing) Then
                Me.ActivateV2OperationCompleted = AddressOf Me.OnActivateV2OperationCompleted
            End If
            Me.InvokeAsync("ActivateV2", New Object() {sInfo}, Me.ActivateV2OperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateV2Completed(Me, New ActivateV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the string array to the DeactivateV2 operation and returns its string reply; the
        ''' calling thread waits for the full round trip.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/DeactivateV2", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeactivateV2(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("DeactivateV2", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DeactivateV2Async(ByVal sInfo() As String)
            Me.DeactivateV2Async(sInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passing a distinct userState lets CancelAsync stop this call alone. A cancelled call
        ''' still raises DeactivateV2Completed, with Cancelled set.
        ''' </summary>
        Public Overloads Sub DeactivateV2Async(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.DeactivateV2OperationCompleted Is Nothing) Then
                Me.DeactivateV2OperationCompleted = AddressOf Me.OnDeactivateV2OperationCompleted
            End If
            Me.InvokeAsync("DeactivateV2", New Object() {sInfo}, Me.DeactivateV2OperationCompleted, userState)
        End Sub
        
        Private Sub OnDeactivateV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.DeactivateV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeactivateV2Completed(Me, New DeactivateV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a string array and returns a string. No length or content checks happen on this
        ''' side, so whatever array the caller built goes to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/RequestActivation", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestActivation(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("RequestActivation", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RequestActivationAsync(ByVal sInfo() As String)
            Me.RequestActivationAsync(sInfo, Nothing)
        End Sub
        
        Public Overloads Sub RequestActivationAsync(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.RequestActivationOperationCompleted Is Nothing) Then
                Me.RequestActivationOperationCompleted = AddressOf Me.OnRequestActivationOperationCompleted
            End If
            Me.InvokeAsync("RequestActivation", New Object() {sInfo}, Me.RequestActivationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestActivationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RequestActivationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RequestActivationCompleted(Me, New RequestActivationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Carries binary data in the request. The attribute marks f as base64Binary, so every 3
        ''' bytes become 4 characters: a 300-byte file travels as 400 characters alongside the
        ''' string array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/UploadFromWindows", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadFromWindows(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal f() As Byte, ByVal sInfo() As String) As String
            ' The byte array goes first and the string array second, matching the operation's
            ' parameter order.
            Dim results() As Object = Me.Invoke("UploadFromWindows", New Object() {f, sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UploadFromWindowsAsync(ByVal f() As Byte, ByVal sInfo() As String)
            Me.UploadFromWindowsAsync(f, sInfo, Nothing)
        End Sub
        
        Public Overloads Sub UploadFromWindowsAsync(ByVal f() As Byte, ByVal sInfo() As String, ByVal userState As Object)
            If (Me.UploadFromWindowsOperationCompleted Is Nothing) Then
                Me.UploadFromWindowsOperationCompleted = AddressOf Me.OnUploadFromWindowsOperationCompleted
            End If
            Me.InvokeAsync("UploadFromWindows", New Object() {f, sInfo}, Me.UploadFromWindowsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadFromWindowsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadFromWindowsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadFromWindowsCompleted(Me, New UploadFromWindowsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends no file bytes, only the string array, and a string comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/UploadForIPhone", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadForIPhone(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("UploadForIPhone", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UploadForIPhoneAsync(ByVal sInfo() As String)
            Me.UploadForIPhoneAsync(sInfo, Nothing)
        End Sub
        
        Public Overloads Sub UploadForIPhoneAsync(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.UploadForIPhoneOperationCompleted Is Nothing) Then
                Me.UploadForIPhoneOperationCompleted = AddressOf Me.OnUploadForIPhoneOperationCompleted
            End If
            Me.InvokeAsync("UploadForIPhone", New Object() {sInfo}, Me.UploadForIPhoneOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadForIPhoneOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadForIPhoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadForIPhoneCompleted(Me, New UploadForIPhoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a string array to the UploadForDesktop operation and blocks until its string reply
        ''' arrives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/UploadForDesktop", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadForDesktop(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("UploadForDesktop", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UploadForDesktopAsync(ByVal sInfo() As String)
            Me.UploadForDesktopAsync(sInfo, Nothing)
        End Sub
        
        Public Overloads Sub UploadForDesktopAsync(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.UploadForDesktopOperationCompleted Is Nothing) Then
                Me.UploadForDesktopOperationCompleted = AddressOf Me.OnUploadForDesktopOperationCompleted
            End If
            Me.InvokeAsync("UploadForDesktop", New Object() {sInfo}, Me.UploadForDesktopOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadForDesktopOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadForDesktopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadForDesktopCompleted(Me, New UploadForDesktopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Whatever DownloadToDesktop returns arrives as one string in the first reply element, and
        ''' no decoding happens here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/DownloadToDesktop", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadToDesktop(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("DownloadToDesktop", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DownloadToDesktopAsync(ByVal sInfo() As String)
            Me.DownloadToDesktopAsync(sInfo, Nothing)
        End Sub
        
        Public Overloads Sub DownloadToDesktopAsync(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.DownloadToDesktopOperationCompleted Is Nothing) Then
                Me.DownloadToDesktopOperationCompleted = AddressOf Me.OnDownloadToDesktopOperationCompleted
            End If
            Me.InvokeAsync("DownloadToDesktop", New Object() {sInfo}, Me.DownloadToDesktopOperationCompleted, userState)
        End Sub
        
        Private Sub OnDownloadToDesktopOperationCompleted(ByVal arg As Object)
            If (Not (Me.DownloadToDesktopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DownloadToDesktopCompleted(Me, New DownloadToDesktopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the string array to ClearDeskTopFiles and hands back the returned string without
        ''' interpreting it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/ClearDeskTopFiles", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClearDeskTopFiles(ByVal sInfo() As String) As String
            Dim results() As Object = Me.Invoke("ClearDeskTopFiles", New Object() {sInfo})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ClearDeskTopFilesAsync(ByVal sInfo() As String)
            Me.ClearDeskTopFilesAsync(sInfo, Nothing)
        End Sub
        
        Public Overloads Sub ClearDeskTopFilesAsync(ByVal sInfo() As String, ByVal userState As Object)
            If (Me.ClearDeskTopFilesOperationCompleted Is Nothing) Then
                Me.ClearDeskTopFilesOperationCompleted = AddressOf Me.OnClearDeskTopFilesOperationCompleted
            End If
            Me.InvokeAsync("ClearDeskTopFiles", New Object() {sInfo}, Me.ClearDeskTopFilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnClearDeskTopFilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClearDeskTopFilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClearDeskTopFilesCompleted(Me, New ClearDeskTopFilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same signature as VerifyRegistration but is a separate service operation.
        ''' Switching between the two changes the SOAP action sent, not the data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calvelio.com/RensaVanActivation/VerifyRegistrationVersion2", RequestNamespace:="http://calvelio.com/RensaVanActivation/", ResponseNamespace:="http://calvelio.com/RensaVanActivation/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyRegistrationVersion2(ByVal sSerialNumber As String) As Boolean
            Dim results() As Object = Me.Invoke("VerifyRegistrationVersion2", New Object() {sSerialNumber})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub VerifyRegistrationVersion2Async(ByVal sSerialNumber As String)
            Me.VerifyRegistrationVersion2Async(sSerialNumber, Nothing)
        End Sub
        
        Public Overloads Sub VerifyRegistrationVersion2Async(ByVal sSerialNumber As String, ByVal userState As Object)
            If (Me.VerifyRegistrationVersion2OperationCompleted Is Nothing) Then
                Me.VerifyRegistrationVersion2OperationCompleted = AddressOf Me.OnVerifyRegistrationVersion2OperationCompleted
            End If
            Me.InvokeAsync("VerifyRegistrationVersion2", New Object() {sSerialNumber}, Me.VerifyRegistrationVersion2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Last of the completion handlers; it follows the same subscriber check, cast and raise
        ''' sequence as the others.
        ''' </summary>
        Private Sub OnVerifyRegistrationVersion2OperationCompleted(ByVal arg As Object)
            If (Not (Me.VerifyRegistrationVersion2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerifyRegistrationVersion2Completed(Me, New VerifyRegistrationVersion2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call started with this same
        ''' userState. That call's Completed event then reports Cancelled instead of a result.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local endpoint. It must parse as an absolute URI
        ''' whose host is localhost, compared without regard to case, on port 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing, which is the case the Url setter can meet
            ' before an address is stored.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed address. That exception
            ' propagates out of the constructor or the Url setter that asked.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass. Localhost on port 8080 gives True. Localhost with no explicit
            ' port gets the scheme default, 80 for HTTP, and so gives False. Any other host gives
            ' False whatever the port, including a numeric loopback address, because only the host
            ' name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ActivateCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ActivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub VerifyTestCompletedEventHandler(ByVal sender As Object, ByVal e As VerifyTestCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VerifyTestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VariantType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),VariantType)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub VerifyRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As VerifyRegistrationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VerifyRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub UpgradeToV2CompletedEventHandler(ByVal sender As Object, ByVal e As UpgradeToV2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class UpgradeToV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub RequestV2SerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As RequestV2SerialNumberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class RequestV2SerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ActivateV2CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateV2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ActivateV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DeactivateV2CompletedEventHandler(ByVal sender As Object, ByVal e As DeactivateV2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DeactivateV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub RequestActivationCompletedEventHandler(ByVal sender As Object, ByVal e As RequestActivationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class RequestActivationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub UploadFromWindowsCompletedEventHandler(ByVal sender As Object, ByVal e As UploadFromWindowsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class UploadFromWindowsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub UploadForIPhoneCompletedEventHandler(ByVal sender As Object, ByVal e As UploadForIPhoneCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class UploadForIPhoneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub UploadForDesktopCompletedEventHandler(ByVal sender As Object, ByVal e As UploadForDesktopCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class UploadForDesktopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DownloadToDesktopCompletedEventHandler(ByVal sender As Object, ByVal e As DownloadToDesktopCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DownloadToDesktopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ClearDeskTopFilesCompletedEventHandler(ByVal sender As Object, ByVal e As ClearDeskTopFilesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClearDeskTopFilesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub VerifyRegistrationVersion2CompletedEventHandler(ByVal sender As Object, ByVal e As VerifyRegistrationVersion2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VerifyRegistrationVersion2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
