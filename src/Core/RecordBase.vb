Namespace Core
''' <summary>
''' Disk geometry of a benchmark row (DISK_GEOMETRY and DISK_GEOMETRY_EX), as DiskRecord's
''' constructor sets it and BenchmarkCollection.Upload sends it.
''' </summary>
Public Class RecordBase
    Public Property dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders As Long
    Public Property dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType As Byte
    Public Property dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder As Integer
    Public Property dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector As Integer
    Public Property dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack As Integer
    Public Property dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize As Long
End Class
End Namespace
