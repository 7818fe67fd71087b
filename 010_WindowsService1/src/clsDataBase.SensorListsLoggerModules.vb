' Reads station data from SQL Server stored procedures and writes logger-module definitions and
' alarm-queue status back to it. Most readers build a new unopened SqlConnection from
' DatabaseLayer.ConnectionString, attach a stored-procedure SqlCommand to a SqlDataAdapter, and
' let Fill open and close that connection while it loads a new DataSet. The loaded table is handed
' back through the ByRef DataTable argument, and the Object return value carries a status code: 0
' on success, and 3, 2 or 1 on failure depending on the method. GetStationCodeByName and
' GetLoggerModules_Of_Staion use the shared m_CON field instead of a private connection. The two
' writers open their own connection and close it in a Finally block.
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class clsDataBase

#Region "  Get Data"

    Public Function usp_tblDaily_GetAirTemperatureMaxDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double)
        Dim cmd As SqlCommand
        Dim cnt2 As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        cnt2 = New SqlConnection
        ' Each call gets its own connection, which is never opened explicitly. SqlDataAdapter.Fill
        ' opens a closed connection and closes it again when it finishes, so nothing here needs to
        ' be closed.
        cnt2.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblDaily_GetAirTemperatureMaxDaysBYValue"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@Year", Year)
            cmd.Parameters.AddWithValue("@TempVal", TempVal)

            Try
                ' Clear only has an effect if the named table already exists in dsSensors. An
                ' exception from the lookup or from Clear is swallowed so that Fill still runs.
                dsSensors.Tables("tblDaily_GetAirTemperatureMaxDaysBYValue").Clear()
            Catch ex As Exception
            End Try
            ' Fill takes its table name from the second argument, which is why the next line looks
            ' the table up under the same string. A result set with no rows still produces a
            ' table, so callers can get zero rows with status 0.
            daSensors.Fill(dsSensors, "tblDaily_GetAirTemperatureMaxDaysBYValue")
            tblSensors = dsSensors.Tables("tblDaily_GetAirTemperatureMaxDaysBYValue")
        Catch ex As Exception
            WriteLog("tblDaily_GetAirTemperatureMaxDaysBYValue*   " & ex.Message)

            ' The assignment to tblSensors comes after Fill, so when Fill throws the caller's
            ' DataTable variable keeps whatever it referenced before the call.
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow and status codes as the reader above. Here the DataSet table is named exactly like
    ''' the procedure, and the log prefix uses that name too.
    ''' </summary>
    Public Function usp_tblDaily_GetAirTemperatureDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double)
        Dim cmd As SqlCommand
        Dim cnt2 As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblDaily_GetAirTemperatureDaysBYValue"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@Year", Year)
            cmd.Parameters.AddWithValue("@TempVal", TempVal)

            Try
                ' The table name in this lookup and in the next two lines must be the same string,
                ' or tblSensors would receive Nothing instead of the filled table.
                dsSensors.Tables("usp_tblDaily_GetAirTemperatureDaysBYValue").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "usp_tblDaily_GetAirTemperatureDaysBYValue")
            tblSensors = dsSensors.Tables("usp_tblDaily_GetAirTemperatureDaysBYValue")
        Catch ex As Exception
            WriteLog("usp_tblDaily_GetAirTemperatureDaysBYValue*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same four parameters and the same 0/3 codes as the temperature readers. Only the procedure
    ''' name and the table name used in the DataSet and the log text differ.
    ''' </summary>
    Public Function usp_tblDaily_GetWindSpeedDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double)
        Dim cmd As SqlCommand
        Dim cnt2 As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblDaily_GetWindSpeedDaysBYValue"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@Year", Year)
            cmd.Parameters.AddWithValue("@TempVal", TempVal)

            Try
                dsSensors.Tables("tblDaily_GetWindSpeedDaysBYValue").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "tblDaily_GetWindSpeedDaysBYValue")
            tblSensors = dsSensors.Tables("tblDaily_GetWindSpeedDaysBYValue")
        Catch ex As Exception
            WriteLog("tblDaily_GetWindSpeedDaysBYValue*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow as the other daily readers, with its own procedure and table name. On failure it
    ''' logs the message with the table name as prefix and returns 3.
    ''' </summary>
    Public Function usp_tblDaily_GetAirTemperatureMinDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double)
        Dim cmd As SqlCommand
        Dim cnt2 As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblDaily_GetAirTemperatureMinDaysBYValue"
            cmd.Parameters.AddWithValue("@Month", month)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@Year", Year)
            cmd.Parameters.AddWithValue("@TempVal", TempVal)

            Try
                dsSensors.Tables("tblDaily_GetAirTemperatureMinDaysBYValue").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "tblDaily_GetAirTemperatureMinDaysBYValue")
            tblSensors = dsSensors.Tables("tblDaily_GetAirTemperatureMinDaysBYValue")
        Catch ex As Exception
            WriteLog("tblDaily_GetAirTemperatureMinDaysBYValue*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

    Public Function GetLoggerModuleIDByModuleName(ByRef tblSensors As DataTable, ByVal MadulName As String, ByVal wmocode As String)
        Dim cmd As SqlCommand
        Dim cnt2 As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_GetLoggerModuleIDByModuleName"
            cmd.Parameters.AddWithValue("@ModulName", MadulName)
            cmd.Parameters.AddWithValue("@wmocode", wmocode)

            Try
                dsSensors.Tables("GetLoggerModuleIDByModuleName").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "GetLoggerModuleIDByModuleName")
            tblSensors = dsSensors.Tables("GetLoggerModuleIDByModuleName")
        Catch ex As Exception
            WriteLog("GetLoggerModuleIDByModuleName*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

    Public Function tblAlarmDefinations_Select_4ActiveVoiceAlarm(ByRef tblSensors As DataTable, ByVal wmocode As String)
        Dim Lcmd As SqlCommand
        Dim LconDB As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        LconDB = New SqlConnection
        LconDB.ConnectionString = DatabaseLayer.ConnectionString
        Lcmd = New SqlCommand
        Lcmd.Connection = LconDB
        Lcmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = Lcmd
        Try
            Lcmd.CommandText = "usp_tblAlarmDefinations_Select_4ActiveVoiceAlarm"
            Lcmd.Parameters.AddWithValue("@wmocode", wmocode)

            Try
                dsSensors.Tables("tblAlarmDefinations_Select_4ActiveVoiceAlarm").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "tblAlarmDefinations_Select_4ActiveVoiceAlarm")
            tblSensors = dsSensors.Tables("tblAlarmDefinations_Select_4ActiveVoiceAlarm")
        Catch ex As Exception
            WriteLog("tblAlarmDefinations_Select_4ActiveVoiceAlarm*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

    Public Function tblAlarmQueue_SelectBYALARMNAME(ByRef tblSensors As DataTable, ByVal FK_AlarmID As String) As Object
        Dim Lcmd As SqlCommand
        Dim LconDB As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        LconDB = New SqlConnection
        LconDB.ConnectionString = DatabaseLayer.ConnectionString
        Lcmd = New SqlCommand
        Lcmd.Connection = LconDB
        Lcmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = Lcmd
        Try
            Lcmd.CommandText = "usp_tblAlarmQueue_SelectBYALARMNAME"
            Lcmd.Parameters.AddWithValue("@AlarmTypeID", FK_AlarmID)

            Try
                dsSensors.Tables("tblAlarmQueue_SelectBYALARMNAME").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "tblAlarmQueue_SelectBYALARMNAME")
            tblSensors = dsSensors.Tables("tblAlarmQueue_SelectBYALARMNAME")
        Catch ex As Exception
            WriteLog("tblAlarmQueue_SelectBYALARMNAME*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

    Public Function tblAlarmQueue_SelectByWMOCODE(ByRef tblSensors As DataTable, ByVal WMOCode As String) As Object
        Dim Lcmd As SqlCommand
        Dim LconDB As SqlConnection
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim dsSensors As DataSet = New DataSet

        LconDB = New SqlConnection
        LconDB.ConnectionString = DatabaseLayer.ConnectionString
        Lcmd = New SqlCommand
        Lcmd.Connection = LconDB
        Lcmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = Lcmd
        Try
            Lcmd.CommandText = "usp_tblAlarmQueue_SelectByWMOCODE"
            Lcmd.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                dsSensors.Tables("tblAlarmQueue_SelectByWMOCODE").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "tblAlarmQueue_SelectByWMOCODE")
            tblSensors = dsSensors.Tables("tblAlarmQueue_SelectByWMOCODE")
        Catch ex As Exception
            WriteLog("tblAlarmQueue_SelectByWMOCODE*   " & ex.Message)

            Return 3
        End Try
        Return 0
    End Function

#End Region

#Region "  Insert Data"

    ''' <summary>
    ''' Nothing is caught here, so open or execute failures are thrown to the caller. Reaching the end
    ''' always returns 0.
    ''' </summary>
    Public Function tblAlarmQueue_Update_Status(ByVal AlarmQueueID As Integer, result As Integer) As Object
        Dim cmd As SqlCommand = New SqlCommand
        Dim cnt As SqlConnection = New SqlConnection

        cnt.ConnectionString = DatabaseLayer.ConnectionString

        ' Open runs before the Try, so a failure to connect is thrown without a Close being
        ' attempted, and at that point there is nothing open to close.
        cnt.Open()
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblAlarmQueue_Update_Status"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlarmQueueID", AlarmQueueID)
        cmd.Parameters.AddWithValue("@result", result)
        Try
            cmd.ExecuteNonQuery()
        Finally
            ' Close runs whether ExecuteNonQuery succeeds or throws, so the exception reaches the
            ' caller only after the connection has been released.
            cnt.Close()
        End Try
        Return 0
    End Function

#End Region

#Region " Fill List"

    ''' <summary>
    ''' Translate Station Name to Station Code
    ''' </summary>
    Public Function GetStationCodeByName(ByVal StationName As String) As String
        ' Unlike most methods in the file, this uses the shared m_CON connection. ExecuteScalar
        ' requires an open connection, so m_CON must already be open when this is called.
        Dim cmd As SqlCommand
        cmd = New System.Data.SqlClient.SqlCommand
        cmd.Connection = m_CON
        cmd.CommandType = CommandType.StoredProcedure
        Dim ret As String = ""
        cmd.CommandText = "GetStationCodeByName"
        cmd.Parameters.AddWithValue("@Name", StationName)
        ' ExecuteScalar returns the first column of the first row. If the procedure returns no
        ' rows it yields Nothing, and ret is then Nothing rather than an empty string. Errors are
        ' not caught here.
        ret = cmd.ExecuteScalar()

        Return ret
    End Function

    ''' <summary>
    ''' tblSensors is replaced with an empty table before the query, so on failure the caller gets
    ''' an empty table, not its previous one. The error is only written to the log.
    ''' </summary>
    Public Sub GetSensorTypeList(ByRef tblSensors As DataTable, ByVal ISLogedError As Boolean, ByVal LogNumber As Long)
        Dim cmd As SqlCommand
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim cnt2 As SqlConnection
        Dim dsSensors As DataSet
        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString

        dsSensors = New DataSet
        cmd = New SqlCommand
        ' The caller's reference is replaced before the query runs. As a result, a failure returns
        ' a new empty table instead of the table the caller passed in.
        tblSensors = New DataTable
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        dsSensors = New DataSet
        Try
            cmd.CommandText = "usp_tblSensorTypes_SelectAll"
            ' The procedure takes no parameters, so the command goes straight to Fill with only
            ' its CommandText set.
            daSensors.Fill(dsSensors, "usp_tblSensorTypes_SelectAll")
            tblSensors = dsSensors.Tables("usp_tblSensorTypes_SelectAll")
        Catch Ex As Exception
            WriteLog("SensorTypeList " & Ex.Message)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Reads the sensors of one station. On any exception it returns 2 without logging, and
    ''' tblSensors keeps its previous reference. On success it returns 0.
    ''' </summary>
    Public Function GetSensors_Of_Staion(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim cmd As SqlCommand
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim cnt2 As SqlConnection
        Dim dsSensors As DataSet
        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString

        dsSensors = New DataSet
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_GetSensorsOfStation"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)


            Try
                dsSensors.Tables("usp_GetSensorsOfStation").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "usp_GetSensorsOfStation")
            tblSensors = dsSensors.Tables("usp_GetSensorsOfStation")
        Catch ex As Exception
            ' The Return inside Catch exits before the final Return 0. The empty Finally has no
            ' effect on the result.
            Return 2
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same shape and 0/2 codes as GetSensors_Of_Staion, but it calls a different procedure and
    ''' stores the result under the DataSet table name GetKnownSensors_Of_Staion.
    ''' </summary>
    Public Function GetKnownSensors_Of_Staion(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim cmd As SqlCommand
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim cnt2 As SqlConnection
        Dim dsSensors As DataSet
        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString

        dsSensors = New DataSet
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_GetKnownSensorsOfStation"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' A CommandTimeout of 0 removes the time limit, so Fill waits for this procedure for
            ' as long as it runs instead of failing after the default timeout.
            cmd.CommandTimeout = 0

            Try
                dsSensors.Tables("GetKnownSensors_Of_Staion").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "GetKnownSensors_Of_Staion")
            tblSensors = dsSensors.Tables("GetKnownSensors_Of_Staion")
        Catch ex As Exception
            Return 2
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads value-quality rows for one station with the same flow as the two sensor readers. It
    ''' returns 0 on success or 2 on any exception, and nothing is logged.
    ''' </summary>
    Public Function GetValueQuality4Alarm(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim cmd As SqlCommand
        Dim daSensors As SqlDataAdapter = New SqlDataAdapter
        Dim cnt2 As SqlConnection
        Dim dsSensors As DataSet
        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString

        dsSensors = New DataSet
        cmd = New SqlCommand
        cmd.Connection = cnt2
        cmd.CommandType = CommandType.StoredProcedure
        daSensors.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_GetValueQuality4Alarm"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)


            Try
                dsSensors.Tables("GetValueQuality4Alarm").Clear()
            Catch ex As Exception
            End Try
            daSensors.Fill(dsSensors, "GetValueQuality4Alarm")
            tblSensors = dsSensors.Tables("GetValueQuality4Alarm")
        Catch ex As Exception
            Return 2
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' This is a Sub, so it reports no status. Every exception is swallowed, and the only sign of
    ''' failure is that tblModules still holds what the caller passed in.
    ''' </summary>
    Public Sub GetLoggerModules_Of_Staion(ByRef tblModules As DataTable, ByVal WMOCode As String)
        Dim cmd As SqlCommand
        Dim daAlarms As SqlDataAdapter = New SqlDataAdapter
        Dim cnt2 As SqlConnection
        cnt2 = New SqlConnection
        cnt2.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsModules As DataSet
        dsModules = New DataSet
        cmd = New SqlCommand
        ' The command runs on the shared m_CON. Fill opens it if it is closed and closes it again
        ' afterwards, but leaves it open if it was already open.
        cmd.Connection = m_CON
        cmd.CommandType = CommandType.StoredProcedure
        daAlarms.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_GetLoggerModulesByWMOCode"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)


            Try
                dsModules.Tables("usp_GetLoggerModulesByStationName").Clear()
            Catch ex As Exception
            End Try
            ' The procedure is usp_GetLoggerModulesByWMOCode, while the DataSet table is named
            ' usp_GetLoggerModulesByStationName. The lookup on the next line uses that same table
            ' name.
            daAlarms.Fill(dsModules, "usp_GetLoggerModulesByStationName")
            tblModules = dsModules.Tables("usp_GetLoggerModulesByStationName")
        Catch ex As Exception

        Finally

        End Try

    End Sub

#End Region

#Region "  Define Data"
    ''' <summary>
    ''' Sends each row of tblModules to usp_LoggerModuleDefenition for one station. An empty table
    ''' runs no commands and returns 0. Each row must have all eight columns read below.
    ''' </summary>
    Public Function DefineLoggerModules_For_Station(ByRef tblModules As DataTable, ByVal WMOCode As String) As Object

        Dim cmd As SqlCommand = New SqlCommand
        Dim cnt As SqlConnection = New SqlConnection

        cnt.ConnectionString = DatabaseLayer.ConnectionString

        ' As in tblAlarmQueue_Update_Status, an Open failure is thrown to the caller, because it
        ' happens before the Try that maps errors to status codes.
        cnt.Open()
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure

        Try
            cmd.CommandText = "usp_LoggerModuleDefenition"
            For i As Integer = 0 To tblModules.Rows.Count - 1
                ' One command object is reused for every row. Clearing the parameters first keeps
                ' the previous row's values from staying attached when the new ones are added.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
                ' Item throws if a column name is absent from the table. That exception is raised
                ' outside the inner Try, so it is caught by the outer handler and returns 2.
                cmd.Parameters.AddWithValue("@LoggerModuleID", tblModules.Rows(i).Item("LoggerModuleID"))
                cmd.Parameters.AddWithValue("@LoggerModuleName", tblModules.Rows(i).Item("LoggerModuleName"))
                cmd.Parameters.AddWithValue("@LoggerModuleModel", tblModules.Rows(i).Item("LoggerModuleModel"))
                cmd.Parameters.AddWithValue("@VendorName", tblModules.Rows(i).Item("VendorName"))
                cmd.Parameters.AddWithValue("@SerialNumber", tblModules.Rows(i).Item("SerialNumber"))
                cmd.Parameters.AddWithValue("@HardwareVersion", tblModules.Rows(i).Item("HardwareVersion"))
                cmd.Parameters.AddWithValue("@SoftwareVersion", tblModules.Rows(i).Item("SoftwareVersion"))
                cmd.Parameters.AddWithValue("@ChannelNumber", tblModules.Rows(i).Item("ChannelNumber"))
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' The first row that fails to execute ends the loop. For example, with three
                    ' rows where the second fails, row 0 stays written, 1 is returned and row 2 is
                    ' never sent, because the loop runs with no transaction.
                    Return 1
                End Try
            Next
        Catch ex2 As Exception
            ' This handles exceptions raised outside ExecuteNonQuery, such as a column lookup on a
            ' row, or tblModules being Nothing when Rows is read.
            Return 2
        Finally
            ' The Finally runs on every exit path, including the Return 1 and Return 2 statements,
            ' so the connection opened above is always closed once the Try is entered.
            cnt.Close()
        End Try

        Return 0
    End Function

#End Region

End Class
