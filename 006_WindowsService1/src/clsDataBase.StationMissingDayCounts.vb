' Runs stored procedures that return daily-table results for one station, month and year, and
' hands each result back to the caller as a DataTable. Every function follows the same path: build
' a new connection from DatabaseLayer.ConnectionString, attach a stored-procedure command to a new
' SqlDataAdapter, add month, station code and year parameters (plus a numeric value for some),
' then Fill a new DataSet and pass the named table out through the ByRef argument. The only state
' the calls share is the connection string and the class-level stWmocode used when logging errors.
' Success returns 0. Any exception is written to the text log and to the log table and returns 3,
' and the caller's table reference is left as it was.
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class clsDataBase


    Public Function usp_tblDaily_GetMaxMaxTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        ' The adapter and DataSet are local, so each call starts from an empty DataSet. The
        ' returned table belongs to that new DataSet, not to any earlier result.
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        ' No explicit Open or Close is needed, because Fill opens the closed connection for the
        ' query and closes it again afterwards.
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        ' With StoredProcedure, CommandText is read as a procedure name and the parameters below
        ' are bound by name, so each name must match one the procedure declares.
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetMaxMaxTempDay"
            ' AddWithValue infers the SQL type from the .NET value: Integer binds as int, String
            ' as nvarchar and Double as float.
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)
            cmd.Parameters.AddWithValue("@Val", val)

            Try
                ' The DataSet was created a few lines above and has no table of this name yet, so
                ' the lookup yields Nothing and Clear raises an exception. The empty Catch absorbs
                ' it, so the Fill below still runs.
                ds.Tables("usp_tblDaily_GetMaxMaxTempDay").Clear()
            Catch ex As Exception

            End Try

            ' Fill creates a table under this name in ds and loads the rows the procedure returns.
            ' A result set with no rows still produces the table, with zero rows.
            da.Fill(ds, "usp_tblDaily_GetMaxMaxTempDay")
            ' The name must match the one given to Fill, or the caller is handed Nothing instead
            ' of the data.
            tblSensors = ds.Tables("usp_tblDaily_GetMaxMaxTempDay")

        Catch ex As Exception

            ' The asterisk and three spaces separate the procedure label from the exception text
            ' in the standard-reports log line.
            WriteLogStandardReports("usp_tblDaily_GetMaxMaxTempDay*" & "   " & ex.Message)
            ' The database log row is tagged with the class-level stWmocode, not the wmocode
            ' argument. Its time is the current local time as text in year/month/day, 24-hour
            ' form.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMaxMaxTempDay" & ex.Message)

            ' The exception skips the assignment to tblSensors, so it keeps whatever the caller
            ' passed in. Callers must check for 3 before reading the table.
            Return (3)
        End Try
        Return (0)
    End Function

    Public Function usp_tblDaily_GetMaxMaxWSDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetMaxMaxWSDay"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)
            ' val is declared Double, so a whole-number value from the caller, such as 10, is
            ' still sent as float 10.0.
            cmd.Parameters.AddWithValue("@Val", val)

            Try
                ds.Tables("usp_tblDaily_GetMaxMaxWSDay").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblDaily_GetMaxMaxWSDay")
            tblSensors = ds.Tables("usp_tblDaily_GetMaxMaxWSDay")

        Catch ex As Exception

            WriteLogStandardReports("usp_tblDaily_GetMaxMaxWSDay*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMaxMaxWSDay" & ex.Message)

            Return (3)
        End Try
        ' Reaching this line means Fill succeeded and tblSensors now points at the fresh table.
        Return (0)
    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveTemp for one station, month and year. Unlike the two
    ''' functions above, it sends no extra value.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveTemp"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            ' This procedure takes its year as @YearNum. The sunshine-sum and rain-days procedures
            ' further down take @Year instead, so the two spellings cannot be swapped.
            cmd.Parameters.AddWithValue("@YearNum", Year)

            Try
                ds.Tables("usp_tblDaily_GetDaysdonotHaveTemp").Clear()
            Catch ex As Exception

            End Try

            ' Here the DataSet table shares the procedure's full name, including the usp_ prefix,
            ' and the Clear, Fill and lookup all use that same string.
            da.Fill(ds, "usp_tblDaily_GetDaysdonotHaveTemp")
            tblSensors = ds.Tables("usp_tblDaily_GetDaysdonotHaveTemp")

        Catch ex As Exception

            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHaveTemp*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveTemp" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveRain. The DataSet table and the text-log label use the
    ''' name without the usp_ prefix.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveRain(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveRain"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)

            Try
                ds.Tables("tblDaily_GetDaysdonotHaveRain").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblDaily_GetDaysdonotHaveRain")
            ' Both the Fill and this lookup use the prefix-less name; changing only one of them
            ' would hand the caller Nothing.
            tblSensors = ds.Tables("tblDaily_GetDaysdonotHaveRain")

        Catch ex As Exception

            ' The two logs label this call differently: the text log uses the table name and the
            ' database log uses the full procedure name. A search across both logs needs both
            ' forms.
            WriteLogStandardReports("tblDaily_GetDaysdonotHaveRain*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveRain" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    Public Function GettblDaily_GetDaysdonotHaveMinTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveMinTemp"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)

            Try
                ds.Tables("tblDaily_GetDaysdonotHaveMinTemp").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblDaily_GetDaysdonotHaveMinTemp")
            tblSensors = ds.Tables("tblDaily_GetDaysdonotHaveMinTemp")

        Catch ex As Exception

            WriteLogStandardReports("tblDaily_GetDaysdonotHaveMinTemp*" & "   " & ex.Message)
            ' The database log message joins the procedure name directly to the exception text,
            ' with no separator.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveMinTemp" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Maximum-temperature version of the function above; only the procedure name and the DataSet
    ''' table name differ.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveMaxTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveMaxTemp"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)

            Try
                ds.Tables("tblDaily_GetDaysdonotHaveMaxTemp").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblDaily_GetDaysdonotHaveMaxTemp")
            tblSensors = ds.Tables("tblDaily_GetDaysdonotHaveMaxTemp")

        Catch ex As Exception

            WriteLogStandardReports("tblDaily_GetDaysdonotHaveMaxTemp*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveMaxTemp" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveVAperPressure with the same three parameters as the other
    ''' day-list queries.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveVAperPressure(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveVAperPressure"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)
            Try
                ds.Tables("tblDaily_GetDaysdonotHaveVAperPressure").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblDaily_GetDaysdonotHaveVAperPressure")
            ' The table comes back under the name without the usp_ prefix, matching the Fill
            ' above.
            tblSensors = ds.Tables("tblDaily_GetDaysdonotHaveVAperPressure")

        Catch ex As Exception

            WriteLogStandardReports("tblDaily_GetDaysdonotHaveVAperPressure*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveVAperPressure" & ex.Message)
            Return (3)
        End Try
        Return (0)
    End Function

    Public Function tbldaily_SunShine_SUM_Month(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tbldaily_SunShine_SUM_Month"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            ' @Year must be spelled as this procedure declares it. SQL Server rejects a parameter
            ' name the procedure does not declare, which would land in the Catch and return 3.
            cmd.Parameters.AddWithValue("@Year", Year)


            Try
                ds.Tables("tbldaily_SunShine_SUM_Month").Clear()
            Catch ex As Exception

            End Try

            ' The result is stored under tbldaily_SunShine_SUM_Month, and the lookup below must
            ' use the same string.
            da.Fill(ds, "tbldaily_SunShine_SUM_Month")
            tblSensors = ds.Tables("tbldaily_SunShine_SUM_Month")

        Catch ex As Exception

            WriteLogStandardReports("tbldaily_SunShine_SUM_Month*" & "   " & ex.Message)
            ' The database log label keeps the usp_ prefix, while the text log above uses the
            ' shorter table name.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tbldaily_SunShine_SUM_Month" & ex.Message)
            Return (3)
        End Try
        Return (0)
    End Function

    ''GetDaysdonotHaveSunShine

    Public Function GettblDaily_GetDaysdonotHaveSunShine(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        ' Sunshine counterpart of the other day-list queries: it uses the same month, station code
        ' and @YearNum parameters, and stores the result in ds under GetDaysdonotHaveSunShine, a
        ' name without both the usp_ and tblDaily_ parts.
        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveSunShine"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)
            Try
                ds.Tables("GetDaysdonotHaveSunShine").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "GetDaysdonotHaveSunShine")
            tblSensors = ds.Tables("GetDaysdonotHaveSunShine")

        Catch ex As Exception

            ' The text log is labelled with the short table name, so entries from this call appear
            ' as GetDaysdonotHaveSunShine rather than under the procedure name.
            WriteLogStandardReports("GetDaysdonotHaveSunShine*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveSunShine" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHavePressure. It follows the same parameter and naming pattern
    ''' as the rain, temperature and vapour-pressure queries.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHavePressure(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetDaysdonotHavePressure"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)


            Try
                ds.Tables("tblDaily_GetDaysdonotHavePressure").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblDaily_GetDaysdonotHavePressure")
            ' On success tblSensors refers to the table owned by this call's DataSet, and the
            ' function returns 0 below.
            tblSensors = ds.Tables("tblDaily_GetDaysdonotHavePressure")


        Catch ex As Exception

            WriteLogStandardReports("tblDaily_GetDaysdonotHavePressure*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHavePressure" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    Public Function GettblDaily_GetRainDays(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetRainDays"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            ' Unlike GetRainDaysBYValue below, which sends @YearNum, this procedure expects @Year.
            cmd.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("tblDaily_GetRainDays").Clear()
            Catch ex As Exception

            End Try

            ' The result is stored under tblDaily_GetRainDays, and the assignment below reads it
            ' back by that exact name.
            da.Fill(ds, "tblDaily_GetRainDays")
            tblSensors = ds.Tables("tblDaily_GetRainDays")

        Catch ex As Exception

            WriteLogStandardReports("tblDaily_GetRainDays*" & "   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetRainDays" & ex.Message)

            Return (3)
        End Try
        Return (0)
    End Function

    Public Function GettblDaily_GetRainDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal rainval As Double)

        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet

        cn = New SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetRainDaysBYValue"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@YearNum", Year)
            ' rainval is a Double and is therefore bound as float. An integer value such as 5
            ' arrives as 5.0.
            cmd.Parameters.AddWithValue("@RainVal", rainval)

            Try
                ds.Tables("tblDaily_GetRainDaysBYValue").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblDaily_GetRainDaysBYValue")
            tblSensors = ds.Tables("tblDaily_GetRainDaysBYValue")

        Catch ex As Exception

            WriteLogStandardReports("tblDaily_GetRainDaysBYValue*" & "   " & ex.Message)
            ' A failure here is recorded under the class-level stWmocode, whatever station code
            ' was passed in wmocode.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetRainDaysBYValue" & ex.Message)

            Return (3)
        End Try
        ' Only the Try path reaches here, so a 0 result guarantees Fill completed and tblSensors
        ' was replaced.
        Return (0)
    End Function


End Class
