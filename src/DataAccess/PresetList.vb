Namespace DataAccess
Public Class PresetList
    Inherits List(Of FioSettings)
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(Presets As IEnumerable(Of FioSettings))
        MyBase.New()
        ' A Nothing argument leaves the list empty instead of reaching AddRange, which throws on
        ' Nothing.
        If Presets IsNot Nothing Then
            AddRange(Presets)
        End If
    End Sub
End Class
End Namespace
