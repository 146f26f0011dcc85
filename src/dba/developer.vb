Namespace dba
    ''' <summary>
    ''' Adds no members of its own; everything comes from pro.
    ''' </summary>
    Public Class developer
        Inherits pro

    End Class
End Namespace
