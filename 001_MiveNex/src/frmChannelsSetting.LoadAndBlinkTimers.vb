' Loads the channel settings form: it chooses the interface language from a registry value, lists
' the station's logger modules in a combo box and a grid, loads the station's sensors into a
' second grid with their arithmetic formulas, and fills the combo boxes used to add new sensors.
' Each stage has its own Try, so a failure in one stage is only logged or ignored and the later
' stages still run. tblSensor is refilled three times, in order: with the sensor type list, then
' with the station's sensors, then with the type list again, and each loop reads whatever the last
' fill left there. Two timer handlers make buttons blink by switching their text colour. Option
' Compare Text makes every string comparison here case-insensitive, so "english" matches
' "English".
Option Compare Text

''' <summary>
''' parte dovom marbot be erne mojod dar station ha va sernahaye mojod dar hardware ha inja player mishavad
''' inja ha seranha va stantion ha vase behine kardane analizame jadid biroon keshide mishavad 
''' </summary>
''' <remarks></remarks>
Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    Private Sub frmChannelsSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' If reading the registry throws, neither language setter runs and the form keeps its
            ' designer text.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try

        cmbSentype.Items.Clear()

        Try
            ' The registry value is converted to a Boolean when it is assigned; a missing value or
            ' one that will not convert lands in the catch and leaves the box unchecked.
            chbxManualInpit.Checked = GetRegKey("Software\Lordabex\AWS\Config", "ManualInpit")
        Catch ex As Exception
            chbxManualInpit.Checked = False
        End Try

        Try
            txtFinalFormoola.Text = ""
            txtFormula.Text = ""
            tblAddSensors.Columns.Clear()
            DGRDModules.Rows.Clear()
            cmbModule.Items.Clear()
        Catch ex As Exception
            mduMain.WriteLog("txt:" + ex.Message)

        End Try

        '----------dgrd baza kardan database dorost---- '''''''''''''''''''''''''''''''''''''''''''''''''''
        'new way(hamantor ke database  avaz mishavad dgrd ham taghir mikonin)
        '--------------------dgrd aval---------------------------------------------------------------------------
        Try

            Call DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, False)

            For i As Integer = 0 To tblModules.Rows.Count - 1

                cmbModule.Items.Add(tblModules.Rows(i)("LoggerModuleName"))

            Next
            ' With no modules for the station this line throws, and the error is only logged.
            cmbModule.SelectedIndex() = 0
        Catch ex As Exception
            mduMain.WriteLog("GetLoggerModules_Of_Staion:" + ex.Message)
        End Try

        '------------------payin----------------------
        Try
            ' Rows(ii) addresses the row just added, which only holds because DGRDModules was
            ' emptied at the start of the load.
            For ii As Integer = 0 To tblModules.Rows.Count - 1

                DGRDModules.Rows.Add()
                DGRDModules.Rows(ii).Cells("LoggerModuleName").Value = tblModules.Rows(ii)("LoggerModuleName").ToString
                DGRDModules.Rows(ii).Cells("LoggerModuleModel").Value = tblModules.Rows(ii)("LoggerModuleModel").ToString
                DGRDModules.Rows(ii).Cells("VendorName").Value = tblModules.Rows(ii)("VendorName").ToString
                DGRDModules.Rows(ii).Cells("SerialNumber").Value = tblModules.Rows(ii)("SerialNumber").ToString
                DGRDModules.Rows(ii).Cells("HardwareVersion").Value = tblModules.Rows(ii)("HardwareVersion").ToString
                DGRDModules.Rows(ii).Cells("SoftwareVersion").Value = tblModules.Rows(ii)("SoftwareVersion").ToString
                DGRDModules.Rows(ii).Cells("ChannelNumber").Value = tblModules.Rows(ii)("ChannelNumber").ToString()

            Next

        Catch ex As Exception
            mduMain.WriteLog("For ii As:" + ex.Message)
        End Try

        '---------------------------dgrd dovom-------------------------------------------------------------------

        '------------------gorefntan listha az serverr---------------------------------------------
        Try

            ' These columns can be added without a duplicate-name error only because
            ' tblAddSensors.Columns was cleared earlier in this handler.
            tblAddSensors.Columns.Add("channelname")
            tblAddSensors.Columns.Add("SensorAliasName")
            tblAddSensors.Columns.Add("SensorValue")
            tblAddSensors.Columns.Add("LastValueUpdatedDateTime")
            tblAddSensors.Columns.Add("FK_SensorTypeID")
            tblAddSensors.Columns.Add("SensorTypeName")
            tblAddSensors.Columns.Add("FK_LoggerModuleID")
            tblAddSensors.Columns.Add("IsSendingAlarm")
            tblAddSensors.Columns.Add("WMOCode")
            Call DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, False)


        Catch ex As Exception
            mduMain.WriteLog("GetLoggerModules_Of_Staion:" + ex.Message)
        End Try

        Try
            ' Here tblSensor holds the sensor type list, which supplies the choices for the
            ' SenType and SenUnit grid columns.
            Call DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
            SenType.Items.Clear()
            SenUnit.Items.Clear()
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                SenType.Items.Add(tblSensor.Rows(i)("SensorTypeName"))
                SenUnit.Items.Add(tblSensor.Rows(i)("MeasurementUnit"))
            Next


            '------------------------FillDataGridview-2-----------------------------------------
            Try
                DGRD.Rows.Clear()
                ' tblSensor is overwritten with the station's sensors, and both the loop below and
                ' the AliasNameCombo loop read this content.
                Call DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            Catch ex As Exception
                mduMain.WriteLog("GetSensors_Of_Staion:" + ex.Message)
            End Try
            '-----for module object list
            Try
                For i As Integer = 0 To tblSensor.Rows.Count - 1

                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")

                    ' Cell 5 is taken to be a combo cell; if the cast fails, the rest of the rows
                    ' are skipped and the error is logged. The alias is added to Items before
                    ' Value is set so that the cell's value is one of its own items.
                    Dim cmb = CType(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    cmb.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                    cmb.Value = tblSensor.Rows(i)("SensorAliasName")


                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")

                    ' Because of Option Compare Text, a channel named "arithmetic" in any letter
                    ' case also matches.
                    If tblSensor.Rows(i)("ChannelName") = "Arithmetic" Then

                        Call DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i)("JoinSensorType_LoggerModuleID"))

                        ' If the formula lookup returns no rows, the formula shows as "-".
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                        ' The unit is replaced only when a formula row exists; otherwise the
                        ' sensor type's measurement unit set above is kept.
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0)("unit")

                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If
                    ' btnNext ends up enabled only if at least one sensor row is loaded.
                    btnNext.Enabled = True
                Next

            Catch ex As Exception
                mduMain.WriteLog("usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul:" + ex.Message)
            End Try

            For kkkkkk As Integer = 0 To tblSensor.Rows.Count - 1
                ' Each call gets the row's type name, its grid row index and its alias, so grid
                ' row k must still match tblSensor row k.
                AliasNameCombo(tblSensor.Rows(kkkkkk)("SensorTypeName"), kkkkkk, tblSensor.Rows(kkkkkk)("SensorAliasName"))
            Next
        Catch ex As Exception
            mduMain.WriteLog("AliasNameCombo:" + ex.Message)
        End Try

        Try
            cmbunit.Items.Clear()
        Catch ex As Exception
        End Try

        Try
            ' The type list is loaded again because tblSensor now holds station sensors. Type
            ' names and units are added in the same order, so index k in cmbSentype and index k in
            ' cmbunit describe the same type.
            Call DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
            For kk As Integer = 0 To tblSensor.Rows.Count - 1
                cmbSentype.Items.Add(tblSensor.Rows(kk)("SensorTypeName"))
                cmbunit.Items.Add(tblSensor.Rows(kk)("MeasurementUnit"))
            Next
        Catch ex As Exception
            mduMain.WriteLog("SenType:" + ex.Message)
        End Try

        Try
            ' Selecting index 0 throws on an empty list, and because all three selections share
            ' one Try, an empty cmbSentype also leaves cmbaliasname and cmbunit unselected.
            cmbSentype.SelectedIndex = 0
            cmbaliasname.SelectedIndex = 0
            cmbunit.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tmrBlinkButton1_Tick(sender As Object, e As EventArgs) Handles tmrBlinkButton1.Elapsed
        ' The timer is stopped while the colour changes and started again afterwards, so ticks
        ' cannot overlap; black turns to green and any other colour turns back to black.
        tmrBlinkButton1.Enabled = False
        Try
            If (btnNext.ForeColor = Color.Black) Then
                btnNext.ForeColor = Color.Green
            Else
                btnNext.ForeColor = Color.Black
            End If

        Catch ex As Exception
            MsgBox("tmrBlinkButton1: " & ex.Message)
        End Try
        tmrBlinkButton1.Enabled = True
    End Sub
    Private Sub tmrBlinkButton2_Tick(sender As Object, e As EventArgs) Handles tmrBlinkButton2.Elapsed
        ' Same blink pattern as tmrBlinkButton1, applied to btn.
        tmrBlinkButton2.Enabled = False
        Try
            If (btn.ForeColor = Color.Black) Then
                btn.ForeColor = Color.Green
            Else
                btn.ForeColor = Color.Black
            End If

        Catch ex As Exception
            MsgBox("tmrBlinkButton2: " & ex.Message)
        End Try
        tmrBlinkButton2.Enabled = True
    End Sub

End Class
