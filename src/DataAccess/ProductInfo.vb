' Reads the NTFS change journal of the volume that holds a given file or directory and returns
' that item's change history as a DataTable; ProductInfo alongside it only passes two empty
' strings to its DatabaseLicense base, carries two string properties, and its shared
' CreateNewRecord returns the text "True" whatever arguments it gets. In UsnJournalReader,
' GetHistory drives the work: GetFileInformation yields the item's file reference number,
' OpenVolume opens the volume device, QueryJournal fetches the journal's identity and USN bounds,
' then repeated FSCTL_READ_USN_JOURNAL calls fill a 1 MiB buffer that is parsed record by record,
' with ReasonToString turning each reason bitmask into text. IsJournalActive reuses OpenVolume and
' QueryJournal only to learn whether the volume has a journal. The reader's members are all Shared
' and keep no state between calls; each call opens and closes its own handles.
Imports System.Threading
Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Namespace DataAccess
Public Class ProductInfo
    Inherits DatabaseLicense
    Private Const dbv_VMajor As Byte = 1
    Private Const dbv_VMinor As Byte = 0

    Public Sub New()
        MyBase.New("", "")
    End Sub

    Public Property dbv_mmail As String
    Public Property dbv_serial As String

    ''' <summary>
    ''' Both optional parameters are ignored; the result is CStr(True), the string "True", on every
    ''' call.
    ''' </summary>
    Public Shared Function CreateNewRecord(Optional P As String = Nothing, Optional Filename As String = Nothing) As String
        Return CStr(True)
    End Function
End Class

    ''' <summary>
    ''' Every member is Shared, so callers use it without an instance; each public call opens the
    ''' volume handle it needs and closes it before returning.
    ''' </summary>
    Public Class UsnJournalReader
        ' ------ Win32 API -----------
        <DllImport("kernel32.dll", EntryPoint:="CreateFile", SetLastError:=True)>
        Private Shared Function CreateFile( _
            ByVal lpFileName As String, _
            ByVal dwDesiredAccess As Integer, _
            ByVal dwShareMode As Integer, _
            ByVal lpSecurityAttributes As IntPtr, _
            ByVal dwCreationDisposition As Integer, _
            ByVal dwFlagsAndAttributes As Integer, _
            ByVal hTemplateFile As IntPtr) As IntPtr
        End Function

        <DllImport("kernel32.dll", EntryPoint:="CloseHandle", SetLastError:=True)>
        Private Shared Function CloseHandle( _
            ByVal hObject As IntPtr) As Boolean
        End Function

        ''' <summary>
        ''' Buffers are passed as raw IntPtr, so the caller allocates, fills and frees the unmanaged
        ''' memory; lpBytesReturned receives how many bytes the driver wrote to lpOutBuffer.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl", SetLastError:=True)>
        Private Shared Function DeviceIoControl( _
            ByVal hDevice As IntPtr, _
            ByVal dwIoControlCode As Integer, _
            ByVal lpInBuffer As IntPtr, _
            ByVal nInBufferSize As Integer, _
            ByVal lpOutBuffer As IntPtr, _
            ByVal nOutBufferSize As Integer, _
            ByRef lpBytesReturned As Integer, _
            ByVal lpOverlapped As IntPtr) As Boolean
        End Function

        ''' <summary>
        ''' Fills the structure passed ByRef; GetFileInformation reads the
        ''' FileIndexHigh/FileIndexLow pair from it to build the file reference number.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="GetFileInformationByHandle", SetLastError:=True)>
        Private Shared Function GetFileInformationByHandle( _
                                                                                                ByVal hFile As IntPtr, _
                                                                                                ByRef lpFileInformation As BY_HANDLE_FILE_INFORMATION) As Boolean
        End Function

        ''' <summary>
        ''' Length is a UIntPtr so it matches the pointer-sized SIZE_T the native routine expects on
        ''' both 32-bit and 64-bit processes.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="RtlZeroMemory", SetLastError:=True)>
        Private Shared Sub ZeroMemory( _
            ByVal Destination As IntPtr, _
            ByVal Length As UIntPtr)
        End Sub

        ' ------ Win32 Constante -----------
        Private Const GENERIC_READ As Integer = -2147483648 ' &H80000000
        Private Const FILE_SHARE_READ As Integer = &H1
        Private Const FILE_SHARE_WRITE As Integer = &H2
        Private Const FILE_SHARE_DELETE As Integer = &H4
        Private Const OPEN_EXISTING As Integer = 3

        ''' <summary>
        ''' Control codes for DeviceIoControl: the read code returns USN records, the query code
        ''' returns a USN_JOURNAL_DATA block describing the active journal.
        ''' </summary>
        Private Const FSCTL_READ_USN_JOURNAL As Integer = &H900BB ' 590011
        Private Const FSCTL_QUERY_USN_JOURNAL As Integer = &H900F4 ' 590068

        ''' <summary>
        ''' GetHistory treats this last-error value as the normal end of the journal rather than a
        ''' failure.
        ''' </summary>
        Private Const ERROR_HANDLE_EOF As Integer = 38


        <StructLayout(LayoutKind.Sequential, Pack:=1)>
        Private Structure READ_USN_JOURNAL_DATA
            Public StartUsn As Long
            Public ReasonMask As UInteger
            Public ReturnOnlyOnClose As UInteger
            Public Timeout As UInteger
            Public BytesToWaitFor As UInteger
            Public UsnJournalID As Long
        End Structure

        ''' <summary>
        ''' This layout is the one GetHistory sends: Long at 0, two UIntegers at 8 and 12, then
        ''' three Longs at 16, 24 and 32, 40 bytes with no padding, matching the input the read
        ''' control code expects when Timeout and BytesToWaitFor are 64-bit.
        ''' </summary>
        Private Structure READ_USN_JOURNAL_DATA_V0
            Public StartUsn As Long
            Public ReasonMask As UInteger
            Public ReturnOnlyOnClose As UInteger
            Public Timeout As Long
            Public BytesToWaitFor As Long
            Public UsnJournalID As Long
        End Structure


        '============================================================
        ' USN 原因码（可自行对照扩展）
        '============================================================
        Private Const USN_REASON_DATA_OVERWRITE As UInteger = &H1
        ''' <summary>
        ''' Each reason is one bit, so a single record's reason field can combine several;
        ''' ReasonToString tests them in this ascending order.
        ''' </summary>
        Private Const USN_REASON_DATA_EXTEND As UInteger = &H2
        Private Const USN_REASON_DATA_TRUNCATION As UInteger = &H4
        Private Const USN_REASON_NAMED_DATA_OVERWRITE As UInteger = &H10
        Private Const USN_REASON_NAMED_DATA_EXTEND As UInteger = &H20
        Private Const USN_REASON_NAMED_DATA_TRUNCATION As UInteger = &H40
        Private Const USN_REASON_FILE_CREATE As UInteger = &H100
        Private Const USN_REASON_FILE_DELETE As UInteger = &H200
        Private Const USN_REASON_EA_CHANGE As UInteger = &H400
        Private Const USN_REASON_SECURITY_CHANGE As UInteger = &H800
        Private Const USN_REASON_RENAME_OLD_NAME As UInteger = &H1000
        Private Const USN_REASON_RENAME_NEW_NAME As UInteger = &H2000
        Private Const USN_REASON_INDEXABLE_CHANGE As UInteger = &H4000
        Private Const USN_REASON_BASIC_INFO_CHANGE As UInteger = &H8000UI
        Private Const USN_REASON_HARD_LINK_CHANGE As UInteger = &H10000
        Private Const USN_REASON_COMPRESSION_CHANGE As UInteger = &H20000
        Private Const USN_REASON_ENCRYPTION_CHANGE As UInteger = &H40000
        Private Const USN_REASON_OBJECT_ID_CHANGE As UInteger = &H80000
        Private Const USN_REASON_REPARSE_POINT_CHANGE As UInteger = &H100000
        Private Const USN_REASON_STREAM_CHANGE As UInteger = &H200000
        Private Const USN_REASON_TRANSACTED_CHANGE As UInteger = &H400000
        Private Const USN_REASON_INTEGRITY_CHANGE As UInteger = &H800000
        ''' <summary>
        ''' The UI suffix is required here because an unsuffixed &amp;H80000000 is the Integer
        ''' -2147483648, which cannot be a UInteger constant.
        ''' </summary>
        Private Const USN_REASON_CLOSE As UInteger = &H80000000UI

        Public Shared Function GetHistory(ByVal fileName As String) As DataTable
            ' 新建包含完整历史项的 DataTable
            Dim dt As New DataTable("USNHistory")
            ' FRN and ParentFRN are stored as 16-digit hex text, Atributos and SourceInfo as
            ' 8-digit hex text, so rows show the raw bit patterns.
            dt.Columns.Add("FechaHora", GetType(DateTime))
            dt.Columns.Add("Accion", GetType(String))
            dt.Columns.Add("Nombre", GetType(String))
            dt.Columns.Add("FRN", GetType(String))         ' File Reference Number
            dt.Columns.Add("ParentFRN", GetType(String))
            dt.Columns.Add("USN", GetType(Long))           ' USN 值
            dt.Columns.Add("Atributos", GetType(String))
            dt.Columns.Add("SecurityId", GetType(UInteger))
            dt.Columns.Add("SourceInfo", GetType(String))
            dt.Columns.Add("Version", GetType(String))

            ' Early exits still return the table with all its columns, so callers can bind to it
            ' without checking for Nothing.
            If String.IsNullOrEmpty(fileName) Then Return dt
            If Not File.Exists(fileName) AndAlso Not Directory.Exists(fileName) Then Return dt

            ' 获取文件基本信息（以获取 FRN）
            Dim fileInfo As BY_HANDLE_FILE_INFORMATION = GetFileInformation(fileName)
            ' FileIndexLow is an Integer, so it is masked to stop sign extension: high 1 and low
            ' &H80000000 give &H0000000180000000, whereas without the mask the sign-extended low
            ' would set all 32 upper bits.
            Dim thisFileFRN As Long = (CLng(fileInfo.FileIndexHigh) << 32) Or (fileInfo.FileIndexLow And &HFFFFFFFFL)

            ' GetFileInformation returns an all-zero structure when the item cannot be opened, so
            ' a zero reference number means no lookup was possible.
            If thisFileFRN = 0 Then Return dt

            ' 打开卷柄
            Dim hVolume As IntPtr = OpenVolume(fileName)
            ' -1 is INVALID_HANDLE_VALUE, what CreateFile returns on failure and what OpenVolume
            ' returns for a path with no usable root.
            If hVolume = CType(-1, IntPtr) Then Return dt

            Dim journalDataBuffer As IntPtr = IntPtr.Zero
            Dim usnRecordsBuffer As IntPtr = IntPtr.Zero
            Dim journal As New USN_JOURNAL_DATA()

            ' The Try/Finally below has not been entered yet, so the volume handle must be closed
            ' here or it would leak.
            If Not QueryJournal(hVolume, journal) Then
                CloseHandle(hVolume)
                Return dt
            End If

            Dim rdJournal As New READ_USN_JOURNAL_DATA_V0()

            ' Starting at FirstUsn covers the whole retained journal; an all-ones ReasonMask
            ' accepts every reason, and zero Timeout and BytesToWaitFor make each read return at
            ' once instead of waiting for new records.
            rdJournal.StartUsn = journal.FirstUsn
            rdJournal.ReasonMask = &HFFFFFFFFUI
            rdJournal.ReturnOnlyOnClose = 0
            rdJournal.Timeout = 0
            rdJournal.BytesToWaitFor = 0
            rdJournal.UsnJournalID = journal.UsnJournalID

            ' 40 bytes for the V0 layout; this same size is handed to DeviceIoControl as the input
            ' length.
            Dim inBufferSize As Integer = Marshal.SizeOf(GetType(READ_USN_JOURNAL_DATA_V0))
            ' One read returns at most 1 MiB of records; larger journals are covered by looping
            ' with an advancing StartUsn.
            Dim outBufferSize As Integer = 1024 * 1024

            ' The buffers and the volume handle are released however the read ends.
            Try
                journalDataBuffer = Marshal.AllocHGlobal(inBufferSize)
                usnRecordsBuffer = Marshal.AllocHGlobal(outBufferSize)

                ZeroMemory(journalDataBuffer, New UIntPtr(CUInt(inBufferSize)))
                ZeroMemory(usnRecordsBuffer, New UIntPtr(CUInt(outBufferSize)))

                ' fDeleteOld is False because the buffer was just allocated and zeroed, so there
                ' is no earlier structure to release.
                Marshal.StructureToPtr(rdJournal, journalDataBuffer, False)

                While True
                    Dim bytesReturned As Integer = 0
                    Dim ok As Boolean = DeviceIoControl( _
                        hVolume, _
                        FSCTL_READ_USN_JOURNAL, _
                        journalDataBuffer, _
                        inBufferSize, _
                        usnRecordsBuffer, _
                        outBufferSize, _
                        bytesReturned, _
                        IntPtr.Zero)

                    Dim curUsnValue As Long
                    Dim recordOffset As Integer
                    ' Any error other than end-of-journal throws, and the Finally block still
                    ' frees both buffers and closes the volume.
                    If Not ok Then
                        Dim err As Integer = Marshal.GetLastWin32Error()
                        If err = ERROR_HANDLE_EOF Then
                            ' 已到尾部，正常退出
                            Exit While
                        Else
                            Throw New IOException("FSCTL_READ_USN_JOURNAL error " & err & ": " & (New ComponentModel.Win32Exception(err)).Message)
                        End If
                    End If

                    ' Each output buffer starts with an 8-byte USN where the next read should
                    ' resume, followed by the records.
                    If bytesReturned < 8 Then
                        ' 返回数据不足一个 long，无下一个 Usn，可以退出
                        Exit While
                    End If

                    ' 下一个 Usn 值 (CurrentUsn)
                    curUsnValue = Marshal.ReadInt64(usnRecordsBuffer, 0)

                    ' 解析记录
                    recordOffset = 8 ' 从第二项起始偏移开始
                    ' 60 bytes is the fixed part of a version-2 record, from RecordLength at
                    ' offset 0 to FileNameOffset at 58; the file name follows it.
                    While recordOffset + 60 <= bytesReturned

                        Dim recordLength As Integer = Marshal.ReadInt32(usnRecordsBuffer, recordOffset)
                        ' A length below the fixed size or running past the returned bytes stops
                        ' parsing this block; a zero length would otherwise leave recordOffset
                        ' unchanged and loop forever.
                        If recordLength < 60 OrElse recordOffset + recordLength > bytesReturned Then
                            Exit While
                        End If

                        Dim version As Short = Marshal.ReadInt16(usnRecordsBuffer, recordOffset + 4)
                        Dim revision As Short = Marshal.ReadInt16(usnRecordsBuffer, recordOffset + 6)

                        ' 只处理与我们文件匹配的记录
                        If version = 2 Then

                            ' Only version-2 records carry a 64-bit reference number at offset 8;
                            ' records of other versions are skipped without comparison.
                            Dim frn As Long = Marshal.ReadInt64(usnRecordsBuffer, recordOffset + 8)
                            If frn = thisFileFRN Then

                                Dim parentFRN As Long = Marshal.ReadInt64(usnRecordsBuffer, recordOffset + 16)
                                Dim usnVal As Long = Marshal.ReadInt64(usnRecordsBuffer, recordOffset + 24)
                                Dim timestamp As Long = Marshal.ReadInt64(usnRecordsBuffer, recordOffset + 32)
                                Dim reason As Integer = Marshal.ReadInt32(usnRecordsBuffer, recordOffset + 40)
                                Dim sourceInfo As Integer = Marshal.ReadInt32(usnRecordsBuffer, recordOffset + 44)
                                Dim securityId As Integer = Marshal.ReadInt32(usnRecordsBuffer, recordOffset + 48)
                                Dim attributes As Integer = Marshal.ReadInt32(usnRecordsBuffer, recordOffset + 52)
                                Dim nameLen As Short = Marshal.ReadInt16(usnRecordsBuffer, recordOffset + 56)
                                Dim nameOffset As Short = Marshal.ReadInt16(usnRecordsBuffer, recordOffset + 58)
                                Dim name As String = ""
                                ' nameLen counts bytes of UTF-16 text, so it is halved for
                                ' characters: 16 bytes give an 8-character name; the offset and
                                ' length must lie inside the record.
                                If nameLen > 0 AndAlso nameOffset >= 60 AndAlso (nameOffset + nameLen) <= recordLength Then
                                    name = Marshal.PtrToStringUni(IntPtr.Add(usnRecordsBuffer, CInt(recordOffset + nameOffset)), CInt(nameLen \ 2))
                                End If

                                ' 转换时间戳
                                Dim utcDateTime As DateTime
                                Try
                                    ' The timestamp is a FILETIME; a value DateTime cannot
                                    ' represent throws, and the row then gets DateTime.MinValue
                                    ' instead of aborting the read.
                                    utcDateTime = DateTime.FromFileTimeUtc(timestamp).ToLocalTime()
                                Catch
                                    utcDateTime = DateTime.MinValue
                                End Try

                                Dim r As DataRow = dt.NewRow
                                r("FechaHora") = utcDateTime
                                r("Accion") = ReasonToString(reason)
                                r("Nombre") = name
                                r("FRN") = frn.ToString("X16")
                                r("ParentFRN") = parentFRN.ToString("X16")
                                r("USN") = usnVal
                                r("Atributos") = attributes.ToString("X8")
                                r("SecurityId") = securityId
                                r("SourceInfo") = sourceInfo.ToString("X8")
                                r("Version") = version.ToString() & "." & revision.ToString()
                                dt.Rows.Add(r)
                            End If

                        End If

                        ' Records are packed back to back, so the next one begins RecordLength
                        ' bytes further on, whether or not this one matched.
                        recordOffset += recordLength
                    End While

                    ' 如果已经读到最新进度（CurrentUsn ～ NextUsn止）则退出循环
                    If curUsnValue <= rdJournal.StartUsn OrElse curUsnValue >= journal.NextUsn Then
                        Exit While
                    End If

                    ' StartUsn is the first field at offset 0 of the input buffer, so writing it
                    ' there directly updates the request without marshaling the whole structure
                    ' again.
                    rdJournal.StartUsn = curUsnValue
                    Marshal.WriteInt64(journalDataBuffer, 0, curUsnValue) ' 更新起始 USN
                End While
            Finally
                ' Buffers are freed only if allocated, since AllocHGlobal itself may have thrown.
                If journalDataBuffer <> IntPtr.Zero Then Marshal.FreeHGlobal(journalDataBuffer)
                If usnRecordsBuffer <> IntPtr.Zero Then Marshal.FreeHGlobal(usnRecordsBuffer)
                CloseHandle(hVolume)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Mirrors the native structure with each 64-bit time, size and index split into high and
        ''' low 32-bit halves; only the file index halves are read here.
        ''' </summary>
        Private Structure BY_HANDLE_FILE_INFORMATION
            Public FileAttributes As Integer
            Public CreationTimeLow As Integer
            Public CreationTimeHigh As Integer
            Public LastAccessTimeLow As Integer
            Public LastAccessTimeHigh As Integer
            Public LastWriteTimeLow As Integer
            Public LastWriteTimeHigh As Integer
            Public VolumeSerialNumber As Integer
            Public FileSizeHigh As Integer
            Public FileSizeLow As Integer
            Public NumberOfLinks As Integer
            Public FileIndexHigh As Integer
            Public FileIndexLow As Integer
        End Structure

        Private Shared Function GetFileInformation(ByVal path As String) As BY_HANDLE_FILE_INFORMATION
            ' Access 0 asks only for metadata; the backup-semantics flag lets a directory be opened
            ' as well as a file.
            Dim hFile As IntPtr = CreateFile(path, 0, FILE_SHARE_READ Or FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, &H2000000, IntPtr.Zero) ' FILE_FLAG_BACKUP_SEMANTICS = 0x02000000
            If hFile <> CType(-1, IntPtr) Then
                Dim fileInfo As New BY_HANDLE_FILE_INFORMATION
                If GetFileInformationByHandle(hFile, fileInfo) Then
                    CloseHandle(hFile)
                    Return fileInfo
                Else
                    CloseHandle(hFile)
                End If
            End If
            ' Nothing for a structure yields an all-zero value, which GetHistory recognizes
            ' through its zero file reference number.
            Return Nothing
        End Function

        '-----------------------------------------------------------------------------
        ' 打开卷
        '-----------------------------------------------------------------------------
        Private Shared Function OpenVolume(ByVal fileName As String) As IntPtr
            ' A path such as C:\dir\file.txt has root C:\, whose first two characters form the
            ' device path \\.\C:; a relative path has an empty root and gets the invalid handle
            ' value.
            Dim root As String = Path.GetPathRoot(fileName)
            If String.IsNullOrEmpty(root) OrElse root.Length < 2 Then
                Return New IntPtr(-1)
            End If
            ' GENERIC_READ access on the volume is what the journal query and read control codes
            ' are issued against.
            Return CreateFile("\\.\" & root.Substring(0, 2), GENERIC_READ, FILE_SHARE_READ Or FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)
        End Function

        '-----------------------------------------------------------------------------
        ' 查询 USN Journal 信息
        '-----------------------------------------------------------------------------
        <StructLayout(LayoutKind.Sequential, Pack:=1)>
        Private Structure USN_JOURNAL_DATA
            ''' <summary>
            ''' Seven Longs, 56 bytes; GetHistory uses UsnJournalID, FirstUsn and NextUsn to bound
            ''' and identify its reads.
            ''' </summary>
            Public UsnJournalID As Long
            Public FirstUsn As Long
            Public NextUsn As Long
            Public LowestValidUsn As Long
            Public MaxUsn As Long
            Public MaximumSize As Long
            Public AllocationDelta As Long
        End Structure

        ''' <summary>
        ''' Sends no input buffer; the call fails when the volume has no active journal, and then
        ''' journal is left as the caller passed it.
        ''' </summary>
        Private Shared Function QueryJournal(ByVal hVolume As IntPtr, ByRef journal As USN_JOURNAL_DATA) As Boolean
            Dim size As Integer = Marshal.SizeOf(GetType(USN_JOURNAL_DATA))
            Dim outBuf As IntPtr = Marshal.AllocHGlobal(size)
            Try
                Dim dwWritten As Integer = 0
                Dim result As Boolean = DeviceIoControl( _
                hVolume, _
                FSCTL_QUERY_USN_JOURNAL, _
                IntPtr.Zero, _
                0, _
                outBuf, _
                size, _
                dwWritten, _
                IntPtr.Zero)

                If Not result Then
                    Return False
                End If

                journal = CType(Marshal.PtrToStructure(outBuf, GetType(USN_JOURNAL_DATA)), USN_JOURNAL_DATA)
                Return True
            Finally
                Marshal.FreeHGlobal(outBuf)
            End Try
        End Function

        ''' <summary>
        ''' reason is an Object, so each And is resolved at run time; a reason of &amp;H80000102
        ''' gives "DATA_EXTEND; FILE_CREATE; CLOSE".
        ''' </summary>
        Private Shared Function ReasonToString(ByVal reason As Object) As String
            Dim s As String = ""
            If (reason And USN_REASON_DATA_OVERWRITE) <> 0 Then s += "DATA_OVERWRITE; "
            If (reason And USN_REASON_DATA_EXTEND) <> 0 Then s += "DATA_EXTEND; "
            If (reason And USN_REASON_DATA_TRUNCATION) <> 0 Then s += "DATA_TRUNCATION; "
            If (reason And USN_REASON_NAMED_DATA_OVERWRITE) <> 0 Then s += "NAMED_DATA_OVERWRITE; "
            If (reason And USN_REASON_NAMED_DATA_EXTEND) <> 0 Then s += "NAMED_DATA_EXTEND; "
            If (reason And USN_REASON_NAMED_DATA_TRUNCATION) <> 0 Then s += "NAMED_DATA_TRUNCATION; "
            If (reason And USN_REASON_FILE_CREATE) <> 0 Then s += "FILE_CREATE; "
            If (reason And USN_REASON_FILE_DELETE) <> 0 Then s += "FILE_DELETE; "
            If (reason And USN_REASON_EA_CHANGE) <> 0 Then s += "EA_CHANGE; "
            If (reason And USN_REASON_SECURITY_CHANGE) <> 0 Then s += "SECURITY_CHANGE; "
            If (reason And USN_REASON_RENAME_OLD_NAME) <> 0 Then s += "RENAME_OLD_NAME; "
            If (reason And USN_REASON_RENAME_NEW_NAME) <> 0 Then s += "RENAME_NEW_NAME; "
            If (reason And USN_REASON_INDEXABLE_CHANGE) <> 0 Then s += "INDEXABLE_CHANGE; "
            If (reason And USN_REASON_BASIC_INFO_CHANGE) <> 0 Then s += "BASIC_INFO_CHANGE; "
            If (reason And USN_REASON_HARD_LINK_CHANGE) <> 0 Then s += "HARD_LINK_CHANGE; "
            If (reason And USN_REASON_COMPRESSION_CHANGE) <> 0 Then s += "COMPRESSION_CHANGE; "
            If (reason And USN_REASON_ENCRYPTION_CHANGE) <> 0 Then s += "ENCRYPTION_CHANGE; "
            If (reason And USN_REASON_OBJECT_ID_CHANGE) <> 0 Then s += "OBJECT_ID_CHANGE; "
            If (reason And USN_REASON_REPARSE_POINT_CHANGE) <> 0 Then s += "REPARSE_POINT_CHANGE; "
            If (reason And USN_REASON_STREAM_CHANGE) <> 0 Then s += "STREAM_CHANGE; "
            If (reason And USN_REASON_TRANSACTED_CHANGE) <> 0 Then s += "TRANSACTED_CHANGE; "
            If (reason And USN_REASON_INTEGRITY_CHANGE) <> 0 Then s += "INTEGRITY_CHANGE; "
            If (reason And USN_REASON_CLOSE) <> 0 Then s += "CLOSE; "
            ' Drops the trailing "; " separator; a reason with no known bit set yields an empty
            ' string.
            If s.Length > 0 Then s = s.Substring(0, s.Length - 2)
            Return s
        End Function
        ''' <summary>
        ''' The drive letter becomes a root such as C:\, which OpenVolume turns into \\.\C:; an
        ''' unopenable volume yields False without querying.
        ''' </summary>
        Public Shared Function IsJournalActive(driveLetter As Char) As Boolean
            Dim hVol As IntPtr = OpenVolume(driveLetter & ":\") ' \\.\C:


            Dim journal As USN_JOURNAL_DATA
            Dim ok As Boolean

            If hVol = CType(-1, IntPtr) Then Return False
            ' The query result alone is the answer; the journal data it fills is discarded, and
            ' the handle is closed even if the query throws.
            Try
                ok = QueryJournal(hVol, journal)
            Finally
                CloseHandle(hVol)
            End Try

            Return ok ' True = 日志已启动

        End Function
    End Class

End Namespace
