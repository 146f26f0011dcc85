Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Management
Imports System.Runtime.InteropServices

Namespace DataAccess
Public Class AppConfig
    Inherits RuntimeHost

    Public Const TrialDemoMsg As String = "This is a demo / trial, some features are not available. Consider obtain a license. "
    Private Const cfg_v_ma As Byte = 1
    Private Const cfg_v_mi As Byte = 0
    Private Const vNET As String = "46"
    Private Const xte As String = "exe"
    Public Shared EnglishOnlyCultureAsForDecimals As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US")
    Private Shared MachineTag As String = "abd_" + Environment.MachineName
    ''' <summary>
    ''' Falls back to an empty string so ToHex never receives Nothing.
    ''' </summary>
    Private Shared UserTag As String = If(Environment.UserName, "")
    Public Shared ReadOnly Property WorkDirectory As String
        Get
            ' The folder name depends only on the machine name. For machine "PC1", "abd_PC1"
            ' becomes "6162645F504331", so every user on that machine shares this folder.
            Return Path.Combine(Path.GetTempPath(), ToHex(MachineTag))
        End Get
    End Property

    Private Shared Issues As New List(Of String)
    ''' <summary>
    ''' Entries must be two-letter ISO codes separated by commas with no spaces, because they are
    ''' compared exactly against TwoLetterISOLanguageName.
    ''' </summary>
    Private Shared Property SupportedLanguages As String = "en,es,ca"
    ''' <summary>
    ''' These shared initializers run when the type is first touched. The WMI query therefore runs
    ''' then, and any exception surfaces as a TypeInitializationException.
    ''' </summary>
    Public Shared ReadOnly Property ProbeExecutableReady As String = GetProbeExecutableReady()
    Public Shared ReadOnly Property ComputerSerial As String = ReadComputerSerial()
    Public Shared ReadOnly Property RootPath As String = GetRootPath()
    Public Const DstPresetkey = "YOUR_PRESET_KEY"
    Public Const MsgEyK As String = "YOUR_MESSAGE_KEY"
    Public Const KeyMessageText As String = "YOUR_MESSAGE_KEY_TEXT"
    Public Shared ReadOnly Property Settings_dba_root_path As String
        Get
            Return My.Settings.dba_root_path
        End Get
    End Property
    ''' <summary>
    ''' Returns the trimmed serial of the first baseboard row. Returns Nothing when there are no
    ''' rows or the serial is null.
    ''' </summary>
    Private Shared Function ReadComputerSerial() As String
        Using searcher As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_BaseBoard")
            For Each info As ManagementObject In searcher.Get()
                Return info("SerialNumber")?.ToString().Trim()
            Next
        End Using
        Return Nothing
    End Function
    ''' <summary>
    ''' The user setting dba_root_path, else the application folder, ending with a separator
    ''' because callers append "db/dbd/" to it.
    ''' </summary>
    Private Shared Function GetRootPath() As String
        Dim root As String = If(String.IsNullOrEmpty(Settings_dba_root_path), AppDomain.CurrentDomain.BaseDirectory, Settings_dba_root_path)
        Return If(root.EndsWith(Path.DirectorySeparatorChar), root, root & Path.DirectorySeparatorChar)
    End Function

    Public Shared ReadOnly Property IsWindows64B As Boolean = CheckIs64Bit()
    Private Shared Function CheckIs64Bit() As Boolean
        ' A 64-bit process implies a 64-bit OS. A 32-bit process reports WOW64 only when running
        ' on a 64-bit OS.
        If IntPtr.Size = 8 Then Return True
        Dim isWow64 As Boolean = False
        Try
            If IsWow64Process(GetCurrentProcess(), isWow64) Then
                Return isWow64
            End If
        Catch
            Return False
        End Try
        Return False
    End Function
    Private Declare Function IsWow64Process Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByRef lpSystemInfo As Boolean) As Boolean
    Private Declare Function GetCurrentProcess Lib "kernel32.dll" () As IntPtr
    Private Shared Function RandomLetters() As Char()
        ' Yields a length of 3 to 8, because the upper bound of Next is exclusive.
        Dim letterCount As Byte = CByte((New Random()).Next(3, 9))
        Static rng As New Random()
        Dim letters(letterCount - 1) As Char
        For i = 0 To letterCount - 1
            ' Codes 65 to 90 give the uppercase letters A to Z.
            Dim code As Integer = rng.Next(65, 91)
            letters(i) = Chr(code)
        Next
        Return letters
    End Function

    ''' <summary>
    ''' Each UTF-8 byte becomes two uppercase hex digits with no separators, so "ab" becomes "6162".
    ''' </summary>
    Private Shared Function ToHex(ByVal text As String) As String
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
        Return BitConverter.ToString(bytes).Replace("-", "")
    End Function

    Private Shared Function FromHex(ByVal hex As String) As String
        ' Any malformed input returns a fixed error text instead of throwing.
        Try
            Dim length As Integer = hex.Length
            Dim bytes As Byte() = New Byte(length / 2 - 1) {}
            For i = 0 To length - 1 Step 2
                bytes(i / 2) = Convert.ToByte(hex.Substring(i, 2), 16)
            Next
            Return System.Text.Encoding.UTF8.GetString(bytes)
        Catch
            Return "RRE: on dec"
        End Try
    End Function

    Private Shared Function GetUserLanguage() As String
        Return CultureInfo.CurrentCulture.TwoLetterISOLanguageName
    End Function
    ''' <summary>
    ''' Any exception returns False, which can leave some files already extracted.
    ''' </summary>
    Private Shared Function ExtractResources(Optional overwrite As Boolean = False) As Boolean
        Try
            If Not Directory.Exists(WorkDirectory) Then Directory.CreateDirectory(WorkDirectory)
            For Each ResourceName In Reflection.Assembly.GetExecutingAssembly.GetManifestResourceNames
                ' Compiled .resources entries hold form and resx data, not tools to extract.
                If ResourceName.EndsWith(".resources", StringComparison.OrdinalIgnoreCase) Then Continue For
                ' The file name is the manifest name with the "AssemblyName." prefix removed.
                ' Existing files are kept unless overwrite is True.
                If Not overwrite AndAlso File.Exists(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", "")) Then Continue For
                Using resourceStream As IO.Stream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(ResourceName)
                    If resourceStream IsNot Nothing Then
                        Using fileStream As New FileStream(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", ""), FileMode.Create, FileAccess.Write)
                            resourceStream.CopyTo(fileStream)
                        End Using
                    End If
                End Using
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Blocks until the command exits. Failures are shown to the user, not thrown.
    ''' </summary>
    Private Shared Sub RunCommand(ByVal command As String)
        Try
            Dim startInfo As New ProcessStartInfo
            startInfo.FileName = "cmd.exe"
            startInfo.Arguments = "/c " & command
            startInfo.RedirectStandardOutput = True
            startInfo.UseShellExecute = False
            startInfo.CreateNoWindow = True
            startInfo.WindowStyle = ProcessWindowStyle.Hidden
            Using proc As Process = Process.Start(startInfo)
                ' The redirected output is read to its end, so a full pipe cannot stop the command.
                proc.StandardOutput.ReadToEnd()
                proc.WaitForExit()
            End Using
        Catch ex As Exception
            MsgBox("Error al ejecutar: " & ex.Message)
        End Try
    End Sub
    Private Shared Sub RunHardwareReport()
        ' The report is written to the work directory as an XML file named after the hex-encoded
        ' user name.
        RunCommand(Path.Combine(Path.GetTempPath(), ToHex(MachineTag)) + Path.DirectorySeparatorChar + "aida64.exe /R " + Path.Combine(Path.GetTempPath(), ToHex(MachineTag)) + Path.DirectorySeparatorChar & ToHex(UserTag) + ".xml /XML " + "/CUSTOM profile.rpf  /SUM" + " /SILENT" + " /LANGEN")
    End Sub
    Private Shared Function GetProbeExecutableReady() As String
        Return (Path.Combine(Path.GetTempPath(), ToHex(MachineTag)) + "\" + ToHex(UserTag) + ".exe")
    End Function
    Public Shared Function ValidateSetup() As Boolean


        ' When the list is empty or Nothing, every language is accepted.
        If SupportedLanguages <> Nothing Then
            If Not SupportedLanguages = "" Then
                ' A culture such as "es-ES" passes as "es". An unsupported language returns False
                ' before any extraction happens.
                If Not SupportedLanguages.Split(","c).Contains(GetUserLanguage()) Then
                    Issues.Add("User language not supported. App may not work")
                    Return False
                End If
            End If
        End If

        ' Issues is shared and is never cleared here, so issues recorded earlier in the process
        ' also end it.
        If Issues.Count > 0 Then
            Console.WriteLine("ERS")
            Console.CursorVisible = False
            Threading.Thread.Sleep(3333)
            Process.GetCurrentProcess.Kill()
        End If

        ' These console markers report progress in order: checks, extraction, then report.
        Console.WriteLine("OKS")
        Console.WriteLine("WRS")

        ' The result is ignored, so a failed extraction still leads to running the report.
        ExtractResources(False)
        Console.WriteLine("OEOC")

        RunHardwareReport()
        Console.WriteLine("OEE")

        Return True
    End Function

    ''' <summary>
    ''' OIE True extracts every resource regardless of the flags and overwrites existing files.
    ''' </summary>
    Public Shared Function ExtractFiles(FIFA As Boolean, EMX As Boolean, DSPD_32L As Boolean, DSPD_64L As Boolean, MI3 As Boolean, MI6 As Boolean, ZEI3 As Boolean, ZEI6 As Boolean, FMG As Boolean, FPL As Boolean, FPR As Boolean, Optional OIE As Boolean = False)

        If Not Directory.Exists(WorkDirectory) Then Directory.CreateDirectory(WorkDirectory)

        Dim DstFName As String

        For Each ResourceName In Reflection.Assembly.GetExecutingAssembly.GetManifestResourceNames

            If ResourceName.EndsWith(".resources", StringComparison.OrdinalIgnoreCase) Then Continue For

            If OIE = False Then

                If FIFA = False And ResourceName.ToLower.Contains("fifa") Then Continue For
                If EMX = False And ResourceName.ToLower.Contains("emx") Then Continue For
                If DSPD_32L = False And ResourceName.ToLower.Contains("diskspd32l") Then Continue For
                If DSPD_64L = False And ResourceName.ToLower.Contains("diskspd64l") Then Continue For
                If MI3 = False And ResourceName.ToLower.Contains("mediainfo32") Then Continue For
                If MI6 = False And ResourceName.ToLower.Contains("mediainfo64") Then Continue For
                If ZEI3 = False And ResourceName.ToLower.Contains("zei3.zip") Then Continue For
                If ZEI6 = False And ResourceName.ToLower.Contains("zei6.zip") Then Continue For
                If FMG = False And ResourceName.ToLower.Contains("ffmpeg") Then Continue For
                If FPL = False And ResourceName.ToLower.Contains("ffplay") Then Continue For
                If FPR = False And ResourceName.ToLower.Contains("ffprobe") Then Continue For

            End If

            ' Later matches override earlier ones. A resource matching none of these names
            ' keeps its own name, without the assembly prefix.
            DstFName = ResourceName
            If ResourceName.ToLower.Contains("fifa") Then DstFName = "fifa.exe"
            If ResourceName.ToLower.Contains("emx") Then DstFName = "emx.exe"

            If ResourceName.ToLower.Contains("diskspd32l") Then DstFName = "d3l.exe"
            If ResourceName.ToLower.Contains("diskspd64l") Then DstFName = "d6l.exe"

            If ResourceName.ToLower.Contains("mediainfo32") Then DstFName = "mi3.exe"
            If ResourceName.ToLower.Contains("mediainfo64") Then DstFName = "mi6.exe"

            If ResourceName.ToLower.Contains("zei3") Then DstFName = "zei3.zip"
            If ResourceName.ToLower.Contains("zei6") Then DstFName = "zei6.zip"

            If ResourceName.ToLower.Contains("ffmpeg") Then DstFName = "pmf.exe"
            If ResourceName.ToLower.Contains("ffplay") Then DstFName = "pfy.exe"
            If ResourceName.ToLower.Contains("ffprobe") Then DstFName = "rbp.exe"

            If OIE = False AndAlso File.Exists(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", "")) Then Continue For

            Using resourceStream As IO.Stream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(ResourceName)
                If resourceStream IsNot Nothing Then
                    Using fileStream As New FileStream(Path.Combine(WorkDirectory, DstFName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", ""), FileMode.Create, FileAccess.Write)
                        resourceStream.CopyTo(fileStream)
                    End Using
                End If
            End Using
        Next

        'extract zipped exiftools and remove em
        For Each ResourceName In Reflection.Assembly.GetExecutingAssembly.GetManifestResourceNames

            ' The archives are unpacked in a second pass, after the first loop has written them to
            ' disk.
            If Not ZEI3 And ResourceName.ToLower.Contains("zei3.zip") Then Continue For
            If Not ZEI6 And ResourceName.ToLower.Contains("zei6.zip") Then Continue For

            If ResourceName.ToLower.Contains("zei3.zip") Then
                If Not File.Exists(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", "")) Then Continue For

                ' Extraction is skipped when either the unpacked folder or its renamed form
                ' already exists. ExtractToDirectory throws if any target file already exists.
                If ResourceName.ToLower.Contains("zei3.zip") AndAlso (Not Directory.Exists(WorkDirectory & "\exiftool-13.59_32") And (Not Directory.Exists(WorkDirectory & "\zei3"))) Then
                    ZipFile.ExtractToDirectory(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", ""), WorkDirectory)
                End If

                If (Not Directory.Exists(WorkDirectory & "\zei3")) Then

                    ' The unpacked folder is renamed to the short name other code expects.
                    Directory.Move(WorkDirectory & "\exiftool-13.59_32", WorkDirectory & "\zei3")

                End If
                File.Delete(Path.Combine(WorkDirectory, (ResourceName.Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", ""))))
            End If

            If ResourceName.ToLower.Contains("zei6.zip") Then
                If Not File.Exists(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", "")) Then Continue For
                If ResourceName.ToLower.Contains("zei6.zip") AndAlso (Not Directory.Exists(WorkDirectory & "\exiftool-13.59_64") And (Not Directory.Exists(WorkDirectory & "\zei6"))) Then
                    ZipFile.ExtractToDirectory(Path.Combine(WorkDirectory, ResourceName).Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", ""), WorkDirectory)
                End If
                ' Here the archive is deleted before the folder is renamed, the reverse of the
                ' 32-bit branch.
                File.Delete(Path.Combine(WorkDirectory, (ResourceName.Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".", ""))))

                If (Not Directory.Exists(WorkDirectory & "\zei6")) Then

                    Directory.Move(WorkDirectory & "\exiftool-13.59_64", WorkDirectory & "\zei6")

                End If

            End If
        Next

        ' This removes archives left by any earlier run, whichever flags were passed.
        If File.Exists(Path.Combine(WorkDirectory, "zei3.zip")) Then File.Delete(Path.Combine(WorkDirectory, "zei3.zip"))
        If File.Exists(Path.Combine(WorkDirectory, "zei6.zip")) Then File.Delete(Path.Combine(WorkDirectory, "zei6.zip"))

        Return True

    End Function

    Public Shared Function DeleteExecutables(FIFA As Boolean, EMX As Boolean, DSPD_32L As Boolean, DSPD_64L As Boolean, MI3 As Boolean, MI6 As Boolean, ZEI3 As Boolean, ZEI6 As Boolean, FMG As Boolean, FPL As Boolean, FPR As Boolean)

        ' File.Delete does not fail when the file is missing, but it throws when WorkDirectory
        ' does not exist.
        If FIFA = True Then File.Delete(WorkDirectory & "/fifa.exe")
        If EMX = True Then File.Delete(WorkDirectory & "/emx.exe")
        If DSPD_32L = True Then File.Delete(WorkDirectory & "/d3l.exe")
        If DSPD_64L = True Then File.Delete(WorkDirectory & "/d6l.exe")
        If MI3 = True Then File.Delete(WorkDirectory & "/mi3.exe")
        If MI6 = True Then File.Delete(WorkDirectory & "/mi6.exe")
        ' The exif tools stand unpacked in their folders.
        If ZEI3 = True AndAlso Directory.Exists(WorkDirectory & "/zei3") Then Directory.Delete(WorkDirectory & "/zei3", True)
        If ZEI6 = True AndAlso Directory.Exists(WorkDirectory & "/zei6") Then Directory.Delete(WorkDirectory & "/zei6", True)
        If FMG = True Then File.Delete(WorkDirectory & "/pmf.exe")
        If FPL = True Then File.Delete(WorkDirectory & "/pfy.exe")
        If FPR = True Then File.Delete(WorkDirectory & "/rbp.exe")

        Return 1
    End Function


End Class
End Namespace
