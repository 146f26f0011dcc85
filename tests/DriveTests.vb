Imports Core

' J14, J16: drives of this machine and the storage-class-memory check.
Public Class DriveTests
    <Fact>
    Public Sub Drives_AreReadFromThisMachine()
        Dim drives = StorageDrive.GetAll()
        Assert.NotEmpty(drives)
        ' Only the first character of the first drive's name is passed in, and the next assert
        ' checks that the drive built from it reports that whole name.
        Dim root As New StorageDrive(IO.DriveInfo.GetDrives()(0).Name(0))
        Assert.Equal(IO.DriveInfo.GetDrives()(0).Name, root.sdd_Name)
        Assert.True(root.sdd_IsReady)
        Assert.True(root.sdd_TotalSize > 0)
        Assert.NotEqual("", root.sdd_DriveFormat)
        Assert.Equal(root.sdd_Name, root.ToString())
        Assert.False(root.sdd_IsFloppyDrive)
        Assert.Equal(StorageDrive.FLOPPY_DRIVE_KIND.NotAFloppy, StorageDrive.GetFloppyDriveKind("Q"c))
        Assert.Equal(0, StorageDrive.GetFatType("Q"c))
    End Sub

    <Fact>
    Public Sub IsBusSCM_ReadsTheDisksThroughWmi()
        Assert.False(StorageDrive.IsBusSCM(17, 0))
        ' The MSFT_PhysicalDisk rows of the Management.vb stub carry MediaType 3, 4 or 5, so any
        ' disk the code reads must give one of these as text.
        Assert.Contains(StorageDrive.MediaTypeCode, {"3", "4", "5"})
        ' The Win32_DiskDrive Capabilities of the Management.vb stub always start with 3, so disk
        ' 0 gives 3 whatever its ro and removable files say.
        Assert.Equal(3US, StorageDrive.Cap(0))
        ' The DataAccess twin is checked against the same answers, so the two probes must agree.
        Assert.False(DataAccess.DiskProbe.IsBusSCM(17, 0))
        Assert.Equal(StorageDrive.MediaTypeCode, DataAccess.DiskProbe.MediaTypeCode)
        Assert.False(StorageDrive.IsBusSCM(18, 0))
    End Sub
End Class
