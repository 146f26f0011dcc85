Imports System.Data.SqlClient
Imports DataAccess, PcieLinks

Namespace DataAccess
Public Class BusInfo
  Inherits StorageDevice
  Sub New()
    MyBase.New("", "")
  End Sub
  ''' <summary>
  ''' Values count up from 0, so SCM is 18, the bus type IsBusSCM tests; inserting a member before
  ''' it shifts that match.
  ''' </summary>
  Public Enum STORAGE_BUS_TYPE As Byte
    Unknown
    Scsi
    Atapi
    Ata
    IEEE1394
    Ssa
    Fibre
    Usb
    RAID
    iScsi
    Sas
    Sata
    Sd
    Mmc
    Virtual
    FileBackedVirtual
    Spaces
    Nvme
    SCM
    Ufs
    Nvmeof
    Max
    MaxReserved = 127
  End Enum

  Public Shared Function GetPCIeLanes(mbPerSecond As Double, generacion As PCIE_LINK_SPEED) As Byte
    If mbPerSecond <= 0 OrElse generacion = PCIE_LINK_SPEED.PciePciCompatibleSpeed Then Return 0

    ' PCI Express 1.0: 2.5 GT/s (0.25 GB/s per lane, ~250 MB/s after 8b/10b encoding)
    ' PCI Express 2.0: 5 GT/s (0.5 GB/s per lane, ~500 MB/s after 8b/10b encoding)
    ' PCI Express 3.0: 8 GT/s (0.984 GB/s per lane, ~1 GB/s after 128b/130b encoding)

    Dim generationNumber = CInt(generacion)
    ' A numeric generation of 3 gives 210 * 4 = 840 MB/s per lane, so 3000 MB/s is about 3.6 lanes
    ' and rounds to 4.
    Dim mbPerLane = 210 * Math.Pow(2, generationNumber - 1)

    ' Calcular el número de líneas necesarias
    Dim lanesNecesarias = mbPerSecond / mbPerLane

    ' Determinar el ancho de banda de la PCI Express
    If lanesNecesarias > 11 Then
      Return 16
    ElseIf lanesNecesarias > 5.5 Then
      Return 8
    ElseIf lanesNecesarias > 2.75 Then
      Return 4
    ElseIf lanesNecesarias > 1.35 Then
      Return 2
    Else
      Return 1
    End If
  End Function
End Class


End Namespace
