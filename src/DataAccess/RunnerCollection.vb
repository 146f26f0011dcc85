Namespace DataAccess
''' <summary>
''' A typed List of ProcessRunner that adds no members of its own.
''' </summary>
Public Class RunnerCollection
    Inherits List(Of ProcessRunner)
End Class
End Namespace
