' Holds an OS entry's ID, name and Byte major and minor version, so each version part is at most
' 255. The four-argument constructor leaves the NamedEntity Id and name at their defaults.
Option Strict On
Namespace DataAccess
Public Class OsVersion
    Inherits NamedEntity
    Public Property OsId As Byte
    Public Property dba_enu_osm_Name As String
    Public Property dba_enu_osm_VMajor As Byte
    Public Property dba_enu_osm_VMinor As Byte
    Sub New(ByVal dba_enu_osm_ID_ As Byte, ByVal dba_enu_osm_Name_ As String, ByVal dba_enu_osm_VMajor_ As Byte, ByVal dba_enu_osm_VMinor_ As Byte)
        Me.OsId = dba_enu_osm_ID_
        Me.dba_enu_osm_Name = dba_enu_osm_Name_
        Me.dba_enu_osm_VMajor = dba_enu_osm_VMajor_
        Me.dba_enu_osm_VMinor = dba_enu_osm_VMinor_
    End Sub
    Public Sub New()
    End Sub
End Class
End Namespace
