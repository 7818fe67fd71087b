' Reads alarm settings, alarm names and sensor sampling reports from SQL Server through stored
' procedures, and marks an alarm definition as issued. Each read method follows one path: build a
' fresh connection and command, bind named parameters, let a SqlDataAdapter fill a local DataSet
' under a fixed table name, then hand that DataTable back through the ByRef argument. A caught
' exception makes a read function return 3 and leaves the caller's table unchanged. The only
' outside state read is the connection string, taken from m_Connection in the first method and
' from mduMain.DatabaseLayer in the rest, so that must be set before any call.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class clsDataBase

    ''' <summary>
    ''' Fills tblAlarminfo with the alarm settings for one station code and alarm channel. Any
    ''' failure inside the Try is logged and not rethrown, and tblAlarminfo then stays as the
    ''' caller passed it. Callers should check for Nothing or an empty table rather than expect an
    ''' error.
    ''' </summary>
    Public Sub GetAlarmInfoByWMOCODEAndAlarmVia(ByRef tblAlarminfo As DataTable, ByVal WMOCODE As String, ByVal AlarmViaID As Integer)


        ' Each call builds its own command, connection, adapter and DataSet, so nothing carries
        ' over between calls and the returned DataTable belongs to this call's DataSet alone.
        Dim cm As New SqlClient.SqlCommand
        Dim cn As New SqlClient.SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        ' The connection string comes from m_Connection, unlike every other method here. The
        ' connection is never opened in this method, because the adapter's Fill opens a closed
        ' connection and closes it again when done.
        cn.ConnectionString = m_Connection.ConnectionString
        cm.Connection = cn

        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try

            cm.CommandText = "usp_GetalarmInfoByWMOCodeAndVia"

            ' AddWithValue infers the SQL type from the .NET type, so WMOCODE is sent as NVarChar
            ' and AlarmViaID as Int; for example AlarmViaID 2 reaches the procedure as
            ' @FK_AlarmViaID = 2.
            cm.Parameters.AddWithValue("@WMOCode", WMOCODE)
            cm.Parameters.AddWithValue("@FK_AlarmViaID", AlarmViaID)

            Try
                ' The DataSet was created on this call, so no table with this name exists yet and
                ' the lookup gives Nothing; the empty Catch absorbs the resulting exception so
                ' execution still reaches the Fill.
                ds.Tables("usp_GetalarmInfo").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates the table under this name from the first result set; a result with no
            ' rows still yields a table with its columns and zero rows.
            da.Fill(ds, "usp_GetalarmInfo")
            ' The assignment comes only after Fill returns, so a failing query never replaces the
            ' caller's variable.
            tblAlarminfo = ds.Tables("usp_GetalarmInfo")

        Catch ex As Exception

            WriteLog("GetAlarmInfoByWMOCODEAndAlarmVia*   " & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Loads rows from usp_tblAlarmTypes_Select_AlarmName for one FK_AlarmID into tblSensors. With
    ''' no declared return type it returns Object: 0 after a successful fill, 3 after a logged
    ''' exception.
    ''' </summary>
    Function tblAlarmTypes_select_AlarmName(ByRef tblSensors As DataTable, ByVal FK_AlarmID As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        ' The connection string is read from mduMain.DatabaseLayer at call time, so a change there
        ' applies to the next call; no Open is needed because Fill opens and closes the connection
        ' itself.
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblAlarmTypes_Select_AlarmName"

            ' FK_AlarmID is a String here, so it is sent as NVarChar and any conversion to the
            ' procedure's declared type happens on the server.
            cm.Parameters.AddWithValue("@FK_AlarmID", FK_AlarmID)

            Try
                ds.Tables("tblAlarmTypes_select_AlarmName").Clear()
            Catch ex As Exception
            End Try

            da.Fill(ds, "tblAlarmTypes_select_AlarmName")
            tblSensors = ds.Tables("tblAlarmTypes_select_AlarmName")

        Catch ex As Exception

            WriteLog("tblAlarmTypes_select_AlarmName*   " & ex.Message)
            ' The exception is logged with the method-name prefix and swallowed, so callers learn
            ' of the failure only through the 3.
            Return 3

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Same pattern as tblAlarmTypes_select_AlarmName against
    ''' usp_tblAlarmDefination_Select_ALARMNAME; the table handed back carries this method's name as
    ''' its TableName.
    ''' </summary>
    Function tblAlarmDefination_Select_ALARMNAME(ByRef tblSensors As DataTable, ByVal FK_AlarmID As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblAlarmDefination_Select_ALARMNAME"

            cm.Parameters.AddWithValue("@FK_AlarmID", FK_AlarmID)

            Try
                ds.Tables("tblAlarmDefination_Select_ALARMNAME").Clear()
            Catch ex As Exception
            End Try

            da.Fill(ds, "tblAlarmDefination_Select_ALARMNAME")
            tblSensors = ds.Tables("tblAlarmDefination_Select_ALARMNAME")

        Catch ex As Exception

            WriteLog("tblAlarmDefination_Select_ALARMNAME*   " & ex.Message)
            ' Returns 3 after logging, with tblSensors left as the caller passed it.
            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Loads the rows of usp_tblAlarmDefination_select for one WMOCode; returns 0 on success and 3
    ''' on a logged failure.
    ''' </summary>
    Public Function tblAlarmDefination_select(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblAlarmDefination_select"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                ds.Tables("tblAlarmDefination_select").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblAlarmDefination_select")
            tblSensors = ds.Tables("tblAlarmDefination_select")

        Catch ex As Exception

            WriteLog("tblAlarmDefination_select*   " & ex.Message)
            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Calls a different procedure from tblAlarmDefination_select but uses the same table name and
    ''' log prefix; the table name only labels the returned DataTable, since each DataSet is local,
    ''' while log lines from the two methods share one prefix.
    ''' </summary>
    Public Function tblAlarmDefination_select_WMOCode(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblAlarmDefination_select_WMOCodet"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                ds.Tables("tblAlarmDefination_select").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblAlarmDefination_select")
            tblSensors = ds.Tables("tblAlarmDefination_select")

        Catch ex As Exception

            WriteLog("tblAlarmDefination_select*   " & ex.Message)
            Return 3

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Runs usp_tblAlarmDefination_Update_Issued for one definition ID with the given result value;
    ''' it reads nothing back and returns 0 once the command has completed.
    ''' </summary>
    Function tblAlarmDefination_Update_Issued(ByVal AlarmDefinationID As Integer, ByVal result As Integer)
        Dim cm As New SqlClient.SqlCommand
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        ' Opened explicitly because ExecuteNonQuery, unlike Fill, needs an open connection; Open
        ' sits outside the Try, so a failure here reaches the caller before there is anything to
        ' close.
        cn.Open()
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandText = "usp_tblAlarmDefination_Update_Issued"
        cm.Parameters.Clear()
        cm.Parameters.AddWithValue("@AlarmDefinationID", AlarmDefinationID)
        cm.Parameters.AddWithValue("@result", result)
        ' Exceptions from the procedure are not caught here: the Finally closes the connection and
        ' the exception then passes to the caller, so this method never returns 3.
        Try
            cm.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Fetches the pivoted sensor report for one WMOCode between two date-time strings. Unlike the
    ''' alarm readers it writes nothing to the log on failure: the exception is dropped and 3 is
    ''' returned.
    ''' </summary>
    Public Function Report_By_Sensor_with_Pivot(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        ' A CommandTimeout of 0 lets the command wait with no time limit, so a long report query
        ' is not cut off at the default 30 seconds; the calling thread blocks until the procedure
        ' finishes.
        cm.CommandTimeout = 0
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_Report_By_Sensor_with_Pivot"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Start and end are passed as strings, so they arrive as NVarChar and must be in a
            ' form the procedure or the server can turn into a date.
            cm.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cm.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                ds.Tables("Report_By_Sensor_with_Pivot").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "Report_By_Sensor_with_Pivot")
            tblSensors = ds.Tables("Report_By_Sensor_with_Pivot")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Same shape as Report_By_Sensor_with_Pivot, including the unlimited timeout and the silent
    ''' failure, but calls usp_Report_By_Sensor_with_Pivot_Datetime and names the table after that
    ''' procedure.
    ''' </summary>
    Public Function usp_Report_By_Sensor_with_Pivot_Datetime(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandTimeout = 0
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_Report_By_Sensor_with_Pivot_Datetime"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cm.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                ds.Tables("usp_Report_By_Sensor_with_Pivot_Datetime").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_Report_By_Sensor_with_Pivot_Datetime")
            tblSensors = ds.Tables("usp_Report_By_Sensor_with_Pivot_Datetime")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Same pattern again against usp_Report_By_Sensor_with_Pivot_Datetime_shamsi; the date strings
    ''' are passed through unchanged, so how they are read is up to the procedure.
    ''' </summary>
    Public Function usp_Report_By_Sensor_with_Pivot_Datetime_shamsi(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandTimeout = 0
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_Report_By_Sensor_with_Pivot_Datetime_shamsi"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cm.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                ds.Tables("usp_Report_By_Sensor_with_Pivot_Datetime_shamsi").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_Report_By_Sensor_with_Pivot_Datetime_shamsi")
            tblSensors = ds.Tables("usp_Report_By_Sensor_with_Pivot_Datetime_shamsi")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function


    ''' <summary>
    ''' Calls usp_Report_By_Sensor_with_Pivot_allSensors but stores the result under the
    ''' Report_By_Sensor_with_Pivot table name; because the DataSet is local to each call, that
    ''' shared name never collides with the other method's table.
    ''' </summary>
    Public Function Report_By_Sensor_with_Pivot_allSensors(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandTimeout = 0
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_Report_By_Sensor_with_Pivot_allSensors"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cm.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                ds.Tables("Report_By_Sensor_with_Pivot").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "Report_By_Sensor_with_Pivot")
            tblSensors = ds.Tables("Report_By_Sensor_with_Pivot")

        Catch ex As Exception

            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Reads samplings for one WMOCode and sensor alias in a given month and year; the command
    ''' keeps the default timeout, and a failure returns 3 without logging.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblSamplings_DateTime_Monthly"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            ' MonthNum and year go as Int parameters with no range check here, so a value such as
            ' 0 or 13 is passed to the procedure as is.
            cm.Parameters.AddWithValue("@MonthNum", MonthNum)
            cm.Parameters.AddWithValue("@year", year)
            Try
                ds.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblSamplings_DateTime_Monthly")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function
    Public Function usp_tblSamplings_SensorAlias_Value_Count(ByRef tblSensors As DataTable, ByVal val As Double, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblSamplings_SensorAlias_Value_Count"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cm.Parameters.AddWithValue("@MonthNum", MonthNum)
            cm.Parameters.AddWithValue("@year", year)
            ' @Value is added last, but SqlClient binds stored-procedure parameters by name, so
            ' the order of these calls does not matter; val is sent as Float since it is a Double.
            cm.Parameters.AddWithValue("@Value", val)
            Try
                ds.Tables("usp_tblSamplings_SensorAlias_Value_Count").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblSamplings_SensorAlias_Value_Count")
            tblSensors = ds.Tables("usp_tblSamplings_SensorAlias_Value_Count")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Matches usp_tblSamplings_SensorAlias_Value_Count in parameters and flow, differing only in
    ''' the procedure called and the table name used.
    ''' </summary>
    Public Function usp_tblSamplings_SensorAlias_Value_Count_koochektar(ByRef tblSensors As DataTable, ByVal val As Double, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblSamplings_SensorAlias_Value_Count_koochektar"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cm.Parameters.AddWithValue("@MonthNum", MonthNum)
            cm.Parameters.AddWithValue("@year", year)
            cm.Parameters.AddWithValue("@Value", val)
            Try
                ds.Tables("usp_tblSamplings_SensorAlias_Value_Count_koochektar").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblSamplings_SensorAlias_Value_Count_koochektar")
            tblSensors = ds.Tables("usp_tblSamplings_SensorAlias_Value_Count_koochektar")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Extends the monthly sampling call with hour and min, both sent as Int, and calls
    ''' usp_tblSamplings_DateTime_Monthly_humidity; the result is stored under the
    ''' tblSamplings_DateTime_Monthly table name.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_himidity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, hour As Integer, min As Integer)

        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblSamplings_DateTime_Monthly_humidity"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cm.Parameters.AddWithValue("@MonthNum", MonthNum)
            cm.Parameters.AddWithValue("@year", year)
            ' min is added before hour, which is harmless since binding is by name; for example
            ' hour 12 and min 30 arrive as @hour = 12 and @min = 30.
            cm.Parameters.AddWithValue("@min", min)
            cm.Parameters.AddWithValue("@hour", hour)
            Try
                ds.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblSamplings_DateTime_Monthly")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly")

        Catch ex As Exception

            Return 3

        End Try

    End Function
    ''' <summary>
    ''' Monthly wind sampling call that adds a day string and a Double val; day goes as NVarChar and
    ''' val as Float, and interpreting day is left to the procedure.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_wind(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal day As String, val As Double)

        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblSamplings_DateTime_Monthly_wind"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cm.Parameters.AddWithValue("@MonthNum", MonthNum)
            cm.Parameters.AddWithValue("@year", year)
            cm.Parameters.AddWithValue("@day", day)
            cm.Parameters.AddWithValue("@val", val)
            Try
                ds.Tables("tblSamplings_DateTime_Monthly_wind").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblSamplings_DateTime_Monthly_wind")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly_wind")

        Catch ex As Exception


            Return 3

        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Calls usp_tblSamplings_DateTime_Monthly_wind_max, adding a Date value; AddWithValue sends a
    ''' Date as DateTime, so the procedure receives both the date and the time part of datetimes.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_windD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal day As String, ByVal datetimes As Date)

        Dim cm As SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        cn = New SqlClient.SqlConnection
        cn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cm = New SqlClient.SqlCommand
        cm.Connection = cn
        cm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cm

        Try
            cm.CommandText = "usp_tblSamplings_DateTime_Monthly_wind_max"

            cm.Parameters.AddWithValue("@WMOCode", WMOCode)
            cm.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cm.Parameters.AddWithValue("@MonthNum", MonthNum)
            cm.Parameters.AddWithValue("@year", year)
            cm.Parameters.AddWithValue("@day", day)
            cm.Parameters.AddWithValue("@dateteimes", datetimes)
            Try
                ds.Tables("tblSamplings_DateTime_Monthly_windD").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblSamplings_DateTime_Monthly_windD")
            tblSensors = ds.Tables("tblSamplings_DateTime_Monthly_windD")

        Catch ex As Exception


            ' As in the other readers, a caught exception returns 3 and leaves tblSensors
            ' unchanged, while success returns 0 with the first result set in tblSensors.
            Return 3

        End Try

        Return 0

    End Function
End Class
