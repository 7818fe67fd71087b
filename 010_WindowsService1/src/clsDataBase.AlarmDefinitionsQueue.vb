' Runs SQL Server stored procedures for the service: it reads sensor and sampling data, adds,
' updates and deletes alarm definitions, queues alarms, and loads lookup lists of alarm types,
' sending channels and stations. Each method creates its own command and connection, so no
' connection state is shared between calls or carried from one call to the next. The connection
' string comes from DatabaseLayer.ConnectionString, from m_Connection.ConnectionString, or from a
' registry value read by GetRegKey, depending on the method. Most reads fill a fresh DataSet
' through SqlDataAdapter and hand the DataTable back through a ByRef parameter, while write
' methods open the connection explicitly and close it in Finally or through Using. On failure,
' some methods return a nonzero status, some log through WriteLog, and some let the exception
' reach the caller.
Option Explicit On

Imports System.Data.SqlClient
Partial Public Class clsDataBase

#Region "FRC Functions"
    ''' <summary>
    ''' Loads rows from usp_tblFRC_Pressure_1_2_3_NoQuality for one WMOCode and sensor alias between
    ''' two dates. The dates are passed as strings, so SQL Server does the conversion. The return
    ''' type is undeclared, so the result is a boxed Integer: 0 when tblSensors has been replaced,
    ''' or 3 on any failure, which leaves the caller's table as it was.
    ''' </summary>
    Public Function tblFRC_Pressure_1_2_3_NoQuality(ByRef tblSensors As System.Data.DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)

        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_tblFRC_Pressure_1_2_3_NoQuality"
            sqlCom.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCom.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            sqlCom.Parameters.AddWithValue("@dt1", StartDateTime)
            sqlCom.Parameters.AddWithValue("@dt2", EndDateTime)
            Try
                ds.Tables("tblFRC_Pressure_1_2_3").Clear()
            Catch ex As Exception

            End Try
            ' Fill opens the closed connection itself and closes it again when done, so this
            ' method needs no explicit Open or Close.
            sqlDA.Fill(ds, "tblFRC_Pressure_1_2_3")
            tblSensors = ds.Tables("tblFRC_Pressure_1_2_3")

        Catch ex As Exception

            Return 3
        End Try
        Return 0

    End Function

    Public Function tblJoinSensorType_LoggerModule_ImportantOnlineParameter(ByRef tblSensors As System.Data.DataTable, ByVal WMOCode As String, ByVal SenAliasName As String)

        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_tblJoinSensorType_LoggerModule_ImportantOnlineParameter"
            sqlCom.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlCom.Parameters.AddWithValue("@SenName", SenAliasName)
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_ImportantOnlineParameter").Clear()
            Catch ex As Exception

            End Try
            sqlDA.Fill(ds, "tblJoinSensorType_LoggerModule_ImportantOnlineParameter")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_ImportantOnlineParameter")

        Catch ex As Exception

            Return 3
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Runs usp_tblSamplings_DateTime_TextBoxs, not a procedure named after this method. It passes
    ''' the range as typed DateTime values, so no string conversion happens on the server. Returns 0
    ''' on success or 3 on failure, and on failure tblSensors keeps its previous value.
    ''' </summary>
    Public Function AVG4FORMULA(ByRef tblSensors As System.Data.DataTable, ByVal wmocode As String, ByVal senname As String, ByVal dt As DateTime, ByVal dt2 As DateTime)

        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_tblSamplings_DateTime_TextBoxs"
            sqlCom.Parameters.AddWithValue("@wmocode", wmocode)
            sqlCom.Parameters.AddWithValue("@senname", senname)
            sqlCom.Parameters.AddWithValue("@dt", dt)
            sqlCom.Parameters.AddWithValue("@dt2", dt2)
            ' A CommandTimeout of 0 makes the command wait with no limit. A long range query is
            ' never cut off, but the caller blocks until the server answers.
            sqlCom.CommandTimeout = 0

            Try
                ds.Tables("tblAVG4FORMULA").Clear()
            Catch ex As Exception

            End Try
            sqlDA.Fill(ds, "tblAVG4FORMULA")
            tblSensors = ds.Tables("tblAVG4FORMULA")

        Catch ex As Exception

            Return 3
        End Try
        Return 0

    End Function

    Public Function AVGs4Now(ByRef tblSensors As System.Data.DataTable, ByVal wmocode As String, ByVal senname As String, ByVal datess As String)

        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_tblSamplings_AVGs4Now"
            sqlCom.Parameters.AddWithValue("@wmocode", wmocode)
            sqlCom.Parameters.AddWithValue("@senname", senname)
            sqlCom.Parameters.AddWithValue("@dt", datess)
            sqlCom.CommandTimeout = 0

            Try
                ds.Tables("tblSamplings_AVGs4Now").Clear()
            Catch ex As Exception

            End Try
            sqlDA.Fill(ds, "tblSamplings_AVGs4Now")
            tblSensors = ds.Tables("tblSamplings_AVGs4Now")

        Catch ex As Exception

            Return 3
        End Try
        Return 0

    End Function
#End Region

#Region "tblAlarmDefinitions"
    ''' <summary>
    ''' Only the first row of tblAlarm is read, and any further rows are ignored. The result is the
    ''' first column of the first row the procedure selects, converted to Long. On any exception,
    ''' including an empty table where Rows(0) throws, the Catch falls through to the end of the
    ''' function, so the caller gets 0, the Long default.
    ''' </summary>
    Public Function InsertIntotblAlarmDefination(ByVal tblAlarm As DataTable) As Long
        Dim sqlCom As New SqlCommand
        Dim scn As New SqlConnection
        Try

            scn.ConnectionString = m_Connection.ConnectionString
            scn.Open()
            sqlCom.Connection = scn
            sqlCom.CommandType = CommandType.StoredProcedure
            sqlCom.CommandText = "usp_tblAlarmDefinations_Insert"
            sqlCom.Parameters.AddWithValue("@FK_AlarmTypeID", tblAlarm.Rows(0).Item("FK_AlarmTypeID"))
            sqlCom.Parameters.AddWithValue("@WMOCode", tblAlarm.Rows(0).Item("WMOCode"))
            sqlCom.Parameters.AddWithValue("@FK_AlarmViaID", tblAlarm.Rows(0).Item("FK_AlarmViaID"))
            sqlCom.Parameters.AddWithValue("@Fk_UserID", tblAlarm.Rows(0).Item("Fk_UserID"))
            sqlCom.Parameters.AddWithValue("@MaximonTryCounter", tblAlarm.Rows(0).Item("MaximonTryCounter"))
            sqlCom.Parameters.AddWithValue("@ExpireTime", tblAlarm.Rows(0).Item("ExpireTime"))
            sqlCom.Parameters.AddWithValue("@Active", tblAlarm.Rows(0).Item("Active"))
            sqlCom.Parameters.AddWithValue("@Language", tblAlarm.Rows(0).Item("Language"))
            Return sqlCom.ExecuteScalar()

        Catch ex As Exception

        Finally
            ' Runs even after the Return inside Try, so the connection is closed on both the
            ' success path and the failure path.
            scn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sends the same columns as the insert, plus AlarmDefinationID to pick the row, again taken
    ''' only from the first row. There is no Try, so database errors and a missing row reach the
    ''' caller. Using disposes the connection either way.
    ''' </summary>
    Public Sub UpdateAlarmDefinatins(ByVal tblAlarm As DataTable)
        Dim sqlCom As New SqlCommand
        Using scn As New SqlConnection
        scn.ConnectionString = m_Connection.ConnectionString
        scn.Open()
        sqlCom.Connection = scn
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlCom.CommandText = "usp_tblAlarmDefinations_Update"
        sqlCom.Parameters.AddWithValue("@FK_AlarmTypeID", tblAlarm.Rows(0).Item("FK_AlarmTypeID"))
        sqlCom.Parameters.AddWithValue("@WMOCode", tblAlarm.Rows(0).Item("WMOCode"))
        sqlCom.Parameters.AddWithValue("@FK_AlarmViaID", tblAlarm.Rows(0).Item("FK_AlarmViaID"))
        sqlCom.Parameters.AddWithValue("@Fk_UserID", tblAlarm.Rows(0).Item("Fk_UserID"))
        sqlCom.Parameters.AddWithValue("@AlarmDefinationID", tblAlarm.Rows(0).Item("AlarmDefinationID"))
        sqlCom.Parameters.AddWithValue("@MaximonTryCounter", tblAlarm.Rows(0).Item("MaximonTryCounter"))
        sqlCom.Parameters.AddWithValue("@ExpireTime", tblAlarm.Rows(0).Item("ExpireTime"))
        sqlCom.Parameters.AddWithValue("@Active", tblAlarm.Rows(0).Item("Active"))
        sqlCom.Parameters.AddWithValue("@Language", tblAlarm.Rows(0).Item("Language"))
        sqlCom.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes one definition by its ID. Errors reach the caller, and Using still releases the
    ''' connection.
    ''' </summary>
    Public Sub DeleteAlarmDefinatins(ByVal AlarmDefinationID As Long)
        Dim sqlCom As New SqlCommand
        Using scn As New SqlConnection
        scn.ConnectionString = m_Connection.ConnectionString
        scn.Open()
        sqlCom.Connection = scn
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlCom.CommandText = "usp_tblAlarmDefinations_DeleteRow"
        sqlCom.Parameters.AddWithValue("@AlarmDefinationID", AlarmDefinationID)
        sqlCom.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Returns True when usp_IsAlarmExist yields at least one row for this station, user, alarm
    ''' type and channel. Errors from Open happen before any Try, so they reach the caller.
    ''' </summary>
    Public Function ISAlarmExist(ByVal AlarmTypeID As Long, ByVal UserID As Long, ByVal WMOCode As String, ByVal AlarmViaID As Integer) As Boolean
        Dim sqlCom As New SqlCommand
        Dim scn As New SqlConnection
        scn.ConnectionString = m_Connection.ConnectionString
        scn.Open()
        sqlCom.Connection = scn
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlCom.CommandText = "usp_IsAlarmExist"
        sqlCom.Parameters.AddWithValue("@WMOCode", WMOCode)
        sqlCom.Parameters.AddWithValue("@FK_UserID", UserID)
        sqlCom.Parameters.AddWithValue("@FK_AlarmTypeID", AlarmTypeID)
        sqlCom.Parameters.AddWithValue("@FK_AlarmViaID", AlarmViaID)
        Dim rd As SqlDataReader
        ' If ExecuteReader fails, the connection is closed and the original exception is rethrown
        ' to the caller.
        Try
            rd = sqlCom.ExecuteReader()
        Catch
            scn.Close()
            Throw
        End Try
        Try
            If rd.HasRows = True Then
                rd.Read()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Errors while checking the reader are reported as False, and the Finally block still
            ' closes both the reader and the connection.
            Return False
        Finally
            rd.Close()
            scn.Close()
        End Try

    End Function


    ''' <summary>
    ''' Reads all alarm types using the connection string stored in the registry value
    ''' ICSDBConnectionString. Names and IDs are appended to the caller's lists without clearing
    ''' them, so a second call adds duplicates. The lists stay parallel: index i in both comes from
    ''' the same row. There is no Try, so errors reach the caller, and the returned string is always
    ''' empty.
    ''' </summary>
    Public Function GetAlarmType(ByRef AlarmTypeName As List(Of String), ByRef AlarmtypeID As List(Of Integer)) As String

        Dim SqlCon As New SqlConnection
        Dim SqlCom As New SqlCommand
        Dim SqlDA As New SqlDataAdapter
        Dim ds As New DataSet


        SqlCon.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        SqlCom.Connection = SqlCon
        SqlCom.CommandType = CommandType.StoredProcedure
        Dim ExMsg As String = ""
        SqlCom.CommandText = "usp_tblAlarmTypes_SelectAll"

        SqlDA.SelectCommand = SqlCom

        SqlDA.Fill(ds, "tblAlarm")
        For i As Integer = 0 To ds.Tables("tblAlarm").Rows.Count - 1
            ' Tables(0) is the "tblAlarm" table, because the DataSet held nothing before Fill. A
            ' NULL column makes the conversion in Add fail, and that exception reaches the caller.
            AlarmTypeName.Add(ds.Tables(0).Rows(i).Item("AlarmName"))
            AlarmtypeID.Add(ds.Tables(0).Rows(i).Item("AlarmTypeID"))
        Next
        Return ExMsg
    End Function

    ''' <summary>
    ''' Same pattern as GetAlarmType, but for sending channels from usp_tblAlarmVia_SelectAll. The
    ''' two lists are filled in parallel and are not cleared first.
    ''' </summary>
    Public Function GetAlarmSendingVia(ByRef AlarmViaName As List(Of String), ByRef AlarmViaID As List(Of Integer)) As String

        Dim SqlCon As New SqlConnection
        Dim SqlCom As New SqlCommand
        Dim SqlDA As New SqlDataAdapter
        Dim ds As New DataSet


        SqlCon.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        SqlCom.Connection = SqlCon
        SqlCom.CommandType = CommandType.StoredProcedure
        Dim ExMsg As String = ""
        SqlCom.CommandText = "usp_tblAlarmVia_SelectAll"

        SqlDA.SelectCommand = SqlCom

        SqlDA.Fill(ds, "tblAlarm")
        For i As Integer = 0 To ds.Tables("tblAlarm").Rows.Count - 1
            AlarmViaName.Add(ds.Tables(0).Rows(i).Item("AlarmViaName"))
            AlarmViaID.Add(ds.Tables(0).Rows(i).Item("AlarmViaID"))
        Next
        Return ExMsg
    End Function

    ''' <summary>
    ''' Any error is caught here. The caller's table then keeps its previous value, and the error
    ''' is only logged.
    ''' </summary>
    Public Sub GetAlarmInfo(ByRef tblAlarminfo As DataTable)
        Dim sqlCom As New SqlCommand
        Dim scn As New SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        scn.ConnectionString = m_Connection.ConnectionString
        sqlCom.Connection = scn
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_GetalarmInfo"
            Try
                ds.Tables("usp_GetalarmInfo").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(ds, "usp_GetalarmInfo")
            tblAlarminfo = ds.Tables("usp_GetalarmInfo")

        Catch ex As Exception
            ' The message is prefixed with the method name so that log lines can be traced back to
            ' this call.
            WriteLog("GetAlarmInfo*   " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as GetAlarmInfo, but filtered to one WMOCODE. It reuses the table name
    ''' "usp_GetalarmInfo", so the caller receives a table with that name. On failure it only logs,
    ''' and tblAlarminfo keeps its previous value.
    ''' </summary>
    Public Sub GetAlarmInfoByWMOCODE(ByRef tblAlarminfo As DataTable, ByVal WMOCODE As String)
        Dim sqlCom As New SqlCommand
        Dim scn As New SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        scn.ConnectionString = m_Connection.ConnectionString
        sqlCom.Connection = scn
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_GetalarmInfoByWMOCode"
            sqlCom.Parameters.AddWithValue("@WMOCode", WMOCODE)
            Try
                ds.Tables("usp_GetalarmInfo").Clear()
            Catch ex As Exception
            End Try
            sqlDA.Fill(ds, "usp_GetalarmInfo")
            tblAlarminfo = ds.Tables("usp_GetalarmInfo")

        Catch ex As Exception
            WriteLog("GetAlarmInfoByWMOCODE*   " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills parallel station-name and WMOCode lists from usp_tblStations_SelectAll, using the
    ''' registry connection string. Like the other list loaders, it appends without clearing, always
    ''' returns an empty string, and lets errors reach the caller.
    ''' </summary>
    Public Function GetStationsName(ByRef Station As List(Of String), ByRef ListOfWMOCode As List(Of String)) As String

        Dim SqlCon As New SqlConnection
        Dim SqlCom As New SqlCommand
        Dim SqlDA As New SqlDataAdapter
        Dim ds As New DataSet


        SqlCon.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
        SqlCom.Connection = SqlCon
        SqlCom.CommandType = CommandType.StoredProcedure
        Dim ExMsg As String = ""
        SqlCom.CommandText = "usp_tblStations_SelectAll"

        SqlDA.SelectCommand = SqlCom

        SqlDA.Fill(ds, "tblStations")
        For i As Integer = 0 To ds.Tables("tblStations").Rows.Count - 1
            Station.Add(ds.Tables(0).Rows(i).Item("StationName"))
            ListOfWMOCode.Add(ds.Tables(0).Rows(i).Item("WMOCode"))
        Next
        Return ExMsg
    End Function

#End Region

#Region "tblAlarmQueue"

    ''' <summary>
    ''' Adds one alarm queue entry with its status, content, insert time and try counter. Returns 0
    ''' on success. If the procedure fails, the error is logged and the method returns 2.
    ''' </summary>
    Public Function tblAlarmQueue_Insert(ByVal FK_AlarmDefinationID As Long, ByVal AlarmStatus As Integer, ByVal AlarmContent As String, ByVal DateInsert As DateTime, ByVal trycounter As Integer) As Long

        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        ' Open is outside the Try, so a connection failure throws to the caller instead of
        ' returning 2.
        sqlCon.Open()
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_tblAlarmQueue_Insert"
            sqlCom.Parameters.AddWithValue("@DateInsert", DateInsert)
            sqlCom.Parameters.AddWithValue("@FK_AlarmDefinationID", FK_AlarmDefinationID)
            sqlCom.Parameters.AddWithValue("@AlarmStatus", AlarmStatus)
            sqlCom.Parameters.AddWithValue("@AlarmContent", AlarmContent)
            sqlCom.Parameters.AddWithValue("@trycounter", trycounter)
            sqlCom.ExecuteNonQuery()

        Catch ex As Exception
            WriteLog("tblAlarmQueue_Insert" & ex.Message)
            Return 2
        Finally
            ' Closes the connection on both the success path and the error path, including after
            ' Return 2.
            sqlCon.Close()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Looks up alarm definition rows by alarm name. The ID the name refers to comes back as table
    ''' rows in tblSensors, not as the return value. The return value is only a status: 0 on
    ''' success, or 2 on failure, with no logging.
    ''' </summary>
    Public Function Get_AlarmDifinationID_4tblQueue(ByRef tblSensors As System.Data.DataTable, ByVal AlarmName As String) As Long
        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_Get_AlarmDifinationID_4tblQueue"
            sqlCom.Parameters.AddWithValue("@AlarmName", AlarmName)
            Try
                ds.Tables("Get_AlarmDifinationID_4tblQueue").Clear()
            Catch ex As Exception

            End Try
            sqlDA.Fill(ds, "Get_AlarmDifinationID_4tblQueue")
            tblSensors = ds.Tables("Get_AlarmDifinationID_4tblQueue")
        Catch ex As Exception

            Return 2
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Sets the Active flag of an alarm type found by name. Returns 0 on success, or logs and
    ''' returns 1 when the procedure fails. An Open failure happens before the Try and throws to the
    ''' caller.
    ''' </summary>
    Public Function tblAlarmTypes_Update(ByVal AlarmName As String, ByVal Active As Boolean) As Long


        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        sqlCon.Open()
        Dim ds As New DataSet
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.Parameters.Clear()
            sqlCom.CommandText = "usp_tblAlarmTypes_Update"
            sqlCom.Parameters.AddWithValue("@AlarmName", AlarmName)
            sqlCom.Parameters.AddWithValue("@Active", Active)
            sqlCom.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("tblAlarmTypes_Update:" & ex.Message)
            Return 1
        Finally
            sqlCon.Close()
        End Try
        Return 0

    End Function
#End Region

#Region "Get Value for Alarm"

    ''' <summary>
    ''' Fetches the rain values used for alarm checks at one WMOCode. Returns 0 with tblSensors
    ''' replaced, or 2 on failure with the table left as it was.
    ''' </summary>
    Public Function GetRainValue4Alarm(ByRef tblSensors As System.Data.DataTable, ByVal WMOCode As String)

        Dim sqlCom As SqlCommand
        Dim sqlCon As SqlConnection
        Dim sqlDA As New SqlDataAdapter
        sqlCon = New SqlConnection
        sqlCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        sqlCom = New SqlCommand
        sqlCom.Connection = sqlCon
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_GetRainValue4Alarm"
            sqlCom.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("GetRainValue4Alarm").Clear()
            Catch ex As Exception

            End Try
            sqlDA.Fill(ds, "GetRainValue4Alarm")
            tblSensors = ds.Tables("GetRainValue4Alarm")

        Catch ex As Exception

            Return 2
        End Try
        Return 0

    End Function
#End Region

#Region "Select All and Group "
    ''' <summary>
    ''' Loads users and groups through m_Connection's connection string. The return type is
    ''' undeclared, so the result is a boxed 0 on success or 3 on any failure, which is not logged
    ''' and leaves tblGroup as it was.
    ''' </summary>
    Public Function GetUserAndGroup(ByRef tblGroup As DataTable)
        Dim sqlCom As New SqlCommand
        Dim scn As New SqlConnection
        Dim sqlDA As New SqlDataAdapter
        Dim ds As New DataSet
        scn.ConnectionString = m_Connection.ConnectionString
        sqlCom.Connection = scn
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCom
        Try
            sqlCom.CommandText = "usp_GetUserAndGroup"
            Try
                ds.Tables("GetUserAndGroup").Clear()
            Catch ex As Exception

            End Try
            sqlDA.Fill(ds, "GetUserAndGroup")
            tblGroup = ds.Tables("GetUserAndGroup")

        Catch ex As Exception

            Return 3
        End Try
        Return 0

    End Function

#End Region
End Class
