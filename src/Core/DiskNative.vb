Imports System.Runtime.InteropServices

Namespace Core
''' <summary>
''' Native disk facts shared by StorageDrive and DataAccess.DiskProbe: the media type of a device,
''' logical volumes with their partitions, and the cluster size of a drive.
''' </summary>
Public Class DiskNative
    ''' <summary>
    ''' STORAGE_MEDIUM_PRODUCT_TYPE_DESCRIPTOR.MediumProductType.
    ''' </summary>
    Public Enum STORAGE_MEDIUM_PRODUCT_TYPE As Integer
        NotIndicated = 0
    End Enum

    ''' <summary>
    ''' One logical volume of a disk, as BenchmarkCollection.Upload sends it.
    ''' </summary>
    Public Structure dsd_LogicalVolumen
        Public VolumeGUID As String
        Public LogicalVolume_FreeVolumenSize As Long
        Public LogicalVolume_UsedVolumenSize As Long
        Public LogicalVolume_TotalVolumenSize As Long
        Public LogicalVolumePartitions As List(Of PARTITION_INFORMATION_EX)
    End Structure

    ''' <summary>
    ''' A partition of a logical volume, with the field types the service takes.
    ''' </summary>
    Public Structure PARTITION_INFORMATION_EX
        Public PartitionStyle As Byte
        Public PartitionOrdinal As Integer
        Public StartingOffset As Long
        Public PartitionLength As Long
        Public PartitionNumber As Integer
        Public RewritePartition As Boolean
        Public IsServicePartition As Boolean
    End Structure

    Protected ReadOnly DeviceIsRemote As Boolean
    Protected ReadOnly DeviceMediumProductType As STORAGE_MEDIUM_PRODUCT_TYPE
    Public Property DeviceMediaTypeEnum As MediaCatalog.MEDIA_TYPE

    Public Sub New(ByVal IsRemote As Boolean, ByVal MediumProductType As STORAGE_MEDIUM_PRODUCT_TYPE)
        DeviceIsRemote = IsRemote
        DeviceMediumProductType = MediumProductType
    End Sub

    Public ReadOnly Property DeviceMediatypeName As String
        Get
            Return MediaCatalog.StorageMediaTypeName(DeviceMediaTypeEnum)
        End Get
    End Property

    ''' <summary>
    ''' The ASCII text of a descriptor byte array, without its padding of nulls and spaces.
    ''' </summary>
    Public Shared Function GetStrFromByteArray(ByVal bytes As Byte()) As String
        Return Text.Encoding.ASCII.GetString(bytes).Trim(ChrW(0), " "c)
    End Function

    Private Declare Unicode Function DN_GetDiskFreeSpace Lib "kernel32.dll" Alias "GetDiskFreeSpaceW" (ByVal lpRootPathName As String, ByRef lpSectorsPerCluster As UInteger, ByRef lpBytesPerSector As UInteger, ByRef lpNumberOfFreeClusters As UInteger, ByRef lpTotalNumberOfClusters As UInteger) As Boolean
    Private Declare Ansi Function DN_statvfs Lib "libc" Alias "statvfs" (ByVal path As String, ByVal buf As IntPtr) As Integer

    ''' <summary>
    ''' Bytes per cluster of a drive: sectors per cluster times bytes per sector where kernel32 is
    ''' found (kernel32), else the block size (f_bsize) of the file system the drive's root is on.
    ''' </summary>
    Public Shared Function GetClusterSize(ByVal DriveLetter As String) As Long
        Dim root As String = New IO.DriveInfo(DriveLetter).RootDirectory.FullName
        Try
            Dim sectorsPerCluster, bytesPerSector, freeClusters, totalClusters As UInteger
            If DN_GetDiskFreeSpace(root, sectorsPerCluster, bytesPerSector, freeClusters, totalClusters) Then Return CLng(sectorsPerCluster) * bytesPerSector
        Catch ex As TypeLoadException
            Dim buf As IntPtr = Marshal.AllocHGlobal(512)
            Try
                If DN_statvfs(root, buf) = 0 Then Return Marshal.ReadIntPtr(buf).ToInt64()
            Finally
                Marshal.FreeHGlobal(buf)
            End Try
        End Try
        Throw New ComponentModel.Win32Exception()
    End Function
End Class
End Namespace
