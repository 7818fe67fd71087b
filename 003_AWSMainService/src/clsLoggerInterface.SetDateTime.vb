' Sets the clock of a serial-port data logger to a given date and time, choosing one of several
' wire formats by the protocol number in m_ProtocolID. Each branch claims the shared bus flag,
' clears the reply state, starts the wait timer, writes a command and then pumps Windows messages
' until a reply is flagged ready or the timer flags a timeout. This method never sets those two
' flags itself, so other members of the class must set them while it waits. The result is a
' numeric status whose meaning differs per protocol, with 0 meaning success in every branch that
' can succeed.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Text
Imports System.Timers
Imports System.Math
Imports System.Windows.Forms

Partial Public Class clsLoggerInterface

#Region "Functions"
    ''' <summary>
    ''' LoggerIndex is used only by protocols 1, 11 and 111. Protocol 32 sends the host's current
    ''' time instead of dtDateTime. Returns 3 when an exception escapes a branch that has no handler
    ''' of its own.
    ''' </summary>
    Public Function SetDateTime(LoggerIndex As Long, dtDateTime As DateTime) As Long
        Try
            Select Case m_ProtocolID
                Case 8
                    ' Twelve digits, two each for year, month, day, hour, minute and second; a
                    ' time of 14:05:09 makes the last six digits 140509.
                    Dim sDateTime As String = Format(dtDateTime, "yyMMddHHmmss")
                    ' Bus_Busy works as a cooperative lock on the port. Callers on the same thread
                    ' spin here with DoEvents so queued events can run and let the current owner
                    ' finish and clear the flag, after which this call takes it.
                    While Me.Bus_Busy = True
                        Application.DoEvents()
                    End While
                    Me.Bus_Busy = True
                    ' Reply state is reset before the write; otherwise a leftover Buff_Ready or
                    ' timeout from an earlier exchange would end the wait loop at once and an old
                    ' reply would be judged. The 3000 ms interval bounds the wait.
                    Me.res_buffer = ""
                    Me.Waiting_timeout = False
                    Me.Buff_Ready = False
                    Me.tmrWaitingTimeout.Interval = 3000
                    Me.tmrWaitingTimeout.Enabled = True
                    ' Only this branch logs the outgoing command and the reply. The address in the
                    ' command is fixed, so LoggerIndex has no effect here.
                    WriteLogs("$01G" & sDateTime, "Info")
                    Me.SPort.Write("$01G" & sDateTime & vbCr)
                    ' The loop ends when a reply is flagged ready or the timer has flagged a
                    ' timeout; if both are set, Buff_Ready decides the check below.
                    While Me.Buff_Ready = False And Me.Waiting_timeout = False
                        Application.DoEvents()
                    End While
                    ' Stopping the timer keeps a late tick from setting Waiting_timeout during the
                    ' next exchange.
                    Me.tmrWaitingTimeout.Enabled = False
                    If Me.Buff_Ready = True Then
                        ' A reply containing character code 6 anywhere counts as accepted and
                        ' returns 0. A reply without it returns 1, and no reply within the timeout
                        ' returns 2.
                        If Me.res_buffer.Contains(Chr(6)) Then
                            WriteLogs("[" & Me.res_buffer & "]", "Info")
                            Me.Bus_Busy = False
                            Return 0
                        Else
                            WriteLogs("[" & Me.res_buffer & "]", "Info")
                            Me.Bus_Busy = False
                            Return 1
                        End If
                    Else
                        WriteLogs("[" & Me.res_buffer & "]", "Info")
                        Me.Bus_Busy = False
                        Return 2
                    End If
                ' Same exchange and return codes as protocol 8, but with the address taken from
                ' LoggerIndex and without logging.
                Case 1, 11, 111
                    Dim sDateTime As String = Format(dtDateTime, "yyMMddHHmmss")
                    While Me.Bus_Busy = True
                        Application.DoEvents()
                    End While
                    Me.Bus_Busy = True
                    Me.res_buffer = ""
                    Me.Waiting_timeout = False
                    Me.Buff_Ready = False
                    Me.tmrWaitingTimeout.Interval = 3000
                    Me.tmrWaitingTimeout.Enabled = True
                    ' LoggerIndex is zero-based here: index 0 is passed to HexAddress as 1, and
                    ' the result sits between the leading $ and the G command letter.
                    Me.SPort.Write("$" & HexAddress(LoggerIndex + 1) & "G" & sDateTime & vbCr)
                    While Me.Buff_Ready = False And Me.Waiting_timeout = False
                        Application.DoEvents()
                    End While
                    Me.tmrWaitingTimeout.Enabled = False
                    If Me.Buff_Ready = True Then
                        If Me.res_buffer.Contains(Chr(6)) Then
                            Me.Bus_Busy = False
                            Return 0
                        Else
                            Me.Bus_Busy = False
                            Return 1
                        End If
                    Else
                        Me.Bus_Busy = False
                        Return 2
                    End If
                ' Every failure in this branch is handled by its inner Try, so the outer handler's
                ' 3 never comes from here; a 3 from this branch means the day step failed.
                Case 2
                    While Me.Bus_Busy = True
                        Application.DoEvents()
                    End While
                    Me.Bus_Busy = True
                    ' Five one-field commands run in a fixed order. Return codes 1 to 5 name the
                    ' step whose reply lacked its keyword or did not come within the timeout, and
                    ' 6 is an exception.
                    Try
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Me.Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        ' Year.ToString.Substring(2, 2) takes the third and fourth characters,
                        ' which for a four-digit year are its last two digits. A year below 1000
                        ' makes Substring throw, and the branch returns 6.
                        Me.SPort.Write(Chr(2) & "DJ" & dtDateTime.Year.ToString.Substring(2, 2) & Chr(3))
                        While Me.Buff_Ready = False And Me.Waiting_timeout = False
                            Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Me.Buff_Ready = True Then
                            If Not Me.res_buffer.Contains("Year") Then
                                WriteLogs("SetDateTime()-DJ:" & Me.res_buffer, "Info")
                                Me.Bus_Busy = False
                                Me.res_buffer = ""
                                Return 1
                            End If
                        Else
                            ' On a timeout the step number is returned without logging; the
                            ' Finally below still clears Bus_Busy and the buffer.
                            Return 1
                        End If
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Me.Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        ' Val turns the month into a number so the "0#" format pads it to two
                        ' digits, so 7 becomes 07. Day, hour and minute below use the same
                        ' padding, and seconds are never sent in this protocol.
                        Me.SPort.Write(Chr(2) & "DM" & Format(Val(dtDateTime.Month), "0#") & Chr(3))
                        While Me.Buff_Ready = False And Me.Waiting_timeout = False
                            Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Me.Buff_Ready = True Then
                            If Not Me.res_buffer.Contains("Month") Then
                                WriteLogs("SetDateTime()-DM:" & Me.res_buffer, "Info")
                                Me.Bus_Busy = False
                                Me.res_buffer = ""
                                Return 2
                            End If
                        Else
                            Return 2
                        End If
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Me.Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        Me.SPort.Write(Chr(2) & "DT" & Format(Val(dtDateTime.Day), "0#") & Chr(3))
                        While Me.Buff_Ready = False And Me.Waiting_timeout = False
                            Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Me.Buff_Ready = True Then
                            If Not Me.res_buffer.Contains("Day") Then
                                WriteLogs("SetDateTime()-DT:" & Me.res_buffer, "Info")
                                Me.Bus_Busy = False
                                Me.res_buffer = ""
                                Return 3
                            End If
                        Else
                            Return 3
                        End If
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Me.Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        Me.SPort.Write(Chr(2) & "ZH" & Format(Val(dtDateTime.Hour), "0#") & Chr(3))
                        While Me.Buff_Ready = False And Me.Waiting_timeout = False
                            Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Me.Buff_Ready = True Then
                            If Not Me.res_buffer.Contains("Hour") Then
                                WriteLogs("SetDateTime()-ZH:" & Me.res_buffer, "Info")
                                Me.Bus_Busy = False
                                Me.res_buffer = ""
                                Return 4
                            End If
                        Else
                            Return 4
                        End If
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Me.Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        Me.SPort.Write(Chr(2) & "ZM" & Format(Val(dtDateTime.Minute), "0#") & Chr(3))
                        While Me.Buff_Ready = False And Me.Waiting_timeout = False
                            Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Me.Buff_Ready = True Then
                            If Not Me.res_buffer.Contains("Minute") Then
                                WriteLogs("SetDateTime()-ZM:" & Me.res_buffer, "Info")
                                Me.Bus_Busy = False
                                Me.res_buffer = ""
                                Return 5
                            End If
                        Else
                            Return 5
                        End If
                        ' Reached only when all five replies carried their keywords.
                        Me.res_buffer = ""
                        Return 0
                    Catch ex As Exception
                        Me.res_buffer = ""
                        Return 6
                    Finally
                        Me.Bus_Busy = False
                        Me.res_buffer = ""
                    End Try
                ' Builds one packet holding every field, frames it with the LAMB control
                ' characters and a checksum, and waits for a single acknowledgement.
                Case 3
                    Dim S2 As String = ""
                    Dim S3 As String = ""
                    Dim S4 As String = ""
                    Dim S5 As String = ""
                    Dim S6 As String = ""
                    Dim S7 As String = ""
                    Dim S8 As String = ""
                    Dim AllPackets As String = ""
                    ' CounterIndex records how far field formatting got. If a step throws, the
                    ' last stored value is returned: 4 for the day, 5 for the month, 6 for the
                    ' year, and so on up to 10 for the weekday and 11 for the packet itself.
                    Dim CounterIndex As Int64 = 4
                    While Me.Bus_Busy = True
                        Application.DoEvents()
                    End While
                    Me.Bus_Busy = True
                    Try
                        S2 = Format(Val(dtDateTime.Day), "0#")
                        CounterIndex = 5
                        S3 = Format(Val(dtDateTime.Month), "0#")
                        CounterIndex = 6
                        S4 = dtDateTime.Year.ToString.Substring(2, 2)
                        CounterIndex = 7
                        ' The three Mid calls split one HHmmss string. Mid is 1-based, so
                        ' positions 1, 3 and 5 give hours, minutes and seconds.
                        S6 = Mid(Format(dtDateTime, "HHmmss"), 1, 2)
                        CounterIndex = 8
                        S7 = Mid(Format(dtDateTime, "HHmmss"), 3, 2)
                        CounterIndex = 9
                        S8 = Mid(Format(dtDateTime, "HHmmss"), 5, 2)
                        CounterIndex = 10
                        ' DayOfWeek is numbered from 0 for Sunday, so Monday becomes 01 and
                        ' Saturday 06.
                        S5 = Format(Val(dtDateTime.DayOfWeek), "0#")
                        CounterIndex = 11
                        ' After the J00 prefix the fields run seconds, minutes, hours, weekday,
                        ' day, month and two-digit year. For example, 14:05:09 on a Monday starts
                        ' the packet with J0009051401.
                        AllPackets = "J00" & S8 & S7 & S6 & S5 & S2 & S3 & S4
                        CounterIndex = 12
                    Catch ex As Exception
                        Me.Bus_Busy = False
                        ' Formatting failures always give at least 4, so they never collide with
                        ' the exchange results 0, 1 and 2 below.
                        Return CounterIndex
                    End Try
                    Me.res_buffer = ""
                    Me.Waiting_timeout = False
                    Me.Buff_Ready = False
                    Me.tmrWaitingTimeout.Interval = 3000
                    Me.tmrWaitingTimeout.Enabled = True
                    ' CheckSumGen covers exactly the characters before the checksum, from LAMB.STX
                    ' through LAMB.ETB including the "01" after STX. The trailing carriage return
                    ' is outside it.
                    Me.SPort.Write(Chr(LAMB.STX) & "01" & Chr(LAMB.esc) & AllPackets & Chr(LAMB.ETB) & CheckSumGen(Chr(LAMB.STX) & "01" & Chr(LAMB.esc) & AllPackets & Chr(LAMB.ETB)) & vbCr)
                    While Me.Buff_Ready = False And Me.Waiting_timeout = False
                        Application.DoEvents()
                    End While
                    Me.tmrWaitingTimeout.Enabled = False
                    If Me.Buff_Ready = True Then
                        ' Success requires character codes 2 and 6 followed by a carriage return
                        ' somewhere in the reply. Any other reply gives 1 and a timeout gives 2,
                        ' and the buffer is cleared in each case.
                        If Me.res_buffer.Contains(Chr(2) & Chr(6) & vbCr) Then
                            Me.Bus_Busy = False
                            Me.res_buffer = ""
                            Return 0
                        Else
                            Me.Bus_Busy = False
                            Me.res_buffer = ""
                            Return 1
                        End If
                    Else
                        Me.Bus_Busy = False
                        Me.res_buffer = ""
                        Return 2
                    End If
                ' This binary protocol writes the target time, reads the device clock back, and
                ' repeats until the two agree within 5 seconds.
                Case 31
                    Try
                        ' Without an open connection, nothing is sent and 2 is returned.
                        If Me.IsConnected = True Then
                            Dim Now_datetime As DateTime
                            Dim DateTimeDiff As Integer
                            Do
                                Dim TempSendArray As New List(Of Byte)
                                ' This is the number of seconds between dtDateTime and 1970-01-01
                                ' 00:00. It is taken as an absolute value so the order of the
                                ' DateDiff arguments does not flip the sign.
                                Dim SecondsValue As UInt32 = Math.Abs(DateDiff(DateInterval.Second, dtDateTime, New DateTime(1970, 1, 1, 0, 0, 0)))
                                ' GetBytes follows the machine's byte order. On a little-endian
                                ' machine, Reverse puts the most significant byte first, so 256
                                ' seconds is sent as 00 00 01 00, with &HD appended after it.
                                TempSendArray.AddRange(BitConverter.GetBytes(SecondsValue).Reverse)
                                TempSendArray.Add(&HD)
                                Me.Waiting_timeout = False
                                Me.tmrWaitingTimeout.Interval = 2000
                                Me.Buff_Ready = False
                                Me.tmrWaitingTimeout.Enabled = True
                                ' Encoder is called once for the bytes and again for the count, so
                                ' both calls must yield the same length for the whole frame to be
                                ' written.
                                Me.SPort.Write(Encoder(TempSendArray.ToArray, 0), 0, Encoder(TempSendArray.ToArray, 0).Length)
                                Me.LastIndex = 0
                                While Me.Waiting_timeout = False And Me.Buff_Ready = False
                                    Application.DoEvents()
                                End While
                                If Me.Buff_Ready = True Then
                                    ' The reply to the set command is decoded only to refresh
                                    ' _DeviceID from the second SAB1 byte. A missing reply here is
                                    ' not an error; the read that follows decides the outcome.
                                    Dim TempDecode As SNAP = Decoder(Me.s_bytes)
                                    Me._DeviceID = TempDecode.SAB1(1)
                                End If
                                TempSendArray = New List(Of Byte)
                                ' A payload holding only &HE is sent next, and its reply supplies
                                ' the time compared below.
                                TempSendArray.Add(&HE)
                                Me.Waiting_timeout = False
                                Me.tmrWaitingTimeout.Interval = 2000
                                Me.Buff_Ready = False
                                Me.tmrWaitingTimeout.Enabled = True
                                Me.SPort.Write(Encoder(TempSendArray.ToArray, 0), 0, Encoder(TempSendArray.ToArray, 0).Length)
                                Me.LastIndex = 0
                                While Me.Waiting_timeout = False And Me.Buff_Ready = False
                                    Application.DoEvents()
                                End While
                                If Me.Buff_Ready = True Then
                                    Dim returnData As SNAP = Decoder(Me.s_bytes)
                                    Me._DeviceID = returnData.SAB1(1)
                                    Dim TempTimeStamp As New List(Of Byte)
                                    TempTimeStamp.Clear()
                                    ' The first four DB1 bytes are read as a UInt32 in the
                                    ' machine's native byte order and counted as seconds after
                                    ' 1970-01-01. For example, a value of 86400 adds exactly one
                                    ' day.
                                    For i As Int32 = 0 To 3
                                        TempTimeStamp.Add(returnData.DB1(i))
                                    Next
                                    Dim FinalTimeConverterArray As Byte() = TempTimeStamp.ToArray
                                    Dim TempDateTime As UInt32 = BitConverter.ToUInt32(FinalTimeConverterArray, 0)
                                    Now_datetime = #1/1/1970#
                                    Dim TempValue As Int64 = Convert.ToInt64(TempDateTime)
                                    Now_datetime = Now_datetime.AddSeconds(TempValue)
                                Else
                                    ' No reply to the read aborts the whole loop; the handler
                                    ' below logs the message and returns 4.
                                    Throw New Exception("User Define :4")
                                End If
                                DateTimeDiff = Math.Abs(DateDiff(DateInterval.Second, dtDateTime, Now_datetime))
                            Loop While DateTimeDiff > 5
                            Me.Bus_Busy = False
                            Me.LastIndex = 0
                            Return 0
                        Else
                            Me.Bus_Busy = False
                            Me.LastIndex = 0
                            Return 2
                        End If
                    Catch ex As Exception
                        WriteLogs("SetDateTime() Error:" & " " & ex.Message, "Error_Log")
                        Return 4
                    Finally
                        ' Bus_Busy and LastIndex are cleared here on success, disconnection and
                        ' error alike.
                        Me.Bus_Busy = False
                        Me.LastIndex = 0
                    End Try
                ' Sends the host's local Now rather than dtDateTime, retries until a reply
                ' arrives, and then checks the result.
                Case 32
                    Try
                        Me.Buff_Ready = False
                        ' There are up to ten attempts, each waiting at most 1000 ms and followed
                        ' by a 3 s sleep after a miss. A silent device therefore costs about 40 s
                        ' before the branch fails.
                        For j As Int32 = 0 To 9
                            Console.ForegroundColor = ConsoleColor.Yellow
                            Me.TempConverter = New List(Of Byte)
                            Dim TempTicksValue As UInt32 = 0
                            TempTicksValue = Convert.ToUInt32(Math.Abs(DateDiff(DateInterval.Second, Now, New DateTime(1970, 1, 1, 0, 0, 0))))
                            ' The payload bytes are seconds, minutes, hours, day and month, then
                            ' the year split into high and low bytes, then &HD. For example, the
                            ' year 2000 splits into 7 and 208.
                            Me.TempConverter.Add(Val(Now.ToString("ss")))
                            Me.TempConverter.Add(Val(Now.ToString("mm")))
                            Me.TempConverter.Add(Val(Now.ToString("HH")))
                            Me.TempConverter.Add(Val(Now.ToString("dd")))
                            Me.TempConverter.Add(Val(Now.ToString("MM")))
                            Me.TempConverter.Add(Val(Now.ToString("yyyy")) \ 256)
                            Me.TempConverter.Add(Val(Now.ToString("yyyy")) Mod 256)
                            Me.TempConverter.Add(&HD)
                            Me.TempSendArray = New List(Of Byte)
                            Me.TempSendArray.AddRange(Encoder(Me.TempConverter.ToArray, 0).ToArray)
                            Me.CommandType = 0
                            Me.LastIndex = 0
                            Me.tmrWaitingTimeout.Interval = 1000
                            Me.Waiting_timeout = False
                            Me.LastIndex = 0
                            Me.tmrWaitingTimeout.Enabled = True
                            Me.SPort.Write(Me.TempSendArray.ToArray, 0, Me.TempSendArray.Count)
                            ' Buff_Ready is cleared only once before the loop, so the first reply
                            ' ends all attempts.
                            While Me.Waiting_timeout = False And Me.Buff_Ready = False
                                Application.DoEvents()
                            End While
                            If Me.Buff_Ready = True Then
                                Exit For
                            Else
                                ' Thread.Sleep blocks the thread without pumping messages, unlike
                                ' the DoEvents waits.
                                Thread.Sleep(3000)
                            End If
                        Next
                        If Me.Buff_Ready = True Then
                            Dim GetDateTime_Bytes As New List(Of Byte)
                            Try
                                ' The time returned by GetDateTime(0) is compared with Now. A
                                ' difference of at most 5 seconds gives 0, a larger one gives 11,
                                ' and an exception in this block gives 12.
                                Dim SetTime As DateTime = GetDateTime(0)
                                If Math.Abs(DateDiff(DateInterval.Second, SetTime, Now)) <= 5 Then
                                    Me.Buff_Ready = False
                                    Return 0
                                Else
                                    Me.Buff_Ready = False
                                    Return 11
                                End If
                            Catch ex As Exception
                                Me.Buff_Ready = False
                                Return 12
                            End Try
                        Else
                            ' After ten misses this exception is thrown, and the handler below
                            ' logs it and returns 4.
                            Throw New Exception("Can not get Date/Time.")
                        End If
                    Catch ex As Exception
                        WriteLogs("SetDateTime() Error:" & " " & ex.Message, "Error_Log")
                        Return 4
                    Finally
                        Me.Bus_Busy = False
                        Me.LastIndex = 0
                    End Try
                ' Unknown protocol numbers send nothing and return 1.
                Case Else
                    Me.Bus_Busy = False
                    Me.res_buffer = ""
                    Return 1
            End Select
        Catch ex As Exception
            ' Reached only by exceptions from branches without their own handler: protocols 8, 1,
            ' 11 and 111, and the exchange part of protocol 3.
            Me.Bus_Busy = False
            Me.res_buffer = ""
            Return 3
        Finally
            ' This runs after every Return above, so Bus_Busy and res_buffer are cleared even on
            ' paths whose own cleanup leaves them set.
            Me.Bus_Busy = False
            Me.res_buffer = ""
        End Try
    End Function
#End Region
End Class
