' Holds a disk record under an OS component: six Long values named for version, size, offsets and
' an ID, plus a Core.DiskNative signature. The full constructor spreads its eleven arguments
' across inherited keys and its own properties. The empty one leaves every value at its default.
Namespace DataAccess
Public Class DeviceRecord : Inherits OsComponent
    Public Property dba_dbd_env_osm_com_dui_Version As Long
    Public Property dba_dbd_env_osm_com_dui_Size As Long
    Public Property dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long
    Public Property dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long
    Public Property dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long
    Public Property dba_dbd_env_osm_com_dui_ID As Long
    Public Property Signature As Core.DiskNative

    ''' <summary>
    ''' Each Long stays zero, and Signature keeps its type default.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The first four arguments fill inherited members, dba_dbd_ID, dba_dbd_env_ID, OsId and
    ''' OsComponentId, in that order.
    ''' </summary>
    Public Sub New(dba_dbd_ID_ As Integer, dba_dbd_env_ID_ As Integer, dba_enu_osm_ID_ As Byte, dba_enu_osm_com_ID_ As Long, dba_dbd_env_osm_com_dui_Version_ As Long, dba_dbd_env_osm_com_dui_Size_ As Long, dba_dbd_env_osm_com_dui_StorageDeviceIdOffset_ As Long, dba_dbd_env_osm_com_dui_StorageDeviceOffset_ As Long, dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset_ As Long, dba_dbd_env_osm_com_dui_ID_ As Long, Signature_ As Core.DiskNative)
        dba_dbd_ID = dba_dbd_ID_
        dba_dbd_env_ID = dba_dbd_env_ID_
        OsId = dba_enu_osm_ID_
        OsComponentId = dba_enu_osm_com_ID_
        dba_dbd_env_osm_com_dui_Version = dba_dbd_env_osm_com_dui_Version_
        dba_dbd_env_osm_com_dui_Size = dba_dbd_env_osm_com_dui_Size_
        dba_dbd_env_osm_com_dui_StorageDeviceIdOffset = dba_dbd_env_osm_com_dui_StorageDeviceIdOffset_
        dba_dbd_env_osm_com_dui_StorageDeviceOffset = dba_dbd_env_osm_com_dui_StorageDeviceOffset_
        dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset = dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset_
        dba_dbd_env_osm_com_dui_ID = dba_dbd_env_osm_com_dui_ID_
        ' No argument is checked, so every value is assigned exactly as given.
        Signature = Signature_
    End Sub
End Class
End Namespace
