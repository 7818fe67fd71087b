' Wraps SQL Server stored procedures that return wind, rain and other sensor readings for a
' station identified by WMOCode, each handed back as a DataTable through the ByRef tblSensors
' argument. Every method repeats one pattern: build a fresh connection from the shared
' DatabaseLayer.ConnectionString, bind a stored-procedure command to it, add named parameters, and
' let SqlDataAdapter.Fill run the query into a new DataSet under a fixed table name. No state is
' kept between calls, so the methods can be called in any order and from separate callers without
' affecting each other. The return value is a status code: 0 after a successful fill, and 3 or 2
' (depending on the method) when anything inside the outer Try throws, in which case tblSensors
' keeps whatever the caller passed in.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class clsDataBase

#Region "Process Date"

    'tblSampling_WindSpeedMax_Template
    Public Function tblSampling_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As String)
        ' Declares no return type, so the status comes back as an Object holding an Integer. All
        ' four ADO.NET objects are created per call, so nothing but the connection string is
        ' shared with the other methods.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        ' The procedure is run by the name put in CommandText. The connection is not opened here
        ' because Fill opens a closed connection itself and closes it again when it is done.
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblSampling_WindSpeedMax"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' SampleDateTime is a String, so AddWithValue sends it as text and the conversion to a
            ' date happens on the server; the caller must supply a form SQL Server can convert, or
            ' the call fails with code 3.
            Cmd.Parameters.AddWithValue("@DateTime", SampleDateTime)
            Try
                ' The DataSet was created a few lines above and holds no tables, so this lookup
                ' yields Nothing and Clear throws; the empty Catch swallows that and Fill below
                ' creates the table.
                dts.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            ' Fill adds a table named tblSampling_GetMinTemp holding the procedure's first result
            ' set, and that is the TableName callers see. A procedure returning zero rows still
            ' yields a table with its columns.
            adpt.Fill(dts, "tblSampling_GetMinTemp")
            tblSensors = dts.Tables("tblSampling_GetMinTemp")
        Catch exp As Exception
            ' Any failure ends here, whether an unreachable server, a missing procedure, a
            ' parameter conversion error or a timeout. The exception detail is dropped and
            ' tblSensors is left exactly as the caller passed it.
            Return 3
        End Try
        ' Reached only when Fill and the table assignment both succeed. For example, a station
        ' with no rows at that time still returns 0 with an empty table.
        Return 0
    End Function

    'tblFRC_WindSpeedMax_Template
    Public Function tblFRC_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As String)
        ' Same flow as tblSampling_WindSpeedMax but against the FRC procedure, with the result
        ' table named tblFRC_WindSpeedMax.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_WindSpeedMax"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@DateTime", SampleDateTime)
            Try
                dts.Tables("tblFRC_WindSpeedMax").Clear()
            Catch ex As Exception

            End Try
            ' Because each call fills a new DataSet, the returned table is a new object every
            ' time; a table the caller got from an earlier call is not changed.
            adpt.Fill(dts, "tblFRC_WindSpeedMax")
            tblSensors = dts.Tables("tblFRC_WindSpeedMax")
        Catch exp As Exception
            ' Same failure code as the sampling version, so the code alone does not say which of
            ' the two queries failed.
            Return 3
        End Try
        Return 0
    End Function

    'usp_tblSampling_WindSpeedMax_Template 
    Public Function usp_tblSampling_WindSpeedMax_template(ByRef tblSensors As DataTable, ByVal WMOCode As String, startDateTime As DateTime, endDateTime As DateTime)
        ' Takes a range instead of a single instant. startDateTime and endDateTime are DateTime
        ' values, so unlike the String-based methods, AddWithValue sends them as typed date
        ' parameters and no text conversion is needed on the server.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblSampling_WindSpeedMax_template"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@startDateTime", startDateTime)
            ' No check here that startDateTime precedes endDateTime; both bounds go to the
            ' procedure unchanged.
            Cmd.Parameters.AddWithValue("@endDateTime", endDateTime)
            Try
                dts.Tables("usp_tblSampling_WindSpeedMax_template").Clear()
            Catch ex As Exception

            End Try
            ' Here the DataSet table is named after the procedure itself, so TableName matches
            ' CommandText.
            adpt.Fill(dts, "usp_tblSampling_WindSpeedMax_template")
            tblSensors = dts.Tables("usp_tblSampling_WindSpeedMax_template")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    'usp_tblFRC_WindSpeedMax_Template 
    Public Function usp_tblFRC_WindSpeedMax_template(ByRef tblSensors As DataTable, ByVal WMOCode As String, startDateTime As DateTime, endDateTime As DateTime)
        ' FRC counterpart of usp_tblSampling_WindSpeedMax_template, with the same DateTime range
        ' parameters and flow; only the procedure and table names differ.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_WindSpeedMax_template"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@startDateTime", startDateTime)
            Cmd.Parameters.AddWithValue("@endDateTime", endDateTime)
            Try
                dts.Tables("usp_tblFRC_WindSpeedMax_template").Clear()
            Catch ex As Exception

            End Try
            adpt.Fill(dts, "usp_tblFRC_WindSpeedMax_template")
            tblSensors = dts.Tables("usp_tblFRC_WindSpeedMax_template")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    'tblFRC_GetValue4WindDirection , frc table
    Public Function tblFRC_GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        ' Fetches wind-direction values from the FRC procedure between two sample times given as
        ' Strings. This group of three direction methods reports failure with 2 instead of 3.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_GetValue4WindDirection"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            ' The two times are sent as text in the order received, first as @sampleDateTime1 and
            ' then as @sampleDateTime2. No ordering between them is checked here.
            Cmd.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)

            Try
                dts.Tables("tblFRC_GetValue4WindDirection").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRC_GetValue4WindDirection")
            tblSensors = dts.Tables("tblFRC_GetValue4WindDirection")
        Catch exp As Exception
            ' The failure code here is 2, not the 3 used by the speed and parameter queries. In
            ' both groups only 0 means the table was filled.
            Return 2
        End Try
        Return 0
    End Function
    'tblFRC_GetValue4WindDirection , frc table with quality
    Public Function usp_tblFRC_GetValue4WindDirection_WithQuality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        ' Same inputs and flow as tblFRC_GetValue4WindDirection but runs the WithQuality
        ' procedure.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_GetValue4WindDirection_WithQuality"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            Cmd.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)

            Try
                dts.Tables("tblFRC_GetValue4WindDirection").Clear()
            Catch ex As Exception

            End Try

            ' The result is stored under the same table name as the plain variant,
            ' tblFRC_GetValue4WindDirection, so TableName alone does not tell which procedure
            ' produced it.
            adpt.Fill(dts, "tblFRC_GetValue4WindDirection")
            tblSensors = dts.Tables("tblFRC_GetValue4WindDirection")
        Catch exp As Exception
            Return 2
        End Try
        Return 0
    End Function

    'tblSamplings_GetValue4WindDirection
    Public Function tblSamplings_GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        ' Sampling-table counterpart of the FRC direction query, with the same two String bounds
        ' and the same failure code 2.
        Dim adpt As New SqlDataAdapter
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblSamplings_GetValue4WindDirection"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            Cmd.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)

            Try
                dts.Tables("tblSamplings_GetValue4WindDirection").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblSamplings_GetValue4WindDirection")
            tblSensors = dts.Tables("tblSamplings_GetValue4WindDirection")
        Catch exp As Exception
            ' As in the other direction queries, any exception, including one from a time string
            ' the server cannot convert, gives 2 and leaves tblSensors untouched.
            Return 2
        End Try
        Return 0
    End Function

    Public Function tblFRC_ImportantParameters_Max(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, StartDateTime As String, EndDateTime As String)
        ' Adds a sensor selector. SenAliasName goes to the procedure as @SenAliasName together
        ' with the station and the String start and end times.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_ImportantParameters_Max"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            ' Start and end are Strings here, unlike the DateTime range of the template methods,
            ' so their format is again the caller's responsibility.
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                dts.Tables("tblFRC_ImportantParameters_Max").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRC_ImportantParameters_Max")
            'Below stored procedure gives data table with the sensor's 
            tblSensors = dts.Tables("tblFRC_ImportantParameters_Max")
        Catch exp As Exception
            ' Returns 3 on any failure, matching the speed queries rather than the direction
            ' queries.
            Return 3
        End Try
        Return 0
    End Function

    Public Function usp_tblFRC_ImportantParameters_Max_withQuality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, StartDateTime As String, EndDateTime As String)
        ' Same parameters as tblFRC_ImportantParameters_Max. It differs only in the procedure it
        ' runs.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_ImportantParameters_Max_withQuality"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                ' This method uses the same table name as the plain variant,
                ' tblFRC_ImportantParameters_Max, so both methods hand back tables that look alike
                ' by name.
                dts.Tables("tblFRC_ImportantParameters_Max").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRC_ImportantParameters_Max")
            'Below stored procedure gives data table with the sensor's 
            tblSensors = dts.Tables("tblFRC_ImportantParameters_Max")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function usp_tblDaily_Wind_MinMaxReport(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        ' Takes only the station code. Any date or sensor selection for this daily report is
        ' decided inside the procedure, not by the caller.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblDaily_Wind_MinMaxReport"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)

            Try
                dts.Tables("usp_tblDaily_Wind_MinMaxReport").Clear()
            Catch ex As Exception

            End Try

            ' The table is named after the procedure. Only the first result set is returned
            ' through tblSensors, because any further result sets Fill receives go into extra
            ' tables of the local DataSet.
            adpt.Fill(dts, "usp_tblDaily_Wind_MinMaxReport")
            'Below stored procedure gives data table with the sensor's 
            tblSensors = dts.Tables("usp_tblDaily_Wind_MinMaxReport")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    'tblFRC_DateTime_TextBoxsWD
    Public Function tblFRC_DateTime_TextBoxsWD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        ' Same four-parameter shape as the ImportantParameters queries, run against
        ' usp_tblFRC_DateTime_TextBoxsWD.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_DateTime_TextBoxsWD"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The lower-case argument senaliasname is bound to the SQL name @SenAliasName; only
            ' the SQL name is seen by the procedure.
            Cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                dts.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = dts.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    'tblFRC_DateTime_TextBoxsWD
    Public Function usp_tblFRC_DateTime_TextBoxsWD_withQuality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        ' Same inputs as tblFRC_DateTime_TextBoxsWD but runs the withQuality procedure.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_DateTime_TextBoxsWD_withQuality"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                dts.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRC_DateTime_TextBoxsWD")
            ' Shares the table name tblFRC_DateTime_TextBoxsWD with its plain variant.
            tblSensors = dts.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function


    'tblFRC_DateTime_TextBoxsWD
    Public Function tblsamplings_DateTime_TextBoxsWD_NoQulity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        ' Runs the sampling-table NoQulity procedure but names its result
        ' tblFRC_DateTime_TextBoxsWD, the name used by three other methods here, so TableName does
        ' not identify the source.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblsamplings_DateTime_TextBoxsWD_NoQulity"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                dts.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try

            ' Fill builds the table from scratch, so no columns carry over from any earlier call
            ' that used the same table name.
            adpt.Fill(dts, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = dts.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function


    'usp_tblSamplings_Rain_Sum
    Public Function usp_tblSamplings_Rain_Sum(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)

        ' Passes a sensor alias and time range to the rain-sum procedure. Whatever total it
        ' computes arrives as rows in the returned table, not as a scalar return value.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblSamplings_Rain_Sum"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                dts.Tables("usp_tblSamplings_Rain_Sum").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "usp_tblSamplings_Rain_Sum")

            ' On success the caller's variable is replaced by this new table; on failure it is not
            ' assigned at all.
            tblSensors = dts.Tables("usp_tblSamplings_Rain_Sum")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function


    'tblFRC_DateTime_TextBoxsWD
    Public Function tblFRC_DateTime_TextBoxsWD_NoQulity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        ' FRC-table counterpart of tblsamplings_DateTime_TextBoxsWD_NoQulity, with the same
        ' parameters and the same result table name.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRC_DateTime_TextBoxsWD_NoQulity"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            Cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            Cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                dts.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = dts.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch exp As Exception
            Return 3
        End Try
        Return 0
    End Function

    'tblFRC_DateTime_Monthly
    Public Function tblFRCs_DateTime_Monthly(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal MonthNum As String, ByVal Year As String)
        ' Selects by month and year instead of a time range. Both arrive as Strings, so a value
        ' such as "3" or "03" reaches the procedure exactly as given, and turning it into a number
        ' is left to the server.
        Dim adpt As New SqlDataAdapter
        Dim Cnn As New SqlConnection
        'Open the database connection
        Cnn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dts As New DataSet
        Dim Cmd As New SqlCommand
        'Get command fundamentals
        Cmd.Connection = Cnn
        Cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = Cmd
        Try
            Cmd.CommandText = "usp_tblFRCs_DateTime_Monthly"

            'parameters

            'Set parameters
            Cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Cmd.Parameters.AddWithValue("@SenAliasName", senaliasname)
            Cmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            ' The SQL name here is @year in lower case, unlike the capitalised names used
            ' elsewhere in this file; the procedure receives whatever name is written here.
            Cmd.Parameters.AddWithValue("@year", Year)

            Try
                dts.Tables("tblFRCs_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try

            adpt.Fill(dts, "tblFRCs_DateTime_Monthly")
            tblSensors = dts.Tables("tblFRCs_DateTime_Monthly")
        Catch exp As Exception
            ' A month or year the server cannot convert surfaces here as code 3, with tblSensors
            ' unchanged.
            Return 3
        End Try
        Return 0
    End Function

#End Region

End Class
