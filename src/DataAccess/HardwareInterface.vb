' Adds a Byte interface ID and name to NamedEntity; the empty constructor lets subclasses set
' InterfaceId themselves.
Namespace DataAccess
Public Class HardwareInterface
    Inherits NamedEntity
    Public Property InterfaceId As Byte
    Public Property dba_enu_ifc_Name As String

    Sub New(ByVal dba_enu_ifc_ID_ As Byte, ByVal dba_enu_ifc_Name_ As String)
        InterfaceId = dba_enu_ifc_ID_
        dba_enu_ifc_Name = dba_enu_ifc_Name_
    End Sub
    Public Sub New()
    End Sub
End Class
End Namespace
