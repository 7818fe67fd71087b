' Each method runs one SQL Server stored procedure that reads station, sensor or sampling data,
' mostly keyed by a WMO code, and hands the first result set back through a ByRef DataTable. Every
' call builds its own SqlConnection, SqlCommand, SqlDataAdapter and DataSet, so calls share no
' state apart from the connection string (from m_Connection or DatabaseLayer) and the stWmocode
' field used in log entries. SqlDataAdapter.Fill opens and closes the connection itself, so no
' setup or call order is required. Exceptions are caught and written through
' DatabaseLayer.usp_tblLogs_Insert. The functions with no declared return type return 0 on success
' and 3 on failure, the As Double functions always yield 0, and the Subs return nothing, so for
' those last two groups failure shows only as an unchanged table.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

    ''' <summary>
    ''' Runs usp_tblDaily_selectall for one station and passes the result out through tblSensors.
    ''' With no As clause the function returns Object: 0 when the fill succeeds and 3 when anything
    ''' inside the outer Try throws, in which case tblSensors keeps whatever the caller passed in.
    ''' </summary>
    Public Function usp_tblDaily_selectall(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal datetime As String)
        Dim command As New SqlCommand()
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        adapter.SelectCommand = command
        Dim ds As New DataSet
        ' Only the connection string is copied, so this call opens its own SqlConnection rather
        ' than sharing m_Connection's state. The line sits before the Try, so an exception raised
        ' here reaches the caller instead of the log.
        m_sqlCnn.ConnectionString = m_Connection.ConnectionString
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 makes the command wait without limit for the procedure to finish; methods
        ' that never set it keep SqlCommand's default of 30 seconds.
        command.CommandTimeout = 0
        Try
            command.CommandText = "usp_tblDaily_selectall"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' datetime is a String, so AddWithValue sends it as nvarchar and any conversion to a
            ' date happens inside SQL Server under its own format rules; tblFRC_DateTime_TextBoxs
            ' instead passes a Date, which arrives as datetime.
            command.Parameters.AddWithValue("@DateTime", datetime)
            Try
                ds.Tables("usp_tblDaily_selectall").Clear()
            Catch ex As Exception

            End Try
            ' Fill opens the closed connection, runs the procedure, creates a table with this name
            ' in ds holding the first result set, and closes the connection again, so no explicit
            ' Open or Close is needed.
            adapter.Fill(ds, "usp_tblDaily_selectall")
            ' The caller receives the table that lives inside this call's DataSet; a result set
            ' with no rows still yields a table with its columns and zero rows.
            tblSensors = ds.Tables("usp_tblDaily_selectall")
        Catch ex As Exception
            ' The entry uses the stWmocode field, not the WMOCode argument, so it records whatever
            ' station that field holds at the time. The message is the procedure name joined
            ' straight to ex.Message, e.g. "usp_tblDaily_selectall" & "Timeout expired." gives
            ' "usp_tblDaily_selectallTimeout expired.". In the format string "/" becomes the
            ' current culture's date separator.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_selectall" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads sensor type and logger module rows for one station and sensor alias. Declared As
    ''' Double but never executes Return, so it yields 0.0 whether or not the query succeeded;
    ''' callers can only detect failure from an unchanged tblStation and the log entry.
    ''' </summary>
    Public Function GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String) As Double
        Dim command As New SqlCommand()
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        m_sqlCnn.ConnectionString = m_Connection.ConnectionString
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        command.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName"
        adapter.SelectCommand = command
        ' For stored procedures SqlClient matches parameters by name, so these Add calls need not
        ' follow the procedure's declaration order.
        command.Parameters.AddWithValue("@Aliasname", aliasname)
        command.Parameters.AddWithValue("@wmocode", wmocode)

        Try
            Try
                ds.Tables("usp_GetStationInfoByStationWMOCode").Clear()
            Catch ex As Exception

            End Try

            ' The table name given to Fill only keys the table inside this method's own DataSet,
            ' so sharing a name with GetStationInfoByWMOCode causes no clash.
            adapter.Fill(ds, "usp_GetStationInfoByStationWMOCode")
            tblStation = ds.Tables("usp_GetStationInfoByStationWMOCode")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName" & ex.Message)
        End Try
    End Function
    Public Function GetStationLocatin(ByRef tblStation As DataTable, ByVal wmocode As String) As Double
        Dim command As New SqlCommand()
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        m_sqlCnn.ConnectionString = m_Connection.ConnectionString
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        command.CommandText = "usp_GetStationLocatin"
        adapter.SelectCommand = command
        command.Parameters.AddWithValue("@wmocode", wmocode)
        Try
            Try
                ds.Tables("usp_GetStationLocatin").Clear()
            Catch ex As Exception

            End Try

            adapter.Fill(ds, "usp_GetStationLocatin")
            tblStation = ds.Tables("usp_GetStationLocatin")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GetStationLocatin" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Filters samplings by station, sensor alias, hour and function name; hour and func are
    ''' strings, so they reach the procedure as nvarchar and any numeric conversion is done by SQL
    ''' Server. Returns 0.0 in every case.
    ''' </summary>
    Public Function GetGettblSamplings_Select_byFuncANDAliasNameANDhour(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal hour As String, ByVal func As String) As Double
        Dim command As New SqlCommand()
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        m_sqlCnn.ConnectionString = m_Connection.ConnectionString
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        command.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDHour"
        adapter.SelectCommand = command
        command.Parameters.AddWithValue("@Aliasname", aliasname)
        command.Parameters.AddWithValue("@wmocode", wmocode)
        command.Parameters.AddWithValue("@hour", hour)
        command.Parameters.AddWithValue("@func", func)
        Try
            Try
                ds.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou").Clear()
            Catch ex As Exception

            End Try

            adapter.Fill(ds, "tblSamplings_Select_byFuncANDAliasNameANDHou")
            tblStation = ds.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_Select_byFuncANDAliasNameANDHour" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Nothing is returned from this Sub, so a failed query is visible only as an unchanged
    ''' tblStation and a row written by usp_tblLogs_Insert.
    ''' </summary>
    Public Sub GetStationInfo_Load(ByRef tblStation As DataTable, ByVal wmocode As String)
        Dim command As New SqlCommand()
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        m_sqlCnn.ConnectionString = m_Connection.ConnectionString
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        command.CommandText = "usp_GetStationInfo_Load"
        adapter.SelectCommand = command
        command.Parameters.AddWithValue("@wmocode", wmocode)

        Try
            Try
                ds.Tables("usp_GetStationInfo_Load").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "usp_GetStationInfo_Load")
            tblStation = ds.Tables("usp_GetStationInfo_Load")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GetStationInfo_Load" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the station information for one WMO code through usp_GetStationInfoByStationWMOCode;
    ''' like the other Sub, it reports errors only to the log.
    ''' </summary>
    Public Sub GetStationInfoByWMOCode(ByRef tblStation As DataTable, ByVal WMocode As String)
        Dim command As New SqlCommand()
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        m_sqlCnn.ConnectionString = m_Connection.ConnectionString
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        command.CommandText = "usp_GetStationInfoByStationWMOCode"
        adapter.SelectCommand = command
        command.Parameters.AddWithValue("@WMOCode", WMocode)
        Try
            Try
                ds.Tables("usp_GetStationInfoByStationWMOCode").Clear()
            Catch ex As Exception

            End Try

            adapter.Fill(ds, "usp_GetStationInfoByStationWMOCode")
            tblStation = ds.Tables("usp_GetStationInfoByStationWMOCode")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GetStationInfoByStationWMOCode" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' From here on the methods read their connection string from DatabaseLayer.ConnectionString
    ''' rather than m_Connection, and use the same 0/3 Object return as usp_tblDaily_selectall.
    ''' </summary>
    Public Function tblFRC_DateTime_TextBoxs(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date)
        Dim m_sqlCnn As New SqlConnection()
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblFRC_DateTime_TextBoxs"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' StartDateTime and EndDateTime are Date values, so AddWithValue sends them as
            ' datetime and the server does no string parsing on them.
            command.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            command.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' Set inside the Try here, but still before Fill, which is what counts: the timeout is
            ' read when the command executes.
            command.CommandTimeout = 0
            Try
                ds.Tables("tblFRC_DateTime_TextBoxs").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblFRC_DateTime_TextBoxs")
            tblSensors = ds.Tables("tblFRC_DateTime_TextBoxs")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_DateTime_TextBoxs" & ex.Message)
            Return 3
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Pulls one month of samplings for one sensor alias; MonthNum and year are Integers sent as
    ''' int. MonthNum is not range-checked here, so any value is passed on to the procedure
    ''' unchanged.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim m_sqlCnn As New SqlConnection()
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblSamplings_DateTime_Monthly"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            command.Parameters.AddWithValue("@MonthNum", MonthNum)
            command.Parameters.AddWithValue("@year", year)
            Try
                ds.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblSamplings_DateTime_Monthly")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_DateTime_Monthly" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same monthly query plus an hour and a minute, run against
    ''' usp_tblSamplings_DateTime_Monthly_humidity.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_himidity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal hour As Integer, ByVal min As Integer)
        Dim m_sqlCnn As New SqlConnection()
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblSamplings_DateTime_Monthly_humidity"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            command.Parameters.AddWithValue("@MonthNum", MonthNum)
            command.Parameters.AddWithValue("@year", year)
            ' @min is added before @hour; because parameters are matched by name, this order has
            ' no effect.
            command.Parameters.AddWithValue("@min", min)
            command.Parameters.AddWithValue("@hour", hour)
            Try
                ' Reuses the table name of tblSamplings_DateTime_Monthly, which cannot collide
                ' because the DataSet is local to this call.
                ds.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblSamplings_DateTime_Monthly")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_DateTime_Monthly_humidity" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Monthly wind query that also sends a day string and a Double val, which AddWithValue types
    ''' as float.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_wind(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal day As String, ByVal val As Double)
        Dim m_sqlCnn As New SqlConnection()
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblSamplings_DateTime_Monthly_wind"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            command.Parameters.AddWithValue("@MonthNum", MonthNum)
            command.Parameters.AddWithValue("@year", year)
            command.Parameters.AddWithValue("@day", day)
            command.Parameters.AddWithValue("@val", val)

            Try
                ds.Tables("tblSamplings_DateTime_Monthly_wind").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblSamplings_DateTime_Monthly_wind")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly_wind")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_DateTime_Monthly_wind" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Calls usp_tblSamplings_DateTime_Monthly_wind_max, and the log message names that procedure
    ''' too, so its log entries match the procedure rather than the method name.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_windD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal day As String, ByVal datetimes As Date)
        Dim m_sqlCnn As New SqlConnection()
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblSamplings_DateTime_Monthly_wind_max"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            command.Parameters.AddWithValue("@MonthNum", MonthNum)
            command.Parameters.AddWithValue("@year", year)
            command.Parameters.AddWithValue("@day", day)
            ' SqlClient passes this parameter by the exact name "@dateteimes", so it must match
            ' the procedure's declaration character for character.
            command.Parameters.AddWithValue("@dateteimes", datetimes)

            Try
                ds.Tables("tblSamplings_DateTime_Monthly_windD").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblSamplings_DateTime_Monthly_windD")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly_windD")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_DateTime_Monthly_wind_max" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Range query over a station's samplings with both bounds as strings; unlike
    ''' tblFRC_DateTime_TextBoxs, the server converts them, so their format must suit SQL Server's
    ''' date conversion. No CommandTimeout is set, so the 30-second default applies.
    ''' </summary>
    Public Function tblSamplings_DateTime_TextBoxs(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblSamplings_DateTime_TextBoxs"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            command.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("tblSamplings_DateTime_TextBoxs").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblSamplings_DateTime_TextBoxs")
            tblSensors = ds.Tables("tblSamplings_DateTime_TextBoxs")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_DateTime_TextBoxs" & ex.Message)
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Same string-bounded range query narrowed to one sensor alias, run against
    ''' usp_tblSamplings_DateTime_TextBoxswd.
    ''' </summary>
    Public Function tblSamplings_DateTime_TextBoxsWD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim m_sqlCnn As New SqlConnection()
        Dim adapter As New SqlDataAdapter
        m_sqlCnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim command As New SqlCommand()
        command.Connection = m_sqlCnn
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Try
            command.CommandText = "usp_tblSamplings_DateTime_TextBoxswd"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@SenAliasName", senaliasname)
            command.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            command.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("tblSamplings_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            adapter.Fill(ds, "tblSamplings_DateTime_TextBoxsWD")
            tblSensors = ds.Tables("tblSamplings_DateTime_TextBoxsWD")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_DateTime_TextBoxswd" & ex.Message)
            ' 3 is returned only after the log insert; if usp_tblLogs_Insert itself throws, that
            ' exception leaves the method from inside the Catch block.
            Return 3
        End Try
        ' 0 signals success even when the procedure returned no rows, so callers should also check
        ' tblSensors.Rows.Count.
        Return 0
    End Function

End Class
