' Runs one SQL Server stored procedure per public function, over sampling, FRC and daily records,
' and hands the resulting rows back to the caller. Each function builds its own connection,
' command, adapter and DataSet, binds its arguments as named parameters and calls Fill. The filled
' DataTable goes back through the ByRef tblSensors argument, and the function result is a status
' code: 0 after a successful Fill, otherwise 2 or 3. Exceptions are caught, logged through
' DatabaseLayer.usp_tblLogs_Insert (some also through WriteLogStandardReports) and not rethrown,
' so callers must check the code. The only state the functions share is
' DatabaseLayer.ConnectionString and stWmocode.
Imports System.Data.SqlClient

Partial Public Class clsDataBase
    ''' <summary>
    ''' Runs usp_tblSamplings_GetValue4WindDirection for one WMOCode between two sample date-time
    ''' strings. It returns 2 on failure, where every other function here returns 3, so callers can
    ''' tell this call's failure apart by the code alone. On failure tblSensors keeps whatever the
    ''' caller passed in, because the assignment after Fill is skipped.
    ''' </summary>
    Public Function tblSamplings_GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As SqlConnection
        Dim mds As New DataSet

        sqlCmd = New SqlCommand
        sqlConn = New SqlConnection

        ' The connection string is read on each call, so a change to
        ' DatabaseLayer.ConnectionString affects the next call. The connection is never opened
        ' here: SqlDataAdapter.Fill opens a closed connection and closes it again when it
        ' finishes.
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd.Connection = sqlConn
        ' With StoredProcedure, CommandText holds only the procedure name, and SqlClient binds
        ' parameters by name, not by position. Each "@" name below must match a parameter the
        ' procedure declares.
        sqlCmd.CommandType = CommandType.StoredProcedure
        ' SelectCommand is the command that Fill executes.
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSamplings_GetValue4WindDirection"
            ' AddWithValue infers the SQL type from the .NET type, so these date-time strings are
            ' sent as nvarchar and the server converts them itself. A string it cannot convert
            ' raises the error inside Fill, and the function returns 2.
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            sqlCmd.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)
            Try
                mds.Tables("tblSamplings_GetValue4WindDirection").Clear()
            Catch ex As Exception

            End Try
            ' Fill runs the procedure and adds a table with this name to the new DataSet, holding
            ' the first result set. A result with columns but no rows still gives an empty table.
            ' If the procedure returns no result set at all, no table is created, so tblSensors
            ' becomes Nothing while the result is still 0.
            sqlAdp.Fill(mds, "tblSamplings_GetValue4WindDirection")
            ' This is the only write to tblSensors, and it is reached only after Fill succeeds.
            tblSensors = mds.Tables("tblSamplings_GetValue4WindDirection")
        Catch ex As Exception
            ' The log row is tagged with stWmocode, not with the WMOCode argument. The message is
            ' the procedure name followed directly by the exception text, with no separator.
            ' Because this call sits inside the Catch, an exception thrown while logging escapes
            ' to the caller instead of producing the return code.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_GetValue4WindDirection" & ex.Message)
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs a procedure whose name ends in _withQuality, for a WMOCode, a sensor alias and a
    ''' start/end date-time string pair. It returns 0 on success and 3 on any failure.
    ''' </summary>
    Public Function tblFRC_DateTime_TextBoxsWD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            ' The procedure name carries the _withQuality suffix, but the table filled below does
            ' not. Callers should read the rows from tblSensors rather than look the table up by
            ' name.
            sqlCmd.CommandText = "usp_tblFRC_DateTime_TextBoxsWD_withQuality"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            sqlCmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                mds.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = mds.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_DateTime_TextBoxsWD_withQuality" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    Public Function usp_tblSamplings_SensorAlias_Value_Count(ByRef tblSensors As DataTable, ByVal val As Double, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim mds As New DataSet
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSamplings_SensorAlias_Value_Count"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            sqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            sqlCmd.Parameters.AddWithValue("@year", year)
            ' @Value is added last, but since binding is by name, its position among the
            ' parameters does not affect the call.
            sqlCmd.Parameters.AddWithValue("@Value", val)
            Try
                mds.Tables("usp_tblSamplings_SensorAlias_Value_Count").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "usp_tblSamplings_SensorAlias_Value_Count")
            tblSensors = mds.Tables("usp_tblSamplings_SensorAlias_Value_Count")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_SensorAlias_Value_Count" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Takes the same parameters as the previous function and binds them identically. Only the
    ''' procedure name, the table name and the log text differ, so a change to one parameter list
    ''' must be repeated in the other.
    ''' </summary>
    Public Function usp_tblSamplings_SensorAlias_Value_Count_koochektar(ByRef tblSensors As DataTable, ByVal val As Double, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim mds As New DataSet
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSamplings_SensorAlias_Value_Count_koochektar"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            sqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            sqlCmd.Parameters.AddWithValue("@year", year)
            sqlCmd.Parameters.AddWithValue("@Value", val)
            Try
                mds.Tables("usp_tblSamplings_SensorAlias_Value_Count_koochektar").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "usp_tblSamplings_SensorAlias_Value_Count_koochektar")
            tblSensors = mds.Tables("usp_tblSamplings_SensorAlias_Value_Count_koochektar")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_SensorAlias_Value_Count_koochektar" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same four parameters as the TextBoxsWD functions, but it calls
    ''' usp_tblsamplings_DateTime_TextBoxsWD_NoQulity. It is the only function here that lifts the
    ''' command timeout.
    ''' </summary>
    Public Function tblsamplings_DateTime_TextBoxsWD_NoQulity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        ' A CommandTimeout of 0 removes SqlCommand's default 30-second limit, so Fill waits until
        ' the server finishes. A query that never completes blocks the calling thread
        ' indefinitely.
        sqlCmd.CommandTimeout() = 0
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblsamplings_DateTime_TextBoxsWD_NoQulity"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            sqlCmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ' The table name is the same string used by tblFRC_DateTime_TextBoxsWD and
                ' tblFRC_DateTime_TextBoxsWD_NoQulity. Each call builds its own DataSet, so the
                ' names never collide, but tblSensors.TableName cannot tell the three results
                ' apart.
                mds.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = mds.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch ex As Exception
            ' Writes a local log entry before the database log. If the database insert then
            ' throws, the local entry has already been written and the exception reaches the
            ' caller.
            WriteLogStandardReports("tblFRC_DateTime_TextBoxsWD rain " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblsamplings_DateTime_TextBoxsWD_NoQulity" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblSamplings_Rain_Sum with the same WMOCode, alias and start/end strings as the
    ''' TextBoxsWD functions. It keeps the default command timeout.
    ''' </summary>
    Public Function usp_tblSamplings_Rain_Sum(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSamplings_Rain_Sum"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            sqlCmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                mds.Tables("usp_tblSamplings_Rain_Sum").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "usp_tblSamplings_Rain_Sum")
            tblSensors = mds.Tables("usp_tblSamplings_Rain_Sum")
        Catch ex As Exception
            ' The local log text is the prefix followed directly by the exception message. For
            ' example, a broken connection is logged as the prefix immediately joined to that
            ' error's text.
            WriteLogStandardReports("usp_tblSamplings_Rain_Sum err" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_Rain_Sum" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same shape as tblsamplings_DateTime_TextBoxsWD_NoQulity but calls
    ''' usp_tblFRC_DateTime_TextBoxsWD_NoQulity. It uses the default timeout and writes only the
    ''' database log on failure.
    ''' </summary>
    Public Function tblFRC_DateTime_TextBoxsWD_NoQulity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblFRC_DateTime_TextBoxsWD_NoQulity"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            sqlCmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                mds.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = mds.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_DateTime_TextBoxsWD_NoQulity" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' MonthNum and Year arrive as strings here, so they are sent as nvarchar. If the procedure
    ''' declares them as int, the server converts "7" to 7, while a non-numeric string fails inside
    ''' Fill and the function returns 3.
    ''' </summary>
    Public Function tblFRCs_DateTime_Monthly(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal MonthNum As String, ByVal Year As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblFRCs_DateTime_Monthly"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            sqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            sqlCmd.Parameters.AddWithValue("@year", Year)
            Try
                mds.Tables("tblFRCs_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tblFRCs_DateTime_Monthly")
            tblSensors = mds.Tables("tblFRCs_DateTime_Monthly")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRCs_DateTime_Monthly" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblSampling_GetmaxTemp for one WMOCode and a single sample date string, with no
    ''' sensor alias.
    ''' </summary>
    Public Function tblSampling_GetMaxTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSampling_GetmaxTemp"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@SampleDate", SampleDate)
            Try
                mds.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try


            ' Fill names the new table tblSampling_GetMinTemp, and that string is the TableName
            ' callers see on tblSensors.
            sqlAdp.Fill(mds, "tblSampling_GetMinTemp")
            tblSensors = mds.Tables("tblSampling_GetMinTemp")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSampling_GetmaxTemp" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Takes no sensor alias; only WMOCode, month and year go to
    ''' usp_tbldaily_AirTemperature_MaxAVG_Month. Month and year are passed as strings, like in
    ''' tblFRCs_DateTime_Monthly.
    ''' </summary>
    Public Function tbldaily_AirTemperature_MaxAVG_Month(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As String, ByVal Year As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tbldaily_AirTemperature_MaxAVG_Month"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            sqlCmd.Parameters.AddWithValue("@year", Year)
            Try
                mds.Tables("tbldaily_AirTemperature_MaxAVG_Month").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tbldaily_AirTemperature_MaxAVG_Month")
            tblSensors = mds.Tables("tbldaily_AirTemperature_MaxAVG_Month")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tbldaily_AirTemperature_MaxAVG_Month" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblSamplings_YearReport for one WMOCode, a sensor name and an integer year. The
    ''' year is bound as int.
    ''' </summary>
    Public Function tblSamplings_YearReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SensorTypeName As String, ByVal YearNum As Integer)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim mds As New DataSet
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSamplings_YearReport"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The argument named SensorTypeName is bound to @SenAliasName. Callers must therefore
            ' pass whatever value the procedure matches as an alias.
            sqlCmd.Parameters.AddWithValue("@SenAliasName", SensorTypeName)
            sqlCmd.Parameters.AddWithValue("@YearNum", YearNum)
            Try
                mds.Tables("tblSamplings_YearReport").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tblSamplings_YearReport")
            tblSensors = mds.Tables("tblSamplings_YearReport")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_YearReport" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblSamplings_computingSensor(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, ByVal aliasname As String)
        Dim sqlCmd As SqlCommand
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlConn As New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim mds As New DataSet
        sqlCmd = New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlAdp.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSamplings_ComputingSensors"
            sqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            sqlCmd.Parameters.AddWithValue("@aliasname", aliasname)
            Try
                mds.Tables("tblSamplings_computingSensor").Clear()
            Catch ex As Exception

            End Try
            sqlAdp.Fill(mds, "tblSamplings_computingSensor")
            tblSensors = mds.Tables("tblSamplings_computingSensor")
        Catch ex As Exception
            ' Same failure handling as the rest of the file: one database log row tagged with
            ' stWmocode and a return of 3, leaving tblSensors untouched.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_ComputingSensors" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
End Class
