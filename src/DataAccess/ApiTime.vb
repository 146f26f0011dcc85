Imports System.Net.NetworkInformation
Imports System.Runtime.CompilerServices

Namespace DataAccess
Public Class ApiTime

    ''' <summary>
    ''' Declared without a return type, so callers receive Object.
    ''' </summary>
    Public Shared Function GetAPIDateTimeAsUTC()
        Return New api.api().NowDateAndTimeUTC()
    End Function


End Class
End Namespace
