' Wraps SQL Server stored procedures for the standard-report service. Each function builds its own
' connection from DatabaseLayer.ConnectionString, sets up a stored-procedure command with its
' parameters, and fills a new DataSet through a SqlDataAdapter. The resulting DataTable is handed
' back through the ByRef tblSensors argument. Functions return 0 on success and 2 or 3 on failure,
' and tblSensors keeps its old contents when the fill throws. Failures go to
' WriteLogStandardReports, to DatabaseLayer.usp_tblLogs_Insert, or to both, and the stWmocode
' field tags the database log rows.
Partial Public Class clsDataBase

    ''' <summary>
    ''' Runs usp_tblDaily_GetAirTemperatureMaxDaysBYValue for one station, month and year with a
    ''' temperature threshold. The result is untyped (Object): 0 after a successful fill, 3 if
    ''' adding parameters or filling throws.
    ''' </summary>
    Public Function usp_tblDaily_GetAirTemperatureMaxDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double)
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim DataSet As New DataSet

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetAirTemperatureMaxDaysBYValue"
            ' AddWithValue infers SQL types from the .NET values: month and Year go as int,
            ' wmocode as nvarchar and TempVal as float. A threshold such as 30.0 therefore reaches
            ' the procedure as a number, not text.
            Command.Parameters.AddWithValue("@Month", month)
            Command.Parameters.AddWithValue("@wmocode", wmocode)
            Command.Parameters.AddWithValue("@Year", Year)
            Command.Parameters.AddWithValue("@TempVal", TempVal)
            ' Any failure of this clear is ignored, so the fill below still runs.
            Try
                DataSet.Tables("tblDaily_GetAirTemperatureMaxDaysBYValue").Clear()
            Catch ex As Exception

            End Try
            ' Fill opens the closed connection itself and closes it again when done, which is why
            ' the connection is never opened explicitly. The rows land in a table of this name
            ' inside DataSet.
            DataAdapter.Fill(DataSet, "tblDaily_GetAirTemperatureMaxDaysBYValue")
            ' tblSensors is assigned only after Fill succeeds; if Fill throws, the caller's table
            ' keeps whatever it held before.
            tblSensors = DataSet.Tables("tblDaily_GetAirTemperatureMaxDaysBYValue")
        Catch ex As Exception
            ' Errors go to two places: the text log and a database log row tagged with the
            ' stWmocode field rather than the wmocode argument.
            WriteLogStandardReports("tblDaily_GetAirTemperatureMaxDaysBYValue*   " & ex.Message)
            ' The timestamp string is built from this machine's clock in 24-hour year/month/day
            ' form before being passed on.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetAirTemperatureMaxDaysBYValue" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Same flow as the Max variant above, against usp_tblDaily_GetAirTemperatureDaysBYValue, with
    ''' the same four parameters and the same 0/3 result codes.
    ''' </summary>
    Public Function usp_tblDaily_GetAirTemperatureDaysBYValue(ByRef tblSensors As DataTable, ByVal month As Integer, ByVal wmocode As String, ByVal Year As Integer, ByVal TempVal As Double)
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim DataSet As New DataSet

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblDaily_GetAirTemperatureDaysBYValue"
            Command.Parameters.AddWithValue("@Month", month)
            Command.Parameters.AddWithValue("@wmocode", wmocode)
            Command.Parameters.AddWithValue("@Year", Year)
            Command.Parameters.AddWithValue("@TempVal", TempVal)
            Try
                DataSet.Tables("usp_tblDaily_GetAirTemperatureDaysBYValue").Clear()
            Catch ex As Exception

            End Try
            ' The DataTable is named after the stored procedure, so callers reading
            ' tblSensors.TableName see that name.
            DataAdapter.Fill(DataSet, "usp_tblDaily_GetAirTemperatureDaysBYValue")
            tblSensors = DataSet.Tables("usp_tblDaily_GetAirTemperatureDaysBYValue")
        Catch ex As Exception
            WriteLogStandardReports("usp_tblDaily_GetAirTemperatureDaysBYValue*   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblDaily_GetAirTemperatureMaxDaysBYValue" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function


#Region "GetKnownSensors_Of_Station"
    'Barrasi Shode
    Public Function GetKnownSensors_Of_Station(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        ' Fetches the known-sensor list for one station through usp_GetKnownSensorsOfStation. It
        ' returns 0 on success or 2 on failure and sets tblSensors only on success.
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_GetKnownSensorsOfStation"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' A CommandTimeout of 0 lets the query run without a time limit, so a slow lookup
            ' blocks the caller instead of failing with a timeout.
            Command.CommandTimeout = 0
            Try
                DataSet.Tables("GetKnownSensors_Of_Staion").Clear()
            Catch ex As Exception

            End Try
            ' GetKnownSensors_Of_Station2 fills a table of the same name, so callers can handle
            ' either result alike.
            DataAdapter.Fill(DataSet, "GetKnownSensors_Of_Staion")
            tblSensors = DataSet.Tables("GetKnownSensors_Of_Staion")
        Catch ex As Exception
            WriteLogStandardReports("KnownSensors_Of_Staion   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GetKnownSensorsOfStation" & ex.Message)
            ' The failure code here is 2, unlike the 3 returned by the daily, wind and radiation
            ' queries.
            Return 2
        End Try
        Return 0
    End Function
#End Region

    ''' <summary>
    ''' Same as GetKnownSensors_Of_Station but calls usp_GetKnownSensorsOfStation2; parameters,
    ''' timeout, table name and return codes match, so the two are interchangeable for callers.
    ''' </summary>
    Public Function GetKnownSensors_Of_Station2(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_GetKnownSensorsOfStation2"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.CommandTimeout = 0
            Try
                DataSet.Tables("GetKnownSensors_Of_Staion").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "GetKnownSensors_Of_Staion")
            tblSensors = DataSet.Tables("GetKnownSensors_Of_Staion")
        Catch ex As Exception
            WriteLogStandardReports("KnownSensors_Of_Staion   " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GetKnownSensorsOfStation2" & ex.Message)
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_GetKnownSensorsOfStation_WithoutMajazi with no time limit. Unlike its siblings it
    ''' writes no log on failure: any exception just yields 2, so the return value is the only sign
    ''' that the query failed.
    ''' </summary>
    Public Function GetKnownSensorsOfStation_WithoutMajazi(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_GetKnownSensorsOfStation_WithoutMajazi"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.CommandTimeout = 0
            Try
                DataSet.Tables("usp_GetKnownSensorsOfStation_WithoutMajazi").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "usp_GetKnownSensorsOfStation_WithoutMajazi")
            tblSensors = DataSet.Tables("usp_GetKnownSensorsOfStation_WithoutMajazi")
            ' Success is returned inside the Try, so no Return follows the block; every path
            ' leaves through either this line or the Catch.
            Return 0
        Catch ex As Exception
            Return 2
        End Try
    End Function

    ''' <summary>
    ''' Loads the sensor-type/logger-module join for one station. The function is declared As
    ''' Single, so the 0 and 2 result codes come back as Single values, and comparing them with an
    ''' Integer 0 still works.
    ''' </summary>
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode"
            Command.Parameters.AddWithValue("@wmocode", wmocode)
            Try
                DataSet.Tables("tblJoinSensorType_LoggerModule_SelectAll").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblJoinSensorType_LoggerModule_SelectAll")
            tblSensors = DataSet.Tables("tblJoinSensorType_LoggerModule_SelectAll")
            Return 0
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode" & ex.Message)
            Return 2
        Finally
            ' Finally runs on both the success Return and the failure Return; closing a connection
            ' that Fill has already closed does nothing.
            Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern against usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmatics (the procedure
    ''' name ends in s, the method name does not). It returns 0 or 2 as Single and has no Finally
    ''' block.
    ''' </summary>
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmatic(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmatics"
            Command.Parameters.AddWithValue("@wmocode", wmocode)
            Try
                DataSet.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
            tblSensors = DataSet.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
            Return 0
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmatics" & ex.Message)
            Return 2
        End Try
    End Function
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senid As Long) As Single
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul"
            Command.Parameters.AddWithValue("@wmocode", wmocode)
            Command.Parameters.AddWithValue("@SenID", senid)
            Try
                DataSet.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
            tblSensors = DataSet.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
            Return 0
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul" & ex.Message)
            Return 2
        End Try
    End Function

    ''' <summary>
    ''' Reads samplings for one station and sensor alias between two bounds and returns 0 or 2 as
    ''' Single. The bounds are passed as strings, so they reach the procedure as nvarchar, any date
    ''' conversion happens on the server, and the caller chooses their format.
    ''' </summary>
    Public Function tblSamplings_BySensors(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senname As String, ByVal StartDateTime As String, ByVal EndDateTime As String) As Single
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Dim DataAdapter As New SqlClient.SqlDataAdapter

        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString

        Dim DataSet As New DataSet
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblSamplings_BySensors"
            Command.Parameters.AddWithValue("@WMOCode", wmocode)
            Command.Parameters.AddWithValue("@Senaliasname", senname)
            Command.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Command.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                DataSet.Tables("tblSamplings_BySensors").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(DataSet, "tblSamplings_BySensors")
            tblSensors = DataSet.Tables("tblSamplings_BySensors")
        Catch ex As Exception
            ' Only the database log is written on failure here; nothing goes to
            ' WriteLogStandardReports.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSamplings_BySensors" & ex.Message)
            Return 2
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Untyped property over two connection fields: reading returns m_Connection.ConnectionString,
    ''' while writing updates m_CON. The setter throws a plain Exception when m_CON is open, because
    ''' an open SqlConnection does not accept a new connection string.
    ''' </summary>
    Public Property ConnectionString()
        Get
            Return m_Connection.ConnectionString
        End Get
        Set(ByVal ConnectionString)
            If m_CON.State = ConnectionState.Open Then
                Dim ex As New Exception("Connection Is open .")
                Throw ex
            End If
            m_CON.ConnectionString = ConnectionString
        End Set
    End Property

    Public ReadOnly Property ServerName()
        Get
            ' Passes through whatever ServerName m_Connection reports, typed as Object.
            Return m_Connection.ServerName
        End Get
    End Property

    ''' <summary>
    ''' Inserts one log row through usp_tblLogs_Insert, but only when GetRegKey returns the string
    ''' True for StandardReportLoggingEnable; any other value skips the insert. Every exception,
    ''' including one from the registry read, is caught and written to WriteLogStandardReports.
    ''' Callers that log from inside their own Catch blocks therefore never receive a second
    ''' exception from here.
    ''' </summary>
    Public Sub usp_tblLogs_Insert(ByVal WMOcode As String, ByVal ComponentName As String, ByVal LogSubjectName As String, ByVal strDateTime As String, ByVal LogTypeName As String, ByVal Description As String)
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "StandardReportLoggingEnable") = "True" Then
                Dim Command As SqlClient.SqlCommand
                ' Using disposes the connection on every exit path, including when ExecuteNonQuery
                ' throws, so a failed log write leaves no connection open.
                Using Connection As New SqlClient.SqlConnection
                Command = New SqlClient.SqlCommand
                Connection.ConnectionString = DatabaseLayer.ConnectionString
                Command.Connection = Connection
                ' ExecuteNonQuery, unlike DataAdapter.Fill, needs a connection that is already
                ' open, hence the explicit Open.
                Connection.Open()
                Command.CommandType = CommandType.StoredProcedure
                ' The insert has no time limit, so a blocked log table delays the caller instead
                ' of raising a timeout.
                Command.CommandTimeout = 0
                Command.CommandText = "usp_tblLogs_Insert"
                Command.Parameters.AddWithValue("@WMOCode", WMOcode)
                ' The timestamp is passed as the caller's string, not a DateTime, so its format is
                ' whatever the caller built; the callers in this class use yyyy/MM/dd HH:mm:ss.
                Command.Parameters.AddWithValue("@DateTime", strDateTime)
                Command.Parameters.AddWithValue("@ComponentName", ComponentName)
                Command.Parameters.AddWithValue("@LogSubjectName", LogSubjectName)
                Command.Parameters.AddWithValue("@LogTypeName", LogTypeName)
                Command.Parameters.AddWithValue("@Description", Description)
                Command.ExecuteNonQuery()
                End Using

            End If

        Catch ex As Exception
            WriteLogStandardReports("usp_tblLogs_Insert" & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Fetches wind-speed min/max sampling data for one station at one sample time and returns 0 or
    ''' 3. The result table is named tblSampling_GetMinTemp, and callers that look it up by name
    ''' must use that name.
    ''' </summary>
    Public Function usp_tblSampling_WindSpeedMax_minmax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As String)
        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim Data As New DataSet
        Dim Command As New SqlClient.SqlCommand
        Dim Connection As New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblSampling_WindSpeedMax_minmax"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' SampleDateTime is sent as a string to @DateTime, so its format must be one the
            ' procedure can read.
            Command.Parameters.AddWithValue("@DateTime", SampleDateTime)
            Try
                Data.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(Data, "tblSampling_GetMinTemp")
            tblSensors = Data.Tables("tblSampling_GetMinTemp")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSampling_WindSpeedMax_minmax" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counterpart of the sampling query above, against usp_tblFRC_WindSpeedMax_mimmax, with the
    ''' same parameters, result codes and failure logging. Rows arrive in a table named
    ''' tblFRC_WindSpeedMax.
    ''' </summary>
    Public Function usp_tblFRC_WindSpeedMax_mimmax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As String)
        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim Data As New DataSet
        Dim Command As New SqlClient.SqlCommand
        Dim Connection As New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblFRC_WindSpeedMax_mimmax"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.Parameters.AddWithValue("@DateTime", SampleDateTime)
            Try
                Data.Tables("tblFRC_WindSpeedMax").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(Data, "tblFRC_WindSpeedMax")
            tblSensors = Data.Tables("tblFRC_WindSpeedMax")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_WindSpeedMax_mimmax" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads diffuse-radiation samplings for a station between two string bounds, with no command
    ''' time limit. It returns 0 on success and 3 on failure, after logging to the database log.
    ''' </summary>
    Public Function usp_tblSampling_Radiation_Diffuse(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim Data As New DataSet
        Dim Command As SqlClient.SqlCommand
        Dim Connection As SqlClient.SqlConnection
        Connection = New SqlClient.SqlConnection
        Connection.ConnectionString = DatabaseLayer.ConnectionString
        Command = New SqlClient.SqlCommand
        Command.Connection = Connection
        Command.CommandType = CommandType.StoredProcedure
        DataAdapter.SelectCommand = Command
        Try
            Command.CommandText = "usp_tblSampling_Radiation_Diffuse"
            Command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Command.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Command.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' The timeout is set after the parameters; the order does not matter, because it only
            ' takes effect when Fill executes the command.
            Command.CommandTimeout = 0
            Try
                Data.Tables("usp_tblSampling_Radiation_Diffuse").Clear()
            Catch ex As Exception

            End Try
            DataAdapter.Fill(Data, "usp_tblSampling_Radiation_Diffuse")
            tblSensors = Data.Tables("usp_tblSampling_Radiation_Diffuse")
        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblSampling_Radiation_Diffuse" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function

End Class
