' Reads radiation, temperature, wind and evaporation figures for the report service. Each method
' runs one SQL Server stored procedure and hands the rows back through a ByRef DataTable. Every
' method follows the same path: it builds a connection from
' mduMain.DatabaseLayer.ConnectionString, wraps a StoredProcedure command in a SqlDataAdapter and
' adds parameters with AddWithValue. Fill then opens and closes the connection while loading a new
' DataSet. Calls share only that connection string and the stWmocode value used for logging, so
' they can run in any order. Success returns 0; a failure is logged through usp_tblLogs_Insert and
' returns a nonzero code, and the caller's table is left as it was.
Partial Public Class clsDataBase

    ''' <summary>
    ''' The station code, sensor alias and window bounds are passed as strings, so AddWithValue
    ''' sends them as nvarchar and the server does any date conversion; the caller's date text must
    ''' be in a format SQL Server can parse. With no As clause the function returns Object, holding
    ''' 0 or 3.
    ''' </summary>
    Public Function usp_tblFRC_RadMean(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim cnnSql As New SqlClient.SqlConnection
        ' The connection string is read from the shared DatabaseLayer on every call, so a change
        ' to it takes effect on the next call.
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblFRC_RadMean"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' The DataSet was created a few lines above, so it holds no table under this name yet.
            ' The inner Try keeps any exception from this Clear away from the outer handler, so it
            ' neither logs nor changes the return code.
            Try
                dtsSensors.Tables("tblFRC_RadMean").Clear()
            Catch ex As Exception

            End Try

            ' Fill opens the closed connection, runs the procedure, loads the first result set
            ' into a table with this name and closes the connection again, so no explicit Open or
            ' Close is needed. Any further result sets go into tables named with a numeric suffix
            ' and are not returned.
            dtaSensors.Fill(dtsSensors, "tblFRC_RadMean")
            ' tblSensors is assigned only after Fill succeeds; on an exception the caller's table
            ' keeps whatever it referenced before, so callers should check for 0 before reading
            ' it. The returned table stays a member of dtsSensors.
            tblSensors = dtsSensors.Tables("tblFRC_RadMean")
        Catch Ex As Exception
            ' The log entry uses the class-level stWmocode, not the WMOCode argument. The
            ' procedure name is joined to Ex.Message with no separator, for example
            ' "usp_tblFRC_RadMeanTimeout expired". An exception thrown by this logging call is not
            ' caught here and escapes to the caller.
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_RadMean" & Ex.Message)
            ' 3 tells callers the database call failed. The 0 below means Fill completed, even
            ' when the procedure returned no rows.
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Same flow and the same four string parameters as usp_tblFRC_RadMean, but against the
    ''' sampling procedure; the result is exposed under the table name tblSamplings.
    ''' </summary>
    Public Function usp_tblSamplings_RadMean(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblSamplings_RadMean"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                dtsSensors.Tables("tblSamplings").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblSamplings")
            tblSensors = dtsSensors.Tables("tblSamplings")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_RadMean" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Takes Date values, so AddWithValue sends typed DateTime parameters and the server does no
    ''' string parsing for the window bounds. No sensor alias is sent, so the procedure's own logic
    ''' decides which radiation rows come back.
    ''' </summary>
    Public Function usp_tblsampling_Radiation(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblsampling_Radiation"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                dtsSensors.Tables("usp_tblsampling_Radiation").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "usp_tblsampling_Radiation")
            tblSensors = dtsSensors.Tables("usp_tblsampling_Radiation")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblsampling_Radiation" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Matches usp_tblsampling_Radiation for diffuse radiation, with the same Date-typed window and
    ''' the same 0 and 3 return codes.
    ''' </summary>
    Public Function usp_tblsampling_Diffuse(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblsampling_Diffuse"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                dtsSensors.Tables("usp_tblsampling_Diffuse").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "usp_tblsampling_Diffuse")
            tblSensors = dtsSensors.Tables("usp_tblsampling_Diffuse")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblsampling_Diffuse" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    Public Function tblSampling_GetMinTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblSampling_GetMinTemp"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SampleDate", SampleDate)
            Try
                dtsSensors.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblSampling_GetMinTemp")
            tblSensors = dtsSensors.Tables("tblSampling_GetMinTemp")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSampling_GetMinTemp" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    Public Function tblFRC_GetMinTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblFRC_GetMinTemp"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SampleDate", SampleDate)
            Try
                dtsSensors.Tables("tblFRC_GetMinTemp").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblFRC_GetMinTemp")
            tblSensors = dtsSensors.Tables("tblFRC_GetMinTemp")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_GetMinTemp" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function


    Public Function tblFRC_GetMaxTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblFRC_GetMaxTemp"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@FRCDate", SampleDate)
            Try
                dtsSensors.Tables("tblFRC_GetMaxTemp").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblFRC_GetMaxTemp")
            tblSensors = dtsSensors.Tables("tblFRC_GetMaxTemp")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_GetMaxTemp" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblFRC_GetMinTemp_Nouality but loads the rows into a table named tblFRC_GetMinTemp,
    ''' the same TableName that tblFRC_GetMinTemp produces. Callers that check TableName cannot tell
    ''' the two results apart. The log text still names the _Nouality procedure.
    ''' </summary>
    Public Function tblFRC_GetMinTemp_Nouality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblFRC_GetMinTemp_Nouality"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@FRCDate", SampleDate)
            Try
                dtsSensors.Tables("tblFRC_GetMinTemp").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblFRC_GetMinTemp")
            tblSensors = dtsSensors.Tables("tblFRC_GetMinTemp")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_GetMinTemp_Nouality" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Loads the rows into a table named tblFRC_GetMaxTemp, matching the name tblFRC_GetMaxTemp
    ''' uses. Log entries from this method begin with the exact text passed to usp_tblLogs_Insert
    ''' below, so any search of the log table has to use that string.
    ''' </summary>
    Public Function tblFRC_GetMaxTemp_Nouality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblFRC_GetMaxTemp_Nouality"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@FRCDate", SampleDate)
            Try
                dtsSensors.Tables("tblFRC_GetMaxTemp").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblFRC_GetMaxTemp")
            tblSensors = dtsSensors.Tables("tblFRC_GetMaxTemp")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_GetMaxTemp_Noualityv" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    Public Function tblSampling_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd
        ' A CommandTimeout of 0 makes SqlCommand wait without limit, so a slow wind speed query
        ' blocks this call instead of failing after the default 30 seconds. The other methods in
        ' this class keep that default.
        cmd.CommandTimeout = 0
        Try

            cmd.CommandText = "usp_tblSampling_WindSpeedMax"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@DateTime", SampleDateTime)
            Try
                dtsSensors.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblSampling_GetMinTemp")
            tblSensors = dtsSensors.Tables("tblSampling_GetMinTemp")
        Catch Ex As Exception
            ' A failure is written to two places, the standard reports log through
            ' WriteLogStandardReports and the database log. The first text reads
            ' tblFRC_WindSpeedMax in both wind methods, so only the database entry says which
            ' procedure failed.
            mduMain.WriteLogStandardReports("DB ERROR tblFRC_WindSpeedMax" & Ex.Message)
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSampling_WindSpeedMax" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' FRC counterpart of tblSampling_WindSpeedMax, with the same unlimited timeout and the same
    ''' two log writes. Here the table name used for Fill and read-back matches the method name.
    ''' </summary>
    Public Function tblFRC_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd
        cmd.CommandTimeout = 0
        Try

            cmd.CommandText = "usp_tblFRC_WindSpeedMax"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@DateTime", SampleDateTime)
            Try
                dtsSensors.Tables("tblFRC_WindSpeedMax").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblFRC_WindSpeedMax")
            tblSensors = dtsSensors.Tables("tblFRC_WindSpeedMax")
        Catch Ex As Exception
            mduMain.WriteLogStandardReports("DB ERROR tblFRC_WindSpeedMax" & Ex.Message)
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_WindSpeedMax" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    Public Function usp_tblFRC_Lambrecht_Evaporation(ByRef tblSensors As DataTable, ByVal FRCDate As Date)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblFRC_Lambrecht_Evaporation"
            cmd.Parameters.AddWithValue("@FRCDate", FRCDate)
            Try
                dtsSensors.Tables("usp_tblFRC_Lambrecht_Evaporation").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "usp_tblFRC_Lambrecht_Evaporation")
            tblSensors = dtsSensors.Tables("usp_tblFRC_Lambrecht_Evaporation")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_Lambrecht_Evaporation" & Ex.Message)
            Return 3
        End Try

        Return 0
    End Function

    Public Function tblFRC_GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)

        Dim dtaSensors As New SqlClient.SqlDataAdapter
        Dim dtsSensors As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        Dim cnnSql As New SqlClient.SqlConnection
        cnnSql.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        cmd.Connection = cnnSql
        cmd.CommandType = CommandType.StoredProcedure
        dtaSensors.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblFRC_GetValue4WindDirection"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            cmd.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)
            Try
                dtsSensors.Tables("tblFRC_GetValue4WindDirection").Clear()
            Catch ex As Exception

            End Try

            dtaSensors.Fill(dtsSensors, "tblFRC_GetValue4WindDirection")
            tblSensors = dtsSensors.Tables("tblFRC_GetValue4WindDirection")
        Catch Ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_GetValue4WindDirection" & Ex.Message)
            ' Every other method in this class returns 3 on failure, but this one returns 2. A
            ' caller that tests for 3 will not see an error from this method; testing for a
            ' nonzero result covers all of them.
            Return 2
        End Try

        Return 0
    End Function


End Class
