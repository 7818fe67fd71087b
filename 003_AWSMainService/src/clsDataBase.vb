' Wraps the station database's stored procedures for the service: reading sensor types, station
' sensors, logger modules, recent METAR and SYNOP rows and sampling aggregates, and writing sensor
' values, parsed logger lines, FRC rows and sent flags. Every query method builds its own
' SqlConnection from the string held by m_Connection, so none of them depends on Connection_Open,
' which manages only the separate m_CONN. Most failures are caught inside the method and reported
' as a status code or an untouched output table, usually after a WriteLogs call. WriteLogs
' serializes its file appends through busy_logfile and logLock, then forwards the same text to a
' database log procedure.
Imports System.Data.SqlClient
Public Class clsDataBase
    ''' <summary>
    ''' Settings read by WriteLogs and usp_tblLogs_Insert come through GetConfigItem on this field.
    ''' </summary>
    Private CA As clsConfigAccess = New clsConfigAccess()
    ''' <summary>
    ''' Key path passed to GetConfigItem for MainLoggingEnabled, LoggingPath, WMOCode and
    ''' EVENTLOGMAINSERVICE.
    ''' </summary>
    Const RegPath As String = "Software\Lordabex\AWS\Config"
    Const RegPath2 As String = "Software\Lordabex\AWS\Config\Log2DB"
    ''' <summary>
    ''' Long-lived connection touched only by Connection_Open and Connection_Close; no query method
    ''' in this class runs on it.
    ''' </summary>
    Private m_CONN As New SqlConnection
    ''' <summary>
    ''' Holds the connection string built by whichever constructor ran; every query method copies it
    ''' into a fresh SqlConnection.
    ''' </summary>
    Private m_Connection As clsConnection
    ''' <summary>
    ''' Set while one WriteLogs call is appending to the text file; other callers spin until it
    ''' clears.
    ''' </summary>
    Private busy_logfile As Boolean = False
    ''' <summary>
    ''' Guards the test-and-set of busy_logfile so two threads cannot both see it as False and both
    ''' claim it.
    ''' </summary>
    Private ReadOnly logLock As New Object

#Region "Constructor"
    ''' <summary>
    ''' Takes a complete connection string; this and the other two overloads all hand their
    ''' arguments to clsConnection and copy the resulting string into m_CONN, so both connection
    ''' paths point at the same target.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        m_Connection = New clsConnection(ConnectionString)
        m_CONN.ConnectionString = m_Connection.ConnectionString
    End Sub

    ''' <summary>
    ''' Server, database, user ID and password form the string; TimeOut defaults to 15 and is handed
    ''' to clsConnection with the rest.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, ByVal USERID As String, ByVal Password As String, Optional ByVal TimeOut As Integer = 15)
        m_Connection = New clsConnection(ServerName, DataSource, USERID, Password, TimeOut)
        m_CONN.ConnectionString = m_Connection.ConnectionString
    End Sub

    ''' <summary>
    ''' Overload without user ID or password; the string it produces comes from clsConnection alone.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, Optional ByVal TimeOut As Integer = 15)
        m_Connection = New clsConnection(ServerName, DataSource, TimeOut)
        m_CONN.ConnectionString = m_Connection.ConnectionString
    End Sub
#End Region
#Region "Properties"
    Public Property ConnectionString() As Object
        Get
            Return m_Connection.ConnectionString
        End Get
        Set(ByVal value As Object)
        End Set
    End Property

    Public ReadOnly Property ServerName() As Object
        Get
            Return m_Connection.ServerName
        End Get
    End Property
#End Region

#Region "Open Connection"
    Public Sub Connection_Open()
        ' SqlConnection.Open throws on a connection that is already open, so an open m_CONN is
        ' closed first and then reopened.
        If m_CONN.State = ConnectionState.Open Then m_CONN.Close()
        m_CONN.Open()
    End Sub
#End Region

#Region "Close Connection"
    Public Sub Connection_Close()
        m_CONN.Close()
    End Sub
#End Region

#Region "GetSensorTypeList"
    ''' <summary>
    ''' Loads every row of usp_tblSensorTypes_SelectAll into tblSensors. The adapter opens and
    ''' closes dCON itself during Fill. Any exception is swallowed without logging, leaving
    ''' tblSensors as the empty table created before the Try.
    ''' </summary>
    Public Sub GetSensorTypeList(ByRef tblSensors As DataTable, ByVal ISLogedError As Boolean, ByVal LogNumber As Long)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        tblSensors = New DataTable
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        da.SelectCommand = dCMD
        ds = New DataSet
        Try

            dCMD.CommandText = "usp_tblSensorTypes_SelectAll"

            ' The DataSet table takes the procedure's name, and the same name pulls it back out on
            ' the next line.
            da.Fill(ds, "usp_tblSensorTypes_SelectAll")
            tblSensors = ds.Tables("usp_tblSensorTypes_SelectAll")

        Catch ex As Exception

        Finally

        End Try
    End Sub
#End Region

#Region "GetSensors_Of_Station"
    ''' <summary>
    ''' Returns an Object status: 0 when the station's sensors, filtered by WMOCode and the Ext
    ''' flag, were loaded into tblSensors, or 2 when anything threw; the failure is not logged, and
    ''' tblSensors keeps whatever the caller passed in.
    ''' </summary>
    Public Function GetSensors_Of_Station(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal Ext As Boolean)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString

        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        da.SelectCommand = dCMD
        Try
            dCMD.CommandText = "usp_GetSensorsOfStation_ByMainExt"
            dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            dCMD.Parameters.AddWithValue("@Ext", Ext)
            Try
                ' ds is created fresh in this call, so the named table does not exist yet; Tables
                ' returns Nothing, Clear throws, and the inner Catch absorbs it before Fill
                ' creates the table. The same pattern recurs in the other readers below.
                ds.Tables("usp_GetSensorsOfStation_ByMainExt").Clear()
            Catch ex As Exception

            End Try


            da.Fill(ds, "usp_GetSensorsOfStation_ByMainExt")
            tblSensors = ds.Tables("usp_GetSensorsOfStation_ByMainExt")

        Catch ex As Exception

            Return 2
        Finally

        End Try
        Return 0
    End Function
#End Region

#Region "GetLoggerModules_Of_Staion"
    ''' <summary>
    ''' Fills tblModules with the logger modules of the named station; on failure the message is
    ''' logged and tblModules is left as passed in.
    ''' </summary>
    Public Sub GetLoggerModules_Of_Staion(ByRef tblModules As DataTable, ByVal StationName As String)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        da.SelectCommand = dCMD

        Try
            dCMD.CommandText = "usp_GetLoggerModulesByStationName"
            dCMD.Parameters.AddWithValue("@StationName", StationName)

            Try
                ds.Tables("usp_GetLoggerModulesByStationName").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_GetLoggerModulesByStationName")
            tblModules = ds.Tables("usp_GetLoggerModulesByStationName")


        Catch ex As Exception
            WriteLogs("GetLoggerModules_Of_Staion: " & ex.Message, "Error_Log")

        Finally

        End Try
    End Sub
#End Region

#Region "Select_Last_24_METARS"
    ''' <summary>
    ''' Returns the number of rows usp_tblMETARs_Select_TOP_24 gave for the station, 0 for an empty
    ''' result, or -1 after logging an exception, so callers can tell an empty history from a failed
    ''' read.
    ''' </summary>
    Public Function Select_Last_24_METARS(ByRef tblMETARS As DataTable, ByVal WMOCode As String) As Long
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString

        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        da.SelectCommand = dCMD
        Try
            dCMD.CommandText = "usp_tblMETARs_Select_TOP_24"
            dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_tblMETARs_Select_TOP_24").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblMETARs_Select_TOP_24")
            tblMETARS = ds.Tables("usp_tblMETARs_Select_TOP_24")
            Return tblMETARS.Rows.Count

        Catch ex As Exception
            WriteLogs("usp_tblMETARs_Select_TOP_24(2): " & ex.Message, "Error_Log")
            Return -1
        Finally

        End Try

    End Function
#End Region

#Region "Select_Last_24_SYNOPS"
    ''' <summary>
    ''' Same contract as Select_Last_24_METARS against usp_tblSYNOPs_Select_TOP_24: row count on
    ''' success, -1 on a logged failure.
    ''' </summary>
    Public Function Select_Last_24_SYNOPS(ByRef tblSYNOPS As DataTable, ByVal WMOCode As String) As Long
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString

        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        da.SelectCommand = dCMD
        Try
            dCMD.CommandText = "usp_tblSYNOPs_Select_TOP_24"
            dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_tblSYNOPs_Select_TOP_24").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_tblSYNOPs_Select_TOP_24")
            tblSYNOPS = ds.Tables("usp_tblSYNOPs_Select_TOP_24")
            Return tblSYNOPS.Rows.Count
        Catch ex As Exception
            WriteLogs("usp_tblSYNOPs_Select_TOP_24(2): " & ex.Message, "Error_Log")
            Return -1
        Finally

        End Try
    End Function
#End Region

#Region "Update_Value_Of_Sensors"
    ''' <summary>
    ''' Writes each row's SensorValue and LastValueUpdatedDateTime back through one stored procedure
    ''' call per row. There is no transaction: rows before a failing one stay written, the failure
    ''' is logged and 1 returned, and 0 means the loop finished. dCON.Open sits outside any Try, so
    ''' a connection failure reaches the caller as an exception.
    ''' </summary>
    Public Function Update_Value_Of_Sensors(ByVal tblSensors As DataTable) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim dr As DataRow
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets each update wait without limit instead of the default 30 seconds.
        dCMD.CommandTimeout = 0
        dCON.Open()
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            dr = tblSensors.Rows(i)
            ' Rows of type Manual Input are skipped and keep their stored value.
            If tblSensors.Rows(i).Item("SensorTypeName") <> "Manual Input" Then
                Try
                    dCMD.Parameters.Clear()
                    dCMD.CommandText = "usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID"
                    dCMD.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", dr.Item("JoinSensorType_LoggerModuleID"))
                    dCMD.Parameters.AddWithValue("@SensorValue", dr.Item("SensorValue"))
                    ' The month comes from the row's own timestamp, so a value stamped in March
                    ' goes out with @MonthNum 3; a timestamp CDate cannot read throws and ends the
                    ' loop with 1.
                    dCMD.Parameters.AddWithValue("@MonthNum", CDate(dr.Item("LastValueUpdatedDateTime")).Month)
                    dCMD.Parameters.AddWithValue("@LastValueUpdatedDateTime", dr.Item("LastValueUpdatedDateTime"))
                    dCMD.ExecuteNonQuery()
                Catch ex As Exception
                    WriteLogs("usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID: " & ex.Message, "Error_Log")
                    dCON.Close()
                    Return 1
                End Try
            End If
            dr = Nothing
        Next
        dCON.Close()
        Return 0
    End Function

#End Region

#Region "InsertAWSLogsIntoSampling"
    ''' <summary>
    ''' Parses one fixed-width logger line and inserts one sampling row per mapped numeric field.
    ''' Returns 1 only when an insert fails, after logging and with earlier inserts already stored;
    ''' a malformed header or any other error is logged by the outer Catch and still returns 0.
    ''' </summary>
    Public Function InsertAWSLogsIntoSampling(ByVal tblSensors As DataTable, ByVal WMOCode As String, ByVal strLog As String, ByVal Correspondence() As Byte) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim SampleDateTime As Date
        Dim strValue As String = ""
        Dim strError As String = ""
        Dim dr As DataRow
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure


        dCON.Open()
        Try
            ' The first 25 characters hold the date and the next 25 the time, each space padded;
            ' they are trimmed, joined with a space and parsed as one timestamp shared by every
            ' row of this line.
            SampleDateTime = CDate(Trim(strLog.Substring(0, 25)) & " " & Trim(strLog.Substring(25, 25)))
            ' Dropping the 50-character header makes field i start at i * 25 in what remains.
            strLog = strLog.Substring(50)
            ' Correspondence has one entry per expected field, and its length, not the line
            ' length, drives the loop. Example: with four entries and 75 characters left, fields 0
            ' to 2 read normally, while Substring(75, 25) for field 3 throws, so that field
            ' becomes * and is logged as non-reference with the exception text.
            For i As Integer = 0 To Correspondence.Count - 1
                Try
                    strValue = Trim(strLog.Substring(i * 25, 25))
                Catch ex As Exception
                    strError = ex.Message
                    strValue = "*"
                End Try
                ' Blank fields are skipped silently; text that IsNumeric rejects, including the *
                ' marker, falls to the Else branch.
                If Trim(strValue) <> "" AndAlso IsNumeric(strValue) Then

                    ' A Correspondence byte is the row index in tblSensors for this field, and 255
                    ' marks a field with no sensor, skipped without logging. Example:
                    ' Correspondence(2) = 5 stores field 2 against row 5; an index past the
                    ' table's rows throws outside the inner Try and lands in the outer Catch.
                    If Correspondence(i) <> 255 Then
                        dr = tblSensors.Rows(Correspondence(i))
                        Try
                            ' Sensors aliased NA are mapped but not stored.
                            If dr.Item("SensorAliasName") <> "NA" Then
                                dCMD.Parameters.Clear()
                                dCMD.CommandText = "usp_tblSamplings_Insert_For_Station"
                                dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
                                dCMD.Parameters.AddWithValue("@Fk_JoinSensorType_LoggerModuleID", dr.Item("JoinSensorType_LoggerModuleID"))
                                ' Val always treats a period as the decimal separator, whatever
                                ' the machine's culture, and reads only the leading numeric part
                                ' of the text.
                                dCMD.Parameters.AddWithValue("@Value", Val(strValue))
                                dCMD.Parameters.AddWithValue("@MonthNum", SampleDateTime.Month)
                                dCMD.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
                                dCMD.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            WriteLogs("usp_tblSamplings_Insert_For_Station()-1: " & ex.Message, "Error_Log")
                            dCON.Close()
                            Return 1
                        End Try
                        dr = Nothing
                    End If
                Else

                    ' Text that is present but not numeric is logged as Info with its field index,
                    ' value and any Substring error.
                    If Trim(strValue) <> "" Then
                        WriteLogs("There is an Non-reference Value in Log :" & i.ToString & ":[" & strValue & "]:[" & strError & "]", "Info")
                    End If
                End If
            Next
        Catch ex As Exception
            ' Reached for a short or unparsable header or an out-of-range row index; the method
            ' still closes the connection and returns 0.
            WriteLogs("usp_tblSamplings_Insert_For_Station()-2: " & ex.Message, "Error_Log")
        End Try
        dCON.Close()
        Return 0
    End Function
#End Region

#Region "InsertLufftAWSLogsIntoSampling"
    ''' <summary>
    ''' Variant for a line carrying a single value after the same 50-character date and time header:
    ''' the whole trimmed remainder is the value, and item_Count selects the row of tblSensors it
    ''' belongs to. Return codes match InsertAWSLogsIntoSampling: 1 only for a failed insert, 0
    ''' otherwise, including a logged header or index failure.
    ''' </summary>
    Public Function InsertLufftAWSLogsIntoSampling(ByVal tblSensors As DataTable, ByVal WMOCode As String, ByVal strLog As String, ByVal Correspondence() As Byte, ByVal item_Count As Long) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim SampleDateTime As Date
        Dim strValue As String = ""
        Dim strError As String = ""
        Dim dr As DataRow
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure


        dCON.Open()
        Try
            SampleDateTime = CDate(Trim(strLog.Substring(0, 25)) & " " & Trim(strLog.Substring(25, 25)))
            strLog = strLog.Substring(50)
            Try
                strValue = Trim(strLog)
            Catch ex As Exception
                strError = ex.Message
                strValue = "*"
            End Try
            If Trim(strValue) <> "" AndAlso IsNumeric(strValue) Then
                ' item_Count plays the role that Correspondence(i) plays in the multi-field
                ' version; there is no 255 sentinel here.
                dr = tblSensors.Rows(item_Count)
                Try
                    If dr.Item("SensorAliasName") <> "NA" Then
                        dCMD.Parameters.Clear()
                        dCMD.CommandText = "usp_tblSamplings_Insert_For_Station"
                        dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
                        dCMD.Parameters.AddWithValue("@Fk_JoinSensorType_LoggerModuleID", dr.Item("JoinSensorType_LoggerModuleID"))
                        dCMD.Parameters.AddWithValue("@Value", Val(strValue))
                        dCMD.Parameters.AddWithValue("@MonthNum", SampleDateTime.Month)
                        dCMD.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
                        dCMD.ExecuteNonQuery()

                    End If
                Catch ex As Exception
                    WriteLogs("usp_tblSamplings_Insert_For_Station()-1: " & ex.Message, "Error_Log")
                    dCON.Close()
                    Return 1
                End Try
                dr = Nothing

            Else

                If Trim(strValue) <> "" Then
                    WriteLogs("There is an Non-reference Value in Log :" & item_Count.ToString & ":[" & strValue & "]:[" & strError & "]", "Info")
                End If
            End If

        Catch ex As Exception
            WriteLogs("usp_tblSamplings_Insert_For_Station()-2: " & ex.Message, "Error_Log")
        End Try
        dCON.Close()
        Return 0
    End Function
#End Region

#Region "Insert_Value_of_Sensors_to_tblFRCs"
    ''' <summary>
    ''' Inserts each row's SensorValue through usp_tblFRCs_Insert_For_Station, all stamped with the
    ''' one LastValueUpdatedDateTime passed in rather than each row's own time. NA aliases are
    ''' skipped; the first failure logs the WMO code and join ID, closes and returns 1, leaving
    ''' earlier inserts stored.
    ''' </summary>
    Public Function Insert_Value_of_Sensors_to_tblFRCs(ByVal tblSensors As DataTable, ByVal LastValueUpdatedDateTime As DateTime, ByVal WMOCode As String) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim dr As DataRow
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCON.Open()

        For i As Integer = 0 To tblSensors.Rows.Count - 1
            dr = tblSensors.Rows(i)
            Try
                If tblSensors.Rows(i).Item("SensorAliasName") <> "NA" Then
                    dCMD.Parameters.Clear()
                    dCMD.CommandText = "usp_tblFRCs_Insert_For_Station"
                    dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
                    dCMD.Parameters.AddWithValue("@Fk_JoinSensorType_LoggerModuleID", dr.Item("JoinSensorType_LoggerModuleID"))
                    dCMD.Parameters.AddWithValue("@Value", dr.Item("SensorValue"))
                    ' @MonthNum comes from the shared timestamp, so every row of one call carries
                    ' the same month.
                    dCMD.Parameters.AddWithValue("@MonthNum", LastValueUpdatedDateTime.Month)
                    dCMD.Parameters.AddWithValue("@FRCDateTime", LastValueUpdatedDateTime)
                    dCMD.ExecuteNonQuery()

                End If
            Catch ex As Exception
                WriteLogs("usp_tblFRCs_Insert_For_Station:" & WMOCode & ex.Message, "Error_Log")
                WriteLogs("WMOCode:" & WMOCode & "JoinSensorType_LoggerModuleID:" & dr.Item("JoinSensorType_LoggerModuleID"), "Error_Log")
                dCON.Close()
                Return 1
            End Try
            dr = Nothing
        Next
        dCON.Close()
        Return 0
    End Function
#End Region

#Region "ClearAllModulesByStation"
    ''' <summary>
    ''' Runs usp_ClearLoggerModulesByStationName for the station and returns 0, or 1 when the call
    ''' throws; the Finally closes dCON on both paths, and nothing is logged.
    ''' </summary>
    Public Function ClearAllModulesByStation(ByVal StationName As String) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection

        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure

        dCON.Open()

        Try
            dCMD.Parameters.AddWithValue("@StationName", StationName)
            dCMD.CommandText = "usp_ClearLoggerModulesByStationName"
            dCMD.ExecuteNonQuery()
        Catch ex As Exception
            Return 1
        Finally
            dCON.Close()
        End Try
        Return 0
    End Function
#End Region

#Region "GetSampling_For_Synch"
    Public Function GetSampling_For_Synch(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal LastReadOut_SampleID As Decimal)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString

        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        da.SelectCommand = dCMD

        Try
            dCMD.CommandText = "usp_tblSamplings_Synch_With_DCS"
            dCMD.Parameters.AddWithValue("@SampleID", LastReadOut_SampleID)
            dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("usp_tblSamplings_Synch_With_DCS").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "usp_tblSamplings_Synch_With_DCS")
            tblSensors = ds.Tables("usp_tblSamplings_Synch_With_DCS")

        Catch ex As Exception

            WriteLogs("GetSampling_For_Synch_2: " & ex.Message, "Error_Log")
            Return 2
        Finally

        End Try
        Return 0
    End Function
#End Region

#Region "SYNOPs_Update_Sent"
    ''' <summary>
    ''' Marks each listed SYNOP as sent by passing its SYNOPID to usp_tblSYNOPs_Sent_Update, one
    ''' call per row on a single open connection. The first failure closes and returns 1 without
    ''' logging, and rows already handled stay marked.
    ''' </summary>
    Public Function SYNOPs_Update_Sent(ByVal tblSYNOPs As DataTable) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim dr As DataRow
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure

        dCON.Open()
        For i As Integer = 0 To tblSYNOPs.Rows.Count - 1
            dr = tblSYNOPs.Rows(i)
            Try
                dCMD.CommandText = "usp_tblSYNOPs_Sent_Update"
                dCMD.Parameters.Clear()
                dCMD.Parameters.AddWithValue("@SYNOPID", tblSYNOPs.Rows(i).Item("SYNOPID"))
                dCMD.ExecuteNonQuery()
            Catch ex As Exception
                dCON.Close()
                Return 1
            End Try
        Next
        dCON.Close()
        Return 0
    End Function
#End Region

#Region "METARs_Update_Sent"
    ''' <summary>
    ''' Mirror of SYNOPs_Update_Sent for METARID values and usp_tblMETARs_Sent_Update, with the same
    ''' 0 or 1 result and no logging.
    ''' </summary>
    Public Function METARs_Update_Sent(ByVal tblMETARs As DataTable) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim dr As DataRow
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure

        dCON.Open()
        For i As Integer = 0 To tblMETARs.Rows.Count - 1
            dr = tblMETARs.Rows(i)
            Try
                dCMD.CommandText = "usp_tblMETARs_Sent_Update"
                dCMD.Parameters.Clear()
                dCMD.Parameters.AddWithValue("@METARID", tblMETARs.Rows(i).Item("METARID"))
                dCMD.ExecuteNonQuery()
            Catch ex As Exception

                dCON.Close()
                Return 1
            End Try
        Next
        dCON.Close()
        Return 0
    End Function
#End Region

#Region "GetFormulaByJoinID"
    ''' <summary>
    ''' Reads the formula for one join ID through ExecuteScalar into strFormula and returns 0, or
    ''' logs and returns 1. When the procedure yields no rows ExecuteScalar returns Nothing, so
    ''' strFormula becomes Nothing with a 0 result.
    ''' </summary>
    Public Function GetFormulaByJoinID(ByVal JoinID As Long, ByRef strFormula As String) As Long
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCON.Open()
        Try
            dCMD.CommandText = "usp_getFormulaByJoinID"
            dCMD.Parameters.AddWithValue("@JoinID", JoinID)
            strFormula = dCMD.ExecuteScalar
        Catch ex As Exception
            WriteLogs("GetFormulaByJoinID:JoinID:" & JoinID & ": " & ex.Message, "Error_Log")
            dCON.Close()
            Return 1
        End Try
        dCON.Close()
        Return 0
    End Function
#End Region

#Region "GettblSamplings_Select_byFuncANDAliasNameANDMin"
    ''' <summary>
    ''' Returns its data only through tblStation; the Double result is never assigned, so every path
    ''' yields 0. min and func go to the procedure as strings, unchanged, and a failure is logged
    ''' with tblStation left as passed in.
    ''' </summary>
    Public Function GettblSamplings_Select_byFuncANDAliasNameANDMin(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal min As String, ByVal func As String) As Double
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet


        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCMD.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDMin"
        da.SelectCommand = dCMD

        dCMD.Parameters.AddWithValue("@Aliasname", aliasname)
        dCMD.Parameters.AddWithValue("@wmocode", wmocode)
        dCMD.Parameters.AddWithValue("@Min", min)
        dCMD.Parameters.AddWithValue("@func", func)
        Try
            Try
                ds.Tables("tblSamplings_Select_byFuncANDAliasNameANDMin").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "tblSamplings_Select_byFuncANDAliasNameANDMin")
            tblStation = ds.Tables("tblSamplings_Select_byFuncANDAliasNameANDMin")

        Catch ex As Exception
            WriteLogs("GettblSamplings_Select_byFuncANDAliasNameANDMin: " & ex.Message, "Error_Log")
        End Try
    End Function

#End Region

#Region "GettblJoinSensorType_LoggerModule_SelectAllbywmocodeANDAliasName"
    ''' <summary>
    ''' Selects the join rows for the station and alias into tblStation under the DataSet table name
    ''' usp_GetStationInfoByStationWMOCode; like the other filtered readers its Double result is
    ''' always 0 and failures are only logged.
    ''' </summary>
    Public Function GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String) As Double
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCMD.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName"
        da.SelectCommand = dCMD

        dCMD.Parameters.AddWithValue("@Aliasname", aliasname)
        dCMD.Parameters.AddWithValue("@wmocode", wmocode)
        Try
            Try
                ds.Tables("usp_GetStationInfoByStationWMOCode").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_GetStationInfoByStationWMOCode")
            tblStation = ds.Tables("usp_GetStationInfoByStationWMOCode")

        Catch ex As Exception
            WriteLogs("usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName: " & ex.Message, "Error_Log")
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Appends a timestamped line to the day's text file when MainLoggingEnabled is True, then,
    ''' whatever that switch says, sends the same text and LOGTYPENAME to
    ''' mduShared.DatabaseLayer.usp_tblLogs_Insert, ignoring any error there. It does not go through
    ''' this class's own usp_tblLogs_Insert.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String, ByVal LOGTYPENAME As String)
        Dim myDate As String = ""
        If CA.GetConfigItem(RegPath, "MainLoggingEnabled") = True Then

            ' Spins until this call owns busy_logfile: the flag is tested and set under logLock,
            ' and while another call holds it the lock is released and DoEvents runs before the
            ' next attempt.
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                System.Windows.Forms.Application.DoEvents()
            Loop
            Try
                myDate = Format(Now(), "yyyyMMdd")
                ' The day folder is LoggingPath with the yyyyMMdd stamp appended directly, so
                ' LoggingPath needs its own trailing separator for the folder to sit inside it;
                ' the file name repeats the date as yyyy_MM_dd.
                If Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & myDate) Then System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & myDate)

                ' Opened in append mode, so repeated calls on one day add to the same file.
                Dim writer As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & myDate & "\AWS_Main_Service_DB_" & Format(Now(), "yyyy_MM_dd") & ".txt", True)

                writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":" & log)
                writer.Close()
            Catch ex As Exception
                ' If the main append fails, the error goes to a separate Log_Error file in the
                ' same day folder; a failure there is dropped.
                Try
                    Dim writer As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & myDate & "\AWS_Main_Service_DB_Log_Error_" & Format(Now(), "yyyy_MM_dd") & ".txt", True)

                    writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":AWS_Main_Service_DB: " & ex.Message, "Error_Log")
                    writer.Close()
                Catch ex2 As Exception

                End Try
            Finally
                ' Releases the flag on every path through the Try so waiting callers can proceed.
                busy_logfile = False
            End Try

        End If
        Try

            ' Uses the WMOCode configured under RegPath rather than any station passed in, with a
            ' yyyy/MM/dd HH:mm:ss time string.
            mduShared.DatabaseLayer.usp_tblLogs_Insert(CA.GetConfigItem(RegPath, "WMOCode"), "AWS_Main_Service", "AWS_Main_Service_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), LOGTYPENAME, log)

        Catch ex As Exception
        End Try

    End Sub

#Region "GettblFRCs_Select_byFuncANDAliasNameANDhour"
    ''' <summary>
    ''' Hour-based FRC aggregate into tblStation; hour and func are strings passed straight to the
    ''' procedure, the Double result is always 0 and failures are only logged.
    ''' </summary>
    Public Function GettblFRCs_Select_byFuncANDAliasNameANDhour(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal hour As String, ByVal func As String) As Double
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCMD.CommandText = "usp_tblFRCs_Select_byFuncANDAliasNameANDHour"
        da.SelectCommand = dCMD

        dCMD.Parameters.AddWithValue("@Aliasname", aliasname)
        dCMD.Parameters.AddWithValue("@wmocode", wmocode)
        dCMD.Parameters.AddWithValue("@hour", hour)
        dCMD.Parameters.AddWithValue("@func", func)

        Try
            Try
                ds.Tables("usp_tblFRCs_Select_byFuncANDAliasNameANDHour").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_tblFRCs_Select_byFuncANDAliasNameANDHour")
            tblStation = ds.Tables("usp_tblFRCs_Select_byFuncANDAliasNameANDHour")
        Catch ex As Exception
            WriteLogs("GettblFRCs_Select_byFuncANDAliasNameANDhour: " & ex.Message, "Error_Log")
        End Try
    End Function

#End Region

#Region "GettblSampling_Select_byFuncANDAliasNameANDhour"
    ''' <summary>
    ''' Hour-based counterpart for samplings, with the same contract as
    ''' GettblFRCs_Select_byFuncANDAliasNameANDhour.
    ''' </summary>
    Public Function GettblSamplings_Select_byFuncANDAliasNameANDhour(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal hour As String, ByVal func As String) As Double
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet


        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCMD.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDHour"
        da.SelectCommand = dCMD

        dCMD.Parameters.AddWithValue("@Aliasname", aliasname)
        dCMD.Parameters.AddWithValue("@wmocode", wmocode)
        dCMD.Parameters.AddWithValue("@hour", hour)
        dCMD.Parameters.AddWithValue("@func", func)

        Try
            Try
                ds.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou").Clear()
            Catch ex As Exception

            End Try

            da.Fill(ds, "tblSamplings_Select_byFuncANDAliasNameANDHou")
            tblStation = ds.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou")
        Catch ex As Exception
            WriteLogs("GettblSamplings_Select_byFuncANDAliasNameANDhour: " & ex.Message, "Error_Log")
        End Try
    End Function

#End Region

#Region "GetStationInfo_Load"
    ''' <summary>
    ''' WMOCode is both lookup key and output: it selects the station, then is overwritten with the
    ''' value read back. Only the first returned row is used; with no rows Rows(0) throws, the inner
    ''' Catch logs it, and every ByRef argument keeps its incoming value, while a column failing
    ''' midway leaves the earlier ones already set.
    ''' </summary>
    Public Sub GetStationInfo_Load(ByRef StationName As String, ByRef WMOCode As String, ByRef ICAOCode As String, ByRef Longitude As String, ByRef Latitude As String, ByRef Height As String, ByRef StationTypeName As String)
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Dim tblStation As DataTable
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        dCON.ConnectionString = Me.m_Connection.ConnectionString
        dCMD.Connection = dCON
        dCMD.CommandType = CommandType.StoredProcedure
        dCMD.CommandText = "usp_GetStationInfo_Load"
        dCMD.Parameters.Clear()
        dCMD.Parameters.AddWithValue("@WMOCode", WMOCode)
        da.SelectCommand = dCMD
        Try
            Try
                ds.Tables("usp_GetStationInfo_Load").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "usp_GetStationInfo_Load")
            tblStation = ds.Tables("usp_GetStationInfo_Load")
            Try
                StationName = tblStation.Rows(0).Item("StationName")
                WMOCode = tblStation.Rows(0).Item("WMOCode")
                ' The source column is named IKAOCode and feeds ICAOCode.
                ICAOCode = tblStation.Rows(0).Item("IKAOCode")
                Longitude = tblStation.Rows(0).Item("GPSLongitude")
                Latitude = tblStation.Rows(0).Item("GPSLatitude")
                Height = tblStation.Rows(0).Item("GPSHeight")
                StationTypeName = tblStation.Rows(0).Item("StationTypeName")
            Catch ex As Exception
                WriteLogs("GetStationInfo_Load()-1: " & ex.Message, "Error_Log")

            End Try

        Catch ex As Exception
            WriteLogs("GetStationInfo_Load()-2: " & ex.Message, "Error_Log")
        End Try
    End Sub
#End Region

#Region "usp_tblLogs_Insert"
    ''' <summary>
    ''' Inserts one row through usp_tblLogs_Insert only when EVENTLOGMAINSERVICE is True, passing
    ''' the caller's time string as is. Every error, including reading the setting, is swallowed,
    ''' and the command and connection are disposed in the Finally whether or not the insert ran.
    ''' </summary>
    Public Sub usp_tblLogs_Insert(ByVal WMOcode As String, ByVal ComponentName As String, ByVal LogSubjectName As String, ByVal strDateTime As String, ByVal LogTypeName As String, ByVal Description As String)
        Try
            If CA.GetConfigItem(RegPath, "EVENTLOGMAINSERVICE") = True Then
                Dim dCMD As New SqlCommand
                Dim dCON As New SqlConnection
                Try
                    dCON.ConnectionString = Me.m_Connection.ConnectionString
                    dCMD.Connection = dCON
                    dCMD.CommandType = CommandType.StoredProcedure
                    ' No command timeout, so a blocked insert waits without limit.
                    dCMD.CommandTimeout = 0
                    dCON.Open()
                    dCMD.CommandText = "usp_tblLogs_Insert"
                    dCMD.Parameters.AddWithValue("@WMOCode", WMOcode)
                    dCMD.Parameters.AddWithValue("@DateTime", strDateTime)
                    dCMD.Parameters.AddWithValue("@ComponentName", ComponentName)
                    dCMD.Parameters.AddWithValue("@LogSubjectName", LogSubjectName)
                    dCMD.Parameters.AddWithValue("@LogTypeName", LogTypeName)
                    dCMD.Parameters.AddWithValue("@Description", Description)
                    dCMD.ExecuteNonQuery()
                    dCON.Close()
                Catch ex As Exception

                Finally
                    dCMD.Dispose()
                    dCON.Dispose()
                End Try

            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
