' Holds one disk benchmark measurement. BenchmarkResult extends the disk test record with latency,
' IOPS and bandwidth figures, and BenchmarkResultList collects such results. The measuring
' constructor links the result to a device record and a disk info record. When a test record is
' supplied, it also takes that test's release before copying the measured values.
Namespace DataAccess
Public Class BenchmarkResult
    Inherits DiskTest

    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ID() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS() As Integer
    ''' <summary>
    ''' IOPS figures are held as text while the constructor receives integers, so an argument of
    ''' 1500 is stored as the string "1500".
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage() As String
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax() As String
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin() As String
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB() As Integer
    ''' <summary>
    ''' Neither constructor sets this flag or ArraySecondsSplit, so they stay False and 0 until
    ''' assigned directly.
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds() As Boolean
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit() As Byte

    Public Sub New()
    End Sub

    ''' <summary>
    ''' From prs_ only the release is read; its identifiers and disk fields are not copied, so the
    ''' inherited DiskInfo and DeviceRecord values of the new result stay at their defaults.
    ''' </summary>
    Public Sub New(DUI_ As DeviceRecord, bes_ As DiskInfo, prs_ As DiskTest, dba_dbd_env_osm_com_dui_bes_prs_cre_ID_ As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer, dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer)
        dba_dbd_env_osm_com_dui_bes_prs_cre_ID = dba_dbd_env_osm_com_dui_bes_prs_cre_ID_
        ' The references, and from the test record its release; then the measured values.
        Me.dba_dbd_env_osm_com_dui = DUI_
        Me.dba_dbd_env_osm_com_dui_bes = bes_
        ' A Nothing prs_ leaves the release reference Nothing; DUI_ and bes_ are stored without
        ' checks, so they may be Nothing as well.
        If prs_ IsNot Nothing Then Me.dba_dbd_env_osm_com_dui_bes_prs = prs_.dba_dbd_env_osm_com_dui_bes_prs
        ' These parameters share their property names, so Me is required; without it each line
        ' would assign the parameter to itself and the property would stay 0.
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage = dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax = dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin = dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB
        Me.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB
    End Sub

End Class
Public Class BenchmarkResultList
    Inherits List(Of BenchmarkResult)
End Class
End Namespace
