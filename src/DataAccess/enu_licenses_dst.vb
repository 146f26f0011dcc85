' Pairs a license ID with a Byte dst value, while the inherited limits stay zero and the name
' stays Nothing.
Namespace DataAccess
Public Class enu_licenses_dst
    Inherits enu_licenses
    Public Property dba_enu_license_dst As Byte
    Sub New(ByVal dba_enu_license_ID_ As Byte, ByVal dba_enu_license_dst_ As Byte)
        Me.dba_enu_license_ID = dba_enu_license_ID_
        Me.dba_enu_license_dst = dba_enu_license_dst_
    End Sub
End Class
End Namespace
