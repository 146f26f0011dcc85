Imports DataAccess
Imports Core

' J1: reading one option of an fio command line, through both twins.
Public Class CommandLineTests
    <Fact>
    Public Sub GetParamValue_ReadsValueBareFlagAndAbsentOption()
        Dim cmd As String = "--name=job1 --direct --bs=4k "
        Dim value = CommandRecord.GetParamValue("name", cmd)
        Assert.Equal("job1", value.ParamValue)
        ' Reading --name removes the option and the space after it, leaving "--direct --bs=4k ".
        Assert.Equal("--direct --bs=4k ", value.RemainingCommandLine)

        Dim flag = CommandRecord.GetParamValue("direct", cmd)
        Assert.True(flag.ArgumentExist)
        Assert.Null(flag.ParamValue)
        ' A bare flag is removed without its following space, so the two spaces around it remain:
        ' "--name=job1  --bs=4k ".
        Assert.Equal("--name=job1  --bs=4k ", flag.RemainingCommandLine)

        Dim absent = CommandRecord.GetParamValue("iodepth", cmd)
        Assert.False(absent.ArgumentExist)
        Assert.Null(absent.ParamValue)
        ' An absent option leaves the line exactly as given.
        Assert.Equal(cmd, absent.RemainingCommandLine)

        ' The last option may end the line; a flag is only the whole flag, removed as a whole.
        Assert.Equal("4k", CommandRecord.GetParamValue("bs", "--name=a --bs=4k").ParamValue)
        Assert.True(CommandRecord.GetParamValue("direct", "--name=a --direct").ArgumentExist)
        ' "direct" does not match the start of --directory, so only a whole option name counts.
        Assert.False(CommandRecord.GetParamValue("direct", "--directory=/tmp ").ArgumentExist)
        ' Only --group is removed, and the space before --group_reporting is kept.
        Assert.Equal(" --group_reporting ", CommandRecord.GetParamValue("group", "--group --group_reporting ").RemainingCommandLine)
    End Sub

    <Fact>
    Public Sub OlderTwin_GivesTheSameAnswers()
        Dim cmd As String = "--name=job1 --direct --bs=4k "
        ' The dba.CMD twin is held to the answers the CommandRecord tests above check.
        Assert.Equal("4k", dba.CMD.GetParamValue("bs", cmd).ParamValue)
        Assert.True(dba.CMD.GetParamValue("direct", cmd).ArgumentExist)
        Assert.Equal(cmd, dba.CMD.GetParamValue("size", cmd).RemainingCommandLine)
        Assert.Equal("4k", dba.CMD.GetParamValue("bs", "--name=a --bs=4k").ParamValue)
        Assert.False(dba.CMD.GetParamValue("direct", "--directory=/tmp ").ArgumentExist)
        Assert.Equal(" --group_reporting ", dba.CMD.GetParamValue("group", "--group --group_reporting ").RemainingCommandLine)
    End Sub
End Class

' J7: encryption round trips and the wrong-key path.
Public Class CryptoTests
    <Fact>
    Public Sub Preset_RoundTripsAndWrongKeyIsRefused()
        Dim secret As String = CryptoHelper.EncryptPreset("--name=a --rw=read ", "right")
        Assert.NotEqual("--name=a --rw=read ", secret)
        Assert.Equal("--name=a --rw=read ", CryptoHelper.DecryptPreset(secret, "right"))
        ' A wrong key gives the text "Invalid Key" instead of throwing.
        Assert.Equal("Invalid Key", CryptoHelper.DecryptPreset(secret, "wrong"))
        ' Input that is not Base64 also gives "Invalid Key".
        Assert.Equal("Invalid Key", CryptoHelper.DecryptPreset("not base64!", "right"))
    End Sub

    <Fact>
    Public Sub Text_RoundTripsUrlSafeAndWrongKeyIsRefused()
        Dim secret As String = CryptoHelper.EncryptText("user@example.org|42", "k1")
        ' The text form leaves out +, / and =, so it can go into a URL as it is.
        Assert.DoesNotContain("+", secret)
        Assert.DoesNotContain("/", secret)
        Assert.DoesNotContain("=", secret)
        Assert.Equal("user@example.org|42", CryptoHelper.DecryptText(secret, "k1"))
        Assert.Equal("Invalid Key", CryptoHelper.DecryptText(secret, "k2"))
    End Sub

    <Fact>
    Public Sub OldText_RoundTripsAndWrongKeyIsRefused()
        Dim secret As String = CryptoHelper.OLD_EncryptText("old text", "k1")
        Assert.Equal("old text", CryptoHelper.OLD_DecryptText(secret, "k1"))
        Assert.Equal("Invalid Key", CryptoHelper.OLD_DecryptText(secret, "k2"))
    End Sub

    <Fact>
    Public Sub EmptyInput_GivesEmptyText()
        ' Empty input gives empty text from encryption, and Nothing gives empty text from
        ' decryption, with no error.
        Assert.Equal("", CryptoHelper.EncryptPreset("", "k"))
        Assert.Equal("", CryptoHelper.DecryptText(Nothing, "k"))
    End Sub
End Class

' J10: capacities, divisions and PCIe lanes.
Public Class NumberTests
    <Fact>
    Public Sub ParseCapacity_GivesBinaryAndDecimalUnits()
        ' 1536 bytes are 1536 / 1024 = 1.50 KiB and 1536 / 1000 = 1.536, shown as 1.54 KB.
        Assert.Equal("1.50 KiB (1.54 KB)", SystemUtils.ParseCapacity(1536))
        ' Without decimals both values are rounded, 1.50 and 1.536 each becoming 2.
        Assert.Equal("2 KiB (2 KB)", SystemUtils.ParseCapacity(1536, False))
        ' The third argument leaves only the decimal unit.
        Assert.Equal("1.54 KB", SystemUtils.ParseCapacity(1536, True, True))
        Assert.Equal("512 Bytes (512 Bytes)", SystemUtils.ParseCapacity(512))
        ' A negative size shows as 0 Bytes.
        Assert.Equal("0 Bytes (0 Bytes)", SystemUtils.ParseCapacity(-5))
    End Sub

    <Fact>
    Public Sub OldParseCapacity_PicksUnitByDigitCount()
        ' 1999 gives 1.999 KB, which is cut to 1.99 rather than rounded to 2.00.
        Assert.Equal("1.99 KB", SystemUtils.OLD_parseCapacity(1999))
        ' Three digits already count as KB, so 500 shows as 0.50 KB.
        Assert.Equal("0.50 KB", SystemUtils.OLD_parseCapacity(500))
        Assert.Equal("2.50 MB", SystemUtils.OLD_parseCapacity(2500000))
        ' TB is shown with four decimals, where the smaller units have two.
        Assert.Equal("3.0000 TB", SystemUtils.OLD_parseCapacity(3000000000000))
        Assert.Equal("7.00 Byte", SystemUtils.OLD_parseCapacity(7))
    End Sub

    <Fact>
    Public Sub ParseCapacityAsKB_RoundsHalfToEven()
        ' Halves go to the even number: 1.5 becomes 2, and 2.5 also becomes 2, not 3.
        Assert.Equal(2L, SystemUtils.ParseCapacityAsKB(1500))
        Assert.Equal(2L, SystemUtils.ParseCapacityAsKB(2500))
    End Sub

    <Fact>
    Public Sub IsLongDividedResultDecimal_TellsRemainders()
        Assert.True(SystemUtils.IsLongDividedResultDecimal(7, 2))
        Assert.False(SystemUtils.IsLongDividedResultDecimal(8, 2))
        ' 0 divided by 0 gives False, while any other number divided by 0 throws, as the next
        ' assert shows.
        Assert.False(SystemUtils.IsLongDividedResultDecimal(0, 0))
        Assert.Throws(Of DivideByZeroException)(Function() SystemUtils.IsLongDividedResultDecimal(3, 0))
    End Sub

    <Fact>
    Public Sub GetPCIeLanes_FromBandwidthAndGeneration()
        ' A bandwidth of 3000 at Gen3 gives 4 lanes, 1260 gives 2 and 840 gives 1. The
        ' PCI-compatible speed or a bandwidth of 0 gives 0 lanes.
        Assert.Equal(CByte(4), BusInfo.GetPCIeLanes(3000, PcieLinks.PCIE_LINK_SPEED.PcieGen3))
        Assert.Equal(CByte(16), BusInfo.GetPCIeLanes(30000, PcieLinks.PCIE_LINK_SPEED.PcieGen4))
        Assert.Equal(CByte(1), BusInfo.GetPCIeLanes(100, PcieLinks.PCIE_LINK_SPEED.PcieGen1))
        Assert.Equal(CByte(2), BusInfo.GetPCIeLanes(1260, PcieLinks.PCIE_LINK_SPEED.PcieGen3))
        Assert.Equal(CByte(1), BusInfo.GetPCIeLanes(840, PcieLinks.PCIE_LINK_SPEED.PcieGen3))
        Assert.Equal(CByte(0), BusInfo.GetPCIeLanes(3000, PcieLinks.PCIE_LINK_SPEED.PciePciCompatibleSpeed))
        Assert.Equal(CByte(0), BusInfo.GetPCIeLanes(0, PcieLinks.PCIE_LINK_SPEED.PcieGen3))
    End Sub
End Class

' J15: the pure parts of disk probing.
Public Class OpticalProfileTests
    <Fact>
    Public Sub OpticalProfileName_NamesKnownAndUnknownProfiles()
        ' &H1A is 26 and is named DVD+RW. The unknown 71 is shown in hex as 0x47.
        Assert.Equal("DVD+RW", StorageDrive.OpticalProfileName(&H1A))
        Assert.Equal("Unknown disc profile (0x47)", StorageDrive.OpticalProfileName(71))
    End Sub

    <Fact>
    Public Sub OpticalProfileToStorageMediaType_MapsToMediaCatalog()
        Assert.Equal(CInt(MediaCatalog.MEDIA_TYPE.CdRom), StorageDrive.OpticalProfileToStorageMediaType(&H8))
        Assert.Equal(CInt(MediaCatalog.MEDIA_TYPE.DvdR), StorageDrive.OpticalProfileToStorageMediaType(&H2B))
        Assert.Equal(CInt(MediaCatalog.MEDIA_TYPE.DvdRw), StorageDrive.OpticalProfileToStorageMediaType(&H1A))
        Assert.Equal("CdRom", MediaCatalog.StorageMediaTypeName(StorageDrive.OpticalProfileToStorageMediaType(&H8)))
        ' A profile with no matching media type gives -1.
        Assert.Equal(-1, StorageDrive.OpticalProfileToStorageMediaType(&H40))
    End Sub
End Class
