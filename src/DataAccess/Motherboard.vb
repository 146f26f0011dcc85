Namespace DataAccess
Public Class Motherboard : Inherits Chipset
    ''' <summary>
    ''' Holds a CpuSocket object, not a numeric key.
    ''' </summary>
    Public Property dba_enu_cpu_sct_ID As CpuSocket
    Public Property MotherboardId As Integer
    Public Property dba_enu_chp_mob_Name As String
    Public Property dba_enu_chp_mob_sctTotal As Byte
    ''' <summary>
    ''' Fills Brand, inherited from Chipset, but leaves the chipset name unset.
    ''' </summary>
    Public Sub New(dba_enu_chp_ID_ As Short, dba_enu_cpu_sct_ID_ As CpuSocket, dba_enu_bra_ID_ As Brand, dba_enu_chp_mob_ID_ As Integer, dba_enu_chp_mob_Name_ As String, dba_enu_chp_mob_sctTotal_ As Byte)
        ChipsetId = dba_enu_chp_ID_
        dba_enu_cpu_sct_ID = dba_enu_cpu_sct_ID_
        Brand = dba_enu_bra_ID_
        MotherboardId = dba_enu_chp_mob_ID_
        dba_enu_chp_mob_Name = dba_enu_chp_mob_Name_
        dba_enu_chp_mob_sctTotal = dba_enu_chp_mob_sctTotal_
    End Sub
End Class

End Namespace
