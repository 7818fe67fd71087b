' Shared helpers for a station-reporting service: station settings held in public module fields,
' registry reads and writes under one configuration key in HKEY_LOCAL_MACHINE, circular averaging
' of wind directions, day-stamped text logging, per-report last-creation times, and gust detection
' from a database query. GetRegKey underlies most of it. The database layer is built from its
' connection string when the module initializes, the log writers take their folder from it, and
' the report-time helpers read and write values under the same key. Both log writers share one
' busy flag guarded by logLock, so only one of them writes at a time.
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32

Module mduMain
    Dim ISComplete As Boolean = False
    ''' <summary>
    ''' Set by whichever log writer wins the turn and cleared in that writer's Finally block; any
    ''' other caller waits in a loop until it is False.
    ''' </summary>
    Dim busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    Public AllowaRange As Boolean = False
    Public Const regAdd As String = "Software\Lordabex\AWS\Config"
    Public stName As String
    Public stWmocode As Long
    Public stChannelNum As Integer
    Public stIKoCode As String
    Public stLattittude As String
    Public stProvince As String
    Public stLongtude As String
    Public stHeight As Double
    Public stType As String
    Public utc As String
    ''' <summary>
    ''' Built when the module is first used; a missing connection string value reaches the
    ''' constructor as an empty string.
    ''' </summary>
    Public DatabaseLayer As New clsDataBase(GetRegKey(regAdd, "ICSDBConnectionString"))
    Public tblValueP As DataTable
    Public tblValue As DataTable
    Public tblVal As DataTable
    Public tblsamplig As DataTable
    Private wsd As Integer
    Private wdd As Integer

    ''' <summary>
    ''' Creates the key if it is absent, then stores the value; every exception is swallowed, so a
    ''' caller gets no sign that the write failed.
    ''' </summary>
    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Try
            Dim HL As RegistryKey = Registry.LocalMachine
            Dim Ky As RegistryKey = HL.CreateSubKey(KeyAddress)
            Ky.SetValue(DataName, Value)
            Ky.Close()
            HL.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens read-only; a missing value yields an empty string, and a missing key makes OpenSubKey
    ''' return Nothing, so the next call throws and the Catch also returns an empty string.
    ''' </summary>
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String) As Object
        Try
            Dim HL As RegistryKey = Registry.LocalMachine
            Dim Ky As RegistryKey = HL.OpenSubKey(KeyAddress, False)
            GetRegKey = Ky.GetValue(DataName) : If GetRegKey Is Nothing Then GetRegKey = ""
            Ky.Close()
            HL.Close()
        Catch ex As Exception
            GetRegKey = ""
        End Try
    End Function
    Public Function RadMean(ByVal ParamArray arc_360() As Single) As Single
        Try
            Dim mean_sin As Single = arc_360.Select(Function(a) Math.Sin(a * Math.PI / 180)).Average()
            Dim mean_cos As Single = arc_360.Select(Function(a) Math.Cos(a * Math.PI / 180)).Average()
            ' Atan2 returns a value between -pi and pi; adding 1 before scaling maps it onto
            ' 0..360 degrees but rotates it by 180, which the next line undoes.
            Dim mean_deg As Single = CSng((Math.Atan2(mean_sin, mean_cos) / Math.PI + 1) * 180)
            Return (mean_deg + 180) Mod 360
        Catch ex As Exception

        End Try
    End Function
    Public Sub WriteLogStandardReports(ByVal log As String)
        Dim logdate As String = ""
        ' Spins until this caller sets the busy flag under the lock; DoEvents keeps the message
        ' queue serviced while waiting.
        Do
            SyncLock logLock
                If Not busy_logfile Then busy_logfile = True : Exit Do
            End SyncLock
            Application.DoEvents()
        Loop
        Try
            logdate = Format(Now, "yyyyMMdd")
            ' LoggingPath is joined to the date without a separator, so it must end in a backslash
            ' for the yyyyMMdd folder to be created inside it.
            If Not Directory.Exists(GetRegKey(regAdd, "LoggingPath") & logdate) Then
                Directory.CreateDirectory(GetRegKey(regAdd, "LoggingPath") & logdate)
            End If
            Dim fs As StreamWriter
            fs = New StreamWriter(GetRegKey(regAdd, "LoggingPath") & logdate & "\AWS_StandardReportService_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
            fs.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
            fs.Close()
        Catch ex As Exception
            ' If the main write fails, the exception message goes to a sibling error file in the
            ' same folder; a failure there is dropped.
            Try
                Dim fs2 As StreamWriter
                fs2 = New StreamWriter(GetRegKey(regAdd, "LoggingPath") & logdate & "\AWS_StandardReportService__Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                fs2.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_StandardReportService:" & ex.Message)
                fs2.Close()
            Catch exx As Exception
            End Try

        Finally
            ' Clearing the flag in Finally means an exception cannot leave the other writer
            ' waiting forever.
            busy_logfile = False
        End Try
    End Sub
    Public Sub WriteLogsunshine(ByVal log As String)
        Dim logdate As String = ""
        Do
            SyncLock logLock
                If Not busy_logfile Then busy_logfile = True : Exit Do
            End SyncLock
            Application.DoEvents()
        Loop
        ' Here a failure to create the folder is ignored and the write is still attempted.
        Try
            logdate = Format(Now, "yyyyMMdd")
            If Not Directory.Exists(GetRegKey(regAdd, "LoggingPath") & logdate) Then
                Directory.CreateDirectory(GetRegKey(regAdd, "LoggingPath") & logdate)
            End If
        Catch ex As Exception

        End Try
        Dim fs As StreamWriter
        Try
            fs = New StreamWriter(GetRegKey(regAdd, "LoggingPath") & logdate & "\AWSLogs-SunShine" & Format(Now, "yyyy_MM_dd") & ".txt", True)
            fs.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
            fs.Close()
        Catch ex As Exception
            Try
                Dim fs2 As StreamWriter
                fs2 = New StreamWriter(GetRegKey(regAdd, "LoggingPath") & logdate & "\AWSLogs_SunShine_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                fs2.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWSLogs:" & ex.Message)
                fs2.Close()
            Catch exx As Exception
            End Try

        Finally
            busy_logfile = False
        End Try
    End Sub
    ''' <summary>
    ''' Matches the report name without regard to case and stores the text under a matching value
    ''' name; unrecognised names are ignored.
    ''' </summary>
    Public Sub SetLastCreationReport(ByVal Reportname As String, ByVal yyyyMMddHH As String)
        If UCase(Reportname) = "SYNOP" Then
            SetRegKey(regAdd, "LastCreationReportTimeSYNOP", yyyyMMddHH)
        ElseIf UCase(Reportname) = "METAR" Then
            SetRegKey(regAdd, "LastCreationReportTimeMETAR", yyyyMMddHH)
        ElseIf UCase(Reportname) = "MINMAX" Then
            SetRegKey(regAdd, "LastCreationReportTimeMINMAX", yyyyMMddHH)
        ElseIf UCase(Reportname) = "BUOY" Then
            SetRegKey(regAdd, "LastCreationReportTimeBUOY", yyyyMMddHH)
        Else

        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string for unrecognised names or unset values.
    ''' </summary>
    Public Function GetLastCreationReport(ByVal Reportname As String) As String
        Try
            If UCase(Reportname) = "SYNOP" Then
                Return (GetRegKey(regAdd, "LastCreationReportTimeSYNOP"))
            ElseIf UCase(Reportname) = "METAR" Then
                Return (GetRegKey(regAdd, "LastCreationReportTimeMETAR"))
            ElseIf UCase(Reportname) = "MINMAX" Then
                Return (GetRegKey(regAdd, "LastCreationReportTimeMINMAX"))
            ElseIf UCase(Reportname) = "BUOY" Then
                Return (GetRegKey(regAdd, "LastCreationReportTimeBUOY"))
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Function ReportCreationRange() As Boolean
        Try
            ' Compares the current minute with the CreateReport value through a late-bound
            ' conversion. A setting of 50 makes this True from minute 50 to 59 of every hour. A
            ' value that cannot be converted throws, so the Catch logs it and returns False.
            If Now.Minute >= GetRegKey(regAdd, "CreateReport") Then
                WriteLogStandardReports("(Now.Minute)=" & Now.Minute & "(GetRegKey(regAdd,CreateReport))= " & GetRegKey(regAdd, "CreateReport"))
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ReportCreationRange = False
            WriteLogStandardReports("ReportCreationrange error " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Loads the station's pivoted rows for the period and flags each row whose Wind Speed is at
    ''' least 5 above the previous row's. It returns the strongest flagged row through the ByRef
    ''' arguments, rounded to one decimal, with 0 as the result. With speeds 3, 9 and 12, only the 9
    ''' is flagged (9-3=6, 12-9=3). When no row is flagged, or on error, it returns 1 and leaves the
    ''' ByRef arguments unchanged.
    ''' </summary>
    Public Function GenerateGusty(ByVal StartDate As String, ByVal EndDate As String, ByRef WindSpeed As Double, ByRef WindDirection As Double, ByRef datetime As DateTime) As Long
        Try
            Dim g As Gusty
            Dim s As New DataTable
            Dim temp As New List(Of Gusty)
            DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Gusty(s, stWmocode, StartDate, EndDate)
            ' Stops one row early because each step reads row i+1; with fewer than two rows the
            ' loop never runs and the function returns 1.
            For i As Integer = 0 To s.Rows.Count - 2
                ' An error on one pair, such as a null cell, skips only that pair and its log
                ' inserts.
                Try
                    If s.Rows(i + 1)("Wind Speed") - s.Rows(i)("Wind Speed") >= 5 Then
                        g = New Gusty
                        g.windspeed = s.Rows(i + 1)("Wind Speed")
                        g.winddirection = s.Rows(i + 1)("Wind Direction")
                        g.datetime = s.Rows(i + 1)("DateTimes")
                        temp.Add(g)
                    End If
                    ' Logs every compared row, not only the ones that were flagged.
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "wind speed gusty= " & s.Rows(i + 1)("Wind Speed"))
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "wind Direction gusty= " & s.Rows(i + 1)("Wind Direction"))
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "datetime gusty= " & s.Rows(i + 1)("DateTimes"))

                Catch ex As Exception

                End Try
            Next
            If temp.Count = 0 Then
                Return 1 '# داده ای برای بررسی گاست وجود ندارد
            End If
            ' Sorts in descending order of speed so that element 0 holds the strongest gust.
            temp.Sort(Function(x, y) y.windspeed.CompareTo(x.windspeed))
            WindSpeed = Math.Round(temp(0).windspeed, 1)
            WindDirection = Math.Round(temp(0).winddirection, 1)
            datetime = temp(0).datetime
            Return 0 '#گاست بدست آمد
        Catch ex As Exception
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' One flagged reading: the speed and direction of the later row of a pair, with its timestamp.
    ''' </summary>
    Public Structure Gusty
        Public windspeed As Single
        Public winddirection As Single
        Public datetime As DateTime
    End Structure
End Module
