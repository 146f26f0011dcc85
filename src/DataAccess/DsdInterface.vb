' Holds one disk-type interface record: an Integer disk ID, three Byte IDs, a name, vendor,
' product, total size and last activity date, all filled by the single constructor. It extends
' HardwareInterface and sets that class's InterfaceId directly. The base's parameterless
' constructor runs first, so dba_enu_ifc_Name and the NamedEntity Id and name stay at their
' defaults.
Namespace DataAccess
Public Class DsdInterface
    Inherits HardwareInterface

    Public Property DsdId As Integer
    Public Property dba_enu_dst_sbt_ID As Byte
    Public Property dba_enu_dst_sff_ID As Byte
    Public Property dba_enu_dst_mpt_ID As Byte

    Public Property dba_enu_ifc_dsd_Name As String
    Public Property dba_enu_ifc_dsd_Vendor As String
    Public Property dba_enu_ifc_dsd_Product As String
    Public Property dba_enu_ifc_dsd_TotalSize As Long
    Public Property dba_enu_ifc_dsd_LastDatedActivity As Date

    ''' <summary>
    ''' Each argument is copied to its property one to one with no checks, so Nothing strings and
    ''' any Long size, including zero or a negative value, are kept as given.
    ''' </summary>
    Sub New(ByVal dba_enu_ifc_ID_ As Byte, ByVal dba_enu_ifc_dsd_ID_ As Integer, ByVal dba_enu_dst_sbt_ID_ As Byte, ByVal dba_enu_dst_sff_ID_ As Byte, ByVal dba_enu_dst_mpt_ID_ As Byte, ByVal dba_enu_ifc_dsd_Name_ As String, ByVal dba_enu_ifc_dsd_Vendor_ As String, ByVal dba_enu_ifc_dsd_Product_ As String, ByVal dba_enu_ifc_dsd_TotalSize_ As Long, ByVal dba_enu_ifc_dsd_LastDatedActivity_ As Date)
        InterfaceId = dba_enu_ifc_ID_
        DsdId = dba_enu_ifc_dsd_ID_
        dba_enu_dst_sbt_ID = dba_enu_dst_sbt_ID_
        dba_enu_dst_sff_ID = dba_enu_dst_sff_ID_
        dba_enu_dst_mpt_ID = dba_enu_dst_mpt_ID_
        dba_enu_ifc_dsd_Name = dba_enu_ifc_dsd_Name_
        dba_enu_ifc_dsd_Vendor = dba_enu_ifc_dsd_Vendor_
        dba_enu_ifc_dsd_Product = dba_enu_ifc_dsd_Product_
        dba_enu_ifc_dsd_TotalSize = dba_enu_ifc_dsd_TotalSize_
        dba_enu_ifc_dsd_LastDatedActivity = dba_enu_ifc_dsd_LastDatedActivity_
    End Sub
End Class
End Namespace
'Enumerations DiskDevice_FormFactor:        https://msdn.microsoft.com/en-us/library/windows/desktop/aa394430(v=vs.85).aspx
'Enumerations PhysicalDisk_MediaType:       https://msdn.microsoft.com/en-us/library/windows/desktop/hh830514(v=vs.85).aspx
'Enumerations PhysicalDisk_FriendlyName:  ( https://msdn.microsoft.com/en-us/library/windows/desktop/gg663910(v=vs.85).aspx )
