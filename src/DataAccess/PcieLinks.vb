Namespace PcieLinks
''' <summary>
''' PCI Express link speed. A generation's numeric value is its number, which GetPCIeLanes uses.
''' </summary>
Public Enum PCIE_LINK_SPEED As Byte
    PciePciCompatibleSpeed = 0
    PcieGen1 = 1
    PcieGen2 = 2
    PcieGen3 = 3
    PcieGen4 = 4
    PcieGen5 = 5
    PcieGen6 = 6
End Enum
End Namespace
