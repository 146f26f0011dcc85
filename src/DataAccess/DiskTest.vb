' Defines DiskTest, a DiskInfo that also holds references to a device record, a separate disk info
' record and a product release. DiskTestList is its collection, and BenchmarkResult builds on it.
Namespace DataAccess
Public Class DiskTest
    Inherits DiskInfo
    Public Property dba_dbd_env_osm_com_dui As DeviceRecord
    Public Property dba_dbd_env_osm_com_dui_bes As DiskInfo
    Public Property dba_dbd_env_osm_com_dui_bes_prs As ProductRelease
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Sets only the four identifiers and the three references; every other inherited property,
    ''' including dba_dbd_env_osm_com_dui_ID, stays at its default.
    ''' </summary>
    Public Sub New(dba_dbd_ID_ As Integer, dba_dbd_env_ID_ As Integer, dba_enu_osm_ID_ As Byte, dba_enu_osm_com_ID_ As Long, _
                   dba_dbd_env_osm_com_dui_ As DeviceRecord, dba_dbd_env_osm_com_dui_bes_ As DiskInfo, dba_dbd_env_osm_com_dui_bes_prs_ As ProductRelease)
        dba_dbd_ID = dba_dbd_ID_
        dba_dbd_env_ID = dba_dbd_env_ID_
        OsId = dba_enu_osm_ID_
        OsComponentId = dba_enu_osm_com_ID_
        dba_dbd_env_osm_com_dui = dba_dbd_env_osm_com_dui_
        dba_dbd_env_osm_com_dui_bes = dba_dbd_env_osm_com_dui_bes_
        dba_dbd_env_osm_com_dui_bes_prs = dba_dbd_env_osm_com_dui_bes_prs_
    End Sub
End Class
Public Class DiskTestList
    Inherits List(Of DiskTest)
End Class
End Namespace
