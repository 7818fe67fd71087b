' Wraps SQL Server stored procedures that store and read daily weather summaries, forecast rows
' and lookups of logger modules and unsent reports. The connection string comes from one of three
' places, depending on the method: the m_Connection wrapper built by a constructor,
' mduMain.DatabaseLayer, or a registry value read through mduMain.GetRegKey. Each call creates its
' own SqlConnection and SqlCommand, so calls share no open connection and can run in any order.
' Failures are written with WriteLog rather than thrown. Lookups report them through a 99999
' sentinel or a 0/2 return code.
Imports System.Data.SqlClient

'------------------------------------------------------------------------------
Public Partial Class clsDataBase
    ''' <summary>
    ''' Connection wrapper whose ConnectionString is used only by the two wind-lookup functions; the
    ''' constructors and the Connection_ methods replace it.
    ''' </summary>
    Private m_Connection As clsConnection

    ''' <summary>
    ''' Any exception from building clsConnection is swallowed, which leaves m_Connection as
    ''' Nothing; the wind lookups read m_Connection.ConnectionString outside their Try, so they
    ''' would then throw to the caller.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        Try
            m_Connection = New clsConnection(ConnectionString)
            Dim obj As New SqlConnection
            obj.ConnectionString = ConnectionString

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' m_Connection is assigned twice, and the second assignment, built from the server, data
    ''' source, credentials and TimeOut, is the one that remains; with no Try, errors reach the
    ''' caller.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, ByVal USERID As String, _
                        ByVal Password As String, Optional ByVal TimeOut As Integer = 15)
        m_Connection = New clsConnection(ConnectionString)
        Dim obj As New SqlConnection
        obj.ConnectionString = ConnectionString
        m_Connection = New clsConnection(ServerName, DataSource, USERID, Password, TimeOut)
        obj.ConnectionString = m_Connection.ConnectionString
    End Sub

    ''' <summary>
    ''' Same sequence as the credential overload, but the final clsConnection gets only server, data
    ''' source and TimeOut, which defaults to 15 when omitted.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, _
                                       Optional ByVal TimeOut As Integer = 15)

        m_Connection = New clsConnection(ConnectionString)
        Dim obj As New SqlConnection
        obj.ConnectionString = ConnectionString
        m_Connection = New clsConnection(ServerName, DataSource, TimeOut)
        obj.ConnectionString = m_Connection.ConnectionString
    End Sub
    ''' <summary>
    ''' Replaces m_Connection with one built from ConnectionString, then opens a SqlConnection
    ''' created in this method using the same string; with no Catch, a failure to connect reaches
    ''' the caller.
    ''' </summary>
    Public Sub Connection_Open()
        m_Connection = New clsConnection(ConnectionString)
        Dim obj As New SqlConnection
        obj.ConnectionString = ConnectionString
        If obj.State = ConnectionState.Open Then
            obj.Close()
        End If
        obj.Open()
    End Sub
    ''' <summary>
    ''' Replaces m_Connection as Connection_Open does; calling Close on a SqlConnection that was
    ''' never opened does not throw in ADO.NET.
    ''' </summary>
    Public Sub Connection_Close()
        m_Connection = New clsConnection(ConnectionString)
        Dim obj As New SqlConnection
        obj.ConnectionString = ConnectionString
        obj.Close()
    End Sub

    ''' <summary>
    ''' Sends only the first row of tblInsert to usp_tblDaily_Insert; an empty table or a missing
    ''' column throws inside the Try, so it is only logged and nothing is inserted.
    ''' </summary>
    Public Sub InsertINtotblDaily(ByVal tblInsert As DataTable)
        Dim Conn As New SqlConnection
        Dim Com As New SqlCommand
        Try
            ' Unlike the lookups, this reads its connection string from the registry on every
            ' call, so changing that value takes effect without rebuilding the object.
            Conn.ConnectionString = mduMain.GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            Com.Connection = Conn
            Conn.Open()
            Com.CommandType = CommandType.StoredProcedure
            Com.CommandText = "usp_tblDaily_Insert"
            ' AddWithValue takes each parameter's SQL type from the runtime type of the cell, so a
            ' DBNull cell reaches the procedure as NULL, and each column name must exist in
            ' tblInsert exactly as spelled here.
            Com.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0).Item("WMOCode"))
            Com.Parameters.AddWithValue("@DateTimeMilady", tblInsert.Rows(0).Item("DateTimeMilady"))
            Com.Parameters.AddWithValue("@AirTemperatureMax", tblInsert.Rows(0).Item("AirTemperatureMax"))
            Com.Parameters.AddWithValue("@AirTemperatureMin", tblInsert.Rows(0).Item("AirTemperatureMin"))
            Com.Parameters.AddWithValue("@AirTemperatureAvg", tblInsert.Rows(0).Item("AirTemperatureAvg"))
            Com.Parameters.AddWithValue("@HumidityMin", tblInsert.Rows(0).Item("HumidityMin"))
            Com.Parameters.AddWithValue("@HumidityMax", tblInsert.Rows(0).Item("HumidityMax"))
            Com.Parameters.AddWithValue("@HumidityAvg", tblInsert.Rows(0).Item("HumidityAvg"))
            Com.Parameters.AddWithValue("@RainSum", tblInsert.Rows(0).Item("RainSum"))
            Com.Parameters.AddWithValue("@Evaporation", tblInsert.Rows(0).Item("Evaporation"))
            Com.Parameters.AddWithValue("@SunShine", tblInsert.Rows(0).Item("SunShine"))
            Com.Parameters.AddWithValue("@WSMax", tblInsert.Rows(0).Item("WSMax"))
            Com.Parameters.AddWithValue("@WDMax", tblInsert.Rows(0).Item("WDMax"))
            Com.Parameters.AddWithValue("@SurfaceTempMin", tblInsert.Rows(0).Item("SurfaceTempMin"))
            Com.Parameters.AddWithValue("@SurfaceTempMax", tblInsert.Rows(0).Item("SurfaceTempMax"))
            Com.Parameters.AddWithValue("@Humidity03", tblInsert.Rows(0).Item("Humidity03"))
            Com.Parameters.AddWithValue("@Humidity09", tblInsert.Rows(0).Item("Humidity09"))
            Com.Parameters.AddWithValue("@Humidity15", tblInsert.Rows(0).Item("Humidity15"))
            Com.Parameters.AddWithValue("@Temperature03", tblInsert.Rows(0).Item("Temperature03"))
            Com.Parameters.AddWithValue("@Temperature09", tblInsert.Rows(0).Item("Temperature09"))
            Com.Parameters.AddWithValue("@Temperature15", tblInsert.Rows(0).Item("Temperature15"))
            Com.Parameters.AddWithValue("@AirPressure03", tblInsert.Rows(0).Item("AirPressure03"))
            Com.Parameters.AddWithValue("@AirPressure09", tblInsert.Rows(0).Item("AirPressure09"))
            Com.Parameters.AddWithValue("@AirPressure15", tblInsert.Rows(0).Item("AirPressure15"))
            Com.Parameters.AddWithValue("@QFF03", tblInsert.Rows(0).Item("QFF03"))
            Com.Parameters.AddWithValue("@QFF09", tblInsert.Rows(0).Item("QFF09"))
            Com.Parameters.AddWithValue("@QFF15", tblInsert.Rows(0).Item("QFF15"))
            Com.Parameters.AddWithValue("@QFFAvg", tblInsert.Rows(0).Item("QFFAvg"))
            Com.Parameters.AddWithValue("@ISComplete", tblInsert.Rows(0).Item("ISComplete"))
            Com.Parameters.AddWithValue("@AirPressureAvg", tblInsert.Rows(0).Item("AirPressureAvg"))
            Com.Parameters.AddWithValue("@WetTemp03", tblInsert.Rows(0).Item("WetTemp03"))
            Com.Parameters.AddWithValue("@WetTemp09", tblInsert.Rows(0).Item("WetTemp09"))
            Com.Parameters.AddWithValue("@WetTemp15", tblInsert.Rows(0).Item("WetTemp15"))
            Com.Parameters.AddWithValue("@DewPoint03", tblInsert.Rows(0).Item("DewPoint03"))
            Com.Parameters.AddWithValue("@DewPoint09", tblInsert.Rows(0).Item("DewPoint09"))
            Com.Parameters.AddWithValue("@DewPoint15", tblInsert.Rows(0).Item("DewPoint15"))
            Com.Parameters.AddWithValue("@SoilTemp5", tblInsert.Rows(0).Item("SoilTemp5"))
            Com.Parameters.AddWithValue("@SoilTemp10", tblInsert.Rows(0).Item("SoilTemp10"))
            Com.Parameters.AddWithValue("@SoilTemp20", tblInsert.Rows(0).Item("SoilTemp20"))
            Com.Parameters.AddWithValue("@SoilTemp50", tblInsert.Rows(0).Item("SoilTemp50"))
            Com.Parameters.AddWithValue("@SoilTemp100", tblInsert.Rows(0).Item("SoilTemp100"))
            Com.Parameters.AddWithValue("@SoilTemp30", tblInsert.Rows(0).Item("SoilTemp30"))

            Com.Parameters.AddWithValue("@WetTempAvg", tblInsert.Rows(0).Item("WetTempAvg"))
            Com.Parameters.AddWithValue("@DEWPOINTAvg", tblInsert.Rows(0).Item("DEWPOINTAvg"))
            Com.Parameters.AddWithValue("@Radiation", tblInsert.Rows(0).Item("Radiation"))
            Com.Parameters.AddWithValue("@WaperPressure", tblInsert.Rows(0).Item("WaperPressure"))
            Com.Parameters.AddWithValue("@WDPrevailing", tblInsert.Rows(0).Item("WDPrevailing"))
            Com.Parameters.AddWithValue("@WSPrevailing", tblInsert.Rows(0).Item("WSPrevailing"))
            ' One call runs the whole insert; whether a duplicate WMOCode and DateTimeMilady pair
            ' is rejected or accepted is left to the stored procedure.
            Com.ExecuteNonQuery()
        Catch Ex As Exception
            ' The message is appended directly to the method name with no separator, matching the
            ' other log lines in this class.
            mduMain.WriteLog("InsertINtotblDaily" & Ex.Message)
        Finally
            ' Finally runs on both success and failure, so the connection opened above is always
            ' released.
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first column of the first row from usp_tblDaily_GetWDMAX_Monthly, converted to
    ''' Single; e.g. a result of 12.5 returns 12.5, while a NULL cell, an empty result or any error
    ''' returns 99999, so callers must treat 99999 as no value.
    ''' </summary>
    Public Function tblDaily_GetWDMAX_Monthly(ByVal WMOCode As String, ByVal Month As Integer, _
                                              ByVal WsMax As String, ByVal Day As Integer) As Single
        Dim Com As New SqlCommand
        Dim conn As SqlConnection
        Dim adp As New SqlDataAdapter
        conn = New SqlConnection
        Dim ds As New DataSet
        ' Uses the m_Connection set by a constructor, not the registry string used by the insert
        ' methods.
        conn.ConnectionString = m_Connection.ConnectionString
        ' A CommandTimeout of 0 lets the procedure run without a time limit.
        Com.CommandTimeout = 0
        Com.Connection = conn
        Com.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = Com
        Try
            Com.CommandText = "usp_tblDaily_GetWDMAX_Monthly"
            Com.Parameters.AddWithValue("@WMOCode", WMOCode)
            Com.Parameters.AddWithValue("@Month", Month)
            Com.Parameters.AddWithValue("@WSMax", WsMax)
            Com.Parameters.AddWithValue("@Day", Day)
            ' The DataSet is new on every call, so the named table cannot exist yet and the Clear
            ' failure is absorbed by the inner Catch.
            Try
                ds.Tables("usp_tblDaily_GetWDMAX").Clear()
            Catch ex As Exception
            End Try
            ' Fill opens the closed connection itself and closes it again afterward, which is why
            ' there is no explicit Open or Close here.
            adp.Fill(ds, "usp_tblDaily_GetWDMAX")
            ' An empty result set makes Rows(0) throw, and that lands in the outer Catch, which
            ' returns the same 99999 as a NULL value.
            If IsDBNull(ds.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0)) Then
                WriteLog("NULL")
                Return 99999
            Else
                ' The cell is an Object and is narrowed to Single by implicit conversion, so a
                ' non-numeric value throws and also ends as 99999.
                Return ds.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0)
            End If
        Catch ex As Exception
            WriteLog("tblDaily_GetWDMAX" & ex.Message)
            Return 99999
        End Try

    End Function
    ''' <summary>
    ''' The return value is untyped (Object) and acts as a status code: 0 when tblSensors holds the
    ''' filled table, 2 after a logged failure, in which case tblSensors keeps whatever the caller
    ''' passed in.
    ''' </summary>
    Public Function usp_tblLoggerModules_SelectAll(ByRef tblSensors As DataTable)
        Dim Com As SqlCommand
        Dim conn As SqlConnection
        Dim adp As New SqlDataAdapter
        conn = New SqlConnection
        ' The connection string comes from mduMain.DatabaseLayer rather than from m_Connection.
        conn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Com = New SqlCommand
        Com.Connection = conn
        Com.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = Com
        Try
            ' The station filter is the stWmocode value held outside this class, not a parameter,
            ' so callers must set it before calling.
            Com.Parameters.AddWithValue("@WMOCode", stWmocode)
            Com.CommandText = "usp_tblLoggerModules_SelectAll"
            Com.CommandTimeout = 0
            Try
                ds.Tables("usp_tblLoggerModules_SelectAll").Clear()
            Catch ex As Exception
            End Try
            adp.Fill(ds, "usp_tblLoggerModules_SelectAll")
            ' The caller receives the DataTable owned by this method's local DataSet, so each call
            ' hands back a new table object.
            tblSensors = ds.Tables("usp_tblLoggerModules_SelectAll")
        Catch ex As Exception
            WriteLog("usp_tblLoggerModules_SelectAll err  " & ex.Message)
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same 0/2 contract and stWmocode filter as usp_tblLoggerModules_SelectAll, but it runs
    ''' usp_tblReports_Select_NotSent.
    ''' </summary>
    Public Function usp_tblReports_Select_NotSent(ByRef tblSensors As DataTable)
        Dim Com As SqlCommand
        Dim conn As SqlConnection
        Dim adp As New SqlDataAdapter
        conn = New SqlConnection
        conn.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Com = New SqlCommand
        Com.Connection = conn
        Com.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = Com
        Try
            Com.Parameters.AddWithValue("@WMOCode", stWmocode)
            Com.CommandText = "usp_tblReports_Select_NotSent"
            Com.CommandTimeout = 0
            Try
                ' The DataSet table name differs from the procedure name, so the DataTable given
                ' to callers has TableName usp_tblReports_Select_TOP_1LastHour.
                ds.Tables("usp_tblReports_Select_TOP_1LastHour").Clear()
            Catch ex As Exception
            End Try
            adp.Fill(ds, "usp_tblReports_Select_TOP_1LastHour")
            tblSensors = ds.Tables("usp_tblReports_Select_TOP_1LastHour")
        Catch ex As Exception
            ' The log entry uses the table name rather than the procedure name, so search the log
            ' for that text.
            WriteLog("usp_tblReports_Select_TOP_1LastHour err  " & ex.Message)
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same as tblDaily_GetWDMAX_Monthly, including the 99999 sentinel for NULL, empty or failed
    ''' results, but it calls usp_tblDaily_GetWDMAX_MonthlyShamsi.
    ''' </summary>
    Public Function tblDaily_GetWDMAX_MonthlyShamsi(ByVal WMOCode As String, ByVal Month As Integer, _
                                            ByVal WsMax As String, ByVal Day As Integer) As Single
        Dim Com As New SqlCommand
        Dim conn As SqlConnection
        Dim adp As New SqlDataAdapter
        conn = New SqlConnection
        Dim ds As New DataSet
        conn.ConnectionString = m_Connection.ConnectionString
        Com.CommandTimeout = 0
        Com.Connection = conn
        Com.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = Com
        Try
            ' The DataSet table name is shared with the other wind lookup, but each call has its
            ' own DataSet, so the two cannot overwrite each other.
            Com.CommandText = "usp_tblDaily_GetWDMAX_MonthlyShamsi"
            Com.Parameters.AddWithValue("@WMOCode", WMOCode)
            Com.Parameters.AddWithValue("@Month", Month)
            Com.Parameters.AddWithValue("@WSMax", WsMax)
            Com.Parameters.AddWithValue("@Day", Day)
            Try
                ds.Tables("usp_tblDaily_GetWDMAX").Clear()
            Catch ex As Exception
            End Try
            adp.Fill(ds, "usp_tblDaily_GetWDMAX")
            If IsDBNull(ds.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0)) Then
                WriteLog("NULL")
                Return 99999
            Else
                Return ds.Tables("usp_tblDaily_GetWDMAX").Rows(0).Item(0)
            End If
        Catch ex As Exception
            WriteLog("tblDaily_GetWDMAX" & ex.Message)
            Return 99999
        End Try
    End Function
    ''' <summary>
    ''' Sends the first row of tblInsert to usp_InsertForecastWeather as 19 named parameters; an
    ''' error is only logged and the row is skipped.
    ''' </summary>
    Public Sub usp_InsertForecastWeather(ByVal tblInsert As DataTable)
        Dim Conn As New SqlConnection
        Dim Com As New SqlCommand
        Try
            ' Like InsertINtotblDaily, this reads the connection string from the registry on each
            ' call.
            Conn.ConnectionString = mduMain.GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            Com.Connection = Conn
            Conn.Open()
            Com.CommandType = CommandType.StoredProcedure
            Com.CommandText = "usp_InsertForecastWeather"
            ' Column names in tblInsert must match these exactly; cell types become SQL parameter
            ' types through AddWithValue.
            Com.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0).Item("WMOCode"))
            Com.Parameters.AddWithValue("@DateTime", tblInsert.Rows(0).Item("DateTime"))
            Com.Parameters.AddWithValue("@Min_Temp", tblInsert.Rows(0).Item("Min_Temp"))
            Com.Parameters.AddWithValue("@Max_Temp", tblInsert.Rows(0).Item("Max_Temp"))
            Com.Parameters.AddWithValue("@WS1", tblInsert.Rows(0).Item("WS1"))
            Com.Parameters.AddWithValue("@WC1", tblInsert.Rows(0).Item("WC1"))
            Com.Parameters.AddWithValue("@WS2", tblInsert.Rows(0).Item("WS2"))
            Com.Parameters.AddWithValue("@WC2", tblInsert.Rows(0).Item("WC2"))
            Com.Parameters.AddWithValue("@WS3", tblInsert.Rows(0).Item("WS3"))
            Com.Parameters.AddWithValue("@WC3", tblInsert.Rows(0).Item("WC3"))
            Com.Parameters.AddWithValue("@WS4", tblInsert.Rows(0).Item("WS4"))
            Com.Parameters.AddWithValue("@WC4", tblInsert.Rows(0).Item("WC4"))
            Com.Parameters.AddWithValue("@WS5", tblInsert.Rows(0).Item("WS5"))
            Com.Parameters.AddWithValue("@WC5", tblInsert.Rows(0).Item("WC5"))
            Com.Parameters.AddWithValue("@WS6", tblInsert.Rows(0).Item("WS6"))
            Com.Parameters.AddWithValue("@WSCode", tblInsert.Rows(0).Item("WSCode"))
            Com.Parameters.AddWithValue("@Term_Of_Forecast", tblInsert.Rows(0).Item("Term_Of_Forecast"))
            Com.Parameters.AddWithValue("@XMLFilename", tblInsert.Rows(0).Item("XMLFilename"))
            Com.Parameters.AddWithValue("@weather", tblInsert.Rows(0).Item("weather"))


            Com.ExecuteNonQuery()
        Catch Ex As Exception
            mduMain.WriteLog("usp_InsertForecastWeather" & Ex.Message)
        End Try
        ' Close sits after the Try rather than in a Finally; because the Catch handles every
        ' Exception, the call is still reached after a failure.
        Conn.Close()

    End Sub
    ''' <summary>
    ''' Takes the same 19 columns, in the same order, as usp_InsertForecastWeather, so a forecast
    ''' row built for one can be passed to the other.
    ''' </summary>
    Public Sub usp_UpdateForecastWeather(ByVal tblInsert As DataTable)
        Dim Conn As New SqlConnection
        Dim Com As New SqlCommand
        Try
            Conn.ConnectionString = mduMain.GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            Com.Connection = Conn
            Conn.Open()
            Com.CommandType = CommandType.StoredProcedure
            ' Which existing row gets updated is decided inside usp_UpdateForecastWeather; no
            ' matching key is checked here, and the affected row count from ExecuteNonQuery is not
            ' used.
            Com.CommandText = "usp_UpdateForecastWeather"
            Com.Parameters.AddWithValue("@WMOCode", tblInsert.Rows(0).Item("WMOCode"))
            Com.Parameters.AddWithValue("@DateTime", tblInsert.Rows(0).Item("DateTime"))
            Com.Parameters.AddWithValue("@Min_Temp", tblInsert.Rows(0).Item("Min_Temp"))
            Com.Parameters.AddWithValue("@Max_Temp", tblInsert.Rows(0).Item("Max_Temp"))
            Com.Parameters.AddWithValue("@WS1", tblInsert.Rows(0).Item("WS1"))
            Com.Parameters.AddWithValue("@WC1", tblInsert.Rows(0).Item("WC1"))
            Com.Parameters.AddWithValue("@WS2", tblInsert.Rows(0).Item("WS2"))
            Com.Parameters.AddWithValue("@WC2", tblInsert.Rows(0).Item("WC2"))
            Com.Parameters.AddWithValue("@WS3", tblInsert.Rows(0).Item("WS3"))
            Com.Parameters.AddWithValue("@WC3", tblInsert.Rows(0).Item("WC3"))
            Com.Parameters.AddWithValue("@WS4", tblInsert.Rows(0).Item("WS4"))
            Com.Parameters.AddWithValue("@WC4", tblInsert.Rows(0).Item("WC4"))
            Com.Parameters.AddWithValue("@WS5", tblInsert.Rows(0).Item("WS5"))
            Com.Parameters.AddWithValue("@WC5", tblInsert.Rows(0).Item("WC5"))
            Com.Parameters.AddWithValue("@WS6", tblInsert.Rows(0).Item("WS6"))
            Com.Parameters.AddWithValue("@WSCode", tblInsert.Rows(0).Item("WSCode"))
            Com.Parameters.AddWithValue("@Term_Of_Forecast", tblInsert.Rows(0).Item("Term_Of_Forecast"))
            Com.Parameters.AddWithValue("@XMLFilename", tblInsert.Rows(0).Item("XMLFilename"))
            Com.Parameters.AddWithValue("@weather", tblInsert.Rows(0).Item("weather"))

            Com.ExecuteNonQuery()
        Catch Ex As Exception
            mduMain.WriteLog("usp_UpdateForecastWeather" & Ex.Message)
        End Try
        ' Reached after both success and a logged failure, as in usp_InsertForecastWeather.
        Conn.Close()
    End Sub

End Class
'------------------------------------------------------------------------------
'------------------------------------------------------------------------------
