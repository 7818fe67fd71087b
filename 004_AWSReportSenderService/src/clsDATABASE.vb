' Wraps the SQL Server stored procedures that a weather-station report sender uses: it reads
' sensors, logger modules, reports, daily rows and samplings into DataTables, and it writes
' samplings, generated-file records and sent flags. Every data method builds its own SqlConnection
' from the string held in m_Connection, so the methods can be called in any order without opening
' anything first. Readers fill a new DataSet through a SqlDataAdapter, hand the table back through
' a ByRef parameter, and return either a status code or a row count. Writers open the connection,
' execute once per row or once in total, and close the connection in Finally. Failures are
' reported through WriteLogs, which appends to a dated text file and lets only one writer in at a
' time through a lock and a busy flag.
Imports System.Windows.Forms

Public Class clsDataBase


    ''' <summary>
    ''' Report_Type is always sent to the procedures by name through ToString, not by number. Each
    ''' _BUFR member is its text counterpart plus 7: SYNOP 0 gives SYNOP_BUFR 7, and CLIMAT 5 gives
    ''' CLIMAT_BUFR 12. SCData stands apart at 100.
    ''' </summary>
    Public Enum REP_TYPE
        SYNOP = 0
        METAR = 1
        METARHALFHOUR = 2
        SPECI = 3
        BOUY = 4
        CLIMAT = 5
        MINMAX = 6
        SYNOP_BUFR = 7
        METAR_BUFR = 8
        METARHALFHOUR_BUFR = 9
        SPECI_BUFR = 10
        BOUY_BUFR = 11
        CLIMAT_BUFR = 12
        MINMAX_BUFR = 13
        SCData = 100
    End Enum

    ''' <summary>
    ''' Configuration reader. WriteLogs queries it on every call for the enable flag and the logging
    ''' path.
    ''' </summary>
    Private CA As New clsConfigAccess
    ''' <summary>
    ''' The key under which WriteLogs reads both ReportSenderLoggingEnabled and LoggingPath.
    ''' </summary>
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"

    ''' <summary>
    ''' Holds the connection string built by the constructor. Each data method copies that string
    ''' into a new SqlConnection of its own.
    ''' </summary>
    Private m_Connection As clsConnection
    ''' <summary>
    ''' A shared connection that only the constructors and Connection_Open/Connection_Close touch.
    ''' None of the query or update methods here run on it.
    ''' </summary>
    Dim m_CONN As New SqlClient.SqlConnection
    ''' <summary>
    ''' Set by whichever WriteLogs call wins the check under logLock, and cleared in that call's
    ''' Finally. While it is True, other WriteLogs calls wait.
    ''' </summary>
    Public busy_logfile As Boolean = False
    ''' <summary>
    ''' Guards the test-and-set of busy_logfile, so that two callers cannot both see it as False and
    ''' claim it.
    ''' </summary>
    Private ReadOnly logLock As New Object

    ''' <summary>
    ''' The three constructors differ only in how clsConnection builds the string. Each one copies
    ''' the result into m_CONN, so m_CONN and the per-call connections point at the same database.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        m_Connection = New clsConnection(ConnectionString)
        m_CONN.ConnectionString = m_Connection.ConnectionString
    End Sub
    ''' <summary>
    ''' Builds the string from the server name, data source, user ID and password, with TimeOut
    ''' defaulting to 15.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, ByVal USERID As String, ByVal Password As String, Optional ByVal TimeOut As Integer = 15)
        m_Connection = New clsConnection(ServerName, DataSource, USERID, Password, TimeOut)
        m_CONN.ConnectionString = m_Connection.ConnectionString
    End Sub
    ''' <summary>
    ''' Builds the string from the server name and data source only, with TimeOut defaulting to 15.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, Optional ByVal TimeOut As Integer = 15)
        m_Connection = New clsConnection(ServerName, DataSource, TimeOut)
        m_CONN.ConnectionString = m_Connection.ConnectionString
    End Sub
    ''' <summary>
    ''' An already open m_CONN is closed first because SqlConnection.Open throws
    ''' InvalidOperationException on an open connection. Calling this twice therefore reopens the
    ''' connection rather than failing.
    ''' </summary>
    Public Sub Connection_Open()
        If m_CONN.State = ConnectionState.Open Then
            m_CONN.Close()
        End If
        m_CONN.Open()
    End Sub
    Public Sub Connection_Close()
        m_CONN.Close()
    End Sub
    ''' <summary>
    ''' Fills tblSensors with every row the procedure returns. It has no return value: any failure
    ''' is swallowed and tblSensors keeps whatever the caller passed in.
    ''' </summary>
    Public Sub GetSensorTypeList(ByRef tblSensors As DataTable, ByVal ISLogedError As Boolean, ByVal LogNumber As Long)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        da.SelectCommand = com
        ds = New DataSet
        Try
            com.CommandText = "usp_tblSensorTypes_SelectAll"
            ' SqlDataAdapter.Fill opens the closed connection itself and closes it again
            ' afterwards, so no Open or Close call is needed here.
            da.Fill(ds, "usp_tblSensorTypes_SelectAll")
            tblSensors = ds.Tables("usp_tblSensorTypes_SelectAll")
        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Declared without a return type, so it returns Object: 0 on success and 2 on any failure,
    ''' with nothing logged. On success, response_time receives the duration of the Fill in
    ''' milliseconds.
    ''' </summary>
    Public Function GetSensors_Of_Station(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByRef response_time As Long)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Dim cn1 As Long
        Dim cn2 As Long
        Try
            com.CommandText = "usp_GetSensorsOfStation"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_GetSensorsOfStation").Clear()
            Catch ex As Exception

            End Try
            ' Only the Fill is timed, so the measured delay covers opening the connection, running
            ' the procedure and loading the rows, and nothing else.
            cn1 = Now.Ticks
            da.Fill(ds, "usp_GetSensorsOfStation")
            cn2 = Now.Ticks
            tblSensors = ds.Tables("usp_GetSensorsOfStation")
            ' Ticks are 100-nanosecond units, so dividing by 10^4 gives milliseconds. For example,
            ' 2,500,000 ticks give 250 ms. The quotient is a Double that is rounded when it is
            ' stored into the Long.
            response_time = (cn2 - cn1) / 10 ^ 4
        Catch ex As Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Looks modules up by station name rather than WMO code. On failure nothing is reported and
    ''' tblModules is left as passed.
    ''' </summary>
    Public Sub GetLoggerModules_Of_Staion(ByRef tblModules As DataTable, ByVal StationName As String)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Try
            com.CommandText = "usp_GetLoggerModulesByStationName"
            com.Parameters.AddWithValue("@StationName", StationName)
            Try
                ds.Tables("usp_GetLoggerModulesByStationName").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_GetLoggerModulesByStationName")
            tblModules = ds.Tables("usp_GetLoggerModulesByStationName")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows loaded, which is 0 when the station has no matching reports. On
    ''' failure it logs and returns -1, so callers can tell an empty result from an error.
    ''' </summary>
    Public Function Select_Last_24_Reports(ByRef tblReports As DataTable, ByVal WMOCode As String, ByVal Report_Type As REP_TYPE) As Long
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = m_Connection.ConnectionString
        com.Connection = con
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com

        Try

            com.CommandText = "usp_tblReports_Select_TOP_24"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' For example, REP_TYPE.METAR_BUFR is sent as the text "METAR_BUFR", not as 8, so the
            ' procedure has to match on names.
            com.Parameters.AddWithValue("@REPORTTYPE", Report_Type.ToString)
            Try
                ds.Tables("usp_tblReports_Select_TOP_24").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_tblReports_Select_TOP_24")
            tblReports = ds.Tables("usp_tblReports_Select_TOP_24")
            Return tblReports.Rows.Count
        Catch ex As Exception
            ' DataSource is taken from the connection string, so it names the server the failed
            ' call was aimed at even when the connection never opened.
            Me.WriteLogs("con.DataSource:" & con.DataSource)
            Me.WriteLogs("usp_tblReports_Select_TOP_24(2):" & ex.Message)
            Return -1
        End Try
    End Function
    Public Function Select_Last_2_Days_Reports(ByRef tblReports As DataTable, ByVal WMOCode As String, ByVal Report_Type As REP_TYPE) As Long
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = m_Connection.ConnectionString
        com.Connection = con
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com

        Try

            com.CommandText = "usp_tblReports_Select_Today"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@REPORTTYPE", Report_Type.ToString)
            ' Now.Date drops the time of day. A call at 14:30 therefore passes 00:00 of the same
            ' day.
            com.Parameters.AddWithValue("@Today", Now.Date())
            Try
                ds.Tables("usp_tblReports_Select_Today").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_tblReports_Select_Today")
            tblReports = ds.Tables("usp_tblReports_Select_Today")
            Return tblReports.Rows.Count
        Catch ex As Exception
            Me.WriteLogs("con.DataSource:" & con.DataSource)
            Me.WriteLogs("usp_tblReports_Select_Today(2):" & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Takes no station or report type, and uses the same convention of returning the row count or
    ''' -1 after logging.
    ''' </summary>
    Public Function Select_Last_24_Misc_Reports(ByRef tblReports As DataTable) As Long
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = m_Connection.ConnectionString
        com.Connection = con
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com

        Try

            com.CommandText = "usp_tblMiscellaneous_Select_TOP_24"
            Try
                ds.Tables("usp_tblMiscellaneous_Select_TOP_24").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_tblMiscellaneous_Select_TOP_24")
            tblReports = ds.Tables("usp_tblMiscellaneous_Select_TOP_24")
            Return tblReports.Rows.Count
        Catch ex As Exception
            Me.WriteLogs("con.DataSource:" & con.DataSource)
            Me.WriteLogs("usp_tblMiscellaneous_Select_TOP_24(2):" & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 once every row of tblModules has been sent. It returns 1 when an execution fails
    ''' and 2 when building a row's parameters fails. An empty table returns 0 without executing
    ''' anything.
    ''' </summary>
    Public Function DefineLoggerModules_For_Staion(ByRef tblModules As DataTable, ByVal StationName As String)
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        ' The connection is opened before the Try, so a failure to open is thrown to the caller
        ' instead of becoming a return code.
        conn.Open()
        Try
            Try
                com.CommandText = "usp_LoggerModuleDefenition"
                ' Parameters are cleared and rebuilt for each row. Every row must have the eight
                ' columns read below: a missing column throws inside the outer Try and makes the
                ' method return 2.
                For i As Long = 0 To tblModules.Rows.Count - 1
                    com.Parameters.Clear()
                    com.Parameters.AddWithValue("@StationName", StationName)
                    com.Parameters.AddWithValue("@LoggerModuleID", tblModules.Rows(i)("LoggerModuleID"))
                    com.Parameters.AddWithValue("@LoggerModuleName", tblModules.Rows(i)("LoggerModuleName"))
                    com.Parameters.AddWithValue("@LoggerModuleModel", tblModules.Rows(i)("LoggerModuleModel"))
                    com.Parameters.AddWithValue("@VendorName", tblModules.Rows(i)("VendorName"))
                    com.Parameters.AddWithValue("@SerialNumber", tblModules.Rows(i)("SerialNumber"))
                    com.Parameters.AddWithValue("@HardwareVersion", tblModules.Rows(i)("HardwareVersion"))
                    com.Parameters.AddWithValue("@SoftwareVersion", tblModules.Rows(i)("SoftwareVersion"))
                    com.Parameters.AddWithValue("@ChannelNumber", tblModules.Rows(i)("ChannelNumber"))
                    Try
                        ' No transaction wraps the loop. If row 3 fails, rows 0 to 2 stay applied
                        ' and the remaining rows are never sent.
                        com.ExecuteNonQuery()
                    Catch ex As Exception
                        conn.Close()
                        Return 1
                    End Try
                Next
                Return 0
            Catch ex As Exception
                Return 2
            End Try
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 when all rows are processed, 1 when a row fails (that failure is logged), and 2
    ''' when the connection cannot be opened (not logged). Rows inserted before a failure stay in
    ''' the database.
    ''' </summary>
    Public Function InsertAWSLogsIntoSampling(ByVal tblSensors As DataTable, ByVal WMOCode As String) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            Try
                conn.Open()
                For i As Integer = 0 To tblSensors.Rows.Count - 1
                    With tblSensors.Rows(i)
                        Try
                            ' Rows whose SensorAliasName is exactly "NA" are skipped entirely.
                            ' Every other row is inserted.
                            If tblSensors.Rows(i)("SensorAliasName") <> "NA" Then
                                com.Parameters.Clear()
                                com.CommandText = "usp_tblSamplings_Insert_For_Station"
                                com.Parameters.AddWithValue("@WMOCode", WMOCode)
                                com.Parameters.AddWithValue("@Fk_JoinSensorType_LoggerModuleID", .Item("JoinSensorType_LoggerModuleID"))
                                com.Parameters.AddWithValue("@Value", .Item("SensorValue"))
                                ' The sample time comes from the row's LastValueUpdatedDateTime
                                ' rather than from the time of insertion.
                                com.Parameters.AddWithValue("@SampleDateTime", .Item("LastValueUpdatedDateTime"))
                                com.ExecuteNonQuery()
                            End If
                        Catch ex As Exception
                            Me.WriteLogs("usp_tblSamplings_Insert_For_Station:" & ex.Message)
                            conn.Close()
                            Return 1
                        End Try
                    End With
                Next
                Return 0
            Catch ex As Exception
                Return 2
            End Try
        Finally
            conn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Records one generated file. It returns 0 on success, 1 when building or executing the insert
    ''' fails (logged), and 2 when the connection cannot be opened.
    ''' </summary>
    Public Function InsertGeneratedFile(ByVal WMOCode As String, ByVal GenFileID As String, ByVal FileTypeID As String, ByVal FullFileName As String, ByVal GenDatetime As DateTime, ByVal Sent As Boolean) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            Try
                com.Parameters.Clear()

                com.CommandText = "usp_InsertGeneratedFile"
                com.Parameters.AddWithValue("@GenFileID", GenFileID)
                com.Parameters.AddWithValue("@FileNameAndAddress", FullFileName)
                com.Parameters.AddWithValue("@LogDateTime", GenDatetime)
                ' SendOrReceive, HasStoredInDB and StationMetadataSendingStatus are fixed at 1, 0
                ' and 0 for every record written here.
                com.Parameters.AddWithValue("@SendOrReceive", 1)
                Try
                    ' FileLen gives the size in bytes. If the file cannot be read, for example
                    ' because it no longer exists, the size is recorded as 0 and the insert still
                    ' goes ahead.
                    com.Parameters.AddWithValue("@FileSize", FileLen(FullFileName))
                Catch ex As Exception
                    com.Parameters.AddWithValue("@FileSize", 0)
                End Try
                com.Parameters.AddWithValue("@WMOCODE", WMOCode)
                com.Parameters.AddWithValue("@HasStoredInDB", 0)
                com.Parameters.AddWithValue("@StationMetadataSendingStatus", 0)
                ' The caller's Sent flag goes straight into HasSentToSwitch.
                com.Parameters.AddWithValue("@HasSentToSwitch", Sent)
                com.Parameters.AddWithValue("@FileType", FileTypeID)


                com.ExecuteNonQuery()
            Catch ex As Exception
                Me.WriteLogs("usp_InsertGeneratedFile:" & ex.Message)
                conn.Close()
                Return 1
            End Try
            Return 0
        Catch ex As Exception
            Return 2
        Finally
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 on success and 3 after logging a failure. Response_delay receives the Fill time in
    ''' milliseconds, computed as in GetSensors_Of_Station.
    ''' </summary>
    Public Function Report_By_Sensor_with_Pivot(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, ByRef Response_delay As Long)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        ' CommandTimeout is measured in seconds, so 60000 allows the procedure about 16.7 hours
        ' before the client gives up.
        com.CommandTimeout = 60000
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Dim cn3 As Long
        Dim cn4 As Long
        Try
            com.CommandText = "usp_Synch_Logs_with_Pivot"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Start and end are passed as strings, so the server's conversion decides which date
            ' formats are accepted.
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("usp_Synch_Logs_with_Pivot").Clear()
            Catch ex As Exception
            End Try
            cn3 = Now.Ticks
            da.Fill(ds, "usp_Synch_Logs_with_Pivot")
            cn4 = Now.Ticks
            tblSensors = ds.Tables("usp_Synch_Logs_with_Pivot")
            Response_delay = (cn4 - cn3) / 10 ^ 4
        Catch ex As Exception
            WriteLogs("3-Report_By_Sensor_with_Pivot:" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Loads the daily rows between the two string dates. It returns 0 on success and 3 after
    ''' logging a failure.
    ''' </summary>
    Public Function GetDailyParamByDate(ByRef tblDaily As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Try
            com.CommandText = "usp_tblDaily_DateTime"

            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("usp_tblDaily_DateTime").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_tblDaily_DateTime")
            tblDaily = ds.Tables("usp_tblDaily_DateTime")
        Catch ex As Exception
            WriteLogs("3-usp_tblDaily_DateTime:" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' As Report_By_Sensor_with_Pivot, for the sensors that are not virtual: one row per sample
    ''' time, then one column per sensor in the order GetKnownSensors_Of_Station_WithoutVirtual gives.
    ''' </summary>
    Public Function Report_By_Sensor_with_Pivot_OnlyRealSensor(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, ByRef Response_delay As Long)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        ' The same 60000-second limit as the unfiltered pivot query.
        com.CommandTimeout = 60000
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Dim cn3 As Long
        Dim cn4 As Long
        Try
            com.CommandText = "usp_Synch_Logs_with_Pivot_OnlyRealSensor"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ds.Tables("usp_Synch_Logs_with_Pivot_OnlyRealSensor").Clear()
            Catch ex As Exception
            End Try
            cn3 = Now.Ticks
            da.Fill(ds, "usp_Synch_Logs_with_Pivot_OnlyRealSensor")
            cn4 = Now.Ticks
            tblSensors = ds.Tables("usp_Synch_Logs_with_Pivot_OnlyRealSensor")
            Response_delay = (cn4 - cn3) / 10 ^ 4
        Catch ex As Exception
            WriteLogs("3-Report_By_Sensor_with_Pivot_OnlyRealSensor:" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' The station's sensors that are not virtual. Returns 0 on success and 3 after logging a failure.
    ''' </summary>
    Public Function GetKnownSensors_Of_Station_WithoutVirtual(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Try
            com.CommandText = "usp_GetKnownSensorsOfStation_WithoutMajazi"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_GetKnownSensorsOfStation_WithoutMajazi").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_GetKnownSensorsOfStation_WithoutMajazi")
            tblSensors = ds.Tables("usp_GetKnownSensorsOfStation_WithoutMajazi")
        Catch ex As Exception
            WriteLogs("3-GetKnownSensors_Of_Station_WithoutVirtual:" & ex.Message)
            Return 3
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Marks the daily rows up to LastDailyDateTime as sent. Returns 0 on success, 1 if the update
    ''' fails, which is logged, and 2 if the connection cannot be opened.
    ''' </summary>
    Public Function Daily_Update_Sent(ByVal LastDailyDateTime As DateTime) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            Try
                com.CommandText = "usp_tblDaily_Update_Sent"
                com.Parameters.Clear()
                com.Parameters.AddWithValue("@LastDailyDateTime", LastDailyDateTime)
                com.ExecuteNonQuery()
            Catch ex As Exception
                WriteLogs("usp_tblDaily_Update_Sent:1:" & ex.Message)
                conn.Close()
                Return 1
            End Try
            Return 0
        Catch ex As Exception
            WriteLogs("usp_tblDaily_Update_Sent:2:" & ex.Message)
            Return 2
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs a single delete-style procedure for the station name. It returns 0 on success and 2 on
    ''' any failure, including a failure to open, with nothing logged.
    ''' </summary>
    Public Function ClearAllModulesByStation(ByVal StationName As String) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection

        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            com.Parameters.AddWithValue("@StationName", StationName)
            com.CommandText = "usp_ClearLoggerModulesByStationName"
            com.ExecuteNonQuery()
            Return 0
        Catch ex As Exception
            Return 2
        Finally
            conn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Passes the last sample ID already read out, so the procedure can select samplings relative
    ''' to it. It returns 0 on success and 2 after logging a failure.
    ''' </summary>
    Public Function GetSampling_For_Synch(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal LastReadOut_SampleID As Decimal)
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Try
            com.CommandText = "usp_tblSamplings_Synch_With_DCS"
            com.Parameters.AddWithValue("@SampleID", LastReadOut_SampleID)
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_tblSamplings_Synch_With_DCS").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_tblSamplings_Synch_With_DCS")
            tblSensors = ds.Tables("usp_tblSamplings_Synch_With_DCS")
        Catch ex As Exception
            Me.WriteLogs("GetSampling_For_Synch_2:" & ex.Message)
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The start is a DateTime but the end is a string, so the two bounds reach the server as
    ''' different parameter types.
    ''' </summary>
    Public Function GetCreatedFilesInCurrentMonth(ByVal StartDateTime As DateTime, ByVal EndDateTime As String, ByVal FileType As String, ByRef tblFileList As DataTable) As Long
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Try
            com.CommandText = "usp_GetCreatedFilesInCurrentMonth"

            com.Parameters.AddWithValue("@StartDate", StartDateTime)
            com.Parameters.AddWithValue("@EndDate", EndDateTime)
            com.Parameters.AddWithValue("@FileType", FileType)
            Try
                ds.Tables("usp_GetCreatedFilesInCurrentMonth").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_GetCreatedFilesInCurrentMonth")
            tblFileList = ds.Tables("usp_GetCreatedFilesInCurrentMonth")
        Catch ex As Exception
            WriteLogs("usp_GetCreatedFilesInCurrentMonth:" & ex.Message)
            Return -1
        End Try
        ' Reached only on success. A query that finds nothing returns 0, while a failure has
        ' already returned -1.
        Return tblFileList.Rows.Count
    End Function
    ''' <summary>
    ''' Loads the station's reports between two DateTimes and returns the row count, or -1 after
    ''' logging a failure.
    ''' </summary>
    Public Function GetCreatedSYNOP_In_Month(ByVal WMOCode As String, ByVal S_DateTime As DateTime, ByVal E_DateTime As DateTime, ByRef tblREPORTs_Ref As DataTable) As Long
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim com As New SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        da.SelectCommand = com
        Try
            com.CommandText = "usp_tblReports_SelectForSCData"

            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@StartDatetime", S_DateTime)
            com.Parameters.AddWithValue("@EndDatetime", E_DateTime)
            Try
                ds.Tables("usp_tblReports_SelectForSCData").Clear()
            Catch ex As Exception
            End Try
            da.Fill(ds, "usp_tblReports_SelectForSCData")
            tblREPORTs_Ref = ds.Tables("usp_tblReports_SelectForSCData")
        Catch ex As Exception
            WriteLogs("usp_tblReports_SelectForSCData:" & ex.Message)
            Return -1
        End Try
        Return tblREPORTs_Ref.Rows.Count
    End Function
    ''' <summary>
    ''' Marks each row's ReportID as sent, one call per row. It stops at the first failing row and
    ''' returns 1, leaving earlier rows marked. It returns 2 when the connection cannot be opened,
    ''' and 0 for an empty table.
    ''' </summary>
    Public Function Reports_Update_Sent(ByVal tblReports As DataTable) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            For i As Integer = 0 To tblReports.Rows.Count - 1
                With tblReports.Rows(i)
                    Try
                        com.CommandText = "usp_tblReports_Sent_Update"
                        com.Parameters.Clear()
                        com.Parameters.AddWithValue("@RepID", tblReports.Rows(i)("ReportID"))
                        com.ExecuteNonQuery()
                    Catch ex As Exception
                        WriteLogs("Reports_Update_Sent:1:" & ex.Message)
                        conn.Close()
                        Return 1
                    End Try
                End With
            Next
            Return 0
        Catch ex As Exception
            WriteLogs("Reports_Update_Sent:2:" & ex.Message)
            Return 2
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' The single-ID form of Reports_Update_Sent. Its log lines carry the same
    ''' "Reports_Update_Sent" prefixes, so the log alone does not show which of the two wrote them.
    ''' </summary>
    Public Function Reports_Update_Sent_ByID(ByVal strID As String) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            Try
                com.CommandText = "usp_tblReports_Sent_Update"
                com.Parameters.Clear()
                com.Parameters.AddWithValue("@RepID", strID)
                com.ExecuteNonQuery()
            Catch ex As Exception
                WriteLogs("Reports_Update_Sent:1:" & ex.Message)
                conn.Close()
                Return 1
            End Try
            Return 0
        Catch ex As Exception
            WriteLogs("Reports_Update_Sent:2:" & ex.Message)
            Return 2
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sets SendToCenter to 1 for the given ID. It returns 0, 1 or 2 on the same pattern as the
    ''' other single-ID updates.
    ''' </summary>
    Public Function tblSendAndReceive_Update_Sent_ByID(ByVal strID As String) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            Try
                com.CommandText = "usp_tblSendAndReceiveLogs_Update_By_ID"
                com.Parameters.Clear()
                com.Parameters.AddWithValue("@RepID", strID)
                com.Parameters.AddWithValue("@SendToCenter", 1)
                com.ExecuteNonQuery()
            Catch ex As Exception
                WriteLogs("usp_tblSendAndReceiveLogs_Update_By_ID:1:" & ex.Message)
                conn.Close()
                Return 1
            End Try
            Return 0
        Catch ex As Exception
            WriteLogs("usp_tblSendAndReceiveLogs_Update_By_ID:2:" & ex.Message)
            Return 2
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Marks one miscellaneous record, such as a row from Select_Last_24_Misc_Reports, as sent. It
    ''' returns 0, 1 or 2 like the other single-ID updates.
    ''' </summary>
    Public Function Misc_Update_Sent_ByID(ByVal strID As String) As Long
        Dim com As New SqlClient.SqlCommand

        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = m_Connection.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Try
            conn.Open()
            Try
                com.CommandText = "usp_tblMiscellaneous_Sent_Update"
                com.Parameters.Clear()
                com.Parameters.AddWithValue("@RepID", strID)
                com.ExecuteNonQuery()
            Catch ex As Exception
                WriteLogs("usp_tblMiscellaneous_Sent_Update:1:" & ex.Message)
                conn.Close()
                Return 1
            End Try
            Return 0
        Catch ex As Exception
            WriteLogs("usp_tblMiscellaneous_Sent_Update:2:" & ex.Message)
            Return 2
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Get returns the string held by m_Connection, the same one every method connects with.
    ''' </summary>
    Public Property ConnectionString()
        Get
            Return m_Connection.ConnectionString
        End Get
        Set(ByVal value)
        End Set
    End Property
    ''' <summary>
    ''' Comes from clsConnection, so it reflects the server given at construction.
    ''' </summary>
    Public ReadOnly Property ServerName()
        Get
            Return m_Connection.ServerName
        End Get
    End Property

    ''' <summary>
    ''' Appends one timestamped line to a daily log file, but only while the configured flag is on.
    ''' Callers serialise through busy_logfile, and the flag is always released in Finally.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        Dim curDateFolder As String = ""
        Dim MyLogEnabled As Boolean
        ' The setting is read again on every call, so turning logging on or off takes effect at
        ' the next message.
        MyLogEnabled = CA.GetConfigItem(RegPath, "ReportSenderLoggingEnabled") = True
        If MyLogEnabled Then
            ' A spin-wait: the caller loops until it finds busy_logfile False under logLock and
            ' claims it in the same locked step.
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                ' Lets a Windows Forms message loop keep running while this caller waits for the
                ' log file.
                Application.DoEvents()
            Loop
            Try
                ' Each day gets its own folder, named as eight digits in the yyyyMMdd pattern.
                curDateFolder = Format(Now(), "yyyyMMdd")

                ' LoggingPath is joined to the folder name without a separator, so the configured
                ' path must end with a backslash for the folder to be created inside it.
                If Not IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & curDateFolder) Then IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & curDateFolder)
                ' Opened in append mode, and the file name carries the date, so each day's
                ' messages go to one file inside that day's folder. Using closes the file even if
                ' WriteLine throws.
                Using sw As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & curDateFolder & "\" & _
                                                     "AWS_Report_Sender_Service_DB" & "_" & _
                                                     Format(Now(), "yyyy_MM_dd") & _
                                                     ".txt", True)
                    sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":" & log)
                End Using
            Catch ex As Exception
                Try
                    ' If the normal write fails, the exception text goes to a separate _Error file
                    ' in the same folder. If that write also fails, the failure is dropped, so
                    ' WriteLogs never throws to its callers.
                    Dim sw As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & curDateFolder & "\AWS_Report_Sender_Service_DB_Error" & "_" & _
                                                        Format(Now(), "yyyy_MM_dd") & _
                                                        ".txt", True)
                    sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Report_Sender_Service:" & ex.Message)
                    sw.Close()
                Catch ex1 As Exception
                End Try
            Finally
                ' Runs on both success and failure, so an I/O error cannot leave later log calls
                ' spinning forever.
                busy_logfile = False
            End Try
        End If
    End Sub
End Class
