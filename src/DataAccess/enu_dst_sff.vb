' Adds its own Byte key and name to the enu_dst record.
Namespace DataAccess
Public Class enu_dst_sff : Inherits enu_dst
    Public Property dba_enu_dst_sff_ID As Byte
    Public Property dba_enu_dst_sff_Name As String

    ''' <summary>
    ''' Only Id and the parent key come from the base, so dba_enu_dst_Name stays Nothing.
    ''' </summary>
    Public Sub New(dba_enu_ID_ As Byte, dba_enu_dst_ID_ As Byte, dba_enu_dst_sff_ID_ As Byte, dba_enu_dst_sff_Name_ As String)
        Id = dba_enu_ID_
        dba_enu_dst_ID = dba_enu_dst_ID_
        dba_enu_dst_sff_ID = dba_enu_dst_sff_ID_
        dba_enu_dst_sff_Name = dba_enu_dst_sff_Name_
    End Sub
End Class
End Namespace
