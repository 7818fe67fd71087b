' Runs SQL Server stored procedures that read daily-table data for station reports. Each method
' hands its rows back either as a DataTable through a ByRef parameter or as a single value. The
' table methods share one pattern: a fresh connection copies its string from the shared
' m_Connection, a stored-procedure command is wired into a SqlDataAdapter, Fill loads a new
' DataSet under a fixed table name, and that table is assigned to the caller's variable. Errors
' inside each Try go to a database log through DatabaseLayer.usp_tblLogs_Insert, tagged with the
' shared stWmocode, and in most methods also to the local log through WriteLogStandardReports;
' they then become a return code or sentinel rather than being rethrown. Every call builds and
' discards its own objects, so the methods need no particular call order.
Imports System.Data.SqlClient

Partial Public Class clsDataBase
    
#Region "tblDLR"
    ''' <summary>
    ''' Asks usp_tblDaily_IsDayExist about one date string and station code and returns True only
    ''' when the scalar it gives back is above zero. The date travels as text, so its format has to
    ''' be one the procedure accepts.
    ''' </summary>
    Public Function IsDateExist(ByVal dt As String, ByVal WmoCode As String) As Boolean
        Dim Command As SqlCommand
        Dim Connection As SqlConnection = New SqlConnection
        Command = New SqlCommand
        ' Unlike the other methods here, the connection string comes from the registry through
        ' GetRegKey rather than from m_Connection. This check therefore follows that registry
        ' setting, even when it differs from the one the other methods use.
        Connection.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        Command.Connection = Connection
        ' The open happens before the Try, so a failure to connect is not caught or logged here
        ' and reaches the caller. The Finally below covers only the work inside the Try.
        Connection.Open()
        Command.CommandType = CommandType.StoredProcedure
        Command.CommandText = "usp_tblDaily_IsDayExist"
        Command.Parameters.AddWithValue("@strDate", dt)
        Command.Parameters.AddWithValue("@WMOCode", WmoCode)
        Try
            Dim count As Integer
            ' ExecuteScalar gives the first column of the first row. With no rows it yields
            ' Nothing, which CInt turns into 0, so an empty result means False. A DBNull value
            ' makes CInt throw, which lands in the Catch and also gives False. For example, a
            ' returned count of 2 gives True and a count of 0 gives False.
            count = CInt(Command.ExecuteScalar())
            If count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' From the caller's side, a failed check returns the same False as a date that is
            ' absent, so only these two log entries tell the cases apart.
            WriteLogStandardReports("GetlastDateThatIsCompleteIntblDaily" & ex.Message)
            ' The database entry is tagged with the shared stWmocode field, not the WmoCode
            ' argument, and is stamped with local time in yyyy/MM/dd HH:mm:ss form.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_IsDayExist" & ex.Message)
            Return False
        Finally
            ' Runs on every exit from the Try, including both Returns, so the connection opened
            ' above is closed whether the count was read or the call failed.
            Connection.Close()
        End Try

    End Function
    'Call SP usp_tblDaily_GetMonthlyReportShamsi from SQL 
    Public Function tblDailyMonthlyReport_Shamsi(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As Integer, ByVal year As Integer)
        ' Fills tblSensors with the rows from usp_tblDaily_GetMonthlyReportShamsi for one station,
        ' month and year. With no declared type the function returns an Object: 0 after a
        ' successful fill, or 3 after any failure in the Try, in which case tblSensors keeps what
        ' the caller passed in.
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        ' Only the connection string is copied from m_Connection. The connection is never opened
        ' here because SqlDataAdapter.Fill opens a closed connection itself and closes it again
        ' afterwards.
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetMonthlyReportShamsi"
            ' AddWithValue infers the SQL type from the .NET value, so the Integer month and year
            ' go as int. The names must match the procedure's own: this one takes @Year, where the
            ' later month-and-year methods send @YearNum.
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@Year", year)
            WriteLogStandardReports("usp_tblDaily_GetMonthlyReportShamsi   " & WMOCode & "  " & (MonthNum) & "  " & year)
            Try
                ' The DataSet was created empty a few lines up, so the lookup by name gives
                ' Nothing and Clear raises. The empty Catch absorbs that, and Fill below starts
                ' from no rows either way.
                DataSet.Tables("usp_tblDaily_GetMonthlyReportShamsi").Clear()
            Catch ex As Exception

            End Try
            ' Fill adds the rows the procedure returns to a table of this name in the new DataSet.
            ' The caller then receives that same table object.
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetMonthlyReportShamsi")
            tblSensors = DataSet.Tables("usp_tblDaily_GetMonthlyReportShamsi")
        Catch ex As Exception
            ' Only the database log records this failure; the local log holds the parameter line
            ' written above but no error text.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMonthlyReportShamsi" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
    ' Call SP usp_tblDaily_GetDailyReportShamsi From SQL 
    Public Function tblDaily_DailyReport_Shamsi(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartTime As String, ByVal EndTime As String)
        ' Fills tblSensors from usp_tblDaily_GetDailyReportShamsi for one station between
        ' StartTime and EndTime. It returns 0 on success, or 3 on failure with tblSensors left as
        ' passed. Both times are sent as strings, so their format must be one the procedure can
        ' read.
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetDailyReportShamsi"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.Parameters.AddWithValue("@StartTime", StartTime)
            Command.Parameters.AddWithValue("@EndTime", EndTime)
            Try
                DataSet.Tables("usp_tblDaily_GetDailyReportShamsi").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetDailyReportShamsi")
            tblSensors = DataSet.Tables("usp_tblDaily_GetDailyReportShamsi")
        Catch ex As Exception
            ' Nothing in this method writes to the local log, on success or failure, so this
            ' database entry is the only trace of an error.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDailyReportShamsi" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function
    Public Function tblDaily_GetWDMAX(ByVal WMOCode As String, YearNum As Integer, ByVal Month As Integer, ByVal WsMax As Single) As Single
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetWDMAX"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.Parameters.AddWithValue("@YearNum", YearNum)
            Command.Parameters.AddWithValue("@Month", Month)
            ' AddWithValue sends a Single as a SQL real, so WsMax reaches the procedure at single
            ' precision.
            Command.Parameters.AddWithValue("@WSMax", WsMax)
            ' Each parameter gets its own line in the local log, with the value appended directly
            ' after its name and no separator; month 7, for example, is logged as "@Month7".
            WriteLogStandardReports("@WMOCode" & WMOCode)
            WriteLogStandardReports("@YearNum" & YearNum)
            WriteLogStandardReports("@Month" & Month)
            WriteLogStandardReports("@WSMax" & WsMax)
            Try
                DataSet.Tables("usp_tblDaily_GetWDMAX").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetWDMAX")
            ' With no rows, Rows(0) throws and the Catch returns the same 99999 as this DBNull
            ' branch. Only this "NULL" log line shows which of the two happened.
            If IsDBNull(DataSet.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0)) Then
                WriteLogStandardReports("NULL")
                Return 99999
                
            Else
                ' CSng converts whatever numeric type the procedure returns; a stored 270, for
                ' example, comes back as 270.0.
                Return CSng(DataSet.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0))
           
            End If
        Catch ex As Exception
            WriteLogStandardReports(ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetWDMAX" & ex.Message)
            Return 99999
        End Try

    End Function
    ' Call SP usp_tblDaily_GetRainSumShamsi From SQL 
    Public Sub tblDailyGetShamsiRainSum(ByRef tblSensors As DataTable, ByVal year As Integer)
        ' Fills tblSensors from usp_tblDaily_GetRainSumShamsi for a whole year. As a Sub it gives
        ' no success flag, so after a failure the caller's table is left as it was and the error
        ' shows only in the two logs.
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetRainSumShamsi"
            Command.Parameters.AddWithValue("@YearNum", year)
            Try
                ' This DataSet table name differs from the procedure name. It only has to agree
                ' with the Fill and the lookup below, while the database log still quotes the
                ' procedure name.
                DataSet.Tables("tblDailyGetShamsiRainSum").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblDailyGetShamsiRainSum")
            tblSensors = DataSet.Tables("tblDailyGetShamsiRainSum")
        Catch ex As Exception
            WriteLogStandardReports("tblDailyGetShamsiRainSum" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetRainSumShamsi" & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Fills tblSensors from usp_tblDaily_GetMonthlyReportInCenter for a month and year with no
    ''' station argument. It returns 0 on success, or 3 on failure with tblSensors left as passed.
    ''' </summary>
    Public Function tblDailyMonthlyReportINCenter(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetMonthlyReportInCenter"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)

            ' The local log labels this call usp_tblDaily_GetMonthlyReport, so that is the text to
            ' search for when tracing it.
            WriteLogStandardReports("usp_tblDaily_GetMonthlyReport     " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("tblDailyMonthlyReportINCenter").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblDailyMonthlyReportINCenter")
            tblSensors = DataSet.Tables("tblDailyMonthlyReportINCenter")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetMonthlyReportInCente" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetMonthlyReportInCenter" & ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns 0 on success and 3 on failure, when tblSensors keeps whatever the caller passed in.
    ''' The same holds for the rain, wet-temperature, pressure, rainy-count and temperature methods
    ''' below.
    ''' </summary>
    Public Function tblDailyMonthlyGetDaysDonHaveSunShine(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        ' Runs usp_tblDaily_GetDaysdonotHaveSunShine with only a month and year, so any narrowing
        ' to a station has to happen inside the procedure or in the caller.
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetDaysdonotHaveSunShine"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)
            WriteLogStandardReports("tblDailyMonthlyGetDaysDonHaveSunShine   " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("tblDailyMonthlyGetDaysDonHaveSunShine").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblDailyMonthlyGetDaysDonHaveSunShine")
            tblSensors = DataSet.Tables("tblDailyMonthlyGetDaysDonHaveSunShine")
        Catch ex As Exception
            WriteLogStandardReports("tblDailyMonthlyGetDaysDonHaveSunShine" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveSunShine" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow for usp_tblDaily_GetDaysdonotHaveRain. Here the DataSet table takes the
    ''' procedure's name, which must match between the Fill and the lookup below.
    ''' </summary>
    Public Function tblDailyMonthlyGetDaysDonHaveRain(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetDaysdonotHaveRain"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)
            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHaveRain   " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("usp_tblDaily_GetDaysdonotHaveRain").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetDaysdonotHaveRain")
            tblSensors = DataSet.Tables("usp_tblDaily_GetDaysdonotHaveRain")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHaveRain" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveRain" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow for usp_tblDaily_GetDaysDonotHaveWetTemp, taking only a month and year.
    ''' </summary>
    Public Function tblDaily_GetDaysDonotHaveWetTemp(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetDaysDonotHaveWetTemp"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)
            WriteLogStandardReports("usp_tblDaily_GetDaysDonotHaveWetTemp   " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("usp_tblDaily_GetDaysDonotHaveWetTemp").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetDaysDonotHaveWetTemp")
            tblSensors = DataSet.Tables("usp_tblDaily_GetDaysDonotHaveWetTemp")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetDaysDonotHaveWetTemp" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysDonotHaveWetTemp" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow for usp_tblDaily_GetDaysdonotHavePressure, taking only a month and year.
    ''' </summary>
    Public Function tblDaily_GetDaysdonotHavePressure(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetDaysdonotHavePressure"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)
            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHavePressure   " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("usp_tblDaily_GetDaysdonotHavePressure").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetDaysdonotHavePressure")
            tblSensors = DataSet.Tables("usp_tblDaily_GetDaysdonotHavePressure")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHavePressure" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHavePressure" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' The procedure called here is usp_tblDaily_GetRainSum, while the DataSet table takes the
    ''' method's name. tblSensors holds whatever columns that procedure returns for the month and
    ''' year.
    ''' </summary>
    Public Function tblDailyMonthlyGetRainyCount(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetRainSum"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)
            WriteLogStandardReports("tblDailyMonthlyGetRainyCount   " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("tblDailyMonthlyGetRainyCount").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblDailyMonthlyGetRainyCount")
            tblSensors = DataSet.Tables("tblDailyMonthlyGetRainyCount")
        Catch ex As Exception
            WriteLogStandardReports("tblDailyMonthlyGetRainyCount" & ex.Message)
            ' The local entry above is labelled with the method name, while this database entry
            ' quotes usp_tblDaily_GetRainSum, so one failure appears under two different labels.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetRainSum" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow for usp_tblDaily_GetDaysdonotHaveTemp, taking only a month and year. This is the
    ''' last of the methods covered by the shared summary above.
    ''' </summary>
    Public Function tblGetDaysdonotHaveTemp(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim Command As New SqlCommand
        Dim Connection As SqlConnection
        Dim DataAdapter As New SqlDataAdapter
        Dim DataSet As New DataSet
        Connection = New SqlConnection
        Connection.ConnectionString = m_Connection.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetDaysdonotHaveTemp"
            Command.Parameters.AddWithValue("@Month", MonthNum)
            Command.Parameters.AddWithValue("@YearNum", year)
            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHaveTemp   " & (MonthNum) & "  " & year)
            Try
                DataSet.Tables("usp_tblDaily_GetDaysdonotHaveTemp").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetDaysdonotHaveTemp")
            tblSensors = DataSet.Tables("usp_tblDaily_GetDaysdonotHaveTemp")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetDaysdonotHaveTemp" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetDaysdonotHaveTemp" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

#End Region

End Class
