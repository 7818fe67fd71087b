' Wraps SQL Server stored procedures for reports, stations, users, schedules, sensor lookups and
' monthly sensor min/max limits as methods on clsDataBase. Each method builds its own
' SqlConnection, most of them from m_Connection's connection string, runs one procedure and
' releases the connection. Lookups hand back a DataTable through a ByRef argument. Writes either
' return numeric status codes or let exceptions through, and many failures are only written by
' WriteLog. In this file only InSertInToTblStation sets stWmocode, which IsExistSensor later
' sends, so a station insert must come before sensor checks.
Imports System.Data.SqlClient
Partial Public Class clsDataBase
    ''' <summary>
    ''' Returns the Auto flag from the first row that usp_tblReport_SelectRow gives for the report
    ''' id. Any failure yields True rather than an exception, so an unknown report counts as Auto =
    ''' True. Failures include a connection error, no matching row, or a value that cannot convert
    ''' to Boolean.
    ''' </summary>
    Public Function ISReportAuto(ByVal reportid As String) As Boolean


        Dim SQLCmd As New System.Data.SqlClient.SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim dt As DataSet
        Dim da As System.Data.SqlClient.SqlDataAdapter
        dt = New DataSet
        da = New System.Data.SqlClient.SqlDataAdapter
        Try


            SQLConnection.ConnectionString = m_Connection.ConnectionString

            SQLCmd.Connection = SQLConnection
            SQLConnection.Open()


            SQLCmd.CommandType = System.Data.CommandType.StoredProcedure

            ' A CommandTimeout of 0 makes ADO.NET wait for the procedure without a time limit.
            SQLCmd.CommandTimeout = 0
            SQLCmd.CommandText = "usp_tblReport_SelectRow"
            SQLCmd.Parameters.AddWithValue("@RepID", reportid)
            da.SelectCommand = SQLCmd
            ' Fill runs the command on the connection that is already open and leaves it open; the
            ' Finally below closes it.
            da.Fill(dt, "tblrep")
            ' Rows.Item(0) throws when the procedure returns no rows; that exception is caught and
            ' turned into True.
            Return CType(dt.Tables("tblrep").Rows.Item(0).Item("Auto"), Boolean)
        Catch ex As Exception
            Return True
        Finally
            SQLConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' There is no Catch, so connection and query errors reach the caller.
    ''' </summary>
    Public Function IsExistStationWMOCODE(ByVal WMOCODE As String, ByVal StationName As String) As Boolean
        Dim SQLCmd As New System.Data.SqlClient.SqlCommand
        Dim SQLConnection As New SqlConnection
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        SQLCmd.Connection = SQLConnection
        ' Open sits outside the Try, so the Finally only covers the query step; a failed open
        ' leaves nothing to close and throws to the caller.
        SQLConnection.Open()


        SQLCmd.CommandType = System.Data.CommandType.StoredProcedure
        Dim result As Boolean
        result = False
        SQLCmd.CommandText = "usp_GetStationNameByWMOCODE"
        SQLCmd.Parameters.AddWithValue("@WMOCODE", WMOCODE)
        SQLCmd.Parameters.AddWithValue("@stationName", StationName)
        Try
            ' ExecuteScalar returns Nothing only when the procedure yields no rows. A first row
            ' whose first column is NULL comes back as DBNull.Value, which still counts as found.
            If (SQLCmd.ExecuteScalar Is Nothing) Then result = False Else result = True
        Finally
            SQLConnection.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks a sensor alias against the station code held in the stWmocode field, not a parameter.
    ''' The answer therefore depends on which station InSertInToTblStation last stored. Errors from
    ''' Open escape to the caller, and the Finally only guards the query.
    ''' </summary>
    Public Function IsExistSensor(ByVal aliasname As String) As Boolean


        Dim SQLCmd As New System.Data.SqlClient.SqlCommand
        Dim SQLConnection As New SqlConnection
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        SQLCmd.Connection = SQLConnection
        SQLConnection.Open()


        SQLCmd.CommandType = System.Data.CommandType.StoredProcedure
        Dim result As Boolean
        result = False
        SQLCmd.CommandText = "usp_tbljoinSensorType_loggerModule_IsExistSensor"
        SQLCmd.Parameters.AddWithValue("@aliasname", aliasname)
        SQLCmd.Parameters.AddWithValue("@wmocode", stWmocode)

        Try
            IIf(IsDBNull(SQLCmd.ExecuteScalar), result, Not result)
            If (SQLCmd.ExecuteScalar = Nothing) Then result = False Else result = True
        Finally
            SQLConnection.Close()
        End Try
        Return result

    End Function
    ''' <summary>
    ''' Marks each row's ReportID as sent, one procedure call per row on one shared connection and
    ''' command, with no transaction. Returns 0 when every row succeeds, 1 when a row fails, and 2
    ''' when the connection cannot open or anything else fails outside the row loop. Example: with
    ''' three rows where the second fails, the first stays marked, the failure is logged, 1 is
    ''' returned and the third is never sent. An empty table returns 0 after only opening the
    ''' connection.
    ''' </summary>
    Public Function Reports_Update_Sent(ByVal tblReports As DataTable) As Long


        Dim SQLCmd As New System.Data.SqlClient.SqlCommand
        Dim SQLConnection As New SqlConnection
        SQLConnection.ConnectionString = m_Connection.ConnectionString
        SQLCmd.Connection = SQLConnection

        SQLCmd.CommandType = System.Data.CommandType.StoredProcedure
        Try

            SQLConnection.Open()
            For i As Integer = 0 To tblReports.Rows.Count - 1

                With tblReports.Rows(i)
                    Try
                        SQLCmd.CommandText = "usp_tblReports_Sent_Update"
                        ' The command object is reused for every row, so its parameters are
                        ' cleared first; otherwise a second @RepID would be added on the next
                        ' pass.
                        SQLCmd.Parameters.Clear()
                        SQLCmd.Parameters.AddWithValue("@RepID", tblReports.Rows(i).Item("ReportID"))
                        SQLCmd.ExecuteNonQuery()


                    Catch ex As Exception
                        WriteLog("Reports_Update_Sent:1:" + ex.Message)
                        ' The outer Finally closes the connection again; Close on an already
                        ' closed SqlConnection has no effect.
                        SQLConnection.Close()
                        Return 1
                    End Try
                End With


            Next
            Return 0
        Catch ex As Exception
            WriteLog("Reports_Update_Sent:2:" + ex.Message)
            Return 2
        Finally
            SQLConnection.Close()
        End Try
    End Function


    ''' <summary>
    ''' Inserts the station described by row 0 of tblStation; any further rows are ignored. Returns
    ''' 0 on success and 1 when anything fails, with the message logged. It first replaces
    ''' m_Connection with a new clsConnection built from ConnectionString, so later methods here
    ''' that read m_Connection use that string too.
    ''' </summary>
    Function InSertInToTblStation(ByVal tblStation As DataTable) As Long
        m_Connection = New clsConnection(ConnectionString)
        Dim result As Long
        Dim connection As New SqlConnection

        Try
            connection.ConnectionString = ConnectionString
            Dim cmd As New SqlCommand
            cmd.Connection = connection
            cmd.CommandType = CommandType.StoredProcedure
            connection.Open()

            cmd.CommandText = "usp_tblStations_Insert"
            ' An empty table throws at Rows(0) here; the Catch reports that as 1, the same as a
            ' database error.
            cmd.Parameters.AddWithValue("@WMOCODE", tblStation.Rows(0).Item("WMOCODE"))
            ' Stores the code in the stWmocode field before the insert runs, so IsExistSensor sees
            ' it even when the insert then fails.
            stWmocode = tblStation.Rows(0).Item("WMOCODE")

            cmd.Parameters.AddWithValue("@IKAOCode", tblStation.Rows(0).Item("IKAOCode"))
            cmd.Parameters.AddWithValue("@StationName", tblStation.Rows(0).Item("StationName"))

            cmd.Parameters.AddWithValue("@GPSLongitude", tblStation.Rows(0).Item("GPSLongitude"))
            cmd.Parameters.AddWithValue("@Password", tblStation.Rows(0).Item("Password"))

            cmd.Parameters.AddWithValue("@GPSLatitude", tblStation.Rows(0).Item("GPSLatitude"))
            cmd.Parameters.AddWithValue("@GPSHeight", tblStation.Rows(0).Item("GPSHeight"))
            cmd.Parameters.AddWithValue("@Address", tblStation.Rows(0).Item("Address"))
            cmd.Parameters.AddWithValue("@PhoneNo", tblStation.Rows(0).Item("PhoneNo"))
            cmd.Parameters.AddWithValue("@CellPhone", tblStation.Rows(0).Item("CellPhone"))

            cmd.Parameters.AddWithValue("@IP", tblStation.Rows(0).Item("IP"))
            cmd.Parameters.AddWithValue("@Port", tblStation.Rows(0).Item("Port"))
            cmd.Parameters.AddWithValue("@AdminName", tblStation.Rows(0).Item("AdminName"))
            cmd.Parameters.AddWithValue("@AdminPhone", tblStation.Rows(0).Item("AdminPhone"))
            cmd.Parameters.AddWithValue("@DataFolderAddress", tblStation.Rows(0).Item("DataFolderAddress"))
            cmd.Parameters.AddWithValue("@XCoordination", tblStation.Rows(0).Item("XCoordination"))
            cmd.Parameters.AddWithValue("@YCoordination", tblStation.Rows(0).Item("YCoordination"))
            cmd.Parameters.AddWithValue("@FK_RegionID", tblStation.Rows(0).Item("FK_RegionID"))
            cmd.Parameters.AddWithValue("@FK_TypeOfCommunicationID", tblStation.Rows(0).Item("FK_TypeOfCommunicationID"))
            cmd.Parameters.AddWithValue("@IssendingMetaData", tblStation.Rows(0).Item("IssendingMetaData"))
            cmd.Parameters.AddWithValue("@IsSendingStandardReports", tblStation.Rows(0).Item("IsSendingStandardReports"))
            cmd.Parameters.AddWithValue("@IsFirstConfigChanged", tblStation.Rows(0).Item("IsFirstConfigChanged"))
            cmd.Parameters.AddWithValue("@Comment", tblStation.Rows(0).Item("Comment"))
            cmd.Parameters.AddWithValue("@PicAdd", tblStation.Rows(0).Item("PicAdd"))
            cmd.Parameters.AddWithValue("@FK_StationTypeID", tblStation.Rows(0).Item("FK_StationTypeID"))
            ' The source column is read as "active" in lower case; DataTable column lookup by name
            ' falls back to a case-insensitive match.
            cmd.Parameters.AddWithValue("@Active", tblStation.Rows(0).Item("active"))

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            WriteLog("InSertInToTblStation   " + ex.Message)
            result = 1
        End Try
        ' Sits after the Try rather than in a Finally, but the Catch takes every exception, so the
        ' connection is closed on both paths.
        connection.Close()
        Return result
    End Function

    ''' <summary>
    ''' Rows are matched by both group id and user name. Open comes before the Try, so a failed open
    ''' throws to the caller. Query errors also propagate, after the Finally closes the connection.
    ''' </summary>
    Sub DeleteFromtblUser(ByVal Username As String, ByVal GroupID As Long)

        Dim conn As New SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        Dim cmd As New System.Data.SqlClient.SqlCommand
        conn.Open()
        cmd.Connection = conn
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "usp_tblUser_DeleteRow"
        cmd.Parameters.AddWithValue("@FK_GroupID", GroupID)
        cmd.Parameters.AddWithValue("@Username", Username)

        Try
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Calls usp_tblSchedule_Delete with no parameters, so what it removes is fixed by the
    ''' procedure; errors reach the caller.
    ''' </summary>
    Sub DeleteFromtblSchedule()

        Dim conn As New SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        Dim cmd As New System.Data.SqlClient.SqlCommand
        conn.Open()
        cmd.Connection = conn
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "usp_tblSchedule_Delete"

        Try
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the user in row 0 of tblUser under the given station code and returns the procedure's
    ''' scalar as a Long. CLng turns a Nothing scalar, from an empty result, into 0, while a NULL
    ''' value raises InvalidCastException. There is no Catch, so every error reaches the caller
    ''' after the connection closes.
    ''' </summary>
    Function InsertIntotblUser(ByVal tblUser As DataTable, ByVal wmocode As String) As Long

        Dim SQLCmd As New System.Data.SqlClient.SqlCommand
        Dim SQLConnection As New SqlConnection
        SQLConnection.ConnectionString = m_Connection.ConnectionString
        SQLConnection.Open()
        SQLCmd.Connection = SQLConnection
        Try
            SQLCmd.CommandType = System.Data.CommandType.StoredProcedure
            SQLCmd.CommandText = "Usp_tblUser_Insert"
            SQLCmd.Parameters.AddWithValue("@wmocode", wmocode)
            SQLCmd.Parameters.AddWithValue("@Username", tblUser.Rows(0).Item("Username"))
            SQLCmd.Parameters.AddWithValue("@UserPassword", tblUser.Rows(0).Item("UserPassword"))


            SQLCmd.Parameters.AddWithValue("@UserEmail", tblUser.Rows(0).Item("UserEmail"))
            SQLCmd.Parameters.AddWithValue("@UserMobile", tblUser.Rows(0).Item("UserMobile"))
            SQLCmd.Parameters.AddWithValue("@UserTel", tblUser.Rows(0).Item("UserTel"))
            SQLCmd.Parameters.AddWithValue("@UserIP", tblUser.Rows(0).Item("UserIP"))

            SQLCmd.Parameters.AddWithValue("@Userport", tblUser.Rows(0).Item("Userport"))
            ' The group id is read from the FK_GroupID column but sent as @GroupID.
            SQLCmd.Parameters.AddWithValue("@GroupID", tblUser.Rows(0).Item("FK_GroupID"))
            Return CLng(SQLCmd.ExecuteScalar)
        Finally
            SQLConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills tblSensors, replacing the caller's reference, with the procedure's rows for the
    ''' station and time range. It reads DatabaseLayer.ConnectionString rather than m_Connection.
    ''' The function has no declared type, so it returns Object. It returns 3 when anything fails,
    ''' leaving tblSensors unchanged and logging nothing, and 0 otherwise.
    ''' </summary>
    Function usp_tblsampling_Diffuse(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date)

        Dim da As New SqlDataAdapter
        Dim SQLConnection As New SqlConnection
        SQLConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblsampling_Diffuse"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)


            Try

                ds.Tables("usp_tblsampling_Radiation").Clear()


            Catch ex As Exception

            End Try
            ' The connection is never opened here; Fill opens it, runs the query and closes it
            ' again because it found it closed. The result table is named
            ' usp_tblsampling_Radiation, which is the TableName callers see.
            da.Fill(ds, "usp_tblsampling_Radiation")
            tblSensors = ds.Tables("usp_tblsampling_Radiation")


        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Callers always get 0. The outcome shows only in tblStation, which keeps its old value when
    ''' the query fails; the error goes to the log.
    ''' </summary>
    Function GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName"
        ' As in the other lookups below, the connection stays closed and Fill opens and closes it
        ' around the query.
        da.SelectCommand = cmd
        cmd.Parameters.AddWithValue("@Aliasname", aliasname)
        cmd.Parameters.AddWithValue("@wmocode", wmocode)

        Try

            Try

                ds.Tables("usp_GetStationInfoByStationWMOCode").Clear()


            Catch ex As Exception

            End Try
            ' The rows arrive in a table named usp_GetStationInfoByStationWMOCode, not after the
            ' procedure that produced them.
            da.Fill(ds, "usp_GetStationInfoByStationWMOCode")
            tblStation = ds.Tables("usp_GetStationInfoByStationWMOCode")


        Catch ex As Exception
            WriteLog("GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName   " + ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Same lookup as the method above but through the _withQuality procedure, and failures are not
    ''' logged at all. On failure tblStation keeps its previous value. The caller always gets 0, the
    ''' default for a Double with no Return.
    ''' </summary>
    Function usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality"
        da.SelectCommand = cmd
        cmd.Parameters.AddWithValue("@Aliasname", aliasname)
        cmd.Parameters.AddWithValue("@wmocode", wmocode)

        Try

            Try

                ds.Tables("usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality").Clear()


            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality")
            tblStation = ds.Tables("usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality")


        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Loads the stored monthly limits for one sensor alias and month number into tblStation. On
    ''' failure the error is logged and tblStation is left as it was. Like every MinMax method here,
    ''' the Double result is always 0.
    ''' </summary>
    Function usp_tblMonthlySensorMinMax_select(ByRef tblStation As DataTable, ByVal monthnum As Integer, ByVal aliasname As String) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblMonthlySensorMinMax_select"
        da.SelectCommand = cmd
        cmd.Parameters.AddWithValue("@MonthNum", monthnum)
        cmd.Parameters.AddWithValue("@aliasname", aliasname)

        Try

            Try

                ds.Tables("tblMonthlySensorMinMax_select").Clear()


            Catch ex As Exception

            End Try
            da.Fill(ds, "tblMonthlySensorMinMax_select")
            tblStation = ds.Tables("tblMonthlySensorMinMax_select")


        Catch ex As Exception
            WriteLog("tblMonthlySensorMinMax_select   " + ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' This overload takes no parameters and loads every monthly limit row. The overload below
    ''' filters by alias through a procedure whose name differs only in letter case.
    ''' </summary>
    Function usp_tblMonthlySensorMinMax_select_All(ByRef tblStation As DataTable) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblMonthlySensorMinMax_select_All"
        da.SelectCommand = cmd


        Try

            Try

                ds.Tables("usp_tblMonthlySensorMinMax_select_All").Clear()


            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_tblMonthlySensorMinMax_select_All")
            tblStation = ds.Tables("usp_tblMonthlySensorMinMax_select_All")


        Catch ex As Exception
            WriteLog("usp_tblMonthlySensorMinMax_select_All   " + ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' This overload filters by alias. Its errors are logged under the lower-case procedure name,
    ''' so log lines tell the two overloads apart.
    ''' </summary>
    Function usp_tblMonthlySensorMinMax_select_All(ByRef tblStation As DataTable, ByVal aliasname As String) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString

        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblMonthlySensorMinMax_select_all"
        da.SelectCommand = cmd
        cmd.Parameters.AddWithValue("@aliasname", aliasname)


        Try

            Try

                ds.Tables("usp_tblMonthlySensorMinMax_select_all").Clear()


            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_tblMonthlySensorMinMax_select_all")
            tblStation = ds.Tables("usp_tblMonthlySensorMinMax_select_all")


        Catch ex As Exception
            WriteLog("usp_tblMonthlySensorMinMax_select_all   " + ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Removes the monthly limits for one sensor alias. Open sits outside the Try, so a connection
    ''' failure reaches the caller. A failing delete is only logged, and the connection is then
    ''' closed.
    ''' </summary>
    Function usp_tblMonthlySensorMinMax_Delete(ByVal sensorAliasName As String) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString
        SQLConnection.Open()
        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblMonthlySensorMinMax_Delete"
        da.SelectCommand = cmd
        cmd.Parameters.AddWithValue("@sensorAliasName", sensorAliasName)


        Try

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            WriteLog("usp_tblMonthlySensorMinMax_Delete   " + ex.Message)

        End Try
        SQLConnection.Close()
    End Function

    ''' <summary>
    ''' Runs the delete-all procedure with no parameters. Errors are split the same way as in the
    ''' single-alias delete: open failures throw, and execution failures are logged.
    ''' </summary>
    Function usp_tblMonthlySensorMinMax_delete_all() As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString
        SQLConnection.Open()
        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblMonthlySensorMinMax_delete_all"
        da.SelectCommand = cmd


        Try

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            WriteLog("usp_tblMonthlySensorMinMax_delete_all   " + ex.Message)

        End Try
        SQLConnection.Close()
    End Function

    Function usp_tblMonthlySensorMinMax_Insert(ByRef aliasname As String, ByVal monthnum As String, ByVal min As Double, ByVal max As Double, ByVal wmocode As Integer) As Double
        Dim cmd As New SqlCommand
        Dim SQLConnection As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        SQLConnection.ConnectionString = m_Connection.ConnectionString
        SQLConnection.Open()
        cmd.Connection = SQLConnection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblMonthlySensorMinMax_Insert"
        da.SelectCommand = cmd
        cmd.Parameters.AddWithValue("@MonthNum", monthnum)
        cmd.Parameters.AddWithValue("@SenAliasName", aliasname)
        cmd.Parameters.AddWithValue("@MonthlySensorMin", min)
        cmd.Parameters.AddWithValue("@MonthlySensorMax", max)
        cmd.Parameters.AddWithValue("@wmocode", wmocode)
        ' As in ISReportAuto, a timeout of 0 lets the insert run without a time limit.
        cmd.CommandTimeout = 0

        Try

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            WriteLog("usp_tblMonthlySensorMinMax_Insert   " + ex.Message)

        End Try
        SQLConnection.Close()
    End Function

End Class
