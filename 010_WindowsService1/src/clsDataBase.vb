' Wraps SQL Server stored procedures that return daily-data reports and that edit or delete
' sensor-join and saved-formula rows. Each constructor builds a clsConnection and keeps it in
' m_Connection. The report and update methods open their own short-lived SqlConnection from that
' connection string rather than using m_CON, which only Connection_Open and Connection_Close
' touch. Report methods fill a fresh DataSet and hand the table back through a ByRef argument,
' logging failures with WriteLog instead of throwing. The delete methods and ISSensorExist let
' database errors reach the caller, while the update methods turn them into a status code.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class clsDataBase
    ''' <summary>
    ''' Shared connection that only Connection_Open and Connection_Close use; no query method in
    ''' this class runs on it.
    ''' </summary>
    Private m_CON As New SqlClient.SqlConnection()
    ''' <summary>
    ''' Supplies the connection string for every per-call connection, so all query methods depend on
    ''' a constructor having set it.
    ''' </summary>
    Private m_Connection As clsConnection

    ''' <summary>
    ''' If clsConnection throws, the exception is passed on to the caller and no object is created.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        Try

            ' clsConnection is built before m_CON gets its string, so if that constructor throws,
            ' m_CON keeps an empty connection string.
            m_Connection = New clsConnection(ConnectionString)
            m_CON.ConnectionString = ConnectionString
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, ByVal USERID As String, ByVal Password As String, Optional ByVal TimeOut As Integer = 15)
        ' The connection string is taken from clsConnection after it assembles one from these
        ' parts, so m_CON and the per-call connections share the same string.
        m_Connection = New clsConnection(ServerName, DataSource, USERID, Password, TimeOut)
        m_CON.ConnectionString = m_Connection.ConnectionString
    End Sub

    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, Optional ByVal TimeOut As Integer = 15)
        ' Same as the credentialed overload but without user ID and password; how clsConnection
        ' builds the string from these values is left to that class.
        m_Connection = New clsConnection(ServerName, DataSource, TimeOut)
        m_CON.ConnectionString = m_Connection.ConnectionString
    End Sub

    ''' <summary>
    ''' Closes an already open connection before reopening, so calling this twice in a row gives a
    ''' fresh open connection instead of an InvalidOperationException from Open.
    ''' </summary>
    Public Sub Connection_Open()
        If m_CON.State = ConnectionState.Open Then
            m_CON.Close()
        End If
        m_CON.Open()
    End Sub

    Public Sub Connection_Close()
        m_CON.Close()
    End Sub


    ''' <summary>
    ''' Returns the first column of the first row returned by usp_tblDaily_GetWDMAX, or the sentinel
    ''' 99999 when that value is DBNull or when anything fails. Callers cannot tell those two cases
    ''' apart except through the log.
    ''' </summary>
    Public Function tblDaily_GetWDMAX(ByVal WMOCode As String, ByVal YearNum As Integer, ByVal Month As Integer, ByVal WSMax As Single) As Single
        Dim tblData As System.Data.DataTable
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        Dim ret As Single
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        ' The connection is never opened here; SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again when the fill ends.
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblDaily_GetWDMAX"

            ' AddWithValue infers each SQL type from the .NET value, so WSMax is sent as a Single
            ' and WMOCode as a String.
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@YearNum", YearNum)
            cmd.Parameters.AddWithValue("@Month", Month)
            cmd.Parameters.AddWithValue("@WSMAX", WSMax)

            ' Each value is written straight after its parameter name with no separator, so a
            ' YearNum of 2020 is logged as "@YearNum2020".
            WriteLog("@WMOCode" & WMOCode)
            WriteLog("@YearNum" & YearNum)
            WriteLog("@Month" & Month)
            WriteLog("@WSMAX" & WSMax)


            Try
                ds11.Tables("tblSamplings_YearReport").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "tblSamplings_YearReport")

            tblData = ds11.Tables("tblSamplings_YearReport")

            ' An empty result has no Rows(0), so that lookup throws and the outer Catch returns
            ' 99999, just as it does for a DBNull value.
            If IsDBNull(tblData.Rows(0).Item(0)) Then
                WriteLog("NULL")
                ret = 99999
            Else
                ' Implicit conversion from the cell's object to Single; a value that cannot be
                ' converted throws, and the outer Catch also maps that to 99999.
                ret = tblData.Rows(0).Item(0)
            End If

        Catch ex As Exception
            WriteLog(ex.Message)
            ret = 99999
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetRainSumShamsi for one year and returns the table through tblSensors. On
    ''' failure the error is only logged, and tblSensors keeps whatever the caller passed in.
    ''' </summary>
    Public Sub tblDailyGetShamsiRainSum(ByRef tblSensors As DataTable, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        ' As in the other report methods, the connection stays closed and Fill opens and closes it
        ' around the query.
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetRainSumShamsi"

            cmd.Parameters.AddWithValue("@YearNum", year)
            Try
                ds11.Tables("tblDailyGetShamsiRainSum").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates a table with this name in the new DataSet and loads every row the
            ' procedure returns into it.
            da.Fill(ds11, "tblDailyGetShamsiRainSum")

            ' The caller receives the DataTable object itself, which still belongs to the local
            ' DataSet.
            tblSensors = ds11.Tables("tblDailyGetShamsiRainSum")

        Catch ex As Exception
            WriteLog("tblDailyGetShamsiRainSum" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Runs usp_tblDaily_GetMonthlyReportInCenter for a month and year. It returns 0 on success and
    ''' 3 after logging a failure, and those two values are the only status codes it produces.
    ''' </summary>
    Public Function tblDailyMonthlyReportINCenter(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetMonthlyReportInCenter"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            ' Logs the month and year with two spaces between them, so month 5 of 1400 is logged
            ' as "usp_tblDaily_GetMonthlyReport     5  1400".
            WriteLog("usp_tblDaily_GetMonthlyReport     " & MonthNum & "  " & year)

            Try
                ds11.Tables("tblDailyMonthlyReportINCenter").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "tblDailyMonthlyReportINCenter")

            tblSensors = ds11.Tables("tblDailyMonthlyReportINCenter")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetMonthlyReportInCente" & ex.Message)
            ' On failure tblSensors is not assigned, so the caller's table reference stays as it
            ' was.
            Return 3
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fills tblSensors from usp_tblDaily_GetDaysdonotHaveSunShine for a month and year. The
    ''' function has no Return statement, so its Object result is always Nothing, and success can
    ''' only be judged by whether tblSensors was replaced.
    ''' </summary>
    Public Function tblDailyMonthlyGetDaysDonHaveSunShine(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveSunShine"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            WriteLog("tblDailyMonthlyGetDaysDonHaveSunShine   " & MonthNum & "  " & year)

            Try
                ds11.Tables("tblDailyMonthlyGetDaysDonHaveSunShine").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "tblDailyMonthlyGetDaysDonHaveSunShine")

            tblSensors = ds11.Tables("tblDailyMonthlyGetDaysDonHaveSunShine")

        Catch ex As Exception
            ' Errors are only logged; the caller's tblSensors is left untouched.
            WriteLog("tblDailyMonthlyGetDaysDonHaveSunShine" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Same pattern as the sunshine query, but for usp_tblDaily_GetDaysdonotHaveRain. The DataSet
    ''' table is named after the procedure, and the result value is always Nothing.
    ''' </summary>
    Public Function tblDailyMonthlyGetDaysDonHaveRain(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveRain"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            WriteLog("usp_tblDaily_GetDaysdonotHaveRain   " & MonthNum & "  " & year)

            Try
                ds11.Tables("usp_tblDaily_GetDaysdonotHaveRain").Clear()
            Catch ex As Exception

            End Try

            ' The table name given to Fill must match the name read back on the next line, or
            ' tblSensors would receive Nothing.
            da.Fill(ds11, "usp_tblDaily_GetDaysdonotHaveRain")

            tblSensors = ds11.Tables("usp_tblDaily_GetDaysdonotHaveRain")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHaveRain" & ex.Message)

        End Try

    End Function

    Public Function tblDaily_GetDaysDonotHaveWetTemp(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetDaysDonotHaveWetTemp"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            WriteLog("usp_tblDaily_GetDaysDonotHaveWetTemp   " & MonthNum & "  " & year)

            Try
                ds11.Tables("usp_tblDaily_GetDaysDonotHaveWetTemp").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "usp_tblDaily_GetDaysDonotHaveWetTemp")

            tblSensors = ds11.Tables("usp_tblDaily_GetDaysDonotHaveWetTemp")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysDonotHaveWetTemp" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHavePressure for a month and year. It follows the same
    ''' fill-and-assign pattern, with no status value returned.
    ''' </summary>
    Public Function tblDaily_GetDaysdonotHavePressure(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetDaysdonotHavePressure"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            WriteLog("usp_tblDaily_GetDaysdonotHavePressure   " & MonthNum & "  " & year)

            Try
                ds11.Tables("usp_tblDaily_GetDaysdonotHavePressure").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "usp_tblDaily_GetDaysdonotHavePressure")

            tblSensors = ds11.Tables("usp_tblDaily_GetDaysdonotHavePressure")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHavePressure" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetRainSum, not the Shamsi yearly variant, for one month and year, and
    ''' stores the result in a table named tblDailyMonthlyGetRainyCount.
    ''' </summary>
    Public Function tblDailyMonthlyGetRainyCount(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetRainSum"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            WriteLog("tblDailyMonthlyGetRainyCount   " & MonthNum & "  " & year)

            Try
                ds11.Tables("tblDailyMonthlyGetRainyCount").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "tblDailyMonthlyGetRainyCount")

            tblSensors = ds11.Tables("tblDailyMonthlyGetRainyCount")

        Catch ex As Exception
            WriteLog("tblDailyMonthlyGetRainyCount" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveTemp with the same month and year parameters. Its rows go
    ''' to tblSensors, and its result value is always Nothing.
    ''' </summary>
    Public Function tblGetDaysdonotHaveTemp(ByRef tblSensors As DataTable, ByVal MonthNum As Integer, ByVal year As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetDaysdonotHaveTemp"
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            cmd.Parameters.AddWithValue("@YearNum", year)

            WriteLog("usp_tblDaily_GetDaysdonotHaveTemp   " & MonthNum & "  " & year)

            Try
                ds11.Tables("usp_tblDaily_GetDaysdonotHaveTemp").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "usp_tblDaily_GetDaysdonotHaveTemp")

            tblSensors = ds11.Tables("usp_tblDaily_GetDaysdonotHaveTemp")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHaveTemp" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_YearReport for one station code and year and returns 0 on success or 3 on
    ''' failure. Unlike most other report methods, it writes nothing to the log, even on error.
    ''' </summary>
    Public Function tblDaily_YearReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal YearNum As Integer)

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_YearReport"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@YearNum", YearNum)

            Try
                ds11.Tables("tblSamplings_YearReport").Clear()
            Catch ex As Exception

            End Try

            ' The DataSet table name matches the one tblDaily_GetWDMAX uses, but each call has its
            ' own new DataSet, so the two never share data.
            da.Fill(ds11, "tblSamplings_YearReport")

            tblSensors = ds11.Tables("tblSamplings_YearReport")

        Catch ex As Exception
            Return 3
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetMonthlyReport for one station, month and year. It returns 0 on success
    ''' and 3 on failure without logging the exception; only the inputs are logged beforehand.
    ''' </summary>
    Public Function tblDailyMonthlyReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As Integer, ByVal year As Integer)


        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim cn11 As SqlClient.SqlConnection
        Dim ds11 As DataSet
        cmd = New System.Data.SqlClient.SqlCommand
        cn11 = New System.Data.SqlClient.SqlConnection
        da = New System.Data.SqlClient.SqlDataAdapter
        ds11 = New DataSet
        cn11.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cn11

        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblDaily_GetMonthlyReport"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@Month", MonthNum)
            ' This procedure takes the year as @Year, whereas the other monthly queries pass
            ' @YearNum; renaming it would change which argument the procedure receives.
            cmd.Parameters.AddWithValue("@Year", year)

            WriteLog("usp_tblDaily_GetMonthlyReport   " & WMOCode & "  " & MonthNum & "  " & year)

            Try
                ds11.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds11, "tblSamplings_DateTime_Monthly")

            tblSensors = ds11.Tables("tblSamplings_DateTime_Monthly")

        Catch ex As Exception
            Return 3
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Open and ExecuteNonQuery errors propagate to the caller.
    ''' </summary>
    Public Sub DeleteFromtbltblJoinSensorType_LoggerModule(ByVal SensorID As Long)

        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim conn As New System.Data.SqlClient.SqlConnection

        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        ' Open is outside the Try, so a failed Open raises before there is an open connection to
        ' close; the Finally below covers only failures from ExecuteNonQuery.
        conn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_DeleteRow"
        cmd.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", SensorID)
        Try
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub

    Public Sub DeleteFromtbltblSavedFormula(ByVal SensorID As Long)

        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim conn As New System.Data.SqlClient.SqlConnection

        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        conn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tbltblSavedFormula_DeleteRows"
        cmd.Parameters.AddWithValue("@SavedFormulaID", SensorID)
        Try
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Updates one saved formula by ID, using only the Name and FormulaContent columns of the first
    ''' row of tbljoin. An empty table makes Rows(0) throw, which the Catch logs and turns into 3.
    ''' </summary>
    Public Function update_tblSavedFormula(ByVal tbljoin As DataTable, ByRef id As Integer) As Long

        ' Returns 0 on success and 3 on any failure, including a failed Open, after logging it.
        Dim cn = New SqlClient.SqlConnection
        Try

            Dim cmd = New SqlClient.SqlCommand


            cn.ConnectionString = m_Connection.ConnectionString
            cmd.Connection = cn

            cn.Open()

            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "usp_tblSavedFormula_Update"
            ' id is passed ByRef but only read, so the caller's variable is never changed here.
            cmd.Parameters.AddWithValue("@ID", id)
            cmd.Parameters.AddWithValue("@Name", tbljoin.Rows(0).Item("Name"))
            cmd.Parameters.AddWithValue("@FormulaContent", tbljoin.Rows(0).Item("FormulaContent"))


            cmd.ExecuteNonQuery()
            ' Closing here and again in Finally does no harm, because Close on an already closed
            ' SqlConnection does nothing.
            cn.Close()

        Catch ex As Exception
            WriteLog("usp_tblSavedFormula_Update" & ex.Message)
            ' With no Return on the success path, the Long result falls back to its default of 0,
            ' which the caller reads as success.
            Return 3
        Finally
            cn.Close()
        End Try

    End Function



    ''' <summary>
    ''' Sends five columns from the first row of tbljoin to
    ''' usp_tblJoinSensorType_LoggerModule_Update_Arithmatic. The ByRef ID argument is never read or
    ''' written; the row's own JoinSensorType_LoggerModuleID column selects the record.
    ''' </summary>
    Public Function updatetblJoinSensorType_LoggerModule(ByVal tbljoin As DataTable, ByRef JionSentype_LoggerModuleID As Integer) As Long

        ' As in update_tblSavedFormula, the result is 0 on success and 3 on any logged failure.
        Dim cn = New SqlClient.SqlConnection
        Try

            Dim cmd = New SqlClient.SqlCommand


            cn.ConnectionString = m_Connection.ConnectionString
            cmd.Connection = cn

            cn.Open()

            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_Update_Arithmatic"
            ' Each Item lookup throws if the column is missing from tbljoin, and a DBNull cell is
            ' sent to the procedure as a SQL NULL.
            cmd.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", tbljoin.Rows(0).Item("JoinSensorType_LoggerModuleID"))
            cmd.Parameters.AddWithValue("@SensorAliasName", tbljoin.Rows(0).Item("SensorAliasName"))
            cmd.Parameters.AddWithValue("@SensorLocalMinValue", tbljoin.Rows(0).Item("SensorLocalMinValue"))
            cmd.Parameters.AddWithValue("@SensorLocalMaxValue", tbljoin.Rows(0).Item("SensorLocalMaxValue"))
            cmd.Parameters.AddWithValue("@LoggerModuleName", tbljoin.Rows(0).Item("LoggerModuleName"))


            cmd.ExecuteNonQuery()
            cn.Close()

        Catch ex As Exception
            WriteLog("usp_tblJoinSensorType_LoggerModule_Update_Arithmatic" & ex.Message)
            Return 3
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reports whether usp_DoesStationHaveSensor returns anything for the logger module and alias.
    ''' It uses a connection string fetched through GetRegKey rather than m_Connection, so it works
    ''' against whatever database that value names.
    ''' </summary>
    Public Function ISSensorExist(ByVal LoggerModuleID As Long, ByVal SensorAliasName As String) As Boolean
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        cn.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        cmd.Connection = cn
        ' Opened outside the Try, so a failed Open propagates without the Finally running.
        cn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        Dim ret As Boolean = False
        cmd.CommandText = "usp_DoesStationHaveSensor"
        cmd.Parameters.AddWithValue("@FK_LoggerModuleID", LoggerModuleID)
        cmd.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
        Try
            ' ExecuteScalar returns Nothing only when the result set has no rows; a first-column
            ' value of DBNull is not Nothing, so it still gives True.
            If cmd.ExecuteScalar Is Nothing Then
                ret = False
            Else
                ret = True
            End If
        Finally
            cn.Close()
        End Try
        Return ret
    End Function

End Class
