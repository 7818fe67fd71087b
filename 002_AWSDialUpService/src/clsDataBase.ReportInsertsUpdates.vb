' These members of clsDataBase read and write group, user, report, miscellaneous-message, station
' and sampling rows through stored procedures. Every method builds its own SqlConnection and a
' StoredProcedure SqlCommand, binds its arguments by parameter name and runs the command, so no
' connection or command outlives a call. Writers report status as 0 for success, 2 for failure
' and, for some inserts, 3 when the error text contains "duplicate". Readers fill a fresh DataSet
' and hand the table back through a ByRef argument. The group and user methods take their
' connection string from m_Connection, and the rest use DatabaseLayer.ConnectionString.
Imports System.Data.SqlClient
Partial Public Class clsDataBase

#Region "Private m_Connection Property"

#End Region

#Region "07.Updates group information"

    '07.Updates group information
    Public Sub UpdatetblGroup(ByVal tblGroup As DataTable)
        ' Writes the group held in the first row of tblGroup back through usp_tblGroup_Update,
        ' keyed by its GroupID. Nothing is caught here, so a failed open or execute reaches the
        ' caller. The Finally only closes a connection that opened successfully.
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        conn.Open()
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblGroup_Update"
        ' Only Rows(0) is read, and extra rows are ignored. An empty table makes this indexer
        ' throw before the command runs, and a missing column name throws as well.
        cmd.Parameters.AddWithValue("@GroupName", tblGroup.Rows(0)("GroupName"))
        cmd.Parameters.AddWithValue("@GroupWelcomeMessage", tblGroup.Rows(0)("GroupWelcomeMessage"))
        cmd.Parameters.AddWithValue("@GroupRights", tblGroup.Rows(0)("GroupRights"))
        cmd.Parameters.AddWithValue("@GroupID", tblGroup.Rows(0)("GroupID"))
        Try
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Sub

#End Region

#Region "08.Adds group information"

    '08.Adds group information
    Public Function usp_tblGroupInsert(ByVal tblGroup As DataTable) As Long
        ' Inserts the group in the first row of tblGroup and returns what the procedure's first
        ' result cell holds. This is converted to Long and is normally the new group's key.
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        conn.Open()
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblGroupInsert"
        cmd.Parameters.AddWithValue("@GroupName", tblGroup.Rows(0)("GroupName"))
        cmd.Parameters.AddWithValue("@GroupWelcomeMessage", tblGroup.Rows(0)("GroupWelcomeMessage"))
        cmd.Parameters.AddWithValue("@GroupRights", tblGroup.Rows(0)("GroupRights"))
        Try
            ' The scalar is converted to Long inside the Try. A failed execute or an unconvertible
            ' result lands in the empty Catch, and the function then ends with the default Long,
            ' so callers receive 0 in that case.
            Return cmd.ExecuteScalar
        Catch ex As System.Exception
        Finally
            conn.Close()
        End Try
    End Function

#End Region

#Region "GetInfoUserByGroupIDAndUsername"
    Public Function GetInfoUserByGroupIDAndUsername(ByVal lngUserGroupID As Long, ByVal Username As String, ByRef tblUser As DataTable) As Boolean
        ' Returns the user rows for one group and username through tblUser and always reports
        ' True. Any exception from Fill reaches the caller instead of producing False.
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection
        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again when it finishes.
        sda.SelectCommand = cmd
        Try
            ds.Tables("tbluser").Clear()
        Catch ex As Exception

        End Try
        cmd.CommandText = "usp_GetInfoUserByGroupIDAndUsername"
        cmd.Parameters.AddWithValue("@FK_GroupID", lngUserGroupID)
        cmd.Parameters.AddWithValue("@Username", Username)
        ' Fill creates the "tbluser" table inside the new DataSet. The caller then receives that
        ' table, which may have zero rows when nothing matches.
        sda.Fill(ds, "tbluser")
        tblUser = ds.Tables("tbluser")
        Return True
    End Function

#End Region

#Region "tblreports insert"
    ''' <summary>
    ''' Stores one text report and returns a status as a String: "0" on success, "3" when the
    ''' failure message mentions "duplicate", and "2" for any other failure. The integer literals
    ''' are converted to String on return.
    ''' </summary>
    Public Function tblReports_Insert(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent As String, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As String
        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        ' The connection opens before the Try, so a failed open throws to the caller. It does not
        ' turn into a status code.
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd
        ' These "step generate metar" numbered log lines trace progress in order. Step 17 follows
        ' a successful execute, step 18 marks the error branch, and step 19 is written just before
        ' the success return.
        WriteLog("step generate metar 16")
        Try
            cmd.CommandText = "usp_tblReports_Insert"
            ' The station code arrives as text and is converted with CLng inside the Try. For
            ' example, "40754" is sent as 40754, while a non-numeric code raises a conversion
            ' error that is reported as "2".
            cmd.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            cmd.Parameters.AddWithValue("@dt", dt)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            cmd.Parameters.AddWithValue("@ReportContent", ReportContent)
            cmd.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            ' The scalar result is discarded. Only whether the call raised an exception decides
            ' the returned status.
            cmd.ExecuteScalar()
            WriteLog("step generate metar 17")
        Catch ex As Exception
            WriteLog("step generate metar 18")
            ' Duplicate detection depends on the word "duplicate" appearing in the exception
            ' message, as it does in SQL Server key-violation errors. Any other error text falls
            ' through to "2".
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            conn.Close()
        End Try
        WriteLog("step generate metar 19")
        Return 0
    End Function
#End Region
#Region "Update Tblreports"

    ''' <summary>
    ''' Rewrites an existing report identified by id, which is passed as text. The method returns 0
    ''' on success and 2 on any failure inside the Try, with no separate duplicate code.
    ''' </summary>
    Public Function tblReports_Update(ByVal id As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent As String, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblReports_Update"
            cmd.Parameters.AddWithValue("@id", id)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            cmd.Parameters.AddWithValue("@ReportContent", ReportContent)
            cmd.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            conn.Close()
        End Try
        Return 0

    End Function
#End Region
#Region "usp_tblStations_Update_active"

    ''' <summary>
    ''' Updates a station's picadd value through usp_tblStations_Update_active, keyed by WMOCode.
    ''' The method returns 0 on success and 2 on failure.
    ''' </summary>
    Public Function usp_tblStations_Update_active(ByVal WMOCode As String, ByVal picadd As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblStations_Update_active"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@picadd", picadd)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            conn.Close()
        End Try
        Return 0

    End Function
#End Region
#Region "Update Tblreports Some Synops"

    ''' <summary>
    ''' Updates a report identified by id and also passes idnew, so the procedure receives both the
    ''' old and the new identifier. The other fields mirror tblReports_Update.
    ''' </summary>
    Public Function usp_tblReports_Update_SomeSynops(ByVal id As String, ByVal ReportTypeName As String, ByVal idnew As String, ByVal FK_StationID As Long, ByVal ReportContent As String, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblReports_Update_SomeSynops"
            cmd.Parameters.AddWithValue("@id", id)
            cmd.Parameters.AddWithValue("@idnew", idnew)
            ' The station code is not taken from an argument but from the module field
            ' mduMain.stWmocode. That field must already hold the intended station when this
            ' method is called.
            cmd.Parameters.AddWithValue("@wmocode", mduMain.stWmocode)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            cmd.Parameters.AddWithValue("@ReportContent", ReportContent)
            cmd.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            conn.Close()
        End Try
        Return 0
    End Function
#End Region

    'Bufr

#Region "tblreports insert"

    ''' <summary>
    ''' Stores a binary report in place of a text one. It uses the same status scheme as
    ''' tblReports_Insert but returns Long: 0 on success, 3 when the message mentions "duplicate",
    ''' and 2 otherwise.
    ''' </summary>
    Public Function tblReports_Insert_Bufr(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent As Byte(), ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblReports_Insert_Bufr"
            cmd.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            cmd.Parameters.AddWithValue("@dt", dt)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            ' The byte array is bound as @BufrContent, so AddWithValue infers a binary SQL type
            ' from Byte(). A Nothing array would instead send no value for the parameter.
            cmd.Parameters.AddWithValue("@BufrContent", ReportContent)
            cmd.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            conn.Close()
        End Try
        Return 0

    End Function
#End Region
#Region "Update Tblreports BUFR"

    ''' <summary>
    ''' Replaces a stored binary report. Unlike tblReports_Update, no id is sent, so wmocode and dt
    ''' are the only identifying values passed to the procedure.
    ''' </summary>
    Public Function tblReports_Update_BUFR(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent As Byte(), ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblReports_Update_BUFR"
            ' As in the insert, CLng runs inside the Try, so a non-numeric wmocode produces status
            ' 2 rather than an exception.
            cmd.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            cmd.Parameters.AddWithValue("@dt", dt)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            cmd.Parameters.AddWithValue("@BufrContent", ReportContent)
            cmd.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@Auto", Auto)
            cmd.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Every failure maps to 2 here, including key conflicts, because no duplicate check is
            ' made.
            Return 2
        Finally
            conn.Close()
        End Try
        Return 0

    End Function
#End Region


#Region "Update Tblreports"

    ''' <summary>
    ''' Inserts one miscellaneous message and returns 0 on success, 3 for a "duplicate" error and 2
    ''' otherwise. WMOCode is already a Long here, so no conversion step can fail.
    ''' </summary>
    Public Function tblMiscellaneous_Insert(ByVal dt As String, ByVal WMOCode As Long, ByVal METARContent As String, ByVal METARDateTime As Date, ByVal IsSendingToSwitch As Boolean,
                                            ByVal HasSentToSwitch As Boolean, ByVal Username As String, ByVal StandardTypename As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblMiscellaneous_Insert"
            ' These parameter names must match usp_tblMiscellaneous_Insert exactly. For example,
            ' this insert uses @SendingToSwitch and @SentToSwitch, while the update uses
            ' @IsSendingToSwitch and @HasSentToSwitch.
            cmd.Parameters.AddWithValue("@dt", dt)
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@MiscellaneousContent", METARContent)
            cmd.Parameters.AddWithValue("@MiscellaneousDateTime", METARDateTime)
            cmd.Parameters.AddWithValue("@SendingToSwitch", IsSendingToSwitch)
            cmd.Parameters.AddWithValue("@SentToSwitch", HasSentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@StandardTypename", StandardTypename)
            ' Each bound value is logged before execution. The inner Try means that a failure
            ' while logging is recorded and does not stop the insert from running.
            Try
                WriteLog("@dt" + dt)
                WriteLog("@WMOCode " & WMOCode)
                WriteLog("@MiscellaneousContent" + METARContent)
                WriteLog("@MiscellaneousDateTime" & METARDateTime)
                WriteLog("@SendingToSwitch" & IsSendingToSwitch)
                WriteLog("@SentToSwitch" & HasSentToSwitch)
                WriteLog("@Username" + Username)
                WriteLog("@StandardTypename" + StandardTypename)
            Catch ex As Exception
                WriteLog("trycatch err " + ex.Message)
            End Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The error text is logged before it is classified. This leaves a record for both the
            ' duplicate case and the general failure case.
            WriteLog("usp_tblMiscellaneous_Insert err" + ex.Message)
            If ex.Message.Contains("duplicate") Then
                Return 3
            Else
                Return 2
            End If
        Finally
            conn.Close()
        End Try
        Return 0

    End Function
#End Region
#Region "tblMiscellaneous"

    ''' <summary>
    ''' Updates a miscellaneous message keyed by METARID. The method returns 0 on success and 2 on
    ''' any failure.
    ''' </summary>
    Public Function tblMiscellaneous_Update(ByVal METARID As String,
                                            ByVal wmocode As String,
                                            ByVal METARContent As String,
                                            ByVal METARDateTime As Date,
                                            ByVal IsSendingToSwitch As Boolean,
                                            ByVal HasSentToSwitch As Boolean,
                                            ByVal Username As String,
                                            ByVal StandardTypename As String) As Long

        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblMiscellaneous_Update"
            cmd.Parameters.AddWithValue("@MiscellaneousID", METARID)
            ' In this update the station code is bound as a String, while tblMiscellaneous_Insert
            ' binds it as a Long.
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@MiscellaneousContent", METARContent)
            cmd.Parameters.AddWithValue("@MiscellaneousDateTime", METARDateTime)
            cmd.Parameters.AddWithValue("@IsSendingToSwitch", IsSendingToSwitch)
            cmd.Parameters.AddWithValue("@HasSentToSwitch", HasSentToSwitch)
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@StandardTypename", StandardTypename)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return 2
        Finally
            conn.Close()
        End Try
        Return 0

    End Function

#End Region
#Region "GetStationType"
    ''' <summary>
    ''' Loads the station type rows for one WMO code into tblSensors and returns 0, or returns 2 if
    ''' the query fails. On failure the caller's tblSensors is left as it was.
    ''' </summary>
    Public Function GetStationType(ByRef tblSensors As DataTable, ByVal WMOCode As String) As Long
        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        conn = New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_GetStationTypeByWMOCode"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_GetStationType").Clear()
            Catch ex As Exception
            End Try
            ' Fill opens and closes the unopened connection itself, which is why this method never
            ' calls Open or Close.
            sda.Fill(ds, "usp_GetStationType")
            tblSensors = ds.Tables("usp_GetStationType")
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
#End Region
#Region "usp_GetWinds"

    Public Function GetWinds(ByVal WMOCode As String, ByVal SenName As String) As Double
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand
        ' Returns the single value that usp_GetWinds yields for one station and sensor name.
        ' Unlike the other readers, it opens the connection explicitly because ExecuteScalar needs
        ' an open connection.
        conn.ConnectionString = DatabaseLayer.ConnectionString
        conn.Open()

        cmd = New SqlCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_GetWinds"
        cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
        cmd.Parameters.AddWithValue("@SenName", SenName)
        ' The scalar is converted to Double. If no row comes back the result is Nothing, which
        ' becomes 0. A DBNull value throws to the caller, because this method catches nothing.
        Try
            Dim value As Double = cmd.ExecuteScalar
            Return value
        Finally
            ' Closing in Finally runs on both the return path and any exception from ExecuteScalar
            ' or its conversion to Double.
            conn.Close()
        End Try
    End Function

#End Region
#Region "usp_tblSampling_GetValue4WindDirection"
    ''' <summary>
    ''' Has no declared return type, so the status is returned as Object: 0 on success and 2 on
    ''' failure. The rows between the two sample times go to tblSensors.
    ''' </summary>
    Public Function GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        Dim sda As New SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblSampling_GetValue4WindDirection"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Both time bounds are sent as strings. How they compare and how they are interpreted
            ' is decided on the server side.
            cmd.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            cmd.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)
            Try
                ds.Tables("tblSampling_GetValue4WindDirection").Clear()
            Catch ex As Exception
            End Try
            sda.Fill(ds, "tblSampling_GetValue4WindDirection")
            tblSensors = ds.Tables("tblSampling_GetValue4WindDirection")
        Catch ex As Exception
            ' The caller's tblSensors is assigned only after a successful Fill, so on this path it
            ' keeps its previous contents.
            Return 2
        End Try
        Return 0
    End Function
#End Region
#Region "Store tblSamplings_ImportantParameters_Max"
    ''' <summary>
    ''' Fetches rows for one sensor alias and station between StartDateTime and EndDateTime into
    ''' tblSensors. The result is returned as Object: 0 on success and, unlike most methods here, 3
    ''' on failure.
    ''' </summary>
    Public Function tblSamplings_ImportantParameters_Max(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sda As New SqlDataAdapter
        Dim conn As New SqlConnection
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblSamplings_ImportantParameters_Max"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("tblSamplings_ImportantParameters_Max").Clear()
            Catch ex As Exception
            End Try
            sda.Fill(ds, "tblSamplings_ImportantParameters_Max")
            tblSensors = ds.Tables("tblSamplings_ImportantParameters_Max")
        Catch ex As Exception
            ' The failure code here is 3, not the 2 used elsewhere. Callers that test for 2 will
            ' not recognize this path.
            Return 3
        End Try
        Return 0
    End Function
#End Region
#Region "tblSamplings_Pressure"
    ''' <summary>
    ''' Mirrors tblSamplings_ImportantParameters_Max but calls usp_tblSamplings_Pressure_1_2_3. It
    ''' returns Object 0 on success and 3 on failure.
    ''' </summary>
    Public Function tblSamplings_Pressure_1_2_3(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sda As New SqlDataAdapter
        Dim conn As New SqlConnection
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        conn.ConnectionString = DatabaseLayer.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        sda.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblSamplings_Pressure_1_2_3"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ' The table name is the same as in the Max method. Each call builds its own
                ' DataSet, so the two methods never share or overwrite each other's table.
                ds.Tables("tblSamplings_ImportantParameters_Max").Clear()
            Catch ex As Exception
            End Try
            sda.Fill(ds, "tblSamplings_ImportantParameters_Max")
            tblSensors = ds.Tables("tblSamplings_ImportantParameters_Max")
        Catch ex As Exception
            ' Any failure in building the command or in Fill returns 3 and leaves tblSensors
            ' unchanged.
            Return 3
        End Try
        Return 0
    End Function
#End Region
End Class
