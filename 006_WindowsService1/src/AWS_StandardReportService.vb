' Runs as a Windows service that waits until its database can be reached, loads the station's
' identity, and then calls GenerateStandardReport once a minute. OnStart records the install
' folder in the registry, sets a year-first date culture, and starts a ten-second startup timer.
' Each startup tick turns itself off and turns itself back on only if the database connection
' fails, so it keeps retrying every ten seconds. Once the connection succeeds, it starts the
' one-minute report timer, copies the station row into the shared st fields, and reads the
' twelve-hour-old temperature. Each report tick uses stWmocode to look up the station's sensors
' and then calls GenerateStandardReport.
Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase
    Public tblSensors_Main As New DataTable
    Public tblStation As New DataTable
    Public tblss As New DataTable
    Public tblFRC As New DataTable
    Public tblminmax As New DataTable
    Public tbls As New DataTable
    Public tblMoreDay As New DataTable
    Public tblSensors_Wind As New DataTable
    Public tblValue As New DataTable
    Public tblValuecd As New DataTable
    Public tblValuecs As New DataTable
    Public tblValuest As New DataTable
    Public tblSensors_Main_Refff As New DataTable
    Public tblcount As New DataTable
    Public tblVal As New DataTable
    Public tblsamplig As New DataTable
    Public tblValueP As New DataTable
    Public tblValueRH As New DataTable
    Public tblValueT As New DataTable
    ''' <summary>
    ''' Both timers are declared WithEvents so that the Handles clauses on the tick methods can
    ''' attach to their Elapsed events.
    ''' </summary>
    Private WithEvents tmrGenerateStandardReport As System.Timers.Timer
    Private WithEvents tmrstartOperation As System.Timers.Timer
    Private datetime4maxval As String = ""
    Private datetime4maxvalDT As Date
    Dim tblSensors_Main_Alarm3 As New DataTable
    Dim tblSensors_Main_Alarm2 As New DataTable

    Public _bufr As MDL_BUFR_CODES.CLS_SYNOP_BUFR

    Public Sub New()
        InitializeComponents()
    End Sub
    Private Sub InitializeComponents()
        Me.ServiceName = "AWS_StandardReportService"
        Me.AutoLog = True
        Me.CanStop = True
    End Sub

    ' The main entry point for the process
    <MTAThread()> _
    Public Shared Sub Main()
        Dim servicesToRun() As System.ServiceProcess.ServiceBase

        servicesToRun = New System.ServiceProcess.ServiceBase() {New AWS_StandardReportService()}

        ' Run hands the service to the service control manager and returns only after the service
        ' stops.
        System.ServiceProcess.ServiceBase.Run(servicesToRun)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub


    ''' <summary>
    ''' This is the registry key where OnStart records the version and install folder of this
    ''' executable.
    ''' </summary>
    Public Const regaddUpdate As String = "Software\Lordabex\AWS\Config\Versions"
    Dim wsd As Integer
    Dim wdd As Integer
    Dim _bufrBouy As MDL_BUFR_CODES.CLS_BUOY_BUFR

    Protected Overrides Sub OnStart(ByVal args() As String)

        ' The stored value joins the version and the application folder with a pipe, and the
        ' folder ends with a backslash.
        SetRegKey(regaddUpdate, "AWS_StandardReportService.exe", "94.0505.1|" & My.Application.Info.DirectoryPath & "\")

        WriteLogStandardReports("start service")
        DatabaseLayer.usp_tblLogs_Insert(CStr(stWmocode), "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "start service")
        Dim myCulture As New System.Globalization.CultureInfo("en-US")
        ' Dates are formatted year first with slash separators, and times use the 24-hour clock
        ' with seconds in the long form.
        Dim MyYearMonthDayPattern As New System.Globalization.DateTimeFormatInfo()
        MyYearMonthDayPattern.DateSeparator = "/"
        MyYearMonthDayPattern.LongDatePattern = "yyyy/MMMM/dd"
        MyYearMonthDayPattern.ShortDatePattern = "yyyy/MM/dd"
        MyYearMonthDayPattern.LongTimePattern = "HH:mm:ss"
        MyYearMonthDayPattern.ShortTimePattern = "HH:mm"

        myCulture.DateTimeFormat = MyYearMonthDayPattern
        ' These settings apply to the thread running OnStart and, through the default thread
        ' culture, to the thread-pool threads on which System.Timers.Timer raises Elapsed.
        System.Globalization.CultureInfo.DefaultThreadCurrentCulture = myCulture
        System.Windows.Forms.Application.CurrentCulture = myCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = myCulture
        WriteLogStandardReports("version " & "94.0505.1")
        DatabaseLayer.usp_tblLogs_Insert(CStr(stWmocode), "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "version " & "94.0505.1")
        Me.tmrstartOperation = New System.Timers.Timer()
        ' The report timer is created here but stays disabled until the startup tick enables it.
        Me.tmrGenerateStandardReport = New System.Timers.Timer()

        ' The interval is 1000 ms times 10, which is 10 seconds.
        tmrstartOperation.Interval = 1000 * 10
        tmrstartOperation.Enabled = True
    End Sub

    Private Sub tmrstartOperation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrstartOperation.Elapsed
        WriteLogStandardReports(" tmrstartOperation.Elapsed")
        ' The timer is switched off first so that it does not fire again while the connection
        ' attempt is still running.
        tmrstartOperation.Enabled = False


        Try

            WriteLogStandardReports("Opening DB Connection...")
            DatabaseLayer.Connection_Open()
            WriteLogStandardReports("DB Connection has been opend.")
            DatabaseLayer.usp_tblLogs_Insert(CStr(stWmocode), "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "DB Connection has been opend.")

        Catch ex As Exception
            WriteLogStandardReports("DatabaseLayer.Connection_Open err():" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(CStr(stWmocode), "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "DatabaseLayer.Connection_Open err():" & ex.Message)
            ' Turning the timer back on makes the next attempt happen ten seconds later, and the
            ' rest of the tick is skipped.
            tmrstartOperation.Enabled = True
            Exit Sub

        End Try
        Try
            ' The connection opened above is closed again at once, so that block only checks that
            ' the database can be reached before anything else runs.
            DatabaseLayer.Connection_Close()
        Catch ex As Exception
            WriteLogStandardReports("DatabaseLayer.Connection_Close():" & ex.Message)

        End Try
        WriteLogStandardReports("tmrGenerateStandardReport called")
        ' The interval is 1000 ms times 60, which is one minute, and the report timer keeps
        ' repeating.
        tmrGenerateStandardReport.Interval = 1000 * 60
        tmrGenerateStandardReport.Enabled = True

        WriteLogStandardReports("CStr(GetRegKey(regAdd, WMOCode))=" & CStr(GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")))

        Try
            ' The code reads Rows(0) without checking for rows, so an empty result throws here and
            ' the catch below logs it. A DBNull in any column also throws, and every field
            ' assigned before that column keeps its new value.
            DatabaseLayer.GetStationInfo_Load(tblStation, CStr(GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")))

            WriteLogStandardReports("(WMOCode) from DB = " & CStr(CType(tblStation.Rows(0).Item("WMOCode"), Long)))

            stName = CType(tblStation.Rows(0).Item("StationName"), String)
            ' From here on, the log calls and the sensor lookup in the report tick use the WMO
            ' code taken from the database.
            stWmocode = CType(tblStation.Rows(0).Item("WMOCode"), Long)
            stIKoCode = CType(tblStation.Rows(0).Item("IKAOCode"), String)
            stLongtude = CType(tblStation.Rows(0).Item("GPSLongitude"), String)
            stLattittude = CType(tblStation.Rows(0).Item("GPSLatitude"), String)
            stHeight = CType(tblStation.Rows(0).Item("GPSHeight"), Double)
            stType = CType(tblStation.Rows(0).Item("StationTypeName"), String)


        Catch ex As Exception
            WriteLogStandardReports("Load error : " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(CStr(stWmocode), "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "Load error : " & ex.Message)
        End Try

        Try
            ' If this call fails, the error is written only to the log file and not to the
            ' database log.
            Call GetTempOf_12Hour_Ago()
        Catch ex As Exception
            WriteLogStandardReports("GetTempOf_12Hour_Ago error : " & ex.Message)
        End Try


    End Sub

    Private Sub tmrGenerateStandardReport_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGenerateStandardReport.Elapsed
        WriteLogStandardReports(" tmrGenerateStandardReport.Elapsed")

        Dim tbl As New DataTable
        Try
            ' If the sensor lookup fails, the error is logged and GenerateStandardReport still
            ' runs for this tick.
            DatabaseLayer.GetKnownSensors_Of_Station(tbl, CStr(stWmocode))
        Catch ex As Exception
            WriteLogStandardReports("GetKnownSensors_Of_Staion2 test  : " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(CStr(stWmocode), "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "GetKnownSensors_Of_Staion2 test  : " & ex.Message)

        End Try
        GenerateStandardReport()
    End Sub

End Class
