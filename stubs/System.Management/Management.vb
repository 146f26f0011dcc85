' Stand-in for WMI (System.Management), which Mono does not implement. Loaded ahead of Mono's copy
' when its folder is in MONO_PATH. It answers the queries the library makes from this machine:
' Win32_BaseBoard (SerialNumber, from /sys/class/dmi/id), and for each disk of /sys/block that is a
' device, MSFT_PhysicalDisk (DeviceID, MediaType, FormFactor, SupportedUsages) and
' Win32_DiskDrive (Index, Capabilities). Queries are "SELECT ... FROM Class [WHERE Prop=value]".
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management
    Public Class ManagementBaseObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' The property's value, or Nothing when this object has none.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' A property name the object lacks gives Nothing in this stub, unlike WMI, where
                ' reading a property the object does not have throws a ManagementException.
                Dim value As Object = Nothing
                Properties.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject
    End Class

    Public Class ManagementObjectCollection
        Implements IDisposable
        Private ReadOnly Items As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            Me.Items = items
        End Sub

        Public Function GetEnumerator() As ManagementObjectEnumerator
            Return New ManagementObjectEnumerator(Items)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Public Class ManagementObjectEnumerator
            Implements IDisposable
            Private ReadOnly Items As List(Of ManagementObject)
            Private Position As Integer = -1

            Friend Sub New(ByVal items As List(Of ManagementObject))
                Me.Items = items
            End Sub

            Public ReadOnly Property Current As ManagementBaseObject
                Get
                    Return Items(Position)
                End Get
            End Property

            Public Function MoveNext() As Boolean
                Position += 1
                Return Position < Items.Count
            End Function

            Public Sub Dispose() Implements IDisposable.Dispose
            End Sub
        End Class
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly Query As String

        Public Sub New(ByVal queryString As String)
            Query = queryString
        End Sub

        ''' <summary>
        ''' The scope is ignored here, so every class is answered whichever namespace is named,
        ''' unlike WMI, which looks the class up only in the namespace given as the scope.
        ''' </summary>
        Public Sub New(ByVal scope As String, ByVal queryString As String)
            Query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            ' The SELECT list is ignored in this stub, so every property the class has comes back,
            ' unlike WMI, which returns only the selected properties.
            Dim m As Match = Regex.Match(Query, "FROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*'?([^']*)'?)?", RegexOptions.IgnoreCase)
            Dim rows As List(Of ManagementObject) = ClassRows(m.Groups(1).Value)
            If m.Groups(2).Success Then rows = rows.Where(Function(r) Convert.ToString(r(m.Groups(2).Value)) = m.Groups(3).Value.Trim()).ToList()
            Return New ManagementObjectCollection(rows)
        End Function

        Private Shared Function ClassRows(ByVal wmiClass As String) As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            If wmiClass.Equals("Win32_BaseBoard", StringComparison.OrdinalIgnoreCase) Then
                Dim board As New ManagementObject()
                board.Properties("SerialNumber") = ReadSys("/sys/class/dmi/id/board_serial")
                list.Add(board)
                Return list
            End If
            Dim disks = If(Directory.Exists("/sys/block"), Directory.GetDirectories("/sys/block").Where(Function(d) Directory.Exists(Path.Combine(d, "device"))).OrderBy(Function(d) d, StringComparer.Ordinal).ToList(), New List(Of String))
            For i As Integer = 0 To disks.Count - 1
                Dim disk As New ManagementObject()
                Dim rotational As Boolean = ReadSys(Path.Combine(disks(i), "queue/rotational")) = "1"
                Dim persistentMemory As Boolean = Path.GetFileName(disks(i)).StartsWith("pmem")
                If wmiClass.Equals("MSFT_PhysicalDisk", StringComparison.OrdinalIgnoreCase) Then
                    disk.Properties("DeviceID") = CStr(i)
                    ' MediaType: 3 HDD, 4 SSD, 5 SCM. FormFactor: 0 unknown, 8 SCM (persistent memory).
                    disk.Properties("MediaType") = CUShort(If(persistentMemory, 5, If(rotational, 3, 4)))
                    disk.Properties("FormFactor") = CUShort(If(persistentMemory, 8, 0))
                    disk.Properties("SupportedUsages") = Nothing
                ElseIf wmiClass.Equals("Win32_DiskDrive", StringComparison.OrdinalIgnoreCase) Then
                    disk.Properties("Index") = CUInt(i)
                    ' Capabilities: 3 random access, 4 supports writing, 7 supports removable media.
                    Dim capabilities As New List(Of UShort) From {3}
                    If ReadSys(Path.Combine(disks(i), "ro")) = "0" Then capabilities.Add(4)
                    If ReadSys(Path.Combine(disks(i), "removable")) = "1" Then capabilities.Add(7)
                    disk.Properties("Capabilities") = capabilities.ToArray()
                Else
                    Exit For
                End If
                list.Add(disk)
            Next
            Return list
        End Function

        ''' <summary>
        ''' The trimmed text of a sysfs file, or Nothing when it cannot be read or is empty.
        ''' </summary>
        Private Shared Function ReadSys(ByVal file As String) As String
            Try
                Dim text As String = IO.File.ReadAllText(file).Trim()
                Return If(text = "", Nothing, text)
            Catch
                Return Nothing
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
