' Runs one SQL Server stored procedure per method and hands the result set back through a ByRef
' DataTable argument. Each method creates its own connection, command, adapter and DataSet, names
' the procedure, binds its arguments with AddWithValue, and lets SqlDataAdapter.Fill load the
' first result set under a fixed table name before assigning that table to the caller's variable.
' Most methods turn any exception into a numeric return code rather than letting it reach the
' caller, while the group lookups and the user check swallow, rethrow or answer False instead.
' Connection strings come from DatabaseLayer.ConnectionString, except in GetGroupInfo,
' GetInfoGroupByGroupID and ISUserExist, which copy m_Connection.ConnectionString.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

    ''' <summary>
    ''' No return type is declared, so the function returns Object: 0 on success and 3 on any
    ''' failure. tblSensors is replaced only after Fill completes, so a failed call leaves the
    ''' caller's table as it was.
    ''' </summary>
    Public Function tblSampling_GetMaxTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        ' Every call builds its own adapter, DataSet, command and connection, so repeated calls
        ' share no ADO.NET objects; only the connection string is read from DatabaseLayer.
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim Conn As New SqlConnection
        ' The connection is never opened here. Fill opens a closed connection itself and closes it
        ' again when done.
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblSampling_GetmaxTemp"

            ' AddWithValue takes its SQL type from the argument, so the String WMOCode goes out as
            ' nvarchar. A Nothing argument leaves the parameter with no value, which SqlClient
            ' treats as not supplied; unless the procedure declares a default, execution fails and
            ' the method returns 3.
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' SampleDate is sent as text. Its format must be one SQL Server can convert on the
            ' procedure side.
            cmd.Parameters.AddWithValue("@SampleDate", SampleDate)

            Try
                ' The DataSet was created a few lines up and holds no tables, so this lookup gives
                ' Nothing and the empty Catch absorbs the exception from Clear; Fill below is what
                ' creates the table. The same step appears in every method here.
                ds.Tables("tblSampling_GetMinTemp").Clear()

            Catch ex As Exception

            End Try

            ' Fill returns a row count that is not used. A result set with no rows still produces
            ' a table with its columns and zero rows, and the method returns 0; if the procedure
            ' returns no result set at all, no table is added, tblSensors becomes Nothing and 0 is
            ' still returned.
            da.Fill(ds, "tblSampling_GetMinTemp")
            ' The returned DataTable carries the name tblSampling_GetMinTemp. Any lookup by
            ' TableName must use that name.
            tblSensors = ds.Tables("tblSampling_GetMinTemp")
        Catch ex As Exception
            ' The exception object is dropped, so the caller learns only that the query failed,
            ' not whether the connection, the procedure or a parameter was the cause.
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same contract as tblSampling_GetMaxTemp: 0 on success, 3 on failure. MonthNum and Year are
    ''' passed as strings and converted by the procedure.
    ''' </summary>
    Public Function tbldaily_AirTemperature_MaxAVG_Month(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As String, ByVal Year As String)

        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tbldaily_AirTemperature_MaxAVG_Month"

            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Month and year travel as nvarchar text, for example MonthNum "7"; text the procedure
            ' cannot convert fails on the server and comes back here as code 3, not as a partly
            ' filled table.
            cmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            cmd.Parameters.AddWithValue("@year", Year)

            Try
                ds.Tables("tbldaily_AirTemperature_MaxAVG_Month").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "tbldaily_AirTemperature_MaxAVG_Month")
            tblSensors = ds.Tables("tbldaily_AirTemperature_MaxAVG_Month")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblSamplings_YearReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SensorTypeName As String, ByVal YearNum As Integer)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblSamplings_YearReport"

            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", SensorTypeName)
            cmd.Parameters.AddWithValue("@YearNum", YearNum)
            Try
                ds.Tables("tblSamplings_YearReport").Clear()

            Catch ex As Exception

            End Try

            ' A timeout or a missing procedure throws here, before the assignment below, so
            ' tblSensors keeps whatever the caller passed in.
            da.Fill(ds, "tblSamplings_YearReport")
            tblSensors = ds.Tables("tblSamplings_YearReport")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 or 3. StartDateTime and EndDateTime are sent as text, so their format must convert
    ''' on the server.
    ''' </summary>
    Public Function tblSamplings_computingSensor(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, aliasname As String)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection

        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblSamplings_ComputingSensors"

            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' An empty StartDateTime is sent as an empty nvarchar, not as NULL, so whether it is
            ' accepted depends on the procedure's own conversion; any failure there yields 3.
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' aliasname has no ByVal keyword, but Visual Basic passes parameters by value when
            ' none is given, so it behaves like the other arguments.
            cmd.Parameters.AddWithValue("@aliasname", aliasname)

            Try
                ds.Tables("tblSamplings_computingSensor").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "tblSamplings_computingSensor")
            tblSensors = ds.Tables("tblSamplings_computingSensor")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same shape as tblSamplings_computingSensor but reads usp_tblFRC_ComputingSensors. Returns 0
    ''' or 3.
    ''' </summary>
    Public Function tblFRC_ComputingSensors(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, aliasname As String)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection

        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblFRC_ComputingSensors"

            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            cmd.Parameters.AddWithValue("@aliasname", aliasname)

            Try
                ds.Tables("tblFRC_ComputingSensors").Clear()

            Catch ex As Exception

            End Try

            ' Only the first result set lands in tblFRC_ComputingSensors; Fill names any further
            ' result sets tblFRC_ComputingSensors1, tblFRC_ComputingSensors2 and so on, and those
            ' stay in the local DataSet and are not handed back.
            da.Fill(ds, "tblFRC_ComputingSensors")
            tblSensors = ds.Tables("tblFRC_ComputingSensors")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Reports nothing to the caller: the empty Catch swallows every error, so on failure tblGroup
    ''' keeps the table the caller passed in, and checking for that is the only way to notice the
    ''' failure. GroupID is a Long, so AddWithValue sends it as bigint.
    ''' </summary>
    Public Sub GetGroupInfo(ByRef tblGroup As DataTable, ByVal GroupID As Long)
        Dim Command As New SqlCommand
        Dim Conn As New SqlConnection
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Conn.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Conn
        Command.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = Command
        Try
            Try
                DS.Tables("usp_tblGroup_SelectRow").Clear()
            Catch ex As Exception

            End Try
            ' CommandText and the parameter are set after the Clear step; the order does not
            ' matter because nothing reaches the server until Fill.
            Command.CommandText = "usp_tblGroup_SelectRow"
            Command.Parameters.AddWithValue("@GroupID", GroupID)
            DA.Fill(DS, "usp_tblGroup_SelectRow")
            tblGroup = DS.Tables("usp_tblGroup_SelectRow")
        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' There is no Try around Fill, so SQL and connection errors reach the caller. This differs
    ''' from GetGroupInfo, which hides them.
    ''' </summary>
    Public Sub GetInfoGroupByGroupID(ByVal GroupID As Long, ByRef tblGroup As DataTable)
        Dim Command As New SqlCommand
        Dim Conn As New SqlConnection
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet

        Conn.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Conn
        Command.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = Command

        Try
            DS.Tables("tblGroup").Clear()
        Catch ex As Exception

        End Try
        ' The result table is named tblGroup here, while GetGroupInfo names its table after its
        ' procedure, so code that reads TableName sees different names from the two group lookups.
        Command.CommandText = "usp_GetInfoGroupByGroupID"
        Command.Parameters.AddWithValue("@GroupID", GroupID)
        DA.Fill(DS, "tblGroup")
        tblGroup = DS.Tables("tblGroup")
    End Sub

    ''' <summary>
    ''' Conn.Open and ExecuteReader sit outside the main Try, so connection or procedure errors propagate
    ''' instead of yielding False. Any returned row counts as a match; no column is examined.
    ''' </summary>
    Public Function ISUserExist(ByVal Username As String, ByVal GroupID As Long) As Boolean
        Dim Command As New SqlCommand
        Dim Conn As New SqlConnection

        Conn.ConnectionString = m_Connection.ConnectionString
        ' ExecuteReader needs an open connection and, unlike Fill, does not open one itself; a
        ' failure to open throws straight to the caller.
        Conn.Open()
        Command.Connection = Conn
        Command.CommandType = CommandType.StoredProcedure
        Command.CommandText = "usp_ISUserExist"
        Command.Parameters.AddWithValue("@GroupID", GroupID)
        Command.Parameters.AddWithValue("@Username", Username)
        Dim ListData As SqlDataReader
        Try
            ListData = Command.ExecuteReader()
        Catch
            ' The Finally further down belongs to a later Try and does not run on this path, so
            ' the connection is closed here before Throw rethrows the same exception.
            Conn.Close()
            Throw
        End Try

        Try
            If ListData.HasRows Then
                ListData.Read()
                ' Returning from inside the Try still runs the Finally, which closes the reader
                ' and then the connection before the Boolean reaches the caller.
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' An error while checking the reader after a successful execution is read as no
            ' matching user.
            Return False
        Finally
            ListData.Close()
            Conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' The station and weather lookups return 2 on failure, where the sampling queries return 3.
    ''' Callers must test for both codes.
    ''' </summary>
    Public Function tblStations_SelectAll(ByRef tblSensors As DataTable)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblStations_SelectAll"
            Try
                ds.Tables("usp_tblStations_SelectAll").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblStations_SelectAll")
            ' The caller's variable is pointed at the DataSet's new table rather than having rows
            ' copied into the old one, so any other reference held to the previous table still
            ' sees the previous rows.
            tblSensors = ds.Tables("usp_tblStations_SelectAll")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 on success or 2 on failure. tblSensors is left untouched on failure.
    ''' </summary>
    Public Function usp_tblStations_Select_By_Province(ByRef tblSensors As DataTable, ByVal ProvinceName As String)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblStations_Select_By_Province"
            ' ProvinceName is bound as nvarchar; as with the other text parameters, a Nothing
            ' value counts as not supplied and, without a server-side default, the call returns 2.
            cmd.Parameters.AddWithValue("@ProvinceName", ProvinceName)
            Try
                ds.Tables("usp_tblStations_Select_By_Province").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblStations_Select_By_Province")
            tblSensors = ds.Tables("usp_tblStations_Select_By_Province")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 or 2. Only the rows the procedure treats as active are returned.
    ''' </summary>
    Public Function usp_tblStations_SelectAll_Active(ByRef tblSensors As DataTable)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblStations_SelectAll_Active"
            Try
                ds.Tables("usp_tblStations_SelectAll_Active").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblStations_SelectAll_Active")
            tblSensors = ds.Tables("usp_tblStations_SelectAll_Active")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    Public Function usp_tblPresentWeathers_select_ByWmocode(ByRef tblSensors As DataTable, ByVal stname As String)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblPresentWeathers_select_ByWmocode"
            cmd.Parameters.AddWithValue("@stname", stname)
            Try
                ds.Tables("usp_tblPresentWeathers_select_ByWmocode").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblPresentWeathers_select_ByWmocode")
            tblSensors = ds.Tables("usp_tblPresentWeathers_select_ByWmocode")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same steps as the present-weather lookup above but against
    ''' usp_tblForecastWeathers_select_ByWmocode; returns 0 or 2.
    ''' </summary>
    Public Function usp_tblForecastWeathers_select_ByWmocode(ByRef tblSensors As DataTable, ByVal stname As String)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblForecastWeathers_select_ByWmocode"
            cmd.Parameters.AddWithValue("@stname", stname)
            Try
                ds.Tables("usp_tblForecastWeathers_select_ByWmocode").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblForecastWeathers_select_ByWmocode")
            tblSensors = ds.Tables("usp_tblForecastWeathers_select_ByWmocode")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Term_Of_Forecast is sent as int. Returns 0 or 2.
    ''' </summary>
    Public Function usp_tblForecastWeather_Select_all(ByRef tblSensors As DataTable, ByVal Term_Of_Forecast As Integer)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblForecastWeather_Select_all"
            cmd.Parameters.AddWithValue("@Term_Of_Forecast", Term_Of_Forecast)
            Try
                ds.Tables("usp_tblForecastWeather_Select_all").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblForecastWeather_Select_all")
            tblSensors = ds.Tables("usp_tblForecastWeather_Select_all")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 or 2. No filter parameter is sent.
    ''' </summary>
    Public Function usp_tblPresentWeathers_Select_all(ByRef tblSensors As DataTable)
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblPresentWeathers_Select_all"
            Try
                ds.Tables("usp_tblPresentWeathers_Select_all").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblPresentWeathers_Select_all")
            tblSensors = ds.Tables("usp_tblPresentWeathers_Select_all")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Declared As Single, so the failure code arrives as 2.0. The connection is opened explicitly,
    ''' so Fill leaves it open until Conn.Close.
    ''' </summary>
    Public Function GetSensorValue(ByRef tblSensors As DataTable, ByVal SenName As String) As Single
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Dim ds As New DataSet

        Conn.ConnectionString = DatabaseLayer.ConnectionString
        ' The Open call sits outside the Try, so a connection failure throws to the caller instead
        ' of returning 2.
        Conn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SensorValue"
            cmd.Parameters.AddWithValue("@SenName", SenName)
            ' @wmocode comes from stWmocode, not from a parameter, so stWmocode must hold the
            ' intended station before this is called.
            cmd.Parameters.AddWithValue("@wmocode", stWmocode)
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SensorValue").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "tblJoinSensorType_LoggerModule_SensorValue")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SensorValue")
        Catch ex As Exception
            ' There is no Finally, so each exit closes the connection itself: this Catch before
            ' returning 2, and the line after the Try on success.
            Conn.Close()
            Return 2
        End Try
        Conn.Close()
        ' The function's own name is never assigned before this line, so it still holds the Single
        ' default and success returns 0.
        Return GetSensorValue
    End Function
    ''' <summary>
    ''' Returns 0 on success and 2 on failure as a Single, with the same explicit open and close as
    ''' GetSensorValue; a failure to open throws to the caller instead of returning 2.
    ''' </summary>
    Public Function usp_GetPresentWeatherOfStationsByProvinceDateTime(ByRef tblSensors As DataTable, ByVal ProvinceName As String, ByVal StartTime As String) As Single
        Dim da As New SqlDataAdapter
        Dim Conn As New SqlConnection
        Dim ds As New DataSet

        Conn.ConnectionString = DatabaseLayer.ConnectionString
        Conn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_GetPresentWeatherOfStationsByProvinceDateTime"
            cmd.Parameters.AddWithValue("@ProvinceName", ProvinceName)
            ' StartTime goes out as nvarchar text, while EndTime, built on the next line from
            ' CDate, is a Date and goes out as datetime.
            cmd.Parameters.AddWithValue("@StartTime", StartTime)
            ' EndTime is two days before StartTime, so the window runs backward. For example, a
            ' StartTime of noon on day 10 gives an EndTime of noon on day 8. CDate parses with the
            ' current culture. An unparsable StartTime throws here, inside the Try, so the method
            ' returns 2.
            cmd.Parameters.AddWithValue("@EndTime", CDate(StartTime).AddDays(-2))
            Try
                ds.Tables("usp_GetPresentWeatherOfStationsByProvinceDateTime").Clear()

            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_GetPresentWeatherOfStationsByProvinceDateTime")
            tblSensors = ds.Tables("usp_GetPresentWeatherOfStationsByProvinceDateTime")
        Catch ex As Exception
            Conn.Close()
            Return 2
        End Try
        Conn.Close()
        ' As in GetSensorValue, the unassigned function name yields 0 here.
        Return usp_GetPresentWeatherOfStationsByProvinceDateTime
    End Function
    ''' <summary>
    ''' Returns 0 on success and 2 on failure.
    ''' </summary>
    Public Function tblStations_SelectRowByWMOCode(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim Conn As New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblStations_SelectRowByWMOCode"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                ds.Tables("tblStations_SelectRowByWMOCode").Clear()

            Catch ex As Exception

            End Try

            ' A WMOCode with no matching station gives a table with columns but no rows and still
            ' returns 0, so callers must check Rows.Count before reading the first row.
            da.Fill(ds, "tblStations_SelectRowByWMOCode")
            tblSensors = ds.Tables("tblStations_SelectRowByWMOCode")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
End Class
