' Reads daily weather results for one station, month and year by running stored procedures:
' extreme-value days, days that lack a reading, a monthly sunshine total, and rain or temperature
' threshold days. Every function takes the same path. It builds a new connection from
' DatabaseLayer.ConnectionString, binds a stored-procedure command to a fresh adapter, adds the
' month, station code and year (plus a threshold where one is taken), fills a new DataSet under a
' fixed table name and hands that table back through the ByRef tblSensors argument. Nothing is
' shared between calls, so they can be made in any order. Each returns a boxed Integer: 0 after a
' successful fill, or 3 after any exception, which is first passed to WriteLog.
Imports System.Data.SqlClient
Partial Public Class clsDataBase

#Region "Daily Temprature"
    Public Function usp_tblDaily_GetMinAvgTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        ' A new connection is made per call and never opened here. SqlDataAdapter.Fill opens a
        ' closed connection itself and closes it again when it finishes.
        Dim objConnection As SqlConnection

        'Daily AVG_TEMP ( < )
        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        ' The connection string is read on every call, so a change to
        ' DatabaseLayer.ConnectionString applies to the next query without rebuilding anything.
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        ' With the StoredProcedure type, CommandText is a procedure name and parameters are
        ' matched by name, not position. Each name added below must match one the procedure
        ' declares, or the server raises an error that ends in a return of 3.
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetMinAvgTempDay"
            ' AddWithValue infers the SQL type from the .NET type: month and Year go as int,
            ' wmocode as nvarchar and val as float. For example, month 7 and val 12.5 arrive as
            ' int 7 and float 12.5.
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            cmdSensorVal.Parameters.AddWithValue("@Val", val)
            Try
                dstSensorVal.Tables("usp_tblDaily_GetMinAvgTempDay").Clear()
            Catch ex As Exception

            End Try

            ' Fill copies the first result set into a new table named by the second argument.
            ' Further result sets would go into tables with 1, 2 and so on appended to that name,
            ' and tblSensors does not receive those.
            adpSensorVal.Fill(dstSensorVal, "usp_tblDaily_GetMinAvgTempDay")

            ' The lookup must use exactly the name given to Fill. A result set with zero rows
            ' still produces a table with the procedure's columns, so a 0 return with an empty
            ' table means the procedure matched no days.
            tblSensors = dstSensorVal.Tables("usp_tblDaily_GetMinAvgTempDay")

        Catch ex As Exception
            ' The log line starts with the procedure name and an asterisk, so a failing query can
            ' be traced. The exception is not rethrown, so the return value is the caller's only
            ' sign of failure.
            WriteLog("usp_tblDaily_GetMinAvgTempDay*   " & ex.Message)
            ' 3 marks failure. Exit Function skips the success assignment below, which would
            ' otherwise overwrite it with 0.
            usp_tblDaily_GetMinAvgTempDay = 3
            Exit Function
        End Try


        ' Reached only when every step in the Try block completed, including Fill.
        usp_tblDaily_GetMinAvgTempDay = 0

    End Function

    Public Function usp_tblDaily_GetMinMinTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetMinMinTempDay"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            cmdSensorVal.Parameters.AddWithValue("@Val", val)
            Try
                dstSensorVal.Tables("usp_tblDaily_GetMinMinTempDay").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "usp_tblDaily_GetMinMinTempDay")

            tblSensors = dstSensorVal.Tables("usp_tblDaily_GetMinMinTempDay")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetMinMinTempDay*   " & ex.Message)
            usp_tblDaily_GetMinMinTempDay = 3
            Exit Function
        End Try


        usp_tblDaily_GetMinMinTempDay = 0

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetMaxMaxTempDay with the same four parameters as the two temperature
    ''' queries above. A caller that needs several extremes for one month makes separate calls, each
    ''' opening its own connection through Fill.
    ''' </summary>
    Public Function usp_tblDaily_GetMaxMaxTempDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetMaxMaxTempDay"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            cmdSensorVal.Parameters.AddWithValue("@Val", val)
            Try
                dstSensorVal.Tables("usp_tblDaily_GetMaxMaxTempDay").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "usp_tblDaily_GetMaxMaxTempDay")

            tblSensors = dstSensorVal.Tables("usp_tblDaily_GetMaxMaxTempDay")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetMaxMaxTempDay*   " & ex.Message)
            usp_tblDaily_GetMaxMaxTempDay = 3
            Exit Function
        End Try


        usp_tblDaily_GetMaxMaxTempDay = 0

    End Function
#End Region

#Region "Daily WindSpeed"
    ''' <summary>
    ''' Runs the wind-speed counterpart, usp_tblDaily_GetMaxMaxWSDay, with the same four parameters.
    ''' Passing val 20, for instance, sends float 20.0, because the Double is not converted to an
    ''' integer type.
    ''' </summary>
    Public Function usp_tblDaily_GetMaxMaxWSDay(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal val As Double) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetMaxMaxWSDay"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            cmdSensorVal.Parameters.AddWithValue("@Val", val)
            Try
                dstSensorVal.Tables("usp_tblDaily_GetMaxMaxWSDay").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "usp_tblDaily_GetMaxMaxWSDay")

            tblSensors = dstSensorVal.Tables("usp_tblDaily_GetMaxMaxWSDay")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetMaxMaxWSDay*   " & ex.Message)
            usp_tblDaily_GetMaxMaxWSDay = 3
            Exit Function
        End Try


        usp_tblDaily_GetMaxMaxWSDay = 0

    End Function
#End Region

    Function GettblDaily_GetDaysdonotHaveTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHaveTemp"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("usp_tblDaily_GetDaysdonotHaveTemp").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "usp_tblDaily_GetDaysdonotHaveTemp")

            tblSensors = dstSensorVal.Tables("usp_tblDaily_GetDaysdonotHaveTemp")

        Catch ex As Exception
            WriteLog("usp_tblDaily_GetDaysdonotHaveTemp*   " & ex.Message)
            GettblDaily_GetDaysdonotHaveTemp = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHaveTemp = 0

    End Function

    ''' <summary>
    ''' Here the DataSet table name drops the usp_ prefix that the procedure name carries. Code that
    ''' looks the table up by name must use tblDaily_GetDaysdonotHaveRain, and the log entry carries
    ''' that same name, not the procedure's.
    ''' </summary>
    Function GettblDaily_GetDaysdonotHaveRain(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHaveRain"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("tblDaily_GetDaysdonotHaveRain").Clear()
            Catch ex As Exception

            End Try

            ' The name used here and in the lookup on the next statement must stay identical. If
            ' they diverge, the lookup returns Nothing, and the caller gets no table while the
            ' call still reports 0.
            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetDaysdonotHaveRain")

            tblSensors = dstSensorVal.Tables("tblDaily_GetDaysdonotHaveRain")

        Catch ex As Exception
            WriteLog("tblDaily_GetDaysdonotHaveRain*   " & ex.Message)
            GettblDaily_GetDaysdonotHaveRain = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHaveRain = 0

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveMinTemp with the three key parameters. As with the rain
    ''' query, the table and the log entry use the name without the usp_ prefix.
    ''' </summary>
    Function GettblDaily_GetDaysdonotHaveMinTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHaveMinTemp"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("tblDaily_GetDaysdonotHaveMinTemp").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetDaysdonotHaveMinTemp")

            tblSensors = dstSensorVal.Tables("tblDaily_GetDaysdonotHaveMinTemp")

        Catch ex As Exception
            WriteLog("tblDaily_GetDaysdonotHaveMinTemp*   " & ex.Message)
            GettblDaily_GetDaysdonotHaveMinTemp = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHaveMinTemp = 0

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveMaxTemp with the same three parameters. The table name
    ''' tblDaily_GetDaysdonotHaveMaxTemp is the one to use for any lookup of the result by name.
    ''' </summary>
    Function GettblDaily_GetDaysdonotHaveMaxTemp(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHaveMaxTemp"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("tblDaily_GetDaysdonotHaveMaxTemp").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetDaysdonotHaveMaxTemp")

            tblSensors = dstSensorVal.Tables("tblDaily_GetDaysdonotHaveMaxTemp")

        Catch ex As Exception
            WriteLog("tblDaily_GetDaysdonotHaveMaxTemp*   " & ex.Message)
            GettblDaily_GetDaysdonotHaveMaxTemp = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHaveMaxTemp = 0

    End Function

    Function GettblDaily_GetDaysdonotHaveVAperPressure(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHaveVAperPressure"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("tblDaily_GetDaysdonotHaveVAperPressure").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetDaysdonotHaveVAperPressure")

            tblSensors = dstSensorVal.Tables("tblDaily_GetDaysdonotHaveVAperPressure")

        Catch ex As Exception
            WriteLog("tblDaily_GetDaysdonotHaveVAperPressure*   " & ex.Message)
            GettblDaily_GetDaysdonotHaveVAperPressure = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHaveVAperPressure = 0

    End Function

    ''' <summary>
    ''' Returns the procedure's monthly sunshine total as a table, not as a scalar. The caller reads
    ''' the value from the first row of tblSensors. This function is Public, like the extreme-value
    ''' queries, while the missing-day functions carry no access modifier.
    ''' </summary>
    Public Function tbldaily_SunShine_SUM_Month(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tbldaily_SunShine_SUM_Month"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            ' This procedure takes the year as @Year, not the @YearNum used by most other
            ' functions here. The name must follow whatever the procedure declares, so copying the
            ' parameter block from a neighbouring function would cause a server error and a return
            ' of 3.
            cmdSensorVal.Parameters.AddWithValue("@Year", Year)

            Try
                dstSensorVal.Tables("tbldaily_SunShine_SUM_Month").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tbldaily_SunShine_SUM_Month")

            tblSensors = dstSensorVal.Tables("tbldaily_SunShine_SUM_Month")

        Catch ex As Exception
            WriteLog("tbldaily_SunShine_SUM_Month*   " & ex.Message)
            tbldaily_SunShine_SUM_Month = 3
            Exit Function
        End Try


        tbldaily_SunShine_SUM_Month = 0

    End Function

    ''' <summary>
    ''' Runs usp_tblDaily_GetDaysdonotHaveSunShine with the three key parameters. Its table name,
    ''' GetDaysdonotHaveSunShine, is shorter than the others and lacks the tblDaily_ part, so
    ''' lookups by name must use this exact form.
    ''' </summary>
    Function GettblDaily_GetDaysdonotHaveSunShine(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHaveSunShine"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("GetDaysdonotHaveSunShine").Clear()
            Catch ex As Exception

            End Try

            ' The same short name is used here and in the log message, so failures show up in the
            ' log under GetDaysdonotHaveSunShine, not under the procedure name.
            adpSensorVal.Fill(dstSensorVal, "GetDaysdonotHaveSunShine")

            tblSensors = dstSensorVal.Tables("GetDaysdonotHaveSunShine")

        Catch ex As Exception
            WriteLog("GetDaysdonotHaveSunShine*   " & ex.Message)
            GettblDaily_GetDaysdonotHaveSunShine = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHaveSunShine = 0

    End Function

    Function GettblDaily_GetDaysdonotHavePressure(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetDaysdonotHavePressure"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            Try
                dstSensorVal.Tables("tblDaily_GetDaysdonotHavePressure").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetDaysdonotHavePressure")

            tblSensors = dstSensorVal.Tables("tblDaily_GetDaysdonotHavePressure")

        Catch ex As Exception
            WriteLog("tblDaily_GetDaysdonotHavePressure*   " & ex.Message)
            GettblDaily_GetDaysdonotHavePressure = 3
            Exit Function
        End Try


        GettblDaily_GetDaysdonotHavePressure = 0

    End Function

    Function GettblDaily_GetRainDays(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetRainDays"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            ' @Year here, not @YearNum, because the name must match this procedure's declaration.
            ' The threshold version below uses @YearNum, so the two rain functions are not
            ' interchangeable when you edit their parameter blocks.
            cmdSensorVal.Parameters.AddWithValue("@Year", Year)

            Try
                dstSensorVal.Tables("tblDaily_GetRainDays").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetRainDays")

            tblSensors = dstSensorVal.Tables("tblDaily_GetRainDays")

        Catch ex As Exception
            WriteLog("tblDaily_GetRainDays*   " & ex.Message)
            GettblDaily_GetRainDays = 3
            Exit Function
        End Try


        GettblDaily_GetRainDays = 0
    End Function

    Function GettblDaily_GetRainDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal rainval As Double) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetRainDaysBYValue"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@YearNum", Year)
            ' rainval is a Double, so AddWithValue binds it as float. A procedure parameter of
            ' another numeric type receives a server-side conversion of that value.
            cmdSensorVal.Parameters.AddWithValue("@RainVal", rainval)
            Try
                dstSensorVal.Tables("tblDaily_GetRainDaysBYValue").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetRainDaysBYValue")

            tblSensors = dstSensorVal.Tables("tblDaily_GetRainDaysBYValue")

        Catch ex As Exception
            WriteLog("tblDaily_GetRainDaysBYValue*   " & ex.Message)
            GettblDaily_GetRainDaysBYValue = 3
            Exit Function
        End Try


        GettblDaily_GetRainDaysBYValue = 0

    End Function

    Public Function usp_tblDaily_GetAirTemperatureMaxDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double) As Object
        Dim adpSensorVal As SqlDataAdapter
        Dim dstSensorVal As DataSet
        Dim cmdSensorVal As SqlCommand

        Dim objConnection As SqlConnection

        adpSensorVal = New SqlDataAdapter
        dstSensorVal = New DataSet

        objConnection = New SqlConnection
        objConnection.ConnectionString = DatabaseLayer.ConnectionString

        cmdSensorVal = New SqlCommand
        cmdSensorVal.Connection = objConnection
        cmdSensorVal.CommandType = CommandType.StoredProcedure
        adpSensorVal.SelectCommand = cmdSensorVal

        Try
            cmdSensorVal.CommandText = "usp_tblDaily_GetAirTemperatureMaxDaysBYValue"
            cmdSensorVal.Parameters.AddWithValue("@Month", month)
            cmdSensorVal.Parameters.AddWithValue("@wmocode", wmocode)
            cmdSensorVal.Parameters.AddWithValue("@Year", Year)
            cmdSensorVal.Parameters.AddWithValue("@TempVal", TempVal)
            Try
                dstSensorVal.Tables("tblDaily_GetAirTemperatureMaxDaysBYValue").Clear()
            Catch ex As Exception

            End Try

            adpSensorVal.Fill(dstSensorVal, "tblDaily_GetAirTemperatureMaxDaysBYValue")

            tblSensors = dstSensorVal.Tables("tblDaily_GetAirTemperatureMaxDaysBYValue")

        Catch ex As Exception
            WriteLog("tblDaily_GetAirTemperatureMaxDaysBYValue*   " & ex.Message)
            ' The failure value is assigned through the function's own name,
            ' usp_tblDaily_GetAirTemperatureMaxDaysBYValue, not through the name shown in the log
            ' message. Renaming the function requires changing both this line and the success
            ' assignment below.
            usp_tblDaily_GetAirTemperatureMaxDaysBYValue = 3
            Exit Function
        End Try


        usp_tblDaily_GetAirTemperatureMaxDaysBYValue = 0

    End Function

End Class
