' Wraps SQL Server stored procedures for stations, sensor samplings, user groups and SYNOP, buoy
' and METAR messages. Read methods fill a new DataSet through a SqlDataAdapter and hand the
' resulting DataTable back through a ByRef parameter, while write methods call ExecuteNonQuery or
' ExecuteScalar. Each call builds its own connection, command and adapter, so the only shared
' inputs are the connection strings from DatabaseLayer.ConnectionString and m_Connection. Failure
' is reported differently per method: numeric codes (0 success, 2 or 3 failure), a Boolean, a
' silent return, or a propagated exception.
Imports System.Data.SqlClient


Partial Public Class clsDataBase

#Region "Variables"
#End Region


    ''' <summary>
    ''' Runs usp_tblSampling_GetmaxTemp for one station code and sample date and returns the rows
    ''' through tblSensors. With no declared return type the result is an Object holding 0 on
    ''' success or 3 if any step inside the Try throws; on failure tblSensors keeps whatever the
    ''' caller passed in.
    ''' </summary>
    Public Function tblSampling_GetMaxTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)

        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim DBConn As New SqlConnection
        ' The connection is never opened here: SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again after reading, so the adapter manages the connection's open
        ' lifetime.
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = DBConn

        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblSampling_GetmaxTemp"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' SampleDate is a string, so AddWithValue sends it as text and the procedure has to
            ' accept or convert that format; no date check happens on this side.
            cmd.Parameters.AddWithValue("@SampleDate", SampleDate)
            Try
                ds.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates a table under this name in the new DataSet, and the next line hands
            ' that same DataTable to the caller; the name string is the only link between the two
            ' lines, so both must change together.
            datadapter.Fill(ds, "tblSampling_GetMinTemp")
            tblSensors = ds.Tables("tblSampling_GetMinTemp")

        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Fetches usp_tbldaily_AirTemperature_MaxAVG_Month rows for a station, month and year, all
    ''' passed as strings. Same contract as tblSampling_GetMaxTemp: 0 with the table filled, or 3
    ''' with tblSensors unchanged.
    ''' </summary>
    Public Function tbldaily_AirTemperature_MaxAVG_Month(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal MonthNum As String, ByVal Year As String)

        Dim datadapter As New SqlDataAdapter
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tbldaily_AirTemperature_MaxAVG_Month"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@MonthNum", MonthNum)
            cmd.Parameters.AddWithValue("@year", Year)
            Try
                ds.Tables("tbldaily_AirTemperature_MaxAVG_Month").Clear()
            Catch ex As Exception
            End Try
            datadapter.Fill(ds, "tbldaily_AirTemperature_MaxAVG_Month")
            tblSensors = ds.Tables("tbldaily_AirTemperature_MaxAVG_Month")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Returns the yearly report rows for one station and one sensor. YearNum is an Integer, so
    ''' AddWithValue sends it as an int parameter rather than as text like the string arguments of
    ''' the neighbouring methods.
    ''' </summary>
    Public Function tblSamplings_YearReport(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SensorTypeName As String, ByVal YearNum As Integer)

        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblSamplings_YearReport"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The SensorTypeName argument is bound under the name @SenAliasName; renaming either
            ' side must keep this pairing.
            cmd.Parameters.AddWithValue("@SenAliasName", SensorTypeName)
            cmd.Parameters.AddWithValue("@YearNum", YearNum)
            Try
                ds.Tables("tblSamplings_YearReport").Clear()
            Catch ex As Exception
            End Try
            datadapter.Fill(ds, "tblSamplings_YearReport")
            tblSensors = ds.Tables("tblSamplings_YearReport")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function


    ''' <summary>
    ''' Queries usp_tblSamplings_ComputingSensors for one station, a time window given as two
    ''' strings, and an alias name, returning 0 with the table filled or 3 on any exception.
    ''' </summary>
    Public Function tblSamplings_computingSensor(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, ByVal aliasname As String)

        Dim datadapter As New SqlDataAdapter
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblSamplings_ComputingSensors"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Both ends of the window are strings, so their format must be one the procedure can
            ' convert; nothing here parses or orders them.
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            cmd.Parameters.AddWithValue("@aliasname", aliasname)
            Try
                ds.Tables("tblSamplings_computingSensor").Clear()
            Catch ex As Exception
            End Try
            datadapter.Fill(ds, "tblSamplings_computingSensor")
            tblSensors = ds.Tables("tblSamplings_computingSensor")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function


    '03/10/2014
    Public Function tblFRC_ComputingSensors(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, ByVal aliasname As String)

        ' Same request shape as tblSamplings_computingSensor (station, string start and end,
        ' alias), sent to usp_tblFRC_ComputingSensors, with the same 0 or 3 result.
        Dim datadapter As New SqlDataAdapter
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblFRC_ComputingSensors"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            cmd.Parameters.AddWithValue("@aliasname", aliasname)
            Try
                ds.Tables("tblFRC_ComputingSensors").Clear()
            Catch ex As Exception
            End Try
            datadapter.Fill(ds, "tblFRC_ComputingSensors")
            tblSensors = ds.Tables("tblFRC_ComputingSensors")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Loads the group row for GroupID into tblGroup using m_Connection's connection string. The
    ''' Catch is empty and the Sub returns nothing, so a failed query ends quietly with tblGroup
    ''' left as the caller passed it.
    ''' </summary>
    Public Sub GetGroupInfo(ByRef tblGroup As DataTable, ByVal GroupID As Long)
        Dim cmd1 As New SqlCommand
        Dim Conn As New SqlConnection
        Dim dtAdp As New SqlDataAdapter
        Dim ds As New DataSet
        Conn.ConnectionString = m_Connection.ConnectionString
        cmd1.Connection = Conn
        cmd1.CommandType = CommandType.StoredProcedure
        dtAdp.SelectCommand = cmd1
        Try
            Try
                ds.Tables("usp_tblGroup_SelectRow").Clear()
            Catch ex As Exception
            End Try
            cmd1.CommandText = "usp_tblGroup_SelectRow"
            cmd1.Parameters.AddWithValue("@GroupID", GroupID)
            dtAdp.Fill(ds, "usp_tblGroup_SelectRow")
            tblGroup = ds.Tables("usp_tblGroup_SelectRow")
        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''retrieve data from group table using groupID
    Public Sub GetInfoGroupByGroupID(ByVal GroupID As Long, ByRef tblGroup As DataTable)
        Dim cmd As New SqlCommand
        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim DBConn As New SqlConnection

        DBConn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try
            ds.Tables("tblGroup").Clear()
        Catch ex As Exception
        End Try
        cmd.CommandText = "usp_GetInfoGroupByGroupID"
        cmd.Parameters.AddWithValue("@GroupID", GroupID)

        ' Fill has no handler around it, so connection or procedure errors propagate to the
        ' caller; on success tblGroup receives the table even when it holds zero rows.
        datadapter.Fill(ds, "tblGroup")
        tblGroup = ds.Tables("tblGroup")
    End Sub

    ''' <summary>
    ''' Returns True when usp_ISUserExist yields at least one row for the user name and group. The
    ''' connection is opened before any Try, so a failure to open propagates directly to the caller.
    ''' </summary>
    Public Function ISUserExist(ByVal UserName As String, ByVal GroupID As Long) As Boolean
        Dim cmd As New SqlCommand
        Dim cn As New SqlConnection
        cn.ConnectionString = m_Connection.ConnectionString
        cn.Open()
        cmd.Connection = cn

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_ISUserExist"
        cmd.Parameters.AddWithValue("@GroupID", GroupID)
        cmd.Parameters.AddWithValue("@UserName", UserName)
        Dim dr As SqlDataReader
        Try
            ' If ExecuteReader throws, the connection is closed before rethrowing so it is not
            ' left open; past this point the Finally below closes both the reader and the
            ' connection.
            dr = cmd.ExecuteReader
        Catch
            cn.Close()
            Throw
        End Try
        Try
            ' Only whether the result has rows matters: Read advances to the first row but no
            ' column is inspected, so one or many matching rows give the same True.
            If dr.HasRows = True Then
                dr.Read()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' An error while testing the reader is reported as False, the same answer as when no
            ' such user exists.
            Return False
        Finally
            ' Finally runs after either Return, so the reader and connection are closed on every
            ' path through this block.
            dr.Close()
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns every row of usp_tblStations_SelectAll through tblSensors. The failure code here is
    ''' 2, not the 3 used by the sampling queries, so callers must compare against the right value.
    ''' </summary>
    Public Function tblStations_SelectAll(ByRef tblSensors As DataTable)

        Dim datadapter As New SqlDataAdapter
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblStations_SelectAll"
            Try
                ds.Tables("usp_tblStations_SelectAll").Clear()
            Catch ex As Exception
            End Try
            datadapter.Fill(ds, "usp_tblStations_SelectAll")
            tblSensors = ds.Tables("usp_tblStations_SelectAll")
        Catch ex As Exception
            Return 2
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Fills tblSensors from usp_tblJoinSensorType_LoggerModule_SensorValue for one sensor name.
    ''' The Single result is 2 after an exception; on success the function reaches End Function
    ''' without a Return and yields the Single default 0, so the data itself travels only through
    ''' tblSensors.
    ''' </summary>
    Public Function GetSensorValue(ByRef tblSensors As DataTable, ByVal SenName As String) As Single

        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        ' Because the connection is opened explicitly, Fill leaves it open after reading (it only
        ' closes connections it opened itself), so the Close calls on both the failure and success
        ' paths are what release it.
        DBConn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SensorValue"
            cmd.Parameters.AddWithValue("@SenName", SenName)
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SensorValue").Clear()
            Catch ex As Exception
            End Try
            datadapter.Fill(ds, "tblJoinSensorType_LoggerModule_SensorValue")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SensorValue")
        Catch ex As Exception
            ' Closed here because this Return skips the Close on the success path below.
            DBConn.Close()
            Return 2
        End Try
        DBConn.Close()

    End Function

    ''' <summary>
    ''' Returns 0 on success and 2 on failure.
    ''' </summary>
    Public Function tblStations_SelectRowByWMOCode(ByRef tblSensors As DataTable, ByVal WMOCode As String)

        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblStations_SelectRowByWMOCode"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("tblStations_SelectRowByWMOCode").Clear()
            Catch ex As Exception
            End Try
            ' If Fill throws, the assignment below is skipped and tblSensors keeps the caller's
            ' value.
            datadapter.Fill(ds, "tblStations_SelectRowByWMOCode")
            tblSensors = ds.Tables("tblStations_SelectRowByWMOCode")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''Update tblgroup
    Public Sub UpdatetblGroup(ByVal tblGroup As DataTable)
        Dim cmd As New SqlCommand
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblGroup_Update"

        ' Only the first row of tblGroup is read; further rows are ignored, and an empty table
        ' makes Rows(0) throw before any connection is opened.
        cmd.Parameters.AddWithValue("@GroupName", tblGroup.Rows(0).Item("GroupName"))
        cmd.Parameters.AddWithValue("@GroupWelcomeMessage", tblGroup.Rows(0).Item("GroupWelcomeMessage"))
        cmd.Parameters.AddWithValue("@GroupRights", tblGroup.Rows(0).Item("GroupRights"))
        ' With CommandType.StoredProcedure, SqlClient binds parameters by name, so the order they
        ' are added in need not match the procedure's declaration.
        cmd.Parameters.AddWithValue("@GroupID", tblGroup.Rows(0).Item("GroupID"))

        ' A failed update reaches the caller as an exception.
        DBConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    '''   Note(Name ) : Insert inside tblGroup
    ''' </summary>
    ''' <param name="tblGroup"></param>
    ''' <returns>Return "@ID"</returns>
    ''' <remarks></remarks>
    Public Function usp_tblGroupInsert(ByVal tblGroup As DataTable) As Long
        'add a new group to the table GROUP
        Dim cmd As New SqlCommand
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblGroupInsert"

        ' Name, welcome message and rights come from row 0 only, and no GroupID is sent; the new
        ' id comes back as the scalar result.
        cmd.Parameters.AddWithValue("@GroupName", tblGroup.Rows(0).Item("GroupName"))
        cmd.Parameters.AddWithValue("@GroupWelcomeMessage", tblGroup.Rows(0).Item("GroupWelcomeMessage"))
        cmd.Parameters.AddWithValue("@GroupRights", tblGroup.Rows(0).Item("GroupRights"))

        DBConn.Open()
        Try
            ' ExecuteScalar returns the first column of the first row the procedure selects,
            ' converted with CLng. If execution or the conversion throws, the empty Catch absorbs
            ' it and control reaches End Function, so the caller gets 0; Finally closes the
            ' connection on both paths.
            Return CLng(cmd.ExecuteScalar)
        Catch ex As Exception
        Finally
            DBConn.Close()
        End Try
    End Function
    '''''' Get user info by UserGroup and UserName'''''''''''''''''''''
    Public Function GetInfoUserByGroupIDAndUserName(ByVal lngUserGroupID As Long, ByVal UserName As String, ByRef tblUser As DataTable) As Boolean
        Dim cmd1 As New SqlCommand
        Dim Conn As New SqlConnection
        Dim dtAdp As New SqlDataAdapter
        Dim ds As New DataSet
        Conn.ConnectionString = m_Connection.ConnectionString
        cmd1.Connection = Conn
        cmd1.CommandType = CommandType.StoredProcedure
        dtAdp.SelectCommand = cmd1
        Try
            ds.Tables("tbluser").Clear()
        Catch ex As Exception
        End Try
        cmd1.CommandText = "usp_GetInfoUserByGroupIDAndUserName"
        cmd1.Parameters.AddWithValue("@FK_GroupID", lngUserGroupID)
        cmd1.Parameters.AddWithValue("@UserName", UserName)

        ' Fill has no handler, so database errors reach the caller; tblUser is assigned even when
        ' empty, and the Boolean result is whether it has any row.
        dtAdp.Fill(ds, "tbluser")
        tblUser = ds.Tables("tbluser")
        Return tblUser.Rows.Count > 0
    End Function
#Region "SynopMessages"

    ''' <summary>
    '''   Note(Name ) : Insert inside tblSYNOPMessage
    ''' </summary>
    '''  <param name="SYNOPID">SYNOPID As Long</param>
    '''  <param name="FK_StationID">FK_StationID As Long</param>
    '''  <param name="SYNOPContent">SYNOPContent As String</param>
    '''  <param name="SYNOPDateTime">SYNOPDateTime As DateTime </param>
    '''  <param name="IsSendingToSwitch">IsSendingToSwitch As Boolean: Synop is being sent to Switch</param>
    '''  <param name="HasSentToSwitch">HasSentToSwitch As Boolean: Synop was sent to Switch</param>
    '''  <param name="Username">Username As String</param>
    '''  <param name="Auto">Auto As Boolean</param>
    '''  <param name="ErrorContent">ErrorContent As String</param>
    ''' <returns>0 = adding row in tblSYNOPMessage went OK, else error code</returns>
    ''' <remarks></remarks>
    Public Function tblSYNOPs_Insert(ByVal SYNOPID As Long, _
                                     ByVal FK_StationID As Long, _
                                     ByVal SYNOPContent As String, _
                                     ByVal SYNOPDateTime As DateTime, _
                                     ByVal IsSendingToSwitch As Boolean, _
                                     ByVal HasSentToSwitch As Boolean, _
                                     ByVal Username As String, _
                                     ByVal Auto As Boolean, _
                                     ByVal ErrorContent As String) As Long

        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        ' ExecuteNonQuery needs an open connection, unlike Fill, so it is opened here; this Open
        ' sits outside the Try, so a connection failure propagates as an exception instead of
        ' returning 2.
        DBConn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblSYNOPs_Insert"
            cmd.Parameters.AddWithValue("@SYNOPID", SYNOPID)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            cmd.Parameters.AddWithValue("@SYNOPContent", SYNOPContent)
            cmd.Parameters.AddWithValue("@SYNOPDateTime", SYNOPDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            cmd.Parameters.AddWithValue("@UserName", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            ' On success nothing is returned explicitly: the function reaches End Function and
            ' yields the Long default 0.
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Duplicates are recognised only by the exception text, and String.Contains is an
            ' ordinal, case-sensitive match. A SQL Server key violation reading "Cannot insert
            ' duplicate key ..." returns 3, while any message without the lowercase word returns
            ' 2.
            If ex.Message.Contains("duplicate") = True Then
                Return 3
            End If
            Return 2
        Finally
            ' Finally closes the connection after Return 3 or Return 2 as well, since it runs
            ' before control leaves the function.
            DBConn.Close()
        End Try
    End Function
    '''''''''''''''''''''''''BOUY MESSAGE'''''''''''''''''''''
    ''' <summary>
    '''   Note(Name ) : Insert inside tblBouys
    ''' </summary>
    '''  <param name="SYNOPID">Bouy ID As Long</param>
    '''  <param name="FK_StationID">FK_StationID As Long</param>
    '''  <param name="SYNOPContent">Bouy content As String</param>
    '''  <param name="SYNOPDateTime">Bouy date and time As DateTime </param>
    '''  <param name="IsSendingToSwitch">IsSendingToSwitch As Boolean: message is being sent to Switch</param>
    '''  <param name="HasSentToSwitch">HasSentToSwitch As Boolean: message was sent to Switch</param>
    '''  <param name="Username">Username As String</param>
    '''  <param name="Auto">Auto As Boolean</param>
    ''' <returns>0 = adding row in tblBouys went OK, else error code</returns>
    ''' <remarks></remarks>
    Public Function tblBouy_Insert(ByVal SYNOPID As Long, _
                                     ByVal FK_StationID As Long, _
                                     ByVal SYNOPContent As String, _
                                     ByVal SYNOPDateTime As DateTime, _
                                     ByVal IsSendingToSwitch As Boolean, _
                                     ByVal HasSentToSwitch As Boolean, _
                                     ByVal Username As String, _
                                     ByVal Auto As Boolean) As Long

        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        DBConn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblBouys_Insert"
            ' Same flow as tblSYNOPs_Insert, but the SYNOP-named arguments are bound to the @Bouy
            ' parameters of usp_tblBouys_Insert and no error content is sent.
            cmd.Parameters.AddWithValue("@BouyID", SYNOPID)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            cmd.Parameters.AddWithValue("@BouyContent", SYNOPContent)
            cmd.Parameters.AddWithValue("@BouyDateTime", SYNOPDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            cmd.Parameters.AddWithValue("@UserName", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Same duplicate test as the SYNOP insert: 3 for a message containing lowercase
            ' "duplicate", 2 for any other failure, and the default 0 on success.
            If ex.Message.Contains("duplicate") = True Then
                Return 3
            End If
            Return 2
        Finally
            DBConn.Close()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Stores one METAR message with its station, timestamp, switch-sending flags, user and Auto
    ''' flag through usp_tblMETARs_Insert. Return values follow the other inserts: 0 by reaching the
    ''' end, 3 when the exception message contains "duplicate", 2 otherwise.
    ''' </summary>
    Public Function tblMETARs_Insert(ByVal METARID As Long, _
                                     ByVal FK_StationID As Long, _
                                     ByVal METARContent As String, _
                                     ByVal METARDateTime As DateTime, _
                                     ByVal IsSendingToSwitch As Boolean, _
                                     ByVal HasSentToSwitch As Boolean, _
                                     ByVal Username As String, _
                                     ByVal Auto As Boolean) As Long


        Dim datadapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim DBConn As New SqlConnection
        DBConn.ConnectionString = DatabaseLayer.ConnectionString
        ' Opened before the Try, so a failure to connect throws to the caller instead of producing
        ' a code.
        DBConn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = DBConn
        cmd.CommandType = CommandType.StoredProcedure
        datadapter.SelectCommand = cmd

        Try

            cmd.CommandText = "usp_tblMETARs_Insert"
            cmd.Parameters.AddWithValue("@METARID", METARID)
            cmd.Parameters.AddWithValue("@FK_StationID ", FK_StationID)
            cmd.Parameters.AddWithValue("@METARContent", METARContent)
            cmd.Parameters.AddWithValue("@METARDateTime", METARDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            cmd.Parameters.AddWithValue("@UserName", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            If ex.Message.Contains("duplicate") = True Then
                Return 3
            End If
            Return 2
        Finally
            ' Runs on success and after either error Return, so the connection opened above is
            ' closed on every path past the Try.
            DBConn.Close()
        End Try
    End Function


End Class
