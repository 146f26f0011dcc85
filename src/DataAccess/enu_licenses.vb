' Holds one license tier's settings as plain values: Byte day counts for public and private IP
' changes, a Short serial limit, a flag with a Short hour count for serial changes, and a Short
' cap on benchmarks per type. The full constructor copies all eight values unchanged.
Namespace DataAccess
Public Class enu_licenses
    Inherits NamedEntity
    Public Property dba_enu_license_ID As Byte
    Public Property dba_enu_license_Name As String

    Public Property PublicIP_ChangeMinDays As Byte
    Public Property PrivateIP_ChangeMinDays As Byte

    Public Property MaxComputerSerials As Short
    Public Property AllowChangeComputerSerials As Boolean
    ''' <summary>
    ''' This value is stored even when AllowChangeComputerSerials is False, because the constructor
    ''' does not tie the two together.
    ''' </summary>
    Public Property MinHoursToChangeComputerSerialsIfAllowed As Short

    Public Property MaxBenchsPerTypePerLicense As Short

    Sub New(ByVal dba_enu_license_ID_ As Byte, ByVal dba_enu_license_Name_ As String, ByVal PublicIP_ChangeMinDays_ As Byte, ByVal PrivateIP_ChangeMinDays_ As Byte, ByVal MaxComputerSerials_ As Short, ByVal AllowChangeComputerSerials_ As Boolean, ByVal MinHoursToChangeComputerSerialsIfAllowed_ As Short, ByVal MaxBenchsPerTypePerLicense_ As Short)
        Me.dba_enu_license_ID = dba_enu_license_ID_
        Me.dba_enu_license_Name = dba_enu_license_Name_
        Me.PublicIP_ChangeMinDays = PublicIP_ChangeMinDays_
        Me.PrivateIP_ChangeMinDays = PrivateIP_ChangeMinDays_
        Me.MaxComputerSerials = MaxComputerSerials_
        Me.AllowChangeComputerSerials = AllowChangeComputerSerials_
        Me.MinHoursToChangeComputerSerialsIfAllowed = MinHoursToChangeComputerSerialsIfAllowed_
        Me.MaxBenchsPerTypePerLicense = MaxBenchsPerTypePerLicense_
    End Sub
    ''' <summary>
    ''' Leaves every limit at zero or False and the name at Nothing; enu_licenses_dst goes through
    ''' this constructor and then sets only the ID.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
End Namespace
