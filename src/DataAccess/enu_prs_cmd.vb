' Builds a ProductRelease with its own Short ID. It takes product, release ID, name, creation time
' and major and minor version from an existing instance.
Option Strict On
Namespace DataAccess
Public Class enu_prs_cmd
    Inherits ProductRelease
    Public Property dba_enu_prs_cmd_ID As Int16
    Sub New(ByVal dba_enu_prs As ProductRelease, ByVal dba_enu_prs_cmd_ID_ As Short)
        ' Passing Nothing for dba_enu_prs throws a NullReferenceException on this first member
        ' read.
        MyBase.Product = dba_enu_prs.Product
        ReleaseId = dba_enu_prs.ReleaseId
        dba_enu_prs_Name = dba_enu_prs.dba_enu_prs_Name
        dba_enu_prs_Created_UTC = dba_enu_prs.dba_enu_prs_Created_UTC
        dba_dbd_VMajor = dba_enu_prs.dba_dbd_VMajor
        dba_dbd_VMinor = dba_enu_prs.dba_dbd_VMinor
        dba_enu_prs_cmd_ID = dba_enu_prs_cmd_ID_
    End Sub
End Class
End Namespace
