' Extends the socket record with a component-module row: the socket key, its own Integer key, a
' name, a brand key and three size-named values. One constructor sets them all.
Namespace DataAccess
Public Class ComponentModule : Inherits CpuSocket
    Public Property dba_enu_cpu_sct_cpm_ID As Integer
    Public Property dba_enu_cpu_sct_cpm_Name As String
    ''' <summary>
    ''' A plain Short key, unlike the Brand object on Chipset.
    ''' </summary>
    Public Property BrandId As Short
    ''' <summary>
    ''' The 16-bit value is a Boolean, while the 32-bit and 64-bit ones hold Integers.
    ''' </summary>
    Public Property dba_enu_cpu_sct_cpm_s16b As Boolean
    Public Property dba_enu_cpu_sct_cpm_s32b As Integer
    Public Property dba_enu_cpu_sct_cpm_s64b As Integer

    ''' <summary>
    ''' This constructor implicitly calls the parameterless CpuSocket constructor. So Id,
    ''' dba_enu_cpu_ID and the socket name keep their defaults, and only the socket key is filled.
    ''' </summary>
    Public Sub New(dba_enu_cpu_sct_ID_ As Short, dba_enu_cpu_sct_cpm_ID_ As Integer, dba_enu_cpu_sct_cpm_Name_ As String, dba_enu_bra_ID_ As Short, dba_enu_cpu_sct_cpm_s16b_ As Boolean, dba_enu_cpu_sct_cpm_s32b_ As Integer, dba_enu_cpu_sct_cpm_s64b_ As Integer)
        dba_enu_cpu_sct_ID = dba_enu_cpu_sct_ID_
        dba_enu_cpu_sct_cpm_ID = dba_enu_cpu_sct_cpm_ID_
        dba_enu_cpu_sct_cpm_Name = dba_enu_cpu_sct_cpm_Name_
        BrandId = dba_enu_bra_ID_
        dba_enu_cpu_sct_cpm_s16b = dba_enu_cpu_sct_cpm_s16b_
        dba_enu_cpu_sct_cpm_s32b = dba_enu_cpu_sct_cpm_s32b_
        dba_enu_cpu_sct_cpm_s64b = dba_enu_cpu_sct_cpm_s64b_
    End Sub

End Class
End Namespace
