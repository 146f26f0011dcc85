' Holds a record made of a Byte ID, a name and a code kept as a string. The constructor copies the
' three values and leaves the NamedEntity Id and name unset.
Namespace DataAccess
Public Class SmBiosEntry
    Inherits NamedEntity
    Public Property dba_enu_met_ID_SMBios As Byte
    Public Property dba_enu_met_Name As String
    Public Property dba_enu_met_ID_SMBiosCode As String
    Sub New(ByVal dba_enu_met_ID_SMBios_ As Byte, ByVal dba_enu_met_Name_ As String, ByVal dba_enu_met_ID_SMBiosCode_ As String)
        dba_enu_met_ID_SMBios = dba_enu_met_ID_SMBios_
        dba_enu_met_Name = dba_enu_met_Name_
        dba_enu_met_ID_SMBiosCode = dba_enu_met_ID_SMBiosCode_
    End Sub
End Class
End Namespace
