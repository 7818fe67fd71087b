' Wraps a set of SQL Server stored procedures in report reads, deletes, updates and two lookups.
' The read functions fill a DataTable for a month and year, or for a station code with a year or
' date, and hand it back through the ByRef tblSensors argument with a 0 or 3 status code. The
' delete subs let database errors reach the caller, while the update functions log them and return
' 3. Each method builds its own connection, command and adapter, so calls share no state and need
' no order. Most take the connection string from m_Connection; the two lookups read it from the
' registry and, for the sensor check, use the stWmocode field.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class clsDataBase

    ''' <summary>
    ''' No return type is declared, so under Option Strict Off the function returns an Object
    ''' holding the Integer 0 or 3. Unlike the station reports further down, this read passes only a
    ''' month and a year, with no station code.
    ''' </summary>
    Public Function tblDailyMonthlyReportINCenter(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        ' Only the connection string is copied from m_Connection, so each call works on its own
        ' new connection object.
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        ' The connection is never opened explicitly. Fill opens it for the query and closes it
        ' again because it was closed beforehand, so no cleanup code is needed here.
        sqlDA.SelectCommand = sqlCommand
        Try
            sqlCommand.CommandText = "usp_tblDaily_GetMonthlyReportInCenter"
            ' AddWithValue infers int from the Integer arguments. No range check is made, so a
            ' month such as 13 is sent as it is and left to the procedure to handle.
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("usp_tblDaily_GetMonthlyReport     " & MonthNum & "  " & year)
            Try
                ' The DataSet was created a few lines above, so anything thrown by this Clear call
                ' is swallowed and never stops the Fill that follows.
                DS.Tables("tblDailyMonthlyReportINCenter").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates the named table from the first result set. A result with no rows still
            ' yields a table that has its columns but is empty.
            sqlDA.Fill(DS, "tblDailyMonthlyReportINCenter")
            ' The caller's reference is replaced only after Fill succeeds. A failure in Fill skips
            ' this line and leaves the argument untouched.
            tblSensors = DS.Tables("tblDailyMonthlyReportINCenter")

        Catch ex As Exception
            ' This catches connection failures, a missing procedure and a command timeout, which
            ' is 30 seconds by default since no timeout is set here.
            WriteLog("usp_tblDaily_GetMonthlyReportInCente" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Returns 0 on success and 3 on failure. On failure the error is only logged and tblSensors
    ''' keeps the value the caller passed in.
    ''' </summary>
    Public Function tblDailyMonthlyGetDaysDonHaveSunShine(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand
        Try
            sqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveSunShine"
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("tblDailyMonthlyGetDaysDonHaveSunShine   " & MonthNum & "  " & year)
            Try
                ' The table name exists only inside this local DataSet, so it only has to match
                ' between the Fill and the lookup below.
                DS.Tables("tblDailyMonthlyGetDaysDonHaveSunShine").Clear()
            Catch ex As Exception
            End Try
            ' As in the other reads, the connection opens and closes inside Fill.
            sqlDA.Fill(DS, "tblDailyMonthlyGetDaysDonHaveSunShine")
            tblSensors = DS.Tables("tblDailyMonthlyGetDaysDonHaveSunShine")
        Catch ex As Exception
            WriteLog("tblDailyMonthlyGetDaysDonHaveSunShine" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 on success and 3 on failure. A failure is logged and leaves tblSensors as passed in.
    ''' </summary>
    Public Function tblDailyMonthlyGetDaysDonHaveRain(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand
        Try
            sqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveRain"
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("usp_tblDaily_GetDaysdonotHaveRain   " & MonthNum & "  " & year)
            Try
                ' Here the table is named after the procedure rather than the method. Only the
                ' agreement between the Fill and the lookup matters.
                DS.Tables("usp_tblDaily_GetDaysdonotHaveRain").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(DS, "usp_tblDaily_GetDaysdonotHaveRain")
            ' On success the caller receives the table filled from
            ' usp_tblDaily_GetDaysdonotHaveRain, which holds whatever rows that procedure returns
            ' for the month.
            tblSensors = DS.Tables("usp_tblDaily_GetDaysdonotHaveRain")
        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHaveRain" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 on success and 3 on failure. A failure is logged and leaves tblSensors as passed in.
    ''' </summary>
    Public Function tblDaily_GetDaysDonotHaveWetTemp(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand

        Try
            ' Same month and year parameters as the other per-month reads, sent to the
            ' wet-temperature procedure.
            sqlCommand.CommandText = "usp_tblDaily_GetDaysDonotHaveWetTemp"
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("usp_tblDaily_GetDaysDonotHaveWetTemp   " & MonthNum & "  " & year)
            Try
                DS.Tables("usp_tblDaily_GetDaysDonotHaveWetTemp").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(DS, "usp_tblDaily_GetDaysDonotHaveWetTemp")
            tblSensors = DS.Tables("usp_tblDaily_GetDaysDonotHaveWetTemp")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysDonotHaveWetTemp" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 on success and 3 on failure. A failure is logged and leaves tblSensors as passed in.
    ''' </summary>
    Public Function tblDaily_GetDaysdonotHavePressure(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand

        Try
            ' Same month and year parameters as the other per-month reads, sent to the pressure
            ' procedure.
            sqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHavePressure"
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("usp_tblDaily_GetDaysdonotHavePressure   " & MonthNum & "  " & year)
            Try
                DS.Tables("usp_tblDaily_GetDaysdonotHavePressure").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(DS, "usp_tblDaily_GetDaysdonotHavePressure")
            tblSensors = DS.Tables("usp_tblDaily_GetDaysdonotHavePressure")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHavePressure" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Calls usp_tblDaily_GetRainSum. It returns 0 on success and 3 on failure, and a failure is
    ''' logged and leaves tblSensors as passed in.
    ''' </summary>
    Public Function tblDailyMonthlyGetRainyCount(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand
        Try
            sqlCommand.CommandText = "usp_tblDaily_GetRainSum"
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("tblDailyMonthlyGetRainyCount   " & MonthNum & "  " & year)
            Try
                DS.Tables("tblDailyMonthlyGetRainyCount").Clear()
            Catch ex As Exception
            End Try
            ' Unlike the stored procedure it calls, the table takes its name from the method. The
            ' name only needs to match the lookup on the next line.
            sqlDA.Fill(DS, "tblDailyMonthlyGetRainyCount")
            tblSensors = DS.Tables("tblDailyMonthlyGetRainyCount")
        Catch ex As Exception
            WriteLog("tblDailyMonthlyGetRainyCount" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Returns 0 on success and 3 on failure. A failure is logged and leaves tblSensors as passed in.
    ''' </summary>
    Public Function tblGetDaysdonotHaveTemp(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand
        Try
            ' Same month and year parameters as the other per-month reads, sent to the temperature
            ' procedure.
            sqlCommand.CommandText = "usp_tblDaily_GetDaysdonotHaveTemp"
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            sqlCommand.Parameters.AddWithValue("@YearNum", year)
            WriteLog("usp_tblDaily_GetDaysdonotHaveTemp   " & MonthNum & "  " & year)
            Try
                DS.Tables("usp_tblDaily_GetDaysdonotHaveTemp").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(DS, "usp_tblDaily_GetDaysdonotHaveTemp")
            tblSensors = DS.Tables("usp_tblDaily_GetDaysdonotHaveTemp")
        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHaveTemp" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads a whole year for one station, keyed by WMOCode and YearNum with no month. Nothing is
    ''' logged on either path, so a failure shows only as the return value 3. Like the other reads
    ''' it returns an Object holding 0 or 3.
    ''' </summary>
    Public Function tblDaily_YearReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal YearNum As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet


        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCommand
        Try
            sqlCommand.CommandText = "usp_tblDaily_YearReport"
            ' The station code goes as a string parameter, and its SQL type is inferred from the
            ' String value.
            sqlCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCommand.Parameters.AddWithValue("@YearNum", YearNum)

            Try
                DS.Tables("tblSamplings_YearReport").Clear()
            Catch ex As Exception

            End Try
            ' The table here is named tblSamplings_YearReport, which is unrelated to the
            ' procedure's name. It must match the lookup below.
            sqlDA.Fill(DS, "tblSamplings_YearReport")
            tblSensors = DS.Tables("tblSamplings_YearReport")

        Catch ex As Exception
            ' Any error, including a timeout at the default 30 seconds, is dropped without a log
            ' entry.
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Reads one station's month, keyed by WMOCode, month and year. It returns 0, or 3 without
    ''' logging the error.
    ''' </summary>
    Public Function tblDailyMonthlyReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet

        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 makes the command wait with no limit instead of the 30-second default. A
        ' long monthly query is therefore never cut off, but a stalled one blocks the caller.
        sqlCommand.CommandTimeout = 0
        sqlDA.SelectCommand = sqlCommand

        Try
            sqlCommand.CommandText = "usp_tblDaily_GetMonthlyReport"
            sqlCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCommand.Parameters.AddWithValue("@Month", MonthNum)
            ' This procedure takes @Year, not the @YearNum used by the month-only reads. Parameter
            ' names must match the procedure's declaration or the call fails.
            sqlCommand.Parameters.AddWithValue("@Year", year)
            WriteLog("usp_tblDaily_GetMonthlyReport   " & WMOCode & "  " & MonthNum & "  " & year)
            Try
                DS.Tables("usp_tblDaily_GetMonthlyReport").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(DS, "usp_tblDaily_GetMonthlyReport")
            tblSensors = DS.Tables("usp_tblDaily_GetMonthlyReport")

        Catch ex As Exception
            ' The error message is discarded, so callers can tell only that the read failed.
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Reads rows for one station and one date, again with no time limit on the command. It returns
    ''' 0, or 3 without any log entry.
    ''' </summary>
    Public Function usp_tblDaily_selectall(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal datetime As String)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        Dim DS As New DataSet

        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlCommand.CommandTimeout = 0
        sqlDA.SelectCommand = sqlCommand

        Try
            sqlCommand.CommandText = "usp_tblDaily_selectall"
            sqlCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The date travels as text, so the server converts it. The string must therefore be in
            ' a format the server can parse under its own language settings.
            sqlCommand.Parameters.AddWithValue("@DateTime", datetime)

            Try
                DS.Tables("usp_tblDaily_selectall").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(DS, "usp_tblDaily_selectall")
            ' On success the caller receives the table filled from usp_tblDaily_selectall for that
            ' station and date.
            tblSensors = DS.Tables("usp_tblDaily_selectall")

        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Any database error propagates to the caller.
    ''' </summary>
    Public Sub DeleteFromtbltblJoinSensorType_LoggerModule(ByVal SensorID As Long)
        ' Every delete sub follows the same pattern: it opens the connection, runs one procedure
        ' and closes the connection in Finally.
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        ' Open comes before the Try, so a failed Open goes straight to the caller with nothing to
        ' close. Once the connection is open, Finally closes it even when ExecuteNonQuery throws.
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_DeleteRow"
        ' The Long argument is sent as bigint. No check is made that a row with that id exists.
        sqlCommand.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", SensorID)
        Try
            sqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Errors propagate to the caller, as in the other delete subs.
    ''' </summary>
    Public Sub DeleteFromtblFormula(ByVal SensorID As Long)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlCommand.CommandText = "usp_tblFormula_DeleteRow"
        ' The formula rows are selected by the same join-row id name used in the join-table
        ' delete. Callers therefore pass a join-row id here, not a formula id.
        sqlCommand.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", SensorID)
        Try
            sqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Sub

    Public Sub DeleteAllFromtbltblJoinSensorType_LoggerModule(ByVal SensorID As Long)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure
        ' The procedure runs with no parameters, so which rows it removes is decided entirely by
        ' the procedure.
        sqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Delete"
        Try
            sqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Sub
    Public Sub tblJoinSensorType_LoggerModule_Delete_ManualInput()
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure
        ' Any database error propagates to the caller.
        sqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Delete_ManualInput"
        Try
            sqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Errors propagate to the caller, as in the other delete subs.
    ''' </summary>
    Public Sub DeleteFromtbltblSavedFormula(ByVal SensorID As Long)
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sqlConnection As New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        sqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlCommand.CommandText = "usp_tbltblSavedFormula_DeleteRows"
        ' The argument is sent as @SavedFormulaID, so callers pass a saved-formula id despite the
        ' argument's name.
        sqlCommand.Parameters.AddWithValue("@SavedFormulaID", SensorID)
        Try
            sqlCommand.ExecuteNonQuery()
        Finally
            sqlConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only row 0 of tbljoin is sent, keyed by id. Returns 0 on success and 3 on any failure,
    ''' after logging the message.
    ''' </summary>
    Public Function update_tblSavedFormula(ByVal tbljoin As DataTable, ByRef id As Integer) As Long
        Dim sqlConnection As New SqlClient.SqlConnection
        Try
            Dim sqlCommand As New SqlClient.SqlCommand
            sqlConnection.ConnectionString = m_Connection.ConnectionString
            sqlCommand.Connection = sqlConnection
            sqlConnection.Open()
            sqlCommand.CommandType = CommandType.StoredProcedure
            sqlCommand.CommandText = "usp_tblSavedFormula_Update"
            sqlCommand.Parameters.AddWithValue("@ID", id)
            ' Item returns an Object. A DBNull value in the column is sent as SQL NULL, and the
            ' parameter type follows whatever type the column holds.
            sqlCommand.Parameters.AddWithValue("@Name", tbljoin.Rows(0).Item("Name"))
            sqlCommand.Parameters.AddWithValue("@FormulaContent", tbljoin.Rows(0).Item("FormulaContent"))

            sqlCommand.ExecuteNonQuery()
            ' Closing here and again in Finally causes no error, because Close on a closed
            ' SqlConnection does nothing. The Finally call covers the failure paths, including a
            ' failed Open.
            sqlConnection.Close()

        Catch ex As Exception
            WriteLog("usp_tblSavedFormula_Update" & ex.Message)
            Return 3
        Finally
            sqlConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Only row 0 of tbljoin is sent. Returns 0 on success and 3 on any failure, including an
    ''' empty table, after logging the message.
    ''' </summary>
    Public Function updatetblJoinSensorType_LoggerModule(ByVal tbljoin As DataTable, ByRef JionSentype_LoggerModuleID As Integer) As Long
        Dim sqlConnection As New SqlClient.SqlConnection
        Try
            Dim sqlCommand As New SqlClient.SqlCommand
            sqlConnection.ConnectionString = m_Connection.ConnectionString
            sqlCommand.Connection = sqlConnection
            sqlConnection.Open()
            sqlCommand.CommandType = CommandType.StoredProcedure
            sqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Update_Arithmetic"
            sqlCommand.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", tbljoin.Rows(0).Item("JoinSensorType_LoggerModuleID"))
            sqlCommand.Parameters.AddWithValue("@SensorAliasName", tbljoin.Rows(0).Item("SensorAliasName"))
            sqlCommand.Parameters.AddWithValue("@SensorValue", tbljoin.Rows(0).Item("SensorValue"))
            sqlCommand.Parameters.AddWithValue("@LoggerModuleName", tbljoin.Rows(0).Item("LoggerModuleName"))
            ' The timestamp is passed as the column's own value, with its type inferred. The
            ' Sonati update below sends it as formatted text instead.
            sqlCommand.Parameters.AddWithValue("@LastValueUpdatedDateTime", tbljoin.Rows(0).Item("LastValueUpdatedDateTime"))
            sqlCommand.ExecuteNonQuery()
            sqlConnection.Close()

        Catch ex As Exception
            WriteLog("usp_tblJoinSensorType_LoggerModule_Update_Arithmetic" & ex.Message)
            Return 3
        Finally
            sqlConnection.Close()
        End Try

    End Function
    ''' <summary>
    ''' Updates one sensor row, chosen by its alias name, with a new value and time. The ByRef
    ''' arguments are only read. The function returns 0 by falling through on success, or 3 after
    ''' logging a failure.
    ''' </summary>
    Public Function tblJoinSensorType_LoggerModule_Update_Sonati(ByRef SensorAliasName As String, ByRef LastValueUpdatedDateTime As Date, ByRef SensorValue As Double) As Long
        Dim sqlConnection As New SqlClient.SqlConnection
        Try
            Dim sqlCommand As New SqlClient.SqlCommand
            sqlConnection.ConnectionString = m_Connection.ConnectionString
            sqlCommand.Connection = sqlConnection
            sqlConnection.Open()
            sqlCommand.CommandType = CommandType.StoredProcedure
            sqlCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Update_Sonati"
            sqlCommand.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
            ' The date goes to the server as text, not as a Date, and the server converts it. HH
            ' gives 24-hour time. The pattern is applied with the invariant culture, so the text
            ' always uses "/" and the Gregorian calendar whatever the service's culture.
            sqlCommand.Parameters.AddWithValue("@LastValueUpdatedDateTime", LastValueUpdatedDateTime.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
            ' The Double is sent as a SQL float.
            sqlCommand.Parameters.AddWithValue("@SensorValue", SensorValue)
            sqlCommand.ExecuteNonQuery()
            sqlConnection.Close()

        Catch ex As Exception
            WriteLog("usp_tblJoinSensorType_LoggerModule_Update_Sonati" & ex.Message)
            Return 3
        Finally
            sqlConnection.Close()
        End Try

    End Function
    ''' <summary>
    ''' Any database error propagates to the caller, after the connection is closed if it was
    ''' opened.
    ''' </summary>
    Public Function ISSensorExist(ByVal SensorAliasName As String) As Boolean
        Dim sqlConnection As New SqlClient.SqlConnection
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim DoesExist As Boolean
        ' The connection string comes from the registry key Software\Lordabex\AWS\Config through
        ' GetRegKey, not from m_Connection. This check can therefore run against a different
        ' database from the rest of the class.
        sqlConnection.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        sqlCommand.Connection = sqlConnection
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure

        DoesExist = False
        sqlCommand.CommandText = "usp_DoesStationHaveSensor"
        ' The station code comes from the stWmocode field, so that field must be set before this
        ' is called.
        sqlCommand.Parameters.AddWithValue("@WMOCODE", stWmocode)
        sqlCommand.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
        Try
            ' ExecuteScalar returns the first column of the first row. When the procedure returns
            ' no rows it returns Nothing, which gives False; otherwise that value decides the
            ' result.
            If sqlCommand.ExecuteScalar = Nothing Then
                DoesExist = False
            Else
                DoesExist = True

            End If
        Finally
            ' Open sits outside the Try, so a failed Open propagates with nothing left to close.
            sqlConnection.Close()
        End Try
        Return DoesExist

    End Function

    ''' <summary>
    ''' Returns the AWSVendorID of the first row matching VendorName. It returns 0 when no row
    ''' matches or the value cannot be read, so 0 means both "not found" and "unreadable".
    ''' Connection and query errors propagate to the caller.
    ''' </summary>
    Public Function GetVendorIDBYName(ByVal VendorName As String) As Long
        Dim VendorId As Long = 0
        Dim sqlConnection As New SqlClient.SqlConnection
        Dim sqlCommand As New SqlClient.SqlCommand

        ' As in ISSensorExist, the connection string is read from the registry rather than from
        ' m_Connection.
        sqlConnection.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        sqlCommand.Connection = sqlConnection
        ' Because the connection is already open, Fill leaves it open afterwards, which is why the
        ' Finally below must close it.
        sqlConnection.Open()
        sqlCommand.CommandType = CommandType.StoredProcedure
        sqlCommand.CommandText = "usp_tblAWSVendors_SelectRowByName"

        Dim DS As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter

        sqlDA.SelectCommand = sqlCommand
        sqlCommand.Parameters.AddWithValue("@VendorName", VendorName)
        Try
            sqlDA.Fill(DS, "tblVendor")
        Finally
            sqlConnection.Close()
        End Try
        Try
            ' For example, an unknown vendor name fills a table with no rows, so Rows(0) throws
            ' and 0 is returned. A DBNull id fails the late-bound conversion to Long and also
            ' gives 0.
            VendorId = DS.Tables(0).Rows(0).Item("AWSVendorID")

        Catch ex As Exception
            VendorId = 0
        End Try

        Return VendorId

    End Function

End Class
