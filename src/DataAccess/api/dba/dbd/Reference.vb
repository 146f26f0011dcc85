' Calls one remote SOAP operation, dba_dbd, which sends a byte ID, a computer serial, an email,
' public and private IP strings and two version bytes, and gets back a DataTable. The blocking
' call goes through Invoke. The async overloads go through InvokeAsync with a shared callback, and
' that callback raises dba_dbdCompleted with event args that wrap the results. The endpoint comes
' from application settings. A flag records whether credentials were chosen automatically, so a
' later Url change can undo that choice.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DataAccess.api.dba.dbd

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbdSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class api_dba_dbd
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Created on the first async call and reused for every later one.
        ''' </summary>
        Private dba_dbdOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only when the constructor turned on default credentials by itself for a local
        ''' endpoint; any explicit assignment sets it true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            Me.Url = Global.My.MySettings.Default.dba_api_dba_dbd_api_dba_dbd
            ' A local endpoint gets default credentials automatically, and the flag stays false so
            ' that pointing Url elsewhere later switches them back off.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are reset only if the current URL is local, they were set
                ' automatically, and the new URL is not local. For example, moving from localhost
                ' port 8080 to a remote host turns UseDefaultCredentials off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From now on, Url changes leave the credentials as they are.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        Public Event dba_dbdCompleted As dba_dbdCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dba_dbd(ByVal dba_ID_ As Byte, ByVal dba_dbd_ComputerSerial_ As String, ByVal dba_dbd_Email_ As String, ByVal dba_dbd_PublicIP_ As String, ByVal dba_dbd_PrivateIP_ As String, ByVal dba_dbd_VMajor_ As Byte, ByVal dba_dbd_VMinor_ As Byte) As System.Data.DataTable
            ' The array order must match the service's parameter order; results(0) carries the
            ' return value.
            Dim results() As Object = Me.Invoke("dba_dbd", New Object() {dba_ID_, dba_dbd_ComputerSerial_, dba_dbd_Email_, dba_dbd_PublicIP_, dba_dbd_PrivateIP_, dba_dbd_VMajor_, dba_dbd_VMinor_})
            Return CType(results(0),System.Data.DataTable)
        End Function

        Public Overloads Sub dba_dbdAsync(ByVal dba_ID_ As Byte, ByVal dba_dbd_ComputerSerial_ As String, ByVal dba_dbd_Email_ As String, ByVal dba_dbd_PublicIP_ As String, ByVal dba_dbd_PrivateIP_ As String, ByVal dba_dbd_VMajor_ As Byte, ByVal dba_dbd_VMinor_ As Byte)
            Me.dba_dbdAsync(dba_ID_, dba_dbd_ComputerSerial_, dba_dbd_Email_, dba_dbd_PublicIP_, dba_dbd_PrivateIP_, dba_dbd_VMajor_, dba_dbd_VMinor_, Nothing)
        End Sub

        Public Overloads Sub dba_dbdAsync(ByVal dba_ID_ As Byte, ByVal dba_dbd_ComputerSerial_ As String, ByVal dba_dbd_Email_ As String, ByVal dba_dbd_PublicIP_ As String, ByVal dba_dbd_PrivateIP_ As String, ByVal dba_dbd_VMajor_ As Byte, ByVal dba_dbd_VMinor_ As Byte, ByVal userState As Object)
            ' Lazy setup, so the delegate is allocated only if async calls are used.
            If (Me.dba_dbdOperationCompleted Is Nothing) Then
                Me.dba_dbdOperationCompleted = AddressOf Me.Ondba_dbdOperationCompleted
            End If
            Me.InvokeAsync("dba_dbd", New Object() {dba_ID_, dba_dbd_ComputerSerial_, dba_dbd_Email_, dba_dbd_PublicIP_, dba_dbd_PrivateIP_, dba_dbd_VMajor_, dba_dbd_VMinor_}, Me.dba_dbdOperationCompleted, userState)
        End Sub

        Private Sub Ondba_dbdOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the completion is dropped and nothing is raised.
            If (Not (Me.dba_dbdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbdCompleted(Me, New dba_dbdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending async call that was started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty URL counts as not local. A relative or malformed URL makes the Uri
            ' constructor below throw.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold: port at least 1024 and host equal to localhost, ignoring
            ' case. So localhost on port 80 is not treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The raw results array from the completed invocation; index 0 is the DataTable.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Throws when the call failed or was cancelled, so a result is read only from a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class


    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbdCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbdCompletedEventArgs)
End Namespace
