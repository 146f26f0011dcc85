Namespace Core
''' <summary>
''' This class adds no members to DiskUnitInfo.
''' </summary>
Public Class VolumeRecord
    Inherits DiskUnitInfo
End Class
End Namespace
