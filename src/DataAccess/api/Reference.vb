' Calls a remote SOAP web service over HTTP and offers each of its seven operations in three
' forms: a blocking function, a pair of asynchronous start methods and a completion event. A
' blocking call hands the operation name and an argument array to the inherited Invoke, then casts
' the first returned value to a String or DataTable. An asynchronous call passes the same data to
' InvokeAsync together with a cached callback. That callback wraps the outcome in a per-operation
' event-args object whose Result property rethrows any failure. The constructor, the shadowed Url
' and UseDefaultCredentials properties and the local-host check share one flag, which decides
' whether changing the endpoint turns the caller's default credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DataAccess.api
    
    ''' <summary>
    ''' The binding attribute ties this class to the service's SOAP binding. The SoapDocumentMethod
    ''' attribute on each operation supplies the action and namespaces that Invoke uses to build the
    ''' request. Invoke finds that metadata by the method name it is given, so each string passed to
    ''' Invoke or InvokeAsync must match the name of the method carrying the attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="apiSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one completion callback per operation. Each stays Nothing until that operation
        ''' is first started asynchronously, then holds a delegate that every later call reuses.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NowDateAndTimeUTCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dba_OLD_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dba_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_PublicIPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dbd_GetLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dst_GetLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or once the constructor has
        ''' found a non-local endpoint. While it is False, the Url setter may switch default
        ''' credentials off when the endpoint moves away from a local host.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint is read from the application settings. Assigning it through Me.Url runs
            ' the shadowed setter below, not the base property directly.
            Me.Url = Global.My.MySettings.Default.dba_api_api
            ' For a local endpoint (host localhost on port 1024 or above), default credentials are
            ' switched on but marked as not chosen by the caller. For any other endpoint the flag
            ' is set to True, and credentials keep the base class's setting.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True. Resetting it marks the choice as
                ' automatic, so a later move to a remote Url can undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property only when the object is reached through a reference
        ''' typed as this class. Code that sets Url through a SoapHttpClientProtocol-typed reference
        ''' skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: a client built against localhost on port 8080 has credentials on and
                ' the flag False. Assigning a remote Url makes all three tests true, so
                ' credentials go off. If the caller has assigned UseDefaultCredentials at any
                ' point, the flag is True and the setting is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that the explicit-choice flag stays
                    ' False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base Url is replaced only after the check, because the check compares the
                ' old value with the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the credential choice as explicit.
        ''' After that, Url changes no longer touch it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event NowDateAndTimeUTCCompleted As NowDateAndTimeUTCCompletedEventHandler
        
        '''<remarks/>
        Public Event dba_OLD_GetCompleted As dba_OLD_GetCompletedEventHandler
        
        '''<remarks/>
        Public Event dba_GetCompleted As dba_GetCompletedEventHandler
        
        '''<remarks/>
        Public Event Get_PublicIPCompleted As Get_PublicIPCompletedEventHandler
        
        '''<remarks/>
        Public Event dbd_GetLicenseCompleted As dbd_GetLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event dst_GetLicenseCompleted As dst_GetLicenseCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is an empty argument array, since the operation takes no
            ' parameters. Invoke blocks until the response arrives, and a SOAP fault surfaces as
            ' an exception here. On success, results(0) holds the single return value.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' If the service returns no value, the element is Nothing and the cast passes it
            ' through unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' Passes Nothing as the user state, so this call carries no token of its own for
            ' telling it apart on completion or when cancelling.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Binds the completion handler lazily, once per instance. Later calls reuse the stored
            ' delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync returns at once. When the exchange finishes, the base class posts
            ' InvokeCompletedEventArgs to the callback through the synchronization context
            ' captured at this call, so a call started on a UI thread completes on that thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs the base class posted. If no handler is attached,
        ''' nothing is raised and the result or error is dropped without notice.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate field that Visual Basic creates for
            ' the HelloWorldCompleted event. Testing it avoids building event args that nobody
            ' would receive.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged. Handlers
                ' should check Error and Cancelled before reading Result, because Result throws in
                ' either case.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/NowDateAndTimeUTC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NowDateAndTimeUTC() As String
            ' Returns the text exactly as the service sends it; nothing here parses it into a date
            ' value.
            Dim results() As Object = Me.Invoke("NowDateAndTimeUTC", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub NowDateAndTimeUTCAsync()
            Me.NowDateAndTimeUTCAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NowDateAndTimeUTCAsync(ByVal userState As Object)
            If (Me.NowDateAndTimeUTCOperationCompleted Is Nothing) Then
                Me.NowDateAndTimeUTCOperationCompleted = AddressOf Me.OnNowDateAndTimeUTCOperationCompleted
            End If
            ' Same pattern as the HelloWorld call, with its own cached callback so the two
            ' operations' completions are routed to different events.
            Me.InvokeAsync("NowDateAndTimeUTC", New Object(-1) {}, Me.NowDateAndTimeUTCOperationCompleted, userState)
        End Sub
        
        Private Sub OnNowDateAndTimeUTCOperationCompleted(ByVal arg As Object)
            If (Not (Me.NowDateAndTimeUTCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NowDateAndTimeUTCCompleted(Me, New NowDateAndTimeUTCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_OLD_Get", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_OLD_Get(ByVal ComputerSerial As String) As System.Data.DataTable
            ' ComputerSerial is sent as the only request parameter, and the reply is read back as
            ' a DataTable.
            Dim results() As Object = Me.Invoke("dba_OLD_Get", New Object() {ComputerSerial})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dba_OLD_GetAsync(ByVal ComputerSerial As String)
            Me.dba_OLD_GetAsync(ComputerSerial, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dba_OLD_GetAsync(ByVal ComputerSerial As String, ByVal userState As Object)
            If (Me.dba_OLD_GetOperationCompleted Is Nothing) Then
                Me.dba_OLD_GetOperationCompleted = AddressOf Me.Ondba_OLD_GetOperationCompleted
            End If
            ' The argument array must list values in the same order as the blocking dba_OLD_Get's
            ' parameters, because the base class matches them by position.
            Me.InvokeAsync("dba_OLD_Get", New Object() {ComputerSerial}, Me.dba_OLD_GetOperationCompleted, userState)
        End Sub
        
        Private Sub Ondba_OLD_GetOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_OLD_GetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_OLD_GetCompleted(Me, New dba_OLD_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_Get", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_Get(ByVal ComputerSerial As String) As System.Data.DataTable
            ' Same request shape as dba_OLD_Get but a different operation name, so the two reach
            ' different service methods even with the same ComputerSerial.
            Dim results() As Object = Me.Invoke("dba_Get", New Object() {ComputerSerial})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dba_GetAsync(ByVal ComputerSerial As String)
            Me.dba_GetAsync(ComputerSerial, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dba_GetAsync(ByVal ComputerSerial As String, ByVal userState As Object)
            If (Me.dba_GetOperationCompleted Is Nothing) Then
                Me.dba_GetOperationCompleted = AddressOf Me.Ondba_GetOperationCompleted
            End If
            ' The userState given here is what the dba_GetCompleted handler sees in UserState. It
            ' is also the key for CancelAsync.
            Me.InvokeAsync("dba_Get", New Object() {ComputerSerial}, Me.dba_GetOperationCompleted, userState)
        End Sub
        
        Private Sub Ondba_GetOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_GetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_GetCompleted(Me, New dba_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Get_PublicIP", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_PublicIP() As String
            ' Sends no arguments and returns whatever string the service reports; this client does
            ' no address lookup itself.
            Dim results() As Object = Me.Invoke("Get_PublicIP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Get_PublicIPAsync()
            Me.Get_PublicIPAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Get_PublicIPAsync(ByVal userState As Object)
            If (Me.Get_PublicIPOperationCompleted Is Nothing) Then
                Me.Get_PublicIPOperationCompleted = AddressOf Me.OnGet_PublicIPOperationCompleted
            End If
            Me.InvokeAsync("Get_PublicIP", New Object(-1) {}, Me.Get_PublicIPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_PublicIPOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_PublicIPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_PublicIPCompleted(Me, New Get_PublicIPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dbd_GetLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dbd_GetLicense(ByVal ComputerSerial As String, ByVal dbd_PrivateIP As String, ByVal dbd_Email As String, ByVal dbd_Serial As String, ByVal dbd_VMajor As Byte, ByVal dbd_VMinor As Byte) As System.Data.DataTable
            ' The six values are sent in declaration order. As Byte parameters, the last two
            ' accept only 0 through 255. With Option Strict Off, a caller passing a larger Integer
            ' gets an OverflowException at the call, before any request is made.
            Dim results() As Object = Me.Invoke("dbd_GetLicense", New Object() {ComputerSerial, dbd_PrivateIP, dbd_Email, dbd_Serial, dbd_VMajor, dbd_VMinor})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dbd_GetLicenseAsync(ByVal ComputerSerial As String, ByVal dbd_PrivateIP As String, ByVal dbd_Email As String, ByVal dbd_Serial As String, ByVal dbd_VMajor As Byte, ByVal dbd_VMinor As Byte)
            Me.dbd_GetLicenseAsync(ComputerSerial, dbd_PrivateIP, dbd_Email, dbd_Serial, dbd_VMajor, dbd_VMinor, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dbd_GetLicenseAsync(ByVal ComputerSerial As String, ByVal dbd_PrivateIP As String, ByVal dbd_Email As String, ByVal dbd_Serial As String, ByVal dbd_VMajor As Byte, ByVal dbd_VMinor As Byte, ByVal userState As Object)
            If (Me.dbd_GetLicenseOperationCompleted Is Nothing) Then
                Me.dbd_GetLicenseOperationCompleted = AddressOf Me.Ondbd_GetLicenseOperationCompleted
            End If
            ' Holds the same six values in the same order as the blocking call. Reordering either
            ' array alone would send mismatched fields.
            Me.InvokeAsync("dbd_GetLicense", New Object() {ComputerSerial, dbd_PrivateIP, dbd_Email, dbd_Serial, dbd_VMajor, dbd_VMinor}, Me.dbd_GetLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub Ondbd_GetLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.dbd_GetLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Event args are built only when a dbd_GetLicenseCompleted handler is attached.
                RaiseEvent dbd_GetLicenseCompleted(Me, New dbd_GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dst_GetLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dst_GetLicense(ByVal ComputerSerial As String, ByVal dbd_PrivateIP As String, ByVal dst_Email As String, ByVal dst_Serial As String, ByVal dst_VMajor As Byte, ByVal dst_VMinor As Byte) As System.Data.DataTable
            ' Mirrors dbd_GetLicense, with the same six-value order and including the parameter
            ' named dbd_PrivateIP. Only the operation name and the completion event differ.
            Dim results() As Object = Me.Invoke("dst_GetLicense", New Object() {ComputerSerial, dbd_PrivateIP, dst_Email, dst_Serial, dst_VMajor, dst_VMinor})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dst_GetLicenseAsync(ByVal ComputerSerial As String, ByVal dbd_PrivateIP As String, ByVal dst_Email As String, ByVal dst_Serial As String, ByVal dst_VMajor As Byte, ByVal dst_VMinor As Byte)
            Me.dst_GetLicenseAsync(ComputerSerial, dbd_PrivateIP, dst_Email, dst_Serial, dst_VMajor, dst_VMinor, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dst_GetLicenseAsync(ByVal ComputerSerial As String, ByVal dbd_PrivateIP As String, ByVal dst_Email As String, ByVal dst_Serial As String, ByVal dst_VMajor As Byte, ByVal dst_VMinor As Byte, ByVal userState As Object)
            If (Me.dst_GetLicenseOperationCompleted Is Nothing) Then
                Me.dst_GetLicenseOperationCompleted = AddressOf Me.Ondst_GetLicenseOperationCompleted
            End If
            ' Uses its own cached callback, so a pending dst call completes through
            ' dst_GetLicenseCompleted and never through the dbd event.
            Me.InvokeAsync("dst_GetLicense", New Object() {ComputerSerial, dbd_PrivateIP, dst_Email, dst_Serial, dst_VMajor, dst_VMinor}, Me.dst_GetLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub Ondst_GetLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.dst_GetLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dst_GetLicenseCompleted(Me, New dst_GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call started with this userState. Its completion
            ' still comes through the operation's callback with Cancelled set, so the Completed
            ' event fires and reading Result then throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute URL whose host is named localhost, compared without
        ''' regard to case, on port 1024 or above. Nothing returns False, while a string that is not
        ''' an absolute URI makes New Uri throw a UriFormatException.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 8080 gives True, and localhost on the default HTTP port
            ' 80 gives False. A numeric loopback address on port 8080 also gives False, because
            ' only the host name text is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw values array from the completed invoke; element 0 is the operation's
        ''' return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the completion callback, builds these
        ''' args. The base constructor stores the error, cancel flag and user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled. Result
                ' can therefore be read only after a successful call.
                Me.RaiseExceptionIfNecessary
                ' The check above stops the read before the array is indexed whenever the call did
                ' not succeed.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NowDateAndTimeUTCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from the invoke results; element 0 holds the returned text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call before results is touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_OLD_GetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from the invoke results; element 0 holds the returned DataTable, or Nothing if
        ''' the service sent none.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Throws for a failed or cancelled call, so a handler never receives a partial
                ' table.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_GetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from the invoke results; element 0 holds the dba_Get table.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Rethrows a failure or cancellation before the table is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Get_PublicIPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from the invoke results; element 0 holds the address text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows a failure or cancellation before the text is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dbd_GetLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from the invoke results; element 0 holds the dbd_GetLicense table.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Rethrows a failure or cancellation before the table is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub NowDateAndTimeUTCCompletedEventHandler(ByVal sender As Object, ByVal e As NowDateAndTimeUTCCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_OLD_GetCompletedEventHandler(ByVal sender As Object, ByVal e As dba_OLD_GetCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_GetCompletedEventHandler(ByVal sender As Object, ByVal e As dba_GetCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub Get_PublicIPCompletedEventHandler(ByVal sender As Object, ByVal e As Get_PublicIPCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dbd_GetLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As dbd_GetLicenseCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dst_GetLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from the invoke results; element 0 holds the dst_GetLicense table.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Rethrows a failure or cancellation, so check Error and Cancelled first in the
                ' dst_GetLicenseCompleted handler.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dst_GetLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As dst_GetLicenseCompletedEventArgs)
End Namespace
