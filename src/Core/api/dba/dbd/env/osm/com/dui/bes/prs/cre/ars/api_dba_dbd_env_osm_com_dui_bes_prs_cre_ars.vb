Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Core.api.dba.dbd.env.osm.com.dui.bes.prs.cre.ars
    
    ''' <summary>
    ''' Client for the SOAP service. Each web method has a blocking call and an event-based
    ''' asynchronous pair. Messages use the document/literal wrapped style, so element names come
    ''' from the method and parameter names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbd_env_osm_com_dui_bes_prs_cre_arsSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached callback for HelloWorldAsync, created on the first asynchronous call and reused
        ''' afterwards.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for the asynchronous disk-data upload, created on its first call and
        ''' reused afterwards.
        ''' </summary>
        Private dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the default credentials were switched on by the constructor for a local
        ''' URL. Any assignment through UseDefaultCredentials sets it to True, and so does a
        ''' non-local URL at construction. After that, the Url setter leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The two steps run in a fixed order. The endpoint is assigned first, and only then does
        ''' the credential decision read Me.Url. Reversed, the test would read whatever the base
        ''' class holds before any endpoint is set instead of the configured address. For example, a
        ''' settings URL on localhost port 8080 leaves default credentials on with the flag False,
        ''' while a settings URL on any other host leaves credentials at their base value with the
        ''' flag True.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first, so the base Url and UseDefaultCredentials are in
            ' their initial state when the shadowing Url setter on the next line reads them.
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowing
            ' Url setter, so the local-address rule applies from the start.
            Me.Url = My.MySettings.Default.dba_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars
            ' A local URL gets the current user's default credentials automatically. The flag
            ' stays False so that moving the client to a remote URL later turns them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowing UseDefaultCredentials setter, which
                ' also sets useDefaultCredentialsSetExplicitly to True as a side effect, and the
                ' next line undoes that.
                Me.UseDefaultCredentials = true
                ' Must come after the line above. If the two were swapped, the setter would leave
                ' the flag True, and the Url setter would then never withdraw the automatic
                ' credentials when the client moves to a remote address.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local URL counts as an explicit choice, so later Url changes never alter
                ' the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that switching endpoints can also withdraw credentials that were
        ''' enabled automatically for a local address.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Only assignment is customized, and reading returns the base value unchanged.
                ' Because the property is declared Shadows rather than Overrides, code that holds
                ' this client through a SoapHttpClientProtocol or other base-typed reference and
                ' sets Url there reaches the base property directly and skips the credential check
                ' in the setter.
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when all three conditions hold. The
                ' old URL was local, the credentials were turned on by the constructor rather than
                ' by a caller, and the new URL is not local. For example, a client built with a
                ' localhost:8080 settings URL and then pointed at a remote host stops sending the
                ' current user's identity. A caller's own UseDefaultCredentials choice is never
                ' undone here.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase rather than the shadowing property, so
                    ' useDefaultCredentialsSetExplicitly stays False. Nothing here turns
                    ' credentials back on. A client built on localhost port 8080 and moved to a
                    ' remote host loses them. If it is then moved back to localhost port 8080, the
                    ' old URL is not local, the test fails, and credentials stay off until a
                    ' caller sets them.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last, because the test above must read the previous value of
                ' MyBase.Url, not the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, True or False, marks the choice as explicit. From then on the Url setter
        ''' never changes it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Returns the base value, which the constructor, the Url setter through MyBase,
                ' and this property's setter all write.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is written first and the flag after it. Both writes happen on
                ' every assignment, with no comparison against the value already in effect.
                MyBase.UseDefaultCredentials = value
                ' Even assigning the value already in effect counts as a choice. Take a client
                ' built for a localhost URL, where credentials are already True, that then gets
                ' UseDefaultCredentials = True. It keeps credentials on after a later move to a
                ' remote URL, because the Url setter now sees the flag as True.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when an asynchronous HelloWorld call finishes, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        ''' <summary>
        ''' Raised when an asynchronous disk-data upload finishes, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Public Event dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompleted As dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and namespaces here must match what the service declares for this
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As <System.Xml.Serialization.XmlElementAttribute("HelloWorldResult")> String
            ' The request has no parameters, so an empty array is passed. The HelloWorldResult
            ' element is the only entry in results.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Invoke throws instead of returning when the service answers with a SOAP fault or the
            ' transport fails, so this line runs only after a response was read. If results(0) is
            ' Nothing, CType to String yields Nothing rather than throwing, so callers can receive
            ' Nothing as well as a string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts HelloWorld without a state object. The outcome is
        ''' delivered only through HelloWorldCompleted, and this Sub returns as soon as the request
        ''' has been started.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            ' Forwards Nothing as userState. Handlers then see Nothing in UserState and cannot use
            ' it to tell this call apart from other pending HelloWorld calls.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload that every HelloWorldAsync call ends in. userState travels with the
        ''' request and comes back unchanged in the completed event's arguments. It is also the
        ''' object that CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The check means the delegate is created once per client instance. Every later call,
            ' on either overload, goes straight to InvokeAsync with the existing delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                ' Binds the callback to this instance's OnHelloWorldOperationCompleted, which is
                ' the only route from the base class's completion back to the HelloWorldCompleted
                ' event.
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' The base class runs the callback on the synchronization context captured when the
            ' call starts. On a UI thread, the completed event is therefore raised on that thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion notice. The parameter is typed Object to match the
        ''' SendOrPostCallback signature, and the value passed in is cast to
        ''' InvokeCompletedEventArgs below.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden field behind the event. It is Nothing when no
            ' handler is attached, and then no event arguments are built.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast runs only when a handler is attached. A value of any other type would
                ' make CType throw InvalidCastException here, before the event is raised.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A failed call
                ' still ends here, with the failure held in Error rather than thrown.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action name must match the operation the service declares. The request and response
        ''' namespaces must match its schema.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function [dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB](ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders As Long, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType As Byte, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize As Long, ByVal dba_enu_ifc_Name As String, ByVal dba_enu_dst_sbt_Name As String, ByVal dba_enu_dst_sff_Name As String, ByVal dba_enu_dst_mpt_Name As String, ByVal dba_enu_bra_Name As String, ByVal dba_enu_bra_ShortName As String, ByVal dba_enu_ifc_dsd_Product As String, ByVal dba_enu_ifc_dsd_TotalSize As Long, ByVal dba_enu_pdt_ID As Byte, ByVal dba_enu_dvt_ID As Byte, ByVal dba_enu_ifc_dsd_DeviceTypeModifier As Byte, ByVal dba_enu_ifc_dsd_RemovableMedia As Boolean, ByVal dba_enu_ifc_dsd_CommandQueueing As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdRevision As String, ByVal dba_dbd_env_osm_com_dui_SerialNumber As String, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean, ByVal dba_enu_pfo_ID As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdLetter As String, ByVal dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS As String, ByVal dba_enu_ifc_dsd_Win32DiskMaxBlockSize As Integer, ByVal dba_enu_ifc_dsd_Win32DiskMinBlockSize As Integer, ByVal dba_enu_pad_Vendor As String, ByVal dba_enu_pad_Model As String, ByVal dba_dbd_env_osm_com_dui_Win32DiskDescription As String, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled As Boolean, ByVal dba_enu_pad_ID As Integer, ByVal dba_enu_pad_AdapterId As Integer, ByVal dba_dbd_env_osm_com_dui_bes_padHealthStatus As Byte, ByVal dba_dbd_env_osm_com_dui_bes_padCommandProtocol As Byte, ByVal dba_dbd_env_osm_com_dui_bes_padSpecVersion As Integer, ByVal dba_dbd_env_osm_com_dui_bes_padFirmwareRevision As String, ByVal dba_dbd_env_osm_com_dui_bes_padPhysicalLocation As String, ByVal dba_dbd_env_osm_com_dui_bes_padExpanderConnected As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus As Byte) As <System.Xml.Serialization.XmlElementAttribute("dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBResult")> Boolean
            ' Mirrors the parameter list one to one. A reordered entry sends its value under the
            ' wrong element name.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize, dba_enu_ifc_Name, dba_enu_dst_sbt_Name, dba_enu_dst_sff_Name, dba_enu_dst_mpt_Name, dba_enu_bra_Name, dba_enu_bra_ShortName, dba_enu_ifc_dsd_Product, dba_enu_ifc_dsd_TotalSize, dba_enu_pdt_ID, dba_enu_dvt_ID, dba_enu_ifc_dsd_DeviceTypeModifier, dba_enu_ifc_dsd_RemovableMedia, dba_enu_ifc_dsd_CommandQueueing, dba_dbd_env_osm_com_dui_bes_dsdRevision, dba_dbd_env_osm_com_dui_SerialNumber, dba_dbd_env_osm_com_dui_bes_dsdUsedSize, dba_dbd_env_osm_com_dui_bes_dsdFreeSize, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice, dba_enu_pfo_ID, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS, dba_dbd_env_osm_com_dui_bes_dsdIsRAW, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter, dba_dbd_env_osm_com_dui_bes_dsdLetter, dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature, dba_dbd_env_osm_com_dui_bes_prs_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds, dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS, dba_enu_ifc_dsd_Win32DiskMaxBlockSize, dba_enu_ifc_dsd_Win32DiskMinBlockSize, dba_enu_pad_Vendor, dba_enu_pad_Model, dba_dbd_env_osm_com_dui_Win32DiskDescription, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported, dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning, dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled, dba_enu_pad_ID, dba_enu_pad_AdapterId, dba_dbd_env_osm_com_dui_bes_padHealthStatus, dba_dbd_env_osm_com_dui_bes_padCommandProtocol, dba_dbd_env_osm_com_dui_bes_padSpecVersion, dba_dbd_env_osm_com_dui_bes_padFirmwareRevision, dba_dbd_env_osm_com_dui_bes_padPhysicalLocation, dba_dbd_env_osm_com_dui_bes_padExpanderConnected, dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled, dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus, dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus})
            ' results holds only the return value, read from the element named in the return
            ' attribute.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards positionally to the full overload, adding only userState. The compiler checks
        ''' the types of the forwarded arguments but not their meaning. Two adjacent parameters of
        ''' the same type, such as the Long offsets or the String CSV arrays, could be swapped
        ''' without an error and yet send each other's values.
        ''' </summary>
        Public Overloads Sub [dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBAsync](ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders As Long, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType As Byte, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize As Long, ByVal dba_enu_ifc_Name As String, ByVal dba_enu_dst_sbt_Name As String, ByVal dba_enu_dst_sff_Name As String, ByVal dba_enu_dst_mpt_Name As String, ByVal dba_enu_bra_Name As String, ByVal dba_enu_bra_ShortName As String, ByVal dba_enu_ifc_dsd_Product As String, ByVal dba_enu_ifc_dsd_TotalSize As Long, ByVal dba_enu_pdt_ID As Byte, ByVal dba_enu_dvt_ID As Byte, ByVal dba_enu_ifc_dsd_DeviceTypeModifier As Byte, ByVal dba_enu_ifc_dsd_RemovableMedia As Boolean, ByVal dba_enu_ifc_dsd_CommandQueueing As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdRevision As String, ByVal dba_dbd_env_osm_com_dui_SerialNumber As String, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean, ByVal dba_enu_pfo_ID As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdLetter As String, ByVal dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS As String, ByVal dba_enu_ifc_dsd_Win32DiskMaxBlockSize As Integer, ByVal dba_enu_ifc_dsd_Win32DiskMinBlockSize As Integer, ByVal dba_enu_pad_Vendor As String, ByVal dba_enu_pad_Model As String, ByVal dba_dbd_env_osm_com_dui_Win32DiskDescription As String, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled As Boolean, ByVal dba_enu_pad_ID As Integer, ByVal dba_enu_pad_AdapterId As Integer, ByVal dba_dbd_env_osm_com_dui_bes_padHealthStatus As Byte, ByVal dba_dbd_env_osm_com_dui_bes_padCommandProtocol As Byte, ByVal dba_dbd_env_osm_com_dui_bes_padSpecVersion As Integer, ByVal dba_dbd_env_osm_com_dui_bes_padFirmwareRevision As String, ByVal dba_dbd_env_osm_com_dui_bes_padPhysicalLocation As String, ByVal dba_dbd_env_osm_com_dui_bes_padExpanderConnected As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus As Byte)
            ' Passes Nothing as the state, so a call started here carries no object that tells it
            ' apart from other pending calls.
            Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBAsync(dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize, dba_enu_ifc_Name, dba_enu_dst_sbt_Name, dba_enu_dst_sff_Name, dba_enu_dst_mpt_Name, dba_enu_bra_Name, dba_enu_bra_ShortName, dba_enu_ifc_dsd_Product, dba_enu_ifc_dsd_TotalSize, dba_enu_pdt_ID, dba_enu_dvt_ID, dba_enu_ifc_dsd_DeviceTypeModifier, dba_enu_ifc_dsd_RemovableMedia, dba_enu_ifc_dsd_CommandQueueing, dba_dbd_env_osm_com_dui_bes_dsdRevision, dba_dbd_env_osm_com_dui_SerialNumber, dba_dbd_env_osm_com_dui_bes_dsdUsedSize, dba_dbd_env_osm_com_dui_bes_dsdFreeSize, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice, dba_enu_pfo_ID, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS, dba_dbd_env_osm_com_dui_bes_dsdIsRAW, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter, dba_dbd_env_osm_com_dui_bes_dsdLetter, dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature, dba_dbd_env_osm_com_dui_bes_prs_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds, dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS, dba_enu_ifc_dsd_Win32DiskMaxBlockSize, dba_enu_ifc_dsd_Win32DiskMinBlockSize, dba_enu_pad_Vendor, dba_enu_pad_Model, dba_dbd_env_osm_com_dui_Win32DiskDescription, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported, dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning, dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled, dba_enu_pad_ID, dba_enu_pad_AdapterId, dba_dbd_env_osm_com_dui_bes_padHealthStatus, dba_dbd_env_osm_com_dui_bes_padCommandProtocol, dba_dbd_env_osm_com_dui_bes_padSpecVersion, dba_dbd_env_osm_com_dui_bes_padFirmwareRevision, dba_dbd_env_osm_com_dui_bes_padPhysicalLocation, dba_dbd_env_osm_com_dui_bes_padExpanderConnected, dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled, dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus, dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the same call without blocking. The outcome arrives through the completed event,
        ''' not as a return value. Give a distinct userState when the call may need cancelling,
        ''' since CancelAsync picks the call by that object.
        ''' </summary>
        Public Overloads Sub [dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBAsync](ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders As Long, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType As Byte, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack As Integer, ByVal dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize As Long, ByVal dba_enu_ifc_Name As String, ByVal dba_enu_dst_sbt_Name As String, ByVal dba_enu_dst_sff_Name As String, ByVal dba_enu_dst_mpt_Name As String, ByVal dba_enu_bra_Name As String, ByVal dba_enu_bra_ShortName As String, ByVal dba_enu_ifc_dsd_Product As String, ByVal dba_enu_ifc_dsd_TotalSize As Long, ByVal dba_enu_pdt_ID As Byte, ByVal dba_enu_dvt_ID As Byte, ByVal dba_enu_ifc_dsd_DeviceTypeModifier As Byte, ByVal dba_enu_ifc_dsd_RemovableMedia As Boolean, ByVal dba_enu_ifc_dsd_CommandQueueing As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdRevision As String, ByVal dba_dbd_env_osm_com_dui_SerialNumber As String, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean, ByVal dba_enu_pfo_ID As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdLetter As String, ByVal dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS As String, ByVal dba_enu_ifc_dsd_Win32DiskMaxBlockSize As Integer, ByVal dba_enu_ifc_dsd_Win32DiskMinBlockSize As Integer, ByVal dba_enu_pad_Vendor As String, ByVal dba_enu_pad_Model As String, ByVal dba_dbd_env_osm_com_dui_Win32DiskDescription As String, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions As Integer, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable As Byte, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled As Boolean, ByVal dba_enu_pad_ID As Integer, ByVal dba_enu_pad_AdapterId As Integer, ByVal dba_dbd_env_osm_com_dui_bes_padHealthStatus As Byte, ByVal dba_dbd_env_osm_com_dui_bes_padCommandProtocol As Byte, ByVal dba_dbd_env_osm_com_dui_bes_padSpecVersion As Integer, ByVal dba_dbd_env_osm_com_dui_bes_padFirmwareRevision As String, ByVal dba_dbd_env_osm_com_dui_bes_padPhysicalLocation As String, ByVal dba_dbd_env_osm_com_dui_bes_padExpanderConnected As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus As Byte, ByVal userState As Object)
            ' The delegate is built once and cached, so repeated calls reuse one callback instead
            ' of creating a new one each time.
            If (Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted Is Nothing) Then
                ' The delegate is bound to this client instance, so separate clients keep separate
                ' callbacks. Overlapping uploads from one client share this one delegate, and the
                ' completed event tells them apart only by the userState each was started with.
                Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted
            End If
            ' Must stay in step with the array in the synchronous method: the same name string,
            ' the same values and the same order.
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack, dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize, dba_enu_ifc_Name, dba_enu_dst_sbt_Name, dba_enu_dst_sff_Name, dba_enu_dst_mpt_Name, dba_enu_bra_Name, dba_enu_bra_ShortName, dba_enu_ifc_dsd_Product, dba_enu_ifc_dsd_TotalSize, dba_enu_pdt_ID, dba_enu_dvt_ID, dba_enu_ifc_dsd_DeviceTypeModifier, dba_enu_ifc_dsd_RemovableMedia, dba_enu_ifc_dsd_CommandQueueing, dba_dbd_env_osm_com_dui_bes_dsdRevision, dba_dbd_env_osm_com_dui_SerialNumber, dba_dbd_env_osm_com_dui_bes_dsdUsedSize, dba_dbd_env_osm_com_dui_bes_dsdFreeSize, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice, dba_enu_pfo_ID, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS, dba_dbd_env_osm_com_dui_bes_dsdIsRAW, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter, dba_dbd_env_osm_com_dui_bes_dsdLetter, dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature, dba_dbd_env_osm_com_dui_bes_prs_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds, dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS, dba_enu_ifc_dsd_Win32DiskMaxBlockSize, dba_enu_ifc_dsd_Win32DiskMinBlockSize, dba_enu_pad_Vendor, dba_enu_pad_Model, dba_dbd_env_osm_com_dui_Win32DiskDescription, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported, dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning, dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection, dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled, dba_enu_pad_ID, dba_enu_pad_AdapterId, dba_dbd_env_osm_com_dui_bes_padHealthStatus, dba_dbd_env_osm_com_dui_bes_padCommandProtocol, dba_dbd_env_osm_com_dui_bes_padSpecVersion, dba_dbd_env_osm_com_dui_bes_padFirmwareRevision, dba_dbd_env_osm_com_dui_bes_padPhysicalLocation, dba_dbd_env_osm_com_dui_bes_padExpanderConnected, dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled, dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus, dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus}, Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Counterpart of OnHelloWorldOperationCompleted for the upload. It runs once for each
        ''' finished asynchronous upload, whether the call succeeded, failed or was cancelled, on
        ''' the same synchronization context described for HelloWorldAsync.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing when no handler is attached. In that case the
            ' finished call is dropped without building event arguments.
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEvent) Is Nothing) Then
                ' Same cast as in the HelloWorld callback. It happens only when someone listens,
                ' so a completion nobody observes costs nothing beyond the check above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array, Error, Cancelled and UserState are handed on exactly as
                ' they came in. A failed or cancelled upload reaches handlers through the same
                ' event as a successful one, so handlers should check Error and Cancelled before
                ' relying on the upload's result.
                RaiseEvent dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompleted(Me, New dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with the same userState object.
        ''' Its completed event still fires, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards the object unchanged to the base implementation, so calling through this
            ' type or through a base-typed reference has the same effect. It applies to whichever
            ' operation, HelloWorld or the upload, was started with that userState.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a web service on this machine. The result is true only
        ''' when the host is "localhost" in any letter case and the port is 1024 or higher. Nothing
        ''' or an empty reference gives false. A string that is not an absolute URI makes the Uri
        ''' constructor throw, so the constructor and the Url setter throw for it as well.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Handles the no-URL case up front, because passing Nothing to the Uri constructor
            ' would throw ArgumentNullException. In the Url setter this means that an old or new
            ' value of Nothing never counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning False here makes the Url setter's first condition fail when the old
                ' URL is Nothing. Assigning over an unset endpoint therefore never changes
                ' credentials by itself.
                Return false
            End If
            ' Needs an absolute URI. When the URL names no port, Uri fills in the scheme's
            ' default. A localhost address over plain HTTP then reports port 80, and over HTTPS
            ' port 443. Both are below 1024 and give False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Reached only for a localhost host on a port of 1024 or above. This is the one
                ' case in which the constructor turns on default credentials automatically.
                Return true
            End If
            ' Every other absolute URL ends here, including remote hosts, numeric loopback
            ' addresses and localhost on ports below 1024.
            Return false
        End Function
    End Class
    
End Namespace
