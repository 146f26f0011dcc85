' Holds one brand row: a Short key and two name strings, each set by the single constructor and
' still writable afterwards.
Namespace DataAccess
Public Class Brand : Inherits NamedEntity

    Public Property BrandId As Short
    Public Property dba_enu_bra_Name As String
    Public Property dba_enu_bra_ShortName As String

    Public Sub New(dba_enu_bra_ID_ As Short, dba_enu_bra_Name_ As String, dba_enu_bra_ShortName_ As String)
        ' The ID argument lands in BrandId, not in a column-named property.
        BrandId = dba_enu_bra_ID_
        dba_enu_bra_Name = dba_enu_bra_Name_
        dba_enu_bra_ShortName = dba_enu_bra_ShortName_
    End Sub

End Class
End Namespace
