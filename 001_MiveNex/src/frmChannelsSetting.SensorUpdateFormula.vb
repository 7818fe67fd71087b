' Two paths save sensor settings. btnSensorUpdate writes each ticked row through two database
' calls, then rebuilds DGRD from tblSensor and refills each alias combo with AliasNameCombo.
' Button1 writes every row's alias and type in one Update_Sensors_Definition call and closes the
' form. The formula buttons work on txtFormula and the shared field formool. All save paths set
' flagchange to True.
Option Compare Text

Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves alias, value and formula of the ticked sensors, then reloads the grid from the database.
    ''' </summary>
    Private Sub btnSensorUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensorUpdate.Click
        ' This is set before any save, so it stays True even when every save below fails.
        flagchange = True
        Try
            For n As Integer = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(n).Cells("SSelect").Value = True Then
                    Dim dTableSensors As New DataTable
                    ' Each ticked row gets its own one-row table, so each update call sees a
                    ' single sensor.
                    For Each c As String In {"JoinSensorType_LoggerModuleID", "SensorAliasName", "LoggerModuleName", "SensorValue", "LastValueUpdatedDateTime"}
                        dTableSensors.Columns.Add(c)
                    Next
                    ' If the SenID cell is empty, ToString throws. The outer Catch then logs the
                    ' error and skips all remaining rows.
                    dTableSensors.Rows.Add(DGRD.Rows(n).Cells("SenID").Value.ToString, DGRD.Rows(n).Cells("AliasName").Value, DGRD.Rows(n).Cells("SenOwner").Value, DGRD.Rows(n).Cells("SenValue").Value, Date.Now)
                    ' A nonzero result only shows a warning, and the formula update below still
                    ' runs for this row.
                    If DatabaseLayer.updatetblJoinSensorType_LoggerModule(dTableSensors, DGRD.Rows(n).Cells("SenID").Value) <> 0 Then MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Exclamation)
                    Try
                        ' Formula errors are caught here for each row, so the loop goes on with
                        ' the next ticked row.
                        DatabaseLayer.tblFormula_Update(DGRD.Rows(n).Cells("SenID").Value, DGRD.Rows(n).Cells("formula").Value, DGRD.Rows(n).Cells("SenUnit").Value)
                    Catch ex As Exception
                        MsgBox("خطا در ویرایش فرمول" & ex.Message)
                    End Try
                End If
            Next
        Catch ex As Exception
            ' The reload below runs even after this logged failure.
            WriteLog("btnSensorUpdate: " & ex.Message)
        End Try
        Try
            ' Grid row i is built from tblSensor row i, and the AliasNameCombo pass below relies
            ' on that match.
            DGRD.Rows.Clear()
            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()
                DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")
                DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
                ' The loaded alias is added as an item before it is set as Value, so the combo
                ' accepts the value.
                Dim combo As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                combo.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                combo.Value = tblSensor.Rows(i).Item("SensorAliasName")
                DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")
                ' Only Arithmetic channels get a looked-up formula. They use the first row found,
                ' or "-" when no row is found.
                DGRD.Rows(i).Cells("formula").Value = "-"
                If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                    DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                End If
            Next
            ' This runs as a second pass, after every row exists, and passes in each row's stored
            ' alias.
            For j As Integer = 0 To tblSensor.Rows.Count - 1
                AliasNameCombo(tblSensor.Rows(j).Item("SensorTypeName"), j, tblSensor.Rows(j).Item("SensorAliasName"))
            Next
        Catch ex As Exception
            WriteLog("btnSensorUpdate: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Puts the sensors' present values (P_) and stored aggregates (DB_) into the formula.</summary>
    Private Sub btnIitielize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIitielize.Click
        ' Only the text before the first separator line is used, with line breaks removed. For
        ' example, "a+b" + vbCrLf + separator + "note" becomes "a+b".
        Dim ss() As String = Split(Me.txtFormula.Text, "_________________________________________________________________________________________")
        formool = Initialized_P(Replace(ss(0), vbCrLf, ""))
        Initialized_DB(formool)
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim ev As New mcCalc
        ' The result is appended to the box, so each click adds one more " = ..." to the text.
        Me.txtFormula.Text = Me.txtFormula.Text & "   = " & ev.evaluate(initilize)
    End Sub

    Private Sub btnAddformula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddformula.Click
        Me.txtFormula.Text = ""
        frmFormula.Show()
    End Sub

    ''' <summary>Confirm: saves every row's alias and sensor type, then closes.</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Dtsenupdate As New DataTable
        Dtsenupdate.Columns.Add("JoinSensorType_LoggerModuleID")
        Dtsenupdate.Columns.Add("SensorAliasName")
        Dtsenupdate.Columns.Add("SensorTypeName")
        Try
            For ll As Integer = 0 To DGRD.Rows.Count - 1
                ' Convert.ToString turns an unset combo Value into an empty string instead of
                ' throwing.
                Dtsenupdate.Rows.Add(DGRD.Rows(ll).Cells("SenID").Value, Convert.ToString(CType(DGRD.Rows(ll).Cells(5), DataGridViewComboBoxCell).Value), DGRD.Rows(ll).Cells("SenType").Value)
            Next
            DatabaseLayer.Update_Sensors_Definition(Dtsenupdate)
            flagchange = True
        Catch ex As Exception
            WriteLog("Button1: " & ex.Message)
        End Try
        ' The form closes even when the save failed and was only logged.
        Me.Close()
    End Sub
End Class
