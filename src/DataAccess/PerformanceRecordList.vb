' Gathers a list of measurement records into a single upload. Values that differ per record are
' flattened into comma-separated strings, while the fields shared by the whole run are read from
' the first record only. Upload first sends everything through one API object. Only if that call
' returns True does it ask a second API object for the latest stored entry matching the first
' record's nine leading identifying values, and it returns that string. Any exception during the
' first call, or a False result, returns "-1" instead. The list must be filled before Upload is
' called, and nothing here clears or changes its contents.
Imports DataAccess.api.dba.dbd.env.osm.com.dui.bes
Imports DataAccess.api.dba.dbd.env.osm.com.dui.bes.prs.cre.ars

Namespace DataAccess
''' <summary>
''' Because the class is a List(Of ars), its order sets the order of every comma-joined column that
''' Upload sends. Callers must add records in the sequence the receiving side should pair them.
''' </summary>
Public Class PerformanceRecordList : Inherits List(Of ars)
    'Class PerformanceRecordList

#Region "Methods"

    ''' <summary>
    ''' Sends the whole list in one call and returns the service's identifier for the latest run of
    ''' the drive, or "-1" if anything in the upload step throws or the service refuses the upload.
    ''' An empty list fails at Me(0) inside the Try and so also returns "-1".
    ''' </summary>
    Public Function Upload() As String

        ' Starts as False, so only an explicit True from the upload call lets the method go on to
        ' the lookup.
        Dim lo_tasE As Boolean = False
        Try

            ' Each record adds its own value in list order, so three records holding 5, 5 and 7
            ' produce "5,5,7". String.Join over an empty list would give an empty string, but that
            ' case never reaches the call because Me(0) throws first.
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_ID As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_ID))
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_ID As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_ID))
            ' The count is stored in a String by implicit conversion and turned back with CInt at
            ' the call, so three records travel as the integer 3. It matches the number of entries
            ' in each joined column.
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_ID As String = Me.Count

            ' These columns line up by position with the two ID columns above: the nth entry of
            ' every string belongs to the nth record. Each value is written with its default text
            ' form.
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB))
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS))
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS))

            ' The _MS columns are built the same way, so they have as many entries as the columns
            ' above and keep the same record order.
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS))
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS))
            Dim lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS As String = String.Join(",", Me.Select(Function(x) x.dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS))

            ' A new API object is created on every call; Upload keeps no state between calls.
            Dim lo_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars As New api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars
            ' Apart from the joined strings and the count, every argument comes from Me(0), so the
            ' first record stands for the whole run. Different values in later records for these
            ' fields are never sent. For an empty list, Me(0) throws here inside the Try, which is
            ' what turns that case into "-1". Argument order must match the called method's
            ' parameter list exactly, since it is positional.
            lo_tasE = lo_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars.dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB(Me(0).dba_dbd_ID,
                                                                                                                    Me(0).dba_dbd_env_ID,
                                                                                                                    Me(0).dba_enu_osm_ID,
                                                                                                                    Me(0).dba_enu_osm_com_ID,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_Version,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_Size,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_StorageDeviceIdOffset,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_StorageDeviceOffset,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset,
                                                                                                                    Me(0).dba_enu_ifc_Name,
                                                                                                                    Me(0).dba_enu_dst_sbt_Name,
                                                                                                                    Me(0).dba_enu_dst_sff_Name,
                                                                                                                    Me(0).dba_enu_dst_mpt_Name,
                                                                                                                    Me(0).dba_enu_bra_Name,
                                                                                                                    Me(0).dba_enu_bra_ShortName,
                                                                                                                    Me(0).dba_enu_ifc_dsd_Product,
                                                                                                                   Me(0).dba_enu_ifc_dsd_TotalSize,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdUsedSize,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdFreeSize,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdHiddenSize,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdIsMainOsDevice,
                                                                                                                    Me(0).dba_enu_pfo_ID,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdIsNTFS,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdIsRAW,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdPhysicalDriveIndex,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdIsUSNJournalActive,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdCPUCurrentFrequency,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdIsLetterBench,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdUsedSizeLetter,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdFreeSizeLetter,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdIsMainOsLetter,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_dsdLetter,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_ID,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_ID,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyAverage_NS,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMax_NS,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_LatencyMin_NS,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSAverage,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMax,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IOPSMin,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthAverage_KB,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMax_KB,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_BandwidthMin_KB,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_IsArraySplitInSeconds,
                                                                                                                    Me(0).dba_dbd_env_osm_com_dui_bes_prs_cre_ArraySecondsSplit,
                                                                                                                    CInt(lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_ID),
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Bandwidth_KB_MS,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_IOPS_MS,
                                                                                                                    lo_str_dba_dbd_env_osm_com_dui_bes_prs_cre_Ars_Latency_NS_MS)
        Catch ex As Exception
            ' Assigning the function name and then leaving with Exit Function makes "-1" the
            ' return value. Resetting the flag has no later effect, because the code after End Try
            ' is skipped.
            lo_tasE = False
            Upload = "-1"
            Exit Function

        End Try

        ' An upload the service refused (False) leads to "-1" as an exception does.
        If Not lo_tasE Then Return "-1"

        ' This lookup sits outside the Try, so an exception thrown by the lookup reaches the
        ' caller instead of becoming "-1". Only the upload step is guarded.
        Dim lo_api_dba_dbd_env_osm_com_dui_bes As New api_dba_dbd_env_osm_com_dui_bes
        ' The nine arguments are the first record's leading fields, the same values and order as
        ' the first nine arguments of the upload call. This is how the lookup is tied to the data
        ' just sent. Changing which fields the upload uses without changing these would query a
        ' different entry.
        Dim str_dbd_env_osm_com_dui_bes As String = lo_api_dba_dbd_env_osm_com_dui_bes.dba_dbd_env_osm_com_dui_bes_GetLastByDUI(Me(0).dba_dbd_ID,
                                                                                                                                 Me(0).dba_dbd_env_ID,
                                                                                                                                 Me(0).dba_enu_osm_ID,
                                                                                                                                 Me(0).dba_enu_osm_com_ID,
                                                                                                                                 Me(0).dba_dbd_env_osm_com_dui_Version,
                                                                                                                                 Me(0).dba_dbd_env_osm_com_dui_Size,
                                                                                                                                 Me(0).dba_dbd_env_osm_com_dui_StorageDeviceIdOffset,
                                                                                                                                 Me(0).dba_dbd_env_osm_com_dui_StorageDeviceOffset,
                                                                                                                                 Me(0).dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset
                                                                                                                                )
        ' The string from the lookup is returned as it is, with no parsing or check here. A caller
        ' that treats "-1" as failure gets that value only from the two paths above.
        Upload = str_dbd_env_osm_com_dui_bes

    End Function
    'Public Function Upload() As String


#End Region 'Methods

End Class
End Namespace
'Namespace DataAccess
