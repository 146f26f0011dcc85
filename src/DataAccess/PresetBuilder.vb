' Builds disk benchmark jobs for fio in two matching forms: option strings for a fio command line,
' and FioSettings objects that hold the same options as typed fields. GetSetCommands picks a
' preset's source text, either from an application setting or from a .dstcp file, and passes it to
' FillPreset. FillPreset splits the text on "|", runs each job through CryptoHelper.DecryptPreset
' and CommandToPreset, keeps the jobs that suit the Mode, and applies custom values through the
' Replace helpers. Get_AS_old_aS_olSD builds a fixed set of read and write jobs directly. Both
' builders fill Commands, CommandsFia and CommandAllJobs, which callers read after the call.
Imports System.Globalization

Namespace DataAccess
''' <summary>
''' FillPreset and Get_AS_old_aS_olSD replace the instance lists on every call rather than adding to
''' them, so an instance holds only the jobs of its latest build. GetSetCommands paths that return
''' Nothing before building anything leave the earlier lists in place.
''' </summary>
Public Class PresetBuilder
    Inherits Profile

    ''' <summary>
    ''' Holds one option string per kept job. FillPreset adds them in the order it accepts jobs, and
    ''' Get_AS_old_aS_olSD adds them in its fixed read-then-write order. In both, entry i here and
    ''' entry i of CommandsFia describe the same job, so anything that reorders or filters one list
    ''' must do the same to the other.
    ''' </summary>
    Public Property Commands As List(Of String)
    ''' <summary>
    ''' All kept jobs joined into one text. FillPreset starts it empty, or with a one-second status
    ''' interval when realtime is set, and appends each finished command directly after the previous
    ''' one. The trailing space that every command keeps through the rewrites keeps neighbouring
    ''' options apart. Get_AS_old_aS_olSD writes its own complete text instead.
    ''' </summary>
    Public Property CommandAllJobs As String = ""
    ''' <summary>
    ''' Parsed settings for each kept job, parallel to Commands. GetSetCommands also assigns
    ''' FillPreset's return value here, so after a failed build this becomes Nothing even though
    ''' FillPreset had started filling a new list.
    ''' </summary>
    Public Property CommandsFia As List(Of FioSettings)

    ''' <summary>
    ''' These Shared properties and fields live on the class, not on an instance. A value set
    ''' through any PresetBuilder is therefore seen by every other one, and by code that has no
    ''' instance at all.
    ''' </summary>
    Public Shared Property Corrections As List(Of String)
    Public Shared Property Reporting As Byte = 2
    Public Shared Property StatusIntervalAsSeconds As Byte = 2
    Public Shared Property ETA As String = "always"
    ''' <summary>
    ''' An en-US format provider, created once for the class. Its number format uses a point as the
    ''' decimal separator, whatever the user's regional settings are.
    ''' </summary>
    Private Shared CommaToPointConverter As IFormatProvider = CultureInfo.CreateSpecificCulture("en-US")

    ''' <summary>
    ''' Set by GetSetCommands to the description text of the General preset it just built, or to
    ''' empty text for the presets that have none. The Custom path never touches it, so after a
    ''' custom preset it still holds the text of whichever General preset was built last, by any
    ''' instance.
    ''' </summary>
    Public Shared CommandDescriptions As String = ""

#Region "Conversion of commands"

    ''' <summary>
    ''' Replaces the values of --size=, --filesize= and --io_size= with a byte count. Each search
    ''' includes the dashes and the equals sign, so --size= does not match inside --filesize= or
    ''' --io_size=, which is why three separate passes are needed. A found option must be followed
    ''' by a space, which FillPreset adds after the last option; without one, IndexOf returns -1
    ''' and Substring throws.
    ''' </summary>
    Private Function ReplaceSizeInCommand(CustomSizeInBytes As Long, Command As String) As String
        ' Worked case: with CustomSizeInBytes 5000000000 and the command "--size=1g --bs=4k ", the
        ' option is found at index 0 and the next space at 9. The text cut out is "--size=1g", and
        ' it becomes " --size=5000000000", which carries one extra space in front.
        Dim IndexOfsize0 As Integer = Command.IndexOf("--size=")
        If IndexOfsize0 >= 0 Then
            Dim IndexOfsizeEnd As Integer = Command.IndexOf(" ", IndexOfsize0)
            Dim SizeToReplace As String = Command.Substring(IndexOfsize0, IndexOfsizeEnd - IndexOfsize0)
            ' String.Replace swaps every occurrence of the cut-out text, not just the one at the
            ' found index, so two identical --size options in one command both receive the new
            ' value.
            Command = Command.Replace(SizeToReplace, " --size=" & CustomSizeInBytes)
        End If

        Dim IndexOfsize1 As Integer = Command.IndexOf("--filesize=")
        If IndexOfsize1 >= 0 Then
            Dim IndexOfsizeEnd As Integer = Command.IndexOf(" ", IndexOfsize1)
            Dim SizeToReplace As String = Command.Substring(IndexOfsize1, IndexOfsizeEnd - IndexOfsize1)
            Command = Command.Replace(SizeToReplace, " --filesize=" & CustomSizeInBytes)
        End If

        Dim IndexOfsize2 As Integer = Command.IndexOf("--io_size=")
        If IndexOfsize2 >= 0 Then
            Dim IndexOfsizeEnd As Integer = Command.IndexOf(" ", IndexOfsize2)
            Dim SizeToReplace As String = Command.Substring(IndexOfsize2, IndexOfsizeEnd - IndexOfsize2)
            Command = Command.Replace(SizeToReplace, " --io_size=" & CustomSizeInBytes)
        End If

        Return Command
    End Function


    ''' <summary>
    ''' Sets the queue depth of a command by rewriting its --iodepth= option. The search text
    ''' includes the equals sign, so --iodepth_batch_submit= and --iodepth_batch_complete_min= are
    ''' not matched, only the plain option.
    ''' </summary>
    Private Function ReplaceQueue(Queue As Byte, Command As String) As String
        Dim IndexOfQueue As Integer = Command.IndexOf("--iodepth=")
        ' There is no presence check here, so the command must already contain --iodepth=. Without
        ' it, IndexOfQueue is -1, IndexOf throws ArgumentOutOfRangeException, and FillPreset's Try
        ' records the build as failed.
        Dim IndexOfWhiteSpace As Integer = Command.IndexOf(" ", IndexOfQueue)
        Dim QueueToReplace As String = Command.Substring(IndexOfQueue, IndexOfWhiteSpace - IndexOfQueue)

        ' Example: in "--iodepth=32 --bs=4k " with Queue 4, the cut-out text is "--iodepth=32" and
        ' the result is " --iodepth=4 --bs=4k ". Queue is a Byte, so depths above 255 cannot be
        ' set through this method.
        Command = Command.Replace(QueueToReplace, " --iodepth=" & Queue)
        Return Command
    End Function

    ''' <summary>
    ''' Sets the job count by rewriting --numjobs=, under the same rules as ReplaceQueue: the option
    ''' must be present, and the new text carries a leading space. Example: "--numjobs=1 " with
    ''' Threads 8 becomes " --numjobs=8 ". ReplaceFilenames runs later and reads numjobs from the
    ''' rewritten text, so raising the count above 1 here is what switches that command to a
    ''' --directory option.
    ''' </summary>
    Private Function ReplaceThreads(Threads As Byte, Command As String) As String
        Dim IndexOfThreads As Integer = Command.IndexOf("--numjobs=")
        Dim IndexOfWhiteSpace As Integer = Command.IndexOf(" ", IndexOfThreads)
        Dim ThreadsToReplace As String = Command.Substring(IndexOfThreads, IndexOfWhiteSpace - IndexOfThreads)

        Command = Command.Replace(ThreadsToReplace, " --numjobs=" & Threads)
        Return Command
    End Function

    ''' <summary>
    ''' Sets --cpus_allowed= to a single core number. When the option exists, the cut-out text is
    ''' replaced by the new option with a space on both sides. When it is missing, the option is
    ''' appended at the end, again followed by the space the other helpers need to find where an
    ''' option ends.
    ''' </summary>
    Private Function ReplaceCores(Cores As Byte, Command As String) As String
        Dim IndexOfCores As Integer = Command.IndexOf("--cpus_allowed=")
        If IndexOfCores >= 0 Then
            Dim IndexOfWhiteSpace As Integer = Command.IndexOf(" ", IndexOfCores)
            Dim CoresToReplace As String = Command.Substring(IndexOfCores, IndexOfWhiteSpace - IndexOfCores)
            Command = Command.Replace(CoresToReplace, " --cpus_allowed=" & Cores & " ")
        Else
            ' Example: "--bs=4k " with Cores 2 becomes "--bs=4k  --cpus_allowed=2 ", with the
            ' options still separated by whitespace.
            Command = Command & " --cpus_allowed=" & Cores & " "
        End If

        Return Command
    End Function

    ''' <summary>
    ''' When a command runs more than one job, replaces its --filename= option with a --directory=
    ''' option naming the folder that held the file. Under fio's rules, each clone of a job that has
    ''' a directory but no file name creates its own file there instead of all clones using one
    ''' file.
    ''' </summary>
    Private Function ReplaceFilenames(Command As String) As String
        ' The job count is read from the current text through CommandRecord.GetParamValue, so a
        ' --numjobs value written earlier in FillPreset by ReplaceThreads is the one seen here.
        Dim NumJobs As Byte = CommandRecord.GetParamValue("numjobs", Command).ParamValue

        ' Commands with numjobs 0 or 1 come back unchanged and keep their --filename option.
        If NumJobs <= 1 Then Return Command

        Dim IndexOfFilename As Integer = Command.IndexOf("--filename=")
        Dim IndexOfWhiteSpace As Integer = Command.IndexOf(" ", IndexOfFilename)
        ' The cut-out text runs from --filename= to the next space, and Trim removes any stray
        ' whitespace so that the later Replace matches the option text exactly. When numjobs is
        ' above 1, the command must contain --filename=; otherwise the search start is -1 and
        ' IndexOf throws.
        Dim FilenameToReplace As String = Command.Substring(IndexOfFilename, IndexOfWhiteSpace - IndexOfFilename).Trim

        Dim IndexOfLastDot As Byte = FilenameToReplace.LastIndexOf(".")
        Dim FilenameWithoutExtension As String = FilenameToReplace.Substring("--filename=".Length, FilenameToReplace.Length - "--filename=".Length - 4)
        Dim Fileextension As String = FilenameToReplace.Substring(IndexOfLastDot, 4)
        Dim FilenameWithoutPrefix As String = FilenameToReplace.Replace("--filename=", "")
        ' fio expects a colon in a Windows path to be escaped as \:, which .NET path methods do
        ' not understand. The escape is therefore removed before GetDirectoryName and put back
        ' afterwards. Trace: "--filename=D\:\seq1.bin" gives "D\:\seq1.bin", then "D:\seq1.bin",
        ' whose directory is "D:\", which is stored as "D\:\".
        Dim Directory As String = IO.Path.GetDirectoryName(FilenameWithoutPrefix.Replace("\:", ":"))
        ' For that trace the option becomes "--directory=D\:\". Every occurrence of the exact
        ' option text in the command is replaced.
        Command = Command.Replace(FilenameToReplace, "--directory=" & Directory.Replace(":", "\:"))

        Return Command
    End Function

    ''' <summary>
    ''' Turns a "|"-separated list of job strings into kept commands and their FioSettings. Each
    ''' piece goes through CryptoHelper.DecryptPreset with UserKey, gets a trailing space and is
    ''' parsed. It is then kept only if its readwrite type suits Mode: read and randread for Read;
    ''' write and randwrite for Write; those plus rw and randrw for WriteAndRead. Any other
    ''' readwrite value is dropped silently. A kept command gets the drive file name and the custom
    ''' values applied, then is stored in Commands, CommandAllJobs and CommandsFia.
    ''' </summary>
    Private Function FillPreset(CmdsArray As String, Mode As Mode, DriveLetter As String, realtime As Boolean, Optional UserKey As String = "", Optional CustomSize As Byte = Nothing, Optional CustomQueue As Byte = Nothing, Optional CustomThreads As Byte = Nothing, Optional CustomCores As String = "") As List(Of FioSettings)
        ' All three outputs are reset first, so nothing from an earlier call on this instance
        ' carries into this one, even when this call fails.
        CommandsFia = New List(Of FioSettings)
        Commands = New List(Of String)
        CommandAllJobs = ""

        ' With realtime on, a one-second status interval goes at the very start of CommandAllJobs,
        ' before the first job, where it applies to the whole run rather than to one job.
        If realtime Then
            CommandAllJobs &= " --status-interval=1000ms "
        End If

        ' An empty CmdsArray still yields one empty piece, which goes through decryption like any
        ' other piece.
        Dim FiasArray() As String = CmdsArray.Split("|")
        ' Set by any failing piece and checked only after the loop. One bad job does not stop the
        ' others from being processed, but it turns the whole result into Nothing.
        Dim CommandError As Boolean = False
        Dim Fias As FioSettings

        Dim CustomSizeInBytes As Long = 0
        ' CustomSize counts decimal gigabytes, and a Byte converts to True whenever it is not
        ' zero. Example: 5 becomes 5 * 1000000000 = 5000000000 bytes, and the largest Byte, 255,
        ' gives 255000000000. Both are beyond Integer range, so the product is taken in Long
        ' arithmetic through the L suffix.
        If CustomSize Then
            CustomSizeInBytes = CustomSize * 1000000000L
        End If

        For Each e As String In FiasArray
            ' Decryption and the parse below sit outside the Try. An exception from either one
            ' leaves FillPreset at once instead of being recorded in CommandError.
            Dim Command As String = CryptoHelper.DecryptPreset(e, UserKey)
            ' The replace steps find an option's end at the next space, so the last option gets one.
            If Not Command.EndsWith(" ") Then Command &= " "
            ' CommandToPreset reads the text once, before any rewrite. Its result drives only the
            ' Mode filter and the file name; every later change is made on the text. The stored
            ' FioSettings therefore keep the preset's own size, depth, job and core values, not
            ' the custom ones.
            Fias = CommandToPreset(Command)

            ' Inside the Try, any exception sets CommandError and moves on to the next piece.
            ' Examples are a missing --iodepth= or --numjobs= when a custom value is requested, or
            ' a failed conversion.
            Try
                ' Read branch. The three branches test disjoint readwrite values, so a piece
                ' passes through at most one of them, even in WriteAndRead mode, and is never
                ' stored twice.
                If Mode = Mode.Read Or Mode = Mode.WriteAndRead Then
                    If Fias.IOType.readwrite = FioSettings.fia_e_IOType_readwrite.randread Or Fias.IOType.readwrite = FioSettings.fia_e_IOType_readwrite.read Then
                        ' A drive letter adds a file option at the end. Example: DriveLetter "D"
                        ' and job name "seq1" add " --filename=D\:\seq1.bin ". In VB a Nothing
                        ' DriveLetter already compares equal to empty text, so either value skips
                        ' this step.
                        If DriveLetter <> "" And Not IsNothing(DriveLetter) Then
                            Command &= " --filename=" & DriveLetter & "\:\" & Fias.Main.name & ".bin "
                        End If

                        ' The rewrites run in a fixed order. The file option is added first so
                        ' that ReplaceFilenames at the end can turn it into a directory, and
                        ' ReplaceThreads runs before ReplaceFilenames because the latter reads the
                        ' job count.
                        If CustomSizeInBytes > 0 Then
                            Command = ReplaceSizeInCommand(CustomSizeInBytes, Command)
                        End If

                        ' A zero CustomQueue or CustomThreads, the value an omitted Optional Byte
                        ' gets, means the preset keeps its own option.
                        If CustomQueue > 0 Then
                            Command = ReplaceQueue(CustomQueue, Command)
                        End If

                        If CustomThreads > 0 Then
                            Command = ReplaceThreads(CustomThreads, Command)
                        End If

                        ' CustomCores is text here, but ReplaceCores takes a Byte, so the value is
                        ' converted on the call. Only a whole number from 0 to 255 converts;
                        ' anything else, such as a list like 0-2, throws inside the Try.
                        If CustomCores <> "" Then
                            Command = ReplaceCores(CustomCores, Command)
                        End If

                        Command = ReplaceFilenames(Command)

                        ' Commands, CommandAllJobs and CommandsFia are each extended here, which
                        ' keeps Commands and CommandsFia at the same length.
                        Commands.Add(Command)
                        CommandAllJobs &= Command
                        CommandsFia.Add(Fias)
                    End If
                End If
                ' Write branch, with the same steps as the read branch but for write and randwrite
                ' jobs. Only the order of the three additions differs, and that does not change
                ' the results.
                If Mode = Mode.Write Or Mode = Mode.WriteAndRead Then
                    If Fias.IOType.readwrite = FioSettings.fia_e_IOType_readwrite.randwrite Or Fias.IOType.readwrite = FioSettings.fia_e_IOType_readwrite.write Then
                        If DriveLetter <> "" And Not IsNothing(DriveLetter) Then
                            Command &= " --filename=" & DriveLetter & "\:\" & Fias.Main.name & ".bin "
                        End If

                        If CustomSizeInBytes > 0 Then
                            Command = ReplaceSizeInCommand(CustomSizeInBytes, Command)
                        End If

                        If CustomQueue > 0 Then
                            Command = ReplaceQueue(CustomQueue, Command)
                        End If

                        If CustomThreads > 0 Then
                            Command = ReplaceThreads(CustomThreads, Command)
                        End If

                        If CustomCores <> "" Then
                            Command = ReplaceCores(CustomCores, Command)
                        End If

                        Command = ReplaceFilenames(Command)

                        CommandAllJobs &= Command
                        Commands.Add(Command)
                        CommandsFia.Add(Fias)
                    End If
                End If
                ' Mixed jobs, rw and randrw, are kept only in WriteAndRead mode; no Mode value
                ' selects them on their own.
                If Mode = Mode.WriteAndRead Then
                    If Fias.IOType.readwrite = FioSettings.fia_e_IOType_readwrite.randrw Or Fias.IOType.readwrite = FioSettings.fia_e_IOType_readwrite.rw Then
                        If DriveLetter <> "" And Not IsNothing(DriveLetter) Then
                            Command &= " --filename=" & DriveLetter & "\:\" & Fias.Main.name & ".bin "
                        End If

                        If CustomSizeInBytes > 0 Then
                            Command = ReplaceSizeInCommand(CustomSizeInBytes, Command)
                        End If

                        If CustomQueue > 0 Then
                            Command = ReplaceQueue(CustomQueue, Command)
                        End If

                        If CustomThreads > 0 Then
                            Command = ReplaceThreads(CustomThreads, Command)
                        End If

                        If CustomCores <> "" Then
                            Command = ReplaceCores(CustomCores, Command)
                        End If

                        Command = ReplaceFilenames(Command)

                        CommandAllJobs &= Command
                        Commands.Add(Command)
                        CommandsFia.Add(Fias)
                    End If
                End If
            Catch ex As Exception
                ' The error is only recorded. Jobs already added stay in Commands and
                ' CommandAllJobs, and later pieces are still processed.
                CommandError = True
            End Try
        Next

        ' After any recorded error the caller gets Nothing, while Commands and CommandAllJobs keep
        ' whatever jobs succeeded. Callers must test the return value before using those
        ' properties.
        If CommandError Then
            Return Nothing
        Else
            Return CommandsFia
        End If
    End Function

    ''' <summary>
    ''' Selects the source text for a preset and builds it through FillPreset. For the General
    ''' profile, PresetIndex is compared against ben_e_profile_General values; for Custom, it is
    ''' used as a zero-based file number. The result is also stored in CommandsFia, so a failed
    ''' build leaves that property Nothing.
    ''' </summary>
    Public Function GetSetCommands(Profile As pro_e_Profiles, PresetIndex As Short, Mode As Mode, DriveLetter As String, realtime As Boolean, Optional CustomSize As Short = Nothing, Optional CustomQueue As Byte = Nothing, Optional CustomThreads As Byte = Nothing, Optional CustomCores As String = "") As List(Of FioSettings)

        Select Case Profile
            Case pro_e_Profiles.General
                ' PresetIndex is matched by enum value, not by the order of these Case lines.
                ' Example: 2 is Gaming and 9 is DST_G_Type1_Direct_Small. A value with no matching
                ' Case leaves this Select and reaches the final Return Nothing.
                Select Case PresetIndex
                    Case ben_e_profile_General.DST_G_Type1_Direct_Small
                        ' Every General case passes the same fixed key literal to FillPreset; only
                        ' Custom presets use a key the user types. This preset and Standard have
                        ' no description text, so CommandDescriptions is cleared for them.
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_SmallSizes, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = ""
                        Return CommandsFia
                    Case ben_e_profile_General.Office
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Office, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        ' The description comes from a setting stored next to the preset text. It
                        ' is assigned after FillPreset returns, so it is set even when the build
                        ' failed.
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Office_Descriptions
                        Return CommandsFia
                    Case ben_e_profile_General.Gaming
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Gaming, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Gaming_Descriptions
                        Return CommandsFia
                    Case ben_e_profile_General.Video
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Video, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Video_Descriptions
                        Return CommandsFia
                    Case ben_e_profile_General.Files
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Files, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Files_Description
                        Return CommandsFia
                    Case ben_e_profile_General.Developer
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Developer, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Developer_Description
                        Return CommandsFia
                    Case ben_e_profile_General.Design
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Design, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Design_Description
                        Return CommandsFia
                    Case ben_e_profile_General.Database
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Database, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Database_Description
                        Return CommandsFia
                    Case ben_e_profile_General.Server
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Server, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = My.MySettings.Default.Preset_General_Direct_Server_Description
                        Return CommandsFia
                    Case ben_e_profile_General.Standard
                        CommandsFia = FillPreset(My.MySettings.Default.Preset_General_Direct_Standard, Mode, DriveLetter, realtime, "PRESET_KEY_PLACEHOLDER", CustomSize, CustomQueue, CustomThreads, CustomCores)
                        CommandDescriptions = ""
                        Return CommandsFia
                End Select
            Case pro_e_Profiles.Custom
                ' The key the user types is trimmed and has every inner space removed, so "ab 12"
                ' becomes "ab12". Pressing Cancel returns empty text, which FillPreset then
                ' receives as the key.
                Dim UserKey As String = InputBox("Enter the Private Preset Key that might be associated with this preset. Or leave empty if this preset does not use a Private Preset Key. ONLY_STANDARD_CHARS_AND_NUMBERS (no spaces)", "Private Preset Key", "").Trim.Replace(" ", "")

                ' The file number is PresetIndex plus one. The addition happens before the join
                ' because + binds tighter than &, so PresetIndex 0 reads
                ' presets/custom/custom_preset_1.dstcp under the application folder. A missing
                ' file makes ReadAllText throw, and nothing here catches that exception.
                Dim DSTCP_File As String = System.IO.File.ReadAllText(System.AppDomain.CurrentDomain.BaseDirectory & "/presets/custom/custom_preset_" & PresetIndex + 1 & ".dstcp")
                ' The whole file is passed as one string, so it must hold "|"-separated job
                ' strings in the same form as the stored General presets.
                CommandsFia = FillPreset(DSTCP_File, Mode, DriveLetter, realtime, UserKey, CustomSize, CustomQueue, CustomThreads, CustomCores)
                Return CommandsFia
            ' Profiles other than General and Custom build nothing and leave the instance lists
            ' from the previous call untouched.
            Case Else
                Return Nothing
        End Select


        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a fixed benchmark of four read jobs and four write jobs without any decryption or
    ''' parsing. The jobs are: sequential reads or writes in 8 MiB blocks, random 4 KiB at low
    ''' depth, random 4 KiB with 64 jobs at depth 64, and random 512-byte access time. For each job
    ''' it fills a FioSettings object and a matching raw option string. Mode chooses the read set,
    ''' the write set or both, with reads first.
    ''' </summary>
    Public Function Get_AS_old_aS_olSD(Mode As Mode, DriveLetter As String, RealTime As Boolean) As List(Of FioSettings)

        Dim AllCommands As New List(Of FioSettings)
        Dim RawCommands As New List(Of String)

#Region "Variable Commands"

        ' The block alignment for the sequential jobs is 4096 bytes unless a drive letter is
        ' given. In that case it is the value Core.DiskNative.GetClusterSize returns for that
        ' drive. A Nothing or empty DriveLetter skips that call.
        Dim ClusterSizeInBytes As Long = 4096
        If Not IsNothing(DriveLetter) And DriveLetter <> "" Then
            ClusterSizeInBytes = Core.DiskNative.GetClusterSize(DriveLetter)
        End If

#End Region

#Region "Variable Read Commands"
        ' Read set, built for Read and WriteAndRead. Each job below follows the same steps: it
        ' fills the Main, IOType, BlockSize, BuffersAndMem, IOSize, IOEngine, IODepth and Threads
        ' parts, attaches them to one FioSettings, then adds that object and its option string at
        ' the same position in the two lists.
        If Mode = Mode.Read Or Mode = Mode.WriteAndRead Then
            'source: https://www.thewindowsclub.com/how-to-measure-the-performance-reading-writing-of-a-disk-in-windows
            Dim Fias_RE_Seq As New FioSettings

            Dim MainRE_Seq As New FioSettings.fia_s_Main
            MainRE_Seq.name = "re_ASSSD_Seq"
            ' With DriveLetter "D" the file is "D\:\re_ASSSD_Seq.bin", the escaped form fio
            ' expects. With a Nothing DriveLetter the text becomes "\:\re_ASSSD_Seq.bin", because
            ' concatenating Nothing adds nothing; that value is then left out of the option string
            ' below.
            MainRE_Seq.filename = DriveLetter & "\:\" & MainRE_Seq.name & ".bin"
            MainRE_Seq.numjobs = 1

            Dim IOTypeRE_Seq As New FioSettings.fia_s_IOType
            IOTypeRE_Seq.direct = True
            IOTypeRE_Seq.buffered = False
            IOTypeRE_Seq.readwrite = FioSettings.fia_e_IOType_readwrite.read
            IOTypeRE_Seq.fallocate = FioSettings.fia_e_IOType_fallocate.native
            ' Offsets are aligned to 4096 bytes, the same alignment written as --offset_align in
            ' the option string.
            IOTypeRE_Seq.offset_align = 4096
            IOTypeRE_Seq.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeRE_Seq As New FioSettings.fia_s_BlockSize
            ' 8192 * 1024 = 8,388,608 bytes, the 8 MiB block of --bs=8m.
            BlockSizeRE_Seq.blocksize = New FioSettings.IntegerLimitedArray({8192 * 1024}, 1)
            'https://learn.microsoft.com/en-us/glossary/released-clusters?source=recommendations.
            'released clusters: The space that is finally not occupied by any contents and can be use by any other programs or files in order to store information.
            BlockSizeRE_Seq.blockalign = New FioSettings.IntegerLimitedArray({ClusterSizeInBytes}, 1)

            Dim BuffersAndMemRE_Seq As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemRE_Seq.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemRE_Seq.invalidate = True
            BuffersAndMemRE_Seq.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeRE_Seq As New FioSettings.fia_s_IOSize
            Dim io_size As New FioSettings.fia_s_IOSize_io_size
            ' 1024 * 1024 * 1024 = 1073741824 bytes, one GiB. The product is computed in Integer
            ' arithmetic, whose limit is 2147483647, so this form cannot express 2 GiB; a larger
            ' size needs a Long operand such as 1024L.
            io_size.valueInt = 1024 * 1024 * 1024
            IOSizeRE_Seq.io_size = io_size
            IOSizeRE_Seq.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 1024
            }

            Dim IOEngineRE_Seq As New FioSettings.fia_s_IOEngine
            IOEngineRE_Seq.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthRE_Seq As New FioSettings.fia_s_IODepth
            IODepthRE_Seq.iodepth = 1
            IODepthRE_Seq.iodepth_batch_submit = 1
            IODepthRE_Seq.iodepth_batch_complete_min = 1

            Dim ThreadsRE_Seq As New FioSettings.fia_s_Threads
            ' nice -19 asks for a raised scheduling priority for the job; the option string
            ' carries the same value as --nice=-19.
            ThreadsRE_Seq.nice = -19
            ThreadsRE_Seq.thread = FioSettings.fia_e_Include_Empty.Yes
            ' cpus_allowed is text, so a core list such as "0-2,4" fits as well as the single core
            ' "1" used here.
            ThreadsRE_Seq.cpus_allowed = "1"

            Fias_RE_Seq.Main = MainRE_Seq
            Fias_RE_Seq.IOType = IOTypeRE_Seq
            Fias_RE_Seq.BlockSize = BlockSizeRE_Seq
            Fias_RE_Seq.BuffersAndMem = BuffersAndMemRE_Seq
            Fias_RE_Seq.IOSize = IOSizeRE_Seq
            Fias_RE_Seq.IOEngine = IOEngineRE_Seq
            Fias_RE_Seq.IODepth = IODepthRE_Seq
            Fias_RE_Seq.Threads = ThreadsRE_Seq

            ' The settings object and its option string are added one right after the other, which
            ' keeps AllCommands and RawCommands aligned by index.
            AllCommands.Add(Fias_RE_Seq)
            ' IIf is an ordinary function, so both of its branches are evaluated before one is
            ' chosen; here both are plain string joins with no side effects. Example with
            ' DriveLetter "D" and RealTime on: the string starts " --unified_rw_reporting=2
            ' --filename=D\:\re_ASSSD_Seq.bin --status-interval=1000ms  --name=re_ASSSD_Seq ".
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainRE_Seq.filename, "") &
                            IIf(RealTime, " --status-interval=1000ms ", "") &
                            " --name=re_ASSSD_Seq " &
                            " --direct=1" &
                            " --readwrite=read" &
                            " --fallocate=native" &
                            " --offset_align=4096" &
                            " --norandommap" &
                            " --bs=8m" &
                            " --blockalign=4096" &
                            " --refill_buffers" &
                            " --invalidate=1" &
                            " --size=1g" &
                            " --ioengine=windowsaio" &
                            " --iodepth=1" &
                            " --iodepth_batch_submit=1" &
                            " --iodepth_batch_complete_min=1" &
                            " --thread=1" &
                            " --nice=-19" &
                            " --cpus_allowed=1" &
                            " --loop=9" &
                            " --unlink=1")

            '------------------------------------------------------------------------------------------
            Dim Fias_RE_4K As New FioSettings

            ' The 4K read job uses random reads of 4096-byte blocks on a .fifa file. Its
            ' FioSettings set no core list and no loop count.
            Dim MainRE_4K As New FioSettings.fia_s_Main
            MainRE_4K.name = "re_ASSSD_4K"
            MainRE_4K.filename = DriveLetter & "\:\" & MainRE_4K.name & ".fifa"
            MainRE_4K.numjobs = 1

            Dim IOTypeRE_4K As New FioSettings.fia_s_IOType
            IOTypeRE_4K.direct = True
            IOTypeRE_4K.buffered = False
            IOTypeRE_4K.readwrite = FioSettings.fia_e_IOType_readwrite.randread
            IOTypeRE_4K.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeRE_4K.offset_align = 4096
            IOTypeRE_4K.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeRE_4K As New FioSettings.fia_s_BlockSize
            BlockSizeRE_4K.blocksize = New FioSettings.IntegerLimitedArray({4096}, 1)
            BlockSizeRE_4K.blockalign = New FioSettings.IntegerLimitedArray({4096}, 1)

            Dim BuffersAndMemRE_4K As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemRE_4K.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemRE_4K.invalidate = True
            BuffersAndMemRE_4K.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeRE_4K As New FioSettings.fia_s_IOSize
            ' 1024 * 1024 * 100 = 104857600 bytes, 100 MiB, is the file size. No io_size is set on
            ' this object, so that part keeps its default.
            IOSizeRE_4K.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 100
            }


            Dim IOEngineRE_4K As New FioSettings.fia_s_IOEngine
            IOEngineRE_4K.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthRE_4K As New FioSettings.fia_s_IODepth
            IODepthRE_4K.iodepth = 1
            IODepthRE_4K.iodepth_batch_submit = 1
            IODepthRE_4K.iodepth_batch_complete_min = 1

            Dim ThreadsRE_4K As New FioSettings.fia_s_Threads
            ThreadsRE_4K.nice = -19
            ThreadsRE_4K.thread = FioSettings.fia_e_Include_Empty.Yes

            Fias_RE_4K.Main = MainRE_4K
            Fias_RE_4K.IOType = IOTypeRE_4K
            Fias_RE_4K.BlockSize = BlockSizeRE_4K
            Fias_RE_4K.BuffersAndMem = BuffersAndMemRE_4K
            Fias_RE_4K.IOSize = IOSizeRE_4K
            Fias_RE_4K.IOEngine = IOEngineRE_4K
            Fias_RE_4K.IODepth = IODepthRE_4K
            Fias_RE_4K.Threads = ThreadsRE_4K


            AllCommands.Add(Fias_RE_4K)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainRE_4K.filename, "") &
                            IIf(RealTime, " --status-interval=333ms ", "") &
                            " --name=re_ASSSD_4K " &
                            " --direct=1" &
                            " --readwrite=randread" &
                            " --bs=4k" &
                            " --size=1g" &
                            " --io_size=666m " &
                            " --ioengine=windowsaio" &
                            " --iodepth=2" &
                            " --iodepth_batch_submit=1" &
                            " --iodepth_batch_complete_min=1" &
                            " --thread=1" &
                            " --cpus_allowed=1" &
                            " --unlink=1")


            '------------------------------------------------------------------------------------------
            Dim Fias_RE_4K64 As New FioSettings

            Dim MainRE_4K64 As New FioSettings.fia_s_Main
            MainRE_4K64.name = "re_ASSSD_4K64"
            MainRE_4K64.filename = DriveLetter & "\:\" & MainRE_4K64.name & ".fifa"
            ' numjobs 64 clones the job 64 times, each with the queue depth of 64 set below. The
            ' option string adds --group_reporting, so fio reports the clones as one combined
            ' result.
            MainRE_4K64.numjobs = 64

            Dim IOTypeRE_4K64 As New FioSettings.fia_s_IOType
            IOTypeRE_4K64.direct = True
            IOTypeRE_4K64.buffered = True
            IOTypeRE_4K64.readwrite = FioSettings.fia_e_IOType_readwrite.randread
            IOTypeRE_4K64.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeRE_4K64.offset_align = 4096
            IOTypeRE_4K64.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeRE_4K64 As New FioSettings.fia_s_BlockSize
            BlockSizeRE_4K64.blocksize = New FioSettings.IntegerLimitedArray({4096}, 1)
            BlockSizeRE_4K64.blockalign = New FioSettings.IntegerLimitedArray({4096}, 1)

            Dim BuffersAndMemRE_4K64 As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemRE_4K64.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemRE_4K64.invalidate = True
            BuffersAndMemRE_4K64.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeRE_4K64 As New FioSettings.fia_s_IOSize
            IOSizeRE_4K64.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 100
            }
            IOSizeRE_4K64.io_size = New FioSettings.fia_s_IOSize_io_size With {
                .valueInt = 1024 * 1024 * 1024
            }

            Dim IOEngineRE_4K64 As New FioSettings.fia_s_IOEngine
            IOEngineRE_4K64.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthRE_4K64 As New FioSettings.fia_s_IODepth
            IODepthRE_4K64.iodepth = 64
            IODepthRE_4K64.iodepth_batch_submit = 1
            IODepthRE_4K64.iodepth_batch_complete_min = 1

            Dim ThreadsRE_4K64 As New FioSettings.fia_s_Threads
            ThreadsRE_4K64.nice = -19
            ThreadsRE_4K64.thread = 16


            Fias_RE_4K64.Main = MainRE_4K64
            Fias_RE_4K64.IOType = IOTypeRE_4K64
            Fias_RE_4K64.BlockSize = BlockSizeRE_4K64
            Fias_RE_4K64.BuffersAndMem = BuffersAndMemRE_4K64
            Fias_RE_4K64.IOSize = IOSizeRE_4K64
            Fias_RE_4K64.IOEngine = IOEngineRE_4K64
            Fias_RE_4K64.IODepth = IODepthRE_4K64
            Fias_RE_4K64.Threads = ThreadsRE_4K64

            AllCommands.Add(Fias_RE_4K64)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainRE_4K64.filename, "") &
                            IIf(RealTime, " --status-interval=333ms ", "") &
                            " --name=re_ASSSD_4K64 " &
                            " --buffered=1" &
                            " --direct=1" &
                            " --readwrite=randread" &
                            " --bs=4k" &
                            " --size=1g" &
                            " --io_size=333m" &
                            " --ioengine=windowsaio" &
                            " --iodepth=64" &
                            " --numjobs=64" &
                            " --thread=1" &
                            " --group_reporting" &
                            " --unlink=1")

            '------------------------------------------------------------------------------------------
            Dim Fias_RE_AccessTimeRandom As New FioSettings

            ' The access-time job reads 512-byte blocks at queue depth 1, so only one request is
            ' outstanding at a time and each result reflects the time of a single request.
            Dim MainRE_AccessTimeRandom As New FioSettings.fia_s_Main
            MainRE_AccessTimeRandom.name = "re_ASSSD_AccTime"
            MainRE_AccessTimeRandom.filename = DriveLetter & "\:\" & MainRE_AccessTimeRandom.name & ".fifa"
            MainRE_AccessTimeRandom.numjobs = 1

            Dim IOTypeRE_AccessTimeRandom As New FioSettings.fia_s_IOType
            IOTypeRE_AccessTimeRandom.direct = True
            IOTypeRE_AccessTimeRandom.buffered = False
            IOTypeRE_AccessTimeRandom.readwrite = FioSettings.fia_e_IOType_readwrite.randread
            IOTypeRE_AccessTimeRandom.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeRE_AccessTimeRandom.offset_align = 4096
            IOTypeRE_AccessTimeRandom.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeRE_AccessTimeRandom As New FioSettings.fia_s_BlockSize
            ' The 512-byte blocks keep a 4096-byte block alignment, so every random request starts
            ' on a 4 KiB boundary.
            BlockSizeRE_AccessTimeRandom.blocksize = New FioSettings.IntegerLimitedArray({512}, 1)
            BlockSizeRE_AccessTimeRandom.blockalign = New FioSettings.IntegerLimitedArray({4096}, 1)

            Dim BuffersAndMemRE_AccessTimeRandom As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemRE_AccessTimeRandom.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemRE_AccessTimeRandom.invalidate = True
            BuffersAndMemRE_AccessTimeRandom.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeRE_AccessTimeRandom As New FioSettings.fia_s_IOSize
            IOSizeRE_AccessTimeRandom.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 100
            }
            ' 1024 * 1024 * 500 = 524288000 bytes, 500 MiB of I/O, on a file of 100 MiB.
            IOSizeRE_AccessTimeRandom.io_size = New FioSettings.fia_s_IOSize_io_size With {
                .valueInt = 1024 * 1024 * 500
            }

            Dim IOEngineRE_AccessTimeRandom As New FioSettings.fia_s_IOEngine
            IOEngineRE_AccessTimeRandom.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthRE_AccessTimeRandom As New FioSettings.fia_s_IODepth
            IODepthRE_AccessTimeRandom.iodepth = 1
            IODepthRE_AccessTimeRandom.iodepth_batch_submit = 1
            IODepthRE_AccessTimeRandom.iodepth_batch_complete_min = 1

            Dim ThreadsRE_AccessTimeRandom As New FioSettings.fia_s_Threads
            ThreadsRE_AccessTimeRandom.nice = -19
            ThreadsRE_AccessTimeRandom.thread = FioSettings.fia_e_Include_Empty.Yes

            Fias_RE_AccessTimeRandom.Main = MainRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.IOType = IOTypeRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.BlockSize = BlockSizeRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.BuffersAndMem = BuffersAndMemRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.IOSize = IOSizeRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.IOEngine = IOEngineRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.IODepth = IODepthRE_AccessTimeRandom
            Fias_RE_AccessTimeRandom.Threads = ThreadsRE_AccessTimeRandom

            AllCommands.Add(Fias_RE_AccessTimeRandom)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainRE_AccessTimeRandom.filename, "") &
                            IIf(RealTime, " --status-interval=333ms ", "") &
                            " --name=re_ASSSD_AccTime " &
                            " --direct=1" &
                            " --readwrite=randread" &
                            " --bs=512" &
                            " --size=1g" &
                            " --io_size=1g" &
                            " --ioengine=windowsaio" &
                            " --iodepth=1" &
                            " --thread=1" &
                            " --nice=-19" &
                            " --unlink=1")

        End If
#End Region

#Region "Variable Write Commands"
        ' Write set, built for Write and WriteAndRead after the read set, so in WriteAndRead both
        ' lists hold four reads followed by four writes. Each write job mirrors a read job, using
        ' write or randwrite as readwrite and wr_ names. With RealTime on, their strings use
        ' --status-interval=1.
        If Mode = Mode.Write Or Mode = Mode.WriteAndRead Then
            'source: https://www.thewindowsclub.com/how-to-measure-the-performance-reading-writing-of-a-disk-in-windows
            Dim Fias_WR_Seq As New FioSettings

            Dim MainWR_Seq As New FioSettings.fia_s_Main
            MainWR_Seq.name = "wr_ASSSD_Seq"
            MainWR_Seq.filename = DriveLetter & "\:\" & MainWR_Seq.name & ".bin"
            MainWR_Seq.numjobs = 1

            Dim IOTypeWR_Seq As New FioSettings.fia_s_IOType
            IOTypeWR_Seq.direct = True
            IOTypeWR_Seq.buffered = False
            IOTypeWR_Seq.readwrite = FioSettings.fia_e_IOType_readwrite.write
            IOTypeWR_Seq.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeWR_Seq.offset_align = 4096
            IOTypeWR_Seq.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeWR_Seq As New FioSettings.fia_s_BlockSize
            ' The same 8 MiB block as the sequential read, aligned to the cluster size found at
            ' the start.
            BlockSizeWR_Seq.blocksize = New FioSettings.IntegerLimitedArray({8192 * 1024}, 1)
            'https://learn.microsoft.com/en-us/glossary/released-clusters?source=recommendations.
            'released clusters: The space that is finally not occupied by any contents and can be use by any other programs or files in order to store information.
            BlockSizeWR_Seq.blockalign = New FioSettings.IntegerLimitedArray({ClusterSizeInBytes}, 1)

            Dim BuffersAndMemWR_Seq As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemWR_Seq.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemWR_Seq.invalidate = True
            BuffersAndMemWR_Seq.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeWR_Seq As New FioSettings.fia_s_IOSize
            IOSizeWR_Seq.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 1024
            }


            Dim IOEngineWR_Seq As New FioSettings.fia_s_IOEngine
            IOEngineWR_Seq.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthWR_Seq As New FioSettings.fia_s_IODepth
            IODepthWR_Seq.iodepth = 1
            IODepthWR_Seq.iodepth_batch_submit = 1
            IODepthWR_Seq.iodepth_batch_complete_min = 1

            Dim ThreadsWR_Seq As New FioSettings.fia_s_Threads
            ThreadsWR_Seq.nice = -19
            ThreadsWR_Seq.thread = FioSettings.fia_e_Include_Empty.Yes
            ThreadsWR_Seq.cpus_allowed = "1"

            Fias_WR_Seq.Main = MainWR_Seq
            Fias_WR_Seq.IOType = IOTypeWR_Seq
            Fias_WR_Seq.BlockSize = BlockSizeWR_Seq
            Fias_WR_Seq.BuffersAndMem = BuffersAndMemWR_Seq
            Fias_WR_Seq.IOSize = IOSizeWR_Seq
            Fias_WR_Seq.IOEngine = IOEngineWR_Seq
            Fias_WR_Seq.IODepth = IODepthWR_Seq
            Fias_WR_Seq.Threads = ThreadsWR_Seq


            AllCommands.Add(Fias_WR_Seq)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainWR_Seq.filename, "") &
                            IIf(RealTime, " --status-interval=1 ", "") &
                            " --name=wr_ASSSD_Seq " &
                            " --direct=1" &
                            " --readwrite=write" &
                            " --fallocate=native" &
                            " --offset_align=4096" &
                            " --norandommap" &
                            " --bs=8m" &
                            " --blockalign=4096" &
                            " --refill_buffers" &
                            " --invalidate=1" &
                            " --size=1g" &
                            " --ioengine=windowsaio" &
                            " --iodepth=1" &
                            " --iodepth_batch_submit=1" &
                            " --iodepth_batch_complete_min=1" &
                            " --thread=1" &
                            " --nice=-19" &
                            " --cpus_allowed=1" &
                            " --loop=9" &
                            " --unlink=1")

            '------------------------------------------------------------------------------------------
            Dim Fias_WR_4K As New FioSettings

            Dim MainWR_4K As New FioSettings.fia_s_Main
            MainWR_4K.name = "wr_ASSSD_4K"
            MainWR_4K.filename = DriveLetter & "\:\" & MainWR_4K.name & ".fifa"
            MainWR_4K.numjobs = 1

            Dim IOTypeWR_4K As New FioSettings.fia_s_IOType
            IOTypeWR_4K.direct = True
            IOTypeWR_4K.buffered = False
            ' Random 4 KiB writes at queue depth 1 on the object, on a 100 MiB file.
            IOTypeWR_4K.readwrite = FioSettings.fia_e_IOType_readwrite.randwrite
            IOTypeWR_4K.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeWR_4K.offset_align = 4096
            IOTypeWR_4K.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeWR_4K As New FioSettings.fia_s_BlockSize
            BlockSizeWR_4K.blocksize = New FioSettings.IntegerLimitedArray({4096}, 1)
            BlockSizeWR_4K.blockalign = New FioSettings.IntegerLimitedArray({4096}, 1)

            Dim BuffersAndMemWR_4K As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemWR_4K.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemWR_4K.invalidate = True
            BuffersAndMemWR_4K.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeWR_4K As New FioSettings.fia_s_IOSize
            IOSizeWR_4K.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 100
            }


            Dim IOEngineWR_4K As New FioSettings.fia_s_IOEngine
            IOEngineWR_4K.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthWR_4K As New FioSettings.fia_s_IODepth
            IODepthWR_4K.iodepth = 1
            IODepthWR_4K.iodepth_batch_submit = 1
            IODepthWR_4K.iodepth_batch_complete_min = 1

            Dim ThreadsWR_4K As New FioSettings.fia_s_Threads
            ThreadsWR_4K.nice = -19
            ThreadsWR_4K.thread = FioSettings.fia_e_Include_Empty.Yes

            Fias_WR_4K.Main = MainWR_4K
            Fias_WR_4K.IOType = IOTypeWR_4K
            Fias_WR_4K.BlockSize = BlockSizeWR_4K
            Fias_WR_4K.BuffersAndMem = BuffersAndMemWR_4K
            Fias_WR_4K.IOSize = IOSizeWR_4K
            Fias_WR_4K.IOEngine = IOEngineWR_4K
            Fias_WR_4K.IODepth = IODepthWR_4K
            Fias_WR_4K.Threads = ThreadsWR_4K


            AllCommands.Add(Fias_WR_4K)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainWR_4K.filename, "") &
                            IIf(RealTime, " --status-interval=1 ", "") &
                            " --name=wr_ASSSD_4K " &
                            " --direct=1" &
                            " --readwrite=randwrite" &
                            " --bs=4k" &
                            " --size=1g" &
                            " --io_size=333m " &
                            " --ioengine=windowsaio" &
                            " --iodepth=2" &
                            " --iodepth_batch_submit=1" &
                            " --iodepth_batch_complete_min=1" &
                            " --thread=1" &
                            " --cpus_allowed=1" &
                            " --unlink=1")


            '------------------------------------------------------------------------------------------
            Dim Fias_WR_4K64 As New FioSettings

            Dim MainWR_4K64 As New FioSettings.fia_s_Main
            MainWR_4K64.name = "wr_ASSSD_4K64"
            MainWR_4K64.filename = DriveLetter & "\:\" & MainWR_4K64.name & ".fifa"
            MainWR_4K64.numjobs = 64

            Dim IOTypeWR_4K64 As New FioSettings.fia_s_IOType
            IOTypeWR_4K64.direct = True
            IOTypeWR_4K64.buffered = True
            ' Random writes with 64 clones at depth 64, reported as one group through
            ' --group_reporting in the string.
            IOTypeWR_4K64.readwrite = FioSettings.fia_e_IOType_readwrite.randwrite
            IOTypeWR_4K64.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeWR_4K64.offset_align = 4096
            IOTypeWR_4K64.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeWR_4K64 As New FioSettings.fia_s_BlockSize
            BlockSizeWR_4K64.blocksize = New FioSettings.IntegerLimitedArray({4096}, 1)
            BlockSizeWR_4K64.blockalign = New FioSettings.IntegerLimitedArray({4096}, 1)

            Dim BuffersAndMemWR_4K64 As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemWR_4K64.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemWR_4K64.invalidate = True
            BuffersAndMemWR_4K64.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeWR_4K64 As New FioSettings.fia_s_IOSize
            IOSizeWR_4K64.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 100
            }
            IOSizeWR_4K64.io_size = New FioSettings.fia_s_IOSize_io_size With {
                .valueInt = 1024 * 1024 * 1024
            }

            Dim IOEngineWR_4K64 As New FioSettings.fia_s_IOEngine
            IOEngineWR_4K64.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthWR_4K64 As New FioSettings.fia_s_IODepth
            IODepthWR_4K64.iodepth = 64
            IODepthWR_4K64.iodepth_batch_submit = 1
            IODepthWR_4K64.iodepth_batch_complete_min = 1

            Dim ThreadsWR_4K64 As New FioSettings.fia_s_Threads
            ThreadsWR_4K64.nice = -19
            ThreadsWR_4K64.thread = 16


            Fias_WR_4K64.Main = MainWR_4K64
            Fias_WR_4K64.IOType = IOTypeWR_4K64
            Fias_WR_4K64.BlockSize = BlockSizeWR_4K64
            Fias_WR_4K64.BuffersAndMem = BuffersAndMemWR_4K64
            Fias_WR_4K64.IOSize = IOSizeWR_4K64
            Fias_WR_4K64.IOEngine = IOEngineWR_4K64
            Fias_WR_4K64.IODepth = IODepthWR_4K64
            Fias_WR_4K64.Threads = ThreadsWR_4K64

            AllCommands.Add(Fias_WR_4K64)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainWR_4K64.filename, "") &
                            IIf(RealTime, " --status-interval=1 ", "") &
                            " --name=wr_ASSSD_4K64 " &
                            " --buffered=1" &
                            " --direct=1" &
                            " --readwrite=randwrite" &
                            " --bs=4k" &
                            " --size=1g" &
                            " --io_size=333m" &
                            " --ioengine=windowsaio" &
                            " --iodepth=64" &
                            " --numjobs=64" &
                            " --thread=1" &
                            " --group_reporting" &
                            " --unlink=1")

            '------------------------------------------------------------------------------------------
            Dim Fias_WR_AccessTimeRandom As New FioSettings

            Dim MainWR_AccessTimeRandom As New FioSettings.fia_s_Main
            MainWR_AccessTimeRandom.name = "wr_ASSSD_AccTime"
            MainWR_AccessTimeRandom.filename = DriveLetter & "\:\" & MainWR_AccessTimeRandom.name & ".fifa"
            MainWR_AccessTimeRandom.numjobs = 1

            Dim IOTypeWR_AccessTimeRandom As New FioSettings.fia_s_IOType
            IOTypeWR_AccessTimeRandom.direct = True
            IOTypeWR_AccessTimeRandom.buffered = False
            ' Random 512-byte writes at depth 1, aligned to 4096 bytes like the read access-time
            ' job.
            IOTypeWR_AccessTimeRandom.readwrite = FioSettings.fia_e_IOType_readwrite.randwrite
            IOTypeWR_AccessTimeRandom.fallocate = FioSettings.fia_e_IOType_fallocate.native
            IOTypeWR_AccessTimeRandom.offset_align = 4096
            IOTypeWR_AccessTimeRandom.norandommap = FioSettings.fia_e_Include_Empty.Yes

            Dim BlockSizeWR_AccessTimeRandom As New FioSettings.fia_s_BlockSize
            BlockSizeWR_AccessTimeRandom.blocksize = New FioSettings.IntegerLimitedArray({512}, 1)
            BlockSizeWR_AccessTimeRandom.blockalign = New FioSettings.IntegerLimitedArray({4096}, 1)

            Dim BuffersAndMemWR_AccessTimeRandom As New FioSettings.fia_s_BuffersAndMem
            BuffersAndMemWR_AccessTimeRandom.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
            BuffersAndMemWR_AccessTimeRandom.invalidate = True
            BuffersAndMemWR_AccessTimeRandom.sync = FioSettings.fia_e_BuffersAndMem_sync.none

            Dim IOSizeWR_AccessTimeRandom As New FioSettings.fia_s_IOSize
            IOSizeWR_AccessTimeRandom.size = New FioSettings.fia_s_IOSize_size With {
                .valueInt = 1024 * 1024 * 100
            }
            IOSizeWR_AccessTimeRandom.io_size = New FioSettings.fia_s_IOSize_io_size With {
                .valueInt = 1024 * 1024 * 500
            }

            Dim IOEngineWR_AccessTimeRandom As New FioSettings.fia_s_IOEngine
            IOEngineWR_AccessTimeRandom.ioengine = FioSettings.fia_e_IOEngine_ioengine.windowsaio

            Dim IODepthWR_AccessTimeRandom As New FioSettings.fia_s_IODepth
            IODepthWR_AccessTimeRandom.iodepth = 1
            IODepthWR_AccessTimeRandom.iodepth_batch_submit = 1
            IODepthWR_AccessTimeRandom.iodepth_batch_complete_min = 1

            Dim ThreadsWR_AccessTimeRandom As New FioSettings.fia_s_Threads
            ThreadsWR_AccessTimeRandom.nice = -19
            ThreadsWR_AccessTimeRandom.thread = FioSettings.fia_e_Include_Empty.Yes

            Fias_WR_AccessTimeRandom.Main = MainWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.IOType = IOTypeWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.BlockSize = BlockSizeWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.BuffersAndMem = BuffersAndMemWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.IOSize = IOSizeWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.IOEngine = IOEngineWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.IODepth = IODepthWR_AccessTimeRandom
            Fias_WR_AccessTimeRandom.Threads = ThreadsWR_AccessTimeRandom

            AllCommands.Add(Fias_WR_AccessTimeRandom)
            RawCommands.Add(" --unified_rw_reporting=2 " &
                            IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & MainWR_AccessTimeRandom.filename, "") &
                            IIf(RealTime, " --status-interval=1 ", "") &
                            " --name=wr_ASSSD_AccTime " &
                            " --direct=1" &
                            " --readwrite=randwrite" &
                            " --bs=512" &
                            " --size=1g" &
                            " --io_size=1g" &
                            " --ioengine=windowsaio" &
                            " --iodepth=1" &
                            " --thread=1" &
                            " --nice=-19" &
                            " --unlink=1")

        End If

#End Region

        ' CommandAllJobs is rebuilt here from fixed text whatever RealTime is, and holds the jobs
        ' that Mode chooses (all eight for WriteAndRead) as one fio command line. Options before
        ' the first --name apply to every job. Each --name starts a job that takes the options
        ' after it.
        CommandAllJobs = " --unified_rw_reporting=2 --status-interval=2000ms --eta=always "
        If Mode = Mode.Read Or Mode = Mode.WriteAndRead Then
            ' Each read job after the first names its predecessor in --wait_for, and every job
            ' carries --stonewall, so fio runs them one at a time in written order: Seq, 4K, 4K64,
            ' AccTime. The random jobs add --runtime=20s and --time_based=1, so each one runs for
            ' twenty seconds. With drive D the files are like D\:\testfile_seq.bin; without a
            ' drive letter they are created relative to fio's working directory.
            CommandAllJobs &= " --name=re_ASSSD_Seq " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\testfile_seq.bin", " --filename=testfile_seq.bin") & " --direct=1 --readwrite=read --offset_align=4096 --norandommap --bs=8m --blockalign=4096 --refill_buffers --invalidate=1 --size=1g --ioengine=windowsaio --iodepth=1 --iodepth_batch_submit=1 --iodepth_batch_complete_min=1 --thread=1 --nice=-19 --cpus_allowed=1 --loop=9 --unlink=1 --stonewall " &
                                "                                                      --name=re_ASSSD_4K " & "--wait_for=re_ASSSD_Seq " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\testfile_4k.bin", " --filename=testfile_4k.bin") & " --direct=0 --readwrite=randread --bs=4k --size=1g --io_size=1g --ioengine=windowsaio --iodepth=1 --iodepth_batch_submit=1 --iodepth_batch_complete_min=1 --thread=1 --cpus_allowed=1 --runtime=20s --time_based=1 --unlink=1 --stonewall " &
                                "                                                                           --name=re_ASSSD_4K64 " & "--wait_for=re_ASSSD_4K  " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\testfile_4k64.bin", " --filename=testfile_4k64.bin") & "  --buffered=1 --direct=1 --readwrite=randread --bs=4k --size=1g --io_size=1g --ioengine=windowsaio --iodepth=64 --numjobs=64 --thread=1 --group_reporting --runtime=20s --time_based=1 --unlink=1 --stonewall " &
                                "                                                      --name=re_ASSSD_AccTime " & "--wait_for=re_ASSSD_4K64 " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\testfile_acc.bin", " --filename=testfile_acc.bin") & " --direct=1 --readwrite=randread --bs=512 --size=1g --io_size=1g --ioengine=windowsaio --iodepth=1 --thread=1 --nice=-19 --runtime=20s --time_based=1 --unlink=1 --stonewall        "
        End If

        If Mode = Mode.Write Or Mode = Mode.WriteAndRead Then
            ' The write jobs follow the same chain. The first write job has no --wait_for, but its
            ' own --stonewall makes it wait until the read jobs have finished. Their file names
            ' carry a wr_ prefix, so they differ from the read files.
            CommandAllJobs &= " --name=wr_ASSSD_Seq " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\wr_testfile_seq.bin", " --filename=wr_testfile_seq.bin") & " --direct=1 --readwrite=write --offset_align=4096 --norandommap --bs=8m --blockalign=4096 --refill_buffers --invalidate=1 --size=1g --ioengine=windowsaio --iodepth=1 --iodepth_batch_submit=1 --iodepth_batch_complete_min=1 --thread=1 --nice=-19 --cpus_allowed=1 --loop=9 --unlink=1 --stonewall " &
                                "                                                      --name=wr_ASSSD_4K " & "--wait_for=wr_ASSSD_Seq " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\wr_testfile_4k.bin", " --filename=wr_testfile_4k.bin") & " --direct=0 --readwrite=randwrite --bs=4k --size=1g --io_size=1g --ioengine=windowsaio --iodepth=1 --iodepth_batch_submit=1 --iodepth_batch_complete_min=1 --thread=1 --cpus_allowed=1 --runtime=20s --time_based=1 --unlink=1 --stonewall " &
                                "                                                                           --name=wr_ASSSD_4K64 " & "--wait_for=wr_ASSSD_4K  " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\wr_testfile_4k64.bin", " --filename=wr_testfile_4k64.bin") & " --buffered=1 --direct=1 --readwrite=randwrite --bs=4k --size=1g --io_size=1g --ioengine=windowsaio --iodepth=64 --numjobs=64 --thread=1 --group_reporting --runtime=20s --time_based=1 --unlink=1 --stonewall " &
                                "                                                      --name=wr_ASSSD_AccTime " & "--wait_for=wr_ASSSD_4K64 " & IIf(Not IsNothing(DriveLetter) And DriveLetter <> "", " --filename=" & DriveLetter & "\:\wr_testfile_acc.bin", " --filename=wr_testfile_acc.bin") & "  --direct=1 --readwrite=randwrite --bs=512 --size=1g --io_size=1g --ioengine=windowsaio --iodepth=1 --thread=1 --nice=-19 --runtime=20s --time_based=1 --unlink=1 --stonewall --eta=always        "
        End If


        ' The typed list and the raw strings become the instance results, replacing whatever an
        ' earlier build left. AllCommands is both stored and returned, so changes made through
        ' either reference show up in both.
        CommandsFia = AllCommands
        Commands = RawCommands
        Return AllCommands

    End Function


    ''' <summary>
    ''' Finds the position of EnumString in a list of enum names and returns it as the enum value.
    ''' The comparison is case-sensitive under VB's default Option Compare Binary. Callers pass
    ''' System.Enum.GetNames, which lists names in order of value, so position equals value only for
    ''' an enum whose members run 0, 1, 2 and so on without gaps. Example: if "randread" is the
    ''' third name, the result is 2.
    ''' </summary>
    Private Shared Function GetEnumIntegerValue(ByVal Enums() As String,
                                                ByVal EnumString As String) As Short
        For c = 0 To Enums.Length - 1
            If Enums(c) = EnumString Then
                Return c
            End If
        Next
        ' No match returns -1, which callers store without a check. An unknown name, such as a
        ' misspelt readwrite, therefore becomes -1 instead of raising an error, and FillPreset's
        ' readwrite tests then match none of its branches.
        Return -1
    End Function


    ''' <summary>
    ''' Parses one option string into a FioSettings, one group at a time. Each GetParamValue call
    ''' receives the RemainingCommandLine of the call before it, so all the lookups form one chain
    ''' in a fixed order. A new option must be inserted into that chain, taking its input from the
    ''' previous result and passing its own result on. Missing options mostly leave their field at
    ''' its default, a few get explicit defaults, and a missing name ends in a message box and
    ''' Nothing.
    ''' </summary>
    Public Shared Function CommandToPreset(CommandLineString As String) As FioSettings

        Dim Fias As New FioSettings
        Dim Main As New FioSettings.fia_s_Main
        ' description is looked up first; the job name comes only after filename and loops, and
        ' the Name variable is reused to hold it.
        Dim Name As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("description", CommandLineString)
        If Not IsNothing(Name.ParamValue) Then Main.description = Name.ParamValue
        Dim FileName As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("filename", Name.RemainingCommandLine)
        If Not IsNothing(FileName.ParamValue) Then Main.filename = FileName.ParamValue
        Dim Loops As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("loops", FileName.RemainingCommandLine)
        If Not IsNothing(Loops.ParamValue) Then Main.loops = Loops.ParamValue
        Name = CommandRecord.GetParamValue("name", Loops.RemainingCommandLine)
        Main.name = Name.ParamValue
        Dim Numjobs As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("numjobs", Name.RemainingCommandLine)
        Main.numjobs = Numjobs.ParamValue
        Fias.Main = Main

        Dim IOType As New FioSettings.fia_s_IOType
        Dim direct As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("direct", Numjobs.RemainingCommandLine)
        If Not IsNothing(direct.ParamValue) Then IOType.direct = direct.ParamValue
        Dim buffered As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("buffered", direct.RemainingCommandLine)
        ' buffered defaults to True when the option is absent. When it is present, only 0 gives
        ' False; --buffered=1 or any other value gives True.
        If IsNothing(buffered.ParamValue) Then
            IOType.buffered = True
        Else
            If buffered.ParamValue = 0 Then IOType.buffered = False Else IOType.buffered = True
        End If
        Dim readwrite As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("readwrite", buffered.RemainingCommandLine)
        ' Enum-valued options are stored by name lookup, so "randread" becomes the randread
        ' member, and an unknown word becomes -1 as returned by GetEnumIntegerValue.
        If Not IsNothing(readwrite.ParamValue) Then IOType.readwrite = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_IOType_readwrite)), readwrite.ParamValue)
        Dim allrandrepeat As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("allrandrepeat", readwrite.RemainingCommandLine)
        If Not IsNothing(allrandrepeat.ParamValue) Then IOType.allrandrepeat = allrandrepeat.ParamValue
        Dim end_fsync As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("end_fsync", allrandrepeat.RemainingCommandLine)
        If Not IsNothing(end_fsync.ParamValue) Then IOType.end_fsync = end_fsync.ParamValue
        Dim fallocate As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("fallocate", end_fsync.RemainingCommandLine)
        If Not IsNothing(fallocate.ParamValue) Then IOType.fallocate = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_IOType_fallocate)), fallocate.ParamValue)
        Fias.IOType = IOType

        Dim BlockSize As New FioSettings.fia_s_BlockSize
        Dim blocksizeParam As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("blocksize", fallocate.RemainingCommandLine)
        If Not IsNothing(blocksizeParam.ParamValue) Then
            ' Comma-separated byte counts become an IntegerLimitedArray with a limit of 16.
            ' Example: "4096,65536" gives {4096, 65536}. Convert.ToInt64 accepts only plain
            ' numbers, so a suffixed size such as 4k throws FormatException, and CommandToPreset
            ' does not catch it.
            Dim numbers() As String = blocksizeParam.ParamValue.Split(",")
            Dim L = New FioSettings.IntegerLimitedArray(numbers.Select(Of Long)(Function(s) Convert.ToInt64(s)).ToArray(), 16)
            BlockSize.blocksize = L
        End If
        blocksizeParam = CommandRecord.GetParamValue("blocksize_range", blocksizeParam.RemainingCommandLine)
        If Not IsNothing(blocksizeParam.ParamValue) Then
            Dim numbers() As String = blocksizeParam.ParamValue.Split(",")
            ' Each comma-separated group is a low-high pair split at "-". Example:
            ' "4096-8192,16384-65536" gives {{4096, 8192}, {16384, 65536}}, held in a
            ' RangeLimitedArray with a limit of 8.
            Dim Rl = New FioSettings.RangeLimitedArray(numbers.Select(Of Integer())(Function(grupo) grupo.Split("-").Select(Of Integer)(Function(num) Convert.ToInt32(num)).ToArray()).ToArray(), 8)
            BlockSize.blocksize_range = Rl
        End If
        blocksizeParam = CommandRecord.GetParamValue("bssplit", blocksizeParam.RemainingCommandLine)
        If Not IsNothing(blocksizeParam.ParamValue) Then
            Dim Parts As String = blocksizeParam.ParamValue.ToString
            ' bssplit entries are separated by ":", and each entry is size/percent. Example:
            ' "4096/70:65536/30" makes two entries, 4096 with 70 and 65536 with 30. An entry
            ' without "/" has no second part, so reading index 1 throws IndexOutOfRangeException.
            Dim Entries(Parts.Split(":").Count - 1) As FioSettings.BlockSizeSplitGroup.BsSplitEntry
            For C = 0 To Parts.Split(":").Count - 1
                Dim EntryText As String = blocksizeParam.ParamValue.ToString.Split(":")(C)
                Dim SizeAndPercentage() As String = EntryText.Split("/")
                Entries(C) = New FioSettings.BlockSizeSplitGroup.BsSplitEntry(SizeAndPercentage(0), SizeAndPercentage(1))
            Next
            BlockSize.bssplit = New FioSettings.BlockSizeSplitGroup(Entries)
        End If
        blocksizeParam = CommandRecord.GetParamValue("blocksize_unaligned", blocksizeParam.RemainingCommandLine)
        ' Options that take no value are read through ArgumentExist, where only presence matters.
        ' The field is set to Yes when the option is found and otherwise keeps its default.
        If blocksizeParam.ArgumentExist Then BlockSize.blocksize_unaligned = FioSettings.fia_e_Include_Empty.Yes
        Dim bs_is_seq_rand As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("bs_is_seq_rand", blocksizeParam.RemainingCommandLine)
        If Not IsNothing(bs_is_seq_rand.ParamValue) Then BlockSize.bs_is_seq_rand = bs_is_seq_rand.ParamValue
        Dim blockalign As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("blockalign", bs_is_seq_rand.RemainingCommandLine)
        If Not IsNothing(blockalign.ParamValue) Then
            Dim numbers() As String = blockalign.ParamValue.Split(",")
            Dim L = New FioSettings.IntegerLimitedArray(numbers.Select(Of Long)(Function(s) Convert.ToInt64(s)).ToArray(), 16)
            BlockSize.blockalign = L
        End If
        Fias.BlockSize = BlockSize


        Dim BuffersAndMem As New FioSettings.fia_s_BuffersAndMem
        ' The buffer group covers data content and memory: zero or refilled buffers, scrambling,
        ' compression, pattern, dedupe, cache invalidation, sync mode and memory type. Its
        ' enum-valued options go through GetEnumIntegerValue like the others.
        Dim zero_buffers As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("zero_buffers", blockalign.RemainingCommandLine)
        If zero_buffers.ArgumentExist Then BuffersAndMem.zero_buffers = FioSettings.fia_e_Include_Empty.Yes
        Dim refill_buffers As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("refill_buffers", zero_buffers.RemainingCommandLine)
        If refill_buffers.ArgumentExist Then BuffersAndMem.refill_buffers = FioSettings.fia_e_Include_Empty.Yes
        Dim scramble_buffers As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("scramble_buffers", refill_buffers.RemainingCommandLine)
        If Not IsNothing(scramble_buffers.ParamValue) Then BuffersAndMem.scramble_buffers = scramble_buffers.ParamValue
        Dim buffer_compress_percentage As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("buffer_compress_percentage", scramble_buffers.RemainingCommandLine)
        If Not IsNothing(buffer_compress_percentage.ParamValue) Then BuffersAndMem.buffer_compress_percentage = buffer_compress_percentage.ParamValue
        Dim buffer_compress_chunk As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("buffer_compress_chunk", buffer_compress_percentage.RemainingCommandLine)
        If Not IsNothing(buffer_compress_chunk.ParamValue) Then BuffersAndMem.buffer_compress_chunk = buffer_compress_chunk.ParamValue
        Dim buffer_pattern As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("buffer_pattern", buffer_compress_chunk.RemainingCommandLine)
        If Not IsNothing(buffer_pattern.ParamValue) Then BuffersAndMem.buffer_pattern = buffer_pattern.ParamValue
        Dim dedupe_percentage As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("dedupe_percentage", buffer_pattern.RemainingCommandLine)
        If Not IsNothing(dedupe_percentage.ParamValue) Then BuffersAndMem.dedupe_percentage = dedupe_percentage.ParamValue
        Dim dedupe_mode As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("dedupe_mode", dedupe_percentage.RemainingCommandLine)
        If Not IsNothing(dedupe_mode.ParamValue) Then BuffersAndMem.dedupe_mode = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_BuffersAndMem_dedupe_mode)), dedupe_mode.ParamValue)
        Dim dedupe_working_set_percentage As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("dedupe_working_set_percentage", dedupe_mode.RemainingCommandLine)
        ' The dedupe working-set percentage, like latency_percentile later, is wrapped in the
        ' Percentage type instead of being stored as a raw number.
        If Not IsNothing(dedupe_working_set_percentage.ParamValue) Then BuffersAndMem.dedupe_working_set_percentage = New FioSettings.Percentage(dedupe_working_set_percentage.ParamValue)
        Dim dedupe_global As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("dedupe_global", dedupe_working_set_percentage.RemainingCommandLine)
        If Not IsNothing(dedupe_global.ParamValue) Then BuffersAndMem.dedupe_global = dedupe_global.ParamValue
        Dim invalidate As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("invalidate", dedupe_global.RemainingCommandLine)
        If Not IsNothing(invalidate.ParamValue) Then BuffersAndMem.invalidate = invalidate.ParamValue
        Dim sync As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("sync", invalidate.RemainingCommandLine)
        If Not IsNothing(sync.ParamValue) Then BuffersAndMem.sync = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_BuffersAndMem_sync)), sync.ParamValue)
        Dim iomem As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iomem", sync.RemainingCommandLine)
        If Not IsNothing(iomem.ParamValue) Then BuffersAndMem.iomem = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_BuffersAndMem_iomem)), iomem.ParamValue)
        Dim iomem_align As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iomem_align", iomem.RemainingCommandLine)
        If Not IsNothing(iomem_align.ParamValue) Then BuffersAndMem.iomem_align = iomem_align.ParamValue
        Dim lockmem As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("lockmem", iomem_align.RemainingCommandLine)
        If Not IsNothing(lockmem.ParamValue) Then BuffersAndMem.lockmem = lockmem.ParamValue

        Fias.BuffersAndMem = BuffersAndMem

        Dim IOSize As New FioSettings.fia_s_IOSize
        Dim size As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("size", lockmem.RemainingCommandLine)
        If Not IsNothing(size.ParamValue) Then
            ' size and io_size accept either an absolute value or a percentage. "50%" is stored as
            ' valuePercentil "50" with the sign stripped; anything else goes to valueInt.
            If size.ParamValue.Contains("%") Then
                IOSize.size = New FioSettings.fia_s_IOSize_size With {
                    .valuePercentil = size.ParamValue.Replace("%", "")
                }
            Else
                IOSize.size = New FioSettings.fia_s_IOSize_size With {
                    .valueInt = size.ParamValue
                }
            End If
        End If
        Dim io_size As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("io_size", size.RemainingCommandLine)
        If Not IsNothing(io_size.ParamValue) Then
            If io_size.ParamValue.Contains("%") Then
                IOSize.io_size = New FioSettings.fia_s_IOSize_io_size With {
                    .valuePercentil = io_size.ParamValue.Replace("%", "")
                }
            Else
                IOSize.io_size = New FioSettings.fia_s_IOSize_io_size With {
                    .valueInt = io_size.ParamValue
                }
            End If
        End If
        Dim filesize As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("filesize", io_size.RemainingCommandLine)
        If Not IsNothing(filesize.ParamValue) Then
            Dim numbers() As String = filesize.ParamValue.Split(",")
            ' filesize takes comma-separated byte counts like blocksize, trimming each part before
            ' conversion, with a limit of 16 entries.
            Dim L = New FioSettings.IntegerLimitedArray(numbers.Select(Of Long)(Function(s) Convert.ToInt64(s.Trim())).ToArray(), 16)
            IOSize.filesize = L
        End If
        Dim file_append As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("file_append", filesize.RemainingCommandLine)
        ' file_append, fill_device, serialize_overlap, rate_ignore_thinktime, latency_run and
        ' several replay options get an explicit False when absent. The False is written into the
        ' lookup result before the result is copied to the field, so those fields are always set.
        If IsNothing(file_append.ParamValue) Then
            file_append.ParamValue = False
        End If
        IOSize.file_append = file_append.ParamValue
        Dim fill_device As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("fill_device", file_append.RemainingCommandLine)
        If IsNothing(fill_device.ParamValue) Then
            fill_device.ParamValue = False
        End If
        IOSize.fill_device = fill_device.ParamValue
        Fias.IOSize = IOSize

        Dim IOEngine As New FioSettings.fia_s_IOEngine

        Dim ioengineParam As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("ioengine", fill_device.RemainingCommandLine)
        ' The engine word is matched against the fia_e_IOEngine_ioengine names, so a preset's
        ' --ioengine=windowsaio selects the windowsaio member.
        If Not IsNothing(ioengineParam.ParamValue) Then IOEngine.ioengine = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_IOEngine_ioengine)), ioengineParam.ParamValue)
        Fias.IOEngine = IOEngine

        Dim IODepth As New FioSettings.fia_s_IODepth
        Dim iodepthParam As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iodepth", ioengineParam.RemainingCommandLine)
        If Not IsNothing(iodepthParam.ParamValue) Then IODepth.iodepth = iodepthParam.ParamValue
        Dim iodepth_batch_submit As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iodepth_batch_submit", iodepthParam.RemainingCommandLine)
        If Not IsNothing(iodepth_batch_submit.ParamValue) Then IODepth.iodepth_batch_submit = iodepth_batch_submit.ParamValue
        Dim iodepth_batch_complete_min As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iodepth_batch_complete_min", iodepth_batch_submit.RemainingCommandLine)
        If Not IsNothing(iodepth_batch_complete_min.ParamValue) Then IODepth.iodepth_batch_complete_min = iodepth_batch_complete_min.ParamValue
        Dim iodepth_batch_complete_max As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iodepth_batch_complete_max", iodepth_batch_complete_min.RemainingCommandLine)
        If Not IsNothing(iodepth_batch_complete_max.ParamValue) Then IODepth.iodepth_batch_complete_max = iodepth_batch_complete_max.ParamValue
        Dim iodepth_low As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("iodepth_low", iodepth_batch_complete_max.RemainingCommandLine)
        If Not IsNothing(iodepth_low.ParamValue) Then IODepth.iodepth_low = iodepth_low.ParamValue
        Dim serialize_overlap As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("serialize_overlap", iodepth_low.RemainingCommandLine)
        If IsNothing(serialize_overlap.ParamValue) Then
            serialize_overlap.ParamValue = False
        End If
        IODepth.serialize_overlap = serialize_overlap.ParamValue
        Fias.IODepth = IODepth

        Dim IORate As New FioSettings.fia_s_IORate
        ' thinkcycles is looked up first, and its result variable is then reused for thinktime,
        ' which keeps the chain unbroken. The thinkcycles value is stored as text.
        Dim thinktime As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("thinkcycles", serialize_overlap.RemainingCommandLine)
        If Not IsNothing(thinktime.ParamValue) Then IORate.thinkcycles = thinktime.ParamValue.ToString
        thinktime = CommandRecord.GetParamValue("thinktime", thinktime.RemainingCommandLine)
        If Not IsNothing(thinktime.ParamValue) Then IORate.thinktime = thinktime.ParamValue
        Dim thinktime_spin As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("thinktime_spin", thinktime.RemainingCommandLine)
        If Not IsNothing(thinktime_spin.ParamValue) Then IORate.thinktime_spin = thinktime_spin.ParamValue
        Dim thinktime_blocks As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("thinktime_blocks", thinktime_spin.RemainingCommandLine)
        If Not IsNothing(thinktime_blocks.ParamValue) Then IORate.thinktime_blocks = thinktime_blocks.ParamValue
        Dim thinktime_blocks_type As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("thinktime_blocks_type", thinktime_blocks.RemainingCommandLine)
        If Not IsNothing(thinktime_blocks_type.ParamValue) Then IORate.thinktime_blocks_type = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_IORate_thinktime_blocks_type)), thinktime_blocks_type.ParamValue)
        Dim thinktime_iotime As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("thinktime_iotime", thinktime_blocks_type.RemainingCommandLine)
        If Not IsNothing(thinktime_iotime.ParamValue) Then IORate.thinktime_iotime = thinktime_iotime.ParamValue
        Dim rate As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate", thinktime_iotime.RemainingCommandLine)
        If Not IsNothing(rate.ParamValue) Then
            Dim numbers() As String = rate.ParamValue.Split(",")
            Dim L = New FioSettings.IntegerLimitedArray(numbers.Select(Of Long)(Function(s) Convert.ToInt64(s)).ToArray(), 16)
            IORate.rate = L
        End If
        Dim rate_min As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate_min", rate.RemainingCommandLine)
        If Not IsNothing(rate_min.ParamValue) Then
            Dim numbers() As String = rate_min.ParamValue.Split(",")
            Dim L = New FioSettings.IntegerLimitedArray(numbers.Select(Of Long)(Function(s) Convert.ToInt64(s)).ToArray(), 16)
            IORate.rate_min = L
        End If
        Dim rate_iops As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate_iops", rate_min.RemainingCommandLine)
        If Not IsNothing(rate_iops.ParamValue) Then
            Dim numbers() As String = rate_iops.ParamValue.Split(",")
            ' rate_iops and rate_iops_min use 32-bit values with a limit of 3 entries, which fits
            ' fio's read,write,trim form; the byte rates above use 64-bit values with a limit of
            ' 16.
            Dim L = New FioSettings.Integer32LimitedArray(numbers.Select(Of Integer)(Function(s) Convert.ToInt32(s)).ToArray(), 3)
            IORate.rate_iops = L
        End If
        Dim rate_iops_min As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate_iops_min", rate_iops.RemainingCommandLine)
        If Not IsNothing(rate_iops_min.ParamValue) Then
            Dim numbers() As String = rate_iops_min.ParamValue.Split(",")
            Dim L = New FioSettings.Integer32LimitedArray(numbers.Select(Of Integer)(Function(s) Convert.ToInt32(s)).ToArray(), 3)
            IORate.rate_iops_min = L
        End If
        Dim rate_process As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate_process", rate_iops_min.RemainingCommandLine)
        If Not IsNothing(rate_process.ParamValue) Then IORate.rate_process = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_IORate_rate_process)), rate_process.ParamValue)
        Dim rate_ignore_thinktime As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate_ignore_thinktime", rate_process.RemainingCommandLine)
        If IsNothing(rate_ignore_thinktime.ParamValue) Then
            rate_ignore_thinktime.ParamValue = False
        End If
        IORate.rate_ignore_thinktime = rate_ignore_thinktime.ParamValue

        Dim rate_cycle As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("rate_cycle", rate_ignore_thinktime.RemainingCommandLine)
        If Not IsNothing(rate_cycle.ParamValue) Then
            IORate.rate_cycle = rate_cycle.ParamValue
        End If


        Fias.IORate = IORate


        Dim IOLatency As New FioSettings.fia_s_IOLatency
        ' The latency group holds a target, a window, a percentile and a run flag. max_latency
        ' takes comma-separated values into a 64-bit array with a limit of 16, like rate.
        Dim latency_target As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("latency_target", rate_cycle.RemainingCommandLine)
        If Not IsNothing(latency_target.ParamValue) Then IOLatency.latency_target = latency_target.ParamValue
        Dim latency_window As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("latency_window", latency_target.RemainingCommandLine)
        If Not IsNothing(latency_window.ParamValue) Then IOLatency.latency_window = latency_window.ParamValue
        Dim latency_percentile As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("latency_percentile", latency_window.RemainingCommandLine)
        If Not IsNothing(latency_percentile.ParamValue) Then IOLatency.latency_percentile = New FioSettings.Percentage(latency_percentile.ParamValue)
        Dim latency_run As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("latency_run", latency_percentile.RemainingCommandLine)
        If IsNothing(latency_run.ParamValue) Then
            latency_run.ParamValue = False
        End If
        IOLatency.latency_run = latency_run.ParamValue
        Dim max_latency As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("max_latency", latency_run.RemainingCommandLine)
        If Not IsNothing(max_latency.ParamValue) Then
            Dim numbers() As String = max_latency.ParamValue.Split(",")
            Dim L = New FioSettings.IntegerLimitedArray(numbers.Select(Of Long)(Function(s) Convert.ToInt64(s)).ToArray(), 16)
            IOLatency.max_latency = L
        End If
        Fias.IOLatency = IOLatency

        Dim IOReplay As New FioSettings.fia_s_IOReplay
        Dim write_iolog As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("write_iolog", max_latency.RemainingCommandLine) ' This should be used as RAW path: Ex. C:\iolog_files\iolog.log
        If Not IsNothing(write_iolog.ParamValue) Then IOReplay.write_iolog = write_iolog.ParamValue
        ' read_iolog, read_iolog_chunked, replay_no_stall, replay_redirect and replay_skip default
        ' to False when absent; replay_time_scale, replay_align and replay_scale are set only when
        ' present.
        Dim read_iolog As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("read_iolog", write_iolog.RemainingCommandLine)
        If IsNothing(read_iolog.ParamValue) Then
            read_iolog.ParamValue = False
        End If
        IOReplay.read_iolog = read_iolog.ParamValue
        Dim read_iolog_chunked As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("read_iolog_chunked", read_iolog.RemainingCommandLine)
        If IsNothing(read_iolog_chunked.ParamValue) Then
            read_iolog_chunked.ParamValue = False
        End If
        IOReplay.read_iolog_chunked = read_iolog_chunked.ParamValue
        Dim replay_no_stall As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("replay_no_stall", read_iolog_chunked.RemainingCommandLine)
        If IsNothing(replay_no_stall.ParamValue) Then
            replay_no_stall.ParamValue = False
        End If
        IOReplay.replay_no_stall = replay_no_stall.ParamValue
        Dim replay_time_scale As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("replay_time_scale", replay_no_stall.RemainingCommandLine)
        If Not IsNothing(replay_time_scale.ParamValue) Then
            IOReplay.replay_time_scale = replay_time_scale.ParamValue
        End If
        Dim replay_redirect As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("replay_redirect", replay_time_scale.RemainingCommandLine) ' Expects a file name String
        If IsNothing(replay_redirect.ParamValue) Then
            replay_redirect.ParamValue = False
        End If
        IOReplay.replay_redirect = replay_redirect.ParamValue
        Dim replay_align As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("replay_align", replay_redirect.RemainingCommandLine)
        If Not IsNothing(replay_align.ParamValue) Then
            IOReplay.replay_align = replay_align.ParamValue
        End If
        Dim replay_scale As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("replay_scale", replay_align.RemainingCommandLine)
        If Not IsNothing(replay_scale.ParamValue) Then
            IOReplay.replay_scale = replay_scale.ParamValue
        End If
        Dim replay_skip As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("replay_skip", replay_scale.RemainingCommandLine)
        If IsNothing(replay_skip.ParamValue) Then
            replay_skip.ParamValue = False
        End If
        IOReplay.replay_skip = replay_skip.ParamValue
        Fias.IOReplay = IOReplay

        Dim Threads As New FioSettings.fia_s_Threads
        Dim thread As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("thread", replay_skip.RemainingCommandLine)
        ' thread and prep are the only presence flags that also set No explicitly when absent, so
        ' those two fields never keep their default.
        If thread.ArgumentExist Then
            Threads.thread = FioSettings.fia_e_Include_Empty.Yes
        Else
            Threads.thread = FioSettings.fia_e_Include_Empty.No
        End If
        Dim nice As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("nice", thread.RemainingCommandLine)
        If Not IsNothing(nice.ParamValue) Then Threads.nice = nice.ParamValue
        Dim cpus_allowed As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("cpus_allowed", nice.RemainingCommandLine)
        If Not IsNothing(cpus_allowed.ParamValue) Then Threads.cpus_allowed = cpus_allowed.ParamValue 'ej.: "0-2,4"
        Dim cpus_allowed_policy As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("cpus_allowed_policy", cpus_allowed.RemainingCommandLine)
        If Not IsNothing(cpus_allowed_policy.ParamValue) Then Threads.cpus_allowed_policy = GetEnumIntegerValue(System.Enum.GetNames(GetType(FioSettings.fia_e_Threads_cpus_allowed_policy)), cpus_allowed_policy.ParamValue)
        Dim flow_sleep As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("flow_sleep", cpus_allowed_policy.RemainingCommandLine)
        If Not IsNothing(flow_sleep.ParamValue) Then Threads.flow_sleep = flow_sleep.ParamValue
        Dim exec_prerun As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("exec_prerun", flow_sleep.RemainingCommandLine)
        ' exec_prerun and exec_postrun keep their text exactly as found, with no conversion.
        If Not IsNothing(exec_prerun.ParamValue) Then Threads.exec_prerun = exec_prerun.ParamValue
        Dim exec_postrun As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("exec_postrun", exec_prerun.RemainingCommandLine)
        If Not IsNothing(exec_postrun.ParamValue) Then Threads.exec_postrun = exec_postrun.ParamValue
        Fias.Threads = Threads


        Dim ProfilesACTandTIO As New FioSettings.fia_s_ProfilesACTandTIO
        Dim profile As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("profile", exec_postrun.RemainingCommandLine)
        If Not IsNothing(profile.ParamValue) Then ProfilesACTandTIO.profile = New FioSettings.fia_s_ProfilesACTandTIO_profile With {
            .IncludeThisParam = -1, .value = profile.ParamValue
        }
        ' The key string, not the property name, decides what is matched: the keys are written
        ' with hyphens, as fio writes them, where the property names have double underscores.
        Dim device__names As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("device-names", profile.RemainingCommandLine)
        If Not IsNothing(device__names.ParamValue) Then ProfilesACTandTIO.device__names = device__names.ParamValue
        Dim load As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("load", device__names.RemainingCommandLine)
        If Not IsNothing(load.ParamValue) Then ProfilesACTandTIO.load = load.ParamValue 'Byte
        Dim test__duration As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("test-duration", load.RemainingCommandLine)
        If Not IsNothing(test__duration.ParamValue) Then ProfilesACTandTIO.test__duration = test__duration.ParamValue 'Number
        Dim threads__per__queue As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("threads-per-queue", test__duration.RemainingCommandLine)
        If Not IsNothing(threads__per__queue.ParamValue) Then ProfilesACTandTIO.threads__per__queue = threads__per__queue.ParamValue 'Byte
        Dim read__req__num__512__blocks As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("read-req-num-512-blocks", threads__per__queue.RemainingCommandLine)
        If Not IsNothing(read__req__num__512__blocks.ParamValue) Then ProfilesACTandTIO.read__req__num__512__blocks = read__req__num__512__blocks.ParamValue 'Byte
        Dim large__block__op__kbytes As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("large-block-op-kbytes", read__req__num__512__blocks.RemainingCommandLine)
        If Not IsNothing(large__block__op__kbytes.ParamValue) Then ProfilesACTandTIO.large__block__op__kbytes = large__block__op__kbytes.ParamValue
        Dim prep As CommandRecord.pre_c_LineValue = CommandRecord.GetParamValue("prep", large__block__op__kbytes.RemainingCommandLine)
        If prep.ArgumentExist Then
            ProfilesACTandTIO.prep = FioSettings.fia_e_Include_Empty.Yes
        Else
            ProfilesACTandTIO.prep = FioSettings.fia_e_Include_Empty.No
        End If
        Fias.ProfilesACTandTIO = ProfilesACTandTIO

        ' The name check runs after every group has been parsed, so a nameless string is fully
        ' parsed before it is rejected. The message box blocks until the user closes it, and since
        ' FillPreset parses each piece separately, a preset with several nameless jobs shows it
        ' once per job.
        If Main.name = "" Or IsNothing(Main.name) Then
            MsgBox("Param name is mandatory and has not been found, preset is custom with required key (invalid).")
            Return Nothing
        End If

        Return Fias

    End Function

#End Region

    ''' <summary>
    ''' Describes one stored preset: its display name, its parsed settings and its option text in
    ''' the form GetSetCommands passes to FillPreset, plus two version numbers that start at 1.
    ''' DST_Versionbased is read-only and is set only by its initializer here, so it stays 1 for
    ''' every instance.
    ''' </summary>
    Public Class pre_c_Preset
        Public Property PresetName As String
        Public Property PresetClass As FioSettings
        Public Property PresetEncryptedCommand As String
        Public Property AuthorVersion As Double = 1
        Public ReadOnly Property DST_Versionbased As Double = 1
    End Class

    ''' <summary>
    ''' Chooses which jobs a build keeps: Read keeps read jobs, Write keeps write jobs, and
    ''' WriteAndRead keeps both, plus, in FillPreset, the mixed rw and randrw jobs.
    ''' </summary>
    Public Enum Mode
        Read
        Write
        WriteAndRead
    End Enum

    Public Enum ben_e_profile_Custom_presets
        Custom_1
        Custom_2
        Custom_3
    End Enum

    Public Enum ben_e_profile_Database
        Relational_SQL
        Non_Relational
    End Enum

    Public Enum ben_e_profile_Developer
        CLI_Intermediate_Cshare_vb_asp_etc
        Low_Level_CPure
        Assembler
    End Enum

    Public Enum ben_e_profile_Files
        Copy_Paste_Same_Drive
        Copy_From_XDrive_Paste_To_ZDrive_MOD1
    End Enum

    Public Enum ben_e_profile_Gaming
        DirectX
        OpenGL
        Gaming_2D
        Gaming_3D
        Unreal
        Unity
        RE_Engine
        Frostbite
    End Enum

    ''' <summary>
    ''' GetSetCommands matches its PresetIndex against these values, which run from Standard = 0 to
    ''' DST_G_Type1_Direct_Small = 9 in declaration order. Inserting or reordering a member changes
    ''' which stored preset a given index selects.
    ''' </summary>
    Public Enum ben_e_profile_General
        Standard
        Office
        Gaming
        Files
        Design
        Developer
        Video
        Database
        Server
        DST_G_Type1_Direct_Small
    End Enum

    Public Enum ben_e_profile_Maximum_Theoretical_Speed
        Q4_T8
        Q8_T16
        Q16_T32
        MAX_Q_MAX_T
    End Enum

    Public Enum ben_e_profile_Pure
        Pure_DST_WithScore
        Pure_Sequential_WithScore
        Pure_Random_WithScore
    End Enum

    Public Enum ben_e_profile_RAID
        HW_Raid_0_Multithread
        HW_Raid_1_Multithread
        HW_Raid_5_Multithread
        HW_Raid_10_Multithread
        HW_Raid_0_Pure
        HW_Raid_1_Pure
        HW_Raid_5_Pure
        HW_Raid_10_Pure
        SW_Raid_0_Multithread
        SW_Raid_1_Multithread
        SW_Raid_5_Multithread
        SW_Raid_10_Multithread
        SW_Raid_0_Pure
        SW_Raid_1_Pure
        SW_Raid_5_Pure
        SW_Raid_10_Pure
    End Enum

    Public Enum ben_e_profile_Server
        Windows_NT
        Windows_Server_2000
        Windows_Server_2019
        Windows_Server_2022
        Windows_Server_2025
    End Enum

    Public Enum ben_e_profile_Video
        Decoding_Intraframe_Prores_etc
        Decoding_Interframe_H265_264_etc
        Editing_Premiere
        Editing_DaVinci
        Encoding_Intraframe_Prores_etc
        Encoding_Interframe_H265_264_etc
    End Enum

    Public Enum pre_e_General_General
        pe_G_pt_G_SEQ_Q1T1_BS1M_S1G_read
        pe_G_pt_G_SEQ_Q1T1_BS1M_S1G_write
        pe_G_pt_G_SEQ_Q2T1_BS128K_S1G_read
        pe_G_pt_G_SEQ_Q2T1_BS128K_S1G_write
        pe_G_pt_G_RND_Q1T1_BS4K_S64M_read
        pe_G_pt_G_RND_Q1T1_BS4K_S64M_write
        pe_G_pt_G_RND_Q4T1_BS4K_S64M_read
        pe_G_pt_G_RND_Q4T1_BS4K_S64M_write
    End Enum

    Public Enum pre_e_General_Laberynth
        Random_CS_Q1T1_3L_S1GiB
        Random_CS_Q32T1_3L_S1GiB
        Sequential_1MiB_Q1T1_3L_S1GiB
        Sequential_1MiB_Q8T1_3L_S1GiB
    End Enum

    Public Enum pre_e_Pure_Pure_DST_WithScore
        Sequential_BCS_Q1T1_9L_S3G
        Random_BCS_Q1T1_9L_S3G
        Random_B33M_Q1T1_3L_P15S
        Sequential_B33M_Q1T1_2L_P15S
    End Enum

End Class

End Namespace
