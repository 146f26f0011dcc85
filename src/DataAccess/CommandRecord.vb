Namespace DataAccess
Public Class CommandRecord : Inherits NamedEntity
    Public Property dba_enu_cmd_ID As Short
    Public Property dba_enu_cmd_Name As String
    Public Property dba_enu_cmd_Created_UTC As Date
    Public Property dba_enu_cmd_Command As String

    Public Sub New(dba_enu_cmd_ID_ As Short, dba_enu_cmd_Name_ As String, dba_enu_cmd_Created_UTC_ As Date, dba_enu_cmd_Command_ As String)
        dba_enu_cmd_ID = dba_enu_cmd_ID_
        dba_enu_cmd_Name = dba_enu_cmd_Name_
        dba_enu_cmd_Created_UTC = dba_enu_cmd_Created_UTC_
        dba_enu_cmd_Command = dba_enu_cmd_Command_
    End Sub

    Public Class pre_c_LineValue
        Public Property CommandLine As String
        Public Property RemainingCommandLine As String
        Public Property ParamValue As String = Nothing
        Public Property ArgumentExist As Boolean = False
    End Class

    Public Shared Property LineValue As pre_c_LineValue
    Private Shared Result As pre_c_LineValue

    ''' <summary>
    ''' Returns the option's value, or sets ArgumentExist for a bare flag. The option text ends at
    ''' the next space or the end of the line. Example: "db" in "--db=x.sqlite run " gives x.sqlite
    ''' and leaves "run ".
    ''' </summary>
    Public Shared Function GetParamValue(Param As String, CmdString As String) As pre_c_LineValue
        Result = New pre_c_LineValue()
        Result.CommandLine = CmdString
        Result.RemainingCommandLine = CmdString
        ' Without the option, the result echoes the input and ParamValue stays Nothing.
        If CmdString.Contains("--" & Param) Then
            ' The last option may end the line without a space: one is added so that it ends too.
            If Not CmdString.EndsWith(" ") Then Result.CommandLine &= " "
            Dim pBeg As Integer = Result.CommandLine.IndexOf("--" & Param & "=")
            If pBeg < 0 Then
                ' Only the whole flag counts, not a longer switch that begins with its name.
                Dim pBegA As Integer = Result.CommandLine.IndexOf("--" & Param & " ")
                If pBegA >= 0 Then
                    Dim pEndA As Integer = Result.CommandLine.IndexOf(" ", pBegA)
                    Dim pAll As String = Result.CommandLine.Substring(pBegA, pEndA - pBegA)
                    ' Removes every occurrence of the flag but not the space after it, so "--v run
                    ' " leaves " run ".
                    Result.RemainingCommandLine = Result.CommandLine.Replace(pAll & " ", " ")
                    Result.ArgumentExist = True
                    Return Result
                End If
                Return Result
            End If

            ' The first "=" at or after pBeg is the one that ends "--Param=".
            Dim pValueBeg As Integer = Result.CommandLine.IndexOf("=", pBeg) + 1
            Dim pAllEnd As Integer = Result.CommandLine.IndexOf(" ", pBeg)
            Dim pAllString As String = Result.CommandLine.Substring(pBeg, pAllEnd - pBeg)
            Dim pValue As String = Result.CommandLine.Substring(pValueBeg, pAllEnd - pValueBeg)
            Result.RemainingCommandLine = Result.CommandLine.Replace(pAllString & " ", "")
            ' ArgumentExist stays False when a value is found.
            Result.ParamValue = pValue
        End If
        Return Result
    End Function

End Class
End Namespace
