Namespace DataAccess
''' <summary>
''' Supplies a parameterless constructor by passing empty arguments to DatabaseLicense.
''' </summary>
Public Class DefaultSession
    Inherits DatabaseLicense
    Public Sub New()
        MyBase.New("", "")
    End Sub

End Class
End Namespace
