Namespace DataAccess.api.dba.dbd.env.osm.bui

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values decoded from the call's reply; only the first element is ever read, by
        ''' Result, so the array must have at least one element.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array reference is stored as passed, so later changes to that array by the caller
        ''' show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed or cancelled call throws here instead of returning
                ' a value: a set Error is rethrown wrapped in a TargetInvocationException, and a
                ' cancellation raises InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' CType turns a null first element into Nothing and converts a non-string value,
                ' such as a number, to its string form; an empty array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_bui_IINEOUCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Built the same way as HelloWorldCompletedEventArgs; the only difference is that Result
        ''' reads its first element as a DataTable.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Check Error and Cancelled first, for the same reason as in
                ' HelloWorldCompletedEventArgs.Result.
                Me.RaiseExceptionIfNecessary
                ' A null first element gives Nothing, while an element that is not a DataTable
                ' throws InvalidCastException, because no conversion applies.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_bui_IINEOUCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_bui_IINEOUCompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Identical in shape to the class above; the two differ only in the delegate that carries
        ''' them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast rule is the one above: Nothing passes through, and any other type
                ' throws.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_bui_IINEOU_AnonymousCompletedEventArgs)
End Namespace
