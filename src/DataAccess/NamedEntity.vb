' Base for these data classes, holding a Byte Id and a name; the Byte-backed Enu_Name enum numbers
' four categories, UNKNOWN 0 through STO 3.
Namespace DataAccess
Public Class NamedEntity
    Public Property Id As Byte
    Public Property dba_enu_Name As String
    Sub New(ByVal dba_enu_ID_ As Byte, ByVal dba_enu_Name_ As String)
        Id = dba_enu_ID_
        dba_enu_Name = dba_enu_Name_
    End Sub
    Public Sub New()
    End Sub

    Public Enum Enu_Name As Byte
        UNKNOWN = 0
        CPU = 1
        GPU = 2
        STO = 3
    End Enum
End Class
End Namespace
