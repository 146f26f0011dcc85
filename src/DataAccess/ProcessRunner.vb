Namespace DataAccess
Public Class ProcessRunner
    Inherits Benchmark
    Public Sub New()
    End Sub

    ''' <summary>
    ''' These events are Shared, so one subscriber receives events from every process whose handlers
    ''' point at this class.
    ''' </summary>
    Public Shared Event FIFA_Line(ByVal Text As String, ByVal P As Process)
    Public Shared Event FIFA_RaiseData(ByVal Fifa_Data As Benchmark.ben_s_fifa_RWM_Results)
    Public Shared Event FIFA_Exited(ByVal e As System.EventArgs, ByVal P As Process)
    Public Shared Event FIFA_Disposed(ByVal e As System.EventArgs)
    ''' <summary>
    ''' Its signature fits Process.OutputDataReceived and ErrorDataReceived. Empty lines, and the
    ''' null Data sent when a stream closes, are dropped. The sender is forwarded as the Process.
    ''' </summary>
    Public Shared Sub CatchOutput(sender As Object, e As DataReceivedEventArgs)
        If Not String.IsNullOrEmpty(e.Data) Then
            RaiseEvent FIFA_Line(e.Data, sender)
        End If
    End Sub

    ''' <summary>
    ''' Forwards a process's Exited notification, passing sender as the Process.
    ''' </summary>
    Public Shared Sub CatchExited(sender As Object, e As System.EventArgs)
        RaiseEvent FIFA_Exited(e, sender)
    End Sub
    ''' <summary>
    ''' Forwards Disposed without the sender, so subscribers cannot tell which process it came from.
    ''' </summary>
    Public Shared Sub CatchDisposed(sender As Object, e As System.EventArgs)
        RaiseEvent FIFA_Disposed(e)
    End Sub
    Enum eng_e_engine
        FifaFeed
        IomFeed
        SpeedFeed
    End Enum
    Public Shared Property Engine As eng_e_engine


End Class
End Namespace
