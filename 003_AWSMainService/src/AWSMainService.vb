Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Threading
Imports System.IO.Ports
Imports System.IO
Imports System.Timers
Imports System.Globalization
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class AWSMainService
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Registry path under HKEY_LOCAL_MACHINE from which GetRegKey reads the log connection string
    ''' and where LastReadOut is saved after a log import; the same text is also passed literally as
    ''' the first argument of the GetConfigItem calls.
    ''' </summary>
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"
    Private Const RegPath2 As String = "Software\Lordabex\AWS\Config\Log2DB"
    ''' <summary>
    ''' Logged at start and stored together with the install folder under the Versions config item,
    ''' the two joined by a "|".
    ''' </summary>
    Public ManualVer As String = "16.0709.07"
    ''' <summary>
    ''' Busy flag for the log file; WriteLogs claims it under logLock and clears it in its Finally
    ''' block, so only one caller appends to the file at a time while the others spin.
    ''' </summary>
    Private busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object

    ''' <summary>
    ''' Sensor rows of this station, loaded in tmrStartOperation_Elapsed; the handlers read and
    ''' write its ChannelName, SensorTypeName, SensorValue and LastValueUpdatedDateTime columns and
    ''' pass the whole table to DatabaseLayer for saving.
    ''' </summary>
    Public tblSensors_Main_Ref As DataTable
    Public tblMETARS_Ref As DataTable
    Public tblSYNOPS_Ref As DataTable
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive its initialization, polling,
    ''' log-reading and clock-sync events.
    ''' </summary>
    Public WithEvents BUS_Interface As clsLoggerInterface

    Public send_count As Long = 0
    Public thisStation As clsWeatherStation
    Public WithEvents tmr_TaskManager As System.Timers.Timer
    Private CA As New clsConfigAccess
    ''' <summary>
    ''' Event counters that throttle Good_Time_For_Read_Logs and Good_Time_For_Synch so their work
    ''' runs only on every Nth event.
    ''' </summary>
    Public Good_Time_For_Read_Logs_Counter As Long
    Public Good_Time_For_Read_Synch_Counter As Long
    Private Calculator As New mcCalc
    Private WithEvents tmrStartOperation As New System.Timers.Timer()

    ''' <summary>
    ''' One entry per real channel, in the order Polling_Terminated visits the modules and sensors;
    ''' each holds the matching row index in tblSensors_Main_Ref, or 255 when no row matched, and is
    ''' passed to the log insert methods so log values can be mapped to rows.
    ''' </summary>
    Private Correspondence() As Byte
    Public Const regAdd As String = "Software\Lordabex\AWS\Config"

    ''' <summary>
    ''' Settings read here only configure objects; any exception skips the remaining settings, but
    ''' the start timer below is armed in every case, so the bus and database work still begins.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        Try
            Dim cultureEnUs As CultureInfo = New CultureInfo("en-US")

            ' Dates are formatted and parsed as yyyy/MM/dd and times as HH:mm:ss; the later CDate
            ' calls on strings such as LASTREADOUT and the log folder names rely on this layout.
            Dim datetimeFormatInfo As DateTimeFormatInfo = New DateTimeFormatInfo()
            datetimeFormatInfo.DateSeparator = "/"

            datetimeFormatInfo.LongDatePattern = "yyyy/MMMM/dd"
            datetimeFormatInfo.ShortDatePattern = "yyyy/MM/dd"

            datetimeFormatInfo.LongTimePattern = "HH:mm:ss"
            datetimeFormatInfo.ShortTimePattern = "HH:mm"

            ' Then assign it to the culture:
            cultureEnUs.DateTimeFormat = datetimeFormatInfo
            Application.CurrentCulture = cultureEnUs

            ' Setting DefaultThreadCurrentCulture as well makes threads that start later, such as
            ' those raising timer Elapsed events, use the same date patterns as this thread.
            Thread.CurrentThread.CurrentCulture = cultureEnUs
            CultureInfo.DefaultThreadCurrentCulture = cultureEnUs

            CA.SetConfigItem("Software\Lordabex\AWS\Config\Versions", "AWS_Main_Service.exe", ManualVer & "|" + My.Application.Info.DirectoryPath + "\")

            WriteLogs("AWS Main Start", "Info")

            ' The interface object must exist before its SPort settings below, and its events only
            ' reach this class once it is assigned to the WithEvents field.
            BUS_Interface = New clsLoggerInterface
            thisStation = New clsWeatherStation

            WriteLogs(Me.ServiceName & " Version:" & ManualVer, "Info")

            ' Only the connection string is handed over here; the first real connection attempt
            ' happens in tmrStartOperation_Elapsed.
            DatabaseLayer = New clsDataBase(CA.GetConfigItem("Software\Lordabex\AWS\Config", "ICSDBConnectionString"))

            thisStation.Type_Of_Station = GetTypeOfStation()

            WriteLogs("Station type: " & CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationType"), "Info")

            thisStation.StationName = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")

            WriteLogs("Station Name: " & CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName"), "Info")
            thisStation.WMO_Code = CA.GetConfigItem("Software\Lordabex\AWS\Config", "WMOCode")


            ' The port is configured but not opened here. Config values are converted implicitly,
            ' so a non-numeric BaudRate or DataBits throws and skips every later setting in this
            ' block.
            BUS_Interface.SPort.PortName = CA.GetConfigItem("Software\Lordabex\AWS\Config", "COMPort")
            WriteLogs("COM Port: " + BUS_Interface.SPort.PortName, "Info")

            BUS_Interface.SPort.BaudRate = CA.GetConfigItem("Software\Lordabex\AWS\Config", "BaudRate")
            WriteLogs("Baud Rate: " + BUS_Interface.SPort.BaudRate.ToString, "Info")

            BUS_Interface.SPort.DataBits = CA.GetConfigItem("Software\Lordabex\AWS\Config", "DataBits")
            WriteLogs("Data Bits: " + BUS_Interface.SPort.DataBits.ToString, "Info")

            BUS_Interface.SPort.Parity = Parity_Name2Code(CA.GetConfigItem("Software\Lordabex\AWS\Config", "Parity"))
            WriteLogs("Parity: " + BUS_Interface.SPort.Parity.ToString, "Info")

            Try
                ' Wrapped in its own Try so a failure while reading or applying handshaking is
                ' logged and the remaining port settings are still applied.
                BUS_Interface.SPort.Handshake = HandShaking_Name2Code(CA.GetConfigItem("Software\Lordabex\AWS\Config", "HANDSHAKING"))
                WriteLogs("HandShaking: " + BUS_Interface.SPort.Handshake.ToString, "Info")

            Catch ex As Exception
                WriteLogs("HandShaking: " + ex.Message, "Error_Log")

            End Try
            BUS_Interface.SPort.RtsEnable = CA.GetConfigItem("Software\Lordabex\AWS\Config", "RTSENABLED")
            WriteLogs("RtsEnable: " + BUS_Interface.SPort.RtsEnable.ToString, "Info")

            WriteLogs("ProtocolID: " & CA.GetConfigItem("Software\Lordabex\AWS\Config", "PROTOCOLID"), "Info")
            WriteLogs("JALBETEC-ADV-CMD: " & CA.GetConfigItem("Software\Lordabex\AWS\Config", "JALBETEC-ADV-CMD"), "Info")
            ' Latitude and longitude are only logged for ProtocolID values 72 and 73.
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "PROTOCOLID") = "73" Or CA.GetConfigItem("Software\Lordabex\AWS\Config", "PROTOCOLID") = "72" Then
                WriteLogs("Latitude:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT"), "Info")
                WriteLogs("Longitude:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG"), "Info")
            End If

        Catch ex As Exception
            WriteLogs("OnStart: " + ex.Message, "Error_Log")

        End Try

        ' First start attempt after 10 s; each failing stage of tmrStartOperation_Elapsed
        ' re-enables the timer, so attempts repeat at this interval until the stages succeed.
        tmrStartOperation.Interval = 10000
        tmrStartOperation.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the serial port is closed; if OnStart failed before BUS_Interface was created, the
    ''' resulting exception is caught and logged.
    ''' </summary>
    Protected Overrides Sub OnStop()
        Try
            BUS_Interface.SPort.Close()
            WriteLogs("Stop", "Info")
        Catch ex As Exception
            WriteLogs("BUS_Interface.SPort.Close(): " + ex.Message, "Error_Log")
        End Try

    End Sub
    ''' <summary>
    ''' Raised once the bus scan has found the modules; sums Logger_ChannelNo over all modules to
    ''' size Correspondence, e.g. two modules with 8 and 4 channels give 12 entries, indices 0 to
    ''' 11. Auto sampling then starts with the OnlineSamplingInterval config value, which leads to
    ''' Polling_Terminated events.
    ''' </summary>
    Public Sub Primary_Initilization_Terminated() Handles BUS_Interface.Primary_Initilization_Terminated
        Dim i As Integer, Ch_Count As Long = 0

        WriteLogs("Primary Initilization has been terminated.", "Info")

        For i = 0 To BUS_Interface.dataloggers.Count - 1
            WriteLogs("====================================================", "Info")
            WriteLogs("Module Name:" + BUS_Interface.dataloggers(i).Logger_Name, "Info")
            WriteLogs("Module Vendor:" + BUS_Interface.dataloggers(i).Logger_Vendor, "Info")
            WriteLogs("Module Serial Number:" + BUS_Interface.dataloggers(i).Logger_SN, "Info")
            WriteLogs("Hardware:" + BUS_Interface.dataloggers(i).HW_VER, "Info")
            WriteLogs("Software:" + BUS_Interface.dataloggers(i).SW_VER, "Info")
            WriteLogs("Channel Number:" & BUS_Interface.dataloggers(i).Logger_ChannelNo, "Info")

            Ch_Count = Ch_Count + BUS_Interface.dataloggers(i).Logger_ChannelNo

        Next
        WriteLogs("====================================================", "Info")

        WriteLogs("Total Channel(s):" + Ch_Count.ToString, "Info")
        ' ReDim without Preserve, so a repeated initialization starts from an empty map.
        ReDim Correspondence(Ch_Count - 1)
        WriteLogs("Start Auto Sampling", "Info")

        BUS_Interface.AutoSampeling(True, CA.GetConfigItem("Software\Lordabex\AWS\Config", "OnlineSamplingInterval"))
    End Sub
    ''' <summary>
    ''' Handles one completed poll. Sampling is stopped first so no new poll overlaps this work, and
    ''' the Finally block restarts it. Each real sensor value is written to its row and the row
    ''' index recorded in Correspondence, the table is saved, virtual channels are computed from
    ''' formulas, then the table is saved again and inserted into tblFRCs unless an error code was
    ''' set on the way.
    ''' </summary>
    Public Sub Polling_Terminated(ByVal loggerModules As List(Of clsLoggerInterface.LOGGER)) Handles BUS_Interface.Polling_Terminated
        Dim I As Long, J As Long, K As Long = 0, result As Long
        Dim ErrorOccured As Long = 0
        Dim dtSampling As Date
        BUS_Interface.AutoSampeling(False)

        Try
            WriteLogs("Polling_Terminated has been triggered", "Info")

            dtSampling = Now

            WriteLogs("==================Real Channels================================", "Info")

            Dim TotalSensorCount As Integer = 0
            Try
                For I = 0 To loggerModules.Count - 1
                    TotalSensorCount += loggerModules.Item(I).Sensors.Count
                    For J = 0 To loggerModules.Item(I).Sensors.Count - 1
                        ' ProtocolID 71, 72 and 73 keep each sensor's own Sensor_LastUpdate and
                        ' pass 4 decimals; other protocols use the poll time and 2 decimals.
                        ' Fill_Sensor_in_Table rounds again to 2 decimals except for latitude and
                        ' longitude rows, so 12.34567 arrives as 12.3457 and is stored as 12.35
                        ' for an ordinary channel.
                        If BUS_Interface.ProtocolID = 71 Or BUS_Interface.ProtocolID = 72 Or BUS_Interface.ProtocolID = 73 Then
                            result = Fill_Sensor_in_Table(tblSensors_Main_Ref, loggerModules.Item(I).Sensors(J).Sensor_Name, Math.Round(loggerModules.Item(I).Sensors(J).Sensor_Value, 4), loggerModules.Item(I).Sensors(J).Sensor_LastUpdate)

                        Else
                            result = Fill_Sensor_in_Table(tblSensors_Main_Ref, loggerModules.Item(I).Sensors(J).Sensor_Name, Math.Round(loggerModules.Item(I).Sensors(J).Sensor_Value, 2), dtSampling)

                        End If
                        ' A non-negative result is the row index; -1 (no match or error) and -2
                        ' (empty table) are both recorded as 255.
                        If result >= 0 Then
                            Correspondence(K) = result
                            WriteLogs("[" + loggerModules.Item(I).Sensors(J).Sensor_Name + "]: " & Math.Round(loggerModules.Item(I).Sensors(J).Sensor_Value, 4) & ":OK", "Info")

                        Else
                            Correspondence(K) = 255
                            WriteLogs("[" + loggerModules.Item(I).Sensors(J).Sensor_Name + "]: " & Math.Round(loggerModules.Item(I).Sensors(J).Sensor_Value, 4) & ":Has Error:" & result, "Info")
                        End If

                        ' K advances for every real sensor, matched or not, so position K in
                        ' Correspondence stays aligned with the polling order; a poll reporting
                        ' more sensors than the channel total counted at initialization throws
                        ' here, is caught by the outer handler and sets error code 330.
                        K = K + 1
                    Next


                Next

                Try
                    ' Saves the real values before virtual channels are computed; a failure here
                    ' is only logged and sets no error code, so the virtual pass and later saves
                    ' still run.
                    DatabaseLayer.Update_Value_Of_Sensors(tblSensors_Main_Ref)

                    WriteLogs("Values has been updated for only real channel.", "Info")

                Catch ex As Exception
                    WriteLogs("Error in Values updating for only real channel: " + ex.Message, "Error_Log")

                End Try
                '===============================================================================================================
                '-Calculate the Virtual Channels
                WriteLogs("==================Virtual Channels=============================", "Info")
                Dim Formula As String = ""
                Dim Er As String = ""
                Dim calcresult As Single
                Try
                    ' For each VIRTUAL row the formula is fetched by JoinSensorType_LoggerModuleID
                    ' and passed through Initialized_P and then Initialized_DB before evaluation.
                    ' If the prepared text contains "NAN", 99999 is stored without evaluating; a
                    ' failed lookup or an empty formula also stores 99999. Any exception ends the
                    ' whole loop, leaves later virtual rows untouched and sets error code 230,
                    ' which blocks both later database writes.
                    For J = 0 To tblSensors_Main_Ref.Rows.Count - 1
                        With tblSensors_Main_Ref.Rows(J)
                            If .Item("SensorTypeName").ToString.ToUpper = "VIRTUAL" Then
                                result = DatabaseLayer.GetFormulaByJoinID(.Item("JoinSensorType_LoggerModuleID"), Formula)

                                ' Only when FORMULALOGSHOW is true are the intermediate forms of
                                ' the formula logged, one line per preparation stage.
                                If CA.GetConfigItem("Software\Lordabex\AWS\Config", "FORMULALOGSHOW") = True Then
                                    WriteLogs("JoinSensorType_LoggerModuleID:" & .Item("JoinSensorType_LoggerModuleID"), "Info")
                                    WriteLogs("Formula Pass 1:" & Formula, "Info")

                                End If
                                If result = 0 And Formula.Length > 0 Then
                                    Formula = mcCalc.Initialized_P(Formula)
                                    If CA.GetConfigItem("Software\Lordabex\AWS\Config", "FORMULALOGSHOW") = True Then
                                        WriteLogs("Formula Pass 2:" & Formula, "Info")

                                    End If
                                    Formula = mcCalc.Initialized_DB(Formula)

                                    If Formula.Contains("NAN") Then
                                        calcresult = 99999
                                    Else
                                        calcresult = Calculator.evaluate(Formula, Er)
                                    End If
                                    If CA.GetConfigItem("Software\Lordabex\AWS\Config", "FORMULALOGSHOW") = True Then
                                        WriteLogs("Formula Pass 3:" & Formula & "=" & calcresult.ToString, "Info")

                                    End If

                                    ' The evaluated value is rounded to 2 decimals; an error text
                                    ' in Er is only logged, and the value is stored anyway.
                                    .Item("SensorValue") = Math.Round(calcresult, 2)
                                    If Er <> "" Then
                                        WriteLogs("Calculator.evaluate() has Error:" & Er, "Info")
                                    End If

                                Else
                                    .Item("SensorValue") = "99999"
                                End If
                                ' Virtual rows get the poll time even for protocols 71 to 73,
                                ' where real rows carry the sensors' own timestamps.
                                .Item("LastValueUpdatedDateTime") = dtSampling
                                WriteLogs("[" & .Item("SensorAliasName").ToString & "]: " & Math.Round(.Item("SensorValue"), 2), "Info")


                            End If

                        End With
                    Next

                Catch ex As Exception
                    ErrorOccured = 230
                    WriteLogs("Virtual Channels calculating: " + ex.Message, "Error_Log")
                End Try
                '===============================================================================================================
                WriteLogs("===============================================================", "Info")

            Catch ex As Exception
                ErrorOccured = 330
                WriteLogs("Polling_Terminated after i,j loop: " + ex.Message, "Error_Log")
            End Try

            ' Timestamp used for the tblFRCs insert: for protocols 71 to 73 it is the
            ' Sensor_LastUpdate of the first sensor of the first module, otherwise the current
            ' time.
            If BUS_Interface.ProtocolID = 71 Or BUS_Interface.ProtocolID = 72 Or BUS_Interface.ProtocolID = 73 Then
                dtSampling = BUS_Interface.dataloggers(0).Sensors(0).Sensor_LastUpdate
            Else
                dtSampling = Now

            End If
            Try
                WriteLogs("Total Real Sensor:" & TotalSensorCount, "Info")
                ' The second save runs only when neither error code was set and at least one real
                ' sensor was polled.
                If ErrorOccured = 0 Then
                    If TotalSensorCount > 0 Then
                        DatabaseLayer.Update_Value_Of_Sensors(tblSensors_Main_Ref)

                        WriteLogs("Values has been updated for real and virtual channel.", "Info")
                    Else
                        WriteLogs("There is no sensor to update.", "Info")
                    End If
                Else
                    WriteLogs("An Error occured in updating values error_occured:" & ErrorOccured, "Info")
                End If

            Catch ex As Exception
                WriteLogs("An Error occured in updating values: " + ex.Message, "Error_Log")

            End Try

            If ErrorOccured = 0 Then

                Try
                    ' Uses WMOCode as set by tmrStartOperation_Elapsed; the returned count is
                    ' logged.
                    result = DatabaseLayer.Insert_Value_of_Sensors_to_tblFRCs(tblSensors_Main_Ref, dtSampling, WMOCode)
                    WriteLogs("Values has been inserted into tblFRcs:" & result.ToString, "Info")

                Catch ex As Exception
                    WriteLogs("An Error occured in inserting values into tblFRCs:" & result.ToString & Chr(13) & Chr(10) & ex.Message, "Error_Log")

                End Try
            Else
                WriteLogs("An Error occured in inserting values into tblFRCs error_occured:" & ErrorOccured, "Error_Log")

            End If

            WriteLogs("===============================================================", "Info")

        Catch ex As Exception
            WriteLogs("General Error: " + ex.Message, "Error_Log")

        Finally
            ' Runs on every path, so auto sampling restarts even after an error; the interval is
            ' read from config again each time.
            BUS_Interface.AutoSampeling(True, CA.GetConfigItem("Software\Lordabex\AWS\Config", "OnlineSamplingInterval"))

        End Try

    End Sub
    ''' <summary>
    ''' Only every ninth event does any work: the counter counts up to 9, then resets to 0 and the
    ''' modules are checked. Each module's clock is read and compared with the PC clock, and a
    ''' module more than 30 seconds off is set to the current time, unless its vendor matches the
    ''' literal vendor name below or AutoSetLoggerClock is false.
    ''' </summary>
    Public Sub Good_Time_For_Synch(ByVal loggerModules As List(Of clsLoggerInterface.LOGGER)) Handles BUS_Interface.Good_Time_For_Synch
        Dim I As Integer, D As Long
        Dim pcDate, moduleDate As Date
        Dim time As String

        Try
            Good_Time_For_Read_Synch_Counter += 1
            If Good_Time_For_Read_Synch_Counter < 9 Then

                Exit Sub

            Else
                Good_Time_For_Read_Synch_Counter = 0

            End If

            For I = 0 To loggerModules.Count - 1

                If loggerModules(I).Logger_Vendor = "Gantner" Then

                ElseIf CA.GetConfigItem("Software\Lordabex\AWS\Config", "AutoSetLoggerClock") Then
                    '------------------------------------------------
                    'Synchronize
                    Try
                        time = BUS_Interface.GetDateTime(I)

                        ' Formatting then parsing drops the fractional seconds of Now. For
                        ' example, PC 10:00:00 and module 10:00:45 give D=45, so the module is
                        ' set; a module at 10:00:20 gives 20 and is left alone.
                        pcDate = CDate(Format(Now, "yyyy/MM/dd HH:mm:ss"))
                        moduleDate = CDate(time)


                        D = Math.Abs(DateDiff(DateInterval.Second, pcDate, moduleDate))
                        WriteLogs("PC:" + pcDate.ToString("yyyy/MM/dd HH:mm:ss") & "    Module(" + I.ToString + "):" & moduleDate.ToString("yyyy/MM/dd HH:mm:ss") & " Diff=" & D, "Info")
                        DateDiff(DateInterval.Second, pcDate, moduleDate)
                        If D > 30 Then
                            WriteLogs("Synchronizing...", "Info")

                            ' D is reused to hold the result of SetDateTime, which is only logged.
                            D = BUS_Interface.SetDateTime(I, Now)

                            WriteLogs("Module(" + I.ToString + ") has been Synchronized:" + D.ToString, "Info")

                        End If

                    Catch ex As Exception
                        WriteLogs("Error 777: " + ex.Message, "Error_Log")

                    End Try
                    '------------------------------------------------
                End If


                WriteLogs("", "Info")


            Next

            WriteLogs("===============================================================", "Info")


        Catch ex As Exception
            WriteLogs("Good_Time_For_Synch(): " + ex.Message, "Error_Log")

        End Try

    End Sub
    ''' <summary>
    ''' Imports logs stored in the modules into the database. Except for ProtocolID 45, which reads
    ''' on every event, the counter limits reading to one event in READLOGRATIO; with a ratio of 6,
    ''' events 1 to 5 return early and the sixth resets the counter and reads. Protocol 5 reads per
    ''' module channel since LASTREADOUT, protocol 4 drops a batch already seen, and any other
    ''' protocol inserts whatever Read_a_log returns.
    ''' </summary>
    Public Sub Good_Time_For_Read_Logs() Handles BUS_Interface.Good_Time_For_Read_Logs
        Dim R As Long, strLog As String()
        Dim I As Integer
        ' Static, so it keeps the first 50 characters of the previous protocol 4 batch between
        ' calls for the duplicate check.
        Static strLastLog As String = ""
        Dim strlast50Chr As String = ""
        Dim mdl As clsModule_Details
        Dim logStr As String
        Dim logForFile As String = ""
        If BUS_Interface.ProtocolID <> 45 Then
            Good_Time_For_Read_Logs_Counter += 1
            If Good_Time_For_Read_Logs_Counter < CA.GetConfigItem("Software\Lordabex\AWS\Config", "READLOGRATIO") Then
                Exit Sub
            Else
                Good_Time_For_Read_Logs_Counter = 0

            End If
        End If

        ' Sampling is paused for the whole read and restarted in the Finally block.
        If CA.GetConfigItem("Software\Lordabex\AWS\Config", "LogReadingEnabled") = True Then
            BUS_Interface.AutoSampeling(False)
            Try
                WriteLogs("trying to read log(s)...", "Info")
                Try

                    If BUS_Interface.ProtocolID = 5 Then
                        Try
                            ' Reads logs newer than LASTREADOUT; if this throws, R keeps its
                            ' default 0, so the module channels below are still walked.
                            R = BUS_Interface.Read_Logs(CDate(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LASTREADOUT")))
                            WriteLogs("LastReadout:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LASTREADOUT") & " lngRes=" & R, "Info")

                        Catch ex As Exception
                            WriteLogs("LastReadout Read Error: " + ex.Message, "Error_Log")

                        End Try


                        If R = 0 Then
                            Dim i2 As Integer = 0

                            ' Only channels 0 and 1 of each module are read, and channels with an
                            ' empty name are skipped. i2 counts named channels across all modules
                            ' and is passed to the insert as the channel's position, e.g. module A
                            ' with channels "T" and "" and module B with "H" and "P" give 0, 1 and
                            ' 2. If reading a channel's logs fails, the rest of that module's
                            ' channels are skipped without advancing i2.
                            For Each mdl In BUS_Interface.Lufft_Module_List
                                For i1 As Byte = 0 To 1
                                    If mdl.Channels(i1).Channel_Name.Length > 0 Then

                                        Try
                                            For j As Long = 0 To mdl.Channels(i1).Logs.Get_Logs.Count - 1

                                                Try
                                                    logStr = mdl.Channels(i1).Logs.Get_Logs(j)
                                                    WriteLogs("Log has been read:[" + mdl.Channels(i1).Channel_Name + "]:" & logStr, "Info")

                                                    Try
                                                        ' The first 33 characters of each log, with a run of
                                                        ' 15 spaces collapsed to one, are kept in
                                                        ' logForFile; after the loop the last such value
                                                        ' becomes the new LastReadOut. A log shorter than 33
                                                        ' characters throws here, so it is not inserted.
                                                        logForFile = logStr.Substring(0, 33).Replace(Space(15), " ")
                                                        'Insert into DB
                                                        DatabaseLayer.InsertLufftAWSLogsIntoSampling(tblSensors_Main_Ref, thisStation.WMO_Code, logStr, Correspondence, i2)
                                                        WriteLogs("Log has been inserted.", "Info")

                                                    Catch ex As Exception
                                                        WriteLogs("An Error occured in Inserting one log of channel #:" & i1 & ex.Message, "Error_Log")

                                                    End Try
                                                Catch ex As Exception
                                                    WriteLogs("An Error occured in reading one log of channel #:" & i1 & ex.Message, "Error_Log")

                                                End Try

                                            Next
                                            ' The channel's logs are cleared after all of them
                                            ' were processed, including those whose insert failed.
                                            mdl.Channels(i1).Logs.Clear_Logs()

                                        Catch ex As Exception
                                            WriteLogs("Error occured in reading logs of channel #:" & i1 & ex.Message, "Error_Log")
                                            Exit For
                                        End Try
                                        i2 += 1
                                    End If

                                Next
                                I += 1
                            Next
                            Try
                                Dim regKey As RegistryKey
                                regKey = Registry.LocalMachine.OpenSubKey(RegPath, True)
                                Try
                                    ' The DateTime conversion throws unless logForFile parses as a
                                    ' date, which keeps the saved LastReadOut unchanged when no
                                    ' log was read (logForFile is still empty) or the text is not
                                    ' a date.
                                    Dim tmpdt As DateTime = logForFile
                                    regKey.SetValue("LastReadOut", logForFile)
                                    WriteLogs("Saved LastReadOut:" & logForFile, "Info")

                                Catch ex As Exception
                                    WriteLogs("LastReadOut: " + ex.Message, "Error_Log")

                                End Try
                                regKey.Close()
                            Catch ex As Exception
                                WriteLogs("LastReadOut Not Changed.", "Info")

                            End Try

                        Else
                            WriteLogs("There is an error Occured! Log Counts:???", "Info")
                        End If
                    ElseIf BUS_Interface.ProtocolID = 4 Then
                        ' Protocol 4 returns a batch whose first entry identifies it: if its first
                        ' 50 characters equal those kept from the previous call, the batch was
                        ' already imported and is dropped. A first entry shorter than 50
                        ' characters gives an empty key, so two such batches in a row are treated
                        ' as the same.
                        strLog = BUS_Interface.Read_a_log()

                        If strLog(0).Length >= 50 Then
                            strlast50Chr = strLog(0).Substring(0, 50)
                        Else
                            strlast50Chr = ""
                        End If


                        WriteLogs("New Log:" & strlast50Chr & " Old Log:" & strLastLog, "Info")

                        If strlast50Chr = strLastLog Then
                            strLog = Nothing
                            WriteLogs("Log Counts:0", "Info")

                        Else
                            strLastLog = strlast50Chr
                            If Trim(strLog(0)) <> "" Then
                                WriteLogs("Log Counts:" + strLog.Count.ToString, "Info")

                                If strLog.Count > 0 Then


                                    For I = 0 To strLog.Count - 1
                                        ' Blank entries are skipped; each remaining entry is
                                        ' inserted on its own, so one failing insert does not stop
                                        ' the others.
                                        If Trim(strLog(I)) <> "" Then
                                            WriteLogs("Log has been read:" + strLog(I), "Info")

                                            Try
                                                'Insert into DB
                                                DatabaseLayer.InsertAWSLogsIntoSampling(tblSensors_Main_Ref, thisStation.WMO_Code, strLog(I), Correspondence)
                                                WriteLogs("Log has been inserted.", "Info")

                                            Catch ex As Exception
                                                WriteLogs("An Error occured in Inserting log: " + ex.Message, "Error_Log")

                                            End Try
                                        End If
                                    Next
                                Else
                                    WriteLogs("End of logs", "Info")
                                End If
                            Else
                                WriteLogs("Log Counts:0", "Info")
                            End If

                        End If

                    Else
                        ' Other protocols have no duplicate check; each non-blank entry is
                        ' inserted with the same Correspondence map.
                        strLog = BUS_Interface.Read_a_log()

                        If Trim(strLog(0)) <> "" Then
                            WriteLogs("Log Counts:" + strLog.Count.ToString, "Info")

                        Else
                            WriteLogs("Log Counts:0", "Info")

                        End If

                        If strLog.Count > 0 Then


                            For I = 0 To strLog.Count - 1
                                If Trim(strLog(I)) <> "" Then
                                    WriteLogs("Log has been read:" + strLog(I), "Info")

                                    Try
                                        'Insert into DB
                                        DatabaseLayer.InsertAWSLogsIntoSampling(tblSensors_Main_Ref, thisStation.WMO_Code, strLog(I), Correspondence)
                                        WriteLogs("Log has been inserted.", "Info")

                                    Catch ex As Exception
                                        WriteLogs("An Error occured in Inserting log: " + ex.Message, "Error_Log")

                                    End Try
                                End If
                            Next
                        Else
                            WriteLogs("End of logs", "Info")
                        End If
                    End If


                Catch ex As Exception
                    WriteLogs("strLog = BUS_Interface.Read_a_log(): " + ex.Message, "Error_Log")

                End Try

            Catch ex As Exception
                WriteLogs("Error in read log(s): " + ex.Message, "Error_Log")

            Finally
                ' Restarts sampling on every path through the log read, with the interval read
                ' from config again.
                BUS_Interface.AutoSampeling(True, CA.GetConfigItem("Software\Lordabex\AWS\Config", "OnlineSamplingInterval"))

            End Try
            WriteLogs("===============================================================", "Info")

        End If

    End Sub

    ''' <summary>
    ''' Writes one polled value into every row whose ChannelName equals ChannelName ignoring case,
    ''' skipping rows typed VIRTUAL or MANUAL INPUT. Returns the index of the last matching row, -1
    ''' when none matched or an exception occurred, and -2 when the table is empty. Values are
    ''' rounded to 2 decimals, or 4 for latitude and longitude rows, and wind direction gets the
    ''' special handling below.
    ''' </summary>
    Public Function Fill_Sensor_in_Table(ByVal tblSensors As DataTable, ByVal ChannelName As String, ByVal ChannelValue As Single, ByVal LastUpdatedDateTime As DateTime) As Long
        ' Static, so it carries over from the wind speed call to a later wind direction call; a
        ' speed of 0 or less sets it, and the next wind direction row is forced to 0 and clears
        ' it. This relies on speed being filled before direction; if no direction row follows, the
        ' flag waits for the next one.
        Static IsWindSpeedZero As Boolean
        Dim J As Long
        Dim FindOne As Boolean = False
        Dim Return_Sensor_ID As Integer = -1

        Try
            If tblSensors.Rows.Count <= 0 Then
                WriteLogs("There is no row(s) in tblSensors_Main_Ref!", "Info")
                Return (-2)
            Else
                For J = 0 To tblSensors.Rows.Count - 1
                    With tblSensors.Rows(J)
                        If .Item("SensorTypeName").ToString.ToUpper <> "VIRTUAL" And .Item("SensorTypeName").ToString.ToUpper <> "MANUAL INPUT" And .Item("SensorTypeName").ToString.ToUpper <> "PresentWeather" And .Item("ChannelName").ToString.ToUpper = ChannelName.ToUpper Then
                            FindOne = True
                            Return_Sensor_ID = J
                            ' A wind speed channel is any name containing WIND together with SP or
                            ' VEL, e.g. WIND_SPEED or WINDVEL.
                            If (.Item("ChannelName").ToString.ToUpper.Contains("WIND") And (.Item("ChannelName").ToString.ToUpper.Contains("SP") Or .Item("ChannelName").ToString.ToUpper.Contains("VEL"))) And ChannelValue <= 0 Then
                                IsWindSpeedZero = True
                                WriteLogs("Wind Speed is zero.", "Info")

                            End If
                            If IsWindSpeedZero = True And (.Item("ChannelName").ToString.ToUpper.Contains("WIND") And (.Item("ChannelName").ToString.ToUpper.Contains("DIR"))) Then
                                .Item("SensorValue") = 0
                                IsWindSpeedZero = False
                                WriteLogs("Wind direction should be zero too.", "Info")

                            ElseIf (.Item("ChannelName").ToString.ToUpper.Contains("WIND") And (.Item("ChannelName").ToString.ToUpper.Contains("DIR"))) Then
                                ' With the flag clear, a direction of exactly 0 is stored as 360,
                                ' so 0 is only stored when the wind speed was 0 or less.
                                If ChannelValue = 0 Then
                                    .Item("SensorValue") = 360
                                Else
                                    .Item("SensorValue") = Math.Round(ChannelValue, 2)
                                End If
                            ElseIf .Item("ChannelName").ToString.ToUpper.Contains("LATITUDE") Or .Item("ChannelName").ToString.ToUpper.Contains("LONGITUDE") Then

                                .Item("SensorValue") = Math.Round(ChannelValue, 4)
                            Else
                                .Item("SensorValue") = Math.Round(ChannelValue, 2)
                            End If
                            .Item("LastValueUpdatedDateTime") = LastUpdatedDateTime

                        End If
                    End With
                Next
                If FindOne = False Then
                    WriteLogs("There is no matched item with " + ChannelName, "Info")

                End If
                Return (Return_Sensor_ID)
            End If

        Catch ex As Exception
            WriteLogs("Fill_Sensor_in_Table: " + ex.Message, "Error_Log")
            Return (-1)
        End Try

    End Function
    ''' <summary>
    ''' The StationType config value is compared ignoring case; anything other than SYNOPTIC or
    ''' BEACH, including an empty value, yields SYNOPTIC.
    ''' </summary>
    Public Function GetTypeOfStation() As clsWeatherStation.StationType
        Select Case UCase(CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationType"))
            Case "SYNOPTIC"
                Return clsWeatherStation.StationType.SYNOPTIC
            Case "BEACH"
                Return clsWeatherStation.StationType.BEACH
            Case Else

                Return clsWeatherStation.StationType.SYNOPTIC

        End Select
    End Function
    ''' <summary>
    ''' Waits 3 seconds, reloads ProtocolID from config and scans the bus again, so initialization
    ''' keeps retrying, roughly every 3 seconds plus the scan time, as long as this event keeps
    ''' being raised.
    ''' </summary>
    Public Sub Primary_Initilization_Error(ByVal ErrorCode As Long) Handles BUS_Interface.Primary_Initilization_Error
        WriteLogs("Primary_Initilization_Error:" & ErrorCode, "Error_Log")
        delay_ms(3000)

        BUS_Interface.ProtocolID = CA.GetConfigItem("Software\Lordabex\AWS\Config", "ProtocolID")
        BUS_Interface.Scan_BUS()
    End Sub

    ''' <summary>
    ''' Disables itself first so a slow run is not overlapped by the next Elapsed. The stages run in
    ''' order: test the database connection, prune old log folders, load station data and sensor
    ''' rows, open the serial port, then scan the bus; a failure in the connection, station, port or
    ''' scan stage re-enables the timer and ends this run, so the next attempt starts from the top
    ''' 10 seconds later. Folder pruning failures never stop the run.
    ''' </summary>
    Public Sub tmrStartOperation_Elapsed() Handles tmrStartOperation.Elapsed
        tmrStartOperation.Enabled = False
        Try
            WriteLogs("Opening DB Connection...", "Info")

            ' The connection is opened and closed only to prove the database is reachable; nothing
            ' here keeps it open.
            DatabaseLayer.Connection_Open()
            WriteLogs("DB Connection has been opend.", "Info")

        Catch ex As Exception
            WriteLogs("DatabaseLayer.Connection_Open(): " + ex.Message, "Error_Log")
            tmrStartOperation.Enabled = True
            Exit Sub
        End Try
        Try
            DatabaseLayer.Connection_Close()
        Catch ex As Exception
            WriteLogs("DatabaseLayer.Connection_Close(): " + ex.Message, "Error_Log")
        End Try

        Try
            Dim di = New IO.DirectoryInfo(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath"))
            Dim diar2 As IO.DirectoryInfo() = di.GetDirectories("*.*")
            Dim dt1 As Date

            For Each dri As IO.DirectoryInfo In diar2
                Try
                    ' WriteLogs creates daily folders named yyyyMMdd under LoggingPath, and the
                    ' name is parsed with the culture set in OnStart. A name shorter than 8
                    ' characters or not a date throws and is only logged; a folder whose date is
                    ' more than 5 days from today in either direction is deleted with its
                    ' contents, so a 6-day-old folder goes while a 5-day-old one stays.
                    dt1 = CDate(dri.Name.Substring(0, 4) & "/" & dri.Name.Substring(4, 2) & "/" & dri.Name.Substring(6, 2))

                    WriteLogs("Directoris:" & dri.FullName & " DateDiff(DateInterval.Day, Now, dt1):" & DateDiff(DateInterval.Day, Now, dt1), "Info")

                    If IsNumeric(dri.Name) Then
                        If Math.Abs(DateDiff(DateInterval.Day, Now, dt1)) > 5 Then
                            WriteLogs(dri.FullName & ":Removed", "Info")

                            Directory.Delete(dri.FullName, True)
                        End If
                    End If
                Catch ex As Exception
                    WriteLogs(dri.FullName & ":Check&Remove Error:" & ex.Message, "Error_Log")
                End Try

            Next dri


        Catch ex As Exception

        End Try
        Try
            ' WMOCode is set from config first and then handed to GetStationInfo_Load with the
            ' other station fields; the sensor rows are loaded by thisStation.WMO_Code, which
            ' OnStart read from the same config item.
            WMOCode = CA.GetConfigItem("Software\Lordabex\AWS\Config", "WMOCode")

            DatabaseLayer.GetStationInfo_Load(StationName, WMOCode, StationICAOCode, StationLongitude, StationLattittude, StationHeight, StationType)
            WriteLogs("WMO Code(Registry):" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "WMOCode") & "   " & "WMO Code(DB):" & WMOCode, "Info")
            WriteLogs("StationICAOCode:" & StationICAOCode, "Info")
            WriteLogs("StationLongitude:" & StationLongitude, "Info")
            WriteLogs("StationLattittude:" & StationLattittude, "Info")
            WriteLogs("StationHeight:" & StationHeight, "Info")
            WriteLogs("StationType:" & StationType, "Info")

            DatabaseLayer.GetSensors_Of_Station(tblSensors_Main_Ref, thisStation.WMO_Code, False)
            WriteLogs("tblSensors_Main_Ref.Rows.Count:" & tblSensors_Main_Ref.Rows.Count, "Info")

        Catch ex As Exception
            WriteLogs("GetSensors_Of_Staion: " + ex.Message, "Error_Log")
            tmrStartOperation.Enabled = True
            Exit Sub
        End Try
        Try
            ' ProtocolID is compared as text; for 6, 71, 72 and 73 the serial port is not opened
            ' here.
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "ProtocolID") <> "6" And CA.GetConfigItem("Software\Lordabex\AWS\Config", "ProtocolID") <> "71" And CA.GetConfigItem("Software\Lordabex\AWS\Config", "ProtocolID") <> "72" And CA.GetConfigItem("Software\Lordabex\AWS\Config", "ProtocolID") <> "73" Then
                BUS_Interface.SPort.Open()
                WriteLogs("Need to Open Port:Yes", "Info")

            End If

        Catch ex As Exception
            WriteLogs("BUS_Interface.SPort.Open(): " + ex.Message, "Error_Log")
            ' Closing before retrying lets the next timer run open the port again.
            BUS_Interface.SPort.Close()
            tmrStartOperation.Enabled = True
            Exit Sub

        End Try
        Try
            ' Module_Count and ProtocolID must be set before Scan_BUS is called.
            BUS_Interface.Module_Count = CA.GetConfigItem("Software\Lordabex\AWS\Config", "Module_Count")
            WriteLogs("BUS_Interface.Module_Count:" & BUS_Interface.Module_Count, "Info")
            BUS_Interface.ProtocolID = CA.GetConfigItem("Software\Lordabex\AWS\Config", "ProtocolID")

            BUS_Interface.Scan_BUS()

        Catch ex As Exception
            WriteLogs("BUS_Interface.Scan_BUS(): " + ex.Message, "Error_Log")
            BUS_Interface.SPort.Close()
            tmrStartOperation.Enabled = True

        End Try

    End Sub
    ''' <summary>
    ''' Busy-waits on the clock rather than sleeping: a tick is 100 ns, so ms is multiplied by 10^4,
    ''' e.g. 3000 ms waits 30,000,000 ticks, calling DoEvents on every pass.
    ''' </summary>
    Public Sub delay_ms(ByVal ms As Long)
        Dim TimeNow As Long = Now.Ticks

        While Now.Ticks - TimeNow < ms * (10 ^ 4)
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Accepts the first letter or the full name of a parity in any case; an unknown or empty value
    ''' gives Parity.None.
    ''' </summary>
    Public Function Parity_Name2Code(ByVal Name As String) As System.IO.Ports.Parity
        Select Case UCase(Name)
            Case "E", "EVEN"
                Return Parity.Even
            Case "M", "MARK"
                Return Parity.Mark
            Case "N", "NONE"
                Return Parity.None
            Case "O", "ODD"
                Return Parity.Odd
            Case "S", "SPACE"
                Return Parity.Space

            Case Else
                Return Parity.None

        End Select
    End Function
    ''' <summary>
    ''' Only the full Handshake member names are accepted, in any case; anything else gives
    ''' Handshake.None.
    ''' </summary>
    Public Function HandShaking_Name2Code(ByVal name As String) As System.IO.Ports.Handshake

        Select Case UCase(name)

            Case "NONE"
                Return Handshake.None
            Case "REQUESTTOSEND"
                Return Handshake.RequestToSend

            Case "REQUESTTOSENDXONXOFF"
                Return Handshake.RequestToSendXOnXOff
            Case "XONXOFF"
                Return Handshake.XOnXOff
            Case Else
                Return Handshake.None

        End Select


    End Function

    ''' <summary>
    ''' Appends a timestamped line to LoggingPath + yyyyMMdd + "\AWS_Main_Service_yyyy_MM_dd.txt"
    ''' when MainLoggingEnabled is true, creating the daily folder as needed; LoggingPath is joined
    ''' without a separator, so it must end with one. Whether or not the file is written, the entry
    ''' is also passed to usp_tblLogs_Insert, and errors are swallowed so logging does not throw to
    ''' the caller.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String, ByVal LOGTYPENAME As String)
        Dim strDate As String = ""
        If CA.GetConfigItem("Software\Lordabex\AWS\Config", "MainLoggingEnabled") = True Then
            ' The check and set of busy_logfile happen inside SyncLock so only one caller can
            ' claim the file; the others call DoEvents and try again until the flag is cleared in
            ' the Finally block.
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop
            Try
                strDate = Format(Now, "yyyyMMdd")
                If Not Directory.Exists(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDate) Then
                    Directory.CreateDirectory(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDate)

                End If

                Dim txtFn As New StreamWriter(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDate & "\AWS_Main_Service_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                txtFn.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":" & log)
                txtFn.Close()
            Catch ex As Exception
                ' If the normal write fails, the error message goes to a separate _Log_Error_ file
                ' in the same folder; a failure there is ignored.
                Try
                    Dim txtFn As New StreamWriter(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDate & "\AWS_Main_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    txtFn.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":AWS_Main_Service: " & ex.Message, "Error_Log")
                    txtFn.Close()
                Catch exx As Exception

                End Try


            Finally
                ' Cleared in Finally so an exception while writing never leaves other callers
                ' spinning.
                busy_logfile = False
            End Try

        End If

        ' Runs even when file logging is disabled; usp_tblLogs_Insert decides on its own whether
        ' to write to the database.
        Try
            Call usp_tblLogs_Insert(CA.GetConfigItem("Software\Lordabex\AWS\Config", "WMOCode"), "AWS_Main_Service", "AWS_Main_Service", Now.ToString("yyyy/MM/dd HH:mm:ss"), LOGTYPENAME, log)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Writes one log entry through the usp_tblLogs_Insert stored procedure when
    ''' EVENTLOGMAINSERVICE is true. A new connection is opened and disposed for each entry, with
    ''' the connection string read by GetRegKey, and every error is swallowed so a database problem
    ''' never reaches WriteLogs.
    ''' </summary>
    Public Sub usp_tblLogs_Insert(ByVal WMOcode As String, ByVal ComponentName As String, ByVal LogSubjectName As String, ByVal strDateTime As String, ByVal LogTypeName As String, ByVal Description As String)
        Try
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "EVENTLOGMAINSERVICE") = True Then
                Dim Command As New SqlCommand()
                Dim Connection As New SqlConnection()
                Try

                    Connection.ConnectionString = GetRegKey(RegPath, "ICSDBConnectionString")

                    Command.Connection = Connection

                    Command.CommandType = CommandType.StoredProcedure

                    ' A CommandTimeout of 0 lets the command wait without limit.
                    Command.CommandTimeout = 0


                    Connection.Open()

                    Command.CommandText = "usp_tblLogs_Insert"

                    Command.Parameters.AddWithValue("@WMOCode", WMOcode)
                    ' The date is sent as text in the yyyy/MM/dd HH:mm:ss form built by WriteLogs.
                    Command.Parameters.AddWithValue("@DateTime", strDateTime)
                    Command.Parameters.AddWithValue("@ComponentName", ComponentName)
                    Command.Parameters.AddWithValue("@LogSubjectName", LogSubjectName)
                    Command.Parameters.AddWithValue("@LogTypeName", LogTypeName)
                    Command.Parameters.AddWithValue("@Description", Description)
                    Command.ExecuteNonQuery()

                    Connection.Close()
                Catch ex As Exception

                Finally
                    Command.Dispose()
                    Connection.Dispose()
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the named value under HKEY_LOCAL_MACHINE\KeyAddress, or an empty string when the
    ''' value is missing, the key cannot be opened or any other error occurs.
    ''' </summary>
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String) As Object
        Try
            Dim pKey As Microsoft.Win32.RegistryKey
            Dim sKey As Microsoft.Win32.RegistryKey
            Dim result As Object

            pKey = Registry.LocalMachine
            sKey = pKey.OpenSubKey(KeyAddress, False)
            result = sKey.GetValue(DataName)
            If result Is Nothing Then
                result = ""
            End If
            sKey.Close()
            pKey.Close()
            Return result
        Catch ex As Exception
            Return ""

        End Try
    End Function

    'UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The main entry point for the process
    <MTAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New AWSMainService}

        ' Run blocks until the service control manager stops the service.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Me.ServiceName = "AWS Main Service"
    End Sub

End Class
