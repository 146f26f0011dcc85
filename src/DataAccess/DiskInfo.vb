' Defines DiskInfo, a disk snapshot record that extends DeviceRecord with a timestamp, size
' figures, partition and file system flags, a drive index, CPU frequency and a drive letter. Its
' full constructor first fills the inherited identifiers, then fills every property of its own
' from positional arguments in declaration order. The empty constructor leaves everything at type
' defaults. ars_OLD stands apart, with no base class and nothing beyond an empty constructor.
Namespace DataAccess
Public Class DiskInfo
    Inherits DeviceRecord

    '############################################
    '########## INDIVIDUAL PROPERTIES ###########
    '############################################

    Public Property dba_dbd_env_osm_com_dui_bes_ID() As Long
    ''' <summary>
    ''' Stored exactly as passed; the constructor neither converts it to UTC nor checks its Kind.
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_UTC() As Date
    Public Property dba_dbd_env_osm_com_dui_bes_dsdUsedSize() As Long
    Public Property dba_dbd_env_osm_com_dui_bes_dsdFreeSize() As Long
    ''' <summary>
    ''' Unlike the other size properties this is an Integer, so it cannot hold values above
    ''' Integer.MaxValue as the Long sizes can.
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_dsdHiddenSize() As Integer
    Public Property dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice() As Boolean
    ''' <summary>
    ''' Filled from the constructor's Byte argument dba_enu_pfo_ID_, so only values 0 to 255 fit.
    ''' </summary>
    Public Property PartitionFormatId() As Byte
    Public Property dba_dbd_env_osm_com_dui_bes_dsdIsNTFS() As Boolean
    Public Property dba_dbd_env_osm_com_dui_bes_dsdIsRAW() As Boolean
    Public Property dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex() As Short
    Public Property dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive() As Boolean
    ''' <summary>
    ''' Short, like the drive index, so values above 32767 cannot be stored.
    ''' </summary>
    Public Property dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency() As Short
    Public Property dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench() As Boolean
    Public Property dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter() As Long
    Public Property dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter() As Long
    Public Property dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter() As Boolean
    Public Property dba_dbd_env_osm_com_dui_bes_dsdLetter() As String

    '############################################
    '############### CONSTRUCTORS ###############
    '############################################

    Public Sub New(dba_dbd_ID_ As Integer, dba_dbd_env_ID_ As Integer, dba_enu_osm_ID_ As Byte, dba_enu_osm_com_ID_ As Long, _
                   dba_dbd_env_osm_com_dui_ID_ As Long, dba_dbd_env_osm_com_dui_bes_ID_ As Long, _
                   dba_dbd_env_osm_com_dui_bes_UTC_ As Date, _
                   dba_dbd_env_osm_com_dui_bes_dsdUsedSize_ As Long, dba_dbd_env_osm_com_dui_bes_dsdFreeSize_ As Long, dba_dbd_env_osm_com_dui_bes_dsdHiddenSize_ As Integer, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice_ As Boolean, dba_enu_pfo_ID_ As Byte, dba_dbd_env_osm_com_dui_bes_dsdIsNTFS_ As Boolean, dba_dbd_env_osm_com_dui_bes_dsdIsRAW_ As Boolean, dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex_ As Short, dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive_ As Boolean, dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency_ As Short, dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench_ As Boolean, dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter_ As Long, dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter_ As Long, dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter_ As Boolean, dba_dbd_env_osm_com_dui_bes_dsdLetter_ As String)
        ' The first five assignments target inherited identifier properties not declared in this
        ' class; everything after them fills this class's own properties.
        dba_dbd_ID = dba_dbd_ID_
        dba_dbd_env_ID = dba_dbd_env_ID_
        ' The dba_enu_osm_ID_ argument goes to OsId and dba_enu_osm_com_ID_ goes to
        ' OsComponentId.
        OsId = dba_enu_osm_ID_
        OsComponentId = dba_enu_osm_com_ID_
        dba_dbd_env_osm_com_dui_ID = dba_dbd_env_osm_com_dui_ID_
        dba_dbd_env_osm_com_dui_bes_ID = dba_dbd_env_osm_com_dui_bes_ID_
        dba_dbd_env_osm_com_dui_bes_UTC = dba_dbd_env_osm_com_dui_bes_UTC_
        dba_dbd_env_osm_com_dui_bes_dsdUsedSize = dba_dbd_env_osm_com_dui_bes_dsdUsedSize_
        dba_dbd_env_osm_com_dui_bes_dsdFreeSize = dba_dbd_env_osm_com_dui_bes_dsdFreeSize_
        dba_dbd_env_osm_com_dui_bes_dsdHiddenSize = dba_dbd_env_osm_com_dui_bes_dsdHiddenSize_
        dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice = dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice_
        PartitionFormatId = dba_enu_pfo_ID_
        ' Arguments are positional and neighbours share types, so swapping two of these Booleans
        ' or the Long sizes compiles silently yet fills the wrong properties.
        dba_dbd_env_osm_com_dui_bes_dsdIsNTFS = dba_dbd_env_osm_com_dui_bes_dsdIsNTFS_
        dba_dbd_env_osm_com_dui_bes_dsdIsRAW = dba_dbd_env_osm_com_dui_bes_dsdIsRAW_
        dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex = dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex_
        dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive = dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive_
        dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency = dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency_
        dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench = dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench_
        dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter = dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter_
        dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter = dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter_
        dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter = dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter_
        ' A Nothing letter is kept as Nothing; no trimming or validation happens.
        dba_dbd_env_osm_com_dui_bes_dsdLetter = dba_dbd_env_osm_com_dui_bes_dsdLetter_
    End Sub

    ''' <summary>
    ''' Leaves numbers at 0, Booleans False, the letter Nothing and the date at its default, for
    ''' callers that set properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub
End Class

''' <summary>
''' Declares no base class, properties or behaviour, so its instances carry no data.
''' </summary>
Public Class ars_OLD

    Public Sub New()
    End Sub
End Class
End Namespace
