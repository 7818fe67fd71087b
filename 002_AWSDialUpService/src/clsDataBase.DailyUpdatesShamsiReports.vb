' Moves daily and present-weather station data between the program and SQL Server stored
' procedures, as part of the partial clsDataBase class. Each write method opens its own connection
' using the string GetRegKey returns for the ICSDBConnectionString entry. It copies values from
' the first row of a DataTable, or from scalar arguments, into procedure parameters, then executes
' and closes. Read methods instead take the connection string of the shared m_Connection field and
' let a SqlDataAdapter fill a new DataSet, handing the table back through a ByRef argument. Errors
' are logged through WriteLog and swallowed, so callers see failure only as return codes, sentinel
' values or an unchanged output table.
Imports System.Data.SqlClient
Imports System.Data
Partial Public Class clsDataBase

    ''' <summary>
    ''' Sends one present-weather record to usp_InsertPresentWeather. Only row 0 of tblInsert is
    ''' read and further rows are ignored; an empty table raises an index error that the Catch logs.
    ''' Numeric columns pass through Val, so text such as "23.4" becomes 23.4 and text with no
    ''' leading number, such as "n/a", becomes 0. WMOCode, DateTime and XMLFilename go through with
    ''' their original types.
    ''' </summary>
    Sub usp_InsertPresentWeather(ByVal tblInsert As DataTable)
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim cmdExecute As New SqlClient.SqlCommand

        Try
            ' Each call builds a fresh connection, so no connection is shared between these write
            ' methods or left open between calls.
            cnDatabase.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmdExecute.Connection = cnDatabase
            cnDatabase.Open()
            cmdExecute.CommandType = CommandType.StoredProcedure
            cmdExecute.CommandText = "usp_InsertPresentWeather"

            ' Stored procedure parameters are matched by name, so the order of these AddWithValue
            ' calls does not affect which value reaches which parameter.
            cmdExecute.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0)("WMOCode"))
            cmdExecute.Parameters.AddWithValue("@DateTime", tblInsert.Rows(0)("DateTime"))
            cmdExecute.Parameters.AddWithValue("@Cur_Temp", Val(tblInsert.Rows(0)("Cur_Temp")))
            cmdExecute.Parameters.AddWithValue("@Cur_Hum", Val(tblInsert.Rows(0)("Cur_Hum")))
            cmdExecute.Parameters.AddWithValue("@Cur_WS", Val(tblInsert.Rows(0)("Cur_WS")))
            cmdExecute.Parameters.AddWithValue("@Cur_WD", Val(tblInsert.Rows(0)("Cur_WD")))
            cmdExecute.Parameters.AddWithValue("@Rain24", Val(tblInsert.Rows(0)("Rain24")))
            cmdExecute.Parameters.AddWithValue("@Horiz_View", Val(tblInsert.Rows(0)("Horiz_View")))
            cmdExecute.Parameters.AddWithValue("@XMLFilename", tblInsert.Rows(0)("XMLFilename"))
            cmdExecute.Parameters.AddWithValue("@t_Min", Val(tblInsert.Rows(0)("t_Min")))
            cmdExecute.Parameters.AddWithValue("@t_Max", Val(tblInsert.Rows(0)("t_Max")))
            cmdExecute.Parameters.AddWithValue("@weather", Val(tblInsert.Rows(0)("weather")))
            cmdExecute.ExecuteNonQuery()
        Catch ex As Exception
            ' The procedure name is joined straight to the message with no separator, and the
            ' error is not rethrown, so the caller cannot tell that the insert failed.
            WriteLog("usp_InsertPresentWeather" & ex.Message)
        End Try
        ' Sitting after the Try, this runs both on success and after a logged failure; closing a
        ' connection that never opened does nothing.
        cnDatabase.Close()
    End Sub

    ''' <summary>
    ''' Builds exactly the same parameter set from row 0 as usp_InsertPresentWeather, with the same
    ''' Val conversions, but calls usp_UpdatePresentWeather. When a column is added, both lists must
    ''' be kept in step.
    ''' </summary>
    Sub usp_UpdatePresentWeather(ByVal tblInsert As DataTable)
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim cmdExecute As New SqlClient.SqlCommand

        Try
            cnDatabase.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmdExecute.Connection = cnDatabase
            cnDatabase.Open()
            cmdExecute.CommandType = CommandType.StoredProcedure
            cmdExecute.CommandText = "usp_UpdatePresentWeather"

            cmdExecute.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0)("WMOCode"))
            cmdExecute.Parameters.AddWithValue("@DateTime", tblInsert.Rows(0)("DateTime"))
            cmdExecute.Parameters.AddWithValue("@Cur_Temp", Val(tblInsert.Rows(0)("Cur_Temp")))
            cmdExecute.Parameters.AddWithValue("@Cur_Hum", Val(tblInsert.Rows(0)("Cur_Hum")))
            cmdExecute.Parameters.AddWithValue("@Cur_WS", Val(tblInsert.Rows(0)("Cur_WS")))
            cmdExecute.Parameters.AddWithValue("@Cur_WD", Val(tblInsert.Rows(0)("Cur_WD")))
            cmdExecute.Parameters.AddWithValue("@Rain24", Val(tblInsert.Rows(0)("Rain24")))
            cmdExecute.Parameters.AddWithValue("@Horiz_View", Val(tblInsert.Rows(0)("Horiz_View")))
            cmdExecute.Parameters.AddWithValue("@XMLFilename", tblInsert.Rows(0)("XMLFilename"))
            cmdExecute.Parameters.AddWithValue("@t_Min", Val(tblInsert.Rows(0)("t_Min")))
            cmdExecute.Parameters.AddWithValue("@t_Max", Val(tblInsert.Rows(0)("t_Max")))
            cmdExecute.Parameters.AddWithValue("@weather", Val(tblInsert.Rows(0)("weather")))

            cmdExecute.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("usp_UpdatePresentWeather" & ex.Message)
        End Try
        cnDatabase.Close()
    End Sub

    ''' <summary>
    ''' Pushes one full daily summary, taken from row 0 of tblInsert, to usp_tblDaily_UpdateTable.
    ''' Unlike the present-weather methods, values are passed without Val, so AddWithValue infers
    ''' each parameter's SQL type from the cell's .NET type, and a DBNull cell is sent as SQL NULL.
    ''' Every named column must exist in the table; otherwise the lookup throws and the whole update
    ''' is skipped after logging.
    ''' </summary>
    Sub Update_tblDaily(ByVal tblInsert As DataTable)
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim cmdExecute As New SqlClient.SqlCommand
        
        Try
            cnDatabase.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmdExecute.Connection = cnDatabase
            cnDatabase.Open()

            cmdExecute.CommandType = CommandType.StoredProcedure
            cmdExecute.CommandText = "usp_tblDaily_UpdateTable"
            ' The 03, 09 and 15 suffixed columns are read as separate parameters, each keyed by
            ' its own column name.
            cmdExecute.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0)("WMOCode"))
            cmdExecute.Parameters.AddWithValue("@DateTimeMilady", tblInsert.Rows(0)("DateTimeMilady"))
            cmdExecute.Parameters.AddWithValue("@AirTemperatureMax", tblInsert.Rows(0)("AirTemperatureMax"))
            cmdExecute.Parameters.AddWithValue("@AirTemperatureMin", tblInsert.Rows(0)("AirTemperatureMin"))
            cmdExecute.Parameters.AddWithValue("@AirTemperatureAvg", tblInsert.Rows(0)("AirTemperatureAvg"))
            cmdExecute.Parameters.AddWithValue("@HumidityMin", tblInsert.Rows(0)("HumidityMin"))
            cmdExecute.Parameters.AddWithValue("@HumidityMax", tblInsert.Rows(0)("HumidityMax"))
            cmdExecute.Parameters.AddWithValue("@HumidityAvg", tblInsert.Rows(0)("HumidityAvg"))
            cmdExecute.Parameters.AddWithValue("@RainSum", tblInsert.Rows(0)("RainSum"))
            cmdExecute.Parameters.AddWithValue("@Evaporation", tblInsert.Rows(0)("Evaporation"))
            cmdExecute.Parameters.AddWithValue("@SunShine", tblInsert.Rows(0)("SunShine"))
            cmdExecute.Parameters.AddWithValue("@WSMax", tblInsert.Rows(0)("WSMax"))
            cmdExecute.Parameters.AddWithValue("@WDMax", tblInsert.Rows(0)("WDMax"))
            cmdExecute.Parameters.AddWithValue("@SurfaceTempMin", tblInsert.Rows(0)("SurfaceTempMin"))
            cmdExecute.Parameters.AddWithValue("@SurfaceTempMax", tblInsert.Rows(0)("SurfaceTempMax"))
            cmdExecute.Parameters.AddWithValue("@Humidity03", tblInsert.Rows(0)("Humidity03"))
            cmdExecute.Parameters.AddWithValue("@Humidity09", tblInsert.Rows(0)("Humidity09"))
            cmdExecute.Parameters.AddWithValue("@Humidity15", tblInsert.Rows(0)("Humidity15"))
            cmdExecute.Parameters.AddWithValue("@Temperature03", tblInsert.Rows(0)("Temperature03"))
            cmdExecute.Parameters.AddWithValue("@Temperature09", tblInsert.Rows(0)("Temperature09"))
            cmdExecute.Parameters.AddWithValue("@Temperature15", tblInsert.Rows(0)("Temperature15"))
            cmdExecute.Parameters.AddWithValue("@AirPressure03", tblInsert.Rows(0)("AirPressure03"))
            cmdExecute.Parameters.AddWithValue("@AirPressure09", tblInsert.Rows(0)("AirPressure09"))
            cmdExecute.Parameters.AddWithValue("@AirPressure15", tblInsert.Rows(0)("AirPressure15"))
            cmdExecute.Parameters.AddWithValue("@QFF03", tblInsert.Rows(0)("QFF03"))
            cmdExecute.Parameters.AddWithValue("@QFF09", tblInsert.Rows(0)("QFF09"))
            cmdExecute.Parameters.AddWithValue("@QFF15", tblInsert.Rows(0)("QFF15"))
            cmdExecute.Parameters.AddWithValue("@QFFAvg", tblInsert.Rows(0)("QFFAvg"))
            cmdExecute.Parameters.AddWithValue("@ISComplete", tblInsert.Rows(0)("ISComplete"))
            cmdExecute.Parameters.AddWithValue("@AirPressureAvg", tblInsert.Rows(0)("AirPressureAvg"))

            cmdExecute.Parameters.AddWithValue("@WetTemp03", tblInsert.Rows(0)("WetTemp03"))
            cmdExecute.Parameters.AddWithValue("@WetTemp09", tblInsert.Rows(0)("WetTemp09"))
            cmdExecute.Parameters.AddWithValue("@WetTemp15", tblInsert.Rows(0)("WetTemp15"))
            cmdExecute.Parameters.AddWithValue("@DewPoint03", tblInsert.Rows(0)("DewPoint03"))
            cmdExecute.Parameters.AddWithValue("@DewPoint09", tblInsert.Rows(0)("DewPoint09"))
            cmdExecute.Parameters.AddWithValue("@DewPoint15", tblInsert.Rows(0)("DewPoint15"))
            cmdExecute.Parameters.AddWithValue("@SoilTemp5", tblInsert.Rows(0)("SoilTemp5"))
            cmdExecute.Parameters.AddWithValue("@SoilTemp10", tblInsert.Rows(0)("SoilTemp10"))
            cmdExecute.Parameters.AddWithValue("@SoilTemp20", tblInsert.Rows(0)("SoilTemp20"))
            cmdExecute.Parameters.AddWithValue("@SoilTemp50", tblInsert.Rows(0)("SoilTemp50"))
            cmdExecute.Parameters.AddWithValue("@SoilTemp100", tblInsert.Rows(0)("SoilTemp100"))
            cmdExecute.Parameters.AddWithValue("@SoilTemp30", tblInsert.Rows(0)("SoilTemp30"))
            cmdExecute.Parameters.AddWithValue("@WetTempAvg", tblInsert.Rows(0)("WetTempAvg"))
            cmdExecute.Parameters.AddWithValue("@DEWPOINTAvg", tblInsert.Rows(0)("DEWPOINTAvg"))
            cmdExecute.Parameters.AddWithValue("@Radiation", tblInsert.Rows(0)("Radiation"))
            ' Parameter and column names are used exactly as spelled here; they must match both
            ' the procedure and the DataTable.
            cmdExecute.Parameters.AddWithValue("@WaperPressure", tblInsert.Rows(0)("WaperPressure"))
            cmdExecute.Parameters.AddWithValue("@WDPrevailing", tblInsert.Rows(0)("WDPrevailing"))
            cmdExecute.Parameters.AddWithValue("@WSPrevailing", tblInsert.Rows(0)("WSPrevailing"))

            ' All parameters go out in one call, so the row is either sent with every value or, if
            ' any column lookup failed earlier, not sent at all.
            cmdExecute.ExecuteNonQuery()
             
        Catch ex As Exception
            WriteLog("Update_tblDaily" & ex.Message)

        End Try
        cnDatabase.Close()

    End Sub

    Sub tblDaily_Update_Sonati_Parameters(ByVal WMOCode As String, ByVal DateTimeMilady As String, ByVal ParameterName As String, ByVal ParameterValue As Double)
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim cmdExecute As New SqlClient.SqlCommand
        
        Try
            cnDatabase.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmdExecute.Connection = cnDatabase
            cnDatabase.Open()
            cmdExecute.CommandType = CommandType.StoredProcedure
            cmdExecute.CommandText = "usp_tblDaily_Update_Sonati_Parameters"
            cmdExecute.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdExecute.Parameters.AddWithValue("@DateTimeMilady", DateTimeMilady)
            cmdExecute.Parameters.AddWithValue("@ParameterName", ParameterName)
            cmdExecute.Parameters.AddWithValue("@ParameterValue", ParameterValue)
            cmdExecute.ExecuteNonQuery()
        Catch ex As Exception

            ' The parameter name is included so that a failure among many per-field calls can be
            ' traced to its field.
            WriteLog("tblDaily_Update_Sonati_Parameters error ,ParameterName= " & ParameterName & " ," & ex.Message)
        End Try
        cnDatabase.Close()
    End Sub

    ''' <summary>
    ''' Has the same four-argument shape as tblDaily_Update_Sonati_Parameters, but DateTimeMilady is
    ''' typed as DateTime, so AddWithValue sends a date value instead of text.
    ''' </summary>
    Sub usp_tblDaily_Update_Sonati_Parameters_Avg(ByVal WMOCode As String, ByVal DateTimeMilady As DateTime, ByVal ParameterName As String, ByVal ParameterValue As Double)
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim cmdExecute As New SqlClient.SqlCommand
        
        Try
            cnDatabase.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmdExecute.Connection = cnDatabase
            cnDatabase.Open()
            cmdExecute.CommandType = CommandType.StoredProcedure
            cmdExecute.CommandText = "usp_tblDaily_Update_Sonati_Parameters_Avg"
            cmdExecute.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdExecute.Parameters.AddWithValue("@DateTimeMilady", DateTimeMilady)
            cmdExecute.Parameters.AddWithValue("@ParameterName", ParameterName)
            cmdExecute.Parameters.AddWithValue("@ParameterValue", ParameterValue)
            cmdExecute.ExecuteNonQuery()
        Catch ex As Exception

            WriteLog("usp_tblDaily_Update_Sonati_Parameters_Avg" & ex.Message)
        End Try
        cnDatabase.Close()
    End Sub

    ''' <summary>
    ''' Asks usp_tblDaily_IsDayExist for a count for the given date string and station, and reports
    ''' True only when that count is above zero.
    ''' </summary>
    Function IsDateExist(ByVal dt As String, ByVal WmoCode As String) As Boolean
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim cmdExecute As New SqlClient.SqlCommand
        Dim count As Integer
        cnDatabase.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        cmdExecute.Connection = cnDatabase
        ' Open happens before the Try, so a failing connection throws to the caller instead of
        ' returning False.
        cnDatabase.Open()
        cmdExecute.CommandType = CommandType.StoredProcedure
        cmdExecute.CommandText = "usp_tblDaily_IsDayExist"
        cmdExecute.Parameters.AddWithValue("@strDate", dt)
        cmdExecute.Parameters.AddWithValue("@WMOCode", WmoCode)

        Try
            ' ExecuteScalar's Object result is converted implicitly to Integer. When there is no
            ' result row, it returns Nothing, which converts to 0 and so gives False. A DBNull
            ' value fails the conversion and lands in the Catch.
            count = cmdExecute.ExecuteScalar
            If count > 0 Then
                Return True
            Else

                Return False
            End If
        Catch ex As Exception
            WriteLog("GetlastDateThatIsCompleteIntblDaily" & ex.Message)
            ' Any failure is reported as False, which the caller cannot tell apart from a day that
            ' has no row.
            Return False
        Finally
            ' Finally runs after either Return, so the connection is closed on every path that got
            ' past Open.
            cnDatabase.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills tblSensors with the monthly report for one station, month and year. With no declared
    ''' return type, the function returns Object: 0 on success, and 3 when setting up or filling
    ''' fails. On failure, tblSensors keeps whatever the caller passed in.
    ''' </summary>
    Function tblDailyMonthlyReport_Shamsi(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As Integer, ByVal year As Integer)
        Dim cmdDatabase As New SqlClient.SqlCommand
        Dim daFrom As New SqlClient.SqlDataAdapter
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim ds As New DataSet

        ' Takes the connection string from the shared m_Connection field instead of GetRegKey, so
        ' the report readers use whatever database that field points at.
        cnDatabase.ConnectionString = Me.m_Connection.ConnectionString
        cmdDatabase.Connection = cnDatabase
        cmdDatabase.CommandType = CommandType.StoredProcedure
        daFrom.SelectCommand = cmdDatabase

        Try
            cmdDatabase.CommandText = "usp_tblDaily_GetMonthlyReportShamsi"

            cmdDatabase.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdDatabase.Parameters.AddWithValue("@Month", MonthNum)
            cmdDatabase.Parameters.AddWithValue("@Year", year)
            ' Logged before the query runs, so every request is recorded even if Fill then fails.
            WriteLog("usp_tblDaily_GetMonthlyReportShamsi   " & WMOCode & "  " & MonthNum & "  " & year)

            Try
                ds.Tables("usp_tblDaily_GetMonthlyReportShamsi").Clear()
            Catch ex As Exception

            End Try

            ' Fill opens the closed connection itself and closes it again afterwards, which is why
            ' no explicit Open or Close appears here. It also creates the named table inside ds.
            daFrom.Fill(ds, "usp_tblDaily_GetMonthlyReportShamsi")
            ' The DataSet is new for each call, so the table handed back belongs to this call
            ' alone.
            tblSensors = ds.Tables("usp_tblDaily_GetMonthlyReportShamsi")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Uses the same pattern and the same 0/3 return codes as tblDailyMonthlyReport_Shamsi, but is
    ''' bounded by StartTime and EndTime strings instead of a month and year.
    ''' </summary>
    Function tblDaily_DailyReport_Shamsi(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartTime As String, ByVal EndTime As String)
        Dim cmdDatabase As New SqlClient.SqlCommand
        Dim daFrom As New SqlClient.SqlDataAdapter
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim ds As New DataSet

        cnDatabase.ConnectionString = Me.m_Connection.ConnectionString
        cmdDatabase.Connection = cnDatabase
        cmdDatabase.CommandType = CommandType.StoredProcedure
        daFrom.SelectCommand = cmdDatabase

        Try
            cmdDatabase.CommandText = "usp_tblDaily_GetDailyReportShamsi"

            cmdDatabase.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdDatabase.Parameters.AddWithValue("@StartTime", StartTime)
            cmdDatabase.Parameters.AddWithValue("@EndTime", EndTime)
            Try
                ds.Tables("usp_tblDaily_GetDailyReportShamsi").Clear()
            Catch ex As Exception

            End Try

            daFrom.Fill(ds, "usp_tblDaily_GetDailyReportShamsi")
            tblSensors = ds.Tables("usp_tblDaily_GetDailyReportShamsi")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Reads one value from usp_tblDaily_GetWDMAX for a station, year and month, passing WsMax as
    ''' text. The first column of the first result row is returned as Single. 99999 comes back both
    ''' when that cell is DBNull and on any error, including an empty result where Rows(0) does not
    ''' exist, so callers must treat 99999 as "no value".
    ''' </summary>
    Function tblDaily_GetWDMAX(ByVal WMOCode As String, ByVal YearNum As Integer, ByVal Month As Integer, ByVal WsMax As String) As Single
        Dim cmdDatabase As New SqlClient.SqlCommand
        Dim daFrom As New SqlClient.SqlDataAdapter
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim ds As New DataSet

        cnDatabase.ConnectionString = Me.m_Connection.ConnectionString
        ' A CommandTimeout of 0 makes the query wait without limit instead of the default 30
        ' seconds.
        cmdDatabase.CommandTimeout = 0
        cmdDatabase.Connection = cnDatabase
        cmdDatabase.CommandType = CommandType.StoredProcedure
        daFrom.SelectCommand = cmdDatabase

        Try
            cmdDatabase.CommandText = "usp_tblDaily_GetWDMAX"

            cmdDatabase.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdDatabase.Parameters.AddWithValue("@YearNum", YearNum)
            cmdDatabase.Parameters.AddWithValue("@Month", Month)
            cmdDatabase.Parameters.AddWithValue("@WSMax", WsMax)

            Try
                ds.Tables("usp_tblDaily_GetWDMAX").Clear()
            Catch ex As Exception

            End Try

            daFrom.Fill(ds, "usp_tblDaily_GetWDMAX")
            ' Checking the first cell for DBNull lets a NULL result return the sentinel instead of
            ' failing the conversion to Single.
            If (IsDBNull(ds.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0))) Then
                WriteLog("NULL")
                Return 99999
            Else
                ' The cell is converted implicitly to Single; a numeric cell holding 270 comes
                ' back as 270.0.
                Return ds.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0)
            End If

        Catch ex As Exception
            WriteLog("tblDaily_GetWDMAX" & ex.Message)
            Return 99999
        End Try

    End Function

    ''' <summary>
    ''' Fills tblSensors with the result of usp_tblDaily_GetRainSumShamsi for one year. Unlike the
    ''' other readers, it takes no station code and returns nothing, so a failure shows only in the
    ''' log and in tblSensors being left as the caller passed it.
    ''' </summary>
    Sub tblDailyGetShamsiRainSum(ByRef tblSensors As DataTable, ByVal year As Integer)
        Dim cmdDatabase As New SqlClient.SqlCommand
        Dim daFrom As New SqlClient.SqlDataAdapter
        Dim cnDatabase As New SqlClient.SqlConnection
        Dim ds As New DataSet

        cnDatabase.ConnectionString = Me.m_Connection.ConnectionString
        cmdDatabase.Connection = cnDatabase
        cmdDatabase.CommandType = CommandType.StoredProcedure
        daFrom.SelectCommand = cmdDatabase

        Try
            cmdDatabase.CommandText = "usp_tblDaily_GetRainSumShamsi"

            cmdDatabase.Parameters.AddWithValue("@YearNum", year)

            Try
                ds.Tables("tblDailyGetShamsiRainSum").Clear()
            Catch ex As Exception

            End Try

            daFrom.Fill(ds, "tblDailyGetShamsiRainSum")
            ' The reference is handed back only after Fill succeeds, so the caller never receives
            ' a partly built table from this call.
            tblSensors = ds.Tables("tblDailyGetShamsiRainSum")
        Catch ex As Exception
            WriteLog("tblDailyGetShamsiRainSum" & ex.Message)
        End Try
    End Sub
End Class
