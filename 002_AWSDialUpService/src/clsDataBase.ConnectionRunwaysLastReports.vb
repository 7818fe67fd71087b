' Wraps SQL Server stored procedures for sensors, samplings, runways, reports, alarm types and
' logger modules. Each method builds its own connection, command and adapter, so no SqlConnection
' object is shared between calls. Read methods fill a fresh DataSet through SqlDataAdapter.Fill,
' which opens and closes the connection itself, and hand the resulting table back through a ByRef
' argument. Write methods open the connection explicitly and close it in Finally. Most methods
' report failure through a return value rather than an exception, and the codes differ by family:
' 2, 3, 1 or -1, with 0 or a row count on success.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

    ''' <summary>
    ''' Returns 0 after filling tblSensors with the rows for wmocode, or 2 if anything in the Try
    ''' fails. On failure tblSensors keeps whatever the caller passed in, so callers must test the
    ''' code before using the table. The result is typed Single although only 0 and 2 are produced.
    ''' </summary>
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmetic(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        ' The connection is never opened here; Fill opens it for the query and closes it again
        ' because it was closed on entry.
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmetics"
            selectCommand.Parameters.AddWithValue("@wmocode", wmocode)

            Try
                ' The DataSet was just created, so the named table does not exist until Fill
                ' creates it. Any error raised by Clear is discarded so that Fill still runs.
                ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmetic").Clear()
            Catch ex As Exception
            End Try

            ' Fill creates a table under this name in ds and loads every row of the procedure's
            ' first result set into it.
            adapterSensors.Fill(ds, "tblJoinSensorType_LoggerModule_SelectAll_Arithmetic")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmetic")

        Catch ex As Exception
            ' Returning from inside Catch ends the method, so the Return 0 after End Try is
            ' reached only when the whole Try completed.
            Return 2
        End Try
        Return 0
    End Function

    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senid As Int64) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul"
            ' AddWithValue infers the SQL type from the .NET value, so wmocode is sent as nvarchar
            ' and senid as bigint.
            selectCommand.Parameters.AddWithValue("@wmocode", wmocode)
            selectCommand.Parameters.AddWithValue("@SenID", senid)


            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmetic").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "tblJoinSensorType_LoggerModule_SelectAll_Arithmetic")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmetic")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    Public Function usp_tblJoinSensorType_LoggerModule_SelectRow(ByRef tblSensors As DataTable, ByVal senid As Int64) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectRow"
            selectCommand.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", senid)

            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SelectRow").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "tblJoinSensorType_LoggerModule_SelectRow")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SelectRow")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' StartDateTime and EndDateTime arrive as strings and go to the server as nvarchar, so their
    ''' text must be something the procedure can use or convert. A conversion error on the server
    ''' surfaces here as return code 2.
    ''' </summary>
    Public Function tblSamplings_BySensors(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senname As String, ByVal StartDateTime As String, ByVal EndDateTime As String) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblSamplings_BySensors"
            selectCommand.Parameters.AddWithValue("@WMOCode", wmocode)
            ' The sensor name is matched through the procedure's @Senaliasname parameter.
            selectCommand.Parameters.AddWithValue("@Senaliasname", senname)
            selectCommand.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            selectCommand.Parameters.AddWithValue("@EndDateTime", EndDateTime)

            Try
                ds.Tables("tblSamplings_BySensors").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "tblSamplings_BySensors")
            tblSensors = ds.Tables("tblSamplings_BySensors")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns 0 with the phenomena rows for wmocode in tblSensors, or 2 on any failure, leaving
    ''' tblSensors untouched.
    ''' </summary>
    Public Function usp_tblSamplings_Phenomena(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblSamplings_Phenomena"
            selectCommand.Parameters.AddWithValue("@WMOCode", wmocode)

            Try
                ds.Tables("usp_tblSamplings_Phenomena").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "usp_tblSamplings_Phenomena")
            tblSensors = ds.Tables("usp_tblSamplings_Phenomena")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Calls the _3 procedure but stores its result under the same table name as
    ''' usp_tblSamplings_Phenomena, so code that reads TableName cannot tell the two results apart.
    ''' </summary>
    Public Function usp_tblSamplings_Phenomena_3(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblSamplings_Phenomena_3"
            selectCommand.Parameters.AddWithValue("@WMOCode", wmocode)

            Try
                ds.Tables("usp_tblSamplings_Phenomena").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "usp_tblSamplings_Phenomena")
            tblSensors = ds.Tables("usp_tblSamplings_Phenomena")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Loads the Select4LastUpdate rows for the station into a table named GetLastUpdate. Returns 0
    ''' on success, or 2 on failure with tblSensors unchanged.
    ''' </summary>
    Public Function GetLastUpdate(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Select4LastUpdate"
            selectCommand.Parameters.AddWithValue("@WMOCode", wmocode)

            Try
                ds.Tables("GetLastUpdate").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "GetLastUpdate")
            tblSensors = ds.Tables("GetLastUpdate")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow as GetLastUpdate, but calls the _Sonati procedure and names the table
    ''' GetLastUpdate_Sonati.
    ''' </summary>
    Public Function GetLastUpdate_Sonati(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single
        Dim adapterSensors As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon

        selectCommand.CommandType = CommandType.StoredProcedure
        adapterSensors.SelectCommand = selectCommand

        Try
            selectCommand.CommandText = "usp_tblJoinSensorType_LoggerModule_Select4LastUpdate_Sonati"
            selectCommand.Parameters.AddWithValue("@WMOCode", wmocode)

            Try
                ds.Tables("GetLastUpdate_Sonati").Clear()
            Catch ex As Exception
            End Try

            adapterSensors.Fill(ds, "GetLastUpdate_Sonati")
            tblSensors = ds.Tables("GetLastUpdate_Sonati")

        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblAlarmTypes_UpdateAll with no parameters. Returns 0, or 1 after writing the
    ''' exception message to the log.
    ''' </summary>
    Public Function tblAlarmTypes_UpdateAll() As Int64
        Dim adapterUsers As New SqlDataAdapter
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        ' ExecuteNonQuery needs an open connection, unlike Fill. Open sits before the Try, so a
        ' failure to connect is thrown to the caller instead of being returned as 1.
        objCon.Open()
        Dim ds As New DataSet
        Dim selectCommand As New SqlCommand
        selectCommand.Connection = objCon
        selectCommand.CommandType = CommandType.StoredProcedure
        adapterUsers.SelectCommand = selectCommand
        Try
            selectCommand.Parameters.Clear()
            selectCommand.CommandText = "usp_tblAlarmTypes_UpdateAll"
            selectCommand.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("tblAlarmTypes_Update:" & ex.Message)
            Return 1
        Finally
            ' Finally runs on both the success path and the Return 1 path, so the connection is
            ' closed either way.
            objCon.Close()
        End Try
        Return 0
    End Function

    Public Function ClearAllModulesByStation(ext As Boolean) As Int64
        Dim objCon As New SqlConnection
        objCon.ConnectionString = DatabaseLayer.ConnectionString
        objCon.Open()
        Dim selectCommand1 As New SqlCommand
        selectCommand1.Connection = objCon

        selectCommand1.CommandType = CommandType.StoredProcedure
        Try
            selectCommand1.Parameters.AddWithValue("@Ext", ext)
            selectCommand1.CommandText = "usp_ClearLoggerModulesByWMOCode"
            ' A CommandTimeout of 0 removes the client-side time limit, so the call waits however
            ' long the procedure runs.
            selectCommand1.CommandTimeout = 0
            selectCommand1.ExecuteNonQuery()
        Catch ex As Exception
            Return 1
        Finally
            objCon.Close()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The property has no As clause, so it is typed Object; callers get the string boxed.
    ''' </summary>
    Public Property ConnectionString()
        Get
            Return m_Connection.ConnectionString
        End Get
        Set(Value)
            ' m_Connection is replaced before the value is checked below. The getter, ServerName
            ' and every m_Connection-based query therefore use the new string even if the
            ' following lines throw.
            m_Connection = New clsConnection(Value)
            Dim Conx2 As New SqlClient.SqlConnection
            ' Assigning the string to a SqlConnection makes it parse the value, so a malformed
            ' connection string raises ArgumentException here without any connection being opened.
            Conx2.ConnectionString = Value
            If Conx2.State = ConnectionState.Open Then
                Dim ex As New Exception("Connection Is open .")
                Throw ex
            Else
                Conx2.ConnectionString = Value
            End If
        End Set
    End Property

    Public ReadOnly Property ServerName()
        Get
            ' Delegates to the clsConnection held in m_Connection, so it reflects the last value
            ' assigned to ConnectionString.
            Return m_Connection.ServerName
        End Get
    End Property

    ' purpose:  Determines if a group with the given name is present in database
    '
    ' Inputs: GroupName
    ' Outputs: True  = Group is present in database
    '          False = Group is not present in database
    '         
    Public Function ISGroupExist(ByVal GroupName As String) As Boolean
        Dim comm As New SqlCommand              'Command object
        Dim conn As New SqlConnection           'Connection object
        Dim reader As SqlDataReader             'Reader object


        conn.ConnectionString = m_Connection.ConnectionString
        ' Unlike the table queries, this method opens the connection itself and does so before any
        ' Try. A connection failure therefore reaches the caller as an exception, not as False.
        conn.Open()
        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        comm.CommandText = "usp_IsGroupExist"
        'Specify input parameters .
        comm.Parameters.AddWithValue("@GroupName", GroupName)

        'Initialize Reader
        Try
            reader = comm.ExecuteReader()
        Catch
            ' The connection is closed before rethrowing, so a failed ExecuteReader does not leave
            ' it open; the caller still receives the original exception.
            conn.Close()
            Throw
        End Try

        ' Only whether a row exists matters; no column values are read. An error while checking
        ' yields False, and Finally closes the reader before its connection.
        Try
            'Is there at least one record?
            If reader.HasRows Then

                'read
                reader.Read()

                'Contact group exist , return True
                ISGroupExist = True

            Else
                ' An empty result set means the procedure found no group with that name.
                ISGroupExist = False

            End If

        Catch ex As Exception
            ISGroupExist = False
        Finally
            ' The reader must be closed before or together with its connection; closing it here
            ' also releases the connection for Close on the next line.
            reader.Close()
            conn.Close()
        End Try
    End Function
    '**********************************************************************
    ' Purpose: Gets all the runways
    '
    ' Inputs: WMOCode 
    ' Outputs: ByRef tblRunways : Datatable 
    '**********************************************************************
    Public Function usp_tblRunways_Select(ByRef tblRunways As DataTable, ByVal WMOCode As String) As Int64
        ' Returns the number of runway rows for WMOCode, 0 when there are none, or -1 on failure,
        ' so callers can tell an empty result from an error. For example, a station with 2 runways
        ' returns 2 and tblRunways holds those 2 rows.
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim comm As New SqlCommand
        Dim conn As New SqlConnection

        conn.ConnectionString = m_Connection.ConnectionString

        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = comm

        Try
            'Specify name of stored procedure to be executed.
            comm.CommandText = "usp_tblRunways_Select"

            'Specify input parameters.
            comm.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try   'In case of multitasking issue
                ds.Tables("usp_tblRunways_Select").Clear()
            Catch ex As Exception
            End Try

            adapter.Fill(ds, "usp_tblRunways_Select")
            tblRunways = ds.Tables("usp_tblRunways_Select")
            ' Assigning to the function name sets the return value; the method then leaves through
            ' End Try and returns this count.
            usp_tblRunways_Select = tblRunways.Rows.Count
        Catch ex As Exception
            ' The connection string is logged through WithoutPassword so the password is not
            ' written out, followed by the exception message.
            WriteLog("con.ConnectionString:" & WithoutPassword(conn.ConnectionString))
            WriteLog("usp_tblRunways_Select(2):" & ex.Message)
            Return -1
        End Try
    End Function

    '**********************************************************************
    ' Purpose: Gets all the runway parameters by runway id
    '
    ' Inputs: runwayId 
    ' Outputs: ByRef tblRunways : Datatable 
    '**********************************************************************
    Public Function usp_tblRunwayParameters_Select(ByRef tblRunways As DataTable, ByVal runwayId As Integer) As Int64
        ' Same contract as usp_tblRunways_Select, keyed by runwayId sent as int: the row count, 0
        ' when empty, or -1 after logging on failure.
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim comm As New SqlCommand
        Dim conn As New SqlConnection

        conn.ConnectionString = m_Connection.ConnectionString

        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = comm

        Try
            'Specify name of stored procedure to be executed.
            comm.CommandText = "usp_tblRunwayParameters_Select"

            'Specify input parameters.
            comm.Parameters.AddWithValue("@runwayId", runwayId)
            Try   'In case of multitasking issue
                ds.Tables("usp_tblRunwayParameters_Select").Clear()
            Catch ex As Exception
            End Try

            adapter.Fill(ds, "usp_tblRunwayParameters_Select")
            tblRunways = ds.Tables("usp_tblRunwayParameters_Select")
            usp_tblRunwayParameters_Select = tblRunways.Rows.Count
        Catch ex As Exception
            WriteLog("con.ConnectionString:" & WithoutPassword(conn.ConnectionString))
            WriteLog("usp_tblRunwayParameters_Select(2):" & ex.Message)
            Return -1
        End Try
    End Function

    '**********************************************************************
    ' Purpose: Gets the maximum wind speed of a runway parameter in a period
    '
    ' Inputs: WMOCode, RunwayParamName, startDateTime, endDateTime 
    ' Outputs: ByRef tblSensors : Datatable 
    '**********************************************************************
    Public Function usp_tblRunwayParameters_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal RunwayParamName As String, ByVal startDateTime As DateTime, ByVal endDateTime As DateTime)
        ' With no As clause the function returns Object, so callers receive a boxed 0 on success
        ' or 3 on failure. The maximum itself is in tblSensors, not in the return value.
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim comm As New SqlCommand
        Dim conn As New SqlConnection

        conn.ConnectionString = DatabaseLayer.ConnectionString

        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = comm

        Try

            'Specify name of stored procedure to be executed.
            comm.CommandText = "usp_tblRunwayParameters_WindSpeedMax"

            'Specify input parameters.
            comm.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Parameters are added in a different order from the signature. With
            ' CommandType.StoredProcedure, SqlClient binds by parameter name, so order does not
            ' matter but the names must match the procedure's.
            comm.Parameters.AddWithValue("@startDateTime", startDateTime)
            comm.Parameters.AddWithValue("@endDateTime", endDateTime)
            comm.Parameters.AddWithValue("@RunwayParamName", RunwayParamName)

            Try
                ds.Tables("usp_tblRunwayParameters_WindSpeedMax").Clear()
            Catch ex As Exception
            End Try

            adapter.Fill(ds, "usp_tblRunwayParameters_WindSpeedMax")
            tblSensors = ds.Tables("usp_tblRunwayParameters_WindSpeedMax")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    '**********************************************************************
    ' Purpose: Gets the minimum wind speed of a runway parameter in a period
    '
    ' Inputs: WMOCode, RunwayParamName, startDateTime, endDateTime 
    ' Outputs: ByRef tblSensors : Datatable 
    '**********************************************************************
    Public Function usp_tblRunwayParameters_WindSpeedMin(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal RunwayParamName As String, ByVal startDateTime As DateTime, ByVal endDateTime As DateTime)
        ' Mirrors WindSpeedMax for the minimum: same four named parameters, table in tblSensors,
        ' boxed 0 on success or 3 on failure.
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim comm As New SqlCommand
        Dim conn As New SqlConnection

        conn.ConnectionString = DatabaseLayer.ConnectionString

        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = comm

        Try

            'Specify name of stored procedure to be executed.
            comm.CommandText = "usp_tblRunwayParameters_WindSpeedMin"

            'Specify input parameters.
            comm.Parameters.AddWithValue("@WMOCode", WMOCode)
            comm.Parameters.AddWithValue("@startDateTime", startDateTime)
            comm.Parameters.AddWithValue("@endDateTime", endDateTime)
            comm.Parameters.AddWithValue("@RunwayParamName", RunwayParamName)

            Try
                ds.Tables("usp_tblRunwayParameters_WindSpeedMin").Clear()
            Catch ex As Exception
            End Try

            adapter.Fill(ds, "usp_tblRunwayParameters_WindSpeedMin")
            tblSensors = ds.Tables("usp_tblRunwayParameters_WindSpeedMin")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    '**********************************************************************
    ' Purpose: Gets last 24 records from tblReports by WMOCode 
    '
    ' Inputs: WMOCode, Report_Type 
    ' Outputs: ByRef tblReports : Datatable 
    '**********************************************************************
    Public Function Select_Last_24_Reports(ByRef tblReports As DataTable, ByVal WMOCode As String, ByVal Report_Type As REP_TYPE) As Int64
        ' Returns the number of report rows loaded, or -1 after logging on failure. The
        ' procedure's name suggests at most 24 rows, but the count is whatever it returns.
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim comm As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString

        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = comm

        Try
            'Specify name of stored procedure to be executed.
            comm.CommandText = "usp_tblReports_Select_TOP_24"

            'Specify input parameters.
            comm.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' ToString on an enum yields the member's name, so the procedure receives text rather
            ' than the numeric value. Renaming a REP_TYPE member changes what is sent.
            comm.Parameters.AddWithValue("@REPORTTYPE", [Report_Type].ToString)

            Try   'In case of multitasking issue
                ds.Tables("usp_tblReports_Select_TOP_24").Clear()
            Catch ex As Exception
            End Try

            adapter.Fill(ds, "usp_tblReports_Select_TOP_24")
            tblReports = ds.Tables("usp_tblReports_Select_TOP_24")
            Return tblReports.Rows.Count
        Catch ex As Exception
            WriteLog("con.ConnectionString:" & WithoutPassword(conn.ConnectionString))
            WriteLog("usp_tblReports_Select_TOP_24(2):" & ex.Message)
            Return -1
        End Try
    End Function

    '**********************************************************************
    ' Purpose: Gets Top 1 from tblReports by the current station's WMOCode 
    '
    ' Inputs: None 
    ' Outputs: ByRef tblReports : Datatable 
    '**********************************************************************
    Public Sub usp_tblReports_Select_TOP_1(ByRef tblReports As DataTable)
        ' A Sub with no result code: on failure the error is only logged and tblReports keeps its
        ' previous value, so callers can detect failure only by inspecting the table.
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim comm As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString

        'Specify command parameters.
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = comm

        'Specify input parameters.
        comm.Parameters.AddWithValue("@WMOCode", stWmocode)
        Try
            'Specify name of stored procedure to be executed.
            comm.CommandText = "usp_tblReports_Select_TOP_1"

            Try   'In case of multitasking issue
                ds.Tables("usp_tblReports_Select_TOP_1").Clear()
            Catch ex As Exception
            End Try

            adapter.Fill(ds, "usp_tblReports_Select_TOP_1")
            tblReports = ds.Tables("usp_tblReports_Select_TOP_1")
        Catch ex As Exception
            WriteLog("con.ConnectionString:" & WithoutPassword(conn.ConnectionString))
            WriteLog("usp_tblReports_Select_TOP_24(2):" & ex.Message)
        End Try
    End Sub

    ' Returns the connection string without its password, for logging.
    Private Shared Function WithoutPassword(ByVal connString As String) As String
        ' The builder parses the string and throws ArgumentException if it is malformed. Because
        ' this runs inside Catch blocks, such an exception would escape those handlers.
        Dim builder As New SqlConnectionStringBuilder(connString)
        ' Remove drops the Password entry and does nothing if none is present; the rest is
        ' returned in the builder's own normalized format.
        builder.Remove("Password")
        Return builder.ConnectionString
    End Function

End Class
