' Saves the sensor alias names edited in the grid, reloads the grid from the database, and then
' writes a fixed-width text log of the station's sensor configuration. The handler passes the
' grid's rows to the update call as a three-column DataTable, then clears the grid and rebuilds it
' from tblSensor. It also looks up a formula for each arithmetic channel. Option Compare Text
' makes every string "=" in this class case-insensitive, including the channel-name test and the
' service-name lookup.
Option Compare Text
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.ServiceProcess
Imports System.Timers
Imports System.ServiceModel
Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The blinking timer is stopped first, so the button stops blinking even if a later step
        ' throws.
        tmrBlinkButton2.Enabled = False
        Dim x As Long
        Dim dt As New DataTable
        dt.Columns.Add("JoinSensorType_LoggerModuleID")
        dt.Columns.Add("SensorAliasName")
        dt.Columns.Add("SensorTypeName")
        ' With an empty grid the loop does not run, and the update receives an empty table.
        For x = 0 To DGRD.Rows.Count - 1
            dt.Rows.Add()
            With dt.Rows.Item(x)
                .Item("JoinSensorType_LoggerModuleID") = DGRD.Rows.Item(x).Cells("SenID").Value
                ' Column index 5 must be a combo box column, or DirectCast throws. An alias cell
                ' with no value makes ToString throw here, outside any Try, so the update is never
                ' reached.
                Dim Aliass As DataGridViewComboBoxCell = DirectCast(DGRD.Rows.Item(x).Cells(5), DataGridViewComboBoxCell)
                .Item("SensorAliasName") = Aliass.Value.ToString
                .Item("SensorTypeName") = DGRD.Rows.Item(x).Cells("SenType").Value
            End With
        Next
        ' All edits go to the database in one call before the grid is rebuilt. The reload that
        ' follows then shows the stored values rather than the typed ones.
        DatabaseLayer.Update_Sensors_Definition(dt)
        Try
            DGRD.Rows.Clear()
            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Try
            For x = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()
                DGRD.Rows.Item(x).Cells("SenID").Value = tblSensor.Rows.Item(x).Item("JoinSensorType_LoggerModuleID")
                DGRD.Rows.Item(x).Cells("SenOwner").Value = tblSensor.Rows.Item(x).Item("LoggerModuleName")
                ' The stored alias is added to the combo box's items before it is set as the
                ' value. A DataGridViewComboBoxCell whose value is not in its items raises a
                ' DataError when it is shown.
                Dim Aliass As DataGridViewComboBoxCell = DirectCast(DGRD.Rows.Item(x).Cells(5), DataGridViewComboBoxCell)
                Aliass.Items.Add(tblSensor.Rows(x).Item("SensorAliasName"))
                Aliass.Value = tblSensor.Rows(x).Item("SensorAliasName")
                DGRD.Rows.Item(x).Cells("SenName").Value = tblSensor.Rows.Item(x).Item("ChannelName")
                DGRD.Rows.Item(x).Cells("SenType").Value = tblSensor.Rows.Item(x).Item("SensorTypeName")
                DGRD.Rows.Item(x).Cells("SenValue").Value = tblSensor.Rows.Item(x).Item("SensorValue")
                DGRD.Rows.Item(x).Cells("SenUnit").Value = tblSensor.Rows.Item(x).Item("MeasurementUnit")
                ' Because of Option Compare Text, "ARITHMETIC" or "arithmetic" also matches.
                If tblSensor.Rows.Item(x).Item("ChannelName") = "Arithmetic" Then
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows.Item(x).Item("JoinSensorType_LoggerModuleID"))
                    ' If the formula query returns no rows, the formula shows as "-".
                    DGRD.Rows.Item(x).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
                Else
                    DGRD.Rows.Item(x).Cells("formula").Value = "-"
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' If the reload gives no rows, the success message and the log file are both skipped.
        If DGRD.Rows.Count = 0 Then
            Exit Sub
        End If
        MsgBox("تنظیم نام سنسورها با موفقیت به پایان رسید چنانچه مایلید میتوانید کمینه ،بیشینه و واحد رانیز تنظیم کنید و سپس دکمه شماره سه را بزنید", MsgBoxStyle.OkOnly)

        Try
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            ' FileMode.Create overwrites the previous log for the same station. The registry
            ' LoggingPath is joined directly to the file name, so it must end with a path
            ' separator.
            Dim LogFile As New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            Dim logg As New StreamWriter(LogFile)
            Try
                ' Each header name is padded to 30 characters. For example, "WMOCode" (7
                ' characters) gets 23 spaces, and "JoinSensorType_LoggerModuleID" (29 characters)
                ' gets 1.
                logg.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID" & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName" & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime" & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName" & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue" & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue" & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit" & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID" & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality" & Space(30 - "ValueQuality".Length) & "IsSendingAlarm" & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID" & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue" & Space(30 - "SensorValue".Length))
                Try
                    ' The min and max fields are taken from MonthlySensorMin and MonthlySensorMax,
                    ' although the header labels them SensorLocalMinValue and SensorLocalMaxValue.
                    For I As Int32 = 0 To dgdSensors.Rows.Count - 1
                        ' LSet cuts a longer channel or alias name to 30. Any other value longer
                        ' than 30 characters gives Space a negative count, which throws
                        ' ArgumentException. The catch then leaves the file partly written.
                        logg.WriteLine(stWmocode & Space(30 - stWmocode.ToString.Length) & dgdSensors.Rows(I).Item("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(I).Item("FK_LoggerModuleID").ToString.Length) & LSet(dgdSensors.Rows(I).Item("ChannelName").ToString, 30) & dgdSensors.Rows(I).Item("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(I).Item("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(I).Item("SensorAliasName").ToString, 30) & dgdSensors.Rows(I).Item("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(I).Item("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(I).Item("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(I).Item("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(I).Item("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(I).Item("MeasurementUnit").ToString.Length) & dgdSensors.Rows(I).Item("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(I).Item("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(I).Item("ValueQuality").ToString & Space(30 - dgdSensors.Rows(I).Item("ValueQuality").ToString.Length) & dgdSensors.Rows(I).Item("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(I).Item("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(I).Item("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(I).Item("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(I).Item("SensorValue").ToString & Space(30 - dgdSensors.Rows(I).Item("SensorValue").ToString.Length))
                    Next
                    ' Close is reached only when every row has been written. On any exception, the
                    ' Finally block's Dispose closes the writer and the underlying file instead.
                    logg.Flush()
                    logg.Close()
                    LogFile.Dispose()
                Catch ex As Exception

                End Try
            Catch ex As Exception

            Finally
                ' Disposing a writer that Close has already closed has no further effect. This
                ' covers both the success path and the failure path.
                logg.Dispose()
            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Scans every installed service and returns the first one whose name matches, ignoring case
    ''' under Option Compare Text. It returns Nothing when no service matches.
    ''' </summary>
    Private Function FindService(ByVal servicename As String) As ServiceController
        Dim services() As ServiceController = ServiceController.GetServices()
        Dim service As ServiceController
        Dim i As Integer = 0
        Do While i < services.Length
            service = services(i)
            If service.ServiceName = servicename Then
                Return service
            End If
            i += 1
        Loop
        Return Nothing
    End Function

    ''' <summary>
    ''' Only shows a fixed information message; nothing in the grid or the database changes.
    ''' </summary>
    Private Sub btnGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("توجه : نام مستعار سنسور های دمای هوا، تشعشع و رطوبت نسبی رااز حالت پیش فرض تعیین شده تغیر ندهید", MsgBoxStyle.Information)
    End Sub

End Class
