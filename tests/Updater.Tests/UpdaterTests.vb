''' <summary>
''' 009 Luncher through its own form handlers, against the update stand-in (stubs/UpdateServer) on the
''' port this assembly's config names. Every test starts from empty Versions/UpdateStatus keys.
''' </summary>
Public Class UpdaterTests
    Implements IDisposable

    ''' <summary>
    ''' The update server is started on this port, and UpdateServer is set to it below.
    ''' </summary>
    Private Const Port As Integer = 18085
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "updtest_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly AppDir As String = Path.GetDirectoryName(GetType(Luncher.Updater).Assembly.Location)

    ''' <summary>
    ''' Removes the Versions and UpdateStatus subkeys and LastUpdateTime; the False arguments make a
    ''' missing key or value no error.
    ''' </summary>
    Public Sub New()
        For Each k As String In {"Versions", "UpdateStatus"}
            Registry.LocalMachine.DeleteSubKeyTree(TestRegistry.ConfigKey & "\" & k, False)
        Next
        Registry.LocalMachine.CreateSubKey(TestRegistry.ConfigKey).DeleteValue("LastUpdateTime", False)
        Directory.CreateDirectory(Work)
        Directory.CreateDirectory(Path.Combine(AppDir, "AWSDownload"))
        Directory.CreateDirectory(Path.Combine(AppDir, "log"))
        ' Luncher.exe.config sets UpdateServer; Mono reads no applicationSettings in a test's AppDomain
        Dim settings As Type = GetType(Luncher.Updater).Assembly.GetType("Luncher.My.MySettings")
        ' My.MySettings lives in the Luncher assembly, so it is found by reflection and its
        ' UpdateServer entry is set through the ApplicationSettingsBase indexer.
        CType(settings.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)("UpdateServer") = "http://127.0.0.1:" & Port & "/"
        ' Mono's web client resumes a SOAP call on the thread's WinForms context, which the test's thread,
        ' blocked in that call, never pumps: the call then hangs until its timeout
        WindowsFormsSynchronizationContext.AutoInstall = False
        ' Also clears any context already installed on this thread.
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Work, True)
        Catch
        End Try
    End Sub

    ''' <summary>Puts a file into the stand-in's package folder as Title/Version/File.</summary>
    Private Function AddPackage(ByVal Title As String, ByVal Version As String, ByVal File As String, ByVal Source As String) As String
        ' The layout is Work/packages/Title/Version/File; the packages root is returned and passed
        ' to UpdateServer.Server.
        Dim d As String = Path.Combine(Work, "packages", Title, Version)
        Directory.CreateDirectory(d)
        IO.File.Copy(Source, Path.Combine(d, File))
        Return Path.Combine(Work, "packages")
    End Function

    Private Function Folder(ByVal Name As String) As String
        Dim d As String = Path.Combine(Work, Name)
        Directory.CreateDirectory(d)
        ' A trailing '/' because the registry values and file checks append names directly, such
        ' as aws & "AWS Plus.exe".
        Return d & "/"
    End Function

    Private Shared Function Cell(ByVal f As Luncher.Updater, ByVal Row As Integer, ByVal Col As String) As String
        ' Find searches nested controls for the DGRD grid; the cell is read by row index and
        ' column name.
        Return CStr(CType(f.Controls.Find("DGRD", True)(0), DataGridView).Rows(Row).Cells(Col).Value)
    End Function

    Private Shared Function RowOf(ByVal f As Luncher.Updater, ByVal Program As String) As Integer
        Dim g As DataGridView = CType(f.Controls.Find("DGRD", True)(0), DataGridView)
        For i As Integer = 0 To g.Rows.Count - 1
            ' Returns -1 when no row has that ProgramName.
            If CStr(g.Rows(i).Cells("ProgramName").Value) = Program Then Return i
        Next
        Return -1
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal Name As String)
        ' PerformClick runs the button's Click handler synchronously on this thread.
        CType(f.Controls.Find(Name, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Open_ShowsLastUpdateStatus()
        ' The UpdateStatus value is installed|latest|status, and each part fills its own grid
        ' column.
        TestRegistry.SetConfig("AWS_Main_Service.exe", "2.0.0|2.0.1|2020/01/02 03:04", "UpdateStatus")
        Using f As New Luncher.Updater
            f.Show()
            ' Pumps pending messages so the grid is filled before it is read.
            Application.DoEvents()
            Dim r As Integer = RowOf(f, "AWS_Main_Service.exe")
            Assert.Equal("2.0.0", Cell(f, r, "InstalledVersion"))
            Assert.Equal("2.0.1", Cell(f, r, "LastVersion"))
            Assert.Equal("2020/01/02 03:04", Cell(f, r, "UpdateStatus"))
        End Using
    End Sub

    <Fact>
    Public Sub Browse_Save_WritesProgramFolders()
        Using f As New Luncher.frmBrowse
            f.Show()
            f.Controls.Find("txtaws", True)(0).Text = "/opt/aws"
            ' Versions values are version|folder.
            f.Controls.Find("txtMain", True)(0).Text = "1.0|/opt/main\"
            Click(f, "Button10")
        End Using
        ' AWS Plus.exe is saved with an empty version and a backslash appended to the typed
        ' folder.
        Assert.Equal("|/opt/aws\", TestRegistry.GetConfig("AWS Plus.exe", "Versions"))
        Assert.Equal("1.0|/opt/main\", TestRegistry.GetConfig("AWS_Main_Service.exe", "Versions"))
        Assert.Equal("sp00|", TestRegistry.GetConfig("script", "Versions"))
    End Sub

    <Fact>
    Public Sub StartUpdate_CopiesNewerProgram_AndRecordsEachEntry()
        ' The test assembly's UpdateServer file is used as package content; only its arrival in
        ' the target folder is checked.
        Dim stub As String = GetType(UpdateServer.Server).Assembly.Location
        Dim zip As String = Path.Combine(Work, "main.zip")
        IO.File.WriteAllBytes(zip, Convert.FromBase64String(OneFileZip))
        ' Server version 93.0912.2 is newer than the installed 93.0912.1, so this program is
        ' updated.
        AddPackage("AWS Plus.exe", "93.0912.2", "AWS Plus.exe", stub)
        AddPackage("AWS_Main_Service.exe", "2.0.1", "AWS_Main_Service.zip", zip)
        ' The sender package's 1.0 equals the installed 1.0, so its status ends as Don't need
        ' Update.
        Dim pk As String = AddPackage("AWS_Sender_Service.exe", "1.0", "AWS_Sender_Service.exe", stub)
        Dim aws As String = Folder("aws")
        TestRegistry.SetConfig("AWS Plus.exe", "93.0912.1|" & aws, "Versions")
        TestRegistry.SetConfig("AWS_Main_Service.exe", "2.0.0|" & Folder("main"), "Versions")
        TestRegistry.SetConfig("AWS_Sender_Service.exe", "1.0|" & Folder("sender"), "Versions")
        TestRegistry.SetConfig("script", "sp00|", "Versions")
        ' The server is started first and disposed last; MsgBoxCatcher closes any message box the
        ' update shows so Button1's handler does not block.
        Using srv As New UpdateServer.Server(pk, Port), box As New MsgBoxCatcher, f As New Luncher.Updater
            f.Show()
            Click(f, "Button1")
            ' the program: downloaded, copied into its folder, started again; LastUpdateTime set
            Assert.True(IO.File.Exists(aws & "AWS Plus.exe"))
            Dim r As Integer = RowOf(f, "AWS Plus.exe")
            ' The stamp written to LastUpdateTime appears in the grid and as the third field of
            ' UpdateStatus.
            Dim stamp As String = CStr(TestRegistry.GetConfig("LastUpdateTime"))
            Assert.Equal(stamp, Cell(f, r, "UpdateStatus"))
            Assert.Equal("93.0912.1|93.0912.2|" & stamp, TestRegistry.GetConfig("AWS Plus.exe", "UpdateStatus"))
            ' a service that isn't installed here: its zip is unpacked into its folder; no service to start again
            Assert.Equal("hello" & vbLf, IO.File.ReadAllText(Folder("main") & "a.txt"))
            Assert.Equal("could not start service", Cell(f, RowOf(f, "AWS_Main_Service.exe"), "UpdateStatus"))
            Assert.Equal("Don't need Update.", Cell(f, RowOf(f, "AWS_Sender_Service.exe"), "UpdateStatus"))
            ' lblWait reports that every step ran.
            Assert.Equal("steps finished.", f.Controls.Find("lblWait", True)(0).Text)
            Assert.DoesNotContain("Access to the server is not Possible.", box.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub StartUpdate_RunsScriptPackage_AndKeepsVersionOfFailedDownload()
        Dim sql As String = Path.Combine(Work, "sp01.sql")
        IO.File.WriteAllText(sql, "CREATE TABLE tblUpdScript (ID int)" & vbCrLf & "GO" & vbCrLf & "INSERT INTO tblUpdScript (ID) VALUES (7)" & vbCrLf & "GO" & vbCrLf)
        AddPackage("script", "sp01", "sp01.sql", sql)
        ' the server links a file it doesn't serve: the download fails
        Dim pk As String = AddPackage("AWS_Sender_Service.exe", "1.1", "AWS#Sender.exe", sql)
        TestRegistry.SetConfig("AWS Plus.exe", "9|" & Folder("aws"), "Versions")
        TestRegistry.SetConfig("AWS_Sender_Service.exe", "1.0|" & Folder("sender"), "Versions")
        TestRegistry.SetConfig("script", "sp00|", "Versions")
        Using db = SqlStandIn.Start(), srv As New UpdateServer.Server(pk, Port), box As New MsgBoxCatcher, f As New Luncher.Updater
            ' Set only once the database process runs, because its port is chosen at start.
            TestRegistry.SetConfig("ICSDBConnectionString", db.ConnectionString)
            f.Show()
            Click(f, "Button1")
            Assert.DoesNotContain("Access to the server is not Possible.", box.Texts)
            Assert.Equal(7, db.Execute("SELECT ID FROM tblUpdScript").Rows(0)("ID"))
            Assert.Equal("sp01.sql|", TestRegistry.GetConfig("script", "Versions"))
            ' The script's UpdateStatus is old|new|status, with the new version stored without
            ' .sql.
            Assert.Equal("sp00|sp01|script read", TestRegistry.GetConfig("script", "UpdateStatus"))
            Assert.Equal("Download Error 5", Cell(f, RowOf(f, "AWS_Sender_Service.exe"), "UpdateStatus"))
            ' The failed download leaves the installed 1.0 in Versions.
            Assert.Equal("1.0|" & Folder("sender"), TestRegistry.GetConfig("AWS_Sender_Service.exe", "Versions"))
        End Using
    End Sub

    <Fact>
    Public Sub StartUpdate_ServiceDown_ShowsAccessMessage()
        ' No UpdateServer.Server is started, so nothing listens on the port.
        TestRegistry.SetConfig("AWS Plus.exe", "93.0912.1|" & Folder("aws"), "Versions")
        TestRegistry.SetConfig("script", "sp00|", "Versions")
        Using box As New MsgBoxCatcher, f As New Luncher.Updater
            f.Show()
            Click(f, "Button1")
            Assert.Contains("Access to the server is not Possible.", box.Texts)
            Assert.Equal("Don't need Update.", Cell(f, RowOf(f, "AWS Plus.exe"), "UpdateStatus"))
        End Using
        ' LastUpdateTime stays unset when the server could not be reached.
        Assert.Null(TestRegistry.GetConfig("LastUpdateTime"))
    End Sub

    <Fact>
    Public Sub NeedToUpdate_ComparesInstalledWithServerVersion()
        Dim pk As String = AddPackage("AWS Plus.exe", "93.0912.2", "AWS Plus.exe", GetType(UpdateServer.Server).Assembly.Location)
        Using srv As New UpdateServer.Server(pk, Port), f As New Luncher.Updater
            ' The server holds 93.0912.2: an empty installed version and 93.0912.1 need the
            ' update, while an equal version and 93.0913.0 do not.
            Assert.True(f.NeedToUpdate("AWS Plus.exe", ""))
            Assert.True(f.NeedToUpdate("AWS Plus.exe", "93.0912.1"))
            Assert.False(f.NeedToUpdate("AWS Plus.exe", "93.0912.2"))
            Assert.False(f.NeedToUpdate("AWS Plus.exe", "93.0913.0"))
            ' an unknown program: the server has no version, nothing to do
            Assert.False(f.NeedToUpdate("Other.exe", "1.0"))
        End Using
    End Sub

    ' a zip holding one file, a.txt ("hello")
    Private Const OneFileZip As String = "UEsDBBQAAAAAAAAAIVAgMDo2BgAAAAYAAAAFAAAAYS50eHRoZWxsbwpQSwECFAMUAAAAAAAAACFQIDA6NgYAAAAGAAAABQAAAAAAAAAAAAAAgAEAAAAAYS50eHRQSwUGAAAAAAEAAQAzAAAAKQAAAAAA"
End Class
