Namespace Core
''' <summary>
''' The Windows media types: MEDIA_TYPE (floppies, fixed and removable media, below 32) and
''' STORAGE_MEDIA_TYPE (tapes, optical and other removable media, from 32), which share one range.
''' </summary>
Public Class MediaCatalog
    Public Enum MEDIA_TYPE As Integer
        Unknown = 0
        F5_1Pt2_512 = 1
        F3_1Pt44_512 = 2
        F3_2Pt88_512 = 3
        F3_20Pt8_512 = 4
        F3_720_512 = 5
        F5_360_512 = 6
        F5_320_512 = 7
        F5_320_1024 = 8
        F5_180_512 = 9
        F5_160_512 = 10
        RemovableMedia = 11
        FixedMedia = 12
        F3_120M_512 = 13
        F3_640_512 = 14
        F5_640_512 = 15
        F5_720_512 = 16
        F3_1Pt2_512 = 17
        F3_1Pt23_1024 = 18
        F5_1Pt23_1024 = 19
        F3_128Mb_512 = 20
        F3_230Mb_512 = 21
        F8_256_128 = 22
        F3_200Mb_512 = 23
        F3_240M_512 = 24
        F3_32M_512 = 25
        Dds4mm = &H20
        MiniQic
        Travan
        Qic
        Mp8mm
        Ame8mm
        Ait1_8mm
        Dlt
        Nctp
        Ibm3480
        Ibm3490E
        IbmMagstar3590
        IbmMagstarMp
        StkDataD3
        SonyDtf
        Dv6mm
        Dmi
        SonyD2
        CleanerCartridge
        CdRom
        CdR
        CdRw
        DvdRom
        DvdR
        DvdRw
        Mo3Rw
        Mo5Wo
        Mo5Rw
        Mo5Limdow
        Pc5Wo
        Pc5Rw
        Pd5Rw
        Abl5Wo
        PinnacleApex5Rw
        Sony12Wo
        Philips12Wo
        Hitachi12Wo
        Cygnet12Wo
        Kodak14Wo
        MoNfr525
        Nikon12Rw
        IomegaZip
        IomegaJaz
        SyquestEz135
        SyquestEzflyer
        SyquestSyjet
        AvatarF2
        Mp2_8mm
        DstS
        DstM
        DstL
        VxaTape1
        VxaTape2
        Stk9840
        LtoUltrium
        LtoAccelis
        DvdRam
        Ait8mm
        Adr1
        Adr2
        Stk9940
        Sait
        VxaTape
    End Enum

    ''' <summary>
    ''' True for the 3.5-inch floppy media types (names starting F3_).
    ''' </summary>
    Public Shared Function Is35Floppy(ByVal media As MEDIA_TYPE) As Boolean
        Return StorageMediaTypeName(media).StartsWith("F3_")
    End Function

    ''' <summary>
    ''' True for the 5.25-inch floppy media types (names starting F5_).
    ''' </summary>
    Public Shared Function Is525Floppy(ByVal media As MEDIA_TYPE) As Boolean
        Return StorageMediaTypeName(media).StartsWith("F5_")
    End Function

    ''' <summary>
    ''' The name of a media type value, or "Unknown" for a value outside both enumerations.
    ''' </summary>
    Public Shared Function StorageMediaTypeName(ByVal mediaType As Integer) As String
        Return If([Enum].GetName(GetType(MEDIA_TYPE), mediaType), "Unknown")
    End Function
End Class
End Namespace
