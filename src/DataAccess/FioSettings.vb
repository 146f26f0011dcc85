' Describes one benchmark preset as a tree of nested settings objects that a PropertyGrid can show
' and edit, and starts the benchmark executable. Each top-level property holds one section object.
' Its Category, DisplayName and Description attributes place and label it, and TypeConverter
' subclasses make each nested object expandable and decide which child properties appear. Small
' value classes such as Percentage, IntegerLimitedArray, RangeLimitedArray and BlockSizeSplitGroup
' check counts and ranges in their constructors, while their setters store values as given. The
' shared Run method stands apart from the settings data: it takes a ready option string, strips
' marked blocks, adds fixed options and launches the executable with its output fed to
' ProcessRunner's handlers.
Imports System.ComponentModel
Imports System.Drawing

Namespace DataAccess
    ''' <summary>
    ''' One preset. Each public section property holds its own nested object, and the attributes on
    ''' it decide where and how that section appears in a PropertyGrid. It inherits ProcessRunner,
    ''' whose shared CatchOutput and CatchExited handlers Run wires to the started process. Every
    ''' helper type is nested in this class, so outside code names them as FioSettings.fia_s_Main,
    ''' FioSettings.Percentage and so on.
    ''' </summary>
    Public Class FioSettings
        Inherits ProcessRunner
        Implements ICloneable

        'tio (Threaded I/O benchmark)

        Private BaseKey As Integer = 19790829

        ''' <summary>
        ''' A PropertyGrid in categorized view sorts categories by their text, so the numeric
        ''' prefixes "01.- " through "12- " fix the order of the sections, and "Versioning" sorts
        ''' after all of them because letters come after digits. fia_s__Typeconverter makes the
        ''' section expandable and lists only browsable children. For Main that means name,
        ''' description, loops and numjobs, while filename stays hidden because it carries
        ''' Browsable(False).
        ''' </summary>
        <System.ComponentModel.Category("01.- Main")>
        <System.ComponentModel.DisplayName("[Main] values")>
        <System.ComponentModel.Description("Set the basic values such as name and description. This settings applies to the current single preset.")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property Main As fia_s_Main

        ''' <summary>
        ''' Browsable(False) keeps these flat properties out of the grid. Nothing in this class
        ''' links IOType_offset to IOType.offset or IOType_random_distribution to
        ''' IOType.random_distribution. They are separate references, and setting one leaves the
        ''' other as it was.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        Public Property IOType_offset As fia_s_IOType_Offset

        <System.ComponentModel.Browsable(False)>
        Public Property IOType_random_distribution As fia_s_IOType_random_distribution

        <System.ComponentModel.Category("02.- IO R-Type")>
        <System.ComponentModel.DisplayName("[IO R-Type] values")>
        <System.ComponentModel.Description("The I/O data issued to the file/s. Say you can choose to write sequentially, or read random, for either R/W. Using buffer or not. Direct access ..")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IOType As fia_s_IOType

        <System.ComponentModel.Category("03.- Block")>
        <System.ComponentModel.DisplayName("[Block] values")>
        <System.ComponentModel.Description("The I/O data issued to the file/s. Say you can choose to write sequentially, or read random, for either R/W. Using buffer or not. Direct access ?")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property BlockSize As fia_s_BlockSize

        <System.ComponentModel.Category("04.- Buffers and Memory")>
        <System.ComponentModel.DisplayName("[Buffers and Memory] values")>
        <System.ComponentModel.Description("About memory and buffers.")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property BuffersAndMem As fia_s_BuffersAndMem

        <System.ComponentModel.Browsable(False)>
        Private _IOSize_size As fia_s_IOSize_size

        ''' <summary>
        ''' The accessors only pass the reference to and from _IOSize_size, with no checks. This
        ''' object is separate from IOSize.size, so a value set here does not reach the grid's [I/O
        ''' Size] section.
        ''' </summary>
        Public Property IOSize_size As fia_s_IOSize_size
            Get
                Return _IOSize_size
            End Get
            Set(value As fia_s_IOSize_size)
                _IOSize_size = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden like the other flat properties, and a separate reference from IOSize.io_size.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        Public Property IOSize_io_size As fia_s_IOSize_io_size

        <System.ComponentModel.Category("05.- I/O Size")>
        <System.ComponentModel.DisplayName("[I/O Size] values")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IOSize As fia_s_IOSize

        <System.ComponentModel.Category("06.- I/O Engine")>
        <System.ComponentModel.DisplayName("[I/O Engine] values")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IOEngine As fia_s_IOEngine

        <System.ComponentModel.Category("07.- I/O Depth")>
        <System.ComponentModel.DisplayName("[I/O Size] Depth")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IODepth As fia_s_IODepth

        <System.ComponentModel.Category("08.- I/O Rate")>
        <System.ComponentModel.DisplayName("[I/O Rate] values")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IORate As fia_s_IORate

        <System.ComponentModel.Category("09.- I/O Latency")>
        <System.ComponentModel.DisplayName("[I/O Latency] values")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IOLatency As fia_s_IOLatency

        <System.ComponentModel.Category("10.- I/O Replay")>
        <System.ComponentModel.DisplayName("[I/O Replay] values")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property IOReplay As fia_s_IOReplay

        <System.ComponentModel.Browsable(False)>
        Public Property Threads_thread As BooleanYesByDefault

        <System.ComponentModel.Browsable(False)>
        Public Property Threads_cpus_allowed As ThreadsOnMaxReturnAreTwoThirds

        <System.ComponentModel.Category("11.- Threads and Processes")>
        <System.ComponentModel.DisplayName("[Threads and Processes] values")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property Threads As fia_s_Threads

        ''' <summary>
        ''' Backing field for the hidden ProfilesACTandTIO_profile property. It is a separate object
        ''' from ProfilesACTandTIO.profile.
        ''' </summary>
        Private _ProfilesACTandTIO_profile As fia_s_ProfilesACTandTIO_profile

        ''' <summary>
        ''' Hidden from the grid, and the accessors only store and return the field. The visible
        ''' profile lives under ProfilesACTandTIO.profile.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        Public Property ProfilesACTandTIO_profile As fia_s_ProfilesACTandTIO_profile
            Get
                Return _ProfilesACTandTIO_profile
            End Get
            Set(value As fia_s_ProfilesACTandTIO_profile)
                _ProfilesACTandTIO_profile = value
            End Set
        End Property

        Private _ProfilesACTandTIO_dir As fia_s_ProfilesACTandTIO_dir

        ''' <summary>
        ''' Hidden like the profile property above, and not linked to ProfilesACTandTIO.dir.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        Public Property ProfilesACTandTIO_dir As fia_s_ProfilesACTandTIO_dir
            Get
                Return _ProfilesACTandTIO_dir
            End Get
            Set(value As fia_s_ProfilesACTandTIO_dir)
                _ProfilesACTandTIO_dir = value
            End Set
        End Property

        <System.ComponentModel.Category("12- ACT TIO TIA")>
        <System.ComponentModel.DisplayName("[ACT TIO TIA] values")>
        <System.ComponentModel.Description("Set the basic values such as name and description. This settings applies to the current single preset.")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property ProfilesACTandTIO As fia_s_ProfilesACTandTIO

        <System.ComponentModel.Category("Versioning")>
        <System.ComponentModel.DisplayName("Version")>
        <System.ComponentModel.Description("")>
        <System.ComponentModel.TypeConverter(GetType(fia_s__Typeconverter))>
        Public Property Version As fia_c_Version

        Private Function EncodeCommandline(CommandLine As String, Optional UserKey As Integer = 0) As String
            Dim encoded As String = Nothing
            BaseKey += UserKey
            Return encoded
        End Function

        Private Function DecodeCommandline(EncodedCommandLine As String, Optional UserKey As Integer = 0) As String
            Dim decoded As String = Nothing
            BaseKey += UserKey
            Return decoded
        End Function

        ''' <summary>
        ''' MemberwiseClone makes a shallow copy. Structure members such as IOEngine and
        ''' Threads_thread are copied as values, but each section object is shared between the
        ''' original and the copy. For example, after Dim b = a.Clone(), setting b.Main.name also
        ''' changes a.Main.name. To make a section independent, assign a new section object to that
        ''' property on the copy.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

        ''' <summary>
        ''' Shared, so it needs no FioSettings instance. It builds the full argument string, removes
        ''' every block marked with "€€€" and "$$$", starts the executable from
        ''' AppConfig.WorkDirectory with no window and begins streaming its standard output. It
        ''' returns as soon as the process has started, so the caller hears about output and exit
        ''' only through ProcessRunner.CatchOutput, ProcessRunner.CatchExited or the returned
        ''' Process object.
        ''' </summary>
        Public Shared Function Run(Command As String) As System.Diagnostics.Process
            ' The fixed options always come first and Command is appended after them. The prefix
            ' already ends in a space, so Command "--name=a" yields "... --group_reporting
            ' --new_group --name=a".
            Dim commandLine As String = " --unlink=1 --thread --unified_rw_reporting=2 --group_reporting --new_group " & Command
            Dim fioProcess As System.Diagnostics.Process
            Dim startIndex, endIndex As Integer

            ' Removes the blocks enclosed between €€€ and $$$
            Do While commandLine.Contains("€€€")
                startIndex = commandLine.LastIndexOf("€€€")
                endIndex = commandLine.LastIndexOf("$$$")
                ' The length adds the three characters of "$$$" so the closing marker goes too.
                ' For example, with "€€€" at index 10 and "$$$" at index 14, Substring(10, 7)
                ' covers characters 10 through 16. Replace then removes every identical copy of
                ' that span in the string, not just the one found.
                commandLine = commandLine.Replace(commandLine.Substring(startIndex, endIndex - startIndex + "$$$".Length), "")
            Loop

            fioProcess = New System.Diagnostics.Process()
            ' The executable is looked up in AppConfig.WorkDirectory rather than on the search
            ' path. If it is missing there, Start throws.
            fioProcess.StartInfo.FileName = System.IO.Path.Combine(AppConfig.WorkDirectory, "fifa.exe")
            fioProcess.StartInfo.Arguments = commandLine
            ' Process requires UseShellExecute = False whenever standard output is redirected.
            ' With True, Start would throw InvalidOperationException.
            fioProcess.StartInfo.UseShellExecute = False
            fioProcess.StartInfo.CreateNoWindow = True
            fioProcess.StartInfo.RedirectStandardOutput = True
            ' Without EnableRaisingEvents the Exited event is never raised, and CatchExited would
            ' not run when the benchmark ends.
            fioProcess.EnableRaisingEvents = True
            ' Both handlers are attached before Start, so no output line or exit notice can be
            ' raised before they are in place. OutputDataReceived fires once per line on a
            ' thread-pool thread, and a final time with Data set to Nothing when the stream
            ' closes, so CatchOutput runs off the caller's thread.
            AddHandler fioProcess.OutputDataReceived, AddressOf ProcessRunner.CatchOutput
            AddHandler fioProcess.Exited, AddressOf ProcessRunner.CatchExited
            fioProcess.Start()
            ' Asynchronous line reading can begin only after Start; calling it earlier throws
            ' InvalidOperationException. Until this call no output is delivered to CatchOutput.
            fioProcess.BeginOutputReadLine()
            Return fioProcess
        End Function

        ''' <summary>
        ''' Converter attached to Percentage, both on the class and on the properties that hold one.
        ''' It makes the value expandable in the grid and shows a fixed hint instead of the number
        ''' on the collapsed row.
        ''' </summary>
        Public Class fia_s_Percentage___Typeconverter
            Inherits TypeConverter

            'Metodo para indicar que queremos permitir un desplegable de propiedades..
            Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            ''' <summary>
            ''' Reads the properties of the actual instance, filtered by the attributes the grid
            ''' passes in, then keeps only the browsable ones. For a Percentage that leaves just
            ''' Value, because _value is a public field and TypeDescriptor lists properties, not
            ''' fields.
            ''' </summary>
            Public Overrides Function GetProperties(context As ITypeDescriptorContext, value As Object, attributes() As Attribute) As PropertyDescriptorCollection
                Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)

                'Crea una lista de las Property Descriptor (PropertyDescriptor).
                Dim properties As New List(Of PropertyDescriptor)

                'Add only the browsable properties
                For Each element As PropertyDescriptor In retVal
                    If (element.IsBrowsable) Then
                        properties.Add(element)
                    End If
                Next
                Return New PropertyDescriptorCollection(properties.ToArray)
            End Function

            'For expandable Object ....
            Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                ' The collapsed row shows a hint built from the property name, for example "
                ' Expand ( to view properties [all childs] of dedupe_working_set_percentage )".
                ' This needs context and its PropertyDescriptor to be set, which the grid
                ' supplies. Every other target type goes to the base TypeConverter.
                If (destinationType Is GetType(String)) Then
                    Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                Else
                    Return MyBase.ConvertTo(context, culture, value, destinationType)
                End If
            End Function
        End Class


        ''' <summary>
        ''' The converter named on the top-level section properties. Its logic matches the
        ''' Percentage converter: list the instance's browsable properties and show the expand hint
        ''' with the section's property name, such as "Main" or "IOType", on the collapsed row.
        ''' </summary>
        Public Class fia_s__Typeconverter
            Inherits TypeConverter

            'Metodo para indicar que queremos permitir un desplegable de propiedades..
            Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overrides Function GetProperties(context As ITypeDescriptorContext, value As Object, attributes() As Attribute) As PropertyDescriptorCollection
                Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)

                'Crea una lista de las Property Descriptor (PropertyDescriptor).
                Dim properties As New List(Of PropertyDescriptor)

                'Add only the browsable properties
                For Each element As PropertyDescriptor In retVal
                    If (element.IsBrowsable) Then
                        properties.Add(element)
                    End If
                Next
                Return New PropertyDescriptorCollection(properties.ToArray)
            End Function

            'For expandable Object ....
            Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                If (destinationType Is GetType(String)) Then
                    Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                Else
                    Return MyBase.ConvertTo(context, culture, value, destinationType)
                End If
            End Function
        End Class


        ''' <summary>
        ''' Editor for required text values, used on fia_s_Main.name. Returning True from
        ''' GetPaintValueSupported makes the grid reserve a small swatch beside the value and call
        ''' PaintValue to draw it.
        ''' </summary>
        Public Class MandatoryValue_UITypeEditor
            Inherits System.Drawing.Design.UITypeEditor

            Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
                Return True ' Indicamos que proporcionaremos una representación visual
            End Function

            Public Overrides Sub PaintValue(e As System.Drawing.Design.PaintValueEventArgs)
                ' Si el valor de la propiedad está vacío o no válido, se rellena todo el recuadro en rojo
                If e.Value Is Nothing OrElse String.IsNullOrWhiteSpace(e.Value.ToString()) Then
                    Using brush As New SolidBrush(Color.Red)
                        e.Graphics.FillRectangle(brush, e.Bounds) ' Rellenar el recuadro completo
                    End Using
                End If
            End Sub

        End Class

        ''' <summary>
        ''' A number from 0 to 100 inclusive, checked only when built with New. New(100) succeeds,
        ''' while New(-1) or New(100.5) throws ArgumentOutOfRangeException. There is no
        ''' parameterless constructor, so every instance starts from a checked value.
        ''' </summary>
        <System.ComponentModel.TypeConverter(GetType(fia_s_Percentage___Typeconverter))>
        Public Class Percentage
            ''' <summary>
            ''' Public field behind Value. Being a field, it is not listed by TypeDescriptor and so
            ''' never shows in the grid.
            ''' </summary>
            Public _value As Double

            Public Sub New(value As Double)
                If value < 0 OrElse value > 100 Then
                    Throw New ArgumentOutOfRangeException("value", "El valor debe estar entre 0 y 100.")
                End If
                _value = value
            End Sub

            ' Exponer _value como Value
            Public Property Value As Double
                Get
                    Return _value
                End Get
                Set(value As Double)
                    ' The setter stores any Double without the constructor's range check. The 0 to
                    ' 100 rule therefore holds for a value only as long as it was set through New.
                    _value = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Holds up to maxValues Long values, 16 unless the caller passes another limit. With the
        ''' default, a 16-element array is accepted and a 17-element one throws
        ''' ArgumentOutOfRangeException. Passing Nothing throws NullReferenceException when
        ''' values.Length is read.
        ''' </summary>
        Public Class IntegerLimitedArray
            Private _values As Long()

            Public Sub New(values As Long(), Optional maxValues As Integer = 16)
                If values.Length > maxValues Then
                    Throw New ArgumentOutOfRangeException("values", $"El array excede el límite permitido. Máximo de valores aceptados: {maxValues}.")
                End If
                ' Clone copies the array, and Long elements are values, so later changes the
                ' caller makes to its own array do not show up here.
                _values = DirectCast(values.Clone(), Long())
            End Sub

            Public Property Values As Long()
                Get
                    Return _values
                End Get
                Set(value As Long())
                    ' The setter keeps the array it is given, with no count check and no copy.
                    ' Changes the caller makes to that array afterwards are seen through Values.
                    _values = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Same pattern with Integer elements and a default limit of 3. A three-element array
        ''' passes and a four-element one throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Class Integer32LimitedArray
            Private _values As Integer()

            Public Sub New(values As Integer(), Optional maxValues As Integer = 3)
                If values.Length > maxValues Then
                    Throw New ArgumentOutOfRangeException("values", $"El array excede el límite permitido. Máximo de valores aceptados: {maxValues}.")
                End If
                ' Clone copies the array, and Integer elements are values, so the caller's later
                ' edits to its original array are not seen here.
                _values = DirectCast(values.Clone(), Integer())
            End Sub

            Public Property Values As Integer()
                Get
                    Return _values
                End Get
                Set(value As Integer())
                    _values = value
                End Set
            End Property
        End Class

        Public Class RangeLimitedArray
            Private _ranges As Integer()()

            ''' <summary>
            ''' maxRanges is a Byte, so a caller can raise the limit to at most 255. The default of
            ''' 8 rejects a ninth range.
            ''' </summary>
            Public Sub New(ranges As Integer()(), Optional maxRanges As Byte = 8)
                If ranges.Length > maxRanges Then
                    Throw New ArgumentOutOfRangeException("ranges", $"El array excede el límite permitido. Máximo de rangos aceptados: {maxRanges}.")
                End If
                For i As Integer = 0 To ranges.Length - 1
                    ' Every range must be a two-element array ordered min then max. A Nothing
                    ' entry or one with 1 or 3 elements throws ArgumentException naming its index.
                    If ranges(i) Is Nothing OrElse ranges(i).Length <> 2 Then
                        Throw New ArgumentException($"El rango en el índice {i} es inválido. Debe contener exactamente 2 valores: [min, max].")
                    End If
                    Dim min As Integer = ranges(i)(0)
                    Dim max As Integer = ranges(i)(1)
                    ' Zero passes this test, since only values below 0 are rejected. {0,0} is a
                    ' valid range and {-1,4} is not.
                    If min < 0 OrElse max < 0 Then
                        Throw New ArgumentException($"Los valores del rango en el índice {i} deben ser mayores que cero.")
                    End If
                    ' Equal ends are allowed. For example, {4096,4096} passes while {8192,4096}
                    ' throws ArgumentException with both numbers in the message.
                    If min > max Then
                        Throw New ArgumentException($"Error en el índice {i}: El valor mínimo ({min}) no puede ser mayor que el máximo ({max}).")
                    End If
                Next
                ' Unlike the two array classes above, the checked jagged array is stored as is,
                ' not copied. Later changes the caller makes to it, or through the Ranges setter,
                ' are not checked again.
                _ranges = ranges
            End Sub

            <System.ComponentModel.DisplayName("Ranges  [editable its (childs)]")>
            <System.ComponentModel.Description("")>
            Public Property Ranges As Integer()()
                Get
                    Return _ranges
                End Get
                Set(value As Integer()())
                    _ranges = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' blocksize_split=4k/20:8k/10:16k/30:32k/40
        ''' </summary>
        Public Structure BlockSizeSplitGroup

            ''' <summary>
            ''' A simple immutable structure to represent a block size and its associated percentage
            ''' </summary>
            <System.ComponentModel.TypeConverter(GetType(fia_s_BlockSize__BlockSizeSplitGroup_BsSplitEntry___Typeconverter))>
            Public Class BsSplitEntry
                ''' <summary>
                ''' ToFioString writes BlockSize as a whole number and Percentatje as an
                ''' invariant-culture number joined by "/", so (4096, 20) becomes "4096/20".
                ''' </summary>
                Public Property BlockSize As Integer
                Public Property Percentatje As Double

                Public Sub New(blockSize As Integer, Percentatje As Double)
                    Me.BlockSize = blockSize
                    Me.Percentatje = Percentatje
                End Sub
            End Class

            ' Private array to hold the specified block sizes and their associated percentage
            Private _entries As BsSplitEntry()

            ' Constructor to initialize the collection with a validation, with up to 64 entries
            Public Sub New(entries As BsSplitEntry())
                ' Nothing is rejected first, before the count and sum checks below read the array.
                If entries Is Nothing Then
                    Throw New ArgumentNullException("entries", "La matriz de elementos no puede ser nula.")
                End If

                ' Allowed counts are 0, or 2 through 64. Length 1 or 65 throws
                ' ArgumentOutOfRangeException, while an empty array passes and gives a group that
                ' ToFioString renders as "".
                If (entries.Length < 2 OrElse entries.Length > 64) And Not entries.Count = 0 Then
                    Throw New ArgumentOutOfRangeException("entries", $"Cantidad de elementos inválida ({entries.Length}). Debe contener entre 2 y 10 elementos.")
                End If

                ' The sum is checked only when there are two or more entries. A Nothing element
                ' among them throws NullReferenceException when its Percentatje is read.
                Dim sum As Double = 0.0
                If entries.Count > 1 Then
                    For i As Integer = 0 To entries.Length - 1
                        sum += entries(i).Percentatje
                    Next
                    ' The 0.001 tolerance absorbs Double rounding. For example, 33.333 + 33.333 +
                    ' 33.334 passes, but 20 + 10 + 30 + 39 = 99 throws ArgumentException.
                    If Math.Abs(sum - 100.0) > 0.001 Then ' Usar una pequeña tolerancia
                        Throw New ArgumentException($"La suma de los porcentajes debe ser exactamente 100%. Suma actual: {sum}%.")
                    End If
                End If

                ' Store a copy of the entries
                _entries = CType(entries.Clone(), BsSplitEntry())
            End Sub

            ' Public property to safely expose the entries
            <System.ComponentModel.DisplayName("Entries  [editable its (childs)]")>
            <System.ComponentModel.Description("")>
            Public Property Entries As BsSplitEntry()
                Get
                    ' Returns the stored array itself. Clone in New copied only the array, so the
                    ' BsSplitEntry objects are shared with the caller, and changing an entry's
                    ' Percentatje later is not checked against the 100 sum again.
                    Return _entries
                End Get
                Set(value As BsSplitEntry())
                    ' The setter stores any array, including one of length 1 or one whose
                    ' percentages do not sum to 100. No check runs here.
                    _entries = value
                End Set
            End Property

            ''' <summary>
            ''' Convierte los valores configurados en un formato compatible con fio.
            ''' </summary>
            ''' <returns></returns>
            Public Function ToFioString() As String
                ' Zero or one entry gives an empty string, and so does a default group that no
                ' constructor ran on, whose _entries is Nothing.
                If _entries Is Nothing OrElse (_entries.Count = 0 Or _entries.Count = 1) Then
                    Return ""
                End If

                ' Each entry becomes one "size/percent" part, in array order.
                Dim parts As New List(Of String)()

                ' For example, entries (4096,20), (8192,10), (16384,30), (32768,40) produce the
                ' parts "4096/20", "8192/10", "16384/30" and "32768/40". The Join below turns them
                ' into "4096/20:8192/10:16384/30:32768/40".
                For i As Integer = 0 To _entries.Length - 1
                    Dim size As Integer = Me._entries(i).BlockSize   ' Valor entero
                    ' InvariantCulture keeps the decimal point fixed, so 12.5 is written "12.5"
                    ' even where the current culture would write "12,5".
                    Dim percentage As Double = Me._entries(i).Percentatje   ' Valor decimal

                    ' Formatear cada entrada como "valor/porcentaje"
                    parts.Add($"{size.ToString}/{percentage.ToString(System.Globalization.CultureInfo.InvariantCulture)}")
                Next

                ' Unir las entradas con ':'
                Return String.Join(":", parts)
            End Function


            ''' <summary>
            ''' Expandable....
            ''' </summary>
            Public Class fia_s_BlockSize__BlockSizeSplitGroup_BsSplitEntry___Typeconverter
                Inherits TypeConverter

                ''' <summary>
                ''' Metodo para indicar que queremos permitir un desplegable de propiedades..
                ''' </summary>
                ''' <param name="context"></param>
                ''' <returns></returns>
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Lists the properties of the BsSplitEntry type rather than of the instance,
                    ' and ignores the attributes filter. The grid therefore shows BlockSize and
                    ' Percentatje for every entry.
                    Return TypeDescriptor.GetProperties(GetType(BsSplitEntry))
                End Function

                ''' <summary>
                ''' For expandable Object ....
                ''' </summary>
                ''' <param name="context"></param>
                ''' <param name="culture"></param>
                ''' <param name="value"></param>
                ''' <param name="destinationType"></param>
                ''' <returns></returns>
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destinationType As Type) As Object

                    ' The collapsed row shows this fixed hint instead of the entry's numbers.
                    ' Other target types fall back to the base converter.
                    If (destinationType Is GetType(String)) Then
                        Return " ( Set As Integer or Percentile)"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If

                End Function

            End Class

        End Structure

        ''' <summary>
        ''' 1-Main 2-IO R-Type 3-Block 4-Buffers and Memory 5-I/O Size 6-I/O Engine 7-I/O Depth 8-I/O Rate 9-I/O Latency  10-I/O Replay 11-Threads and Processes
        ''' 12-ACT TIO TIA 13-Versioning
        ''' </summary>
        Public Class fia_s_Main

            ''' <summary>
            ''' Object name
            ''' </summary>
            <System.ComponentModel.Editor(GetType(MandatoryValue_UITypeEditor), GetType(System.Drawing.Design.UITypeEditor))>
            <System.ComponentModel.Category("Main")>
            <System.ComponentModel.DisplayName("* Name")>
            <System.ComponentModel.Description("Mandatory. Set the name of the preset. The name will be shown as the Preset name. " & vbCrLf & "Name must be unique within the Presets (preset collection).")>
            Public Property name As String

            ''' <summary>
            ''' Description
            ''' </summary>
            <System.ComponentModel.Category("Main")>
            <System.ComponentModel.DisplayName("Description")>
            <System.ComponentModel.Description("Set a description.")>
            Public Property description As String

            ''' <summary>
            ''' Default to one.
            ''' </summary>
            <System.ComponentModel.Category("Main")>
            <System.ComponentModel.DisplayName("Iterations")>
            <System.ComponentModel.Description("Serial. Number of loops, so, how many times this preset values will apply for. Say if you set 3, then once the preset has finished, it will run again 2 times more. E.G. you are looking to get an AVG of, etc..")>
            Public Property loops As Byte = 1

            ''' <summary>
            ''' How many jobs will share this preset config...
            ''' </summary>
            <System.ComponentModel.Category("Main")>
            <System.ComponentModel.DisplayName("Threads")>
            <System.ComponentModel.Description("Paralel. Threads")>
            Public Property numjobs As Byte = 1

            ''' <summary>
            ''' Filename/s for this preset ...
            ''' </summary>
            <System.ComponentModel.Browsable(False)>
            Public Property filename As String

        End Class


        ''' <summary>
        ''' Two separate values, a Long and a Double, both 0 until set. Nothing in this class
        ''' decides which one is used or keeps them consistent.
        ''' </summary>
        Public Class fia_s_IOType_Offset

            Public Property valueInt As Long
            Public Property valuePercentil As Double

        End Class

        ''' <summary>
        ''' value starts as do_not_set. zipf_Input and pareto_Input are Decimal arrays that stay
        ''' Nothing until assigned, whatever value is chosen.
        ''' </summary>
        Public Class fia_s_IOType_random_distribution

            Public Property value As fia_e_IOType_random_distribution = fia_e_IOType_random_distribution.do_not_set
            Public Property zipf_Input As Decimal()
            Public Property pareto_Input As Decimal()

        End Class


        ''' <summary>
        ''' Options shown under [IO R-Type]. Non-zero defaults are set by initializers: buffered and
        ''' randrepeat True, rwmixread and rwmixwrite 50, spr_num_regions 100 and spr_op 0.15. Every
        ''' other member starts at 0, False, Nothing or its enum's first member.
        ''' </summary>
        Public Class fia_s_IOType

            ''' <summary>
            ''' direct and buffered are independent Booleans, and nothing here keeps them opposite,
            ''' so both can be stored as True at once.
            ''' </summary>
            <System.ComponentModel.DisplayName("Direct")>
            <System.ComponentModel.Description("Default = false. If setted, a non buffered I/O will apply, see note." & vbCrLf & "Note: To use direct I/O, the engine must be non-sync.")>
            Public Property direct As Boolean

            <System.ComponentModel.DisplayName("Buffer")>
            <System.ComponentModel.Description("Default = true. If set to false then a non buffered I/O will apply, see note." & vbCrLf & "Note: To use non-buffered I/O, the engine must be non-sync." & vbCrLf & "That's the opposite of Direct param. This (buffer) will prevail if both are different.")>
            Public Property buffered As Boolean = True


            ''' <summary>
            ''' Defaults to READ
            ''' </summary>
            <System.ComponentModel.DisplayName("Type")>
            <System.ComponentModel.Description("Choose among read, write, readwrite, randread, etc." & vbCrLf & "Default 0 (not set) or 1, equals to Read.")>
            Public Property readwrite As fia_e_IOType_readwrite

            ''' <summary>
            ''' Defaults to true
            ''' </summary>
            <System.ComponentModel.DisplayName("Randoms Repeat")>
            <System.ComponentModel.Description("Default true. Stted (1) means that all random numbers will be initiated in a similar making the pattern repeat across instance executions.")>
            Public Property randrepeat As Boolean = True

            ''' <summary>
            ''' Browsable(False) hides it under both the section converter and the grid's own
            ''' listing, but it is still stored and can be set in code.
            ''' </summary>
            <System.ComponentModel.DisplayName("All Randoms Repeat")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.Browsable(False)>
            Public Property allrandrepeat As Boolean

            ''' <summary>
            ''' Starts at 0 like every other Integer without an initializer here.
            ''' </summary>
            <System.ComponentModel.DisplayName("RandomsSeed")>
            <System.ComponentModel.Description("")>
            Public Property randseed As Integer

            ''' <summary>
            ''' Starts as do_not_set, the enum's first member.
            ''' </summary>
            <System.ComponentModel.DisplayName("PreAllocation")>
            <System.ComponentModel.Description("")>
            Public Property fallocate As fia_e_IOType_fallocate

            ''' <summary>
            ''' Nothing until assigned. When set, fia_s_IOType_Offset___Typeconverter expands it
            ''' into valueInt and valuePercentil.
            ''' </summary>
            <System.ComponentModel.DisplayName("Offset")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IOType_Offset___Typeconverter))>
            Public Property offset As fia_s_IOType_Offset

            <System.ComponentModel.DisplayName("Offset Align")>
            <System.ComponentModel.Description("")>
            Public Property offset_align As Integer

            <System.ComponentModel.DisplayName("Offset Increment")>
            <System.ComponentModel.Description("")>
            Public Property offset_increment As Integer


            ''' <summary>
            ''' Plain Integer count with no range check, 0 by default.
            ''' </summary>
            <System.ComponentModel.DisplayName("MaxIO")>
            <System.ComponentModel.Description("")>
            Public Property number_ios As Integer


            ''' <summary>
            ''' Holds the N in the description; 0 by default.
            ''' </summary>
            <System.ComponentModel.DisplayName("Force Sync")>
            <System.ComponentModel.Description("Depending on engine selected, may force to syng after every N times writes. N is this value.")>
            Public Property fsync As Integer

            ''' <summary>
            ''' False by default; stored as given.
            ''' </summary>
            <System.ComponentModel.DisplayName("Overrite Data")>
            <System.ComponentModel.Description("Data on file (if exists) will be overwritten.")>
            Public Property overwrite As Boolean


            <System.ComponentModel.DisplayName("Force Sync onEnd")>
            <System.ComponentModel.Description("Force sync on end. Defaults to false.")>
            Public Property end_fsync As Integer

            <System.ComponentModel.DisplayName("Force Sync onClose")>
            <System.ComponentModel.Description("Default to False. Happens not just at the end of the execution, will happen on each file close.")>
            Public Property fsync_on_close As Boolean


            ''' <summary>
            ''' Defaults 50.
            ''' </summary>
            <System.ComponentModel.DisplayName("Percentil of R/W for Reads")>
            <System.ComponentModel.Description("")>
            Public Property rwmixread As Double = 50


            ''' <summary>
            ''' Defaults 50.
            ''' </summary>
            <System.ComponentModel.DisplayName("Percentil of R/W for Writes")>
            <System.ComponentModel.Description("")>
            Public Property rwmixwrite As Double = 50


            ''' <summary>
            ''' Expands through fia_s_IOType_random_distribution___Typeconverter into value,
            ''' zipf_Input and pareto_Input once an object is assigned.
            ''' </summary>
            <System.ComponentModel.DisplayName("Distribution onRandoms  [editable its (childs)]")>
            <System.ComponentModel.Description("Uniform, Pareto, Zipf.")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IOType_random_distribution___Typeconverter))>
            Public Property random_distribution As fia_s_IOType_random_distribution


            ''' <summary>
            ''' Stated the number of pattern reiterations on operations on a same file. 
            ''' Default is false.
            ''' </summary>
            <System.ComponentModel.DisplayName("Random Distribution Progession Behavior")>
            <System.ComponentModel.Description("")>
            Public Property random_sequence_stride As Boolean


            <System.ComponentModel.DisplayName("Random Percentile")>
            <System.ComponentModel.Description("Defaults to 100. So a 100% of random will apply on randoms. If set to say 60, then 60% on randoms will be random and 40% will be sequential.")>
            Public Property percentage_random As Double = 0


            ''' <summary>
            ''' Defaults to False/No
            ''' </summary>
            <System.ComponentModel.DisplayName("Force No Map on Random")>
            <System.ComponentModel.Description("New random offset without retrieving from history")>
            Public Property norandommap As fia_e_Include_Empty

            ''' <summary>
            ''' False by default, and independent of norandommap; nothing here ties the two
            ''' together.
            ''' </summary>
            <System.ComponentModel.DisplayName("No Map onForceNoMapRandomFailure")>
            <System.ComponentModel.Description("Disabled (false) by default, so if Force No Map fails, then user will be aware. Enabling by default will prevent a failure (if occurs) but user will not be aware of.")>
            Public Property softrandommap As Boolean


            ''' <summary>
            ''' Default is Tausworthe......
            ''' </summary>
            <System.ComponentModel.DisplayName("Random Engine Generator")>
            <System.ComponentModel.Description("")>
            Public Property random_generator As fia_e_IOType_random_generator

            ''' <summary>
            ''' Defaults to false. Used for filling up SSD to complete an IO Cycle.. Combined with List (IO Log/Replay).
            ''' </summary>
            <System.ComponentModel.DisplayName("Random Write SSD Precondition")>
            <System.ComponentModel.Description("Defaults to false. If set to true, then Random Engine Generator will be automatically set to Linear Feedback Shift Register (LFSR)")>
            Public Property sprandom As Boolean


            ''' <summary>
            ''' Number of regions to divide the SSD on for sprandom processes.
            ''' </summary>
            <System.ComponentModel.DisplayName("RW SSD P Regions")>
            <System.ComponentModel.Description("Defaults to 100. Number of regions.")>
            <System.ComponentModel.Browsable(False)>
            Public Property spr_num_regions As Integer = 100

            ''' <summary>
            ''' Defaults to 0.15......
            ''' </summary>
            <System.ComponentModel.DisplayName("RW SSD P Overprovisioning")>
            <System.ComponentModel.Description("Defaults to 0.15")>
            Public Property spr_op As Decimal = 0.15D

            ''' <summary>
            ''' Integer with no check, 0 by default.
            ''' </summary>
            <System.ComponentModel.DisplayName("SSD Cache Size")>
            <System.ComponentModel.Description("Defaults to 0.")>
            Public Property spr_cs As Integer


            ''' <summary>
            ''' Expandable....
            ''' </summary>
            Public Class fia_s_IOType_Offset___Typeconverter : Inherits TypeConverter

                ' Para habilitar la expansión en PropertyGrid
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Obtener las propiedades para mostrar en PropertyGrid
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Para obtener las propiedades de la subclase, aunque tengan atributos Browsable(False)
                    Return TypeDescriptor.GetProperties(GetType(fia_s_IOType_Offset))
                End Function

                ' Para convertir la propiedad expandida
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destinationType As Type) As Object
                    ' Collapsed-row hint built from the grid's property name, here "offset".
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class

            ''' <summary>
            ''' Expandable....
            ''' </summary>
            Public Class fia_s_IOType_random_distribution___Typeconverter : Inherits TypeConverter

                ' Para habilitar la expansión en PropertyGrid
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Obtener las propiedades para mostrar en PropertyGrid
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Para obtener las propiedades de la subclase, aunque tengan atributos Browsable(False)
                    Return TypeDescriptor.GetProperties(GetType(fia_s_IOType_random_distribution))
                End Function

                ' Para convertir la propiedad expandida
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destinationType As Type) As Object
                    ' Same hint, naming "random_distribution" on the collapsed row.
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class

        End Class


        ''' <summary>
        ''' Block size options. blocksize and blockalign are IntegerLimitedArray objects of up to 16
        ''' Long values, blocksize_range is a RangeLimitedArray of up to 8 [min, max] pairs, and
        ''' bssplit is a BlockSizeSplitGroup Structure that always holds a value.
        ''' </summary>
        Public Class fia_s_BlockSize

            ''' <summary>
            ''' 256:512:1024:2048:4096:8192:16384:32768
            ''' </summary>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_BlockSize__IntegerLimitedArray___Typeconverter))>
            <System.ComponentModel.DisplayName("Blocksize  [editable its (childs)]")>
            <System.ComponentModel.Description("")>
            Public Property blocksize As IntegerLimitedArray

            ''' <summary>
            ''' blocksize_range=1k-4k:4k-8k
            ''' </summary>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_BlockSize__RangeLimitedArray___Typeconverter))>
            <System.ComponentModel.DisplayName("Blocksize range")>
            <System.ComponentModel.Description("")>
            Public Property blocksize_range As RangeLimitedArray

            ''' <summary>
            ''' blocksize_split=4k/20:8k/10:16k/30:32k/40
            ''' </summary>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_BlockSize__BlockSizeSplitGroup___Typeconverter))>
            <System.ComponentModel.DisplayName("Blocksize split")>
            <System.ComponentModel.Description("")>
            Public Property bssplit As BlockSizeSplitGroup


            ''' <summary>
            ''' Starts as No, the first fia_e_Include_Empty member.
            ''' </summary>
            <System.ComponentModel.DisplayName("Blocksize unaligned")>
            <System.ComponentModel.Description("")>
            Public Property blocksize_unaligned As fia_e_Include_Empty

            ''' <summary>
            ''' Will apply all Blocksizes on sequence 
            ''' </summary>
            <System.ComponentModel.DisplayName("Blocksize Sequential Random ")>
            <System.ComponentModel.Description("")>
            Public Property bs_is_seq_rand As Boolean = False


            ''' <summary>
            ''' 256:512:1024:2048:4096:8192:16384:32768
            ''' </summary>
            <System.ComponentModel.TypeConverter(GetType(fia_s_BlockSize__IntegerLimitedArray___Typeconverter))>
            <System.ComponentModel.DisplayName("Blockalign  [editable its (childs)]")>
            <System.ComponentModel.Description("")>
            Public Property blockalign As IntegerLimitedArray


            ''' <summary>
            ''' Expandable....
            ''' </summary>
            Public Class fia_s_BlockSize__IntegerLimitedArray___Typeconverter : Inherits TypeConverter

                ' Para habilitar la expansión en PropertyGrid
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Obtener las propiedades para mostrar en PropertyGrid
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Para obtener las propiedades de la subclase, aunque tengan atributos Browsable(False)
                    Return TypeDescriptor.GetProperties(GetType(IntegerLimitedArray))
                End Function

                ' Para convertir la propiedad expandida
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destinationType As Type) As Object
                    ' Hint for the blocksize and blockalign rows. The expanded view lists the
                    ' Values property of IntegerLimitedArray, since this converter reads the type,
                    ' not the instance.
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class

            ''' <summary>
            ''' Expandable....
            ''' </summary>
            Public Class fia_s_BlockSize__RangeLimitedArray___Typeconverter : Inherits TypeConverter

                ' Para habilitar la expansión en PropertyGrid
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Obtener las propiedades para mostrar en PropertyGrid
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Para obtener las propiedades de la subclase, aunque tengan atributos Browsable(False)
                    Return TypeDescriptor.GetProperties(GetType(RangeLimitedArray))
                End Function

                ' Para convertir la propiedad expandida
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destinationType As Type) As Object
                    ' Hint for blocksize_range. Expanding shows the Ranges property of
                    ' RangeLimitedArray.
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Expandable....
            ''' </summary>
            Public Class fia_s_BlockSize__BlockSizeSplitGroup___Typeconverter : Inherits TypeConverter

                ' Para habilitar la expansión en PropertyGrid
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Obtener las propiedades para mostrar en PropertyGrid
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Para obtener las propiedades de la subclase, aunque tengan atributos Browsable(False)
                    Return TypeDescriptor.GetProperties(GetType(BlockSizeSplitGroup))
                End Function

                ' Para convertir la propiedad expandida
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destinationType As Type) As Object
                    ' Hint for bssplit. Expanding shows Entries, listed from the
                    ' BlockSizeSplitGroup type.
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class

        End Class

        ''' <summary>
        ''' Buffer and memory options. scramble_buffers starts True; every other member starts at 0,
        ''' False, Nothing or its enum's first member, so dedupe_mode is repeat, sync is none and
        ''' iomem is malloc.
        ''' </summary>
        Public Class fia_s_BuffersAndMem


            ''' <summary>
            ''' Initialize buffers with all zeros.
            ''' </summary>
            <System.ComponentModel.DisplayName("Zero")>
            <System.ComponentModel.Description("")>
            Public Property zero_buffers As fia_e_Include_Empty


            <System.ComponentModel.DisplayName("Refill")>
            <System.ComponentModel.Description("")>
            Public Property refill_buffers As fia_e_Include_Empty


            <System.ComponentModel.DisplayName("Scramble")>
            <System.ComponentModel.Description("")>
            Public Property scramble_buffers As Boolean = True


            ''' <summary>
            ''' Plain Double with no 0 to 100 check, unlike dedupe_working_set_percentage below,
            ''' which uses Percentage.
            ''' </summary>
            <System.ComponentModel.DisplayName("Compress Percentaje")>
            <System.ComponentModel.Description("")>
            Public Property buffer_compress_percentage As Double


            <System.ComponentModel.DisplayName("Compress Chunk")>
            <System.ComponentModel.Description("")>
            Public Property buffer_compress_chunk As Integer

            <System.ComponentModel.DisplayName("Pattern")>
            <System.ComponentModel.Description("")>
            Public Property buffer_pattern As String


            ''' <summary>
            ''' Percentaje...defaults to 0.
            ''' </summary>
            <System.ComponentModel.DisplayName("Dedupe Percentaje")>
            <System.ComponentModel.Description("")>
            Public Property dedupe_percentage As Double

            <System.ComponentModel.DisplayName("Dedupe Mode")>
            <System.ComponentModel.Description("")>
            Public Property dedupe_mode As fia_e_BuffersAndMem_dedupe_mode

            ''' <summary>
            ''' Nothing until set. When it holds a Percentage, the grid expands it to the single
            ''' Value child.
            ''' </summary>
            <System.ComponentModel.DisplayName("Dedupe Working Set")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_Percentage___Typeconverter))>
            Public Property dedupe_working_set_percentage As Percentage

            <System.ComponentModel.DisplayName("Dedupe Global")>
            <System.ComponentModel.Description("")>
            Public Property dedupe_global As Boolean

            <System.ComponentModel.DisplayName("Invalidator")>
            <System.ComponentModel.Description("")>
            Public Property invalidate As Boolean

            ''' <summary>
            ''' Starts as none, the first member of fia_e_BuffersAndMem_sync.
            ''' </summary>
            <System.ComponentModel.DisplayName("Sync")>
            <System.ComponentModel.Description("")>
            Public Property sync As fia_e_BuffersAndMem_sync


            <System.ComponentModel.DisplayName("Memory")>
            <System.ComponentModel.Description("")>
            Public Property iomem As fia_e_BuffersAndMem_iomem


            <System.ComponentModel.DisplayName("Memory Align")>
            <System.ComponentModel.Description("")>
            Public Property iomem_align As Integer


            ''' <summary>
            ''' Long with no range check, 0 by default.
            ''' </summary>
            <System.ComponentModel.DisplayName("Memory Lock")>
            <System.ComponentModel.Description("")>
            Public Property lockmem As Long

        End Class


        ''' <summary>
        ''' The class-level Browsable(False) is merged into the attributes of any property of this
        ''' type. That hides the top-level IOSize_size from the grid even though that property has
        ''' no Browsable attribute of its own.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>
        Public Class fia_s_IOSize_size

            ''' <summary>
            ''' valueInt reads and writes this Double. A Long set through valueInt becomes a Double
            ''' and comes back through CLng, so 4096 round-trips as 4096.
            ''' </summary>
            Private _fia_s_IOSize_size_ValueInt As Double    'Set Backing field as Private. Using the Double type to accept bytes in form of exp: "2m, 4g, 1k"
            Public Property valueInt As Long
                Get
                    Return CLng(Me._fia_s_IOSize_size_ValueInt)
                End Get
                Set(value As Long)
                    Me._fia_s_IOSize_size_ValueInt = value
                End Set
            End Property

            Private _fia_s_IOSize_size_ValuePercentil As Double  'Set Backing field as Private. Using the Double type to accept bytes in form of exp: "2m, 4g, 1k"

            Public Property valuePercentil As Double
                Get
                    Return Me._fia_s_IOSize_size_ValuePercentil
                End Get
                Set(value As Double)
                    Me._fia_s_IOSize_size_ValuePercentil = value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Two independent values, 0 until set, with nothing choosing between them here.
        ''' </summary>
        Public Class fia_s_IOSize_io_size

            Public Property valueInt As Long
            Public Property valuePercentil As Double

        End Class

        Public Class fia_s_IOSize

            ''' <summary>
            ''' The explicit Browsable(True) here outranks the Browsable(False) on the
            ''' fia_s_IOSize_size class, so this size row stays visible under [I/O Size].
            ''' </summary>
            <System.ComponentModel.DisplayName("Size")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.Browsable(True)>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IOSize_size___Typeconverter))>
            Public Property size As fia_s_IOSize_size

            <System.ComponentModel.DisplayName("Input Output Size")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IOSize_io_size___Typeconverter))>
            Public Property io_size As fia_s_IOSize_io_size

            ''' <summary>
            ''' Up to 16 Long values when built through IntegerLimitedArray.New, and Nothing until
            ''' assigned.
            ''' </summary>
            <System.ComponentModel.DisplayName("File Size")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IOSize_filesize___Typeconverter))>
            Public Property filesize As IntegerLimitedArray

            <System.ComponentModel.DisplayName("File Append")>
            <System.ComponentModel.Description("")>
            Public Property file_append As Boolean

            <System.ComponentModel.DisplayName("Fill Device")>
            <System.ComponentModel.Description("")>
            Public Property fill_device As Boolean


            Public Class fia_s_IOSize_size___Typeconverter : Inherits TypeConverter

                ' Para permitir un desplegable de propiedades...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Para expandir y mostrar solo las propiedades visibles...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Reads the instance's properties and keeps the browsable ones, which for
                    ' fia_s_IOSize_size are valueInt and valuePercentil.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Añade solo las propiedades visibles (Browsable)...
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Para convertir el objeto expandible...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        ' Collapsed-row hint naming "size".
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class

            Public Class fia_s_IOSize_io_size___Typeconverter : Inherits TypeConverter

                ' Allow properties expansion dropdown...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Expand object and show only browsable properties...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' For a fia_s_IOSize_io_size this leaves valueInt and valuePercentil.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Converting object for expandable display...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class
            Public Class fia_s_IOSize_filesize___Typeconverter : Inherits TypeConverter

                ' Allow properties expansion dropdown...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Expand object and show only browsable properties...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' For an IntegerLimitedArray the only property is Values, so that is what
                    ' expands.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Converting object for expandable display...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class

        End Class


        ''' <summary>
        ''' A Structure, so it always has a value. ioengine defaults to windowsaio, the first member
        ''' of fia_e_IOEngine_ioengine.
        ''' </summary>
        Public Structure fia_s_IOEngine

            <System.ComponentModel.DisplayName("Engine")>
            <System.ComponentModel.Description("")>
            Public Property ioengine As fia_e_IOEngine_ioengine

        End Structure


        ''' <summary>
        ''' Depth settings as Short values, each from -32768 to 32767 and 0 by default. Nothing here
        ''' relates iodepth to the batch or low values.
        ''' </summary>
        Public Class fia_s_IODepth

            <System.ComponentModel.DisplayName("Depth")>
            <System.ComponentModel.Description("")>
            Public Property iodepth As Short

            <System.ComponentModel.DisplayName("Batch Submit")>
            <System.ComponentModel.Description("")>
            Public Property iodepth_batch_submit As Short

            <System.ComponentModel.DisplayName("Batch Min Complete")>
            <System.ComponentModel.Description("")>
            Public Property iodepth_batch_complete_min As Short

            <System.ComponentModel.DisplayName("Batch Max Complete")>
            <System.ComponentModel.Description("")>
            Public Property iodepth_batch_complete_max As Short

            <System.ComponentModel.DisplayName("Low")>
            <System.ComponentModel.Description("")>
            Public Property iodepth_low As Short

            <System.ComponentModel.DisplayName("Serialize Overlap")>
            <System.ComponentModel.Description("")>
            Public Property serialize_overlap As Boolean

        End Class


        ''' <summary>
        ''' Think-time and rate limits. rate_cycle starts at 1000; the others start at 0, False,
        ''' Nothing or the first enum member.
        ''' </summary>
        Public Class fia_s_IORate


            <System.ComponentModel.DisplayName("Think Cycles")>
            <System.ComponentModel.Description("")>
            Public Property thinkcycles As Integer

            <System.ComponentModel.DisplayName("Think Time")>
            <System.ComponentModel.Description("")>
            Public Property thinktime As Integer

            <System.ComponentModel.DisplayName("Think Time Spin")>
            <System.ComponentModel.Description("")>
            Public Property thinktime_spin As Integer


            <System.ComponentModel.DisplayName("Think Time Blocks")>
            <System.ComponentModel.Description("")>
            Public Property thinktime_blocks As Short

            <System.ComponentModel.DisplayName("Think Time Blocks Type")>
            <System.ComponentModel.Description("")>
            Public Property thinktime_blocks_type As fia_e_IORate_thinktime_blocks_type

            <System.ComponentModel.DisplayName("Think Time IO Time")>
            <System.ComponentModel.Description("")>
            Public Property thinktime_iotime As Integer


            ''' <summary>
            ''' Long array of up to 16 values when built with New. The IORate converter expands it
            ''' into its Values.
            ''' </summary>
            <System.ComponentModel.DisplayName("Rate")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IORate___Typeconverter))>
            Public Property rate As IntegerLimitedArray

            <System.ComponentModel.DisplayName("Minimum")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IORate___Typeconverter))>
            Public Property rate_min As IntegerLimitedArray

            ''' <summary>
            ''' Integer array of up to 3 values when built with New, with no
            ''' DesignerSerializationVisibility attribute, unlike rate and rate_min.
            ''' </summary>
            <System.ComponentModel.DisplayName("IOPS")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IORate___Typeconverter))>
            Public Property rate_iops As Integer32LimitedArray

            <System.ComponentModel.DisplayName("IOPS Minimum")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IORate___Typeconverter))>
            Public Property rate_iops_min As Integer32LimitedArray


            <System.ComponentModel.DisplayName("Process")>
            <System.ComponentModel.Description("")>
            Public Property rate_process As fia_e_IORate_rate_process

            <System.ComponentModel.DisplayName("Ignore Think Time")>
            <System.ComponentModel.Description("")>
            Public Property rate_ignore_thinktime As Boolean


            ''' <summary>
            ''' 1000 unless changed; stored with no check.
            ''' </summary>
            <System.ComponentModel.DisplayName("Cycle")>
            <System.ComponentModel.Description("")>
            Public Property rate_cycle As Integer = 1000


            Public Class fia_s_IORate___Typeconverter : Inherits TypeConverter

                ' Para permitir un desplegable de propiedades...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Para expandir y mostrar solo las propiedades visibles...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Keeps only browsable properties of the instance. For the array classes this
                    ' is the single Values property.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Para convertir el objeto expandible...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class
        End Class


        ''' <summary>
        ''' Latency settings. latency_percentile uses Percentage, so a value created through New
        ''' lies between 0 and 100. max_latency holds up to 16 Long values.
        ''' </summary>
        Public Class fia_s_IOLatency

            <System.ComponentModel.DisplayName("Target")>
            <System.ComponentModel.Description("")>
            Public Property latency_target As Long

            <System.ComponentModel.DisplayName("Window")>
            <System.ComponentModel.Description("")>
            Public Property latency_window As Long


            ''' <summary>
            ''' Nothing until assigned. The Percentage converter expands it to Value.
            ''' </summary>
            <System.ComponentModel.DisplayName("Percentil")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_Percentage___Typeconverter))>
            Public Property latency_percentile As Percentage


            <System.ComponentModel.DisplayName("Run")>
            <System.ComponentModel.Description("")>
            Public Property latency_run As Boolean


            ''' <summary>
            ''' Maximum latency in microseconds for a given operation
            ''' Unit = µs/ (microsec)
            ''' </summary>
            <System.ComponentModel.DisplayName("Max")>
            <System.ComponentModel.Description("")>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_IOLatency___Typeconverter))>
            Public Property max_latency As IntegerLimitedArray


            Public Class fia_s_IOLatency___Typeconverter : Inherits TypeConverter

                ' Para permitir un desplegable de propiedades...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Para expandir y mostrar solo las propiedades visibles...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Para convertir el objeto expandible...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        ' Hint naming "max_latency" on the collapsed row.
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class


        End Class


        ''' <summary>
        ''' Replay and IO log options stored as given, with no path or range checks in this class.
        ''' </summary>
        Public Class fia_s_IOReplay

            ''' <summary>
            ''' A full path to a file to the write log to be saved on
            ''' </summary>
            <System.ComponentModel.DisplayName("Write IO Log")>
            <System.ComponentModel.Description("A full path to a file to the write log to be saved on")>
            Public Property write_iolog As String

            ''' <summary>
            ''' A full path to a file to the read log to be saved on
            ''' </summary>
            <System.ComponentModel.DisplayName("Read IO Log")>
            <System.ComponentModel.Description("A full path to a file to the read log to be saved on")>
            Public Property read_iolog As String

            <System.ComponentModel.DisplayName("Read IO Chunked")>
            <System.ComponentModel.Description("")>
            Public Property read_iolog_chunked As Boolean

            <System.ComponentModel.DisplayName("No Stall")>
            <System.ComponentModel.Description("")>
            Public Property replay_no_stall As Boolean

            <System.ComponentModel.DisplayName("Time Scale")>
            <System.ComponentModel.Description("")>
            Public Property replay_time_scale As Integer

            <System.ComponentModel.DisplayName("Redirect")>
            <System.ComponentModel.Description("")>
            Public Property replay_redirect As String


            <System.ComponentModel.DisplayName("Align")>
            <System.ComponentModel.Description("")>
            Public Property replay_align As Integer

            <System.ComponentModel.DisplayName("Scale")>
            <System.ComponentModel.Description("")>
            Public Property replay_scale As Integer

            <System.ComponentModel.DisplayName("Skip")>
            <System.ComponentModel.Description("")>
            Public Property replay_skip As String
        End Class

        ''' <summary>
        ''' Stores the negated flag so that the all-zero default reads as True. For example, an
        ''' unassigned value converts to True, assigning False stores _valorFalso = True and
        ''' converts back to False, and assigning True stores False and converts back to True.
        ''' </summary>
        Public Structure BooleanYesByDefault

            Private _valorFalso As Boolean

            ''' <summary>
            ''' Widening lets a BooleanYesByDefault be used wherever a Boolean is expected, even
            ''' under Option Strict, with no explicit CType.
            ''' </summary>
            Public Shared Widening Operator CType(nodo As BooleanYesByDefault) As Boolean
                Return Not nodo._valorFalso
            End Operator

            ''' <summary>
            ''' The reverse Widening conversion lets a plain True or False be assigned straight to a
            ''' BooleanYesByDefault property.
            ''' </summary>
            Public Shared Widening Operator CType(valor As Boolean) As BooleanYesByDefault
                Return New BooleanYesByDefault With {._valorFalso = Not valor}
            End Operator

        End Structure


        ''' <summary>
        ''' Holds a thread count capped when built. The cap is taken from the processor count at the
        ''' moment New runs, not when the value is later read.
        ''' </summary>
        Public Class ThreadsOnMaxReturnAreTwoThirds
            ' Campo privado que almacena el valor validado
            Private _valorValido As Integer

            ' Constructor que valida el valor proporcionado
            Public Sub New(threadsSolicitados As Integer)
                Dim numCores As Integer = Environment.ProcessorCount ' Obtiene el número total de cores
                ' Two thirds of the cores, rounded down, with a floor of 1. For example, 12 cores
                ' give 8, 8 cores give 5 (5.33 rounded down), and 1 core gives 0, which Max raises
                ' to 1.
                Dim maxThreads As Integer = Math.Max(1, CInt(Math.Floor(numCores * 2 / 3)))                   ' Asegura al menos 1 hilo, defaults as 2/3

                ' Requests at or below the cap are kept unchanged, including 0 and negative
                ' values. With a cap of 8, a request of 6 stays 6 and a request of 20 becomes 8.
                If threadsSolicitados <= maxThreads Then
                    _valorValido = threadsSolicitados
                Else
                    _valorValido = maxThreads ' Ajusta al valor máximo permitido si se excede
                End If
            End Sub

            ' Propiedad pública para obtener el valor validado
            Public Property Valor As Integer
                Get
                    Return _valorValido
                End Get
                Set(value As Integer)
                    ' The setter stores any Integer; the two-thirds cap is applied only in New.
                    _valorValido = value
                End Set
            End Property

            Public Overrides Function ToString() As String
                ' Shows the plain number, so a capped value of 8 displays as "8".
                Return _valorValido.ToString()
            End Function
        End Class

        ''' <summary>
        ''' 11 Threads and Processes
        ''' </summary>
        Public Class fia_s_Threads


            Public Class fia_s_ThreadsOnMaxReturnAreTwoThirds___Typeconverter : Inherits TypeConverter

                ' Para permitir un desplegable de propiedades...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Para expandir y mostrar solo las propiedades visibles...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' Same filtering as the other converters: the instance's browsable properties,
                    ' here Valor, once a value is present.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Para convertir el objeto expandible...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class


            ''' <summary>
            ''' Defaults to "FALSE"
            ''' </summary>
            <System.ComponentModel.DisplayName("Thread")>
            <System.ComponentModel.Description("")>
            Public Property thread As fia_e_Include_Empty


            ''' <summary>
            ''' Short with no range check, 0 by default.
            ''' </summary>
            <System.ComponentModel.DisplayName("Nice")>
            <System.ComponentModel.Description("<15 = More exclusivity to the mechanism, >15 = less exclusivity to the process. 0 = Normal")>
            Public Property nice As Short


            ''' <summary>
            ''' Kept as the raw text the user types, "0" by default. Nothing here parses or checks
            ''' the core list.
            ''' </summary>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.DisplayName("CPUS Allowed")>
            <System.ComponentModel.Description("If you want to use your 16 core cpu write: 0-15. If you have a 64 core CPU and want to use the cores number 0 and 5 and from 31 to 63 then use: 0,5,31-63")>
            Public Property cpus_allowed As String = "0"


            ''' <summary>
            ''' Starts as vShared, the first member of its enum.
            ''' </summary>
            <System.ComponentModel.DisplayName("CPUS Allowed Policy")>
            <System.ComponentModel.Description("")>
            Public Property cpus_allowed_policy As fia_e_Threads_cpus_allowed_policy


            ''' <summary>
            ''' Integer with no check, 0 by default.
            ''' </summary>
            <System.ComponentModel.DisplayName("Flow Sleep")>
            <System.ComponentModel.Description("")>
            Public Property flow_sleep As Integer


            <System.ComponentModel.DisplayName("Exec Pre Run")>
            <System.ComponentModel.Description("")>
            Public Property exec_prerun As String

            <System.ComponentModel.DisplayName("Exec Post Run")>
            <System.ComponentModel.Description("")>
            Public Property exec_postrun As String

        End Class


        ''' <summary>
        ''' value starts as tiobench and IncludeThisParam as No, the first members of their enums.
        ''' </summary>
        Public Class fia_s_ProfilesACTandTIO_profile
            Public Property value As fia_e_ProfilesACTandTIO_profile
            Public Property IncludeThisParam As fia_e_Include_Empty
        End Class

        ''' <summary>
        ''' value is Nothing until set; IncludeThisParam starts as No.
        ''' </summary>
        Public Class fia_s_ProfilesACTandTIO_dir
            Public Property value As String
            Public Property IncludeThisParam As fia_e_Include_Empty
        End Class
        ''' <summary>
        ''' 12 ACT TIO TIA 
        ''' </summary>
        Public Class fia_s_ProfilesACTandTIO


            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_ProfilesACTandTIO_profile___Typeconverter))>
            <System.ComponentModel.DisplayName("Profile")>
            <System.ComponentModel.Description("")>
            Public Property profile As fia_s_ProfilesACTandTIO_profile

            <System.ComponentModel.DisplayName("Device Names")>
            <System.ComponentModel.Description("")>
            Public Property device__names As String

            <System.ComponentModel.DisplayName("Load")>
            <System.ComponentModel.Description("")>
            Public Property load As Byte

            ''' <summary>
            ''' Seconds, so the default of 86400 is 24 hours.
            ''' </summary>
            <System.ComponentModel.DisplayName("Test Duration")>
            <System.ComponentModel.Description("In seconds")>
            Public Property test__duration As Integer = 86400


            ''' <summary>
            ''' Default is 8.
            ''' </summary>
            <System.ComponentModel.DisplayName("Threads per Queue")>
            <System.ComponentModel.Description("")>
            Public Property threads__per__queue As Byte = 8


            ''' <summary>
            ''' Byte, so it can hold 0 to 255; the default is 3.
            ''' </summary>
            <System.ComponentModel.DisplayName("Read Req 512 blocks")>
            <System.ComponentModel.Description("")>
            Public Property read__req__num__512__blocks As Byte = 3


            ''' <summary>
            ''' 128 * 1024 is evaluated when the object is created, giving 131072, and the property
            ''' is an Integer.
            ''' </summary>
            <System.ComponentModel.DisplayName("Large block Op.")>
            <System.ComponentModel.Description("in KiB")>
            Public Property large__block__op__kbytes As Integer = 128 * 1024


            ''' <summary>
            ''' Defaults to False.
            ''' </summary>
            <System.ComponentModel.DisplayName("Prep")>
            <System.ComponentModel.Description("")>
            Public Property prep As fia_e_Include_Empty


            <System.ComponentModel.DisplayName("Size")>
            <System.ComponentModel.Description("")>
            Public Property size As String

            ''' <summary>
            ''' 4096 unless changed; stored with no alignment check.
            ''' </summary>
            <System.ComponentModel.DisplayName("Block")>
            <System.ComponentModel.Description("")>
            Public Property block As Integer = 4096

            <System.ComponentModel.DisplayName("NomRows")>
            <System.ComponentModel.Description("")>
            Public Property numrows As Byte

            ''' <summary>
            ''' An empty DisplayName counts as the default attribute, so the grid shows the property
            ''' name "dir" for this row.
            ''' </summary>
            <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
            <System.ComponentModel.TypeConverter(GetType(fia_s_ProfilesACTandTIO_dir___Typeconverter))>
            <System.ComponentModel.DisplayName("")>
            <System.ComponentModel.Description("")>
            Public Property dir As fia_s_ProfilesACTandTIO_dir


            <System.ComponentModel.DisplayName("Threads")>
            <System.ComponentModel.Description("")>
            Public Property threads As Byte


            Public Class fia_s_ProfilesACTandTIO_profile___Typeconverter : Inherits TypeConverter
                ' Para permitir un desplegable de propiedades...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Para expandir y mostrar solo las propiedades visibles...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' For a fia_s_ProfilesACTandTIO_profile this lists value and IncludeThisParam.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Para convertir el objeto expandible...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class
            Public Class fia_s_ProfilesACTandTIO_dir___Typeconverter : Inherits TypeConverter


                ' Para permitir un desplegable de propiedades...
                Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ' Para expandir y mostrar solo las propiedades visibles...
                Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
                    ' For a fia_s_ProfilesACTandTIO_dir this lists value and IncludeThisParam.
                    Dim retVal As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
                    Dim properties As New List(Of PropertyDescriptor)

                    ' Add only browsable properties
                    For Each element As PropertyDescriptor In retVal
                        If element.IsBrowsable Then
                            properties.Add(element)
                        End If
                    Next

                    Return New PropertyDescriptorCollection(properties.ToArray)
                End Function

                ' Para convertir el objeto expandible...
                Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                    If (destinationType Is GetType(String)) Then
                        Return " Expand ( to view properties [all childs] of " + context.PropertyDescriptor.Name + " )"
                    Else
                        Return MyBase.ConvertTo(context, culture, value, destinationType)
                    End If
                End Function
            End Class
        End Class


        ''' <summary>
        ''' Two Double version numbers, both 1.0 on creation. The empty DisplayName values fall back
        ''' to the property names in the grid.
        ''' </summary>
        Public Class fia_c_Version

            <System.ComponentModel.DisplayName("")>
            <System.ComponentModel.Description("")>
            Public Property DST_VersionBased As Double = 1.0

            <System.ComponentModel.DisplayName("")>
            <System.ComponentModel.Description("")>
            Public Property AuthorVersion As Double = 1.0

        End Class
#Region "LIST_ENUM"
        ''' <summary>
        ''' Enum members here are numbered from 0 in order, so a property of an enum type that is
        ''' never assigned holds the first member, here repeat.
        ''' </summary>
        Public Enum fia_e_BuffersAndMem_dedupe_mode
            repeat
            working_set
        End Enum

        Public Enum fia_e_BuffersAndMem_iomem
            malloc
            [mmap]
            mmapshared
        End Enum

        Public Enum fia_e_BuffersAndMem_sync
            [none]
            [sync]
            dsync
        End Enum


        ''' <summary>
        ''' windowsaio is member 0 and so the value fia_s_IOEngine.ioengine starts with.
        ''' </summary>
        Public Enum fia_e_IOEngine_ioengine
            windowsaio
            sync
            mmap
            null
            cpuio
        End Enum

        Public Enum fia_e_IORate_rate_process
            linear
            poisson
        End Enum

        Public Enum fia_e_IORate_thinktime_blocks_type
            complete
            issue
        End Enum

        ''' <summary>
        ''' do_not_set is 0, so an unassigned fallocate reads as do_not_set rather than none.
        ''' </summary>
        Public Enum fia_e_IOType_fallocate
            do_not_set
            none
            native
            posix
            truncate
        End Enum

        ''' <summary>
        ''' do_not_set is 0 and is also set explicitly as the initial value of
        ''' fia_s_IOType_random_distribution.value.
        ''' </summary>
        Public Enum fia_e_IOType_random_distribution
            do_not_set
            random
            zipf
            pareto
            normal
            zoned
            zoned_abs
            sequence
        End Enum

        Public Enum fia_e_IOType_random_generator
            do_not_set
            tausworthe
            [lfsr]
            tausworthe64
        End Enum

        ''' <summary>
        ''' do_not_set is 0, which the readwrite description treats like read; read is 1.
        ''' </summary>
        Public Enum fia_e_IOType_readwrite
            do_not_set
            read
            write
            trim
            randread
            randwrite
            randtrim
            rw
            randrw
            trimwrite
            randtrimwrite
        End Enum

        Public Enum fia_e_IOType_rw_sequencer
            do_not_set
            sequential
            identical
        End Enum

        Public Enum fia_e_IOType_unified_rw_reporting
            do_not_set
            none
            mixed
            both
        End Enum

        ''' <summary>
        ''' No = 0 and Yes = 1, so each property of this type starts as No until set.
        ''' </summary>
        Public Enum fia_e_Include_Empty
            No
            Yes
        End Enum

        ''' <summary>
        ''' tiobench is 0 and so the starting profile.
        ''' </summary>
        Public Enum fia_e_ProfilesACTandTIO_profile
            tiobench
            act
        End Enum

        ''' <summary>
        ''' vShared is 0 and so the starting policy for cpus_allowed_policy.
        ''' </summary>
        Public Enum fia_e_Threads_cpus_allowed_policy
            vShared
            vSplit
        End Enum

#End Region
    End Class
End Namespace
