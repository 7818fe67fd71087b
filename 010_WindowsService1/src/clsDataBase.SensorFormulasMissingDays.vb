' Runs SQL Server stored procedures for three jobs: sensor setup, formula storage and monthly
' reports built from daily data. Each method builds its own SqlConnection and SqlCommand, so the
' methods share no state and can be called in any order. The sensor insert and the two formula
' methods take the connection string from m_Connection and run a non-query. Every other method
' takes it from mduMain.DatabaseLayer and fills a fresh DataSet through a SqlDataAdapter. The
' report methods take month, wmocode and year, hand the filled table back through the ByRef
' tblSensors argument, and return 0 on success or 3 after logging a failure.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class clsDataBase

    ''' <summary>
    ''' Sends only the last row of tblSensor to usp_tblJoinSensorType_LoggerModule_Insert and
    ''' ignores the earlier rows; a table of 5 rows gives i = 4. The table needs at least one row,
    ''' because with zero rows i is -1 and the row lookup throws. Nothing here catches exceptions,
    ''' so they reach the caller. No Return statement is reached, so a completed call yields the
    ''' default Long 0.
    ''' </summary>
    Public Function tblJoinSensorType_LoggerModuleInsert(ByRef tblSensor As DataTable, ByRef InsertID As Long) As Long


        Dim SqlCommand As New SqlCommand
        Dim SqlConnection As New SqlConnection

        Dim i As Integer

        ' Only the connection string is copied from m_Connection. The command gets its own new
        ' connection, which is opened and closed within this call.
        SqlConnection.ConnectionString = m_Connection.ConnectionString
        SqlCommand.Connection = SqlConnection

        SqlCommand.CommandType = CommandType.StoredProcedure
        i = tblSensor.Rows.Count - 1

        SqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Insert"

        ' ChannelName, SenaliasName, min, max, FK_SensorTypeID, FK_LoggerModuleID and value must
        ' all exist as columns in tblSensor. A missing one makes Item throw before anything is
        ' sent.
        SqlCommand.Parameters.AddWithValue("@ChannelName", tblSensor.Rows(i).Item("ChannelName"))
        SqlCommand.Parameters.AddWithValue("@SensorAliasName", tblSensor.Rows(i).Item("SenaliasName"))
        SqlCommand.Parameters.AddWithValue("@SensorLocalMinValue", tblSensor.Rows(i).Item("min"))
        SqlCommand.Parameters.AddWithValue("@SensorLocalMaxValue", tblSensor.Rows(i).Item("max"))
        ' Every inserted row starts with IsSendingAlarm set to False, whatever the table holds.
        SqlCommand.Parameters.AddWithValue("@IsSendingAlarm", False)
        ' This is the only column converted before binding. The others pass through with the type
        ' stored in the DataTable, and AddWithValue infers the SQL type from that. A value that
        ' cannot convert to DateTime throws here, before the connection opens.
        SqlCommand.Parameters.AddWithValue("@LastValueUpdatedDateTime", Convert.ToDateTime(tblSensor.Rows(i).Item("LastValueUpdatedDateTime")))
        SqlCommand.Parameters.AddWithValue("@FK_SensorTypeID", tblSensor.Rows(i).Item("FK_SensorTypeID"))
        SqlCommand.Parameters.AddWithValue("@FK_LoggerModuleID", tblSensor.Rows(i).Item("FK_LoggerModuleID"))


        SqlCommand.Parameters.AddWithValue("@SensorValue", tblSensor.Rows(i).Item("value"))

        ' Open sits outside the Try, so a failed open throws straight to the caller and leaves
        ' nothing to close. Once the connection is open, Finally closes it even if the procedure
        ' fails.
        SqlConnection.Open()
        Try
            SqlCommand.ExecuteNonQuery()
        Finally
            SqlConnection.Close()
        End Try

    End Function
    ''' <summary>
    ''' Any failure, from opening the connection to the procedure call, is logged and gives 3. The
    ''' caller sees no exception.
    ''' </summary>
    Public Function tblFormula_Insert(ByVal AliasName As String, ByVal Formula As String) As Long
        ' Declared outside the Try so that the Finally block can still reach it after any failure.
        Dim SqlConnection As New SqlConnection
        Try
            Dim SqlCommand As New SqlCommand

            SqlConnection.ConnectionString = m_Connection.ConnectionString
            SqlCommand.Connection = SqlConnection

            ' The connection opens before the command is configured, so a connection failure falls
            ' into the Catch and comes back as 3, not as an exception.
            SqlConnection.Open()

            SqlCommand.CommandType = CommandType.StoredProcedure



            SqlCommand.CommandText = "usp_tblFormula_Insert"

            ' AddWithValue binds both String arguments as nvarchar, inferred from their .NET type.
            SqlCommand.Parameters.AddWithValue("@AliasName", AliasName)
            SqlCommand.Parameters.AddWithValue("@Formula", Formula)

            ' On success no Return runs, so the function yields the default Long 0, the same
            ' success code the report methods use.
            SqlCommand.ExecuteNonQuery()

            SqlConnection.Close()
        Catch ex As Exception
            ' No separator is added, so the log line runs the method name straight into the
            ' exception message.
            WriteLog("tblFormula_Insert" & ex.Message)
            ' Finally still runs after this Return, so the connection is closed before 3 reaches
            ' the caller.
            Return 3
        Finally
            ' Close runs in the Try and again here. Closing an already-closed SqlConnection has no
            ' effect, so this call only does work when an exception skipped the earlier Close.
            SqlConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Keyed by the join row ID, not the alias used by tblFormula_Insert. Failures are handled
    ''' the same way as in the insert.
    ''' </summary>
    Public Function tblFormula_Update(ByVal JoinSensorType_LoggerModuleID As Long, ByVal Formula As String) As Long
        Dim SqlConnection As New SqlConnection
        Try
            Dim SqlCommand As New SqlCommand

            SqlConnection.ConnectionString = m_Connection.ConnectionString
            SqlCommand.Connection = SqlConnection

            SqlConnection.Open()

            SqlCommand.CommandType = CommandType.StoredProcedure



            SqlCommand.CommandText = "usp_tblFormula_Update"

            ' AddWithValue binds the Long ID as bigint.
            SqlCommand.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", JoinSensorType_LoggerModuleID)
            SqlCommand.Parameters.AddWithValue("@Formula", Formula)

            ' A successful update falls through to the default return value 0, as the insert does.
            SqlCommand.ExecuteNonQuery()

            SqlConnection.Close()
        Catch ex As Exception
            ' The log line is built the same way as in the insert, with the method name run
            ' straight into the message.
            WriteLog("tblFormula_Update" & ex.Message)
            Return 3
        Finally
            SqlConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Declared without As, so the result is an Object holding 0 or 3. Sends the alarm name,
    ''' wmocode and alarm definition ID to usp_tblAlarmDefinations_Select_4Active and returns the
    ''' rows through tblSensors.
    ''' </summary>
    Public Function tblAlarmDefinations_Select_4Active(ByRef tblSensors As DataTable, ByVal AlarmName As String, ByVal wmocode As String, ByVal FK_AlarmDefinationID As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        ' A new DataSet is created on every call, so rows never pile up from earlier calls.
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again when it finishes, whether it succeeds or throws.
        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblAlarmDefinations_Select_4Active"
            SqlCommand.Parameters.AddWithValue("@AlarmName", AlarmName)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            ' The Integer ID binds as int. The two strings bind as nvarchar.
            SqlCommand.Parameters.AddWithValue("@FK_AlarmDefinationID", FK_AlarmDefinationID)

            Try
                ' Any error raised while clearing is swallowed, so Fill always runs.
                SqlDataSet.Tables("tblAlarmDefinations_Select_4Active").Clear()

            Catch ex As Exception
            End Try

            ' Fill creates the table under this name from the procedure's first result set. A
            ' result with zero rows still gives a table, just an empty one.
            SqlAdapter.Fill(SqlDataSet, "tblAlarmDefinations_Select_4Active")

            ' tblSensors is assigned only after Fill succeeds, so on failure the caller's variable
            ' keeps whatever it held before.
            tblSensors = SqlDataSet.Tables("tblAlarmDefinations_Select_4Active")
        Catch exp As Exception
            ' The log text is the procedure-based name, an asterisk and spaces, then the exception
            ' message.
            WriteLog("tblAlarmDefinations_Select_4Active*   " & exp.Message)
            ' Any failure, including connection errors raised inside Fill, is reported as 3. The
            ' caller sees no exception.
            Return 3
        End Try
        Return 0
    End Function


    Public Function tblDaily_GetMonthlyReport(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetMonthlyReport"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetMonthlyReport").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetMonthlyReport")

            ' Callers get the table object directly. Its TableName is tblDaily_GetMonthlyReport,
            ' the name given to Fill.
            tblSensors = SqlDataSet.Tables("tblDaily_GetMonthlyReport")
        Catch exp As Exception
            WriteLog("tblDaily_GetMonthlyReport*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Follows the same steps and takes the same three inputs as the monthly report, against
    ''' usp_tblDaily_AVG_Synop.
    ''' </summary>
    Public Function GettblDaily_AVG_Synop(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            ' Only this procedure name and the table name below set this method apart from the
            ' monthly report.
            SqlCommand.CommandText = "usp_tblDaily_AVG_Synop"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_AVG_Synop").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_AVG_Synop")

            tblSensors = SqlDataSet.Tables("tblDaily_AVG_Synop")
        Catch exp As Exception
            WriteLog("tblDaily_AVG_Synop*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Here the DataSet table is named with the usp_ prefix, exactly as the procedure is. That
    ''' makes the returned table's TableName differ in form from its siblings, which matters only to
    ''' code that reads TableName.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveTemp"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("usp_tblDaily_GetDaysdonotHaveTemp").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "usp_tblDaily_GetDaysdonotHaveTemp")

            tblSensors = SqlDataSet.Tables("usp_tblDaily_GetDaysdonotHaveTemp")
        Catch exp As Exception
            ' The log entry also carries the usp_ prefix, unlike the other report methods.
            WriteLog("usp_tblDaily_GetDaysdonotHaveTemp*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Takes the same month, wmocode and year inputs as the other day queries. Here the result
    ''' table is named without the usp_ prefix.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveRain(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveRain"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetDaysdonotHaveRain").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetDaysdonotHaveRain")

            tblSensors = SqlDataSet.Tables("tblDaily_GetDaysdonotHaveRain")
        Catch exp As Exception
            ' On failure tblSensors is left untouched and 3 is returned, as in every report
            ' method.
            WriteLog("tblDaily_GetDaysdonotHaveRain*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Matches the other day queries in inputs, return codes and error handling. Only the procedure
    ''' usp_tblDaily_GetDaysdonotHaveMinTemp and its table name differ.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveMinTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveMinTemp"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetDaysdonotHaveMinTemp").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetDaysdonotHaveMinTemp")

            ' The table handed back is the one Fill just built in this call's own DataSet.
            tblSensors = SqlDataSet.Tables("tblDaily_GetDaysdonotHaveMinTemp")
        Catch exp As Exception
            WriteLog("tblDaily_GetDaysdonotHaveMinTemp*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Follows the same steps as the min-temperature query, against
    ''' usp_tblDaily_GetDaysdonotHaveMaxTemp.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveMaxTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveMaxTemp"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetDaysdonotHaveMaxTemp").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetDaysdonotHaveMaxTemp")

            ' A zero-row result still assigns an empty table here, so callers should check
            ' Rows.Count and not rely on the return code alone.
            tblSensors = SqlDataSet.Tables("tblDaily_GetDaysdonotHaveMaxTemp")
        Catch exp As Exception
            WriteLog("tblDaily_GetDaysdonotHaveMaxTemp*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Follows the same steps and takes the same inputs, against
    ''' usp_tblDaily_GetDaysdonotHaveVAperPressure. The name is spelled as it stands in the
    ''' procedure.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveVAperPressure(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveVAperPressure"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetDaysdonotHaveVAperPressure").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetDaysdonotHaveVAperPressure")

            ' Assigned only when Fill completed without throwing.
            tblSensors = SqlDataSet.Tables("tblDaily_GetDaysdonotHaveVAperPressure")
        Catch exp As Exception
            WriteLog("tblDaily_GetDaysdonotHaveVAperPressure*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Only the procedure name, usp_tbldaily_SunShine_SUM_Month, sets this apart from the other
    ''' monthly queries. What the rows hold is decided by that procedure.
    ''' </summary>
    Public Function tbldaily_SunShine_SUM_Month(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            ' The procedure name begins with a lowercase tbldaily, and the table name below
            ' matches it.
            SqlCommand.CommandText = "usp_tbldaily_SunShine_SUM_Month"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tbldaily_SunShine_SUM_Month").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tbldaily_SunShine_SUM_Month")

            tblSensors = SqlDataSet.Tables("tbldaily_SunShine_SUM_Month")
        Catch exp As Exception
            WriteLog("tbldaily_SunShine_SUM_Month*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' The DataSet table and the log prefix are GetDaysdonotHaveSunShine, without the tblDaily_
    ''' part that the procedure name carries.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHaveSunShine(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveSunShine"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("GetDaysdonotHaveSunShine").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "GetDaysdonotHaveSunShine")

            tblSensors = SqlDataSet.Tables("GetDaysdonotHaveSunShine")
        Catch exp As Exception
            ' Failures are logged under that shorter name, not the procedure name.
            WriteLog("GetDaysdonotHaveSunShine*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Takes the same inputs and follows the same steps as the other day queries, against
    ''' usp_tblDaily_GetDaysdonotHavePressure.
    ''' </summary>
    Public Function GettblDaily_GetDaysdonotHavePressure(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHavePressure"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetDaysdonotHavePressure").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetDaysdonotHavePressure")

            tblSensors = SqlDataSet.Tables("tblDaily_GetDaysdonotHavePressure")
        Catch exp As Exception
            WriteLog("tblDaily_GetDaysdonotHavePressure*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Takes the same three inputs as the others, against usp_tblDaily_GetRainDays. Compare
    ''' GettblDaily_GetRainDaysBYValue, which adds a rain value.
    ''' </summary>
    Public Function GettblDaily_GetRainDays(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetRainDays"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)

            Try
                SqlDataSet.Tables("tblDaily_GetRainDays").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetRainDays")

            ' On success the caller receives a table named tblDaily_GetRainDays.
            tblSensors = SqlDataSet.Tables("tblDaily_GetRainDays")
        Catch exp As Exception
            WriteLog("tblDaily_GetRainDays*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The only report query with a fourth input: rainval is sent to
    ''' usp_tblDaily_GetRainDaysBYValue along with month, wmocode and year.
    ''' </summary>
    Public Function GettblDaily_GetRainDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal rainval As Double)
        Dim SqlAdapter As New SqlDataAdapter
        Dim SqlDataSet As New DataSet
        Dim SqlConnection As SqlConnection
        Dim SqlCommand As SqlCommand


        SqlConnection = New SqlConnection
        SqlConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        SqlCommand = New SqlCommand
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandType = CommandType.StoredProcedure


        SqlAdapter.SelectCommand = SqlCommand
        Try
            SqlCommand.CommandText = "usp_tblDaily_GetRainDaysBYValue"
            SqlCommand.Parameters.AddWithValue("@Month", month)
            SqlCommand.Parameters.AddWithValue("@wmocode", wmocode)
            SqlCommand.Parameters.AddWithValue("@Year", Year)
            ' AddWithValue binds the Double as a SQL float, so rainval 0.5 is sent as 0.5
            ' unchanged. How that value selects days is left to the procedure.
            SqlCommand.Parameters.AddWithValue("@RainVal", rainval)

            Try
                SqlDataSet.Tables("tblDaily_GetRainDaysBYValue").Clear()

            Catch ex As Exception
            End Try

            SqlAdapter.Fill(SqlDataSet, "tblDaily_GetRainDaysBYValue")

            tblSensors = SqlDataSet.Tables("tblDaily_GetRainDaysBYValue")
        Catch exp As Exception
            WriteLog("tblDaily_GetRainDaysBYValue*   " & exp.Message)
            ' A failure is logged under tblDaily_GetRainDaysBYValue and reported as 3, with
            ' tblSensors left as it was.
            Return 3
        End Try
        Return 0
    End Function
End Class
