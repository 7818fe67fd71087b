' Builds CRLF-delimited text messages for a remote DCS server, sends them over one TCP client, and
' turns the server's replies into events. Callers set DCS_IP and DCS_Port, connect, then call a
' Send method; each Send sets Response_State first, and each message starts with a header line,
' then Name and WMO Code lines, and ends with an "END" line. Incoming chunks collect in TCPBuffer
' until an "END" line arrives, then Client_OnDataArrival classifies the reply and raises one DCS_
' event. BUFR and SCData files are uploaded by FTP and their URLs are sent in place of content.
' Settings come from CA under RegPath, and two log writers share one lock with separate busy
' flags.
Imports LordaBex.TCPdotNET
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports LordaBex
Public Class clsDCSProtocol
    ''' <summary>
    ''' Every config item this class reads (LocalLogs, ServerIP, ftpAliasName, ftpUser, ftpPassword,
    ''' LoggingPath, ReportSenderLoggingEnabled) is looked up under this path at the moment it is
    ''' used.
    ''' </summary>
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"

    Private CA As New clsConfigAccess
    ''' <summary>
    ''' busy_logfile marks WriteLogs as in progress and busy_Sock_logfile does the same for
    ''' WriteLogs_DataArrived; both are claimed under logLock and cleared in each writer's Finally,
    ''' so only one caller at a time appends to each file.
    ''' </summary>
    Public busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    Public busy_Sock_logfile As Boolean = False

    Public Confirmation_Type As CONF_TYPE
    ''' <summary>
    ''' Each Send method sets Response_State before building its message; connect and a clean
    ''' disconnect reset it to NONE. The reply parser in this class does not read it.
    ''' </summary>
    Public Response_State As RES_STATE

    ''' <summary>
    ''' Holds received text until it contains an "END" line; every complete reply clears it,
    ''' including any bytes that arrived after that END.
    ''' </summary>
    Public TCPBuffer As String

    ''' <summary>
    ''' Stored by Synch_DB_With_DCS so the last sync times are still available after that call only
    ''' starts a connection.
    ''' </summary>
    Public m_LastSampleDateTime As String
    Public m_LastDailyDateTime As String

    Private m_DCS_IP As String
    Public Property DCS_IP() As String
        Get
            Return m_DCS_IP
        End Get
        Set(ByVal value As String)
            m_DCS_IP = value
        End Set
    End Property

    Private m_DCS_Port As String
    Public Property DCS_Port() As String
        Get
            Return m_DCS_Port
        End Get
        Set(ByVal value As String)
            m_DCS_Port = value
        End Set
    End Property

    Public TCPSynckBuffer As String
    ''' <summary>
    ''' Starts True and is set True again whenever a "Memory Logs=OK" reply is handled.
    ''' </summary>
    Public m_Ready_to_Synch_With_DCS As Boolean = True
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below bind the client's error, data, connect and
    ''' disconnect events to this instance.
    ''' </summary>
    Public WithEvents m_TCPClient As PTNTCPClient

    Public Sub New()

        Try
            m_TCPClient = New PTNTCPClient
        Catch ex As Exception
            ' CA is created by a field initializer, so it already exists when WriteLogs runs here;
            ' a failed creation is only logged.
            WriteLogs("DSC_NEW m_TCPClient:" & ex.Message)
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
    ''' Returns 0 when Connect returns without throwing and 1 after logging. Val reads only leading
    ''' digits, so "5000x" gives 5000 and "abc" gives 0.
    ''' </summary>
    Public Function ConnectToDCS(ByVal DCS_IP As String, ByVal DCS_Port As String) As Long

        Try
            Me.m_TCPClient.Connect(DCS_IP, Val(DCS_Port))
            Return 0
        Catch ex As Exception
            WriteLogs("Connecting to DCS:" & ex.Message)
        End Try
        Return 1

    End Function

    ''' <summary>
    ''' Same convention: 0 when Disconnect returns, 1 after logging its exception.
    ''' </summary>
    Public Function DisconnectFromDCS() As Long
        Try
            Me.m_TCPClient.Disconnect()
            Return 0
        Catch ex As Exception
            WriteLogs("Disconnecting from DCS:" & ex.Message)
        End Try
        Return 1
    End Function

    Public Function IsConnect_to_DCS() As Boolean
        If Me.m_TCPClient.Connected = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' For Name "ST1", WMOCode "12345", CMD_GET and Operand "TEMP", this sends "Command:",
    ''' "Name:ST1", "WMO Code:12345", "GET TEMP", "END", each ending in CRLF. Any operator other
    ''' than CMD_GET sends SET. A failure returns 1 without logging.
    ''' </summary>
    Public Function SendCommand(ByVal Name As String, ByVal WMOCode As String, ByVal CommandOperator As OP_TYPE, ByVal Operand As String) As Long

        Dim ServerMsg As String = ""
        Response_State = RES_STATE.COMMAND_RES

        Try
            ServerMsg = "Command:" & vbCrLf
            ServerMsg += "Name:" & Name & vbCrLf
            ServerMsg += "WMO Code:" & WMOCode & vbCrLf

            If CommandOperator = OP_TYPE.CMD_GET Then
                ServerMsg += "GET " & Operand & vbCrLf
            Else
                ServerMsg += "SET " & Operand & vbCrLf
            End If

            ServerMsg += "END" & vbCrLf

            Me.m_TCPClient.Send(ServerMsg)
            Return 0
        Catch ex As Exception
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Date and Time come only from the first row's LastValueUpdatedDateTime, so an empty table
    ''' throws, is logged and returns 1. Rows whose alias is "NA" are left out; a row with alias
    ''' "TT" and value 21.5 adds "TT:21.5".
    ''' </summary>
    Public Function SendChannel_Values(ByVal StationName As String, ByVal WMOCode As String, ByVal tblSensors As DataTable) As Long

        Dim D1 As DateTime
        Response_State = RES_STATE.CHAN_VAL_RES
        Try
            D1 = tblSensors.Rows(0).Item("LastValueUpdatedDateTime")
            Dim ServerMsg As String = "Channel Value:" & vbCrLf
            ServerMsg += "Name:" & StationName & vbCrLf
            ServerMsg += "WMO Code:" & WMOCode & vbCrLf
            ServerMsg += "Date:" & Format(D1, "yyyy/MM/dd") & vbCrLf
            ServerMsg += "Time:" & Format(D1, "HH:mm:ss") & vbCrLf
            For i As Integer = 0 To tblSensors.Rows.Count - 1
                With tblSensors.Rows(i)
                    If .Item("SensorAliasName") <> "NA" Then
                        ServerMsg += .Item("SensorAliasName") & ":" & .Item("SensorValue") & vbCrLf
                    End If
                End With
            Next i
            ServerMsg += "END" & vbCrLf
            Me.m_TCPClient.Send(ServerMsg)
            Return 0
        Catch ex As Exception
            WriteLogs("SendChannel_Values:" & ex.Message)
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Text report types decode ReportContent and add "FK_UserID:ReportID:Auto:body" followed by an
    ''' error section. BUFR types write the bytes to LocalLogs, upload the file and send its URL in
    ''' place of the body. Other types, such as SCData, add no entry. Returns 0 even when rows are
    ''' skipped and 1 only when an exception reaches the outer Catch.
    ''' </summary>
    Public Function SendReport(ByVal StationName As String, ByVal WMOCode As String, ByVal DT As Date, ByVal ReportType As REP_TYPE, ByVal tblReports As DataTable, ByRef FileList As List(Of FLIST), ByVal GenerateList As Boolean) As Long
        Dim RefName As String
        Dim FileName As String
        Dim FTPPath As String
        Dim TS As String
        Dim Tmp As Long
        Dim Rep_Body As String = ""
        ' FLIST is a structure, so this one variable is reused for every row and List.Add stores a
        ' copy of its current fields.
        Dim NewFList As FLIST
        Tmp = 0
        Response_State = RES_STATE.METAR_RES
        Try
            Dim ServerMsg As String = "AWS REPORTS:" & vbCrLf
            ServerMsg += "Name:" & StationName & vbCrLf
            ServerMsg += "WMO Code:" & WMOCode & vbCrLf
            ServerMsg += "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
            ServerMsg += "Time:" & Format(DT, "HH:mm:ss") & vbCrLf
            ServerMsg += "ReportType:" & ReportType.ToString & vbCrLf
            For i As Integer = 0 To tblReports.Rows.Count - 1
                With tblReports.Rows(i)
                    Select Case ReportType
                        Case Is = REP_TYPE.SYNOP, REP_TYPE.METAR, REP_TYPE.METARHALFHOUR, _
                                    REP_TYPE.SPECI, REP_TYPE.BOUY, REP_TYPE.CLIMAT, REP_TYPE.MINMAX

                            ' ASCII decoding turns any byte above 127 into "?".
                            Rep_Body = Encoding.ASCII.GetString(.Item("ReportContent"))
                            ServerMsg += .Item("FK_UserID") & ":" & .Item("ReportID") & ":" & .Item("Auto").ToString & ":" & Rep_Body & vbCrLf & _
                                                "ERROR  MSG:" & vbCrLf & .Item("ErrorContent") & vbCrLf & _
                                                 "END MSG" & vbCrLf

                        Case Is = REP_TYPE.SYNOP_BUFR, REP_TYPE.METAR_BUFR, REP_TYPE.METARHALFHOUR_BUFR, _
                                    REP_TYPE.SPECI_BUFR, REP_TYPE.BOUY_BUFR, REP_TYPE.CLIMAT_BUFR, REP_TYPE.MINMAX_BUFR
                            ' Data_To_File adds ".BUFR" itself, so FTPPath and FileName below name
                            ' the same file it wrote. LocalLogs is joined without a separator, so
                            ' it must end in one. If the write fails, the row gets neither a
                            ' message entry nor a FileList entry.
                            Tmp = Data_To_File(.Item("ReportID").ToString, .Item("ReportContent"), Me.CA.GetConfigItem(RegPath, "LocalLogs"))
                            If Tmp = 0 Then

                                FTPPath = Me.CA.GetConfigItem(RegPath, "LocalLogs") & .Item("ReportID").ToString & ".BUFR"
                                FileName = .Item("ReportID").ToString & ".BUFR"
                                WriteLogs("BUFR File Generation result:" & Tmp & " File Name:" & FTPPath)
                                NewFList.FullFileName = FTPPath
                                NewFList.Sent = False
                                NewFList.GenDateTime = Now
                                Try
                                    My.Computer.Network.UploadFile(Me.CA.GetConfigItem(RegPath, "LocalLogs") & FileName, _
                                                           "ftp://" & Me.CA.GetConfigItem(RegPath, "ServerIP") & Me.CA.GetConfigItem(RegPath, "ftpAliasName") & FileName, _
                                                           Me.CA.GetConfigItem(RegPath, "ftpUser"), _
                                                           Me.CA.GetConfigItem(RegPath, "ftpPassword"), False, 100000)

                                    ' Threre is no error in report generation
                                    RefName = "ftp://" & Me.CA.GetConfigItem(RegPath, "ServerIP") & Me.CA.GetConfigItem(RegPath, "ftpAliasName") & FileName
                                    WriteLogs(FileName & " has been upload into " & RefName)
                                    ' Sent becomes True only after UploadFile returns. When the
                                    ' upload throws, the row is left out of the message.
                                    NewFList.Sent = True
                                    ServerMsg += .Item("FK_UserID") & ":" & .Item("ReportID") & ":" & .Item("Auto").ToString & ":" & RefName & vbCrLf & _
                                          "ERROR  MSG:" & vbCrLf & .Item("ErrorContent") & vbCrLf & _
                                              "END MSG" & vbCrLf

                                Catch ex As Exception
                                    WriteLogs("Error in uploading " & FileName & " into " & "ftp://" & Me.CA.GetConfigItem(RegPath, "ServerIP") & Me.CA.GetConfigItem(RegPath, "ftpAliasName") & ":" & ex.Message)
                                End Try

                                ' This runs for every BUFR row whose file was written, whether or
                                ' not the upload succeeded, so Sent in each entry records the
                                ' upload outcome.
                                If GenerateList = True Then FileList.Add(NewFList)

                            End If

                    End Select


                End With
            Next i
            ServerMsg += "END" & vbCrLf
            ' Send Report only if data is valid
            If tblReports.Rows.Count > 0 Then
                WriteLogs(vbCrLf & ServerMsg)
                Me.m_TCPClient.Send(ServerMsg)
            End If
            ' ------------------------------------------------------

            Return 0
        Catch ex As Exception
            WriteLogs("SendREPORT:" & ex.Message)
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' SCData overload with no table. FileName is the last 12 characters of FullFileName, e.g.
    ''' "SC000001.DAT" from a full path ending in that name. The message is sent even when the
    ''' upload fails or ReportType is not SCData, and then it holds only the header and END.
    ''' </summary>
    Public Function SendReport(ByVal StationName As String, ByVal WMOCode As String, ByVal DT As Date, ByVal ReportType As REP_TYPE, ByVal GenFileID As String, ByVal FullFileName As String) As Long
        Dim FTPPath As String
        Dim FileName As String
        Dim TS As String = ""
        Dim Tmp As Long
        Tmp = 0
        Response_State = RES_STATE.METAR_RES
        Try
            Dim ServerMsg As String = "AWS REPORTS SCDATA:" & vbCrLf
            ServerMsg += "Name:" & StationName & vbCrLf
            ServerMsg += "WMO Code:" & WMOCode & vbCrLf
            ServerMsg += "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
            ServerMsg += "Time:" & Format(DT, "HH:mm:ss") & vbCrLf
            ServerMsg += "ReportType:" & ReportType.ToString & vbCrLf
            If ReportType = REP_TYPE.SCData Then
                FileName = Right(FullFileName, 12)
                WriteLogs("SCData File Name:" & FileName)
                Try
                    My.Computer.Network.UploadFile(FullFileName, _
                                           "ftp://" & Me.CA.GetConfigItem(RegPath, "ServerIP") & Me.CA.GetConfigItem(RegPath, "ftpAliasName") & FileName, _
                                           Me.CA.GetConfigItem(RegPath, "ftpUser"), _
                                           Me.CA.GetConfigItem(RegPath, "ftpPassword"), False, 100000)
                    ' Threre is no error in report generation
                    FTPPath = "ftp://" & Me.CA.GetConfigItem(RegPath, "ServerIP") & Me.CA.GetConfigItem(RegPath, "ftpAliasName") & FileName
                    WriteLogs(FileName & " has been upload into " & FTPPath)
                    ServerMsg += GenFileID & ":" & FTPPath & vbCrLf

                Catch ex As Exception
                    WriteLogs("Error in uploading " & FileName & " into " & "ftp://" & Me.CA.GetConfigItem(RegPath, "ServerIP") & Me.CA.GetConfigItem(RegPath, "ftpAliasName") & ":" & ex.Message)
                End Try
            End If

            ServerMsg += "END" & vbCrLf

            WriteLogs(vbCrLf & ServerMsg)
            Me.m_TCPClient.Send(ServerMsg)

            Return 0
        Catch ex As Exception
            WriteLogs("SendREPORT:" & ex.Message)
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Each row supplies its own WMOCode and ReportTypeName. Name is fixed to "MISC", the Auto
    ''' field is always "FALSE" and the error section always reads "NO Error". As with SendReport,
    ''' an empty table sends nothing and still returns 0.
    ''' </summary>
    Public Function SendMiscReport(ByVal DT As Date, ByVal tblReports As DataTable) As Long
        Dim Tmp As Long
        Dim Msg As String = ""
        Dim MiscContent As String
        MiscContent = ""
        Tmp = 0
        Response_State = RES_STATE.METAR_RES
        Try
            For i As Integer = 0 To tblReports.Rows.Count - 1
                With tblReports.Rows(i)
                    Msg = "AWS REPORTS:" & vbCrLf
                    Msg += "Name:MISC" & vbCrLf
                    Msg += "WMO Code:" & .Item("WMOCode") & vbCrLf
                    Msg += "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
                    Msg += "Time:" & Format(DT, "HH:mm:ss") & vbCrLf
                    Msg += "ReportType:" & .Item("ReportTypeName") & vbCrLf

                    MiscContent = .Item("MiscellaneousContent")

                    '----------------------------------
                    Msg += .Item("FK_UserID") & ":" & .Item("MiscellaneousID") & ":" & "FALSE" & ":" & MiscContent & vbCrLf & _
                                        "ERROR  MSG:" & vbCrLf & "NO Error" & vbCrLf & _
                                         "END MSG" & vbCrLf

                End With
            Next i
            Msg += "END" & vbCrLf
            ' Send Report only if data is valid
            If tblReports.Rows.Count > 0 Then
                WriteLogs(vbCrLf & Msg)
                Me.m_TCPClient.Send(Msg)
            End If
            ' ------------------------------------------------------

            Return 0
        Catch ex As Exception
            WriteLogs("SendREPORT:" & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' FileMode.Create overwrites an existing file of the same name. Data is typed Object, so the
    ''' BinaryWriter.Write overload is chosen at run time from its actual type, e.g. a byte array is
    ''' written raw.
    ''' </summary>
    Public Function Data_To_File(ByVal FileName As String, ByVal Data As Object, ByVal Path As String) As Long
        Dim Fs As FileStream = Nothing
        Dim Bw As BinaryWriter = Nothing
        Try
            Fs = New FileStream(Path & FileName & ".BUFR", FileMode.Create, FileAccess.Write)
            Bw = New BinaryWriter(Fs)
            Bw.Write(Data)
            Bw.Close()
            Fs.Close()
            Return 0
        Catch ex As Exception
            WriteLogs("Data_To_File:" & ex.Message)
            Return 1
        Finally
            ' These Close calls release the handles when Write throws. Closing an already closed
            ' writer or stream again has no effect.
            If Bw IsNot Nothing Then Bw.Close()
            If Fs IsNot Nothing Then Fs.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes one "SamplingID:SensorAliasName:Value" line per row under a "Memory Logs[1]:" header.
    ''' Returns 0 when the file is written, 2 for an empty table (no file, and Generated_Filename is
    ''' left unchanged), and 1 on any exception.
    ''' </summary>
    Public Function Gen_Log_file(ByVal StationName As String, ByVal WMOCode As String, ByVal DT As DateTime, ByRef tblSensors As DataTable, ByRef Generated_Filename As String) As Long
        Try
            Dim Log_buffer As String
            Log_buffer = "Memory Logs[1]:" & vbCrLf
            Log_buffer += "Name:" & StationName & vbCrLf
            Log_buffer += "WMO Code:" & WMOCode & vbCrLf
            Log_buffer += "Date:" & Format(DT, "yyyy/MM/dd") & vbCrLf
            Log_buffer += "Time:" & Format(DT, "HH:mm:ss") & vbCrLf

            For i As Integer = 0 To tblSensors.Rows.Count - 1
                With tblSensors.Rows(i)
                    Log_buffer += .Item("SamplingID") & ":" & .Item("SensorAliasName") & ":" & .Item("Value") & vbCrLf

                End With
            Next i
            Log_buffer += "END" & vbCrLf
            If tblSensors.Rows.Count > 0 Then
                ' The name follows the pattern WMOCode_yyyyMMdd_HHmmss.log.
                Generated_Filename = WMOCode & "_" & Format(DT, "yyyyMMdd_HHmmss") & ".log"
                ' This constructor overwrites an existing file, so two calls with the same WMO
                ' code and the same second replace each other's output. LocalLogs must end in a
                ' separator.
                Dim Swt As New StreamWriter(Me.CA.GetConfigItem(RegPath, "LocalLogs").ToString & Generated_Filename)
                Swt.Write(Log_buffer)
                Swt.Close()
                WriteLogs("DB is synch.")
                Return 0
            Else
                Return 2


            End If
        Catch ex As Exception
            WriteLogs("Gen_Log_file(Gen-Res):" & ex.Message)
            Return 1
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Does nothing unless ReportSenderLoggingEnabled compares equal to True. Otherwise it waits
    ''' for the busy flag, then appends one timestamped line to the general log file in a daily
    ''' folder under LoggingPath.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        Dim Tmp As String = ""
        If Me.CA.GetConfigItem(RegPath, "ReportSenderLoggingEnabled") = True Then
            ' Spin-wait: if another caller holds the flag, DoEvents runs between tries so a
            ' UI-thread caller keeps pumping messages while it waits.
            Do
                SyncLock Me.logLock
                    ' The test and the set happen under the lock, so two threads cannot both claim
                    ' the flag. Exit Do leaves the SyncLock block, which releases the lock.
                    If Not Me.busy_logfile Then Me.busy_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop
            Try
                Tmp = Format(Now, "yyyyMMdd")

                ' LoggingPath is joined directly to the yyyyMMdd folder name, so it must end in a
                ' separator.
                If Directory.Exists(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp) = False Then
                    Directory.CreateDirectory(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp)
                End If
                Using Swt As New StreamWriter(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp & "\AWS_Report_Sender_Service_Sock" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    Swt.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                End Using

            Catch ex As Exception
                ' This fallback writes to an error file in the same daily folder. If that fails
                ' too, the exception is swallowed, so a failed write inside this Try never reaches
                ' the caller.
                Try
                    Dim Swt As New StreamWriter(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp & "\AWS_Report_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    Swt.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_Report_Sender_Service_Sock:" & ex.Message)
                    Swt.Close()
                Catch ex1 As Exception
                End Try

            Finally
                ' Cleared in Finally so a failed write does not leave later callers spinning
                ' forever.
                Me.busy_logfile = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same procedure as WriteLogs but with its own busy flag and file. Logging received data
    ''' therefore waits on the general log only during the brief lock, not for its whole write.
    ''' </summary>
    Public Sub WriteLogs_DataArrived(ByVal log As String)
        Dim Tmp As String = ""
        If Me.CA.GetConfigItem(RegPath, "ReportSenderLoggingEnabled") = True Then
            Do
                SyncLock Me.logLock
                    If Not Me.busy_Sock_logfile Then Me.busy_Sock_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop
            Try
                Tmp = Format(Now, "yyyyMMdd")

                If Directory.Exists(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp) = False Then
                    Directory.CreateDirectory(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp)
                End If
                Using Swt As New StreamWriter(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp & "\AWS_Report_Sender_Service_DataArrived" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    Swt.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                End Using

            Catch ex As Exception
                Try
                    Dim Swt As New StreamWriter(Me.CA.GetConfigItem(RegPath, "LoggingPath") & Tmp & "\AWS_Report_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    Swt.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_Report_Sender_Service_DataArrived:" & ex.Message)
                    Swt.Close()
                Catch ex1 As Exception
                End Try

            Finally
                Me.busy_Sock_logfile = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' If the client is not connected, this only starts Connect and returns 0. The connection then
    ''' surfaces as DCS_Connect, not DCS_Ready_to_Synch, so the stored sync times are what remain
    ''' for the next step. DCS_Ready_to_Synch is raised only when the client is already connected.
    ''' </summary>
    Public Function Synch_DB_With_DCS(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String) As Long
        m_LastSampleDateTime = LastSampleDateTime
        m_LastDailyDateTime = LastDailyDateTime
        Try


            If m_TCPClient.Connected = False Then
                m_TCPClient.Connect(DCS_IP, Val(DCS_Port))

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
    ''' On any client error this logs the error and then disconnects.
    ''' </summary>
    Public Sub Client_ExceptionErrorr(ByVal ErrorID As String, ByVal e As System.Exception) Handles m_TCPClient.PTNTCPClient_Error
        Try

            WriteLogs(ErrorID & ":" & e.Message)
            Me.m_TCPClient.Disconnect()

        Catch ex As Exception
            WriteLogs("ExceptionError(1-*):" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Parses replies. Nothing happens until the buffer contains "END" plus CRLF anywhere in it.
    ''' The checks run in this order: "Channel Value=OK", "Memory Logs=OK", "AWS REPORTS", then
    ''' anything else counts as a command response.
    ''' </summary>
    Public Sub Client_OnDataArrival(ByVal data As String) Handles m_TCPClient.PTNTCPClient_DataArrival
        Dim S() As String
        Dim W() As String
        Dim Counter As Integer
        Dim Rep_List As List(Of String)
        TCPBuffer = TCPBuffer & data
        WriteLogs_DataArrived(data)

        If Me.TCPBuffer.Contains("END" & vbCrLf) Then
            If TCPBuffer.Contains("Channel Value=OK") = True Then
                TCPBuffer = ""
                RaiseEvent DCS_Channel_Values_Response_Arrival()

            ElseIf Me.TCPBuffer.Contains("Memory Logs=OK") = True Then
                Me.m_Ready_to_Synch_With_DCS = True
                TCPBuffer = ""
                RaiseEvent DCS_Memory_Logs_Response_Arrival()

            ElseIf Me.TCPBuffer.Contains("AWS REPORTS") Then
                Rep_List = New List(Of String)

                Try
                    S = Split(Me.TCPBuffer, vbCrLf)

                    ' Each confirmation line adds the text between its first and second "=", e.g.
                    ' "AWS REPORTS=42" adds "42". Confirmation_Type ends up as the type of the
                    ' last line that matched. If no line matches, it keeps its previous value and
                    ' an empty list is raised.
                    For Counter = 0 To S.Count - 1
                        If S(Counter).Contains("AWS REPORTS DUP=") Then
                            W = Split(S(Counter), "=")
                            Rep_List.Add(Trim(W(1)))
                            Me.Confirmation_Type = CONF_TYPE.Report
                            WriteLogs("Duplicate error:" & S(Counter))

                        ElseIf S(Counter).Contains("AWS REPORTS=") Then
                            W = Split(S(Counter), "=")
                            Rep_List.Add(Trim(W(1)))
                            Me.Confirmation_Type = CONF_TYPE.Report

                        ElseIf S(Counter).Contains("AWS REPORTS SCDATA=") Then
                            W = Split(S(Counter), "=")
                            Rep_List.Add(Trim(W(1)))
                            Me.Confirmation_Type = CONF_TYPE.SCData
                        End If

                    Next Counter

                    Me.TCPBuffer = ""
                    RaiseEvent DCS_Reports_Received(Rep_List, Me.Confirmation_Type)

                Catch ex As Exception
                    WriteLogs("DCS_Reports_Received:" & ex.Message)
                End Try

            Else
                ' The response passed on is the second and third CRLF-separated lines. For
                ' example, "Command:", "GET TEMP=21", "OK", "END" yields "GET TEMP=21" and "OK",
                ' each with CRLF.
                Dim H() As String
                H = Split(Me.TCPBuffer, vbCrLf)
                Me.TCPBuffer = ""
                RaiseEvent DCS_Command_Response_Arrival(H(1) & vbCrLf & H(2) & vbCrLf)

            End If

            ' This clears the buffer for every branch, including the reports branch when parsing
            ' threw.
            TCPBuffer = ""
        End If

    End Sub

    Public Sub Client_Connected() Handles m_TCPClient.PTNTCPClient_Connected

        ' A new connection starts with no pending response type before the owner is told through
        ' DCS_Connect.
        Response_State = RES_STATE.NONE
        Try
            RaiseEvent DCS_Connect()

        Catch ex As Exception
            WriteLogs("ExceptionError(2-*):" & ex.Message)
        End Try
    End Sub

    Public Sub Client_Disconnected(ByVal ErrorID As String) Handles m_TCPClient.PTNTCPClient_Disconnected
        ' An empty ErrorID counts as a normal disconnect: the state is reset and DCS_Disconnect is
        ' raised. Any other value is only logged, with no event and Response_State unchanged.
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

    ''' <summary>
    ''' LOGFile takes the value 2 implicitly.
    ''' </summary>
    Public Enum CONF_TYPE As Integer
        Report = 1
        LOGFile
        SCData = 3
    End Enum

    ''' <summary>
    ''' One entry per BUFR file written by SendReport: its local path, whether the FTP upload
    ''' succeeded, and when the entry was made.
    ''' </summary>
    Public Structure FLIST
        Dim FullFileName As String
        Dim Sent As Boolean
        Dim GenDateTime As DateTime
    End Structure

    ''' <summary>
    ''' Members are numbered consecutively from 0, so BOUY_RES is 9; SCData jumps to 100.
    ''' </summary>
    Public Enum RES_STATE As Integer
        NONE = 0
        COMMAND_RES
        CHAN_VAL_RES
        SYNOP_RES
        METAR_RES
        MINMAX_RES
        SPECI_RES
        CLIMAT_RES
        METAR_Half_Hour_RES
        BOUY_RES
        SCData = 100
    End Enum

    Public Enum OP_TYPE As Integer
        CMD_GET = 0
        CMD_SET
    End Enum

    ''' <summary>
    ''' The text types are 0 to 6 and the BUFR types 7 to 13 in the same order, so each X_BUFR
    ''' equals X plus 7. ReportType.ToString writes the member name into the "ReportType:" line, so
    ''' renaming a member changes the text sent to the server.
    ''' </summary>
    Public Enum REP_TYPE As Integer
        SYNOP = 0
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

        SCData = 100
    End Enum
    Public Event DCS_Connect()
    Public Event DCS_Disconnect()
    Public Event DCS_Ready_to_Synch(ByVal LastSampleDateTime As String, ByVal LastDailyDateTime As String)
    Public Event DCS_Command_Response_Arrival(ByVal Response As String)
    Public Event DCS_Channel_Values_Response_Arrival()
    Public Event DCS_Memory_Logs_Response_Arrival()
    ''' <summary>
    ''' ConfirmationID holds the IDs parsed from the "=" lines of an "AWS REPORTS" reply.
    ''' </summary>
    Public Event DCS_Reports_Received(ByVal ConfirmationID As List(Of String), ByVal Confirmation_Type As CONF_TYPE)

End Class
