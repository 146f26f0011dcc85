Namespace dba
    ''' <summary>
    ''' Adds no members of its own; everything comes from DataAccess.Profile.
    ''' </summary>
    Public Class general
        Inherits DataAccess.Profile

    End Class
End Namespace
