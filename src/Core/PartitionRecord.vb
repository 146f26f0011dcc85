' Gives partitions a record type that inherits VolumeRecord without adding members.
Namespace Core
Public Class PartitionRecord
    Inherits VolumeRecord

End Class
End Namespace
