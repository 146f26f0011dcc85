Namespace DataAccess
Public Class Chapter : Inherits NamedEntity
    Public Property ChapterId As Short
    Public Property dba_enu_chp_Name As String
    Public Property Branch As Branch
    Public Sub New(dba_enu_chp_ID_ As Short, dba_enu_chp_Name_ As String, dba_enu_bra_ID_ As Branch)
        ChapterId = dba_enu_chp_ID_
        dba_enu_chp_Name = dba_enu_chp_Name_
        Branch = dba_enu_bra_ID_
    End Sub
    ''' <summary>
    ''' Creature's constructor calls no MyBase.New, so VB runs this one implicitly.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
End Namespace
