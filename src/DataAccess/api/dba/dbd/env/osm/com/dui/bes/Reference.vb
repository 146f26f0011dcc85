Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DataAccess.api.dba.dbd.env.osm.com.dui.bes

    ''' <summary>
    ''' A SOAP client proxy. Each operation packs its arguments into an object array and hands it,
    ''' with the operation name, to the base Invoke or InvokeAsync, then casts the first element of
    ''' the returned array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbd_env_osm_com_dui_besSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api_dba_dbd_env_osm_com_dui_bes
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' This callback is handed to InvokeAsync for HelloWorld. It stays Nothing until the first
        ''' asynchronous call creates it, and later calls reuse it.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' This callback is handed to InvokeAsync for GetLastByDUI. It is created lazily in the
        ''' same way as the HelloWorld callback.
        ''' </summary>
        Private dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' This flag is the only state shared by the constructor, the Url setter and the
        ''' UseDefaultCredentials setter. Only the constructor ever writes False to it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' The constructor reads the service address from application settings and uses
        ''' IsLocalFileSystemWebService to choose the credential mode. Example: a setting on
        ''' localhost port 8080 turns default credentials on and leaves the flag False. A setting on
        ''' a remote host leaves credentials unchanged and sets the flag True.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The base URL is still unset here, so this assignment leaves credentials alone; the
            ' local check below decides them.
            Me.Url = Global.My.MySettings.Default.dba_api_dba_dbd_env_osm_com_dui_bes_api_dba_dbd_env_osm_com_dui_bes
            ' If the settings value is not an absolute URI, the check throws here and the object
            ' is never built.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' False marks the credentials as automatic, which lets the Url setter undo them
                ' later.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With the flag True, no later Url assignment changes credentials, even a move to
                ' a local address.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows hides the base property but does not override it. Assignments made through a
        ''' variable of the base type go straight to the base setter and skip the credential check
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Worked example: the constructor ran with localhost:8080, so the flag is False.
                ' Setting Url to a remote host makes all three tests true and turns default
                ' credentials off. Setting it to localhost:9090 keeps them on, because the new
                ' value is still local.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This goes straight to the base property so the explicit flag stays False.
                    ' Only credentials the constructor turned on are dropped here; a value the
                    ' caller set through UseDefaultCredentials survives a move to a remote URL.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check needs the old
                ' MyBase.Url to know whether the current address is local.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' This property is also shadowed, so only assignments made through this class type set the
        ''' explicit flag.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, even False, stops the Url setter from changing
                ' credentials on later URL changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' This event is raised once per HelloWorldAsync call, but only if a handler was attached
        ''' before the call completed.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler

        ''' <summary>
        ''' This event is raised once per GetLastByDUI asynchronous call. Handlers get the typed
        ''' args, whose Result holds the returned string.
        ''' </summary>
        Public Event dba_dbd_env_osm_com_dui_bes_GetLastByDUICompleted As dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventHandler

        ''' <summary>
        ''' Document/literal wrapped style puts the request and response inside elements named after
        ''' the operation, and the first argument is sent as the SOAPAction header. Renaming the
        ''' method here without matching the service breaks the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' The operation takes no parameters, so an empty array is sent. The response values
            ' come back in order, in results.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Element 0 is the operation's return value. CType leaves a missing value as Nothing
            ' rather than throwing.
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' This overload starts the call with userState Nothing, so any other pending call also
        ''' started with Nothing shares that key.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub

        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is created once per instance and then reused for every HelloWorld
            ' asynchronous call.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class later calls the callback through the
            ' synchronization context captured when the call started, which is usually the UI
            ' thread in a forms application.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub

        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate field that Visual Basic creates for
            ' the event. It is Nothing while no handler is attached, and in that case the result
            ' is discarded.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The base class passes InvokeCompletedEventArgs as arg. Its result array, error,
                ' cancel flag and user state are passed on unchanged to the typed args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The nine arguments are serialized as child elements in the order of the array passed to
        ''' Invoke. Their types here (Integer, Byte, Long) fix the XML types the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_GetLastByDUI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_dui_bes_GetLastByDUI(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long) As String
            ' Invoke finds this method by the name string and sends the array elements by
            ' position. Both must match the signature exactly whenever parameters are added or
            ' reordered.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_GetLastByDUI", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset})
            ' The service's single return value is element 0, cast to String.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_GetLastByDUIAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long)
            ' Nothing is passed as userState, so this call cannot be told apart from others in the
            ' completion event or cancelled on its own.
            Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIAsync(dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, Nothing)
        End Sub

        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_GetLastByDUIAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal userState As Object)
            ' The callback is created on the first async call and reused by every later one on
            ' this instance.
            If (Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted
            End If
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_GetLastByDUI", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset}, Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted, userState)
        End Sub

        Private Sub Ondba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the finished call is dropped, including any error it
            ' carried.
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args hold the raw result array. Reading Result re-raises any error
                ' that Error carries.
                RaiseEvent dba_dbd_env_osm_com_dui_bes_GetLastByDUICompleted(Me, New dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Pass the same userState that was given to the Async overload; calls started without one
        ''' were given Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The base class matches pending calls by this key. A key that matches no pending call
            ' has no effect.
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or empty returns False before parsing, so an unset URL never switches
            ' credentials. A relative or malformed string makes the Uri constructor throw.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri fills in the scheme's default port when none is written, which matters
            ' for the port test below.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    ''' <summary>
    ''' These args carry the HelloWorld outcome from the completion callback to event handlers, and
    ''' Result unwraps the string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' This is the result array exactly as the base class produced it. Only element 0 is ever
        ''' read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly, namely the proxy's completion
        ''' callback, creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' This throws if the call failed or was cancelled, so check Error and Cancelled
                ' before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' These args carry the GetLastByDUI outcome, so handlers see the error, cancel state, user
    ''' state and returned string together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, and TargetInvocationException wrapping Error when it failed.
                ' Otherwise it returns and the array is read.
                Me.RaiseExceptionIfNecessary
                ' An absent return value casts to Nothing, so a Nothing Result means the call
                ' succeeded with no string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventArgs)
End Namespace

Namespace DataAccess.api.dba.dbd.env.osm.com.dui.bes.prs.cre.ars

    ''' <summary>
    ''' This type has the same name as the HelloWorld args in the first namespace, but it is a
    ''' separate type. A handler written for one cannot take the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' The check runs before the array is read, so a failed or cancelled call reports
                ' its own exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' These args carry the outcome of the IOUAIB operation, whose single return value is a
    ''' Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Reading Result on a failed or cancelled call throws here instead of returning
                ' False.
                Me.RaiseExceptionIfNecessary
                ' A missing value converts to False, so False alone does not show that the server
                ' answered False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
