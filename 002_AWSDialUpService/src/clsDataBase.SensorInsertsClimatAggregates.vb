' Wraps stored procedures in a SQL Server station database: a station-ID lookup by WMO code,
' single-row inserts and updates for sensor links, formulas and per-station readings, and a set of
' monthly report queries. Every method builds its own SqlConnection and a StoredProcedure
' SqlCommand, and binds its arguments with AddWithValue. Writes run ExecuteNonQuery and close the
' connection in a Finally. Report queries hand the command to a SqlDataAdapter, whose Fill opens
' and closes the still-closed connection itself. Connection strings come from three places: a
' registry value, m_Connection and DatabaseLayer. Report methods return 3 after WriteLog on
' failure, the formula methods log and swallow errors, and the rest let exceptions reach the
' caller.
Imports System.Data.SqlClient

Partial Public Class clsDataBase
    ''' <summary>
    ''' Returns the StationID column of the first row that usp_tblStations_SelectRowByWMOCode yields
    ''' for the code. It returns 0 when no row comes back or the value cannot become a Long.
    ''' Failures to connect or to run the query are not caught here and propagate to the caller.
    ''' </summary>
    Public Function GetStationIDBYWMOCode(ByVal WMOCode As String) As Long
        Dim SqlCommand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim MySqlDataAdapter As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        GetStationIDBYWMOCode = 0
        sqlConnection = New SqlClient.SqlConnection
        SqlCommand = New SqlClient.SqlCommand()
        ' The connection string is read from the registry through GetRegKey on every call, not
        ' from m_Connection or DatabaseLayer as in the other methods of this class.
        sqlConnection.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        SqlCommand.Connection = sqlConnection
        ' Open sits before the Try, so a failed open throws straight out. Once the connection is
        ' open, the Finally below closes it whether Fill succeeds or not.
        sqlConnection.Open()
        SqlCommand.CommandType = CommandType.StoredProcedure
        SqlCommand.CommandText = "usp_tblStations_SelectRowByWMOCode"
        ds = New DataSet
        MySqlDataAdapter = New SqlClient.SqlDataAdapter
        MySqlDataAdapter.SelectCommand = SqlCommand
        SqlCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
        Try
            Call MySqlDataAdapter.Fill(ds, "tblStation")
        Finally
            sqlConnection.Close()
        End Try
        ' This step is kept apart from the fill so that an empty result becomes 0 instead of an
        ' exception. With no rows, Rows(0) throws and the Catch sets 0, and a DBNull StationID
        ' fails the Long conversion the same way.
        Try
            GetStationIDBYWMOCode = ds.Tables(0).Rows(0).Item("StationID")
        Catch ex As Exception
            GetStationIDBYWMOCode = 0
        End Try
    End Function
    ''' <summary>
    ''' Inserts one sensor-to-logger-module link built from the last row of tblSensor, and earlier
    ''' rows are not read. The function returns 0 when the insert succeeds, since nothing assigns
    ''' its result. Any database error propagates after the Finally has closed the connection.
    ''' </summary>
    Public Function tblJoinSensorType_LoggerModuleInsert(ByRef tblSensor As DataTable, ByRef InsertID As Long) As Long
        Dim SqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        Dim Lastrows As Integer
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        SqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        SqlCommand.CommandType = CommandType.StoredProcedure
        ' This is the index of the final row: with 3 rows, Lastrows is 2, so only Rows(2) is read.
        ' An empty table gives -1, and the first Rows(-1) access throws before the insert runs.
        Lastrows = tblSensor.Rows.Count - 1
        SqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Insert"
        SqlCommand.Parameters.AddWithValue("@ChannelName", tblSensor.Rows(Lastrows)("ChannelName"))
        ' The row is read under the column key SenaliasName, so the caller's table must carry a
        ' column with exactly that name, even though the parameter is @SensorAliasName.
        SqlCommand.Parameters.AddWithValue("@SensorAliasName", tblSensor.Rows(Lastrows)("SenaliasName"))
        ' New links are always stored with IsSendingAlarm set to False, whatever the row contains.
        SqlCommand.Parameters.AddWithValue("@IsSendingAlarm", False)
        ' The stored value must pass through Convert.ToDateTime, so a Date or a parseable date
        ' string works. Any other value throws here, before the command runs.
        SqlCommand.Parameters.AddWithValue("@LastValueUpdatedDateTime", Convert.ToDateTime(tblSensor.Rows(Lastrows)("LastValueUpdatedDateTime")))
        SqlCommand.Parameters.AddWithValue("@FK_SensorTypeID", tblSensor.Rows(Lastrows)("FK_SensorTypeID"))
        SqlCommand.Parameters.AddWithValue("@FK_LoggerModuleID", tblSensor.Rows(Lastrows)("FK_LoggerModuleID"))
        SqlCommand.Parameters.AddWithValue("@SensorValue", tblSensor.Rows(Lastrows)("value"))
        ' The Finally closes the connection even when the insert throws.
        Try
            SqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Function


    ''' <summary>
    ''' Inserts one FRC reading for the station with the given WMO code. The arguments are ByRef but
    ''' never reassigned. The result is 0 on success, and exceptions propagate once the Finally has
    ''' closed the connection.
    ''' </summary>
    Public Function usp_tblFRCs_Insert_For_Station_Sonati(ByRef WMOCode As Long, ByRef FRCDateTime As Date, ByRef Value As Double, ByRef SensorAliasName As String) As Long
        Dim SqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        SqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        SqlCommand.CommandType = CommandType.StoredProcedure
        SqlCommand.CommandText = "usp_tblFRCs_Insert_For_Station_Sonati"
        ' AddWithValue infers the SQL type from the .NET type, so WMOCode is sent as bigint, Value
        ' as float and FRCDateTime as datetime. Changing an argument's declared type changes what
        ' the procedure receives.
        SqlCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
        SqlCommand.Parameters.AddWithValue("@FRCDateTime", FRCDateTime)
        SqlCommand.Parameters.AddWithValue("@Value", Value)
        SqlCommand.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
        Try
            SqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Function
    Public Function usp_tblSamplings_Insert_For_Station_Sonati(ByRef WMOCode As Long, ByRef SampleDateTime As Date, ByRef Value As Double, ByRef SensorAliasName As String) As String
        Dim SqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        SqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        SqlCommand.CommandType = CommandType.StoredProcedure
        SqlCommand.CommandText = "usp_tblSamplings_Insert_For_Station_Sonati"
        SqlCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
        SqlCommand.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
        SqlCommand.Parameters.AddWithValue("@Value", Value)
        SqlCommand.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
        Try
            SqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Adds a formula and unit under an alias name. The outer Try catches errors from opening and
    ''' from execution alike, logs them with the method name as prefix, and returns 0, the same
    ''' value as on success.
    ''' </summary>
    Public Function tblFormula_Insert(ByVal AliasName As String, ByVal Formula As String, ByVal unit As String) As Long
        Try

            Dim SqlCommand As New SqlClient.SqlCommand
            Dim sqlConnection As New SqlClient.SqlConnection
            sqlConnection.ConnectionString = m_Connection.ConnectionString
            SqlCommand.Connection = sqlConnection
            sqlConnection.Open()
            SqlCommand.CommandType = CommandType.StoredProcedure
            SqlCommand.CommandText = "usp_tblFormula_Insert"
            SqlCommand.Parameters.AddWithValue("@AliasName", AliasName)
            SqlCommand.Parameters.AddWithValue("@Formula", Formula)
            SqlCommand.Parameters.AddWithValue("@unit", unit)
            Try
                SqlCommand.ExecuteNonQuery()
            Finally
                sqlConnection.Close()
            End Try
        Catch ex As Exception
            ' The method name and the message are joined with no separator: "tblFormula_Insert" +
            ' "Timeout expired." logs "tblFormula_InsertTimeout expired.".
            WriteLog("tblFormula_Insert" + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Changes the formula and unit of the sensor link with this ID. Any exception is logged and
    ''' not passed on.
    ''' </summary>
    Public Function tblFormula_Update(ByVal JoinSensorType_LoggerModuleID As Long, ByVal Formula As String, ByVal unit As String) As Long
        ' As in the insert, the result is 0 in every case, so only the log shows whether the
        ' update failed.
        Try
            Dim SqlCommand As New SqlClient.SqlCommand
            Dim sqlConnection As New SqlClient.SqlConnection
            sqlConnection.ConnectionString = m_Connection.ConnectionString
            SqlCommand.Connection = sqlConnection
            sqlConnection.Open()
            SqlCommand.CommandType = CommandType.StoredProcedure
            SqlCommand.CommandText = "usp_tblFormula_Update"
            SqlCommand.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", JoinSensorType_LoggerModuleID)
            SqlCommand.Parameters.AddWithValue("@Formula", Formula)
            SqlCommand.Parameters.AddWithValue("@unit", unit)
            Try
                SqlCommand.ExecuteNonQuery()
            Finally
                sqlConnection.Close()
            End Try
        Catch ex As Exception
            WriteLog("tblFormula_Update" + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Fetches active alarm definitions matching an alarm name, WMO code and definition ID into
    ''' tblSensors. No return type is declared, so the result is an Object holding 0 on success, or
    ''' 3 after the error is logged.
    ''' </summary>
    Public Function tblAlarmDefinations_Select_4Active(ByRef tblSensors As DataTable, AlarmName As String, wmocode As String, FK_AlarmDefinationID As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        ' Unlike the write methods, the report queries take their connection string from
        ' DatabaseLayer.ConnectionString.
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection for
        ' the query and closes it again afterwards, so no Finally is needed.
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblAlarmDefinations_Select_4Active"
            MySQLCommand.Parameters.AddWithValue("@AlarmName", AlarmName)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@FK_AlarmDefinationID", FK_AlarmDefinationID)
            Try
                ds.Tables("tblAlarmDefinations_Select_4Active").Clear()
            Catch ex As Exception

            End Try

            ' Fill creates a table under the given name in the new DataSet. If Fill throws,
            ' tblSensors keeps whatever it held before, and 3 is returned.
            Call MySqlDataAdapter.Fill(ds, "tblAlarmDefinations_Select_4Active")
            ' ByRef lets this assignment replace the caller's DataTable reference with the new
            ' table, rather than refill the table the caller passed in.
            tblSensors = ds.Tables("tblAlarmDefinations_Select_4Active")
        Catch ex As Exception
            WriteLog("tblAlarmDefinations_Select_4Active*   " + ex.Message)
            ' 3 is the failure code shared by every report query in this class. The 0 below means
            ' the table was filled, possibly with no rows.
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Returns monthly report rows for one station, month and year through tblSensors, with the
    ''' same 0 or 3 result and the same logging as the alarm query above.
    ''' </summary>
    Public Function tblDaily_GetMonthlyReport(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            ' No range check happens here, so a month of 13 or a negative year is sent unchanged
            ' to the procedure under @Month and @Year.
            MySQLCommand.CommandText = "usp_tblDaily_GetMonthlyReport"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("tblDaily_GetMonthlyReport").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "tblDaily_GetMonthlyReport")
            tblSensors = ds.Tables("tblDaily_GetMonthlyReport")
        Catch ex As Exception
            WriteLog("tblDaily_GetMonthlyReport*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' The method name differs from the procedure it runs, usp_tblDaily_AVG_Synop. The result table
    ''' and the log entry use the table name tblDaily_AVG_Synop.
    ''' </summary>
    Public Function GettblDaily_AVG_Synop(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblDaily_AVG_Synop"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("tblDaily_AVG_Synop").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "tblDaily_AVG_Synop")
            tblSensors = ds.Tables("tblDaily_AVG_Synop")
        Catch ex As Exception
            WriteLog("tblDaily_AVG_Synop*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Runs usp_GettblDaily_Rains for one station, month and year. The flow is the same as in the
    ''' other report methods, and the DataSet table is named after the procedure.
    ''' </summary>
    Public Function usp_GettblDaily_Rains(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_GettblDaily_Rains"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("usp_GettblDaily_Rains").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_GettblDaily_Rains")
            tblSensors = ds.Tables("usp_GettblDaily_Rains")
        Catch ex As Exception
            WriteLog("usp_GettblDaily_Rains*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Runs usp_GettblDaily_Rains_yesterday with the same three arguments as the other rain
    ''' queries. It differs from them only in the timeout set below.
    ''' </summary>
    Public Function usp_GettblDaily_Rains_yesterday(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        ' A CommandTimeout of 0 lets this query run with no time limit. It is the only command in
        ' this class that changes the 30-second default, so a slow procedure here blocks the
        ' caller instead of failing with a timeout that would be logged as 3.
        MySQLCommand.CommandTimeout = 0
        Try
            MySQLCommand.CommandText = "usp_GettblDaily_Rains_yesterday"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("usp_GettblDaily_Rains_yesterday").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_GettblDaily_Rains_yesterday")
            tblSensors = ds.Tables("usp_GettblDaily_Rains_yesterday")
        Catch ex As Exception
            WriteLog("usp_GettblDaily_Rains_yesterday*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Runs usp_GettblDaily_Rains24 with month, station and year, under the default command
    ''' timeout.
    ''' </summary>
    Public Function usp_GettblDaily_Rains24(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_GettblDaily_Rains24"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("usp_GettblDaily_Rains24").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_GettblDaily_Rains24")
            tblSensors = ds.Tables("usp_GettblDaily_Rains24")
        Catch ex As Exception
            WriteLog("usp_GettblDaily_Rains24*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Runs usp_tblDaily_AVG_Climat for one station, month and year. The table, the log prefix and
    ''' the procedure all share that one name.
    ''' </summary>
    Public Function usp_tblDaily_AVG_Climat(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblDaily_AVG_Climat"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)

            Try
                ds.Tables("usp_tblDaily_AVG_Climat").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_tblDaily_AVG_Climat")
            tblSensors = ds.Tables("usp_tblDaily_AVG_Climat")
        Catch ex As Exception
            WriteLog("usp_tblDaily_AVG_Climat*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    Public Function usp_tblDaily_GetMaxRainDay(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, val As Double)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblDaily_GetMaxRainDay"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            ' This procedure and the next take the year as @YearNum, not @Year. SqlClient binds
            ' stored-procedure parameters by name, so the name must match the procedure's
            ' declaration exactly, while the order of the Add calls does not matter.
            MySQLCommand.Parameters.AddWithValue("@YearNum", Year)
            MySQLCommand.Parameters.AddWithValue("@Val", val)

            Try
                ds.Tables("usp_tblDaily_GetMaxRainDay").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_tblDaily_GetMaxRainDay")
            tblSensors = ds.Tables("usp_tblDaily_GetMaxRainDay")
        Catch ex As Exception
            WriteLog("usp_tblDaily_GetMaxRainDay*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Same arguments and flow as the rain-day query, but it runs usp_tblDaily_GetMaxAvgTempDay.
    ''' </summary>
    Public Function usp_tblDaily_GetMaxAvgTempDay(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, val As Double)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblDaily_GetMaxAvgTempDay"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@YearNum", Year)
            MySQLCommand.Parameters.AddWithValue("@Val", val)
            Try
                ds.Tables("usp_tblDaily_GetMaxAvgTempDay").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_tblDaily_GetMaxAvgTempDay")
            tblSensors = ds.Tables("usp_tblDaily_GetMaxAvgTempDay")
        Catch ex As Exception
            WriteLog("usp_tblDaily_GetMaxAvgTempDay*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    Public Function GettblDaily_AVG_Climat_MoreDay(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, ParameterName As String, val As Double)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblDaily_AVG_Climat_MoreDay"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)
            MySQLCommand.Parameters.AddWithValue("@Val", val)
            ' @ParameterName is added after @Val. Because binding is by name, this order need not
            ' match the procedure's parameter order.
            MySQLCommand.Parameters.AddWithValue("@ParameterName", ParameterName)
            Try
                ds.Tables("usp_tblDaily_AVG_Climat_MoreDay").Clear()
            Catch ex As Exception

            End Try

            Call MySqlDataAdapter.Fill(ds, "usp_tblDaily_AVG_Climat_MoreDay")
            tblSensors = ds.Tables("usp_tblDaily_AVG_Climat_MoreDay")
        Catch ex As Exception
            WriteLog("usp_tblDaily_AVG_Climat_MoreDay*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Takes the same arguments as GettblDaily_AVG_Climat_MoreDay but calls the _count procedure,
    ''' and returns its rows through tblSensors with the same 0 or 3 result.
    ''' </summary>
    Public Function usp_tblDaily_AVG_Climat_MoreDay_count(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, ParameterName As String, val As Double)
        Dim MySqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim MySQLCommand As SqlClient.SqlCommand
        Dim MySQLConnection As SqlClient.SqlConnection
        MySQLConnection = New SqlClient.SqlConnection
        MySQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        MySQLCommand = New SqlClient.SqlCommand
        MySQLCommand.Connection = MySQLConnection
        MySQLCommand.CommandType = CommandType.StoredProcedure
        MySqlDataAdapter.SelectCommand = MySQLCommand
        Try
            MySQLCommand.CommandText = "usp_tblDaily_AVG_Climat_MoreDay_count"
            MySQLCommand.Parameters.AddWithValue("@Month", month)
            MySQLCommand.Parameters.AddWithValue("@wmocode", wmocode)
            MySQLCommand.Parameters.AddWithValue("@Year", Year)
            MySQLCommand.Parameters.AddWithValue("@Val", val)
            MySQLCommand.Parameters.AddWithValue("@ParameterName", ParameterName)
            Try
                ds.Tables("usp_tblDaily_AVG_Climat_MoreDay").Clear()
            Catch ex As Exception

            End Try

            ' The result table carries the _count suffix, and the next line reads tblSensors back
            ' by that same string, so both names must change together.
            Call MySqlDataAdapter.Fill(ds, "usp_tblDaily_AVG_Climat_MoreDay_count")
            tblSensors = ds.Tables("usp_tblDaily_AVG_Climat_MoreDay_count")
        Catch ex As Exception
            WriteLog("usp_tblDaily_AVG_Climat_MoreDay_count*   " + ex.Message)
            Return 3
        End Try
        Return 0

    End Function
End Class
