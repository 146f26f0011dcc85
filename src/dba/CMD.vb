Namespace dba  
Public Class CMD
    Public Shared Property LineValue() As pre_c_LineValue
    Private Shared Result As pre_c_LineValue
    'Declare
    Public Class pre_c_LineValue
        Public Property CommandLine As String
        Public Property RemainingCommandLine As String
        Public Property ParamValue As String = Nothing
        Public Property ArgumentExist As Boolean = False
    End Class
    ''' <summary>
    ''' Result is a shared field, so each call replaces the previous result. The value ends at the
    ''' next space or at the end of the line.
    ''' </summary>
    Public Shared Function GetParamValue(ByVal Param As String, ByVal CmdString As String) As pre_c_LineValue
        '创建对象
        Result = New pre_c_LineValue
        Result.CommandLine = CmdString
        Result.RemainingCommandLine = CmdString
        '判断是否包含Param
        If Not CmdString.Contains("--" & Param) Then
            Return Result
        Else
            ' The last switch may end the line without a space: one is added so that it ends too.
            If Not CmdString.EndsWith(" ") Then Result.CommandLine &= " "
            Dim startpos As Integer = Result.CommandLine.IndexOf("--" & Param & "=")
            Dim startpos2 As Integer
            Dim endpos2 As Integer
            Dim ArgStr As String
            Dim ArgValue As String
            ' No "=" follows, so this is a bare flag and ParamValue stays Nothing.
            If startpos < 0 Then
                ' Only the whole flag counts, not a longer switch that begins with its name.
                Dim flagpos As Integer = Result.CommandLine.IndexOf("--" & Param & " ")
                If flagpos >= 0 Then
                    Dim flagend As Integer = Result.CommandLine.IndexOf(" ", flagpos)
                    Dim FlagStr As String = Result.CommandLine.Substring(flagpos, flagend - flagpos)
                    ' Replace removes every copy of the whole flag and keeps the space after it.
                    Result.RemainingCommandLine = Result.CommandLine.Replace(FlagStr & " ", " ")
                    Result.ArgumentExist = True
                    Return Result
                End If
                Return Result
            End If
            startpos2 = Result.CommandLine.IndexOf("=", startpos)
            startpos2 = startpos2 + 1
            ' For "--name=abc --x " with "name": startpos 0, startpos2 7, endpos2 10, ArgValue
            ' "abc", remaining "--x ".
            endpos2 = Result.CommandLine.IndexOf(" ", startpos)
            ArgStr = Result.CommandLine.Substring(startpos, endpos2 - startpos)
            ArgValue = Result.CommandLine.Substring(startpos2, endpos2 - startpos2)

            Result.RemainingCommandLine = Result.CommandLine.Replace(ArgStr & " ", "")
            Result.ParamValue = ArgValue
            Return Result
        End If
    End Function

End Class
End Namespace
