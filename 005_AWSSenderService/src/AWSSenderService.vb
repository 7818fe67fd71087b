' Runs a Windows service that pushes a weather station's sensor values to a DCS server over a
' clsDCSProtocol connection, and answers the server's requests by building and uploading log files
' or downloading product files over FTP. OnStart reads the registry configuration and arms
' tmrStartOperation, which connects to the DCS, tests the database and loads the station's
' sensors, then hands control to tmrMainTasks. Each main tick sends channel values and, on a
' configured cycle, asks the server for its last sample time or for new products. The server's
' replies arrive as DCS events whose handlers generate and upload a log file, set the clock, mark
' dailies as sent or download products. Every step reports through WriteLogs, which serializes
' file writes with a busy flag under logLock.
Imports System.ServiceProcess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class AWSSenderService
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Written at start-up into the Versions registry key as "version|folder\" and into the
    ''' UpdateCheckListReg list.
    ''' </summary>
    Public ManualVer As String = "15.0128.10"
    Const RegPath As String = "Software\Lordabex\AWS\Config"
    Public CA As New clsConfigAccess
    ''' <summary>
    ''' Start-up and recovery timer: each tick connects and checks the database, and re-enables
    ''' itself until the sensor list loads, then enables tmrMainTasks.
    ''' </summary>
    Private WithEvents tmrStartOperation As New Timers.Timer
    ''' <summary>
    ''' Periodic send timer; it runs only while tmrStartOperation is off, and control returns to the
    ''' start timer when the sensor list cannot be reloaded.
    ''' </summary>
    Private WithEvents tmrMainTasks As New Timers.Timer
    ''' <summary>
    ''' Set and tested only inside SyncLock logLock, so one WriteLogs call at a time owns the log
    ''' file; the owner clears it when done.
    ''' </summary>
    Public busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    ''' <summary>
    ''' Filled by GetSensors_Of_Station on every start and main tick, then passed whole to
    ''' SendChannel_Values.
    ''' </summary>
    Public tblSensors_Main_Ref As DataTable
    Public tblREPORTs_Ref As DataTable
    Public log_count As Long = 0
    ''' <summary>
    ''' Counts main ticks; it selects which DCS request goes out and is reset to 0 when the sync
    ''' request is sent.
    ''' </summary>
    Public send_count As Long = 0

    Public tick_count As Long = 0

    Public DatabaseLayer As clsDataBase
    Public WithEvents DCS As clsDCSProtocol
    Public WithEvents tmr_TaskManager As System.Timers.Timer
#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        ' This call is required by the Component Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The Finally below still disposes the base service if disposing the component
            ' container throws.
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
        ' create a second service object. For example,
        '
        '   ServicesToRun = New System.ServiceProcess.ServiceBase () {New Service1, New MySecondUserService}
        '
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New AWSSenderService}

        ' Blocks, handing the service to the Service Control Manager until it stops.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.ServiceName = "AWS Sender Service"
    End Sub

#End Region

    ''' <summary>
    ''' Any failure while logging the configuration is caught so the timers and DCS object below are
    ''' still set up; a failure in the later steps is not caught here.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Add code here to start your service. This method should set things
        ' in motion so your service can do its work.
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
            ' Publishes this executable's version and folder so other tools can see what is
            ' installed.
            CA.SetConfigItem("Software\Lordabex\AWS\Config\Versions", "AWS_Sender_Service.exe", ManualVer & "|" & My.Application.Info.DirectoryPath & "\")
            WriteLogs("Start Sender Ver:" & ManualVer)
            UpdateCheckListReg("AWS_Sender_Service.exe", ManualVer)
            WriteLogs("WMO Code:" & CA.GetConfigItem(RegPath, "WMOCode"))
            WriteLogs("Station Name:" & CA.GetConfigItem(RegPath, "StationName"))
            WriteLogs("IKAOID:" & CA.GetConfigItem(RegPath, "IKAOID"))
            WriteLogs("VENDOR:" & CA.GetConfigItem(RegPath, "Vendor"))
            WriteLogs("LocalLogs:" & CA.GetConfigItem(RegPath, "LocalLogs"))
            WriteLogs("Server IP:" & CA.GetConfigItem(RegPath, "ServerIP"))
            WriteLogs("Server Port:" & CA.GetConfigItem(RegPath, "ServerPort"))
        Catch ex As Exception
            WriteLogs("Start Error:" + ex.Message)
        End Try

        ' The first connection attempt comes 10,000 ms after start, then again every 10 s until
        ' start-up succeeds.
        tmrStartOperation.Interval = 10000

        tmrStartOperation.Enabled = True
        WriteLogs("Sender_MainTask_Interval:" & CA.GetConfigItem(RegPath, "Sender_MainTask_Interval").ToString)
        ' Timers.Timer takes milliseconds; a value of 0 or less, or a non-numeric one, throws here
        ' and ends OnStart.
        tmrMainTasks.Interval = CA.GetConfigItem(RegPath, "Sender_MainTask_Interval")
        ' The connection string is read once, so changing it in the registry needs a service
        ' restart.
        DatabaseLayer = New clsDataBase(CA.GetConfigItem(RegPath, "ICSDBConnectionString"))
        Try
            ' A failure is only logged, leaving DCS as Nothing for the timer handlers.
            DCS = New clsDCSProtocol
        Catch ex As Exception
            WriteLogs("DCS = New clsDCSProtocol():" + ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnStop()
        ' Add code here to perform any tear-down necessary to stop your service.
        Try
            ' DisconnectFromDCS returning 0 is treated as a clean disconnect; any other value is
            ' logged as failure.
            If DCS.DisconnectFromDCS = 0 Then
                WriteLogs("AWS has been disconnected.")
            Else
                WriteLogs("AWS has not been disconnected.")
            End If
        Catch ex As Exception
            WriteLogs("An error occured in disconnection from DCS:" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Timers.Timer raises Elapsed on a pool thread, so the culture is set again here on that
    ''' thread before any formatting.
    ''' </summary>
    Sub tmrMainTasks_Elapsed() Handles tmrMainTasks.Elapsed
        Dim timing As Long
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try

        ' Stopping the timer while the tick runs keeps ticks from overlapping, since the 1 s delay
        ' and the network calls can outlast the interval.
        tmrMainTasks.Enabled = False
        Try

            WriteLogs("tmrMainTasks_Elapsed()")

            Try
                DatabaseLayer.GetSensors_Of_Station(tblSensors_Main_Ref, CA.GetConfigItem(RegPath, "WMOCode"), timing)
                WriteLogs("tblSensors_Main_Ref.Rows.Coun:" & tblSensors_Main_Ref.Rows.Count & "     Response Delay:" & timing)
            Catch ex As Exception
                WriteLogs("GetSensors_Of_Staion:" + ex.Message)
                ' Hands control back to tmrStartOperation; with it enabled, the Finally below will
                ' not restart this timer.
                tmrMainTasks.Enabled = False
                tmrStartOperation.Enabled = True
                Exit Sub
            End Try

            Try

                ' A tick either sends values or reconnects, never both, so values resume on the
                ' first tick after the connection comes back.
                If DCS.IsConnect_to_DCS Then
                    Try
                        DCS.SendChannel_Values(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), tblSensors_Main_Ref)
                        WriteLogs("DCS.SendChannel_Values:OK")
                    Catch ex As Exception
                        WriteLogs("[Error 671]:" + ex.Message)
                    End Try

                Else
                    Try
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                        WriteLogs("DCS.ConnectToDCS:OK")
                    Catch ex As Exception
                        WriteLogs("[Error 672]:" + ex.Message)
                    End Try

                End If
            Catch ex As Exception
                WriteLogs("[Error 673]:" + ex.Message)
            End Try
            ' Gives the server a second to respond before the optional request below is sent.
            delay_ms(1000)
            send_count += 1
            WriteLogs("send_count:" & send_count)
            ' With SynchDCSInterval = 10, the tick that brings send_count to 10 sends
            ' LASTSAMPLEDATETIME and resets it to 0, and the next tick (count 1) sends
            ' NEWPRODUCTS. With an interval of 1 the remainder is always 0, so only the first
            ' request is ever sent.
            If CA.GetConfigItem(RegPath, "SYNCH_DCS") = True Then
                If (send_count Mod CA.GetConfigItem(RegPath, "SynchDCSInterval")) = 0 Then
                    send_count = 0
                    WriteLogs("Sending LASTSAMPLEDATETIME Request...")
                    If DCS.IsConnect_to_DCS Then
                        DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_GET, "LASTSAMPLEDATETIME")
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If
                ElseIf (send_count Mod CA.GetConfigItem(RegPath, "SynchDCSInterval")) = 1 Then
                    WriteLogs("Sending NewProducts Request...")
                    If DCS.IsConnect_to_DCS Then
                        DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_GET, "NEWPRODUCTS")
                    Else
                        DCS.ConnectToDCS(CA.GetConfigItem(RegPath, "ServerIP"), CA.GetConfigItem(RegPath, "ServerPort"))
                    End If

                End If

            End If
        Catch ex As Exception
            WriteLogs("tmrMainTasks body:" & ex.Message)
        Finally
            ' Restarts the main timer after a normal tick, but not when the sensor load failed and
            ' tmrStartOperation has taken over.
            If Not tmrStartOperation.Enabled Then
                tmrMainTasks.Enabled = True
                WriteLogs("Finally tmrMainTasks.Enabled = True")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Each new connection asks the server for its date and time; the reply comes back through
    ''' DCS_Command_Response_Arrival.
    ''' </summary>
    Sub DCS_Connect() Handles DCS.DCS_Connect
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try
        WriteLogs("Client has been connected.")
        Try
            DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_GET, "DateTime")
            WriteLogs("Getting Date & Time")
        Catch ex As Exception
            WriteLogs("Getting Date & Time Error:" + ex.Message)
        End Try

    End Sub
    Sub DCS_Disconnect() Handles DCS.DCS_Disconnect
        Try

            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI

        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try
        Try
            WriteLogs("Client has been Disconnected.")

        Catch e As Exception
            WriteLogs("ExceptionError(4-*):" & e.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Handles two kinds of reply: the last-sample and last-daily times that start a sync, and a
    ''' date/time used to set the local clock.
    ''' </summary>
    Sub DCS_Command_Response_Arrival(ByVal Response As String) Handles DCS.DCS_Command_Response_Arrival
        Dim VALUES() As String
        Dim ss() As String
        Dim LastSampleDateTime As String
        Dim LastDailyDateTime As String
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try

        Try
            WriteLogs("==========DCS_Command_Response_Arrival=================")
            ' This test must come first, because "LastSampleDateTime" also contains "DateTime" and
            ' would otherwise go to the clock branch.
            If Response.Contains("LastSampleDateTime") Then
                ' Expects at least two CRLF-separated "name=value" lines, the first for samples
                ' and the second for dailies; fewer lines or no "=" throws and is only logged.
                VALUES = Split(Response, vbCrLf) ' VALUES(0)="LastSampleDateTime=**" , VALUES(1)="LastDailyDateTime=***" 
                ss = Split(VALUES(0), "=") ' SS(0)="LastSampleDateTime" SS(1)="****************"
                WriteLogs("LastSampleDateTime:" & ss(1))
                LastSampleDateTime = ss(1) & ""
                ss = Split(VALUES(1), "=") ' SS(0)="LastDailyDateTime" SS(1)="****************"
                WriteLogs("LastDailyDateTime:" & ss(1))
                LastDailyDateTime = ss(1) & ""
                DCS.Synch_DB_With_DCS(LastSampleDateTime, LastDailyDateTime)
            ElseIf Response.Contains("DateTime") Then
                ss = Split(Response, "=")
                WriteLogs("Date/Time:" + Mid(ss(1), 1, 18))
                ' The value must be laid out as yyyy/MM/dd HH:mm:ss: characters 1-10 give the date
                ' and 12-19 the time, and the clock is set only when this text differs from the
                ' local time.
                If Format(Now(), "yyyy/MM/dd HH:mm:ss") <> Mid(ss(1), 1, 19) Then
                    Try
                        ' Assigning Today and TimeOfDay sets the system date and time; if the
                        ' process lacks the right to do so, the exception is logged.
                        Today = Mid(ss(1), 1, 10)
                        TimeOfDay = Mid(ss(1), 12, 8)
                        WriteLogs("Synch Date&Time OK " & Mid(ss(1), 1, 10) & " " & Mid(ss(1), 12, 8))
                    Catch ex As Exception
                        WriteLogs("Synch Date&Time Error " & Mid(ss(1), 1, 10) & " " & Mid(ss(1), 12, 8) & " " & ex.Message)
                    End Try
                End If
            End If
            WriteLogs("======================================================")
        Catch ex As Exception
            WriteLogs("DCS_Command_Response_Arrival:" + ex.Message)
        End Try

    End Sub
    Sub DCS_Channel_Value_Response_Arrival() Handles DCS.DCS_Channel_Values_Response_Arrival
        Dim res As Long = 0
        Dim timing As Long = 0
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try

        WriteLogs("==========DCS_Channel_Value_Response_Arrival===========")
        WriteLogs("OK")
        WriteLogs("=======================================================")

    End Sub
    ''' <summary>
    ''' ErrorCode 0 means the server took the file, so dailies up to LastDailyDateTime are marked as
    ''' sent in the database; otherwise nothing is marked and they are sent again later.
    ''' </summary>
    Sub DCS_Memory_Logs_Response_Arrival(ByVal FileName As String, ByVal FileLen As Long, ByVal LastDailyDateTime As Date, ByVal ErrorCode As Long) Handles DCS.DCS_Memory_Logs_Response_Arrival
        Dim res As Long = 0
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try

        WriteLogs("========DCS_Memory_Logs_Response_Arrival===============")
        If ErrorCode = 0 Then
            WriteLogs(FileName + ":Received File Size=" & FileLen)
            WriteLogs(FileName + ":LastDailyDateTime=" & LastDailyDateTime)
            res = DatabaseLayer.Daily_Update_Sent(LastDailyDateTime)
            WriteLogs("DatabaseLayer.Daily_Update_Sent():" & res)
        Else
            WriteLogs(FileName & ":ERROR")
        End If
        WriteLogs("=======================================================")
    End Sub
    ''' <summary>
    ''' Builds a log file covering everything after the server's last sample and daily times,
    ''' uploads it over FTP, records it in the database and tells the server the file name.
    ''' </summary>
    Sub DCS_Ready_to_Synch(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String) Handles DCS.DCS_Ready_to_Synch
        Dim LogFileName As String = ""
        Dim res As Long = 0
        Dim Warrning As String = ""

        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try
        Try
            ' When CLEAR-LOGS is on, every *.LOG file in LocalLogs is deleted first; one failed
            ' deletion is logged and the rest still run.
            If CA.GetConfigItem(RegPath, "CLEAR-LOGS") = True Then
                Try
                    Dim sl() As String = IO.Directory.GetFiles(CA.GetConfigItem(RegPath, "LocalLogs"), "*.LOG")
                    For i As Integer = 0 To sl.Count - 1
                        Try
                            Kill(sl(i))
                            WriteLogs(sl(i) & ":Deleted")
                        Catch ex As Exception
                            WriteLogs("Delete Error:" + sl(i) & ":" & ex.Message)
                        End Try

                    Next
                Catch ex As Exception
                    WriteLogs("Delete Error-1:" & ex.Message)
                End Try
            End If
            WriteLogs("Now:" & Format(Now, "yyyy/MM/dd HH:mm:ss"))
            ' The end time is now, as text in yyyy/MM/dd HH:mm:ss, and the file name comes back
            ' through LogFileName.
            res = Gen_LogFile_From_tblSamplings(CA.GetConfigItem(RegPath, "WMOCode"), CA.GetConfigItem(RegPath, "IKAOID"), CA.GetConfigItem(RegPath, "Vendor"), CA.GetConfigItem(RegPath, "LocalLogs"), LastSampleDateTime, LastDailyDateTime, Format(Now, "yyyy/MM/dd HH:mm:ss"), LogFileName, Warrning)

            If res = 0 Then
                Dim file_len As Long
                Try
                    ' LocalLogs must end with a path separator, since names are joined to it
                    ' directly; -1 is only logged as the size when the file cannot be read.
                    file_len = FileLen(CA.GetConfigItem(RegPath, "LocalLogs") & LogFileName)
                Catch ex As Exception
                    file_len = -1
                End Try
                WriteLogs("File Generation result:" & res & " File Name:" & LogFileName & " File size:" & file_len & " Warrning:" & Warrning)
                Dim now_dt As Date
                Dim product_id As String
                now_dt = Now
                ' Product id is WMO code, "01" and the time to the minute; WMOCode "12345" gives
                ' "1234501" followed by 12 digits.
                product_id = CA.GetConfigItem(RegPath, "WMOCode") & "01" & now_dt.ToString("yyyyMMddHHmm")
                Try
                    ' The FTP target is ServerIP, then ftpAliasName, then the file name joined
                    ' with no separator, so ftpAliasName is expected to supply the slashes; the
                    ' upload times out after 100,000 ms.
                    My.Computer.Network.UploadFile(CA.GetConfigItem(RegPath, "LocalLogs") & LogFileName, "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & CA.GetConfigItem(RegPath, "ftpAliasName") & LogFileName, CA.GetConfigItem(RegPath, "ftpUser"), CA.GetConfigItem(RegPath, "ftpPassword"), False, 100000)
                    WriteLogs(LogFileName + " has been upload into " + "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & CA.GetConfigItem(RegPath, "ftpAliasName") & LogFileName)
                    res = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), product_id, "LOGS", CA.GetConfigItem(RegPath, "LocalLogs") & LogFileName, now_dt, True)
                    WriteLogs("DatabaseLayer.InsertGeneratedFile():" & res)

                    'Send Command 
                    DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_SET, "File=" & LogFileName)

                Catch ex As Exception
                    WriteLogs("Error in uploading " + LogFileName + " into " + "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & CA.GetConfigItem(RegPath, "ftpAliasName") & ":" & ex.Message)
                    ' A failed upload is still recorded, with the flag False instead of True.
                    res = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), product_id, "LOGS", CA.GetConfigItem(RegPath, "LocalLogs") & LogFileName, now_dt, False)
                    WriteLogs("DatabaseLayer.InsertGeneratedFile():" & res)
                End Try
            Else
                WriteLogs("Could not generate Log file successfully! Error Code:" & res & " Message:" & Warrning)
            End If

        Catch e As Exception
            WriteLogs("An Error occured in generating log:" + e.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Downloads each product path from the server's FTP root into NEWPRODUCTSPATH, then reports
    ''' per product in a single CMD_INFO command.
    ''' </summary>
    Sub DCS_New_Products(ByVal Products As List(Of String)) Handles DCS.DCS_New_Products
        Dim LogFileName As String = ""
        Dim res As Long = 0
        Dim download_folder As String
        Dim FileName As String = ""
        Dim ss() As String
        Dim res_str As String = ""
        Dim ftp_path As String = ""
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try
        WriteLogs("===================DCS_New_Products======================")
        For i As Integer = 0 To Products.Count - 1
            WriteLogs(i.ToString & ":" & Products(i))

        Next
        Try
            download_folder = CA.GetConfigItem(RegPath, "NEWPRODUCTSPATH")
            Try
                For i As Integer = 0 To Products.Count - 1
                    Try
                        ' Only the last "/" segment is used as the local name, so "dir/x.txt" is
                        ' saved as "x.txt" and a later product with the same name overwrites it.
                        ss = Split(Products(i), "/")
                        FileName = ss(ss.Count - 1)
                        ' Rejects names that would leave the download folder or name no file, such
                        ' as "..", an empty last segment, or one with a backslash that GetFileName
                        ' would cut.
                        If FileName = "" OrElse FileName = "." OrElse FileName = ".." OrElse FileName <> IO.Path.GetFileName(FileName) Then
                            Throw New IO.IOException("Invalid product file name: " & Products(i))
                        End If
                        ftp_path = "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & "/" & Products(i)
                        ' NEWPRODUCTSPATH must end with a separator; the last argument lets an
                        ' existing file be overwritten.
                        My.Computer.Network.DownloadFile(ftp_path, download_folder & FileName, CA.GetConfigItem(RegPath, "ftpUser"), CA.GetConfigItem(RegPath, "ftpPassword"), False, 100000, True)
                        WriteLogs(ftp_path & " has been dwonload into " & download_folder & FileName & " User:" & CA.GetConfigItem(RegPath, "ftpAliasName") & LogFileName)
                        res_str &= "PRODUCT=" & Products(i) & ":OK" & vbCrLf
                    Catch ex As Exception
                        res_str &= "PRODUCT=" & Products(i) & ":ERROR" & vbCrLf
                        WriteLogs("Error in Downloading " + Products(i) + " into " + download_folder & FileName & ":" & ex.Message)
                    End Try
                Next
            Catch ex As Exception
            End Try
            ' Each product adds one "PRODUCT=path:OK" or ":ERROR" line; with no products nothing
            ' is sent.
            If Products.Count > 0 Then
                DCS.SendCommand(CA.GetConfigItem(RegPath, "StationName"), CA.GetConfigItem(RegPath, "WMOCode"), clsDCSProtocol.OP_TYPE.CMD_INFO, res_str)
            End If
        Catch e As Exception
            WriteLogs("A General Error occured in DCS_New_Products:" + e.Message)
        End Try
    End Sub
#Region "DATABASE"
    ''' <summary>
    ''' Start-up sequence: connect to the DCS if not connected, prove the database opens, then load
    ''' the sensor list, and only then start the main timer.
    ''' </summary>
    Sub tmrStartOperation_Elapsed() Handles tmrStartOperation.Elapsed
        Dim timing As Long
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try

        ' Turned off while running; every failure path below turns it back on for another try 10 s
        ' later.
        tmrStartOperation.Enabled = False
        Try
            If DCS.IsConnect_to_DCS = False Then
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
            ' A test open and close only; if the open fails, the tick ends and the start timer
            ' retries.
            DatabaseLayer.Connection_Open()
            WriteLogs("DB Connection has been opend.")
        Catch ex As Exception
            WriteLogs("DatabaseLayer.Connection_Open():" & ex.Message)
            tmrStartOperation.Enabled = True
            Exit Sub
        End Try

        Try
            DatabaseLayer.Connection_Close()
            WriteLogs("DB Connection has been closed.")

        Catch ex As Exception
            WriteLogs("DatabaseLayer.Connection_close():" & ex.Message)
        End Try

        Try
            DatabaseLayer.GetSensors_Of_Station(tblSensors_Main_Ref, CA.GetConfigItem(RegPath, "WMOCode"), timing)
            WriteLogs("tblSensors_Main_Ref.Rows.Coun:" & tblSensors_Main_Ref.Rows.Count & "  Response Delay:" & timing)
            ' Enabled only when the sensor list loaded, so the main task never starts with an
            ' empty reference table.
            tmrMainTasks.Enabled = True
        Catch ex As Exception
            WriteLogs("GetSensors_Of_Staion:" + ex.Message)
            tmrStartOperation.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the file was written, 2 when there are no sampling rows and 3 when the
    ''' station has no known sensors. When a stage fails, ret is set to 1, 5, 4, 7 or 10 and Message
    ''' to the error, and a later failing stage overwrites it. A failed report query leaves the
    ''' table empty, so 2 is returned.
    ''' </summary>
    Function Gen_LogFile_From_tblSamplings(ByVal WMOCode As String, ByVal IKAO_ID As String, ByVal Vendor As String, ByVal LoggingPath As String, ByVal Sampling_dt_Start As String, ByVal Daily_dt_Start As String, ByVal dt_End As String, ByRef Generated_File As String, ByRef Message As String) As Long
        Dim tblReport As New DataTable
        Dim tblSensors As New DataTable
        Dim ret As Long = 0
        Dim file_name As String
        Dim timimg As Long
        Dim res As Long
        Dim line_str, line_header, line_params As String
        Try
            CI.DateTimeFormat = DTI
            System.Windows.Forms.Application.CurrentCulture = CI
            System.Threading.Thread.CurrentThread.CurrentCulture = CI
        Catch ex As Exception
            WriteLogs("Error in Culture settings:" + ex.Message)
        End Try

        Try
            If IO.Directory.Exists(LoggingPath) = False Then
                IO.Directory.CreateDirectory(LoggingPath)
            End If
            ' The name comes back through Generated_File and is built from the WMO code and the
            ' current time to the second, so two calls in the same second use the same name and
            ' the second one replaces the first.
            Generated_File = WMOCode & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".log"
            file_name = LoggingPath & Generated_File
            ' Header fields are padded to 25 characters; a value longer than 25 makes Space throw,
            ' and the catch at the end returns 10.
            line_header = WMOCode & Space(25 - WMOCode.Length) & IKAO_ID & Space(25 - IKAO_ID.Length) & Vendor & Space(25 - Vendor.Length)
            line_params = "Date" & Space(21) & "Time" & Space(21)
            'Get Samplings Report
            Try
                WriteLogs("Sampling Start date/time:" & Sampling_dt_Start & "  End date/time:" & dt_End)
                res = DatabaseLayer.Report_By_Sensor_with_Pivot_OnlyRealSensor(tblReport, WMOCode, Sampling_dt_Start, dt_End, timimg)
                WriteLogs("Report_By_Sensor_with_Pivot_OnlyRealSensor:" & tblReport.Rows.Count & "    Reponse Delay:" & timimg)
            Catch ex As Exception
                Message = ex.Message
                ret = 1
            End Try

            ' Returns before the file is created, so a run with no samples leaves no file behind.
            If tblReport.Rows.Count <= 0 Then Return 2
            ' The writer is created before the sensor check so that both the sampling and daily
            ' sections go into one file; the early return on 3 closes it first.
            Dim logWriter As New IO.StreamWriter(file_name, False)
            Try
                ' Build Line Parameter
                Try
                    res = DatabaseLayer.GetKnownSensors_Of_Station_WithoutVirtual(tblSensors, WMOCode)
                Catch ex As Exception
                    Message = ex.Message
                    ret = 5
                End Try
                If tblSensors.Rows.Count <= 0 Then
                    logWriter.Close()
                    Return 3
                End If
                For i As Integer = 0 To tblSensors.Rows.Count - 1
                    ' Each sensor alias becomes one 25-character column after the 25-character
                    ' Date and Time columns.
                    line_params &= tblSensors.Rows(i)("SensorAliasName").ToString & Space(25 - tblSensors.Rows(i)("SensorAliasName").ToString.Length)
                Next
                logWriter.WriteLine(line_header)
                logWriter.WriteLine(line_params)
                'Insert Samplings

                For i As Integer = 0 To tblReport.Rows.Count - 1
                    ' Column 0 of the report holds the time stamp: the 10-character date plus 15
                    ' spaces and the 8-character time plus 17 spaces keep the 25-character grid.
                    line_str = Format(tblReport.Rows(i)(0), "yyyy/MM/dd") & Space(15) & Format(tblReport.Rows(i)(0), "HH:mm:ss") & Space(17)
                    If line_str.Contains("yyyy/MM/dd") = True Then WriteLogs("Error e Ajib!:" & tblReport.Rows(i)(0).ToString)
                    ' Values are taken by position, so report column j is written under the j-th
                    ' sensor alias; a missing column throws, is caught, and leaves that cell out.
                    For j As Integer = 1 To tblSensors.Rows.Count
                        Try
                            line_str &= tblReport.Rows(i)(j).ToString & Space(25 - tblReport.Rows(i)(j).ToString.Length)
                        Catch ex As Exception
                            Message = ex.Message
                            ret = 0
                        End Try
                    Next
                    logWriter.WriteLine(line_str)
                Next
            Catch ex As Exception
                Message = ex.Message
                ret = 4
            End Try
            Try
                ' insert Dailies
                Dim dt As Date
                Dim u_cntr As Integer = 0
                Dim row_cntr As Long = 0
                Dim tblDaily As New DataTable
                Dim dt_line As String = ""
                Dim Data_Header As String = ""
                'Get Dailies
                Try
                    ' A stored last-daily time is parsed with the current culture and moved one
                    ' minute on, so the window starts after the daily already reported.
                    If Trim(Daily_dt_Start) <> "" Then
                        dt = Daily_dt_Start
                        dt = dt.AddMinutes(1)
                    Else
                        ' With no last-daily time from the server, the window reaches back one
                        ' year.
                        dt = Now.AddYears(-1)
                    End If
                Catch ex As Exception
                    WriteLogs("Gen_LogFile_From_tblSamplings():" & ex.Message)
                    WriteLogs("Daily_dt_Start:" & Daily_dt_Start)

                End Try
                ' If parsing failed above, dt keeps its default Date value and that is used as the
                ' start.
                Daily_dt_Start = Format(dt, "yyyy/MM/dd HH:mm")
                WriteLogs("Daily Start date/time:" & Daily_dt_Start & "  End date/time:" & dt_End)
                DatabaseLayer.GetDailyParamByDate(tblDaily, WMOCode, Daily_dt_Start, dt_End)

                ' The rule is 20 characters per column plus one, so 4 daily columns give 100 "="
                ' signs.
                For row_cntr = 0 To 20 * (tblDaily.Columns.Count + 1) - 1
                    dt_line &= "="
                Next
                logWriter.WriteLine(dt_line)
                logWriter.WriteLine("                    Daily Usefull Parameters From:" & Daily_dt_Start & "   To:" & dt_End)
                logWriter.WriteLine(dt_line)
                ' Daily rows use a 20-character grid: a 10-character date plus 10 spaces and an
                ' 8-character time plus 12 spaces, and column 0 again holds the time stamp.
                Data_Header = "Date" & Space(16) & "Time" & Space(16)
                For u_cntr = 1 To tblDaily.Columns.Count - 1
                    Data_Header &= tblDaily.Columns(u_cntr).ColumnName & Space(20 - tblDaily.Columns(u_cntr).ColumnName.Length)
                Next
                logWriter.WriteLine(Data_Header)
                WriteLogs("tblDaily.Rows.Count:" & tblDaily.Rows.Count)

                For row_cntr = 0 To tblDaily.Rows.Count - 1
                    Data_Header = Format(tblDaily.Rows(CInt(row_cntr))(0), "yyyy/MM/dd") & Space(10) & Format(tblDaily.Rows(CInt(row_cntr))(0), "HH:mm:ss") & Space(12)
                    For u_cntr = 1 To tblDaily.Columns.Count - 1
                        Data_Header &= tblDaily.Rows(CInt(row_cntr))(u_cntr).ToString & Space(20 - tblDaily.Rows(CInt(row_cntr))(u_cntr).ToString.Length)
                    Next
                    logWriter.WriteLine(Data_Header)

                Next
            Catch ex As Exception
                Message = ex.Message
                ret = 7
            End Try
            logWriter.Close()
        Catch ex As Exception
            Message = ex.Message
            ret = 10
        End Try
        ' Returned after the writer is closed; a file that was partly written still exists when
        ' ret is not 0.
        Return ret

    End Function
    ''' <summary>
    ''' Waits by spinning on the clock while pumping messages: one tick is 100 ns, so 1000 ms waits
    ''' until 10,000,000 ticks have passed.
    ''' </summary>
    Public Sub delay_ms(ByVal ms As Long)
        Dim std_time As Long = Now.Ticks
        Do While Now.Ticks - std_time < ms * (10 ^ 4)
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub
    ''' <summary>
    ''' Keeps a "|"-separated list of "app:version" pairs in the registry: "A:1|B:2" with AppName
    ''' "B" and ver "3" becomes "A:1|B:3", and an app not yet in the list is appended as
    ''' "|app:version". Empty entries are dropped.
    ''' </summary>
    Public Sub UpdateCheckListReg(ByVal AppName As String, ByVal ver As String)
        Try
            Dim checklist As String = ""
            Dim RegList As String = ""
            Dim FieldArray() As String
            checklist = CA.GetConfigItem(RegPath, "UpdateCheckListReg")
            If checklist <> "" Then
                FieldArray = Split(checklist, "|")
                For i As Integer = 0 To FieldArray.Count - 1
                    If FieldArray(i) <> "" Then
                        If FieldArray(i).Contains(AppName) = True Then
                            FieldArray(i) = AppName & ":" & ver
                        End If
                        If i = 0 Then
                            RegList &= FieldArray(i)
                        Else
                            RegList &= "|" & FieldArray(i)
                        End If
                    End If
                Next
                If Not checklist.Contains(AppName) Then RegList &= "|" & AppName & ":" & ver
                SetRegKey(RegPath, "UpdateCheckListReg", RegList)
            Else
                SetRegKey(RegPath, "UpdateCheckListReg", AppName & ":" & ver)
            End If
        Catch e As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes under HKEY_LOCAL_MACHINE, creating the key if needed, which needs rights the service
    ''' account may lack; any error is ignored.
    ''' </summary>
    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Try
            Dim localmachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            Dim subkey As Microsoft.Win32.RegistryKey = localmachine.CreateSubKey(KeyAddress)
            subkey.SetValue(DataName, Value)
            subkey.Close()
            localmachine.Close()
        Catch e As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless SenderLoggingEnabled is true; otherwise it appends one time-stamped line
    ''' to a daily file in a per-day folder under LoggingPath.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        Dim DayPath As String = ""
        Dim f As IO.StreamWriter
        If CA.GetConfigItem(RegPath, "SenderLoggingEnabled") = True Then
            Do
                ' The flag is claimed under the lock, but the file is written outside it; other
                ' callers wait, pumping messages, until the owner clears the flag.
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                System.Windows.Forms.Application.DoEvents()
            Loop
            Try
                DayPath = Format(Now, "yyyyMMdd")

                If IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath) = False Then
                    IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath)
                End If

                ' LoggingPath must end with a separator; the file name carries the same date as
                ' its folder.
                f = New IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath & "\AWS_Sender_Service_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                Using f
                    f.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") + ":" + log)
                End Using
            Catch ex As Exception
                Try
                    ' If the normal write fails, the error goes to a separate error file in the
                    ' same day folder, and a failure there is ignored.
                    f = New IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath & "\AWS_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    f.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") + ":AWS_Sender_Service:" + ex.Message)
                    f.Close()
                Catch ex1 As Exception
                End Try
            Finally
                ' Cleared in Finally so a failed write cannot leave other callers waiting forever.
                busy_logfile = False
            End Try
        End If
    End Sub
#End Region
End Class
