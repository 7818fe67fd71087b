' Loads one station's logger modules and sensors into the form's grids and combo boxes, and lets
' the user replace that station's modules with a single default module. The load handler fills
' shared tables in a fixed order: modules, then the sensor-type list, then the station's sensors,
' then the type list again. Because tblSensor is refilled each time, it holds the sensor-type list
' when loading ends, not the station sensors. The scan handler clears the station's modules and
' defines one "ScreenBox" module. It then shows that module, writes it to a fixed-width text file
' and adds the default sensors. Option Compare Text makes every = string comparison here
' case-insensitive.
Option Compare Text

Imports GaugePanel
Imports System.Security.AccessControl
Imports System.IO.Ports
Imports System.ServiceProcess
Imports System.Runtime.CompilerServices

Imports System.ServiceModel
Imports System.ServiceModel.Security

Partial Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each stage has its own Try block, so a failing stage is logged or ignored and the later
    ''' stages still run on whatever the shared tables hold at that point.
    ''' </summary>
    Private Sub frmChannelsSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbSentype.Items.Clear()
        Try
            ' With text comparison, a stored value of "english" also selects English. If the
            ' registry read or the language switch throws, the exception is swallowed and the form
            ' keeps its designer text.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try

        Try

            ' Everything is cleared before it is refilled, so reloading does not duplicate rows.
            ' Clearing tblAddSensors' columns keeps the Columns.Add calls below from throwing on
            ' names that already exist.
            txtFinalFormoola.Text = ""
            txtFormula.Text = ""
            tblAddSensors.Columns.Clear()
            DGRDModules.Rows.Clear()
            cmbModule.Items.Clear()

        Catch ex As Exception
            WriteLog("txt:" & ex.Message)
        End Try
        Try
            ' If no modules come back, setting SelectedIndex to 0 throws
            ' ArgumentOutOfRangeException, and it is logged with the same message as a database
            ' failure.
            DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, False)
            Dim ii As Integer = 0
            For ii = 0 To tblModules.Rows.Count - 1
                cmbModule.Items.Add(tblModules.Rows(ii)("LoggerModuleName"))
            Next
            cmbModule.SelectedIndex = 0
        Catch ex As Exception
            WriteLog("GetLoggerModules_Of_Staion:" & ex.Message)
        End Try

        Try

            ' Row ii of the grid matches row ii of tblModules only because DGRDModules was emptied
            ' above and Rows.Add appends.
            For ii As Integer = 0 To tblModules.Rows.Count - 1
                DGRDModules.Rows.Add()
                DGRDModules.Rows(ii).Cells("LoggerModuleName").Value = tblModules.Rows(ii)("LoggerModuleName").ToString
                DGRDModules.Rows(ii).Cells("LoggerModuleModel").Value = tblModules.Rows(ii)("LoggerModuleModel").ToString
                DGRDModules.Rows(ii).Cells("VendorName").Value = tblModules.Rows(ii)("VendorName").ToString
                DGRDModules.Rows(ii).Cells("SerialNumber").Value = tblModules.Rows(ii)("SerialNumber").ToString
                DGRDModules.Rows(ii).Cells("HardwareVersion").Value = tblModules.Rows(ii)("HardwareVersion").ToString
                DGRDModules.Rows(ii).Cells("SoftwareVersion").Value = tblModules.Rows(ii)("SoftwareVersion").ToString
                DGRDModules.Rows(ii).Cells("ChannelNumber").Value = tblModules.Rows(ii)("ChannelNumber").ToString
            Next
        Catch ex As Exception
            WriteLog("For ii As:" & ex.Message)
        End Try
        Try
            ' These columns are added without a type, so they default to String, and the table
            ' starts with no rows.
            tblAddSensors.Columns.Add("channelname")
            tblAddSensors.Columns.Add("SensorAliasName")
            tblAddSensors.Columns.Add("SensorValue")
            tblAddSensors.Columns.Add("LastValueUpdatedDateTime")
            tblAddSensors.Columns.Add("FK_SensorTypeID")
            tblAddSensors.Columns.Add("SensorTypeName")
            tblAddSensors.Columns.Add("FK_LoggerModuleID")
            tblAddSensors.Columns.Add("IsSendingAlarm")
            tblAddSensors.Columns.Add("WMOCode")
            DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, False)
        Catch ex As Exception
            WriteLog("GetLoggerModules_Of_Staion:" & ex.Message)
        End Try

        Try

            ' At this point tblSensor holds the sensor-type list. Each row adds its type name and
            ' its unit at the same index of the SenType and SenUnit combo columns, so the two
            ' lists stay aligned.
            DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
            SenType.Items.Clear()
            SenUnit.Items.Clear()
            Dim ii As Integer = 0

            For ii = 0 To tblSensor.Rows.Count - 1
                SenType.Items.Add(tblSensor.Rows(ii)("SensorTypeName"))
                SenUnit.Items.Add(tblSensor.Rows(ii)("MeasurementUnit"))

            Next

            Try
                DGRD.Rows.Clear()
                ' This overwrites tblSensor with the station's sensors. The rows of the type list
                ' loaded just above are no longer in the table.
                DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            Catch ex As Exception
                WriteLog("GetSensors_Of_Staion:" & ex.Message)
            End Try
            Try
                For ii = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(ii).Cells("SenID").Value = tblSensor.Rows(ii)("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(ii).Cells("SenOwner").Value = tblSensor.Rows(ii)("LoggerModuleName")
                    ' The column at index 5 must be a combo-box column, or the cast throws and the
                    ' Catch below stops filling the remaining rows. The cell's only item is the
                    ' current alias, so assigning it as Value is accepted.
                    Dim combo As DataGridViewComboBoxCell = CType(DGRD.Rows(ii).Cells(5), DataGridViewComboBoxCell)
                    combo.Items.Add(tblSensor.Rows(ii)("SensorAliasName"))
                    combo.Value = tblSensor.Rows(ii)("SensorAliasName")
                    DGRD.Rows(ii).Cells("SenName").Value = tblSensor.Rows(ii)("ChannelName")
                    DGRD.Rows(ii).Cells("SenType").Value = tblSensor.Rows(ii)("SensorTypeName")
                    DGRD.Rows(ii).Cells("SenValue").Value = tblSensor.Rows(ii)("SensorValue")
                    DGRD.Rows(ii).Cells("SenUnit").Value = tblSensor.Rows(ii)("MeasurementUnit")
                    ' The match is case-insensitive. tblSensor1 is refilled for each arithmetic
                    ' row.
                    If tblSensor.Rows(ii)("ChannelName") = "Arithmetic" Then
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(ii)("JoinSensorType_LoggerModuleID"))
                        ' Only the first formula row is used. An empty result shows "-".
                        DGRD.Rows(ii).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                    Else
                        DGRD.Rows(ii).Cells("formula").Value = "-"
                    End If


                Next

            Catch ex As Exception
                WriteLog("usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul:" & ex.Message)
            End Try

            ' This loop runs even if the grid loop above failed partway, because it is outside
            ' that inner Try.
            For ii = 0 To tblSensor.Rows.Count - 1
                AliasNameCombo(tblSensor.Rows(ii)("SensorTypeName"), ii, tblSensor.Rows(ii)("SensorAliasName"))
            Next
        Catch ex As Exception
            WriteLog("AliasNameCombo:" & ex.Message)
        End Try

        Try
            cmbunit.Items.Clear()

        Catch ex As Exception

        End Try
        Try
            ' tblSensor is loaded with the sensor-type list a second time, and this is the content
            ' it keeps after loading.
            DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
            Dim ii As Integer = 0

            For ii = 0 To tblSensor.Rows.Count - 1
                cmbSentype.Items.Add(tblSensor.Rows(ii)("SensorTypeName"))
                cmbunit.Items.Add(tblSensor.Rows(ii)("MeasurementUnit"))
            Next

        Catch ex As Exception
            WriteLog("SenType:" & ex.Message)
        End Try
        Try
            ' If cmbSentype is empty, the first assignment throws and the other two combos are
            ' left unselected, because one Catch covers all three lines.
            cmbSentype.SelectedIndex = 0
            cmbaliasname.SelectedIndex = 0
            cmbunit.SelectedIndex = 0
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Asks a yes/no question first. Answering No returns before anything is changed.
    ''' </summary>
    Private Sub btnScan_Click(sender As System.Object, e As System.EventArgs) Handles btnScan.Click

        Dim tblAdd As DataTable = New DataTable
        Dim tblProperty As DataTable = New DataTable
        Dim answer As Long = 0
        answer = MsgBox("آیا می خواهید  ماژول فعلی حذف شده و پیکربندی مجدد اانجام دهید؟", vbQuestion + vbYesNo)
        If answer = vbNo Then
            Return
        End If
        Dim fs As System.IO.FileStream
        Dim sw As System.IO.StreamWriter

        ' The station's modules are cleared before the new module is defined. Nothing restores
        ' them if a later step fails.
        DatabaseLayer.ClearAllModulesByStation(False)


        tblAdd.Clear()

        tblAdd.Columns.Add("LoggerModuleID")
        tblAdd.Columns.Add("LoggerModuleName")
        tblAdd.Columns.Add("LoggerModuleModel")
        tblAdd.Columns.Add("VendorName")
        tblAdd.Columns.Add("SerialNumber")
        tblAdd.Columns.Add("HardwareVersion")
        tblAdd.Columns.Add("SoftwareVersion")
        tblAdd.Columns.Add("ChannelNumber")

        Try

            DGRDModules.Rows.Clear()

            DGRD.Rows.Clear()
            cmbModule.Items.Clear()

        Catch ex As Exception

        End Try
        '------------------------------------------------------------------ADD NEW LOGGERMODULE TO DATABASE

        Try
            tblAdd.Rows.Add()

            ' The ID is built by appending "0" to the station code text and converting the result
            ' with Val. For example, a code of 40754 gives "407540", which becomes 407540.
            tblAdd.Rows(0)("LoggerModuleID") = Val(stWmocode.ToString & "0")
            tblAdd.Rows(0)("LoggerModuleName") = "ScreenBox"

            tblAdd.Rows(0)("LoggerModuleModel") = "-"
            tblAdd.Rows(0)("VendorName") = "NoVendor"
            tblAdd.Rows(0)("SerialNumber") = "-"
            tblAdd.Rows(0)("HardwareVersion") = "-"
            tblAdd.Rows(0)("SoftwareVersion") = "-"
            Try
                tblAdd.Rows(0)("ChannelNumber") = ""
            Catch ex As Exception
                tblAdd.Rows(0)("ChannelNumber") = ""
            End Try
            ' The module is saved before the grid is filled. If saving throws, a message prefixed
            ' "define" is shown and the grid and cmbModule stay empty.
            DatabaseLayer.DefineLoggerModules_For_Station(tblAdd, stWmocode, False)
            Dim ii As Integer = 0
            For ii = 0 To tblAdd.Rows.Count - 1
                DGRDModules.Rows.Add()
                DGRDModules.Rows(ii).Cells("LoggerModuleName").Value = tblAdd.Rows(ii)("LoggerModuleName").ToString
                DGRDModules.Rows(ii).Cells("LoggerModuleModel").Value = tblAdd.Rows(ii)("LoggerModuleModel").ToString
                DGRDModules.Rows(ii).Cells("VendorName").Value = tblAdd.Rows(ii)("VendorName").ToString
                DGRDModules.Rows(ii).Cells("SerialNumber").Value = tblAdd.Rows(ii)("SerialNumber").ToString
                DGRDModules.Rows(ii).Cells("HardwareVersion").Value = tblAdd.Rows(ii)("HardwareVersion").ToString
                DGRDModules.Rows(ii).Cells("SoftwareVersion").Value = tblAdd.Rows(ii)("SoftwareVersion").ToString
                DGRDModules.Rows(ii).Cells("ChannelNumber").Value = tblAdd.Rows(ii)("ChannelNumber").ToString
                cmbModule.Items.Add(tblAdd.Rows(ii)("LoggerModuleName"))
            Next
            cmbModule.SelectedIndex = 0
        Catch ex As Exception
            MsgBox("define" & ex.Message)
        End Try
        Try
            ' The file name is appended directly to the logging path value, so that value must end
            ' with a path separator. FileMode.Create overwrites an earlier file for the same
            ' station.
            fs = New System.IO.FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.ReadWrite)

            sw = New System.IO.StreamWriter(fs)
            Try

                ' Each field is padded to a 30-character column with Space(30 - length). For
                ' example, "VendorName" has 10 characters, so 20 spaces follow it. A value longer
                ' than 30 characters makes the Space argument negative, which throws, and the
                ' empty Catch ends the write.
                sw.WriteLine("LoggerModuleName" & Space(30 - "LoggerModuleName".Length) & "VendorName" & Space(30 - "VendorName".Length) & "LoggerModuleModel" & Space(30 - "LoggerModuleModel".Length) & "SerialNumber" & Space(30 - "SerialNumber".Length) & "HardwareVersion" & Space(30 - "HardwareVersion".Length) & "SoftwareVersion" & Space(30 - "SoftwareVersion".Length) & "ChannelNumber" & Space(30 - "ChannelNumber".Length) & "LoggerModuleID" & Space(30 - "LoggerModuleID".Length) & "Wmocode" & Space(30 - "Wmocode".Length))
                Try
                    For ii As Integer = 0 To tblAdd.Rows.Count - 1
                        sw.WriteLine(tblAdd.Rows(ii)("LoggerModuleName") & Space(30 - tblAdd.Rows(ii)("LoggerModuleName").ToString.Length) & tblAdd.Rows(ii)("VendorName") & Space(30 - tblAdd.Rows(ii)("VendorName").ToString.Length) & tblAdd.Rows(ii)("LoggerModuleModel").ToString & Space(30 - tblAdd.Rows(ii)("LoggerModuleModel").ToString.Length) & tblAdd.Rows(ii)("SerialNumber").ToString & Space(30 - tblAdd.Rows(ii)("SerialNumber").ToString.Length) & tblAdd.Rows(ii)("HardwareVersion").ToString & Space(30 - tblAdd.Rows(ii)("HardwareVersion").ToString.Length) & tblAdd.Rows(ii)("SoftwareVersion").ToString & Space(30 - tblAdd.Rows(ii)("SoftwareVersion").ToString.Length) & tblAdd.Rows(ii)("ChannelNumber").ToString & Space(30 - tblAdd.Rows(ii)("ChannelNumber").ToString.Length) & tblAdd.Rows(ii)("LoggerModuleID").ToString & Space(30 - tblAdd.Rows(ii)("LoggerModuleID").ToString.Length) & stWmocode.ToString & Space(30 - stWmocode.ToString.Length))

                    Next
                    ' The writer is flushed and closed and the stream disposed only when every
                    ' line was written.
                    sw.Flush()
                    sw.Close()
                    fs.Dispose()
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
        Catch ex As Exception
        End Try
        Try
            ' The sensor grid is cleared again just before the default sensors are added, so only
            ' the defaults are shown.
            DGRD.Rows.Clear()
            addSensorDefault()
        Catch
        End Try
        ''--------------------------------------------------------ADD DEFAULT AWS SENSORS 

    End Sub



    ''' <summary>
    ''' When the grid rejects a value in the AliasName column, the alias becomes "NA" and the unit
    ''' "-". A rejected unit becomes "-". Errors in other columns are left unhandled here.
    ''' </summary>
    Private Sub DGRD_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        If DGRD.Columns(e.ColumnIndex).Name = "AliasName" Then
            DGRD.Rows(e.RowIndex).Cells("AliasName").Value = "NA"
            DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"

        ElseIf DGRD.Columns(e.ColumnIndex).Name = "SenUnit" Then
            DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
End Class
