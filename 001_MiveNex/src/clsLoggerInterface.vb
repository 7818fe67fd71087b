' Reads a data logger's current clock over a serial link and returns it as one timestamp string,
' with m_ProtocolID choosing both the request and how the reply is parsed. Every branch follows
' the same sequence: wait for the shared Bus_Busy flag to clear, claim it, reset the reply flags,
' arm tmrWaitingTimeout, write a request through SPort, then pump Windows messages until a reply
' or a timeout flag is raised. The reply text (res_buffer) or bytes (s_bytes) is then cut into a
' yyyy/MM/dd HH:mm:ss string. A timeout, a parse error or an unknown protocol yields an empty
' string. Option Compare Text makes the file's = and Like string comparisons ignore case.
Option Compare Text

Imports System.Text
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.IO.Compression

Partial Public Class clsLoggerInterface

    Private CA As New clsConfigAccess

    Const RegPath As String = "Software\Lordabex\AWS\Config"

#Region "Struct"

#End Region
#Region "Public Variables"

    Public CommandType As New Byte
    ''' <summary>
    ''' Declared with upper bound &amp;HFA000, so the array holds 1,024,001 bytes, because a VB
    ''' array bound is the last index rather than the length.
    ''' </summary>
    Public TempRecive(&HFA000) As Byte
    Public TempSendArray As New List(Of Byte)
    Public TempConverter As New List(Of Byte)
    Public AverageValue As Integer

#Region "DataLoggers"

    Public DataLoggreIDs As New List(Of Integer)
    Public DalaLoggerTypes As New List(Of String)
    Public Lufft_Module_List As New List(Of clsModule_Details)
    Public Channels_Active As New Byte
    Public Read_LogDate As New DateTime
    Private Visala_Rec_Status As Long

#End Region

#End Region
#Region "Private Variables"


    Dim strJalbetecCommand As String
    Dim strPartoCommand As String
    Private VChannels() As String
    Private read_chan_counter As Int64
    Private busy_logfile As Boolean = False
    Private m_mod_count As Int64
    Private last_readout_log As String = ""
    Private m_ProtocolID As Int64
#End Region

#Region "Primary Variables"

    Private m_auto_sample As Boolean = False

#End Region

#Region "Secondary Variables"

    Private blnTimeout As Boolean = False
    Private s_buffer As String
    ''' <summary>
    ''' Raw reply bytes that the protocol 31 branch hands to Decoder once Buff_Ready is set.
    ''' </summary>
    Private s_bytes() As Byte
    Private _ChannelActive As List(Of Boolean)
    Private LastIndex As Int32 = 0
    ''' <summary>
    ''' Holds the text reply for protocols 1, 11, 111, 2 and 3. Each of these branches empties it
    ''' before writing its request, so an earlier reply cannot be parsed as the new one.
    ''' </summary>
    Private res_buffer As String
    ''' <summary>
    ''' Buff_Ready and Waiting_timeout are the two exit conditions of every wait loop in
    ''' GetDateTime. Each branch resets both to False before it sends.
    ''' </summary>
    Private Buff_Ready As Boolean
    Private idel_counter As Int64
    Private Waiting_timeout As Boolean
    Private chan_busy As Boolean
    ''' <summary>
    ''' Cooperative bus lock. A caller spins on DoEvents while it is True and then sets it, so only
    ''' one request is outstanding on the port from this message loop. GetDateTime clears it on
    ''' every exit path through its Finally blocks.
    ''' </summary>
    Private Bus_Busy As Boolean = False
    Private Old_LogID As Int64 = -1
    Private old_date_time_header As String
    Private WXT520_Last_Datetime As DateTime
    Private Logger_Count As Byte
#End Region

#Region "Misc Variables"

    Private _DeviceID As Byte = 0

#End Region

#Region "Nezam Packet"

    Dim RecivedSnap As List(Of SNAP)

#End Region

    Public WithEvents SPort As New AWS_Main_Service.clsSerialPort
#Region "Public Events"

    Public Event Primary_Initilization_Terminated(ByVal LoggersModules As List(Of LOGGER))
    Public Event Polling_Terminated(ByVal LoggersModules As List(Of LOGGER))
    Public Event Good_Time_For_Read_Logs()
    Public Event Good_Time_For_Synch(ByVal LoggersModules As List(Of LOGGER))
    Public Event Primary_Initilization_Error(ByVal ErrorCode As Long)

#End Region

#Region "Public Properties"

#Region "Timers Property"

    Public WithEvents SamplingTimer As New System.Timers.Timer
    Public WithEvents tmrWaitingTimeout As New System.Timers.Timer
    Public WithEvents tmrIdelCounter As New System.Timers.Timer

#End Region

    Public Property Module_Count() As Int64
        Get
            Return (m_mod_count)
        End Get
        Set(ByVal value As Int64)
            m_mod_count = value
        End Set
    End Property

    Public Property ProtocolID() As Int64
        Get
            Return m_ProtocolID
        End Get
        Set(ByVal value As Int64)
            m_ProtocolID = value
        End Set
    End Property

#End Region
#Region "TROPOS"

    Public TroposSensorList As List(Of TPSSEN)
    Public Tropos As Logger_Tropos


#End Region

#Region "LOGGER Class"

    Public dataloggers As New List(Of LOGGER)
#End Region

    ''' <summary>
    ''' LoggerIndex is only used by protocols 1, 11 and 111, which address the logger as LoggerIndex
    ''' + 1. The other protocols query whatever device answers on the port.
    ''' </summary>
    Public Function GetDateTime(ByVal LoggerIndex As Long) As String
        Try

            Dim SenderDate As String
            Dim Senderdtatype As String
            Dim strSpil() As String


            Select Case m_ProtocolID
                Case 1, 11, 111

                    While (Bus_Busy = True)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    ' The timeout is armed before the write, so a device that never answers still
                    ' ends the wait after about 3 seconds.
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True

                    ' The request is "$", the address from HexAddress, "H" and a carriage return.
                    SPort.Write("$" & HexAddress(LoggerIndex + 1) & "H" & vbCr)

                    ' DoEvents lets queued events, such as the serial port and timer events, run
                    ' while this thread waits; that is how Buff_Ready or Waiting_timeout can
                    ' become True.
                    While (Buff_Ready = False And Waiting_timeout = False)
                        System.Windows.Forms.Application.DoEvents()
                    End While

                    tmrWaitingTimeout.Enabled = False

                    If Buff_Ready Then
                        ' The reply counts only if it contains "=". After that is removed, the
                        ' first twelve characters are read as two-digit pairs in the order year,
                        ' month, day, hour, minute and second, and "20" is prefixed to the year.
                        If res_buffer.Contains("=") Then
                            res_buffer = res_buffer.Replace("=", "")
                            Bus_Busy = False
                            Return "20" & Mid(res_buffer, 1, 2) & "/" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & " " & Mid(res_buffer, 7, 2) & ":" & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2)
                        Else
                            Bus_Busy = False
                            Return ("")
                        End If
                    Else
                        Bus_Busy = False
                        Return ("")

                    End If


                Case 2

                    Dim GetPage As String
                    Dim start_loc_2 As Int64 = 0
                    Dim end_loc_2 As Int64 = 0

                    While (Bus_Busy = True)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True

                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    ' The request is framed by the STX (Chr(2)) and ETX (Chr(3)) control
                    ' characters.
                    SPort.Write(Chr(2) & "MM" & Chr(3))

                    While (Buff_Ready = False And Waiting_timeout = False)
                        System.Windows.Forms.Application.DoEvents()
                    End While

                    tmrWaitingTimeout.Enabled = False

                    If Buff_Ready Then
                        Try
                            ' The reply is a multi-line page. The date and the time are taken from
                            ' the second and third lines after the first line that contains
                            ' "Instantaneous".
                            strSpil = Split(res_buffer, vbCrLf)
                            While Not strSpil(start_loc_2).Contains("Instantaneous") And start_loc_2 < strSpil.Count
                                start_loc_2 += 1
                            End While
                            While end_loc_2 < strSpil.Count AndAlso Not strSpil(end_loc_2).Contains("END")
                                end_loc_2 += 1
                            End While

                            ' end_loc_2 marks the first line containing "END" and is only reported
                            ' here.
                            WriteLogs("start_loc_2:" & start_loc_2 & "end_loc_2:" & end_loc_2 & " strSpil.Count:" & strSpil.Count)
                            Bus_Busy = False
                            GetPage = strSpil(start_loc_2 + 2).Replace("Date:", "").Trim()
                            ' A seven-character date gets one leading zero so the fixed offsets
                            ' line up. The text is then read as day at offset 0, month at offset 3
                            ' and year at offset 6, and rebuilt as 20yy/MM/dd.
                            If GetPage.Length < 8 Then
                                GetPage = "0" & GetPage
                            End If

                            SenderDate = "20" & GetPage.Substring(6, 2) & "/" & GetPage.Substring(3, 2) & "/" & GetPage.Substring(0, 2)
                            Senderdtatype = strSpil(start_loc_2 + 3).Replace("Time:", "").Trim()
                            ' The time is padded the same way, so a one-digit hour still yields an
                            ' eight-character hh:mm:ss.
                            If Senderdtatype.Length < 8 Then
                                Senderdtatype = "0" & Senderdtatype
                            End If
                            res_buffer = ""
                            Return (SenderDate & " " & Senderdtatype)
                        Catch ex As Exception
                            res_buffer = ""
                            Return ("")
                        Finally
                            ' Finally runs after the Return value above has been chosen, so the
                            ' lock and the buffer are cleared on success and on error alike.
                            Bus_Busy = False
                            res_buffer = ""
                        End Try
                    Else
                        Bus_Busy = False
                        res_buffer = ""
                        Return ("")
                    End If

                Case 3

                    While (Bus_Busy = True)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True

                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    ' The request is STX, "01", ESC (Chr(27)), "A" and a carriage return.
                    SPort.Write(Chr(2) & "01" & Chr(27) & "A" & vbCr)

                    While (Buff_Ready = False And Waiting_timeout = False)
                        System.Windows.Forms.Application.DoEvents()
                    End While

                    tmrWaitingTimeout.Enabled = False

                    If Buff_Ready Then
                        If res_buffer.Contains(vbCr) Then
                            ' Substring(2, 14) drops the first two characters and keeps fourteen.
                            ' Within that slice, characters 1-2 are the day, 3-4 the month, 5-6
                            ' the year, and 9-14 the hour, minute and second; characters 7-8 are
                            ' not used. A reply shorter than 16 characters makes Substring throw,
                            ' and the outer Catch turns that into an empty string.
                            res_buffer = res_buffer.Substring(2, 14)
                            Bus_Busy = False
                            Return "20" & Mid(res_buffer, 5, 2) & "/" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 1, 2) & " " & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2) & ":" & Mid(res_buffer, 13, 2)
                        Else
                            Bus_Busy = False
                            Return ("")
                        End If
                    Else
                        Bus_Busy = False
                        Return ("")
                    End If

                Case 31


                    While (Bus_Busy = True)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True

                    Try
                        ' Protocol 31 exchanges binary packets. A one-byte command list holding 14
                        ' is encoded and written, and the reply bytes in s_bytes are decoded into
                        ' a SNAP.
                        If IsConnected() Then
                            Dim WXT520_status_list As New List(Of Byte)

                            WXT520_status_list.Add(14)

                            LastIndex = 0
                            Waiting_timeout = False
                            ' This branch waits 2 seconds instead of the 3 used by the text
                            ' protocols.
                            tmrWaitingTimeout.Interval = 2000
                            Buff_Ready = False

                            tmrWaitingTimeout.Enabled = True
                            ' Encoder is called twice with the same input: once for the data and
                            ' once for its length.
                            SPort.Write(Encoder(WXT520_status_list.ToArray, 0), 0, Encoder(WXT520_status_list.ToArray, 0).Length)

                            While (Waiting_timeout = False And Buff_Ready = False)
                                System.Windows.Forms.Application.DoEvents()
                            End While

                            If Buff_Ready Then

                                Dim Get_ECMWF As Byte = 0
                                Dim Snap1 As SNAP = Decoder(s_bytes)
                                ' The second byte of SAB1 is kept in _DeviceID as a side effect of
                                ' reading the clock.
                                _DeviceID = Snap1.SAB1(1)
                                Dim Sensor_DateTime As New List(Of Byte)
                                Dim Seconds As UInt32 = 0
                                Sensor_DateTime.Clear()
                                ' The first four bytes of DB1 form a UInt32 in the machine's byte
                                ' order. It counts seconds from the Unix epoch, with no time-zone
                                ' adjustment; for example, 86400 gives 00:00:00 exactly one day
                                ' after the epoch.
                                For l As Integer = 0 To 3
                                    Sensor_DateTime.Add(Snap1.DB1(l))
                                Next
                                Seconds = BitConverter.ToUInt32(Sensor_DateTime.ToArray, 0)
                                Dim NewSensorDateTime As New DateTime(1970, 1, 1, 0, 0, 0)
                                Dim Secondasg As Int64
                                Secondasg = Convert.ToInt64(Seconds)
                                NewSensorDateTime = NewSensorDateTime.AddSeconds(Secondasg)
                                Bus_Busy = False
                                ' The invariant culture keeps "/" and ":" as written and the
                                ' calendar Gregorian, matching the literal slashes the other
                                ' protocols build.
                                Return (NewSensorDateTime.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))

                            Else
                                LastIndex = 0

                                Return ("")

                            End If
                        Else
                            ' Without a connection no request is sent. The Finally below still
                            ' releases the bus.
                            LastIndex = 0

                            Return ("")
                        End If
                    Catch ex As Exception
                        WriteLogs("GetDateTime() Error:" & ex.Message)
                        Return ("")
                    Finally
                        Bus_Busy = False
                    End Try

                ' Any other protocol number returns an empty string without touching the port.
                Case Else
                    Bus_Busy = False
                    Return ("")
            End Select
        Catch ex As Exception
            Bus_Busy = False
            Return ("")
        Finally
            Bus_Busy = False
        End Try

    End Function

End Class
