' Example: a caller of the library builds fio presets and runs one through fio.
Imports DataAccess

Module RunPreset
    Sub Main()
        ' The fixed read tests, as option strings, for no drive.
        Dim builder As New PresetBuilder()
        Dim tests As List(Of FioSettings) = builder.Get_AS_old_aS_olSD(PresetBuilder.Mode.Read, "", False)
        For i As Integer = 0 To tests.Count - 1
            Console.WriteLine(tests(i).Main.name & ":" & builder.Commands(i))
        Next

        ' A small job of our own: parsed into a preset (this starts the data layer), then run.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "example.bin")
        Dim command As String = "--name=example --filename=" & file & " --size=1048576 --readwrite=randread --blocksize=4096 --ioengine=windowsaio --iodepth=4 "
        Dim preset As FioSettings = PresetBuilder.CommandToPreset(command)
        Console.WriteLine("preset " & preset.Main.name & ": " & preset.IOType.readwrite.ToString() & ", " & preset.IOSize.size.valueInt & " bytes, iodepth " & preset.IODepth.iodepth)

        AddHandler ProcessRunner.FIFA_Line, Sub(text, p) Console.WriteLine("fio> " & text)
        Dim fio As Process = FioSettings.Run(command)
        fio.WaitForExit()
        Console.WriteLine("fio exited with " & fio.ExitCode)
    End Sub
End Module
