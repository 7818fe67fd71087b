' Reads the current clock of an attached data logger over a serial link and returns it as a
' "yyyy/MM/dd HH:mm:ss" string, or an empty string on any failure. The class holds the serial
' port, a wait timer and shared flags. GetDateTime branches on ProtocolID, writes one request per
' protocol and pumps the message loop until Buff_Ready or Waiting_timeout becomes True. It then
' parses res_buffer (text protocols) or the decoded byte frames (binary protocols). The Bus_Busy
' flag serializes requests: each branch waits for it to clear, sets it, and every exit path clears
' it again.
Imports System.IO.Ports
Imports System.Threading
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.IO.File
Imports System.Timers
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class clsLoggerInterface
    Public CommandType As Byte = 0
    ''' <summary>
    ''' Upper bound 1024000 gives 1024001 bytes in total.
    ''' </summary>
    Public TempRecive(1024000) As Byte
    Public TempSendArray As New List(Of Byte)
    Public TempConverter As New List(Of Byte)
    Public AverageValue As Integer
    Public DataLoggreIDs As New List(Of Integer)
    Public DalaLoggerTypes As New List(Of String)
    Public Lufft_Module_List As New List(Of clsModule_Details)
    Public Channels_Active As Byte = 0
    Public Read_LogDate As Date
    ''' <summary>
    ''' Persistent request/response state shared by the protocol branches; nothing here is reset per
    ''' call except what each branch clears explicitly.
    ''' </summary>
    Private Visala_Rec_Status As Long
    Private strJalbetecCommand As String
    Private VChannels() As String
    Private read_chan_counter As Long
    Private CA As New clsConfigAccess
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"
    Private busy_logfile As Boolean = False
    ''' <summary>
    ''' Text replies are read from res_buffer, and binary replies from s_bytes (Case 31) or
    ''' RecivedSnap (Case 32); this method only reads those buffers.
    ''' </summary>
    Public WithEvents SPort As New clsSerialPort
    Private m_mod_count As Long
    Private last_readout_log As String = ""
    Private m_ProtocolID As Long
    Public WithEvents SamplingTimer As New Timers.Timer
    Private m_auto_sample As Boolean = False
    ''' <summary>
    ''' Bounds each blocking wait in GetDateTime; each branch sets its Interval before enabling it
    ''' and disables it once the wait loop exits.
    ''' </summary>
    Public WithEvents tmrWaitingTimeout As New Timers.Timer
    Private blnTimeout As Boolean = False
    Private s_buffer As String
    ''' <summary>
    ''' Raw reply bytes; Case 31 passes them to Decoder once Buff_Ready is set.
    ''' </summary>
    Private s_bytes() As Byte 'array of bytes
    Private _ChannelActive As List(Of Boolean)
    ''' <summary>
    ''' Set to 0 before each binary request, so the next reply is collected from the start.
    ''' </summary>
    Private LastIndex As Integer = 0
    Private res_buffer As String
    ''' <summary>
    ''' Buff_Ready and Waiting_timeout are the two exit conditions of every wait loop; GetDateTime
    ''' only clears them, so the reply and timer handling must set them to True.
    ''' </summary>
    Private Buff_Ready As Boolean
    Public WithEvents tmrIdelCounter As New Timers.Timer
    Private idel_counter As Long
    Private Waiting_timeout As Boolean
    Private chan_busy As Boolean
    ''' <summary>
    ''' Cooperative lock on the serial bus: callers spin with DoEvents while it is True, then claim
    ''' it; a path that returned without clearing it would stall every later request.
    ''' </summary>
    Private Bus_Busy As Boolean = False
    Private Old_LogID As Long = -1
    Private old_date_time_header As String
    Private WXT520_Last_Datetime As Date

    Private Logger_Count As Byte
    Private _DeviceID As Byte = 0
    ''' <summary>
    ''' Case 32 reads its date fields from the first decoded frame, RecivedSnap(0).
    ''' </summary>
    Private RecivedSnap As List(Of SNAP)

    Public Event Primary_Initilization_Terminated As Primary_Initilization_TerminatedEventHandler
    Public Event Polling_Terminated As Polling_TerminatedEventHandler
    Public Event Good_Time_For_Read_Logs As Good_Time_For_Read_LogsEventHandler
    Public Event Good_Time_For_Synch As Good_Time_For_SynchEventHandler
    Public Event Primary_Initilization_Error As Primary_Initilization_ErrorEventHandler

    Public TroposSensorList As List(Of TPSSEN)
    Public Tropos As Logger_Tropos

    Public dataloggers As New List(Of LOGGER)

    ''' <summary>
    ''' Holds the same registry path as RegPath.
    ''' </summary>
    Public Const regAdd As String = "Software\Lordabex\AWS\Config"

    Public Property Module_Count() As Long
        Get
            Return m_mod_count
        End Get
        Set(ByVal value As Long)
            m_mod_count = value
        End Set
    End Property

    Public Property ProtocolID() As Long
        Get
            Return m_ProtocolID
        End Get
        Set(ByVal value As Long)
            m_ProtocolID = value
        End Set
    End Property

    ''' <summary>
    ''' Get Data logger Date/Time
    ''' </summary>
    Function GetDateTime(ByVal LoggerIndex As Long) As String
        ' Any exception escaping a branch, such as an out-of-range Substring or index, lands in
        ' the outer Catch and yields ""; the outer Finally releases Bus_Busy on every exit.
        Try
            Select Case m_ProtocolID
                Case 8
GetCommand:
                    ' DoEvents keeps the UI and timer events running while another request holds
                    ' the bus.
                    Do While Bus_Busy
                        Application.DoEvents()
                    Loop
                    Bus_Busy = True
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False

                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True

                    ' Always addresses "01", whatever LoggerIndex is.
                    SPort.Write("$" + "01" + "H" + vbCr)

                    ' Busy-waits for at most about the 3000 ms timer interval unless a reply
                    ' arrives first.
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop

                    tmrWaitingTimeout.Enabled = False

                    If Buff_Ready Then  'Buffer is ready
                        ' A reply of more than six characters counts as valid; the first character
                        ' is dropped and the next twelve are read in pairs, so "x123456789012"
                        ' becomes "2012/34/56 78:90:12".
                        If res_buffer.Length > 6 Then   'Recive ok: buffer>6 character
                            Bus_Busy = False
                            res_buffer = Mid(res_buffer, 2)
                            Return "20" & Mid(res_buffer, 1, 2) & "/" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & " " & Mid(res_buffer, 7, 2) & ":" & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2)
                        Else
                            Bus_Busy = False
                            Return ""
                        End If

                    Else 'Buffer is not ready
                        Bus_Busy = False
                        Return ""
                    End If

                Case 1, 11, 111
GetCampbellCommand:
                    Do While Bus_Busy
                        Application.DoEvents()
                    Loop
                    Bus_Busy = True
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False

                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True

                    ' The address is LoggerIndex + 1 passed through HexAddress; an index above 254
                    ' overflows CByte and the outer Catch returns "".
                    SPort.Write("$" + HexAddress(CByte(LoggerIndex + 1)) + "H" + vbCr)

                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop

                    tmrWaitingTimeout.Enabled = False

                    If Buff_Ready Then  'Buffer is ready
                        ' Only a reply containing "=" is accepted; every "=" is removed before the
                        ' same pairwise layout as Case 8 is applied.
                        If res_buffer.Contains("=") Then   'Recive ok: buffer contains "="
                            res_buffer = res_buffer.Replace("=", "")
                            Bus_Busy = False
                            Return "20" & Mid(res_buffer, 1, 2) & "/" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & " " & Mid(res_buffer, 7, 2) & ":" & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2)
                        Else
                            Bus_Busy = False
                            Return ""
                        End If

                    Else 'Buffer is not ready
                        Bus_Busy = False
                        Return ""
                    End If

                Case 2  'Leeder
                    Dim start_loc As Long = 0
                    Dim end_loc As Long = 0

GetLeederCommand:
                    Do While Bus_Busy
                        Application.DoEvents()
                    Loop
                    Bus_Busy = True
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False


                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True

                    ' The request is "MM" framed by control characters 2 and 3; the reply is
                    ' multi-line text split on CRLF.
                    SPort.Write(Chr(2) & "MM" & Chr(3))

                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop

                    tmrWaitingTimeout.Enabled = False
                    Dim strSpil() As String
                    If Buff_Ready Then  'Buffer is ready
                        Try
                            strSpil = Split(res_buffer, vbCrLf)
                            ' start_loc stops at the first line containing "Instantaneous"; the
                            ' date and time are read from the second and third lines after it.
                            While Not strSpil(start_loc).Contains("Instantaneous") And start_loc < strSpil.Count
                                start_loc += 1
                            End While
                            ' end_loc is found only for the log entry below and is not used in
                            ' parsing.
                            While end_loc < strSpil.Count AndAlso Not strSpil(end_loc).Contains("END")
                                end_loc += 1
                            End While
                            WriteLogs("start_loc_2:" & start_loc & "end_loc_2:" & end_loc & " strSpil.Count:" & strSpil.Count, "Info")
                            Bus_Busy = False
                            ' The date line is left-padded with one zero to eight characters and
                            ' read as day at 0-1, month at 3-4 and year at 6-7. For example,
                            ' "1.23.45" becomes "01.23.45" and then "2045/23/01".
                            Dim s = strSpil(start_loc + 2).Replace("Date:", "").Trim()
                            If s.Length < 8 Then s = "0" & s
                            Dim _date = "20" & s.Substring(6, 2) & "/" & s.Substring(3, 2) & "/" & s.Substring(0, 2)
                            Dim t = strSpil(start_loc + 3).Replace("Time:", "").Trim()
                            ' The time is returned as received apart from the same single zero
                            ' pad, so "9:15:00" becomes "09:15:00".
                            If t.Length < 8 Then t = "0" & t
                            res_buffer = ""
                            Return _date & " " & t

                        Catch ex As Exception
                            res_buffer = ""
                            Return ""
                        Finally
                            Bus_Busy = False
                            res_buffer = ""
                        End Try
                    Else 'Buffer is not ready
                        Bus_Busy = False
                        res_buffer = ""
                        Return ""
                    End If

                Case 3 'OPT ((CR1000))
GetOptCommand:

                    Do While Bus_Busy
                        Application.DoEvents()
                    Loop
                    Bus_Busy = True
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False

                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True

                    ' The request is STX, "01", ESC, "A", CR, using the LAMB constants.
                    SPort.Write(Chr(LAMB.STX) + "01" + Chr(LAMB.esc) + "A" + Chr(LAMB.CR))

                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop

                    tmrWaitingTimeout.Enabled = False

                    If Buff_Ready Then  'Buffer is ready
                        If res_buffer.Contains(vbCr) Then
                            ' The reply must contain a CR. Fourteen characters are taken from
                            ' index 2, and they are read as day, month, year, two skipped
                            ' characters, hour, minute and second. "ab12345678901234" gives
                            ' "2056/34/12 90:12:34"; a shorter reply makes Substring throw, and
                            ' the outer Catch returns "".
                            res_buffer = res_buffer.Substring(2, 14)
                            Bus_Busy = False
                            Return "20" & Mid(res_buffer, 5, 2) & "/" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 1, 2) & " " & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2) & ":" & Mid(res_buffer, 13, 2)
                        Else
                            Bus_Busy = False
                            Return ""
                        End If
                    Else 'Buffer is not ready
                        Bus_Busy = False
                        Return ""
                    End If

                Case 31 'Pakite
SynchPakite:
                    Do While Bus_Busy
                        Application.DoEvents()
                    Loop
                    Bus_Busy = True

                    Try
                        ' Without a connection, nothing is sent and "" is returned.
                        If Me.IsConnected Then
                            Dim ReadLogger As New List(Of Byte)

                            ' A single command byte &HE is framed by Encoder before sending; the
                            ' wait here is 2000 ms.
                            ReadLogger.Add(&HE) 'Set Command
                            LastIndex = 0

                            Waiting_timeout = False
                            tmrWaitingTimeout.Interval = 2000
                            Buff_Ready = False
                            tmrWaitingTimeout.Enabled = True

                            SPort.Write(Encoder(ReadLogger.ToArray, 0), 0, Encoder(ReadLogger.ToArray, 0).Length)

                            Do Until Waiting_timeout Or Buff_Ready
                                System.Windows.Forms.Application.DoEvents()
                            Loop

                            If Buff_Ready Then
                                Dim DT As SNAP = Decoder(s_bytes)
                                ' The second SAB1 byte of the decoded reply is kept in _DeviceID
                                ' for later use.
                                _DeviceID = DT.SAB1(1)
                                '_____________________________
                                Dim TempBytes As New List(Of Byte)
                                TempBytes.Clear()
                                For i As Integer = 0 To 3
                                    TempBytes.Add(DT.DB1(i))
                                Next
                                Dim MODBUSTIME As UInt32
                                ' The first four DB1 bytes are read as an unsigned 32-bit count
                                ' using the platform's byte order. That count is taken as seconds
                                ' after the base date below, so bytes 10,0,0,0 give the base date
                                ' plus 10 seconds on a little-endian machine.
                                MODBUSTIME = BitConverter.ToUInt32(TempBytes.ToArray, 0)

                                Dim baseDate As DateTime = New DateTime(1970, 1, 1, 0, 0, 0)
                                Dim achievedTime As Date
                                Dim totalSeconds As Int64 = Convert.ToInt64(MODBUSTIME)
                                achievedTime = baseDate.AddSeconds(totalSeconds)
                                Bus_Busy = False
                                ' InvariantCulture makes the "/" and ":" in the format literal,
                                ' whatever the current culture's separators are.
                                Return achievedTime.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                            Else
                                LastIndex = 0
                                Return ""
                            End If
                        Else
                            LastIndex = 0
                            Return ""
                        End If
                    Catch ex As Exception
                        WriteLogs("GetDateTime() Error: " & ex.Message, "Error_Log")
                        Return ""
                    Finally
                        Bus_Busy = False
                    End Try

                Case 32
                    Do While Bus_Busy
                        Application.DoEvents()
                    Loop
                    Bus_Busy = True

                    Try
                        Buff_Ready = False
                        ' Up to ten attempts, each waiting 1000 ms and then sleeping 3000 ms after
                        ' a miss. With no reply, the thread is blocked for roughly 40 seconds
                        ' before failing. Buff_Ready is cleared only once, before the loop.
                        For retry As Integer = 0 To 9
                            System.Console.ForegroundColor = ConsoleColor.Yellow
                            TempConverter = New List(Of Byte)
                            TempConverter.Add(&HE)
                            TempSendArray = New List(Of Byte)
                            TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                            ' CommandType is reset to 0 before each send; this method does not
                            ' read it.
                            CommandType = 0
                            tmrWaitingTimeout.Interval = 1000
                            Waiting_timeout = False
                            LastIndex = 0
                            tmrWaitingTimeout.Enabled = True
                            SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)

                            Do Until Waiting_timeout Or Buff_Ready
                                System.Windows.Forms.Application.DoEvents()
                            Loop

                            If Buff_Ready Then Exit For
                            Thread.Sleep(3000)
                        Next

                        If Buff_Ready Then
                            ' The year is two bytes, low byte first (DB1(0) + DB1(1) * 256, so 4
                            ' and 1 give 260), followed by month, day, hour, minute and second in
                            ' DB1(2) to DB1(6). Out-of-range values make the DateTime constructor
                            ' throw, which is logged and returns "".
                            GetDateTime = New DateTime(RecivedSnap(0).DB1(0) + RecivedSnap(0).DB1(1) * 256, RecivedSnap(0).DB1(2), RecivedSnap(0).DB1(3), RecivedSnap(0).DB1(4), RecivedSnap(0).DB1(5), RecivedSnap(0).DB1(6)).ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            ' Throwing here routes a missed reply through the same
                            ' log-and-return-"" path as parse errors.
                            Throw New Exception("Can not get Date/Time.")
                        End If
                        ' The result was assigned to the function name, so after clearing the flag
                        ' control falls to the end of the method and that value is returned.
                        Buff_Ready = False
                    Catch ex As Exception
                        WriteLogs("GetDateTime() Error: " & ex.Message, "Error_Log")
                        Return ""
                    Finally
                        Bus_Busy = False
                    End Try

                ' ProtocolIDs not listed above get no request and return "".
                Case Else   'other type of logger
                    Bus_Busy = False
                    Return ""
            End Select

        Catch ex As Exception
            Bus_Busy = False
            Return ""
        Finally
            Bus_Busy = False
        End Try
    End Function

End Class
