' Defines Benchmark, a DeviceRecord subclass, with two nested structures holding one benchmark
' result. ben_s_fifa_Results embeds one ben_s_fifa_RWM_Results each for read, write and mixed
' figures. Alongside them sit latency, CPU and I/O-queue fields and four numeric totals. Almost
' every figure is a String, so any arithmetic on them needs parsing first. Because both are
' structures, assigning a result or passing it ByVal copies the whole record, the three embedded
' records included.
Namespace DataAccess
  Public Class Benchmark
    Inherits DeviceRecord

    ''' <summary>
    ''' Adds no set-up of its own beyond the DeviceRecord parameterless constructor.
    ''' </summary>
    Public Sub New()
      MyBase.New()

    End Sub
    Public Function Upload_DST_Bench_Preset(IsCustomPreset As Boolean) As Byte

    End Function

    ''' <summary>
    ''' Outside code can reach only the four public numeric fields at the end; in a new instance the
    ''' private String fields are Nothing, not empty strings.
    ''' </summary>
    Public Structure ben_s_fifa_Results
      Private Info_Jobs As String,
          Info_FileOpened As String,
          Info_Writing As String,
          Info_Reading As String,
          Info_PercentajeCompleted As String,
          Info_rIOPS As String,
          Info_rSpeed As String,
          Info_ETA As String

      Private BW_Read_Results As ben_s_fifa_RWM_Results,
          BW_Write_Results As ben_s_fifa_RWM_Results,
          BW_Mixed_Results As ben_s_fifa_RWM_Results

      ''' <summary>
      ''' Latency buckets are grouped as NSec, USec and MSec, each a base field plus numbered ones:
      ''' four NSec fields in all, and ten each for USec and MSec.
      ''' </summary>
      Private Lat_NSec_Data As String,
          Lat_NSec_Data_1 As String,
          Lat_NSec_Data_2 As String,
          Lat_NSec_Data_3 As String,
          Lat_USec_Data As String,
          Lat_USec_Data_1 As String,
          Lat_USec_Data_2 As String,
          Lat_USec_Data_3 As String,
          Lat_USec_Data_4 As String,
          Lat_USec_Data_5 As String,
          Lat_USec_Data_6 As String,
          Lat_USec_Data_7 As String,
          Lat_USec_Data_8 As String,
          Lat_USec_Data_9 As String,
          Lat_MSec_Data As String,
          Lat_MSec_Data_1 As String,
          Lat_MSec_Data_2 As String,
          Lat_MSec_Data_3 As String,
          Lat_MSec_Data_4 As String,
          Lat_MSec_Data_5 As String,
          Lat_MSec_Data_6 As String,
          Lat_MSec_Data_7 As String,
          Lat_MSec_Data_8 As String,
          Lat_MSec_Data_9 As String

      Private CPU_Usr As String,
          CPU_Sys As String,
          CPU_Ctx As String,
          CPU_MajF As String,
          CPU_MinF As String

      ''' <summary>
      ''' Depth buckets double from 1 to 32, then end with an open-ended 64AndMore beside the base
      ''' IO_Depth field.
      ''' </summary>
      Private IO_Depth As String,
          IO_Depth_1 As String,
          IO_Depth_2 As String,
          IO_Depth_4 As String,
          IO_Depth_8 As String,
          IO_Depth_16 As String,
          IO_Depth_32 As String,
          IO_Depth_64AndMore As String

      ''' <summary>
      ''' Submit and complete buckets run 0, 4, 8, 16, 32, 64AndMore, without the 1 and 2 of the
      ''' depth buckets. The IO_Issued_RWTS counters are Object rather than String, so each needs a
      ''' cast on use; R, W, T and S each have Total, Short and Dropped.
      ''' </summary>
      Private IO_Submit As String,
          IO_Submit_0 As String,
          IO_Submit_4 As String,
          IO_Submit_8 As String,
          IO_Submit_16 As String,
          IO_Submit_32 As String,
          IO_Submit_64AndMore As String,
          IO_Complete As String,
          IO_Complete_0 As String,
          IO_Complete_4 As String,
          IO_Complete_8 As String,
          IO_Complete_16 As String,
          IO_Complete_32 As String,
          IO_Complete_64AndMore As String,
          IO_Issued_RWTS As String,
          IO_Issued_RWTS_R_Total As Object,
          IO_Issued_RWTS_R_Short As Object,
          IO_Issued_RWTS_R_Dropped As Object,
          IO_Issued_RWTS_W_Total As Object,
          IO_Issued_RWTS_W_Short As Object,
          IO_Issued_RWTS_W_Dropped As Object,
          IO_Issued_RWTS_T_Total As Object,
          IO_Issued_RWTS_T_Short As Object,
          IO_Issued_RWTS_T_Dropped As Object,
          IO_Issued_RWTS_S_Total As Object,
          IO_Issued_RWTS_S_Short As Object,
          IO_Issued_RWTS_S_Dropped As Object,
          IO_Lat_Target As String,
          IO_Lat_Window As String,
          IO_Lat_Percentile As String,
          IO_Lat_Depth As String

      ''' <summary>
      ''' UInt32 keeps IOPS non-negative, with a ceiling of 4,294,967,295.
      ''' </summary>
      Public IOPS As UInt32
      Public Speed As Int64
      ''' <summary>
      ''' Both Int16 fields top out at 32,767; for example, converting 40,000 with CShort throws an
      ''' OverflowException instead of wrapping.
      ''' </summary>
      Public ProcedureExecutionTime As Int16
      Public Sys10KBase As Int16

    End Structure

    Public Structure ben_s_fifa_RWM_Results
      Private Global_IOPS As String,
          Global_BW As String
      ''' <summary>
      ''' The Clat fields repeat value, Min, Max and STDev for each percentile label 1, 30, 70, 99
      ''' and 999. The BW and IOPS groups end with Min, Max, Avg, STDev and Samples.
      ''' </summary>
      Public Lat_USec As String,
          Lat_USec_Min As String,
          Lat_USec_Max As String,
          Lat_USec_STDev As String,
          Slat_USec As String,
          Slat_USec_Min As String,
          Slat_USec_Max As String,
          Slat_USec_STDev As String,
          Clat_NSec As String,
          Clat_NSec_Min As String,
          Clat_NSec_Max As String,
          Clat_NSec_STDev As String,
          Clat_NSec_Pencentil_1 As String,
          Clat_NSec_Min_Pencentil_1 As String,
          Clat_NSec_Max_Pencentil_1 As String,
          Clat_NSec_STDev_Pencentil_1 As String,
          Clat_NSec_Pencentil_30 As String,
          Clat_NSec_Min_Pencentil_30 As String,
          Clat_NSec_Max_Pencentil_30 As String,
          Clat_NSec_STDev_Pencentil_30 As String,
          Clat_NSec_Pencentil_70 As String,
          Clat_NSec_Min_Pencentil_70 As String,
          Clat_NSec_Max_Pencentil_70 As String,
          Clat_NSec_STDev_Pencentil_70 As String,
          Clat_NSec_Pencentil_99 As String,
          Clat_NSec_Min_Pencentil_99 As String,
          Clat_NSec_Max_Pencentil_99 As String,
          Clat_NSec_STDev_Pencentil_99 As String,
          Clat_NSec_Pencentil_999 As String,
          Clat_NSec_Min_Pencentil_999 As String,
          Clat_NSec_Max_Pencentil_999 As String,
          Clat_NSec_STDev_Pencentil_999 As String,
          BW_Parsed_As As String,
          BW_Percentil As String,
          BW_Min As String,
          BW_Max As String,
          BW_Avg As String,
          BW_STDev As String,
          BW_Samples As String,
          IOPS_Min As String,
          IOPS_Max As String,
          IOPS_Avg As String,
          IOPS_STDev As String,
          IOPS_Samples As String

    End Structure
  End Class


End Namespace
