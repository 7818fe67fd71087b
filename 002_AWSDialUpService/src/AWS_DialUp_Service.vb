' Runs as a Windows service that dials a dial-up connection whenever the database holds a report
' from the last hour, keeps it up for two minutes and then hangs up. OnStart arms a startup timer,
' which retries every 10 seconds until a test database connection opens, then loads station
' details and, for dial-up stations, starts the 20-second dial timer. Each dial-timer tick turns
' the timer off. Only the connection events or the two-minute hang-up turn it back on, so at most
' one dial cycle runs at a time. When connected, the service starts two other services if they are
' stopped.
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Configuration.Install
Imports System
Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.Timers
Imports System.Windows.Forms

Public Class AWS_DialUp_Service
    Inherits System.ServiceProcess.ServiceBase
    ''' <summary>
    ''' Started by dun_Connected; its tick hangs up the line, so it sets how long each connection
    ''' stays open.
    ''' </summary>
    Public WithEvents tmrWait2minutes As New Timers.Timer
    ''' <summary>
    ''' Built once per service instance from the ISP entry setting and the registry ServerIP. Its
    ''' Connected, Disconnected and timeout events drive the dial cycle below.
    ''' </summary>
    Public WithEvents dun As New CLS_DUN(My.Settings.ISPEntry, mduMain.GetRegKey("Software\Lordabex\AWS\Config", "ServerIP"))
    Dim tblSensors_Main_Alarm As New DataTable
    Dim tblreportlast As New DataTable
    Dim tblREPORTs_Ref As New DataTable
    Public WithEvents tmrDialUp As New Timers.Timer
    Public WithEvents tmrstartOperation As New Timers.Timer

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows.Forms Component Designer.
        InitializeComponents()

    End Sub
    Private Sub InitializeComponents()
        Me.ServiceName = "sadaf"
        Me.AutoLog = True
        Me.CanStop = True
    End Sub
    ''' <summary>
    ''' ServiceBase.Run blocks, handing this one service instance to the service control manager
    ''' until it stops.
    ''' </summary>
    <MTAThread()>
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase


        ServicesToRun = New System.ServiceProcess.ServiceBase() {New AWS_DialUp_Service}

        System.ServiceProcess.ServiceBase.Run(ServicesToRun)

    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub


    ''' <summary>
    ''' Busy-waits while pumping messages. One millisecond is 10,000 ticks of 100 ns, so delay(500)
    ''' loops until 5,000,000 ticks have passed.
    ''' </summary>
    Public Sub delay(ByVal ms As Long)

        Dim tmpTicks As Long = Now.Ticks
        Do While (Now.Ticks - tmpTicks) < (ms * 10 ^ 4)
            Application.DoEvents()
        Loop
    End Sub
    Protected Overrides Sub OnStart(ByVal args() As String)

        WriteLog("start")
        UpdateCheckListReg("AWS_DialUp_Service.exe", "94.0401.1")
        WriteLog("program version 94.0401.1")
        ' Assigning new timers to WithEvents fields rewires the Handles clauses to the new
        ' instances.
        tmrstartOperation = New Timers.Timer
        tmrDialUp = New Timers.Timer

        tmrstartOperation.Interval = 10000
        tmrstartOperation.Enabled = True
    End Sub


    Private Sub tmrstartOperation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrstartOperation.Elapsed
        WriteLog(" tmrstartOperation.Elapsed")

        ' System.Timers.Timer repeats by default, so each handler turns its timer off first to
        ' keep its own tick from firing again while it runs.
        tmrstartOperation.Enabled = False
        Try
            WriteLog("Opening DB Connection...")
            ' Opens the connection only to probe that the database is reachable. A failure re-arms
            ' this timer, so startup retries every 10 seconds until it succeeds.
            DatabaseLayer.Connection_Open()
            WriteLog("DB Connection has been opend.")

        Catch ex As Exception
            WriteLog("DatabaseLayer.Connection_Open err():" & ex.Message)
            tmrstartOperation.Enabled = True

            Exit Sub
        End Try
        Try
            DatabaseLayer.Connection_Close()

        Catch ex As Exception
            WriteLog("DatabaseLayer.Connection_Close():" & ex.Message)

        End Try
        WriteLog("GetStationInfo_Load ")

        Dim Table As New DataTable
        Try

            ' Only the first returned row is used. If no row comes back, Rows(0) throws, the error
            ' is logged and the station fields keep their earlier values while startup goes on.
            DatabaseLayer.GetStationInfo_Load(Table, GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"))
            stName = Table.Rows(0)("StationName")
            stWmocode = Table.Rows(0)("WMOCode")
            stIKoCode = Table.Rows(0)("IKAOCode")
            stLongtude = Table.Rows(0)("GPSLongitude")
            stLattittude = Table.Rows(0)("GPSLatitude")
            stHeight = Table.Rows(0)("GPSHeight")
            stType = Table.Rows(0)("StationTypeName")
            stTypeOfCommunicationName = Table.Rows(0)("TypeOfCommunicationName")

        Catch ex As Exception
            WriteLog("Load parameters error : " & ex.Message)
        End Try

        Try
            ' Dial-up runs when either the station's communication type is "DialUp" or the
            ' registry flag is the text "True". Both checks are evaluated because the code uses
            ' Or.
            If stTypeOfCommunicationName = "DialUp" Or GetRegKey("Software\Lordabex\AWS\Config", "DialUp") = "True" Then
                tmrDialUp.Interval = 20000
                tmrDialUp.Enabled = True
            Else
                tmrDialUp.Enabled = False
            End If
        Catch ex As Exception
            WriteLog("stTypeOfCommunicationName error : " & ex.Message)

        End Try

        WriteLog("start finish")

    End Sub

    ''' <summary>
    ''' Any non-zero row count counts as true, so a single report from the last hour triggers a
    ''' dial. With no report the timer is re-armed to check again in 20 seconds. After a dial, the
    ''' timer stays off until a dun event or the hang-up timer turns it back on.
    ''' </summary>
    Public Sub tmrDialUp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDialUp.Elapsed
        tmrDialUp.Enabled = False


        Try
            DatabaseLayer.usp_tblReports_Select_TOP_1LastHour(tblreportlast)
            WriteLog("tblreportlast.Rows.Count" & tblreportlast.Rows.Count)

            If (tblreportlast.Rows.Count) Then
                Try
                    WriteLog("start of dial")

                    Dial()

                Catch ex As Exception
                    WriteLog("Dial err : " & ex.Message)
                End Try
            Else
                tmrDialUp.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrDialUp : " & ex.Message)
            tmrDialUp.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs when dun reports a connection. It starts each of the two sender services only if it is
    ''' found and stopped, then allows two minutes online before hanging up.
    ''' </summary>
    Private Sub dun_Connected(ByVal sender As Object, ByVal e As System.EventArgs) Handles dun.Connected
        Control.CheckForIllegalCrossThreadCalls = False
        WriteLog("Connected*" & vbCrLf)
        Try
            ' When the service is not installed, FindService returns Nothing and the resulting
            ' exception is caught and logged.
            Dim svcaws As ServiceController = FindService("AWS Report Sender Service")
            If svcaws.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                svcaws.Start()
                svcaws.Refresh()
                WriteLog("aws main servise restart")
            End If

        Catch ex As Exception
            WriteLog("AWS Report Sender Service start err : " & ex.Message)
        End Try
        Try
            Dim svcaws As ServiceController = FindService("AWS Sender Service")
            If svcaws.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                svcaws.Start()
                svcaws.Refresh()
                WriteLog("aws main servise restart")
            End If

        Catch ex As Exception
            WriteLog("AWS Sender Service start err : " & ex.Message)
        End Try
        Try
            tmrWait2minutes.Interval = 2 * 60000
            tmrWait2minutes.Enabled = True
            WriteLog("tmrWait2minutes enabled with 2 min interval")

        Catch ex As Exception
            WriteLog("tmrMainTasks body:" & ex.Message)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Ends the connection window. The Finally block re-arms the dial timer even when Disconnect
    ''' throws, so the cycle keeps going.
    ''' </summary>
    Public Sub tmrWait2minutes_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWait2minutes.Elapsed

        tmrWait2minutes.Enabled = False

        Try
            WriteLog("tmrWait2minutes Disconnect ")
            Disconnect()
        Catch ex As Exception
            WriteLog("tmrWait2minutes error " & ex.Message)
        Finally
            tmrDialUp.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites DUN-Dial.bat in the application folder. Its first line uses "&gt;", which
    ''' restarts logs.txt on every run, while the other lines append to it.
    ''' </summary>
    Public Sub GenerateBachFileDial(ByVal ISPEntry As String, ByVal ftpUser As String, ByVal ftpPassword As String)
        Try
            Using objWriter As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\DUN-Dial.bat", False)

                objWriter.WriteLine("@Echo =========Connect=============== > " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("date /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("time /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("rasdial """ & ISPEntry & """ """ & ftpUser & """ """ & ftpPassword & """ >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("@Echo >> " & My.Application.Info.DirectoryPath & "\logs.txt")

            End Using
        Catch ex As Exception
            WriteLog("GenerateBachFileDial err 1" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites DUN-Disc.bat. Unlike the dial script, every line appends to logs.txt with
    ''' "&gt;&gt;".
    ''' </summary>
    Public Sub GenerateBachFileDisconnect(ByVal ISPEntry As String)
        Try
            Using objWriter As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\DUN-Disc.bat", False)

                objWriter.WriteLine("@Echo =========Disconnect============ >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("date /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("time /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("rasdial """ & ISPEntry & """ /DISCONNECT >> " & My.Application.Info.DirectoryPath & "\logs.txt")
                objWriter.WriteLine("@Echo >> " & My.Application.Info.DirectoryPath & "\logs.txt")

            End Using
        Catch ex As Exception
            WriteLog("GenerateBachFileDisconnect err 1" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each step has its own Try, so a failure in creating the entry or writing a script is logged
    ''' and the later steps still run.
    ''' </summary>
    Public Sub Dial()
        Try
            ' FindIndex gives the position of the device whose name equals the registry
            ' "cboDevices" value, or -1 when no device matches.
            CLS_DUN.CreateDialupConnection(My.Settings.ISPEntry, CLS_DUN.GetDevices.ToList.FindIndex(Function(dev) CBool(dev.szDeviceName = GetRegKey("Software\Lordabex\AWS\Config", "cboDevices"))), GetRegKey("Software\Lordabex\AWS\Config", "PhoneNum"))
            WriteLog("CreateDialupConnection ok")
        Catch ex As Exception
            WriteLog("create err " & ex.Message)
        End Try
        Try
            GenerateBachFileDial(My.Settings.ISPEntry, GetRegKey("Software\Lordabex\AWS\Config", "ftpUser"), GetRegKey("Software\Lordabex\AWS\Config", "ftpPassword"))
        Catch ex As Exception
            WriteLog("GenerateBachFile err 2" & ex.Message)
        End Try
        Try
            GenerateBachFileDisconnect(My.Settings.ISPEntry)
        Catch ex As Exception
            WriteLog("GenerateBachFileDisconnect err 2" & ex.Message)
        End Try
        Try

            ' Only the user name goes into the log; the password is shown as a fixed row of
            ' asterisks.
            WriteLog("GetRegKey(regAdd, ftpUser), GetRegKey(regAdd, ftpPassword)" & GetRegKey("Software\Lordabex\AWS\Config", "ftpUser") & "********")
            Dim t As Integer
            Try
                ' An empty or non-numeric "wait4timeout" value is replaced with 120 in the
                ' registry and read back, so t ends up as 120 in those cases.
                If GetRegKey("Software\Lordabex\AWS\Config", "wait4timeout") = "" Then
                    SetRegKey("Software\Lordabex\AWS\Config", "wait4timeout", 120)
                    t = CInt(GetRegKey("Software\Lordabex\AWS\Config", "wait4timeout"))
                Else
                    t = CInt(GetRegKey("Software\Lordabex\AWS\Config", "wait4timeout"))
                End If
            Catch ex As Exception
                SetRegKey("Software\Lordabex\AWS\Config", "wait4timeout", 120)
                t = CInt(GetRegKey("Software\Lordabex\AWS\Config", "wait4timeout"))
            End Try
            WriteLog("wait4timeout=" & t)

            dun.Dial(90)
            WriteLog("finish")
        Catch ex As Exception
            WriteLog("CRas.Dial err  : " & ex.Message)
        End Try
    End Sub
    Public Sub Disconnect()
        Try
            dun.Disconnect(30)
        Catch ex As Exception
            WriteLog("Disconnect : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A dropped or ended connection re-arms the dial timer, so the next report check comes 20
    ''' seconds later.
    ''' </summary>
    Public Sub DUN_Disconnected() Handles dun.Disconnected
        tmrDialUp.Enabled = True
        WriteLog("Disconnected")
    End Sub

    Public Sub DUN_ConnectionTimedOut() Handles dun.ConnectionTimedOut
        WriteLog("Connection TimedOut")
        tmrDialUp.Enabled = True
    End Sub

    ''' <summary>
    ''' The stored date limits reboots to one per calendar day. It is written before the shutdown
    ''' command, so a failed reboot is not retried that same day. For example, a timeout on a day
    ''' that already has a stored date only re-arms the dial timer.
    ''' </summary>
    Public Sub DUN_DialingTimedOut() Handles dun.DialingTimedOut
        WriteLog("Dialing TimedOut")
        tmrDialUp.Enabled = True
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "restart") <> Now.ToString("yyyy/MM/dd") Then
                WriteLog("must restart pc")
                SetRegKey("Software\Lordabex\AWS\Config", "restart", Now.ToString("yyyy/MM/dd"))

                ' Asks Windows to restart after a 5-second delay.
                Shell("Shutdown -r -t 5", AppWinStyle.MinimizedFocus)
            End If
        Catch ex As Exception
            WriteLog("shutdown error" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Every disconnection timeout starts another 30-unit disconnect attempt, so this handler keeps
    ''' retrying for as long as the timeouts continue.
    ''' </summary>
    Public Sub DUN_DisconnectionTimedOut() Handles dun.DisconnectionTimedOut
        WriteLog("Disconnection TimedOut")
        Try
            dun.Disconnect(30)
        Catch ex As Exception
            WriteLog("Disconnect : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Scans all installed services and returns the first whose ServiceName equals the given name
    ''' exactly.
    ''' </summary>
    Private Function FindService(ByVal servicename As String) As ServiceController

        For Each aService As ServiceController In ServiceController.GetServices
            If aService.ServiceName = servicename Then
                Return aService
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The registry value is a "|"-separated list of "Name:version" entries. For example,
    ''' "A.exe:1|AWS_DialUp_Service.exe:93" becomes "A.exe:1|AWS_DialUp_Service.exe:94.0401.1".
    ''' Empty entries are dropped. An app not already listed is appended to the list.
    ''' </summary>
    Public Sub UpdateCheckListReg(ByVal AppName As String, ByVal ver As String)
        Try
            Dim tmp As String = ""
            tmp = GetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg")
            If tmp <> "" Then
                Dim words() As String = Split(tmp, "|")
                Dim Result As String
                Dim found As Boolean = False
                For i As Integer = 0 To (words.Count - 1)
                    If words(i) <> "" Then

                        ' An entry is replaced when it merely contains AppName as a substring, so
                        ' more than one entry can be rewritten.
                        If words(i).Contains(AppName) Then words(i) = AppName & ":" & ver : found = True
                        If i = 0 Then
                            Result &= words(i)
                        Else
                            Result &= "|" & words(i)
                        End If

                    End If
                Next
                ' If the registry value held only empty entries, Result was never assigned, and
                ' the appended entry then begins with "|".
                If Not found Then Result &= "|" & AppName & ":" & ver
                SetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg", Result)

            Else

                SetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg", AppName & ":" & ver)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hangs up any open connection when the service stops. Disconnect already logs its own errors,
    ''' so the outer Catch only sees failures outside it.
    ''' </summary>
    Protected Overrides Sub OnStop()
        WriteLog("stop")

        Try
            Disconnect()
        Catch ex As Exception
            WriteLog("stop Disconnect error")

        End Try
        WriteLog("stop finish")
    End Sub

End Class
