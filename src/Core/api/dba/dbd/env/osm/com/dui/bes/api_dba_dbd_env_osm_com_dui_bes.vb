' Exposes four remote SOAP operations as one client class. Each operation has a blocking call, two
' async overloads and a private completion handler that turns the framework callback into a public
' event. Typed arguments are packed into an Object array and sent under the operation name, and
' the first returned element is cast to String, Boolean or DataSet. The endpoint comes from
' application settings. Url and UseDefaultCredentials share one flag, so default credentials
' switched on automatically for a localhost endpoint are dropped when the URL moves to a non-local
' address.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Core.api.dba.dbd.env.osm.com.dui.bes
    
    ''' <summary>
    ''' The binding name and namespace in this attribute, together with each method's
    ''' SoapDocumentMethod action, decide the SOAP envelope the server receives. Changing them
    ''' alters the wire contract, not just the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbd_env_osm_com_dui_besSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api_dba_dbd_env_osm_com_dui_bes
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These four cached SendOrPostCallback delegates are created lazily, one per operation, on
        ''' the first async call. Later async calls reuse them instead of allocating a new delegate
        ''' each time.
        ''' </summary>
        Private dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dba_dbd_env_osm_com_dui_bes_vol_IOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dba_dbd_env_osm_com_dui_bes_vol_par_IOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dba_dbd_env_osm_com_dui_bes_vol_GetByBESOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by the caller (True) or set
        ''' automatically because the endpoint is local (False). Only the Url setter reads it, to
        ''' decide whether to undo the automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below. The explicit flag still
            ' holds its default False here, and the base URL starts unset, so the local check on
            ' the old value returns False and no reset happens.
            Me.Url = My.MySettings.Default.dba_api_dba_dbd_env_osm_com_dui_bes_api_dba_dbd_env_osm_com_dui_bes
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the assignment above. The shadowed UseDefaultCredentials setter
                ' just set the flag to True, and clearing it marks the choice as automatic so a
                ' later Url change can revert it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides, so code holding this object as SoapHttpClientProtocol
        ''' sets the base Url directly and bypasses the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The reset requires all three conditions: the old URL was local, the credentials
                ' were set automatically, and the new URL is not local. Moving from localhost:8080
                ' to a remote host therefore clears default credentials, but a caller's explicit
                ' choice survives any URL change.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the explicit flag stays False. Going through the
                    ' shadowed property would wrongly mark this as a caller decision.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property counts as the caller's own choice, including
        ''' setting it to False.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on, Url changes never touch the credentials setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Async results arrive only through these four events. Handlers attached after a call
        ''' completes miss it, because the completion handlers check for subscribers at that moment.
        ''' </summary>
        Public Event dba_dbd_env_osm_com_dui_bes_GetLastByDUICompleted As dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventHandler
        
        Public Event dba_dbd_env_osm_com_dui_bes_vol_ICompleted As dba_dbd_env_osm_com_dui_bes_vol_ICompletedEventHandler
        
        Public Event dba_dbd_env_osm_com_dui_bes_vol_par_ICompleted As dba_dbd_env_osm_com_dui_bes_vol_par_ICompletedEventHandler
        
        Public Event dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompleted As dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompletedEventHandler
        
        ''' <summary>
        ''' Blocks on the HTTP round trip and returns the String carried in the response. A SOAP
        ''' fault from the server surfaces as an exception from Invoke. The Byte parameter limits
        ''' dba_enu_osm_ID to 0–255 before anything is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_GetLastByDUI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_dui_bes_GetLastByDUI(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long) As String
            ' The string passed to Invoke must match this method's name, and the array order must
            ' match the parameter order. Both are used to find the SOAP metadata and to map values
            ' to XML elements.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_GetLastByDUI", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset})
            ' If the response carries no value, CType of Nothing to String yields Nothing rather
            ' than throwing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. CancelAsync then has no
        ''' caller-supplied token to target this call.
        ''' </summary>
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_GetLastByDUIAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long)
            Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIAsync(dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, Nothing)
        End Sub
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_GetLastByDUIAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal userState As Object)
            ' The delegate is created once and cached in the field. All later GetLastByDUI async
            ' calls share it.
            If (Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted
            End If
            ' Returns at once. On completion, the callback is posted back through the
            ' synchronization context captured by InvokeAsync, and userState travels with it to
            ' the event args.
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_GetLastByDUI", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset}, Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion data as Object. It is always cast to InvokeCompletedEventArgs,
        ''' whose Results, Error, Cancelled and UserState are copied into the operation-specific
        ''' event args.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_dui_bes_GetLastByDUIOperationCompleted(ByVal arg As Object)
            ' Tests the event's backing field. With no subscriber the result, including any error,
            ' is silently discarded.
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_env_osm_com_dui_bes_GetLastByDUICompleted(Me, New dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends seven values describing a volume and returns the server's Boolean answer. The GUI
        ''' string goes as sent, and Nothing is passed through to the serializer unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_vol_I", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_dui_bes_vol_I(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_GUI As String, ByVal dba_dbd_env_osm_com_dui_bes_vol_FreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_UsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_TotalSize As Long) As Boolean
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_vol_I", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_dbd_env_osm_com_dui_bes_vol_ID, dba_dbd_env_osm_com_dui_bes_vol_GUI, dba_dbd_env_osm_com_dui_bes_vol_FreeSize, dba_dbd_env_osm_com_dui_bes_vol_UsedSize, dba_dbd_env_osm_com_dui_bes_vol_TotalSize})
            ' An empty result converts to False through CType, so a missing response value cannot
            ' be told apart from an explicit False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_vol_IAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_GUI As String, ByVal dba_dbd_env_osm_com_dui_bes_vol_FreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_UsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_TotalSize As Long)
            Me.dba_dbd_env_osm_com_dui_bes_vol_IAsync(dba_dbd_ID, dba_dbd_env_ID, dba_dbd_env_osm_com_dui_bes_vol_ID, dba_dbd_env_osm_com_dui_bes_vol_GUI, dba_dbd_env_osm_com_dui_bes_vol_FreeSize, dba_dbd_env_osm_com_dui_bes_vol_UsedSize, dba_dbd_env_osm_com_dui_bes_vol_TotalSize, Nothing)
        End Sub
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_vol_IAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_GUI As String, ByVal dba_dbd_env_osm_com_dui_bes_vol_FreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_UsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_TotalSize As Long, ByVal userState As Object)
            ' The delegate is cached on first use, exactly as for GetLastByDUI.
            If (Me.dba_dbd_env_osm_com_dui_bes_vol_IOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_dui_bes_vol_IOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_vol_IOperationCompleted
            End If
            ' The argument order here must stay identical to the synchronous call's array, because
            ' both are mapped to the same SOAP parameter list.
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_vol_I", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_dbd_env_osm_com_dui_bes_vol_ID, dba_dbd_env_osm_com_dui_bes_vol_GUI, dba_dbd_env_osm_com_dui_bes_vol_FreeSize, dba_dbd_env_osm_com_dui_bes_vol_UsedSize, dba_dbd_env_osm_com_dui_bes_vol_TotalSize}, Me.dba_dbd_env_osm_com_dui_bes_vol_IOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips the work entirely when nobody handles dba_dbd_env_osm_com_dui_bes_vol_ICompleted.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_dui_bes_vol_IOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_vol_ICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_env_osm_com_dui_bes_vol_ICompleted(Me, New dba_dbd_env_osm_com_dui_bes_vol_ICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends eleven partition values and returns a Boolean. The PartitionStyle argument is a
        ''' Byte, so only 0–255 can be passed, and the two Boolean flags serialize as XML booleans.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_vol_par_I", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_dui_bes_vol_par_I(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionStyle As Byte, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionOrdinal As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionLength As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionNumber As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_RewritePartition As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_IsServicePartition As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_vol_par_I", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_dbd_env_osm_com_dui_bes_vol_ID, dba_dbd_env_osm_com_dui_bes_vol_par_ID, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionStyle, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionOrdinal, dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionLength, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionNumber, dba_dbd_env_osm_com_dui_bes_vol_par_RewritePartition, dba_dbd_env_osm_com_dui_bes_vol_par_IsServicePartition})
            ' As with the volume call, a missing result becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_vol_par_IAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionStyle As Byte, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionOrdinal As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionLength As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionNumber As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_RewritePartition As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_IsServicePartition As Boolean)
            Me.dba_dbd_env_osm_com_dui_bes_vol_par_IAsync(dba_dbd_ID, dba_dbd_env_ID, dba_dbd_env_osm_com_dui_bes_vol_ID, dba_dbd_env_osm_com_dui_bes_vol_par_ID, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionStyle, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionOrdinal, dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionLength, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionNumber, dba_dbd_env_osm_com_dui_bes_vol_par_RewritePartition, dba_dbd_env_osm_com_dui_bes_vol_par_IsServicePartition, Nothing)
        End Sub
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_vol_par_IAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_ID As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionStyle As Byte, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionOrdinal As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionLength As Long, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_PartitionNumber As Integer, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_RewritePartition As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_vol_par_IsServicePartition As Boolean, ByVal userState As Object)
            ' The same lazy caching as above. Each operation keeps its own delegate field, so
            ' their handlers never cross.
            If (Me.dba_dbd_env_osm_com_dui_bes_vol_par_IOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_dui_bes_vol_par_IOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_vol_par_IOperationCompleted
            End If
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_vol_par_I", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_dbd_env_osm_com_dui_bes_vol_ID, dba_dbd_env_osm_com_dui_bes_vol_par_ID, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionStyle, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionOrdinal, dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionLength, dba_dbd_env_osm_com_dui_bes_vol_par_PartitionNumber, dba_dbd_env_osm_com_dui_bes_vol_par_RewritePartition, dba_dbd_env_osm_com_dui_bes_vol_par_IsServicePartition}, Me.dba_dbd_env_osm_com_dui_bes_vol_par_IOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion data for the partition operation and raises its event only when a
        ''' handler is attached.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_dui_bes_vol_par_IOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_vol_par_ICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_env_osm_com_dui_bes_vol_par_ICompleted(Me, New dba_dbd_env_osm_com_dui_bes_vol_par_ICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the server's DataSet, deserialized from the response. Callers must handle
        ''' Nothing when the response holds no value, since CType leaves Nothing unchanged for
        ''' reference types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_vol_GetByBES", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_dui_bes_vol_GetByBES(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_ID As Long, ByVal dba_dbd_env_osm_com_dui_bes_ID As Long) As System.Data.DataSet
            ' The six keys go in this order, matching the parameters. Reordering them would bind
            ' values to the wrong XML elements with no compile error.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_vol_GetByBES", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_ID, dba_dbd_env_osm_com_dui_bes_ID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_vol_GetByBESAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_ID As Long, ByVal dba_dbd_env_osm_com_dui_bes_ID As Long)
            Me.dba_dbd_env_osm_com_dui_bes_vol_GetByBESAsync(dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_ID, dba_dbd_env_osm_com_dui_bes_ID, Nothing)
        End Sub
        
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_vol_GetByBESAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_ID As Long, ByVal dba_dbd_env_osm_com_dui_bes_ID As Long, ByVal userState As Object)
            ' Caches the GetByBES completion delegate on the first async call.
            If (Me.dba_dbd_env_osm_com_dui_bes_vol_GetByBESOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_dui_bes_vol_GetByBESOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_vol_GetByBESOperationCompleted
            End If
            ' The DataSet is only reachable later through the completed event's Results, not from
            ' this Sub.
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_vol_GetByBES", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_ID, dba_dbd_env_osm_com_dui_bes_ID}, Me.dba_dbd_env_osm_com_dui_bes_vol_GetByBESOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompleted with the DataSet result, error,
        ''' cancel flag and userState taken from the framework's completion args.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_dui_bes_vol_GetByBESOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompleted(Me, New dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base implementation, which looks up the pending call by its userState. A
        ''' cancelled call still reaches its completion handler, with Cancelled set in the event
        ''' args.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is localhost, compared ignoring case, and its
        ''' port is 1024 or higher. For example, localhost:8080 gives True, while localhost:80 or
        ''' example.com:8080 give False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance, returns False before any parsing happens.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws for a relative or malformed string, so a bad Url setting fails
            ' here, in the constructor or setter, rather than at call time.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port comes from the Uri, so an address without an explicit port uses its scheme
            ' default (80 for http). That default is below 1024, so such an address is not treated
            ' as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
