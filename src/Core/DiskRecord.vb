' Holds one disk's data as a flat set of read-write properties. These cover identifiers,
' operating-system and component keys, descriptor text and flags, space usage for the device and
' for one drive letter, write-cache and adapter settings, SMART state, and latency, IOPS and
' bandwidth figures. One constructor takes every value by position and copies it into its
' property, so a record is fully populated as soon as it exists. Only the temperature changes form
' on the way in: it arrives as text and is stored as a Short. The list of logical volumes travels
' with the record, and public setters let any value be replaced later.
Namespace Core
''' <summary>
''' Every property is an auto-implemented Public Property with no validation, so any value of the
''' declared type is accepted. The constructor is the only method the class adds.
''' </summary>
Public Class DiskRecord
  Inherits RecordBase
  'Properties
  Public Property dba_dbd_ID As Integer
  Public Property dba_dbd_env_ID As Integer
  ''' <summary>
  ''' OsId and OsComponentId are filled from the constructor parameters dba_enu_osm_ID_ and
  ''' dba_enu_osm_com_ID_. Search for those names, not the property names, when tracing where the
  ''' values come from.
  ''' </summary>
  Public Property OsId As Byte
  Public Property OsComponentId As Long
  ''' <summary>
  ''' The Version, Size and three offset values are kept as 64-bit numbers exactly as passed. This
  ''' class does no arithmetic on them and does not relate the offsets to Size.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_Version As Long
  Public Property dba_dbd_env_osm_com_dui_Size As Long
  Public Property dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long
  Public Property dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long
  Public Property dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long
  ''' <summary>
  ''' String properties are stored as passed, so Nothing stays Nothing and an empty string stays
  ''' empty. Code that reads them has to handle both.
  ''' </summary>
  Public Property dba_enu_ifc_Name As String
  Public Property dba_enu_dst_sbt_Name As String
  Public Property dba_enu_dst_sff_Name As String
  Public Property dba_enu_dst_mpt_Name As String
  Public Property dba_enu_bra_Name As String
  Public Property dba_enu_bra_ShortName As String
  Public Property dba_enu_ifc_dsd_Product As String
  ''' <summary>
  ''' TotalSize is held apart from the geometry disk size the constructor also receives. The two are
  ''' never compared or reconciled here.
  ''' </summary>
  Public Property dba_enu_ifc_dsd_TotalSize As Long
  ''' <summary>
  ''' PeripheralDeviceTypeId and DeviceTypeId come from the parameters dba_enu_pdt_ID_ and
  ''' dba_enu_dvt_ID_. Being Byte, they hold only 0 to 255, and converting a wider caller value
  ''' above 255 into them throws OverflowException.
  ''' </summary>
  Public Property PeripheralDeviceTypeId As Byte
  Public Property DeviceTypeId As Byte
  Public Property dba_enu_ifc_dsd_DeviceTypeModifier As Byte
  Public Property dba_enu_ifc_dsd_RemovableMedia As Boolean
  Public Property dba_enu_ifc_dsd_CommandQueueing As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_dsdRevision As String
  Public Property dba_dbd_env_osm_com_dui_SerialNumber As String
  ''' <summary>
  ''' UsedSize and FreeSize are Long but HiddenSize on the next line is Integer. A hidden size above
  ''' 2,147,483,647 therefore cannot reach this record without an overflow at the call site.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_dsdUsedSize As Long
  Public Property dba_dbd_env_osm_com_dui_bes_dsdFreeSize As Long
  Public Property dba_dbd_env_osm_com_dui_bes_dsdHiddenSize As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice As Boolean
  ''' <summary>
  ''' PartitionFormatId is filled from dba_enu_pfo_ID_. It is stored apart from the IsNTFS and IsRAW
  ''' flags below, and nothing here keeps the three consistent with each other.
  ''' </summary>
  Public Property PartitionFormatId As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_dsdIsNTFS As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_dsdIsRAW As Boolean
  ''' <summary>
  ''' As a Short, the drive index ranges from -32,768 to 32,767.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex As Short
  Public Property dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive As Boolean
  ''' <summary>
  ''' The CPU frequency is a Short, so 32,767 is the largest value it can hold.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency As Short
  ''' <summary>
  ''' The five Letter fields up to the Letter string are stored with no check that they agree with
  ''' the whole-device sizes above. For example, UsedSizeLetter may exceed UsedSize without
  ''' complaint.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter As Long
  Public Property dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter As Long
  Public Property dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_dsdLetter As String
  ''' <summary>
  ''' This property is a Short although its constructor parameter is a String. The conversion
  ''' between them happens only in the constructor.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature As Short
  Public Property dba_dbd_env_osm_com_dui_bes_prs_ID As Short
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ID As Short
  ''' <summary>
  ''' Average, Max and Min are kept as separate Integers for latency, IOPS and bandwidth. The class
  ''' does not check that Min is at most Average and Average at most Max.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB As Integer
  ''' <summary>
  ''' The boolean and the Byte split value (0 to 255) are stored independently. ArraySecondsSplit
  ''' keeps whatever was passed even when IsArraySplitInSeconds is False.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit As Byte
  ''' <summary>
  ''' The Ars_ values are plain Integers copied in as given. No sum, average or per-count value is
  ''' computed from Ars_Count here.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Count As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS As Integer
  ''' <summary>
  ''' Max and Min block sizes are stored without comparing one against the other.
  ''' </summary>
  Public Property dba_enu_ifc_dsd_Win32DiskMaxBlockSize As Integer
  Public Property dba_enu_ifc_dsd_Win32DiskMinBlockSize As Integer
  Public Property dba_enu_pad_Vendor As String
  Public Property dba_enu_pad_Model As String
  Public Property dba_dbd_env_osm_com_dui_Win32DiskDescription As String
  ''' <summary>
  ''' The write-cache settings mix Byte fields (type, changeable, write-through, enable) with
  ''' Boolean fields (flush, power protection, NV cache). Callers must pass each in the exact type
  ''' declared, in constructor order.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled As Boolean
  ''' <summary>
  ''' The parameter for dba_enu_pad_ID is spelled dba_enu_pad_Id_. Visual Basic identifiers are
  ''' case-insensitive, so the spelling difference has no effect.
  ''' </summary>
  Public Property dba_enu_pad_ID As Integer
  Public Property dba_enu_pad_AdapterId As Integer
  Public Property dba_dbd_env_osm_com_dui_bes_padHealthStatus As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_padCommandProtocol As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_padSpecVersion As Integer
  ''' <summary>
  ''' Both byte arrays are stored as references and are not copied. A change the caller later makes
  ''' to an element shows through this record, and a Nothing argument leaves the property Nothing.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_padFirmwareRevision As Byte()
  Public Property dba_dbd_env_osm_com_dui_bes_padPhysicalLocation As Byte()
  Public Property dba_dbd_env_osm_com_dui_bes_padExpanderConnected As Boolean
  ''' <summary>
  ''' The SMART flag and the two status bytes are stored independently. A health or operational
  ''' status may be non-zero even when SMARTIsEnabled is False.
  ''' </summary>
  Public Property dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled As Boolean
  Public Property dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus As Byte
  Public Property dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus As Byte
  ''' <summary>
  ''' The list is held by reference, so volumes added or removed through another reference to the
  ''' same list appear here too. Nothing is also accepted unchanged.
  ''' </summary>
  Public Property dsd_LogicalVolumes As List(Of DiskNative.dsd_LogicalVolumen)
  ''' <summary>
  ''' Arguments are matched purely by position, and many neighbours share a type (long runs of
  ''' Integer, Long and Boolean). Swapping two of them at a call site compiles and silently stores
  ''' values in the wrong properties, while named arguments (name:=value) at call sites prevent
  ''' this. Adding a field means adding a property, a parameter and an assignment together, in
  ''' matching positions.
  ''' </summary>
  Public Sub New(
                dba_dbd_ID_ As Integer,
                dba_dbd_env_ID_ As Integer,
                dba_enu_osm_ID_ As Byte,
                dba_enu_osm_com_ID_ As Long,
                dba_dbd_env_osm_com_dui_Version_ As Long,
                dba_dbd_env_osm_com_dui_Size_ As Long,
                dba_dbd_env_osm_com_dui_StorageDeviceIdOffset_ As Long,
                dba_dbd_env_osm_com_dui_StorageDeviceOffset_ As Long,
                dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset_ As Long,
                dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders_ As Long,
                dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType_ As Byte,
                dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder_ As Integer,
                dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector_ As Integer,
                dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack_ As Integer,
                dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize_ As Long,
                dba_enu_ifc_Name_ As String,
                dba_enu_dst_sbt_Name_ As String,
                dba_enu_dst_sff_Name_ As String,
                dba_enu_dst_mpt_Name_ As String,
                dba_enu_bra_Name_ As String,
                dba_enu_bra_ShortName_ As String,
                dba_enu_ifc_dsd_Product_ As String,
                dba_enu_ifc_dsd_TotalSize_ As Long,
                dba_enu_pdt_ID_ As Byte,
                dba_enu_dvt_ID_ As Byte,
                dba_enu_ifc_dsd_DeviceTypeModifier_ As Byte,
                dba_enu_ifc_dsd_RemovableMedia_ As Boolean,
                dba_enu_ifc_dsd_CommandQueueing_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdRevision_ As String,
                dba_dbd_env_osm_com_dui_SerialNumber_ As String,
                dba_dbd_env_osm_com_dui_bes_dsdUsedSize_ As Long,
                dba_dbd_env_osm_com_dui_bes_dsdFreeSize_ As Long,
                dba_dbd_env_osm_com_dui_bes_dsdHiddenSize_ As Integer,
                dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice_ As Boolean,
                dba_enu_pfo_ID_ As Byte,
                dba_dbd_env_osm_com_dui_bes_dsdIsNTFS_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdIsRAW_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex_ As Short,
                dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency_ As Short,
                dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter_ As Long,
                dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter_ As Long,
                dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdLetter_ As String,
                dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature_ As String,
                dba_dbd_env_osm_com_dui_bes_prs_ID_ As Short,
                dba_dbd_env_osm_com_dui_bes_prs_cre_ID_ As Short,
                dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit_ As Byte,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Count_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS_ As Integer,
                dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS_ As Integer,
                dba_enu_ifc_dsd_Win32DiskMaxBlockSize_ As Integer,
                dba_enu_ifc_dsd_Win32DiskMinBlockSize_ As Integer,
                dba_enu_pad_Vendor_ As String,
                dba_enu_pad_Model_ As String,
                dba_dbd_env_osm_com_dui_Win32DiskDescription_ As String,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion_ As Integer,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize_ As Integer,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType_ As Byte,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable_ As Byte,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported_ As Byte,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions_ As Integer,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable_ As Byte,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled_ As Boolean,
                dba_enu_pad_Id_ As Integer,
                dba_enu_pad_AdapterId_ As Integer,
                dba_dbd_env_osm_com_dui_bes_padHealthStatus_ As Byte,
                dba_dbd_env_osm_com_dui_bes_padCommandProtocol_ As Byte,
                dba_dbd_env_osm_com_dui_bes_padSpecVersion_ As Integer,
                dba_dbd_env_osm_com_dui_bes_padFirmwareRevision_ As Byte(),
                dba_dbd_env_osm_com_dui_bes_padPhysicalLocation_ As Byte(),
                dba_dbd_env_osm_com_dui_bes_padExpanderConnected_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled_ As Boolean,
                dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus_ As Byte,
                dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus_ As Byte,
                dsd_LogicalVolumes_ As List(Of DiskNative.dsd_LogicalVolumen)
          )
    ' Assignments follow the parameter order one to one, which lets a reader check each parameter
    ' against its property by scanning down both lists.
    Me.dba_dbd_ID = dba_dbd_ID_
    Me.dba_dbd_env_ID = dba_dbd_env_ID_
    ' These two assignments and the ones for PeripheralDeviceTypeId, DeviceTypeId and
    ' PartitionFormatId are where a parameter name differs from its property name.
    Me.OsId = dba_enu_osm_ID_
    Me.OsComponentId = dba_enu_osm_com_ID_
    Me.dba_dbd_env_osm_com_dui_Version = dba_dbd_env_osm_com_dui_Version_
    Me.dba_dbd_env_osm_com_dui_Size = dba_dbd_env_osm_com_dui_Size_
    Me.dba_dbd_env_osm_com_dui_StorageDeviceIdOffset = dba_dbd_env_osm_com_dui_StorageDeviceIdOffset_
    Me.dba_dbd_env_osm_com_dui_StorageDeviceOffset = dba_dbd_env_osm_com_dui_StorageDeviceOffset_
    Me.dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset = dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset_
    ' The six geometry values are stored as received, and none is derived from another. For
    ' example, Cylinders times TracksPerCylinder times SectorsPerTrack times BytesPerSector (1000
    ' × 255 × 63 × 512 = 8,225,280,000) is never computed here or checked against DiskSize.
    Me.dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders = dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders_
    Me.dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType = dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType_
    Me.dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder = dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder_
    Me.dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector = dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector_
    Me.dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack = dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack_
    Me.dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize = dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize_
    Me.dba_enu_ifc_Name = dba_enu_ifc_Name_
    Me.dba_enu_dst_sbt_Name = dba_enu_dst_sbt_Name_
    Me.dba_enu_dst_sff_Name = dba_enu_dst_sff_Name_
    Me.dba_enu_dst_mpt_Name = dba_enu_dst_mpt_Name_
    Me.dba_enu_bra_Name = dba_enu_bra_Name_
    Me.dba_enu_bra_ShortName = dba_enu_bra_ShortName_
    Me.dba_enu_ifc_dsd_Product = dba_enu_ifc_dsd_Product_
    ' TotalSize is copied straight through and is not taken from, or checked against, the geometry
    ' values assigned just above.
    Me.dba_enu_ifc_dsd_TotalSize = dba_enu_ifc_dsd_TotalSize_
    Me.PeripheralDeviceTypeId = dba_enu_pdt_ID_
    Me.DeviceTypeId = dba_enu_dvt_ID_
    Me.dba_enu_ifc_dsd_DeviceTypeModifier = dba_enu_ifc_dsd_DeviceTypeModifier_
    Me.dba_enu_ifc_dsd_RemovableMedia = dba_enu_ifc_dsd_RemovableMedia_
    Me.dba_enu_ifc_dsd_CommandQueueing = dba_enu_ifc_dsd_CommandQueueing_
    Me.dba_dbd_env_osm_com_dui_bes_dsdRevision = dba_dbd_env_osm_com_dui_bes_dsdRevision_
    Me.dba_dbd_env_osm_com_dui_SerialNumber = dba_dbd_env_osm_com_dui_SerialNumber_
    Me.dba_dbd_env_osm_com_dui_bes_dsdUsedSize = dba_dbd_env_osm_com_dui_bes_dsdUsedSize_
    Me.dba_dbd_env_osm_com_dui_bes_dsdFreeSize = dba_dbd_env_osm_com_dui_bes_dsdFreeSize_
    Me.dba_dbd_env_osm_com_dui_bes_dsdHiddenSize = dba_dbd_env_osm_com_dui_bes_dsdHiddenSize_
    Me.dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice = dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice_
    Me.PartitionFormatId = dba_enu_pfo_ID_
    ' IsNTFS and IsRAW are both copied as given, so a caller can set both True. No rule here
    ' prevents that.
    Me.dba_dbd_env_osm_com_dui_bes_dsdIsNTFS = dba_dbd_env_osm_com_dui_bes_dsdIsNTFS_
    Me.dba_dbd_env_osm_com_dui_bes_dsdIsRAW = dba_dbd_env_osm_com_dui_bes_dsdIsRAW_
    Me.dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex = dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex_
    Me.dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive = dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive_
    Me.dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency = dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency_
    Me.dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench = dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench_
    Me.dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter = dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter_
    Me.dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter = dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter_
    Me.dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter = dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter_
    ' The letter string is stored as passed, with no trimming or format check. For example, "C:"
    ' and "C" are both kept as is.
    Me.dba_dbd_env_osm_com_dui_bes_dsdLetter = dba_dbd_env_osm_com_dui_bes_dsdLetter_
    ' CShort parses the temperature string. "41.6" gives 42, and a half rounds to even, so "40.5"
    ' gives 40. An unavailable reading (empty or not a number) is stored as 0; a value outside
    ' -32,768 to 32,767 throws OverflowException.
    Me.dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature = If(IsNumeric(dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature_), CShort(dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature_), 0)
    ' From here on, the performance and descriptor values are copied without conversion. The
    ' temperature above is the only assignment that parses or substitutes a value.
    Me.dba_dbd_env_osm_com_dui_bes_prs_ID = dba_dbd_env_osm_com_dui_bes_prs_ID_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ID = dba_dbd_env_osm_com_dui_bes_prs_cre_ID_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage = dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax = dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin = dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds = dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds_
    ' The Byte split value was already range-limited by its parameter type, so no check is needed
    ' when it is assigned.
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit = dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Count = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Count_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS_
    Me.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS = dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS_
    Me.dba_enu_ifc_dsd_Win32DiskMaxBlockSize = dba_enu_ifc_dsd_Win32DiskMaxBlockSize_
    Me.dba_enu_ifc_dsd_Win32DiskMinBlockSize = dba_enu_ifc_dsd_Win32DiskMinBlockSize_
    Me.dba_enu_pad_Vendor = dba_enu_pad_Vendor_
    Me.dba_enu_pad_Model = dba_enu_pad_Model_
    Me.dba_dbd_env_osm_com_dui_Win32DiskDescription = dba_dbd_env_osm_com_dui_Win32DiskDescription_
    ' Write-cache values are copied field by field with no interpretation. Byte codes stay raw
    ' numbers and are not mapped to names.
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported_
    Me.dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning = dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning_
    Me.dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions = dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection_
    Me.dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled = dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled_
    ' The adapter identifier and AdapterId are separate Integers. Neither is looked up or
    ' validated against the other.
    Me.dba_enu_pad_ID = dba_enu_pad_Id_
    Me.dba_enu_pad_AdapterId = dba_enu_pad_AdapterId_
    Me.dba_dbd_env_osm_com_dui_bes_padHealthStatus = dba_dbd_env_osm_com_dui_bes_padHealthStatus_
    Me.dba_dbd_env_osm_com_dui_bes_padCommandProtocol = dba_dbd_env_osm_com_dui_bes_padCommandProtocol_
    Me.dba_dbd_env_osm_com_dui_bes_padSpecVersion = dba_dbd_env_osm_com_dui_bes_padSpecVersion_
    ' Assigning an array copies only the reference, so this record and the caller share the same
    ' bytes from this point on.
    Me.dba_dbd_env_osm_com_dui_bes_padFirmwareRevision = dba_dbd_env_osm_com_dui_bes_padFirmwareRevision_
    Me.dba_dbd_env_osm_com_dui_bes_padPhysicalLocation = dba_dbd_env_osm_com_dui_bes_padPhysicalLocation_
    Me.dba_dbd_env_osm_com_dui_bes_padExpanderConnected = dba_dbd_env_osm_com_dui_bes_padExpanderConnected_
    Me.dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled = dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled_
    Me.dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus = dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus_
    Me.dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus = dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus_
    ' The logical volume list is assigned last and is not copied, filtered or checked for Nothing.
    ' Every item the caller put in the list becomes part of this record as is.
    Me.dsd_LogicalVolumes = dsd_LogicalVolumes_
  End Sub
End Class
End Namespace
