' Builds BuildInfo records that tie a machine environment and an OS component to a build id and a
' build feature id. The class extends OsComponent and offers three ways in: an empty instance, a
' direct copy of known keys, and a constructor that sends a full hardware and OS description to a
' database routine. That last constructor fills the object from the first row the routine returns.
' It writes both the build fields declared here and environment properties inherited from
' ComputerEnvironment, so the object ends up with the ids the row carries rather than the ones
' passed in.
Namespace DataAccess
    Public Class BuildInfo
        Inherits OsComponent

        ''' <summary>
        ''' Calls OsComponent's parameterless constructor implicitly, so every property keeps its
        ''' type default until set.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Property BuildId As Int32
        Public Property BuildFeatureId As String
        ''' <summary>
        ''' Creation timestamp of this environment-to-build link, kept apart from OsComponent's
        ''' dba_dbd_env_osm_com_Created.
        ''' </summary>
        Public Property dba_dbd_env_osm_com_bui_Created As DateTime

        ''' <summary>
        ''' Copies already-known keys without any database call. Because the implicit base call is
        ''' OsComponent's parameterless constructor, dba_dbd_env_osm_com_Created is not set here and
        ''' keeps its default.
        ''' </summary>
        Public Sub New(dba_dbd_ID_ As Int32, _
                       dba_dbd_env_ID_ As Int32, _
                       dba_enu_osm_ID_ As Byte, _
                       dba_enu_osm_com_ID_ As Int64, _
                       dba_enu_osm_com_bui_ID_ As Int32, _
                       dba_enu_osm_com_bui_feu_ID_ As String, _
                       dba_dbd_env_osm_com_bui_Created_ As DateTime)

            Me.dba_dbd_ID = dba_dbd_ID_
            Me.dba_dbd_env_ID = dba_dbd_env_ID_
            Me.OsId = dba_enu_osm_ID_
            Me.OsComponentId = dba_enu_osm_com_ID_
            Me.BuildId = dba_enu_osm_com_bui_ID_
            Me.BuildFeatureId = dba_enu_osm_com_bui_feu_ID_
            Me.dba_dbd_env_osm_com_bui_Created = dba_dbd_env_osm_com_bui_Created_

        End Sub

        ''' <summary>
        ''' The parameter names match the property names, so inside this constructor a bare name
        ''' refers to the argument. Only the Me-qualified names reach the object's properties.
        ''' </summary>
        Public Sub New(dba_dbd_ID As Integer, _
                      dba_dbd_env_ID As Integer, _
                      dba_dbd_Email As String, _
                      dba_dbd_ComputerSerial As String, _
                      dba_dbd_Serial As String, _
                      dba_dbd_PublicIP As String, _
                      dba_dbd_PrivateIP As String, _
                      dba_enu_cpu_sct_Name As String, _
                      dba_enu_cpu_sct_cpm_Name As String, _
                      dba_enu_cpu_sct_cpm_s16b As Boolean, _
                      dba_enu_cpu_sct_cpm_s32b As Boolean, _
                      dba_enu_cpu_sct_cpm_s64b As Boolean, _
                      dba_enu_cpu_sct_cpm_BraName As String, _
                      dba_enu_cpu_sct_cpm_BraShortName As String, _
                      dba_enu_chp_Name As String, _
                      dba_enu_chp_NameBraName As String, _
                      dba_enu_chp_NameBraShortName As String, _
                      dba_enu_chp_mob_Name As String, _
                      dba_enu_chp_mob_NameBraName As String, _
                      dba_enu_chp_mob_NameShortName As String, _
                      dba_enu_chp_mob_sctTotal As String, _
                      dba_enu_osm_Name As String, _
                      dba_enu_osm_VMajor As Byte, _
                      dba_enu_osm_VMinor As Byte, _
                      dba_enu_osm_com_ID As Int64, _
                      dba_enu_osm_com_bui_ID As Int32, _
                      dba_enu_osm_com_bui_feu_ID As String, _
                      dba_enu_ifcGPU_Name As String, _
                      dba_enu_ifc_gpu_Name As String, _
                      dba_enu_ifc_gpu_NameBraName As String, _
                      dba_enu_ifc_gpu_NameBraShortName As String, _
                      dba_enu_ifc_gpu_ram_totalKB As Int64, _
                      dba_enu_met_Name As String, _
                      dba_enu_met_ID_SMBiosCode As String, _
                      dba_dbd_env_ram_totalKB As Int64, _
                      dba_dbd_env_ram_modulesTotal As Byte, _
                      dba_dbd_env_ram_modulesUsed As Byte, _
                      dba_dbd_env_ram_latency As Short, _
                      dba_dbd_env_ram_frequency As Integer, _
                      dba_dbd_env_ram_MT As Integer, _
                      dba_dbd_env_ram_Bandwidth As Integer)

            Dim dt As DataTable
            ' A dba_dbd_ID of 3 picks the _Anonymous routine, which takes dba_dbd_env_ID as its
            ' first argument. Any other value, say 7, calls dba_dbd_env_osm_com_bui_IINEOU with
            ' the same remaining arguments and no environment id. dba_dbd_ID itself is passed to
            ' neither routine.
            If (dba_dbd_ID = 3) Then
                dt = New Global.DataAccess.api.dba.dbd.env.osm.bui.api_dba_dbd_env_osm_com_bui().dba_dbd_env_osm_com_bui_IINEOU_Anonymous(dba_dbd_env_ID, dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth)
            Else
                dt = New Global.DataAccess.api.dba.dbd.env.osm.bui.api_dba_dbd_env_osm_com_bui().dba_dbd_env_osm_com_bui_IINEOU(dba_dbd_Email, dba_dbd_ComputerSerial, dba_dbd_Serial, dba_dbd_PublicIP, dba_dbd_PrivateIP, dba_enu_cpu_sct_Name, dba_enu_cpu_sct_cpm_Name, dba_enu_cpu_sct_cpm_s16b, dba_enu_cpu_sct_cpm_s32b, dba_enu_cpu_sct_cpm_s64b, dba_enu_cpu_sct_cpm_BraName, dba_enu_cpu_sct_cpm_BraShortName, dba_enu_chp_Name, dba_enu_chp_NameBraName, dba_enu_chp_NameBraShortName, dba_enu_chp_mob_Name, dba_enu_chp_mob_NameBraName, dba_enu_chp_mob_NameShortName, dba_enu_chp_mob_sctTotal, dba_enu_osm_Name, dba_enu_osm_VMajor, dba_enu_osm_VMinor, dba_enu_osm_com_ID, dba_enu_osm_com_bui_ID, dba_enu_osm_com_bui_feu_ID, dba_enu_ifcGPU_Name, dba_enu_ifc_gpu_Name, dba_enu_ifc_gpu_NameBraName, dba_enu_ifc_gpu_NameBraShortName, dba_enu_ifc_gpu_ram_totalKB, dba_enu_met_Name, dba_enu_met_ID_SMBiosCode, dba_dbd_env_ram_totalKB, dba_dbd_env_ram_modulesTotal, dba_dbd_env_ram_modulesUsed, dba_dbd_env_ram_latency, dba_dbd_env_ram_frequency, dba_dbd_env_ram_MT, dba_dbd_env_ram_Bandwidth)

            End If

            ' Only the first row is read: an empty table makes Rows(0) throw, and any extra rows
            ' are ignored.
            Dim dtr As DataRow = dt.Rows(0)

            ' Each column goes through CInt, CByte, CLng and similar, so a DBNull or an
            ' out-of-range value throws instead of yielding a default; for example, an osm ID of
            ' 300 does not fit CByte.
            Me.dba_dbd_ID = CInt(dtr.Item("dba.dbd.id"))
            Me.dba_dbd_env_ID = CInt(dtr.Item("dba.dbd.env.ID"))
            Me.OsId = CByte(dtr.Item("dba.enu.osm.ID"))
            Me.OsComponentId = CLng(dtr.Item("dba.enu.osm.com.ID"))
            Me.BuildId = CInt(dtr.Item("dba.enu.osm.com.bui.ID"))
            Me.BuildFeatureId = CStr(dtr.Item("dba.enu.osm.com.bui.feu.ID"))
            Me.dba_dbd_env_osm_com_bui_Created = CDate(dtr.Item("dba.dbd.env.osm.com.bui.Created"))

            ' These properties are reached through the inheritance chain from ComputerEnvironment
            ' and are filled only from the row, never from the arguments.
            Me.dba_dbd_env_ComputerSerial = CStr(dtr.Item("dba.dbd.env.ComputerSerial"))
            Me.dba_dbd_env_Created = CDate(dtr.Item("dba.dbd.env.Created"))
            Me.dba_dbd_env_Modified = CDate(dtr.Item("dba.dbd.env.Modified"))
            Me.dba_enu_cpu_sct_ID = CShort(dtr.Item("dba.enu.cpu.sct.ID"))
            Me.dba_enu_cpu_sct_cpm_ID = CInt(dtr.Item("dba.enu.cpu.sct.cpm.ID"))
            Me.MotherboardId = CInt(dtr.Item("dba.enu.chp.mob.ID"))
            Me.dba_enu_ifc_gpu_ID = CShort(dtr.Item("dba.enu.ifc.gpu.ID"))
            Me.MemoryTypeId = CByte(dtr.Item("dba.enu.met.ID"))

            Me.dba_dbd_env_ram_totalKB = CLng(dtr.Item("dba.dbd.env.ram.totalKB"))
            Me.dba_dbd_env_ram_modulesTotal = CByte(dtr.Item("dba.dbd.env.ram.modulesTotal"))
            Me.dba_dbd_env_ram_modulesUsed = CByte(dtr.Item("dba.dbd.env.ram.modulesUsed"))
            Me.dba_dbd_env_ram_Latency = CShort(dtr.Item("dba.dbd.env.ram.Latency"))
            Me.dba_dbd_env_ram_Frequency = CInt(dtr.Item("dba.dbd.env.ram.Frequency"))
            Me.dba_dbd_env_ram_MT = CInt(dtr.Item("dba.dbd.env.ram.MT"))
            ' Bandwidth arrives as an Integer argument, but the property is a String, so the row
            ' value is converted with CStr.
            Me.dba_dbd_env_ram_Bandwidth = CStr(dtr.Item("dba.dbd.env.ram.Bandwidth"))

            Me.dba_dbd_env_LastDateActivity = CDate(dtr.Item("dba.dbd.env.LastDateActivity"))

            ' Clears only the local reference; the table still holds the row.
            dtr = Nothing

            ' The bare name binds to the parameter, so this prints the environment id passed in,
            ' not Me.dba_dbd_env_ID as read from the row.
            Console.WriteLine(dba_dbd_env_ID)

        End Sub

    End Class
End Namespace
