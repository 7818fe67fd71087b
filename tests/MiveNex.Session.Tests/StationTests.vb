''' <summary>Settings ▸ Station (frmWMOCode with frmtasht and frmIw4Station).</summary>
<Collection("session")>
Public Class StationTests
    ''' <summary>
    ''' The fixture is supplied by xUnit for the "session" collection, so every class in that
    ''' collection shares its database and directory and runs one after another. Rows seeded here
    ''' stay in place for later tests.
    ''' </summary>
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>Selects a row of a code-table picker and presses its OK.</summary>
    Private Shared Sub Pick(ByVal frm As Form, ByVal row As Integer)
        Dim grid As DataGridView = Ctl(Of DataGridView)(frm, "DataGridView1")
        grid.CurrentCell = grid.Rows(row).Cells(0)
        Raise(frm, "Button1_Click")
    End Sub

    <Fact>
    Public Sub ChoosingAStationStoresItInTheRegistryDatabaseAndConfigFile()
        ' Station 40800 reaches its province only through a region. The join tblStations →
        ' tblRegions → tblProvinces is what must yield ProvinceName "Esfahan" below.
        F.Db.Execute("INSERT INTO tblProvinces (ProvinceID, ProvinceCode, ProvinceName) VALUES (110, 'OIFM', 'Esfahan')")
        F.Db.Execute("INSERT INTO tblRegions (RegionName, FK_ProvinceID) VALUES ('Center', 110)")
        F.Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID, FK_RegionID, Active) " &
                     "SELECT 40800, 'OIFM', 'Isfahan', '51.66', '32.51', 1550.4, 1, 1, RegionID, 0 FROM tblRegions WHERE RegionName = 'Center'")
        ' Every station is deactivated, not just the new one, so the Active check near the end can
        ' only pass if the dialog's OK sets it.
        F.Db.Execute("UPDATE tblStations SET Active = 0")
        ' Another run in this process may have left a station type; the form then keeps it.
        SetConfig("StationType", "")
        ' A failure inside a handler is stored here rather than thrown. It is rethrown once the
        ' Using block has disposed the catcher and driver.
        Dim errors As New List(Of Exception)
        Try
            Using boxes As New MsgBoxCatcher, driver As New DialogDriver
                ' Row 3 of the frmtasht picker and row 2 of the frmIw4Station picker are the
                ' choices whose stored results are checked below as TashtType "3" and Windunit
                ' "3".
                driver.On("frmtasht", Sub(t) Pick(t, 3))
                driver.On("frmIw4Station", Sub(w) Pick(w, 2))
                ' The handler opens the two pickers through their buttons before pressing OK. Each
                ' picker is answered by its own handler above as it appears.
                driver.On("frmWMOCode", Sub(frm)
                                            Try
                                                Dim combo As ComboBox = Ctl(Of ComboBox)(frm, "cboWMOCOde")
                                                combo.SelectedItem = "40800"
                                                Assert.Equal("Isfahan", Ctl(Of Label)(frm, "lblstationname").Text)
                                                Raise(frm, "btnTasht_Click")
                                                Raise(frm, "btnWind_Click")
                                                Ctl(Of TextBox)(frm, "txtHeightJive").Text = "1552"
                                                Ctl(Of ComboBox)(frm, "cmbActiveTime").SelectedIndex = 0
                                                Raise(frm, "btnOK_Click")
                                            Catch ex As Exception
                                                errors.Add(ex)
                                            End Try
                                            ' OK may already have closed and disposed the form.
                                            ' The form is closed only if it is still open, so the
                                            ' menu call at the end returns even after a failed
                                            ' step.
                                            If Not frm.IsDisposed Then frm.Close()
                                        End Sub)
                ' Only this menu call starts the dialogs. The handlers registered above run as
                ' each form of that name is shown.
                Raise(DefaultForm("frmMain"), "mnuSubStation_Click")
                ' Queued messages get 300 ms to run so the confirmation box is in boxes.Texts
                ' before it is checked.
                Pump(300)
                Assert.Contains(Msg("_0053"), boxes.Texts)
            End Using
            If errors.Count > 0 Then Throw errors(0)
            Assert.Equal("40800", CStr(GetConfig("WMOCode")))
            Assert.Equal("Isfahan", GetConfig("StationName"))
            Assert.Equal("3", GetConfig("TashtType"))
            Assert.Equal("3", GetConfig("Windunit"))
            ' Ht1 is the GPSHeight seeded for 40800 (1550.4). Ht2 is the height typed into
            ' txtHeightJive.
            Assert.Equal("1550.4", GetConfig("Ht1"))
            Assert.Equal("1552", GetConfig("Ht2"))
            Assert.Equal("OIFM", GetConfig("ServerIcaocode"))
            Assert.Equal("Esfahan", GetConfig("ProvinceName"))
            Assert.Equal("Synoptic", GetConfig("StationType"))
            Assert.True(CBool(F.Db.Execute("SELECT Active FROM tblStations WHERE WMOCODE = 40800").Rows(0)(0)))
            ' The station file is named after the chosen WMO code. Its second line (index 1) must
            ' begin with that code and a space.
            Assert.StartsWith("40800 ", File.ReadAllLines(Path.Combine(F.Dir, "ConfigStation_40800.txt"))(1))
            Dim users As String = File.ReadAllText(Path.Combine(F.Dir, "ConfigUsers_40800.txt"))
            Assert.Contains("observer", users)
            Assert.DoesNotContain(" o1 ", users)
        Finally
            ' Station 40754 is restored in the config, in both modules' stWmocode fields and as
            ' the only active row. Other session tests read files such as ConfigUsers_40754.txt.
            SetConfig("WMOCode", "40754")
            SetModuleField("mdlConfig", "stWmocode", 40754L)
            AWS_DialUp_Service.mduMain.stWmocode = 40754
            F.Db.Execute("UPDATE tblStations SET Active = CASE WHEN WMOCODE = 40754 THEN 1 ELSE 0 END")
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingTheSecondListedStationStoresItsIcaoCode()
        ' No FK_RegionID is given here, unlike the station in the first test.
        F.Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID) " &
                     "VALUES (40831, 'OIAA', 'Abadan', '48.25', '30.37', 6.6, 1, 1)")
        F.Db.Execute("UPDATE tblStations SET Active = 0")
        ' Abadan is listed first and shown when the dialog opens; Tehran (40754) is chosen.
        Open("mnuSubStation_Click", "frmWMOCode", Sub(frm)
                                                     Ctl(Of ComboBox)(frm, "cboWMOCOde").SelectedItem = "40754"
                                                     Raise(frm, "btnOK_Click")
                                                 End Sub)
        Assert.Equal("40754", CStr(GetConfig("WMOCode")))
        ' OIII is expected to come from the 40754 row already in the fixture's database, not from
        ' Abadan, the first row listed.
        Assert.Equal("OIII", GetConfig("IKAOID"))
    End Sub
End Class
