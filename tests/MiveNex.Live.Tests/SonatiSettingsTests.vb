''' <summary>
''' Parameter settings of a traditional station (frmChannelsSettingSonati): reconfigure to the one
''' default module, pick the parameters the station observes, delete one.
''' </summary>
<Collection("Live")>
Public Class SonatiSettingsTests
    ''' <summary>
    ''' The collection's shared Station fixture, so its database and settings carry over between
    ''' tests; each test below therefore reseeds the sensor list before it opens the form.
    ''' </summary>
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    Private Function Stored() As List(Of String)
        ' Returns the aliases stored on station 40754's modules, ordered by join-row ID so that
        ' the order of storing is the order compared; after a reconfigure the only module left is
        ' the new one.
        Return S.Db.Execute("SELECT j.SensorAliasName FROM tblJoinSensorType_LoggerModule j JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID WHERE m.WMOCode = 40754 ORDER BY j.JoinSensorType_LoggerModuleID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
    End Function

    <Fact>
    Public Sub ReconfigurePickAndDeleteParameters()
        ' Seeds one old module "M1" with a single sensor (alias Old, type 1, value 0, one minute
        ' old), which the reconfigure is expected to replace.
        S.Sensors("Old|1|0|1")
        ' The My.Forms default instance is used because it is the object the program's own code
        ' refers to when it fills this form.
        Dim f As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                ' The "Reconfigure" handler is called directly with no sender; Station.Invoke
                ' rethrows the handler's inner exception, so a failure shows its real cause.
                Station.Invoke(f, "btnScan_Click", Nothing, EventArgs.Empty)
            End Using
            ' Single throws unless exactly one module remains, so the old M1 (ID 1) must be gone;
            ' the new ID is expected to be 407540, the station code followed by 0.
            Dim m = S.Db.Execute("SELECT LoggerModuleID, LoggerModuleName FROM tblLoggerModules WHERE WMOCode = 40754")
            Assert.Equal("ScreenBox", m.Rows.Cast(Of DataRow).Single()("LoggerModuleName"))
            Assert.Equal(407540L, CLng(m.Rows(0)("LoggerModuleID")))
            Assert.Empty(Stored())
            ' The reconfigure also writes a per-station module file into the fixture's logging
            ' folder, and that file must name the new module.
            Assert.Contains("ScreenBox", File.ReadAllText(Path.Combine(S.Dir, "ConfigModule_40754.txt")))

            ' The default parameter list is offered; two are picked and stored.
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            ' Column 5 holds the parameter name; the first default offered is Wind Speed.
            Assert.Equal("Wind Speed", grid.Rows(0).Cells(5).Value)
            ' The third row's name is read from the grid, so the assertions hold whatever that
            ' default is called.
            Dim picked As String = CStr(grid.Rows(2).Cells(5).Value)
            grid.Rows(0).Cells("SSelect").Value = True
            grid.Rows(2).Cells("SSelect").Value = True
            Station.Invoke(f, "btnAdd_Click", Nothing, EventArgs.Empty)
            ' Rows 0 and 2 are stored in grid order, which gives ascending join IDs, so Stored
            ' returns {"Wind Speed", picked}.
            Assert.Equal({"Wind Speed", picked}, Stored())
            ' After adding, the grid lists only the two stored parameters; the placeholder new row
            ' is not counted.
            Assert.Equal(2, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

            ' Row 0 is now the stored Wind Speed, so ticking it and deleting should leave only the
            ' other pick.
            grid.Rows(0).Cells("SSelect").Value = True
            Station.Invoke(f, "btnSensorDel_Click", Nothing, EventArgs.Empty)
            Assert.Equal({picked}, Stored())
        Finally
            ' Disposing the default instance means the next DefaultForm call builds a fresh form
            ' rather than reusing this one's state.
            f.Dispose()
        End Try
    End Sub

    ''' <summary>A picked parameter whose value the database refuses (typed with a decimal comma) is told as not stored.</summary>
    <Fact>
    Public Sub RefusedPickIsTold()
        S.Sensors("Old|1|0|1")
        Dim f As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Station.Invoke(f, "btnScan_Click", Nothing, EventArgs.Empty)
            End Using
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            grid.Rows(0).Cells("SSelect").Value = True
            ' "2,5" is typed with a decimal comma, which the database refuses when the row is
            ' saved.
            grid.Rows(0).Cells("SenValue").Value = "2,5"
            ' A second catcher scope collects only the messages raised by the add, so the single
            ' expected text belongs to the refused save.
            Using msg As New MsgBoxCatcher
                Station.Invoke(f, "btnAdd_Click", Nothing, EventArgs.Empty)
                Assert.Equal({"tblSensorsSave_Sensors_Of_Station"}, msg.Texts)
            End Using
            ' Nothing is stored, not even a partial row for the refused pick.
            Assert.Empty(Stored())
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>"Update" with a ticked parameter's value typed with a decimal comma: the refused save is told.</summary>
    <Fact>
    Public Sub RefusedUpdateIsTold()
        S.Sensors("Old|1|0|1")
        ' Runs the shared update check from SensorSetupTests against this form, after the same
        ' one-sensor seed.
        SensorSetupTests.RefusedUpdateIsToldOn("frmChannelsSettingSonati")
    End Sub

    ''' <summary>After "Reconfigure", a virtual sensor made with the formula builder is stored on the new module with its formula.</summary>
    <Fact>
    Public Sub VirtualSensorAfterReconfigureIsStoredWithItsFormula()
        S.Sensors("Old|1|0|1")
        ' The formula tables are emptied, then one saved formula named TempDouble is added so that
        ' the alias combo can offer that name.
        S.Db.Execute("DELETE FROM tblFormula")
        S.Db.Execute("DELETE FROM tblSavedFormula")
        S.Db.Execute("INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES ('TempDouble', 'P_Temp *2')")
        Dim f As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Station.Invoke(f, "btnScan_Click", Nothing, EventArgs.Empty)
                ' This opens the formula builder's default instance; typing into it and pressing
                ' its add hands the formula back to this form.
                Station.Invoke(f, "btnAddformula_Click", Nothing, EventArgs.Empty)
                Dim builder As Form = Station.DefaultForm("frmFormula")
                CType(Station.Part(builder, "txtFormula"), TextBox).Text = "P_Temp *2"
                Station.Invoke(builder, "btnAdd_Click", Nothing, EventArgs.Empty)
                CType(Station.Part(f, "cmbaliasname"), ComboBox).SelectedItem = "TempDouble"
                CType(Station.Part(f, "txtChanelName"), TextBox).Text = "Arithmetic"
                Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
            End Using
            ' Joins formula to parameter to module; each row is flattened as
            ' "module|alias|formula".
            Dim stored = S.Db.Execute("SELECT m.LoggerModuleName, j.SensorAliasName, f.Formula FROM tblFormula f JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.JoinSensorType_LoggerModuleID JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID")
            ' Exactly one row, and it is on ScreenBox, so the formula is attached to the
            ' reconfigured module rather than to the old M1.
            Assert.Equal({"ScreenBox|TempDouble|P_Temp *2"}, stored.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            Assert.Equal("P_Temp *2", grid.Rows(0).Cells("formula").Value)
        Finally
            ' Fetching a default instance creates it if none exists, so both helper forms are
            ' disposed whether or not the test opened them.
            For Each name In {"frmFormula", "frmChannelsSetting"}
                Station.DefaultForm(name).Dispose()
            Next
            f.Dispose()
        End Try
    End Sub

    ''' <summary>On a buoy station the default current-speed parameter is stored under the alias the buoy form saves its readings by.</summary>
    <Fact>
    Public Sub BuoyCurrentSpeedIsStoredUnderTheBuoyFormsName()
        S.Sensors("Old|1|0|1")
        ' The station type is set to Buoy before the form is fetched and scanned.
        SetConfig("StationType", "Buoy")
        Dim f As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Station.Invoke(f, "btnScan_Click", Nothing, EventArgs.Empty)
            End Using
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            ' First throws if no offered row has the type Current Speed.
            grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("SenType").Value) = "Current Speed").Cells("SSelect").Value = True
            Station.Invoke(f, "btnAdd_Click", Nothing, EventArgs.Empty)
            ' The stored alias is expected to match exactly, including the two spaces before the
            ' 1.
            Assert.Equal({"Current Speed  1"}, Stored())
        Finally
            ' The station type is reset in Finally, so later tests in the shared collection do not
            ' run as a buoy station.
            SetConfig("StationType", "")
            f.Dispose()
        End Try
    End Sub

    ''' <summary>A typed channel name longer than 30 characters is cut to its 30-wide field, and the sensor after it is still written to the config file.</summary>
    <Fact>
    Public Sub LongChannelNameKeepsConfigFileWhole()
        S.Sensors("Old|1|0|1")
        Dim f As Form = Station.DefaultForm("frmChannelsSettingSonati")
        ' This name is 43 characters long, 13 more than the 30-wide field.
        Dim longName As String = "Channel name typed well beyond thirty chars"
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Station.Invoke(f, "btnScan_Click", Nothing, EventArgs.Empty)
                ' Adds two sensors, each as a type plus a typed channel name: first the over-long
                ' name, then a short one after it.
                For Each typeAndName In {({"Temperature", longName}), ({"Air Pressure", "CH2"})}
                    CType(Station.Part(f, "cmbSentype"), ComboBox).SelectedItem = typeAndName(0)
                    CType(Station.Part(f, "txtChanelName"), TextBox).Text = typeAndName(1)
                    Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Next
                ' Delete is pressed with no row ticked; the assertions below expect both sensors
                ' to remain stored and written.
                Station.Invoke(f, "btnSensorDel_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.Equal({"Air Temperature", "Air Pressure"}, Stored())
            ' Skip(1) drops the file's first line, so one row is left for each sensor.
            Dim rows = File.ReadAllLines(Path.Combine(S.Dir, "ConfigSensors_40754.txt")).Skip(1).ToArray
            ' Fixed-width columns: Mid is 1-based, so characters 61–90 hold the channel name (the
            ' long name cut to its first 30 characters) and 121–150 hold the alias; the second row
            ' parsing correctly shows that the long name did not shift later fields.
            Assert.Equal({longName.Substring(0, 30), "CH2"}, rows.Select(Function(r) Mid(r, 61, 30).Trim))
            Assert.Equal({"Air Temperature", "Air Pressure"}, rows.Select(Function(r) Mid(r, 121, 30).Trim))
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
