' Adds an OS key and creation Date to the inherited environment record.
Namespace DataAccess
Public Class Snapshot : Inherits ComputerEnvironment
    Public Property OsId As Byte
    Public Property dba_dbd_env_osm_Created As Date

    Public Sub New()
    End Sub
End Class
End Namespace
