' Stand-in for the maker's online service, which cannot be had here: the SOAP operations that the
' library's clients (src/DataAccess/api, src/Core/api) call, served on http://127.0.0.1:<port>/
' (default 8731) by HttpListener. SOAP 1.1 document/literal, namespace http://tempuri.org/; the
' operation is the SOAPAction's last part, whatever the path. What it is sent is kept in memory
' for its run; an upload that repeats a stored one is refused. The licence server and the licence
' grant always refuse; e-mail verification keys are printed here instead of mailed. GET /bes/<n>
' shows the stored upload n.
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Serves HTTP requests from HttpListener one at a time and answers SOAP calls from lists and
''' dictionaries that stay in memory only while the process runs. Main hands each request to Serve,
''' which turns a GET into a text listing of one stored upload. Any other request has its SOAP
''' Body's first child read as the operation and that element's children read as string arguments.
''' Answer chooses the reply by operation name; Machine, Environment and NameId insert or update
''' records, and ToTable turns them into DataTables. Serve wraps the result in an element named
''' after the operation plus "Result", and any exception sets status 500.
''' </summary>
Module ServiceStub
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNs As String = "http://tempuri.org/"
    Private Port As String = "8731"
    Private ReadOnly Apps As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Machines As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Products As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Users As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Environments As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Builds As New Dictionary(Of String, Date)
    Private ReadOnly NameIds As New Dictionary(Of String, Integer)
    Private ReadOnly EmailKeys As New Dictionary(Of String, String)
    ''' <summary>
    ''' Each upload: its arguments, then the volumes and partitions sent for it.
    ''' </summary>
    Private ReadOnly Uploads As New List(Of List(Of Args))
    Private ReadOnly Rng As New Random()

    Sub Main(ByVal args As String())
        If args.Length > 0 Then Port = args(0)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        listener.Start()
        Console.WriteLine("service stand-in on http://127.0.0.1:" & Port & "/")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Serve(ctx)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Private Sub Serve(ByVal ctx As HttpListenerContext)
        If ctx.Request.HttpMethod = "GET" Then
            Dim n As Integer
            If Not Integer.TryParse(ctx.Request.Url.Segments.Last(), n) OrElse n < 1 OrElse n > Uploads.Count Then
                ctx.Response.StatusCode = 404
                Return
            End If
            Reply(ctx, "text/plain", Text.Encoding.UTF8.GetBytes(String.Join(vbLf, Uploads(n - 1).Select(Function(d) String.Join(" ", d.Select(Function(p) p.Key & "=" & p.Value))))))
            Return
        End If
        Dim doc As New XmlDocument()
        doc.Load(ctx.Request.InputStream)
        Dim operation As XmlElement = doc.GetElementsByTagName("Body", SoapNs)(0).ChildNodes.OfType(Of XmlElement)().First()
        Dim a As New Args
        For Each e As XmlElement In operation.ChildNodes.OfType(Of XmlElement)()
            a(e.LocalName) = e.InnerText
        Next
        Console.WriteLine(operation.LocalName)
        Dim result As Object = Answer(operation.LocalName, a, ctx.Request.RemoteEndPoint.Address.ToString())

        Dim body As New IO.MemoryStream()
        Using w As XmlWriter = XmlWriter.Create(body, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            w.WriteStartElement(operation.LocalName & "Response", ServiceNs)
            w.WriteStartElement(operation.LocalName & "Result", ServiceNs)
            If TypeOf result Is DataTable Then
                DirectCast(result, IXmlSerializable).WriteXml(w)
            ElseIf TypeOf result Is Boolean Then
                w.WriteString(If(result, "true", "false"))
            Else
                w.WriteString(result)
            End If
            w.WriteEndDocument()
        End Using
        Reply(ctx, "text/xml; charset=utf-8", body.ToArray())
    End Sub

    Private Sub Reply(ByVal ctx As HttpListenerContext, ByVal contentType As String, ByVal bytes As Byte())
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Function Answer(ByVal operation As String, ByVal a As Args, ByVal caller As String) As Object
        Select Case operation
            Case "Get_PublicIP"
                Return caller
            Case "NowDateAndTimeUTC"
                Return Date.UtcNow.ToString("o")
            Case "dba_Get"
                If Apps.Count = 0 Then Apps.Add(New Dictionary(Of String, Object) From {{"dba.ID", 1}, {"dba.Born", Date.UtcNow}})
                Return ToTable("dba", Apps)
            Case "dbd_GetLicense"
                Dim m = Machine(a("ComputerSerial"), a("dbd_Email"), caller, a("dbd_PrivateIP"), a("dbd_VMajor"), a("dbd_VMinor"), 1)
                ' The licence server refuses every machine: Locked.
                Return ToTable("dbd", {New Dictionary(Of String, Object) From {{"dba.dbd.ID", m("dba.dbd.ID")}, {"dba.dbd.Born", m("dba.dbd.Born")}, {"dba.dbd.Serial", m("dba.dbd.Serial")}, {"dba.dbd.License", CByte(0)}}})
            Case "dba_dbd"
                Return ToTable("dbd", {Machine(a("dba_dbd_ComputerSerial_"), a("dba_dbd_Email_"), a("dba_dbd_PublicIP_"), a("dba_dbd_PrivateIP_"), a("dba_dbd_VMajor_"), a("dba_dbd_VMinor_"), a("dba_ID_"))})
            Case "dba_dbd_dst_S"
                Return ToTable("dst", Products.Where(Function(p) CStr(p("dba.dbd.ID")) = a("dba_dbd_ID")))
            Case "SendEmailVerificationCode"
                EmailKeys(a("Email")) = CStr(Rng.Next(100000, 1000000))
                Console.WriteLine("verification key for " & a("Email") & ": " & EmailKeys(a("Email")))
                Return True
            Case "VerificateEmailSentKey"
                Return EmailKeys.ContainsKey(a("Email")) AndAlso EmailKeys(a("Email")) = a("TypedByUser_EmailVerificationKey")
            Case "dba_dbd_use_InsertINE"
                Dim user = Users.FirstOrDefault(Function(u) CStr(u("dbd.use.Email")) = a("Email"))
                If user Is Nothing Then
                    user = New Dictionary(Of String, Object) From {{"dbd.use.ID", Users.Count + 1}, {"dbd.use.Email", a("Email")}, {"dbd.use.LastDatedActivity", Date.UtcNow}}
                    Users.Add(user)
                End If
                Return ToTable("use", {user})
            Case "dba_dbd_dst_SignUpAndSetDefaultLicense"
                ' The licence grant refuses: no product record is made.
                Return ToTable("dst", {New Dictionary(Of String, Object) From {{"dba.dbd.dst.ID", 0}}})
            Case "dba_dbd_env_osm_com_bui_IINEOU", "dba_dbd_env_osm_com_bui_IINEOU_Anonymous"
                Return Environment(a, operation.EndsWith("_Anonymous"))
            Case "dba_dbd_env_osm_com_dui_bes_prs_cre_ars_IOUAIB"
                ' An upload that repeats a stored one is refused: its row is there already.
                If Uploads.Any(Function(u) a.All(Function(p) u(0)(p.Key) = p.Value)) Then Return False
                Uploads.Add(New List(Of Args) From {a})
                Return True
            Case "dba_dbd_env_osm_com_dui_bes_vol_I", "dba_dbd_env_osm_com_dui_bes_vol_par_I"
                Dim upload = Uploads.LastOrDefault(Function(u) u(0)("dba_dbd_ID") = a("dba_dbd_ID") AndAlso u(0)("dba_dbd_env_ID") = a("dba_dbd_env_ID"))
                If upload Is Nothing Then Return False
                upload.Add(a)
                Return True
            Case "dba_dbd_env_osm_com_dui_bes_GetLastByDUI"
                Dim n As Integer = Uploads.FindLastIndex(Function(u) a.All(Function(p) u(0)(p.Key) = p.Value)) + 1
                Return If(n = 0, "", "http://127.0.0.1:" & Port & "/bes/" & n)
        End Select
        Throw New NotSupportedException(operation)
    End Function

    ''' <summary>
    ''' Finds this machine by its serial, or registers it with its product record; either way it
    ''' takes the addresses, e-mail and version it is sent now.
    ''' </summary>
    Private Function Machine(ByVal serial As String, ByVal email As String, ByVal publicIP As String, ByVal privateIP As String, ByVal vMajor As String, ByVal vMinor As String, ByVal dbaID As String) As Dictionary(Of String, Object)
        Dim m = Machines.FirstOrDefault(Function(x) CStr(x("dba.dbd.ComputerSerial")) = serial)
        If m Is Nothing Then
            m = New Dictionary(Of String, Object) From {{"dba.ID", CByte(dbaID)}, {"dba.dbd.ID", Machines.Count + 1}, {"dba.dbd.Born", Date.UtcNow}, {"dba.dbd.ComputerSerial", serial}, {"dba.dbd.Serial", Nothing}, {"dba.dbd.License.ID", CByte(0)}}
            Machines.Add(m)
            Products.Add(New Dictionary(Of String, Object) From {{"dba.dbd.ID", m("dba.dbd.ID")}, {"dba.dbd.dst.ID", Products.Count + 1}, {"dba.dbd.dst.Born", Date.UtcNow}, {"dba.dbd.dst.Email", If(email, "")}, {"dba.dbd.dst.Serial", ""}, {"dba.dbd.dst.License.ID", CByte(0)}, {"dba.dbd.dst.VMajor", CByte(vMajor)}, {"dba.dbd.dst.VMinor", CByte(vMinor)}, {"dba.dbd.dst.LastDateActivity", Date.UtcNow}})
        End If
        m("dba.dbd.Email") = If(email = "", Nothing, email)
        m("dba.dbd.PublicIP") = publicIP
        m("dba.dbd.PrivateIP") = privateIP
        m("dba.dbd.VMajor") = CByte(vMajor)
        m("dba.dbd.VMinor") = CByte(vMinor)
        m("dba.dbd.LastDatedActivity") = Date.UtcNow
        Return m
    End Function

    ''' <summary>
    ''' Inserts or updates the environment of a machine (by its serial, or by the id an anonymous
    ''' caller sends) and links the OS build to it; names get ids in the order they are first sent.
    ''' </summary>
    Private Function Environment(ByVal a As Args, ByVal anonymous As Boolean) As DataTable
        Dim env = Environments.FirstOrDefault(Function(e) If(anonymous, CStr(e("dba.dbd.env.ID")) = a("dba_dbd_env_id"), CStr(e("dba.dbd.env.ComputerSerial")) = a("dba_dbd_ComputerSerial")))
        If env Is Nothing Then
            env = New Dictionary(Of String, Object) From {{"dba.dbd.env.ID", Environments.Count + 1}, {"dba.dbd.env.ComputerSerial", a("dba_dbd_ComputerSerial")}, {"dba.dbd.env.Created", Date.UtcNow}}
            Environments.Add(env)
        End If
        env("dba.dbd.id") = If(anonymous, 3, Machine(a("dba_dbd_ComputerSerial"), a("dba_dbd_Email"), a("dba_dbd_PublicIP"), a("dba_dbd_PrivateIP"), 1, 0, 1)("dba.dbd.ID"))
        env("dba.enu.osm.ID") = CByte(NameId("osm", a("dba_enu_osm_Name")))
        env("dba.enu.osm.com.ID") = CLng(a("dba_enu_osm_com_ID"))
        env("dba.enu.osm.com.bui.ID") = CInt(a("dba_enu_osm_com_bui_ID"))
        env("dba.enu.osm.com.bui.feu.ID") = a("dba_enu_osm_com_bui_feu_ID")
        Dim build As String = String.Join("|", env("dba.dbd.env.ID"), a("dba_enu_osm_com_ID"), a("dba_enu_osm_com_bui_ID"), a("dba_enu_osm_com_bui_feu_ID"))
        If Not Builds.ContainsKey(build) Then Builds(build) = Date.UtcNow
        env("dba.dbd.env.osm.com.bui.Created") = Builds(build)
        env("dba.dbd.env.Modified") = Date.UtcNow
        env("dba.enu.cpu.sct.ID") = CShort(NameId("sct", a("dba_enu_cpu_sct_Name")))
        env("dba.enu.cpu.sct.cpm.ID") = NameId("cpm", a("dba_enu_cpu_sct_cpm_Name"))
        env("dba.enu.chp.mob.ID") = NameId("mob", a("dba_enu_chp_mob_Name"))
        env("dba.enu.ifc.gpu.ID") = CShort(NameId("gpu", a("dba_enu_ifc_gpu_Name")))
        env("dba.enu.met.ID") = CByte(NameId("met", a("dba_enu_met_Name")))
        env("dba.dbd.env.ram.totalKB") = CLng(a("dba_dbd_env_ram_totalKB"))
        env("dba.dbd.env.ram.modulesTotal") = CByte(a("dba_dbd_env_ram_modulesTotal"))
        env("dba.dbd.env.ram.modulesUsed") = CByte(a("dba_dbd_env_ram_modulesUsed"))
        env("dba.dbd.env.ram.Latency") = CShort(a("dba_dbd_env_ram_latency"))
        env("dba.dbd.env.ram.Frequency") = CInt(a("dba_dbd_env_ram_frequency"))
        env("dba.dbd.env.ram.MT") = CInt(a("dba_dbd_env_ram_MT"))
        env("dba.dbd.env.ram.Bandwidth") = CInt(a("dba_dbd_env_ram_Bandwidth"))
        env("dba.dbd.env.LastDateActivity") = Date.UtcNow
        Return ToTable("bui", {env})
    End Function

    Private Function NameId(ByVal kind As String, ByVal name As String) As Integer
        If Not NameIds.ContainsKey(kind & "|" & name) Then NameIds(kind & "|" & name) = NameIds.Keys.Where(Function(k) k.StartsWith(kind & "|")).Count() + 1
        Return NameIds(kind & "|" & name)
    End Function

    ''' <summary>
    ''' A named table of the records, columns in the order of the first record; Nothing is null.
    ''' </summary>
    Private Function ToTable(ByVal name As String, ByVal records As IEnumerable(Of Dictionary(Of String, Object))) As DataTable
        Dim t As New DataTable(name)
        For Each r In records
            For Each p In r
                If Not t.Columns.Contains(p.Key) Then t.Columns.Add(p.Key, If(p.Value Is Nothing, GetType(String), p.Value.GetType()))
            Next
            t.Rows.Add(t.Columns.Cast(Of DataColumn)().Select(Function(c) If(r.ContainsKey(c.ColumnName) AndAlso r(c.ColumnName) IsNot Nothing, r(c.ColumnName), DBNull.Value)).ToArray())
        Next
        Return t
    End Function
End Module

''' <summary>
''' The arguments of a call by name; one that the client left out (a null) reads Nothing.
''' </summary>
Class Args
    Inherits Dictionary(Of String, String)

    Default Public Shadows Property Item(ByVal name As String) As String
        Get
            Return If(ContainsKey(name), MyBase.Item(name), Nothing)
        End Get
        Set(ByVal value As String)
            MyBase.Item(name) = value
        End Set
    End Property
End Class
