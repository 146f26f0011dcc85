Namespace DataAccess
Public Class Chipset : Inherits NamedEntity
    Public Property ChipsetId As Short
    Public Property dba_enu_chp_Name As String
    Public Property Brand As Brand
    Public Sub New(dba_enu_chp_ID_ As Short, dba_enu_chp_Name_ As String, dba_enu_bra_ID_ As Brand)
        ChipsetId = dba_enu_chp_ID_
        dba_enu_chp_Name = dba_enu_chp_Name_
        Brand = dba_enu_bra_ID_
    End Sub
    ''' <summary>
    ''' Motherboard's constructor calls no MyBase.New, so VB runs this one implicitly.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
End Namespace
