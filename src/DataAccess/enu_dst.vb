' Adds a key and name to the inherited Id, and three subclasses extend it.
Namespace DataAccess
Public Class enu_dst : Inherits NamedEntity
    Public Property dba_enu_dst_ID  As Byte
    Public Property dba_enu_dst_Name  As String

    Public Sub New(dba_enu_ID_ As Byte, dba_enu_dst_ID_ As Byte, dba_enu_dst_Name_ As String)
        Id = dba_enu_ID_
        dba_enu_dst_ID = dba_enu_dst_ID_
        dba_enu_dst_Name = dba_enu_dst_Name_
    End Sub

    ''' <summary>
    ''' Each subclass constructor calls this one implicitly.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
End Namespace
