Namespace DataAccess
''' <summary>
''' Result of one benchmark test. It inherits the drive and test fields through DiskTest.
''' </summary>
Public Class BenchmarkResult
    Inherits DiskTest

    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ID() As Integer
    ''' <summary>
    ''' Latency fields carry an _NS suffix and bandwidth fields a _KB suffix, and values are assumed
    ''' to already be in those units.
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS() As Integer
    ''' <summary>
    ''' The IOPS values are held as text, unlike the Integer latency and bandwidth fields.
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage() As String
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax() As String
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin() As String
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds() As Boolean
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit() As Byte

    ''' <summary>
    ''' Leaves every field at its default so it can be filled one property at a time.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(DUI_ As DeviceRecord, bes_ As DiskInfo, prs_ As DiskTest, dba_dbd_env_osm_com_dui_bes_prs_cre_ID_ As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer)
        dba_dbd_env_osm_com_dui_bes_prs_cre_ID = dba_dbd_env_osm_com_dui_bes_prs_cre_ID_
    End Sub

End Class
Public Class BenchmarkResultList
    Inherits List(Of BenchmarkResult)
End Class
End Namespace
