' Holds one release of a product: the owning Profile, a 16-bit release number, a name, a UTC
' creation date and a major/minor version pair stored as Bytes, so each version part ranges from 0
' to 255.
Namespace DataAccess
Public Class ProductRelease
    Inherits NamedEntity

#Region "declarations"

    ''' <summary>
    ''' Members take the integers 0 to 9 in declaration order, so General_Standard is 0 and
    ''' General_DST_G_Type1_Direct_Small is 9; reordering or inserting names changes the integer
    ''' each name maps to.
    ''' </summary>
    Public Enum prs_all_names
        General_Standard
        General_Office
        General_Gaming
        General_Files
        General_Design
        General_Developer
        General_Video
        General_Database
        General_Server
        General_DST_G_Type1_Direct_Small
    End Enum

#End Region

#Region "properties"

    Public Property Product As Profile
    Public Property ReleaseId As Int16
    Public Property dba_enu_prs_Name As String
    Public Property dba_enu_prs_Created_UTC As Date
    Public Property dba_dbd_VMajor As Byte
    Public Property dba_dbd_VMinor As Byte

#End Region

#Region "constructors"

    ''' <summary>
    ''' Copies each argument into its property unchecked; a Nothing profile or name is kept as
    ''' given.
    ''' </summary>
    Sub New(
           ByVal dba_enu_pro As Profile,
           ByVal dba_enu_prs_ID_ As Int16,
           ByVal dba_enu_prs_Name_ As String,
           ByVal dba_enu_prs_Created_UTC_ As Date,
           ByVal dba_dbd_VMajor_ As Byte,
           ByVal dba_dbd_VMinor_ As Byte)

        Me.Product = dba_enu_pro
        Me.ReleaseId = dba_enu_prs_ID_
        Me.dba_enu_prs_Name = dba_enu_prs_Name_
        Me.dba_enu_prs_Created_UTC = dba_enu_prs_Created_UTC_
        Me.dba_dbd_VMajor = dba_dbd_VMajor_
        Me.dba_dbd_VMinor = dba_dbd_VMinor_

    End Sub

    ''' <summary>
    ''' Leaves every property at its type default, such as Nothing references and zero versions, for
    ''' callers that fill them afterwards.
    ''' </summary>
    Sub New()

    End Sub

#End Region

End Class
End Namespace
