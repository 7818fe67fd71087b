''' <summary>What db/ ships for a new installation: the first login, the sensor types and the saved virtual sensors.</summary>
<Collection("session")>
Public Class ShippedDatabaseTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    <Fact>
    Public Sub TheShippedAdministratorLogsInWithTheAdministratorsRights()
        ' A new login form is created here rather than the default instance. The shipped
        ' administrator account, not a fixture user, is the one that logs in.
        Dim frm As New frmLogIn
        frm.Show()
        Pump()
        Dim users As ComboBox = Ctl(Of ComboBox)(frm, "cmboUsername")
        ' If Administrator were not listed, IndexOf would return -1 and nothing would be selected.
        users.SelectedIndex = users.Items.IndexOf("Administrator")
        Ctl(Of TextBox)(frm, "txtPassword").Text = "admin"
        Raise(frm, "btnLogin_Click")
        ' Login stores the user name in the config, and the main window enables the
        ' administrator-only menu items.
        Assert.Equal("Administrator", GetConfig("Username"))
        Assert.True(Ctl(Of ToolStripItem)(DefaultForm("frmMain"), "mnuSubUsers").Enabled)
        Assert.True(Ctl(Of ToolStripItem)(DefaultForm("frmMain"), "mnuSubAddStation").Enabled)
        ' The log-out handlers of both main windows run before the test ends.
        Raise(DefaultForm("frmMain"), "tsLogOut_Click")
        Raise(DefaultForm("frmMainSonati"), "mnuSubLogOut_Click")
    End Sub

    ''' <summary>The logger configuration over one module whose channels are "alias|type|value".</summary>
    Private Function Configuration(ParamArray channels() As String) As Form
        ' This inserts one module, 4075400, for station 40754, with the channel count as
        ' ChannelNumber. Each "alias|type|value" becomes channel CHn (counting from 1), and its
        ' type ID is looked up by name, so an unknown type inserts no row. For example,
        ' "?|NA|21.5" becomes CH1 with alias ?, type NA and value 21.5.
        F.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (4075400, 40754, 'M1', " & channels.Length & ")")
        For i As Integer = 0 To channels.Length - 1
            Dim c() As String = channels(i).Split("|"c)
            ' The parts are concatenated into the SQL, so the value must be numeric text and the
            ' names must not contain quotes.
            F.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) " &
                         "SELECT " & (i + 1) & ", 4075400, SensorTypeID, 'CH" & (i + 1) & "', '" & c(0) & "', " & c(2) & ", GETDATE() FROM tblSensorTypes WHERE SensorTypeName = '" & c(1) & "'")
        Next
        ' The default instance is shown so that the form works over the rows just inserted.
        Dim frm As Form = DefaultForm("frmChannelsSetting")
        frm.Show()
        Return frm
    End Function

    Private Sub ClearConfiguration()
        ' Disposing the default instances gives the next test fresh forms. The tables are emptied
        ' in the order formulas, channels, then modules.
        For Each name In {"frmExistingFormula", "frmFormula", "frmChannelsSetting"}
            DefaultForm(name).Dispose()
        Next
        For Each t In {"tblFormula", "tblJoinSensorType_LoggerModule", "tblLoggerModules"}
            F.Db.Execute("DELETE FROM " & t)
        Next
    End Sub

    ''' <summary>After a scan every channel is "NA"; step 2 sets a shipped type and its aliases are offered.</summary>
    <Fact>
    Public Sub LoggerConfigurationOffersTheShippedSensorTypes()
        Try
            Using boxes As New MsgBoxCatcher
                Dim frm As Form = Configuration("?|NA|21.5")
                Dim grid As DataGridView = Ctl(Of DataGridView)(frm, "DGRD")
                ' The SenType column of the first channel must offer the shipped types, Virtual
                ' among them.
                Dim types = CType(grid.Rows(0).Cells("SenType"), DataGridViewComboBoxCell).Items.Cast(Of Object).Select(Function(o) CStr(o))
                Assert.Contains("Temperature", types)
                Assert.Contains("Virtual", types)
                grid.Rows(0).Cells("SenType").Value = "Temperature"
                ' btnNext_Click stores the chosen type on the channel. The alias column at index 5
                ' then offers that type's aliases.
                Raise(frm, "btnNext_Click")
                Assert.Equal("Temperature", F.Db.Execute("SELECT t.SensorTypeName FROM tblJoinSensorType_LoggerModule j JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID").Rows(0)(0))
                Assert.Contains("Air Temperature", CType(grid.Rows(0).Cells(5), DataGridViewComboBoxCell).Items.Cast(Of Object).Select(Function(o) CStr(o)))
            End Using
        Finally
            ClearConfiguration()
        End Try
    End Sub

    ''' <summary>QNH from the saved list: its formula is stored with the sensor and evaluates over the station's pressure.</summary>
    <Fact>
    Public Sub AVirtualSensorFromTheSavedListEvaluates()
        ' The station height and latitude that the main window's Load would set; stHeight appears
        ' in the QNH formula.
        SetModuleField("mdlConfig", "stHeight", 1190.8)
        SetModuleField("mdlConfig", "stLattittude", "35.68")
        Try
            Using boxes As New MsgBoxCatcher
                ' One pressure channel reading 885.
                Dim frm As Form = Configuration("Air Pressure|Air Pressure|885")
                ' Control passes from btnAddformula_Click to frmFormula, whose btnFormula_Click
                ' opens the saved list frmExistingFormula. QNH is picked there and btnOk_Click
                ' returns it, then btnAdd_Click hands the formula back, after which the alias
                ' combo lists Dewpoint, QFF and QNH.
                Raise(frm, "btnAddformula_Click")
                Dim builder As Form = DefaultForm("frmFormula")
                Raise(builder, "btnFormula_Click")
                Dim saved As Form = DefaultForm("frmExistingFormula")
                Dim list As DataGridView = Ctl(Of DataGridView)(saved, "DataGridView1")
                list.CurrentCell = list.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Name").Value) = "QNH").Cells(0)
                Raise(saved, "btnOk_Click")
                Raise(builder, "btnAdd_Click")
                Dim aliases As ComboBox = Ctl(Of ComboBox)(frm, "cmbaliasname")
                Assert.Equal({"Dewpoint", "QFF", "QNH"}, aliases.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                aliases.SelectedItem = "QNH"
                ' btnAddVirtual_Click saves the selected alias with its formula in tblFormula.
                Raise(frm, "btnAddVirtual_Click")
                Assert.Equal("P_Air Pressure*(1-0.0065*stHeight/288.15)^-5.2559", F.Db.Execute("SELECT Formula FROM tblFormula WHERE AliasName = 'QNH'").Rows(0)(0))
                Raise(frm, "btnIitielize_Click")
                ' Initialising then evaluating writes "... = result" into txtFormula. The number
                ' after the last "= " is the result.
                Raise(frm, "btnEvaluate_Click")
                Dim text As String = Ctl(Of TextBox)(frm, "txtFormula").Text
                ' Worked number: 1 - 0.0065 × 1190.8 / 288.15 ≈ 0.97314, raised to -5.2559 ≈
                ' 1.15386, and multiplied by 885 ≈ 1021.17, which falls inside the range.
                Assert.InRange(CDbl(text.Substring(text.LastIndexOf("= ") + 2)), 1021.1, 1021.2)
            End Using
        Finally
            ClearConfiguration()
        End Try
    End Sub
End Class
