Namespace dba
    ''' <summary>
    ''' Adds no members of its own; everything comes from DataAccess.Profile2.
    ''' </summary>
    Public Class general
        Inherits DataAccess.Profile2

    End Class
End Namespace
