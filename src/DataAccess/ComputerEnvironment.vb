' Holds one computer environment record: keys, creation and modification times, cpu and gpu ids,
' motherboard and memory type ids, and RAM figures. It extends DatabaseLicense, and both
' constructors pass the same two empty-string arguments to the base constructor. One constructor
' copies every value positionally. The other leaves all properties at their defaults, while other
' code, such as BuildInfo's database constructor, assigns these same properties from a data row.
Namespace DataAccess
  Public Class ComputerEnvironment
    Inherits DatabaseLicense

    Public Property dba_dbd_env_ID As Int32
    Public Property dba_dbd_env_ComputerSerial As String
    Public Property dba_dbd_env_Created As DateTime
    Public Property dba_dbd_env_Modified As DateTime
    Public Property dba_enu_cpu_sct_ID As Short
    Public Property dba_enu_cpu_sct_cpm_ID As Int32
    Public Property MotherboardId As Int32
    Public Property dba_enu_ifc_gpu_ID As Short
    Public Property MemoryTypeId As Byte
    ''' <summary>
    ''' RAM total is in KB as Int64; modulesTotal and modulesUsed are Byte, so each ranges from 0 to
    ''' 255.
    ''' </summary>
    Public Property dba_dbd_env_ram_totalKB As Int64
    Public Property dba_dbd_env_ram_modulesTotal As Byte
    Public Property dba_dbd_env_ram_modulesUsed As Byte
    Public Property dba_dbd_env_ram_Latency As Int16
    Public Property dba_dbd_env_ram_Frequency As Int32
    Public Property dba_dbd_env_ram_MT As Int32
    ''' <summary>
    ''' Bandwidth is a String, unlike the numeric RAM figures around it.
    ''' </summary>
    Public Property dba_dbd_env_ram_Bandwidth As String
    Public Property dba_dbd_env_LastDateActivity As Date
    ''' <summary>
    ''' Trailing underscores keep the parameters distinct from the properties, so each assignment is
    ''' a plain copy with no conversion. dba_dbd_ID is inherited rather than declared here.
    ''' </summary>
    Public Sub New(dba_dbd_ID_ As Int32, _
                   dba_dbd_env_ID_ As Int32, _
                   dba_dbd_env_ComputerSerial_ As String, _
                   dba_dbd_env_Created_ As Date, _
                   dba_dbd_env_Modified_ As Date, _
                   dba_enu_cpu_sct_ID_ As Short, _
                   dba_enu_cpu_sct_cpm_ID_ As Int32, _
                   dba_enu_chp_mob_ID_ As Int32, _
                   dba_enu_ifc_gpu_ID_ As Short, _
                   dba_enu_met_ID_ As Byte, _
                   dba_dbd_env_ram_totalKB_ As Int64, _
                   dba_dbd_env_ram_modulesTotal_ As Byte, _
                   dba_dbd_env_ram_modulesUsed_ As Byte, _
                   dba_dbd_env_ram_Latency_ As Int16, _
                   dba_dbd_env_ram_Frequency_ As Int32, _
                   dba_dbd_env_ram_MT_ As Int32, _
                   dba_dbd_env_ram_Bandwidth_ As String, _
                   dba_dbd_env_LastDateActivity_ As Date)
      MyBase.New("", "")
      Me.dba_dbd_ID = dba_dbd_ID_
      Me.dba_dbd_env_ID = dba_dbd_env_ID_
      Me.dba_dbd_env_ComputerSerial = dba_dbd_env_ComputerSerial_
      Me.dba_dbd_env_Created = dba_dbd_env_Created_
      Me.dba_dbd_env_Modified = dba_dbd_env_Modified_
      Me.dba_enu_cpu_sct_ID = dba_enu_cpu_sct_ID_
      Me.dba_enu_cpu_sct_cpm_ID = dba_enu_cpu_sct_cpm_ID_
      ' The motherboard parameter dba_enu_chp_mob_ID_ and the memory type parameter dba_enu_met_ID_
      ' fill MotherboardId and MemoryTypeId. Callers must keep the positional order.
      Me.MotherboardId = dba_enu_chp_mob_ID_
      Me.dba_enu_ifc_gpu_ID = dba_enu_ifc_gpu_ID_
      Me.MemoryTypeId = dba_enu_met_ID_
      Me.dba_dbd_env_ram_totalKB = dba_dbd_env_ram_totalKB_
      Me.dba_dbd_env_ram_modulesTotal = dba_dbd_env_ram_modulesTotal_
      Me.dba_dbd_env_ram_modulesUsed = dba_dbd_env_ram_modulesUsed_
      Me.dba_dbd_env_ram_Latency = dba_dbd_env_ram_Latency_
      Me.dba_dbd_env_ram_Frequency = dba_dbd_env_ram_Frequency_
      Me.dba_dbd_env_ram_MT = dba_dbd_env_ram_MT_
      Me.dba_dbd_env_ram_Bandwidth = dba_dbd_env_ram_Bandwidth_
      Me.dba_dbd_env_LastDateActivity = dba_dbd_env_LastDateActivity_
    End Sub
    ''' <summary>
    ''' Leaves every property at its default: zero ids and sizes, Nothing strings and default dates.
    ''' </summary>
    Public Sub New()
      MyBase.New("", "")
    End Sub

  End Class
End Namespace
