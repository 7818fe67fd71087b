' Sets a logger's clock over the serial port SPort, picking the wire format by m_ProtocolID and
' returning a status where 0 means success. Every branch but protocol 31 first waits for the
' shared Bus_Busy flag to clear and then claims it. Each exchange clears Buff_Ready,
' Waiting_timeout and res_buffer, starts tmrWaitingTimeout, writes a command, and then runs
' DoEvents until Buff_Ready or Waiting_timeout turns True. The outer Finally resets Bus_Busy and
' res_buffer on every exit, so no return leaves the bus claimed.
Option Compare Text

Imports System.Threading
Imports System.ServiceModel

Partial Public Class clsLoggerInterface

#Region "Members"
#End Region

#Region "Externals"
    ''' <summary>
    ''' Nonzero codes differ by protocol. For 1/11/111 and 3, 1 means a reply without the expected
    ''' acknowledgement and 2 means no reply. For 2, 1 to 5 name the failing field. For 31, 2 means
    ''' not connected. 3 is any exception outside the per-protocol handlers.
    ''' </summary>
    Public Function SetDateTime(ByVal LoggerIndex As Long, ByVal dtDateTime As DateTime) As Long
        Try
            Dim sTime As String
            Select Case m_ProtocolID
                ' The time goes as twelve digits: two each for year, month, day, hour (24-hour),
                ' minute and second.
                Case 1, 11, 111
                    sTime = Format(dtDateTime, "yyMMddHHmmss")


                    ' DoEvents keeps the UI and port events running while another exchange holds
                    ' the bus. Claiming Bus_Busy right after the loop serialises callers
                    ' re-entered through DoEvents.
                    While Bus_Busy
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    ' These flags must be reset before the write, or a reply or timeout left over
                    ' from the previous exchange would end the wait loop at once.
                    Me.tmrWaitingTimeout.Interval = 3000
                    Me.tmrWaitingTimeout.Enabled = True

                    ' The address is LoggerIndex + 1, so index 0 addresses logger 1.
                    Me.SPort.Write("$" & HexAddress(LoggerIndex + 1) & "G" & sTime & vbCr)

                    While Buff_Ready = False And Waiting_timeout = False
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Me.tmrWaitingTimeout.Enabled = False

                    ' Any ACK character anywhere in the reply counts as success. A reply without
                    ' one returns 1, and an expired timer returns 2.
                    If Buff_Ready Then
                        If res_buffer.Contains(vbAck) Then
                            Bus_Busy = False
                            Return 0
                        Else
                            Bus_Busy = False
                            Return (1)
                        End If
                    Else
                        Bus_Busy = False
                        Return (2)
                    End If

                Case 2

                    Dim res As Long = 0
                    Dim retry As Long = 0

                    While Bus_Busy
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True

                    ' Each field goes as its own command, and the reply must contain the field
                    ' name. Status 1 to 5 tells which field was rejected or got no reply within
                    ' 3 s; the fields after it are not sent.
                    Try

                        'SET YEAR
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        ' Characters 2 and 3 of the year string, which are the last two digits of
                        ' a four-digit year.
                        Me.SPort.Write(vbStx & "DJ" & dtDateTime.Year.ToString.Substring(2, 2) & vbEtx)
                        While Buff_Ready = False And Me.Waiting_timeout = False
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            If Not res_buffer.Contains("Year") Then
                                WriteLogs("SetDateTime()-DJ:" & res_buffer)
                                Bus_Busy = False
                                res_buffer = ""
                                Return 1
                            End If
                        Else
                            ' These timeout returns skip the Bus_Busy reset here; the Finally
                            ' below and the outer Finally still clear it.
                            Return 1
                        End If


                        'SET MONTH
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        ' Format with "0#" pads to two digits, so month 7 is sent as "07". Day,
                        ' hour and minute are padded the same way.
                        Me.SPort.Write(vbStx & "DM" & Format(Val(dtDateTime.Month), "0#") & vbEtx)
                        While Buff_Ready = False And Me.Waiting_timeout = False
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            If Not res_buffer.Contains("Month") Then
                                WriteLogs("SetDateTime()-DM:" & res_buffer)
                                Bus_Busy = False
                                res_buffer = ""
                                Return 2
                            End If
                        Else
                            Return 2
                        End If

                        'SET DAY
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        Me.SPort.Write(vbStx & "DT" & Format(Val(dtDateTime.Day), "0#") & vbEtx)
                        While Buff_Ready = False And Me.Waiting_timeout = False
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            If Not res_buffer.Contains("Day") Then
                                WriteLogs("SetDateTime()-DT:" & res_buffer)
                                Bus_Busy = False
                                res_buffer = ""
                                Return 3
                            End If
                        Else
                            Return 3
                        End If

                        'SET HOUR
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        Me.SPort.Write(vbStx & "ZH" & Format(Val(dtDateTime.Hour), "0#") & vbEtx)
                        While Buff_Ready = False And Me.Waiting_timeout = False
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            If Not res_buffer.Contains("Hour") Then
                                WriteLogs("SetDateTime()-ZH:" & res_buffer)
                                Bus_Busy = False
                                res_buffer = ""
                                Return 4
                            End If
                        Else
                            Return 4
                        End If

                        'SET MINUTE
                        Me.res_buffer = ""
                        Me.Waiting_timeout = False
                        Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 3000
                        Me.tmrWaitingTimeout.Enabled = True
                        Me.SPort.Write(vbStx & "ZM" & Format(Val(dtDateTime.Minute), "0#") & vbEtx)
                        While Buff_Ready = False And Me.Waiting_timeout = False
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        Me.tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            If Not res_buffer.Contains("Minute") Then
                                WriteLogs("SetDateTime()-ZM:" & res_buffer)
                                Bus_Busy = False
                                res_buffer = ""
                                Return 5
                            End If
                        Else
                            Return 5
                        End If
                        res_buffer = ""

                        ' Only reached after all five replies contained their field names.
                        Return 0
                    Catch ex As Exception
                        res_buffer = ""
                        ' Status 6 covers any exception in the five exchanges, such as a failing
                        ' port write.
                        Return 6
                    Finally
                        Bus_Busy = False
                        Me.res_buffer = ""
                    End Try

                Case 3
                    Dim Result As Long
                    Dim fstr As String
                    Dim sDay As String
                    Dim sSec As String
                    Dim sMin As String
                    Dim sHour As String
                    Dim sMonth As String
                    Dim sYear As String
                    Dim spare As String
                    Dim spare1 As String
                    Result = 0
                    ' retry records the last step reached. If building the fields throws, its
                    ' value (4 to 12) is returned as the status.
                    Dim retry As Long
                    retry = 4
                    While Bus_Busy
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Bus_Busy = True
                    Try
                        sDay = Format(Val(dtDateTime.Day), "0#")
                        retry = 5
                        sMonth = Format(Val(dtDateTime.Month), "0#")
                        retry = 6
                        sYear = dtDateTime.Year.ToString.Substring(2, 2)
                        retry = 7
                        ' Hour, minute and second are cut from one "HHmmss" string at positions 1,
                        ' 3 and 5.
                        sHour = Mid$(Format(dtDateTime, "HHmmss"), 1, 2)
                        retry = 8
                        sMin = Mid$(Format(dtDateTime, "HHmmss"), 3, 2)

                        retry = 9
                        sSec = Mid$(Format(dtDateTime, "HHmmss"), 5, 2)
                        retry = 10
                        spare = "00"
                        spare1 = Format(Val(dtDateTime.DayOfWeek), "0#")
                        retry = 11
                        ' Fields run from seconds up to year, after the letter J and a fixed "00":
                        ' second, minute, hour, day of week, day, month, year, each two
                        ' characters.
                        fstr = "J" & "00" & sSec & sMin & sHour & spare1 & sDay & sMonth & sYear
                        retry = 12
                    Catch ex As Exception
                        Bus_Busy = False
                        Return retry
                    End Try

                    Me.res_buffer = ""
                    Me.Waiting_timeout = False
                    Buff_Ready = False
                    Me.tmrWaitingTimeout.Interval = 3000
                    Me.tmrWaitingTimeout.Enabled = True
                    ' The frame is STX, "01", ESC, the field string and ETB. CheckSumGen runs over
                    ' exactly those characters, and CR ends the frame.
                    Me.SPort.Write(vbStx & "01" & vbEsc & fstr & vbEtb & CheckSumGen(vbStx & "01" & vbEsc & fstr & vbEtb) & vbCr)
                    While Buff_Ready = False And Me.Waiting_timeout = False
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    Me.tmrWaitingTimeout.Enabled = False
                    If Buff_Ready Then
                        ' Success needs the exact sequence STX, ACK, CR somewhere in the reply.
                        ' Any other reply returns 1, and a timeout returns 2.
                        If res_buffer.Contains(vbStx & vbAck & vbCr) Then
                            Bus_Busy = False
                            res_buffer = ""
                            Return 0
                        Else
                            Bus_Busy = False
                            res_buffer = ""
                            Return 1
                        End If
                    Else
                        Bus_Busy = False
                        res_buffer = ""
                        Return 2
                    End If


                Case 31 'WellMet


                    Try

                        ' Without a connection the method returns 2 and sends nothing.
                        If IsConnected() Then
                            Dim flg_continue As Boolean
                            Dim df_second As Integer
                            Dim dt1 As DateTime
                            Dim dt2 As DateTime
                            Dim data_buff As List(Of Byte)
                            Dim second_value As UInt32
                            Dim strTime As String
                            Dim rec_buff As SNAP

                            ' Each pass writes the clock, reads it back and repeats until the
                            ' read-back is within 5 seconds of dtDateTime. A read-back timeout
                            ' throws out of the loop.
                            Do
                                '---------------------------------------------------
                                data_buff = New List(Of Byte)

                                ' DateDiff runs from dtDateTime to the epoch, so it is negative
                                ' for times after 1970 and Math.Abs makes it positive. For
                                ' example, 90 seconds after the epoch gives -90, then 90.
                                second_value = Math.Abs(DateDiff(DateInterval.Second, dtDateTime, New DateTime(1970, 1, 1, 0, 0, 0)))
                                ' BitConverter gives host byte order. Reversing it on a
                                ' little-endian host sends the most significant byte first, so 90
                                ' goes as 00 00 00 5A. Command byte &HD follows the four bytes.
                                data_buff.AddRange(BitConverter.GetBytes(second_value).Reverse)
                                data_buff.Add(&HD)
                                'sending begin command
                                Waiting_timeout = False
                                Me.tmrWaitingTimeout.Interval = 2000
                                Buff_Ready = False
                                Me.tmrWaitingTimeout.Enabled = True

                                Me.SPort.Write(Encoder(data_buff.ToArray, 0), 0, Encoder(data_buff.ToArray, 0).Length)
                                ' LastIndex is reset to 0 after every send and on every exit path
                                ' of this branch.
                                LastIndex = 0
                                While Waiting_timeout = False And Buff_Ready = False
                                    System.Windows.Forms.Application.DoEvents()
                                End While

                                If Buff_Ready Then
                                    rec_buff = Decoder(s_bytes)
                                    ' A reply to the write only updates _DeviceID. A timeout here
                                    ' does not stop the read-back step.
                                    _DeviceID = rec_buff.SAB1(1)
                                End If


                                '---------------------------------------------------------------
                                data_buff = New List(Of Byte)
                                ' Command &HE with no data requests the logger's current time.
                                data_buff.Add(&HE)
                                'sending begin command
                                Waiting_timeout = False
                                Me.tmrWaitingTimeout.Interval = 2000
                                Buff_Ready = False
                                Me.tmrWaitingTimeout.Enabled = True

                                Me.SPort.Write(Encoder(data_buff.ToArray, 0), 0, Encoder(data_buff.ToArray, 0).Length)
                                LastIndex = 0
                                While Waiting_timeout = False And Buff_Ready = False
                                    System.Windows.Forms.Application.DoEvents()
                                End While
                                If Buff_Ready Then
                                    rec_buff = Decoder(s_bytes)
                                    _DeviceID = rec_buff.SAB1(1)

                                    Dim data_list As List(Of Byte) = New List(Of Byte)
                                    Dim sec_val As UInt32 = 0

                                    data_list.Clear()
                                    For i As Integer = 0 To 3
                                        data_list.Add(rec_buff.DB1(i))
                                    Next
                                    ' The four bytes DB1(0..3) are converted in host order with no
                                    ' reversal, unlike the outgoing value.
                                    sec_val = BitConverter.ToUInt32(data_list.ToArray, 0)

                                    dt2 = New DateTime(1970, 1, 1, 0, 0, 0)
                                    dt2 = dt2.AddSeconds(Convert.ToInt64(sec_val))

                                Else
                                    ' The message is logged by the Catch below, and the method
                                    ' returns 4.
                                    Throw New Exception("User Define :4")
                                End If
                                ' The difference is absolute, so a logger clock either ahead of or
                                ' behind dtDateTime by more than 5 seconds causes a resend.
                                df_second = Math.Abs(DateDiff(DateInterval.Second, dtDateTime, dt2))
                            Loop While df_second > 5
                            Bus_Busy = False
                            LastIndex = 0
                            Return 0
                        Else
                            Bus_Busy = False
                            LastIndex = 0
                            Return 2
                        End If

                    Catch ex As Exception
                        ' Only the exception message is logged. The Finally still frees the bus
                        ' and resets LastIndex.
                        WriteLogs("SetDateTime() Error:" & ex.Message)
                        Return 4
                    Finally
                        Bus_Busy = False
                        LastIndex = 0
                    End Try

                ' An unrecognised protocol returns 1 and sends nothing.
                Case Else
                    Bus_Busy = False
                    Me.res_buffer = ""
                    Return 1
            End Select
        Catch ex As Exception
            Bus_Busy = False
            res_buffer = ""
            ' Reached for exceptions outside the inner handlers, such as a port write failing in
            ' the 1/11/111 or 3 branches.
            Return 3
        Finally
            ' This runs after every Return above, including successful ones, so res_buffer is
            ' always empty once the method ends.
            Bus_Busy = False
            res_buffer = ""
        End Try

    End Function

#End Region

End Class
