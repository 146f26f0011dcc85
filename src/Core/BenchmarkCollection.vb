' Uploads one benchmark run, held as a list of disk records, to a remote API and returns what the
' API reports back for it. Upload makes a single insert call whose scalar device, environment and
' summary fields all come from the first record, while every record contributes its IDs and
' per-record series as comma-joined strings. After a successful insert it sends each logical
' volume of the first record and each partition within that volume. It then fetches the latest
' entry for the device and returns it. A failed or refused insert returns a fixed error message
' and sends nothing further.
Namespace Core
Public Class BenchmarkCollection
    Inherits List(Of DiskRecord)

    Public Function Upload() As String
        Dim Success As Boolean = False
        Dim FirmwareRevision As String = ""
        Dim PhysicalLocation As String = ""

        ' IDs are joined in list order, so records with IDs 5, 6 and 7 give "5,6,7". Every joined
        ' string below uses the same order, so the k-th value in each of them belongs to the k-th
        ' record.
        Dim DUIs As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_ID))
        Dim DUIs_Creator As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_ID))
        ' The count is converted implicitly to text, so three records give "3", matching the
        ' number of values in each joined string.
        Dim qDUIs As String = Me.Count

        ' Each series joins the ToString of one property per record. These joins sit outside the
        ' Try, so on an empty list they simply become empty strings.
        Dim strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB))
        Dim strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS))
        Dim strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS))
        Dim strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS))
        Dim strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS))
        Dim strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS))

        ' On an empty list the first Me.Item(0) throws ArgumentOutOfRangeException, which the
        ' Catch turns into the error message, so no call reaches the API.
        Try
            ' The firmware and location byte arrays are turned into strings before the call and
            ' inside the Try, so a conversion failure also ends in the error message.
            FirmwareRevision = DiskNative.GetStrFromByteArray(Me.Item(0).dba_dbd_env_osm_com_dui_bes_padFirmwareRevision)
            PhysicalLocation = DiskNative.GetStrFromByteArray(Me.Item(0).dba_dbd_env_osm_com_dui_bes_padPhysicalLocation)
            ' Arguments are positional and must stay in the order the API method declares them.
            ' The two comma-joined ID strings, the count and the six series sit between the
            ' temperature and block-size fields. The Boolean result decides whether any volume is
            ' sent.
            Success = New Global.Core.api.dba.dbd.env.osm.com.dui.bes.prs.cre.ars.api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars().dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB(
                Me.Item(0).dba_dbd_ID,
                Me.Item(0).dba_dbd_env_ID,
Me.Item(0).OsId,
Me.Item(0).OsComponentId,
Me.Item(0).dba_dbd_env_osm_com_dui_Version,
Me.Item(0).dba_dbd_env_osm_com_dui_Size,
Me.Item(0).dba_dbd_env_osm_com_dui_StorageDeviceIdOffset,
Me.Item(0).dba_dbd_env_osm_com_dui_StorageDeviceOffset,
Me.Item(0).dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset,
Me.Item(0).dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_Cylinders,
Me.Item(0).dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_MediaType,
Me.Item(0).dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_TracksPerCylinder,
Me.Item(0).dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_BytesPerSector,
Me.Item(0).dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_SectorsPerTrack,
Me.Item(0).dba_dbd_env_osm_com_dui_dsd_DISK_GEOMETRY_EX_DiskSize,
Me.Item(0).dba_enu_ifc_Name,
Me.Item(0).dba_enu_dst_sbt_Name,
Me.Item(0).dba_enu_dst_sff_Name,
Me.Item(0).dba_enu_dst_mpt_Name,
Me.Item(0).dba_enu_bra_Name,
Me.Item(0).dba_enu_bra_ShortName,
Me.Item(0).dba_enu_ifc_dsd_Product,
Me.Item(0).dba_enu_ifc_dsd_TotalSize,
Me.Item(0).PeripheralDeviceTypeId,
Me.Item(0).DeviceTypeId,
Me.Item(0).dba_enu_ifc_dsd_DeviceTypeModifier,
Me.Item(0).dba_enu_ifc_dsd_RemovableMedia,
Me.Item(0).dba_enu_ifc_dsd_CommandQueueing,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdRevision,
Me.Item(0).dba_dbd_env_osm_com_dui_SerialNumber,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdUsedSize,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdFreeSize,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdHiddenSize,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice,
Me.Item(0).PartitionFormatId,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdIsNTFS,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdIsRAW,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdLetter,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdCurrentTemperature,
DUIs,
DUIs_Creator,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit,
qDUIs,
strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB,
strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS,
strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS,
strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS,
strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS,
strArray_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS,
Me.Item(0).dba_enu_ifc_dsd_Win32DiskMaxBlockSize,
Me.Item(0).dba_enu_ifc_dsd_Win32DiskMinBlockSize,
Me.Item(0).dba_enu_pad_Vendor,
Me.Item(0).dba_enu_pad_Model,
Me.Item(0).dba_dbd_env_osm_com_dui_Win32DiskDescription,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYVersion,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYSize,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheType,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheChangeable,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteThroughSupported,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYFlushCacheSupported,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_Win32DiskDriveNeedsCleaning,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_Win32DiskPartitions,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYWriteCacheEnable,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYUserDefinedPowerProtection,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_STORAGEWRITECACHEPROPERTYNVCacheEnabled,
Me.Item(0).dba_enu_pad_ID,
Me.Item(0).dba_enu_pad_AdapterId,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_padHealthStatus,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_padCommandProtocol,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_padSpecVersion,
FirmwareRevision,
PhysicalLocation,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_padExpanderConnected,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdSMARTIsEnabled,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdSMARTHealthStatus,
Me.Item(0).dba_dbd_env_osm_com_dui_bes_dsdSMARTOperationalStatus)
        Catch ex As Exception
            Success = False
            ' An exception and a refused insert return the same text, so the caller cannot tell
            ' them apart.
            Return "Some Error occurred generating the website"
        End Try
        ' An insert the service refused ends here too, before any volume is sent.
        If Not Success Then Return "Some Error occurred generating the website"
        ' The index starts at -1 so the first volume is sent as 0. It is the volume's position in
        ' dsd_LogicalVolumes, and together with dba_dbd_ID and the env ID it identifies the volume
        ' the partitions refer to.
        Dim i As Integer = -1
        ' Only the first record's volumes are sent; the other records add nothing here.
        For Each LogicalVolume As DiskNative.dsd_LogicalVolumen In Me.Item(0).dsd_LogicalVolumes
            i = i + 1
            ' A volume the API refuses has its partitions skipped, but the loop goes on and i
            ' still advances, so later volumes keep their true positions.
            If New Global.Core.api.dba.dbd.env.osm.com.dui.bes.api_dba_dbd_env_osm_com_dui_bes().dba_dbd_env_osm_com_dui_bes_vol_I(
            Me.Item(0).dba_dbd_ID,
            Me.Item(0).dba_dbd_env_ID,
           i,
                    LogicalVolume.VolumeGUID,
        LogicalVolume.LogicalVolume_FreeVolumenSize,
        LogicalVolume.LogicalVolume_UsedVolumenSize,
        LogicalVolume.LogicalVolume_TotalVolumenSize) Then
                ' j restarts for each volume, so partitions are numbered per volume. A second
                ' volume with two partitions sends the pairs (1,0) and (1,1).
                Dim j As Integer = -1
                For Each LogicalVolumePartition As DiskNative.PARTITION_INFORMATION_EX In LogicalVolume.LogicalVolumePartitions
                    j = j + 1
                    ' Each partition is keyed by the disk and environment IDs plus its volume
                    ' index i and its own index j. Later partitions and volumes are sent whatever
                    ' this call returns.
                    If New Global.Core.api.dba.dbd.env.osm.com.dui.bes.api_dba_dbd_env_osm_com_dui_bes().dba_dbd_env_osm_com_dui_bes_vol_par_I(
                    Me.Item(0).dba_dbd_ID,
                    Me.Item(0).dba_dbd_env_ID,
                   i,
                   j,
                LogicalVolumePartition.PartitionStyle,
                LogicalVolumePartition.PartitionOrdinal,
                LogicalVolumePartition.StartingOffset,
                LogicalVolumePartition.PartitionLength,
                LogicalVolumePartition.PartitionNumber,
                LogicalVolumePartition.RewritePartition,
                LogicalVolumePartition.IsServicePartition) Then
                    End If
                Next
            End If
        Next
        ' This is reached after every volume has been attempted, whatever the outcome of each. The
        ' lookup uses the same nine identifying fields of the first record that open the insert
        ' call.
        Dim ShowWeb = New Global.Core.api.dba.dbd.env.osm.com.dui.bes.api_dba_dbd_env_osm_com_dui_bes().dba_dbd_env_osm_com_dui_bes_GetLastByDUI(
                    Me.Item(0).dba_dbd_ID,
                    Me.Item(0).dba_dbd_env_ID,
                    Me.Item(0).OsId,
                    Me.Item(0).OsComponentId,
                    Me.Item(0).dba_dbd_env_osm_com_dui_Version,
                    Me.Item(0).dba_dbd_env_osm_com_dui_Size,
                    Me.Item(0).dba_dbd_env_osm_com_dui_StorageDeviceIdOffset,
                    Me.Item(0).dba_dbd_env_osm_com_dui_StorageDeviceOffset,
                    Me.Item(0).dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset)
        ' On this path the return value is whatever GetLastByDUI produced, not a fixed message.
        Return ShowWeb
    End Function
End Class
End Namespace
