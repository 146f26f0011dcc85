' Passes the outcome of an asynchronous SignInAndGetDefaultLicense call to handlers of the
' matching delegate. The constructor stores the raw result array along with any exception, the
' cancelled flag and the caller's state, and Result reads the first element as a DataTable.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace dba.api.dba.dbd.dst
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dba_dbd_dst_SignInAndGetDefaultLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' This throws if the call failed or was cancelled, so a table is returned only
                ' after a successful completion.
                Me.RaiseExceptionIfNecessary
                ' The table sits in the first slot of the results array.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub dba_dbd_dst_SignInAndGetDefaultLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As dba_dbd_dst_SignInAndGetDefaultLicenseCompletedEventArgs)
    
End Namespace
