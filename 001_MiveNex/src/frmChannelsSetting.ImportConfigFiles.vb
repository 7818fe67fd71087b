' Rebuilds a station's logger modules and sensors from two fixed-width text files in the
' registry's logging folder, named after the station code in stWmocode. The Click handler asks for
' confirmation twice and stops the main service if it is running. It then checks that both files
' open, clears the station's modules and both grids, and saves one module per line of the module
' file. It reloads tblModules into DGRDModules, saves one sensor per line of the sensor file, and
' reloads tblSen into DGRD. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Data
Imports MiveNex.DALConfig


Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Everything runs on the UI thread inside this handler, so the form does not respond while the
    ''' files are read and each row is saved.
    ''' </summary>
    Private Sub btnReadFromConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadFromConfig.Click
        Dim _Msg As Long = 0
        Dim UMsg As Long = 0
        Dim tblSensorTypeItem As New DataTable
        Dim I_SelectedSensorTypeItem As Long = 0
        ' The prompt text is looked up by message code in the language stored in the registry, so
        ' the same code shows localized wording.
        _Msg = MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0075", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo, My.Application.Info.AssemblyName)
        ' Both prompts must be answered Yes; a No to either one leaves the database and grids
        ' untouched.
        If _Msg <> MsgBoxResult.No Then
            UMsg = MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0066", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo, My.Application.Info.AssemblyName)
            If UMsg = MsgBoxResult.No Then Exit Sub

            Dim SVC As ServiceProcess.ServiceController
            Try

                ' FindService may return Nothing, in which case no service is stopped. Errors here
                ' are swallowed, so the import goes on even if stopping fails.
                SVC = FindService("AWS Main Service")
                If SVC IsNot Nothing Then
                    If SVC.Status = ServiceControllerStatus.Running Then
                        ' Stop only requests the stop and Refresh only updates the cached Status;
                        ' neither waits for the Stopped state, and this method never starts the
                        ' service again.
                        SVC.Stop()
                        SVC.Refresh()
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                ' Both files must open before anything is cleared: if either is missing or
                ' unreadable, the method exits and the station keeps its modules and sensors.
                File.OpenRead(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt").Close()
                File.OpenRead(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt").Close()
            Catch ex As Exception
                mduMain.WriteLog(ex.Message)
                Exit Sub
            End Try
            Try
                ' A failure in clearing is shown in a "3"-prefixed message box, but the import
                ' still goes on and inserts on top of whatever remained.
                DatabaseLayer.ClearAllModulesByStation(False)
            Catch ex As Exception
                MsgBox("3" + ex.Message)
            End Try
            Try
                ' Both grids are emptied so the later loops can add rows whose index matches the
                ' row index in tblModules and tblSen.
                DGRDModules.Rows.Clear()
                DGRD.Rows.Clear()
            Catch ex As Exception

            End Try
            Dim FileName As String = GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt"
            Dim stream As FileStream
            Dim stream2 As StreamReader
            Try
                If FileName.Length < 4 Then Exit Sub
                mduMain.WriteLog("Reading file " & FileName & " start")
                stream = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                stream2 = New StreamReader(stream)
            Catch ex As Exception
                mduMain.WriteLog(ex.Message)
                Exit Sub
            End Try
            Dim str As String = ""
            ' These columns are added by name only, so they are String columns. The table is
            ' reused with a single row for each module line.
            Dim tblConfigModules As DataTable = New DataTable()
            tblConfigModules.Columns.Add("LoggerModuleID")
            tblConfigModules.Columns.Add("LoggerModuleName")
            tblConfigModules.Columns.Add("VendorName")
            tblConfigModules.Columns.Add("LoggerModuleModel")
            tblConfigModules.Columns.Add("SerialNumber")
            tblConfigModules.Columns.Add("HardwareVersion")
            tblConfigModules.Columns.Add("SoftwareVersion")
            tblConfigModules.Columns.Add("ChannelNumber")
            tblConfigModules.Columns.Add("FK_StationID")
            tblConfigModules.Columns.Add("FK_AWSVendorID")
            Dim strname As String
            Dim Stcode As String
            strname = ""
            Stcode = ""

            ' The first line of the module file is read and dropped, so data starts on the second
            ' line.
            Try
                str = stream2.ReadLine()
            Catch ex As Exception

            End Try

            Try
                ' Reading stops at end of file or at the first line whose first field is blank.
                While Not stream2.EndOfStream
                    str = stream2.ReadLine()

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 'To get the positions
                    Dim isValueArValid As Boolean = True
                    Dim ValuAr() As String = New String() {}
                    ' Each line is cut into 50-character fields, and each field is trimmed. For
                    ' example, a 460-character line gives 460 \ 50 = 9 fields (indices 0 to 8),
                    ' and its last 10 characters are ignored. A line under 50 characters gives no
                    ' fields.
                    For cnndx As Integer = 0 To (str.Length \ 50) - 1
                        ReDim Preserve ValuAr(cnndx)
                        ValuAr(cnndx) = Trim(Mid(str, (cnndx * 50) + 1, 50))
                    Next
                    strname = ""
                    Try
                        strname = ValuAr(0)
                        ' An empty ValuAr makes ValuAr(0) throw, and the Catch then ends the loop
                        ' just as a blank name does.
                        If Trim(strname).Length <= 0 Then Exit While
                    Catch ex As Exception
                        Exit While
                    End Try

                    If strname <> "" Then

                        Try
                            ' Field 8 holds the station code. If the line is too short to have it,
                            ' Stcode keeps the previous line's value because it is declared
                            ' outside the loop.
                            Stcode = ValuAr(8)
                        Catch ex As Exception
                        End Try
                        ' The station ID comes from the code in the file, not from stWmocode, so a
                        ' line may attach its module to another station.
                        Dim STID As Long = DatabaseLayer.GetStationIDBYWMOCode(Stcode)
                        ' This converts field 7 to Long without a local Try. A missing or
                        ' non-numeric field throws straight to the Catch after the loop, which
                        ' logs it and stops reading any further modules.
                        Dim LID As Long = ValuAr(7)
                        Try
                            ' The table is emptied before each line so that Rows(0) is always the
                            ' current module, and every save call gets exactly one row.
                            tblConfigModules.Clear()
                        Catch ex As Exception
                        End Try
                        tblConfigModules.Rows.Add()
                        ' Each remaining field is copied in its own Try, so a missing field leaves
                        ' that column empty instead of skipping the module.
                        tblConfigModules.Rows(0)("LoggerModuleName") = strname
                        Try
                            tblConfigModules.Rows(0)("VendorName") = ValuAr(1)
                        Catch ex As Exception

                        End Try
                        Try
                            tblConfigModules.Rows(0)("LoggerModuleModel") = ValuAr(2)
                        Catch ex As Exception

                        End Try
                        Try
                            tblConfigModules.Rows(0)("SerialNumber") = ValuAr(3)
                        Catch ex As Exception

                        End Try
                        Try
                            tblConfigModules.Rows(0)("HardwareVersion") = ValuAr(4)
                        Catch ex As Exception

                        End Try
                        Try
                            tblConfigModules.Rows(0)("SoftwareVersion") = ValuAr(5)
                        Catch ex As Exception

                        End Try
                        Try
                            tblConfigModules.Rows(0)("ChannelNumber") = ValuAr(6)
                        Catch ex As Exception

                        End Try


                        Try
                            tblConfigModules.Rows(0)("LoggerModuleID") = ValuAr(7)
                        Catch ex As Exception

                        End Try

                        ' STID is numeric but is stored as text, because the column is a String
                        ' column.
                        tblConfigModules.Rows(0)("FK_StationID") = STID

                        Try
                            ' The vendor ID is looked up by the vendor name in field 1; if the
                            ' lookup fails, FK_AWSVendorID stays empty.
                            tblConfigModules.Rows(0)("FK_AWSVendorID") = DatabaseLayer.GetVendorIDBYName(ValuAr(1))
                        Catch ex As Exception

                        End Try

                        mduMain.WriteLog("Inserting Module " & strname & " start ")
                        ' The single-row table is saved together with the station code read from
                        ' the file.
                        DatabaseLayer.DefineLoggerModules_For_Station(tblConfigModules, Stcode, False)
                    End If
                End While


                stream2.Close()
                stream.Close()
            Catch ex As Exception
                mduMain.WriteLog(ex.Message)
            End Try

            Try

                ' This reloads the form-level tblModules from the database for the station, so the
                ' grid shows what was actually stored. If it fails, tblModules keeps its earlier
                ' content.
                DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, False)
            Catch ex As Exception

            End Try

            Try
                ' Any exception here stops filling the grid but not the sensor import that
                ' follows.
                For rwndx As Integer = 0 To tblModules.Rows.Count - 1 Step 1
                    DGRDModules.Rows.Add()
                    DGRDModules.Rows(rwndx).Cells("LoggerModuleName").Value = tblModules.Rows(rwndx)("LoggerModuleName").ToString
                    DGRDModules.Rows(rwndx).Cells("LoggerModuleModel").Value = tblModules.Rows(rwndx)("LoggerModuleModel").ToString
                    DGRDModules.Rows(rwndx).Cells("VendorName").Value = tblModules.Rows(rwndx)("VendorName").ToString
                    DGRDModules.Rows(rwndx).Cells("SerialNumber").Value = tblModules.Rows(rwndx)("SerialNumber").ToString
                    DGRDModules.Rows(rwndx).Cells("HardwareVersion").Value = tblModules.Rows(rwndx)("HardwareVersion").ToString
                    DGRDModules.Rows(rwndx).Cells("SoftwareVersion").Value = tblModules.Rows(rwndx)("SoftwareVersion").ToString
                    DGRDModules.Rows(rwndx).Cells("ChannelNumber").Value = tblModules.Rows(rwndx)("ChannelNumber").ToString
                Next
            Catch ex As Exception

            End Try

            Try
                Dim ModuleName As String = ""
                Dim Senname As String = ""
                Dim ul As String = ""
                Dim lc As String = ""
                Dim ST As String = ""
                Dim SensorType As Long = 0
                Dim LoggerID As Integer = 0
                Dim SensorGroup As String = ""
                Dim SensorValue As Long = 0
                Dim MinV As Double = 0
                ' The sensor file uses the same folder and station code as the module file that
                ' was checked above.
                Dim SensorFileName As String = GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt"
                If SensorFileName.Length < 4 Then Exit Sub
                Dim tblsensor As New DataTable
                tblsensor.Columns.Add("JoinSensorType_LoggerModuleID")
                tblsensor.Columns.Add("SensorAliasName")
                tblsensor.Columns.Add("SensorValue")
                tblsensor.Columns.Add("IsSendingAlarm")
                tblsensor.Columns.Add("LastValueUpdatedDateTime")
                tblsensor.Columns.Add("FK_SensorTypeID")
                tblsensor.Columns.Add("FK_LoggerModuleID")
                tblsensor.Columns.Add("ChannelName")
                ' IsChecked is set True here and not changed in this method, so every sensor line
                ' takes the insert branch below.
                Dim IsChecked As Boolean = True
                Dim LastSensorID As Double = 0
                Dim InsCount As Integer = -1
                SensorFileName = GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt"
                Dim SensorLine As String
                Try
                    Dim sensorStream As FileStream
                    Dim sensorReader As StreamReader
                    Try
                        sensorStream = New FileStream(SensorFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                        sensorReader = New StreamReader(sensorStream)
                    Catch ex As Exception

                        Exit Sub
                    End Try
                    Try
                        ' As with the module file, the first line is read and dropped.
                        SensorLine = sensorReader.ReadLine()
                    Catch ex As Exception

                    End Try
                    While Not sensorReader.EndOfStream
                        SensorLine = ""
                        SensorLine = sensorReader.ReadLine()
                        InsCount = 1
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 'To get the positions
                        Dim isValueArValid As Boolean = True
                        Dim ValuAr() As String = New String() {}
                        ' Sensor lines use 30-character fields. For example, a 390-character line
                        ' gives 13 fields (indices 0 to 12), which is exactly enough for MinV.
                        ' Field 0 is never read.
                        For cnndx As Integer = 0 To (SensorLine.Length \ 30) - 1
                            ReDim Preserve ValuAr(cnndx)
                            ValuAr(cnndx) = Trim(Mid(SensorLine, (cnndx * 30) + 1, 30))
                        Next
                        Try
                            ModuleName = ValuAr(1)
                            ' A line shorter than 60 characters has no field 1, so it throws and
                            ' ends the loop, the same as a blank module name.
                            If Trim(ModuleName).Length <= 0 Then Exit While
                        Catch ex As Exception
                            Exit While
                        End Try
                        Try
                            ' These variables live outside the loop, so a field that is missing
                            ' keeps the value it had on the previous line. For example, a
                            ' 240-character line has only fields 0 to 7, so SensorType and the
                            ' fields after it repeat the earlier sensor's values.
                            Senname = ValuAr(2)
                        Catch ex As Exception

                        End Try
                        Try
                            lc = ValuAr(3)
                        Catch ex As Exception

                        End Try
                        Try
                            ul = ValuAr(4)
                        Catch ex As Exception

                        End Try

                        Try
                            ST = ValuAr(7)
                        Catch ex As Exception

                        End Try
                        Try
                            ' This converts the field to Long; a non-numeric value throws and is
                            ' swallowed, which also leaves the previous value in place.
                            SensorType = ValuAr(8)
                        Catch ex As Exception

                        End Try
                        Try
                            LoggerID = ValuAr(9)
                        Catch ex As Exception

                        End Try
                        Try
                            SensorGroup = ValuAr(10)
                        Catch ex As Exception

                        End Try
                        Try
                            SensorValue = ValuAr(11)
                        Catch ex As Exception

                        End Try
                        Try
                            MinV = ValuAr(12)
                        Catch ex As Exception

                        End Try
                        Try
                            ' The table is cleared so that Rows(0) holds only this sensor, and
                            ' each save call receives one row.
                            tblsensor.Rows.Clear()
                        Catch ex As Exception

                        End Try
                        tblsensor.Rows.Add()
                        ' Only the channel name, alias, sensor type and module name come from the
                        ' file; the value and the alarm flag are always 0.
                        tblsensor.Rows(0)("ChannelName") = Senname
                        tblsensor.Rows(0)("SensorAliasName") = ul
                        tblsensor.Rows(0)("SensorValue") = 0
                        ' Date.Now is stored as text, because the column has no type.
                        tblsensor.Rows(0)("LastValueUpdatedDateTime") = Date.Now
                        tblsensor.Rows(0)("FK_SensorTypeID") = SensorType
                        ' The module is named by the text in the file rather than by a numeric ID,
                        ' which is why the modules are saved before the sensors.
                        tblsensor.Rows(0)("FK_LoggerModuleID") = ModuleName
                        tblsensor.Rows(0)("IsSendingAlarm") = 0

                        If IsChecked Then
                            mduMain.WriteLog("Inserting sensor " & ul & " start ")
                            DatabaseLayer.Save_Sensors_Of_Station_fromConfigtext(tblsensor)
                            mduMain.WriteLog("Inserting sensor " & ul & " finish ")



                        Else
                            tblsensor.Rows(0)("JoinSensorType_LoggerModuleID") = LastSensorID
                            mduMain.WriteLog("updating sensor " & ul & " start ")
                            DatabaseLayer.updatetblJoinSensorType_LoggerModule(tblsensor, tblsensor.Rows(0)("JoinSensorType_LoggerModuleID"))
                            mduMain.WriteLog("updating sensor " & ul & " finish ")
                        End If
                    End While


                    sensorReader.Close()
                    sensorStream.Close()
                Catch ex As Exception
                    mduMain.WriteLog(ex.Message)
                End Try
            Catch ex As Exception

            End Try

            Try
                ' GetSensors_Of_Staion fills the form-level tblSen for the station. Any error
                ' shows a "3"-prefixed message box and stops filling DGRD.
                DatabaseLayer.GetSensors_Of_Staion(tblSen, stWmocode)
                For rwndx As Integer = 0 To tblSen.Rows.Count - 1 Step 1
                    DGRD.Rows.Add()
                    DGRD.Rows(rwndx).Cells("SenID").Value = tblSen.Rows(rwndx)("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(rwndx).Cells("SenOwner").Value = tblSen.Rows(rwndx)("LoggerModuleName")
                    DGRD.Rows(rwndx).Cells("SenName").Value = tblSen.Rows(rwndx)("ChannelName")
                    DGRD.Rows(rwndx).Cells("SenType").Value = tblSen.Rows(rwndx)("SensorTypeName")
                    DGRD.Rows(rwndx).Cells("SenValue").Value = tblSen.Rows(rwndx)("SensorValue")
                    DGRD.Rows(rwndx).Cells("SenUnit").Value = tblSen.Rows(rwndx)("MeasurementUnit")

                    ' Column index 5 must be a combo box column for this cast to succeed. The
                    ' alias is added to the cell's Items before it is set as the Value, because a
                    ' combo cell can only show a value that is in its Items.
                    Dim cmbLocal As DataGridViewComboBoxCell = DGRD.Rows(rwndx).Cells(5)
                    cmbLocal.Items.Add(tblSen.Rows(rwndx)("SensorAliasName"))
                    cmbLocal.Value = tblSen.Rows(rwndx)("SensorAliasName")
                Next
            Catch ex As Exception
                MsgBox("3" + ex.Message)
            End Try
            Try
                For rwndx As Integer = 0 To tblSen.Rows.Count - 1 Step 1
                    ' This runs in a separate pass after every grid row exists. It passes the type
                    ' name, the row index and the alias, and an exception stops the pass for the
                    ' remaining rows.
                    AliasNameComboAndOthers(tblSen.Rows(rwndx)("SensorTypeName"), rwndx, tblSen.Rows(rwndx)("SensorAliasName"))
                Next
            Catch ex As Exception

            End Try
        End If


    End Sub
End Class
