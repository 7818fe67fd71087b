''' <summary>System and Help menus: station type, language, about, connection test.</summary>
<Collection("session")>
Public Class ProgramTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>
    ''' Reads a static string property of a generated resource class by name, whatever its
    ''' visibility, so the expected label text follows the resources.
    ''' </summary>
    Private Shared Function Resource(ByVal cls As String, ByVal name As String) As String
        Dim t As Type = GetType(frmLogIn).Assembly.GetType("MiveNex.My.Resources." & cls)
        Return CStr(t.GetProperty(name, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing))
    End Function

    <Fact>
    Public Sub StationTypeChoiceIsSavedForTheNextStart()
        Try
            Dim texts As List(Of String) = Open("mnuSubStart_Click", "frmStartButton",
                Sub(frm)
                    ' rbKhokar is the default choice; checking rbSonati must uncheck it, as radio
                    ' buttons in one container do.
                    Assert.True(Ctl(Of RadioButton)(frm, "rbKhokar").Checked)
                    Ctl(Of RadioButton)(frm, "rbSonati").Checked = True
                    Assert.False(Ctl(Of RadioButton)(frm, "rbKhokar").Checked)
                    Ctl(Of CheckBox)(frm, "chbxAlways").Checked = True
                    Raise(frm, "Button1_Click")
                End Sub)
            ' After Button1, message _0560 is shown and the choices are stored as the strings True
            ' and False.
            Assert.Contains(Msg("_0560"), texts)
            Assert.Equal("True", CStr(GetConfig("rbSonati")))
            Assert.Equal("False", CStr(GetConfig("rbKhokar")))
            Assert.Equal("True", CStr(GetConfig("chbxAlways")))
        Finally
            ' Restores the defaults, Khokar on and nothing remembered, whatever the outcome.
            SetConfig("rbKhokar", "True")
            SetConfig("rbSonati", "False")
            SetConfig("chbxAlways", "False")
        End Try
    End Sub

    <Fact>
    Public Sub LanguageChoiceIsStored()
        ' Cleared first, so that the stored value afterwards can only come from the OK button.
        SetConfig("language", "")
        Try
            Dim texts As List(Of String) = Open("mnuSubLanguage_Click", "frmLanguageMnu",
                Sub(frm)
                    Ctl(Of ComboBox)(frm, "cboLang").SelectedItem = "فارسی"
                    Raise(frm, "btnOk_Click")
                End Sub)
            ' The expected confirmation is message _0053, looked up for English through the
            ' module's GetMsgByCode_Lang, which is called by name.
            Assert.Contains(CStr(CallModule("mdlMSGBox", "GetMsgByCode_Lang", "_0053", "English")), texts)
            Assert.Equal("فارسی", GetConfig("language"))
        Finally
            ' Puts back the language value that the other tests run with.
            SetConfig("language", "فارسی")
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsAndInitialisesTheContactValues()
        ' An empty website next to a set phone: the About window must show the phone and fill in
        ' the default website, which is then stored in config.
        SetConfig("WEBSITE", "")
        SetConfig("PHONE", "+98 31 1234")
        Open("mnuSubAboutSystem_Click", "frmSystem",
             Sub(frm)
                 Assert.Equal("+98 31 1234", Ctl(Of Label)(frm, "lblPhone").Text)
                 Assert.Equal("http://www.weatherstation.example", Ctl(Of LinkLabel)(frm, "lnklblWebSite").Text)
             End Sub)
        Assert.Equal("http://www.weatherstation.example", GetConfig("WEBSITE"))
    End Sub

    <Fact>
    Public Sub ConnectionTestReachesTheServer()
        SetConfig("ServerIP", "127.0.0.1")
        ' The form's pictures are read relative to the program's folder, as when it is started there.
        Dim cwd As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(frmLogIn).Assembly.Location)
        Try
            Open("mnusubConnection_Click", "frmCheckConnection",
                 Sub(frm)
                     ' The label joins the resource text Label3_1, a space and the ServerIP.
                     Assert.Equal(Resource("RsrcfrmCheckConnectionFarsi", "Label3_1") & " 127.0.0.1", Ctl(Of Label)(frm, "Label3").Text)
                 End Sub)
        Finally
            ' The current directory is process-wide, so it is restored for the tests that follow.
            Environment.CurrentDirectory = cwd
        End Try
    End Sub
End Class

''' <summary>Help ▸ Update: the updater (Luncher.exe beside the program) is started.</summary>
<Collection("session")>
Public Class UpdaterTests

    ''' <summary>Running updaters, known by their command line (Mono runs them as mono-sgen).</summary>
    Private Shared Function Updaters() As Process()
        ' Scans each process's /proc/<pid>/cmdline, which holds its NUL-separated arguments on
        ' Linux. A substring match finds Luncher.exe even when the process itself is mono-sgen.
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Return File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("Luncher.exe")
                                                Catch ex As Exception
                                                    Return False
                                                End Try
                                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub UpdateStartsTheUpdater()
        ' Updaters already running are recorded, so only one started by this test counts.
        Dim before As Integer() = Updaters().Select(Function(p) p.Id).ToArray()
        Dim texts As New List(Of String)
        Using boxes As New MsgBoxCatcher
            Raise(DefaultForm("frmMain"), "بروزرسانیToolStripMenuItem_Click")
            Pump(500)
            texts.AddRange(boxes.Texts)
        End Using
        Dim started As Process() = {}
        Dim until As DateTime = Now.AddSeconds(20)
        ' Polls every 200 ms for a new updater and gives up after 20 seconds with an empty result.
        Do
            started = Updaters().Where(Function(p) Not before.Contains(p.Id)).ToArray()
            If started.Length > 0 OrElse Now > until Then Exit Do
            Threading.Thread.Sleep(200)
        Loop
        ' The updater is up (its window open), not ended by an error at its start.
        Threading.Thread.Sleep(5000)
        ' Exactly one new updater must still be running after the five-second wait.
        Dim running As Boolean = started.Length = 1 AndAlso Not started(0).HasExited
        ' Every new updater is killed before the assertions, so a failure does not leave one
        ' running.
        For Each p As Process In started
            If Not p.HasExited Then p.Kill()
        Next
        ' No message box may appear while the update starts.
        Assert.Empty(texts)
        Assert.True(running)
    End Sub
End Class

''' <summary>A second copy of the program refuses to start (frmStart) while the first runs.</summary>
<Collection("session")>
Public Class SecondInstanceTests

    Private Shared Function StartCopy() As Process
        ' The built Debug net48 executable in the repository, run under mono from its own folder;
        ' UseShellExecute False starts it directly.
        Dim exe As String = Path.Combine(RepoRoot(), "001_MiveNex", "src", "bin", "Debug", "net48", "MiveNex.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """")
        psi.UseShellExecute = False
        psi.WorkingDirectory = Path.GetDirectoryName(exe)
        Return Process.Start(psi)
    End Function

    Private Shared Function Copies() As Integer
        Return Process.GetProcesses().Count(Function(p)
                                                Try
                                                    ' Unlike Updaters, this splits the arguments on NUL
                                                    ' and compares file names exactly, so only a process
                                                    ' with an argument named MiveNex.exe counts.
                                                    Return File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(a) Path.GetFileName(a) = "MiveNex.exe")
                                                Catch ex As Exception
                                                    Return False
                                                End Try
                                            End Function)
    End Function

    <Fact>
    Public Sub SecondCopyStopsBeforeTheStationTypeWindow()
        ' frmStart records the program's version when it loads; the registry folder shows it.
        Dim versions As String = ConfigFile("Versions")
        If File.Exists(versions) Then File.Delete(versions)
        ' Any copy of the program counts, also one another run left: wait until none is running.
        Dim free As DateTime = Now.AddSeconds(90)
        ' Waits up to 90 seconds, polling every half second, for copies left by other runs to end.
        Do While Copies() > 0 AndAlso Now < free
            Threading.Thread.Sleep(500)
        Loop
        Assert.True(Copies() = 0, "Another copy of MiveNex.exe is running on this machine.")
        Dim first As Process = StartCopy()
        Dim second As Process = Nothing
        Try
            Dim until As DateTime = Now.AddSeconds(60)
            ' The Versions file appearing within 60 seconds shows that the first copy reached
            ' frmStart.
            Do Until File.Exists(versions) OrElse Now > until
                Threading.Thread.Sleep(250)
            Loop
            Assert.True(File.Exists(versions), "The first copy did not reach its station-type window.")
            Threading.Thread.Sleep(1000)
            ' Deleted again after a pause, so any record made by the second copy would be noticed.
            File.Delete(versions)
            second = StartCopy()
            Threading.Thread.Sleep(20000)
            ' The second copy waits on its message ("another instance is run.") and never records itself.
            Assert.False(File.Exists(versions))
            ' Still running after 20 seconds without a record, so it stopped at its message
            ' instead of exiting.
            Assert.False(second.HasExited)
        Finally
            ' Both copies are killed; second is Nothing when the test failed before starting it.
            For Each p As Process In {first, second}
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
            Next
        End Try
    End Sub
End Class
