' A SOAP client for one remote service that sends a machine's hardware, network and
' operating-system details along with user identifiers, and returns the service's reply as a
' DataTable. It exposes three operations: a parameterless HelloWorld and two variants of
' dba_dbd_env_osm_com_bui_IINEOU, one of which also takes an integer dba_dbd_env_id. Each
' operation has a blocking form built on Invoke and an asynchronous form built on InvokeAsync. The
' asynchronous forms route completion through a cached callback that raises a matching event. The
' Url and UseDefaultCredentials properties share one flag, so that credentials switched on for a
' local endpoint are switched off again when the caller moves to a remote one.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DataAccess.api.dba.dbd.env.osm.bui
    
    ''' <summary>
    ''' The binding name and namespace in the attribute must match the service description, because
    ''' the base protocol class reads them to build each request. DebuggerStepThrough makes the
    ''' debugger step over this class's members, so put breakpoints in the callers or in event
    ''' handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbd_env_osm_com_buiSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api_dba_dbd_env_osm_com_bui
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This delegate is created on the first HelloWorldAsync call and reused for every later
        ''' call, so only one callback object ever exists per operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This field is the cached completion delegate for the non-anonymous operation, filled
        ''' lazily in the same way as the HelloWorld one.
        ''' </summary>
        Private dba_dbd_env_osm_com_bui_IINEOUOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This field is the cached completion delegate for the anonymous operation. It is kept
        ''' separate so that each operation raises only its own completion event.
        ''' </summary>
        Private dba_dbd_env_osm_com_bui_IINEOU_AnonymousOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The flag records whether UseDefaultCredentials was chosen by a caller rather than turned
        ''' on automatically for a local endpoint. The Url setter reads it to decide whether it may
        ''' switch the credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from the application settings entry, and the credential mode is
        ''' decided once from that address.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter. At this point the base URL is
            ' not yet a local address, so the setter only stores the value and leaves credentials
            ' untouched.
            Me.Url = My.MySettings.Default.dba_api_dba_dbd_env_osm_bui_api_dba_dbd_env_osm_com_bui
            ' A local endpoint gets default credentials automatically. Any other endpoint is
            ' marked as explicitly configured, so later URL changes never alter its credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The flag is reset after the assignment because the shadowed
                ' UseDefaultCredentials setter has just set it to True. Without this reset, the
                ' Url setter could never undo the automatic choice.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With the flag True, the Url setter's condition can never pass for this instance,
                ' and credentials stay exactly as the caller leaves them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property shadows the base Url so that changing the address can also adjust the
        ''' credential mode. Code that holds the object as its base type bypasses this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old address is local, the credentials were
                ' chosen automatically, and the new address is not local. For example, an instance
                ' built for localhost on port 8080 has default credentials on and the flag False.
                ' Moving it to a remote host turns those credentials off before the new URL is
                ' stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the explicit flag stays False.
                    ' Going through the shadowed setter would mark the choice as made by a caller.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this property through this class is always treated as a deliberate caller
        ''' choice, which locks out the automatic reset in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this flag is True, no later Url assignment on this instance will change the
                ' credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' The three events are raised only from the private completion callbacks below, on the
        ''' context that InvokeAsync captured when the call started.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event dba_dbd_env_osm_com_bui_IINEOUCompleted As dba_dbd_env_osm_com_bui_IINEOUCompletedEventHandler
        
        Public Event dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompleted As dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompletedEventHandler
        
        ''' <summary>
        ''' With Literal use and Wrapped style, the parameters travel inside one element named after
        ''' the operation, in the namespace given here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' An empty argument array is sent because the operation takes no parameters. Invoke
            ' blocks until the reply arrives and raises an exception if the service returns a
            ' fault.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The first element of the reply array holds the operation's return value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as the user state, so a call started this way cannot be
        ''' told apart from other calls that also used Nothing.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState travels with the request and comes back unchanged in the completion event
        ''' arguments. It is also the key that CancelAsync uses to find the call.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is created only once, so repeated asynchronous calls share one callback
            ' instead of allocating a new one each time.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' This call returns right away. The base class later calls the cached delegate with an
            ' InvokeCompletedEventArgs describing the outcome.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This callback turns the base class's generic completion data into the
        ''' HelloWorld-specific event arguments.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden backing field of the event. If no handler is
            ' attached, the result, including any error, is dropped without notice.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class always passing InvokeCompletedEventArgs to
                ' callbacks registered through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action and the parameter names below must match the service, because each
        ''' argument is serialized as an element named after its parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_bui_IINEOU", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_bui_IINEOU(ByVal dba_dbd_Email As String, ByVal dba_dbd_ComputerSerial As String, ByVal dba_dbd_Serial As String, ByVal dba_dbd_PublicIP As String, ByVal dba_dbd_PrivateIP As String, ByVal dba_enu_cpu_sct_Name As String, ByVal dba_enu_cpu_sct_cpm_Name As String, ByVal dba_enu_cpu_sct_cpm_s16b As Boolean, ByVal dba_enu_cpu_sct_cpm_s32b As Boolean, ByVal dba_enu_cpu_sct_cpm_s64b As Boolean, ByVal dba_enu_cpu_sct_cpm_BraName As String, ByVal dba_enu_cpu_sct_cpm_BraShortName As String, ByVal dba_enu_chp_Name As String, ByVal dba_enu_chp_NameBraName As String, ByVal dba_enu_chp_NameBraShortName As String, ByVal dba_enu_chp_mob_Name As String, ByVal dba_enu_chp_mob_NameBraName As String, ByVal dba_enu_chp_mob_NameShortName As String, ByVal dba_enu_chp_mob_sctTotal As String, ByVal dba_enu_osm_Name As String, ByVal dba_enu_osm_VMajor As Byte, ByVal dba_enu_osm_VMinor As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_enu_osm_com_bui_ID As Integer, ByVal dba_enu_osm_com_bui_feu_ID As String, ByVal dba_enu_ifcGPU_Name As String, ByVal dba_enu_ifc_gpu_Name As String, ByVal dba_enu_ifc_gpu_NameBraName As String, ByVal dba_enu_ifc_gpu_NameBraShortName As String, ByVal dba_enu_ifc_gpu_ram_totalKB As Long, ByVal dba_enu_met_Name As String, ByVal dba_enu_met_ID_SMBiosCode As String, ByVal dba_dbd_env_ram_totalKB As Long, ByVal dba_dbd_env_ram_modulesTotal As Byte, ByVal dba_dbd_env_ram_modulesUsed As Byte, ByVal dba_dbd_env_ram_latency As Short, ByVal dba_dbd_env_ram_frequency As Integer, ByVal dba_dbd_env_ram_MT As Integer, ByVal dba_dbd_env_ram_Bandwidth As Integer) As System.Data.DataTable
            ' The array order must follow the parameter order exactly, because the serializer maps
            ' elements by position to the method's parameters. The Byte parameters limit their
            ' values to 0 through 255, and latency is a 16-bit Short.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_bui_IINEOU", New Object() {dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth})
            ' If the reply holds a null return value, the result is Nothing. A value of any other
            ' type raises InvalidCastException here.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' This overload forwards every value unchanged and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub dba_dbd_env_osm_com_bui_IINEOUAsync(ByVal dba_dbd_Email As String, ByVal dba_dbd_ComputerSerial As String, ByVal dba_dbd_Serial As String, ByVal dba_dbd_PublicIP As String, ByVal dba_dbd_PrivateIP As String, ByVal dba_enu_cpu_sct_Name As String, ByVal dba_enu_cpu_sct_cpm_Name As String, ByVal dba_enu_cpu_sct_cpm_s16b As Boolean, ByVal dba_enu_cpu_sct_cpm_s32b As Boolean, ByVal dba_enu_cpu_sct_cpm_s64b As Boolean, ByVal dba_enu_cpu_sct_cpm_BraName As String, ByVal dba_enu_cpu_sct_cpm_BraShortName As String, ByVal dba_enu_chp_Name As String, ByVal dba_enu_chp_NameBraName As String, ByVal dba_enu_chp_NameBraShortName As String, ByVal dba_enu_chp_mob_Name As String, ByVal dba_enu_chp_mob_NameBraName As String, ByVal dba_enu_chp_mob_NameShortName As String, ByVal dba_enu_chp_mob_sctTotal As String, ByVal dba_enu_osm_Name As String, ByVal dba_enu_osm_VMajor As Byte, ByVal dba_enu_osm_VMinor As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_enu_osm_com_bui_ID As Integer, ByVal dba_enu_osm_com_bui_feu_ID As String, ByVal dba_enu_ifcGPU_Name As String, ByVal dba_enu_ifc_gpu_Name As String, ByVal dba_enu_ifc_gpu_NameBraName As String, ByVal dba_enu_ifc_gpu_NameBraShortName As String, ByVal dba_enu_ifc_gpu_ram_totalKB As Long, ByVal dba_enu_met_Name As String, ByVal dba_enu_met_ID_SMBiosCode As String, ByVal dba_dbd_env_ram_totalKB As Long, ByVal dba_dbd_env_ram_modulesTotal As Byte, ByVal dba_dbd_env_ram_modulesUsed As Byte, ByVal dba_dbd_env_ram_latency As Short, ByVal dba_dbd_env_ram_frequency As Integer, ByVal dba_dbd_env_ram_MT As Integer, ByVal dba_dbd_env_ram_Bandwidth As Integer)
            Me.dba_dbd_env_osm_com_bui_IINEOUAsync(dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth, Nothing)
        End Sub
        
        ''' <summary>
        ''' This form has the same parameters as the blocking call plus userState, which is handed
        ''' back in the completion event and used by CancelAsync.
        ''' </summary>
        Public Overloads Sub dba_dbd_env_osm_com_bui_IINEOUAsync(ByVal dba_dbd_Email As String, ByVal dba_dbd_ComputerSerial As String, ByVal dba_dbd_Serial As String, ByVal dba_dbd_PublicIP As String, ByVal dba_dbd_PrivateIP As String, ByVal dba_enu_cpu_sct_Name As String, ByVal dba_enu_cpu_sct_cpm_Name As String, ByVal dba_enu_cpu_sct_cpm_s16b As Boolean, ByVal dba_enu_cpu_sct_cpm_s32b As Boolean, ByVal dba_enu_cpu_sct_cpm_s64b As Boolean, ByVal dba_enu_cpu_sct_cpm_BraName As String, ByVal dba_enu_cpu_sct_cpm_BraShortName As String, ByVal dba_enu_chp_Name As String, ByVal dba_enu_chp_NameBraName As String, ByVal dba_enu_chp_NameBraShortName As String, ByVal dba_enu_chp_mob_Name As String, ByVal dba_enu_chp_mob_NameBraName As String, ByVal dba_enu_chp_mob_NameShortName As String, ByVal dba_enu_chp_mob_sctTotal As String, ByVal dba_enu_osm_Name As String, ByVal dba_enu_osm_VMajor As Byte, ByVal dba_enu_osm_VMinor As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_enu_osm_com_bui_ID As Integer, ByVal dba_enu_osm_com_bui_feu_ID As String, ByVal dba_enu_ifcGPU_Name As String, ByVal dba_enu_ifc_gpu_Name As String, ByVal dba_enu_ifc_gpu_NameBraName As String, ByVal dba_enu_ifc_gpu_NameBraShortName As String, ByVal dba_enu_ifc_gpu_ram_totalKB As Long, ByVal dba_enu_met_Name As String, ByVal dba_enu_met_ID_SMBiosCode As String, ByVal dba_dbd_env_ram_totalKB As Long, ByVal dba_dbd_env_ram_modulesTotal As Byte, ByVal dba_dbd_env_ram_modulesUsed As Byte, ByVal dba_dbd_env_ram_latency As Short, ByVal dba_dbd_env_ram_frequency As Integer, ByVal dba_dbd_env_ram_MT As Integer, ByVal dba_dbd_env_ram_Bandwidth As Integer, ByVal userState As Object)
            If (Me.dba_dbd_env_osm_com_bui_IINEOUOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_bui_IINEOUOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_bui_IINEOUOperationCompleted
            End If
            ' The argument array here must stay in the same order as in the blocking version, or
            ' the two forms would send different requests for the same inputs.
            Me.InvokeAsync("dba_dbd_env_osm_com_bui_IINEOU", New Object() {dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth}, Me.dba_dbd_env_osm_com_bui_IINEOUOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This callback runs when the asynchronous non-anonymous call finishes. It raises its
        ''' event only when at least one handler is attached.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_bui_IINEOUOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_env_osm_com_bui_IINEOUCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_env_osm_com_bui_IINEOUCompleted(Me, New dba_dbd_env_osm_com_bui_IINEOUCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation differs from the one above by an extra leading integer, dba_dbd_env_id,
        ''' and by its SOAP action name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_bui_IINEOU_Anonymous", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_bui_IINEOU_Anonymous(ByVal dba_dbd_env_id As Integer, ByVal dba_dbd_Email As String, ByVal dba_dbd_ComputerSerial As String, ByVal dba_dbd_Serial As String, ByVal dba_dbd_PublicIP As String, ByVal dba_dbd_PrivateIP As String, ByVal dba_enu_cpu_sct_Name As String, ByVal dba_enu_cpu_sct_cpm_Name As String, ByVal dba_enu_cpu_sct_cpm_s16b As Boolean, ByVal dba_enu_cpu_sct_cpm_s32b As Boolean, ByVal dba_enu_cpu_sct_cpm_s64b As Boolean, ByVal dba_enu_cpu_sct_cpm_BraName As String, ByVal dba_enu_cpu_sct_cpm_BraShortName As String, ByVal dba_enu_chp_Name As String, ByVal dba_enu_chp_NameBraName As String, ByVal dba_enu_chp_NameBraShortName As String, ByVal dba_enu_chp_mob_Name As String, ByVal dba_enu_chp_mob_NameBraName As String, ByVal dba_enu_chp_mob_NameShortName As String, ByVal dba_enu_chp_mob_sctTotal As String, ByVal dba_enu_osm_Name As String, ByVal dba_enu_osm_VMajor As Byte, ByVal dba_enu_osm_VMinor As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_enu_osm_com_bui_ID As Integer, ByVal dba_enu_osm_com_bui_feu_ID As String, ByVal dba_enu_ifcGPU_Name As String, ByVal dba_enu_ifc_gpu_Name As String, ByVal dba_enu_ifc_gpu_NameBraName As String, ByVal dba_enu_ifc_gpu_NameBraShortName As String, ByVal dba_enu_ifc_gpu_ram_totalKB As Long, ByVal dba_enu_met_Name As String, ByVal dba_enu_met_ID_SMBiosCode As String, ByVal dba_dbd_env_ram_totalKB As Long, ByVal dba_dbd_env_ram_modulesTotal As Byte, ByVal dba_dbd_env_ram_modulesUsed As Byte, ByVal dba_dbd_env_ram_latency As Short, ByVal dba_dbd_env_ram_frequency As Integer, ByVal dba_dbd_env_ram_MT As Integer, ByVal dba_dbd_env_ram_Bandwidth As Integer) As System.Data.DataTable
            ' dba_dbd_env_id is placed first in the array, ahead of values in the same order as
            ' the non-anonymous operation.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_bui_IINEOU_Anonymous", New Object() {dba_dbd_env_id, dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' This overload forwards to the userState form with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub dba_dbd_env_osm_com_bui_IINEOU_AnonymousAsync(ByVal dba_dbd_env_id As Integer, ByVal dba_dbd_Email As String, ByVal dba_dbd_ComputerSerial As String, ByVal dba_dbd_Serial As String, ByVal dba_dbd_PublicIP As String, ByVal dba_dbd_PrivateIP As String, ByVal dba_enu_cpu_sct_Name As String, ByVal dba_enu_cpu_sct_cpm_Name As String, ByVal dba_enu_cpu_sct_cpm_s16b As Boolean, ByVal dba_enu_cpu_sct_cpm_s32b As Boolean, ByVal dba_enu_cpu_sct_cpm_s64b As Boolean, ByVal dba_enu_cpu_sct_cpm_BraName As String, ByVal dba_enu_cpu_sct_cpm_BraShortName As String, ByVal dba_enu_chp_Name As String, ByVal dba_enu_chp_NameBraName As String, ByVal dba_enu_chp_NameBraShortName As String, ByVal dba_enu_chp_mob_Name As String, ByVal dba_enu_chp_mob_NameBraName As String, ByVal dba_enu_chp_mob_NameShortName As String, ByVal dba_enu_chp_mob_sctTotal As String, ByVal dba_enu_osm_Name As String, ByVal dba_enu_osm_VMajor As Byte, ByVal dba_enu_osm_VMinor As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_enu_osm_com_bui_ID As Integer, ByVal dba_enu_osm_com_bui_feu_ID As String, ByVal dba_enu_ifcGPU_Name As String, ByVal dba_enu_ifc_gpu_Name As String, ByVal dba_enu_ifc_gpu_NameBraName As String, ByVal dba_enu_ifc_gpu_NameBraShortName As String, ByVal dba_enu_ifc_gpu_ram_totalKB As Long, ByVal dba_enu_met_Name As String, ByVal dba_enu_met_ID_SMBiosCode As String, ByVal dba_dbd_env_ram_totalKB As Long, ByVal dba_dbd_env_ram_modulesTotal As Byte, ByVal dba_dbd_env_ram_modulesUsed As Byte, ByVal dba_dbd_env_ram_latency As Short, ByVal dba_dbd_env_ram_frequency As Integer, ByVal dba_dbd_env_ram_MT As Integer, ByVal dba_dbd_env_ram_Bandwidth As Integer)
            Me.dba_dbd_env_osm_com_bui_IINEOU_AnonymousAsync(dba_dbd_env_id, dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth, Nothing)
        End Sub
        
        ''' <summary>
        ''' The lazy delegate setup and the argument order follow the non-anonymous form, with
        ''' dba_dbd_env_id leading.
        ''' </summary>
        Public Overloads Sub dba_dbd_env_osm_com_bui_IINEOU_AnonymousAsync(ByVal dba_dbd_env_id As Integer, ByVal dba_dbd_Email As String, ByVal dba_dbd_ComputerSerial As String, ByVal dba_dbd_Serial As String, ByVal dba_dbd_PublicIP As String, ByVal dba_dbd_PrivateIP As String, ByVal dba_enu_cpu_sct_Name As String, ByVal dba_enu_cpu_sct_cpm_Name As String, ByVal dba_enu_cpu_sct_cpm_s16b As Boolean, ByVal dba_enu_cpu_sct_cpm_s32b As Boolean, ByVal dba_enu_cpu_sct_cpm_s64b As Boolean, ByVal dba_enu_cpu_sct_cpm_BraName As String, ByVal dba_enu_cpu_sct_cpm_BraShortName As String, ByVal dba_enu_chp_Name As String, ByVal dba_enu_chp_NameBraName As String, ByVal dba_enu_chp_NameBraShortName As String, ByVal dba_enu_chp_mob_Name As String, ByVal dba_enu_chp_mob_NameBraName As String, ByVal dba_enu_chp_mob_NameShortName As String, ByVal dba_enu_chp_mob_sctTotal As String, ByVal dba_enu_osm_Name As String, ByVal dba_enu_osm_VMajor As Byte, ByVal dba_enu_osm_VMinor As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_enu_osm_com_bui_ID As Integer, ByVal dba_enu_osm_com_bui_feu_ID As String, ByVal dba_enu_ifcGPU_Name As String, ByVal dba_enu_ifc_gpu_Name As String, ByVal dba_enu_ifc_gpu_NameBraName As String, ByVal dba_enu_ifc_gpu_NameBraShortName As String, ByVal dba_enu_ifc_gpu_ram_totalKB As Long, ByVal dba_enu_met_Name As String, ByVal dba_enu_met_ID_SMBiosCode As String, ByVal dba_dbd_env_ram_totalKB As Long, ByVal dba_dbd_env_ram_modulesTotal As Byte, ByVal dba_dbd_env_ram_modulesUsed As Byte, ByVal dba_dbd_env_ram_latency As Short, ByVal dba_dbd_env_ram_frequency As Integer, ByVal dba_dbd_env_ram_MT As Integer, ByVal dba_dbd_env_ram_Bandwidth As Integer, ByVal userState As Object)
            If (Me.dba_dbd_env_osm_com_bui_IINEOU_AnonymousOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_bui_IINEOU_AnonymousOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_bui_IINEOU_AnonymousOperationCompleted
            End If
            Me.InvokeAsync("dba_dbd_env_osm_com_bui_IINEOU_Anonymous", New Object() {dba_dbd_env_id, dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth}, Me.dba_dbd_env_osm_com_bui_IINEOU_AnonymousOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This callback wraps the completion data for the anonymous operation. As with the others,
        ''' the outcome is dropped if the event has no subscribers.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_bui_IINEOU_AnonymousOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompleted(Me, New dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The userState passed here must be the same object given when the asynchronous call was
        ''' started. The base class uses it to pick which pending call to cancel.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' This check decides the credential mode. It returns True only for an address whose host
        ''' is localhost, compared case-insensitively, on port 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local and returns before a Uri is built.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws for a string that is not an absolute URI, so an invalid
            ' setting or assignment fails here, in the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' For example, localhost on port 8080 returns True. Localhost with no explicit port in
            ' an http address resolves to port 80 and returns False, as does any other host on any
            ' port.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
