' Exposes SQL Server stored procedures as methods of clsDataBase. Most methods create a connection
' from DatabaseLayer.ConnectionString, build a StoredProcedure command, bind the caller's values
' as parameters, and let a SqlDataAdapter fill a new local DataSet. The resulting DataTable goes
' back through the ByRef tblSensors argument. Apart from the connection string, WriteLog and
' stWmocode, the methods keep nothing between calls, so their order does not matter. Readers
' return 0 on success; on failure they return 3 or 2 and leave tblSensors as passed, except
' GetSensorTypeList. The single writer, tblAlarmQueue_Update_Status, lets its exceptions reach the
' caller.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

#Region "Years"
    ''' <summary>
    ''' Fills tblSensors with what the procedure returns for one station code, month and year,
    ''' compared against the threshold TempVal. Returns 0 when the fill succeeds. Returns 3 after
    ''' logging when it fails, and then tblSensors keeps the reference the caller passed in. With no
    ''' As clause, the return type is Object.
    ''' </summary>
    Public Function usp_tblDaily_GetAirTemperatureDaysBYValue(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, TempVal As Double)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        ' The connection is never opened explicitly, because SqlDataAdapter.Fill opens a closed
        ' connection itself and closes it again when the fill ends.
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_tblDaily_GetAirTemperatureDaysBYValue"
            ' AddWithValue infers each SQL type from the .NET value: month and Year go as int,
            ' wmocode as nvarchar and TempVal as float. The names must match the procedure's
            ' declared parameters.
            dbCommand.Parameters.AddWithValue("@Month", month)
            dbCommand.Parameters.AddWithValue("@wmocode", wmocode)
            dbCommand.Parameters.AddWithValue("@Year", Year)
            dbCommand.Parameters.AddWithValue("@TempVal", TempVal)


            Try
                dbDataSet.Tables("usp_tblDaily_GetAirTemperatureDaysBYValue").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates a table with this name from the procedure's first result set; a result
            ' set with no rows yields an empty table rather than a missing one.
            dbDataAdapter.Fill(dbDataSet, "usp_tblDaily_GetAirTemperatureDaysBYValue")
            ' tblSensors receives the DataTable object itself, still owned by the local DataSet.
            ' The name must equal the one given to Fill, or the lookup returns Nothing.
            tblSensors = dbDataSet.Tables("usp_tblDaily_GetAirTemperatureDaysBYValue")
        Catch ex As Exception
            ' The exception stops here, so callers learn of the failure only through the returned
            ' 3 and the log line tagged with the procedure name.
            WriteLog("usp_tblDaily_GetAirTemperatureDaysBYValue*   " & ex.Message)
            Return 3
        Finally
           
        End Try
        Return 0
    End Function


    Public Function usp_tblDaily_GetWindSpeedDaysBYValue(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, TempVal As Double)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_tblDaily_GetWindSpeedDaysBYValue"
            dbCommand.Parameters.AddWithValue("@Month", month)
            dbCommand.Parameters.AddWithValue("@wmocode", wmocode)
            dbCommand.Parameters.AddWithValue("@Year", Year)
            dbCommand.Parameters.AddWithValue("@TempVal", TempVal)


            Try
                dbDataSet.Tables("tblDaily_GetWindSpeedDaysBYValue").Clear()
            Catch ex As Exception

            End Try
            ' The table name drops the usp_ prefix, which works because it only has to match the
            ' neighbouring Tables lookups inside this method's own DataSet.
            dbDataAdapter.Fill(dbDataSet, "tblDaily_GetWindSpeedDaysBYValue")
            tblSensors = dbDataSet.Tables("tblDaily_GetWindSpeedDaysBYValue")
        Catch ex As Exception
            WriteLog("tblDaily_GetWindSpeedDaysBYValue*   " & ex.Message)
            Return 3
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs the minimum-temperature variant with the same four parameters and the same 0 or 3
    ''' result convention as the two methods above.
    ''' </summary>
    Public Function usp_tblDaily_GetAirTemperatureMinDaysBYValue(ByRef tblSensors As DataTable, month As Integer, wmocode As String, Year As Integer, TempVal As Double)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_tblDaily_GetAirTemperatureMinDaysBYValue"
            dbCommand.Parameters.AddWithValue("@Month", month)
            dbCommand.Parameters.AddWithValue("@wmocode", wmocode)
            dbCommand.Parameters.AddWithValue("@Year", Year)
            dbCommand.Parameters.AddWithValue("@TempVal", TempVal)


            Try
                dbDataSet.Tables("tblDaily_GetAirTemperatureMinDaysBYValue").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "tblDaily_GetAirTemperatureMinDaysBYValue")
            tblSensors = dbDataSet.Tables("tblDaily_GetAirTemperatureMinDaysBYValue")
        Catch ex As Exception
            WriteLog("tblDaily_GetAirTemperatureMinDaysBYValue*   " & ex.Message)
            Return 3
        Finally
        End Try
        Return 0
    End Function
#End Region

#Region "Alarm"
    Public Function GetLoggerModuleIDByModuleName(ByRef tblSensors As DataTable, MadulName As String, wmocode As String)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_GetLoggerModuleIDByModuleName"
            dbCommand.Parameters.AddWithValue("@ModulName", MadulName)
            dbCommand.Parameters.AddWithValue("@wmocode", wmocode)

            Try
                dbDataSet.Tables("GetLoggerModuleIDByModuleName").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "GetLoggerModuleIDByModuleName")
            tblSensors = dbDataSet.Tables("GetLoggerModuleIDByModuleName")
        Catch ex As Exception
            WriteLog("GetLoggerModuleIDByModuleName*   " & ex.Message)
            Return 3
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Takes only the station code and returns whatever the active-voice-alarm procedure yields for
    ''' it, with the same 0 or 3 convention.
    ''' </summary>
    Public Function tblAlarmDefinations_Select_4ActiveVoiceAlarm(ByRef tblSensors As DataTable, wmocode As String)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_tblAlarmDefinations_Select_4ActiveVoiceAlarm"
            dbCommand.Parameters.AddWithValue("@wmocode", wmocode)

            Try
                dbDataSet.Tables("tblAlarmDefinations_Select_4ActiveVoiceAlarm").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "tblAlarmDefinations_Select_4ActiveVoiceAlarm")
            tblSensors = dbDataSet.Tables("tblAlarmDefinations_Select_4ActiveVoiceAlarm")
        Catch ex As Exception
            WriteLog("tblAlarmDefinations_Select_4ActiveVoiceAlarm*   " & ex.Message)
            Return 3
        Finally

        End Try
        Return 0
    End Function


    Public Function tblAlarmQueue_SelectBYALARMNAME(ByRef tblSensors As DataTable, FK_AlarmID As String)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_tblAlarmQueue_SelectBYALARMNAME"
            dbCommand.Parameters.AddWithValue("@AlarmTypeID", FK_AlarmID)

            Try
                dbDataSet.Tables("tblAlarmQueue_SelectBYALARMNAME").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "tblAlarmQueue_SelectBYALARMNAME")
            tblSensors = dbDataSet.Tables("tblAlarmQueue_SelectBYALARMNAME")
        Catch ex As Exception
            WriteLog("tblAlarmQueue_SelectBYALARMNAME*   " & ex.Message)
            Return 3
        Finally

        End Try
        Return 0
    End Function


    Public Function tblAlarmQueue_SelectByWMOCODE(ByRef tblSensors As DataTable, WMOCode As String)
        Dim dbDataAdapter As New SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim dbConnection As New SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbCommand As New SqlCommand
        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure

        dbDataAdapter.SelectCommand = dbCommand
        Try
            dbCommand.CommandText = "usp_tblAlarmQueue_SelectByWMOCODE"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                dbDataSet.Tables("tblAlarmQueue_SelectByWMOCODE").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "tblAlarmQueue_SelectByWMOCODE")
            tblSensors = dbDataSet.Tables("tblAlarmQueue_SelectByWMOCODE")
        Catch ex As Exception
            WriteLog("tblAlarmQueue_SelectByWMOCODE*   " & ex.Message)
            Return 3
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Sends result for the queue row AlarmQueueID through the update procedure. Unlike the readers
    ''' it has no Catch, so errors from opening or executing reach the caller. Reaching Return 0
    ''' therefore means the command ran.
    ''' </summary>
    Public Function tblAlarmQueue_Update_Status(ByVal AlarmQueueID As Integer, ByVal result As Integer)
        Dim connection1 As New SqlClient.SqlConnection
        Dim command1 As New SqlClient.SqlCommand

        connection1.ConnectionString = DatabaseLayer.ConnectionString
        ' The Open call sits before the Try, so a failed open skips the Finally. Once the open
        ' succeeds, the Finally closes the connection whether or not ExecuteNonQuery throws.
        connection1.Open()

        Try
            command1.Connection = connection1
            command1.CommandType = CommandType.StoredProcedure

            command1.CommandText = "usp_tblAlarmQueue_Update_Status"

            command1.Parameters.Clear()
            command1.Parameters.AddWithValue("@AlarmQueueID", AlarmQueueID)
            command1.Parameters.AddWithValue("@result", result)

            ' The affected-row count is discarded, so an AlarmQueueID matching no row still
            ' returns 0.
            command1.ExecuteNonQuery()
        Finally
            connection1.Close()
        End Try

        Return 0
    End Function
#End Region

    ''' <summary>
    ''' A Sub with no result code. tblSensors is replaced by a new empty DataTable before the query
    ''' runs, so on failure the caller gets that empty table instead of its own. The error text is
    ''' shown with MsgBox and not rethrown.
    ''' </summary>
    Public Sub GetSensorTypeList(ByRef tblSensors As DataTable, ISLogedError As Boolean, LogNumber As Long)
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand
        tblSensors = New DataTable

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand
        dbDataSet = New DataSet
        Try
            dbCommand.CommandText = "usp_tblSensorTypes_SelectAll"

            ' The procedure takes no parameters, so the table holds every row it returns.
            dbDataAdapter.Fill(dbDataSet, "usp_tblSensorTypes_SelectAll")
            tblSensors = dbDataSet.Tables("usp_tblSensorTypes_SelectAll")
        Catch ex As Exception
            MsgBox("SensorTypeList " & ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Returns all sensor rows the procedure gives for one station. A failure returns 2 without
    ''' logging, so the code is the caller's only sign of it.
    ''' </summary>
    Public Function GetSensors_Of_Staion(ByRef tblSensors As DataTable, WMOCode As String)
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_GetSensorsOfStation"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                dbDataSet.Tables("usp_GetSensorsOfStation").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "usp_GetSensorsOfStation")
            tblSensors = dbDataSet.Tables("usp_GetSensorsOfStation")
        Catch ex As Exception
            Return 2
        Finally
         
        End Try
        Return 0

    End Function

    Public Function usp_GetSensorsOfStation_ByMainExt(ByRef tblSensors As DataTable, WMOCode As String, ext As Boolean)
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_GetSensorsOfStation_ByMainExt"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            dbCommand.Parameters.AddWithValue("@Ext", ext)


            Try
                dbDataSet.Tables("usp_GetSensorsOfStation").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "usp_GetSensorsOfStation")
            tblSensors = dbDataSet.Tables("usp_GetSensorsOfStation")
        Catch ex As Exception
            Return 2
        Finally

        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Returns 0, or 2 without logging. The station code comes from the caller; the month does not.
    ''' </summary>
    Public Function usp_GetSensorsOfStation_config(ByRef tblSensors As DataTable, WMOCode As String)
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_GetSensorsOfStation_config"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The month comes from the local clock when this line runs. A call on any day in March
            ' sends 3, and a call made just before midnight on 31 March still sends 3 even if the
            ' fill finishes in April.
            dbCommand.Parameters.AddWithValue("@monthNum", Now.Month)

            Try
                dbDataSet.Tables("usp_GetSensorsOfStation_config").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "usp_GetSensorsOfStation_config")
            tblSensors = dbDataSet.Tables("usp_GetSensorsOfStation_config")
        Catch ex As Exception
            Return 2
        Finally

        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Reads the schedule with no parameters. Returns 0, or 2 without logging the exception.
    ''' </summary>
    Public Function GetTblSchedule(ByRef tblSensors As DataTable) As Object
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_tblSchedule_Select"

            Try
                dbDataSet.Tables("usp_tblSchedule_Select").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "usp_tblSchedule_Select")
            tblSensors = dbDataSet.Tables("usp_tblSchedule_Select")
        Catch ex As Exception
            Return 2
        Finally

        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Returns 0, or 2 after logging.
    ''' </summary>
    Public Function usp_tblReports_Select_TOP_1LastHour(ByRef tblSensors As DataTable) As Object
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            ' The station code is read from stWmocode, not from an argument, so it must be set
            ' before this method is called.
            dbCommand.Parameters.AddWithValue("@WMOCode", stWmocode)
            dbCommand.CommandText = "usp_tblReports_Select_TOP_1LastHour"
            ' A CommandTimeout of 0 removes the 30-second default limit, so a slow report query
            ' blocks the caller until the server finishes.
            dbCommand.CommandTimeout = 0
            Try
                dbDataSet.Tables("usp_tblReports_Select_TOP_1LastHour").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "usp_tblReports_Select_TOP_1LastHour")
            tblSensors = dbDataSet.Tables("usp_tblReports_Select_TOP_1LastHour")
        Catch ex As Exception
            WriteLog("usp_tblReports_Select_TOP_1LastHour err  " & ex.Message)
            Return 2
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Unlike usp_GetSensorsOfStation_config, the month is the caller's MonthNum, so past or future
    ''' months can be requested; for example, passing 12 in June asks for December's limits. Returns
    ''' 0, or 2 after logging.
    ''' </summary>
    Public Function GetKnownSensorsOfStation_WithMinMax(ByRef tblSensors As DataTable, WMOCode As String, MonthNum As Integer) As Object
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_GetKnownSensorsOfStation_WithMinMax"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            dbCommand.Parameters.AddWithValue("@MonthNum", MonthNum)
            ' The timeout is unlimited here too, so this call can wait as long as the procedure
            ' runs.
            dbCommand.CommandTimeout = 0
            Try
                dbDataSet.Tables("GetKnownSensors_Of_Staion").Clear()
            Catch ex As Exception

            End Try
            ' The DataSet table is named differently from the procedure; only the Fill call and
            ' the lookup below have to agree.
            dbDataAdapter.Fill(dbDataSet, "GetKnownSensors_Of_Staion")
            tblSensors = dbDataSet.Tables("GetKnownSensors_Of_Staion")
        Catch ex As Exception
            WriteLog("KnownSensors_Of_Staion err  " & ex.Message)
            Return 2
        Finally

        End Try
        Return 0
    End Function

  
    ''' <summary>
    ''' Same shape as the MinMax query but without a month, and with an unlimited timeout. Returns
    ''' 0, or 2 after logging.
    ''' </summary>
    Public Function GetKnownSensors_Of_Staion_WithOutNA(ByRef tblSensors As DataTable, WMOCode As String) As Object
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_GetKnownSensorsOfStation__WithOutNA"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            dbCommand.CommandTimeout = 0
            Try
                dbDataSet.Tables("usp_GetKnownSensorsOfStation__WithOutNA").Clear()
            Catch ex As Exception

            End Try
            dbDataAdapter.Fill(dbDataSet, "usp_GetKnownSensorsOfStation__WithOutNA")
            tblSensors = dbDataSet.Tables("usp_GetKnownSensorsOfStation__WithOutNA")
        Catch ex As Exception
            WriteLog("usp_GetKnownSensorsOfStation__WithOutNA err  " & ex.Message)
            Return 2
        Finally

        End Try
        ' Reached only on success, because the Catch returns before it. Fill has already closed
        ' the connection by this point.
        dbConnection.Close()
        Return 0
    End Function

    Public Function usp_GetKnownSensorsOfStation__WithOutNA_MainEXT(ByRef tblSensors As DataTable, WMOCode As String, ext As Boolean) As Object
        Dim dbDataAdapter As New SqlClient.SqlDataAdapter
        Dim dbConnection As New SqlClient.SqlConnection
        dbConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim dbDataSet As New DataSet
        Dim dbCommand As New SqlClient.SqlCommand

        dbCommand.Connection = dbConnection
        dbCommand.CommandType = CommandType.StoredProcedure
        dbDataAdapter.SelectCommand = dbCommand

        Try
            dbCommand.CommandText = "usp_GetKnownSensorsOfStation__WithOutNA_MainEXT"
            dbCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            dbCommand.Parameters.AddWithValue("@Ext", ext)
            dbCommand.CommandTimeout = 0
            Try
                dbDataSet.Tables("usp_GetKnownSensorsOfStation__WithOutNA_MainEXT").Clear()
            Catch ex As Exception

            End Try
            ' The table name repeats the procedure name, so the lookup on the next line must use
            ' the identical string.
            dbDataAdapter.Fill(dbDataSet, "usp_GetKnownSensorsOfStation__WithOutNA_MainEXT")
            tblSensors = dbDataSet.Tables("usp_GetKnownSensorsOfStation__WithOutNA_MainEXT")
        Catch ex As Exception
            WriteLog("usp_GetKnownSensorsOfStation__WithOutNA_MainEXT err  " & ex.Message)
            Return 2
        Finally

        End Try
        dbConnection.Close()
        Return 0
    End Function
End Class
