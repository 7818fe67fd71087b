''' <summary>
''' Exchanges a line-based text protocol with a remote DCS over m_TCPClient. Each outgoing message
''' is a set of header lines (name, WMO code, date and time), then body lines, then a closing "END"
''' line. Incoming chunks are gathered in TCPBuffer until "END" plus CRLF appears, then matched by
''' keyword and turned into one of the public events. Client connect, disconnect and error events
''' are logged or passed on. Settings are read through CA at each use, and diagnostics go through
''' WriteLogs, which lets one writer at a time use the log file by means of a lock-guarded busy
''' flag.
''' </summary>
Public Class clsDCSProtocol
    ''' <summary>
    ''' Key path passed with every GetConfigItem call; LocalLogs, LoggingPath, ServerIP and the ftp
    ''' settings are all read under it.
    ''' </summary>
    Const RegPath As String = "Software\Lordabex\AWS\Config"
    Dim CA As New clsConfigAccess

    ''' <summary>
    ''' Set while WriteLogs owns its log file. It is tested and set under logLock and cleared in
    ''' WriteLogs' Finally block.
    ''' </summary>
    Public busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    ''' <summary>
    ''' Separate flag, so WriteLogs and WriteLogs_DataArrived never wait for each other; they write
    ''' to different files and share only logLock.
    ''' </summary>
    Public busy_Sock_logfile As Boolean = False
    ''' <summary>
    ''' Each Send method sets this to the kind of reply it expects, and connects and clean
    ''' disconnects reset it to NONE. Within this class it is only written, never read.
    ''' </summary>
    Public Response_State As RES_STATE
    ''' <summary>
    ''' Holds received text across DataArrival calls until a full message ending in "END" plus CRLF
    ''' has arrived. It is emptied after each handled message.
    ''' </summary>
    Public TCPBuffer As String
    ''' <summary>
    ''' Set from the arguments of Synch_DB_With_DCS, kept in whatever string form the caller passed.
    ''' </summary>
    Public m_LastSampleDateTime As String
    Public m_LastDailyDateTime As String


    ''' <summary>
    ''' The first seven members are text reports whose bytes SendReport decodes as ASCII. The _BUFR
    ''' members carry binary content that is written to a file and uploaded. ToString of the value
    ''' is sent as the ReportType header.
    ''' </summary>
    Public Enum REP_TYPE
        SYNOP
        METAR
        METARHALFHOUR
        SPECI
        BOUY
        CLIMAT
        MINMAX
        SYNOP_BUFR
        METAR_BUFR
        METARHALFHOUR_BUFR
        SPECI_BUFR
        BOUY_BUFR
        CLIMAT_BUFR
        MINMAX_BUFR
    End Enum
    Enum RES_STATE
        NONE
        COMMAND_RES
        CHAN_VAL_RES
        SYNOP_RES
        METAR_RES
        MINMAX_RES
        SPECI_RES
        CLIMAT_RES
        METAR_Half_Hour_RES
        BOUY_RES
    End Enum
    ''' <summary>
    ''' GET and SET put a verb before the operand; any other value, such as CMD_INFO, sends the
    ''' operand as given.
    ''' </summary>
    Enum OP_TYPE
        CMD_GET = 0
        CMD_SET = 1
        CMD_INFO = 3
    End Enum

    Private m_DCS_IP As String
    ''' <summary>
    ''' Kept as text and converted with CInt(Val(...)) at connect time, so "5000" gives 5000 and
    ''' non-numeric text gives 0.
    ''' </summary>
    Private m_DCS_Port As String
    Public TCPSynckBuffer As String
    ''' <summary>
    ''' Starts True and is set back to True whenever a Memory Logs reply, OK or ERROR, has been
    ''' parsed.
    ''' </summary>
    Public m_Ready_to_Synch_With_DCS As Boolean = True

    Property DCS_IP() As String
        Get
            Return m_DCS_IP
        End Get
        Set(ByVal value As String)
            m_DCS_IP = value
        End Set
    End Property
    Property DCS_Port() As String
        Get
            Return m_DCS_Port
        End Get
        Set(ByVal value As String)
            m_DCS_Port = value
        End Set
    End Property


    ''' <summary>
    ''' A failure to create the client is logged rather than rethrown, so construction still
    ''' completes. CA already exists here because field initializers run before the constructor
    ''' body.
    ''' </summary>
    Sub New()
        Try
            m_TCPClient = New PTNTCPClient
            WriteLogs("PTNTCPClient has been created.")
        Catch ex As Exception
            WriteLogs("DSC_NEW m_TCPClient:" & ex.Message)
        End Try


        TCPBuffer = ""
        TCPSynckBuffer = ""

        Response_State = RES_STATE.NONE
    End Sub

    Property Ready_to_Synch_With_DCS() As Boolean
        Get
            Return m_Ready_to_Synch_With_DCS
        End Get
        Set(ByVal value As Boolean)
            m_Ready_to_Synch_With_DCS = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when Connect does not throw and 1 after logging the failure.
    ''' </summary>
    Public Function ConnectToDCS(ByVal DCS_IP As String, ByVal DCS_Port As String) As Long

        Try
            m_TCPClient.Connect(DCS_IP, CInt(Val(DCS_Port)))
            ConnectToDCS = 0
        Catch ex As Exception
            WriteLogs("Connecting to DCS:" & ex.Message)
            ' GoTo leaves the Catch to set the failure code; the Exit Function above the label
            ' keeps the success path from reaching it.
            GoTo er1
        End Try
        Exit Function
er1:
        ConnectToDCS = 1
    End Function

    ''' <summary>
    ''' Same 0 and 1 pattern as ConnectToDCS.
    ''' </summary>
    Public Function DisconnectFromDCS() As Long
        Try
            m_TCPClient.Disconnect()
            DisconnectFromDCS = 0
        Catch ex As Exception
            WriteLogs("Disconnecting from DCS:" & ex.Message)
            GoTo er1
        End Try
        Exit Function
er1:
        DisconnectFromDCS = 1
    End Function
    Public Function IsConnect_to_DCS() As Boolean
        If m_TCPClient.Connected Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Sends without waiting; the reply comes later through Client_OnDataArrival as
    ''' DCS_Command_Response_Arrival. For name ST1, WMO code W1 and GET TEMP, the message is
    ''' "Command:", "Name:ST1", "WMO Code:W1", "GET TEMP", "END", each ending in CRLF. Send
    ''' exceptions give 1 without being logged.
    ''' </summary>
    Public Function SendCommand(ByVal Name As String, ByVal WMOCode As String, ByVal CommandOperator As OP_TYPE, ByVal Operand As String) As Long
        Dim Data As String = ""
        Response_State = RES_STATE.COMMAND_RES
        Try
            Data = "Command:" & vbCrLf
            Data = Data & "Name:" & Name & vbCrLf
            Data = Data & "WMO Code:" & WMOCode & vbCrLf

            If CommandOperator = OP_TYPE.CMD_GET Then
                Data = Data & "GET " & Operand & vbCrLf
            ElseIf CommandOperator = OP_TYPE.CMD_SET Then
                Data = Data & "SET " & Operand & vbCrLf
            Else
                ' No CRLF is added here, so the operand must end with one or "END" joins its last
                ' line.
                Data = Data & Operand
            End If
            Data = Data & "END" & vbCrLf
            m_TCPClient.Send(Data)
            Return 0
        Catch ex As Exception
            Return 1
        End Try

    End Function
    ''' <summary>
    ''' The Date and Time headers come from the local clock at send time. Each sensor row adds
    ''' "alias:value:yyyy/MM/dd HH:mm:ss", using the row's own last-update time. A row whose
    ''' LastValueUpdatedDateTime cannot be converted by CDate aborts the whole message: nothing is
    ''' sent and 1 is returned.
    ''' </summary>
    Public Function SendChannel_Values(ByVal StationName As String, ByVal WMOCode As String, ByVal tblSensors As DataTable) As Long
        Dim i As Integer
        Response_State = RES_STATE.CHAN_VAL_RES
        Try
            Dim DT As DateTime = Now
            Dim Data As String = "Channel Value(ISO-DT):" & vbCrLf
            Data = Data & "Name:" & StationName & vbCrLf
            Data = Data & "WMO Code:" & WMOCode & vbCrLf
            Data = Data & "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
            Data = Data & "Time:" & Format(DT, "HH:mm:ss") & vbCrLf

            For i = 0 To tblSensors.Rows.Count - 1
                With tblSensors.Rows(i)
                    ' Rows whose alias is "NA" are left out of the message.
                    If .Item("SensorAliasName") <> "NA" Then
                        Data += .Item("SensorAliasName") & ":" & .Item("SensorValue") & ":" & CDate(.Item("LastValueUpdatedDateTime")).ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf
                    End If
                End With
            Next

            Data = Data & "END" & vbCrLf
            m_TCPClient.Send(Data)
            Return 0
        Catch ex As Exception
            WriteLogs("SendChannel_Values:" & ex.Message)
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' Headers use the DT argument, not the current time. Response_State is set to METAR_RES
    ''' whatever the report type. A BUFR row whose file write or upload fails is simply left out
    ''' while the other rows are still sent, and the function still returns 0.
    ''' </summary>
    Public Function SendReport(ByVal StationName As String, ByVal WMOCode As String, ByVal DT As DateTime, ByVal ReportType As REP_TYPE, ByVal tblReports As DataTable) As Long
        Dim i As Integer
        Dim Report_Str As String = ""
        Dim stateResult As Long = 0
        Response_State = RES_STATE.METAR_RES
        Try
            Dim Data_String As String = "AWS REPORTS:" & vbCrLf
            Data_String = Data_String & "Name:" & StationName & vbCrLf
            Data_String = Data_String & "WMO Code:" & WMOCode & vbCrLf
            Data_String = Data_String & "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
            Data_String = Data_String & "Time:" & Format(DT, "HH:mm:ss") & vbCrLf
            Data_String = Data_String & "ReportType:" & ReportType.ToString & vbCrLf
            For i = 0 To tblReports.Rows.Count - 1
                With tblReports.Rows(i)
                    Select Case ReportType
                        Case REP_TYPE.SYNOP, REP_TYPE.METAR, REP_TYPE.METARHALFHOUR, REP_TYPE.SPECI, REP_TYPE.BOUY, REP_TYPE.CLIMAT, REP_TYPE.MINMAX
                            ' ASCII decoding turns any byte above 127 into '?'.
                            Report_Str = Text.Encoding.ASCII.GetString(.Item("ReportContent"))
                            Data_String += .Item("FK_UserID") & ":" & .Item("ReportID") & ":" & .Item("Auto").ToString & ":" & Report_Str & vbCrLf & _
                                            "ERROR  MSG:" & vbCrLf & _
                                            .Item("ErrorContent") & vbCrLf & _
                                           "END MSG" & vbCrLf

                        Case REP_TYPE.SYNOP_BUFR, REP_TYPE.METAR_BUFR, REP_TYPE.METARHALFHOUR_BUFR, REP_TYPE.SPECI_BUFR, REP_TYPE.BOUY_BUFR, REP_TYPE.CLIMAT_BUFR, REP_TYPE.MINMAX_BUFR
                            ' LocalLogs is joined directly to the file name, so it must end with a
                            ' path separator.
                            stateResult = Data_To_File(.Item("ReportID").ToString, .Item("ReportContent"), CA.GetConfigItem(RegPath, "LocalLogs"))
                            If stateResult = 0 Then
                                Dim strFileName As String = CA.GetConfigItem(RegPath, "LocalLogs") & .Item("ReportID").ToString & ".BUFR"
                                Dim strFileRemoteName As String = .Item("ReportID").ToString & ".BUFR"
                                WriteLogs("BUFR File Generation result:" & stateResult & " File Name:" & strFileName)
                                'Save into ftp server
                                Try
                                    My.Computer.Network.UploadFile(CA.GetConfigItem(RegPath, "LocalLogs") & strFileRemoteName, "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & CA.GetConfigItem(RegPath, "ftpAliasName") & strFileRemoteName, CA.GetConfigItem(RegPath, "ftpUser"), CA.GetConfigItem(RegPath, "ftpPassword"), False, 100000)
                                    Dim ftpNamePath As String = "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & CA.GetConfigItem(RegPath, "ftpAliasName") & strFileRemoteName
                                    WriteLogs(strFileRemoteName & " has been upload into " & ftpNamePath)
                                    ' The FTP URL takes the place of the report content in the
                                    ' "user:report:auto:..." line that the DCS receives.
                                    Data_String += .Item("FK_UserID") & ":" & .Item("ReportID") & ":" & .Item("Auto").ToString & ":" & ftpNamePath & vbCrLf & _
                                            "ERROR  MSG:" & vbCrLf & _
                                            .Item("ErrorContent") & vbCrLf & _
                                           "END MSG" & vbCrLf

                                Catch ex As Exception
                                    WriteLogs("Error in uploading " & strFileRemoteName & " into " & "ftp://" & CA.GetConfigItem(RegPath, "ServerIP") & CA.GetConfigItem(RegPath, "ftpAliasName") & ":" & ex.Message)
                                End Try

                            End If
                    End Select
                End With
            Next

            Data_String = Data_String & "END" & vbCrLf
            ' Nothing is sent for an empty table. If every row was left out, a message with only
            ' headers and END is still sent.
            If tblReports.Rows.Count > 0 Then m_TCPClient.Send(Data_String)

            Return 0
        Catch ex As Exception
            WriteLogs("SendREPORT:" & ex.Message)
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' With Data typed as Object, late binding chooses the BinaryWriter.Write overload from the
    ''' runtime type, so a byte array is written as raw bytes. FileMode.Create overwrites an
    ''' existing file of the same name. The Finally closes again so the file is released after a
    ''' failure too; repeated Close calls have no effect.
    ''' </summary>
    Public Function Data_To_File(ByVal FileName As String, ByVal Data As Object, ByVal Path As String) As Long
        Dim BW As System.IO.BinaryWriter = Nothing
        Dim FS As System.IO.FileStream = Nothing
        Try
            FS = New System.IO.FileStream(Path & FileName & ".BUFR", IO.FileMode.Create, IO.FileAccess.Write)
            BW = New System.IO.BinaryWriter(FS)

            BW.Write(Data)
            BW.Close()
            FS.Close()
            Return 0
        Catch ex As Exception
            WriteLogs("Data_To_File:" & ex.Message)
            Return 1
        Finally
            If BW IsNot Nothing Then BW.Close()
            If FS IsNot Nothing Then FS.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds a "Memory Logs[1]:" block with one "SamplingID:alias:Value" line per row. For WMO
    ''' code W1 it writes the file W1_yyyyMMdd_HHmmss.log, taken from DT, in LocalLogs, overwriting
    ''' any existing one. Returns 0 and sets Generated_Filename on success, 2 for an empty table (no
    ''' file, name unchanged), 1 on error.
    ''' </summary>
    Public Function Gen_Log_file(ByVal StationName As String, ByVal WMOCode As String, ByVal DT As DateTime, ByRef tblSensors As DataTable, ByRef Generated_Filename As String) As Long
        Dim i As Integer
        Dim outFile As System.IO.StreamWriter
        Try
            Dim Data As String = "Memory Logs[1]:" & vbCrLf
            Data = Data & "Name:" & StationName & vbCrLf
            Data = Data & "WMO Code:" & WMOCode & vbCrLf
            Data = Data & "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
            Data = Data & "Time:" & Format(DT, "HH:mm:ss") & vbCrLf

            For i = 0 To tblSensors.Rows.Count - 1
                With tblSensors.Rows(i)
                    Data += .Item("SamplingID") & ":" & .Item("SensorAliasName") & ":" & .Item("Value") & vbCrLf
                End With
            Next
            Data = Data & "END" & vbCrLf

            'Save the log file
            If tblSensors.Rows.Count > 0 Then
                Generated_Filename = WMOCode & "_" & Format(DT, "yyyyMMdd_HHmmss") & ".log"
                outFile = New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LocalLogs").ToString & Generated_Filename)
                outFile.Write(Data)
                outFile.Close()
                WriteLogs("DB is synch.")
                Return 0
            Else
                Return 2
            End If
        Catch ex As Exception
            WriteLogs("Gen_Log_file(Gen-Res):" & ex.Message)
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' Returns at once unless SenderLoggingEnabled equals True. While another writer holds
    ''' busy_logfile, it pumps the Windows message queue instead of blocking. Lines are appended to
    ''' LoggingPath\yyyyMMdd\AWS_Sender_Service_DCSyyyy_MM_dd.txt with a timestamp prefix.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        Dim DayPath As String = ""
        If CA.GetConfigItem(RegPath, "SenderLoggingEnabled") <> True Then Exit Sub
        Do
            ' The lock covers only the test-and-set of the flag, so two callers cannot both see it
            ' clear.
            SyncLock logLock
                If Not busy_logfile Then busy_logfile = True : Exit Do
            End SyncLock
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            DayPath = Format(Now(), "yyyyMMdd")
            If Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath) Then
                System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath)
            End If
            Using outFile As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath & "\AWS_Sender_Service_DCS" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                outFile.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
            End Using
        Catch ex As Exception
            Try
                ' Fallback for a failed write: the message goes to an error file in the same day
                ' folder, and a failure here is swallowed.
                Dim outFile = New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath & "\AWS_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                outFile.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Sender_Service_DCS:" & ex.Message)
                outFile.Close()
            Catch

            End Try
        Finally
            busy_logfile = False
        End Try

    End Sub

    ''' <summary>
    ''' Same waiting and fallback scheme as WriteLogs, with its own flag and file. The raw received
    ''' text is written without a timestamp.
    ''' </summary>
    Public Sub WriteLogs_DataArrived(ByVal log As String)
        Dim DayPath As String = ""
        If CA.GetConfigItem(RegPath, "SenderLoggingEnabled") <> True Then Exit Sub
        Do
            SyncLock logLock
                If Not busy_Sock_logfile Then busy_Sock_logfile = True : Exit Do
            End SyncLock
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            DayPath = Format(Now(), "yyyyMMdd")
            If Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath) Then
                System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath)
            End If
            Using outFile As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath & "\AWS_Sender_Service_DataArrived" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                outFile.WriteLine(log)
            End Using
        Catch ex As Exception
            Try
                Dim outFile = New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & DayPath & "\AWS_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                outFile.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Sender_Service_DataArrived:" & ex.Message)
                outFile.Close()
            Catch

            End Try
        Finally
            busy_Sock_logfile = False
        End Try

    End Sub

    Public Event DCS_Connect()
    Public Event DCS_Disconnect()
    Public Event DCS_Ready_to_Synch(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String) 'Since we lost data from 2014/10/08, we changed the program to ask DCS for the last data time to synch
    Public Event DCS_Command_Response_Arrival(ByVal Response As String)
    Public Event DCS_Channel_Values_Response_Arrival()
    ''' <summary>
    ''' Err is 0 for a "Memory Logs=OK" reply and 1 for "Memory Logs=ERROR".
    ''' </summary>
    Public Event DCS_Memory_Logs_Response_Arrival(ByVal FileName As String, ByVal FileLen As Long, ByVal LastDailyDateTime As DateTime, ByVal Err As Long)
    Public Event DCS_Reports_Received(ByVal SYN_ConfirmationID As String)
    Public Event DCS_New_Products(ByVal Product_Files As List(Of String))

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this client's events; it is assigned in
    ''' the constructor.
    ''' </summary>
    Public WithEvents m_TCPClient As PTNTCPClient

    ''' <summary>
    ''' Uses the DCS_IP and DCS_Port properties, which must be set first. When not connected, it
    ''' only starts a connect and raises nothing more; the outcome comes through Client_Connected as
    ''' DCS_Connect. DCS_Ready_to_Synch is raised only when the link is already up.
    ''' </summary>
    Public Function Synch_DB_With_DCS(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String) As Long 'Since we lost data from 2014/10/08, we changed the program to ask DCS for the last data time to synch
        m_LastSampleDateTime = LastSampleDateTime
        m_LastDailyDateTime = LastDailyDateTime
        Try
            If m_TCPClient.Connected = False Then
                m_TCPClient.Connect(DCS_IP, CInt(Val(DCS_Port)))
            Else
                RaiseEvent DCS_Ready_to_Synch(LastSampleDateTime, LastDailyDateTime)
            End If

            Return 0
        Catch ex As Exception
            WriteLogs("Connecting Synch Socket:" & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Any client error is logged and then followed by a disconnect.
    ''' </summary>
    Public Sub Client_ExceptionErrorr(ByVal ErrorID As String, ByVal e As Exception) Handles m_TCPClient.PTNTCPClient_Error
        Try
            WriteLogs(ErrorID & ":" & e.Message)
            m_TCPClient.Disconnect()
        Catch ex As Exception
            WriteLogs("ExceptionError(1-*):" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' A message counts as complete when "END" plus CRLF appears anywhere in the buffer. The whole
    ''' buffer is then handled as one message and cleared, so text after END in the same chunk is
    ''' dropped. The branches are checked in order and the first keyword match wins.
    ''' </summary>
    Public Sub Client_OnDataArrival(ByVal data As String) Handles m_TCPClient.PTNTCPClient_DataArrival
        Dim SYN_ConfirmationID As String
        Dim LastDailyDateTime As DateTime
        Dim LastFileSize As Long = 0
        TCPBuffer = TCPBuffer & data
        If TCPBuffer.Contains("END" & vbCrLf) Then
            WriteLogs_DataArrived(TCPBuffer)
            If TCPBuffer.Contains("Channel Value=OK") Then
                TCPBuffer = ""
                RaiseEvent DCS_Channel_Values_Response_Arrival()
            ElseIf TCPBuffer.Contains("Memory Logs=OK") Then
                ' The second line is split on ':', with the file name at index 1 and the size at
                ' index 2; "x:a.log:2048" gives a.log and 2048. Index 1 is read outside the Try
                ' blocks, so that line must contain a ':'.
                Dim tmp_My_Array As String() = Split(TCPBuffer, vbCrLf)
                Dim tmp_FSArrary() As String = Split(tmp_My_Array(1), ":")
                Try
                    WriteLogs("File size:" & tmp_FSArrary(2))
                    LastFileSize = CLng(tmp_FSArrary(2))
                Catch ex As Exception
                    WriteLogs("Error In File size:" & ex.Message)
                    ' A size that cannot be parsed is reported as -1.
                    LastFileSize = -1
                End Try
                Try
                    Dim tmp_DTArray() As String = Split(tmp_My_Array(2), "=")
                    WriteLogs("LastDailyDateTime:" & tmp_DTArray(1))
                    ' Assigning the string converts it to a date using the current culture. On
                    ' failure the date falls back to 20 years before now.
                    LastDailyDateTime = tmp_DTArray(1)
                Catch ex As Exception
                    WriteLogs("Error In LastDailyDateTime:" & ex.Message)
                    LastDailyDateTime = Now.AddYears(-20)
                End Try
                m_Ready_to_Synch_With_DCS = True
                TCPBuffer = ""
                RaiseEvent DCS_Memory_Logs_Response_Arrival(tmp_FSArrary(1), LastFileSize, LastDailyDateTime, 0)
            ElseIf TCPBuffer.Contains("Memory Logs=ERROR") Then
                ' An ERROR reply still takes the file name from the second line, but reports size
                ' 0 and a date 20 years back.
                Dim tmp_My_Array As String() = Split(TCPBuffer, vbCrLf)
                Dim tmp_FSArrary() As String = Split(tmp_My_Array(1), ":")

                m_Ready_to_Synch_With_DCS = True
                TCPBuffer = ""
                LastDailyDateTime = Now.AddYears(-20)
                RaiseEvent DCS_Memory_Logs_Response_Arrival(tmp_FSArrary(1), LastFileSize, LastDailyDateTime, 1)

            ElseIf TCPBuffer.Contains("AWS REPORTS=") Then
                ' The confirmation ID is the trimmed text after '=' on the second line. Without
                ' '=', the reply is only logged.
                Dim tmp_My_Array As String() = Split(TCPBuffer, vbCrLf)
                Dim tmp_MyArray() As String = Split(tmp_My_Array(1), "=")
                TCPBuffer = ""
                If UBound(tmp_MyArray) >= 1 Then
                    SYN_ConfirmationID = Trim(tmp_MyArray(1))
                    RaiseEvent DCS_Reports_Received(SYN_ConfirmationID)
                Else
                    WriteLogs("AWS REPORTS reply without confirmation ID:" & tmp_My_Array(1))
                End If
            ElseIf TCPBuffer.ToUpper.Contains("NEWPRODUCTS") Then
                WriteLogs("NEWPRODUCTS")
                Dim Files As List(Of String) = New List(Of String)
                ' The keyword is matched without regard to case. Each line with it adds the field
                ' after its first '=' unless that field contains NOTHING. A line without '=' is
                ' logged and skipped. The event is raised even when the list is empty.
                Dim tmp_My_Array As String() = Split(TCPBuffer, vbCrLf)
                For i = 0 To tmp_My_Array.Count - 1
                    If tmp_My_Array(i).ToUpper.Contains("NEWPRODUCTS") Then
                        Try
                            Dim tmp_MyArray() As String = Split(tmp_My_Array(i), "=", 0, CompareMethod.Binary)

                            If Not tmp_MyArray(1).ToUpper.Contains("NOTHING") Then
                                Try
                                    Files.Add(Trim(tmp_MyArray(1)))
                                Catch ex As Exception
                                    WriteLogs("Error in Files.Add:" & ex.Message)
                                End Try


                            End If

                        Catch ex As Exception
                            WriteLogs("Error in getting new product list:" & ex.Message)
                        End Try
                    End If

                Next
                TCPBuffer = ""
                RaiseEvent DCS_New_Products(Files)
            Else
                ' Any other message is passed on as its second and third lines, so it must have at
                ' least three lines.
                Dim tmp_My_Array As String() = Split(TCPBuffer, vbCrLf)
                TCPBuffer = ""
                RaiseEvent DCS_Command_Response_Arrival(tmp_My_Array(1) & vbCrLf & tmp_My_Array(2) & vbCrLf)
            End If
            ' Clears the buffer after every branch, including any that did not clear it.
            TCPBuffer = ""
        End If
    End Sub
    ''' <summary>
    ''' Exceptions thrown by DCS_Connect handlers are caught and logged here.
    ''' </summary>
    Public Sub Client_Connected() Handles m_TCPClient.PTNTCPClient_Connected
        Response_State = RES_STATE.NONE
        Try
            RaiseEvent DCS_Connect()
        Catch ex As Exception
            WriteLogs("ExceptionError(2-*):" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' An empty ErrorID means a normal disconnect and raises DCS_Disconnect. Any other value is
    ''' only logged, and Response_State is left as it was.
    ''' </summary>
    Public Sub Client_Disconnected(ByVal ErrorID As String) Handles m_TCPClient.PTNTCPClient_Disconnected
        If ErrorID = "" Then
            Response_State = RES_STATE.NONE
            Try
                RaiseEvent DCS_Disconnect()
            Catch ex As Exception
                WriteLogs("ExceptionError(3-*):" & ex.Message)
            End Try

        Else
            WriteLogs(ErrorID)
        End If
    End Sub

End Class
