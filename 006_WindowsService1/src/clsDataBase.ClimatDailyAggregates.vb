' Wraps a set of stored procedures over daily climate records and sensor inserts for one station
' code. Every read method follows the same path: it builds a stored-procedure command on a new,
' unopened connection, binds the station code with month and/or year and sometimes a threshold,
' fills a new DataSet, and hands the resulting table back through the ByRef argument, returning 0
' on success or 3 on any exception. The two insert methods open their own connection, run a
' non-query and log failures instead of throwing. The methods share no state beyond the connection
' string (from m_Connection or DatabaseLayer.ConnectionString) and the stWmocode value used when
' logging. Each call builds its own objects, so the methods can be called in any order.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

#Region "tblDaily_YearReport"

    ''' <summary>
    ''' Returns the yearly daily report for one station through tblSensors. If anything throws,
    ''' tblSensors keeps whatever the caller passed in, because it is only assigned after Fill
    ''' succeeds.
    ''' </summary>
    Public Function tblDaily_YearReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal YearNum As Integer)
        Dim oSQLCommand As New SqlCommand
        Dim oSQLConnection As SqlConnection
        Dim oSQLDataAdapter As New SqlDataAdapter
        oSQLConnection = New SqlConnection
        Dim ods As New DataSet

        ' Only the connection string is copied from m_Connection, so this call works on its own
        ' SqlConnection. The connection is never opened here because SqlDataAdapter.Fill opens a
        ' closed connection and closes it again when done.
        oSQLConnection.ConnectionString = m_Connection.ConnectionString
        oSQLCommand.Connection = oSQLConnection
        ' With StoredProcedure, SqlClient sends parameters by name, so their order does not matter
        ' but each name must match one the procedure declares. This procedure takes @YearNum, not
        ' @Year.
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_YearReport"
            oSQLCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            oSQLCommand.Parameters.AddWithValue("@YearNum", YearNum)
            Try
                ' The DataSet was just created, and any exception from clearing the table is
                ' swallowed so that the fill below always runs.
                ods.Tables("tblSamplings_YearReport").Clear()
            Catch ex As Exception
            End Try
            ' Fill creates a table with this name from the first result set. Any further result
            ' sets would be added as tables with a numeric suffix on this name and would not be
            ' returned.
            oSQLDataAdapter.Fill(ods, "tblSamplings_YearReport")
            tblSensors = ods.Tables("tblSamplings_YearReport")
        Catch ex As Exception
            ' The "/" in the timestamp format is replaced by the current culture's date separator.
            ' The procedure name and ex.Message are joined with no separator, so a message
            ' "Timeout expired." is logged as "usp_tblDaily_YearReportTimeout expired.". The log
            ' row is tagged with stWmocode, not with the WMOCode argument.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_YearReport" & ex.Message)
            ' The function has no declared return type, so 3 and 0 come back boxed as Object.
            ' Callers compare against these two codes.
            Return 3
        End Try

        Return 0
    End Function

#End Region

#Region "tblDailyMonthlyReport"
    Public Function tblDailyMonthlyReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim oSQLCommand As New SqlCommand
        Dim oSQLConnection As SqlConnection
        Dim oSQLDataAdapter As New SqlDataAdapter
        oSQLConnection = New SqlConnection
        Dim ods As New DataSet

        oSQLConnection.ConnectionString = m_Connection.ConnectionString
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_GetMonthlyReport"
            oSQLCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            oSQLCommand.Parameters.AddWithValue("@Month", MonthNum)
            oSQLCommand.Parameters.AddWithValue("@Year", year)

            ' Writes a trace line before the query runs. For station "40754" and month 3, the line
            ' starts "usp_tblDaily_GetMonthlyReport   40754  3", followed by two spaces and the
            ' year.
            WriteLogStandardReports("usp_tblDaily_GetMonthlyReport   " & WMOCode & "  " & MonthNum & "  " & year)

            Try
                ods.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "tblSamplings_DateTime_Monthly")
            tblSensors = ods.Tables("tblSamplings_DateTime_Monthly")
        Catch ex As Exception
            ' Unlike most read methods below, the catch logs only to the database, not to
            ' WriteLogStandardReports.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMonthlyReport" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "usp_tblFRCs_Insert_For_Station_Sonati"
    ''' <summary>
    ''' Inserts one value for a sensor alias at a timestamp. No Return statement is reached on
    ''' either path, so the declared Long result is always 0, and a failed insert can only be seen
    ''' in the log. The ByRef arguments are read but never changed.
    ''' </summary>
    Public Function usp_tblFRCs_Insert_For_Station_Sonati(ByRef WMOCode As Long, ByRef FRCDateTime As DateTime, ByRef Value As Double, ByRef SensorAliasName As String) As Long
        Dim oSQLConnection As New SqlConnection
        Try
            Dim oSQLCommand As New SqlCommand

            oSQLConnection.ConnectionString = m_Connection.ConnectionString
            oSQLCommand.Connection = oSQLConnection

            ' This method opens the connection itself because ExecuteNonQuery, unlike Fill,
            ' requires an open connection.
            oSQLConnection.Open()
            oSQLCommand.CommandType = CommandType.StoredProcedure
            oSQLCommand.CommandText = "usp_tblFRCs_Insert_For_Station_Sonati"
            ' AddWithValue infers the SQL type from the .NET type: Long becomes bigint, DateTime
            ' datetime, Double float and String nvarchar.
            oSQLCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            oSQLCommand.Parameters.AddWithValue("@FRCDateTime", FRCDateTime)
            oSQLCommand.Parameters.AddWithValue("@Value", Value)
            oSQLCommand.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
            oSQLCommand.ExecuteNonQuery()
            ' The connection is closed both here and in Finally. Closing an already closed
            ' SqlConnection has no effect, and Finally still closes it when Open or
            ' ExecuteNonQuery throws.
            oSQLConnection.Close()
        Catch ex As Exception
            ' The exception is logged and not rethrown, so callers continue as if the insert
            ' succeeded.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRCs_Insert_For_Station_Sonati" & ex.Message)
        Finally
            oSQLConnection.Close()
        End Try
    End Function
#End Region

#Region "usp_tblSamplings_Insert_For_Station_Sonati"
    Public Function usp_tblSamplings_Insert_For_Station_Sonati(ByRef WMOCode As Long, ByRef SampleDateTime As DateTime, ByRef Value As Double, ByRef SensorAliasName As String) As Long
        Dim oSQLConnection As New SqlConnection
        Try
            Dim oSQLCommand As New SqlCommand

            oSQLConnection.ConnectionString = m_Connection.ConnectionString
            oSQLCommand.Connection = oSQLConnection

            oSQLConnection.Open()
            oSQLCommand.CommandType = CommandType.StoredProcedure
            oSQLCommand.CommandText = "usp_tblSamplings_Insert_For_Station_Sonati"
            oSQLCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            oSQLCommand.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
            oSQLCommand.Parameters.AddWithValue("@Value", Value)
            oSQLCommand.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
            oSQLCommand.ExecuteNonQuery()
            oSQLConnection.Close()
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_Insert_For_Station_Sonati" & ex.Message)
        Finally
            oSQLConnection.Close()
        End Try
    End Function
#End Region

#Region "usp_GettblDaily_Rains"
    ''' <summary>
    ''' Returns the month's rain rows for one station through tblSensors. From here on, the read
    ''' methods take their connection string from DatabaseLayer.ConnectionString instead of
    ''' m_Connection.
    ''' </summary>
    Public Function usp_GettblDaily_Rains(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand

        Try
            oSQLCommand.CommandText = "usp_GettblDaily_Rains"
            ' The station code goes in as the lowercase name @wmocode. It is a String here, sent
            ' as nvarchar, whereas the insert methods send it as a Long.
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ods.Tables("usp_GettblDaily_Rains").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_GettblDaily_Rains")
            tblSensors = ods.Tables("usp_GettblDaily_Rains")
        Catch ex As Exception
            ' Failures are recorded twice: in the local report log, marked with "*" and three
            ' spaces, and as a database log row.
            WriteLogStandardReports("usp_GettblDaily_Rains*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GettblDaily_Rains" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "usp_GettblDaily_Rains24"
    ''' <summary>
    ''' Same flow and parameters as usp_GettblDaily_Rains, but it calls the 24 procedure and the
    ''' result table takes that name.
    ''' </summary>
    Public Function usp_GettblDaily_Rains24(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_GettblDaily_Rains24"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ods.Tables("usp_GettblDaily_Rains24").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_GettblDaily_Rains24")
            tblSensors = ods.Tables("usp_GettblDaily_Rains24")
        Catch ex As Exception
            WriteLogStandardReports("usp_GettblDaily_Rains24*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GettblDaily_Rains24" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "usp_tblDaily_AVG_Climat"
    ''' <summary>
    ''' Returns the month's averaged climate rows for one station through tblSensors. It uses the
    ''' same three parameters as the rain queries.
    ''' </summary>
    Public Function usp_tblDaily_AVG_Climat(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_AVG_Climat"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ods.Tables("usp_tblDaily_AVG_Climat").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_AVG_Climat")
            tblSensors = ods.Tables("usp_tblDaily_AVG_Climat")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_AVG_Climat*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_AVG_Climat" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "usp_tblDaily_GetMaxRainDay"
    Public Function usp_tblDaily_GetMaxRainDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_GetMaxRainDay"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@YearNum", Year)
            ' A Double is sent as SQL float, so the procedure compares the threshold against its
            ' data with that precision.
            oSQLCommand.Parameters.AddWithValue("@Val", val)

            Try
                ods.Tables("usp_tblDaily_GetMaxRainDay").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_GetMaxRainDay")
            tblSensors = ods.Tables("usp_tblDaily_GetMaxRainDay")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetMaxRainDay*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMaxRainDay" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "usp_tblDaily_GetMaxAvgTempDay"
    Public Function usp_tblDaily_GetMaxAvgTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_GetMaxAvgTempDay"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@YearNum", Year)
            oSQLCommand.Parameters.AddWithValue("@Val", val)

            Try
                ods.Tables("usp_tblDaily_GetMaxAvgTempDay").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_GetMaxAvgTempDay")
            tblSensors = ods.Tables("usp_tblDaily_GetMaxAvgTempDay")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetMaxAvgTempDay*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMaxAvgTempDay" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "GettblDaily_AVG_Climat_MoreDay"
    Public Function GettblDaily_AVG_Climat_MoreDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal ParameterName As String, ByVal val As Double)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_AVG_Climat_MoreDay"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@Year", Year)
            oSQLCommand.Parameters.AddWithValue("@Val", val)
            ' ParameterName is sent as an nvarchar value, not spliced into SQL text. Which column
            ' it selects is up to the procedure.
            oSQLCommand.Parameters.AddWithValue("@ParameterName", ParameterName)
            Try
                ods.Tables("usp_tblDaily_AVG_Climat_MoreDay").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_AVG_Climat_MoreDay")
            tblSensors = ods.Tables("usp_tblDaily_AVG_Climat_MoreDay")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_AVG_Climat_MoreDay*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_AVG_Climat_MoreDay" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
#End Region

#Region "usp_tblDaily_AVG_Climat_MoreDay_count"
    ''' <summary>
    ''' Takes the same five arguments as GettblDaily_AVG_Climat_MoreDay but calls the _count
    ''' procedure. Its table is returned through tblSensors.
    ''' </summary>
    Public Function usp_tblDaily_AVG_Climat_MoreDay_count(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal ParameterName As String, ByVal val As Double)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_AVG_Climat_MoreDay_count"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@Year", Year)
            oSQLCommand.Parameters.AddWithValue("@Val", val)
            oSQLCommand.Parameters.AddWithValue("@ParameterName", ParameterName)
            Try
                ods.Tables("usp_tblDaily_AVG_Climat_MoreDay").Clear()
            Catch ex As Exception
            End Try
            ' The filled and returned table is named with the _count suffix, matching the
            ' procedure name.
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_AVG_Climat_MoreDay_count")
            tblSensors = ods.Tables("usp_tblDaily_AVG_Climat_MoreDay_count")
        Catch ex As Exception
            ' Both log lines carry the _count name, so they can be told apart from
            ' GettblDaily_AVG_Climat_MoreDay failures.
            WriteLogStandardReports("usp_tblDaily_AVG_Climat_MoreDay_count*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_AVG_Climat_MoreDay_count" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
#End Region

#Region "usp_tblDaily_GetMinAvgTempDay"
    Public Function usp_tblDaily_GetMinAvgTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_GetMinAvgTempDay"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@YearNum", Year)
            oSQLCommand.Parameters.AddWithValue("@Val", val)

            Try
                ods.Tables("usp_tblDaily_GetMinAvgTempDay").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_GetMinAvgTempDay")
            tblSensors = ods.Tables("usp_tblDaily_GetMinAvgTempDay")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetMinAvgTempDay*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMinAvgTempDay" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
#End Region

#Region "usp_tblDaily_GetMinMinTempDay"
    ''' <summary>
    ''' Last of the threshold queries. It binds the same four parameters and returns the
    ''' minimum-temperature procedure's rows through tblSensors.
    ''' </summary>
    Public Function usp_tblDaily_GetMinMinTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double)
        Dim oSQLDataAdapter As New SqlDataAdapter
        Dim ods As New DataSet
        Dim oSQLConnection As New SqlConnection
        oSQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim oSQLCommand As New SqlCommand
        oSQLCommand.Connection = oSQLConnection
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLDataAdapter.SelectCommand = oSQLCommand
        Try
            oSQLCommand.CommandText = "usp_tblDaily_GetMinMinTempDay"
            oSQLCommand.Parameters.AddWithValue("@Month", month)
            oSQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            oSQLCommand.Parameters.AddWithValue("@YearNum", Year)
            oSQLCommand.Parameters.AddWithValue("@Val", val)

            Try
                ods.Tables("usp_tblDaily_GetMinMinTempDay").Clear()
            Catch ex As Exception
            End Try
            oSQLDataAdapter.Fill(ods, "usp_tblDaily_GetMinMinTempDay")
            tblSensors = ods.Tables("usp_tblDaily_GetMinMinTempDay")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetMinMinTempDay*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMinMinTempDay" & ex.Message)
            ' As in every read method, 3 signals failure and tblSensors is left as the caller
            ' passed it.
            Return 3
        End Try

        Return 0
    End Function
#End Region

End Class
