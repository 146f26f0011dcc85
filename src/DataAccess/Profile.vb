' Names a profile after a member of pro_e_Profiles, which runs from General at 0 to Custom at 10.
Option Strict On
Namespace DataAccess
Public Class Profile
    Inherits NamedEntity
    Public Enum pro_e_Profiles
        General = 0
        Pure = 1
        Video = 2
        Files = 3
        Gaming = 4
        Developer = 5
        Database = 6
        Server = 7
        RAID = 8
        Maximum_Theoretical_Speed = 9
        Custom = 10
    End Enum
    Public Property ProfileId As pro_e_Profiles
    Public Property dba_enu_pro_Name As String
    Public Property dba_enu_pro_Created_UTC As Date
    Sub New(ByVal dba_enu_pro_ID_ As pro_e_Profiles)
        ProfileId = dba_enu_pro_ID_
        ' The name is the member's text, so 9 gives "Maximum_Theoretical_Speed" with its
        ' underscores, and a value outside 0 to 10 makes Enum.GetName return Nothing. No
        ' constructor sets Created_UTC.
        dba_enu_pro_Name = System.Enum.GetName(GetType(Profile.pro_e_Profiles), dba_enu_pro_ID_)
    End Sub
    Public Sub New()

    End Sub
End Class
End Namespace
