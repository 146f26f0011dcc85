' Adds its own Byte key and name to the enu_dst record.
Namespace DataAccess
Public Class enu_dst_mpt : Inherits enu_dst
    Public Property dba_enu_dst_mpt_ID As Byte
    Public Property dba_enu_dst_mpt_Name As String

    ''' <summary>
    ''' Sets Id and dba_enu_dst_ID, but dba_enu_dst_Name is never assigned and stays Nothing.
    ''' </summary>
    Public Sub New(dba_enu_ID_ As Byte, dba_enu_dst_ID_ As Byte, dba_enu_dst_mpt_ID_ As Byte, dba_enu_dst_mpt_Name_ As String)
        Id = dba_enu_ID_
        dba_enu_dst_ID = dba_enu_dst_ID_
        dba_enu_dst_mpt_ID = dba_enu_dst_mpt_ID_
        dba_enu_dst_mpt_Name = dba_enu_dst_mpt_Name_
    End Sub
End Class
End Namespace
