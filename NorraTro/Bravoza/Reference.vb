Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Bravoza
    
    ''' <summary>
    ''' Each operation has a blocking method, two asynchronous overloads and a completed event, and
    ''' all of them share the Url and credentials set on this object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSSoap", [Namespace]:="http://notify-service.example/")>  _
    Public Class WS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field holds the callback that one operation hands to
        ''' InvokeAsync. It starts as Nothing and is filled by that operation's userState overload
        ''' on its first asynchronous call, so the delegate is built once per proxy instance and not
        ''' once per call.
        ''' </summary>
        Private GetCurrentTimeUtcOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first checkWSAsync call. It points at OncheckWSOperationCompleted.
        ''' </summary>
        Private checkWSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first SendLicenseRequestMailAsync call. It points at
        ''' OnSendLicenseRequestMailOperationCompleted.
        ''' </summary>
        Private SendLicenseRequestMailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first SendContactUsMailAsync call. It points at
        ''' OnSendContactUsMailOperationCompleted.
        ''' </summary>
        Private SendContactUsMailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first SendInfoMailAsync call. It points at OnSendInfoMailOperationCompleted.
        ''' </summary>
        Private SendInfoMailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first UpdateTextFileAsync call. It points at
        ''' OnUpdateTextFileOperationCompleted.
        ''' </summary>
        Private UpdateTextFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first UploadFileAsync call. It points at OnUploadFileOperationCompleted.
        ''' </summary>
        Private UploadFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first ReadTextFileAsync call. It points at OnReadTextFileOperationCompleted.
        ''' </summary>
        Private ReadTextFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first GetFileListInDirAsync call. It points at
        ''' OnGetFileListInDirOperationCompleted.
        ''' </summary>
        Private GetFileListInDirOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether a caller set UseDefaultCredentials, as opposed to the constructor
        ''' turning it on for a local service.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The service address comes from the application settings, so the endpoint follows
        ''' configuration. Default credentials are switched on only when that starting address is
        ''' localhost on a port of 1024 or more.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first, so the base Url and credential properties exist
            ' before the shadowed members below read and write them.
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter, not the base one.
            Me.Url = My.MySettings.Default.NorraTro_Bravoza_WS
            ' An empty setting makes this test return False, and the Else branch runs. A setting
            ' that is not an absolute URI makes IsLocalFileSystemWebService throw, so the proxy
            ' cannot be constructed.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' For example, a localhost address on port 8080 passes the test and turns default
                ' credentials on. This goes through the shadowed setter, so the flag briefly
                ' becomes True.
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above. The shadowed UseDefaultCredentials
                ' setter always marks the value as explicit, so the flag is reset here. Without
                ' the reset, a later move to a non-local Url would never turn the default
                ' credentials off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote starting address is treated as if a caller had chosen the credentials.
                ' After that, the Url setter's test always fails, so later Url changes leave
                ' UseDefaultCredentials exactly as it is.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base member rather than overriding it. Code that holds this object
        ''' through a SoapHttpClientProtocol reference sets the base Url directly and skips the
        ''' credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter adds nothing. Reading through WS or through the base type gives the
                ' same address.
                Return MyBase.Url
            End Get
            Set
                ' The test reads MyBase.Url before it is replaced, so it compares the old address
                ' with the new one. Moving from localhost on port 8080 to a remote host clears
                ' UseDefaultCredentials, unless a caller set UseDefaultCredentials themselves.
                ' Moving between two remote hosts changes nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase rather than Me, so useDefaultCredentialsSetExplicitly
                    ' stays False. Going through the shadowed setter would mark the choice as
                    ' explicit and stop later Url changes from being checked.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The setter can only switch default credentials off, never on. Moving from a
                ' remote host to localhost on port 8080 leaves them off, because only the
                ' constructor turns them on.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowing this base property lets every assignment made through a WS reference be
        ''' recorded in useDefaultCredentialsSetExplicitly, which the Url setter checks.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' The value is kept only in the base property. This class stores no copy of its
                ' own.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base property is written before the flag is set. The flag does not change
                ' this value; it only changes how later Url assignments behave.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, True or False, counts as explicit. After that, changing Url
                ' never alters the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only from its own On...OperationCompleted method, which
        ''' runs when an InvokeAsync call finishes. The blocking methods never raise these events.
        ''' Handlers receive this proxy as sender.
        ''' </summary>
        Public Event GetCurrentTimeUtcCompleted As GetCurrentTimeUtcCompletedEventHandler
        
        ''' <summary>
        ''' Raised after a checkWSAsync call. The service's reply string is in e.Result.
        ''' </summary>
        Public Event checkWSCompleted As checkWSCompletedEventHandler
        
        ''' <summary>
        ''' Raised after a SendLicenseRequestMailAsync call. e.Result carries the Boolean the
        ''' service returned.
        ''' </summary>
        Public Event SendLicenseRequestMailCompleted As SendLicenseRequestMailCompletedEventHandler
        
        ''' <summary>
        ''' Raised after a SendContactUsMailAsync call. e.Result carries the Boolean the service
        ''' returned.
        ''' </summary>
        Public Event SendContactUsMailCompleted As SendContactUsMailCompletedEventHandler
        
        ''' <summary>
        ''' Raised after a SendInfoMailAsync call. Here e.Result is a String, not a Boolean.
        ''' </summary>
        Public Event SendInfoMailCompleted As SendInfoMailCompletedEventHandler
        
        ''' <summary>
        ''' Raised after an UpdateTextFileAsync call. The reply text is in e.Result.
        ''' </summary>
        Public Event UpdateTextFileCompleted As UpdateTextFileCompletedEventHandler
        
        ''' <summary>
        ''' Raised after an UploadFileAsync call. The reply text is in e.Result.
        ''' </summary>
        Public Event UploadFileCompleted As UploadFileCompletedEventHandler
        
        ''' <summary>
        ''' Raised after a ReadTextFileAsync call. The reply text is in e.Result.
        ''' </summary>
        Public Event ReadTextFileCompleted As ReadTextFileCompletedEventHandler
        
        ''' <summary>
        ''' Raised after a GetFileListInDirAsync call. The reply is a single String in e.Result.
        ''' </summary>
        Public Event GetFileListInDirCompleted As GetFileListInDirCompletedEventHandler
        
        ''' <summary>
        ''' With wrapped literal parameters, each argument travels as an element named after the
        ''' parameter. Renaming a parameter here therefore changes the message the server receives.
        ''' The action and namespaces must match the ones the service publishes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/GetCurrentTimeUtc", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentTimeUtc(ByRef Utc As Date) As String
            ' Invoke finds the SOAP description of the calling method by this name, so the string
            ' must match the method name exactly. The results array holds the return value at
            ' index 0 and the ByRef Utc at index 1. The Utc passed in is sent to the server and
            ' then overwritten.
            Dim results() As Object = Me.Invoke("GetCurrentTimeUtc", New Object() {Utc})
            ' The returned value arrives boxed in an Object array, and CType unboxes it to Date.
            ' If Invoke throws, this line never runs, so the caller's Utc keeps the value it had
            ' before the call.
            Utc = CType(results(1),Date)
            ' The return string is read only after Utc has been written back, so both outputs come
            ' from the same reply.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The asynchronous form takes Utc by value. The time sent back by the server reaches the
        ''' caller only through GetCurrentTimeUtcCompletedEventArgs.Utc.
        ''' </summary>
        Public Overloads Sub GetCurrentTimeUtcAsync(ByVal Utc As Date)
            ' This overload passes Nothing as the user state, so a completed handler sees
            ' UserState as Nothing for calls started here.
            Me.GetCurrentTimeUtcAsync(Utc, Nothing)
        End Sub
        
        ''' <summary>
        ''' The shorter overload forwards to this one, and only this one reaches InvokeAsync. Utc is
        ''' taken by value, so nothing the server sends back can change the caller's variable.
        ''' </summary>
        Public Overloads Sub GetCurrentTimeUtcAsync(ByVal Utc As Date, ByVal userState As Object)
            ' The Nothing check runs on every call, but the assignment happens only on the first
            ' one.
            If (Me.GetCurrentTimeUtcOperationCompleted Is Nothing) Then
                ' The callback delegate is created on first use and reused for every later call.
                Me.GetCurrentTimeUtcOperationCompleted = AddressOf Me.OnGetCurrentTimeUtcOperationCompleted
            End If
            ' Completion is posted through the synchronization context that is current when this
            ' call starts. A call made on the form's thread therefore raises the completed event
            ' on that thread.
            Me.InvokeAsync("GetCurrentTimeUtc", New Object() {Utc}, Me.GetCurrentTimeUtcOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that InvokeAsync produced, on the context captured
        ''' when the call began. It turns those into the typed arguments that this operation's
        ''' handlers expect.
        ''' </summary>
        Private Sub OnGetCurrentTimeUtcOperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing when no handler is attached. In that case the
            ' result, including any error or cancellation, is dropped without notice.
            If (Not (Me.GetCurrentTimeUtcCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class handing InvokeCompletedEventArgs to callbacks
                ' given to InvokeAsync. Every On...OperationCompleted method below makes the same
                ' cast.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on, so the typed arguments can read both the
                ' return string at index 0 and the server's Utc at index 1.
                RaiseEvent GetCurrentTimeUtcCompleted(Me, New GetCurrentTimeUtcCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action and both namespaces follow one pattern for every operation in this
        ''' class. Only the last segment of the action changes, and it matches the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/checkWS", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function checkWS() As String
            ' An array declared with upper bound -1 has no elements, so the request carries no
            ' parameters.
            Dim results() As Object = Me.Invoke("checkWS", New Object(-1) {})
            ' The single reply value sits at index 0. With no ByRef parameters, the array holds
            ' nothing after it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state, like every short Async overload in this class.
        ''' </summary>
        Public Overloads Sub checkWSAsync()
            Me.checkWSAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes only a user state, because the operation sends no data.
        ''' </summary>
        Public Overloads Sub checkWSAsync(ByVal userState As Object)
            If (Me.checkWSOperationCompleted Is Nothing) Then
                ' Built once, on the first asynchronous checkWS call.
                Me.checkWSOperationCompleted = AddressOf Me.OncheckWSOperationCompleted
            End If
            ' As in the blocking call, the parameter array is empty, so the request wrapper
            ' element has no children.
            Me.InvokeAsync("checkWS", New Object(-1) {}, Me.checkWSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous checkWS call completes, fails or is cancelled. All three cases
        ''' arrive here.
        ''' </summary>
        Private Sub OncheckWSOperationCompleted(ByVal arg As Object)
            ' checkWSCompletedEvent is the backing field Visual Basic generates for the event. It
            ' stays Nothing until a handler is added with AddHandler or Handles.
            If (Not (Me.checkWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied from the base arguments, so a handler
                ' can tell a failure from a reply before it reads Result.
                RaiseEvent checkWSCompleted(Me, New checkWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes seven strings, and each becomes its own element in the request
        ''' wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/SendLicenseRequestMail", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendLicenseRequestMail(ByVal client_code As String, ByVal city As String, ByVal mosad_name As String, ByVal contact_name As String, ByVal phone As String, ByVal email As String, ByVal comments As String) As Boolean
            ' Invoke matches array items to the method's parameters by position, so this order
            ' must follow the parameter list above, from client_code first to comments last.
            ' Swapping two strings here would send each value under the other's element name
            ' without any error.
            Dim results() As Object = Me.Invoke("SendLicenseRequestMail", New Object() {client_code, city, mosad_name, contact_name, phone, email, comments})
            ' A failed call throws from Invoke before this line is reached, so a False here is the
            ' service's own answer, not a sign of an error.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards all seven strings unchanged and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub SendLicenseRequestMailAsync(ByVal client_code As String, ByVal city As String, ByVal mosad_name As String, ByVal contact_name As String, ByVal phone As String, ByVal email As String, ByVal comments As String)
            Me.SendLicenseRequestMailAsync(client_code, city, mosad_name, contact_name, phone, email, comments, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has the same parameter list as the blocking method, plus userState at the end.
        ''' </summary>
        Public Overloads Sub SendLicenseRequestMailAsync(ByVal client_code As String, ByVal city As String, ByVal mosad_name As String, ByVal contact_name As String, ByVal phone As String, ByVal email As String, ByVal comments As String, ByVal userState As Object)
            If (Me.SendLicenseRequestMailOperationCompleted Is Nothing) Then
                Me.SendLicenseRequestMailOperationCompleted = AddressOf Me.OnSendLicenseRequestMailOperationCompleted
            End If
            ' The array order matches the blocking call. The user state is not sent to the server;
            ' it only travels to the completed event.
            Me.InvokeAsync("SendLicenseRequestMail", New Object() {client_code, city, mosad_name, contact_name, phone, email, comments}, Me.SendLicenseRequestMailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous SendLicenseRequestMail call ends. It does nothing if no
        ''' handler is attached.
        ''' </summary>
        Private Sub OnSendLicenseRequestMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendLicenseRequestMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean reply stays inside the Results array until a handler reads e.Result.
                RaiseEvent SendLicenseRequestMailCompleted(Me, New SendLicenseRequestMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The four strings are sent as elements named from, to, subject and body, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/SendContactUsMail", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendContactUsMail(ByVal from As String, ByVal [to] As String, ByVal subject As String, ByVal body As String) As Boolean
            ' To is a keyword in Visual Basic, so the parameter name is bracketed. The element
            ' sent on the wire is still named to.
            Dim results() As Object = Me.Invoke("SendContactUsMail", New Object() {from, [to], subject, body})
            ' A False comes from the service itself, because a fault makes Invoke throw before
            ' this line.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards the four strings and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub SendContactUsMailAsync(ByVal from As String, ByVal [to] As String, ByVal subject As String, ByVal body As String)
            Me.SendContactUsMailAsync(from, [to], subject, body, Nothing)
        End Sub
        
        ''' <summary>
        ''' The bracketed [to] is the same parameter as in the blocking method, only escaped for the
        ''' keyword.
        ''' </summary>
        Public Overloads Sub SendContactUsMailAsync(ByVal from As String, ByVal [to] As String, ByVal subject As String, ByVal body As String, ByVal userState As Object)
            If (Me.SendContactUsMailOperationCompleted Is Nothing) Then
                Me.SendContactUsMailOperationCompleted = AddressOf Me.OnSendContactUsMailOperationCompleted
            End If
            ' Array order must match the parameter list, just as in the blocking call.
            Me.InvokeAsync("SendContactUsMail", New Object() {from, [to], subject, body}, Me.SendContactUsMailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous SendContactUsMail call ends, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OnSendContactUsMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendContactUsMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler gets SendContactUsMailCompletedEventArgs, whose Result is a Boolean.
                RaiseEvent SendContactUsMailCompleted(Me, New SendContactUsMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action ends in SendInfoMail, which matches the method name Invoke is given
        ''' below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/SendInfoMail", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendInfoMail(ByVal Installer As String, ByVal from As String, ByVal subject As String, ByVal body As String) As String
            ' Element names follow the parameter names letter for letter, so Installer goes out
            ' capitalised and from goes out in lower case.
            Dim results() As Object = Me.Invoke("SendInfoMail", New Object() {Installer, from, subject, body})
            ' Unlike SendContactUsMail and SendLicenseRequestMail, this operation returns a String
            ' rather than a Boolean, so callers must read its text to learn the outcome.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the four strings and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub SendInfoMailAsync(ByVal Installer As String, ByVal from As String, ByVal subject As String, ByVal body As String)
            Me.SendInfoMailAsync(Installer, from, subject, body, Nothing)
        End Sub
        
        ''' <summary>
        ''' The parameter order here is Installer, from, subject, body, the same as in the blocking
        ''' method.
        ''' </summary>
        Public Overloads Sub SendInfoMailAsync(ByVal Installer As String, ByVal from As String, ByVal subject As String, ByVal body As String, ByVal userState As Object)
            If (Me.SendInfoMailOperationCompleted Is Nothing) Then
                Me.SendInfoMailOperationCompleted = AddressOf Me.OnSendInfoMailOperationCompleted
            End If
            ' The user state travels only to the completed event, not to the server.
            Me.InvokeAsync("SendInfoMail", New Object() {Installer, from, subject, body}, Me.SendInfoMailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous SendInfoMail call ends. The result is dropped if no handler is
        ''' attached.
        ''' </summary>
        Private Sub OnSendInfoMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendInfoMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives a String in e.Result.
                RaiseEvent SendInfoMailCompleted(Me, New SendInfoMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The method takes four values: a file name, the content, an append flag and a pass
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/UpdateTextFile", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateTextFile(ByVal file As String, ByVal content As String, ByVal append As Boolean, ByVal pass As String) As String
            ' append is a Boolean and goes out as an XML boolean, true or false, not as text that
            ' the caller formats.
            Dim results() As Object = Me.Invoke("UpdateTextFile", New Object() {file, content, append, pass})
            ' The reply is returned as text without being interpreted here. Callers must read it
            ' to learn the outcome.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all four values and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub UpdateTextFileAsync(ByVal file As String, ByVal content As String, ByVal append As Boolean, ByVal pass As String)
            Me.UpdateTextFileAsync(file, content, append, pass, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same four values as the blocking call, plus the user state.
        ''' </summary>
        Public Overloads Sub UpdateTextFileAsync(ByVal file As String, ByVal content As String, ByVal append As Boolean, ByVal pass As String, ByVal userState As Object)
            If (Me.UpdateTextFileOperationCompleted Is Nothing) Then
                Me.UpdateTextFileOperationCompleted = AddressOf Me.OnUpdateTextFileOperationCompleted
            End If
            ' The array order file, content, append, pass must stay in step with the parameter
            ' list.
            Me.InvokeAsync("UpdateTextFile", New Object() {file, content, append, pass}, Me.UpdateTextFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous UpdateTextFile call ends.
        ''' </summary>
        Private Sub OnUpdateTextFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateTextFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply text reaches the handler through e.Result, which throws if the call
                ' failed.
                RaiseEvent UpdateTextFileCompleted(Me, New UpdateTextFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The bytes are sent as base64 text inside the SOAP body, which makes them a third larger.
        ''' A 3,000,000-byte array becomes 4,000,000 characters, and the whole array stays in memory
        ''' for the length of the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/UploadFile", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadFile(ByVal file As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal f() As Byte, ByVal pass As String) As String
            ' The base64 encoding comes from the DataType set on the f parameter, not from this
            ' method. Because of that setting, the serializer writes the bytes as base64 text.
            Dim results() As Object = Me.Invoke("UploadFile", New Object() {file, f, pass})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the name, bytes and pass, and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub UploadFileAsync(ByVal file As String, ByVal f() As Byte, ByVal pass As String)
            Me.UploadFileAsync(file, f, pass, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous overloads declare f without the base64Binary attribute. The encoding is
        ''' still set by the attribute on the blocking method's parameter, and both call the same
        ''' operation name.
        ''' </summary>
        Public Overloads Sub UploadFileAsync(ByVal file As String, ByVal f() As Byte, ByVal pass As String, ByVal userState As Object)
            If (Me.UploadFileOperationCompleted Is Nothing) Then
                Me.UploadFileOperationCompleted = AddressOf Me.OnUploadFileOperationCompleted
            End If
            ' The byte array is placed in the parameter array as given, and the whole body is
            ' serialized before it is sent.
            Me.InvokeAsync("UploadFile", New Object() {file, f, pass}, Me.UploadFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous upload ends, including one cancelled through CancelAsync.
        ''' </summary>
        Private Sub OnUploadFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the service's reply text through e.Result.
                RaiseEvent UploadFileCompleted(Me, New UploadFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request wrapper holds a single element, file.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/ReadTextFile", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReadTextFile(ByVal file As String) As String
            ' The parameter array has one item, which matches the single parameter.
            Dim results() As Object = Me.Invoke("ReadTextFile", New Object() {file})
            ' The file's text, as returned by the service, is at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the file name and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub ReadTextFileAsync(ByVal file As String)
            Me.ReadTextFileAsync(file, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the same operation as ReadTextFile but returns at once.
        ''' </summary>
        Public Overloads Sub ReadTextFileAsync(ByVal file As String, ByVal userState As Object)
            If (Me.ReadTextFileOperationCompleted Is Nothing) Then
                Me.ReadTextFileOperationCompleted = AddressOf Me.OnReadTextFileOperationCompleted
            End If
            ' The completion is routed to OnReadTextFileOperationCompleted.
            Me.InvokeAsync("ReadTextFile", New Object() {file}, Me.ReadTextFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous ReadTextFile call ends.
        ''' </summary>
        Private Sub OnReadTextFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadTextFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler reads the text through e.Result, after checking Error and Cancelled.
                RaiseEvent ReadTextFileCompleted(Me, New ReadTextFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends two elements, dir and pass, and receives a single String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notify-service.example/GetFileListInDir", RequestNamespace:="http://notify-service.example/", ResponseNamespace:="http://notify-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFileListInDir(ByVal dir As String, ByVal pass As String) As String
            ' The array order dir, pass must match the parameter list.
            Dim results() As Object = Me.Invoke("GetFileListInDir", New Object() {dir, pass})
            ' The listing comes back as one String. This method does not split it into entries.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards both strings and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetFileListInDirAsync(ByVal dir As String, ByVal pass As String)
            Me.GetFileListInDirAsync(dir, pass, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has the same two parameters as the blocking call, plus the user state.
        ''' </summary>
        Public Overloads Sub GetFileListInDirAsync(ByVal dir As String, ByVal pass As String, ByVal userState As Object)
            If (Me.GetFileListInDirOperationCompleted Is Nothing) Then
                Me.GetFileListInDirOperationCompleted = AddressOf Me.OnGetFileListInDirOperationCompleted
            End If
            ' The completion is routed to OnGetFileListInDirOperationCompleted.
            Me.InvokeAsync("GetFileListInDir", New Object() {dir, pass}, Me.GetFileListInDirOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous GetFileListInDir call ends.
        ''' </summary>
        Private Sub OnGetFileListInDirOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFileListInDirCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the listing string through e.Result.
                RaiseEvent GetFileListInDirCompleted(Me, New GetFileListInDirCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only calls started with the same userState object are cancelled. The overloads without a
        ''' userState pass Nothing. For a cancelled call, the handler sees Cancelled set, and
        ''' reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows only makes the base method available through WS with the same signature.
            ' Matching the user state and cancelling are done by the base class.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An address counts as local only when the host is localhost, in any letter case, and the
        ''' port is 1024 or higher. Localhost on port 8080 returns True, but localhost on the
        ''' default HTTP port 80 returns False. Nothing returns False, and a string that is not an
        ''' absolute URI makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing, so the Url setter can test an unset
            ' address.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' When the address names no port, the Uri fills in the scheme's default, so an http
            ' address without a port reports 80 and fails the test below.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every address that is not localhost on a port of 1024 or more ends here.
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds the raw results array, with the return value at index 0 and the ByRef values after it
    ''' in parameter order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrentTimeUtcCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array exactly as OnGetCurrentTimeUtcOperationCompleted passed it. Code
        ''' outside this class reaches it only through Result and Utc.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only this assembly creates these arguments, from the
        ''' completion handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the error, the cancel flag and the user state, and exposes them
            ' as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is stored. No value is read or converted until a property
            ' is accessed.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled. A handler should check Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the operation's return string.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' Gives asynchronous callers the server time that the blocking call would have written
        ''' back through its ByRef argument.
        ''' </summary>
        Public ReadOnly Property Utc() As Date
            Get
                ' Uses the same guard as Result, so a failed or cancelled call throws from either
                ' property.
                Me.RaiseExceptionIfNecessary
                ' This is the server's time, the value that the synchronous call writes back into
                ' its ByRef argument.
                Return CType(Me.results(1),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for checkWSCompleted. checkWS has no ByRef parameters, so only index 0 is
    ''' ever read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class checkWSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array passed from OncheckWSOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the completion handler in WS creates these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Exposes the reply to checkWS as a String.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading this from a failed call throws instead of returning Nothing, so an error
                ' cannot be mistaken for an empty reply.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for SendLicenseRequestMailCompleted, with a Boolean Result taken from index
    ''' 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendLicenseRequestMailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw Results array until Result is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The error, cancel flag and user state go to the base class, and the array is kept here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the Boolean the service sent back.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The Boolean comes straight from the reply. A failed or cancelled call throws
                ' here rather than returning False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' All nine handler delegates share one shape: sender is the WS proxy that raised the event,
    ''' and e is that operation's own CompletedEventArgs type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub GetCurrentTimeUtcCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentTimeUtcCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for checkWSCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub checkWSCompletedEventHandler(ByVal sender As Object, ByVal e As checkWSCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for SendLicenseRequestMailCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub SendLicenseRequestMailCompletedEventHandler(ByVal sender As Object, ByVal e As SendLicenseRequestMailCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for SendContactUsMailCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub SendContactUsMailCompletedEventHandler(ByVal sender As Object, ByVal e As SendContactUsMailCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for SendInfoMailCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub SendInfoMailCompletedEventHandler(ByVal sender As Object, ByVal e As SendInfoMailCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for UpdateTextFileCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub UpdateTextFileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateTextFileCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for UploadFileCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub UploadFileCompletedEventHandler(ByVal sender As Object, ByVal e As UploadFileCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for ReadTextFileCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub ReadTextFileCompletedEventHandler(ByVal sender As Object, ByVal e As ReadTextFileCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetFileListInDirCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub GetFileListInDirCompletedEventHandler(ByVal sender As Object, ByVal e As GetFileListInDirCompletedEventArgs)
    
    ''' <summary>
    ''' Event arguments for SendContactUsMailCompleted. They have the same shape as those for
    ''' SendLicenseRequestMail, with a Boolean Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendContactUsMailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array from OnSendContactUsMailOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws for a failed or cancelled call, so a False can only come from a
                ' successful reply.
                Me.RaiseExceptionIfNecessary
                ' The single Boolean reply is at index 0.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for SendInfoMailCompleted. The Result is a String, unlike the other mail
    ''' operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendInfoMailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array from OnSendInfoMailOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' A failed call throws here rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for UpdateTextFileCompleted, with the reply text at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateTextFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array from OnUpdateTextFileOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' The error or cancellation is checked before the array is touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for UploadFileCompleted, with the reply text at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array from OnUploadFileOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' A cancelled upload throws here, so the handler must check Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for ReadTextFileCompleted. Result holds the text the service returned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadTextFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array from OnReadTextFileOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed read, so an error cannot be mistaken for empty file text.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event arguments for GetFileListInDirCompleted. Result holds the listing as one String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFileListInDirCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Results array from OnGetFileListInDirOperationCompleted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, before index 0 is read.
                Me.RaiseExceptionIfNecessary
                ' The listing is returned as the service sent it, without being split.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
