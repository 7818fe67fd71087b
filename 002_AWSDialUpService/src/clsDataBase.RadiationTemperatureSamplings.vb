Partial Public Class clsDataBase

#Region "Samplings"
    ''' <summary>
    ''' Fetches samplings for one station between two times into tblSensors. No return type is
    ''' declared, so the result comes back boxed as Object: 0 on success, 3 on failure. The
    ''' exception message then goes to WriteLog and tblSensors keeps whatever the caller passed in.
    ''' </summary>
    Public Function tblSamplings_DateTime_TextBoxs(ByRef tblSensors As DataTable, _
                                                   ByVal WMOCode As String, _
                                                   ByVal StartDateTime As String, _
                                                   ByVal EndDateTime As String)
        ' Every object here is a local built fresh on each call, so no adapter, DataSet or
        ' connection state carries over between calls.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        ' A timeout of 0 makes the command wait with no limit. The other fetches keep the default
        ' of 30 seconds, so only this one and the pivot report can run past that.
        cmdFetch.CommandTimeout = 0
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblSamplings_DateTime_TextBoxs" 'store procedure

            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            ' Both bounds are strings, so AddWithValue sends them as nvarchar and SQL Server
            ' converts them to dates under its own language and date-format settings. Keep the
            ' text in a form the server reads the same way every time.
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter

            Try
                dsData.Tables("tblSamplings_DateTime_TextBoxs").Clear() 'table in dataset
            Catch ex As Exception

            End Try

            ' Fill opens the closed connection itself and closes it again when done, which is why
            ' there is no Open call.
            dtAdapt.Fill(dsData, "tblSamplings_DateTime_TextBoxs") 'sql adapter
            ' A result set with no rows still gives a table, just an empty one. If the procedure
            ' returns no result set at all, no table of this name exists, tblSensors becomes
            ' Nothing and the result is still 0.
            tblSensors = dsData.Tables("tblSamplings_DateTime_TextBoxs") 'table in dataset

        Catch ex As Exception
            WriteLog("tblSamplings_DateTime_TextBoxs DB =" & ex.Message)
            Return 3
        End Try

        Return 0

    End Function

    '##############################################
    Public Function tblSamplings_DateTime_TextBoxsWD(ByRef tblSensors As DataTable, _
                                                ByVal WMOCode As String, ByVal senaliasname As String, _
                                                     ByVal StartDateTime As String, _
                                                     ByVal EndDateTime As String)
        ' Same fetch as above, narrowed to one sensor alias. Returns 0 on success and 3 on any
        ' exception. The exception detail is not kept, and tblSensors is left as the caller passed
        ' it when 3 comes back.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        ' No CommandTimeout is set here, so the 30-second default applies and a slow range ends in
        ' 3.
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblSamplings_DateTime_TextBoxswd" 'store procedure

            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            ' Stored procedure parameters are matched by name, so each name must match the
            ' procedure's declaration exactly; order does not matter.
            cmdFetch.Parameters.AddWithValue("@SenAliasName", senaliasname) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter

            Try
                dsData.Tables("tblSamplings_DateTime_TextBoxsWD").Clear() 'table in dataset
            Catch ex As Exception

            End Try

            dtAdapt.Fill(dsData, "tblSamplings_DateTime_TextBoxsWD") 'sql adapter
            tblSensors = dsData.Tables("tblSamplings_DateTime_TextBoxsWD") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function
    '######################################

    Public Function usp_tblSamplings_Lambrecht_WaterLevel(ByRef tblSensors As DataTable, _
                                        ByVal sampleDate As DateTime)
        ' Water-level samplings for one day, with the same 0/3 result. sampleDate is a DateTime,
        ' so AddWithValue sends a datetime parameter and no text-to-date conversion happens on the
        ' server.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch
        Try
            cmdFetch.CommandText = "usp_tblSamplings_Lambrecht_WaterLevel" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@sampleDate", sampleDate) 'sql parameter

            Try
                dsData.Tables("usp_tblSamplings_Lambrecht_WaterLevel").Clear() 'table in dataset
            Catch ex As Exception

            End Try

            dtAdapt.Fill(dsData, "usp_tblSamplings_Lambrecht_WaterLevel") 'sql adapter
            tblSensors = dsData.Tables("usp_tblSamplings_Lambrecht_WaterLevel") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

    ' #####################  ####################
    'rad avg update cr1000
    Public Function usp_tblFRC_RadMean(ByRef tblSensors As DataTable, _
                                                  ByVal WMOCode As String, ByVal senaliasname As String, _
                                                  ByVal StartDateTime As String, _
                                                  ByVal EndDateTime As String)
        ' Radiation means for one station and sensor alias over a string date range. Returns 0 or
        ' 3 as the fetches above do.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_RadMean" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@SenAliasName", senaliasname) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter

            Try
                dsData.Tables("tblFRC_RadMean").Clear() 'table in dataset
            Catch ex As Exception

            End Try

            dtAdapt.Fill(dsData, "tblFRC_RadMean") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_RadMean") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

    '__________________ Radiation quality with quality update 2015-11-20 __________________
    Public Function usp_tblFRC_RadMean_whitQuality(ByRef tblSensors As DataTable, _
                                                 ByVal WMOCode As String, ByVal senaliasname As String, _
                                                 ByVal StartDateTime As String, _
                                                 ByVal EndDateTime As String)
        ' Same inputs and table name as usp_tblFRC_RadMean, but calls
        ' usp_tblFRC_RadMean_whitQuality; the procedure name must be kept spelled as it stands.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_RadMean_whitQuality" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@SenAliasName", senaliasname) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter

            Try
                dsData.Tables("tblFRC_RadMean").Clear() 'table in dataset
            Catch ex As Exception

            End Try

            ' The name only becomes the TableName of the returned table. Each call builds its own
            ' DataSet, so sharing this name with usp_tblFRC_RadMean never makes the two calls
            ' share a table.
            dtAdapt.Fill(dsData, "tblFRC_RadMean") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_RadMean") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

    '###########################################
    Public Function usp_tblSamplings_RadMean(ByRef tblSensors As DataTable, _
                                             ByVal WMOCode As String, ByVal senaliasname As String, _
                                             ByVal StartDateTime As String, _
                                             ByVal EndDateTime As String)
        ' Radiation means taken from samplings rather than the FRC procedure; inputs and the 0/3
        ' result match usp_tblFRC_RadMean.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblSamplings_RadMean" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@SenAliasName", senaliasname) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter

            Try
                dsData.Tables("tblSamplings").Clear() 'table in dataset
            Catch ex As Exception

            End Try

            dtAdapt.Fill(dsData, "tblSamplings") 'sql adapter
            tblSensors = dsData.Tables("tblSamplings") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function
    '___________________________________________

    Public Function usp_tblSampling_WindSpeedMax_datetime(ByRef tblSensors As DataTable, _
                           ByVal WMOCode As String, _
                           ByVal StartDateTime As String, _
                           ByVal EndDateTime As String)
        ' Maximum wind speed for one station over a string date range, without a sensor alias.
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch
        Try
            cmdFetch.CommandText = "usp_tblSampling_WindSpeedMax_datetime" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            ' This procedure names its bounds @DateTimestart and @DateTimeend, not @StartDateTime
            ' and @EndDateTime. Renaming either side alone makes the call fail and return 3.
            cmdFetch.Parameters.AddWithValue("@DateTimestart", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@DateTimeend", EndDateTime) 'sql parameter
            Try
                dsData.Tables("usp_tblSampling_WindSpeedMax_datetime").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "usp_tblSampling_WindSpeedMax_datetime") 'sql adapter
            tblSensors = dsData.Tables("usp_tblSampling_WindSpeedMax_datetime") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

#End Region

#Region "Report"

    ''' <summary>
    ''' Pivoted per-sensor report for one station and date range; 0 on success, 3 on failure, with
    ''' no logging.
    ''' </summary>
    Public Function usp_Report_By_Sensor_with_Pivot_Datetime_FRC(ByRef tblSensors As DataTable, _
                                                        ByVal WMOCode As String, _
                                                        ByVal StartDateTime As String, _
                                                        ByVal EndDateTime As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        ' No time limit, as in the first sampling fetch, since a pivot over a wide range can take
        ' longer than the default.
        cmdFetch.CommandTimeout = 0
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_Report_By_Sensor_with_Pivot_Datetime_FRC" 'store procedure
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter
            Try
                dsData.Tables("usp_Report_By_Sensor_with_Pivot_Datetime_FRC").Clear() 'table in dataset
            Catch ex As Exception
            End Try
            ' If the procedure returns more than one result set, Fill stores the extra ones as
            ' further tables named with a numeric suffix. Only the first reaches tblSensors.
            dtAdapt.Fill(dsData, "usp_Report_By_Sensor_with_Pivot_Datetime_FRC") 'sql adapter
            tblSensors = dsData.Tables("usp_Report_By_Sensor_with_Pivot_Datetime_FRC") 'table in dataset
        Catch ex As Exception
            GoTo err_
        End Try
        Return 0

err_:
        Return 3
    End Function

#End Region

#Region "UpperAir"
    ''' <summary>
    ''' Radiation samplings for one station. Unlike the other range fetches, both bounds are
    ''' DateTime values.
    ''' </summary>
    Public Function usp_tblsampling_Radiation(ByRef tblSensors As DataTable, _
                                   ByVal WMOCode As String, _
                                   ByVal StartDateTime As DateTime, _
                                   ByVal EndDateTime As DateTime)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch
        Try
            cmdFetch.CommandText = "usp_tblsampling_Radiation" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            ' DateTime values go out as SQL datetime, whose range starts in 1753. A
            ' DateTime.MinValue or any unset date fails on execution and comes back as 3.
            cmdFetch.Parameters.AddWithValue("@StartDateTime", StartDateTime) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@EndDateTime", EndDateTime) 'sql parameter
            Try
                dsData.Tables("usp_tblsampling_Radiation").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "usp_tblsampling_Radiation") 'sql adapter
            tblSensors = dsData.Tables("usp_tblsampling_Radiation") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function
#End Region

#Region "Sampling Temp"
    ''' <summary>
    ''' Minimum temperature from samplings for one station and date; the date is a string converted
    ''' by the server.
    ''' </summary>
    Public Function tblSampling_GetMinTemp(ByRef tblSensors As DataTable, _
                                                  ByVal WMOCode As String, _
                                                  ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblSampling_GetMinTemp" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@SampleDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblSampling_GetMinTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "tblSampling_GetMinTemp") 'sql adapter
            tblSensors = dsData.Tables("tblSampling_GetMinTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

#End Region

#Region "FRC"
    Public Function tblFRC_GetMinTemp(ByRef tblSensors As DataTable, _
                                               ByVal WMOCode As String, _
                                               ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_GetMinTemp" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@SampleDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblFRC_GetMinTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "tblFRC_GetMinTemp") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_GetMinTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

    Public Function tblFRC_GetMaxTemp(ByRef tblSensors As DataTable, _
                                                  ByVal WMOCode As String, _
                                                  ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_GetMaxTemp" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@FRCDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblFRC_GetMaxTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "tblFRC_GetMaxTemp") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_GetMaxTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

#Region "getMin No Quality"
    Public Function tblFRC_GetMinTemp_Nouality(ByRef tblSensors As DataTable, _
                                      ByVal WMOCode As String, _
                                      ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_GetMinTemp_Nouality" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@FRCDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblFRC_GetMinTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "tblFRC_GetMinTemp") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_GetMinTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

    ''' <summary>
    ''' Same call shape as tblFRC_GetMinTemp_Nouality against the _sonati procedure; 0 or 3 as
    ''' elsewhere.
    ''' </summary>
    Public Function usp_tblFRC_GetMinTemp_Nouality_sonati(ByRef tblSensors As DataTable, _
                                     ByVal WMOCode As String, _
                                     ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_GetMinTemp_Nouality_sonati" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@FRCDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblFRC_GetMinTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "tblFRC_GetMinTemp") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_GetMinTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function
    '#########################################################
    Public Function usp_tblFRC_GetmaxTemp_Nouality_sonati(ByRef tblSensors As DataTable, _
                                     ByVal WMOCode As String, _
                                     ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_GetmaxTemp_Nouality_sonati" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@FRCDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblFRC_GetMinTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            ' The table is named tblFRC_GetMinTemp, the same as the min fetches. The caller gets
            ' the table by reference, so only code that reads TableName sees this name.
            dtAdapt.Fill(dsData, "tblFRC_GetMinTemp") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_GetMinTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function

#End Region
#Region "getMax No Quality"

    Public Function tblFRC_GetMaxTemp_Nouality(ByRef tblSensors As DataTable, _
                                          ByVal WMOCode As String, _
                                          ByVal SampleDate As String)
        Dim dtAdapt As New SqlClient.SqlDataAdapter
        Dim dsData As New DataSet
        Dim cmdFetch As New SqlClient.SqlCommand
        Dim mainConn As New SqlClient.SqlConnection
        mainConn.ConnectionString = DatabaseLayer.ConnectionString
        cmdFetch.Connection = mainConn
        cmdFetch.CommandType = CommandType.StoredProcedure
        dtAdapt.SelectCommand = cmdFetch

        Try
            cmdFetch.CommandText = "usp_tblFRC_GetMaxTemp_Nouality" 'store procedure
            '@ Feedback : Uses the AddWithValue method to infer the data type from the value that you pass in. 
            cmdFetch.Parameters.AddWithValue("@WMOCode", WMOCode) 'sql parameter
            cmdFetch.Parameters.AddWithValue("@FRCDate", SampleDate) 'sql parameter
            Try
                dsData.Tables("tblFRC_GetMaxTemp").Clear() 'table in dataset
            Catch ex As Exception

            End Try
            dtAdapt.Fill(dsData, "tblFRC_GetMaxTemp") 'sql adapter
            tblSensors = dsData.Tables("tblFRC_GetMaxTemp") 'table in dataset

        Catch ex As Exception
            GoTo err_
        End Try

        Return 0

err_:
        Return 3

    End Function
#End Region


#End Region

End Class
