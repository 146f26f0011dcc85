' Adds a processor key and name to the inherited Id, and one constructor sets all three.
Namespace DataAccess
Public Class Processor : Inherits NamedEntity
    Public Property dba_enu_cpu_ID As Byte
    Public Property dba_enu_cpu_Name As String

    Public Sub New(dba_enu_ID_ As Byte, dba_enu_cpu_ID_ As Byte, dba_enu_cpu_Name_ As String)
        Id = dba_enu_ID_
        dba_enu_cpu_ID = dba_enu_cpu_ID_
        dba_enu_cpu_Name = dba_enu_cpu_Name_
    End Sub
    ''' <summary>
    ''' CpuSocket's constructors call this one implicitly.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
End Namespace
