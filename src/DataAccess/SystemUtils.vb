' Shared helpers for the rest of the program: network checks (adapter availability, URL
' reachability, first private IPv4 address), an administrator-role check, running a SQL script
' file against the SQLite database dbd.db, byte-count formatting in decimal and binary units, a
' divisibility test, console error banners, and reflection-based copying of DataTable cells into
' properties of a type looked up by name. The capacity formatters and the numeric helper are pure
' functions of their arguments. The two table convertors both resolve the target type through
' GetClassType and then, for every row and column, derive a property name from the column name and
' write the converted cell value. IsInternet is computed once, when the class's shared members are
' initialized.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports System.Net.NetworkInformation
Imports Microsoft.Data.Sqlite

Namespace DataAccess
    Public Class SystemUtils
        Inherits AppConfig

        ' ==============================================================================================================
        ' Class Name:     SystemUtils
        ' Description:    Contains functions that can be used in any situation within the system.
        ' Inherits:       AppConfig
        ' ==============================================================================================================

        ' ==============================================================================================================
        ' CONSTANTS
        ' ==============================================================================================================

        Public Const dbd_PathAfterRoot As String = "db/dbd/"

        ' ==============================================================================================================
        ' SHARED PROPERTIES
        ' ==============================================================================================================

        Public Shared ReadOnly Property IsInternet As Boolean = CheckInternet() ' Represents if the pc being used is connected to the internet.

        ' ==============================================================================================================
        ' DECLARATIONS
        ' ==============================================================================================================

        ' Used to get the DPI of the system.
        <DllImport("gdi32.dll")>
        Public Shared Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
        End Function

        ' ==============================================================================================================
        ' STRUCTURES
        ' ==============================================================================================================

        Public Structure UserScreen
            ''' <summary>
            ''' Short limits each of these fields to the range -32768 to 32767.
            ''' </summary>
            Dim Width As Short
            Dim Height As Short
            Dim Scale As Short
        End Structure

        ' ==============================================================================================================
        ' FUNCTIONS
        ' ==============================================================================================================

        Private Shared Function CheckInternet() As Boolean ' Checks if the pc being used is connected to the internet.
            ' Reports whether any network connection is available, not whether a particular host
            ' answers. The IsInternet initializer captures this value once, so later changes in
            ' connectivity are not reflected in that property.
            Return My.Computer.Network.IsAvailable
        End Function

        ''' <summary>
        ''' APIDomain is untyped, so it is passed to OpenRead as Object. Any exception, such as a
        ''' malformed address, a DNS failure or an HTTP error status (which WebClient raises as a
        ''' WebException), yields False.
        ''' </summary>
        Public Shared Function IsUrlReachable(ByVal APIDomain) As Boolean ' Checks if a domain is working and returns true or false.
            Try
                Using client As New WebClient()

                    ' Only opening the response counts as success; the stream is disposed at once
                    ' without reading the body.
                    Using client.OpenRead(APIDomain)
                        Return True ' Successfully connected
                    End Using
                End Using

            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Shared Function IsAdminMode() As Boolean ' Checks if the program is running as administrator or not.
            Dim principal As New WindowsPrincipal(WindowsIdentity.GetCurrent())
            ' Assigning to the function name sets the return value. Under UAC a non-elevated
            ' process run by an administrator gets a filtered token and so reports False here.
            IsAdminMode = principal.IsInRole(WindowsBuiltInRole.Administrator)
        End Function

        Public Shared Function PrivateIP() As String ' Returns the private IP address that is used in the users subnet
            ' Keeps adapters that are up and not loopback, flattens their unicast addresses, keeps
            ' IPv4 only and takes the first in enumeration order, so with several adapters (for
            ' example a VPN) the first match wins; ?. returns Nothing when no address qualifies.
            Return NetworkInterface.GetAllNetworkInterfaces().Where(Function(ni) ni.OperationalStatus = OperationalStatus.Up AndAlso ni.NetworkInterfaceType <> NetworkInterfaceType.Loopback).SelectMany(Function(ni) ni.GetIPProperties().UnicastAddresses).Where(Function(ua) ua.Address.AddressFamily = Sockets.AddressFamily.InterNetwork).FirstOrDefault()?.Address.ToString()
        End Function

        ''' <summary>
        ''' With no declared return type this returns Object holding a String. The whole file f
        ''' becomes one command text, and the database path is RootPath combined with
        ''' dbd_PathAfterRoot plus "dbd.db"; with RootPath "C:\App" that gives
        ''' "C:\App\db/dbd/dbd.db".
        ''' </summary>
        Public Shared Function SQLL_EXSC(ByVal f As String, Optional ByVal NonQuery As Boolean = True) ' MayCauseException
            Dim result As String = Nothing ' Result to be returned
            Dim DB As New SqliteConnection("Data Source=" & IO.Path.Combine(RootPath, dbd_PathAfterRoot) & "dbd.db")
            ' Open sits before the Try, so a failure to open propagates without reaching the
            ' Finally.
            DB.Open()
            Try
                Dim DBCommand As SqliteCommand = DB.CreateCommand
                DBCommand.CommandText = IO.File.ReadAllText(f)

                If NonQuery = True Then
                    ' ExecuteNonQuery returns the affected-row count as an Integer, which is
                    ' stored here as its text form.
                    result = DBCommand.ExecuteNonQuery
                Else
                    ' ExecuteScalar gives the first column of the first row of the result.
                    result = DBCommand.ExecuteScalar.ToString
                End If
            Finally
                ' Closing in Finally releases the connection even when reading the file or
                ' executing throws; the exception still reaches the caller.
                DB.Close()
            End Try
            Return result
        End Function

        ' ====================================================================================================
        ' Section:        Capacity Parsing Functions
        ' ====================================================================================================

        Public Shared Function OLD_parseCapacity(ByVal Capacity As Long, Optional ByVal Decimals As Boolean = True) As String ' Obsolete.
            ' Digit count minus one selects the unit; 1,500,000 has seven digits, so lcE is 6 and
            ' the result is "1.50 MB" (1000-based).
            Dim lcE As Short = Capacity.ToString.Length - 1 ' Define Long Capacity Length.

            ' ====================================================================================================
            ' Select the right capacity format based on the length of the capacity.
            ' ====================================================================================================
            Select Case True
                Case (lcE >= 15)
                    ' Long divided with / yields a Double, so fractions survive; the TB branch
                    ' below uses four decimals instead of two.
                    Return ((Capacity / 1000000000000000).ToString(IIf(Decimals = False, "F0", "F2"), CultureInfo.InvariantCulture) + " PB")
                Case (lcE >= 12)
                    Return ((Capacity / 1000000000000).ToString(IIf(Decimals = False, "F0", "F4"), CultureInfo.InvariantCulture) + " TB")
                Case (lcE >= 9)
                    Return ((Capacity / 1000000000).ToString(IIf(Decimals = False, "F0", "F2"), CultureInfo.InvariantCulture) + " GB")
                Case (lcE >= 6)
                    Return ((Capacity / 1000000).ToString(IIf(Decimals = False, "F0", "F2"), CultureInfo.InvariantCulture) + " MB")
                Case (lcE >= 3)
                    If Decimals = True Then
                        ' Truncates to two decimals instead of rounding: 1999 gives
                        ' Truncate(199.9)/100 = 1.99, printed "1.99 KB".
                        Return ((Math.Truncate(Capacity / 1000 * 100) / 100).ToString("F2", CultureInfo.InvariantCulture) + " KB")
                    Else
                        Return (Math.Truncate(Capacity / 1000).ToString("F0", CultureInfo.InvariantCulture) + " KB")
                    End If
                ' Two- and three-digit values are also shown in KB: 512 becomes Truncate(51.2)/100
                ' = 0.51, so "0.51 KB".
                Case (lcE >= 1)
                    If Decimals = True Then
                        Return ((Math.Truncate(Capacity / 1000 * 100) / 100).ToString("F2", CultureInfo.InvariantCulture) + " KB")
                    Else
                        Return (Math.Truncate(Capacity / 1000).ToString("F0", CultureInfo.InvariantCulture) + " KB")
                    End If
                Case Else ' When it is just bytes.
                    If Capacity < 0 Then
                        Return "Bits"
                    End If
                    ' Only single-digit counts reach this point; with decimals a value like 7
                    ' prints as "7.00 Byte".
                    Return (Capacity.ToString(IIf(Decimals = False, "F0", "F2"), CultureInfo.InvariantCulture) + " Byte")
            End Select
        End Function

        ''' <summary>
        ''' Zero and negative inputs return the fixed text. Otherwise two independent loops produce
        ''' a 1024-based and a 1000-based value: 1,500,000 gives 1464.84 then 1.43 MiB, and 1500
        ''' then 1.50 MB, so the result is "1.43 MiB (1.50 MB)". HideI set to True returns only
        ''' "1.50 MB".
        ''' </summary>
        Public Shared Function ParseCapacity(ByVal capacity As Long, Optional ByVal decimals As Boolean = True, Optional ByVal HideI As Boolean = False) As String
            If capacity <= 0 Then
                Return "0 Bytes (0 Bytes)"
            End If

            ' Binary format (1024 based)
            Dim byteUnits() As String = {"Bytes", "KiB", "MiB", "GiB", "TiB", "PiB"}
            Dim i As Integer = 0
            Dim DSizeD As Double = capacity

            ' The index is capped at the last unit, so very large values stay in PiB (PB below)
            ' instead of running past the array.
            While DSizeD >= 1024 AndAlso i < byteUnits.Length - 1
                DSizeD /= 1024
                i += 1
            End While

            ' Plain byte counts always print as whole numbers; the decimals flag applies only from
            ' the first larger unit upward.
            Dim formatByte As String = If(i = 0, "F0", If(decimals, "F2", "F0"))
            Dim resultByte As String = DSizeD.ToString(formatByte, CultureInfo.InvariantCulture) & " " & byteUnits(i)

            ' Decimal format (1000 based)
            Dim decimalUnits() As String = {"Bytes", "KB", "MB", "GB", "TB", "PB"}
            Dim j As Integer = 0
            Dim DSizeDD As Double = capacity

            While DSizeDD >= 1000 AndAlso j < decimalUnits.Length - 1
                DSizeDD /= 1000
                j += 1
            End While

            Dim formatDecimal As String = If(j = 0, "F0", If(decimals, "F2", "F0"))
            Dim resultDecimal As String = DSizeDD.ToString(formatDecimal, CultureInfo.InvariantCulture) & " " & decimalUnits(j)

            If HideI = False Then
                Return $"{resultByte} ({resultDecimal})"
            Else
                Return $"{resultDecimal}"
            End If
        End Function

        Public Shared Function ParseCapacityAsKB(ByVal capacityInBytes As Long) As Long
            ' / produces a Double that is implicitly converted back to Long, which rounds to the
            ' nearest even integer instead of truncating: 1500 gives 2 and 2500 also gives 2.
            Return capacityInBytes / 1000
        End Function

        ' ====================================================================================================
        ' Section:        Numeric Functions
        ' ====================================================================================================

        Public Shared Function IsLongDividedResultDecimal(ByVal Along As Long, ByVal Blong As Long) As Boolean ' Checks if the result of a division of two long vars is decimal.
            ' Zero divided by anything is whole, so this returns False without evaluating Mod. For
            ' nonzero Along a remainder means a fractional quotient: 7 and 2 give True, 8 and 2
            ' give False, and a zero Blong makes Long Mod throw DivideByZeroException.
            If Along = 0 Then
                Return False
            Else
                Return (Along Mod Blong) <> 0
            End If
        End Function

        ' ====================================================================================================
        ' Section:        Error Debugging Functions
        ' ====================================================================================================

        Public Shared Sub PrintErrorLines(ByVal LS As Generic.List(Of String))
            ' Each entry is framed between two banner lines and indented four spaces; an empty
            ' list prints only the banners and blank lines.
            Console.WriteLine("   ")
            Console.WriteLine("   !!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!")
            For Each e As String In LS
                Console.WriteLine("    " + e)
            Next
            Console.WriteLine("   !!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!")
            Console.WriteLine("   ")
        End Sub

        ' ====================================================================================================
        ' Section:        Data Table Convertor
        ' ====================================================================================================

        Private Shared Function GetClassType(ClassName As String) As Type ' Used to find a class path "Namespace.Class" and use it in Convertor functions.
            ' Only assemblies already loaded into the domain are searched, ClassName must be
            ' namespace-qualified, and the first assembly defining it wins; Nothing is returned
            ' when none does.
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies ' Loop through all assemblies in the application domain
                Dim t As Type = asm.GetType(ClassName) ' Try to get the type from the current assembly
                If t IsNot Nothing Then Return t ' If found, return the type
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' For every row, each column is compared against all properties of the resolved type. With
        ''' fewer than three dot-separated parts the whole column name is used, brackets are
        ''' stripped and dots become underscores, so "[dst].[Size]" maps to "dst_Size". With three
        ''' or more parts the arithmetic keeps the last (index of last dot minus one) characters:
        ''' "a.b.c" yields ".c", which becomes "_c".
        ''' </summary>
        Public Shared Sub FC_OLD(ByVal ClassName As String, ByVal t As DataTable) ' Table Convertor - Converts DataTable results into Classes Objects defined within the program.
            Dim clz As Type = GetClassType(ClassName)

            For Each r As DataRow In t.Rows
                For Each c As DataColumn In t.Columns ' Loop through the columns of each row.
                    For Each pro As System.Reflection.PropertyInfo In clz.GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                        Dim StrFromNE As Integer = 0
                        If c.ColumnName.Split(".").Count >= 3 Then StrFromNE = c.ColumnName.LastIndexOf(".")
                        Dim NELength As Integer = 0
                        If c.ColumnName.Split(".").Count >= 3 Then
                            NELength = c.ColumnName.ToString.Length - 1 - (StrFromNE - 1) + 1
                        End If
                        Dim ColumnNameLength As Integer = c.ColumnName.Length
                        If c.ColumnName.Split(".").Count >= 3 Then
                            ColumnNameLength = c.ColumnName.Length - 1 - NELength + 1
                        End If

                        If (pro.Name() = c.ColumnName.Substring(NELength, ColumnNameLength).Replace("[", "").Replace("]", "").Replace(".", "_")) Then
                            If (Not pro Is Nothing) AndAlso pro.CanWrite Then
                                If Not r.Item(c) Is DBNull.Value Then
                                    Try
                                        Dim v As Object = Convert.ChangeType(r.Item(c), pro.PropertyType)
                                        ' The Type object is passed as the target, so the values
                                        ' go into shared properties and each later row overwrites
                                        ' what the previous row wrote; an instance property makes
                                        ' SetValue throw, which the empty Catch ignores.
                                        pro.SetValue(clz, v, Nothing)
                                        ' The value is converted a second time only to build this
                                        ' console trace line.
                                        Console.WriteLine(pro.Name & ":" & Convert.ChangeType(r.Item(c), pro.PropertyType))
                                    Catch ex As Exception
                                        '<< SHH, Please keep them silent pleaseeeeeeeee!
                                    End Try
                                End If
                            End If
                            ' The first property whose name matches ends the search for this
                            ' column, even when it was not written because it is read-only or the
                            ' cell is DBNull.
                            GoTo NextColumn
                        End If
                    Next
' The label sits on the column loop's Next, so the jump continues with the next column of the same
' row.
NextColumn:     Next
            Next
        End Sub

        ''' <summary>
        ''' Works like FC_OLD but with two extra name rules: a rename of StorageDevice columns, and
        ''' a table-name match that takes precedence over the dot arithmetic.
        ''' </summary>
        Public Shared Sub PopulateObjectFromTable(ByVal ClassName As String, ByVal t As DataTable) ' Table Convertor - Converts DataTable results into Classes Objects defined within the program.
            Dim clz As Type = GetClassType(ClassName)

            For Each r As DataRow In t.Rows
                For Each c As DataColumn In t.Columns ' Loop through the columns of each row.
                    If ClassName = "DataAccess.StorageDevice" Then
                        If c.ColumnName.Contains("dba.dbd.dst") Then
                            ' This renames the column in the caller's DataTable itself, so the
                            ' change persists after the call, and later rows already see the
                            ' shortened name.
                            c.ColumnName = c.ColumnName.Replace("dba.dbd.", "")
                        End If
                    End If

                    For Each pro As System.Reflection.PropertyInfo In clz.GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                        Dim StrFromNE As Integer = 0
                        If c.ColumnName.Split(".").Count >= 3 Then StrFromNE = c.ColumnName.LastIndexOf(".")
                        Dim AfterNS As Byte = c.ColumnName.Split(".").Count
                        Dim NELength As Integer = 0
                        If c.ColumnName.Split(".").Count >= 3 Then
                            ' Adding the segment count shifts the start, so the kept suffix is the
                            ' last (index of last dot minus one minus segment count) characters.
                            NELength = c.ColumnName.ToString.Length - 1 - (StrFromNE - 1) + 1 + AfterNS
                        End If
                        Dim ColumnNameLength As Integer = c.ColumnName.Length
                        If c.ColumnName.Split(".").Count >= 3 Then
                            ColumnNameLength = c.ColumnName.Length - 1 - NELength + 1
                        End If

                        Dim ColumnPath As String = c.ColumnName
                        Dim PropertyName As String = c.ColumnName.Substring(NELength, ColumnNameLength).Replace("[", "").Replace("]", "").Replace(".", "_")

                        ' When the column name contains the table name followed by a dot, the
                        ' property name becomes everything from the first occurrence of the table
                        ' name onward; for table "dst" and column "x.dst.Size" that is "dst.Size",
                        ' giving "dst_Size".
                        If Not ColumnPath.IndexOf(t.TableName + ".") < 0 Then
                            ColumnPath = c.ColumnName.Substring(ColumnPath.IndexOf(t.TableName), ColumnPath.Length - ColumnPath.IndexOf(t.TableName))
                            PropertyName = ColumnPath.Replace("[", "").Replace("]", "").Replace(".", "_")
                        End If

                        ' The suffix computed above is still evaluated for every column, even when
                        ' this table-name rule replaces it.
                        If (pro.Name() = PropertyName) Then
                            If (Not pro Is Nothing) AndAlso pro.CanWrite Then
                                If Not r.Item(c) Is DBNull.Value Then
                                    Try
                                        Dim v As Object = Convert.ChangeType(r.Item(c), pro.PropertyType)
                                        pro.SetValue(clz, v, Nothing)
                                        Console.WriteLine(pro.Name & ":" & Convert.ChangeType(r.Item(c), pro.PropertyType))
                                    Catch ex As Exception
                                        '<< SHH, Please keep them silent pleaseeeeeeeee!
                                    End Try
                                End If
                            End If
                            GoTo NextColumn
                        End If
                    Next
NextColumn:     Next
            Next
        End Sub

    End Class
End Namespace
