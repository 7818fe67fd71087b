''' <summary>
''' Parameter settings of a traditional station (frmChannelsSettingSonati) with the formula builder
''' (frmFormula, frmExistingFormula); formulas evaluate through mcCalc.
''' </summary>
<Collection("Live")>
Public Class FormulaTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub AVirtualSensorGetsItsFormulaAndEvaluates()
        ' Only Temp is used by the formulas below; RH gives the station a second sensor.
        S.Sensors("Temp|1|21.5|1", "RH|2|40|1")
        S.Db.Execute("DELETE FROM tblFormula")
        S.Db.Execute("DELETE FROM tblSavedFormula")
        ' The only saved formula, so the picker's OK pastes this one; its name is chosen later as
        ' the virtual sensor's alias.
        S.Db.Execute("INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES ('TempDouble', 'P_Temp *2')")
        Station.SetField("mdlConfig", "stLattittude", "35.68")
        Dim sonati As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            sonati.Show()
            ' Insert formula: the builder opens; an existing formula is pasted, then "+ 1" typed.
            Station.Invoke(sonati, "btnAddformula_Click", Nothing, EventArgs.Empty)
            Dim builder As Form = Station.DefaultForm("frmFormula")
            Station.Invoke(builder, "btnFormula_Click", Nothing, EventArgs.Empty)
            Dim existing As Form = Station.DefaultForm("frmExistingFormula")
            Station.Invoke(existing, "btnOk_Click", Nothing, EventArgs.Empty)
            Dim formula As TextBox = Station.Part(builder, "txtFormula")
            Assert.Equal("P_Temp *2", formula.Text)
            ' The caret is moved to the end so that the plus button and " 1" append, giving
            ' "P_Temp *2" then " +" then " 1".
            formula.SelectionStart = formula.Text.Length
            Station.Invoke(builder, "btnPlus_Click", Nothing, EventArgs.Empty)
            formula.SelectedText = " 1"
            ' Add copies the builder's formula into the settings form and sets the type to
            ' Virtual.
            Station.Invoke(builder, "btnAdd_Click", Nothing, EventArgs.Empty)
            Assert.Equal("P_Temp *2 + 1", CType(Station.Part(sonati, "txtFinalFormoola"), TextBox).Text)
            Assert.Equal("Virtual", CType(Station.Part(sonati, "cmbSentype"), ComboBox).SelectedItem)

            ' The virtual sensor, on the station's module, with its formula and unit.
            CType(Station.Part(sonati, "cmbaliasname"), ComboBox).SelectedItem = "TempDouble"
            CType(Station.Part(sonati, "txtChanelName"), TextBox).Text = "Arithmetic"
            CType(Station.Part(sonati, "cmbunit"), ComboBox).SelectedItem = "C"
            ' Exactly one tblFormula row with alias TempDouble must result: Single fails on none
            ' or on two.
            Station.Invoke(sonati, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
            Dim f = S.Db.Execute("SELECT f.Formula, f.unit, t.SensorTypeName FROM tblFormula f JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.JoinSensorType_LoggerModuleID JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID WHERE f.AliasName = 'TempDouble'")
            Assert.Equal("P_Temp *2 + 1", f.Rows.Cast(Of DataRow).Single()("Formula"))
            Assert.Equal("C", f.Rows(0)("unit"))
            Assert.Equal("Virtual", f.Rows(0)("SensorTypeName"))
            Dim grid As DataGridView = Station.Part(sonati, "DGRD")
            Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("formula").Value) = "P_Temp *2 + 1")

            ' Initialize puts the sensor's value in, Evaluate computes it.
            Station.Invoke(sonati, "Button2_Click", Nothing, EventArgs.Empty)
            Station.Invoke(sonati, "btnEvaluate_Click", Nothing, EventArgs.Empty)
            Assert.EndsWith("21.5*2 + 1   = 44", CType(Station.Part(sonati, "txtFormula"), TextBox).Text)
        Finally
            ' Disposes the picker, the builder and the settings form, so a later test's
            ' DefaultForm call gets fresh instances.
            For Each name In {"frmExistingFormula", "frmFormula", "frmChannelsSettingSonati"}
                Station.DefaultForm(name).Dispose()
            Next
        End Try
    End Sub
    ''' <summary>Initialize puts stored aggregates over a minutes window (DB_) into the formula.</summary>
    <Fact>
    Public Sub StoredAggregatesOverMinutesGoIntoTheFormula()
        S.Sensors("Temp|1|21.5|1")
        S.Db.Execute("DELETE FROM tblSamplings")
        ' Values 2 and 3 stamped 2 and 3 minutes ago, both inside the 10-minute window: the sum is
        ' 5, the average 2.5, and the formula 5 + 2.5 = 7.5; the invariant culture keeps the
        ' stored date text the same on any machine.
        For Each v In {2, 3}
            S.Db.Execute("INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime) VALUES (40754, 1, " & v & ", '" & Date.Now.AddMinutes(-v).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "')")
        Next
        Dim sonati As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            sonati.Show()
            ' The DB_ terms name the sensor by its alias and the window as "10Minutes"; Initialize
            ' replaces each term with its aggregate.
            CType(Station.Part(sonati, "txtFormula"), TextBox).Text = "DB_SUM(Temp,10Minutes) + DB_AVG(Temp,10Minutes)"
            Station.Invoke(sonati, "Button2_Click", Nothing, EventArgs.Empty)
            Station.Invoke(sonati, "btnEvaluate_Click", Nothing, EventArgs.Empty)
            Assert.EndsWith("5 + 2.5   = 7.5", CType(Station.Part(sonati, "txtFormula"), TextBox).Text)
        Finally
            sonati.Dispose()
        End Try
    End Sub
    ''' <summary>A virtual sensor needs an alias and a channel name, and an alias the station has not used.</summary>
    <Fact>
    Public Sub AVirtualSensorWithoutChannelOrWithATakenAliasIsRefused()
        S.Sensors("Temp|1|21.5|1")
        S.Db.Execute("DELETE FROM tblFormula")
        S.Db.Execute("DELETE FROM tblSavedFormula")
        ' The saved name Temp is also the alias of the one sensor, so choosing it tests the
        ' taken-alias refusal.
        S.Db.Execute("INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES ('Temp', 'P_Temp')")
        Dim sonati As Form = Station.DefaultForm("frmChannelsSettingSonati")
        Try
            Using msg As New MsgBoxCatcher
                sonati.Show()
                CType(Station.Part(sonati, "cmbSentype"), ComboBox).SelectedItem = "Virtual"
                CType(Station.Part(sonati, "cmbaliasname"), ComboBox).SelectedItem = "Temp"
                ' The first click lacks a channel name and gets _0070; the second has one but a
                ' taken alias and gets _0071; a count of two shows each click raised exactly one
                ' box.
                Station.Invoke(sonati, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Assert.Equal(Station.Msg("_0070"), msg.Texts.Last)
                CType(Station.Part(sonati, "txtChanelName"), TextBox).Text = "Arithmetic"
                Station.Invoke(sonati, "btnAddVirtual_Click", Nothing, EventArgs.Empty)
                Assert.Equal(Station.Msg("_0071"), msg.Texts.Last)
                Assert.Equal(2, msg.Texts.Count)
            End Using
            ' Neither refusal wrote anything: still only the seeded sensor row and no formula.
            Assert.Equal(1, S.Db.Execute("SELECT * FROM tblJoinSensorType_LoggerModule").Rows.Count)
            Assert.Empty(S.Db.Execute("SELECT * FROM tblFormula").Rows)
        Finally
            sonati.Dispose()
        End Try
    End Sub
End Class
