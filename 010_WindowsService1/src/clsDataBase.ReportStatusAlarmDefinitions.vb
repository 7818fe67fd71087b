' Reads alarm, report and sampling rows from SQL Server stored procedures into DataTables, and
' records the issued result of one alarm definition. Each reader builds its own connection,
' command and adapter, sets the procedure name and parameters, and lets SqlDataAdapter.Fill open
' and close the connection. The filled table goes back through the ByRef argument. The reader
' functions return 0 on success or 3 when anything in their Try throws, and in that case the
' caller's table is left as it was. Calls share only the connection string, so they can run in any
' order.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

    Public Function usp_tblMETARs_Sent(ByRef tblSensors As DataTable, ByVal id As Long) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        ' The connection is never opened here. Fill opens it for the query and closes it again
        ' afterwards, because it was closed when Fill started.
        Dim Sqlcon As New SqlConnection()

        ' DatabaseLayer.ConnectionString is read on every call, so a change to it takes effect on
        ' the next query.
        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        ' The adapter runs SqlCmd, so the parameters added to SqlCmd below are the ones Fill
        ' sends.
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblMETARs_Sent"
            ' id is a Long, so AddWithValue sends @ID as a BigInt.
            SqlCmd.Parameters.AddWithValue("@ID", id)
            ' A timeout of 0 means no time limit, so a slow procedure blocks the caller rather
            ' than ending in the Catch.
            SqlCmd.CommandTimeout = 0
            Try
                ' The inner Try swallows any error from looking up or clearing a table of this
                ' name, so Fill still runs.
                dsData.Tables("usp_tblMETARs_Sent").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "usp_tblMETARs_Sent")
            ' The assignment runs only after Fill succeeds. The DataTable handed back is the same
            ' object that stays in dsData's Tables collection.
            tblSensors = dsData.Tables("usp_tblMETARs_Sent")
        Catch exp As Exception
            ' Both 3 and the 0 below are boxed into the Object return, so callers compare the
            ' result against those integers.
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Follows the same steps as usp_tblMETARs_Sent, against usp_tblSYNOPs_Sent, with the same
    ''' unlimited timeout and the same 0/3 result.
    ''' </summary>
    Public Function usp_tblSYNOPs_Sent(ByRef tblSensors As DataTable, ByVal id As Long) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblSYNOPs_Sent"
            SqlCmd.Parameters.AddWithValue("@ID", id)
            SqlCmd.CommandTimeout = 0
            Try
                dsData.Tables("usp_tblSYNOPs_Sent").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "usp_tblSYNOPs_Sent")
            tblSensors = dsData.Tables("usp_tblSYNOPs_Sent")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function usp_AllReports_SelectByUser(ByRef tblSensors As DataTable, ByVal UserName As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_AllReports_SelectByUser"
            SqlCmd.Parameters.AddWithValue("@UserName", UserName)

            SqlCmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            SqlCmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            SqlCmd.CommandTimeout = 0
            Try
                dsData.Tables("usp_AllReports_SelectByUser").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "usp_AllReports_SelectByUser")
            tblSensors = dsData.Tables("usp_AllReports_SelectByUser")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function usp_AllReports_Automatic(ByRef tblSensors As DataTable, ByVal UserName As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_AllReports_Automatic"
            SqlCmd.Parameters.AddWithValue("@UserName", UserName)

            SqlCmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            SqlCmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            SqlCmd.CommandTimeout = 0
            Try
                dsData.Tables("usp_AllReports_Automatic").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "usp_AllReports_Automatic")
            tblSensors = dsData.Tables("usp_AllReports_Automatic")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Calls usp_tblBouy_SelectByUser, but the returned DataTable is named tblBouy_SelectByUser,
    ''' without the usp_ prefix. This matters to any caller that finds the table by its TableName.
    ''' </summary>
    Public Function usp_tblBouy_SelectByUser(ByRef tblSensors As DataTable, ByVal UserName As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblBouy_SelectByUser"
            SqlCmd.Parameters.AddWithValue("@UserName", UserName)

            SqlCmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            SqlCmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            SqlCmd.CommandTimeout = 0
            Try
                dsData.Tables("tblBouy_SelectByUser").Clear()
            Catch exp As Exception

            End Try
            ' The Clear, Fill and assignment lines must all use the same table name. If they
            ' differ, the lookup after Fill yields Nothing, tblSensors becomes Nothing, and the
            ' method still returns 0.
            SqlDataAdapter.Fill(dsData, "tblBouy_SelectByUser")
            tblSensors = dsData.Tables("tblBouy_SelectByUser")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' The procedure is usp_tblMETARHalfHour_SelectByUser, while the returned table is named
    ''' tblMETARs_SelectByUser. The timeout is unlimited, as in the other by-user readers.
    ''' </summary>
    Public Function usp_tblMETARHalfHour_SelectByUser(ByRef tblSensors As DataTable, ByVal UserName As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblMETARHalfHour_SelectByUser"
            SqlCmd.Parameters.AddWithValue("@UserName", UserName)

            SqlCmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            SqlCmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            SqlCmd.CommandTimeout = 0
            Try
                dsData.Tables("tblMETARs_SelectByUser").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblMETARs_SelectByUser")
            tblSensors = dsData.Tables("tblMETARs_SelectByUser")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Looks up alarm types for one AlarmName through usp_tblAlarmTypes_Select into a table named
    ''' tblAlarms_select. Unlike the report readers above, this one logs the exception message
    ''' before returning 3.
    ''' </summary>
    Public Function tblAlarmTypes_select(ByRef tblSensors As DataTable, ByVal AlarmName As String) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            ' No CommandTimeout is set, so this query keeps SqlCommand's default limit, and a run
            ' that exceeds it ends in the Catch with 3.
            SqlCmd.CommandText = "usp_tblAlarmTypes_Select"
            SqlCmd.Parameters.AddWithValue("@AlarmName", AlarmName)
            Try
                dsData.Tables("tblAlarms_select").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblAlarms_select")
            tblSensors = dsData.Tables("tblAlarms_select")
        Catch exp As Exception
            ' Only the message goes to the log, prefixed with the method name and an asterisk. The
            ' stack trace is not kept.
            WriteLog("tblAlarmTypes_select*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Unlike the other readers, this takes its connection string from m_Connection and has no
    ''' return code. Any exception is logged and not rethrown, and tblAlarminfo then keeps the value
    ''' the caller passed in.
    ''' </summary>
    Public Sub GetAlarmInfoByWMOCODEAndAlarmVia(ByRef tblAlarminfo As DataTable, ByVal WMOCODE As String, ByVal AlarmViaID As Integer)
        Dim cmd As New SqlCommand
        Dim con As New SqlConnection
        Dim dp As New SqlDataAdapter
        Dim ds As New DataSet
        con.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = con
        cmd.CommandType = CommandType.StoredProcedure
        dp.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_GetalarmInfoByWMOCodeAndVia"
            ' WMOCODE goes as NVarChar text and AlarmViaID as an Int, both bound by name to the
            ' procedure.
            cmd.Parameters.AddWithValue("@WMOCode", WMOCODE)
            cmd.Parameters.AddWithValue("@FK_AlarmViaID", AlarmViaID)
            Try
                ds.Tables("usp_GetalarmInfo").Clear()
            Catch ex As Exception

            End Try
            ' As in the other readers, Fill opens and closes con itself.
            dp.Fill(ds, "usp_GetalarmInfo")
            tblAlarminfo = ds.Tables("usp_GetalarmInfo")
        Catch ex As Exception
            WriteLog("GetAlarmInfoByWMOCODEAndAlarmVia*   " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches alarm-type rows for one FK_AlarmID. The id is taken as a String, so it reaches the
    ''' procedure as NVarChar text whatever the column's own type is.
    ''' </summary>
    Public Function tblAlarmTypes_select_AlarmName(ByRef tblSensors As DataTable, ByVal FK_AlarmID As String) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblAlarmTypes_Select_AlarmName"
            SqlCmd.Parameters.AddWithValue("@FK_AlarmID", FK_AlarmID)
            Try
                dsData.Tables("tblAlarmTypes_select_AlarmName").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblAlarmTypes_select_AlarmName")
            tblSensors = dsData.Tables("tblAlarmTypes_select_AlarmName")
        Catch exp As Exception
            WriteLog("tblAlarmTypes_select_AlarmName*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same FK_AlarmID lookup as tblAlarmTypes_select_AlarmName, run against the alarm definition
    ''' procedure, with failures logged and returned as 3.
    ''' </summary>
    Public Function tblAlarmDefination_Select_ALARMNAME(ByRef tblSensors As DataTable, ByVal FK_AlarmID As String) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblAlarmDefination_Select_ALARMNAME"
            SqlCmd.Parameters.AddWithValue("@FK_AlarmID", FK_AlarmID)
            Try
                dsData.Tables("tblAlarmDefination_Select_ALARMNAME").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblAlarmDefination_Select_ALARMNAME")
            tblSensors = dsData.Tables("tblAlarmDefination_Select_ALARMNAME")
        Catch exp As Exception
            WriteLog("tblAlarmDefination_Select_ALARMNAME*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads the alarm definitions for one WMOCode into a table named tblAlarmDefination_select,
    ''' using the default command timeout.
    ''' </summary>
    Public Function tblAlarmDefination_select(ByRef tblSensors As DataTable, ByVal WMOCode As String) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblAlarmDefination_select"
            SqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                dsData.Tables("tblAlarmDefination_select").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblAlarmDefination_select")
            tblSensors = dsData.Tables("tblAlarmDefination_select")
        Catch exp As Exception
            WriteLog("tblAlarmDefination_select*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Calls a different procedure from tblAlarmDefination_select but fills a table of the same
    ''' name. Callers handling either result can therefore look the table up the same way.
    ''' </summary>
    Public Function tblAlarmDefination_select_WMOCode(ByRef tblSensors As DataTable, ByVal WMOCode As String) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblAlarmDefination_select_WMOCodet"
            SqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                dsData.Tables("tblAlarmDefination_select").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblAlarmDefination_select")
            tblSensors = dsData.Tables("tblAlarmDefination_select")
        Catch exp As Exception
            WriteLog("tblAlarmDefination_select*   " & exp.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Writes the issued result for one alarm definition. There is no Catch here, so an open or
    ''' execute failure reaches the caller instead of becoming 3, and 0 is returned only after
    ''' ExecuteNonQuery completes.
    ''' </summary>
    Public Function tblAlarmDefination_Update_Issued(ByVal AlarmDefinationID As Integer, ByVal result As Integer) As Object
        Dim cmd As New SqlCommand
        Dim con As New SqlConnection

        con.ConnectionString = DatabaseLayer.ConnectionString
        ' Open comes before the Try, so a failed open throws straight to the caller without
        ' reaching Finally, and there is no open connection to close yet.
        con.Open()
        cmd.Connection = con
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblAlarmDefination_Update_Issued"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlarmDefinationID", AlarmDefinationID)

        ' Both values are Integers and go as Int parameters, matched to the procedure by name.
        cmd.Parameters.AddWithValue("@result", result)
        Try
            ' The affected-row count that ExecuteNonQuery returns is discarded, so 0 is returned
            ' even when no row matched the id.
            cmd.ExecuteNonQuery()
        Finally
            ' Finally closes the connection whether ExecuteNonQuery succeeds or throws.
            con.Close()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The start and end times arrive as Strings, so they travel as NVarChar text and must be in a
    ''' form the procedure accepts. No timeout is set and no failure is logged.
    ''' </summary>
    Public Function Report_By_Sensor_with_Pivot(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_Report_By_Sensor_with_Pivot"
            SqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            SqlCmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            SqlCmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                dsData.Tables("Report_By_Sensor_with_Pivot").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "Report_By_Sensor_with_Pivot")
            tblSensors = dsData.Tables("Report_By_Sensor_with_Pivot")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads samples for one WMOCode and SenAliasName in a given month and year. MonthNum and year
    ''' go as Int parameters, and nothing here checks that MonthNum lies between 1 and 12, so any
    ''' range rule is left to the procedure.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblSamplings_DateTime_Monthly"
            SqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            SqlCmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            SqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            SqlCmd.Parameters.AddWithValue("@year", year)
            Try
                dsData.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblSamplings_DateTime_Monthly")
            tblSensors = dsData.Tables("tblSamplings_DateTime_Monthly")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function
    Public Function tblSamplings_DateTime_Monthly_himidity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal hour As Integer, ByVal min As Integer) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblSamplings_DateTime_Monthly_humidity"
            SqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            SqlCmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            SqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            SqlCmd.Parameters.AddWithValue("@year", year)
            ' @min is added before @hour. The order does not matter, because stored procedure
            ' parameters are matched by name, not position.
            SqlCmd.Parameters.AddWithValue("@min", min)
            SqlCmd.Parameters.AddWithValue("@hour", hour)
            Try
                dsData.Tables("tblSamplings_DateTime_Monthly").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblSamplings_DateTime_Monthly")
            tblSensors = dsData.Tables("tblSamplings_DateTime_Monthly")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblSamplings_DateTime_Monthly_wind(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal day As String, ByVal val As Double) As Object
        Dim SqlDataAdapter As New SqlDataAdapter()
        Dim dsData As New DataSet()
        Dim Sqlcon As New SqlConnection()

        Sqlcon.ConnectionString = DatabaseLayer.ConnectionString

        Dim SqlCmd As New SqlCommand()
        SqlCmd.Connection = Sqlcon
        SqlCmd.CommandType = CommandType.StoredProcedure
        SqlDataAdapter.SelectCommand = SqlCmd

        Try
            SqlCmd.CommandText = "usp_tblSamplings_DateTime_Monthly_wind"
            SqlCmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            SqlCmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            SqlCmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            SqlCmd.Parameters.AddWithValue("@year", year)
            SqlCmd.Parameters.AddWithValue("@day", day)
            SqlCmd.Parameters.AddWithValue("@val", val)
            Try
                dsData.Tables("tblSamplings_DateTime_Monthly_wind").Clear()
            Catch exp As Exception

            End Try
            SqlDataAdapter.Fill(dsData, "tblSamplings_DateTime_Monthly_wind")
            tblSensors = dsData.Tables("tblSamplings_DateTime_Monthly_wind")
        Catch exp As Exception
            ' As in the other samplings readers, the exception is dropped without logging, and the
            ' caller sees only 3.
            Return 3
        End Try
        Return 0
    End Function

End Class
