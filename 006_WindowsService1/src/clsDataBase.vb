' Stores and reads daily weather-station summaries in SQL Server: it writes or overwrites a
' station's daily row, patches one field of that row, checks whether a station has a sensor, and
' fetches two report tables. Each data method builds its own SqlConnection and SqlCommand for a
' stored procedure. The write and lookup methods read their connection string from a registry
' value through GetRegKey, while the two report methods use DatabaseLayer.ConnectionString. The
' m_CON connection set up by the constructors is opened and closed only by Connection_Open and
' Connection_Close, and no data method here touches it. Each data method catches its own errors
' and records them through DatabaseLayer.usp_tblLogs_Insert, WriteLogStandardReports or both, so
' callers get a default value or a numeric code instead of an exception.
Imports System.Data.SqlClient


Partial Public Class clsDataBase

    ''' <summary>
    ''' Shared connection that only Connection_Open and Connection_Close act on; it gets its
    ''' connection string from whichever constructor ran.
    ''' </summary>
    Private m_CON As New SqlClient.SqlConnection
    ''' <summary>
    ''' Built by every constructor; the last two constructors copy its ConnectionString into m_CON.
    ''' </summary>
    Private m_Connection As clsConnection

    ''' <summary>
    ''' Of the three constructors, only this one catches errors. A failure is written to the log
    ''' file and the object is still returned, possibly with m_Connection or m_CON left unset.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        Try
            m_Connection = New clsConnection(ConnectionString)
            ' The given string goes straight onto m_CON rather than through clsConnection, so
            ' m_CON uses exactly what the caller passed.
            Me.m_CON.ConnectionString = ConnectionString
        Catch ex As Exception
            mduMain.WriteLogStandardReports(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Credential overload. When the caller omits TimeOut, 15 is passed on to clsConnection, and
    ''' the resulting string is copied to m_CON.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, ByVal USERID As String, ByVal Password As String, Optional ByVal TimeOut As Integer = 15)

        m_Connection = New clsConnection(ServerName, DataSource, USERID, Password, TimeOut)
        Me.m_CON.ConnectionString = m_Connection.ConnectionString
    End Sub
    ''' <summary>
    ''' Overload without a user id or password, also defaulting TimeOut to 15. Unlike the first
    ''' constructor, any exception from clsConnection reaches the caller.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, Optional ByVal TimeOut As Integer = 15)


        m_Connection = New clsConnection(ServerName, DataSource, TimeOut)
        Me.m_CON.ConnectionString = m_Connection.ConnectionString
    End Sub


    ''' <summary>
    ''' Reopens instead of failing. Calling Open on an already open SqlConnection throws
    ''' InvalidOperationException, so an open m_CON is closed first.
    ''' </summary>
    Public Sub Connection_Open()
        If m_CON.State = ConnectionState.Open Then
            m_CON.Close()
        End If
        m_CON.Open()
    End Sub
    ''' <summary>
    ''' Closing an already closed SqlConnection does nothing, so repeated calls are harmless.
    ''' </summary>
    Public Sub Connection_Close()
        Me.m_CON.Close()
    End Sub

    ''' <summary>
    ''' Only the first row of tblInsert is read. An empty table makes Rows(0) throw, and a missing
    ''' column makes the column lookup throw; both end up in the Catch, and nothing is written.
    ''' </summary>
    Public Sub InsertINtotblDaily(ByVal tblInsert As DataTable)
        Dim Conn As New SqlConnection
        Dim CMD As New SqlCommand



        Try
            ' The connection string comes from the registry on every call, so a changed value
            ' takes effect on the next call without a restart.
            Conn.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            CMD.Connection = Conn
            Conn.Open()
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "usp_tblDaily_Insert"
            ' AddWithValue infers each SQL type from the runtime type of the cell, so the column
            ' types of tblInsert decide what the procedure receives. A DBNull cell is sent as a
            ' SQL NULL.
            CMD.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0)("WMOCode"))
            CMD.Parameters.AddWithValue("@DateTimeMilady", tblInsert.Rows(0)("DateTimeMilady"))
            CMD.Parameters.AddWithValue("@AirTemperatureMax", tblInsert.Rows(0)("AirTemperatureMax"))
            CMD.Parameters.AddWithValue("@AirTemperatureMin", tblInsert.Rows(0)("AirTemperatureMin"))
            CMD.Parameters.AddWithValue("@AirTemperatureAvg", tblInsert.Rows(0)("AirTemperatureAvg"))
            CMD.Parameters.AddWithValue("@HumidityMin", tblInsert.Rows(0)("HumidityMin"))
            CMD.Parameters.AddWithValue("@HumidityMax", tblInsert.Rows(0)("HumidityMax"))
            CMD.Parameters.AddWithValue("@HumidityAvg", tblInsert.Rows(0)("HumidityAvg"))
            CMD.Parameters.AddWithValue("@RainSum", tblInsert.Rows(0)("RainSum"))
            CMD.Parameters.AddWithValue("@Evaporation", tblInsert.Rows(0)("Evaporation"))
            CMD.Parameters.AddWithValue("@SunShine", tblInsert.Rows(0)("SunShine"))
            CMD.Parameters.AddWithValue("@WSMax", tblInsert.Rows(0)("WSMax"))
            CMD.Parameters.AddWithValue("@WDMax", tblInsert.Rows(0)("WDMax"))
            CMD.Parameters.AddWithValue("@SurfaceTempMin", tblInsert.Rows(0)("SurfaceTempMin"))
            CMD.Parameters.AddWithValue("@SurfaceTempMax", tblInsert.Rows(0)("SurfaceTempMax"))
            CMD.Parameters.AddWithValue("@Humidity03", tblInsert.Rows(0)("Humidity03"))
            CMD.Parameters.AddWithValue("@Humidity09", tblInsert.Rows(0)("Humidity09"))
            CMD.Parameters.AddWithValue("@Humidity15", tblInsert.Rows(0)("Humidity15"))

            CMD.Parameters.AddWithValue("@Temperature03", tblInsert.Rows(0)("Temperature03"))
            CMD.Parameters.AddWithValue("@Temperature09", tblInsert.Rows(0)("Temperature09"))
            CMD.Parameters.AddWithValue("@Temperature15", tblInsert.Rows(0)("Temperature15"))
            CMD.Parameters.AddWithValue("@AirPressure03", tblInsert.Rows(0)("AirPressure03"))
            CMD.Parameters.AddWithValue("@AirPressure09", tblInsert.Rows(0)("AirPressure09"))
            CMD.Parameters.AddWithValue("@AirPressure15", tblInsert.Rows(0)("AirPressure15"))

            CMD.Parameters.AddWithValue("@QFF03", tblInsert.Rows(0)("QFF03"))
            CMD.Parameters.AddWithValue("@QFF09", tblInsert.Rows(0)("QFF09"))
            CMD.Parameters.AddWithValue("@QFF15", tblInsert.Rows(0)("QFF15"))
            CMD.Parameters.AddWithValue("@QFFAvg", tblInsert.Rows(0)("QFFAvg"))

            CMD.Parameters.AddWithValue("@ISComplete", tblInsert.Rows(0)("ISComplete"))
            CMD.Parameters.AddWithValue("@AirPressureAvg", tblInsert.Rows(0)("AirPressureAvg"))
            CMD.Parameters.AddWithValue("@WetTemp03", tblInsert.Rows(0)("WetTemp03"))
            CMD.Parameters.AddWithValue("@WetTemp09", tblInsert.Rows(0)("WetTemp09"))
            CMD.Parameters.AddWithValue("@WetTemp15", tblInsert.Rows(0)("WetTemp15"))
            CMD.Parameters.AddWithValue("@DewPoint03", tblInsert.Rows(0)("DewPoint03"))
            CMD.Parameters.AddWithValue("@DewPoint09", tblInsert.Rows(0)("DewPoint09"))
            CMD.Parameters.AddWithValue("@DewPoint15", tblInsert.Rows(0)("DewPoint15"))
            CMD.Parameters.AddWithValue("@SoilTemp5", tblInsert.Rows(0)("SoilTemp5"))

            CMD.Parameters.AddWithValue("@SoilTemp10", tblInsert.Rows(0)("SoilTemp10"))
            CMD.Parameters.AddWithValue("@SoilTemp20", tblInsert.Rows(0)("SoilTemp20"))
            CMD.Parameters.AddWithValue("@SoilTemp50", tblInsert.Rows(0)("SoilTemp50"))
            CMD.Parameters.AddWithValue("@SoilTemp100", tblInsert.Rows(0)("SoilTemp100"))
            CMD.Parameters.AddWithValue("@SoilTemp30", tblInsert.Rows(0)("SoilTemp30"))

            CMD.Parameters.AddWithValue("@WetTempAvg", tblInsert.Rows(0)("WetTempAvg"))
            CMD.Parameters.AddWithValue("@DEWPOINTAvg", tblInsert.Rows(0)("DEWPOINTAvg"))
            CMD.Parameters.AddWithValue("@Radiation", tblInsert.Rows(0)("Radiation"))
            CMD.Parameters.AddWithValue("@WaperPressure", tblInsert.Rows(0)("WaperPressure"))

            CMD.Parameters.AddWithValue("@WDPrevailing", tblInsert.Rows(0)("WDPrevailing"))
            CMD.Parameters.AddWithValue("@WSPrevailing", tblInsert.Rows(0)("WSPrevailing"))
            ' The procedure's result and its affected-row count are discarded. The caller learns
            ' of a failure only through the logs.
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            ' Logged under stWmocode, not under the WMOCode in the row. The method name is
            ' concatenated with no separator, so a timeout reads as "InsertINtotblDailyTimeout
            ' expired...". In the time format, "/" becomes the current culture's date separator
            ' and HH is a 24-hour clock.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "InsertINtotblDaily" & ex.Message)
            WriteLogStandardReports("InsertINtotblDaily" & ex.Message)
        Finally
            ' Runs whether or not Open succeeded.
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The result lands in tblSensors through ByRef. The return value, typed Object because no As
    ''' clause is given, is 0 on success and 3 on any error. On error tblSensors keeps whatever the
    ''' caller passed in.
    ''' </summary>
    Function usp_Report_By_Sensor_with_Pivot_Gusty(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim CMD As SqlCommand
        Dim con As SqlConnection
        Dim ADP As New SqlDataAdapter
        con = New SqlConnection
        ' Uses the DatabaseLayer connection string rather than the registry value the write
        ' methods read. The connection is never opened here; Fill opens and closes it itself.
        con.ConnectionString = DatabaseLayer.ConnectionString
        Dim DT As DataSet = New DataSet
        CMD = New SqlClient.SqlCommand()
        CMD.Connection = con
        CMD.CommandType = CommandType.StoredProcedure
        ADP.SelectCommand = CMD
        Try
            CMD.CommandText = "usp_Report_By_Sensor_with_Pivot_Gusty"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            CMD.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            CMD.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' The DataSet was just created, so the named table does not exist yet. The lookup
            ' yields Nothing, and the resulting exception is swallowed by the empty Catch.
            Try
                DT.Tables("usp_Report_By_Sensor_with_Pivot_Gusty").Clear()
            Catch ex As Exception
            End Try

            ' Fill creates a table with this name inside DT and loads every row the procedure
            ' returns; the one-line lookup below depends on that name.
            ADP.Fill(DT, "usp_Report_By_Sensor_with_Pivot_Gusty")
            ' The caller receives the table that still belongs to DT, not a copy.
            tblSensors = DT.Tables("usp_Report_By_Sensor_with_Pivot_Gusty")

        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_Report_By_Sensor_with_Pivot_Gusty" & ex.Message)
            ' Unlike the write methods, this failure goes only to the database log, not to the log
            ' file.
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' True only when usp_DoesStationHaveSensor returns a first column of a first row. The station
    ''' checked is always stWmocode, not an argument.
    ''' </summary>
    Public Function ISSensorExist(ByVal SensorAliasName As String) As Boolean
        Dim Conn As New SqlConnection

        Try
            Dim cmd As New SqlCommand
            ' Any failure before or during the query, including a failed Open, leaves the function
            ' at its default of False. Callers therefore cannot tell "no sensor" from "lookup
            ' failed".
            Conn.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmd.Connection = Conn
            Conn.Open()
            cmd.CommandType = CommandType.StoredProcedure
            ISSensorExist = False
            cmd.CommandText = "usp_DoesStationHaveSensor"
            cmd.Parameters.AddWithValue("@WMOCODE", stWmocode)
            cmd.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)
            ' ExecuteScalar returns Nothing when the procedure yields no rows, which becomes
            ' False. Any value returned, including DBNull, becomes True.
            If cmd.ExecuteScalar = Nothing Then
                ISSensorExist = False
            Else
                ISSensorExist = True
            End If

        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_DoesStationHaveSensor" & ex.Message)

        Finally
            Conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Mirrors InsertINtotblDaily column for column but calls the update procedure. The same rules
    ''' apply: only row 0 is read, an empty table or a missing column is caught and logged, and the
    ''' result is discarded.
    ''' </summary>
    Public Sub Update_tblDaily(ByVal tblInsert As DataTable)
        Dim Conn As New SqlConnection
        Dim CMD As New SqlCommand


        Try
            Conn.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            CMD.Connection = Conn
            Conn.Open()
            CMD.CommandType = CommandType.StoredProcedure
            ' Must pass the same 47 named parameters as the insert. A column added to one method
            ' and not the other leaves the two procedures receiving different sets.
            CMD.CommandText = "usp_tblDaily_UpdateTable"
            CMD.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0)("WMOCode"))
            CMD.Parameters.AddWithValue("@DateTimeMilady", tblInsert.Rows(0)("DateTimeMilady"))
            CMD.Parameters.AddWithValue("@AirTemperatureMax", tblInsert.Rows(0)("AirTemperatureMax"))
            CMD.Parameters.AddWithValue("@AirTemperatureMin", tblInsert.Rows(0)("AirTemperatureMin"))
            CMD.Parameters.AddWithValue("@AirTemperatureAvg", tblInsert.Rows(0)("AirTemperatureAvg"))
            CMD.Parameters.AddWithValue("@HumidityMin", tblInsert.Rows(0)("HumidityMin"))
            CMD.Parameters.AddWithValue("@HumidityMax", tblInsert.Rows(0)("HumidityMax"))
            CMD.Parameters.AddWithValue("@HumidityAvg", tblInsert.Rows(0)("HumidityAvg"))
            CMD.Parameters.AddWithValue("@RainSum", tblInsert.Rows(0)("RainSum"))
            CMD.Parameters.AddWithValue("@Evaporation", tblInsert.Rows(0)("Evaporation"))
            CMD.Parameters.AddWithValue("@SunShine", tblInsert.Rows(0)("SunShine"))
            CMD.Parameters.AddWithValue("@WSMax", tblInsert.Rows(0)("WSMax"))
            CMD.Parameters.AddWithValue("@WDMax", tblInsert.Rows(0)("WDMax"))
            CMD.Parameters.AddWithValue("@SurfaceTempMin", tblInsert.Rows(0)("SurfaceTempMin"))
            CMD.Parameters.AddWithValue("@SurfaceTempMax", tblInsert.Rows(0)("SurfaceTempMax"))
            CMD.Parameters.AddWithValue("@Humidity03", tblInsert.Rows(0)("Humidity03"))
            CMD.Parameters.AddWithValue("@Humidity09", tblInsert.Rows(0)("Humidity09"))
            CMD.Parameters.AddWithValue("@Humidity15", tblInsert.Rows(0)("Humidity15"))

            CMD.Parameters.AddWithValue("@Temperature03", tblInsert.Rows(0)("Temperature03"))
            CMD.Parameters.AddWithValue("@Temperature09", tblInsert.Rows(0)("Temperature09"))
            CMD.Parameters.AddWithValue("@Temperature15", tblInsert.Rows(0)("Temperature15"))
            CMD.Parameters.AddWithValue("@AirPressure03", tblInsert.Rows(0)("AirPressure03"))

            CMD.Parameters.AddWithValue("@AirPressure09", tblInsert.Rows(0)("AirPressure09"))
            CMD.Parameters.AddWithValue("@AirPressure15", tblInsert.Rows(0)("AirPressure15"))

            CMD.Parameters.AddWithValue("@QFF03", tblInsert.Rows(0)("QFF03"))
            CMD.Parameters.AddWithValue("@QFF09", tblInsert.Rows(0)("QFF09"))
            CMD.Parameters.AddWithValue("@QFF15", tblInsert.Rows(0)("QFF15"))
            CMD.Parameters.AddWithValue("@QFFAvg", tblInsert.Rows(0)("QFFAvg"))

            CMD.Parameters.AddWithValue("@ISComplete", tblInsert.Rows(0)("ISComplete"))
            CMD.Parameters.AddWithValue("@AirPressureAvg", tblInsert.Rows(0)("AirPressureAvg"))
            CMD.Parameters.AddWithValue("@WetTemp03", tblInsert.Rows(0)("WetTemp03"))
            CMD.Parameters.AddWithValue("@WetTemp09", tblInsert.Rows(0)("WetTemp09"))
            CMD.Parameters.AddWithValue("@WetTemp15", tblInsert.Rows(0)("WetTemp15"))
            CMD.Parameters.AddWithValue("@DewPoint03", tblInsert.Rows(0)("DewPoint03"))
            CMD.Parameters.AddWithValue("@DewPoint09", tblInsert.Rows(0)("DewPoint09"))
            CMD.Parameters.AddWithValue("@DewPoint15", tblInsert.Rows(0)("DewPoint15"))
            CMD.Parameters.AddWithValue("@SoilTemp5", tblInsert.Rows(0)("SoilTemp5"))

            CMD.Parameters.AddWithValue("@SoilTemp10", tblInsert.Rows(0)("SoilTemp10"))
            CMD.Parameters.AddWithValue("@SoilTemp20", tblInsert.Rows(0)("SoilTemp20"))
            CMD.Parameters.AddWithValue("@SoilTemp50", tblInsert.Rows(0)("SoilTemp50"))
            CMD.Parameters.AddWithValue("@SoilTemp100", tblInsert.Rows(0)("SoilTemp100"))
            CMD.Parameters.AddWithValue("@SoilTemp30", tblInsert.Rows(0)("SoilTemp30"))

            CMD.Parameters.AddWithValue("@WetTempAvg", tblInsert.Rows(0)("WetTempAvg"))
            CMD.Parameters.AddWithValue("@DEWPOINTAvg", tblInsert.Rows(0)("DEWPOINTAvg"))
            CMD.Parameters.AddWithValue("@Radiation", tblInsert.Rows(0)("Radiation"))
            CMD.Parameters.AddWithValue("@WaperPressure", tblInsert.Rows(0)("WaperPressure"))

            CMD.Parameters.AddWithValue("@WDPrevailing", tblInsert.Rows(0)("WDPrevailing"))
            CMD.Parameters.AddWithValue("@WSPrevailing", tblInsert.Rows(0)("WSPrevailing"))
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            ' The file log is written before the database log here, the reverse of
            ' InsertINtotblDaily. A failing database log call would still leave the file entry.
            WriteLogStandardReports("Update_tblDaily" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_UpdateTable" & ex.Message)
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets a single field of one station's daily row, chosen by ParameterName. How that name is
    ''' matched to a column is up to the stored procedure.
    ''' </summary>
    Public Sub tblDaily_Update_Sonati_Parameters(ByVal WMOCode As String, ByVal DateTimeMilady As String, ByVal ParameterName As String, ByVal ParameterValue As Double)
        Dim Conn As New SqlConnection
        Dim CMD As New SqlCommand


        Try
            Conn.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            CMD.Connection = Conn
            Conn.Open()
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "usp_tblDaily_Update_Sonati_Parameters"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            CMD.Parameters.AddWithValue("@DateTimeMilady", DateTimeMilady)
            CMD.Parameters.AddWithValue("@ParameterName", ParameterName)
            ' ParameterValue is a Double, so AddWithValue sends it as a SQL float whatever the
            ' target column's type.
            CMD.Parameters.AddWithValue("@ParameterValue", ParameterValue)

            CMD.ExecuteNonQuery()

        Catch ex As Exception
            WriteLogStandardReports("tblDaily_Update_Sonati_Parameters" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_Update_Sonati_Parameters" & ex.Message)
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as usp_Report_By_Sensor_with_Pivot_Gusty, filtered only by station. It returns
    ''' 0 and replaces tblSensors on success, and returns 3 with tblSensors untouched on error.
    ''' </summary>
    Function usp_tblDaily_Wind_MinMaxReport(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim CMD As SqlCommand
        Dim con As SqlConnection
        Dim ADP As New SqlDataAdapter

        con = New SqlConnection
        ' Like the other report, it reads from DatabaseLayer.ConnectionString and leaves opening
        ' and closing to Fill.
        con.ConnectionString = DatabaseLayer.ConnectionString

        Dim DT As DataSet = New DataSet
        CMD = New SqlClient.SqlCommand()
        CMD.Connection = con
        CMD.CommandType = CommandType.StoredProcedure
        ADP.SelectCommand = CMD
        Try
            CMD.CommandText = "usp_tblDaily_Wind_MinMaxReport"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ' Same pattern as the other report: on a new DataSet this lookup yields Nothing,
                ' and the exception from Clear is ignored.
                DT.Tables("usp_tblDaily_Wind_MinMaxReport").Clear()
            Catch ex As Exception
            End Try




            ' The table name given to Fill is the key the next line uses to find the result.
            ADP.Fill(DT, "usp_tblDaily_Wind_MinMaxReport")
            tblSensors = DT.Tables("usp_tblDaily_Wind_MinMaxReport")


        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_Wind_MinMaxReport" & ex.Message)

            ' Errors go only to the database log, tagged with stWmocode rather than the WMOCode
            ' argument.
            Return 3

        End Try

        ' Reached only when Fill succeeded, even if it returned no rows; an empty table still
        ' counts as success.
        Return 0


    End Function


End Class
