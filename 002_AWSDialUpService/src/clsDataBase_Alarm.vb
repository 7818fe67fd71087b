' Alarm data access for the partial clsDataBase class. Each method builds a SqlCommand for one
' stored procedure, binds its parameters by name, and then either executes it or fills a fresh
' DataSet whose table is handed back ByRef or copied into caller lists. The connection string
' comes from different places: some methods copy it from m_Connection, some read it from the
' registry through GetRegKey, and some take it from the module-wide DatabaseLayer instance. Error
' handling differs by method: some let exceptions reach the caller, some swallow them, and several
' Functions return 0 for success and a nonzero status for failure instead of data. No state is
' kept between calls.
Imports System.Data.SqlClient
Partial Public Class clsDataBase

    ''' <summary>
    ''' Report kinds. Each plain member has a _BUFR counterpart declared in the same order, so with
    ''' default numbering the BUFR value is the plain value plus 7, e.g. METAR = 1 and METAR_BUFR =
    ''' 8, MINMAX = 6 and MINMAX_BUFR = 13.
    ''' </summary>
    Public Enum REP_TYPE
        SYNOP
        METAR
        METARHALFHOUR
        SPECI
        BOUY
        CLIMAT
        MINMAX

        ''' <summary>
        ''' Starts at 7 because default numbering continues from MINMAX = 6; inserting a member
        ''' above shifts every later value.
        ''' </summary>
        SYNOP_BUFR
        METAR_BUFR
        METARHALFHOUR_BUFR
        SPECI_BUFR
        BOUY_BUFR
        CLIMAT_BUFR
        MINMAX_BUFR
    End Enum

    ''' <summary>
    ''' Only the first row of tblAlarm is read, so the table must hold at least one row and the
    ''' columns named below; Rows(0) throws on an empty table, and any further rows are ignored.
    ''' </summary>
    Public Sub UpdateAlarmDefinatins(ByVal tblAlarm As DataTable)
        Dim cnCommand As New SqlCommand

        ' The Using block closes the connection even when Open or ExecuteNonQuery throws; the
        ' exception still reaches the caller.
        Using cnSQLSERVER As New SqlConnection
        cnSQLSERVER.ConnectionString = m_Connection.ConnectionString
        cnSQLSERVER.Open()

        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        cnCommand.CommandText = "usp_tblAlarmDefinations_Update"
        cnCommand.Parameters.AddWithValue("@FK_AlarmTypeID", tblAlarm.Rows(0)("FK_AlarmTypeID"))
        cnCommand.Parameters.AddWithValue("@WMOCode", tblAlarm.Rows(0)("WMOCode"))
        cnCommand.Parameters.AddWithValue("@FK_AlarmViaID", tblAlarm.Rows(0)("FK_AlarmViaID"))
        cnCommand.Parameters.AddWithValue("@Fk_UserID", tblAlarm.Rows(0)("Fk_UserID"))
        cnCommand.Parameters.AddWithValue("@AlarmDefinationID", tblAlarm.Rows(0)("AlarmDefinationID"))
        cnCommand.Parameters.AddWithValue("@MaximonTryCounter", tblAlarm.Rows(0)("MaximonTryCounter"))
        cnCommand.Parameters.AddWithValue("@ExpireTime", tblAlarm.Rows(0)("ExpireTime"))
        cnCommand.Parameters.AddWithValue("@Active", tblAlarm.Rows(0)("Active"))
        cnCommand.Parameters.AddWithValue("@Language", tblAlarm.Rows(0)("Language"))
        cnCommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Exceptions from opening or executing reach the caller after the Using block has closed the
    ''' connection.
    ''' </summary>
    Public Sub DeleteAlarmDefinatins(ByVal AlarmDefinationID As Long)
        Dim cnCommand As New SqlCommand

        Using cnSQLSERVER As New SqlConnection
        cnSQLSERVER.ConnectionString = m_Connection.ConnectionString
        cnSQLSERVER.Open()

        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        cnCommand.CommandText = "usp_tblAlarmDefinations_DeleteRow"
        cnCommand.Parameters.AddWithValue("@AlarmDefinationID", AlarmDefinationID)
        cnCommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Returns True when usp_IsAlarmExist yields at least one row for the given station code, user,
    ''' alarm type and via ID; the row content is never inspected.
    ''' </summary>
    Public Function ISAlarmExist(ByVal AlarmTypeID As Long, ByVal UserID As Long, ByVal WMOCode As String, ByVal AlarmViaID As Integer) As Boolean
        Dim cnCommand As New SqlCommand

        Dim cnSQLSERVER As New SqlConnection
        cnSQLSERVER.ConnectionString = m_Connection.ConnectionString
        cnSQLSERVER.Open()

        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        cnCommand.CommandText = "usp_IsAlarmExist"
        cnCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
        cnCommand.Parameters.AddWithValue("@FK_UserID", UserID)
        cnCommand.Parameters.AddWithValue("@FK_AlarmTypeID", AlarmTypeID)
        cnCommand.Parameters.AddWithValue("@FK_AlarmViaID", AlarmViaID)

        Dim DataReader As SqlDataReader
        ' A failing query closes the connection and rethrows to the caller, so the Finally below
        ' is never reached without a reader.
        Try
            DataReader = cnCommand.ExecuteReader
        Catch
            cnSQLSERVER.Close()
            Throw
        End Try
        ' Errors while checking rows are swallowed and reported as False, so False can mean either
        ' no match or a read failure.
        Try
            If DataReader.HasRows Then
                DataReader.Read()
                ISAlarmExist = True
            Else
                ISAlarmExist = False
            End If


        Catch ex As Exception
            ISAlarmExist = False
        Finally
            ' The reader is closed before its connection, on both the success and the
            ' swallowed-error path.
            DataReader.Close()
            cnSQLSERVER.Close()
        End Try
    End Function

    ''' <summary>
    ''' Appends names and IDs to the caller's lists in matching positions, so AlarmTypeName(i) pairs
    ''' with AlarmtypeID(i). The lists are not cleared first, so calling twice duplicates entries.
    ''' The String result is always empty.
    ''' </summary>
    Function GetAlarmType(ByRef AlarmTypeName As List(Of String), ByRef AlarmtypeID As List(Of Integer)) As String
        Dim cnSQLSERVER As New SqlConnection

        Dim cnCommand As New SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        ' The connection string is read from the registry on each call rather than from
        ' m_Connection. The connection is never opened here: Fill opens it and closes it again
        ' because it was closed.
        cnSQLSERVER.ConnectionString = GetRegKey(regAdd, "ICSDBConnectionString")
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        Dim strval As String = ""
        cnCommand.CommandText = "usp_tblAlarmTypes_SelectAll"
        adpCommand.SelectCommand = cnCommand
        adpCommand.Fill(dtsTmp, "tblAlarm")
        ' Tables(0) below is the same table as Tables("tblAlarm") because the DataSet is new and
        ' Fill added only that one; with zero rows the loop runs from 0 to -1 and adds nothing.
        For i As Integer = 0 To dtsTmp.Tables("tblAlarm").Rows.Count - 1

            ' Column values are Object and are converted on Add, so a DBNull in either column
            ' throws.
            AlarmTypeName.Add(dtsTmp.Tables(0).Rows(i)("AlarmName"))
            AlarmtypeID.Add(dtsTmp.Tables(0).Rows(i)("AlarmTypeID"))
        Next
        Return strval

    End Function
    ''' <summary>
    ''' Same pattern as GetAlarmType, for delivery channels: names and IDs are appended in matching
    ''' positions and the returned string is always empty.
    ''' </summary>
    Function GetAlarmSendingVia(ByRef AlarmViaName As List(Of String), ByRef AlarmViaID As List(Of Integer)) As String
        Dim cnSQLSERVER As New SqlConnection

        Dim cnCommand As New SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER.ConnectionString = GetRegKey(regAdd, "ICSDBConnectionString")
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        Dim strval As String = ""
        cnCommand.CommandText = "usp_tblAlarmVia_SelectAll"
        adpCommand.SelectCommand = cnCommand
        adpCommand.Fill(dtsTmp, "tblAlarm")
        For i As Integer = 0 To dtsTmp.Tables("tblAlarm").Rows.Count - 1

            AlarmViaName.Add(dtsTmp.Tables(0).Rows(i)("AlarmViaName"))
            AlarmViaID.Add(dtsTmp.Tables(0).Rows(i)("AlarmViaID"))
        Next
        Return strval
    End Function

    ''' <summary>
    ''' Any failure, including a failed connection inside Fill, is swallowed; tblAlarminfo then
    ''' keeps whatever it referred to before, so the caller cannot tell an error from unchanged
    ''' data.
    ''' </summary>
    Public Sub GetAlarmInfo(ByRef tblAlarminfo As DataTable)

        Dim cnCommand As New SqlCommand
        Dim cnSQLSERVER As New SqlConnection
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER.ConnectionString = m_Connection.ConnectionString
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand

        Try
            cnCommand.CommandText = "usp_GetalarmInfo"
            Try

                dtsTmp.Tables("usp_GetalarmInfo").Clear()
            Catch ex As Exception

            End Try
            adpCommand.Fill(dtsTmp, "usp_GetalarmInfo")
            ' Replaces the caller's reference with the new table rather than filling the table
            ' that was passed in.
            tblAlarminfo = dtsTmp.Tables("usp_GetalarmInfo")

        Catch ex As Exception

        End Try


    End Sub
    Public Sub GetAlarmInfoByWMOCODE(ByRef tblAlarminfo As DataTable, ByVal WMOCODE As String)

        Dim cnCommand As New SqlCommand
        Dim cnSQLSERVER As New SqlConnection
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER.ConnectionString = m_Connection.ConnectionString
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand

        Try
            cnCommand.CommandText = "usp_GetalarmInfoByWMOCode"
            cnCommand.Parameters.AddWithValue("@WMOCode", WMOCODE)

            Try

                dtsTmp.Tables("usp_GetalarmInfo").Clear()
            Catch ex As Exception

            End Try
            adpCommand.Fill(dtsTmp, "usp_GetalarmInfo")
            tblAlarminfo = dtsTmp.Tables("usp_GetalarmInfo")

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' The station filter is the module-level stWmocode loaded from the registry at startup, not a
    ''' parameter, and it is 0 if the WMOCode value is missing. Names and codes are appended in
    ''' matching positions, and the returned string is always empty.
    ''' </summary>
    Function GetStationsName_user(ByRef Station As List(Of String), ByRef ListOfWMOCode As List(Of String)) As String
        Dim cnSQLSERVER As New SqlConnection

        Dim cnCommand As New SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER.ConnectionString = GetRegKey(regAdd, "ICSDBConnectionString")
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        Dim strval As String = ""
        cnCommand.CommandText = "usp_tblStations_SelectAll_User"
        cnCommand.Parameters.AddWithValue("@wmocode", stWmocode)
        adpCommand.SelectCommand = cnCommand
        adpCommand.Fill(dtsTmp, "tblStations")
        For i As Integer = 0 To dtsTmp.Tables("tblStations").Rows.Count - 1

            Station.Add(dtsTmp.Tables(0).Rows(i)("StationName"))
            ListOfWMOCode.Add(dtsTmp.Tables(0).Rows(i)("WMOCode"))
        Next
        Return strval
    End Function

    ''' <summary>
    ''' Returns 0 when the insert runs and 2 when executing it throws. A failure to open the
    ''' connection happens before the Try, so it reaches the caller as an exception instead.
    ''' </summary>
    Function tblAlarmQueue_Insert(ByVal FK_AlarmDefinationID As Integer, ByVal AlarmStatus As Long, _
                        ByVal AlarmContent As String, ByVal DateInsert As DateTime, _
                        ByVal trycounter As Long) As Long
        Dim cnSQLSERVER As SqlConnection

        Dim cnCommand As SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER = New SqlConnection
        ' The connection string comes from the module-wide DatabaseLayer instance, not this
        ' instance's m_Connection.
        cnSQLSERVER.ConnectionString = DatabaseLayer.ConnectionString
        cnSQLSERVER.Open()
        cnCommand = New SqlCommand
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand

        Try
            cnCommand.CommandText = "usp_tblAlarmQueue_Insert"
            cnCommand.Parameters.AddWithValue("@DateInsert", DateInsert)
            cnCommand.Parameters.AddWithValue("@FK_AlarmDefinationID", FK_AlarmDefinationID)
            cnCommand.Parameters.AddWithValue("@AlarmStatus", AlarmStatus)
            cnCommand.Parameters.AddWithValue("@AlarmContent", AlarmContent)
            cnCommand.Parameters.AddWithValue("@trycounter", trycounter)

            cnCommand.ExecuteNonQuery()

        Catch ex As Exception
            tblAlarmQueue_Insert = 2
            Exit Function
        Finally
            ' Runs before the Exit Function in the Catch takes effect, so the connection is closed
            ' on both success and failure.
            cnSQLSERVER.Close()
        End Try
        tblAlarmQueue_Insert = 0
    End Function

    ''' <summary>
    ''' The Long result is a status, 0 on success and 2 on failure; the rows come back through
    ''' tblSensors, which is left untouched on failure.
    ''' </summary>
    Function Get_AlarmDifinationID_4tblQueue(ByRef tblSensors As DataTable, ByVal AlarmName As String) As Long

        Dim cnSQLSERVER As SqlConnection

        Dim cnCommand As SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER = New SqlConnection
        cnSQLSERVER.ConnectionString = DatabaseLayer.ConnectionString
        cnCommand = New SqlCommand
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand
        ' There is no Open call: Fill opens and closes the connection itself, so a connection
        ' failure lands in the Catch and yields 2.
        Try
            cnCommand.CommandText = "usp_Get_AlarmDifinationID_4tblQueue"
            cnCommand.Parameters.AddWithValue("@AlarmName", AlarmName)
            Try
                dtsTmp.Tables("Get_AlarmDifinationID_4tblQueue").Clear()
            Catch exx As Exception

            End Try
            adpCommand.Fill(dtsTmp, "Get_AlarmDifinationID_4tblQueue")
            tblSensors = dtsTmp.Tables("Get_AlarmDifinationID_4tblQueue")

        Catch ex As Exception
            Get_AlarmDifinationID_4tblQueue = 2

            Exit Function
        End Try
        Get_AlarmDifinationID_4tblQueue = 0
    End Function

    ''' <summary>
    ''' Returns 0 on success, or logs the message through WriteLog and returns 1. An error opening
    ''' the connection is outside the Try and propagates.
    ''' </summary>
    Function tblAlarmTypes_Update(ByVal AlarmName As String, _
                                  ByVal Active As Boolean) As Long

        Dim cnSQLSERVER As SqlConnection

        Dim cnCommand As SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As DataSet
        cnSQLSERVER = New SqlConnection
        cnSQLSERVER.ConnectionString = DatabaseLayer.ConnectionString
        cnSQLSERVER.Open()
        dtsTmp = New DataSet
        cnCommand = New SqlCommand
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand

        Try

            cnCommand.Parameters.Clear()
            cnCommand.CommandText = "usp_tblAlarmTypes_Update"
            cnCommand.Parameters.AddWithValue("@AlarmName", AlarmName)
            cnCommand.Parameters.AddWithValue("@Active", Active)

            cnCommand.ExecuteNonQuery()

        Catch ex As Exception
            Call mduMain.WriteLog("tblAlarmTypes_Update:" + ex.Message)
            tblAlarmTypes_Update = 1
            Exit Function
        Finally
            cnSQLSERVER.Close()
        End Try
        tblAlarmTypes_Update = 0

    End Function

    ''' <summary>
    ''' Declared without a return type, so the 0 (success) or 2 (failure) status comes back as
    ''' Object; the rows are returned through tblSensors.
    ''' </summary>
    Function GetRainValue4Alarm(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim cnSQLSERVER As SqlConnection

        Dim cnCommand As SqlCommand
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As DataSet
        cnSQLSERVER = New SqlConnection
        cnSQLSERVER.ConnectionString = DatabaseLayer.ConnectionString
        dtsTmp = New DataSet
        cnCommand = New SqlCommand
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand
        Try
            cnCommand.CommandText = "usp_GetRainValue4Alarm"
            cnCommand.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                dtsTmp.Tables("GetRainValue4Alarm").Clear()
            Catch exx As Exception

            End Try
            adpCommand.Fill(dtsTmp, "GetRainValue4Alarm")
            tblSensors = dtsTmp.Tables("GetRainValue4Alarm")

        Catch ex As Exception
            GetRainValue4Alarm = 2

            Exit Function
        End Try
        GetRainValue4Alarm = 0
    End Function
    ''' <summary>
    ''' Same pattern, returning 3 on failure and 0 on success as Object; tblGroup receives the rows
    ''' only when Fill succeeds.
    ''' </summary>
    Function GetUserAndGroup(ByRef tblGroup As DataTable)
        Dim cnCommand As New SqlCommand
        Dim cnSQLSERVER As New SqlConnection
        Dim adpCommand As New SqlDataAdapter
        Dim dtsTmp As New DataSet
        cnSQLSERVER.ConnectionString = m_Connection.ConnectionString
        cnCommand.Connection = cnSQLSERVER
        cnCommand.CommandType = CommandType.StoredProcedure
        adpCommand.SelectCommand = cnCommand

        Try
            cnCommand.CommandText = "usp_GetUserAndGroup"
            Try

                dtsTmp.Tables("GetUserAndGroup").Clear()
            Catch ex As Exception

            End Try
            adpCommand.Fill(dtsTmp, "GetUserAndGroup")
            tblGroup = dtsTmp.Tables("GetUserAndGroup")

        Catch ex As Exception
            GetUserAndGroup = 3

            Exit Function
        End Try
        GetUserAndGroup = 0

    End Function
End Class
