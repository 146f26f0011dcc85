' Wraps five SOAP operations of a remote web service in one client class, each offered as a
' blocking call and as an event-based asynchronous call. A blocking call packs its arguments into
' an object array in parameter order, sends it through Invoke and casts the first element of the
' returned array to the result type. An asynchronous call binds a per-operation callback once,
' hands the same array to InvokeAsync, and when the reply arrives that callback wraps results,
' error, cancel flag and user state in an event-args object and raises the matching Completed
' event. Each event-args Result property rethrows a stored failure before reading the first
' element. The endpoint comes from application settings, and default credentials are switched on
' automatically only while that endpoint is localhost on port 1024 or above.
Namespace DataAccess.api.dba.dbd.dst

    ''' <summary>
    ''' The binding name and namespace here, together with the action and namespaces on each method,
    ''' have to match what the service publishes or its operations are not matched.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="api_dba_dbd_dstSoap", [Namespace]:="http://tempuri.org/")>
    Public Class api_dba_dbd_dst
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Callback delegates, one per operation; each stays Nothing until the first Async call of
        ''' that operation assigns it, and is reused for every later call.
        ''' </summary>
        Private SendEmailVerificationCodeOperationCompleted As System.Threading.SendOrPostCallback

        Private VerificateEmailSentKeyOperationCompleted As System.Threading.SendOrPostCallback

        Private dba_dbd_use_InsertINEOperationCompleted As System.Threading.SendOrPostCallback

        Private dba_dbd_dst_SignUpAndSetDefaultLicenseOperationCompleted As System.Threading.SendOrPostCallback

        Private dba_dbd_dst_SOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint; while it stays False, moving Url to a non-local endpoint turns those
        ''' credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New()
            ' Assigning through Me.Url runs the shadowing setter below rather than the base one.
            Me.Url = My.MySettings.Default.dba_api_dba_dbd_dst_api_dba_dbd_dst
            If (Me.IsLocalFileSystemWebService(Me.Url) = True) Then
                ' This setter sets the flag True as a side effect, so the next line must reset it
                ' to False to mark the choice as automatic; swapping the two lines would leave it
                ' explicit.
                Me.UseDefaultCredentials = True
                Me.useDefaultCredentialsSetExplicitly = False
            Else
                ' For any other endpoint the base credential setting is left as it is and marked
                ' explicit, so later Url changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = True
            End If
        End Sub

        ''' <summary>
        ''' Declared Shadows, not Overrides, so the credential logic runs only when the property is
        ''' reached through a reference typed as this class; through a base-class reference the
        ''' plain base setter runs.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are dropped only when all three hold: the current endpoint is local,
                ' they were switched on automatically, and the new value is not local; moving from
                ' localhost port 8080 to another host turns them off, while moving between two
                ' local ports changes nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = True) _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = False)) _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = False)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = False
                End If
                ' The base value changes only after the check, because the check needs the old
                ' endpoint.
                MyBase.Url = value
            End Set
        End Property

        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment here, True or False, marks the choice as the caller's, after
                ' which the Url setter never changes it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = True
            End Set
        End Property

        ''' <summary>
        ''' Each Completed event fires once per finished Async call of its operation, and only when
        ''' at least one handler is attached.
        ''' </summary>
        Public Event SendEmailVerificationCodeCompleted As SendEmailVerificationCodeCompletedEventHandler

        Public Event VerificateEmailSentKeyCompleted As VerificateEmailSentKeyCompletedEventHandler

        Public Event dba_dbd_use_InsertINECompleted As dba_dbd_use_InsertINECompletedEventHandler

        Public Event dba_dbd_dst_SignUpAndSetDefaultLicenseCompleted As dba_dbd_dst_SignUpAndSetDefaultLicenseCompletedEventHandler

        Public Event dba_dbd_dst_SCompleted As dba_dbd_dst_SCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendEmailVerificationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function SendEmailVerificationCode(ByVal Email As String, ByVal SWKey1 As Byte) As Boolean
            ' Invoke matches the array to this method's parameters by position, so the order must
            ' follow the signature; a SOAP fault from the server surfaces as an exception thrown
            ' from Invoke.
            Dim results() As Object = Me.Invoke("SendEmailVerificationCode", New Object() {Email, SWKey1})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState, so the completion cannot be told apart from other calls by
        ''' its state.
        ''' </summary>
        Public Overloads Sub SendEmailVerificationCodeAsync(ByVal Email As String, ByVal SWKey1 As Byte)
            Me.SendEmailVerificationCodeAsync(Email, SWKey1, Nothing)
        End Sub

        ''' <summary>
        ''' userState is handed back unchanged in the event args and is the value CancelAsync uses
        ''' to pick the pending call.
        ''' </summary>
        Public Overloads Sub SendEmailVerificationCodeAsync(ByVal Email As String, ByVal SWKey1 As Byte, ByVal userState As Object)
            If (Me.SendEmailVerificationCodeOperationCompleted Is Nothing) Then
                Me.SendEmailVerificationCodeOperationCompleted = AddressOf Me.OnSendEmailVerificationCodeOperationCompleted
            End If
            Me.InvokeAsync("SendEmailVerificationCode", New Object() {Email, SWKey1}, Me.SendEmailVerificationCodeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs when the reply or failure arrives; arg is the InvokeCompletedEventArgs built by the
        ''' base class, whose Results array is passed on unread, so a failure only surfaces when a
        ''' handler reads Result.
        ''' </summary>
        Private Sub OnSendEmailVerificationCodeOperationCompleted(ByVal arg As Object)
            ' The CompletedEvent field is the hidden delegate behind the event; it is Nothing with
            ' no handlers, and the outcome is then discarded.
            If (Not (Me.SendEmailVerificationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmailVerificationCodeCompleted(Me, New SendEmailVerificationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerificateEmailSentKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function VerificateEmailSentKey(ByVal Email As String, ByVal TypedByUser_EmailVerificationKey As String, ByVal SWKey2 As Byte) As Boolean
            ' Arguments go in the order Email, typed key, SWKey2; the Boolean comes from the first
            ' result element.
            Dim results() As Object = Me.Invoke("VerificateEmailSentKey", New Object() {Email, TypedByUser_EmailVerificationKey, SWKey2})
            Return CType(results(0), Boolean)
        End Function

        Public Overloads Sub VerificateEmailSentKeyAsync(ByVal Email As String, ByVal TypedByUser_EmailVerificationKey As String, ByVal SWKey2 As Byte)
            Me.VerificateEmailSentKeyAsync(Email, TypedByUser_EmailVerificationKey, SWKey2, Nothing)
        End Sub

        Public Overloads Sub VerificateEmailSentKeyAsync(ByVal Email As String, ByVal TypedByUser_EmailVerificationKey As String, ByVal SWKey2 As Byte, ByVal userState As Object)
            If (Me.VerificateEmailSentKeyOperationCompleted Is Nothing) Then
                Me.VerificateEmailSentKeyOperationCompleted = AddressOf Me.OnVerificateEmailSentKeyOperationCompleted
            End If
            ' Shares the cached callback, so several calls in flight all complete through the same
            ' handler and are told apart only by userState.
            Me.InvokeAsync("VerificateEmailSentKey", New Object() {Email, TypedByUser_EmailVerificationKey, SWKey2}, Me.VerificateEmailSentKeyOperationCompleted, userState)
        End Sub

        Private Sub OnVerificateEmailSentKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerificateEmailSentKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerificateEmailSentKeyCompleted(Me, New VerificateEmailSentKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_use_InsertINE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function dba_dbd_use_InsertINE(ByVal Email As String, ByVal Pass As String) As System.Data.DataTable
            ' CType passes a Nothing result through as Nothing and throws InvalidCastException if
            ' the first element is not a DataTable.
            Dim results() As Object = Me.Invoke("dba_dbd_use_InsertINE", New Object() {Email, Pass})
            Return CType(results(0), System.Data.DataTable)
        End Function

        Public Overloads Sub dba_dbd_use_InsertINEAsync(ByVal Email As String, ByVal Pass As String)
            Me.dba_dbd_use_InsertINEAsync(Email, Pass, Nothing)
        End Sub

        Public Overloads Sub dba_dbd_use_InsertINEAsync(ByVal Email As String, ByVal Pass As String, ByVal userState As Object)
            If (Me.dba_dbd_use_InsertINEOperationCompleted Is Nothing) Then
                Me.dba_dbd_use_InsertINEOperationCompleted = AddressOf Me.Ondba_dbd_use_InsertINEOperationCompleted
            End If
            ' Same packing order as the blocking call: Email, then Pass.
            Me.InvokeAsync("dba_dbd_use_InsertINE", New Object() {Email, Pass}, Me.dba_dbd_use_InsertINEOperationCompleted, userState)
        End Sub

        Private Sub Ondba_dbd_use_InsertINEOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_use_InsertINECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_use_InsertINECompleted(Me, New dba_dbd_use_InsertINECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_dst_SignUpAndSetDefaultLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function dba_dbd_dst_SignUpAndSetDefaultLicense(ByVal UID As Integer, ByVal Pass As String, ByVal ComputerSerial As String, ByVal PublicIP As String, ByVal PrivateIp As String, ByVal DBD_VMA As Short, ByVal DBD_VMI As Short, ByVal DST_VMA As Short, ByVal DST_VMI As Short) As System.Data.DataTable
            ' The nine values go in signature order; the four version numbers are Short, so each
            ' must lie between -32768 and 32767 before the call.
            Dim results() As Object = Me.Invoke("dba_dbd_dst_SignUpAndSetDefaultLicense", New Object() {UID, Pass, ComputerSerial, PublicIP, PrivateIp, DBD_VMA, DBD_VMI, DST_VMA, DST_VMI})
            Return CType(results(0), System.Data.DataTable)
        End Function

        Public Overloads Sub dba_dbd_dst_SignUpAndSetDefaultLicenseAsync(ByVal UID As Integer, ByVal Pass As String, ByVal ComputerSerial As String, ByVal PublicIP As String, ByVal PrivateIp As String, ByVal DBD_VMA As Short, ByVal DBD_VMI As Short, ByVal DST_VMA As Short, ByVal DST_VMI As Short)
            Me.dba_dbd_dst_SignUpAndSetDefaultLicenseAsync(UID, Pass, ComputerSerial, PublicIP, PrivateIp, DBD_VMA, DBD_VMI, DST_VMA, DST_VMI, Nothing)
        End Sub

        Public Overloads Sub dba_dbd_dst_SignUpAndSetDefaultLicenseAsync(ByVal UID As Integer, ByVal Pass As String, ByVal ComputerSerial As String, ByVal PublicIP As String, ByVal PrivateIp As String, ByVal DBD_VMA As Short, ByVal DBD_VMI As Short, ByVal DST_VMA As Short, ByVal DST_VMI As Short, ByVal userState As Object)
            If (Me.dba_dbd_dst_SignUpAndSetDefaultLicenseOperationCompleted Is Nothing) Then
                Me.dba_dbd_dst_SignUpAndSetDefaultLicenseOperationCompleted = AddressOf Me.Ondba_dbd_dst_SignUpAndSetDefaultLicenseOperationCompleted
            End If
            ' Sends the same nine-element array as the blocking call, in the same order.
            Me.InvokeAsync("dba_dbd_dst_SignUpAndSetDefaultLicense", New Object() {UID, Pass, ComputerSerial, PublicIP, PrivateIp, DBD_VMA, DBD_VMI, DST_VMA, DST_VMI}, Me.dba_dbd_dst_SignUpAndSetDefaultLicenseOperationCompleted, userState)
        End Sub

        Private Sub Ondba_dbd_dst_SignUpAndSetDefaultLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_dst_SignUpAndSetDefaultLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_dst_SignUpAndSetDefaultLicenseCompleted(Me, New dba_dbd_dst_SignUpAndSetDefaultLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/dba_dbd_dst_S", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function dba_dbd_dst_S(ByVal dba_dbd_ID As Integer) As System.Data.DataTable
            ' Sends a single Integer; the reply's first element is cast to DataTable as in the
            ' other table-returning calls.
            Dim results() As Object = Me.Invoke("dba_dbd_dst_S", New Object() {dba_dbd_ID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        Public Overloads Sub dba_dbd_dst_SAsync(ByVal dba_dbd_ID As Integer)
            Me.dba_dbd_dst_SAsync(dba_dbd_ID, Nothing)
        End Sub

        Public Overloads Sub dba_dbd_dst_SAsync(ByVal dba_dbd_ID As Integer, ByVal userState As Object)
            If (Me.dba_dbd_dst_SOperationCompleted Is Nothing) Then
                Me.dba_dbd_dst_SOperationCompleted = AddressOf Me.Ondba_dbd_dst_SOperationCompleted
            End If
            ' Like the other Async overloads, returns at once; the result arrives only through
            ' dba_dbd_dst_SCompleted.
            Me.InvokeAsync("dba_dbd_dst_S", New Object() {dba_dbd_ID}, Me.dba_dbd_dst_SOperationCompleted, userState)
        End Sub

        Private Sub Ondba_dbd_dst_SOperationCompleted(ByVal arg As Object)
            If (Not (Me.dba_dbd_dst_SCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dba_dbd_dst_SCompleted(Me, New dba_dbd_dst_SCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call that was started with the
        ''' same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Treats an endpoint as local only when its host is localhost, compared
        ''' case-insensitively, and its port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance itself, returns False before parsing; any
            ' other string that is not an absolute URI makes New Uri throw UriFormatException.
            If ((url Is Nothing) _
                            OrElse (url Is String.Empty)) Then
                Return False
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' A localhost URL on port 8080 gives True; on port 80, or with a numeric loopback
            ' address instead of the name, it gives False, since only the host name is compared.
            If ((wsUri.Port >= 1024) _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return True
            End If
            Return False
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub SendEmailVerificationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailVerificationCodeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class SendEmailVerificationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw reply array; only its first element is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly builds these args, from the completion callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws TargetInvocationException wrapping the stored error, or
                ' InvalidOperationException if the call was cancelled, before the array is
                ' touched.
                Me.RaiseExceptionIfNecessary()
                ' On success the first element is cast to Boolean.
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub VerificateEmailSentKeyCompletedEventHandler(ByVal sender As Object, ByVal e As VerificateEmailSentKeyCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class VerificateEmailSentKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Reading Result after a failure or cancel throws here, so handlers should test
                ' Error and Cancelled first.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub dba_dbd_use_InsertINECompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_use_InsertINECompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class dba_dbd_use_InsertINECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary()
                ' A Nothing first element yields Nothing; any other non-DataTable value throws
                ' InvalidCastException.
                Return CType(Me.results(0), System.Data.DataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub dba_dbd_dst_SignUpAndSetDefaultLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_dst_SignUpAndSetDefaultLicenseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class dba_dbd_dst_SignUpAndSetDefaultLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Failure or cancel rethrows here, as in the other args classes.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Data.DataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub dba_dbd_dst_SCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_dst_SCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class dba_dbd_dst_SCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Failure or cancel rethrows here before the cast, as in the other args classes.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Data.DataTable)
            End Get
        End Property
    End Class

End Namespace
