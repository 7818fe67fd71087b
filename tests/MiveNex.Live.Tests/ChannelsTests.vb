''' <summary>
''' frmChannelsSetting's edit, formula and confirm buttons (the handlers joined to Button1,
''' btnAddformula, btnIitielize, btnEvaluate and btnSensorUpdate).
''' </summary>
<Collection("Live")>
Public Class ChannelsTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub EditEvaluateAndConfirmOnTheLoggerConfiguration()
        ' The assertions below use JoinSensorType_LoggerModuleID 1 and 2 and grid rows 0 and 1 for
        ' these two sensors, so the test relies on them being stored and shown in this order.
        S.Sensors("Air Temperature|8|21.5|1", "Triple|4|0|1")
        S.Db.Execute("UPDATE tblJoinSensorType_LoggerModule SET ChannelName = 'Arithmetic' WHERE JoinSensorType_LoggerModuleID = 2")
        S.Db.Execute("DELETE FROM tblFormula")
        ' Row 2 is given a formula that doubles the first sensor, so the grid has a formula to
        ' load and the edit below has one to replace.
        S.Db.Execute("INSERT INTO tblFormula (JoinSensorType_LoggerModuleID, AliasName, Formula, unit) VALUES (2, 'Triple', 'P_Air Temperature *2', '-')")
        Station.SetField("mdlConfig", "stLattittude", "35.68")
        ' A default instance: it is disposed in Finally so that a later DefaultForm call in
        ' another test gets a fresh form, not this one still shown.
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        ' Created before Show, so boxes raised while the form loads are caught too; Texts is
        ' compared in full at the end.
        Dim msg As New MsgBoxCatcher
        Try
            f.Show()
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            ' The formula from the row inserted above shows that the grid is filled from
            ' tblFormula.
            Assert.Equal("P_Air Temperature *2", grid.Rows(1).Cells("formula").Value)
            ' Edit: the ticked rows' value and formula are saved, the grid shows them again.
            grid.Rows(0).Cells("SSelect").Value = True
            ' Only ticked rows are saved, so both rows are ticked before their cells change.
            grid.Rows(0).Cells("SenValue").Value = "22"
            grid.Rows(1).Cells("SSelect").Value = True
            grid.Rows(1).Cells("formula").Value = "P_Air Temperature *3"
            Station.Invoke(f, "btnSensorUpdate_Click", Nothing, EventArgs.Empty)
            Assert.Equal(22.0, CDbl(S.Db.Execute("SELECT SensorValue FROM tblJoinSensorType_LoggerModule WHERE JoinSensorType_LoggerModuleID = 1").Rows(0)(0)))
            Assert.Equal("P_Air Temperature *3", S.Db.Execute("SELECT Formula FROM tblFormula WHERE JoinSensorType_LoggerModuleID = 2").Rows(0)(0))
            Assert.Equal("P_Air Temperature *3", grid.Rows(1).Cells("formula").Value)
            ' The update writes value and formula but leaves the alias as it was seeded.
            Assert.Equal("Air Temperature", S.Db.Execute("SELECT SensorAliasName FROM tblJoinSensorType_LoggerModule WHERE JoinSensorType_LoggerModuleID = 1").Rows(0)(0))

            ' Insert formula opens the builder; initialize and evaluate compute it.
            Station.Invoke(f, "btnAddformula_Click", Nothing, EventArgs.Empty)
            ' The handler opens the builder's default instance; only its visibility is checked,
            ' and the formula is then typed straight into this form's txtFormula.
            Dim builder As Form = Station.DefaultForm("frmFormula")
            Assert.True(builder.Visible)
            builder.Close()
            Dim formula As TextBox = Station.Part(f, "txtFormula")
            formula.Text = "P_Air Temperature *3"
            ' Initialize must run before Evaluate, which works on the initialized text: the sensor
            ' name becomes 22, the value saved above, and Evaluate appends the result, giving 22*3
            ' = 66.
            Station.Invoke(f, "btnIitielize_Click", Nothing, EventArgs.Empty)
            Station.Invoke(f, "btnEvaluate_Click", Nothing, EventArgs.Empty)
            Assert.EndsWith("22*3   = 66", formula.Text)

            ' Confirm saves every row's sensor type and closes.
            grid.Rows(0).Cells("SenType").Value = "Air Pressure"
            ' Confirm stores row 0's type as a key into tblSensorTypes, which is why the check
            ' goes through the join.
            Station.Invoke(f, "Button1_Click", Nothing, EventArgs.Empty)
            Assert.False(f.Visible)
            Assert.Equal("Air Pressure", S.Db.Execute("SELECT t.SensorTypeName FROM tblJoinSensorType_LoggerModule j JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID WHERE j.JoinSensorType_LoggerModuleID = 1").Rows(0)(0))
            ' Exactly two boxes, in this order, came up during the whole test: one from the update
            ' and one from the confirm.
            Assert.Equal({Station.Msg("_0049"), Station.Msg("_0050")}, msg.Texts)
        Finally
            ' Runs even when an assertion fails, so the later tests of the collection find neither
            ' this form, the builder nor a main window left open.
            msg.Dispose()
            Station.DefaultForm("frmFormula").Dispose()
            f.Dispose()
            ' Closing restarts the main window's refresh timers; there is no main window here.
            Dim main As Form = Station.DefaultForm("frmMain")
            Station.StopTimers(main)
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' After a scan: "2- Save sensor types" stores each channel's type and offers that type's aliases;
    ''' "3- Save" stores the aliases chosen and writes the station's sensor config file.
    ''' </summary>
    <Fact>
    Public Sub SensorTypesThenAliasesAreSavedAndWrittenToTheConfigFile()
        ' Both channels start with "?" as their type, so the types chosen in the grid are the only
        ' ones they get.
        S.Sensors("?|9|21.5|1", "?|9|40|1")
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        Dim msg As New MsgBoxCatcher
        Try
            f.Show()
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            grid.Rows(0).Cells("SenType").Value = "Temperature"
            grid.Rows(1).Cells("SenType").Value = "relative humidity"
            ' "2- Save sensor types": it stores the chosen types, then fills each row's alias
            ' combo in column 5 with the aliases of that row's type.
            Station.Invoke(f, "btnNext_Click", Nothing, EventArgs.Empty)
            Assert.Equal(Station.Msg("_0068"), msg.Texts.Last)
            Dim types = S.Db.Execute("SELECT t.SensorTypeName FROM tblJoinSensorType_LoggerModule j JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID ORDER BY j.JoinSensorType_LoggerModuleID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
            Assert.Equal({"Temperature", "relative humidity"}, types)
            Dim aliases As DataGridViewComboBoxCell = grid.Rows(0).Cells(5)
            Assert.Contains("Air Temperature", aliases.Items.Cast(Of Object).Select(Function(o) CStr(o)))

            aliases.Value = "Air Temperature"
            ' A combo cell whose Value is not among its Items raises the grid's DataError, so the
            ' alias is added before it is chosen.
            CType(grid.Rows(1).Cells(5), DataGridViewComboBoxCell).Items.Add("rel. Humidity")
            grid.Rows(1).Cells(5).Value = "rel. Humidity"
            ' "3- Save": it stores the aliases in ID order and writes the config file into S.Dir,
            ' named after the station code 40754.
            Station.Invoke(f, "btn_Click", Nothing, EventArgs.Empty)
            Assert.Equal(Station.Msg("_0069"), msg.Texts.Last)
            Dim stored = S.Db.Execute("SELECT SensorAliasName FROM tblJoinSensorType_LoggerModule ORDER BY JoinSensorType_LoggerModuleID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
            Assert.Equal({"Air Temperature", "rel. Humidity"}, stored)
            Dim config As String = File.ReadAllText(Path.Combine(S.Dir, "ConfigSensors_40754.txt"))
            Assert.Contains("Air Temperature", config)
            Assert.Contains("rel. Humidity", config)
        Finally
            msg.Dispose()
            f.Dispose()
            Dim main As Form = Station.DefaultForm("frmMain")
            Station.StopTimers(main)
            main.Dispose()
        End Try
    End Sub
End Class
