' Manages license state on two levels. DatabaseLicense gets a device-level license from a remote
' API and makes sure the local SQLite file under db/dbd/ exists. StorageDevice adds a second
' license level and the email-verified sign-up flow. Building a StorageDevice first runs the base
' constructor with empty email and serial, which runs the base Init, and then runs StorageDevice's
' own Init. Base initialization completes at most once per process because of a shared flag, while
' StorageDevice's flag is per instance, and several identity values are shared properties that
' each new instance overwrites for all.
Imports System.Management
Imports Microsoft.Data.Sqlite
Imports System.IO
Imports System.Runtime.InteropServices
Namespace DataAccess
Public Class StorageDevice
    Inherits DatabaseLicense



    ''' <summary>
    ''' Field layout for a native storage device descriptor; the one-byte inline RawDeviceProperties
    ''' array marks where the variable-length tail begins after the fixed fields.
    ''' </summary>
    Private Structure STORAGE_DEVICE_DESCRIPTOR
        Public Version As UInteger
        Public Size As UInteger
        Public DeviceType As Byte
        Public DeviceTypeModifier As Byte
        Public RemovableMedia As Boolean
        Public CommandQueueing As Boolean
        Public VendorIdOffset As UInteger
        Public ProductIdOffset As UInteger
        Public ProductRevisionOffset As UInteger
        Public BusType As BusInfo.STORAGE_BUS_TYPE
        Public RawPropertiesLength As UInteger
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        Public RawDeviceProperties() As Byte
    End Structure

    ''' <summary>
    ''' Members take consecutive values from 0, so StorageAccessAlignmentProperty is 6; inserting a
    ''' member shifts every later value.
    ''' </summary>
    Private Enum STORAGE_PROPERTY_ID As UInteger
        StorageDeviceProperty = 0
        StorageAdapterProperty
        StorageDeviceIdProperty
        StorageDeviceUniqueIdProperty
        StorageDeviceWriteCacheProperty
        StorageDeviceMiniportProperty
        StorageAccessAlignmentProperty
    End Enum

    ''' <summary>
    ''' AdditionalParameters is one inline byte placed after the property id and query type.
    ''' </summary>
    Private Structure STORAGE_PROPERTY_QUERY
        Public PropertyId As STORAGE_PROPERTY_ID
        Public QueryType As STORAGE_QUERY_TYPE
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        Public AdditionalParameters() As Byte
    End Structure

    Private Enum STORAGE_QUERY_TYPE As UInteger
        PropertyStandardQuery = 0
        PropertyExistsQuery
        PropertyMaskQuery
        PropertyQueryMaxDefined
    End Enum

    Private Const dst_VMajor As Byte = 1
    Private Const dst_VMinor As Byte = 0
    ''' <summary>
    ''' Folder relative to AppConfig.RootPath that holds the dst.sqlite script run by
    ''' SQLLTable_DST_CINE.
    ''' </summary>
    Private Const dst_PathAfterRoot As String = "db/dbd/dst/"

    ''' <summary>
    ''' These are shared, so every instance reads and overwrites the same values; the constructors
    ''' and DST_Init write dst_Email and dst_Serial.
    ''' </summary>
    Public Shared Property dst_ID As Integer
    Public Shared Property dst_Born As Date
    Public Shared Property dst_Email As String
    Public Shared Property dst_Serial As String
    Public ReadOnly Property dst_myLicense As dst_e_License
        Get
            Return dst_License
        End Get
    End Property
    ''' <summary>
    ''' Starts at DST_Locked and only Init changes it, so instances built with the record or ID
    ''' constructors, which skip Init, report DST_Locked.
    ''' </summary>
    Private Property dst_License As dst_e_License = dst_e_License.DST_Locked
    ''' <summary>
    ''' Numeric values 0 to 5 run parallel to dbd_e_License in the base class.
    ''' </summary>
    Public Enum dst_e_License As Byte
        ''' <summary>
        ''' Nothing is allowed to be done by user unless update to latest version ..., locked because of expired or community edition has expired
        ''' </summary>
        DST_Locked = 0
        ''' <summary>
        ''' No Email Serial, Has Computer Serial
        ''' </summary>
        DST_Guest = 1
        ''' <summary>
        ''' No Financial available
        ''' </summary>
        DST_NDF = 2
        DST_Standard = 3
        DST_Professional = 4
        DST_Enterprise = 5
    End Enum

    ''' <summary>
    ''' Runs the SQL text of db/dbd/dst/dst.sqlite against db/dbd/dbd.db and converts the first
    ''' column of the first row to Boolean; the Finally closes the connection even when reading or
    ''' executing the script throws.
    ''' </summary>
    Private Function SQLLTable_DST_CINE() As Boolean
        Dim result As Boolean = False
        Dim DBPath As String = IO.Path.Combine(AppConfig.RootPath, "db/dbd/")
        Dim CS As String = "Data Source=" + IO.Path.Combine(DBPath, "dbd.db")
        Dim con As New SqliteConnection(CS)
        con.Open()
        Try
            Dim cmd As SqliteCommand = con.CreateCommand()
            Dim dst As String = IO.Path.Combine(AppConfig.RootPath, dst_PathAfterRoot)
            cmd.CommandText = System.IO.File.ReadAllText(IO.Path.Combine(dst, "dst.sqlite"))
            result = cmd.ExecuteScalar()
        Finally
            con.Close()
        End Try
        Return result
    End Function

#Region "MTP"
    ''' <summary>
    ''' Per-instance flag, unlike the shared flag in DatabaseLicense, so each new StorageDevice sets
    ''' its license again when its Init runs.
    ''' </summary>
    Private dst_Initiated As Boolean = False
    Private Function Init()
        'On Class Initialized Code Here
        If Not (dst_Initiated) Then
            Console.WriteLine(" ")
            Console.WriteLine("DBA.DBD.DST:     .Init")
            Console.WriteLine("--------------------------------------------------------------------------------------------------\")
            ' Both branches assign DST_Guest, so connectivity does not change the resulting
            ' license here.
            If SystemUtils.IsInternet = False Then
                dst_License = dst_e_License.DST_Guest
            Else
                dst_License = dst_e_License.DST_Guest
            End If
            dst_Initiated = True
            Console.WriteLine("dst_Initiated: " & dst_Initiated)
            Console.WriteLine("--------------------------------------------------------------------------------------------------/")
        End If
    End Function
    ''' <summary>
    ''' Check if Email Verification Key Is Valid
    ''' </summary>
    Public Shared Function IsEmailVerificationKeyValid(ByVal Email As String, ByVal EmailVerificationKey As Integer) As Boolean
        ' Creates a new API client per call and passes the key with the fixed argument 8,
        ' returning its answer unchanged.
        Return New Global.DataAccess.api.dba.dbd.dst.api_dba_dbd_dst().VerificateEmailSentKey(Email, EmailVerificationKey, 8)
    End Function

    ''' <summary>
    ''' One counter for the whole process; with VB's default overflow checking, the 256th increment
    ''' fails because 256 does not fit in a Byte.
    ''' </summary>
    Private Shared VerificationEmailKeySents As Byte = 0

    ''' <summary>
    ''' Two-phase sign-up: code 0 asks for a verification key, and a later call with the received
    ''' code verifies it and creates the account. Returns "B" after too many key requests, "E" when
    ''' sending or verification fails, "-" when a key was sent, and otherwise
    ''' "ID|Email|LastDatedActivity" from the inserted row.
    ''' </summary>
    Public Shared Function SignUpToDBD(ByVal Email As String, ByVal Pass As String, Optional ByVal EmailVerificationCode As Long = 0) As String

        If (EmailVerificationCode = 0) Then
            'Used to send a verification key to user, to be inserted for ...Sign Up
            VerificationEmailKeySents = VerificationEmailKeySents + 1
            ' The counter rises before the check, so requests one to three send a key, and the
            ' fourth and later return "B" without calling the API.
            If (VerificationEmailKeySents > 3) Then
                MsgBox("You tried 3 times to obtain a key. This kind of request has been disabled for you in order to prevent our system from amllicious activity. Get back in a few minutes.")
                Return "B"
            Else
                Dim EmailSentResult As Boolean = New Global.DataAccess.api.dba.dbd.dst.api_dba_dbd_dst().SendEmailVerificationCode(Email, 9)
                If (EmailSentResult = False) Then
                    MsgBox("There was an issue trying to send your email verification key, please try later or contact support. Refer to manual and website taldarex.com for more info.")
                    Return "E"
                Else
                    MsgBox("A verification key was sent to your email. If you do not find, please wait 1-3 minutes and or check Spam folder, if on spam folder, be sure to mark sender as to not spam. As Later you'll receive the License code.")
                    Return "-"
                End If
            End If
        Else
            ' The Long code is narrowed to the Integer parameter, so a code above Integer.MaxValue
            ' throws instead of returning "E".
            If (IsEmailVerificationKeyValid(Email, EmailVerificationCode) = False) Then
                MsgBox("Invalid Email Verification Key")
                Return "E"
            End If
            Dim DT As DataTable = New Global.DataAccess.api.dba.dbd.dst.api_dba_dbd_dst().dba_dbd_use_InsertINE(Email, Pass)
            ' Reads only the first row, so an empty result throws. Example: ID 42 gives "42|"
            ' followed by the email, a bar and the activity date.
            Return DT.Rows.Item(0)("dbd.use.ID") & "|" & DT.Rows.Item(0)("dbd.use.Email") & "|" & DT.Rows.Item(0)("dbd.use.LastDatedActivity")
        End If
    End Function

    Public Shared Function SignUpAndSetDefaultLicense(ByVal UID As UInteger, ByVal Pass As String) As DataTable
        ' Replaces the shared public address for every DatabaseLicense and StorageDevice before
        ' the sign-up call.
        dbd_PublicIP = New Global.DataAccess.api.api().Get_PublicIP()
        Dim DT As DataTable = New Global.DataAccess.api.dba.dbd.dst.api_dba_dbd_dst().dba_dbd_dst_SignUpAndSetDefaultLicense(
            UID,
            Pass,
            dba_ComputerSerial,
            dbd_PublicIP,
            dbd_PrivateIP, 1, 0, 1, 0)
        ' The local steps run only for a positive ID, and both helpers return True as shown. The
        ' same table comes back on every path, so callers must check dba.dbd.dst.ID themselves.
        If (DT.Rows.Item(0).Item("dba.dbd.dst.ID") > 0) Then
            If (SQLL_DBD_IINE(DT) = True) Then
                If SQLL_DST_IINE(DT) = True Then

                    Return DT
                End If
            End If
        End If
        Return DT
    End Function

    ''' <summary>
    ''' Returns True without reading DT, so it does not stop the chain in
    ''' SignUpAndSetDefaultLicense.
    ''' </summary>
    Private Shared Function SQLL_DST_IINE(ByVal DT As DataTable) As Boolean
        Dim result As Boolean = True
        Return result
    End Function

#End Region
#Region "METHODS"
    ''' <summary>
    ''' Initiate Class, Not necessary to use Email or LicenseNumber, as they could move to a Shared Property once Class got a Default Instance
    ''' </summary>
    ''' <param name="Email">User Email</param>
    ''' <param name="LicenseNumber">License Number</param>
    Public Sub New(Optional ByVal Email As String = "", Optional ByVal LicenseNumber As String = "")
        ' Runs first, so on its first run the base Init queries the license with empty email and
        ' serial before this constructor sets dst_Email and dst_Serial.
        MyBase.New("", "")
        dst_Email = Email
        dst_Serial = LicenseNumber
        Init()
    End Sub
    ''' <summary>
    ''' After construction dst_Initiated is already True, so calling this changes only the shared
    ''' email and serial, and Init does nothing.
    ''' </summary>
    Public Sub DST_Init(Optional ByVal Email As String = "", Optional ByVal LicenseNumber As String = "")
        dst_Email = Email
        dst_Serial = LicenseNumber
        Init()
    End Sub
#End Region
#Region "PROPs"
    Public Property dba_dbd_dst_ID As Integer
    Public Property dba_dbd_dst_Born As Date
    Public Property dba_dbd_dst_Email As String
    Public Property dba_dbd_dst_Serial As String
    Public Property dba_dbd_dst_License_ID As Byte
    Public Property dba_dbd_dst_VMajor As Byte
    Public Property dba_dbd_dst_VMinor As Byte
    Public Property dba_dbd_dst_LastDateActivity As Date
#End Region
#Region "CTRs"

    ''' <summary>
    ''' Copies a record's values without calling StorageDevice.Init, although the base constructor
    ''' and its Init still run.
    ''' </summary>
    Public Sub New(ByVal dba_dbd_ID_ As Integer, ByVal dba_dbd_dst_ID_ As Integer, ByVal dba_dbd_dst_Born_ As Date, ByVal dba_dbd_dst_Email_ As String, ByVal dba_dbd_dst_Serial_ As String, ByVal dba_dbd_License_ID_ As Byte, ByVal dba_dbd_dst_License_ID_ As Byte, ByVal dba_dbd_dst_VMajor_ As Byte, ByVal dba_dbd_dst_VMinor_ As Byte, ByVal dba_dbd_dst_LastDateActivity_ As Date)
        MyBase.New("", "")
        dba_dbd_ID = dba_dbd_ID_
        dba_dbd_dst_ID = dba_dbd_dst_ID_
        dba_dbd_dst_Born = dba_dbd_dst_Born_
        dba_dbd_dst_Email = dba_dbd_dst_Email_
        dba_dbd_dst_Serial = dba_dbd_dst_Serial_
        dba_dbd_License_ID = dba_dbd_License_ID_
        dba_dbd_dst_License_ID = dba_dbd_dst_License_ID_
        dba_dbd_dst_VMajor = dba_dbd_dst_VMajor_
        dba_dbd_dst_VMinor = dba_dbd_dst_VMinor_
        dba_dbd_dst_LastDateActivity = dba_dbd_dst_LastDateActivity_
    End Sub

    ''' <summary>
    ''' Loads the record by ID through the API and copies row 0; an empty result throws, and every
    ''' conversion fails if the column is DBNull.
    ''' </summary>
    Public Sub New(ByVal dba_dbd_ID_ As Integer)
        MyBase.New("", "")
        Dim api As New Global.DataAccess.api.dba.dbd.dst.api_dba_dbd_dst()
        Dim DT As DataTable = api.dba_dbd_dst_S(dba_dbd_ID_)
        Dim DR As DataRow = DT.Rows(0)
        dba_dbd_ID = DR("dba.dbd.ID")
        dba_dbd_dst_ID = DR("dba.dbd.dst.ID")
        dba_dbd_dst_Born = DR("dba.dbd.dst.Born")
        dba_dbd_dst_Email = DR("dba.dbd.dst.Email")
        dba_dbd_dst_Serial = DR("dba.dbd.dst.Serial")
        dba_dbd_dst_License_ID = DR("dba.dbd.dst.License.ID")
        dba_dbd_dst_VMajor = DR("dba.dbd.dst.VMajor")
        dba_dbd_dst_VMinor = DR("dba.dbd.dst.VMinor")
        dba_dbd_dst_LastDateActivity = DR("dba.dbd.dst.LastDateActivity")
    End Sub

#End Region

End Class

''' <summary>
''' Holds the device-level license and the fields of a dbd record; the optional-argument constructor
''' runs Init, and the record constructor fills fields from the API without it.
''' </summary>
Public Class DatabaseLicense
    Inherits RuntimeHost
    Public Const dbd_VMajor As Byte = 1
    Public Const dbd_VMinor As Byte = 0

#Region "MTP"
    ''' <summary>
    ''' Only a completed Init sets this shared flag, so later instances skip Init and keep
    ''' dbd_License at Locked.
    ''' </summary>
    Private Shared dbd_Initiated As Boolean = False
    Public Shared Property dbd_ID As Integer
    Public Shared Property dbd_Born As Date
    ''' <summary>
    ''' An instance property, unlike dbd_Serial, which is shared.
    ''' </summary>
    Public Property dbd_Email As String
    Public Shared Property dbd_Serial As String
    Public ReadOnly Property dbd_myLicense As dbd_e_License
        Get
            Return dbd_License
        End Get
    End Property
    Private Property dbd_License As dbd_e_License = dbd_e_License.Locked
    ''' <summary>
    ''' Both shared initializers run once when the type is first used; getting the public address
    ''' needs a network call, and SignUpAndSetDefaultLicense replaces the value later.
    ''' </summary>
    Public Shared Property dbd_PublicIP As String = New Global.DataAccess.api.api().Get_PublicIP()
    Public Shared ReadOnly Property dbd_PrivateIP As String = SystemUtils.PrivateIP()
    ''' <summary>
    ''' Creates db/dbd/ if it is missing. When dbd.db is absent, opening the connection creates the
    ''' file, and then the SQL script dbd.sqlite from the same folder runs against it.
    ''' </summary>
    Private Shared Function CreateDBDSQLLIfNotExist()
        Dim DBPath As String = IO.Path.Combine(AppConfig.RootPath, "db/dbd/")
        If Not (Directory.Exists(DBPath)) Then
            IO.Directory.CreateDirectory(IO.Path.Combine(AppConfig.RootPath, "db/dbd/"))
        End If
        ' Checked apart from the folder, so an existing folder without a database still gets one,
        ' and an existing dbd.db is left as it is.
        If Not (File.Exists(IO.Path.Combine(AppConfig.RootPath, "db/dbd/") & "dbd.db")) Then
            Dim result As Integer = 0
            Dim CS As String = "Data Source=" & IO.Path.Combine(AppConfig.RootPath, "db/dbd/") & "dbd.db"
            Dim con As SqliteConnection = New SqliteConnection(CS)
            con.Open()
            Dim cmd As SqliteCommand = con.CreateCommand()
            cmd.CommandText = System.IO.File.ReadAllText(IO.Path.Combine(AppConfig.RootPath, "db/dbd/") & "dbd.sqlite")
            result = cmd.ExecuteNonQuery()
            con.Close()
        End If
    End Function

    Private Function Init()
        'On Class Initialized Code Here
        If Not (dbd_Initiated) Then
            Console.WriteLine("-------------")
            Console.WriteLine("--------------------------")
            Console.WriteLine("----------------------------------------------------")
            Console.WriteLine("-------------------------------------------------------------------------------------------------\")
            ' Offline the license falls back to Guest; online the first row returned by the API
            ' decides it.
            If SystemUtils.IsInternet = False Then
                dbd_License = dbd_e_License.Guest
            Else
                Dim api As New Global.DataAccess.api.api()
                Dim DT As DataTable = api.dbd_GetLicense(AppConfig.ComputerSerial, SystemUtils.PrivateIP(), dbd_Email, dbd_Serial, 1, 0)
                ' Leaving here skips both the local database check and setting dbd_Initiated, so
                ' the next construction tries again.
                If DT.Rows.Count = 0 Then
                    Exit Function
                End If
                SystemUtils.PopulateObjectFromTable("DataAccess.DatabaseLicense", DT)
                ' A column value from 0 to 5 maps onto dbd_e_License; for example, 3 becomes
                ' Standard.
                Dim dbd_LicenseVal As Byte = DT.Rows(0)("dba.dbd.License")
                dbd_License = dbd_LicenseVal
            End If
            Console.WriteLine("Checking local database ...")
            Console.WriteLine("dbd_ExistSQLL: " & dbd_ExistSQLL)
            ' dbd_ExistSQLL is computed once at type initialization and stays False after the
            ' database is created; CreateDBDSQLLIfNotExist checks for the file again itself.
            If dbd_ExistSQLL = False Then
                Console.WriteLine("Creating local SQLLite DB ...")
                CreateDBDSQLLIfNotExist()
            End If
            dbd_Initiated = True
        End If
    End Function

    ''' <summary>
    ''' Returns True without reading DT.
    ''' </summary>
    Public Shared Function SQLL_DBD_IINE(ByVal DT As DataTable) As Boolean
        Dim result As Boolean = True
        Return result
    End Function

#End Region

#Region "CTRs"

    ''' <summary>
    ''' Local Use Instantiate PrimaryDBD
    ''' </summary>
    ''' <param name="Email">User Email</param>
    ''' <param name="LicenseNumber">License Number</param>
    Public Sub New(Optional ByVal Email As String = "", Optional ByVal LicenseNumber As String = "")
        dbd_Email = Email
        dbd_Serial = LicenseNumber
        Init()
    End Sub

    Public Sub DBD_Init(Optional ByVal Email As String = "", Optional ByVal LicenseNumber As String = "")
        dbd_Email = Email
        dbd_Serial = LicenseNumber
        Init()
    End Sub

    Public Property dba_ID As Byte
    Public Property dba_dbd_ID As Integer
    Public Property dba_dbd_Born As Date
    Public Property dba_dbd_ComputerSerial As String
    Public Property dba_dbd_Email As String
    Public Property dba_dbd_Serial As String
    Public Property dba_dbd_License_ID As Byte
    Public Property dba_dbd_PublicIP As String
    Public Property dba_dbd_PrivateIP As String
    Public Property dba_dbd_VMajor As Byte
    Public Property dba_dbd_VMinor As Byte
    Public Property dba_dbd_LastDatedActivity As Date

    ''' <summary>
    ''' Does not call Init, and fills fields only when the API returns a row, leaving defaults
    ''' otherwise. Email and Serial map DBNull to Nothing, while the other columns are converted
    ''' directly and must hold values.
    ''' </summary>
    Public Sub New(ByVal dba_ID_ As Byte, ByVal dba_dbd_ComputerSerial_ As String, ByVal dba_dbd_Email_ As String, ByVal dba_dbd_PublicIP_ As String, ByVal dba_dbd_PrivateIP_ As String, ByVal dba_dbd_VMajor_ As Byte, ByVal dba_dbd_VMinor_ As Byte)
        Dim DT As DataTable = New Global.DataAccess.api.dba.dbd.api_dba_dbd().dba_dbd(dba_ID_, dba_dbd_ComputerSerial_, dba_dbd_Email_, dba_dbd_PublicIP_, dba_dbd_PrivateIP_, dba_dbd_VMajor_, dba_dbd_VMinor_)
        If DT.Rows.Count > 0 Then
            Dim DR As DataRow = DT.Rows(0)
            dba_ID = DR("dba.ID")
            dba_dbd_ID = DR("dba.dbd.ID")
            dba_dbd_Born = DR("dba.dbd.Born")
            dba_dbd_ComputerSerial = DR("dba.dbd.ComputerSerial")
            dba_dbd_Email = If(DR.IsNull("dba.dbd.Email"), Nothing, CStr(DR("dba.dbd.Email")))
            dba_dbd_Serial = If(DR.IsNull("dba.dbd.Serial"), Nothing, CStr(DR("dba.dbd.Serial")))
            dba_dbd_License_ID = DR("dba.dbd.License.ID")
            dba_dbd_PublicIP = DR("dba.dbd.PublicIP")
            dba_dbd_PrivateIP = DR("dba.dbd.PrivateIP")
            dba_dbd_VMajor = DR("dba.dbd.VMajor")
            dba_dbd_VMinor = DR("dba.dbd.VMinor")
            dba_dbd_LastDatedActivity = DR("dba.dbd.LastDatedActivity")
        End If

    End Sub
#End Region

    Public Enum dbd_e_License As Byte
        ''' <summary>
        ''' Nothing is allowed to be done by user unless update to latest version ..., locked because of expired or community edition has expired
        ''' </summary>
        Locked = 0
        ''' <summary>
        ''' No Email Serial, Has Computer Serial
        ''' </summary>
        Guest = 1
        ''' <summary>
        ''' No Financial available (No Banking or Benchmarking Credits)
        ''' </summary>
        NDF = 2
        Standard = 3
        Professional = 4
        Enterprise = 5
    End Enum
    ''' <summary>
    ''' Evaluated once at type initialization; Combine with one element returns it unchanged, so
    ''' RootPath must end with a separator for the checked path to point inside RootPath.
    ''' </summary>
    Public Shared ReadOnly dbd_ExistSQLL As Boolean = IO.File.Exists(IO.Path.Combine({AppConfig.RootPath & "db/dbd/"}) & "/dbd.db")


End Class
''' <summary>
''' Declares no members of its own; all its behavior comes from DiskProbe.
''' </summary>
Public Class DriveSignatureProbe
    Inherits DiskProbe
End Class
End Namespace
