' Stand-ins for the Windows tools the library runs, which cannot be had here. One program that
' acts by the name it is started under:
' - fifa.exe: fio. Hands its arguments on to Debian's fio, with fio's Linux engine in place of the
'   Windows-only one, and passes fio's output and exit code through.
' - cmd.exe: runs the command line after "/c".
' - aida64.exe: writes the hardware report asked for with "/R <file>": a summary of this machine.
Imports System.Xml

Module Tools
    Function Main(ByVal args As String()) As Integer
        Select Case IO.Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location).ToLowerInvariant()
            Case "fifa"
                Return Run("fio", String.Join(" ", args.Select(Function(a) a.Replace("--ioengine=windowsaio", "--ioengine=libaio"))))
            Case "cmd"
                Dim line As String = String.Join(" ", args.SkipWhile(Function(a) Not a.Equals("/c", StringComparison.OrdinalIgnoreCase)).Skip(1)).Trim()
                Dim program As String = line.Split(" "c)(0)
                Return Run(program, line.Substring(program.Length))
            Case "aida64"
                Return Report(args(Array.FindIndex(args, Function(a) a.Equals("/R", StringComparison.OrdinalIgnoreCase)) + 1))
        End Select
        Return 1
    End Function

    Private Function Run(ByVal program As String, ByVal arguments As String) As Integer
        Using p As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False})
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    Private Function Report(ByVal file As String) As Integer
        Dim facts As New Dictionary(Of String, String) From {
            {"Computer Name", Environment.MachineName},
            {"Operating System", Environment.OSVersion.VersionString},
            {"Processors", CStr(Environment.ProcessorCount)},
            {"64-bit", CStr(Environment.Is64BitOperatingSystem)},
            {"User Name", Environment.UserName}}
        For Each d As IO.DriveInfo In IO.DriveInfo.GetDrives().Where(Function(x) x.IsReady)
            facts("Drive " & d.Name) = d.DriveFormat & ", " & d.TotalSize & " bytes"
        Next
        Using w As XmlWriter = XmlWriter.Create(file, New XmlWriterSettings With {.Indent = True})
            w.WriteStartElement("Report")
            w.WriteStartElement("Summary")
            For Each f In facts
                w.WriteStartElement("Item")
                w.WriteAttributeString("Name", f.Key)
                w.WriteString(f.Value)
                w.WriteEndElement()
            Next
            w.WriteEndDocument()
        End Using
        Return 0
    End Function
End Module
