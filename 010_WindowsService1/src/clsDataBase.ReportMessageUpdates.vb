' Wraps SQL Server stored procedures that store weather report messages and read station and
' sampling data for them. Every method builds its own connection from
' DatabaseLayer.ConnectionString and a StoredProcedure command, so the methods share no state and
' can be called in any order. The insert and update methods bind a message identifier, station,
' content, time, two switch flags, user name and auto flag, run the procedure with ExecuteNonQuery
' and report the result as a status code instead of throwing. The codes are 0 for success, 2 for
' failure, and, for inserts, 3 when the error text mentions a duplicate. The read methods fill a
' DataTable handed back through a ByRef argument, except one that returns a single scalar value.
Partial Public Class clsDataBase

    ''' <summary>
    ''' Stores one half-hourly METAR row through usp_tblMETARHalfHour_Insert. The connection is
    ''' opened before the Try, so a failure to connect is not turned into a status code and reaches
    ''' the caller as an exception; only errors raised while binding or executing are mapped to 2 or
    ''' 3.
    ''' </summary>
    Public Function tblMETARHalfHour_Insert(ByVal METARID As Long, ByVal FK_StationID As Long, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        ' Each call builds a fresh connection from the shared connection string; ADO.NET pooling
        ' reuses the physical connection when the string is identical, so opening per call stays
        ' cheap.
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        ' With CommandType.StoredProcedure the CommandText is a procedure name and parameters are
        ' bound by name, so the order of the AddWithValue calls does not matter but each name must
        ' match the procedure's declaration.
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblMETARHalfHour_Insert"
            ' The row identifier comes from the caller rather than being generated here, so the
            ' same values can be sent twice; how the procedure treats a repeat decides whether the
            ' duplicate branch below is reached.
            sqlcommand1.Parameters.AddWithValue("@METARsHalfHourID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@METARsHalfHourContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@METARsHalfHourDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            ' The affected row count returned by ExecuteNonQuery is discarded, so a procedure that
            ' completes without inserting anything still yields 0.
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            ' String.Contains is case-sensitive and matches anywhere in the message, so only text
            ' containing the lowercase word duplicate gives 3; a SQL Server key violation reading
            ' 'Cannot insert duplicate key' returns 3, while a timeout or conversion error returns
            ' 2.
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            ' Finally runs before either Return in the Catch and before the Return 0 below, so the
            ' connection is closed on every path that got past Open.
            sqlconnection1.Close()
        End Try
        ' Reached only when ExecuteNonQuery completed without throwing; the Integer literal widens
        ' to the Long return type.
        Return 0
    End Function
    ''' <summary>
    ''' Same flow and status codes as the half-hour insert, against usp_tblSpeci_Insert with
    ''' Speci-prefixed parameter names; the METAR-named arguments carry the special report's values.
    ''' </summary>
    Public Function tblSpeci_Insert(ByVal METARID As Long, ByVal FK_StationID As Long, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblSpeci_Insert"
            sqlcommand1.Parameters.AddWithValue("@SpeciID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@SpeciContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@SpeciDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            ' Same case-sensitive test as the half-hour insert: 3 for a message containing
            ' duplicate, 2 for every other error raised after the connection opened.
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Stores a MinMax report through usp_tblMinMax_Insert, with the same connect-outside-Try
    ''' behaviour and the same 0, 2 or 3 result as the other inserts.
    ''' </summary>
    Public Function tblMinMax_Insert(ByVal METARID As Long, ByVal FK_StationID As Long, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblMinMax_Insert"
            sqlcommand1.Parameters.AddWithValue("@MinMaxID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@MinMaxContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@MinMaxDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same insert pattern for usp_tblClimat_Insert, but FK_StationID is a String here rather than
    ''' a Long; AddWithValue infers the SQL type from the .NET value, so the station is sent as a
    ''' string parameter and any conversion happens on the server side.
    ''' </summary>
    Public Function tblClimat_Insert(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblClimat_Insert"
            sqlcommand1.Parameters.AddWithValue("@ClimatID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@ClimatContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@ClimatDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Updates a CLIMAT row through usp_tblClimat_Update. Unlike the inserts, every exception after
    ''' Open, duplicate or not, returns 2, so callers cannot tell a key conflict from other failures
    ''' here.
    ''' </summary>
    Public Function tblClimat_Update(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblClimat_Update"
            sqlcommand1.Parameters.AddWithValue("@ClimatID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@ClimatContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@ClimatDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            ' As with the inserts, a run that matches no row still completes normally and returns
            ' 0 because the row count is ignored.
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Half-hour METAR update; its parameter names use the METARHalfHour prefix while the insert
    ''' uses METARsHalfHour, so each set must keep matching its own procedure if either procedure is
    ''' changed.
    ''' </summary>
    Public Function tblMETARHalfHour_Update(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblMETARHalfHour_Update"
            sqlcommand1.Parameters.AddWithValue("@METARHalfHourID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@METARHalfHourContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@METARHalfHourDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Special report update with the same contract as the other updates: station passed as a
    ''' string, 0 on success, 2 on any error after connecting.
    ''' </summary>
    Public Function tblSpeci_Update(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblSpeci_Update"
            sqlcommand1.Parameters.AddWithValue("@SpeciID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@SpeciContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@SpeciDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Calls usp_tblMetars_Update_Station with Metar-named parameters and follows the same 0 or 2
    ''' result as the other updates; a connection failure still throws to the caller.
    ''' </summary>
    Public Function tblMetars_Update(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblMetars_Update_Station"
            sqlcommand1.Parameters.AddWithValue("@MetarID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@MetarContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@MetarDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    Public Function tblSynops_Update(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal errorcontent As String) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblSynops_Update_Station"
            sqlcommand1.Parameters.AddWithValue("@SynopID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@SynopContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@SynopDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.Parameters.AddWithValue("@ErrorContent", errorcontent)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Buoy update through usp_tblBouys_Update; the Bouy spelling in the procedure and parameter
    ''' names must be kept as written to match what the database declares.
    ''' </summary>
    Public Function tblBouy_Update(ByVal METARID As Long, ByVal FK_StationID As String, ByVal METARContent As String, ByVal METARDateTime As DateTime, ByVal IsSendingToSwitch As Boolean, ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean) As Long
        Dim dataadapter1 As New SqlClient.SqlDataAdapter
        Dim dataset1 As New DataSet
        Dim sqlconnection1 As New SqlClient.SqlConnection
        sqlconnection1.ConnectionString = DatabaseLayer.ConnectionString
        sqlconnection1.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = sqlconnection1
        sqlcommand1.CommandType = CommandType.StoredProcedure
        dataadapter1.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblBouys_Update"
            sqlcommand1.Parameters.AddWithValue("@BouyID", METARID)
            sqlcommand1.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            sqlcommand1.Parameters.AddWithValue("@BouyContent", METARContent)
            sqlcommand1.Parameters.AddWithValue("@BouyDateTime", METARDateTime)
            sqlcommand1.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            sqlcommand1.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            sqlcommand1.Parameters.AddWithValue("@UserName", Username)
            sqlcommand1.Parameters.AddWithValue("@Auto", Auto)
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            sqlconnection1.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Looks up station type rows for a WMO code. Open is never called: SqlDataAdapter.Fill opens a
    ''' closed connection itself and restores it to closed when done, even on error, so no Finally
    ''' is needed here. The data reaches the caller only through tblSensors; the return value is
    ''' just 0 or 2.
    ''' </summary>
    Public Function GetStationType(ByRef tblSensors As DataTable, ByVal WMOCode As String) As Long
        Dim ad As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = cn
        sqlcommand1.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_GetStationTypeByWMOCode"
            sqlcommand1.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ' The DataSet was created a few lines above, so this table does not exist yet, the
                ' lookup yields Nothing and the empty Catch absorbs the resulting exception; the
                ' step would only matter if the DataSet were reused across calls.
                ds.Tables("usp_GetStationType").Clear()
            Catch ex As Exception
            End Try
            ad.Fill(ds, "usp_GetStationType")
            ' Assigned only after Fill succeeds, so on an error the caller's table is left as it
            ' was. With no matching rows Fill still creates the table with its columns and zero
            ' rows, and the method returns 0.
            tblSensors = ds.Tables("usp_GetStationType")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns one number for a WMO code and sensor name from usp_GetWinds. There is no Catch, so
    ''' connection and query errors propagate to the caller; the Finally still closes the connection
    ''' once Open has succeeded.
    ''' </summary>
    Public Function GetWinds(ByVal WMOCode As String, ByVal SenName As String) As Double
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString
        cn.Open()
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = cn
        sqlcommand1.CommandType = CommandType.StoredProcedure
        sqlcommand1.CommandText = "usp_GetWinds"
        sqlcommand1.Parameters.AddWithValue("@WMOCode", WMOCode)
        sqlcommand1.Parameters.AddWithValue("@SenName", SenName)
        Try
            ' ExecuteScalar takes the first column of the first row. With no rows it yields
            ' Nothing and CDbl(Nothing) gives 0, while a database NULL arrives as DBNull and makes
            ' CDbl throw InvalidCastException; a stored 12.5 comes back as 12.5.
            Return CDbl(sqlcommand1.ExecuteScalar())
        Finally
            cn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills tblSensors with the rows usp_tblSampling_GetValue4WindDirection returns for a WMO code
    ''' and two sample times. There is no As clause, so the function returns an Object holding the
    ''' Integer 0 or 2, and callers compare against that boxed value.
    ''' </summary>
    Public Function GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        Dim ad As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim sqlcommand1 As New SqlClient.SqlCommand
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString
        sqlcommand1.Connection = cn
        sqlcommand1.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblSampling_GetValue4WindDirection"
            sqlcommand1.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Both bounds are passed as strings, so their text must be in a format the server can
            ' convert to its date type; whether each bound is inclusive is decided inside the
            ' procedure.
            sqlcommand1.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            sqlcommand1.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)
            Try
                ds.Tables("tblSampling_GetValue4WindDirection").Clear()
            Catch ex As Exception
            End Try
            ad.Fill(ds, "tblSampling_GetValue4WindDirection")
            tblSensors = ds.Tables("tblSampling_GetValue4WindDirection")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Reads the rows usp_tblSamplings_ImportantParameters_Max returns for one station, sensor
    ''' alias and time window into tblSensors. Unlike GetStationType, a failure returns 3 rather
    ''' than 2, and the untyped return hands the caller an Object.
    ''' </summary>
    Public Function tblSamplings_ImportantParameters_Max(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim ad As New SqlClient.SqlDataAdapter
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = cn
        sqlcommand1.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblSamplings_ImportantParameters_Max"
            sqlcommand1.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlcommand1.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            sqlcommand1.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlcommand1.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("tblSamplings_ImportantParameters_Max").Clear()
            Catch ex As Exception
            End Try
            ad.Fill(ds, "tblSamplings_ImportantParameters_Max")
            tblSensors = ds.Tables("tblSamplings_ImportantParameters_Max")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same shape as the Max reader, calling usp_tblSamplings_Pressure_1_2_3 with the same four
    ''' inputs and also returning 3 on failure, 0 on success.
    ''' </summary>
    Public Function tblSamplings_Pressure_1_2_3(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim ad As New SqlClient.SqlDataAdapter
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = cn
        sqlcommand1.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblSamplings_Pressure_1_2_3"
            sqlcommand1.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlcommand1.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            sqlcommand1.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            sqlcommand1.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ' The DataSet is local to this call, so reusing the Max reader's table name here
                ' cannot mix results with that method's calls.
                ds.Tables("tblSamplings_ImportantParameters_Max").Clear()
            Catch ex As Exception
            End Try
            ad.Fill(ds, "tblSamplings_ImportantParameters_Max")
            tblSensors = ds.Tables("tblSamplings_ImportantParameters_Max")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function
    Public Function tblFRC_Pressure_1_2_3(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim ad As New SqlClient.SqlDataAdapter
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim sqlcommand1 As New SqlClient.SqlCommand
        sqlcommand1.Connection = cn
        sqlcommand1.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = sqlcommand1
        Try
            sqlcommand1.CommandText = "usp_tblFRC_Pressure_1_2_3"
            sqlcommand1.Parameters.AddWithValue("@WMOCode", WMOCode)
            sqlcommand1.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            sqlcommand1.Parameters.AddWithValue("@dt1", StartDateTime)
            sqlcommand1.Parameters.AddWithValue("@dt2", EndDateTime)
            Try
                ds.Tables("tblFRC_Pressure_1_2_3").Clear()
            Catch ex As Exception
            End Try
            ad.Fill(ds, "tblFRC_Pressure_1_2_3")
            tblSensors = ds.Tables("tblFRC_Pressure_1_2_3")
        Catch ex As Exception
            ' Any error from Fill, such as a date string the server cannot convert, ends here as 3
            ' with the caller's tblSensors left unchanged.
            Return 3
        End Try
        Return 0
    End Function

End Class
