''' <summary>
''' Answers the message and input boxes a call opens (under Xvfb) with xdotool: once a window shows,
''' types the text given into it, then presses Return, until the call returns.
''' </summary>
Friend Module Dialogs
    Friend Function Answering(Of T)(ByVal run As Func(Of T), Optional ByVal typed As String = Nothing) As T
        Dim done As Boolean = False
        Dim answerer As New Threading.Thread(
            Sub()
                While Not done
                    Threading.Thread.Sleep(300)
                    If Not XDoTool("") Then Continue While
                    If typed IsNot Nothing Then
                        ' A box that has just shown may not take keys yet.
                        Threading.Thread.Sleep(700)
                        XDoTool("key --window %1 " & String.Join(" ", typed.Select(Function(c) CStr(c))))
                    End If
                    Threading.Thread.Sleep(300)
                    XDoTool("key --window %1 Return")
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

    ''' <summary>
    ''' Runs the command on the visible top-level windows; False when there is none.
    ''' </summary>
    Private Function XDoTool(ByVal command As String) As Boolean
        Using p = Process.Start("xdotool", "search --onlyvisible --maxdepth 1 --name . " & command)
            p.WaitForExit()
            Return p.ExitCode = 0
        End Using
    End Function
End Module
