' Pairs an OS ID with a Long component ID, leaving the inherited name and version fields at their
' defaults.
Option Strict On
Namespace DataAccess
Public Class OsmComponent
    Inherits OsVersion
    Public Property ComponentId As Long
    Sub New(ByVal dba_enu_osm_ID_ As Byte, ByVal dba_enu_osm_com_ID_ As Long)
        Me.OsId = dba_enu_osm_ID_
        Me.ComponentId = dba_enu_osm_com_ID_
    End Sub
    Public Sub New()
    End Sub
End Class
End Namespace
