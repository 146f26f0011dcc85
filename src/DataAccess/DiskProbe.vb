Imports System.Data.SqlClient
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Namespace DataAccess
''' <summary>
''' Reads disk details from WMI: MSFT_PhysicalDisk in ROOT\Microsoft\Windows\Storage and
''' Win32_DiskDrive in the default scope. Results go into shared properties, so every instance and
''' caller sees whatever the most recent IsBusSCM call stored.
''' </summary>
Public Class DiskProbe
  Inherits Core.DiskNative


#Region "ROOT/cimv2/class/Win32_DiskDrive"
  ''' <summary>
  ''' Represents a physical disk drive as seen by a computer running the Windows Operating System.
  ''' </summary>
  Public Structure Win32_DiskDrive
    ''' <summary>
    ''' Availability and status of the device.
    ''' </summary>
    Dim Availability As UInt16
    ''' <summary>
    ''' Number of bytes per sector. 
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values & Ranges:
    ''' </summary>
    Public BytesPerSector As UInt32
    ''' <summary>
    ''' Capabilities of the physical disk drive are listed in an array. These values are added to both the logical disk and its respective partition.
    ''' </summary>
    Public Capabilities() As UInt16
    ''' <summary>
    ''' Descriptions of the value contained in the Capabilities array.
    ''' </summary>
    Public CapabilityDescriptions() As String
    ''' <summary>
    '''  Short description of the object—a one-line string. This property is inherited from CIM_ManagedSystemElement.
    ''' </summary>
    Public Caption As String
    ''' <summary>
    ''' Algorithm or tool used during compression.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values & Ranges: null
    ''' Default Values & Ranges:
    ''' </summary>
    Public CompressionMethod As String
    ''' <summary>
    ''' Windows Configuration Manager error code. 
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values & Ranges:
    ''' <para></para>0x00000000: This device is working properly.
    ''' <para></para>0x00000001: This device is not configured correctly.
    ''' <para></para>0x00000002: Windows cannot load the driver for this device.
    ''' <para></para>0x00000003: The driver for this device might be corrupted, or the system may be low on memory or other resources.
    ''' <para></para>0x00000004: This device is not working properly. One of its drivers or the registry might be corrupted.
    ''' <para></para>0x00000005: The driver for this device needs a resource that Windows cannot manage.
    ''' <para></para>0x00000006: The boot configuration for this device conflicts with other devices.
    ''' <para></para>0x00000007: Cannot filter.
    ''' <para></para>0x00000008: The driver loader for the device is missing.
    ''' <para></para>0x00000009: This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly.
    ''' <para></para>0x0000000a: This device cannot start.
    ''' <para></para>0x0000000b: This device failed.
    ''' <para></para>0x0000000c: This device cannot find enough free resources to use.
    ''' <para></para>0x0000000d: Windows cannot verify this device’s resources.
    ''' <para></para>0x0000000e: This device cannot work properly until you restart your computer.
    ''' <para></para>0x0000000f: This device is not working properly because there is probably a re-enumeration problem.
    ''' <para></para>0x00000010: Windows cannot identify all of the resources that this device uses.
    ''' <para></para>0x00000011: This device is asking for an unknown resource type.
    ''' <para></para>0x00000012: Reinstall the drivers for this device.
    ''' <para></para>0x00000013: Failure using the VxD loader.
    ''' <para></para>0x00000014: Your registry might be corrupted.
    ''' <para></para>0x00000015: System failure: Try changing your driver for this device. If that does not work, see your hardware documentation. Windows is removing this device.
    ''' <para></para>0x00000016: This device is disabled.
    ''' <para></para>0x00000017: System failure: Try changing your driver for this device. If that doesn't work, see your hardware documentation.
    ''' <para></para>0x00000018: This device is not present, is not working properly, or does not have all of its drivers installed.
    ''' <para></para>0x00000019: Windows cannot start this hardware device because its configuration information (in the registry) is incomplete or damaged.
    ''' <para></para>0x0000001A: Windows cannot start this hardware device because its configuration information (in the registry) is incomplete or damaged.
    ''' <para></para>0x0000001B: Windows cannot start this hardware device because its configuration information (in the registry) is incomplete or damaged.
    ''' <para></para>0x0000001C: This device is disabled.
    ''' <para></para>0x0000001D: Windows cannot start this hardware device because one of its dependencies are not present or not working.
    ''' <para></para>0x0000001E: One of the drivers for this device reported an error.
    ''' <para></para>0x0000001F: This device is disabled because the firmware of the device did not give it the required resources.
    ''' <para></para>0x00000020: Driver cannot load on this device.
    ''' <para></para>0x00000021: Windows cannot read all of this device’s properties.
    ''' Default Values & Ranges:
    ''' </summary>
    Public ConfigManagerErrorCode As UInt32
    ''' <summary>
    ''' If True, the disk drive uses the user-defined configuration as specified in the Win32_DiskDrive properties.
    ''' <para></para>Data Type: boolean
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values & Ranges: null
    ''' Default Values & Ranges:
    ''' </summary>
    Public ConfigManagerUserConfig As Boolean
    ''' <summary>
    ''' Name of the first concrete class that appears in the inheritance chain of an instance. 
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public CreationClassName As String
    ''' <summary>
    ''' Size, in bytes, of each block or allocation unit of the logical disk drive as specified in the Win32_LogicalDisk class block size property. 
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>&lt;input type='text' id='factInvalid_12' treeId='0' nodeId='12' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public DefaultBlockSize As UInt64
    ''' <summary>
    ''' Description of the disk drive. 
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Description As String
    ''' <summary>
    ''' Identifier of the disk drive on the computer system. 
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read/Write invoke, read-only instance
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public DeviceID As String
    ''' <summary>
    ''' This value is true when the Availability property is equal to 12.
    ''' <para></para>Data Type: boolean
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public ErrorCleared As Boolean
    ''' <summary>
    ''' More information on the error recorded in LastErrorCode, and information on any corrective actions that may be taken.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public ErrorDescription As String
    ''' <summary>
    ''' Free-form string supplying more information about the error recorded in LastErrorCode property, and information on any corrective actions that may be taken.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public ErrorMethodology As String
    ''' <summary>
    ''' Drive's firmware revision.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public FirmwareRevision As String
    ''' <summary>
    ''' Physical drive number of the drive. Each drive in the computer system has a unique value. The first drive is zero (0). You should not rely on this being zero-based.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Index As UInt32
    ''' <summary>
    ''' Date and time the object was installed. 
    ''' <para></para>Data Type: datetime
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>The older definition of many installation and manufacture related properties has been superseded by datetime data format which is capable of
    ''' supporting local time instead of coordinated universal time (UTC) and allow null values. For backward compatibility, the value may be
    ''' set to 0 for unknown dates and times.
    ''' <para></para>&lt;input type='text' id='factInvalid_21' treeId='0' nodeId='21' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public InstallDate As String
    ''' <summary>
    ''' Interface used to connect to the drive.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public InterfaceType As String
    ''' <summary>
    ''' Last error code reported by the logical disk drive.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public LastErrorCode As UInt32
    ''' <summary>
    ''' Manufacturer of the disk drive.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Manufacturer As String
    ''' <summary>
    ''' Maximum block size, in bytes, for media accessed by the drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>&lt;input type='text' id='factInvalid_27' treeId='0' nodeId='27' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public MaxBlockSize As UInt64
    ''' <summary>
    ''' Maximum media size, in kilobytes, of media supported by this drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>0xFFFFFFFFFFFFFFFF: Requesting this information from the drive this returned an unknown size
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public MaxMediaSize As UInt64
    ''' <summary>
    ''' If True, media is loaded in the drive.
    ''' <para></para>Data Type: boolean
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges: 
    ''' <para></para>True: Media is loaded
    ''' <para></para>False: Media is not loaded
    ''' </summary>
    Public MediaLoaded As Boolean
    ''' <summary>
    ''' Type of drive. 
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read/Write invoke, read-only instance
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public MediaType As String
    ''' <summary>
    ''' Minimum block size, in bytes, for media accessed by the drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>&lt;input type='text' id='factInvalid_35' treeId='0' nodeId='35' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges: null
    ''' </summary>
    Public MinBlockSize As UInt64
    ''' <summary>
    ''' Manufacturer's model number of the disk drive
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read/Write invoke, read-only instance
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Model As String
    ''' <summary>
    ''' Name of the disk drive from the driver. If the disk is an IDE device and has no friendly name (such as "Maxtor 54098U8"), then "Disk #N" should be used for a value.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Name As String
    ''' <summary>
    ''' If True, the drive requires cleaning.
    ''' <para></para>Data Type: boolean
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges: true, False
    ''' </summary>
    Public NeedsCleaning As Boolean
    ''' <summary>
    ''' Number of media that can be supported and recognized by the drive. 
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public NumberOfMediaSupported As UInt32
    ''' <summary>
    ''' Number of partitions on the physical disk drive that are recognized by the operating system. 
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Partitions As UInt32
    ''' <summary>
    ''' Windows Plug-and-Play device identifier of the logical device.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public PNPDeviceID As String
    ''' <summary>
    ''' Capabilities of the device in the context of power management. For example, True if the device power can be managed so that it can be turned off when it is not being used. The PowerManagementCapabilities values are added to the Capabilities array of the logical disk drive and partition.
    ''' </summary>
    Public PowerManagementCapabilities() As UInt16
    ''' <summary>
    ''' If True, the drive can be power-managed (can be placed in suspend mode, for example).
    ''' <para></para>Data Type: boolean
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public PowerManagementSupported As Boolean
    ''' <summary>
    ''' Bus number of the disk drive.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SCSIBus As UInt32
    ''' <summary>
    ''' ANSI SCSI logical unit number (LUN) of the bus assigned to the disk drive. 
    ''' <para></para>Data Type: uint16
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SCSILogicalUnit As UInt16
    ''' <summary>
    ''' SCSI port number of the drive.
    ''' <para></para>Data Type: uint16
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SCSIPort As UInt16
    ''' <summary>
    ''' SCSI target ID of the drive.
    ''' <para></para>Data Type: uint16
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SCSITargetId As UInt16
    ''' <summary>
    ''' Number of sectors in each track for this physical disk drive.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SectorsPerTrack As UInt32
    ''' <summary>
    ''' Serial number of a physical disk drive
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SerialNumber As String
    ''' <summary>
    ''' The disk signature, which is typically stored in the Master Boot Record. It identifies the host the disk is mapped to.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read/Write invoke, read-only instance
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Signature As UInt32
    ''' <summary>
    ''' Size of the disk drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>0xFFFFFFFFFFFFFFFF: The drive is present when queried, but geometry information including the
    ''' partition size is not available.
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public Size As UInt64
    ''' <summary>
    ''' Current status of the object. Various operational and nonoperational statuses can be defined. Operational statuses include: "OK," "Degraded," and "Pred Fail" (an element, such as a SMART-enabled hard disk drive may function properly, but predicts a failure in the near future). This property is inherited from CIM_ManagedSystemElement.
    ''' </summary>
    Public Status As String
    ''' <summary>
    ''' State of the logical device. If this property does not apply to the logical device, use the value 5 ("Not Applicable").
    ''' </summary>
    Public StatusInfo As UInt16
    ''' <summary>
    ''' Name of the compter system's class.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SystemCreationClassName As String
    ''' <summary>
    ''' Scoping computer systems's name.
    ''' <para></para>Data Type: string
    ''' <para></para>Access Type: Read
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public SystemName As String
    ''' <summary>
    ''' Total number of cylinders on the physical disk drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>&lt;input type='text' id='factInvalid_43' treeId='0' nodeId='43' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public TotalCylinders As UInt64
    ''' <summary>
    ''' Total number of heads on the disk drive.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>-1: Value is indeterminate and no maximum value is imposed.
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public TotalHeads As UInt32
    ''' <summary>
    ''' Total number of sectors on the physical disk drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>&lt;input type='text' id='factInvalid_46' treeId='0' nodeId='46' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public TotalSectors As UInt64
    ''' <summary>
    ''' Total number of tracks on the physical disk drive.
    ''' <para></para>Data Type: uint64
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges:
    ''' <para></para>&lt;input type='text' id='factInvalid_47' treeId='0' nodeId='47' onkeydown='nodeFactSelect(event)' /&gt;
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public TotalTracks As UInt64
    ''' <summary>
    ''' Number of tracks in each cylinder on the physical disk drive.
    ''' <para></para>Data Type: uint32
    ''' <para></para>Access Type: Read-only
    ''' <para></para>Invalid Values &amp; Ranges: null
    ''' Default Values &amp; Ranges:
    ''' </summary>
    Public TracksPerCylinder As UInt32
  End Structure
#End Region


  ''' <summary>
  ''' Fields follow the Win32 DISK_GEOMETRY order: one 8-byte Long, then four 4-byte Integers, 24
  ''' bytes in all. Reordering or widening a field changes that layout.
  ''' </summary>
  Private Structure DISK_GEOMETRY

    Public Cylinders As Long
    Public MediaType As Integer
    Public TracksPerCylinder As Integer
    Public SectorsPerTrack As Integer
    Public BytesPerSector As Integer

  End Structure
  ''' <summary>
  ''' Geometry fills the first 24 bytes and DiskSize the next 8. With the default sequential layout,
  ''' PartitionStyle sits at offset 32 and 4 bytes of padding put Extra at offset 40, for 48 bytes
  ''' total.
  ''' </summary>
  Private Structure DISK_GEOMETRY_EX
    Public Geometry As DISK_GEOMETRY
    ''' <summary>
    ''' Unsigned, so sizes up to 2^64 - 1 bytes fit without using a sign bit.
    ''' </summary>
    Public DiskSize As ULong
    Public PartitionStyle As Integer
    Public Extra As Long
  End Structure

  ''' <summary>
  ''' Shared, not per instance. It is written only inside the query loop of IsBusSCM, so a call that
  ''' matches no row leaves the value from an earlier call in place. The Integer from
  ''' Convert.ToInt32 is stored as its decimal text.
  ''' </summary>
  Public Shared Property FormFactor As String
  ''' <summary>
  ''' Filled from the MediaType of MSFT_PhysicalDisk as decimal text. Like FormFactor, it is shared
  ''' and kept from an earlier call when no row matches.
  ''' </summary>
  Public Shared Property MediaTypeCode As String
  ''' <summary>
  ''' Holds the raw Capabilities array of the last Win32_DiskDrive row read, or Nothing when WMI
  ''' returns no array. The result of IsBusSCM does not depend on it.
  ''' </summary>
  Public Shared Property Cap As UInt16()
  ''' <summary>
  ''' Returns True only when the disk reports form factor 8 or 14, BusType is SCM and one of its
  ''' supported usages is 4. It has no As clause, so the Boolean reaches callers boxed as Object. DI
  ''' picks the disk in both classes: as the DeviceID string of MSFT_PhysicalDisk and as the numeric
  ''' Index of Win32_DiskDrive. WMI errors are not caught here and reach the caller.
  ''' </summary>
  Public Shared Function IsBusSCM(BusType As Byte, DI As Byte)
    ' DeviceID is a string property, hence the quotes. DI is a Byte, so the filter is always a
    ' decimal from 0 to 255, as in DeviceID='2'.
    Using searcher As New ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", String.Format("SELECT * FROM MSFT_PhysicalDisk WHERE DeviceID='{0}'", DI))
      Dim res = searcher.Get
      ' If several rows match, the values of the last one remain.
      For Each obj As ManagementObject In res
        ' Convert.ToInt32 maps a null property to 0, so a disk without MediaType stores "0" rather
        ' than Nothing. Unlike FormFactor, a value that cannot be converted throws out of the
        ' method.
        MediaTypeCode = Convert.ToInt32(obj("MediaType"))
        Try
          ' A null FormFactor also converts to 0, so the Catch runs only for values
          ' Convert.ToInt32 rejects. This keeps one bad field from aborting the whole probe.
          FormFactor = Convert.ToInt32(obj("FormFactor"))
        Catch ex As Exception
          FormFactor = Nothing
        End Try
      Next
    End Using

    ' Index is numeric, so it takes no quotes. The one-argument constructor queries the default
    ' scope, root\cimv2 unless changed.
    Using searcher As New ManagementObjectSearcher(String.Format("SELECT Capabilities FROM Win32_DiskDrive WHERE Index={0}", DI))
      For Each obj As ManagementObject In searcher.Get
        ' WMI property names are case-insensitive, so "capabilities" reads Capabilities. A later
        ' row replaces the array stored by an earlier one.
        Cap = obj("capabilities")
      Next
    End Using

    ' Starts False, so no matching row, a null SupportedUsages or no entry of 4 all count as not
    ' SCM.
    Dim scm As Boolean = False
    Using searcher As New ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", String.Format("SELECT SupportedUsages FROM MSFT_PhysicalDisk WHERE DeviceID='{0}'", DI))
      Dim res = searcher.Get
      For Each obj As ManagementObject In res
        ' A disk without the property yields Nothing here. For Each over Nothing would throw, so
        ' that case is skipped.
        If obj("SupportedUsages") IsNot Nothing Then
          ' The value arrives as an Object holding a UInt16 array, and the assignment relies on
          ' late conversion.
          Dim usages As UInt16() = obj("SupportedUsages")
          For Each usage As UInt16 In usages
            ' Any entry of 4 sets the flag. Duplicates change nothing, and the loop still runs
            ' over the remaining entries.
            If usage = 4 Then
              scm = True
            End If
          Next
        End If
      Next
    End Using


    ' All three tests must hold, so an Nvme bus does not pass. FormFactor is text, and comparing
    ' it with 8 and 14 converts it to a number.
    If (FormFactor = 8 OrElse FormFactor = 14) AndAlso BusType = BusInfo.STORAGE_BUS_TYPE.SCM AndAlso scm Then
      Return True
    End If
    ' Reached when any test fails, including when no disk matched DI.
    Return False
  End Function
  Sub New()
    ' Every instance passes the same fixed arguments to DiskNative, whatever disk is later
    ' probed.
    MyBase.New(False, &H63)
  End Sub
End Class

End Namespace
