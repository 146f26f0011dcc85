Namespace Core
''' <summary>
''' This class adds no members to DataAccess.DiskInfo.
''' </summary>
Public Class VolumeRecord
    Inherits DataAccess.DiskInfo
End Class
End Namespace
