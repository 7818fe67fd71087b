' Wraps SQL Server stored procedures for the report service: the read methods fill a DataTable and
' hand it back through a ByRef argument, and the write methods insert or update report rows whose
' content is either text or a byte array. Every method builds its own SqlConnection from a
' connection string held elsewhere, runs one StoredProcedure command with arguments added by
' AddWithValue, and shares no connection with the other methods. Every Catch writes a row through
' usp_tblLogs_Insert tagged with stWmocode, and some also write to the report log. Each failure
' becomes a numeric code instead of an exception: 2, 3 or -1 depending on the method. In the
' insert methods, 3 marks an error message containing "duplicate".
Imports System
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class clsDataBase

    ''' <summary>
    ''' Runs usp_tblFRC_ComputingSensors for one station, time window and alias, and returns the
    ''' filled table through tblSensors. With no declared return type the function returns Object: 0
    ''' on success and 3 on any failure. On failure tblSensors keeps whatever the caller passed in,
    ''' because it is assigned only after Fill succeeds.
    ''' </summary>
    Public Function tblFRC_ComputingSensors(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String, ByVal aliasname As String)
        Dim ada As New SqlDataAdapter, ds As DataSet, command As SqlCommand, oConnection As SqlConnection
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        ' The trace line joins the four arguments with no separators, so "1234" and "2020" read as
        ' "12342020". The empty Catch keeps a logging failure from stopping the query.
        Try
            mduMain.WriteLogStandardReports("temp12 param= " & WMOCode & StartDateTime & EndDateTime & aliasname)
        Catch ex As Exception

        End Try
        ds = New DataSet
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ' The connection is never opened here: SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again when done.
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblFRC_ComputingSensors"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            command.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            command.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            command.Parameters.AddWithValue("@aliasname", aliasname)
            ' Any exception from clearing is ignored, and Fill below creates or fills the table
            ' under the same name, so the name in Clear, Fill and the lookup must match.
            Try
                ds.Tables("tblFRC_ComputingSensors").Clear()
            Catch ex As Exception

            End Try
            ada.Fill(ds, "tblFRC_ComputingSensors")
            ' tblSensors receives the DataTable object owned by the local DataSet, not a copy.
            tblSensors = ds.Tables("tblFRC_ComputingSensors")
            mduMain.WriteLogStandardReports("cal temp12")
        Catch ex As Exception
            mduMain.WriteLogStandardReports("temp12 sp err " & ex.Message)
            ' The error row is tagged with stWmocode, not the WMOCode argument. The procedure name
            ' is joined to the message with no separator.
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblFRC_ComputingSensors" & ex.Message)
            Return 3
        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Runs usp_Get_Sensor_MinMax for one sensor alias and returns the rows through tblmin. Unlike
    ''' the other methods, its connection string comes from m_Connection rather than
    ''' mduMain.DatabaseLayer. On success it reaches End Function without a Return, so the Long
    ''' result is its default, 0. On failure it returns -1 and leaves tblmin untouched.
    ''' </summary>
    Public Function Select_MinMaxValues(ByRef tblmin As DataTable, ByVal senaliasname As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        command = New SqlCommand
        oConnection = New SqlConnection
        oConnection.ConnectionString = m_Connection.ConnectionString
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_Get_Sensor_MinMax"
            command.Parameters.AddWithValue("@senaliasname", senaliasname)
            ' The station is not an argument: whatever stWmocode holds at call time is sent as
            ' @wmocode.
            command.Parameters.AddWithValue("@wmocode", stWmocode)
            Try
                ds.Tables("usp_Get_Sensor_MinMax").Clear()
            Catch ex As Exception

            End Try
            ada.Fill(ds, "usp_Get_Sensor_MinMax")
            tblmin = ds.Tables("usp_Get_Sensor_MinMax")
        Catch ex As Exception

            mduMain.WriteLogStandardReports("usp_Get_Sensor_MinMax:" & ex.Message)
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_Get_Sensor_MinMax" & ex.Message)
            Return (-1)

        End Try


    End Function
    ''' <summary>
    ''' The Single return value is a status, not a sensor reading: 0 when the table for SenName at
    ''' stWmocode has been placed in tblSensors, and 2 when the query failed. Open runs before the
    ''' Try, so a connection failure reaches the caller as an exception instead of a code.
    ''' </summary>
    Public Function GetSensorValue(ByRef tblSensors As DataTable, ByVal SenName As String) As Single
        Dim ada As New SqlDataAdapter, ds As New DataSet, oConnection As SqlConnection
        Dim command As SqlCommand
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        oConnection.Open()
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblJoinSensorType_LoggerModule_SensorValue"
            command.Parameters.AddWithValue("@SenName", SenName)
            command.Parameters.AddWithValue("@wmocode", stWmocode)
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SensorValue").Clear()
            Catch ex As Exception

            End Try
            ' The connection is already open, so Fill leaves it open. For that reason both the
            ' Catch and the success path close it explicitly.
            ada.Fill(ds, "tblJoinSensorType_LoggerModule_SensorValue")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SensorValue")
        Catch ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblJoinSensorType_LoggerModule_SensorValue" & ex.Message)
            oConnection.Close()
            Return 2
        End Try
        oConnection.Close()
        Return 0

    End Function

    ''' <summary>
    ''' Returns the station rows for WMOCode through tblSensors. With no declared type the function
    ''' returns Object: 2 on failure. On success it reaches End Function with no Return, so the
    ''' caller gets Nothing rather than 0.
    ''' </summary>
    Public Function tblStations_SelectRowByWMOCode(ByRef tblSensors As DataTable, ByVal WMOCode As String)
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        command = New SqlCommand
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblStations_SelectRowByWMOCode"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ds.Tables("tblStations_SelectRowByWMOCode").Clear()
            Catch ex As Exception

            End Try
            ada.Fill(ds, "tblStations_SelectRowByWMOCode")
            tblSensors = ds.Tables("tblStations_SelectRowByWMOCode")
        Catch ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblStations_SelectRowByWMOCode" & ex.Message)
            Return 2
        End Try

    End Function

    ''' <summary>
    ''' Inserts one text report through usp_tblReports_Insert. It returns 0 on success, 3 when the
    ''' error message contains "duplicate", and 2 for any other error. Open runs before the Try, so
    ''' a connection failure escapes as an exception. Once the connection is open, the Finally
    ''' closes it on every path, including the Returns inside the Catch.
    ''' </summary>
    Public Function tblReports_Insert(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent As String, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        oConnection.Open()
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblReports_Insert"
            ' CLng runs inside the Try, so a code such as "ABC" throws an InvalidCastException
            ' whose message lacks "duplicate", and the method returns 2. A code such as "40754" is
            ' sent as the Long 40754.
            command.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            command.Parameters.AddWithValue("@dt", dt)
            command.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            command.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            command.Parameters.AddWithValue("@ReportContent", ReportContent)
            command.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            command.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            command.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            command.Parameters.AddWithValue("@UserName", Username)
            command.Parameters.AddWithValue("@Auto", Auto)
            command.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            ' The affected-row count is discarded: only the absence of an exception counts as
            ' success.
            command.ExecuteNonQuery()
        Catch ex As Exception
            ' The test is a case-sensitive Contains on the message text. SQL Server key-violation
            ' messages contain "duplicate key" and so give 3; a message spelled "Duplicate" would
            ' fall to 2.
            If ex.Message.Contains("duplicate") = True Then
                mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Insert" & ex.Message)
                Return 3
            Else
                mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Insert" & ex.Message)
                Return 2
            End If
        Finally
            oConnection.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Has the same arguments and return codes as tblReports_Insert but calls
    ''' usp_tblReports_Insert_Automatic. It runs the procedure with ExecuteScalar so that the first
    ''' column of the first result row can be logged as id. It also traces the parameters before the
    ''' call and the outcome after it in the report log.
    ''' </summary>
    Public Function usp_tblReports_Insert_Automatic(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent As String, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        Dim id As String

        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString

        oConnection.Open()
        command = New SqlCommand
        ' A CommandTimeout of 0 removes the time limit, so the call waits for as long as the
        ' procedure runs.
        command.CommandTimeout = 0
        command.Connection = oConnection

        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            ' CLng(wmocode) is also evaluated in this trace. If it fails here, the Catch only logs
            ' it, and the same conversion fails again in the parameter list below, ending in code
            ' 2.
            mduMain.WriteLogStandardReports("11 item for insert= " & CLng(wmocode) & " , " & CStr(dt) & " , " & ReportTypeName & " , " & FK_StationID & " , " & ReportContent & " , " & ReportDateTime & " , " & SendingToSwitch & " , " & SentToSwitch & " , " & Username & " , " & Auto & " , " & ErrorContent)
        Catch ex As Exception
            mduMain.WriteLogStandardReports("param err for insert " & ex.Message)
        End Try
        Try
            command.CommandText = "usp_tblReports_Insert_Automatic"
            command.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            command.Parameters.AddWithValue("@dt", dt)
            command.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            command.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            command.Parameters.AddWithValue("@ReportContent", ReportContent)
            command.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            command.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            command.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            command.Parameters.AddWithValue("@UserName", Username)
            command.Parameters.AddWithValue("@Auto", Auto)
            command.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            ' ExecuteScalar returns the first column of the first row, which is converted to
            ' String for the success log.
            id = command.ExecuteScalar
            mduMain.WriteLogStandardReports("insert succesfuly" + id)
        Catch ex As Exception
            ' A duplicate is written to the report log as a fixed line without the message; the
            ' full message goes only to the logs table.
            If ex.Message.Contains("duplicate") = True Then
                mduMain.WriteLogStandardReports("duplicate in usp_tblReports_Insert_Automatic")
                mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Insert_Automatic" & ex.Message)
                Return 3
            Else
                mduMain.WriteLogStandardReports("err in usp_tblReports_Insert_Automatic" & ex.Message)
                mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Insert_Automatic" & ex.Message)
                Return 2
            End If
        Finally
            oConnection.Close()
        End Try
        Return 0
    End Function
    Public Function tblReports_Insert_Bufr(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent() As Byte, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        oConnection.Open()
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblReports_Insert_Bufr"
            command.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            command.Parameters.AddWithValue("@dt", dt)
            command.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            command.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            command.Parameters.AddWithValue("@BufrContent", ReportContent)
            command.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            command.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            command.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            command.Parameters.AddWithValue("@UserName", Username)
            command.Parameters.AddWithValue("@Auto", Auto)
            command.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            command.ExecuteNonQuery()
        Catch ex As Exception
            ' Both log targets are written before the duplicate test, so every failure, duplicate
            ' or not, appears in the report log and in the logs table.
            mduMain.WriteLogStandardReports("usp_tblReports_Insert_Bufr db  " & ex.Message)
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Insert_Bufr" & ex.Message)

            If ex.Message.Contains("duplicate") = True Then
                Return 3
            Else
                Return 2
            End If
        Finally
            oConnection.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' The automatic counterpart of tblReports_Insert_Bufr: the same arguments, logging and return
    ''' codes, but it calls usp_tblReports_Insert_Bufr_Automatic. Unlike
    ''' usp_tblReports_Insert_Automatic, it keeps the default command timeout and uses
    ''' ExecuteNonQuery, so no id is read back.
    ''' </summary>
    Public Function usp_tblReports_Insert_Bufr_Automatic(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent() As Byte, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        oConnection.Open()
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblReports_Insert_Bufr_Automatic"
            command.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            command.Parameters.AddWithValue("@dt", dt)
            command.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            command.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            command.Parameters.AddWithValue("@BufrContent", ReportContent)
            command.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            command.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            command.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            command.Parameters.AddWithValue("@UserName", Username)
            command.Parameters.AddWithValue("@Auto", Auto)
            command.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            command.ExecuteNonQuery()
        Catch ex As Exception
            mduMain.WriteLogStandardReports("usp_tblReports_Insert_Bufr_Automatic db  " & ex.Message)
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Insert_Bufr_Automatic" & ex.Message)
            If ex.Message.Contains("duplicate") = True Then
                Return 3
            Else
                Return 2
            End If
        Finally
            oConnection.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Sends the same eleven arguments as the binary inserts to usp_tblReports_Update_BUFR. The
    ''' affected-row count is discarded, so an update that matches no rows still returns 0. Failures
    ''' are not split by message: any exception, including a failed CLng(wmocode), returns 2 and is
    ''' recorded only in the logs table.
    ''' </summary>
    Public Function tblReports_Update_BUFR(ByVal wmocode As String, ByVal dt As String, ByVal ReportTypeName As String, ByVal FK_StationID As Long, ByVal ReportContent() As Byte, ByVal ReportDateTime As Date, ByVal SendingToSwitch As Boolean, ByVal SentToSwitch As Boolean, ByVal Username As String, ByVal Auto As Boolean, ByVal ErrorContent As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, command As SqlCommand, oConnection As SqlConnection
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        oConnection.Open()
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_tblReports_Update_BUFR"
            command.Parameters.AddWithValue("@wmocode", CLng(wmocode))
            command.Parameters.AddWithValue("@dt", dt)
            command.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            command.Parameters.AddWithValue("@FK_StationID", FK_StationID)
            command.Parameters.AddWithValue("@BufrContent", ReportContent)
            command.Parameters.AddWithValue("@ReportDateTime", ReportDateTime)
            command.Parameters.AddWithValue("@SendingToSwitch", SendingToSwitch)
            command.Parameters.AddWithValue("@SentToSwitch", SentToSwitch)
            command.Parameters.AddWithValue("@UserName", Username)
            command.Parameters.AddWithValue("@Auto", Auto)
            command.Parameters.AddWithValue("@ErrorContent", ErrorContent)
            command.ExecuteNonQuery()
        Catch ex As Exception
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_tblReports_Update_BUFR" & ex.Message)
            Return 2
        Finally
            oConnection.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Runs usp_GetStationTypeByWMOCode and returns its rows through tblSensors. It returns 0 on
    ''' success, and 2 on failure with tblSensors unchanged. The connection is never opened
    ''' explicitly, so Fill opens and closes it.
    ''' </summary>
    Public Function GetStationType(ByRef tblSensors As DataTable, ByVal WMOCode As String) As Long
        Dim ada As New SqlDataAdapter, ds As New DataSet, oConnection As SqlConnection
        Dim command As SqlCommand
        oConnection = New SqlConnection
        oConnection.ConnectionString = mduMain.DatabaseLayer.ConnectionString
        command = New SqlCommand
        command.Connection = oConnection
        command.CommandType = CommandType.StoredProcedure
        ada.SelectCommand = command
        Try
            command.CommandText = "usp_GetStationTypeByWMOCode"
            command.Parameters.AddWithValue("@WMOCode", WMOCode)
            Try
                ' The DataSet table is named usp_GetStationType, not after the procedure, and this
                ' Clear, the Fill and the lookup below must all use that same name.
                ds.Tables("usp_GetStationType").Clear()
            Catch ex As Exception

            End Try
            ada.Fill(ds, "usp_GetStationType")
            tblSensors = ds.Tables("usp_GetStationType")
        Catch ex As Exception
            ' Like every other Catch here, it tags the error row with stWmocode, even though a
            ' WMOCode argument is available.
            mduMain.DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_DB", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "usp_GetStationTypeByWMOCode" & ex.Message)
            Return 2
        End Try
        Return 0
    End Function

End Class
