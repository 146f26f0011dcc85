' A SOAP client proxy for a web service with two operations: HelloWorld, which returns a string,
' and a second operation that sends a long list of device, size and latency/IOPS/bandwidth values
' and returns a Boolean. Each operation has a blocking call through Invoke and a pair of Async
' overloads through InvokeAsync. The Async overloads report back through a lazily cached callback
' that raises the matching Completed event. The constructor reads the endpoint from application
' settings. The shadowed Url and UseDefaultCredentials properties share one flag, so a localhost
' endpoint gets the current Windows credentials until the caller sets credentials or points the
' proxy at another host.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DataAccess.api.dba.dbd.env.osm.com.dui.bes.prs.cre.ars
    
    ''' <summary>
    ''' The binding attribute ties this proxy to the service's Soap binding, and every SOAP action
    ''' below is resolved in that namespace. The debugger attribute makes the debugger step over
    ''' this class's members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbd_env_osm_com_dui_bes_prs_cre_arsSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This delegate is created on the first HelloWorldAsync call and reused by later calls, so
        ''' repeated async calls do not allocate a new callback each time.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the same lazily built, reused callback as the HelloWorld one, but for the second
        ''' operation's Async overloads.
        ''' </summary>
        Private dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is true once the caller has chosen UseDefaultCredentials, or whenever the
        ''' endpoint was not local at construction. While it is false, the Url setter may switch
        ''' default credentials off by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter below, not straight to the base.
            ' A malformed setting string makes New Uri in IsLocalFileSystemWebService throw, so
            ' the error surfaces here at construction.
            Me.Url = Global.My.MySettings.Default.dba_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars
            ' Only a localhost endpoint on port 1024 or above counts as local, as decided in
            ' IsLocalFileSystemWebService.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting this through the shadowed property also sets the explicit flag to true
                ' as a side effect, which is why the next line must come after it.
                Me.UseDefaultCredentials = true
                ' This resets the flag so the credentials just chosen are treated as automatic,
                ' and a later move to a non-local Url may undo them. Swapping this line with the
                ' one above would leave the flag true, and default credentials would then stay on
                ' for remote hosts too.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the current credential setting counts as deliberate, so
                ' a later Url change never touches it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property instead of overriding it. Code that sets Url through a
        ''' SoapHttpClientProtocol-typed reference skips this setter and its credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, credentials were set
                ' automatically, and the new URL is not local. For example, after construction
                ' with a localhost URL on port 8080, assigning a remote host URL turns default
                ' credentials off. Moving from one localhost port to another leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, not the shadowed one, so the
                    ' explicit flag stays false and a move back to a local URL does not count as a
                    ' user choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, because the check must read the
                ' previous URL from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url, this shadowing is bypassed when the property is set through a base-typed
        ''' reference, and then the flag below is not updated.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment by a caller, even false, makes the credential choice sticky, and
                ' the Url setter stops changing it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompleted As dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' match the method name exactly. An empty argument array is passed because the
            ' operation takes no parameters. A SOAP fault or transport failure is thrown from
            ' Invoke rather than returned.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The response's return value is the first element of the results array. With Option
            ' Strict Off, CType converts it at run time and throws if it is not convertible to
            ' String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' This overload passes Nothing as userState, so its completion cannot be told apart
            ' from other calls that also pass Nothing.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback is built only once per proxy instance. After that, every
            ' HelloWorldAsync call shares the same delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call finishes, the base class calls the cached
            ' callback, which raises HelloWorldCompleted. userState is handed back unchanged in
            ' the event arguments and is also the key that CancelAsync matches.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the completion object supplied by InvokeAsync, and this method only wraps it for
        ''' the public event.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden backing field of the event. It is Nothing
            ' when no handler is attached, and in that case the result, including any error, is
            ' dropped silently.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the event's own argument
                ' type. Handlers should check Error and Cancelled before reading the result.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal dba_enu_ifc_Name As String, ByVal dba_enu_dst_sbt_Name As String, ByVal dba_enu_dst_sff_Name As String, ByVal dba_enu_dst_mpt_Name As String, ByVal dba_enu_bra_Name As String, ByVal dba_enu_bra_ShortName As String, ByVal dba_enu_ifc_dsd_Product As String, ByVal dba_enu_ifc_dsd_TotalSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean, ByVal dba_enu_pfo_ID As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdLetter As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS As String) As Boolean
            ' The array order must match this method's parameter list exactly, because Invoke
            ' serializes the values by position against the method's metadata, which it finds by
            ' name. Adding, removing or reordering a parameter means changing the signature, this
            ' array and both Async overloads together. The CSV and ID strings are sent as given,
            ' with no parsing or checking here.
            Dim results() As Object = Me.Invoke("dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, dba_enu_ifc_Name, dba_enu_dst_sbt_Name, dba_enu_dst_sff_Name, dba_enu_dst_mpt_Name, dba_enu_bra_Name, dba_enu_bra_ShortName, dba_enu_ifc_dsd_Product, dba_enu_ifc_dsd_TotalSize, dba_dbd_env_osm_com_dui_bes_dsdUsedSize, dba_dbd_env_osm_com_dui_bes_dsdFreeSize, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice, dba_enu_pfo_ID, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS, dba_dbd_env_osm_com_dui_bes_dsdIsRAW, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter, dba_dbd_env_osm_com_dui_bes_dsdLetter, dba_dbd_env_osm_com_dui_bes_prs_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds, dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS})
            ' The service's reply is the first result, converted at run time to Boolean. A fault
            ' is thrown from Invoke before this line runs.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal dba_enu_ifc_Name As String, ByVal dba_enu_dst_sbt_Name As String, ByVal dba_enu_dst_sff_Name As String, ByVal dba_enu_dst_mpt_Name As String, ByVal dba_enu_bra_Name As String, ByVal dba_enu_bra_ShortName As String, ByVal dba_enu_ifc_dsd_Product As String, ByVal dba_enu_ifc_dsd_TotalSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean, ByVal dba_enu_pfo_ID As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdLetter As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS As String)
            ' This forwards every argument unchanged and adds Nothing as userState, so callers
            ' that need to cancel or match completions should use the overload that takes a
            ' userState.
            Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBAsync(dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, dba_enu_ifc_Name, dba_enu_dst_sbt_Name, dba_enu_dst_sff_Name, dba_enu_dst_mpt_Name, dba_enu_bra_Name, dba_enu_bra_ShortName, dba_enu_ifc_dsd_Product, dba_enu_ifc_dsd_TotalSize, dba_dbd_env_osm_com_dui_bes_dsdUsedSize, dba_dbd_env_osm_com_dui_bes_dsdFreeSize, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice, dba_enu_pfo_ID, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS, dba_dbd_env_osm_com_dui_bes_dsdIsRAW, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter, dba_dbd_env_osm_com_dui_bes_dsdLetter, dba_dbd_env_osm_com_dui_bes_prs_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds, dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBAsync(ByVal dba_dbd_ID As Integer, ByVal dba_dbd_env_ID As Integer, ByVal dba_enu_osm_ID As Byte, ByVal dba_enu_osm_com_ID As Long, ByVal dba_dbd_env_osm_com_dui_Version As Long, ByVal dba_dbd_env_osm_com_dui_Size As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long, ByVal dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long, ByVal dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long, ByVal dba_enu_ifc_Name As String, ByVal dba_enu_dst_sbt_Name As String, ByVal dba_enu_dst_sff_Name As String, ByVal dba_enu_dst_mpt_Name As String, ByVal dba_enu_bra_Name As String, ByVal dba_enu_bra_ShortName As String, ByVal dba_enu_ifc_dsd_Product As String, ByVal dba_enu_ifc_dsd_TotalSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean, ByVal dba_enu_pfo_ID As Byte, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long, ByVal dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_dsdLetter As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IDs As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts As Integer, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS As String, ByVal dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS As String, ByVal userState As Object)
            ' The callback delegate is created on first use and reused for every later async call
            ' of this operation.
            If (Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted Is Nothing) Then
                Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted = AddressOf Me.Ondba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted
            End If
            ' InvokeAsync uses the same name string to find the metadata of the synchronous method
            ' above, so that method must keep this exact name and parameter order. The argument
            ' array here has to stay identical to the one in the synchronous call.
            Me.InvokeAsync("dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB", New Object() {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset, dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset, dba_enu_ifc_Name, dba_enu_dst_sbt_Name, dba_enu_dst_sff_Name, dba_enu_dst_mpt_Name, dba_enu_bra_Name, dba_enu_bra_ShortName, dba_enu_ifc_dsd_Product, dba_enu_ifc_dsd_TotalSize, dba_dbd_env_osm_com_dui_bes_dsdUsedSize, dba_dbd_env_osm_com_dui_bes_dsdFreeSize, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice, dba_enu_pfo_ID, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS, dba_dbd_env_osm_com_dui_bes_dsdIsRAW, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter, dba_dbd_env_osm_com_dui_bes_dsdLetter, dba_dbd_env_osm_com_dui_bes_prs_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_IDs, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB, dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds, dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Counts, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ArrayCSV_MS, dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ArrayCSV_MS}, Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs when the async call finishes and turns the base completion object into the
        ''' operation's typed event.
        ''' </summary>
        Private Sub Ondba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached. Otherwise the
            ' outcome of the call, including a failure, is discarded.
            If (Not (Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the raw results array together with the error,
                ' cancellation and userState values.
                RaiseEvent dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompleted(Me, New dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This forwards to the base class, which cancels a pending async call started with the
            ' same userState object. The cancelled call then completes through its Completed event
            ' with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' This decides whether default credentials are applied automatically. It is read by both
        ''' the constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as not local, so no automatic credentials are applied.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, and that
            ' exception reaches whoever set the URL.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, is treated as remote.
            Return false
        End Function
    End Class
    
End Namespace
