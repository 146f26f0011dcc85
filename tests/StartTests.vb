Imports DataAccess

' J8, J11, J12, J13: the start chain and what it rests on.
Public Class StartTests
    <Fact>
    Public Sub DefaultSession_StartsLockedWithTheLocalDatabase()
        ' A new session is expected to start Locked and to leave the local database file and the
        ' work directory in place.
        Dim session As New DefaultSession()
        Assert.Equal(DatabaseLicense.dbd_e_License.Locked, session.dbd_myLicense)
        Assert.True(IO.File.Exists(IO.Path.Combine(AppConfig.RootPath, "db/dbd/dbd.db")))
        Assert.True(IO.Directory.Exists(AppConfig.WorkDirectory))
    End Sub

    <Fact>
    Public Sub SqlScript_RunsAsNonQueryAndAsScalar()
        Dim script As String = IO.Path.GetTempFileName()
        ' The table is dropped first so that repeated runs start empty; run as a non-query, the
        ' script returns "2", the two inserted rows.
        IO.File.WriteAllText(script, "DROP TABLE IF EXISTS j11; CREATE TABLE j11 (x INTEGER); INSERT INTO j11 VALUES (1), (2);")
        Assert.Equal("2", SystemUtils.SQLL_EXSC(script))
        IO.File.WriteAllText(script, "SELECT sum(x) FROM j11;")
        ' Passing False runs the script as a scalar query: 1 + 2 gives "3".
        Assert.Equal("3", SystemUtils.SQLL_EXSC(script, False))
        IO.File.WriteAllText(script, "SELECT x FROM j11 WHERE x > 5;")
        ' A scalar query with no matching row throws NullReferenceException instead of returning
        ' empty text.
        Assert.Throws(Of NullReferenceException)(Function() SystemUtils.SQLL_EXSC(script, False))
    End Sub

    <Fact>
    Public Sub TableRows_FillTheClassesSharedProperties()
        Dim t As New DataTable("dbd")
        t.Columns.Add("dba.dbd.ID", GetType(Integer))
        t.Columns.Add("dba.dbd.Serial", GetType(String))
        t.Columns.Add("dba.dbd.Email", GetType(String))
        ' The DBNull email checks that a null cell does not stop the other columns from being
        ' copied.
        t.Rows.Add(77, "S-77", DBNull.Value)
        ' Each column "dba.dbd.X" is expected to fill the shared property dbd_X of the class named
        ' in full, for example 77 into dbd_ID.
        SystemUtils.PopulateObjectFromTable("DataAccess.DatabaseLicense", t)
        Assert.Equal(77, DatabaseLicense.dbd_ID)
        Assert.Equal("S-77", DatabaseLicense.dbd_Serial)

        t.Rows(0)("dba.dbd.ID") = 78
        ' After the cell changes to 78, FC_OLD is expected to copy it with the same mapping.
        SystemUtils.FC_OLD("DataAccess.DatabaseLicense", t)
        Assert.Equal(78, DatabaseLicense.dbd_ID)

        ' A name that is not a type throws NullReferenceException.
        Assert.Throws(Of NullReferenceException)(Sub() SystemUtils.PopulateObjectFromTable("dba.dbd", t))
    End Sub

    <Fact>
    Public Sub MachineFacts_ComeFromThisMachine()
        Dim boardSerial As String = "/sys/class/dmi/id/board_serial"
        ' The serial is expected to come from the board serial file, or to be Nothing when that
        ' file is absent.
        Assert.Equal(If(IO.File.Exists(boardSerial), IO.File.ReadAllText(boardSerial).Trim(), Nothing), AppConfig.ComputerSerial)
        ' The work directory is the temp path, then a fixed prefix, then the machine name's UTF-8
        ' bytes in hex without dashes.
        Assert.Equal(IO.Path.Combine(IO.Path.GetTempPath(), "6162645F" & BitConverter.ToString(Text.Encoding.UTF8.GetBytes(Environment.MachineName)).Replace("-", "")), AppConfig.WorkDirectory)
        Dim ip As String = SystemUtils.PrivateIP()
        If ip IsNot Nothing Then Assert.False(Net.IPAddress.IsLoopback(Net.IPAddress.Parse(ip)))
        ' The file URI of an existing temp file counts as reachable, while nothing is expected to
        ' answer on port 1 of the loopback address.
        Assert.True(SystemUtils.IsUrlReachable(New Uri(IO.Path.GetTempFileName()).AbsoluteUri))
        Assert.False(SystemUtils.IsUrlReachable("http://127.0.0.1:1/"))
        Assert.Equal(Environment.UserName = "root", SystemUtils.IsAdminMode())
        Assert.Equal(IntPtr.Size = 8, AppConfig.IsWindows64B)
        ' The probe path is the work directory, a backslash, the user name's bytes in hex and
        ' ".exe".
        Assert.Equal(AppConfig.WorkDirectory & "\" & BitConverter.ToString(Text.Encoding.UTF8.GetBytes(Environment.UserName)).Replace("-", "") & ".exe", AppConfig.ProbeExecutableReady)
    End Sub
End Class
