' Module-wide state and helpers for the weather-station application. It holds one shared database
' layer built from a registry connection string, DataTables and form pointers filled elsewhere,
' and routines for angle averaging, sensor-name classification, busy-wait delays and dated log
' files. Four log writers share one busy flag, so only one of them writes at a time, and errors
' inside them are swallowed. Eight timer handlers poll the database to see whether a report with a
' given id has been recorded as sent. Each disables its timer while it runs, then either shows a
' green status on the matching form and stays stopped, or counts the miss and re-enables itself.
' Users are inserted through the database layer and the full user list is dumped to a fixed-width
' text file, and a registry value keeps a pipe-separated list of application versions.
Option Compare Text
Imports System.IO
Imports System.ServiceProcess
Module mduMain
    Public thisStation As New clsWeatherStation
    Public CurrentReportType As ReportTypeType
    ''' <summary>
    ''' Built when the module's fields are first initialised, from the ICSDBConnectionString
    ''' registry value; every database call in this module goes through this one instance, and an
    ''' exception from GetRegKey or the constructor here surfaces as a type-initialisation error on
    ''' first use of the module.
    ''' </summary>
    Public DatabaseLayer As New clsDataBase(GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString"))
    Public dtCrystalReport As New DataTable
    Public frmNewNotifyptr As frmNewNotify
    Public frmGroupsUsersPTR As frmGroupsUsers
    Public lngGroupID, lngUserGroupID As Long
    Public strUsernames As String
    Public frmHaftegiptr As frmHaftegiA
    Private datetime4maxval As String = ""
    Private datetime4maxvalDT As DateTime
    Public WithEvents tmrDastiMetarSynop As New Timers.Timer
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach the Elapsed handlers; a
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless a SynchronizingObject is
    ''' set, which is why each handler switches off the cross-thread check before touching form
    ''' labels.
    ''' </summary>
    Public WithEvents tmrSendSyn As New Timers.Timer
    Public WithEvents tmrSendMet As New Timers.Timer
    Public WithEvents tmrSendBouy As New Timers.Timer
    Public WithEvents tmrSendClimat As New Timers.Timer
    Public WithEvents tmrSendSpeci As New Timers.Timer
    Public WithEvents tmrSendMetarHalf As New Timers.Timer
    Public WithEvents tmrSendMinMax As New Timers.Timer
    Public WithEvents tmrSendSimpleEditor As New Timers.Timer
    Public tblval1, tblval2, tbls, tblss, tblval3 As DataTable
    Public tblValueT As DataTable
    Public tblValueRH As DataTable
    Public tblValueP As DataTable
    Public tblSensors_Wind As DataTable
    Public tblValue As DataTable
    Public tblVal As DataTable
    Public tblupdate As System.Data.DataTable
    Public tblsamplig As DataTable
    Public tblSensors_Main_Refff As DataTable
    Public tblSensors_Main As DataTable
    Public tblSensors_Main1 As DataTable
    Public tblSensorslogin As DataTable
    Public tblFRC As DataTable
    Public tblTMRmet As DataTable
    Public tblTMRsyn As DataTable
    Public tblSimpleEditor As DataTable
    Public tblTMRminmax As DataTable
    Public tblTMRbouy As DataTable
    Public tblTMRclimat As DataTable
    Public tblTMRmetarhalf As DataTable
    Public tblTMRspeci As DataTable
    ''' <summary>
    ''' Ids of the reports each send timer looks up; each handler reads its id at tick time, so it
    ''' has to be assigned before that timer is enabled. The two characters at position 16 of an id
    ''' are shown on the status label.
    ''' </summary>
    Public hazer, idsyn, idmet, idclimat, idbouy, idMetarHalf, idminmax, idSpeci, idSimpleEditor As String
    ''' <summary>
    ''' Each counter is incremented once per tick that found no matching sent row, so it counts
    ''' unsuccessful polls.
    ''' </summary>
    Public tmrSendMetCounter As Integer = 0
    Public tmrSendSynCounter As Integer = 0
    Public tmrSendMetarhalfCounter As Integer = 0
    Public tmrSendSpeciCounter As Integer = 0
    Public tmrSendClimatCounter As Integer = 0
    Public tmrSendBouyCounter As Integer = 0
    Public tmrSendMinMaxCounter As Integer = 0
    Public tmrSendSimpleEditorCounter As Integer = 0
    Public Const regaddUpdate As String = "Software\Lordabex\AWS\Config\Versions"
    Private wsd As Integer
    Private wdd As Integer
    Public Enum ReportTypeType As Integer
        Station = 1
        onDate = 2
    End Enum
    ''' <summary>
    ''' Averages compass angles on the circle rather than arithmetically: each angle becomes a unit
    ''' vector, the sine and cosine means give the direction of the summed vector, and Atan2 turns
    ''' that back into degrees. For 350 and 10 a plain mean would give 180, but here sine averages
    ''' to 0 and cosine to about 0.985, giving 0.
    ''' </summary>
    Public Function RadMean(ParamArray arc_360() As Single) As Single
        ' With no arguments Average throws on the empty sequence; the empty Catch then leaves the
        ' function's default of 0 as the result.
        Try
            Dim meanSin As Single = arc_360.Select(Function(a) Math.Sin(((a * Math.PI) / 180))).Average 'Sinus of source angle
            Dim meanCos As Single = arc_360.Select(Function(a) Math.Cos(((a * Math.PI) / 180))).Average 'Cosinus of source angle
            ' Atan2 returns -π to π; dividing by π, adding 1 and multiplying by 180 maps that onto
            ' 0..360 but rotated by half a turn, which the next line undoes. For inputs 90 and 180
            ' the means are 0.5 and -0.5, Atan2 gives 3π/4, and graph is 1.75 × 180 = 315.
            Dim graph As Single = (Math.Atan2(meanSin, meanCos) / Math.PI + 1) * 180  'HALF circle (PI radian) to FULL circle
            ' Adding 180 and taking Mod 360 removes the half-turn offset: 315 becomes 135, and an
            ' Atan2 result of 0 (graph 180) becomes 0 rather than 360.
            RadMean = ((graph + 180) Mod 360)
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Classifies a sensor name into a gauge category by its leading letters: single-word names by
    ''' their first three letters, names of two or more words by their initials. Because of Option
    ''' Compare Text all these = tests ignore case, so "Dif" matches the upper-cased "DIF".
    ''' Unrecognised single-word names yield "general"; unrecognised multi-word names keep the
    ''' initial empty string.
    ''' </summary>
    Public Function GetGaugeType(ByVal Sen As String) As String
        Dim s() As String
        Dim t, t1 As String
        GetGaugeType = "" '->nothing
        ' Only trailing spaces are removed; a leading space gives an empty first element after the
        ' split, so even a one-word name then takes the multi-word branch with an empty first
        ' initial.
        Sen = RTrim(Sen)
        s = Split(Sen, " ")
        If Sen = "Precipitation" Or Sen = "precipitation" Then
            GetGaugeType = "rain" '->precipitation
        ElseIf s.Length <= 1 Then
            ' Left returns fewer characters for short names, so "AB" stays "AB", matches no branch
            ' and ends as "general".
            t = Left(UCase(Sen), 3)
            If t = "TEM" Then '->TEMP
                GetGaugeType = "Temperature"
            ElseIf t = "Dif" Then
                GetGaugeType = "global radiation"
            ElseIf t = "REF" Then
                GetGaugeType = "global radiation"
            ElseIf t = "TMP" Then
                GetGaugeType = "Temperature"
            ElseIf t = "DEW" Then
                GetGaugeType = "Temperature"
            ElseIf t = "SUR" Then
                GetGaugeType = "Temperature"
            ElseIf t = "SUN" Then
                GetGaugeType = "global radiation"
            ElseIf t = "HUM" Then
                GetGaugeType = "relative humidity"
            ElseIf t = "PRE" Then
                GetGaugeType = "Air Pressure"
            ElseIf t = "AIR" Then
                GetGaugeType = "Air Pressure"
            ElseIf t = "SNO" Then
                GetGaugeType = "snow"
            ElseIf t = "DOO" Then
                GetGaugeType = "door"
            ElseIf t = "BAT" Then
                GetGaugeType = "battery"
            ElseIf t = "RAI" Then
                GetGaugeType = "rain"
            ElseIf t = "SOI" Then
                GetGaugeType = "Temperature"
            ElseIf t = "RAD" Then
                GetGaugeType = "global radiation"
            ElseIf t = "REL" Then
                GetGaugeType = "relative humidity"
            ElseIf t = "GLO" Then
                GetGaugeType = "global radiation"
            ElseIf t = "QFF" Then
                GetGaugeType = "Air Pressure"
            ElseIf t = "QFE" Then
                GetGaugeType = "Air Pressure"
            ElseIf t = "SOL" Then
                GetGaugeType = "global radiation"
            ElseIf t = "WAT" Then
                GetGaugeType = "Temperature"
            ElseIf t = "Visibility" Then
                GetGaugeType = "general"
            Else
                GetGaugeType = "general"
            End If
        Else
            ' Initials of the first two words pick out wind sensors first: "Wind Speed" gives "WS"
            ' and "Wind Direction" gives "WD"; any further words are ignored.
            t = (Left(UCase(s(0)), 1)) & (Left(UCase(s(1)), 1))
            If t = "WD" Then
                GetGaugeType = "wind direction"
            ElseIf t = "WS" Then
                GetGaugeType = "wind speed"
            Else
                ' Otherwise the first word's initial is joined to the first two letters of the
                ' second word, so "Air Temperature" gives "ATE" and "Global Radiation" gives
                ' "GRA". Two spaces in a row leave the second element empty, which gives a
                ' one-letter key that matches nothing.
                t1 = (Left(UCase(s(0)), 1)) & (Left(UCase(s(1)), 2))
                If t1 = "STE" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "ATE" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "WTE" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "GRA" Then
                    GetGaugeType = "global radiation"
                ElseIf t1 = "SSH" Then
                    GetGaugeType = "global radiation"
                ElseIf t1 = "WSP" Then
                    GetGaugeType = "wind speed"
                ElseIf t1 = "WDI" Then
                    GetGaugeType = "wind direction"
                ElseIf t1 = "APR" Then
                    GetGaugeType = "Air Pressure"
                ElseIf t1 = "WLE" Then
                    GetGaugeType = "water level"
                ElseIf t1 = "RHU" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "SHU" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "T_5" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "T_1" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "T_2" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "T_3" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "T_4" Then
                    GetGaugeType = "Temperature"
                ElseIf t1 = "H_5" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "H_1" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "H_2" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "H_3" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "H_4" Then
                    GetGaugeType = "relative humidity"
                ElseIf t1 = "SDI" Then
                    GetGaugeType = "global radiation"
                ElseIf t1 = "RSU" Then
                    GetGaugeType = "global radiation"
                ElseIf t1 = "SMO" Then
                    GetGaugeType = "relative humidity"
                Else
                End If
            End If

        End If
    End Function
    ''' <summary>
    ''' Busy-waits for ms milliseconds while pumping the message queue, so the UI keeps repainting
    ''' and handling input. DateTime ticks are 100 ns, so the limit is ms × 10,000 ticks; 500 ms is
    ''' 5,000,000 ticks. Because it reads Now, a change of the system clock during the wait
    ''' lengthens or shortens it, and events handled by DoEvents can run other code before it
    ''' returns.
    ''' </summary>
    Public Sub delay(ByVal ms As Long)
        Dim ticks0 As Long = Now.Ticks
        Do While Now.Ticks - ticks0 < ms * (10 ^ 4)
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Set while one of the four log writers owns the log files; all four share it, so their writes
    ''' do not interleave.
    ''' </summary>
    Private busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    ''' <summary>
    ''' Spins until it can claim busy_logfile, testing and setting it under logLock so two threads
    ''' cannot both see it free. The flag is not tied to a thread, so a writer that called a log
    ''' writer again before its own Finally ran would wait forever. Release happens in each writer's
    ''' Finally by plain assignment.
    ''' </summary>
    Private Sub AcquireLogFile()
        Do
            SyncLock logLock
                If Not busy_logfile Then
                    busy_logfile = True
                    Exit Sub
                End If
            End SyncLock
            ' Yields outside the lock while waiting, so the owner can reach its Finally and clear
            ' the flag.
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Appends one timestamped line to the day's general log, creating the day folder first.
    ''' LoggingPath is concatenated directly with the folder name, so it has to end with a path
    ''' separator. A failure to write is recorded, by exception message only, in a sibling error
    ''' file, and a failure there is dropped.
    ''' </summary>
    Public Sub WriteLog(ByVal log As String)
        Dim strFolder As String = ""
        AcquireLogFile()
        Try
            ' The folder name is the current date as yyyyMMdd; the file name below takes the date
            ' again, in yyyy_MM_dd form.
            strFolder = Format(Now(), "yyyyMMdd")

            ' Errors here, including any from GetRegKey, are swallowed; the write below then fails
            ' into the error-file path instead.
            If Not System.IO.Directory.Exists(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder) Then
                System.IO.Directory.CreateDirectory(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder)
            End If
        Catch ex As Exception

        End Try

        ' Opened in append mode and closed straight after the single line, so the file is not held
        ' open between calls.
        Try
            'Open the current data file path
            Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
            Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + log)
            Writer.Close()
        Catch ex As Exception
            Try

                ' Only reached if the main log could not be written; it records the exception
                ' message rather than the log text, so that text is not kept.
                Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs__Error_" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
                Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + "AWSLogs:" + ex.Message)
                Writer.Close()
            Catch ex2 As Exception

            End Try
        Finally
            ' Runs on every path, including swallowed errors, so a failed write does not leave the
            ' other writers waiting.
            busy_logfile = False

        End Try

    End Sub
    ''' <summary>
    ''' Same procedure as WriteLog, writing to the AWSLogs-SunShine file and its own error file; it
    ''' shares busy_logfile, so it waits for and blocks the other writers.
    ''' </summary>
    Public Sub WriteLogsunshine(ByVal log As String)
        Dim strFolder As String = ""
        AcquireLogFile()
        Try
            strFolder = Format(Now(), "yyyyMMdd")

            If Not System.IO.Directory.Exists(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder) Then
                System.IO.Directory.CreateDirectory(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder)
            End If
        Catch ex As Exception

        End Try

        Try
            'Open the current data file path
            Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs-SunShine" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
            Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + log)
            Writer.Close()
        Catch ex As Exception
            Try

                Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs_SunShine_Error_" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
                Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + "AWSLogs:" + ex.Message)
                Writer.Close()
            Catch ex2 As Exception

            End Try
        Finally
            busy_logfile = False

        End Try

    End Sub
    ''' <summary>
    ''' Same procedure as WriteLog for the AWS_SMS log file and its error file, under the same
    ''' shared busy flag.
    ''' </summary>
    Public Sub WriteLogSMS(ByVal log As String)
        Dim strFolder As String = ""
        AcquireLogFile()
        Try
            strFolder = Format(Now(), "yyyyMMdd")

            If Not System.IO.Directory.Exists(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder) Then
                System.IO.Directory.CreateDirectory(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder)
            End If
        Catch ex As Exception

        End Try

        Try
            'Open the current data file path
            Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWS_SMS" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
            Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + log)
            Writer.Close()
        Catch ex As Exception
            Try

                Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWS_SMS__Error_" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
                Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + "AWSLogs:" + ex.Message)
                Writer.Close()
            Catch ex2 As Exception

            End Try
        Finally
            busy_logfile = False

        End Try

    End Sub
    ''' <summary>
    ''' Same procedure as WriteLog for the AWSLogs_Disconnect file and its error file, under the
    ''' same shared busy flag.
    ''' </summary>
    Public Sub WriteLogDisconnect(ByVal log As String)
        Dim strFolder As String = ""
        AcquireLogFile()
        Try
            strFolder = Format(Now(), "yyyyMMdd")

            If Not System.IO.Directory.Exists(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder) Then
                System.IO.Directory.CreateDirectory(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder)
            End If
        Catch ex As Exception

        End Try

        Try
            'Open the current data directory path
            Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs_Disconnect" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
            Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + log)
            Writer.Close()
        Catch ex As Exception
            Try

                Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs_Disconnect_Error_" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
                Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + "AWSLogs:" + ex.Message)
                Writer.Close()
            Catch ex2 As Exception

            End Try
        Finally
            busy_logfile = False

        End Try

    End Sub
    ''' <summary>
    ''' Adds a user only when DatabaseLayer reports no user of that name in the given group, then
    ''' rewrites the ConfigUsers file for stWmocode with the full user list. Returns True after an
    ''' insert even if the file could not be written. When the user exists it shows a message and
    ''' falls through to the Boolean default of False. Any exception from the check or the insert
    ''' shows a generic message and returns False.
    ''' </summary>
    Public Function InsertUsers(ByVal strEmail As String, ByVal strPassword As String, ByVal strUsername As String, ByVal strPhone As String, ByVal strMobil As String, ByVal strIP As String, ByVal strPort As String, ByVal lngUserGroupIDPTR As Long) As Boolean
        Try
            If DatabaseLayer.ISUserExist(strUsername, lngUserGroupIDPTR) = False Then
                ' One-row table carrying the new user's fields to InsertIntotblUser; the same
                ' object is reused below to be filled for the file dump.
                Dim ds1 As New DataTable
                ds1.Columns.Add("Username")
                ds1.Columns.Add("UserPassword")
                ds1.Columns.Add("UserEmail")
                ds1.Columns.Add("UserMobile")
                ds1.Columns.Add("UserTel")
                ds1.Columns.Add("UserIP")
                ds1.Columns.Add("Userport")
                ds1.Columns.Add("FK_GroupID")
                ds1.Rows.Add()
                ds1.Rows(0)("Username") = strUsername
                ds1.Rows(0)("UserPassword") = strPassword
                ds1.Rows(0)("UserEmail") = strEmail
                ds1.Rows(0)("UserMobile") = strMobil
                ds1.Rows(0)("UserTel") = strPhone
                ds1.Rows(0)("UserIP") = strIP
                ds1.Rows(0)("Userport") = strPort
                ds1.Rows(0)("FK_GroupID") = lngUserGroupIDPTR
                DatabaseLayer.InsertIntotblUser(ds1, stWmocode)
                ' FileMode.Create truncates any existing file, so each call replaces the previous
                ' listing rather than appending to it; FileShare.ReadWrite lets other processes
                ' keep the file open while it is rewritten.
                Dim fs As New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigUsers_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                Dim sw As New StreamWriter(fs)
                Try
                    ' Header of twelve fields, each padded with spaces to 30 characters so the
                    ' rows below line up in fixed columns.
                    sw.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) + "UserID" & Space(30 - "UserID".Length) + "Username" & Space(30 - "Username".Length) + "UserPassword" & Space(30 - "UserPassword".Length) + "UserEmail" & Space(30 - "UserEmail".Length) + "UserMobile" & Space(30 - "UserMobile".Length) + "UserTel" & Space(30 - "UserTel".Length) + "UserIP" & Space(30 - "UserIP".Length) + "UserPort" & Space(30 - "UserPort".Length) + "UserOnline" & Space(30 - "UserOnline".Length) + "UserWelcomeMessage" & Space(30 - "UserWelcomeMessage".Length) + "IsAdmin" & Space(30 - "IsAdmin".Length))
                    Try
                        ' Reuses ds1; the loop below reads UserID, UserPort, UserOnline,
                        ' UserWelcomeMessage and IsAdmin from it, so those columns have to be
                        ' present after this call.
                        DatabaseLayer.usp_tbluser_Select(ds1)
                        ' The password column is left blank: passwords are not written to this file.
                        For i As Integer = 0 To ds1.Rows.Count - 1
                            ' Each value is padded with Space(30 - length). A value longer than 30
                            ' characters makes Space throw, the inner Catch swallows it, and the
                            ' remaining rows are not written, leaving a partial file.
                            sw.WriteLine(CStr(stWmocode) & Space(30 - stWmocode.ToString.Length) & ds1.Rows(i)("UserID") & Space(30 - ds1.Rows(i)("UserID").ToString.Length) & ds1.Rows(i)("Username").ToString & Space(30 - ds1.Rows(i)("Username").ToString.Length) & Space(30) & ds1.Rows(i)("UserEmail").ToString & Space(30 - ds1.Rows(i)("UserEmail").ToString.Length) & ds1.Rows(i)("UserMobile").ToString & Space(30 - ds1.Rows(i)("UserMobile").ToString.Length) & ds1.Rows(i)("UserTel").ToString & Space(30 - ds1.Rows(i)("UserTel").ToString.Length) & ds1.Rows(i)("UserIP").ToString & Space(30 - ds1.Rows(i)("UserIP").ToString.Length) & ds1.Rows(i)("UserPort").ToString & Space(30 - ds1.Rows(i)("UserPort").ToString.Length) & ds1.Rows(i)("UserOnline").ToString & Space(30 - ds1.Rows(i)("UserOnline").ToString.Length) & ds1.Rows(i)("UserWelcomeMessage").ToString & Space(30 - ds1.Rows(i)("UserWelcomeMessage").ToString.Length) & ds1.Rows(i)("IsAdmin").ToString & Space(30 - ds1.Rows(i)("IsAdmin").ToString.Length))
                        Next
                        sw.Flush()
                        sw.Close()
                        fs.Dispose()
                    Catch ex As Exception
                    End Try


                Catch ex As Exception
                Finally
                    ' Also runs after the inner block's own Close and Dispose; calling them again
                    ' on closed streams has no further effect, and this path also covers a failure
                    ' while writing the header.
                    sw.Close()
                    fs.Dispose()
                End Try
                Return True
            Else

                MsgBox("This user has been Existed already", MsgBoxStyle.Exclamation, "AWS Plus")
            End If

        Catch ex As Exception
            MsgBox("The Error has been occured", MsgBoxStyle.Exclamation, "AWS Plus")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Decrements the runtime-callable wrapper's reference count on a COM object; a non-COM or
    ''' Nothing argument makes ReleaseComObject throw, which is swallowed. Setting obj to Nothing
    ''' affects only this ByVal parameter. GC.Collect runs on every path to prompt collection of
    ''' unreferenced wrappers.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Polls whether the METAR with id idmet has been recorded as sent. The timer is switched off
    ''' before the query so a slow database call cannot overlap the next tick. On a hit the timer
    ''' stays off and MetarFrmptr shows a green status; on a miss the counter rises and the timer is
    ''' switched back on to poll again.
    ''' </summary>
    Private Sub tmrSendMet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendMet.Elapsed
        ' Turns off the WinForms cross-thread check for the whole process so the label can be set
        ' from the timer's thread.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype As String
        Try
            WriteLog("tmrSendMet.Elapsed")
            ' A fresh table each tick, so rows from an earlier poll cannot make this one look
            ' successful.
            tblTMRmet = New DataTable()
            WriteLog("tmrSendMet.step1" + idmet)
            tmrSendMet.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRmet, idmet, "METAR")
            If (tblTMRmet.Rows.Count <> 0) Then
                WriteLog("tmrSendMet.step2")
                WriteLog("tmrSendMet.Color")
                tmrSendMet.Enabled = False
                MetarFrmptr.lblstatus.ForeColor = Color.DarkGreen
                ' Mid is 1-based: this takes characters 16 and 17 of the id, and a shorter id
                ' yields fewer characters or an empty string.
                strtype = Mid(idmet, 16, 2)
                MetarFrmptr.lblstatus.Text = GetMsgByCode_Lang("_0007", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idmet + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog("متار " + strtype + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idmet + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            Else
                tmrSendMetCounter += 1
                WriteLog("tmrSendMetCounter" + CStr(tmrSendMetCounter))
                tmrSendMet.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendMet.err " + ex.Message)
            ' After an error the timer is restarted only if no matching row was fetched, so an
            ' exception while updating the label after a hit does not resume polling.
            If tblTMRmet Is Nothing OrElse tblTMRmet.Rows.Count = 0 Then tmrSendMet.Enabled = True

        End Try

    End Sub
    ''' <summary>
    ''' Same polling procedure as the METAR handler, for the SYNOP with id idsyn, reporting on
    ''' frmSynopptr.
    ''' </summary>
    Private Sub tmrSendSyn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendSyn.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype As String
        Try
            WriteLog("tmrSendSyn.Elapsed")
            tblTMRsyn = New DataTable()
            WriteLog("tmrSendSyn.step1" + idsyn)
            tmrSendSyn.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRsyn, idsyn, "SYNOP")
            If (tblTMRsyn.Rows.Count <> 0) Then
                WriteLog("tmrSendSyn.step2")
                tmrSendSyn.Enabled = False
                frmSynopptr.lblstatus.ForeColor = Color.DarkGreen
                strtype = Mid(idsyn, 16, 2)
                frmSynopptr.lblstatus.Text = GetMsgByCode_Lang("_0008", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idsyn + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog("سینوپ " + strtype + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idsyn + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            Else
                tmrSendSynCounter += 1
                WriteLog("tmrSendSynCounter" + CStr(tmrSendSynCounter))
                tmrSendSyn.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendSyn.err " + ex.Message)
            If tblTMRsyn Is Nothing OrElse tblTMRsyn.Rows.Count = 0 Then tmrSendSyn.Enabled = True

        End Try

    End Sub
    ''' <summary>
    ''' Same polling procedure for the report of kind BOUY with id idbouy, reporting on frmBuoyptr.
    ''' </summary>
    Private Sub tmrSendBouy_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendBouy.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype As String
        Try
            WriteLog("tmrSendBouy.Elapsed")
            tblTMRbouy = New DataTable()
            WriteLog("tmrSendBouy.step1" + idbouy)
            tmrSendBouy.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRbouy, idbouy, "BOUY")
            If (tblTMRbouy.Rows.Count <> 0) Then
                WriteLog("tmrSendBouy.step2")
                tmrSendBouy.Enabled = False
                frmBuoyptr.lblstatus.ForeColor = Color.DarkGreen
                strtype = Mid(idbouy, 16, 2)
                frmBuoyptr.lblstatus.Text = GetMsgByCode_Lang("_0014", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idbouy + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog("بویه " + strtype + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idbouy + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            Else
                tmrSendBouyCounter += 1
                WriteLog("tmrSendBouyCounter" + CStr(tmrSendBouyCounter))
                tmrSendBouy.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendBouy.err " + ex.Message)
            If tblTMRbouy Is Nothing OrElse tblTMRbouy.Rows.Count = 0 Then tmrSendBouy.Enabled = True

        End Try

    End Sub


    ''' <summary>
    ''' Same polling procedure for CLIMAT with id idclimat, reporting on frmClimatptr; unlike the
    ''' others, its status shows only the id, without the two characters from position 16.
    ''' </summary>
    Private Sub tmrSendClimat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendClimat.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Try
            WriteLog("tmrSendClimat.Elapsed")
            tblTMRclimat = New DataTable()
            WriteLog("tmrSendClimat.step1" + idclimat)
            tmrSendClimat.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRclimat, idclimat, "CLIMAT")
            If (tblTMRclimat.Rows.Count <> 0) Then
                WriteLog("tmrSendClimat.step2" + CStr(tblTMRclimat.Rows.Count))


                tmrSendClimat.Enabled = False
                frmClimatptr.lblstatus.ForeColor = Color.DarkGreen
                frmClimatptr.lblstatus.Text = GetMsgByCode_Lang("_0010", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idclimat + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog("کلیما " + idclimat + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))

            Else
                tmrSendClimatCounter += 1
                WriteLog("tmrSendClimatCounter" + CStr(tmrSendClimatCounter))
                tmrSendClimat.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendClimat.err " + ex.Message)
            If tblTMRclimat Is Nothing OrElse tblTMRclimat.Rows.Count = 0 Then tmrSendClimat.Enabled = True

        End Try

    End Sub
    ''' <summary>
    ''' Same polling procedure for METARHALFHOUR with id idMetarHalf. It writes to the same
    ''' MetarFrmptr label as the METAR and SPECI handlers, so the label shows whichever hit came
    ''' last.
    ''' </summary>
    Private Sub tmrSendMetarHalf_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendMetarHalf.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype As String
        Try
            WriteLog("tmrSendMetarHalf.Elapsed")
            tblTMRmetarhalf = New DataTable()
            WriteLog("tmrSendMetarHalf.step1" + idMetarHalf)
            tmrSendMetarHalf.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRmetarhalf, idMetarHalf, "METARHALFHOUR")
            WriteLog("tmrSendMetarHalf.step2")
            If (tblTMRmetarhalf.Rows.Count <> 0) Then
                WriteLog("tmrSendMetarHalf.step3")
                MetarFrmptr.lblstatus.ForeColor = Color.DarkGreen
                strtype = Mid(idMetarHalf, 16, 2)
                MetarFrmptr.lblstatus.Text = GetMsgByCode_Lang("_0011", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idMetarHalf + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog("متارنیم ساعته " + strtype + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idMetarHalf + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                ' The timer was already switched off before the query; this keeps it off after a
                ' hit.
                tmrSendMetarHalf.Enabled = False
            Else
                tmrSendMetarhalfCounter += 1
                WriteLog("tmrSendMetarhalfCounter" + CStr(tmrSendMetarhalfCounter))
                tmrSendMetarHalf.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendMetarHalf.err " + ex.Message)
            If tblTMRmetarhalf Is Nothing OrElse tblTMRmetarhalf.Rows.Count = 0 Then tmrSendMetarHalf.Enabled = True

        End Try

    End Sub
    ''' <summary>
    ''' Same polling procedure for SPECI with id idSpeci, also reporting on MetarFrmptr.
    ''' </summary>
    Private Sub tmrSendSpeci_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendSpeci.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype As String
        Try
            WriteLog("tmrSendSpeci.Elapsed")
            tblTMRspeci = New DataTable()
            WriteLog("tmrSendSpeci.step1" + idSpeci)
            tmrSendSpeci.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRspeci, idSpeci, "SPECI")

            WriteLog("tmrSendSpeci.step2")
            If (tblTMRspeci.Rows.Count <> 0) Then
                WriteLog("tmrSendSpeci.step3" + CStr(tblTMRspeci.Rows.Count))
                tmrSendSpeci.Enabled = False
                MetarFrmptr.lblstatus.ForeColor = Color.DarkGreen
                strtype = Mid(idSpeci, 16, 2)
                MetarFrmptr.lblstatus.Text = GetMsgByCode_Lang("_0009", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idSpeci + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog(" اسپسی ساعت" + "" + strtype + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idSpeci + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            Else
                tmrSendSpeciCounter += 1
                WriteLog("tmrSendSpeciCounter" + CStr(tmrSendSpeciCounter))
                tmrSendSpeci.Enabled = True
            End If

        Catch ex As Exception
            WriteLog("tmrSendSpeci.err " + ex.Message)
            If tblTMRspeci Is Nothing OrElse tblTMRspeci.Rows.Count = 0 Then tmrSendSpeci.Enabled = True

        End Try
    End Sub
    ''' <summary>
    ''' Same polling procedure for MINMAX with id idminmax, reporting on frmMinmaxptr.
    ''' </summary>
    Private Sub tmrSendMinMax_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendMinMax.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype As String
        Try
            WriteLog("tmrSendMinMax.Elapsed")
            tblTMRminmax = New DataTable()
            WriteLog("tmrSendMinMax.step1" + idminmax)
            tmrSendMinMax.Enabled = False
            DatabaseLayer.usp_tblReports_Sent(tblTMRminmax, idminmax, "MINMAX")
            If (tblTMRminmax.Rows.Count <> 0) Then
                WriteLog("tmrSendMinMax.step2" + CStr(tblTMRminmax.Rows.Count))
                tmrSendMinMax.Enabled = False
                frmMinmaxptr.lblstatus.ForeColor = Color.DarkGreen
                strtype = Mid(idminmax, 16, 2)
                frmMinmaxptr.lblstatus.Text = GetMsgByCode_Lang("_0012", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idminmax + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                WriteLog(" کمینه بیشینه " + strtype + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idminmax + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))

            Else
                tmrSendMinMaxCounter += 1
                WriteLog("tmrSendMinMaxCounter" + CStr(tmrSendMinMaxCounter))
                tmrSendMinMax.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendMinMax.err " + ex.Message)
            If tblTMRminmax Is Nothing OrElse tblTMRminmax.Rows.Count = 0 Then tmrSendMinMax.Enabled = True

        End Try
    End Sub
    ''' <summary>
    ''' Polls for a report sent from the simple editor, whose kind comes from whichever radio button
    ''' is checked on frmSimpleEditorptr. It queries usp_tblMiscellaneous_Sent instead of the
    ''' reports table and otherwise follows the same stop-on-hit, retry-on-miss procedure.
    ''' </summary>
    Private Sub tmrSendSimpleEditor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendSimpleEditor.Elapsed
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim strtype, strtype1 As String
        Try
            WriteLog("tmrSendSimpleEditor.Elapsed")
            tblSimpleEditor = New DataTable()
            WriteLog("tmrSendSimpleEditor.step1" + idSimpleEditor)
            tmrSendSimpleEditor.Enabled = False
            strtype = ""

            ' Buttons are tested in this order and the first checked one wins; with none checked
            ' strtype stays empty and the empty kind is passed to the query.
            If frmSimpleEditorptr.rbSyn.Checked = True Then
                strtype = "SYNOP"
            ElseIf frmSimpleEditorptr.rbMet.Checked = True Then
                strtype = "METAR"
            ElseIf frmSimpleEditorptr.rbMinMax.Checked = True Then
                strtype = "MINMAX"
            ElseIf frmSimpleEditorptr.rbClimat.Checked = True Then
                strtype = "CLIMAT"
            ElseIf frmSimpleEditorptr.rbBouy.Checked = True Then
                strtype = "BOUY"
            ElseIf frmSimpleEditorptr.rbHalf.Checked = True Then
                strtype = "METARHALFHOUR"
            ElseIf frmSimpleEditorptr.rbSpeci.Checked = True Then
                strtype = "SPECI"
            End If

            DatabaseLayer.usp_tblMiscellaneous_Sent(tblSimpleEditor, idSimpleEditor, strtype)
            If (tblSimpleEditor.Rows.Count <> 0) Then
                WriteLog("tmrSendSimpleEditor.step2" + CStr(tblSimpleEditor.Rows.Count))


                tmrSendSimpleEditor.Enabled = False
                frmSimpleEditorptr.lblstatus.ForeColor = Color.DarkGreen
                ' The two characters at position 16 of the id go into strtype1, kept apart from
                ' strtype because the status text shows both the report kind and this slice.
                strtype1 = Mid(idSimpleEditor, 16, 2)
                frmSimpleEditorptr.lblstatus.Text = GetMsgByCode_Lang("_0015", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype + " " + GetMsgByCode_Lang("_0003", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + strtype1 + " " + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + " " + idSimpleEditor + " " + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                WriteLog("گزارش " + strtype + GetMsgByCode_Lang("_0003", GetRegKey("Software\Lordabex\AWS\Config", "language")) + strtype1 + GetMsgByCode_Lang("_0013", GetRegKey("Software\Lordabex\AWS\Config", "language")) + idSimpleEditor + GetMsgByCode_Lang("_0006", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            Else
                tmrSendSimpleEditorCounter += 1
                WriteLog("tmrSendSimpleEditorCounter" + CStr(tmrSendSimpleEditorCounter))
                tmrSendSimpleEditor.Enabled = True
            End If
        Catch ex As Exception
            WriteLog("tmrSendSimpleEditor.err " + ex.Message)
            If tblSimpleEditor Is Nothing OrElse tblSimpleEditor.Rows.Count = 0 Then tmrSendSimpleEditor.Enabled = True

        End Try
    End Sub
    ''' <summary>
    ''' Keeps a registry string of the form name:version|name:version and sets the entry for AppName
    ''' to ver, appending one if there is none. With "A:1|B:2", AppName "B" and ver "3", the value
    ''' becomes "A:1|B:3"; with AppName "C" it becomes "A:1|B:2|C:3". Errors, including registry
    ''' failures, are swallowed.
    ''' </summary>
    Public Sub UpdateCheckListReg(ByVal AppName As String, ByVal ver As String)
        Try
            Dim dtms As String = ""
            Dim strNewDataTime As String
            dtms = GetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg")
            If dtms <> "" Then
                Dim chafs() As String
                chafs = Split(dtms, "|")
                For i As Integer = 0 To chafs.Count - 1
                    If chafs(i) <> "" Then
                        ' String.Contains is an ordinal, case-sensitive substring test that Option
                        ' Compare Text does not affect, so AppName also matches any entry that
                        ' merely contains it, and every such entry is replaced.
                        If chafs(i).Contains(AppName) Then
                            chafs(i) = AppName + ":" + ver
                        End If
                        ' Empty segments are skipped, but the separator choice depends on i, so if
                        ' the first segment is empty the rebuilt value starts with "|".
                        If i = 0 Then
                            strNewDataTime = strNewDataTime & chafs(i)
                        Else
                            strNewDataTime = strNewDataTime + "|" + chafs(i)
                        End If
                    End If
                Next
                ' Tests the original value, not the rebuilt one, so an entry is appended only when
                ' AppName appeared nowhere in it.
                If Not dtms.Contains(AppName) Then strNewDataTime = strNewDataTime + "|" + AppName + ":" + ver
                SetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg", strNewDataTime)
            Else
                ' No stored value yet, so the list starts with this single entry.
                SetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg", AppName + ":" + ver)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' One candidate gust: the speed and direction of the reading that followed a jump, and that
    ''' reading's time.
    ''' </summary>
    Public Structure Gusty
        Public windspeed As Single
        Public winddirection As Single
        Public datetime As DateTime
    End Structure
    ''' <summary>
    ''' Finds the strongest gust between StartDate and EndDate and returns it through the ByRef
    ''' arguments. A gust is a reading whose Wind Speed is at least 5 above the previous row's; of
    ''' all such readings, the fastest is chosen. Returns 0 when one is found and 1 when none is
    ''' found or on any error, leaving the ByRef arguments unchanged in that case.
    ''' </summary>
    Public Function GenerateGusty(ByVal StartDate As String, ByVal EndDate As String, ByRef WindSpeed As Double, ByRef WindDirection As Double, ByRef datetime As DateTime
                                            ) As Long
        Try
            Dim dtW As New DataTable
            Dim lstG As New List(Of Gusty)
            Dim G As New Gusty
            DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Gusty(dtW, stWmocode, StartDate, EndDate)
            ' Stops at Count - 2 because each step compares row i with row i + 1; with fewer than
            ' two rows the loop does not run and the result is 1. Rows are compared in the order
            ' the query returns them.
            For i As Integer = 0 To dtW.Rows.Count - 2
                Try
                    ' Speeds of 3, 9, 10 and 16 give differences of 6, 1 and 6, so the rows with 9
                    ' and 16 become candidates. A row with a missing or non-numeric value throws
                    ' here and is skipped by the inner Catch.
                    If (dtW.Rows(i + 1)("Wind Speed") - dtW.Rows(i)("Wind Speed")) >= 5 Then
                        G = New Gusty
                        G.windspeed = dtW.Rows(i + 1)("Wind Speed")
                        G.winddirection = dtW.Rows(i + 1)("Wind Direction")
                        G.datetime = dtW.Rows(i + 1)("DateTimes")
                        lstG.Add(G)
                    End If
                Catch ex As Exception

                End Try

            Next
            If lstG.Count = 0 Then
                Return 1
            Else
                ' Sorts by speed, highest first, by comparing y to x. List.Sort is not stable, so
                ' when two candidates share the top speed, either one's direction and time may be
                ' returned. In the example above, 16 is chosen.
                lstG.Sort(Function(x, y) y.windspeed.CompareTo(x.windspeed))
                ' Speed and direction are rounded to one decimal place before being handed back.
                WindSpeed = Math.Round(lstG(0).windspeed, 1)
                WindDirection = Math.Round(lstG(0).winddirection, 1)
                datetime = lstG(0).datetime
                Return 0
            End If
        Catch ex As Exception
            Return 1
        End Try
    End Function


End Module
