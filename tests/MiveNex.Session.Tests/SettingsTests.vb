''' <summary>Settings menu: service settings, report schedule, programs to start, message headers.</summary>
<Collection("session")>
Public Class SettingsTests
    ''' <summary>
    ''' The session fixture is shared by the whole collection, so config and database changes here
    ''' carry over to other tests.
    ''' </summary>
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    <Fact>
    Public Sub ServiceSettingsDefaultsAreWrittenOnOK()
        ' COMMPriority is cleared so that only the defaults can supply it; the test later expects
        ' TCP/IP|DialUp|SMS.
        SetConfig("COMMPriority", "")
        ' The GSM rate is captured inside the lambda because the first combo item is chosen
        ' whatever its text. It is compared with the saved Baudrate after OK.
        Dim gsmRate As String = Nothing
        Try
            Open("tsmnuServiceSettings_Click", "frmSettingServices",
                Sub(frm)
                    ' btnDefaults_Click fills in the defaults asserted below. The generic address
                    ' is typed in afterwards as 127.0.0.1.
                    Raise(frm, "btnDefaults_Click")
                    Ctl(Of TextBox)(frm, "txtip").Text = "127.0.0.1"
                    ' The GSM modem tab has no defaults: its rate and data bits are chosen.
                    Ctl(Of ComboBox)(frm, "cboRate").SelectedIndex = 0
                    Ctl(Of ComboBox)(frm, "cboDataBits").SelectedIndex = 0
                    gsmRate = CStr(Ctl(Of ComboBox)(frm, "cboRate").SelectedItem)
                    ' The protocol's data folder: Xaria's form for that protocol, Datawell's for another.
                    For Each p In {"6 Degrean Xaria|frmDegreanXaria|txtXariaPath|/data/xaria/", "1 Theodor Fredrich|frmDatawell|txtDatawellPath|/data/buoy/"}
                        ' Each entry reads protocol item|form|path box|folder. Choosing the
                        ' protocol and pressing btnxaria_Click opens that protocol's form, and its
                        ' btnGenerate_Click carries the folder into GDP_OBSV_PATH or
                        ' BUOY-DATAFOLDER.
                        Dim part() As String = p.Split("|"c)
                        Ctl(Of ComboBox)(frm, "cmbProtocolID").SelectedItem = part(0)
                        Raise(frm, "btnxaria_Click")
                        Ctl(Of TextBox)(DefaultForm(part(1)), part(2)).Text = part(3)
                        Raise(DefaultForm(part(1)), "btnGenerate_Click")
                    Next
                    ' btnOK_Click writes the settings. Nothing is checked until Open has closed
                    ' the form.
                    Raise(frm, "btnOK_Click")
                End Sub)
            Assert.Equal(gsmRate, GetConfig("Baudrate", "GSM"))
            Assert.Equal("/data/xaria/", GetConfig("GDP_OBSV_PATH"))
            Assert.Equal("/data/buoy/", GetConfig("BUOY-DATAFOLDER"))
            ' The connection string and logging path come from the defaults and replace the
            ' fixture's values, which is why the Finally below restores them.
            Assert.Equal("Data Source=.;Initial Catalog=ICSDB;User ID=sa;Password=admin11", GetConfig("ICSDBConnectionString"))
            Assert.Equal("c:\Life-Log\", GetConfig("LoggingPath"))
            Assert.Equal("D:\Logs\", GetConfig("LocalLogs"))
            Assert.Equal("c:\", GetConfig("NEWPRODUCTSPATH"))
            Assert.Equal("5000", GetConfig("ServerPort"))
            Assert.Equal("40708", GetConfig("ftpUser"))
            Assert.Equal("/Logs/", GetConfig("ftpAliasName"))
            Assert.Equal("50", GetConfig("CreateReport"))
            Assert.Equal("True", CStr(GetConfig("AWSPatch001-ChangeID")))
            ' The first route of the default priority list (TCP/IP) takes the generic address.
            Assert.Equal("TCP/IP|DialUp|SMS", GetConfig("COMMPriority"))
            Assert.Equal("127.0.0.1", GetConfig("serverIP"))
            ' Saving also writes the address into the IP column of the fixture's station, 40754.
            Assert.Equal("127.0.0.1", F.Db.Execute("SELECT IP FROM tblStations WHERE WMOCODE = 40754").Rows(0)(0))
        Finally
            ' This restores the session database and the temp log folder so that later tests keep
            ' working against the fixture.
            SetConfig("ICSDBConnectionString", F.Db.ConnectionString)
            SetConfig("LoggingPath", F.Dir & "/")
        End Try
    End Sub

    <Fact>
    Public Sub TheFtpAccountEditedOnTheDialUpTabIsSaved()
        ' Known values are set beforehand so that the assertions can only pass if the edited
        ' dial-up boxes reached the config.
        SetConfig("ftpUser", "aws")
        SetConfig("ftpPassword", "secret")
        Try
            Open("tsmnuServiceSettings_Click", "frmSettingServices",
                Sub(frm)
                    Ctl(Of TextBox)(frm, "txtUserFTP").Text = "dialuser"
                    Ctl(Of TextBox)(frm, "txtPassword").Text = "dialpass"
                    ' Only the two dial-up FTP boxes change; pressing OK must still save them.
                    Raise(frm, "btnOK_Click")
                End Sub)
            Assert.Equal("dialuser", GetConfig("ftpUser"))
            Assert.Equal("dialpass", GetConfig("ftpPassword"))
        Finally
            ' The same restore as the test above, so that later tests keep the session database
            ' and log folder.
            SetConfig("ICSDBConnectionString", F.Db.ConnectionString)
            SetConfig("LoggingPath", F.Dir & "/")
        End Try
    End Sub

    <Fact>
    Public Sub PickingADataFolderEnablesSave()
        ' Each data-folder form is shown as its default instance. Button1_Click opens a folder
        ' chooser, which the driver confirms with OK, and a chosen folder must enable btnSave. The
        ' form name in the assert identifies which form failed.
        For Each name As String In {"frmDegreanXaria", "frmDatawell"}
            Dim frm As Form = DefaultForm(name)
            frm.Show()
            Pump()
            ' Disposing the driver straight after the click stops its timers and disposes the
            ' dialogs it answered.
            Using driver As New DialogDriver
                driver.On("DialogForm", Sub(dlg) dlg.DialogResult = DialogResult.OK)
                Raise(frm, "Button1_Click")
            End Using
            Assert.True(Ctl(Of Button)(frm, "btnSave").Enabled, name)
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub ReportScheduleIsStoredAsHourPatterns()
        Open("mnuSubSettingStandard_Click", "frmsettingTolid",
             Sub(frm)
                 ' Hour boxes are checked and unchecked explicitly, so the stored patterns do not
                 ' depend on the form's starting state. Button2_Click saves them.
                 For Each c As String In {"chbxMetarAutomatic00", "chbxMetarAutomatic13", "chbxSynopAutomatic09", "chbxMinMaxAutomatic"}
                     Ctl(Of CheckBox)(frm, c).Checked = True
                 Next
                 For Each c As String In {"chbxMetarAutomatic01", "chbxSynopAutomatic00", "chbxClimatAutomatic"}
                     Ctl(Of CheckBox)(frm, c).Checked = False
                 Next
                 Raise(frm, "Button2_Click")
             End Sub)
        ' The METAR schedule is 24 characters, one per hour, with 1 for a checked box. Hour 00
        ' gives index 0 = '1', hour 01 gives index 1 = '0' and hour 13 gives index 13 = '1'.
        Dim metar As String = CStr(GetConfig("chbxMetarAutomatic"))
        Assert.Equal(24, metar.Length)
        Assert.Equal("1"c, metar(0))
        Assert.Equal("0"c, metar(1))
        Assert.Equal("1"c, metar(13))
        ' The SYNOP schedule is 8 characters, one per three-hour slot. Box 09 therefore lands at
        ' index 9 / 3 = 3, and box 00 at index 0.
        Dim synop As String = CStr(GetConfig("chbxSynopAutomatic"))
        Assert.Equal(8, synop.Length)
        Assert.Equal("0"c, synop(0))
        Assert.Equal("1"c, synop(3))
        ' The single-box options are stored as the strings True and False.
        Assert.Equal("True", CStr(GetConfig("chbxMinMaxAutomatic")))
        Assert.Equal("False", CStr(GetConfig("chbxClimatAutomatic")))
    End Sub

    <Fact>
    Public Sub ProgramsToStartAreStoredAsAList()
        ' EXEName puts a "|" before each path, so this value holds one program. The list must show
        ' it without the separator.
        SetConfig("EXEName", "|/opt/a.exe")
        Using driver As New DialogDriver
            ' The confirmation is answered Yes, the success message closed.
            driver.Answer(DialogResult.Yes)
            Dim frm As Form = Nothing
            Raise(DefaultForm("frmMain"), "tsmnuExe_Click")
            Pump()
            ' The default instance that tsmnuExe_Click showed.
            frm = DefaultForm("frmImportantEXE")
            Dim list As ListBox = Ctl(Of ListBox)(frm, "List")
            Assert.Equal(New Object() {"/opt/a.exe"}, list.Items.Cast(Of Object).ToArray())
            Ctl(Of TextBox)(frm, "txtExe").Text = "/opt/b.exe"
            ' Button2_Click adds the typed path to the list, and Button1_Click saves after a
            ' confirmation that is answered Yes. The success text must then be among the captured
            ' message-box texts.
            Raise(frm, "Button2_Click")
            Raise(frm, "Button1_Click")
            Pump()
            Assert.Contains("عملیات با موفقیت به پایان رسید", driver.Texts)
            frm.Close()
        End Using
        ' The new path is appended with its own leading "|". EXEName is cleared afterwards so that
        ' the list does not carry into other tests.
        Assert.Equal("|/opt/a.exe|/opt/b.exe", GetConfig("EXEName"))
        SetConfig("EXEName", "")
    End Sub

    <Fact>
    Public Sub MessageHeadersResetToDefaultsAndSave()
        ' Non-default values are set first, so the form must load XX and the reset visibly changes
        ' what is saved.
        SetConfig("CountryMessageSM1", "XX")
        SetConfig("CountryMessageSA2", "99")
        Dim texts As List(Of String) = Nothing
        Using boxes As New MsgBoxCatcher
            Raise(DefaultForm("frmMain"), "tsmnuCommunicationMessageHeader_Click")
            Pump()
            Dim frm As Form = DefaultForm("frmCommunicationMSGHeader")
            Assert.Equal("XX", Ctl(Of TextBox)(frm, "txtmessage1").Text)
            ' Button3_Click resets the headers to their defaults and Button1_Click saves them. SM1
            ' becomes IR, SM2 becomes 40 and SA2 becomes 42.
            Raise(frm, "Button3_Click")
            Raise(frm, "Button1_Click")
            Pump(500)
            ' The texts are copied out before the catcher is disposed at End Using.
            texts = boxes.Texts
        End Using
        Assert.Contains("saved successfully", texts)
        Assert.Equal("IR", GetConfig("CountryMessageSM1"))
        Assert.Equal("40", GetConfig("CountryMessageSM2"))
        Assert.Equal("42", GetConfig("CountryMessageSA2"))
    End Sub
End Class

''' <summary>Settings ▸ Voice alarm (frmNewNotify): alarm definitions of the station.</summary>
<Collection("session")>
Public Class VoiceAlarmTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    <Fact>
    Public Sub AlarmIsAddedOnceListedAndDeleted()
        Dim texts As List(Of String) = Open("mnuSubVoiceAlarm_Click", "frmNewNotify",
            Sub(frm)
                ' The alarm type, channel and user together define one alarm; btnOk_Click adds it
                ' to the grid.
                Ctl(Of ComboBox)(frm, "cmbAlarmType").SelectedItem = "MetarAlarm"
                Ctl(Of ComboBox)(frm, "cmbAlarmVia").SelectedItem = "Voice"
                Ctl(Of ComboBox)(frm, "cmbUser").SelectedItem = "observer"
                Raise(frm, "btnOk_Click")
                Dim grid As DataGridView = Ctl(Of DataGridView)(frm, "DataGridView1")
                ' After one add, the grid holds one real row, not counting the new-row
                ' placeholder, and it carries the chosen name and user.
                Assert.Equal(1, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                Assert.Equal("MetarAlarm", grid.Rows(0).Cells("AlarmName").Value)
                Assert.Equal("observer", grid.Rows(0).Cells("UserName").Value)
                ' The same alarm again: the code's own refusal.
                Raise(frm, "btnOk_Click")
                ' The second press must add no row and must show message _0054, whose text is
                ' checked after Open returns.
                Pump(500)
                ' btnDelete_Click acts on the current cell's row, so row 0 is selected first;
                ' afterwards the grid must be empty.
                grid.CurrentCell = grid.Rows(0).Cells(0)
                Raise(frm, "btnDelete_Click")
                Assert.Equal(0, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            End Sub)
        ' Msg reads code _0054's text in the language the fixture configures, which makes it
        ' comparable with the captured box text.
        Assert.Contains(Msg("_0054"), texts)
    End Sub
End Class
