' Wraps a TCP client to exchange a line-based text protocol with a remote DCS. Each send method
' builds a CRLF-separated message with a header line, name and WMO code, optional date and time,
' per-row body lines and a closing "END" line. Incoming data is collected in TCPBuffer until a
' line ending in "END" plus CRLF arrives, and the reply is then turned into one of the DCS_*
' events. For BUFR reports the payload is written to a local file and uploaded by FTP, and only
' its FTP path goes into the message. Settings come from CA under one key, and logging goes to
' daily files guarded by busy flags.
Option Compare Text

Imports PTNTCPClient7
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Public Class clsDCSProtocol
    ''' <summary>
    ''' Key passed to every CA.GetConfigItem call; each setting (paths, FTP host and credentials,
    ''' logging switch) is fetched at the point of use.
    ''' </summary>
    Const regAdd As String = "Software\Lordabex\AWS\Config"
    Dim CA As New clsConfigAccess
    ''' <summary>
    ''' Taken under logLock by WriteLog and cleared in its Finally. busy_Sock_logfile plays the same
    ''' part for WriteLog_DataArrived, so the two log files never wait on each other's flag.
    ''' </summary>
    Public busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    Public busy_Sock_logfile As Boolean = False
    ''' <summary>
    ''' Set by the send methods to the reply they expect, and reset to NONE on connect and on a
    ''' clean disconnect.
    ''' </summary>
    Public Response_State As RES_STATE
    ''' <summary>
    ''' Holds received fragments until a complete reply (one containing "END" plus CRLF) has
    ''' arrived; Client_OnDataArrival empties it after handling.
    ''' </summary>
    Public TCPBuffer As String
    ''' <summary>
    ''' Stored by Synch_DB_With_DCS so the values outlive the call that triggered a connect.
    ''' </summary>
    Public m_LastSampleDateTime As String
    Public m_LastDailyDateTime As String
    Private m_DCS_IP As String
    Private m_DCS_Port As String
    Public Event DCS_Connect()
    Public Event DCS_Disconnect()
    Public Event DCS_Ready_to_Synch(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String)
    Public Event DCS_Command_Response_Arrival(ByVal Response As String)
    Public Event DCS_Channel_Values_Response_Arrival()
    Public Event DCS_Memory_Logs_Response_Arrival()
    Public Event DCS_Reports_Received(ByVal SYN_ConfirmationID As String)
    Public TCPSynckBuffer As String
    ''' <summary>
    ''' Starts True and is set True again when a "Memory Logs=OK" reply arrives.
    ''' </summary>
    Public m_Ready_to_Synch_With_DCS As Boolean = True
    Public WithEvents m_TCPClient As PTNTCPClient
    Public Enum RES_STATE
        NONE = 0
        COMMAND_RES = 1
        CHAN_VAL_RES = 2
        SYNOP_RES = 3
        METAR_RES = 4
        MINMAX_RES = 5
        SPECI_RES = 6
        CLIMAT_RES = 7
        METAR_Half_Hour_RES = 8
        BOUY_RES = 9
    End Enum
    Public Enum OP_TYPE
        CMD_GET = 0
        CMD_SET = 1
    End Enum
    ''' <summary>
    ''' Values 0 to 6 are sent as text inside the message, and values 7 to 13 as BUFR files uploaded
    ''' by FTP. The member name itself, through ToString, is written on the ReportType line.
    ''' </summary>
    Public Enum REP_TYPE As Integer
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

    End Enum
    Public Property DCS_IP() As String
        Get
            Return Me.m_DCS_IP
        End Get
        Set(ByVal value As String)
            Me.m_DCS_IP = value
        End Set
    End Property
    Public Property DCS_Port() As String
        Get
            Return Me.m_DCS_Port
        End Get
        Set(ByVal value As String)
            Me.m_DCS_Port = value
        End Set
    End Property
    ''' <summary>
    ''' A failure to create the client is only logged, so the buffers and state are still
    ''' initialised.
    ''' </summary>
    Public Sub New()
        Try
            m_TCPClient = New PTNTCPClient
        Catch ex As Exception
            WriteLog("DSC_NEW m_TCPClient:" & ex.Message)
        End Try

        TCPBuffer = ""
        TCPSynckBuffer = ""
        Response_State = RES_STATE.NONE
    End Sub
    Public Property Ready_to_Synch_With_DCS() As Boolean
        Get
            Return m_Ready_to_Synch_With_DCS
        End Get
        Set(ByVal value As Boolean)
            m_Ready_to_Synch_With_DCS = value
        End Set
    End Property
    ''' <summary>
    ''' Val reads the leading number of the port text, so "502x" gives 502 and non-numeric text
    ''' gives 0. Returns 0 when Connect does not throw and 1 after logging the exception.
    ''' DCS_Connect is raised later through Client_Connected.
    ''' </summary>
    Public Function ConnectToDCS(ByVal DCS_IP As String, ByVal DCS_Port As String) As Long
        Try
            m_TCPClient.Connect(DCS_IP, CInt(Val(DCS_Port)))
            Return (0)
        Catch ex As Exception
            WriteLog("Connecting to DCS:" & ex.Message)
            Return (1)
        End Try
    End Function

    Public Function DisconnectFromDCS() As Long
        Try
            m_TCPClient.Disconnect()
            Return (0)
        Catch ex As Exception
            WriteLog("Disconnecting from DCS:" & ex.Message)
            Return (1)
        End Try
    End Function

    Public Function IsConnect_to_DCS() As Boolean
        If m_TCPClient.Connected() = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' For Name "S1", code "123", CMD_GET and operand "X", the packet is "Command:", "Name:S1",
    ''' "WMO Code:123", "GET X", "END", each ending in CRLF. Any exception returns 1 without being
    ''' logged.
    ''' </summary>
    Public Function SendCommand(ByVal Name As String, ByVal WMOCode As String, ByVal CommandOperator As OP_TYPE, ByVal Operand As String) As Long
        Dim msg As String = ""
        Response_State = RES_STATE.COMMAND_RES
        Try
            'construct the command packet
            msg = "Command:" & vbCrLf
            msg = msg & "Name:" & Name & vbCrLf
            msg = msg & "WMO Code:" & WMOCode & vbCrLf
            If CommandOperator = OP_TYPE.CMD_GET Then
                msg = msg & "GET " & Operand & vbCrLf
            Else
                msg = msg & "SET " & Operand & vbCrLf
            End If
            msg = msg & "END" & vbCrLf
            m_TCPClient.Send(msg)
            Return (0)
        Catch ex As Exception
            Return (1)
        End Try
    End Function
     
    ''' <summary>
    ''' The Date and Time lines use the LastValueUpdatedDateTime of the first row only, so an empty
    ''' table throws; that error is logged and 1 is returned.
    ''' </summary>
    Public Function SendChannel_Values(ByVal StationName As String, ByVal WMOCode As String, ByVal tblSensors As DataTable) As Long
        Response_State = RES_STATE.CHAN_VAL_RES
        Try
            Dim msg As String
            Dim dtSampling As Date = tblSensors.Rows(0).Item("LastValueUpdatedDateTime")
            msg = "Channel Value:" & vbCrLf
            msg = msg & "Name:" & StationName & vbCrLf
            msg = msg & "WMO Code:" & WMOCode & vbCrLf
            msg = msg & "Date:" & Format(dtSampling, "yyyy/MM/dd") & vbCrLf
            msg = msg & "Time:" & Format(dtSampling, "HH:mm:ss") & vbCrLf
            Dim dr As DataRow
            For i As Integer = 0 To tblSensors.Rows.Count - 1
                dr = tblSensors.Rows(i)
                ' Option Compare Text makes this check case-insensitive, so "NA" and "na" rows are
                ' both left out.
                If dr("SensorAliasName") <> "NA" Then
                    msg = msg + dr("SensorAliasName") & ":" & dr("SensorValue") & vbCrLf
                End If
            Next
            msg = msg & "END" & vbCrLf
            m_TCPClient.Send(msg)
            Return (0)
        Catch ex As Exception
            WriteLog("SendChannel_Values:" & ex.Message)
            Return (1)
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 even when individual BUFR rows failed to write or upload. Those rows are simply
    ''' absent from the message, and their failures appear only in the log.
    ''' </summary>
    Public Function SendReport(ByVal StationName As String, ByVal WMOCode As String,
                               ByVal DT As Date, ByVal ReportType As REP_TYPE,
                               ByVal tblReports As DataTable) As Long
        Dim ftpFileName, FileName, RemoteFileName As String
        Dim ResReport As String = ""
        Dim stateResult As Long = 0
        Response_State = RES_STATE.METAR_RES

        Try
            Dim msg As String

            Dim dtSampling As Date = DT
            msg = "AWS REPORTS:" & vbCrLf
            msg = msg & "Name:" & StationName & vbCrLf
            msg = msg & "WMO Code:" & WMOCode & vbCrLf
            msg = msg & "Date:" & Format(dtSampling, "yyyy/MM/dd") & vbCrLf
            msg = msg & "Time:" & Format(dtSampling, "HH:mm:ss") & vbCrLf
            msg = msg & "ReportType:" & ReportType.ToString() & vbCrLf
            Dim dr As DataRow
            For i As Integer = 0 To tblReports.Rows.Count - 1
                dr = tblReports.Rows(i)
                Select Case ReportType
                    Case REP_TYPE.SYNOP, REP_TYPE.METAR,
                    REP_TYPE.METARHALFHOUR, REP_TYPE.SPECI,
                    REP_TYPE.BOUY, REP_TYPE.CLIMAT, REP_TYPE.MINMAX

                        ' Text reports hold ASCII bytes in ReportContent. Each row becomes
                        ' "UserID:ReportID:Auto:text", followed by an error block bounded by
                        ' "ERROR  MSG:" and "END MSG" lines.
                        ResReport = Encoding.ASCII.GetString(dr("ReportContent"))
                        msg = msg & dr("FK_UserID") & ":" & dr("ReportID") & ":" & dr("Auto").ToString() & ":" & ResReport & vbCrLf & _
                                "ERROR  MSG:" & vbCrLf & dr("ErrorContent") & vbCrLf & "END MSG" & vbCrLf

                    Case REP_TYPE.SYNOP_BUFR, REP_TYPE.METAR_BUFR, REP_TYPE.METARHALFHOUR_BUFR, _
                    REP_TYPE.SPECI_BUFR, REP_TYPE.BOUY_BUFR, REP_TYPE.CLIMAT_BUFR, REP_TYPE.MINMAX_BUFR

                        ' The file is written as LocalLogs plus ReportID plus ".BUFR", joined
                        ' without a separator, so the LocalLogs setting must end in a path
                        ' separator.
                        stateResult = Data_To_File(dr("ReportID").ToString(), (dr("ReportContent")), CA.GetConfigItem(regAdd, "LocalLogs"))
                        ' If the file could not be written (result 1), the row is skipped and the
                        ' loop goes on to the next one.
                        If stateResult = 0 Then

                            FileName = CA.GetConfigItem(regAdd, "LocalLogs") & dr("ReportID").ToString() & ".BUFR"
                            RemoteFileName = dr("ReportID").ToString() & ".BUFR"
                            WriteLog("BUFR File Generation result:" & stateResult & " File Name:" & FileName)
                            Try
                                My.Computer.Network.UploadFile(CA.GetConfigItem(regAdd, "LocalLogs") & RemoteFileName,
                                                                      "ftp://" & CA.GetConfigItem(regAdd, "ServerIP") & CA.GetConfigItem(regAdd, "ftpAliasName") & RemoteFileName,
                                                                       CA.GetConfigItem(regAdd, "ftpUser"),
                                                                       CA.GetConfigItem(regAdd, "ftpPassword"), False, 100000)

                                ftpFileName = "ftp://" & CA.GetConfigItem(regAdd, "ServerIP") & CA.GetConfigItem(regAdd, "ftpAliasName") & RemoteFileName
                                WriteLog(RemoteFileName & " has been upload into " & ftpFileName)

                                msg = msg & dr("FK_UserID") & ":" & dr("ReportID") & ":" & dr("Auto").ToString() & ":" & ftpFileName & vbCrLf &
                                    "ERROR  MSG:" & vbCrLf & dr("ErrorContent") & vbCrLf & "END MSG" & vbCrLf

                            Catch ex As Exception
                                WriteLog("Error in uploading " & RemoteFileName & " into " & "ftp://" & CA.GetConfigItem(regAdd, "ServerIP") & CA.GetConfigItem(regAdd, "ftpAliasName") & ":" & ex.Message)
                            End Try
                        End If

                End Select

            Next
            msg = msg & "END" & vbCrLf
            ' With no rows nothing is sent at all, although 0 is still returned.
            If tblReports.Rows.Count > 0 Then
                m_TCPClient.Send(msg)
            End If

            Return (0)
        Catch ex As Exception
            WriteLog("SendREPORT:" & ex.Message)
            Return (1)
        End Try
    End Function
    ''' <summary>
    ''' Data arrives as Object, so late binding picks the BinaryWriter.Write overload from its
    ''' runtime type; a byte array is written as raw bytes. FileMode.Create replaces any earlier
    ''' file for the same report ID.
    ''' </summary>
    Public Function Data_To_File(ByVal FileName As String, ByVal Data As Object, ByVal Path As String) As Long
        ' save data to file for transmission by ftp
        Dim bw As BinaryWriter = Nothing
        Dim fs As FileStream = Nothing
        Try

            ' Overwrite the existing file.
            fs = New FileStream(Path & FileName & ".BUFR", FileMode.Create, FileAccess.Write)
            bw = New BinaryWriter(fs)
            ' Write data using BinaryWriter
            bw.Write(Data)
            ' The Finally repeats these closes to cover the exception path; closing an already
            ' closed writer or stream has no further effect.
            bw.Close()
            fs.Close()
            Return (0)
        Catch ex As Exception
            WriteLog("Data_To_File:" & ex.Message)
            Return (1)
        Finally
            If bw IsNot Nothing Then bw.Close()
            If fs IsNot Nothing Then fs.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the same kind of message as the send methods, under a "Memory Logs[1]:" header, but
    ''' writes it to a file in LocalLogs instead of the socket. Returns 0 once the file is written,
    ''' 2 for an empty table with no file created, and 1 on any error. The file name goes back
    ''' through Generated_Filename as "&lt;WMOCode&gt;_yyyyMMdd_HHmmss.log", built from DT.
    ''' </summary>
    Public Function Gen_Log_file(ByVal StationName As String, _
                                ByVal WMOCode As String, _
                                ByVal DT As Date, _
                                ByRef tblSensors As DataTable, _
                                ByRef Generated_Filename As String) As Long
        Try
            Dim msg As String
            Dim dtSampling As Date = DT
            msg = "Memory Logs[1]:" & vbCrLf
            msg = msg & "Name:" & StationName & vbCrLf
            msg = msg & "WMO Code:" & WMOCode & vbCrLf
            msg = msg & "Date:" & Format(dtSampling, "yyyy/MM/dd") & vbCrLf
            msg = msg & "Time:" & Format(dtSampling, "HH:mm:ss") & vbCrLf
            Dim dr As DataRow
            For i As Integer = 0 To tblSensors.Rows.Count - 1
                dr = tblSensors.Rows(i)
                ' One line per row, in the form "SamplingID:SensorAliasName:Value".
                msg = msg + dr("SamplingID") & ":" &
                      dr("SensorAliasName") & ":" &
                      dr("Value") & vbCrLf
            Next
            msg = msg & "END" & vbCrLf
            If tblSensors.Rows.Count > 0 Then
                Generated_Filename = WMOCode & "_" & Format(dtSampling, "yyyyMMdd_HHmmss") & ".log"
                Dim tw As StreamWriter
                tw = New StreamWriter(CA.GetConfigItem(regAdd, "LocalLogs").ToString & Generated_Filename)
                tw.Write(msg)
                tw.Close()
                WriteLog("DB is synch.")
                Return (0)
            Else
                Return (2)
            End If
        Catch ex As Exception
            WriteLog("Gen_Log_file(Gen-Res):" & ex.Message)
            Return (1)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Does nothing unless SenderLoggingEnabled converts to True. Lines are appended to a file
    ''' named by the current day, with a timestamp prefix. If that write fails, the exception
    ''' message goes to a separate daily error file, and any failure there is swallowed.
    ''' </summary>
    Public Sub WriteLog(ByVal log As String)
        If CA.GetConfigItem(regAdd, "SenderLoggingEnabled") = True Then
            Do
                SyncLock logLock
                    ' The check and set happen together under the lock, so only one caller at a
                    ' time gets past the loop. The others keep pumping Windows messages through
                    ' Application.DoEvents while they wait.
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop
            Try
                Dim sw As New StreamWriter(CA.GetConfigItem(regAdd, "LoggingPath") & "AWS_Report_Sender_Service_Sock" & Format(Now, "yyyy_MM_dd") & ".txt", True)

                sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                sw.Close()
            Catch ex As Exception
                Try
                    Dim sw As New StreamWriter(CA.GetConfigItem(regAdd, "LoggingPath") & "AWS_Report_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_Report_Sender_Service_Sock:" & ex.Message)
                    sw.Close()
                Catch ex1 As Exception

                End Try
            Finally
                ' Cleared in Finally so that a failed write does not leave later callers spinning.
                busy_logfile = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as WriteLog, but it records raw received data in its own daily file and uses
    ''' busy_Sock_logfile. It shares logLock only for the brief test-and-set.
    ''' </summary>
    Public Sub WriteLog_DataArrived(ByVal log As String)
        If CA.GetConfigItem(regAdd, "SenderLoggingEnabled") = True Then
            Do
                SyncLock logLock
                    If Not busy_Sock_logfile Then busy_Sock_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop
            Try
                Dim sw As New StreamWriter(CA.GetConfigItem(regAdd, "LoggingPath") & "AWS_Report_Sender_Service_DataArrived" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                sw.Close()
            Catch ex As Exception
                Try
                    Dim sw As New StreamWriter(CA.GetConfigItem(regAdd, "LoggingPath") & "AWS_Report_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_Report_Sender_Service_DataArrived:" & ex.Message)
                    sw.Close()
                Catch ex1 As Exception
                End Try
            Finally
                busy_Sock_logfile = False
            End Try
        End If
    End Sub
   
    
    ''' <summary>
    ''' Connects through the DCS_IP and DCS_Port properties, so these must be set beforehand. If the
    ''' socket is down, it only starts the connect and returns 0 without raising DCS_Ready_to_Synch.
    ''' The event fires only when the socket is already connected, so the caller has to call again
    ''' after DCS_Connect.
    ''' </summary>
    Public Function Synch_DB_With_DCS(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String) As Long
        m_LastSampleDateTime = LastSampleDateTime
        m_LastDailyDateTime = LastDailyDateTime
        Try
            If m_TCPClient.Connected() = False Then
                m_TCPClient.Connect(DCS_IP, CInt(Val(DCS_Port)))
            Else
                RaiseEvent DCS_Ready_to_Synch(LastSampleDateTime, LastDailyDateTime)
            End If
            Return (0)
        Catch ex As Exception
            WriteLog("Connecting Synch Socket:" & ex.Message)
            Return (1)
        End Try
    End Function

 
#Region "Socket Event Handle Functions of Synck"
    ''' <summary>
    ''' Any client error is logged and the connection dropped; a failure while disconnecting is
    ''' logged under its own tag.
    ''' </summary>
    Public Sub Client_ExceptionErrorr(ByVal ErrorID As String, ByVal e As Exception) Handles m_TCPClient.PTNTCPClient_Error
        Try
            WriteLog(ErrorID & ":" & e.Message)
            m_TCPClient.Disconnect()
        Catch ex As Exception
            WriteLog("ExceptionError(1-*):" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Data may arrive in pieces, so each piece is appended and logged before any check is made.
    ''' </summary>
    Public Sub Client_OnDataArrival(ByVal data As String) Handles m_TCPClient.PTNTCPClient_DataArrival
        TCPBuffer = TCPBuffer + data
        WriteLog_DataArrived(data)

        ' The tests run in a fixed order: channel values, then memory logs, then reports, and
        ' anything else counts as a command reply. The first text found anywhere in the buffer
        ' decides the event.
        If TCPBuffer.Contains("END" & vbCrLf) Then
            Dim Res As String()
            Dim Reslines() As String

            If TCPBuffer.Contains("Channel Value=OK") = True Then
                RaiseEvent DCS_Channel_Values_Response_Arrival()
            ElseIf TCPBuffer.Contains("Memory Logs=OK") = True Then
                m_Ready_to_Synch_With_DCS = True
                RaiseEvent DCS_Memory_Logs_Response_Arrival()
            ElseIf TCPBuffer.Contains("AWS REPORTS=") = True Then
                ' An "AWS REPORTS=" reply must carry the confirmation ID on its second line, after
                ' the first "=". If that line has no "=", the reply is logged and dropped.
                Reslines = Split(TCPBuffer, vbCrLf)
                Res = Split(Reslines(1), "=")
                If UBound(Res) >= 1 Then
                    Dim SYN_ConfirmationID As String = Trim(Res(1))
                    RaiseEvent DCS_Reports_Received(SYN_ConfirmationID)
                Else
                    WriteLog("AWS REPORTS reply without confirmation ID:" & Reslines(1))
                End If
            Else
                ' For a command reply the event gets the second and third lines of the buffer; a
                ' reply with fewer lines throws here.
                Res = Split(TCPBuffer, vbCrLf)
                RaiseEvent DCS_Command_Response_Arrival(Res(1) & vbCrLf & Res(2) & vbCrLf)
            End If
            ' The whole buffer is cleared, so any data that followed "END" in the same arrival is
            ' dropped along with the handled reply.
            TCPBuffer = ""
        End If
    End Sub
    ''' <summary>
    ''' A fresh connection expects no particular reply. An exception thrown by a DCS_Connect handler
    ''' is caught and logged here.
    ''' </summary>
    Public Sub Client_Connected() Handles m_TCPClient.PTNTCPClient_Connected
        Response_State = RES_STATE.NONE
        Try
            RaiseEvent DCS_Connect()
        Catch ex As Exception
            WriteLog("ExceptionError(2-*):" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' An empty ErrorID counts as a normal disconnect and raises DCS_Disconnect. Any other value is
    ''' only logged and raises no event.
    ''' </summary>
    Public Sub Client_Disconnected(ByVal ErrorID As String) Handles m_TCPClient.PTNTCPClient_Disconnected
        If ErrorID = "" Then
            Response_State = RES_STATE.NONE
            Try
                RaiseEvent DCS_Disconnect()
            Catch ex As Exception
                WriteLog("ExceptionError(3-*):" & ex.Message)
            End Try
        Else
            WriteLog(ErrorID)
        End If
    End Sub
#End Region

End Class
