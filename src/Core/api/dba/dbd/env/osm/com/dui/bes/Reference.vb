Namespace Core.api.dba.dbd.env.osm.com.dui.bes

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw values of the finished call; Result reads only element 0 and ignores any
        ''' others.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these arguments. The exception and
        ''' cancelled flag go to the base class, which Result checks before reading anything.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is stored, so changes the caller later makes to that array
            ' show through Result.
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' If an exception was passed in, this throws a TargetInvocationException wrapping
                ' it. If the call was cancelled, it throws an InvalidOperationException. Either
                ' way, element 0 is never reached.
                Me.RaiseExceptionIfNecessary
                ' A String in element 0 is returned as is, and Nothing comes back as Nothing. Any
                ' other type raises an InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_dui_bes_GetLastByDUICompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_dui_bes_vol_ICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same one-slot layout as the other completed-event argument classes here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Like the other classes, this keeps the caller's array rather than a copy.
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' A failed or cancelled call throws here instead of yielding False.
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 converts to False, so a missing value looks the same as a
                ' real False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_dui_bes_vol_ICompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_dui_bes_vol_ICompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_dui_bes_vol_par_ICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array as given, so a Nothing array only fails later, when Result indexes
            ' it.
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The same check guards Result in every class here, so callers should test Error
                ' or Cancelled first, or catch.
                Me.RaiseExceptionIfNecessary
                ' Unboxes element 0. A non-Boolean value that VB cannot convert raises an
                ' InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_dui_bes_vol_par_ICompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_dui_bes_vol_par_ICompletedEventArgs)

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The DataSet is not cloned, so every reader of Result shares one instance.
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 gives Nothing, so check for it before reading tables. A
                ' value that is not a DataSet raises an InvalidCastException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class

    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_env_osm_com_dui_bes_vol_GetByBESCompletedEventArgs)
End Namespace
