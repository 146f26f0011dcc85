' Describes a GPU interface record with a Short GPU ID, a name, a Short brand ID and a Long total
' RAM figure.
Namespace DataAccess
Public Class enu_ifc_gpu
    Inherits HardwareInterface
    Public Property dba_enu_ifc_gpu_ID As Short

    Public Property dba_enu_ifc_gpu_Name As String

    Public Property BrandId As Short

    Public Property dba_enu_ifc_gpu_ram_totalKB As Long

    ''' <summary>
    ''' InterfaceId is Byte but the GPU and brand IDs are Short. The base's empty constructor runs
    ''' first, so dba_enu_ifc_Name stays Nothing.
    ''' </summary>
    Sub New(ByVal dba_enu_ifc_ID_ As Byte, ByVal dba_enu_ifc_gpu_ID_ As Short, ByVal dba_enu_ifc_gpu_Name_ As String,
            ByVal dba_enu_bra_ID_ As Short, ByVal dba_enu_ifc_gpu_ram_totalKB_ As Long)
        InterfaceId = dba_enu_ifc_ID_
        dba_enu_ifc_gpu_ID = dba_enu_ifc_gpu_ID_
        dba_enu_ifc_gpu_Name = dba_enu_ifc_gpu_Name_

        BrandId = dba_enu_bra_ID_

        dba_enu_ifc_gpu_ram_totalKB = dba_enu_ifc_gpu_ram_totalKB_
    End Sub
End Class
End Namespace
