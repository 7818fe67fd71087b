' Wraps SQL Server stored procedures for station sensors, logger modules, formulas, schedules and
' samples. Each method builds its own SqlConnection from DatabaseLayer.ConnectionString, so no
' connection or command is shared between calls. Read methods fill a fresh DataSet through a
' SqlDataAdapter, let Fill open and close the connection, and hand the table back through a ByRef
' parameter. Write methods open the connection themselves and call their procedure once per
' DataTable row, or once for scalar arguments, rebuilding the parameters each time. Most methods
' report failure as a numeric code rather than an exception, except where an explicit Open or an
' uncaught call throws first.
Imports System.Data.SqlClient

Partial Public Class clsDataBase
    ''' <summary>
    ''' With no As clause the function returns Object holding 0 on success, or 2 when building or
    ''' running the query throws. On failure tblSensors keeps its previous value, so the code must
    ''' be tested before the table is used.
    ''' </summary>
    Public Function GetKnownSensorsOfStation_WithoutMajazi(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As Integer)
        Dim Adapter As New SqlDataAdapter
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DS As New DataSet
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = CMD
        Try
            CMD.CommandText = "usp_GetKnownSensorsOfStation_WithoutMajazi"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            CMD.Parameters.AddWithValue("@MonthNum", MonthNum)
            ' A timeout of 0 lets the procedure run with no time limit; the other calls in this
            ' class keep the default 30-second timeout.
            CMD.CommandTimeout = 0
            Try
                DS.Tables("usp_GetKnownSensorsOfStation_WithoutMajazi").Clear()
            Catch ex As Exception

            End Try
            ' Fill opens the closed connection, runs the procedure through SelectCommand and
            ' closes the connection again. It stores the rows under the given name, and the next
            ' line uses that name to pick the table out of the DataSet.
            Adapter.Fill(DS, "usp_GetKnownSensorsOfStation_WithoutMajazi")
            tblSensors = DS.Tables("usp_GetKnownSensorsOfStation_WithoutMajazi")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Follows the same read pattern keyed only by station code. The Object result is 0 on success
    ''' or 2 on failure, and tblSensors is left unchanged on failure.
    ''' </summary>
    Public Function GetValueQuality4Alarm(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim Adapter As New SqlDataAdapter
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DS As New DataSet
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = CMD
        Try
            CMD.CommandText = "usp_GetValueQuality4Alarm"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                DS.Tables("GetValueQuality4Alarm").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(DS, "GetValueQuality4Alarm")
            tblSensors = DS.Tables("GetValueQuality4Alarm")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Being a Sub, it returns no code. Any failure is swallowed by the outer Catch and tblModules
    ''' keeps its old value, so the caller gets no sign of failure beyond an unchanged table.
    ''' </summary>
    Public Sub GetLoggerModules_Of_Staion(ByRef tblModules As DataTable, ByVal WMOCode As String, ByVal Ext As Boolean)
        Dim Adapter As New SqlDataAdapter
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DS As New DataSet
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = CMD
        Try
            CMD.CommandText = "usp_GetLoggerModulesByWMOCode"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            CMD.Parameters.AddWithValue("@Ext", Ext)
            Try
                ' The DataSet table name is only a local key for the Fill result and need not
                ' match the procedure name. The Clear, Fill and lookup lines must all use the same
                ' key.
                DS.Tables("usp_GetLoggerModulesByStationName").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(DS, "usp_GetLoggerModulesByStationName")
            tblModules = DS.Tables("usp_GetLoggerModulesByStationName")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Open runs before the Try, so a connection failure throws to the caller instead of returning
    ''' 2. Each row of tblModules becomes one call to usp_LoggerModuleDefenition, with the station
    ''' code and Ext flag repeated on every call.
    ''' </summary>
    Public Function DefineLoggerModules_For_Station(ByRef tblModules As DataTable, ByVal WMOCode As String, ByVal Ext As Boolean)
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure

        Try
            CMD.CommandText = "usp_LoggerModuleDefenition"
            ' A failing row is logged and skipped without stopping the loop, so a return of 0 does
            ' not mean every row was stored. The method returns 2 only when something outside the
            ' inner Try throws, such as a missing column in tblModules. An empty table makes no
            ' calls and returns 0.
            For i As Integer = 0 To tblModules.Rows.Count - 1
                ' Clearing first is required because the same SqlCommand is reused for every row;
                ' without it the second call would send each parameter name twice.
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@Ext", Ext)
                CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
                ' Every parameter is logged as "Parameter#name=value", followed by an "SPName#"
                ' line and "END", giving one log block per row ahead of its call.
                WriteLog("Parameter#@WMOCode=" & WMOCode)
                CMD.Parameters.AddWithValue("@LoggerModuleID", tblModules.Rows(i).Item("LoggerModuleID"))
                WriteLog("Parameter#@LoggerModuleID=" & tblModules.Rows(i).Item("LoggerModuleID"))
                CMD.Parameters.AddWithValue("@LoggerModuleName", tblModules.Rows(i).Item("LoggerModuleName"))
                WriteLog("Parameter#@LoggerModuleName=" & tblModules.Rows(i).Item("LoggerModuleName"))
                CMD.Parameters.AddWithValue("@LoggerModuleModel", tblModules.Rows(i).Item("LoggerModuleModel"))
                WriteLog("Parameter#@LoggerModuleModel=" & tblModules.Rows(i).Item("LoggerModuleModel"))
                CMD.Parameters.AddWithValue("@VendorName", tblModules.Rows(i).Item("VendorName"))
                WriteLog("Parameter#@VendorName=" & tblModules.Rows(i).Item("VendorName"))
                CMD.Parameters.AddWithValue("@SerialNumber", tblModules.Rows(i).Item("SerialNumber"))
                WriteLog("Parameter#@SerialNumber=" & tblModules.Rows(i).Item("SerialNumber"))
                CMD.Parameters.AddWithValue("@HardwareVersion", tblModules.Rows(i).Item("HardwareVersion"))
                WriteLog("Parameter#@HardwareVersion=" & tblModules.Rows(i).Item("HardwareVersion"))
                CMD.Parameters.AddWithValue("@SoftwareVersion", tblModules.Rows(i).Item("SoftwareVersion"))
                WriteLog("Parameter#@SoftwareVersion=" & tblModules.Rows(i).Item("SoftwareVersion"))
                CMD.Parameters.AddWithValue("@ChannelNumber", tblModules.Rows(i).Item("ChannelNumber"))
                WriteLog("Parameter#@ChannelNumber=" & tblModules.Rows(i).Item("ChannelNumber"))
                WriteLog("SPName#usp_LoggerModuleDefenition")
                WriteLog("END")
                Try
                    ' A row error is logged with the procedure name prepended, and the loop moves
                    ' on to the next row.
                    CMD.ExecuteNonQuery()
                Catch ex As Exception
                    WriteLog("usp_LoggerModuleDefenition" & ex.Message)
                End Try
            Next
        Catch ex As Exception
            Return 2
        Finally
            SqlConnection.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Makes one usp_SensorDefenition call per row, passing the sensor type by name. The first
    ''' failing row is logged, the connection is closed and 1 is returned. No transaction wraps the
    ''' loop, so rows already sent stay written. For example, with five rows where the third fails,
    ''' rows one and two are stored, four and five are never tried, and the result is 1. An empty
    ''' table returns 0 without any calls.
    ''' </summary>
    Public Function Save_Sensors_Of_Station(ByVal tblSensors As DataTable) As Long
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            Dim DR As DataRow = tblSensors.Rows(i)
            Try
                CMD.CommandText = "usp_SensorDefenition"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@SensorValue", tblSensors.Rows(i).Item("SensorValue"))
                CMD.Parameters.AddWithValue("@IsSendingAlarm", tblSensors.Rows(i).Item("IsSendingAlarm"))
                CMD.Parameters.AddWithValue("@LastValueUpdatedDateTime", tblSensors.Rows(i).Item("LastValueUpdatedDateTime"))
                CMD.Parameters.AddWithValue("@SensorTypeName", tblSensors.Rows(i).Item("SensorTypeName"))
                CMD.Parameters.AddWithValue("@FK_LoggerModuleID", tblSensors.Rows(i).Item("FK_LoggerModuleID"))
                CMD.Parameters.AddWithValue("@ChannelName", tblSensors.Rows(i).Item("ChannelName"))
                CMD.Parameters.AddWithValue("@SensorAliasName", tblSensors.Rows(i).Item("SensorAliasName"))
                CMD.ExecuteNonQuery()
            Catch ex As Exception
                WriteLog("usp_SensorDefenition err" & ex.Message)
                SqlConnection.Close()
                Return 1
            End Try
        Next
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Uses the same stop-at-first-failure loop as Save_Sensors_Of_Station, but calls
    ''' usp_SensorDefenition_Import and sends the sensor type as FK_SensorTypeID instead of a name.
    ''' Failures are not logged, only reported as 1.
    ''' </summary>
    Public Function Save_Sensors_Of_Station_fromConfigtext(ByVal tblSensors As DataTable) As Long
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            Dim DR As DataRow = tblSensors.Rows(i)
            Try
                CMD.CommandText = "usp_SensorDefenition_Import"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@SensorValue", tblSensors.Rows(i).Item("SensorValue"))
                CMD.Parameters.AddWithValue("@IsSendingAlarm", tblSensors.Rows(i).Item("IsSendingAlarm"))
                CMD.Parameters.AddWithValue("@LastValueUpdatedDateTime", tblSensors.Rows(i).Item("LastValueUpdatedDateTime"))
                CMD.Parameters.AddWithValue("@FK_SensorTypeID", tblSensors.Rows(i).Item("FK_SensorTypeID"))
                CMD.Parameters.AddWithValue("@FK_LoggerModuleID", tblSensors.Rows(i).Item("FK_LoggerModuleID"))
                CMD.Parameters.AddWithValue("@ChannelName", tblSensors.Rows(i).Item("ChannelName"))
                CMD.Parameters.AddWithValue("@SensorAliasName", tblSensors.Rows(i).Item("SensorAliasName"))
                CMD.ExecuteNonQuery()
            Catch ex As Exception
                SqlConnection.Close()
                Return 1
            End Try
        Next
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Inserts each row's Name and FormulaContent through usp_TblSavedFormula_Insert. It stops at
    ''' the first error with a result of 1 and leaves earlier inserts in place.
    ''' </summary>
    Public Function Save_Formula_insert(ByVal tblSensors As DataTable) As Long
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            Dim DR As DataRow = tblSensors.Rows(i)
            Try
                CMD.CommandText = "usp_TblSavedFormula_Insert"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@Name", tblSensors.Rows(i).Item("Name"))
                CMD.Parameters.AddWithValue("@FormulaContent", tblSensors.Rows(i).Item("FormulaContent"))
                CMD.ExecuteNonQuery()
            Catch ex As Exception
                SqlConnection.Close()
                Return 1
            End Try
        Next
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Inserts one schedule entry per row, reading only its ScheduleTime column. The first failure
    ''' returns 1 after the earlier rows have already been inserted.
    ''' </summary>
    Public Function usp_tblSchedule_Insert(ByVal tblSensors As DataTable) As Long
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            Dim DR As DataRow = tblSensors.Rows(i)
            Try
                CMD.CommandText = "usp_tblSchedule_Insert"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@ScheduleTime", tblSensors.Rows(i).Item("ScheduleTime"))
                CMD.ExecuteNonQuery()
            Catch ex As Exception
                SqlConnection.Close()
                Return 1
            End Try
        Next
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Inserts a single communication type name, returning 0 on success or 1 if the call throws. As
    ''' elsewhere, a failing Open throws before the Try is reached.
    ''' </summary>
    Public Function usp_tblTypesOfCommunication_Insert(ByVal TypeOfCommunicationName As String) As Long
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure

        Try
            CMD.CommandText = "usp_tblTypesOfCommunication_Insert"
            CMD.Parameters.AddWithValue("@TypeOfCommunicationName", TypeOfCommunicationName)
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            SqlConnection.Close()
            Return 1
        End Try
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Rows are matched by JoinSensorType_LoggerModuleID and receive the alias and type name from
    ''' the same row. The loop stops at the first failure with 1 and keeps the earlier updates.
    ''' </summary>
    Public Function Update_Sensors_Definition(ByVal tblSensors As DataTable) As Long
        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            Dim DR As DataRow = tblSensors.Rows(i)
            Try
                CMD.CommandText = "usp_UpdateSensorsByJoinSensorType_LoggerModuleID"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", tblSensors.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                CMD.Parameters.AddWithValue("@SensorAliasName", tblSensors.Rows(i).Item("SensorAliasName"))
                CMD.Parameters.AddWithValue("@SensorTypeName", tblSensors.Rows(i).Item("SensorTypeName"))
                CMD.ExecuteNonQuery()
            Catch ex As Exception
                SqlConnection.Close()
                Return 1
            End Try
        Next
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Declared As String, so the 0 or 1 returned arrive as the strings "0" and "1". The ByRef
    ''' arguments are only read, never changed.
    ''' </summary>
    Public Function usp_tblSamplings_Update_For_Station_Sonati(ByRef WMOCode As Long, ByRef SampleDateTime As Date, ByRef Value As Double, ByRef SensorAliasName As String) As String

        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Try
            CMD.CommandText = "usp_tblSamplings_Update_For_Station_Sonati"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            CMD.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
            CMD.Parameters.AddWithValue("@Value", Value)
            CMD.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)

            CMD.ExecuteNonQuery()

        Catch ex As Exception
            Return 1
        Finally
            ' The connection closes on both paths, including the return of 1.
            SqlConnection.Close()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Works like the sampling update above but calls usp_tblFrcs_Update_For_Station_Sonati, and it
    ''' also returns "0" or "1" as a string.
    ''' </summary>
    Public Function usp_tblFrcs_Update_For_Station_Sonati(ByRef WMOCode As Long, ByRef SampleDateTime As Date, ByRef Value As Double, ByRef SensorAliasName As String) As String

        Dim CMD As New SqlCommand
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Try
            CMD.CommandText = "usp_tblFrcs_Update_For_Station_Sonati"
            CMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            CMD.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
            CMD.Parameters.AddWithValue("@Value", Value)
            CMD.Parameters.AddWithValue("@SensorAliasName", SensorAliasName)

            CMD.ExecuteNonQuery()

        Catch ex As Exception
            Return 1
        Finally
            SqlConnection.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Looks up a sensor type ID by name. With no Catch, connection and query errors reach the
    ''' caller, while Finally still closes the connection.
    ''' </summary>
    Private Function GetSensortypeIDByName(ByVal SensorName As String) As Integer
        Dim SqlConnection As New SqlClient.SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim CMD As New SqlClient.SqlCommand
        CMD.Connection = SqlConnection
        SqlConnection.Open()
        CMD.CommandType = CommandType.StoredProcedure
        Dim ID As Integer = 0
        Try
            ' Convert.ToUInt32 below also throws OverflowException for a negative ID, and that
            ' exception reaches the caller as well.
            CMD.CommandText = "usp_tblSensorTypes_SelectIDByName"
            CMD.Parameters.AddWithValue("@Name", SensorName)
            ' ExecuteScalar gives Nothing when no row comes back, and Convert.ToUInt32 turns that into
            ' 0. A NULL value throws InvalidCastException, and with no Catch here it reaches the caller.
            ID = Convert.ToUInt32(CMD.ExecuteScalar)
        Finally
            SqlConnection.Close()
        End Try
        Return ID

    End Function
    ''' <summary>
    ''' Every row is stamped with the same LastValueUpdatedDateTime passed in, not a per-row time;
    ''' only JoinSensorType_LoggerModuleID and SensorValue are read from the rows. The first failure
    ''' is logged, closes the connection and returns 1, with earlier rows already updated.
    ''' </summary>
    Public Function Update_Value_Of_Sensors(ByVal tblSensors As DataTable, ByVal LastValueUpdatedDateTime As Date) As Long
        Dim Adapter As New SqlDataAdapter
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        SqlConnection.Open()
        Dim DS As New DataSet
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = CMD
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            Dim DR As DataRow = tblSensors.Rows(i)
            Try
                ' Parameters are cleared before each row so the reused command does not carry the
                ' previous row's values.
                CMD.Parameters.Clear()
                CMD.CommandText = "usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID"
                CMD.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", DR("JoinSensorType_LoggerModuleID"))
                CMD.Parameters.AddWithValue("@SensorValue", DR("SensorValue"))
                CMD.Parameters.AddWithValue("@LastValueUpdatedDateTime", LastValueUpdatedDateTime)
                CMD.ExecuteNonQuery()
            Catch ex As Exception
                WriteLog("usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID:" & ex.Message)
                SqlConnection.Close()
                Return 1
            End Try
        Next
        SqlConnection.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Declared As Single, so the codes come back as 0 or 2 in floating form. Otherwise it follows
    ''' the same read pattern filtered by station code, with tblSensors unchanged on failure.
    ''' </summary>
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim Adapter As New SqlDataAdapter
        Dim SqlConnection As New SqlConnection
        SqlConnection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DS As New DataSet
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection
        CMD.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = CMD
        Try
            CMD.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode"
            CMD.Parameters.AddWithValue("@wmocode", wmocode)
            Try
                DS.Tables("tblJoinSensorType_LoggerModule_SelectAll").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(DS, "tblJoinSensorType_LoggerModule_SelectAll")
            tblSensors = DS.Tables("tblJoinSensorType_LoggerModule_SelectAll")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function


End Class
