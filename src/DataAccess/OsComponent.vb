Namespace DataAccess
  ''' <summary>
  ''' Links a machine environment to an OS component. OsId and both dbd ids are inherited from
  ''' Snapshot's chain.
  ''' </summary>
  Public Class OsComponent
    Inherits Snapshot

    Public Property OsComponentId As Int64
    Public Property dba_dbd_env_osm_com_Created As Date
    Public Sub New(dba_dbd_ID_ As Int32, _
                   dba_dbd_env_ID_ As Int32, _
                   dba_enu_osm_ID_ As Byte, _
                   dba_enu_osm_com_ID_ As Int64, _
                   dba_dbd_env_osm_com_Created_ As DateTime)
      Me.dba_dbd_ID = dba_dbd_ID_
      Me.dba_dbd_env_ID = dba_dbd_env_ID_
      Me.OsId = dba_enu_osm_ID_
      Me.OsComponentId = dba_enu_osm_com_ID_
      Me.dba_dbd_env_osm_com_Created = dba_dbd_env_osm_com_Created_
    End Sub
    ''' <summary>
    ''' Must stay declared, because BuildInfo's constructors call it implicitly.
    ''' </summary>
    Public Sub New()
    End Sub

  End Class
End Namespace
