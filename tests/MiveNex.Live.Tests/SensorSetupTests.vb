''' <summary>
''' Sensor setup on the logger configuration of an automatic station (frmChannelsSetting): manual
''' inputs, virtual and physical sensors, delete, import from the saved config files. The station's
''' module is stored as the scan stores it (WMO code, "0", index).
''' </summary>
<Collection("Live")>
Public Class SensorSetupTests
    ''' <summary>
    ''' The shared live station fixture; each test rebuilds its sensors through the Sensors helper
    ''' below.
    ''' </summary>
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    ''' <summary>
    ''' Creates the given sensors through the fixture, then moves the module and every sensor link
    ''' to ID 4075400. It clears tblFormula and sets ManualInpit to False both with and without the
    ''' "Ext" argument, so each test starts with no phenomena and no formulas.
    ''' </summary>
    Private Sub Sensors(ParamArray entries() As String)
        S.Sensors(entries)
        ' 4075400 is 40754, then 0, then index 0; the import tests look up the module by this ID.
        S.Db.Execute("UPDATE tblLoggerModules SET LoggerModuleID = 4075400")
        S.Db.Execute("UPDATE tblJoinSensorType_LoggerModule SET FK_LoggerModuleID = 4075400")
        S.Db.Execute("DELETE FROM tblFormula")
        SetConfig("ManualInpit", "False")
        SetConfig("ManualInpit", "False", "Ext")
    End Sub

    ''' <summary>
    ''' Returns one column per stored sensor in JoinSensorType_LoggerModuleID order; the LEFT JOIN
    ''' keeps sensors even when their type row is missing from tblSensorTypes.
    ''' </summary>
    Private Function Stored(ByVal column As String) As List(Of String)
        Return S.Db.Execute("SELECT " & column & " FROM tblJoinSensorType_LoggerModule j LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID ORDER BY j.JoinSensorType_LoggerModuleID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
    End Function

    ''' <summary>
    ''' Builds one line of the fixed-width module file by padding each field to 50 characters; for
    ''' example, "M1" becomes M1 followed by 48 spaces, and longer values are not cut.
    ''' </summary>
    Private Shared Function Fields50(ParamArray v() As String) As String
        Return String.Concat(v.Select(Function(x) x.PadRight(50)))
    End Function

    ''' <summary>
    ''' Lists one column of the DGRD grid for all rows, converted with CStr, so an empty cell gives
    ''' an empty string.
    ''' </summary>
    Private Shared Function Shown(ByVal f As Form, ByVal column As String) As List(Of String)
        Return CType(Station.Part(f, "DGRD"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToList
    End Function

    <Fact>
    Public Sub ManualInputAddsTheFourPhenomenaAndUntickingRemovesThem()
        Sensors("Air Temperature|8|21.5|1")
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Dim manual As CheckBox = Station.Part(f, "chbxManualInpit")
                ' Ticking the box alone must store the four phenomena on the Phenomenon channel
                ' with type Manual Input, and set ManualInpit to True.
                manual.Checked = True
                Dim phenomena = {"Hail", "Thunder Storme", "Snow Depth", "Visibility"}
                Assert.Equal({"Air Temperature"}.Concat(phenomena), Stored("SensorAliasName"))
                Assert.Equal({"CH1", "Phenomenon", "Phenomenon", "Phenomenon", "Phenomenon"}, Stored("ChannelName"))
                Assert.Equal(Enumerable.Repeat("Manual Input", 4), Stored("SensorTypeName").Skip(1))
                Assert.Equal({"Air Temperature"}.Concat(phenomena), Shown(f, "AliasName"))
                Assert.Equal("True", CStr(GetConfig("ManualInpit")))
                ' Unticking must remove exactly those four rows again, from both the table and the
                ' grid, and keep the physical sensor.
                manual.Checked = False
                Assert.Equal({"Air Temperature"}, Stored("SensorAliasName"))
                Assert.Equal({"Air Temperature"}, Shown(f, "AliasName"))
                ' One message per change of the tick, in order: _0074 first, then the fixed
                ' deletion text.
                Assert.Equal({Station.Msg("_0074"), "Manual Input Deleted successfully."}, msg.Texts)
            End Using
        Finally
            ' Disposed even when an assert fails, so no settings form stays open into the next
            ' test.
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Ticks manual input on the named settings form: with Hail already stored, the other three phenomena are added.</summary>
    Private Sub ManualInputAddsTheOtherThreeTo(ByVal formName As String)
        ' Used for both frmChannelsSetting and frmChannelsSettingEXT; the caller stores the
        ' sensors before calling it.
        Dim f As Form = Station.DefaultForm(formName)
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                CType(Station.Part(f, "chbxManualInpit"), CheckBox).Checked = True
                ' Hail keeps its place as the second row and the other three follow, so no second
                ' Hail row is added.
                Assert.Equal({"Air Temperature", "Hail", "Thunder Storme", "Snow Depth", "Visibility"}, Stored("SensorAliasName"))
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ManualInputWithHailStoredAddsTheOtherThree()
        ' Hail is already the second stored sensor, so only three phenomena are left to add.
        Sensors("Air Temperature|8|21.5|1", "Hail|17|0|1")
        ManualInputAddsTheOtherThreeTo("frmChannelsSetting")
    End Sub

    ''' <summary>The same on the extension logger's settings.</summary>
    <Fact>
    Public Sub ExtManualInputWithHailStoredAddsTheOtherThree()
        Sensors("Air Temperature|8|21.5|1", "Hail|17|0|1")
        ' Flags the stored modules as extension modules before the EXT form is opened.
        S.Db.Execute("UPDATE tblLoggerModules SET Ext_Module = 1")
        ManualInputAddsTheOtherThreeTo("frmChannelsSettingEXT")
    End Sub

    ''' <summary>Ticking manual input on the extension logger's settings with an arithmetic sensor that has no formula: its formula shows "-" and the rows after it are shown.</summary>
    <Fact>
    Public Sub ExtManualInputWithAFormulaLessArithmeticSensorShowsEveryRow()
        ' Calc becomes arithmetic through its channel below and has no tblFormula row, because
        ' Sensors cleared that table; RH follows it.
        Sensors("Air Temperature|8|21.5|1", "Calc|4|0|1", "RH|2|40|1")
        S.Db.Execute("UPDATE tblJoinSensorType_LoggerModule SET ChannelName = 'Arithmetic' WHERE JoinSensorType_LoggerModuleID = 2")
        S.Db.Execute("UPDATE tblLoggerModules SET Ext_Module = 1")
        Dim f As Form = Station.DefaultForm("frmChannelsSettingEXT")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                CType(Station.Part(f, "chbxManualInpit"), CheckBox).Checked = True
                ' Seven rows in all, three sensors plus four phenomena, and each shows "-" as its
                ' formula, including the arithmetic sensor that has no formula.
                Assert.Equal(Enumerable.Repeat("-", 7), Shown(f, "formula"))
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' "3- Save", then "Confirm", on the named settings form while one row's alias is not picked yet
    ''' (as after a scan): the other row's alias is stored.
    ''' </summary>
    Private Sub AnUnpickedAliasKeepsTheOtherStoredOn(ByVal formName As String)
        Dim f As Form = Station.DefaultForm(formName)
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Dim grid As DataGridView = Station.Part(f, "DGRD")
                ' Each pair gives a handler and row 0's alias: "3- Save" (btn_Click) runs first,
                ' then "Confirm" (Button1_Click).
                For Each v In {({"btn_Click", "wet Temperature"}), ({"Button1_Click", "Air Temperature"})}
                    ' Alias column 5 is set by index; row 1's alias is cleared to give the
                    ' unpicked state.
                    grid.Rows(0).Cells(5).Value = v(1)
                    grid.Rows(1).Cells(5).Value = Nothing
                    Station.Invoke(f, v(0), Nothing, EventArgs.Empty)
                    ' After each click the first stored sensor must carry the alias just picked,
                    ' so the empty alias in row 1 must not block row 0.
                    Assert.Equal(v(1), Stored("SensorAliasName")(0))
                Next
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AnUnpickedAliasKeepsTheOtherStored()
        Sensors("Air Temperature|8|21.5|1", "RH|2|40|1")
        AnUnpickedAliasKeepsTheOtherStoredOn("frmChannelsSetting")
    End Sub

    <Fact>
    Public Sub ExtAnUnpickedAliasKeepsTheOtherStored()
        Sensors("Air Temperature|8|21.5|1", "RH|2|40|1")
        S.Db.Execute("UPDATE tblLoggerModules SET Ext_Module = 1")
        AnUnpickedAliasKeepsTheOtherStoredOn("frmChannelsSettingEXT")
    End Sub

    ''' <summary>"Update" on the named settings form with a ticked sensor's value typed with a decimal comma: the refused save is told.</summary>
    Friend Shared Sub RefusedUpdateIsToldOn(ByVal formName As String)
        Dim f As Form = Station.DefaultForm(formName)
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Dim grid As DataGridView = Station.Part(f, "DGRD")
                grid.Rows(0).Cells("SSelect").Value = True
                ' The value 21,5 uses a decimal comma; the update is refused, and _0174 must be
                ' the only message.
                grid.Rows(0).Cells("SenValue").Value = "21,5"
                Station.Invoke(f, "btnSensorUpdate_Click", Nothing, EventArgs.Empty)
                Assert.Equal({Station.Msg("_0174")}, msg.Texts)
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RefusedUpdateIsTold()
        Sensors("Air Temperature|8|21.5|1")
        RefusedUpdateIsToldOn("frmChannelsSetting")
    End Sub

    <Fact>
    Public Sub ExtRefusedUpdateIsTold()
        Sensors("Air Temperature|8|21.5|1")
        S.Db.Execute("UPDATE tblLoggerModules SET Ext_Module = 1")
        RefusedUpdateIsToldOn("frmChannelsSettingEXT")
    End Sub

    <Fact>
    Public Sub VirtualSensorsKeepTheirFormulasAPhysicalOneIsAddedAndBadAddsAreRefused()
        ' One physical sensor, Temp; both saved formulas refer to it as P_Temp.
        Sensors("Temp|1|21.5|1")
        S.Db.Execute("DELETE FROM tblSavedFormula")
        ' tblSavedFormula is reset to exactly these two named formulas.
        S.Db.Execute("INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES ('TempDouble', 'P_Temp *2'), ('TempTriple', 'P_Temp *3')")
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Dim type As ComboBox = Station.Part(f, "cmbSentype"), aliasName As ComboBox = Station.Part(f, "cmbaliasname")
                Dim channel As ComboBox = Station.Part(f, "cmbchannelName")
                For Each v In {({"TempDouble", "P_Temp *2"}), ({"TempTriple", "P_Temp *3"})}
                    ' The formula comes from the builder, which also sets the sensor type to Virtual.
                    Station.Invoke(f, "btnAddformula_Click", Nothing, EventArgs.Empty)
                    ' The builder is fetched by form name, given the formula text, and its add
                    ' button hands the formula back to the settings form.
                    Dim builder As Form = Station.DefaultForm("frmFormula")
                    CType(Station.Part(builder, "txtFormula"), TextBox).Text = v(1)
                    Station.Invoke(builder, "btnAdd_Click", Nothing, EventArgs.Empty)
                    ' The channel must read Arithmetic after each builder add; the grid later
                    ' shows that channel for both virtual sensors.
                    Assert.Equal("Arithmetic", channel.Text)
                    aliasName.SelectedItem = v(0)
                    Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Next
                Dim formulas = S.Db.Execute("SELECT j.SensorAliasName, f.Formula FROM tblFormula f JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.JoinSensorType_LoggerModuleID ORDER BY j.JoinSensorType_LoggerModuleID")
                ' Each formula is tied to its own sensor through JoinSensorType_LoggerModuleID, in
                ' the order the sensors were added.
                Assert.Equal({"TempDouble=P_Temp *2", "TempTriple=P_Temp *3"}, formulas.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "=" & r(1)))
                ' The physical Temp sensor shows "-" as its formula.
                Assert.Equal({"-", "P_Temp *2", "P_Temp *3"}, Shown(f, "formula"))
                ' The successful virtual adds raise no message at all.
                Assert.Empty(msg.Texts)

                ' Refused: a virtual sensor without a formula, and one whose alias the station has.
                CType(Station.Part(f, "txtFormula"), TextBox).Text = ""
                ' An empty formula is refused with _0070.
                Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Assert.Equal(Station.Msg("_0070"), msg.Texts.Last)
                ' With a formula again but the alias still TempTriple from the loop, the station
                ' already has that alias, so _0071 refuses the add.
                CType(Station.Part(f, "txtFormula"), TextBox).Text = "P_Temp *2"
                Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Assert.Equal(Station.Msg("_0071"), msg.Texts.Last)

                ' A physical sensor goes to the chosen module under its type's alias, once.
                type.SelectedItem = "Air Pressure"
                ' The physical sensor uses channel Pa and must be stored under its type's name,
                ' Air Pressure, as its alias.
                channel.Text = "Pa"
                Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Assert.Equal({"Temp", "TempDouble", "TempTriple", "Air Pressure"}, Stored("SensorAliasName"))
                Assert.Equal("Air Pressure", Stored("SensorTypeName").Last)
                Assert.Equal({"CH1", "Arithmetic", "Arithmetic", "Pa"}, Shown(f, "SenName"))
                ' Adding the same physical sensor a second time is refused with _0071, and the
                ' count stays at four.
                Station.Invoke(f, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Assert.Equal({Station.Msg("_0070"), Station.Msg("_0071"), Station.Msg("_0071")}, msg.Texts)
                Assert.Equal(4, Stored("SensorAliasName").Count)
            End Using
        Finally
            ' frmFormula and frmChannelsSettingSonati are disposed by name as well, so no form
            ' from this test outlives it.
            For Each name In {"frmFormula", "frmChannelsSettingSonati"}
                Station.DefaultForm(name).Dispose()
            Next
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTickedSensorsWithTheirFormula()
        ' Three sensors; the third is made arithmetic and gets a tblFormula row based on Air
        ' Temperature.
        Sensors("Air Temperature|8|21.5|1", "RH|2|40|1", "TempDouble|4|43|1")
        S.Db.Execute("UPDATE tblJoinSensorType_LoggerModule SET ChannelName = 'Arithmetic' WHERE JoinSensorType_LoggerModuleID = 3")
        S.Db.Execute("INSERT INTO tblFormula (JoinSensorType_LoggerModuleID, AliasName, Formula, unit) VALUES (3, 'TempDouble', 'P_Air Temperature *2', '-')")
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Dim grid As DataGridView = Station.Part(f, "DGRD")
                ' Ticks rows 1 and 2 (RH and TempDouble), leaving row 0 unticked.
                grid.Rows(1).Cells("SSelect").Value = True
                grid.Rows(2).Cells("SSelect").Value = True
                Station.Invoke(f, "btnSensorDel_Click", Nothing, EventArgs.Empty)
                ' A single message, built from _0073, the channel name Arithmetic and _0072.
                Assert.Equal({Station.Msg("_0073") & "Arithmetic" & Station.Msg("_0072")}, msg.Texts)
            End Using
            Assert.Equal({"Air Temperature"}, Stored("SensorAliasName"))
            ' The deleted arithmetic sensor's formula goes with it, so tblFormula ends empty.
            Assert.Empty(S.Db.Execute("SELECT * FROM tblFormula").Rows)
            Assert.Equal({"Air Temperature"}, Shown(f, "AliasName"))
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>"3- Save" writes the sensor file; the module file is the one the scan writes.</summary>
    <Fact>
    Public Sub ImportBringsBackTheSavedModulesAndSensors()
        Sensors("Air Temperature|8|21.5|1", "TempDouble|4|43|1", "TempTriple|4|64|1")
        ' Every sensor after the first becomes arithmetic, and each gets its own formula on the
        ' next line.
        S.Db.Execute("UPDATE tblJoinSensorType_LoggerModule SET ChannelName = 'Arithmetic' WHERE JoinSensorType_LoggerModuleID > 1")
        S.Db.Execute("INSERT INTO tblFormula (JoinSensorType_LoggerModuleID, AliasName, Formula, unit) VALUES (2, 'TempDouble', 'P_Air Temperature *2', '-'), (3, 'TempTriple', 'P_Air Temperature *3', '-')")
        ' Writes the module file by hand in the 50-character layout: a header line and one module
        ' line with ID 4075400 and WMO code 40754.
        File.WriteAllLines(Path.Combine(S.Dir, "ConfigModule_40754.txt"), {
            Fields50("LoggerModuleName", "VendorName", "LoggerModuleModel", "SerialNumber", "HardwareVersion", "SoftwareVersion", "ChannelNumber", "LoggerModuleID", "Wmocode"),
            Fields50("M1", "VAISALA", "WXT520", "", "", "", "3", "4075400", "40754")})
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                ' "3- Save" writes the sensor file from the current table before anything is
                ' deleted.
                Station.Invoke(f, "btn_Click", Nothing, EventArgs.Empty)
                ' Keeps alias, channel and type for every row, to compare with the result of the
                ' import.
                Dim saved = {Stored("SensorAliasName"), Stored("ChannelName"), Stored("SensorTypeName")}
                ' Both tables are emptied, so everything found afterwards must come from the two
                ' files.
                S.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
                S.Db.Execute("DELETE FROM tblLoggerModules")
                Station.Invoke(f, "btnReadFromConfig_Click", Nothing, EventArgs.Empty)
                Assert.Equal(saved, {Stored("SensorAliasName"), Stored("ChannelName"), Stored("SensorTypeName")})
                ' The module must come back under the same ID 4075400, with the model from the
                ' file.
                Assert.Equal("WXT520", S.Db.Execute("SELECT LoggerModuleModel FROM tblLoggerModules WHERE LoggerModuleID = 4075400").Rows(0)(0))
                Assert.Equal(saved(0), Shown(f, "AliasName"))
                ' Exactly three messages, in the order _0069, _0075, _0066.
                Assert.Equal({Station.Msg("_0069"), Station.Msg("_0075"), Station.Msg("_0066")}, msg.Texts)
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Import without the saved module file, or with only the module file the scan writes, leaves the station as it is.</summary>
    <Fact>
    Public Sub ImportWithoutTheConfigFilesKeepsTheStation()
        Sensors("Air Temperature|8|21.5|1")
        ' Both config files are deleted first, so the first import finds neither of them.
        File.Delete(Path.Combine(S.Dir, "ConfigModule_40754.txt"))
        File.Delete(Path.Combine(S.Dir, "ConfigSensors_40754.txt"))
        Dim f As Form = Station.DefaultForm("frmChannelsSetting")
        Try
            Using msg As New MsgBoxCatcher
                f.Show()
                Station.Invoke(f, "btnReadFromConfig_Click", Nothing, EventArgs.Empty)
                ' Import without the files must leave both the table and the grid unchanged.
                Assert.Equal({"Air Temperature"}, Stored("SensorAliasName"))
                Assert.Equal({"Air Temperature"}, Shown(f, "AliasName"))
                ' Now only the module file exists, with still no sensor file; the second import
                ' must also keep the stored sensor as it is.
                File.WriteAllLines(Path.Combine(S.Dir, "ConfigModule_40754.txt"), {
                    Fields50("LoggerModuleName", "VendorName", "LoggerModuleModel", "SerialNumber", "HardwareVersion", "SoftwareVersion", "ChannelNumber", "LoggerModuleID", "Wmocode"),
                    Fields50("M1", "VAISALA", "WXT520", "", "", "", "1", "4075400", "40754")})
                Station.Invoke(f, "btnReadFromConfig_Click", Nothing, EventArgs.Empty)
                Assert.Equal({"Air Temperature"}, Stored("SensorAliasName"))
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
