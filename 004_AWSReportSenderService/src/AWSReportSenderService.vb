' Runs as a Windows service that reads recent weather reports from a database and forwards them to
' a remote DCS server through clsDCSProtocol, then records the server's confirmations back in the
' database. OnStart sets the culture and logs the settings, then arms tmrStartOperation. That
' timer connects to DCS, checks the database and loads the station's sensors, retrying every 10
' seconds until it succeeds, and then enables tmrMainTasks. tmrMainTasks walks tick_count through
' a 16-step cycle that handles one report type per tick and asks DCS for its date and time on the
' last step. DCS events come back through the WithEvents handlers, which set the system clock,
' send the version list once per connection, and mark reports or files as sent. WriteLogs is
' shared by every path and serialises writers through busy_logfile.
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The whole service lives in this one class; the Handles clauses below wire the timers' Elapsed
''' events and the DCS events to its methods.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class AWSReportSenderService
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Set while one caller is writing the log file. It is claimed under logLock and cleared in
    ''' WriteLogs' Finally block, so only one writer touches the file at a time.
    ''' </summary>
    Public busy_logfile As Boolean = False
    ''' <summary>
    ''' Guards the test-and-set of busy_logfile so two threads cannot both see it as False and claim
    ''' it together.
    ''' </summary>
    Private ReadOnly logLock As New Object
    ''' <summary>
    ''' Filled by GetSensors_Of_Station during startup; the code here reads only its row count, for
    ''' the startup log.
    ''' </summary>
    Public tblSensors_Main_Ref As DataTable
    ''' <summary>
    ''' Shared working table. Each main tick reloads it with one report type and hands it to DCS, so
    ''' its contents always belong to the most recent query.
    ''' </summary>
    Public tblREPORTs_Ref As DataTable
    Public log_count As Long = 0
    Public send_count As Long = 0
    ''' <summary>
    ''' Position in the 16-step main cycle, from 1 to 16. It is reset to 0 after step 16, so the
    ''' next tick starts the cycle again at 1.
    ''' </summary>
    Public tick_count As Long = 0
    ''' <summary>
    ''' Created in InitializeComponent from the connection string stored under RegPath.
    ''' </summary>
    Public DatabaseLayer As clsDataBase
    ''' <summary>
    ''' Declared WithEvents so the DCS_* handlers below receive connect, disconnect, response and
    ''' confirmation events.
    ''' </summary>
    Public WithEvents DCS As clsDCSProtocol
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Registry key under which CA reads every configuration value used here, including the server
    ''' address, WMO code, logging settings and timer interval.
    ''' </summary>
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"
    Public CA As New clsConfigAccess
    Public WithEvents tmr_TaskManager As Timers.Timer
    ''' <summary>
    ''' Startup timer. Its handler turns it off on entry and turns it back on only when the database
    ''' check or the sensor load fails, which makes it a retry loop.
    ''' </summary>
    Private WithEvents tmrStartOperation As New Timers.Timer
    ''' <summary>
    ''' Main work timer. It is enabled only after startup succeeds, and its interval comes from the
    ''' registry in OnStart.
    ''' </summary>
    Private WithEvents tmrMainTasks As New Timers.Timer
    ''' <summary>
    ''' Version string that OnStart writes into the Versions registry key and into the log.
    ''' </summary>
    Private ManulaVer As String = "15.0114.02"
    ''' <summary>
    ''' Filled by Load_Version_List and sent to DCS after the first DateTime reply of a connection.
    ''' </summary>
    Private Version_List As String
    ''' <summary>
    ''' Counts DateTime replies since the last connect. DCS_Connect resets it to 0, so the version
    ''' list goes out only on the reply that makes it 1.
    ''' </summary>
    Private First_Time_Send_DateTime_Req_After_CONNECT As Byte = 0

    ''' <summary>
    ''' Constructor used by Main. InitializeComponent builds DatabaseLayer and DCS here, so both
    ''' exist before OnStart runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        'AWS_Report_Sender
        Me.ServiceName = "AWS Report Sender Service"
        DatabaseLayer = New clsDataBase(CA.GetConfigItem(RegPath, "ICSDBConnectionString"))
        Try
            DCS = New clsDCSProtocol
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Appends one timestamped line to a daily log file when logging is enabled in the registry;
    ''' otherwise it does nothing. If the write fails, the exception message goes to a separate
    ''' error file in the same folder.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        Dim sFolderAddress As String = ""
        Dim objWriter As StreamWriter
        ' The flag is read again on every call, so logging can be switched on or off without
        ' restarting the service.
        If CA.GetConfigItem(RegPath, "ReportSenderLoggingEnabled") = True Then
            ' Spin-waits until this caller claims busy_logfile. Exit Do leaves the loop only after
            ' the flag has been set to True inside the lock.
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                ' Pumps messages between attempts so the wait does not block a message loop on
                ' this thread.
                Application.DoEvents()
            Loop
            Try
                ' Folder name for the day, such as 20 characters of LoggingPath plus 8 digits; the
                ' LoggingPath value is concatenated directly, so it must end with a backslash.
                sFolderAddress = Format(Now, "yyyyMMdd")
                ' Creates the day's folder on the first write of each day.
                If Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & sFolderAddress) Then System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & sFolderAddress)
                ' Opens in append mode (True), so every call adds a line to the day's file rather
                ' than overwriting it.
                objWriter = New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & sFolderAddress & "\" & "AWS_Report_Sender_Service_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                Using objWriter
                    objWriter.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                End Using
            Catch ex As Exception

                ' Fallback that writes the failure message to an "_Log_Error_" file. Any error
                ' here is swallowed so that logging never throws to its caller.
                Try
                    objWriter = New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & sFolderAddress & "\" & "AWS_Report_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    objWriter.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Report_Sender_Service" & ":" & ex.Message)
                    objWriter.Close()
                Catch ex2 As Exception

                End Try
            Finally
                ' Releases the flag on both success and failure; otherwise every later WriteLogs
                ' call would spin forever.
                busy_logfile = False
            End Try
        End If
    End Sub

    'UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the component container and then always runs the base disposal, even if that
        ' first step throws.
        Try
            If disposing AndAlso (components IsNot Nothing) Then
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
        ' Process entry point. It hands this single service instance to the Service Control
        ' Manager.
        Dim ServicesToRun As ServiceBase()
        ServicesToRun = New ServiceBase() {New AWSReportSenderService}

        ' Blocks until the service stops; OnStart and OnStop are called from here.
        ServiceBase.Run(ServicesToRun)

    End Sub
    ''' <summary>
    ''' Fixes the date format, records this service's version in the registry, logs the settings,
    ''' and arms the startup timer. It does not connect or query anything itself.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        Dim myCI As CultureInfo
        Try
            ' Builds an en-US culture with year-first dates and 24-hour times, so that dates
            ' formatted on this thread follow one layout whatever the machine's regional settings
            ' are.
            myCI = New CultureInfo("en-US")
            Dim myDTF As DateTimeFormatInfo = New DateTimeFormatInfo
            myDTF.DateSeparator = "/"
            myDTF.LongDatePattern = "yyyy/MMMM/dd"
            myDTF.ShortDatePattern = "yyyy/MM/dd"
            myDTF.LongTimePattern = "HH:mm:ss"
            myDTF.ShortTimePattern = "HH:mm"
            myCI.DateTimeFormat = myDTF
            Application.CurrentCulture = myCI
            ' Only the current thread gets this culture; handlers that run on timer threads keep
            ' their own culture, which is why the DateTime check later formats with
            ' InvariantCulture.
            Thread.CurrentThread.CurrentCulture = myCI

            ' Stores "version|install folder\" under the Versions key. Load_Version_List later
            ' reads the part before the "|" for this entry and for every other program's entry.
            CA.SetConfigItem("Software\Lordabex\AWS\Config\Versions", "AWS_Report_Sender_Service.exe", ManulaVer & "|" & My.Application.Info.DirectoryPath & "\")
            WriteLogs("Start Report Sender Ver:" & ManulaVer)
            WriteLogs("WMO Code:" & CA.GetConfigItem(RegPath, "WMOCode"))
            WriteLogs("Station Name:" & CA.GetConfigItem(RegPath, "StationName"))
            WriteLogs("IKAOID:" & CA.GetConfigItem(RegPath, "IKAOID"))
            WriteLogs("VENDOR:" & CA.GetConfigItem(RegPath, "Vendor"))
            WriteLogs("LocalLogs:" & CA.GetConfigItem(RegPath, "LocalLogs"))
            WriteLogs("Server IP:" & CA.GetConfigItem(RegPath, "ServerIP"))
            WriteLogs("Server Port:" & CA.GetConfigItem(RegPath, "ServerPort"))
        Catch ex As Exception
            WriteLogs("Start Error:" & ex.Message)
        End Try
        ' First connection attempt happens 10,000 ms (10 s) after start.
        tmrStartOperation.Interval = 10000 'nSec for statrt after timer

        tmrStartOperation.Enabled = True
        WriteLogs("Report_Sender_MainTask_Interval:" & CA.GetConfigItem(RegPath, "Report_Sender_MainTask_Interval").ToString)
        ' Value is read as milliseconds. For example, 60000 gives one step every minute, so each
        ' report type is handled once every 16 minutes.
        tmrMainTasks.Interval = CA.GetConfigItem(RegPath, "Report_Sender_MainTask_Interval")

        WriteLogs("================================================================================")
    End Sub
    ''' <summary>
    ''' Disconnects from DCS, where a return value of 0 is logged as success. Timers are not stopped
    ''' here.
    ''' </summary>
    Protected Overrides Sub OnStop()
        Try
            If DCS.DisconnectFromDCS() = 0 Then
                WriteLogs("AWS Report sender has been disconnected.")
            Else
                WriteLogs("AWS report sendor has not been disconnected.")
            End If
        Catch ex As Exception
            WriteLogs("An error occured in disconnection from DCS:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' One step of the main cycle. tick_count picks a report type; the last two days of that type
    ''' are loaded and sent if DCS is connected. A DCS date/time request is made every 16th step.
    ''' </summary>
    Public Sub tmrMainTasks_Elapsed() Handles tmrMainTasks.Elapsed

        ' Collects the files generated by SendReport when its last argument is True. A new list is
        ' made on each tick, and only one branch runs per tick, so entries never mix between
        ' types.
        Dim FListColl As New List(Of clsDCSProtocol.FLIST)
        ' Turns the timer off while this step runs so that slow database or network work does not
        ' overlap the next Elapsed event. The Finally block turns it back on.
        tmrMainTasks.Enabled = False
        Try
            Dim METAR_BUFR_ID As Long, SYNOP_BUFR_ID As Long, SPECI_BUFR_ID As Long, CLIMAT_BUFR_ID As Long, BOUY_BUFR_ID As Long, METARHALFHOUR_BUFR_ID As Long
            Dim METAR_BUFR_FileName As String, SYNOP_BUFR_FileName As String, SPECI_BUFR_FileName As String, CLIMAT_BUFR_FileName As String, BOUY_BUFR_FileName As String, METARHALFHOUR_BUFR_FileName As String
            WriteLogs("==========================tmrMainTasks_Elapsed()================================")
            ' Advanced before the branch checks, so the first tick after startup handles step 1.
            tick_count += 1
            WriteLogs("tick_count:" & tick_count)
            ' Step 1: METAR reports.
            If tick_count = 1 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.METAR)
                    WriteLogs("Select Last 2 days METAR(s):" & tblREPORTs_Ref.Rows.Count & " METAR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_METARS:" & ex.Message)
                End Try
                ' Sends only when rows were found. When disconnected, the step instead tries to
                ' reconnect, and this type waits for its next turn in the cycle.
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            ' The last argument is False for the plain report types; FListColl is
                            ' not read afterwards for these.
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.METAR, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendMETAR:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendMETAR:" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 2: SYNOP reports, following the same pattern as step 1.
            If tick_count = 2 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.SYNOP)
                    WriteLogs("Select Last 2 days SYNOP(s):" & tblREPORTs_Ref.Rows.Count & " SYNOP(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_SYNOPS:" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.SYNOP, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendSYNOP:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendSYNOP:" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If

                End If
            End If

            ' Step 3: SPECI reports.
            If tick_count = 3 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.SPECI)
                    WriteLogs("Select Last 2 days SPECI(s):" & tblREPORTs_Ref.Rows.Count & " SPECI(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_SPECI:" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.SPECI, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendSPECI:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendSPECI:" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If

                End If
            End If

            ' Step 4: CLIMAT reports.
            If tick_count = 4 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.CLIMAT)
                    WriteLogs("Select Last 2 days CLIMAT(s):" & tblREPORTs_Ref.Rows.Count & " CLIMAT(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_CLIMAT:" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.CLIMAT, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendCLIMAT:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendCLIMAT:" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If

                End If
            End If

            ' Step 5: BOUY reports.
            If tick_count = 5 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.BOUY)
                    WriteLogs("Select Last 2 days Bouy(s):" & tblREPORTs_Ref.Rows.Count & " Bouy(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_Bouy:" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.BOUY, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendBouy:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendBouy:" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If

                End If
            End If
            ' Step 6: MINMAX reports.
            If tick_count = 6 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.MINMAX)
                    WriteLogs("Select Last 2 days MINMAX(s):" & tblREPORTs_Ref.Rows.Count & " MINMAX(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_MinMax:" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.MINMAX, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendMINMAX:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendMINMAX:" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 7: half-hourly METAR reports.
            If tick_count = 7 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.METARHALFHOUR)
                    WriteLogs("Select Last 2 days METARs_Half_Hour(s):" & tblREPORTs_Ref.Rows.Count & " METARs_Half_Hour(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_METARSs_Half_Hour:" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.METARHALFHOUR, tblREPORTs_Ref, FListColl, False)
                            WriteLogs("DCS.SendMETARs_Half_Hour:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendMETARs_Half_Hour" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 8: METAR in BUFR form. The True argument makes SendReport fill FListColl, and
            ' each listed file is then recorded in the database.
            If tick_count = 8 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.METAR_BUFR)
                    WriteLogs("Select Last 2 days METAR_BUFR(s):" & tblREPORTs_Ref.Rows.Count & " METAR_BUFR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_METAR_BUFR(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.METAR_BUFR, tblREPORTs_Ref, FListColl, True)
                            WriteLogs("DCS.SendMETAR_BUFR:OK")
                            ' The loop runs zero times when SendReport generated no files.
                            For ii As Integer = 0 To FListColl.Count - 1
                                ' Name is WMO code, then the fixed text "02", then the generation
                                ' time as yyyyMMddHHmm; a 5-character code gives 5+2+12 = 19
                                ' characters. Files generated in the same minute get the same
                                ' name.
                                METAR_BUFR_FileName = CA.GetConfigItem(RegPath, "WMOCode") & "02" & FListColl(ii).GenDateTime.ToString("yyyyMMddHHmm")
                                ' Records the name, the "BUFR" kind, the full path, the generation
                                ' time and the sent flag, and logs the returned ID.
                                METAR_BUFR_ID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), METAR_BUFR_FileName, "BUFR", FListColl(ii).FullFileName, FListColl(ii).GenDateTime, FListColl(ii).Sent)
                                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & METAR_BUFR_ID)
                            Next
                        Catch ex As Exception
                            WriteLogs("DCS.SendMETAR_BUFR" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 9: SYNOP in BUFR form, with the same file recording as step 8.
            If tick_count = 9 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.SYNOP_BUFR)
                    WriteLogs("Select Last 2 days SYNOP_BUFR(s):" & tblREPORTs_Ref.Rows.Count & " SYNOP_BUFR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_SYNOP_BUFR(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.SYNOP_BUFR, tblREPORTs_Ref, FListColl, True)
                            WriteLogs("DCS.SendSYNOP_BUFR:OK")
                            For ii As Integer = 0 To FListColl.Count - 1
                                SYNOP_BUFR_FileName = CA.GetConfigItem(RegPath, "WMOCode") & "02" & FListColl(ii).GenDateTime.ToString("yyyyMMddHHmm")
                                SYNOP_BUFR_ID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), SYNOP_BUFR_FileName, "BUFR", FListColl(ii).FullFileName, FListColl(ii).GenDateTime, FListColl(ii).Sent)
                                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & SYNOP_BUFR_ID)
                            Next
                        Catch ex As Exception
                            WriteLogs("DCS.SendSYNOP_BUFR" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 10: SPECI in BUFR form.
            If tick_count = 10 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.SPECI_BUFR)
                    WriteLogs("Select Last 2 days SPECI_BUFR(s):" & tblREPORTs_Ref.Rows.Count & " SPECI_BUFR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_SPECI_BUFR(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.SPECI_BUFR, tblREPORTs_Ref, FListColl, True)
                            WriteLogs("DCS.SendSPECI_BUFR:OK")
                            For ii As Integer = 0 To FListColl.Count - 1
                                SPECI_BUFR_FileName = CA.GetConfigItem(RegPath, "WMOCode") & "02" & FListColl(ii).GenDateTime.ToString("yyyyMMddHHmm")
                                SPECI_BUFR_ID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), SPECI_BUFR_FileName, "BUFR", FListColl(ii).FullFileName, FListColl(ii).GenDateTime, FListColl(ii).Sent)
                                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & SPECI_BUFR_ID)
                            Next
                        Catch ex As Exception
                            WriteLogs("DCS.SendSPECI_BUFR" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 11: BOUY in BUFR form.
            If tick_count = 11 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.BOUY_BUFR)
                    WriteLogs("Select Last 2 days BOUY_BUFR(s):" & tblREPORTs_Ref.Rows.Count & " BOUY_BUFR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_BOUY_BUFR(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.BOUY_BUFR, tblREPORTs_Ref, FListColl, True)
                            WriteLogs("DCS.SendBOUY_BUFR:OK")
                            For ii As Integer = 0 To FListColl.Count - 1
                                BOUY_BUFR_FileName = CA.GetConfigItem(RegPath, "WMOCode") & "02" & FListColl(ii).GenDateTime.ToString("yyyyMMddHHmm")
                                BOUY_BUFR_ID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), BOUY_BUFR_FileName, "BUFR", FListColl(ii).FullFileName, FListColl(ii).GenDateTime, FListColl(ii).Sent)
                                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & BOUY_BUFR_ID)
                            Next
                        Catch ex As Exception
                            WriteLogs("DCS.SendBOUY_BUFR" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If

            ' Step 12: CLIMAT in BUFR form.
            If tick_count = 12 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.CLIMAT_BUFR)
                    WriteLogs("Select Last 2 days CLIMAT_BUFR(s):" & tblREPORTs_Ref.Rows.Count & " CLIMAT_BUFR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_CLIMAT_BUFR(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.CLIMAT_BUFR, tblREPORTs_Ref, FListColl, True)
                            WriteLogs("DCS.SendCLIMAT_BUFR:OK")
                            For ii As Integer = 0 To FListColl.Count - 1
                                CLIMAT_BUFR_FileName = CA.GetConfigItem(RegPath, "WMOCode") & "02" & FListColl(ii).GenDateTime.ToString("yyyyMMddHHmm")
                                CLIMAT_BUFR_ID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), CLIMAT_BUFR_FileName, "BUFR", FListColl(ii).FullFileName, FListColl(ii).GenDateTime, FListColl(ii).Sent)
                                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & CLIMAT_BUFR_ID)
                            Next
                        Catch ex As Exception
                            WriteLogs("DCS.SendCLIMAT_BUFR" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 13: half-hourly METAR in BUFR form.
            If tick_count = 13 Then
                Try
                    DatabaseLayer.Select_Last_2_Days_Reports(tblREPORTs_Ref, CA.GetConfigItem(RegPath, "WMOCode"), clsDataBase.REP_TYPE.METARHALFHOUR_BUFR)
                    WriteLogs("Select Last 2 days METARHALFHOUR_BUFR(s):" & tblREPORTs_Ref.Rows.Count & " CLIMAT_BUFR(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_2_days_METARHALFHOUR_BUFR(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendReport(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), Now, clsDCSProtocol.REP_TYPE.METARHALFHOUR_BUFR, tblREPORTs_Ref, FListColl, True)
                            WriteLogs("DCS.SendMETARHALFHOUR_BUFR:OK")
                            For ii As Integer = 0 To FListColl.Count - 1
                                METARHALFHOUR_BUFR_FileName = CA.GetConfigItem(RegPath, "WMOCode") & "02" & FListColl(ii).GenDateTime.ToString("yyyyMMddHHmm")
                                METARHALFHOUR_BUFR_ID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), METARHALFHOUR_BUFR_FileName, "BUFR", FListColl(ii).FullFileName, FListColl(ii).GenDateTime, FListColl(ii).Sent)
                                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & METARHALFHOUR_BUFR_ID)
                            Next
                        Catch ex As Exception
                            WriteLogs("DCS.SendMETARHALFHOUR_BUFR" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If
            ' Step 14: miscellaneous reports. They use their own query without a WMO code and go
            ' through SendMiscReport rather than SendReport.
            If tick_count = 14 Then

                Try
                    DatabaseLayer.Select_Last_24_Misc_Reports(tblREPORTs_Ref)
                    WriteLogs("Select Last 2 days Misc:" & tblREPORTs_Ref.Rows.Count & " Misc(s).")
                Catch ex As Exception
                    WriteLogs("An Error occured in Select_Last_24_Misc_Reports(s):" & ex.Message)
                End Try
                If tblREPORTs_Ref.Rows.Count > 0 Then
                    If DCS.IsConnect_to_DCS Then
                        Try
                            DCS.SendMiscReport(Now, tblREPORTs_Ref)
                            WriteLogs("DCS.SendMisc:OK")
                        Catch ex As Exception
                            WriteLogs("DCS.SendMisc" & ex.Message)
                        End Try
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                End If
            End If

            If tick_count = 15 Then
            End If
            ' Step 16 ends the cycle: the reset to 0 makes the next tick step 1, and the date/time
            ' request below is answered in DCS_Command_Response_Arrival.
            If tick_count = 16 Then
                tick_count = 0

                If DCS.IsConnect_to_DCS Then
                    Try
                        Try
                            ' Same request as the one in DCS_Connect. Because its reply count
                            ' passes 1, it does not resend the version list.
                            DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_GET, "DateTime")
                            WriteLogs("Getting Date & Time")
                        Catch ex As Exception
                            WriteLogs("Getting Date & Time Error:" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("DCS.SendMETARHALFHOUR_BUFR" & ex.Message)
                    End Try
                Else
                    DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                End If
            End If
            ' Pulls tick_count back into range if it ever moves past 16.
            If tick_count > 16 Then
                tick_count = 0
            End If

        Catch ex As Exception
            ' Catches anything the per-step handlers let through, so the Finally block below still
            ' runs.
            WriteLogs("tmrMainTasks body:" & ex.Message)
        Finally
            ' Runs on every path, including exceptions, so the cycle never stops after a failed
            ' step.
            tmrMainTasks.Enabled = True
        End Try
        Exit Sub
    End Sub


    ''' <summary>
    ''' Fired when the DCS link comes up. It resets the reply counter and asks for the server's date
    ''' and time, which leads to the clock sync and the one-time version list send.
    ''' </summary>
    Public Sub DCS_Connect() Handles DCS.DCS_Connect

        First_Time_Send_DateTime_Req_After_CONNECT = 0
        WriteLogs("Client has been connected.")
        Try
            DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_GET, "DateTime")
            WriteLogs("Getting Date & Time")
        Catch ex As Exception
            WriteLogs("Getting Date & Time Error:" & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Only logs the disconnect; reconnecting is left to the timer handlers.
    ''' </summary>
    Public Sub DCS_Disconnect() Handles DCS.DCS_Disconnect
        Try
            WriteLogs("Client has been Disconnected.")
        Catch ex As Exception
            WriteLogs("ExceptionError(4-*):" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Parses text replies from DCS, with the branch chosen by which keyword the reply contains.
    ''' </summary>
    Public Sub DCS_Command_Response_Arrival(ByVal Response As String) Handles DCS.DCS_Command_Response_Arrival
        Dim SplitStr() As String
        Dim SplitStrRes() As String
        Try
            WriteLogs("==========DCS_Command_Response_Arrival=================")
            WriteLogs("Respone:" & Response)
            ' Must be tested before the "DateTime" branch, because "LastSampleDateTime" also
            ' contains "DateTime" and would otherwise be taken as a clock reply.
            If Response.Contains("LastSampleDateTime") = True Then
                SplitStrRes = Split(Response, vbCrLf, , vbBinaryCompare)
                SplitStr = Split(SplitStrRes(0), "=", , vbBinaryCompare)
                WriteLogs("LastSampleDateTime:" & SplitStr(1))
                Dim strLastSampleDateTime As String = SplitStr(1)
                SplitStr = Split(SplitStrRes(1), "=", , vbBinaryCompare)
                WriteLogs("LastDailyDateTime:" & SplitStr(1))
                Dim strLastDailyDateTime As String = SplitStr(1)
                ' Passes both values on as raw text.
                DCS.Synch_DB_With_DCS(strLastSampleDateTime, strLastDailyDateTime)
            ElseIf Response.Contains("DateTime") = True Then
                ' Mod 256 keeps the Byte in range, so 255 + 1 wraps to 0 instead of overflowing.
                First_Time_Send_DateTime_Req_After_CONNECT = (First_Time_Send_DateTime_Req_After_CONNECT + 1) Mod 256
                SplitStr = Split(Response, "=", , vbBinaryCompare)
                ' Takes the first 19 characters after the first "=", which is the length of
                ' "yyyy/MM/dd HH:mm:ss".
                WriteLogs("Date/Time:" & Mid(SplitStr(1), 1, 19))

                ' Exact match to the second; any difference, even of one second, resets the local
                ' clock.
                If Now.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) <> Mid(SplitStr(1), 1, 19) Then
                    Try
                        ' Assigning Today and TimeOfDay sets the system date and time. Characters
                        ' 1-10 are the date, and characters 12-19 skip the space at position 11
                        ' and take the time. A parse failure or missing rights are logged, and the
                        ' reply handling continues.
                        Today = DateTime.ParseExact(Mid(SplitStr(1), 1, 10), "yyyy/MM/dd", CultureInfo.InvariantCulture)
                        TimeOfDay = DateTime.ParseExact(Mid(SplitStr(1), 12, 8), "HH:mm:ss", CultureInfo.InvariantCulture)
                        WriteLogs("Synch Date&Time OK " & Mid(SplitStr(1), 1, 10) & " " & Mid(SplitStr(1), 12, 8))
                    Catch ex As Exception
                        WriteLogs("Synch Date&Time Error " & Mid(SplitStr(1), 1, 10) & " " & Mid(SplitStr(1), 12, 8) & " " & ex.Message)
                    End Try
                End If
                ' True only on the first DateTime reply after a connect; later replies in the
                ' cycle skip this.
                If First_Time_Send_DateTime_Req_After_CONNECT = 1 Then
                    Try
                        ' Sends "VERSION=" followed by entries such as "name|version;" for every
                        ' program listed under the Versions key.
                        Load_Version_List("Software\Lordabex\AWS\Config\Versions", Version_List)
                        WriteLogs("Version_List:" & Version_List)
                        DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_SET, "VERSION=" & Version_List)
                        WriteLogs("Sending Verion List...")
                    Catch ex As Exception
                        WriteLogs("Sending Verion List... Error:" & ex.Message)
                    End Try
                End If
            ElseIf Response.Contains("VERSIONS") = True Then
                SplitStr = Split(Response, "=", , vbBinaryCompare)
                WriteLogs(Response)
            End If
            WriteLogs("======================================================")
        Catch ex As Exception
            WriteLogs("DCS_Command_Response_Arrival:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Only logs that the DCS memory-logs reply arrived.
    ''' </summary>
    Public Sub DCS_Memory_Logs_Response_Arrival() Handles DCS.DCS_Memory_Logs_Response_Arrival

        WriteLogs("========DCS_Memory_Logs_Response_Arrival===============")
        WriteLogs("OK")
        WriteLogs("=======================================================")

    End Sub
    ''' <summary>
    ''' Marks confirmed items as sent. SCData confirmations update the send-and-receive table; all
    ''' others are tried against both the report table and the misc table. A return of 0 means
    ''' success, and any other value is logged as an error code.
    ''' </summary>
    Public Sub DCS_Report_Received(ByVal REP_ConfirmationID As List(Of String), ByVal Confirmation_Type As clsDCSProtocol.CONF_TYPE) Handles DCS.DCS_Reports_Received
        Dim I As Long
        Dim Res As Long = 0
        If Confirmation_Type = clsDCSProtocol.CONF_TYPE.SCData Then
            ' All IDs are logged first, then updated, so the full list is in the log even if some
            ' updates fail.
            For I = 0 To REP_ConfirmationID.Count - 1
                WriteLogs("DCS received REPORT SCDATA=" & REP_ConfirmationID(I))
            Next
            For I = 0 To REP_ConfirmationID.Count - 1
                Try
                    ' Each ID has its own Try, so one failing update does not stop the rest.
                    Res = DatabaseLayer.tblSendAndReceive_Update_Sent_ByID(REP_ConfirmationID(I))
                    If Res = 0 Then
                        WriteLogs("File_Sent_Update:" & REP_ConfirmationID(I) & "OK")
                    Else
                        WriteLogs("File_Sent_Update:" & REP_ConfirmationID(I) & "ERROR:" & Res.ToString)

                    End If


                Catch ex As Exception
                    WriteLogs("An Error occured in File_Sent_Update:" & ex.Message)
                End Try
            Next
        Else


            For I = 0 To REP_ConfirmationID.Count - 1
                WriteLogs("DCS received REPORT=" & REP_ConfirmationID(I))
            Next
            For I = 0 To REP_ConfirmationID.Count - 1

                Try
                    ' The same ID is sent to both the report and the misc update, and each update
                    ' has its own Try, so a failure in one still lets the other run.
                    Res = DatabaseLayer.Reports_Update_Sent_ByID(REP_ConfirmationID(I))
                    If Res = 0 Then
                        WriteLogs("Report_Sent_Update:" & REP_ConfirmationID(I) & "OK")
                    Else
                        WriteLogs("Report_Sent_Update:" & REP_ConfirmationID(I) & "ERROR:" & Res.ToString)

                    End If


                Catch ex As Exception
                    WriteLogs("An Error occured in Report_Sent_Update:" & ex.Message)
                End Try
                Try
                    Res = DatabaseLayer.Misc_Update_Sent_ByID(REP_ConfirmationID(I))
                    If Res = 0 Then
                        WriteLogs("Misc_Sent_Update:" & REP_ConfirmationID(I) & "OK")
                    Else
                        WriteLogs("Misc_Sent_Update:" & REP_ConfirmationID(I) & "ERROR:" & Res.ToString)

                    End If


                Catch ex As Exception
                    WriteLogs("An Error occured in Misc_Sent_Update:" & ex.Message)
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Startup sequence, run once per tmrStartOperation event: connect to DCS if needed, test the
    ''' database connection, load the station's sensors, and then start tmrMainTasks. A failed
    ''' database open or sensor load re-arms this timer to retry in 10 seconds. A failed DCS connect
    ''' is only logged and does not block startup.
    ''' </summary>
    Public Sub tmrStartOperation_Elapsed() Handles tmrStartOperation.Elapsed
        Dim Res As Long
        tmrStartOperation.Enabled = False
        Try
            If DCS.IsConnect_to_DCS = False Then
                ' A return value of 0 from ConnectToDCS is treated as success.
                If DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort")) = 0 Then
                    WriteLogs("AWS has been connect to DCS (" & CA.GetConfigItem(RegPath, "ServerIP") & "(" & CA.GetConfigItem(RegPath, "ServerPort") & ")" & ") successfully.")
                Else
                    WriteLogs("AWS could not connect to DCS (" & CA.GetConfigItem(RegPath, "ServerIP") & "(" & CA.GetConfigItem(RegPath, "ServerPort") & ")" & ").")
                End If
            End If
        Catch ex As Exception
            WriteLogs("An error occured in connecting to DCS (" & CA.GetConfigItem(RegPath, "ServerIP") & "(" & CA.GetConfigItem(RegPath, "ServerPort") & ")" & ").")
        End Try

        Try
            WriteLogs("Opening DB Connection for test...")
            ' Opened and closed only to prove the database is reachable before the main cycle
            ' starts.
            DatabaseLayer.Connection_Open()
            WriteLogs("DB Connection has been opend.")
        Catch ex As Exception
            WriteLogs("DatabaseLayer.Connection_Open():" & ex.Message)
            tmrStartOperation.Enabled = True
            ' Leaves before the main timer is enabled, so no report step runs until the database
            ' answers.
            Exit Sub
        End Try
        Try
            DatabaseLayer.Connection_Close()
            WriteLogs("DB Connection has been closed.")
        Catch ex As Exception
            WriteLogs("DatabaseLayer.Connection_close():" & ex.Message)
        End Try
        Try

            ' Res comes back as the response delay reported by the query and is logged with the
            ' sensor count.
            DatabaseLayer.GetSensors_Of_Station(tblSensors_Main_Ref, CA.GetConfigItem(RegPath, "WMOCode"), Res)
            WriteLogs("tblSensors_Main_Ref.Rows.Coun:" & tblSensors_Main_Ref.Rows.Count & "  Response Delay:" & Res)
            ' Reached only when the sensor load succeeds; this is the single place that starts the
            ' main cycle.
            tmrMainTasks.Enabled = True
        Catch ex As Exception
            WriteLogs("GetSensors_Of_Staion:" & ex.Message)
            tmrStartOperation.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Waits by polling the clock while pumping messages. Ticks are 100 ns, so ms × 10^4 converts
    ''' to ticks: 250 ms becomes 2,500,000 ticks.
    ''' </summary>
    Public Sub delay_ms(ByVal ms As Long)
        Dim mStart As Long
        mStart = Now().Ticks
        Do Until Now().Ticks - mStart >= ms * Math.Pow(10, 4)
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Builds "name|version;" for each value under the Versions key in HKEY_LOCAL_MACHINE, keeping
    ''' only the text before "|" in each stored value. For example, "X.exe" = "1.2|C:\app\" gives
    ''' "X.exe|1.2;".
    ''' </summary>
    Public Sub Load_Version_List(ByVal KeyAddress As String, ByRef VerList As String)
        Dim i As Integer = 0
        Dim regkey As RegistryKey = Nothing
        Dim regSubKey As RegistryKey = Nothing
        Dim SplitStr As String()
        Dim sKeyName As String
        ' Starts empty so that entries from an earlier call are not carried over.
        VerList = ""
        Try

            regSubKey = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\Versions")

            ' If the key does not exist, OpenSubKey returns Nothing and this line throws, which
            ' ends in the "ERROR" result.
            For Each sName As String In regSubKey.GetValueNames
                sKeyName = sName
                SplitStr = Split(regSubKey.GetValue(sName), "|")
                VerList = VerList & sName & "|" & SplitStr(0) & ";"


            Next


        Catch ex As Exception
            ' Any failure replaces the whole list, including entries already built, with "ERROR",
            ' and that text is what gets sent to DCS.
            VerList = "ERROR"
        Finally
            ' Closes the key on every path; the check skips the close when the open itself failed.
            If regSubKey IsNot Nothing Then regSubKey.Close()
        End Try
    End Sub
End Class
