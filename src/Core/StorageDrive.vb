' Describes each logical drive letter through System.IO.DriveInfo, and classifies floppy drives by
' asking the device which media it supports. It also builds WMI Win32_DiskDrive-like records for
' physical disks, floppies, optical drives and tapes without WMI, by combining DeviceIoControl
' queries on an open device handle with SetupAPI and Configuration Manager data for the matching
' device node. Refresh fills the instance properties and ends with GetFloppyDriveKind, which calls
' GetSupportedMedia. Each ReadDiskDriveInfo method opens a handle, runs FillFromIoctl and closes
' it, then uses FindDevNode to pick the node that FillFromDevNode reads; the caller must destroy
' the device info set FindDevNode leaves open. SCM detection goes through WMI and writes three
' shared properties, so they describe only the last disk queried.
Namespace Core
''' <summary>
''' SimpleDiskDrive Class : give properties and instructions on disk drive contained in ANY kind of units which can contains a disk drive : HDD, USB Disk Driver, External HDD, Memory Card via Reader...
''' </summary>
Public Class StorageDrive
    Inherits DiskNative
    ''' <summary>
    ''' Both media-type control codes return an array of DISK_GEOMETRY records of GEOMETRY_SIZE
    ''' bytes each; GetSupportedMedia and FillFromIoctl try the storage-class code first and fall
    ''' back to the disk-class one.
    ''' </summary>
    Protected Const IOCTL_STORAGE_GET_MEDIA_TYPES As UInteger = &H2D0C00    ' Get the drive geometry (no data buffer; output is DISK_GEOMETRY[])
    Protected Const IOCTL_DISK_GET_MEDIA_TYPES As UInteger = &H70C00        ' Get the drive geometry (output is DISK_GEOMETRY[])
    ''' <summary>
    ''' 24 bytes: an 8-byte Cylinders value, then MediaType, TracksPerCylinder, SectorsPerTrack and
    ''' BytesPerSector as 4-byte values, so MediaType sits at offset 8 of each record and
    ''' BytesPerSector at offset 20.
    ''' </summary>
    Protected Const GEOMETRY_SIZE As Integer = 24 ' sizeof(DISK_GEOMETRY)

    ''' <summary>
    ''' From WMI : form factor of the last queried physical disk
    ''' </summary>
    Public Shared Property FormFactor As String = Nothing
    ''' <summary>
    ''' From WMI : media type of the last queried physical disk
    ''' </summary>
    Public Shared Property MediaTypeCode As String = Nothing
    ''' <summary>
    ''' From WMI : capabilities of the last queried disk drive
    ''' </summary>
    Public Shared Property Cap As UInt16() = Nothing

    ''' <summary>
    ''' Letter of drive : in the good case : A to Z
    ''' </summary>
    ''' <returns>Char</returns>
    ''' <remarks></remarks>
    Public Property sdd_Letter As Char

    ''' <summary>
    ''' Name of the drive : for windows it's the letter and the double dot : X:
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_Name As String = ""

    ''' <summary>
    ''' Drive type of current drive
    ''' </summary>
    Public Property sdd_DriveType As IO.DriveType = IO.DriveType.Unknown

    ''' <summary>
    ''' Drive's format (this is the minimum storing information in file system level). If ready, can be work on.
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_DriveFormat As String = ""

    ''' <summary>
    ''' is drive is ready ? to work with ?
    ''' </summary>
    Public Property sdd_IsReady As Boolean

    ''' <summary>
    ''' Available free space. Here you can know if space is really available for you. (not a reserved space for system or other user)
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_AvailableFreeSpace As Int64

    ''' <summary>
    ''' Total free space of disk drive
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_TotalFreeSpace As Int64

    ''' <summary>
    ''' Total space of disk drive
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_TotalSize As Int64

    ''' <summary>
    ''' Disk drive's Root directory (such as X:\)
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_RootDirectory As String = ""

    ''' <summary>
    ''' Disk drive's volume name
    ''' </summary>
    ''' <returns></returns>
    Public Property sdd_VolumeLabel As String = ""

    ''' <summary>
    ''' Result of GetFloppyDriveKind; every member except NotAFloppy makes sdd_IsFloppyDrive true.
    ''' </summary>
    Enum FLOPPY_DRIVE_KIND As Integer
        NotAFloppy = 0
        ''' <summary>
        ''' Chosen when a removable drive reports no recognised floppy media type but is lettered A
        ''' or B.
        ''' </summary>
        FloppyUnknownSize = 1
        Floppy3_5 = 2
        Floppy5_25 = 3
    End Enum
    ''' <summary>
    ''' limited to floppy disk drive
    ''' </summary>
    Public Property sdd_FloppyKind As FLOPPY_DRIVE_KIND = FLOPPY_DRIVE_KIND.NotAFloppy

    ''' <summary>
    ''' limited to floppy disk drive
    ''' </summary>
    Public ReadOnly Property sdd_IsFloppyDrive As Boolean
        Get
            ' Derived on each read from sdd_FloppyKind, so it follows the last Refresh and needs
            ' no separate storage.
            Return sdd_FloppyKind <> FLOPPY_DRIVE_KIND.NotAFloppy
        End Get
    End Property
    ''' <summary>
    ''' Open a device "drive Letter:" for device-level access (CreateFile). Returns
    ''' INVALID_HANDLE_VALUE (-1) on failure. Caller is responsible for CloseHandle.
    ''' </summary>
    Protected Declare Unicode Function CreateFile Lib "kernel32.dll" Alias "CreateFileW" (ByVal lpFileName As String, ByVal dwDesiredAccess As UInteger, ByVal dwShareMode As UInteger,
                                                                                    ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As UInteger,
                                                                                    ByVal dwFlagsAndAttributes As UInteger, ByVal hTemplateFile As IntPtr) As IntPtr
    ''' <summary>
    '''  Sends a control code directly to a specified device driver, causing the
    ''' corresponding device to perform the corresponding operation.
    ''' </summary>
    ''' <param name="hDevice">device handle</param>
    ''' <param name="dwIoControlCode">control code</param>
    ''' <param name="lpInBuffer">pointer of input data buffer (optionally)</param>
    ''' <param name="nInBufferSize">size of the buffer in bytes</param>
    ''' <param name="lpOutBuffer">pointer of output data buffer (optionally)</param>
    ''' <param name="nOutBufferSize">size in bytes</param>
    ''' <param name="lpBytesReturned">pointer to variable that receives the size, in bytes, of the data stored in the output buffer</param>
    ''' <param name="lpOverlapped">unused here</param>
    ''' <returns>ok</returns>
    Protected Declare Function DeviceIoControlBuf Lib "kernel32.dll" Alias "DeviceIoControl" (ByVal hDevice As IntPtr, ByVal dwIoControlCode As UInteger,
                                                                                        ByVal lpInBuffer As IntPtr, ByVal nInBufferSize As UInteger,
                                                                                        ByVal lpOutBuffer As IntPtr, ByVal nOutBufferSize As UInteger,
                                                                                        ByRef lpBytesReturned As UInteger, ByVal lpOverlapped As IntPtr) As Boolean

    ''' <summary>
    ''' Cluster-based space query; GetFatType uses only the total cluster count it returns.
    ''' </summary>
    Protected Declare Unicode Function GetDiskFreeSpace Lib "kernel32.dll" Alias "GetDiskFreeSpaceW" (ByVal lpRootPathName As String, ByRef lpSectorsPerCluster As UInteger, ByRef lpBytesPerSector As UInteger, ByRef lpNumberOfFreeClusters As UInteger, ByRef lpTotalNumberOfClusters As UInteger) As Boolean

    ''' <summary>
    ''' Every handle opened through CreateFile in this class is released through this call, always
    ''' from a Finally block so an exception cannot leak it.
    ''' </summary>
    Protected Declare Function CloseHandle Lib "kernel32.dll" Alias "CloseHandle" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Builds a device path of the form \\.\X: from the upper-cased letter and opens it with zero
    ''' desired access and shared read and write, which is enough for metadata IOCTLs while other
    ''' processes use the volume. The result is -1 on failure; every caller compares against New
    ''' IntPtr(-1) and closes the handle itself.
    ''' </summary>
    Protected Shared Function OpenDrive(ByVal L As Char) As IntPtr
        Const FILE_SHARE_READ As UInteger = &H1
        Const FILE_SHARE_WRITE As UInteger = &H2
        ' OPEN_EXISTING makes the call fail rather than create anything when the device does not
        ' exist.
        Const OPEN_EXISTING As UInteger = 3
        Return CreateFile("\\.\" & Char.ToUpper(L) & ":", 0, FILE_SHARE_READ Or FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)  ' dwDesiredAccess = 0 : device-level metadata access only
    End Function

    ''' <summary>
    ''' Overwrites the instance properties in stages: the letter, then basic DriveInfo data, then
    ''' format, sizes and label only when the drive is ready, then the floppy kind. Each stage
    ''' swallows its own exceptions, so a failing stage leaves its properties at the values from
    ''' construction or from an earlier Refresh.
    ''' </summary>
    Public Sub Refresh(ByVal L As Char)
        ' IMPORTANT : goal of this function is to reload all properties field list with data from current disk drive, after a reboot, or a disconnect, Reconnect or Mount
        sdd_Letter = Char.ToUpper(L) ' set in an informationnal area this letter given as parameter

        Dim iDriveInfo As IO.DriveInfo = Nothing

        Try
            ' DriveInfo throws for a name that is not a drive letter (for example '1'); the
            ' exception is swallowed, the variable stays Nothing and the next check exits with
            ' only sdd_Letter updated.
            iDriveInfo = New IO.DriveInfo(sdd_Letter.ToString) ' we can try to reload current drive letter given as parameter
        Catch : End Try

        ' An early exit here also skips the floppy detection at the end, so sdd_FloppyKind keeps
        ' its previous value.
        If iDriveInfo Is Nothing Then Exit Sub ' stop sub because the identification of the mem disk is impossible , so never create the object

        Try ' according to partitions which are availables
            sdd_Name = iDriveInfo.Name                   'set disk name
            sdd_DriveType = iDriveInfo.DriveType         'set the drive Type - usually Removable or fixed 
            sdd_RootDirectory = iDriveInfo.RootDirectory.FullName ' Drive Root directory : usually "X:\" at the top of tree
            ' IsReady is read last in this block, so if an earlier line throws, sdd_IsReady keeps
            ' whatever an earlier Refresh stored.
            sdd_IsReady = iDriveInfo.IsReady                      ' check if it's possible to explore its content
        Catch
        End Try

        ' When the drive is not ready, format, sizes and label are not cleared; they keep the
        ' values of the last ready Refresh or their initial defaults.
        If sdd_IsReady = True Then
            Try ' is in mounted status, according to partitions which are availables
                sdd_DriveFormat = iDriveInfo.DriveFormat      ' file system type of the drive
                sdd_TotalSize = iDriveInfo.TotalSize          'Gets the total disk drive size, in bytes.
                sdd_TotalFreeSpace = iDriveInfo.TotalFreeSpace  'Gets the total amount of free disk space on that drive, in bytes.
                sdd_AvailableFreeSpace = iDriveInfo.AvailableFreeSpace  'Gets the free space available to the current user, in bytes, it also considers disk quotas (TotalFreeSpace doesn't).
                sdd_VolumeLabel = iDriveInfo.VolumeLabel        'Gets the volume label

            Catch
            End Try
        End If
        ' Runs even when the drive is not ready, because floppy detection queries the device and
        ' its DriveType rather than the file system, and it opens the device a second time.
        sdd_FloppyKind = GetFloppyDriveKind(sdd_Letter)
    End Sub

    Sub New()
        ' Leaves every sdd_ property at its initializer until Refresh is called with a letter.
        MyBase.New(False, CType(99, DiskNative.STORAGE_MEDIUM_PRODUCT_TYPE)) 'not remote, storage medium product type 99
    End Sub
    Sub New(ByVal L As Char)
        MyBase.New(False, CType(99, DiskNative.STORAGE_MEDIUM_PRODUCT_TYPE)) 'not remote, storage medium product type 99
        ' Same base setup as the parameterless constructor, then a full load for the given letter.
        Refresh(L)
    End Sub
    ''' <summary>
    ''' Creates one StorageDrive per drive the system reports, using the first character of
    ''' DriveInfo.Name ('C' from "C:\"). A drive whose construction throws is skipped, so the list
    ''' can be shorter than GetDrives.
    ''' </summary>
    Public Shared Function GetAll() As List(Of StorageDrive)
        Dim L As List(Of StorageDrive) = New List(Of StorageDrive)
        For Each iDriveInfo As IO.DriveInfo In IO.DriveInfo.GetDrives()
            Try
                L.Add(New StorageDrive(iDriveInfo.Name(0)))
            Catch
            End Try
        Next
        Return L
    End Function
    ''' <summary>
    ''' Returns the MediaType field of each DISK_GEOMETRY record the device reports, in device order
    ''' with duplicates kept. An unopenable device, or both control codes failing, yields an empty
    ''' list rather than Nothing.
    ''' </summary>
    Public Shared Function GetSupportedMedia(ByVal L As Char) As List(Of MediaCatalog.MEDIA_TYPE)
        Dim listProperty As New List(Of MediaCatalog.MEDIA_TYPE)

        Dim hDevice As IntPtr = OpenDrive(L)
        ' -1 is INVALID_HANDLE_VALUE; returning here avoids both the allocation and CloseHandle on
        ' an invalid handle.
        If hDevice = New IntPtr(-1) Then Return listProperty

        ' 768 bytes holds exactly 32 records of GEOMETRY_SIZE bytes.
        Dim buffer As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(768) ' Big enough for 32 entries.
        Try
            For Each ioctl As UInteger In {IOCTL_STORAGE_GET_MEDIA_TYPES, IOCTL_DISK_GET_MEDIA_TYPES}
                Dim bytesReturned As UInteger = 0
                ' Success alone is not enough; at least one whole record must have come back
                ' before anything is read.
                If DeviceIoControlBuf(hDevice, ioctl, IntPtr.Zero, 0, buffer, 768, bytesReturned, IntPtr.Zero) AndAlso bytesReturned >= GEOMETRY_SIZE Then
                    ' Integer division drops a trailing partial record, and the -1 turns the count
                    ' into a last index: 72 bytes returned gives 72 \ 24 - 1 = 2, so records 0 to
                    ' 2 are read.
                    Dim count As Integer = CInt(bytesReturned \ GEOMETRY_SIZE) - 1

                    For index = 0 To count
                        ' Offset 8 within each record is MediaType; record 2, for example, is read
                        ' at 2 * 24 + 8 = 56.
                        listProperty.Add(CType(Runtime.InteropServices.Marshal.ReadInt32(buffer, index * GEOMETRY_SIZE + 8), MediaCatalog.MEDIA_TYPE)) ' MediaType
                    Next

                    ' The first code that returns a whole record wins; the disk-class code is
                    ' tried only when the storage-class one fails or returns too little.
                    Exit For
                End If
            Next
        Finally
            ' The buffer and the handle are freed on every path out, including the early return
            ' inside the loop and exceptions.
            Runtime.InteropServices.Marshal.FreeHGlobal(buffer)
            CloseHandle(hDevice)
        End Try

        Return listProperty
    End Function

    ''' <summary>
    ''' Decides in this order: a drive that is not removable, or whose DriveInfo cannot be built, is
    ''' not a floppy; otherwise any 3.5-inch media type wins over any 5.25-inch one; with neither,
    ''' letters A and B still count as a floppy of unknown size, and any other removable drive is
    ''' not a floppy.
    ''' </summary>
    Public Shared Function GetFloppyDriveKind(ByVal L As Char) As FLOPPY_DRIVE_KIND
        ' Upper-casing lets the A/B test at the end match 'a' and 'b' as well.
        L = Char.ToUpper(L)

        Try
            With New IO.DriveInfo(L.ToString)
                ' This cheap DriveInfo test runs first, so fixed, network and optical drives are
                ' rejected without opening the device.
                If .DriveType <> IO.DriveType.Removable Then
                    Return FLOPPY_DRIVE_KIND.NotAFloppy
                End If
            End With
        Catch
            ' An invalid letter makes the DriveInfo constructor throw; that counts as no floppy
            ' instead of an error.
            Return FLOPPY_DRIVE_KIND.NotAFloppy
        End Try

        Dim has3_5 As Boolean = False
        Dim has5_25 As Boolean = False

        ' Scans the whole list rather than stopping at the first hit, so a drive that advertises
        ' both sizes is reported as 3.5-inch by the order of the tests below.
        For Each p As MediaCatalog.MEDIA_TYPE In GetSupportedMedia(L)
            If MediaCatalog.Is35Floppy(p) Then has3_5 = True
            If MediaCatalog.Is525Floppy(p) Then has5_25 = True
        Next

        If has3_5 Then
            Return FLOPPY_DRIVE_KIND.Floppy3_5
        ElseIf has5_25 Then
            Return FLOPPY_DRIVE_KIND.Floppy5_25
        ElseIf L = "A"c OrElse L = "B"c Then
            Return FLOPPY_DRIVE_KIND.FloppyUnknownSize
        Else
            Return FLOPPY_DRIVE_KIND.NotAFloppy
        End If

    End Function

    ''' <summary>
    ''' Shorthand for the kind test; it queries the device again on each call.
    ''' </summary>
    Public Shared Function IsFloppyDrive(ByVal L As Char) As Boolean
        Return GetFloppyDriveKind(L) <> FLOPPY_DRIVE_KIND.NotAFloppy
    End Function

    ''' <summary>
    ''' Determines the FAT volume type (12, 16 or 32) of a drive whose file system
    ''' is reported as FAT. Returns 32 for FAT32, 16 or 12 for FAT; 0 if the drive
    ''' is not formatted FAT or cannot be queried (no media, ...).
    ''' </summary>
    Public Shared Function GetFatType(ByVal L As Char) As Integer
        ' Stays "" if DriveInfo throws, but every such path returns 0 before fs is compared.
        Dim fs As String = ""
        Try
            Dim di As New IO.DriveInfo(L.ToString)
            ' An unready volume (no media) returns 0 before DriveFormat is read, since reading
            ' DriveFormat on it throws.
            If Not di.IsReady Then Return 0
            fs = di.DriveFormat
        Catch
            Return 0
        End Try

        ' FAT32 is recognised by name alone, case-insensitively, and needs no cluster query.
        If String.Equals(fs, "FAT32", StringComparison.OrdinalIgnoreCase) Then Return 32
        ' Any other file system name, such as NTFS, exFAT or an empty string, gives 0.
        If Not String.Equals(fs, "FAT", StringComparison.OrdinalIgnoreCase) Then Return 0  ' not a FAT volume

        ' FAT volume : type 12 / 16 determined from the cluster count (FAT32 already handled above).
        Dim sectorsPerCluster As UInteger = 0, bytesPerSector As UInteger = 0, freeClusters As UInteger = 0, totalClusters As UInteger = 0
        ' The root path is rebuilt as the upper-cased letter plus ":\". If the cluster query
        ' fails, the volume is known to be FAT but not which kind, and 16 is returned.
        If Not GetDiskFreeSpace(Char.ToUpper(L) & ":\", sectorsPerCluster, bytesPerSector, freeClusters, totalClusters) Then
            Return 16
        End If
        ' Fewer than 4085 clusters means FAT12, anything else FAT16; 2847 total clusters gives 12,
        ' while 4085 or more gives 16.
        Return If(totalClusters < 4085, 12, 16)
    End Function
    ''' <summary>
    ''' Returns sdd_Name, which stays "" until a Refresh reaches DriveInfo.Name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return sdd_Name
    End Function

#Region "Physical Disk tools"

#Region "Win32_DiskDrive-equivalent query"
    ' Win32_DiskDrive equivalent to WMI class Win32_DiskDrive.
    ' info gathered with SetupAPI (device interface classes) for descriptive information plus I/O control calls (DeviceIoControl) for hardware info.

    Public Structure Win32_DiskDrive
        Public Availability As UShort
        Public BytesPerSector As UInteger
        ''' <summary>
        ''' FillFromIoctl always puts 3 first, then 4, 7 and 10 in that order when their tests pass;
        ''' CapabilityDescriptions holds the matching texts at the same positions.
        ''' </summary>
        Public Capabilities() As UShort ' values: 3-Random Access 4-Supports Writing 7-Supports Removable Media 10-SMART Notification
        Public CapabilityDescriptions() As String
        Public Caption As String
        Public CompressionMethod As String
        ''' <summary>
        ''' Holds the Configuration Manager problem number from FillFromDevNode; 0 pairs with Status
        ''' "OK".
        ''' </summary>
        Public ConfigManagerErrorCode As UInteger
        Public ConfigManagerUserConfig As Boolean
        Public CreationClassName As String
        Public DefaultBlockSize As ULong
        Public Description As String
        ''' <summary>
        ''' Always set equal to Name by the ReadDiskDriveInfo methods.
        ''' </summary>
        Public DeviceID As String
        Public ErrorCleared As Boolean
        Public ErrorDescription As String
        Public ErrorMethodology As String
        Public FirmwareRevision As String
        ''' <summary>
        ''' Set from the caller's index or tape number, then overwritten by the device number from
        ''' FillFromIoctl when that query succeeds.
        ''' </summary>
        Public Index As UInteger
        ''' <summary>
        ''' Filled only when the device property comes back as a FILETIME; the text is in UTC as
        ''' yyyy-MM-dd HH:mm:ss.
        ''' </summary>
        Public InstallDate As String
        Public InterfaceType As String
        Public LastErrorCode As UInteger
        Public Manufacturer As String
        Public MaxBlockSize As ULong
        Public MaxMediaSize As ULong
        Public MediaLoaded As Boolean
        ''' <summary>
        ''' Either a single name from the geometry query or a comma-separated list from
        ''' GET_MEDIA_TYPES_EX, which replaces it when it yields any names.
        ''' </summary>
        Public MediaType As String
        Public MinBlockSize As ULong
        Public Model As String
        ''' <summary>
        ''' A device path such as \\.\PHYSICALDRIVE0, \\.\A: or \\.\TAPE0, depending on which reader
        ''' built the record.
        ''' </summary>
        Public Name As String
        Public NeedsCleaning As Boolean
        ''' <summary>
        ''' Set by the DISK_GEOMETRY array count and replaced by the number of distinct names from
        ''' GET_MEDIA_TYPES_EX when that query yields any.
        ''' </summary>
        Public NumberOfMediaSupported As UInteger
        ''' <summary>
        ''' Counts only layout entries with a non-zero length and a positive partition number.
        ''' </summary>
        Public Partitions As UInteger
        Public PNPDeviceID As String
        Public PowerManagementCapabilities() As UShort
        Public PowerManagementSupported As Boolean
        Public SCSIBus As UInteger
        Public SCSILogicalUnit As UShort
        Public SCSIPort As UShort
        Public SCSITargetId As UShort
        Public SectorsPerTrack As UInteger
        Public SerialNumber As String
        ''' <summary>
        ''' Filled only for MBR layouts; for other partition styles it stays 0.
        ''' </summary>
        Public Signature As UInteger
        ''' <summary>
        ''' The driver-reported size when the extended geometry call works; otherwise the geometry
        ''' product, which can be smaller than the real capacity.
        ''' </summary>
        Public Size As ULong
        Public Status As String                             '     values: OK Error
        Public StatusInfo As UShort
        Public SystemCreationClassName As String
        Public SystemName As String
        Public TotalCylinders As ULong
        Public TotalHeads As UInteger
        ''' <summary>
        ''' Cylinders x tracks per cylinder x sectors per track, clamped at 0 by U64.
        ''' </summary>
        Public TotalSectors As ULong
        Public TotalTracks As ULong
        Public TracksPerCylinder As UInteger
    End Structure
#End Region

#Region "Win32_DiskDrive(-equivalent) facade : device layer (DeviceIoControl + SetupAPI)"
    ' Win32_DiskDrive (-equivalent) fields are read mostly with DeviceIoControl operation (commands:
    ' IOCTL_DISK_GET_DRIVE_GEOMETRY_EX, IOCTL_DISK_GET_DRIVE_GEOMETRY,
    ' IOCTL_STORAGE_QUERY_PROPERTY, IOCTL_STORAGE_GET_DEVICE_NUMBER,
    ' IOCTL_SCSI_GET_ADDRESS, IOCTL_DISK_GET_DRIVE_LAYOUT_EX) and complete
    ' descriptive/PnP data from the SetupAPI device tree (registry and DEVPKEY_* properties).
    ' The floppy drives additionally use QueryDosDevice to
    ' locate their controller in the floppy PnP node. All best-effort: any field that
    ' cannot be obtained is simply left at default value.

#Region "API for Win32_DiskDrive facade"
    Private Const IOCTL_DISK_GET_DRIVE_GEOMETRY As UInteger = &H70000     ' returns DISK_GEOMETRY
    Private Const IOCTL_DISK_GET_DRIVE_GEOMETRY_EX As UInteger = &H700A0  ' returns DISK_GEOMETRY_EX (adds Size)
    Private Const IOCTL_STORAGE_QUERY_PROPERTY As UInteger = &H2D1400     ' storage descriptor / device type
    Private Const IOCTL_STORAGE_GET_DEVICE_NUMBER As UInteger = &H2D1080  ' STORAGE_DEVICE_NUMBER
    Private Const IOCTL_SCSI_GET_ADDRESS As UInteger = &H41018            ' SCSI_ADDRESS
    Private Const IOCTL_DISK_GET_DRIVE_LAYOUT_EX As UInteger = &H70050    ' DRIVE_LAYOUT_INFORMATION_EX
    ''' <summary>
    ''' Both zero-length codes are used by FillFromIoctl only for whether the call succeeds.
    ''' </summary>
    Private Const IOCTL_STORAGE_CHECK_VERIFY As UInteger = &H2D4800       ' zero-length ; success=media loaded
    Private Const IOCTL_DISK_IS_WRITABLE As UInteger = &H70024            ' zero-length ; success=writable ; Error=read-only
    ''' <summary>
    ''' FillFromIoctl uses only whether this call succeeds; the failure-prediction data it returns
    ''' is discarded.
    ''' </summary>
    Private Const IOCTL_STORAGE_PREDICT_FAILURE As UInteger = &H2D1100    ' output: failure-prediction data

    ''' <summary>
    ''' Combined in SetupDiGetClassDevs so that only devices that are present and expose the given
    ''' interface class are listed.
    ''' </summary>
    Private Const DIGCF_PRESENT As UInteger = &H2
    Private Const DIGCF_DEVICEINTERFACE As UInteger = &H10

    ' --- CD/DVD/Blu-ray identifier ---
    Private Const IOCTL_STORAGE_GET_MEDIA_TYPES_EX As UInteger = &H2D0C04
    ''' <summary>
    ''' Used by ReadOpticalProfile with a SCSI_PASS_THROUGH_DIRECT header built byte by byte in
    ''' unmanaged memory.
    ''' </summary>
    Private Const IOCTL_SCSI_PASS_THROUGH_DIRECT As UInteger = &H4D014    ' send a SCSI command directly to optical drive

    Private Declare Unicode Function SetupDiGetClassDevs Lib "setupapi.dll" Alias "SetupDiGetClassDevsW" (ByRef ClassGuid As Guid, ByVal Enumerator As String, ByVal hwndParent As IntPtr, ByVal Flags As UInteger) As IntPtr

    ''' <summary>
    ''' Returns False once MemberIndex passes the last interface, which is what ends every
    ''' enumeration loop here.
    ''' </summary>
    Private Declare Function SetupDiEnumDeviceInterfaces Lib "setupapi.dll" Alias "SetupDiEnumDeviceInterfaces" (ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As Guid, ByVal MemberIndex As UInteger, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean

    ''' <summary>
    ''' Called twice by GetInterfacePath: first with no buffer to learn the required size, then with
    ''' a buffer of that size.
    ''' </summary>
    Private Declare Unicode Function SetupDiGetDeviceInterfaceDetail Lib "setupapi.dll" Alias "SetupDiGetDeviceInterfaceDetailW" (ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As UInteger, ByRef RequiredSize As UInteger, ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean

    ''' <summary>
    ''' Called only by DevRegString, with a fixed 2048-byte buffer.
    ''' </summary>
    Private Declare Unicode Function SetupDiGetDeviceRegistryProperty Lib "setupapi.dll" Alias "SetupDiGetDeviceRegistryPropertyW" (ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByVal [Property] As UInteger, ByRef PropertyRegDataType As UInteger, ByVal PropertyBuffer As IntPtr, ByVal PropertyBufferSize As UInteger, ByRef RequiredSize As UInteger) As Boolean

    ''' <summary>
    ''' Called once, with a FILETIME-sized buffer, to read the install date in FillFromDevNode.
    ''' </summary>
    Private Declare Unicode Function SetupDiGetDeviceProperty Lib "setupapi.dll" Alias "SetupDiGetDevicePropertyW" (ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByRef PropertyKey As DEVPROPKEY, ByRef PropertyType As UInteger, ByVal PropertyBuffer As IntPtr, ByVal PropertyBufferSize As UInteger, ByRef RequiredSize As UInteger, ByVal Flags As UInteger) As Boolean

    ''' <summary>
    ''' Frees a set from SetupDiGetClassDevs; FindDevNode calls it on failure, its callers call it
    ''' after success.
    ''' </summary>
    Private Declare Function SetupDiDestroyDeviceInfoList Lib "setupapi.dll" Alias "SetupDiDestroyDeviceInfoList" (ByVal DeviceInfoSet As IntPtr) As Boolean

    ''' <summary>
    ''' Returns 0 (CR_SUCCESS) when it works; the node's status flags and problem number come back
    ''' through the ByRef arguments.
    ''' </summary>
    <Runtime.InteropServices.DllImport("cfgmgr32.dll", EntryPoint:="CM_Get_DevNode_Status")>
    Private Shared Function CM_Get_DevNode_Status(ByRef pulStatus As UInteger, ByRef pulProblemNumber As UInteger, ByVal dnDevInst As UInteger, ByVal ulFlags As UInteger) As UInteger
    End Function

    ''' <summary>
    ''' Writes the device instance ID of a node into the StringBuilder; 0 means success.
    ''' </summary>
    <Runtime.InteropServices.DllImport("cfgmgr32.dll", EntryPoint:="CM_Get_Device_IDW", CharSet:=Runtime.InteropServices.CharSet.Unicode)>
    Private Shared Function CM_Get_Device_ID(ByVal dnDevInst As UInteger, ByVal Buffer As Text.StringBuilder, ByVal BufferLen As UInteger, ByVal ulFlags As UInteger) As UInteger
    End Function

    ''' <summary>
    ''' Gives the NT device path behind a DOS name such as "A:"; ReadDiskDriveInfoFloppy looks for a
    ''' FloppyN part in it.
    ''' </summary>
    Private Declare Unicode Function QueryDosDevice Lib "kernel32.dll" Alias "QueryDosDeviceW" (ByVal lpDeviceName As String, ByVal lpTargetPath As Text.StringBuilder, ByVal ucchMax As UInteger) As UInteger

    Private Shared ReadOnly GUID_DEVINTERFACE_DISK As New Guid("53F56307-B6BF-11D0-94F2-00A0C91EFB8B")
    Private Shared ReadOnly GUID_DEVINTERFACE_FLOPPY As New Guid("53F56311-B6BF-11D0-94F2-00A0C91EFB8B")
    ''' <summary>
    ''' Combined with pid 100 to form the property key that FillFromDevNode reads as the install
    ''' date.
    ''' </summary>
    Private Shared ReadOnly DEVPKEY_Device_InstallDate_Guid As New Guid("83DA6326-97A6-4088-9453-A1923F573B29")

    ' --- Optical disc DeviceIoControl ---
    ' read optical media type (BD Blu-ray)
    Private Shared ReadOnly GUID_DEVINTERFACE_CDROM As New Guid("53F56308-B6BF-11D0-94F2-00A0C91EFB8B")
    ' read Tape known type too
    Private Shared ReadOnly GUID_DEVINTERFACE_TAPE As New Guid("53F5630B-B6BF-11D0-94F2-00A0C91EFB8B")
#End Region

#Region "SetupAPI helper structs / enums"

    ' Win32_DiskDrive (-equivalent) fields are read mostly with DeviceIoControl,
    ' and complete descriptive/PnP data from the SetupAPI device tree.

    Private Structure DISK_GEOMETRY
        ''' <summary>
        ''' Buffers are read by offset rather than by marshalling this structure, and those offsets
        ''' follow this layout: Cylinders 0, MediaType 8, TracksPerCylinder 12, SectorsPerTrack 16,
        ''' BytesPerSector 20.
        ''' </summary>
        Public Cylinders As Long
        Public MediaType As Integer
        Public TracksPerCylinder As Integer
        Public SectorsPerTrack As Integer
        Public BytesPerSector As Integer
    End Structure

    Private Structure DISK_GEOMETRY_EX
        ''' <summary>
        ''' DiskSize follows the 24-byte geometry at offset 24, which is where FillFromIoctl reads
        ''' it after the extended call.
        ''' </summary>
        Public Geometry As DISK_GEOMETRY
        Public DiskSize As ULong
        Public PartitionStyle As Integer
        Public Extra As Long
    End Structure

    ''' <summary>
    ''' Passed ByRef to SetupDiGetDeviceProperty; the pair of GUID and pid identifies one device
    ''' property.
    ''' </summary>
    Private Structure DEVPROPKEY
        Public fmtid As Guid
        Public pid As UInteger
    End Structure

    Private Structure SP_DEVICE_INTERFACE_DATA
        ''' <summary>
        ''' Must be set to the marshalled size of this structure before each
        ''' SetupDiEnumDeviceInterfaces call, which is why the loops create and fill a fresh
        ''' instance on every pass.
        ''' </summary>
        Public cbSize As Integer
        Public InterfaceClassGuid As Guid
        Public Flags As UInteger
        Public Reserved As IntPtr
    End Structure

    Private Structure SP_DEVINFO_DATA
        Public cbSize As Integer
        Public ClassGuid As Guid
        ''' <summary>
        ''' The device instance handle that the CM_ functions take in FillFromDevNode and
        ''' GetPnpDeviceIdOfPhysicalDrive.
        ''' </summary>
        Public DevInst As UInteger
        Public Reserved As IntPtr
    End Structure

#End Region

#Region "Win32_DiskDrive(-equivalent) facade : helpers"

    ''' <summary>
    ''' Clamps a signed 64-bit value into UInteger instead of throwing: -5 gives 0, 5000000000 gives
    ''' 4294967295, and 512 stays 512.
    ''' </summary>
    Private Shared Function U32(x As Long) As UInteger
        If x < 0 Then
            Return 0UI
        ElseIf x > 4294967295L Then
            Return UInteger.MaxValue
        Else
            Return CUInt(x)
        End If
    End Function

    ''' <summary>
    ''' Negative values become 0 rather than throwing in CULng; non-negative values convert
    ''' unchanged.
    ''' </summary>
    Private Shared Function U64(x As Long) As ULong
        If x < 0 Then
            Return 0UL
        Else
            Return CULng(x)
        End If
    End Function

    Private Shared Function AnsiAt(p As IntPtr, total As Integer, rel As Integer) As String
        ' reads a trimmed ANSI string at offset rel of a buffer of total bytes ; "" if the offset is outside
        If rel <= 0 OrElse rel >= total Then Return ""
        ' Reads from the offset up to the next zero byte.
        Dim s As String = Runtime.InteropServices.Marshal.PtrToStringAnsi(New IntPtr(p.ToInt64() + rel))
        If s Is Nothing Then Return ""
        ' Trim removes the leading and trailing blanks that pad these identifier fields.
        Return s.Trim()
    End Function

    ''' <summary>
    ''' Asks for STORAGE_DEVICE_NUMBER (12 bytes: DeviceType, DeviceNumber, PartitionNumber) and
    ''' returns DeviceNumber from offset 4, or -1 if the call fails; for \\.\PhysicalDrive2 this is
    ''' 2, which is what FindDevNode compares against.
    ''' </summary>
    Private Shared Function DeviceNumberOfHandle(h As IntPtr) As Integer
        Dim buf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(12)
        Try
            Dim ret As UInteger = 0
            If DeviceIoControlBuf(h, IOCTL_STORAGE_GET_DEVICE_NUMBER, IntPtr.Zero, 0, buf, 12, ret, IntPtr.Zero) Then Return Runtime.InteropServices.Marshal.ReadInt32(buf, 4) ' DeviceNumber
            Return -1
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(buf)
        End Try
    End Function

    Private Shared Function DeviceNumberOfPath(path As String) As Integer
        ' Opens with no access, share read and write (3) and open-existing (3), the same as
        ' OpenDrive's constants.
        Dim hDevice As IntPtr = CreateFile(path, 0, 3, IntPtr.Zero, 3, 0, IntPtr.Zero)
        If hDevice = New IntPtr(-1) Then Return -1
        Try
            ' The handle is closed in Finally even when the query throws, and -1 flows back
            ' unchanged when the query fails.
            Return DeviceNumberOfHandle(hDevice)
        Finally
            CloseHandle(hDevice)
        End Try
    End Function

    ''' <summary>
    ''' Returns the device interface path that can be passed to CreateFile, and fills did with the
    ''' owning device node, or returns Nothing when either call fails.
    ''' </summary>
    Private Shared Function GetInterfacePath(hSet As IntPtr, ByRef ifd As SP_DEVICE_INTERFACE_DATA, ByRef did As SP_DEVINFO_DATA) As String
        Dim required As UInteger = 0
        ' This first call is expected to fail; it only reports the required buffer size and fills
        ' did.
        SetupDiGetDeviceInterfaceDetail(hSet, ifd, IntPtr.Zero, 0, required, did)
        ' A zero size means the interface could not be described at all, so the caller skips it.
        If required = 0 Then Return Nothing

        Dim buf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(CInt(required))
        Try
            ' cbSize must be the fixed header size of SP_DEVICE_INTERFACE_DETAIL_DATA_W, which
            ' depends on the process bitness: 8 in a 64-bit process, 6 in a 32-bit one.
            Runtime.InteropServices.Marshal.WriteInt32(buf, 0, If(IntPtr.Size = 8, 8, 6)) ' cbSize of SP_DEVICE_INTERFACE_DETAIL_DATA
            If Not SetupDiGetDeviceInterfaceDetail(hSet, ifd, buf, required, required, did) Then Return Nothing
            ' The Unicode device path starts right after the 4-byte cbSize field.
            Return Runtime.InteropServices.Marshal.PtrToStringUni(New IntPtr(buf.ToInt64() + 4L))
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(buf)
        End Try
    End Function

    ''' <summary>
    ''' Matching by device number opens every enumerated interface until the first match. The
    ''' ordinal is compared with the enumeration index of an interface whose path could be read, not
    ''' with the count of readable ones.
    ''' </summary>
    Private Shared Function FindDevNode(interfaceGuid As Guid, wantedDeviceNumber As Integer, fallbackOrdinal As Integer, ByRef hSet As IntPtr, ByRef did As SP_DEVINFO_DATA) As Boolean
        ' finds the devnode whose device number is wantedDeviceNumber ; else the one at fallbackOrdinal ; else the only one.
        ' On success hSet stays open and must be destroyed by the caller.
        Dim classGuid As Guid = interfaceGuid
        hSet = SetupDiGetClassDevs(classGuid, Nothing, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE)
        Dim memberIndex As UInteger
        Dim found As Integer
        Dim first As SP_DEVINFO_DATA = Nothing, byOrdinal As SP_DEVINFO_DATA = Nothing
        ' On failure hSet is reset to Zero, so callers never hold the -1 sentinel and have nothing
        ' to destroy.
        If hSet = New IntPtr(-1) Then
            hSet = IntPtr.Zero
            Return False
        End If

        memberIndex = 0
        found = 0
        Dim hasOrdinal As Boolean = False
        While True
            Dim ifd As SP_DEVICE_INTERFACE_DATA = Nothing
            ifd.cbSize = Runtime.InteropServices.Marshal.SizeOf(GetType(SP_DEVICE_INTERFACE_DATA))
            ' Ends the loop at the first index with no interface.
            If Not SetupDiEnumDeviceInterfaces(hSet, IntPtr.Zero, classGuid, memberIndex, ifd) Then Exit While

            Dim dev As SP_DEVINFO_DATA = Nothing
            dev.cbSize = Runtime.InteropServices.Marshal.SizeOf(GetType(SP_DEVINFO_DATA))
            Dim path As String = GetInterfacePath(hSet, ifd, dev)
            ' Interfaces whose path cannot be read are neither counted nor chosen by ordinal.
            If path IsNot Nothing Then
                found += 1
                ' The first readable device is kept for the case where it is the only one.
                If found = 1 Then first = dev
                ' With fallbackOrdinal 1, the interface at enumeration index 1 is remembered; -1
                ' never matches.
                If CInt(memberIndex) = fallbackOrdinal Then
                    byOrdinal = dev
                    hasOrdinal = True
                End If
                ' A negative wanted number disables this test, leaving only the ordinal and
                ' single-device fallbacks; a match returns at once and leaves hSet open for the
                ' caller.
                If wantedDeviceNumber >= 0 AndAlso DeviceNumberOfPath(path) = wantedDeviceNumber Then
                    did = dev
                    Return True
                End If
            End If
            memberIndex += 1UI
        End While

        ' Fallback order is the ordinal match, then the only device found. With two or more
        ' candidates and neither match, for example two disks, wanted 5 and ordinal -1, the set is
        ' destroyed and False returned.
        If hasOrdinal Then
            did = byOrdinal
            Return True
        ElseIf found = 1 Then
            did = first
            Return True
        Else
            ' Destroyed here because on a False return the caller has nothing to clean up.
            SetupDiDestroyDeviceInfoList(hSet)
            hSet = IntPtr.Zero
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads a registry property into a fixed 2048-byte buffer and takes it as a Unicode string up
    ''' to the first zero, trimmed. For a multi-string property only the first entry is kept; any
    ''' failure, including a larger value, gives "".
    ''' </summary>
    Private Shared Function DevRegString(hSet As IntPtr, ByRef did As SP_DEVINFO_DATA, prop As UInteger) As String
        Dim buf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(2048)
        Try
            Dim regType As UInteger = 0
            Dim required As UInteger = 0
            If SetupDiGetDeviceRegistryProperty(hSet, did, prop, regType, buf, 2048, required) Then
                Dim s As String = Runtime.InteropServices.Marshal.PtrToStringUni(buf)
                Return If(s Is Nothing, "", s.Trim())
            End If
            Return ""
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(buf)
        End Try
    End Function

    ''' <summary>
    ''' Four independent Try blocks, so a failure in one (for example the install date) does not
    ''' lose values already set. It writes only Description, Manufacturer, Caption, Model,
    ''' PNPDeviceID, ConfigManagerErrorCode, Status and InstallDate, leaving the fields from
    ''' FillFromIoctl intact.
    ''' </summary>
    Private Shared Sub FillFromDevNode(hSet As IntPtr, ByRef did As SP_DEVINFO_DATA, ByRef info As Win32_DiskDrive)
        Try
            info.Description = DevRegString(hSet, did, 0)   ' SPDRP_DEVICEDESC
            info.Manufacturer = DevRegString(hSet, did, 11) ' SPDRP_MFG
            info.Caption = DevRegString(hSet, did, 12)      ' SPDRP_FRIENDLYNAME
            ' When the device has no friendly name, Caption falls back to the description, and
            ' Model copies whichever Caption ends up with.
            If info.Caption = "" Then info.Caption = info.Description
            info.Model = info.Caption
        Catch
        End Try

        Try
            Dim sb As New Text.StringBuilder(512)
            ' 512 characters are offered; a return of 0 (CR_SUCCESS) means sb holds the instance
            ' ID, otherwise PNPDeviceID stays unchanged.
            If CM_Get_Device_ID(did.DevInst, sb, 512, 0) = 0 Then info.PNPDeviceID = sb.ToString
        Catch
        End Try

        Try
            Dim status As UInteger = 0
            Dim problem As UInteger = 0
            ' Status becomes "OK" only when the node reports no problem number, otherwise "Error"
            ' with the number kept in ConfigManagerErrorCode; if the call itself fails, both
            ' fields stay unchanged.
            If CM_Get_DevNode_Status(status, problem, did.DevInst, 0) = 0 Then
                info.ConfigManagerErrorCode = problem
                info.Status = If(problem = 0, "OK", "Error")
            End If
        Catch
        End Try

        Try
            Dim key As DEVPROPKEY = Nothing
            key.fmtid = DEVPKEY_Device_InstallDate_Guid
            key.pid = 100
            Dim buf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(16)
            Try
                Dim propType As UInteger = 0
                Dim required As UInteger = 0
                ' The value is accepted only when it comes back typed as FILETIME (0x10); the
                ' 16-byte buffer is offered as 8 bytes, the size of one FILETIME.
                If SetupDiGetDeviceProperty(hSet, did, key, propType, buf, 8, required, 0) AndAlso propType = &H10UI Then ' DEVPROP_TYPE_FILETIME
                    ' The FILETIME is read as UTC and formatted with the invariant culture, so the
                    ' text does not depend on the user's locale.
                    info.InstallDate = DateTime.FromFileTimeUtc(Runtime.InteropServices.Marshal.ReadInt64(buf, 0)).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                End If
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(buf)
            End Try
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs eight queries on one open handle, each in its own Try so any one can fail alone. The
    ''' removable, writable and failure-prediction flags are gathered on the way and turned into
    ''' Capabilities at the end. Later blocks can overwrite earlier ones: the supported-media block
    ''' replaces the geometry block sizes, and GET_MEDIA_TYPES_EX replaces MediaType and
    ''' NumberOfMediaSupported.
    ''' </summary>
    Private Shared Sub FillFromIoctl(h As IntPtr, ByRef info As Win32_DiskDrive)
        Dim removable As Boolean = False
        Dim writable As Boolean = False
        Dim predictFailure As Boolean = False
        Dim ret As UInteger = 0
        Dim caps As List(Of UShort)
        Dim capDescriptions As List(Of String)

        ' geometry
        Try
            Dim geo As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(512)
            Try
                ' The extended call is tried first because it also reports the real disk size; if
                ' it fails, the plain call fills the same first 24 bytes, and isEx records which
                ' one answered.
                Dim ok As Boolean = DeviceIoControlBuf(h, IOCTL_DISK_GET_DRIVE_GEOMETRY_EX, IntPtr.Zero, 0, geo, 512, ret, IntPtr.Zero)
                Dim isEx As Boolean = ok
                If Not ok Then ok = DeviceIoControlBuf(h, IOCTL_DISK_GET_DRIVE_GEOMETRY, IntPtr.Zero, 0, geo, 512, ret, IntPtr.Zero)
                If ok Then
                    Dim cylinders As Long = Runtime.InteropServices.Marshal.ReadInt64(geo, 0)
                    Dim mediaType As Integer = Runtime.InteropServices.Marshal.ReadInt32(geo, 8)
                    ' Read into Long so the products below are computed in 64 bits.
                    Dim tracksPerCylinder As Long = Runtime.InteropServices.Marshal.ReadInt32(geo, 12)
                    Dim sectorsPerTrack As Long = Runtime.InteropServices.Marshal.ReadInt32(geo, 16)
                    Dim bytesPerSector As Long = Runtime.InteropServices.Marshal.ReadInt32(geo, 20)
                    info.TotalCylinders = U64(cylinders)
                    info.TracksPerCylinder = U32(tracksPerCylinder)
                    ' TotalHeads is given the same value as TracksPerCylinder, one track per head
                    ' in each cylinder.
                    info.TotalHeads = U32(tracksPerCylinder)
                    info.SectorsPerTrack = U32(sectorsPerTrack)
                    info.BytesPerSector = U32(bytesPerSector)
                    ' 1024 cylinders and 255 tracks per cylinder give 261120 tracks; with 63
                    ' sectors per track the next line gives 16450560 sectors.
                    info.TotalTracks = U64(cylinders * tracksPerCylinder)
                    info.TotalSectors = U64(cylinders * tracksPerCylinder * sectorsPerTrack)
                    ' With the extended result, DiskSize at offset 24 is used; otherwise the
                    ' geometry product is used, which for the example above with 512-byte sectors
                    ' is 8422686720 bytes.
                    info.Size = If(isEx, U64(Runtime.InteropServices.Marshal.ReadInt64(geo, 24)), U64(cylinders * tracksPerCylinder * sectorsPerTrack * bytesPerSector)) ' DiskSize
                    ' All three block sizes start as the sector size; the supported-media block
                    ' below may replace the minimum and maximum.
                    info.DefaultBlockSize = U64(bytesPerSector)
                    info.MinBlockSize = U64(bytesPerSector)
                    info.MaxBlockSize = U64(bytesPerSector)
                    ' A temporary DiskNative is used only to get a name for the numeric media type
                    ' through its DeviceMediatypeName property.
                    Dim media As New DiskNative(False, DiskNative.STORAGE_MEDIUM_PRODUCT_TYPE.NotIndicated)
                    media.DeviceMediaTypeEnum = CType(mediaType, MediaCatalog.MEDIA_TYPE)
                    info.MediaType = media.DeviceMediatypeName
                End If
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(geo)
            End Try
        Catch
        End Try

        ' storage device descriptor
        Try
            ' STORAGE_PROPERTY_QUERY is 12 bytes: PropertyId, QueryType and a 4-byte
            ' AdditionalParameters, all zero for a standard device-descriptor query.
            Dim query As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(12)
            Dim desc As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(1024)
            Try
                Runtime.InteropServices.Marshal.WriteInt32(query, 0, 0)  ' 0 = StorageDeviceProperty
                Runtime.InteropServices.Marshal.WriteInt32(query, 4, 0)  ' 0 = PropertyStandardQuery
                Runtime.InteropServices.Marshal.WriteInt32(query, 8, 0)
                ' At least 36 bytes are required so the fixed fields up to BusType at offset 28
                ' are present; the strings are located by offsets within the returned bytes.
                If DeviceIoControlBuf(h, IOCTL_STORAGE_QUERY_PROPERTY, query, 12, desc, 1024, ret, IntPtr.Zero) AndAlso ret >= 36 Then
                    Dim size As Integer = CInt(ret)
                    removable = Runtime.InteropServices.Marshal.ReadByte(desc, 10) <> 0                                       ' RemovableMedia
                    info.FirmwareRevision = AnsiAt(desc, size, Runtime.InteropServices.Marshal.ReadInt32(desc, 20))         ' ProductRevisionOffset
                    info.SerialNumber = AnsiAt(desc, size, Runtime.InteropServices.Marshal.ReadInt32(desc, 24))             ' SerialNumberOffset
                    Dim bus As Integer = Runtime.InteropServices.Marshal.ReadInt32(desc, 28)                                ' BusType
                    ' The bus type is mapped to an enum member name using only its low byte; a
                    ' value with no member gives "Unknown".
                    info.InterfaceType = If([Enum].GetName(GetType(DataAccess.BusInfo.STORAGE_BUS_TYPE), CByte(bus And 255)), "Unknown")
                End If
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(query)
                Runtime.InteropServices.Marshal.FreeHGlobal(desc)
            End Try
        Catch
        End Try

        ' device number
        Try
            Dim number As Integer = DeviceNumberOfHandle(h)
            ' A failed query returns -1 and leaves the Index the caller set.
            If number >= 0 Then info.Index = CUInt(number)
        Catch
        End Try

        ' SCSI address
        Try
            ' SCSI_ADDRESS is 8 bytes: a 4-byte Length, then PortNumber, PathId, TargetId and Lun
            ' as single bytes, so PathId at offset 5 becomes SCSIBus.
            Dim address As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(8)
            Try
                If DeviceIoControlBuf(h, IOCTL_SCSI_GET_ADDRESS, IntPtr.Zero, 0, address, 8, ret, IntPtr.Zero) Then
                    info.SCSIPort = Runtime.InteropServices.Marshal.ReadByte(address, 4)
                    info.SCSIBus = Runtime.InteropServices.Marshal.ReadByte(address, 5)
                    info.SCSITargetId = Runtime.InteropServices.Marshal.ReadByte(address, 6)
                    info.SCSILogicalUnit = Runtime.InteropServices.Marshal.ReadByte(address, 7)
                End If
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(address)
            End Try
        Catch
        End Try

        ' partitions / signature
        Try
            ' The header is 48 bytes and each PARTITION_INFORMATION_EX entry 144 bytes, so 32 KB
            ' holds up to 227 entries.
            Dim layoutSize As Integer = 32768
            Dim layout As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(layoutSize)
            Try
                If DeviceIoControlBuf(h, IOCTL_DISK_GET_DRIVE_LAYOUT_EX, IntPtr.Zero, 0, layout, CUInt(layoutSize), ret, IntPtr.Zero) AndAlso ret >= 48 Then
                    Dim style As Integer = Runtime.InteropServices.Marshal.ReadInt32(layout, 0)
                    Dim count As Integer = Runtime.InteropServices.Marshal.ReadInt32(layout, 4)
                    ' Style 0 is MBR; only then is the 32-bit disk signature read at offset 8.
                    If style = 0 Then info.Signature = CUInt(Runtime.InteropServices.Marshal.ReadInt32(layout, 8) And 4294967295L) ' MBR signature
                    Dim partitions As UInteger = 0
                    For i As Integer = 0 To count - 1
                        ' Entry 2 starts at 48 + 2 * 144 = 336 and must end by byte 480 within the
                        ' returned bytes, otherwise counting stops.
                        Dim offset As Integer = 48 + i * 144
                        If offset + 144 > CInt(ret) Then Exit For
                        ' Only entries with a positive length (at +16) and a positive partition
                        ' number (at +24) are counted, so unused MBR slots are skipped.
                        If Runtime.InteropServices.Marshal.ReadInt64(layout, offset + 16) > 0L AndAlso Runtime.InteropServices.Marshal.ReadInt32(layout, offset + 24) > 0 Then partitions += 1UI ' PartitionLength, PartitionNumber
                    Next
                    info.Partitions = partitions
                End If
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(layout)
            End Try
        Catch
        End Try

        ' media loaded, writable, failure prediction
        Try
            ' Both zero-buffer calls are used only for whether they succeed: a drive with no media
            ' fails the first, a read-only one fails the second.
            info.MediaLoaded = DeviceIoControlBuf(h, IOCTL_STORAGE_CHECK_VERIFY, IntPtr.Zero, 0, IntPtr.Zero, 0, ret, IntPtr.Zero)
            writable = DeviceIoControlBuf(h, IOCTL_DISK_IS_WRITABLE, IntPtr.Zero, 0, IntPtr.Zero, 0, ret, IntPtr.Zero)
            Dim predict As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(520)
            Try
                ' Success alone adds the SMART capability; the prediction data itself is not
                ' examined.
                predictFailure = DeviceIoControlBuf(h, IOCTL_STORAGE_PREDICT_FAILURE, IntPtr.Zero, 0, predict, 520, ret, IntPtr.Zero)
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(predict)
            End Try
        Catch
        End Try

        ' supported media (DISK_GEOMETRY[])
        Try
            Dim mediaBuf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(768)
            Try
                ' Same storage-then-disk order as GetSupportedMedia; the first code that returns a
                ' whole record wins.
                For Each ioctl As UInteger In {IOCTL_STORAGE_GET_MEDIA_TYPES, IOCTL_DISK_GET_MEDIA_TYPES}
                    If DeviceIoControlBuf(h, ioctl, IntPtr.Zero, 0, mediaBuf, 768, ret, IntPtr.Zero) AndAlso ret >= 24 Then
                        ' Here the count is a number of records, so the loop runs to count - 1.
                        Dim count As Integer = CInt(ret \ 24)
                        Dim maxSize As Long = 0
                        Dim minBlock As Long = Long.MaxValue
                        Dim maxBlock As Long = 0
                        For i As Integer = 0 To count - 1
                            Dim offset As Integer = i * GEOMETRY_SIZE
                            ' Capacity of each supported medium is cylinders x tracks per cylinder
                            ' x sectors per track x bytes per sector: 80 x 2 x 18 x 512 = 1474560.
                            Dim mediaSize As Long = Runtime.InteropServices.Marshal.ReadInt64(mediaBuf, offset) * Runtime.InteropServices.Marshal.ReadInt32(mediaBuf, offset + 12) * Runtime.InteropServices.Marshal.ReadInt32(mediaBuf, offset + 16) * Runtime.InteropServices.Marshal.ReadInt32(mediaBuf, offset + 20)
                            Dim blockSize As Long = Runtime.InteropServices.Marshal.ReadInt32(mediaBuf, offset + 20)
                            If mediaSize > maxSize Then maxSize = mediaSize
                            ' Zero block sizes are ignored for the minimum; if every entry reports
                            ' 0, maxBlock stays 0 and the geometry block sizes are kept.
                            If blockSize > 0L AndAlso blockSize < minBlock Then minBlock = blockSize
                            If blockSize > maxBlock Then maxBlock = blockSize
                        Next
                        info.NumberOfMediaSupported = CUInt(count)
                        info.MaxMediaSize = U64(maxSize)
                        If maxBlock > 0L Then
                            info.MinBlockSize = U64(minBlock)
                            info.MaxBlockSize = U64(maxBlock)
                        End If
                        Exit For
                    End If
                Next
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(mediaBuf)
            End Try
        Catch
        End Try

        ' supported media (GET_MEDIA_TYPES_EX)
        Try
            Dim mediaEx As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(4096)
            Try
                ' The reply starts with DeviceType and MediaInfoCount (8 bytes), followed by
                ' 32-byte DEVICE_MEDIA_INFO entries that are bounded by the returned size.
                If DeviceIoControlBuf(h, IOCTL_STORAGE_GET_MEDIA_TYPES_EX, IntPtr.Zero, 0, mediaEx, 4096, ret, IntPtr.Zero) AndAlso ret >= 8 Then
                    Dim deviceType As Integer = Runtime.InteropServices.Marshal.ReadInt32(mediaEx, 0)
                    Dim count As Integer = Runtime.InteropServices.Marshal.ReadInt32(mediaEx, 4)
                    Dim names As New List(Of String)
                    For i As Integer = 0 To count - 1
                        Dim offset As Integer = 8 + i * 32
                        If offset + 32 > CInt(ret) Then Exit For
                        ' Device type 31 selects the tape layout, where the media type is the
                        ' first field of the entry; for other devices it is read 8 bytes into the
                        ' entry.
                        Dim mediaType As Integer = If(deviceType = 31, Runtime.InteropServices.Marshal.ReadInt32(mediaEx, offset), Runtime.InteropServices.Marshal.ReadInt32(mediaEx, offset + 8)) ' tape info / disk info
                        ' Only values of 32 and above are named, and a name already collected is
                        ' not added twice, so two entries of the same type count once.
                        If mediaType >= 32 Then
                            Dim name As String = MediaCatalog.StorageMediaTypeName(mediaType)
                            If Not names.Contains(name) Then names.Add(name)
                        End If
                    Next
                    ' When any names were found they replace both MediaType and the count from the
                    ' previous block; two distinct names give "A, B" and 2.
                    If names.Count > 0 Then
                        info.NumberOfMediaSupported = CUInt(names.Count)
                        info.MediaType = String.Join(", ", names.ToArray())
                    End If
                End If
            Finally
                Runtime.InteropServices.Marshal.FreeHGlobal(mediaEx)
            End Try
        Catch
        End Try

        caps = New List(Of UShort)
        capDescriptions = New List(Of String)
        ' Random Access is always listed first; the other three follow in a fixed order from the
        ' flags gathered above.
        caps.Add(3US)
        capDescriptions.Add("Random Access")
        If writable Then
            caps.Add(4US)
            capDescriptions.Add("Supports Writing")
        End If
        If removable Then
            caps.Add(7US)
            capDescriptions.Add("Supports Removable Media")
        End If
        If predictFailure Then
            caps.Add(10US)
            capDescriptions.Add("SMART Notification")
        End If
        info.Capabilities = caps.ToArray()
        info.CapabilityDescriptions = capDescriptions.ToArray()
    End Sub

#End Region

#Region "Win32_DiskDrive-equivalent query methods"

    ''' <summary>
    ''' Builds a record for \\.\PhysicalDriveN: naming fields first, then device data if the drive
    ''' opens, then PnP data from the disk interface whose device number equals index. With no match
    ''' and ordinal -1, the disk node is still used when it is the only disk. If nothing opens, only
    ''' Index, Name, DeviceID and SystemName are set.
    ''' </summary>
    Public Shared Function ReadDiskDriveInfoPhysical(index As Integer) As Win32_DiskDrive
        Dim diskdrv As Win32_DiskDrive = Nothing
        diskdrv.Index = CUInt(index)
        ' Name is upper case while the open below uses mixed case; Windows matches device names
        ' case-insensitively, so both refer to the same device.
        diskdrv.Name = "\\.\PHYSICALDRIVE" & index
        diskdrv.DeviceID = diskdrv.Name
        diskdrv.SystemName = Environment.MachineName

        Dim hDevice As IntPtr = CreateFile("\\.\PhysicalDrive" & index, 0, 3, IntPtr.Zero, 3, 0, IntPtr.Zero)
        If hDevice <> New IntPtr(-1) Then
            Try
                FillFromIoctl(hDevice, diskdrv)
            Finally
                CloseHandle(hDevice)
            End Try
        End If

        Dim hSet As IntPtr = IntPtr.Zero
        Dim did As SP_DEVINFO_DATA = Nothing
        ' No ordinal fallback is given, so a wrong node is never picked by position.
        If FindDevNode(GUID_DEVINTERFACE_DISK, index, -1, hSet, did) Then
            Try
                FillFromDevNode(hSet, did, diskdrv)
            Finally
                SetupDiDestroyDeviceInfoList(hSet)
            End Try
        End If
        Return diskdrv
    End Function

    ''' <summary>
    ''' Same pattern as the physical reader, for a floppy letter: device data through OpenDrive,
    ''' then the floppy interface node, matched by device number or by the FloppyN number from the
    ''' DOS device name, and finally an InterfaceType taken from the PnP ID when the bus query gave
    ''' none.
    ''' </summary>
    Public Shared Function ReadDiskDriveInfoFloppy(L As Char) As Win32_DiskDrive
        L = Char.ToUpper(L)
        Dim diskdrv As Win32_DiskDrive = Nothing
        diskdrv.Name = "\\.\" & L & ":"
        diskdrv.DeviceID = diskdrv.Name
        diskdrv.SystemName = Environment.MachineName

        Dim devNumber As Integer = -1
        Dim hDevice As IntPtr = OpenDrive(L)

        If hDevice <> New IntPtr(-1) Then
            Try
                FillFromIoctl(hDevice, diskdrv)
                ' The device number is taken while the handle is still open; it stays -1 if the
                ' open failed, which disables matching by number.
                devNumber = DeviceNumberOfHandle(hDevice)
            Finally
                CloseHandle(hDevice)
            End Try
        End If
        ' The generic disk-class interface does not carry the floppy controller node.
        ' match the PnP "FloppyN" node returned by QueryDosDevice(L:).
        Dim floppyIndex As Integer = -1
        Try
            Dim sb As New Text.StringBuilder(260)
            ' A target path containing Floppy0 gives floppyIndex 0, which FindDevNode uses as the
            ' enumeration position fallback.
            If QueryDosDevice(L & ":", sb, 260) <> 0 Then
                Dim m = Text.RegularExpressions.Regex.Match(sb.ToString, "Floppy(\d+)")
                If m.Success Then floppyIndex = Integer.Parse(m.Groups(1).Value)
            End If
        Catch
        End Try

        Dim hSet As IntPtr = IntPtr.Zero
        Dim did As SP_DEVINFO_DATA = Nothing
        ' A successful match leaves hSet open, and it is destroyed right after FillFromDevNode.
        If FindDevNode(GUID_DEVINTERFACE_FLOPPY, devNumber, floppyIndex, hSet, did) Then
            Try
                FillFromDevNode(hSet, did, diskdrv)
            Finally
                SetupDiDestroyDeviceInfoList(hSet)
            End Try
        End If

        ' InterfaceType fallback : derive from the PnP DeviceID root when unavailable.
        If diskdrv.InterfaceType = "" AndAlso diskdrv.PNPDeviceID <> "" Then
            ' Takes the text before the first backslash of the PnP ID, so "ABC\DEF\1" gives "ABC".
            diskdrv.InterfaceType = diskdrv.PNPDeviceID.Split("\"c)(0)
        End If
        Return diskdrv
    End Function

    ''' <summary>
    ''' Every output is reset first, so a False return leaves them empty or zero. True needs the
    ''' open, the query and at least 36 returned bytes; this is the same query as in FillFromIoctl,
    ''' but it also returns vendor, product and the raw device type byte.
    ''' </summary>
    Public Shared Function ReadStorageDescriptor(devicePath As String,
                                                        ByRef vendor As String, ByRef product As String, ByRef revision As String, ByRef serial As String,
                                                        ByRef busType As Integer, ByRef removable As Boolean, ByRef deviceType As Byte) As Boolean
        ' Win32_DiskDrive (-equivalent) disk-device read :
        ' reads only the storage descriptor (vendor, product, revision, serial, bus, removable, device type) of the given device path.

        vendor = "" : product = "" : revision = "" : serial = ""
        busType = 0 : removable = False : deviceType = 0

        Dim hDevice As IntPtr = CreateFile(devicePath, 0, 3, IntPtr.Zero, 3, 0, IntPtr.Zero)
        ' Returns before any allocation, so the Finally below never closes an invalid handle.
        If hDevice = New IntPtr(-1) Then Return False

        Dim inBuf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(12)
        Dim outBuf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(1024)
        Try
            Runtime.InteropServices.Marshal.WriteInt32(inBuf, 0, 0)  ' 0 = StorageDeviceProperty
            Runtime.InteropServices.Marshal.WriteInt32(inBuf, 4, 0)  ' 0 = PropertyStandardQuery
            Runtime.InteropServices.Marshal.WriteInt32(inBuf, 8, 0)  '
            Dim ret As UInteger = 0

            If Not DeviceIoControlBuf(hDevice, IOCTL_STORAGE_QUERY_PROPERTY, inBuf, 12, outBuf, 1024, ret, IntPtr.Zero) Then Return False
            If ret < 36 Then Return False

            Dim size As Integer = CInt(ret)
            ' DeviceType is the single byte at offset 8 of STORAGE_DEVICE_DESCRIPTOR, returned
            ' unconverted.
            deviceType = Runtime.InteropServices.Marshal.ReadByte(outBuf, 8)       ' DeviceType
            removable = Runtime.InteropServices.Marshal.ReadByte(outBuf, 10) <> 0   ' RemovableMedia
            vendor = AnsiAt(outBuf, size, Runtime.InteropServices.Marshal.ReadInt32(outBuf, 12)) ' VendorIdOffset
            product = AnsiAt(outBuf, size, Runtime.InteropServices.Marshal.ReadInt32(outBuf, 16)) 'ProductIdOffset
            revision = AnsiAt(outBuf, size, Runtime.InteropServices.Marshal.ReadInt32(outBuf, 20)) 'ProductRevisionOffset
            serial = AnsiAt(outBuf, size, Runtime.InteropServices.Marshal.ReadInt32(outBuf, 24)) 'SerialNumberOffset
            busType = Runtime.InteropServices.Marshal.ReadInt32(outBuf, 28)        ' BusType
            Return True
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(inBuf)
            Runtime.InteropServices.Marshal.FreeHGlobal(outBuf)
            CloseHandle(hDevice)
        End Try
    End Function

#End Region
#Region "Win32_DiskDrive-equivalent fillers and query private shared case"

    ''' <summary>
    ''' Shared tail of the optical and tape readers: it finds the node for a given interface class
    ''' and copies its PnP data, always destroying the set it opened.
    ''' </summary>
    Private Shared Sub FillFromInterfaceClass(interfaceGuid As Guid, wanted As Integer, ordinal As Integer, ByRef info As Win32_DiskDrive)
        ' equivalent to FillFromDevNode except it applies to a generic DeviceInterface GUID (CD-ROM, BD/DVD, tape reader, ...)
        Dim hSet As IntPtr = IntPtr.Zero
        Dim did As SP_DEVINFO_DATA = Nothing
        If FindDevNode(interfaceGuid, wanted, ordinal, hSet, did) Then
            Try
                FillFromDevNode(hSet, did, info)
            Finally
                SetupDiDestroyDeviceInfoList(hSet)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for an optical letter; with no ordinal fallback, a failed number match still
    ''' picks the CD-ROM interface when it is the only one present.
    ''' </summary>
    Public Shared Function ReadDiskDriveInfoOptical(L As Char) As Win32_DiskDrive
        L = Char.ToUpper(L)
        Dim info As Win32_DiskDrive = Nothing
        info.Name = "\\.\" & L & ":"
        info.DeviceID = info.Name
        info.SystemName = Environment.MachineName

        Dim devNumber As Integer = -1
        Dim hDevice As IntPtr = OpenDrive(L)
        If hDevice <> New IntPtr(-1) Then
            Try
                FillFromIoctl(hDevice, info)
                ' Stays -1 if the drive could not be opened, leaving only the single-device
                ' fallback.
                devNumber = DeviceNumberOfHandle(hDevice)
            Finally
                CloseHandle(hDevice)
            End Try
        End If

        FillFromInterfaceClass(GUID_DEVINTERFACE_CDROM, devNumber, -1, info)
        Return info
    End Function


    ''' <summary>
    ''' Tape n is opened as \\.\TAPEn, and its node is looked up by device number, falling back to
    ''' enumeration position n.
    ''' </summary>
    Public Shared Function ReadDiskDriveInfoTape(n As Integer) As Win32_DiskDrive
        Dim info As Win32_DiskDrive = Nothing
        info.Index = CUInt(n)
        info.Name = "\\.\TAPE" & n
        info.DeviceID = info.Name
        info.SystemName = Environment.MachineName

        Dim devNumber As Integer = -1

        Dim hDevice As IntPtr = CreateFile(info.Name, 0, 3, IntPtr.Zero, 3, 0, IntPtr.Zero)
        If hDevice <> New IntPtr(-1) Then
            Try
                FillFromIoctl(hDevice, info)
                devNumber = DeviceNumberOfHandle(hDevice)
            Finally
                CloseHandle(hDevice)
            End Try
        End If

        FillFromInterfaceClass(GUID_DEVINTERFACE_TAPE, devNumber, n, info)
        Return info
    End Function

#End Region

#Region "Win32_DiskDrive-equivalent cluster helper"

    ''' <summary>
    ''' Counts tape interfaces by enumerating until the call fails; 0 is returned when the device
    ''' set cannot be created.
    ''' </summary>
    Public Shared Function GetTapeDriveCount() As Integer
        ' get the total count of tape driver(s)  (enumerated via SetupAPI GUID_DEVINTERFACE_TAPE)
        Dim classGuid As Guid = GUID_DEVINTERFACE_TAPE
        Dim hSet As IntPtr = SetupDiGetClassDevs(classGuid, Nothing, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE)
        ' Both the -1 sentinel and a zero handle are treated as no tape devices.
        If hSet = New IntPtr(-1) OrElse hSet = IntPtr.Zero Then Return 0

        Try
            Dim cnt As Integer = 0
            While True
                Dim ifd As SP_DEVICE_INTERFACE_DATA = Nothing
                ifd.cbSize = Runtime.InteropServices.Marshal.SizeOf(GetType(SP_DEVICE_INTERFACE_DATA))

                ' cnt doubles as the member index, so the first failing index equals the number of
                ' tapes found.
                If Not SetupDiEnumDeviceInterfaces(hSet, IntPtr.Zero, classGuid, CUInt(cnt), ifd) Then Exit While
                cnt += 1
            End While
            Return cnt
        Finally
            SetupDiDestroyDeviceInfoList(hSet)
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when no disk node matches and more than one disk interface exists, or when the
    ''' instance ID cannot be read.
    ''' </summary>
    Public Shared Function GetPnpDeviceIdOfPhysicalDrive(index As Integer) As String
        ' for the physical drive given by the index parameter, get its PnP device ID ("" if not found)
        Dim hSet As IntPtr = IntPtr.Zero
        Dim did As SP_DEVINFO_DATA = Nothing
        If Not FindDevNode(GUID_DEVINTERFACE_DISK, index, -1, hSet, did) Then Return ""
        Try
            Dim sb As New Text.StringBuilder(512)
            If CM_Get_Device_ID(did.DevInst, sb, 512, 0) = 0 Then Return sb.ToString
            Return ""
        Finally
            SetupDiDestroyDeviceInfoList(hSet)
        End Try
    End Function

    ''' <summary>
    ''' Sends a SCSI GET CONFIGURATION command asking only for the 8-byte feature header, and
    ''' returns its Current Profile field as a big-endian 16-bit value. It opens the drive with read
    ''' and write access, so it can fail where the zero-access opens elsewhere succeed.
    ''' </summary>
    Public Shared Function ReadOpticalProfile(L As Char, ByRef profile As Integer) As Boolean
        profile = 0
        Dim hDevice As IntPtr = CreateFile("\\.\" & Char.ToUpper(L) & ":", &HC0000000UI, 3, IntPtr.Zero, 3, 0, IntPtr.Zero) 'GENERIC_READ|GENERIC_WRITE
        If hDevice = New IntPtr(-1) Then Return False

        Dim ptrSize As Integer = IntPtr.Size
        ' The size of SCSI_PASS_THROUGH_DIRECT and the offset of its DataBuffer pointer depend on
        ' bitness: 56 and 24 in 64-bit, 44 and 20 in 32-bit. SenseInfoOffset follows the pointer,
        ' and the 16-byte Cdb follows that.
        Dim sptdSize As Integer = If(ptrSize = 8, 56, 44)
        Dim dataPtrOff As Integer = If(ptrSize = 8, 24, 20)
        Dim senseOff As Integer = dataPtrOff + ptrSize
        Dim cdbOff As Integer = senseOff + 4
        Dim buf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(sptdSize)  ' request header, also used as output
        Dim dataBuf As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(8)     ' 8 bytes config header
        Try
            ' Both buffers are zeroed so unused fields and CDB bytes are 0.
            For i As Integer = 0 To sptdSize - 1 : Runtime.InteropServices.Marshal.WriteByte(buf, i, 0) : Next
            For i As Integer = 0 To 7 : Runtime.InteropServices.Marshal.WriteByte(dataBuf, i, 0) : Next
            Runtime.InteropServices.Marshal.WriteInt16(buf, 0, CShort(sptdSize)) ' Length

            ' Byte 6 is CdbLength (10 for this 10-byte command), byte 8 DataIn set to 1 for
            ' device-to-host transfer, offset 12 DataTransferLength of 8 bytes, and offset 16
            ' TimeOutValue of 10 seconds.
            Runtime.InteropServices.Marshal.WriteByte(buf, 6, &HA)
            Runtime.InteropServices.Marshal.WriteByte(buf, 8, 1)
            Runtime.InteropServices.Marshal.WriteInt32(buf, 12, 8)
            Runtime.InteropServices.Marshal.WriteInt32(buf, 16, 10)
            Runtime.InteropServices.Marshal.WriteIntPtr(buf, dataPtrOff, dataBuf) ' DataBuffer
            Runtime.InteropServices.Marshal.WriteByte(buf, cdbOff + 0, &H46) ' Cdb : GET CONFIGURATION
            Runtime.InteropServices.Marshal.WriteByte(buf, cdbOff + 1, 0)
            Runtime.InteropServices.Marshal.WriteByte(buf, cdbOff + 7, 0)
            ' CDB bytes 7 and 8 form the allocation length, 8 here, matching the size of dataBuf.
            Runtime.InteropServices.Marshal.WriteByte(buf, cdbOff + 8, 8)

            Dim ret As UInteger = 0
            ' The same buffer is passed as input and output, so the status byte written back by
            ' the driver can be checked in place.
            If Not DeviceIoControlBuf(hDevice, IOCTL_SCSI_PASS_THROUGH_DIRECT, buf, CUInt(sptdSize), buf, CUInt(sptdSize), ret, IntPtr.Zero) Then Return False
            ' Byte 2 is ScsiStatus; any non-zero status is treated as failure even when the IOCTL
            ' itself succeeded.
            If Runtime.InteropServices.Marshal.ReadByte(buf, 2) <> 0 Then Return False
            ' Header bytes 6 and 7 of 0x00 and 0x41 give profile 0x41 (65).
            profile = (CInt(Runtime.InteropServices.Marshal.ReadByte(dataBuf, 6)) << 8) Or CInt(Runtime.InteropServices.Marshal.ReadByte(dataBuf, 7))
            Return True

        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(buf)
            Runtime.InteropServices.Marshal.FreeHGlobal(dataBuf)
            CloseHandle(hDevice)
        End Try
    End Function
    ''' <summary>
    ''' Maps a profile from ReadOpticalProfile to readable text.
    ''' </summary>
    Public Shared Function OpticalProfileName(p As Integer) As String
        Select Case p
            Case &H0 : Return "No disc"
            Case &H1 : Return "Non-removable disk"
            Case &H2 : Return "Removable disk"
            Case &H3 : Return "MO erasable"
            Case &H4 : Return "Optical write once"
            Case &H5 : Return "AS-MO"
            Case &H8 : Return "CD-ROM"
            Case &H9 : Return "CD-R"
            Case &HA : Return "CD-RW"
            Case &H10 : Return "DVD-ROM"
            Case &H11 : Return "DVD-R"
            Case &H12 : Return "DVD-RAM"
            Case &H13 : Return "DVD-RW (restricted overwrite)"
            Case &H14 : Return "DVD-RW (sequential)"
            Case &H15 : Return "DVD-R DL (sequential)"
            Case &H16 : Return "DVD-R DL (layer jump)"
            Case &H17 : Return "DVD-RW DL"
            Case &H18 : Return "DVD-Download disc recording"
            Case &H1A : Return "DVD+RW"
            Case &H1B : Return "DVD+R"
            Case &H20 : Return "DDCD-ROM"
            Case &H21 : Return "DDCD-R"
            Case &H22 : Return "DDCD-RW"
            Case &H2A : Return "DVD+RW DL"
            Case &H2B : Return "DVD+R DL"
            Case &H40 : Return "BD-ROM"
            Case &H41 : Return "BD-R (sequential)"
            Case &H42 : Return "BD-R (random)"
            Case &H43 : Return "BD-RE"
            Case &H50 : Return "HD DVD-ROM"
            Case &H51 : Return "HD DVD-R"
            Case &H52 : Return "HD DVD-RAM"
            Case &H53 : Return "HD DVD-RW"
            Case &H58 : Return "HD DVD-R DL"
            Case &H5A : Return "HD DVD-RW DL"
        End Select
        ' Unlisted values come back in hex, so 0x99 gives "Unknown disc profile (0x99)".
        Return "Unknown disc profile (0x" & p.ToString("X") & ")"
    End Function

    ''' <summary>
    ''' Maps an MMC-6 disc profile back to the MediaCatalog.MEDIA_TYPE value the drive
    ''' advertises ; -1 if the profile has no mapping.
    ''' </summary>
    Public Shared Function OpticalProfileToStorageMediaType(p As Integer) As Integer
        ' Recordable DVD variants (DL, layer jump and plus formats) map to DvdR and rewritable
        ' ones to DvdRw; BD, HD DVD and non-optical profiles give -1.
        Select Case p
            Case &H8 : Return CType(MediaCatalog.MEDIA_TYPE.CdRom, Integer)
            Case &H9 : Return CType(MediaCatalog.MEDIA_TYPE.CdR, Integer)
            Case &HA : Return CType(MediaCatalog.MEDIA_TYPE.CdRw, Integer)
            Case &H10 : Return CType(MediaCatalog.MEDIA_TYPE.DvdRom, Integer)
            Case &H11, &H15, &H16, &H1B, &H2B : Return CType(MediaCatalog.MEDIA_TYPE.DvdR, Integer)
            Case &H12 : Return CType(MediaCatalog.MEDIA_TYPE.DvdRam, Integer)
            Case &H13, &H14, &H17, &H1A, &H2A : Return CType(MediaCatalog.MEDIA_TYPE.DvdRw, Integer)
        End Select
        Return -1
    End Function

    ''' <summary>
    ''' Provide the way to control is a specified bUs to check and determine if it's SCM (Storage Class Memory) or not.
    ''' (bus 18)
    ''' </summary>
    ''' <param name="BusType"></param>
    ''' <param name="DI"></param>
    ''' <returns></returns>
    Public Shared Function IsBusSCM(BusType As Byte, DI As Byte) As Boolean
        ' Windows versions below 6.2 return False without querying, and any WMI exception is also
        ' turned into False.
        Dim v As Version = Environment.OSVersion.Version
        If v.Major < 6 OrElse (v.Major = 6 AndAlso v.Minor < 2) Then
            Return False            ' no bus type
        End If
        Try
            Return IsBusSCM_Win8(BusType, DI)
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs three WMI queries in order. The first two overwrite the shared MediaTypeCode,
    ''' FormFactor and Cap for disk DI; only FormFactor, the BusType argument and the
    ''' SupportedUsages result decide the answer. When no disk matches, the shared values keep what
    ''' the previous call left.
    ''' </summary>
    Private Shared Function IsBusSCM_Win8(BusType As Byte, DI As Byte) As Boolean

        ' MEDIA TYPE ID request 
        Using searcher = New System.Management.ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", $"SELECT * FROM MSFT_PhysicalDisk WHERE DeviceID='{DI}'")
            For Each search As System.Management.ManagementObject In searcher.Get()
                ' If several objects match, the last one's values remain.
                MediaTypeCode = CStr(Convert.ToInt32(search("MediaType")))
                Try
                    ' A missing or unconvertible form factor clears FormFactor instead of aborting
                    ' the whole check.
                    FormFactor = CStr(Convert.ToInt32(search("FormFactor")))
                Catch ex As Exception
                    FormFactor = Nothing
                End Try
            Next
        End Using

        'Media bus capabilities (whether or not they are proper for SCMs)
        Using searcher = New System.Management.ManagementObjectSearcher($"SELECT Capabilities FROM Win32_DiskDrive WHERE Index={DI}")
            For Each search As System.Management.ManagementObject In searcher.Get()
                ' Stored only for callers; it does not affect the result.
                Cap = CType(search("capabilities"), UInt16())
            Next
        End Using

        'New WMI class should be used for a PMEM drive. 
        Dim SupportPMEMUsage As Boolean = False
        Using searcher = New System.Management.ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", $"SELECT SupportedUsages FROM MSFT_PhysicalDisk WHERE DeviceID='{DI}'")
            For Each search As System.Management.ManagementObject In searcher.Get()
                If search("SupportedUsages") IsNot Nothing Then
                    For Each usage As UInt16 In CType(search("SupportedUsages"), UInt16())
                        ' Any usage equal to 4 sets SupportPMEMUsage; the rest of the list is
                        ' still scanned.
                        If usage = 4 Then SupportPMEMUsage = True
                    Next
                End If
            Next
        End Using

        'If it is pmem, then return True. 
        If (FormFactor = 8 OrElse FormFactor = &HE) AndAlso BusType = DataAccess.BusInfo.STORAGE_BUS_TYPE.SCM AndAlso SupportPMEMUsage Then     'Form of SCM : SCM Optimized (&H8) or SCM Supported (&HE)
            Return True
        End If
        Return False                                             ' is not the case, so is not a SCM disk drive.
    End Function
#End Region
#End Region

#End Region

End Class
End Namespace
