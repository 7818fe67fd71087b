' Re-imports a station's logger modules and sensors from two fixed-width text files, whose paths
' are built from the LoggingPath registry value and stWmocode, and rebuilds both grids from the
' database afterwards. After two confirmations it asks the external main service to stop. It then
' checks that both files open, clears the station's modules and both grids, and reads the module
' file in 50-character columns, saving one module per line through DatabaseLayer before reloading
' tblModules into DGRDModules. The sensor file is then read in 30-character columns and saved line
' by line, after which tblSen is reloaded into DGRD and each row's alias combo is set up. Most
' errors are swallowed or written with WriteLog_ConfigExt, so a bad line usually ends its file's
' loop rather than the handler.
Option Compare Text

Imports System.IO
Imports System.ServiceProcess

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    Private Sub btnReadFromConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadFromConfig.Click

        Dim res As Long = 0
        Dim UMsg As Long = 0
        Dim DefaultsensorAliasName As Long
        Dim tblSensor As New DataTable

        DefaultsensorAliasName = 0


        ' Both prompts take their text from a message code and the language stored in the
        ' registry; answering No to either one exits before anything is stopped or changed.
        res = MsgBox(GetMsgByCode_Lang("_0075", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo, My.Application.Info.AssemblyName)

        If res = MsgBoxResult.No Then

            Exit Sub

        Else

            UMsg = MsgBox(GetMsgByCode_Lang("_0066", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo, My.Application.Info.AssemblyName)

            If UMsg = MsgBoxResult.No Then Exit Sub

            Try
                'stop service
                Dim oServiceMS As ServiceController = FindService("AWS Main Service Ext.")
                ' If no controller comes back or the service is not running, nothing is stopped.
                ' Stop only requests the stop and does not wait for it, and Refresh just updates
                ' the cached Status, so the import can begin while the service is still shutting
                ' down; any error here is ignored.
                If Not oServiceMS Is Nothing Then
                    If oServiceMS.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        oServiceMS.Stop()
                        oServiceMS.Refresh()
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                ' Both files must open before anything is cleared: if either is missing or
                ' unreadable, the handler exits and the station keeps its modules and sensors.
                File.OpenRead(GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt").Close()
                File.OpenRead(GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt").Close()
            Catch ex As Exception
                WriteLog_ConfigExt(ex.Message)
                Exit Sub
            End Try

            Try
                ' Runs only after both files proved readable; a failure is shown with a "3" prefix
                ' and the import continues regardless.
                DatabaseLayer.ClearAllModulesByStation(True)
            Catch ex As Exception
                MsgBox("3" & ex.Message)
            End Try

            Try
                ' Both grids are emptied so the reload loops below can address grid rows by the
                ' same index as the table rows.
                DGRDModules.Rows.Clear()
                DGRD.Rows.Clear()
            Catch ex As Exception
            End Try

            Dim CongigTextPath As String
            Dim fs As FileStream
            Dim sr As StreamReader
            Dim str As String
            Dim SENTblLoggerModule As DataTable
            Dim LoggerModuleName As String
            Dim WmoCode As String
            Dim stationid As Long
            Dim ModuleBDatabaseID As Long

            Dim SplitedContent() As String

            Dim IsLineValid As Boolean

            CongigTextPath = GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt"

            Try

                If CongigTextPath.Length < 4 Then
                    Exit Sub
                End If

                WriteLog_ConfigExt("Reading file " & CongigTextPath & " start")

                ' FileShare.Read lets other readers open the file while it is read here but keeps
                ' writers out.
                fs = New FileStream(CongigTextPath, FileMode.Open, FileAccess.Read, FileShare.Read)
                sr = New StreamReader(fs)

            Catch ex As Exception
                WriteLog_ConfigExt(ex.Message)
                Exit Sub
            End Try

            str = ""
            ' Columns added by name only are String columns, so numeric values such as the station
            ' id are stored as text. The table is reused for every line and holds one row at a
            ' time.
            SENTblLoggerModule = New DataTable
            SENTblLoggerModule.Columns.Add("LoggerModuleID")
            SENTblLoggerModule.Columns.Add("LoggerModuleName")
            SENTblLoggerModule.Columns.Add("VendorName")
            SENTblLoggerModule.Columns.Add("LoggerModuleModel")
            SENTblLoggerModule.Columns.Add("SerialNumber")
            SENTblLoggerModule.Columns.Add("HardwareVersion")
            SENTblLoggerModule.Columns.Add("SoftwareVersion")
            SENTblLoggerModule.Columns.Add("ChannelNumber")
            SENTblLoggerModule.Columns.Add("FK_StationID")
            SENTblLoggerModule.Columns.Add("FK_AWSVendorID")
            LoggerModuleName = ""
            WmoCode = ""

            Try
                ' The first line is read and discarded, so the module file is expected to start
                ' with a header; an empty file leaves EndOfStream true and the loop never runs.
                str = sr.ReadLine()
            Catch ex As Exception
            End Try

            Try
                While Not sr.EndOfStream

                    str = sr.ReadLine()

                    ' While contains Rtu module
                    '------------------------------------------
                    IsLineValid = True
                    ' Each line is cut into trimmed 50-character fields and a trailing part
                    ' shorter than 50 is dropped. Example: a 460-character line gives 460 \ 50 = 9
                    ' fields, indexes 0 to 8, and its last 10 characters are ignored; a line under
                    ' 50 characters gives no fields at all.
                    ReDim SplitedContent(-1)
                    For i As Integer = 0 To (str.Length \ 50) - 1
                        ReDim Preserve SplitedContent(i)
                        SplitedContent(i) = Trim(Mid(str, (i * 50) + 1, 50))
                    Next
                    LoggerModuleName = ""

                    ' A missing or blank field 0 ends the whole module loop, so every line after
                    ' the first blank one is ignored.
                    Try
                        LoggerModuleName = SplitedContent(0)
                        If Trim(LoggerModuleName).Length <= 0 Then : Exit While : End If
                    Catch
                        Exit While
                    End Try

                    If LoggerModuleName <> "" Then

                        Try
                            ' With fewer than 9 fields the error is swallowed and WmoCode keeps
                            ' the value from the previous line, or stays empty on the first line.
                            WmoCode = SplitedContent(8)
                        Catch ex As Exception
                        End Try

                        stationid = DatabaseLayer.GetStationIDBYWMOCode(WmoCode)
                        ' Field 7 is converted outside any inner Try: a line with fewer than 8
                        ' fields, or a non-numeric field 7, throws to the outer handler, which
                        ' logs the message and stops reading further modules.
                        ModuleBDatabaseID = CLng(SplitedContent(7))

                        Try
                            SENTblLoggerModule.Clear()
                        Catch ex As Exception
                        End Try

                        SENTblLoggerModule.Rows.Add()

                        SENTblLoggerModule.Rows(0)("LoggerModuleName") = LoggerModuleName

                        ' Each optional field sits in its own Try so a short line still saves its
                        ' leading fields; fields it lacks stay DBNull in the new row.
                        Try
                            SENTblLoggerModule.Rows(0)("VendorName") = SplitedContent(1)
                        Catch ex As Exception
                        End Try

                        Try
                            SENTblLoggerModule.Rows(0)("LoggerModuleModel") = SplitedContent(2)
                        Catch ex As Exception
                        End Try

                        Try
                            SENTblLoggerModule.Rows(0)("SerialNumber") = SplitedContent(3)
                        Catch ex As Exception
                        End Try

                        Try
                            SENTblLoggerModule.Rows(0)("HardwareVersion") = SplitedContent(4)
                        Catch ex As Exception
                        End Try

                        Try
                            SENTblLoggerModule.Rows(0)("SoftwareVersion") = SplitedContent(5)
                        Catch ex As Exception
                        End Try

                        Try
                            SENTblLoggerModule.Rows(0)("ChannelNumber") = SplitedContent(6)
                        Catch ex As Exception
                        End Try

                        Try
                            SENTblLoggerModule.Rows(0)("LoggerModuleID") = SplitedContent(7)
                        Catch
                        End Try

                        SENTblLoggerModule.Rows(0)("FK_StationID") = stationid
                        Try
                            ' The vendor id is looked up from the vendor name in field 1; if the
                            ' lookup throws, the column is left empty.
                            SENTblLoggerModule.Rows(0)("FK_AWSVendorID") = DatabaseLayer.GetVendorIDBYName(SplitedContent(1))
                        Catch
                        End Try

                        WriteLog_ConfigExt("Inserting Module " & LoggerModuleName & " start ")

                        ' Each module line is saved by its own call, keyed by the WMO code read
                        ' from the line rather than by stWmocode.
                        DatabaseLayer.DefineLoggerModules_For_Station(SENTblLoggerModule, WmoCode, True)

                    End If


                    '-------------------------------------

                End While

                sr.Close()
                fs.Close()

            Catch ex As Exception
                WriteLog_ConfigExt(ex.Message)
            End Try

            '------------------modules-----------------------------------
            Try
                ' The grid is rebuilt from what the database now holds for stWmocode rather than
                ' from the parsed lines; a failed load is ignored and the loop below uses whatever
                ' tblModules then contains.
                DatabaseLayer.GetLoggerModules_Of_Staion(tblModules, stWmocode, True)
            Catch ex As Exception
            End Try

            Try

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

            End Try

            '---------------------------------------------------------

        End If

        '''''''''''''sensor

        Try
            ' Reached only when both prompts were answered Yes, since each No exits the handler
            ' above.
            Dim line As String
            Dim stationWmocode As String = ""
            Dim senOwnerName As String = ""
            Dim sensoraliasName As String = ""

            Dim ModuleBDatabaseID As String = ""
            Dim sensorVendorID As String = ""

            Dim sensorTypeID As Long = 0

            Dim GetUnitWithSensorTypeID As Integer = 0
            Dim MeasuringUnitName As String = ""

            Dim stationid As Long = 0

            Dim measureValue As Double = 0

            Dim id As Double
            Dim lineStatus As Integer
            Dim SenConfigTextPath As String
            Dim SENTblSensor As DataTable

            Dim IsLineValid, FirstSen As Boolean

            Dim SplitedContent() As String


            SenConfigTextPath = GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt"

            If SenConfigTextPath.Length < 4 Then
                Exit Sub
            End If

            SENTblSensor = New DataTable
            SenTblSensor.Columns.Add("JoinSensorType_LoggerModuleID")
            SenTblSensor.Columns.Add("SensorAliasName")
            SenTblSensor.Columns.Add("SensorValue")
            SenTblSensor.Columns.Add("IsSendingAlarm")
            SenTblSensor.Columns.Add("LastValueUpdatedDateTime")
            SenTblSensor.Columns.Add("FK_SensorTypeID")
            SenTblSensor.Columns.Add("FK_LoggerModuleID")
            SenTblSensor.Columns.Add("ChannelName")

            FirstSen = True

            id = 0
            lineStatus = -1

            SenConfigTextPath = GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt"

            Try

                Dim sensr As FileStream
                Dim sensSB As StreamReader

                Try
                    sensr = New FileStream(SenConfigTextPath, FileMode.Open, FileAccess.Read, FileShare.Read)
                    sensSB = New StreamReader(sensr)
                Catch ex As Exception
                    ' If the sensor file can't be opened the handler exits quietly after the
                    ' modules were already rebuilt, leaving DGRD empty.
                    Exit Sub
                End Try


                Try
                    line = sensSB.ReadLine()
                Catch
                End Try

                While Not sensSB.EndOfStream

                    line = ""
                    line = sensSB.ReadLine


                    lineStatus = 1

                    ' While contains Rtu module
                    '------------------------------------------
                    IsLineValid = True
                    ReDim SplitedContent(-1)
                    ' Sensor lines use 30-character fields. Example: a 400-character line gives
                    ' 400 \ 30 = 13 fields, indexes 0 to 12, with its last 10 characters dropped;
                    ' at least 390 characters are needed to reach field 12.
                    For i As Integer = 0 To (line.Length \ 30) - 1
                        ReDim Preserve SplitedContent(i)
                        SplitedContent(i) = Trim(Mid(line, (i * 30) + 1, 30))
                    Next

                    Try
                        ' Field 0 is never read; a missing or blank field 1 ends the sensor loop
                        ' and skips all later lines.
                        StationWmocode = SplitedContent(1)
                        If Trim(StationWmocode).Length <= 0 Then : Exit While : End If
                    Catch
                        Exit While
                    End Try

                    ' These variables are declared outside the loop, so a field absent from a
                    ' short line keeps the value from the previous sensor line instead of being
                    ' reset.
                    Try
                        senOwnerName = SplitedContent(2)
                    Catch ex As Exception
                    End Try

                    Try
                        ModuleBDatabaseID = SplitedContent(3)
                    Catch ex As Exception
                    End Try

                    Try
                        sensoraliasName = SplitedContent(4)
                    Catch ex As Exception
                    End Try

                    Try
                        sensorVendorID = SplitedContent(7)
                    Catch ex As Exception ' vendor
                    End Try

                    Try
                        ' Assigning the text to a Long relies on implicit conversion; non-numeric
                        ' text throws, the error is swallowed and the previous value stays.
                        sensorTypeID = SplitedContent(8)
                    Catch ex As Exception
                    End Try

                    Try
                        GetUnitWithSensorTypeID = SplitedContent(9)
                    Catch ex As Exception
                    End Try

                    Try
                        MeasuringUnitName = SplitedContent(10)
                    Catch ex As Exception
                    End Try

                    Try
                        stationid = SplitedContent(11)
                    Catch ex As Exception
                    End Try

                    Try
                        measureValue = SplitedContent(12)
                    Catch ex As Exception
                    End Try


                    Try
                        SENTblSensor.Rows.Clear()
                    Catch ex As Exception

                    End Try

                    SENTblSensor.Rows.Add()
                    ' The row takes its channel name from field 2 and puts the field 1 text into
                    ' FK_LoggerModuleID; SensorValue starts at 0 and the update time is the moment
                    ' of import.
                    SENTblSensor.Rows(0)("ChannelName") = senOwnerName
                    SENTblSensor.Rows(0)("SensorAliasName") = sensoraliasName
                    SENTblSensor.Rows(0)("SensorValue") = 0
                    SENTblSensor.Rows(0)("LastValueUpdatedDateTime") = Date.Now
                    SENTblSensor.Rows(0)("FK_SensorTypeID") = sensorTypeID
                    SENTblSensor.Rows(0)("FK_LoggerModuleID") = stationWmocode
                    SENTblSensor.Rows(0)("IsSendingAlarm") = 0

                    If FirstSen = True Then

                        WriteLog_ConfigExt("Inserting sensor " & sensoraliasName & " start ")
                        ' Each sensor is inserted with its own one-row table; an exception from
                        ' the save reaches the outer Catch, which logs it and stops reading
                        ' further sensor lines.
                        DatabaseLayer.Save_Sensors_Of_Station_fromConfigtext(SENTblSensor)
                        WriteLog_ConfigExt("Inserting sensor " & sensoraliasName & " finish ")

                    Else

                        SENTblSensor.Rows(0)("JoinSensorType_LoggerModuleID") = id
                        WriteLog_ConfigExt("updating sensor " & sensoraliasName & " start ")
                        DatabaseLayer.updatetblJoinSensorType_LoggerModule(SENTblSensor, SENTblSensor.Rows(0)("JoinSensorType_LoggerModuleID"))
                        WriteLog_ConfigExt("updating sensor " & sensoraliasName & " finish ")
                    End If

                    '-------------------------------------

                End While

                sensSB.Close()
                sensr.Close()

            Catch ex As Exception
                WriteLog_ConfigExt(ex.Message)
            End Try



        Catch ex As Exception

        End Try

        '---------------------------------------------------------

        Try
            ' DGRD is filled from the reloaded sensor table, grid row i matching tblSen row i
            ' because the grid was cleared earlier.
            DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSen, stWmocode, True)

            For i As Integer = 0 To tblSen.Rows.Count - 1

                DGRD.Rows.Add()

                DGRD.Rows(i).Cells("SenID").Value = tblSen.Rows(i)("JoinSensorType_LoggerModuleID")
                DGRD.Rows(i).Cells("SenOwner").Value = tblSen.Rows(i)("LoggerModuleName")
                DGRD.Rows(i).Cells("SenName").Value = tblSen.Rows(i)("ChannelName")
                DGRD.Rows(i).Cells("SenType").Value = tblSen.Rows(i)("SensorTypeName")
                DGRD.Rows(i).Cells("SenValue").Value = tblSen.Rows(i)("SensorValue")
                DGRD.Rows(i).Cells("SenUnit").Value = tblSen.Rows(i)("MeasurementUnit")

                ' Column 5 is a combo cell whose only item is the saved alias, so setting Value to
                ' that alias matches an entry in Items.
                Dim combo As DataGridViewComboBoxCell = CType(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                combo.Items.Add(tblSen.Rows(i)("SensorAliasName"))
                combo.Value = tblSen.Rows(i)("SensorAliasName")

            Next


        Catch ex As Exception
            ' Load or fill errors are shown with the same "3" prefix used when clearing modules,
            ' and any rows already added stay in the grid.
            MsgBox("3" & ex.Message)
        End Try

        Try
            ' Runs after all grid rows exist, passing each row's sensor type name, its index and
            ' its alias; an error skips the remaining rows silently.
            For c As Integer = 0 To tblSen.Rows.Count - 1
                AliasNameComboAndOthers(tblSen.Rows(c)("SensorTypeName"), c, tblSen.Rows(c)("SensorAliasName"))
            Next
        Catch ex As Exception
        End Try

    End Sub


End Class
