' Reads pressure, FRC, sensor-join, average and water-level rows from SQL Server stored procedures
' into DataTables, and also inserts a daily row and checks whether a sensor exists. Each reading
' function builds its own connection, stored-procedure command and adapter, and lets
' SqlDataAdapter.Fill open and close the connection. It hands the filled table back through the
' ByRef tblSensors argument. Success returns 0; failure is logged through
' DatabaseLayer.usp_tblLogs_Insert and returns 3, and tblSensors then keeps whatever the caller
' passed in. The insert and the existence check open their connections explicitly and close them
' in Finally, and every error log row is tagged with the shared stWmocode rather than a WMO code
' argument.
Imports System.Data.SqlClient
Imports System.IO.Ports

Partial Public Class clsDataBase

#Region "Sampling Tables"


    ''' <summary>
    ''' Fills the pressure sampling rows for one station and sensor alias between two times. The
    ''' times are sent as text, so their format must be one the procedure's parameters can convert.
    ''' The result table is named tblSamplings_ImportantParameters_Max, not after the procedure,
    ''' which matters to any caller that looks the table up by name.
    ''' </summary>
    Public Function tblSamplings_Pressure_1_2_3(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, _
                                           ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim ds As New DataSet
        Dim adp As New SqlDataAdapter

#Region "Initialize Connection and Command"

        ' No Open call is needed here because Fill opens a closed connection for the query and
        ' closes it again afterwards.
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = cmd

#End Region

        Try
            cmd.CommandText = "usp_tblSamplings_Pressure_1_2_3"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' The DataSet was created a few lines above, so no table of this name exists yet; the
            ' empty Catch lets execution reach Fill whatever that lookup does.
            Try
                ds.Tables("tblSamplings_ImportantParameters_Max").Clear()
            Catch ex As Exception

            End Try
            adp.Fill(ds, "tblSamplings_ImportantParameters_Max")
            ' Assigned only after Fill succeeds, so on any failure the caller's table is left as
            ' it was.
            tblSensors = ds.Tables("tblSamplings_ImportantParameters_Max")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_Pressure_1_2_3" & ex.Message)
            ' 3 is the failure code shared by every reading function here; 0 means Fill ran, even
            ' if the table came back with zero rows.
            Return 3
        End Try

        Return 0

    End Function

#Region "FRC"
    Public Function tblFRC_Pressure_1_2_3(ByRef tblSensors As DataTable,
                        ByVal WMOCode As String,
                        ByVal SenAliasName As String,
                         ByVal StartDateTime As String,
                        ByVal EndDateTime As String)
        Dim ds As New DataSet
        Dim adp As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblFRC_Pressure_1_2_3"

            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cmd.Parameters.AddWithValue("@dt1", StartDateTime)
            cmd.Parameters.AddWithValue("@dt2", EndDateTime)

            Try
                ds.Tables("tblFRC_Pressure_1_2_3").Clear()
            Catch ex As Exception

            End Try
            adp.Fill(ds, "tblFRC_Pressure_1_2_3")
            tblSensors = ds.Tables("tblFRC_Pressure_1_2_3")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_Pressure_1_2_3" & ex.Message)
            Return 3
        End Try


        Return 0

    End Function
    ''' <summary>
    ''' Differs from tblFRC_Pressure_1_2_3 only in the procedure called; it fills a table of the
    ''' same name, so the two results cannot be told apart by TableName.
    ''' </summary>
    Public Function tblFRC_Pressure_1_2_3_NoQuality(ByRef tblSensors As DataTable,
                        ByVal WMOCode As String,
                        ByVal SenAliasName As String,
                         ByVal StartDateTime As String,
                        ByVal EndDateTime As String)
        Dim ds As New DataSet
        Dim adp As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = cmd


        Try

            cmd.CommandText = "usp_tblFRC_Pressure_1_2_3_NoQuality"

            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cmd.Parameters.AddWithValue("@dt1", StartDateTime)
            cmd.Parameters.AddWithValue("@dt2", EndDateTime)

            Try
                ds.Tables("tblFRC_Pressure_1_2_3").Clear()
            Catch ex As Exception

            End Try
            adp.Fill(ds, "tblFRC_Pressure_1_2_3")
            tblSensors = ds.Tables("tblFRC_Pressure_1_2_3")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_Pressure_1_2_3_NoQuality" & ex.Message)
            Return 3
        End Try


        Return 0

    End Function

#End Region

    Public Function tblJoinSensorType_LoggerModule_ImportantOnlineParameter(ByRef tblSensors As DataTable, _
                                                                 ByVal WMOCode As String, ByVal SenAliasName As String)
        Dim ds As New DataSet
        Dim adp As New SqlDataAdapter

#Region "Initialize Connection and Command"

        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = cmd
        ' A CommandTimeout of 0 lets the query run with no time limit, so a slow procedure blocks
        ' the caller instead of failing with a timeout.
        cmd.CommandTimeout = 0

#End Region

        Try
            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_ImportantOnlineParameter"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)

            cmd.Parameters.AddWithValue("@SenName", SenAliasName)

            Try
                ds.Tables("tblJoinSensorType_LoggerModule_ImportantOnlineParameter").Clear()
            Catch ex As Exception

            End Try
            adp.Fill(ds, "tblJoinSensorType_LoggerModule_ImportantOnlineParameter")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_ImportantOnlineParameter")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", _
"usp_tblJoinSensorType_LoggerModule_ImportantOnlineParameter" & ex.Message)
            Return 3
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fetches averages for one station and sensor at the moment given by datess, which is passed
    ''' as text; the result table is tblSamplings_AVGs4Now.
    ''' </summary>
    Public Function AVGs4Now(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senname As String, ByVal datess As String)
        Dim ds As New DataSet
        Dim adp As New SqlDataAdapter

#Region "Initialize Connection and Command"

        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = cmd

#End Region

        Try
            cmd.CommandText = "usp_tblSamplings_AVGs4Now"
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@senname", senname)
            cmd.Parameters.AddWithValue("@dt", datess)
            ' Set before Fill runs, so the unlimited timeout applies to this query.
            cmd.CommandTimeout = 0
            Try
                ds.Tables("tblSamplings_AVGs4Now").Clear()
            Catch ex As Exception

            End Try
            adp.Fill(ds, "tblSamplings_AVGs4Now")
            tblSensors = ds.Tables("tblSamplings_AVGs4Now")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_AVGs4Now" & ex.Message)
            Return 3
        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Inserts the first daily row for a station and date with ISComplete false. Its connection
    ''' string comes from a registry value rather than DatabaseLayer.ConnectionString, so the two
    ''' can point at different databases. Failures go to both the database log and the
    ''' standard-report log and are not reported to the caller.
    ''' </summary>
    Public Sub InserttblDailyFirstTime(ByVal WMOCode As String, ByVal dt As Date)
        Dim Connection As New SqlClient.SqlConnection
        Dim cmd As New SqlCommand

        Try
            Connection.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmd.Connection = Connection
            ' ExecuteNonQuery needs an open connection, unlike Fill; the Finally block closes it
            ' whether or not the insert succeeds.
            Connection.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "usp_tblDaily_Insert_sonati"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@DateTimeMilady", dt)
            cmd.Parameters.AddWithValue("@ISComplete", False)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_Insert_sonati" & ex.Message)
            WriteLogStandardReports("InserttblDailyFirstTime" & ex.Message)
        Finally
            Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills water-level samples for one date only; no station or sensor filter is sent, so the
    ''' procedure alone decides which rows come back.
    ''' </summary>
    Public Function usp_tblSamplings_Lambrecht_WaterLevel(ByRef tblSensors As DataTable,
                         ByVal sampleDate As Date)
        Dim ds As New DataSet
        Dim adp As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblSamplings_Lambrecht_WaterLevel"

            cmd.Parameters.AddWithValue("@sampleDate", sampleDate)
            Try
                ds.Tables("usp_tblSamplings_Lambrecht_WaterLevel").Clear()
            Catch ex As Exception

            End Try

            adp.Fill(ds, "usp_tblSamplings_Lambrecht_WaterLevel")
            tblSensors = ds.Tables("usp_tblSamplings_Lambrecht_WaterLevel")

        Catch ex As Exception

            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_Lambrecht_WaterLevel" & ex.Message)
            Return 3
        End Try


        Return 0

    End Function
#End Region

    ''' <summary>
    ''' Returns True when the procedure yields a scalar for the shared stWmocode and the given
    ''' alias. It returns False when the procedure yields nothing, or when any step throws, since
    ''' the Boolean result defaults to False.
    ''' </summary>
    Function IsExistSensor(ByVal aliasname As String) As Boolean
        Dim Connection As New SqlClient.SqlConnection
        Try
            Dim Command As New SqlClient.SqlCommand
            ' Copies only the connection string from m_Connection and works on a separate
            ' connection object, so m_Connection itself is never opened or closed here.
            Connection.ConnectionString = m_Connection.ConnectionString
            Command.Connection = Connection
            Connection.Open()
            Command.CommandType = CommandType.StoredProcedure
            IsExistSensor = False
            Command.CommandText = "usp_tbljoinSensorType_loggerModule_IsExistSensor"
            Command.Parameters.AddWithValue("@wmocode", stWmocode)
            Command.Parameters.AddWithValue("@aliasname", aliasname)
            If Command.ExecuteScalar() = Nothing Then
                IsExistSensor = False
            Else
                IsExistSensor = True
            End If
            Connection.Close()
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", _
Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tbljoinSensorType_loggerModule_IsExistSensor" & ex.Message)
        Finally
            Connection.Close()
        End Try
    End Function


End Class
