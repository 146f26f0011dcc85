Imports System.ComponentModel
Imports DataAccess

' J2 to J6, J9: presets, fio runs and the tools the library extracts.
Public Class PresetTests
    ''' <summary>
    ''' Every option is followed by one space, and so is the last. Blocksize carries two values, and
    ''' bssplit has two size/percentage pairs that sum to 100, which the asserts below read back.
    ''' </summary>
    Private Const Job As String = "--name=seq1 --description=first --filename=/tmp/seq1.bin --numjobs=2 --direct=1 --readwrite=read --blocksize=4096,65536 --bssplit=4096/60:65536/40 --size=1048576 --ioengine=windowsaio --iodepth=8 "

    <Fact>
    Public Sub CommandToPreset_FillsTheSettings_AndWantsAName()
        Dim fias As FioSettings = PresetBuilder.CommandToPreset(Job)
        Assert.Equal("seq1", fias.Main.name)
        Assert.Equal("first", fias.Main.description)
        Assert.Equal("/tmp/seq1.bin", fias.Main.filename)
        Assert.Equal(CByte(2), fias.Main.numjobs)
        Assert.True(fias.IOType.direct)
        Assert.Equal(FioSettings.fia_e_IOType_readwrite.read, fias.IOType.readwrite)
        ' The comma in --blocksize=4096,65536 splits it into two values, kept in the order given.
        Assert.Equal({4096L, 65536L}, fias.BlockSize.blocksize.Values)
        Assert.Equal("4096/60:65536/40", fias.BlockSize.bssplit.ToFioString())
        Assert.Equal(1048576L, fias.IOSize.size.valueInt)
        Assert.Equal(CShort(8), fias.IODepth.iodepth)
        ' A fresh BlockSize group has no bssplit entries and writes them as empty text.
        Assert.Equal("", New FioSettings.fia_s_BlockSize().bssplit.ToFioString())

        ' Options outside the main group still reach their groups, and the numbers keep their
        ' values, so replay_time_scale=50 reads back as 50.
        Dim given As FioSettings = PresetBuilder.CommandToPreset("--name=g --file_append=1 --serialize_overlap=1 --replay_time_scale=50 --replay_align=4096 ")
        Assert.True(given.IOSize.file_append)
        Assert.True(given.IODepth.serialize_overlap)
        Assert.Equal(50, given.IOReplay.replay_time_scale)
        Assert.Equal(4096, given.IOReplay.replay_align)

        ' With no --name the parse gives Nothing, and the call runs inside Answering so that any
        ' box it opens is closed with Return.
        Assert.Null(Answering(Function() PresetBuilder.CommandToPreset("--readwrite=read ")))
    End Sub

    <Fact>
    Public Sub CustomProfile_DecryptsItsFileWithTheTypedKey_AndAppliesTheChoices()
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "presets/custom")
        IO.Directory.CreateDirectory(folder)
        Dim write As String = "--name=wr1 --readwrite=write --size=1000 --numjobs=1 --iodepth=1"
        ' Two presets encrypted with the key "k42" are joined by "|" in one file: the Job read
        ' preset and a small write preset.
        IO.File.WriteAllText(IO.Path.Combine(folder, "custom_preset_2.dstcp"), CryptoHelper.EncryptPreset(Job, "k42") & "|" & CryptoHelper.EncryptPreset(write, "k42"))

        Dim builder As New PresetBuilder()
        ' Answering types k42 into the key box. Mode.Write keeps only the write preset of the two,
        ' which Single checks.
        Dim presets = Answering(Function() builder.GetSetCommands(Profile.pro_e_Profiles.Custom, 1, PresetBuilder.Mode.Write, "E", True, 2, 16, 3, "1"), "k42")
        Assert.Equal("wr1", presets.Single().Main.name)
        Dim command As String = builder.Commands.Single()
        ' The stored write preset had --size=1000 and --iodepth=1, so these asserts show the
        ' values passed in this call replaced them. The drive choice also swaps the file name for
        ' a directory.
        Assert.Contains(" --size=2000000000 ", command)
        Assert.Contains(" --iodepth=16 ", command)
        Assert.Contains(" --cpus_allowed=1 ", command)
        Assert.Contains(" --directory=", command)
        Assert.DoesNotContain("--filename=", command)
        ' The combined command begins with the global status interval, ahead of the jobs.
        Assert.StartsWith(" --status-interval=1000ms ", builder.CommandAllJobs)

        ' WriteAndRead keeps both presets of the file, so the count is 2.
        Assert.Equal(2, Answering(Function() builder.GetSetCommands(Profile.pro_e_Profiles.Custom, 1, PresetBuilder.Mode.WriteAndRead, "", False, 0, 4), "k42").Count)
        ' A wrong key does not decrypt the file (DecryptPreset gives "Invalid Key"), and the call
        ' gives Nothing.
        Assert.Null(Answering(Function() builder.GetSetCommands(Profile.pro_e_Profiles.Custom, 1, PresetBuilder.Mode.Read, "", False), "wrong"))
    End Sub

    <Fact>
    Public Sub GeneralProfile_KeepsItsStoredPresetsEncrypted()
        Dim builder As New PresetBuilder()
        ' No key is typed here, only Return, so the stored encrypted presets give Nothing. The
        ' descriptions of the General presets are still filled, as the next assert shows.
        Assert.Null(Answering(Function() builder.GetSetCommands(Profile.pro_e_Profiles.General, PresetBuilder.ben_e_profile_General.Office, PresetBuilder.Mode.Read, "", False)))
        Assert.StartsWith("Random read (Opening small config files", PresetBuilder.CommandDescriptions)
        ' Gaming is called without Answering and gives Nothing.
        Assert.Null(builder.GetSetCommands(Profile.pro_e_Profiles.Gaming, 0, PresetBuilder.Mode.Read, "", False))
    End Sub

    <Fact>
    Public Sub FixedTestSet_FollowsModeAndDrive()
        Dim builder As New PresetBuilder()
        Dim reads = builder.Get_AS_old_aS_olSD(PresetBuilder.Mode.Read, "", False)
        ' Read mode keeps only read and randread jobs, and there is one command per settings
        ' object returned.
        Assert.All(reads, Sub(f) Assert.Contains(f.IOType.readwrite, {FioSettings.fia_e_IOType_readwrite.read, FioSettings.fia_e_IOType_readwrite.randread}))
        Assert.Equal(reads.Count, builder.Commands.Count)
        ' With no drive given, the block alignment is 4096.
        Assert.Equal(4096L, reads(0).BlockSize.blockalign.Values(0))
        ' The settings of the sequential test are those its command runs: --iodepth=1 --bs=8m --cpus_allowed=1.
        Assert.Equal(CShort(1), reads(0).IODepth.iodepth)
        Assert.Equal({8388608L}, reads(0).BlockSize.blocksize.Values)
        Assert.Equal("1", reads(0).Threads.cpus_allowed)
        ' The fixed command has two spaces after the job name and a bare file name with no drive
        ' before it.
        Assert.Contains("--name=re_ASSSD_Seq  --filename=testfile_seq.bin ", builder.CommandAllJobs)
        Assert.DoesNotContain("--name=wr_", builder.CommandAllJobs)
        Assert.All(builder.Get_AS_old_aS_olSD(PresetBuilder.Mode.Write, "", False), Sub(f) Assert.Contains(f.IOType.readwrite, {FioSettings.fia_e_IOType_readwrite.write, FioSettings.fia_e_IOType_readwrite.randwrite}))
        Dim both = builder.Get_AS_old_aS_olSD(PresetBuilder.Mode.WriteAndRead, "/", True)
        ' WriteAndRead gives a write job for each read job, so the count doubles.
        Assert.Equal(reads.Count * 2, both.Count)
        ' With a drive the alignment becomes that drive's cluster size, and the drive text is put
        ' before the file name as it stands: "/" followed by "\:\".
        Assert.Equal(Core.DiskNative.GetClusterSize("/"), both(0).BlockSize.blockalign.Values(0))
        Assert.StartsWith("/\:\", both(0).Main.filename)
        ' A drive name that is not found is refused with ArgumentException rather than giving an
        ' empty set.
        Assert.Throws(Of ArgumentException)(Function() builder.Get_AS_old_aS_olSD(PresetBuilder.Mode.Read, "no such drive", False))
    End Sub

    <Fact>
    Public Sub Run_StartsFioThroughTheExtractedTool()
        ' The first flag extracts fifa.exe, as the Setup test below shows by deleting it and
        ' extracting it again.
        AppConfig.ExtractFiles(True, False, False, False, False, False, False, False, False, False, False)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "j5.bin")
        Dim lines As New Concurrent.ConcurrentQueue(Of String)
        Dim exited As New Threading.ManualResetEventSlim()
        Dim onLine As ProcessRunner.FIFA_LineEventHandler = Sub(text, p) lines.Enqueue(text)
        Dim onExit As ProcessRunner.FIFA_ExitedEventHandler = Sub(e, p) exited.Set()
        ' The FIFA events are Shared, so the handlers are removed in Finally to keep them from
        ' seeing other tests' runs.
        AddHandler ProcessRunner.FIFA_Line, onLine
        AddHandler ProcessRunner.FIFA_Exited, onExit
        Try
            ' The fifa tool replaces --ioengine=windowsaio with libaio before it starts fio. The
            ' run must still end with exit code 0 with the trailing €€€…$$$ text in the command.
            Dim fio As Process = FioSettings.Run("--name=j5 --filename=" & file & " --size=256k --readwrite=write --bs=4k --ioengine=windowsaio €€€--not-an-option$$$")
            ' The wait is up to 60 seconds for the Exited event, and WaitForExit then makes sure
            ' ExitCode can be read.
            Assert.True(exited.Wait(60000))
            fio.WaitForExit()
            Assert.Equal(0, fio.ExitCode)
        Finally
            RemoveHandler ProcessRunner.FIFA_Line, onLine
            RemoveHandler ProcessRunner.FIFA_Exited, onExit
        End Try
        ' Each output line of fio comes through FIFA_Line, so both the job header and the WRITE
        ' summary line must have arrived.
        Assert.Contains(lines, Function(l) l.StartsWith("j5: (g=0): rw=write"))
        Assert.Contains(lines, Function(l) l.Contains("WRITE: bw="))
        ' The 256k test file must not remain once the run is over.
        Assert.False(IO.File.Exists(file))
    End Sub

    ''' <summary>
    ''' A minimal context that carries only the PropertyDescriptor the converters are asked about.
    ''' Container and Instance stay Nothing, and GetService gives Nothing.
    ''' </summary>
    Private Class GridContext
        Implements ITypeDescriptorContext
        Public Property PropertyDescriptor As PropertyDescriptor Implements ITypeDescriptorContext.PropertyDescriptor
        Public ReadOnly Property Container As IContainer Implements ITypeDescriptorContext.Container
        Public ReadOnly Property Instance As Object Implements ITypeDescriptorContext.Instance
        Public Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
        End Sub
        Public Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
            Return True
        End Function
        Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
            Return Nothing
        End Function
    End Class

    <Fact>
    Public Sub TypeConverters_ExpandGroupsAsAPropertyGridShowsThem()
        Dim fias As FioSettings = PresetBuilder.CommandToPreset(Job)
        Dim main As PropertyDescriptor = TypeDescriptor.GetProperties(fias)("Main")
        Dim context As New GridContext With {.PropertyDescriptor = main}
        Assert.True(main.Converter.GetPropertiesSupported(context))
        ' The Main group shows as this fixed text in the grid instead of as a value.
        Assert.Equal(" Expand ( to view properties [all childs] of Main )", main.Converter.ConvertTo(context, Nothing, fias.Main, GetType(String)))
        Dim shown = main.Converter.GetProperties(context, fias.Main, Nothing).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name).ToList()
        Assert.Contains("name", shown)
        ' Given the whole FioSettings, Main's converter lists the groups, and IOType_offset is not
        ' listed among them.
        Dim groups = main.Converter.GetProperties(context, fias, Nothing).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name).ToList()
        Assert.Contains("IOType", groups)
        Assert.DoesNotContain("IOType_offset", groups)
        Dim ioSize As PropertyDescriptor = TypeDescriptor.GetProperties(fias)("IOSize")
        Assert.Contains("size", ioSize.Converter.GetProperties(New GridContext With {.PropertyDescriptor = ioSize}, fias.IOSize, Nothing).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name))

        Dim percentage As New FioSettings.Percentage(40)
        Assert.Contains("Value", TypeDescriptor.GetConverter(percentage).GetProperties(context, percentage, Nothing).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name))
        ' A percentage must lie from 0 to 100, so 101 throws.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() New FioSettings.Percentage(101))

        Dim entry = fias.BlockSize.bssplit.Entries(0)
        Assert.Equal(" ( Set As Integer or Percentile)", TypeDescriptor.GetConverter(entry).ConvertTo(entry, GetType(String)))
        ' These entries sum to 50 + 49 = 99, not 100, so the group is refused. The Job split of 60
        ' + 40 is accepted.
        Assert.Throws(Of ArgumentException)(Function() New FioSettings.BlockSizeSplitGroup({New FioSettings.BlockSizeSplitGroup.BsSplitEntry(4096, 50), New FioSettings.BlockSizeSplitGroup.BsSplitEntry(8192, 49)}))

        ' Two thirds of the processor count, rounded down, and at least 1. For example, 8
        ' processors give 16 \ 3 = 5, and 1 processor gives 2 \ 3 = 0, raised to 1. A request of
        ' 1000 is capped to this, while 1 stays 1.
        Dim cap As Integer = Math.Max(1, Environment.ProcessorCount * 2 \ 3)
        Assert.Equal(cap.ToString(), New FioSettings.ThreadsOnMaxReturnAreTwoThirds(1000).ToString())
        Assert.Equal("1", New FioSettings.ThreadsOnMaxReturnAreTwoThirds(1).ToString())
    End Sub

    <Fact>
    Public Sub Setup_ExtractsTheToolsAndWritesTheHardwareReport()
        ' The report is named by the hex of the user name's UTF-8 bytes, so a user "ab" gives 61
        ' and 62, joined as "6162.xml".
        Dim report As String = IO.Path.Combine(AppConfig.WorkDirectory, BitConverter.ToString(Text.Encoding.UTF8.GetBytes(Environment.UserName)).Replace("-", "") & ".xml")
        ' The report is deleted first, so finding it afterwards proves that ValidateSetup wrote
        ' it.
        IO.File.Delete(report)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Setup runs under a culture with a decimal comma and is expected to pass. The old culture
        ' is put back in Finally so that later tests keep theirs.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            Assert.True(AppConfig.ValidateSetup())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.True(IO.File.Exists(IO.Path.Combine(AppConfig.WorkDirectory, "aida64.exe")))
        ' The report tool writes an Item element per fact, so the machine name must show under
        ' "Computer Name".
        Assert.Contains("<Item Name=""Computer Name"">" & Environment.MachineName & "</Item>", IO.File.ReadAllText(report))

        Dim fifa As String = IO.Path.Combine(AppConfig.WorkDirectory, "fifa.exe")
        AppConfig.DeleteExecutables(True, False, False, False, False, False, False, False, False, False, False)
        Assert.False(IO.File.Exists(fifa))
        ' Extracting with every flag but the first does not bring fifa.exe back.
        AppConfig.ExtractFiles(False, True, True, True, True, True, True, True, True, True, True)
        Assert.False(IO.File.Exists(fifa))
        ' A tool of no known name (the report tool) keeps its own name, not another tool's.
        Dim tool As Func(Of String, String) = Function(name) IO.Path.Combine(AppConfig.WorkDirectory, name)
        IO.File.Delete(tool("aida64.exe"))
        IO.File.Delete(tool("d3l.exe"))
        ' The first flag alone brings back fifa.exe and the report tool, but not d3l.exe.
        AppConfig.ExtractFiles(True, False, False, False, False, False, False, False, False, False, False)
        Assert.True(IO.File.Exists(fifa))
        Assert.True(IO.File.Exists(tool("aida64.exe")))
        Assert.False(IO.File.Exists(tool("d3l.exe")))

        For Each name In {"d3l.exe", "d6l.exe", "pmf.exe"}
            ' Empty files are enough here, since only whether they exist is checked.
            IO.File.WriteAllText(tool(name), "")
        Next
        ' The third, fourth and ninth flags together remove all three files.
        AppConfig.DeleteExecutables(False, False, True, True, False, False, False, False, True, False, False)
        Assert.All({"d3l.exe", "d6l.exe", "pmf.exe"}, Sub(name) Assert.False(IO.File.Exists(tool(name))))
    End Sub
End Class
