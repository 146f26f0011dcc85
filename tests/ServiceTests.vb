Imports Core
Imports DataAccess

' Jobs that call the service; tests/run.sh starts its stand-in (stubs/ServiceStub) first.
Public Class ServiceTests
    ' J18
    <Fact>
    Public Sub ServerTime_IsTheServiceUtcNow()
        Dim served As Date = Date.Parse(ApiTime.GetAPIDateTimeAsUTC(), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AdjustToUniversal)
        Assert.InRange(served, Date.UtcNow.AddMinutes(-1), Date.UtcNow.AddMinutes(1))
    End Sub

    ''' <summary>
    ''' A DiskRecord with every constructor argument at its default but the temperature.
    ''' </summary>
    Friend Shared Function Sample(ByVal diskId As Integer, ByVal bandwidthKB As Integer) As DiskRecord
        Dim ctor = GetType(DiskRecord).GetConstructors()(0)
        Dim args = ctor.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(String), If(p.Name.Contains("Temperature"), "41", ""), If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing))).ToArray()
        Dim r = DirectCast(ctor.Invoke(args), DiskRecord)
        r.DiskId = diskId
        r.dba_dbd_env_ID = 7
        r.dba_dbd_env_osm_com_dui_Size = 512
        r.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB = bandwidthKB
        r.dba_dbd_env_osm_com_dui_bes_padFirmwareRevision = Text.Encoding.ASCII.GetBytes("FW12" & ChrW(0) & ChrW(0))
        r.dba_dbd_env_osm_com_dui_bes_padPhysicalLocation = Text.Encoding.ASCII.GetBytes("Bay 2 ")
        Dim part As New DiskNative.PARTITION_INFORMATION_EX With {.PartitionStyle = 1, .StartingOffset = 1048576, .PartitionLength = 4096, .PartitionNumber = 1}
        Dim part2 As New DiskNative.PARTITION_INFORMATION_EX With {.PartitionStyle = 1, .StartingOffset = 2097152, .PartitionLength = 8192, .PartitionNumber = 2}
        r.dsd_LogicalVolumes = New List(Of DiskNative.dsd_LogicalVolumen) From {
            New DiskNative.dsd_LogicalVolumen With {.VolumeGUID = "{vol-1}", .LogicalVolume_FreeVolumenSize = 10, .LogicalVolume_UsedVolumenSize = 20, .LogicalVolume_TotalVolumenSize = 30, .LogicalVolumePartitions = New List(Of DiskNative.PARTITION_INFORMATION_EX) From {part, part2}}}
        Return r
    End Function

    ' J22
    <Fact>
    Public Sub Upload_SendsSamplesVolumeAndPartitions_AndReturnsTheDrivesPage()
        Dim drive As New BenchmarkCollection From {Sample(4242, 100), Sample(4242, 200)}
        Dim page As String = drive.Upload()
        Assert.StartsWith("http://127.0.0.1:", page)
        Dim stored As String = New Net.WebClient().DownloadString(page)
        Assert.Contains("dba_dbd_ID=4242", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV=100,200", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_padFirmwareRevision=FW12 ", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_vol_GUI={vol-1}", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_vol_par_ID=1 ", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset=2097152", stored)
    End Sub

    <Fact>
    Public Sub Upload_OfAnEmptyCollection_GivesTheErrorText()
        Assert.Equal("Some Error occurred generating the website", New BenchmarkCollection().Upload())
    End Sub
End Class
