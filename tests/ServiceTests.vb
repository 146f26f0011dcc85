Imports Core
Imports DataAccess

' Jobs that call the service; tests/run.sh starts its stand-in (stubs/ServiceStub) first.
Public Class ServiceTests
    ' J18
    <Fact>
    Public Sub ServerTime_IsTheServiceUtcNow()
        ' Parses the service's time text with the invariant culture and converts it to UTC, so the
        ' comparison with Date.UtcNow does not depend on this machine's culture or time zone.
        Dim served As Date = Date.Parse(ApiTime.GetAPIDateTimeAsUTC(), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AdjustToUniversal)
        ' A window of one minute on either side of the local clock allows for clock drift and
        ' request time between the service and the test host.
        Assert.InRange(served, Date.UtcNow.AddMinutes(-1), Date.UtcNow.AddMinutes(1))
    End Sub

    ''' <summary>
    ''' A DiskRecord with every constructor argument at its default but the temperature.
    ''' </summary>
    Friend Shared Function Sample(ByVal diskId As Integer, ByVal bandwidthKB As Integer, Optional ByVal temperature As String = "41") As DiskRecord
        ' Takes the first constructor that reflection returns and reads its argument order from
        ' its parameters, so the arguments are never written out by hand.
        Dim ctor = GetType(DiskRecord).GetConstructors()(0)
        ' Each String parameter gets an empty string, except one whose name contains
        ' "Temperature", which gets the given text. Value-type parameters get their default, for
        ' example 0 for Integer, and any other reference type gets Nothing.
        Dim args = ctor.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(String), If(p.Name.Contains("Temperature"), temperature, ""), If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing))).ToArray()
        Dim r = DirectCast(ctor.Invoke(args), DiskRecord)
        ' Fields set after construction replace whatever the constructor produced; 4242 is the
        ' disk ID that the upload assertions later search for.
        r.dba_dbd_ID = diskId
        r.dba_dbd_env_ID = 7
        r.dba_dbd_env_osm_com_dui_Size = 512
        r.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB = bandwidthKB
        ' Two NUL bytes pad the firmware text, and the upload test later expects it as FW12
        ' followed by a space.
        r.dba_dbd_env_osm_com_dui_bes_padFirmwareRevision = Text.Encoding.ASCII.GetBytes("FW12" & ChrW(0) & ChrW(0))
        r.dba_dbd_env_osm_com_dui_bes_padPhysicalLocation = Text.Encoding.ASCII.GetBytes("Bay 2 ")
        ' Both partitions sit on one volume with different offsets; the upload test looks for
        ' partition number 1 and for the second partition's offset, 2097152, so both have to be
        ' sent.
        Dim part As New DiskNative.PARTITION_INFORMATION_EX With {.PartitionStyle = 1, .StartingOffset = 1048576, .PartitionLength = 4096, .PartitionNumber = 1}
        Dim part2 As New DiskNative.PARTITION_INFORMATION_EX With {.PartitionStyle = 1, .StartingOffset = 2097152, .PartitionLength = 8192, .PartitionNumber = 2}
        ' One logical volume whose free and used sizes, 10 and 20, add up to its total of 30.
        r.dsd_LogicalVolumes = New List(Of DiskNative.dsd_LogicalVolumen) From {
            New DiskNative.dsd_LogicalVolumen With {.VolumeGUID = "{vol-1}", .LogicalVolume_FreeVolumenSize = 10, .LogicalVolume_UsedVolumenSize = 20, .LogicalVolume_TotalVolumenSize = 30, .LogicalVolumePartitions = New List(Of DiskNative.PARTITION_INFORMATION_EX) From {part, part2}}}
        Return r
    End Function

    ' J22
    <Fact>
    Public Sub Upload_SendsSamplesVolumeAndPartitions_AndReturnsTheDrivesPage()
        ' Two samples of disk 4242 with bandwidths 100 and 200; the upload is expected to join
        ' these per-sample values into one field, "100,200", in list order.
        Dim drive As New BenchmarkCollection From {Sample(4242, 100), Sample(4242, 200)}
        ' A drive whose temperature cannot be read still gives its record.
        Assert.Equal(0S, Sample(4242, 100, "").dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature)
        ' On success Upload returns the address of a page, which the service serves on the
        ' loopback address.
        Dim page As String = drive.Upload()
        Assert.StartsWith("http://127.0.0.1:", page)
        ' Reads the stored page back to check which fields the service received.
        Dim stored As String = New Net.WebClient().DownloadString(page)
        Assert.Contains("dba_dbd_ID=4242", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ArrayCSV=100,200", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_padFirmwareRevision=FW12 ", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_vol_GUI={vol-1}", stored)
        ' The trailing space keeps this check from matching a longer partition number such as 10.
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_vol_par_ID=1 ", stored)
        Assert.Contains("dba_dbd_env_osm_com_dui_bes_vol_par_StartingOffset=2097152", stored)
        ' The service refuses the same upload again: no page comes back.
        Assert.Equal("Some Error occurred generating the website", New BenchmarkCollection From {Sample(4242, 100), Sample(4242, 200)}.Upload())

        ' The numbers in the constructor map to named fields: maximum latency is the third number
        ' (200), minimum IOPS the seventh (900, held as text) and average bandwidth the eighth
        ' (4096).
        Dim result As New BenchmarkResult(Nothing, Nothing, New DiskTest(), 5, 100, 200, 50, 1000, 1500, 900, 4096, 8192, 2048)
        Assert.Equal(200, result.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS)
        Assert.Equal("900", result.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin)
        Assert.Equal(4096, result.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB)
    End Sub

    ''' <summary>
    ''' An empty collection gives the same error text as a refused upload, not an address and not an
    ''' exception.
    ''' </summary>
    <Fact>
    Public Sub Upload_OfAnEmptyCollection_GivesTheErrorText()
        Assert.Equal("Some Error occurred generating the website", New BenchmarkCollection().Upload())
    End Sub
End Class

' J19, J20, J21: sign-up, this machine's record, OS build and environment.
Public Class AccountTests
    ''' <summary>
    ''' Reads the key that the service logged to the file named by SERVICE_LOG. It takes the last
    ''' line for that address, so an earlier sign-up cannot match, and returns the text after the
    ''' final space.
    ''' </summary>
    Private Shared Function SentKey(ByVal email As String) As String
        Dim line = IO.File.ReadAllLines(Environment.GetEnvironmentVariable("SERVICE_LOG")).Last(Function(l) l.StartsWith("verification key for " & email & ": "))
        Return line.Substring(line.LastIndexOf(" ") + 1)
    End Function

    <Fact>
    Public Sub SignUp_SendsAKey_ChecksIt_CreatesTheUser_AndBlocksTheFourthRequest()
        Dim email As String = "signup@example.org"
        ' A sign-up without a key is expected to get the reply "-".
        Assert.Equal("-", Answering(Function() StorageDevice.SignUpToDBD(email, "pw")))
        ' The key that was sent is parsed as a number so that it can be passed back and shifted.
        Dim key As Long = CLng(SentKey(email))
        Assert.True(StorageDevice.IsEmailVerificationKeyValid(email, key))
        ' A wrong key is one more than the sent key, wrapping to 100000 when the key is 999999 so
        ' it keeps six digits; the reply is "E".
        Assert.Equal("E", Answering(Function() StorageDevice.SignUpToDBD(email, "pw", If(key = 999999, 100000, key + 1))))
        ' With the right key the reply is the user record: a numeric ID, a bar, the email and a
        ' bar.
        Dim user As String = StorageDevice.SignUpToDBD(email, "pw", key)
        Assert.Matches("^[0-9]+\|signup@example\.org\|", user)
        ' Signing up again with the same key gives the same user ID, so a repeat does not create a
        ' second user.
        Assert.Equal(user.Split("|"c)(0), StorageDevice.SignUpToDBD(email, "pw", key).Split("|"c)(0))
        ' Together with the request at the start of the test, these are the second, third and
        ' fourth key requests for this address, and the fourth gets "B".
        Assert.Equal("-", Answering(Function() StorageDevice.SignUpToDBD(email, "pw")))
        Assert.Equal("-", Answering(Function() StorageDevice.SignUpToDBD(email, "pw")))
        Assert.Equal("B", Answering(Function() StorageDevice.SignUpToDBD(email, "pw")))

        ' The user ID is the first field of the record, converted to UInteger for the license
        ' call.
        Dim grant As DataTable = StorageDevice.SignUpAndSetDefaultLicense(CUInt(user.Split("|"c)(0)), "pw")
        Assert.Equal(0, CInt(grant.Rows(0)("dba.dbd.dst.ID")))
    End Sub

    <Fact>
    Public Sub MachineRecord_IsRegisteredAndItsProductRecordLoads()
        ' The new record is expected to get a positive ID, no serial and the Locked license.
        Dim machine As New DatabaseLicense(1, "SER-J20", "owner@example.org", "203.0.113.9", "10.1.2.3", 1, 0)
        Assert.True(machine.dba_dbd_ID > 0)
        Assert.Equal("SER-J20", machine.dba_dbd_ComputerSerial)
        Assert.Equal("owner@example.org", machine.dba_dbd_Email)
        Assert.Equal("203.0.113.9", machine.dba_dbd_PublicIP)
        Assert.Equal("10.1.2.3", machine.dba_dbd_PrivateIP)
        Assert.Null(machine.dba_dbd_Serial)
        Assert.Equal(DatabaseLicense.dbd_e_License.Locked, CType(machine.dba_dbd_License_ID, DatabaseLicense.dbd_e_License))
        ' Registering the same serial and IPs with an empty email returns the same ID, so the
        ' email is not needed to find the record.
        Assert.Equal(machine.dba_dbd_ID, New DatabaseLicense(1, "SER-J20", "", "203.0.113.9", "10.1.2.3", 1, 0).dba_dbd_ID)

        Dim product As New StorageDevice(machine.dba_dbd_ID)
        Assert.Equal(machine.dba_dbd_ID, product.dba_dbd_ID)
        Assert.Equal("owner@example.org", product.dba_dbd_dst_Email)
        ' Loading an ID that has no record throws IndexOutOfRangeException instead of returning an
        ' empty product.
        Assert.Throws(Of IndexOutOfRangeException)(Function() New StorageDevice(999999))
    End Sub

    ''' <summary>
    ''' Every hardware value is fixed, so only the record ID, serial, OS name and build ID change
    ''' from call to call.
    ''' </summary>
    Private Shared Function Build(ByVal dbdId As Integer, ByVal serial As String, ByVal osName As String, ByVal buildId As Integer) As BuildInfo
        Return New BuildInfo(dbdId, 0, "", serial, "", "", "", "AM5", "Ryzen 7", False, True, True, "AMD", "AMD", "X670", "AMD", "AMD", "B650", "ASUS", "ASUS", "1", osName, 10, 0, 19045, buildId, "22H2", "GPU", "RTX", "NVIDIA", "NV", 8388608, "DDR5", "26", 33554432, 4, 2, 36, 3000, 6000, 48000)
    End Function

    <Fact>
    Public Sub BuildInfo_HoldsTheIdsTheServiceGave()
        Dim first As BuildInfo = Build(1, "SER-J21", "Windows 10", 100)
        Dim again As BuildInfo = Build(1, "SER-J21", "Windows 10", 101)
        Dim other As BuildInfo = Build(1, "SER-J21-B", "Windows 11", 100)
        ' The same serial and OS with another build keeps the environment and OS IDs; a different
        ' serial and OS name gives new ones.
        Assert.Equal(first.dba_dbd_env_ID, again.dba_dbd_env_ID)
        Assert.NotEqual(first.dba_dbd_env_ID, other.dba_dbd_env_ID)
        Assert.Equal(first.OsId, again.OsId)
        Assert.NotEqual(first.OsId, other.OsId)
        Assert.Equal(101, again.BuildId)
        Assert.Equal("22H2", again.BuildFeatureId)
        ' OsComponentId holds the 19045 passed in, widened to Long.
        Assert.Equal(19045L, again.OsComponentId)
        ' The RAM bandwidth is kept as the text of the last argument, 48000.
        Assert.Equal("48000", again.dba_dbd_env_ram_Bandwidth)
        ' dba_enu_cpu_sct_ID stays the same across a different serial and OS because the CPU
        ' arguments do not change.
        Assert.Equal(first.dba_enu_cpu_sct_ID, other.dba_enu_cpu_sct_ID)

        ' A different record ID, 3, with the same serial and OS gets back that ID and the first
        ' build's OS ID.
        Dim anonymous As BuildInfo = Build(3, "SER-J21", "Windows 10", 100)
        Assert.Equal(3, anonymous.dba_dbd_ID)
        Assert.Equal(first.OsId, anonymous.OsId)
    End Sub
End Class
