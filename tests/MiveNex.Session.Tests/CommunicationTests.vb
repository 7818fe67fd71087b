''' <summary>Sent-report lists, file-transfer list and the unsent-report count.</summary>
<Collection("session")>
Public Class CommunicationTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>
    ''' Sets the form's range from one day before now to one day after. Every row these tests insert
    ''' is stamped one or two hours before now, so it falls inside.
    ''' </summary>
    Private Shared Sub Range(ByVal frm As Form)
        Ctl(Of DateTimePicker)(frm, "DateTimePicker1").Value = Now.AddDays(-1)
        Ctl(Of DateTimePicker)(frm, "DateTimePicker2").Value = Now.AddDays(1)
    End Sub

    ''' <summary>
    ''' Assumes DataGridView1 is bound directly to a DataTable; CType throws if the source is of any
    ''' other type.
    ''' </summary>
    Private Shared Function Grid(ByVal frm As Form) As DataTable
        Return CType(Ctl(Of DataGridView)(frm, "DataGridView1").DataSource, DataTable)
    End Function

    <Fact>
    Public Sub SentStandardReportsAreListedByTypeAndObserver()
        ' Two hours back, in the text form that the inserts below splice into their SQL; all three
        ' reports get the same stamp.
        Dim t As String = Format(Now.AddHours(-2), "yyyy-MM-dd HH:mm:ss")
        ' Two reports sent to the switch (both flags 1) by different observers and of different
        ' types, so the user filter and the type filter each exclude one of them.
        F.Db.Execute("INSERT INTO tblReports (ReportID, WMOCode, UserName, ReportTypeName, ReportContent, ReportDateTime, SendingToSwitch, SentToSwitch) VALUES " &
                     "('r-metar', 40754, 'admin', 'METAR', 'METAR OIII 1', '" & t & "', 1, 1), ('r-synop', 40754, 'observer', 'SYNOP', 'AAXX 2', '" & t & "', 1, 1)")
        ' A separate insert because it also sets Auto. The two rows above leave Auto at the table
        ' default, and the final assertion expects them to be left out.
        F.Db.Execute("INSERT INTO tblReports (ReportID, WMOCode, UserName, ReportTypeName, ReportContent, ReportDateTime, SendingToSwitch, SentToSwitch, Auto) VALUES " &
                     "('r-auto', 40754, 'service', 'METAR', 'METAR OIII auto', '" & t & "', 1, 1, 1)")
        Open("mnuSubSentSynMet_Click", "frmSentSynMet",
             Sub(frm)
                 Range(frm)
                 ' Admin and METAR together: of the three reports only 'METAR OIII 1' matches
                 ' both, since the SYNOP is the observer's and the automatic METAR belongs to
                 ' 'service'.
                 Ctl(Of ComboBox)(frm, "ComboBox1").SelectedItem = "admin"
                 Ctl(Of CheckBox)(frm, "chbxMetar").Checked = True
                 Raise(frm, "Button6_Click")
                 Assert.Equal(New Object() {"METAR OIII 1"}, Grid(frm).AsEnumerable().Select(Function(r) r("ReportContent")).ToArray())
                 ' Every observer: the SYNOP the other user sent.
                 Ctl(Of CheckBox)(frm, "chbxAll").Checked = True
                 Ctl(Of CheckBox)(frm, "chbxSynop").Checked = True
                 Raise(frm, "Button6_Click")
                 ' Only the SYNOP is expected, even though chbxMetar was checked earlier and never
                 ' cleared here.
                 Assert.Equal(New Object() {"AAXX 2"}, Grid(frm).AsEnumerable().Select(Function(r) r("ReportContent")).ToArray())
                 ' Clicking the first cell of row 0 shows that row's full report text in TextBox1.
                 Raise(frm, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(0, 0))
                 Assert.Equal("AAXX 2", Ctl(Of TextBox)(frm, "TextBox1").Text)
                 ' Automatic: the reports the services made, whatever the other filters say.
                 Ctl(Of CheckBox)(frm, "chbxAuto").Checked = True
                 ' Checking chbxAuto must by itself clear the SYNOP choice and disable the user
                 ' list, before any search runs.
                 Assert.False(Ctl(Of CheckBox)(frm, "chbxSynop").Checked OrElse Ctl(Of ComboBox)(frm, "ComboBox1").Enabled)
                 Raise(frm, "Button6_Click")
                 ' Only the Auto = 1 row comes back, although it is a METAR by 'service' that the
                 ' earlier filters excluded.
                 Assert.Equal(New Object() {"METAR OIII auto"}, Grid(frm).AsEnumerable().Select(Function(r) r("ReportContent")).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub ReportsSentViaTheSimpleEditorAreListed()
        ' Simple-editor reports are kept in tblMiscellaneous, which has its own column names for
        ' content and time.
        Dim t As String = Format(Now.AddHours(-1), "yyyy-MM-dd HH:mm:ss")
        F.Db.Execute("INSERT INTO tblMiscellaneous (dt, WMOCode, Username, ReportTypeName, MiscellaneousContent, MiscellaneousDateTime) VALUES " &
                     "('d1', 40754, 'observer', 'METAR', 'free metar', '" & t & "')")
        Open("mnusubReportViaSimpleEditor_Click", "frmSentSynMetViaSimpleEditor",
             Sub(frm)
                 Range(frm)
                 Ctl(Of CheckBox)(frm, "chbxAll").Checked = True
                 Ctl(Of CheckBox)(frm, "chbxMetar").Checked = True
                 Raise(frm, "Button6_Click")
                 ' The observer's report appears with chbxAll checked; the grid column here is
                 ' MiscellaneousContent, not ReportContent.
                 Assert.Equal(New Object() {"free metar"}, Grid(frm).AsEnumerable().Select(Function(r) r("MiscellaneousContent")).ToArray())
                 Raise(frm, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(0, 0))
                 Assert.Equal("free metar", Ctl(Of TextBox)(frm, "TextBox1").Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub FileTransfersAreListedByType()
        Dim t As String = Format(Now.AddHours(-1), "yyyy-MM-dd HH:mm:ss")
        ' Two logged transfers with different FileType values: the BUFR box must keep a.bufr and
        ' drop the LOGS file.
        F.Db.Execute("INSERT INTO tblSendAndReceiveLogs (GenFileID, FileNameAndAddress, LogDateTime, FileSize, WMOCODE, FileType) VALUES " &
                     "('g1', '/logs/a.bufr', '" & t & "', 120, 40754, 'BUFR'), ('g2', '/logs/b.txt', '" & t & "', 80, 40754, 'LOGS')")
        Open("mnuSubSendAndRecived_Click", "frmSendAndReceiveLogs",
             Sub(frm)
                 Range(frm)
                 Ctl(Of CheckBox)(frm, "chbxBufr").Checked = True
                 Raise(frm, "Button6_Click")
                 Assert.Equal(New Object() {"/logs/a.bufr"}, Grid(frm).AsEnumerable().Select(Function(r) r("FileNameAndAddress")).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub UnsentReportsAreCounted()
        Dim t As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        ' u1 and u2 are queued for the switch (SendingToSwitch 1) but not sent (SentToSwitch 0),
        ' while u3 is not queued at all, so the expected count is 2. Rows from the other tests
        ' here all have SentToSwitch 1.
        F.Db.Execute("INSERT INTO tblReports (ReportID, WMOCode, UserName, ReportTypeName, ReportContent, ReportDateTime, SendingToSwitch, SentToSwitch) VALUES " &
                     "('u1', 40754, 'admin', 'METAR', 'x', '" & t & "', 1, 0), ('u2', 40754, 'admin', 'SYNOP', 'y', '" & t & "', 1, 0), ('u3', 40754, 'admin', 'SPECI', 'z', '" & t & "', 0, 0)")
        ' Disconnecting recomputes NotSentReportCount, and the stored value is compared as a
        ' string.
        Raise(DefaultForm("frmMain"), "tsDisconnenct_Click")
        Assert.Equal("2", CStr(GetConfig("NotSentReportCount")))
        ' Removes the three rows so that their queued, unsent state does not change counts in
        ' later tests of the shared session collection.
        F.Db.Execute("DELETE FROM tblReports WHERE ReportID IN ('u1', 'u2', 'u3')")
    End Sub
End Class

''' <summary>System ▸ Communication platform (frmCommunication): channel priority and manual channel.</summary>
<Collection("session")>
Public Class CommunicationPlatformTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    <Fact>
    Public Sub PriorityListAndManualChannelAreStored()
        ' Known server addresses as one pipe-separated string with a trailing separator; the
        ' manual window offers them in cmbxallIP.
        SetConfig("AllIP", "127.0.0.1|127.0.0.2|")
        SetConfig("ServerIP", "127.0.0.1")
        ' The list returned by Open is checked at the end for the completion message, after the
        ' callbacks below have handled the schedule and manual windows.
        Dim texts As List(Of String) = Open("mnuSubCommunication_Click", "frmCommunication",
            Sub(frm)
                Raise(frm, "btnSchedule_Click")
                Raise(frm, "btnManual_Click")
                Raise(frm, "btnClose_Click")
            End Sub, setup:=Sub(d)
                                d.Answer(DialogResult.Yes)
                                d.On("frmScheduleCommunication", Sub(s)
                                                                     ' The priority window must already list LAN. DialUp
                                                                     ' is then typed in and both buttons are pressed,
                                                                     ' after which tblTypesOfCommunication must hold
                                                                     ' exactly one DialUp row.
                                                                     Dim list As ListBox = Ctl(Of ListBox)(s, "List")
                                                                     Assert.Contains("LAN", list.Items.Cast(Of Object).Select(Function(x) x.ToString))
                                                                     Ctl(Of ComboBox)(s, "cboComunication").Text = "DialUp"
                                                                     Raise(s, "Button2_Click")
                                                                     Raise(s, "Button1_Click")
                                                                     s.Close()
                                                                 End Sub)
                                d.On("frmMannualComunicationselect", Sub(m)
                                                                         Assert.Equal("127.0.0.1", Ctl(Of ComboBox)(m, "cmbxallIP").SelectedItem)
                                                                         Ctl(Of RadioButton)(m, "rbMain").Checked = True
                                                                         Ctl(Of ComboBox)(m, "cmbxallIP").SelectedItem = "127.0.0.2"
                                                                         Raise(m, "btnSave_Click")
                                                                     End Sub)
                            End Sub)
        Assert.Contains("عملیات با موفقیت به پایان رسید", texts)
        Assert.Equal(1, F.Db.Execute("SELECT TypeOfCommunicationID FROM tblTypesOfCommunication WHERE TypeOfCommunicationName = 'DialUp'").Rows.Count)
        Assert.Equal("127.0.0.2", GetConfig("ServerIP"))
        Assert.Equal("True", GetConfig("MainComunication"))
        Assert.Equal("False", GetConfig("DialUP"))
        SetConfig("ServerIP", "127.0.0.1")
    End Sub

    <Fact>
    Public Sub MainChannelWithoutAnAddressIsNotTakenAsSaved()
        SetConfig("AllIP", "127.0.0.1|127.0.0.2|")
        SetConfig("ServerIP", "127.0.0.9")
        SetConfig("MainComunication", "False")
        Dim closed As Boolean = False, closedBySave As Boolean = False
        Dim texts As List(Of String) = Open("mnuSubCommunication_Click", "frmCommunication",
            Sub(frm) Raise(frm, "btnManual_Click"),
            setup:=Sub(d) d.On("frmMannualComunicationselect", Sub(m)
                                                                  Ctl(Of RadioButton)(m, "rbMain").Checked = True
                                                                  ' Records any closing, so the flag read right after
                                                                  ' Save tells whether Save itself closed the window.
                                                                  AddHandler m.FormClosing, Sub(s, e) closed = True
                                                                  Raise(m, "btnSave_Click")
                                                                  closedBySave = closed
                                                                  m.Close()
                                                              End Sub))
        Assert.Contains(Msg("_0174"), texts)
        Assert.False(closedBySave)
        ' The False set above must survive the refused save.
        Assert.Equal("False", GetConfig("MainComunication"))
        SetConfig("ServerIP", "127.0.0.1")
    End Sub
End Class

''' <summary>Toolbar ▸ Dial (mduDialing over the dial-up stand-in).</summary>
<Collection("session")>
Public Class DialTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>
    ''' Reads a static field of the mduDialing module by name through reflection, whatever its
    ''' visibility; GetValue takes Nothing because there is no instance.
    ''' </summary>
    Private Shared Function Dialing(ByVal member As String) As Object
        Return GetType(frmLogIn).Assembly.GetType("MiveNex.mduDialing").GetField(member, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
    End Function

    <Fact>
    Public Sub DialCreatesTheEntryWritesTheScriptsAndSeesTheServer()
        ' The phone book goes into the fixture's folder and is named through RAS_PHONEBOOK; the
        ' test reads the entry back from that file.
        Dim book As String = Path.Combine(F.Dir, "rasphone.pbk")
        Environment.SetEnvironmentVariable("RAS_PHONEBOOK", book)
        SetConfig("ServerIP", "127.0.0.1")
        SetConfig("PhoneNum", "03133334444")
        SetConfig("cboDevices", "Standard Modem")
        SetConfig("ftpUser", "aws")
        SetConfig("ftpPassword", "secret")
        ' A nonzero unsent count before dialing; after the dial it is expected to be reset to 0.
        SetConfig("NotSentReportCount", 5)
        Dim connected As New Threading.ManualResetEvent(False)
        ' The Connected event signals the wait handle, so the test can block on it for up to 30
        ' seconds further down.
        AddHandler CType(Dialing("_dun"), AWS_DialUp_Service.CLS_DUN).Connected, Sub(s, e) connected.Set()
        Try
            Raise(DefaultForm("frmMain"), "tsDial_Click")
            Assert.Equal("0", CStr(GetConfig("NotSentReportCount")))
            Dim text As String = File.ReadAllText(book)
            Assert.Contains("[AWS_DialUp]", text)
            Assert.Contains("Device=Standard Modem", text)
            Assert.Contains("PhoneNumber=03133334444", text)
            Dim dir As String = Path.GetDirectoryName(GetType(frmLogIn).Assembly.Location)
            ' Both batch files are written next to the program assembly. Each calls rasdial on the
            ' AWS_DialUp entry, the dial one with the ftp user and password, and appends its
            ' output with >>.
            Assert.Contains("rasdial ""AWS_DialUp"" ""aws"" ""secret"" >> ", File.ReadAllText(Path.Combine(dir, "DUN-Dial.bat")))
            Assert.Contains("rasdial ""AWS_DialUp"" /DISCONNECT >> ", File.ReadAllText(Path.Combine(dir, "DUN-Disc.bat")))
            ' The server (ServerIP) answers: the link counts as up and is held for two minutes.
            Assert.True(connected.WaitOne(30000))
            Dim hold As Timers.Timer = CType(Dialing("_tmrWait2minutes"), Timers.Timer)
            Assert.True(hold.Enabled)
            ' 120000 ms is the two-minute hold.
            Assert.Equal(120000.0, hold.Interval)
        Finally
            ' Both timers are stopped whatever the outcome, so they cannot fire during later
            ' tests.
            CType(Dialing("_tmrWait2minutes"), Timers.Timer).Enabled = False
            CType(Dialing("_tmrDialUp"), Timers.Timer).Enabled = False
        End Try
    End Sub
End Class
