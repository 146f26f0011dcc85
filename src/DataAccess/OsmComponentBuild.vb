' Adds an Integer build ID and a string FeuId to an OS component. The constructor sets all four
' IDs itself after OsmComponent's empty constructor runs, so name and version stay unset.
Option Strict On
Namespace DataAccess
Public Class OsmComponentBuild
    Inherits OsmComponent
    Public Property BuildId As Integer
    Public Property FeuId As String
    Sub New(ByVal dba_enu_osm_ID_ As Byte, ByVal dba_enu_osm_com_ID_ As Long, ByVal dba_enu_osm_com_bui_ID_ As Integer, ByVal dba_enu_osm_com_bui_feu_ID_ As String)
        Me.OsId = dba_enu_osm_ID_
        Me.ComponentId = dba_enu_osm_com_ID_
        Me.BuildId = dba_enu_osm_com_bui_ID_
        Me.FeuId = dba_enu_osm_com_bui_feu_ID_
    End Sub
End Class
End Namespace
