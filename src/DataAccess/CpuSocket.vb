' Adds a Short socket key and a socket name to the processor record.
Namespace DataAccess
Public Class CpuSocket : Inherits Processor
    Public Property dba_enu_cpu_sct_ID As Short
    Public Property dba_enu_cpu_sct_Name As String

    ''' <summary>
    ''' Fills the inherited Id and processor key, but the processor name stays Nothing.
    ''' </summary>
    Public Sub New(dba_enu_ID_ As Byte, dba_enu_cpu_ID_ As Byte, dba_enu_cpu_sct_ID_ As Short, dba_enu_cpu_sct_Name_ As String)
        Id = dba_enu_ID_
        dba_enu_cpu_ID = dba_enu_cpu_ID_
        dba_enu_cpu_sct_ID = dba_enu_cpu_sct_ID_
        dba_enu_cpu_sct_Name = dba_enu_cpu_sct_Name_
    End Sub
    ''' <summary>
    ''' ComponentModule's constructor relies on this one implicitly.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
End Namespace
