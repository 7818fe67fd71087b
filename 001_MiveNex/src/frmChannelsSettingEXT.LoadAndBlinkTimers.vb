' Loads the channel-settings form and drives two blink timers. The load handler runs a fixed
' series of steps: it picks the UI language and the manual-input flag from the registry, fills the
' module combo and grid, loads sensor types and station sensors into the main grid, and then fills
' the add-sensor combos. Each step has its own Try, so a failure is logged and the later steps
' still run. The tables tblModules, tblSensor and tblSensor1 are shared and reloaded between
' steps, so tblSensor holds different data depending on where it is read.
Option Compare Text

#Region "Imports"

Imports System.Threading
Imports System.ServiceProcess
Imports MiveNex.ModbusLib
Imports System.IO.Ports
Imports System.IO.Pipes

#End Region

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

#Region "Global vars"
#End Region

    Private Sub frmChannelsSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive, so "english" also
            ' selects English. If the registry read throws, the empty Catch means neither language
            ' setter runs.
            If (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language") = "English") Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        cmbSentype.Items.Clear()
        Try
            ' The registry value is converted to Boolean implicitly. A missing or non-Boolean
            ' value throws, and the box falls back to unchecked.
            chbxManualInpit.Checked = mdlConfig.GetRegKey("Software\Lordabex\AWS\Config\Ext", "ManualInpit")
        Catch ex As Exception
            chbxManualInpit.Checked = False
        End Try


        Try
            txtFinalFormoola.Text = ""
            txtFormula.Text = ""
            ' The columns are cleared so that adding them again later does not throw a
            ' duplicate-column error when the form loads a second time.
            tblAddSensors.Columns.Clear()
            DGRDModules.Rows.Clear()

            cmbModule.Items.Clear()

        Catch ex As Exception
            WriteLog_ConfigExt("txt:" & ex.Message)
        End Try


        Try
            mduMain.DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, True)

            For i As Integer = 0 To tblModules.Rows.Count - 1
                cmbModule.Items.Add(tblModules.Rows(i)("LoggerModuleName"))
            Next
            ' If the station has no modules, setting index 0 throws. The error is logged under the
            ' same message as a failed query.
            cmbModule.SelectedIndex = 0
        Catch ex As Exception
            WriteLog_ConfigExt("GetLoggerModules_Of_Staion:" & ex.Message)
        End Try


        Try

            ' Each grid row is added just before it is filled, so Rows(i) matches table row i only
            ' because the grid was cleared earlier in this handler.
            For i As Integer = 0 To tblModules.Rows.Count - 1

                DGRDModules.Rows.Add()

                DGRDModules.Rows(i).Cells("LoggerModuleName").Value = tblModules.Rows(i)("LoggerModuleName").ToString
                DGRDModules.Rows(i).Cells("LoggerModuleModel").Value = tblModules.Rows(i)("LoggerModuleModel").ToString
                DGRDModules.Rows(i).Cells("VendorName").Value = tblModules.Rows(i)("VendorName").ToString
                DGRDModules.Rows(i).Cells("SerialNumber").Value = tblModules.Rows(i)("SerialNumber").ToString
                DGRDModules.Rows(i).Cells("HardwareVersion").Value = tblModules.Rows(i)("HardwareVersion").ToString
                DGRDModules.Rows(i).Cells("SoftwareVersion").Value = tblModules.Rows(i)("SoftwareVersion").ToString
                DGRDModules.Rows(i).Cells("ChannelNumber").Value = tblModules.Rows(i)("ChannelNumber").ToString

            Next

        Catch ex As Exception
            WriteLog_ConfigExt("For ii As:" & ex.Message)
        End Try

        Try

            tblAddSensors.Columns.Add("channelname")
            tblAddSensors.Columns.Add("SensorAliasName")
            tblAddSensors.Columns.Add("SensorValue")
            tblAddSensors.Columns.Add("LastValueUpdatedDateTime")
            tblAddSensors.Columns.Add("FK_SensorTypeID")
            tblAddSensors.Columns.Add("SensorTypeName")
            tblAddSensors.Columns.Add("FK_LoggerModuleID")
            tblAddSensors.Columns.Add("IsSendingAlarm")
            tblAddSensors.Columns.Add("WMOCode")

            ' tblModules is reloaded here with the same call as before. The grids filled above are
            ' not refreshed from this second load.
            mduMain.DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, True)


        Catch ex As Exception
            WriteLog_ConfigExt("GetLoggerModules_Of_Staion:" & ex.Message)
        End Try


        Try
            ' At this point tblSensor holds the sensor-type list. The type and unit column combos
            ' get items at matching positions, so item k of SenUnit is the unit of type k.
            mduMain.DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
            SenType.Items.Clear()
            SenUnit.Items.Clear()
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                SenType.Items.Add(tblSensor.Rows(i)("SensorTypeName"))
                SenUnit.Items.Add(tblSensor.Rows(i)("MeasurementUnit"))
            Next

            Try
                DGRD.Rows.Clear()
                ' tblSensor is overwritten here with the sensors of the station. Every read below
                ' this call, up to the next type-list load, uses these rows.
                mduMain.DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)

            Catch ex As Exception
                WriteLog_ConfigExt("usp_GetSensorsOfStation_ByMainExt:" & ex.Message)
            End Try

            Try
                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()

                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")

                    Dim cell As DataGridViewComboBoxCell

                    ' The alias column is reached by position 5, not by name. Each row's combo
                    ' gets its own item list holding its current alias, so the Value assignment is
                    ' accepted.
                    cell = CType(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    cell.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                    cell.Value = tblSensor.Rows(i)("SensorAliasName")

                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")

                    ' Under Option Compare Text, any casing of "Arithmetic" matches.
                    If tblSensor.Rows(i)("ChannelName") = "Arithmetic" Then

                        ' If the formula query returns no row, the formula shows "-". Any
                        ' exception here ends the loop, and later sensors are not added to the grid.
                        mduMain.DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode,
                                                                                                        tblSensor.Rows(i)("JoinSensorType_LoggerModuleID"))

                        ' Example: if the formula query returns one row, that row's Formula is
                        ' shown and its unit replaces the sensor's MeasurementUnit. If it returns
                        ' zero rows, the cell shows "-" and the unit is left unchanged.
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0)("unit")
                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If
                    ' The Next button is enabled only after at least one sensor row has been
                    ' added.
                    btnNext.Enabled = True

                Next

            Catch ex As Exception
                WriteLog_ConfigExt("usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul:" & ex.Message)
            End Try


            ' This loop runs after the grid is filled and outside the inner Try. An exception for
            ' one row stops the remaining rows and is logged as AliasNameCombo.
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                AliasNameCombo(tblSensor.Rows(i)("SensorTypeName"), i, tblSensor.Rows(i)("SensorAliasName"))
            Next

        Catch ex As Exception
            WriteLog_ConfigExt("AliasNameCombo:" & ex.Message)
        End Try

        Try
            cmbunit.Items.Clear()

        Catch ex As Exception

        End Try

        Try
            ' tblSensor is reloaded with the type list for the add-sensor combos. Those combos
            ' were cleared earlier in this handler, so their items are not duplicated on reload.
            mduMain.DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
            For i As Integer = 0 To tblSensor.Rows.Count - 1

                cmbSentype.Items.Add(tblSensor.Rows(i)("SensorTypeName"))

                cmbunit.Items.Add(tblSensor.Rows(i)("MeasurementUnit"))

            Next
        Catch ex As Exception
            WriteLog_ConfigExt("SenType:" & ex.Message)
        End Try
        Try
            ' All three selections share one silent Try. If any combo is empty, setting its index
            ' throws and the selections after it are skipped.
            cmbSentype.SelectedIndex = 0
            cmbaliasname.SelectedIndex = 0
            cmbunit.SelectedIndex = 0

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The timer is stopped while the handler runs so that ticks cannot overlap, then restarted.
    ''' Black turns to green and any other colour turns to black. On an error, the modal message box
    ''' keeps the timer stopped until the box is closed.
    ''' </summary>
    Private Sub tmrBlinkButton1_Tick(sender As Object, e As EventArgs) Handles tmrBlinkButton1.Elapsed

        tmrBlinkButton1.Enabled = False

        Try

            If btnNext.ForeColor = Color.Black Then
                btnNext.ForeColor = Color.Green
            Else
                btnNext.ForeColor = Color.Black
            End If

        Catch ex As Exception
            MsgBox("tmrBlinkButton1: " + ex.Message)
        End Try
        tmrBlinkButton1.Enabled = True
    End Sub

    ''' <summary>
    ''' Works the same way as the first blink handler, but for btn and its own timer.
    ''' </summary>
    Private Sub tmrBlinkButton2_Tick(sender As Object, e As EventArgs) Handles tmrBlinkButton2.Elapsed
        tmrBlinkButton2.Enabled = False
        Try

            If btn.ForeColor = Color.Black Then
                btn.ForeColor = Color.Green
            Else
                btn.ForeColor = Color.Black
            End If
        Catch ex As Exception
            MsgBox("tmrBlinkButton2: " + ex.Message)
        End Try
        tmrBlinkButton2.Enabled = True
    End Sub


End Class
