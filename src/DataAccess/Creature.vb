Namespace DataAccess
Public Class Creature : Inherits Chapter
    ''' <summary>
    ''' Holds a Section object, not a numeric key.
    ''' </summary>
    Public Property dba_enu_cpu_sct_ID As Section
    Public Property CreatureId As Integer
    Public Property dba_enu_chp_mob_Name As String
    Public Property dba_enu_chp_mob_sctTotal As Byte
    ''' <summary>
    ''' Fills Branch, inherited from Chapter, but leaves the chapter name unset.
    ''' </summary>
    Public Sub New(dba_enu_chp_ID_ As Short, dba_enu_cpu_sct_ID_ As Section, dba_enu_bra_ID_ As Branch, dba_enu_chp_mob_ID_ As Integer, dba_enu_chp_mob_Name_ As String, dba_enu_chp_mob_sctTotal_ As Byte)
        ChapterId = dba_enu_chp_ID_
        dba_enu_cpu_sct_ID = dba_enu_cpu_sct_ID_
        Branch = dba_enu_bra_ID_
        CreatureId = dba_enu_chp_mob_ID_
        dba_enu_chp_mob_Name = dba_enu_chp_mob_Name_
        dba_enu_chp_mob_sctTotal = dba_enu_chp_mob_sctTotal_
    End Sub
End Class

End Namespace
