''' <summary>
''' Answers the message and input boxes a call opens (under Xvfb), by pressing Return in every
''' visible window, after typing the text given, until the call returns.
''' </summary>
Friend Module Dialogs
    Friend Function Answering(Of T)(ByVal run As Func(Of T), Optional ByVal typed As String = Nothing) As T
        Dim done As Boolean = False
        Dim keys As String = If(typed Is Nothing, "", "type --window %@ " & typed & " ") & "key --window %@ Return"
        Dim answerer As New Threading.Thread(
            Sub()
                While Not done
                    Threading.Thread.Sleep(300)
                    Using p = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name . " & keys) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
                        p.WaitForExit()
                    End Using
                End While
            End Sub) With {.IsBackground = True}
        answerer.Start()
        Try
            Return run()
        Finally
            done = True
            answerer.Join()
        End Try
    End Function
End Module
