' Receives serial data for several logger and sensor protocols, and provides helpers for timing,
' sampling and numeric formatting. SPort_DataReceived appends each chunk to shared state: s_buffer
' for text protocols, and TempRecive with LastIndex for binary ones. It then decides, per
' ProtocolID, whether a full reply has arrived and sets Buff_Ready, plus res_buffer for text. For
' some TDL replies it also writes follow-up commands itself. tmrWaitingTimeout is restarted or
' stopped from here and raises Waiting_timeout after too long a silence, while tmrIdelCounter
' counts ticks that every received chunk resets. The remaining functions turn semicolon-separated
' hex or decimal log fields into fixed-width columns and build the encoded date pointer for the
' next Thies readout.
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class clsLoggerInterface
    '================================================================
    Private Sub SPort_DataReceived(ByVal Sender As Object, ByVal event1 As System.IO.Ports.SerialDataReceivedEventArgs) Handles SPort.DataReceived
        ' Any received chunk resets the count that tmrIdelCounter_Tick raises, so idel_counter
        ' measures time since the last data arrived.
        idel_counter = 0
        Dim vn As String
        Dim l As Integer = 0
        ' Each branch only appends what has arrived and returns. A finished reply is signalled
        ' solely by setting Buff_Ready, which is never cleared here. LastIndex is only ever
        ' increased here, so both need resetting before the next command is sent.
        Select Case ProtocolID
            Case ProtocolList.TDL_W
                ' Text is accumulated across events until a CRLF arrives; the reply, with every
                ' CRLF removed, goes to res_buffer.
                s_buffer &= SPort.ReadExisting
                If s_buffer.Contains(vbCrLf) Then
                    res_buffer = s_buffer.Replace(vbCrLf, "")
                    s_buffer = ""
                    Buff_Ready = True
                    Exit Sub
                End If
                Exit Sub
            Case ProtocolList.TDL
                '#####Create command to read TDL-W logger
                'find command from sending buffer
                tmrWaitingTimeout.Enabled = False
                ' The timer is restarted on every chunk, so it measures silence between chunks
                ' rather than total reply time: 1 s for info replies, 10 s for the other commands.
                If CommandType = 0 Then ''command is info
                    tmrWaitingTimeout.Interval = 1000
                Else
                    tmrWaitingTimeout.Interval = 10000
                End If
                tmrWaitingTimeout.Enabled = True
                l = 0
                ' Bytes are appended at LastIndex in TempRecive; the requested count keeps the
                ' write within 1024000 bytes.
                l += SPort.Read(TempRecive, LastIndex, 1024000 - LastIndex)
                LastIndex += l
                If CommandType = 0 Then
                    ' An info reply is complete when its last five bytes repeat its first five, so
                    ' no fixed length is needed. The two groups of five must not overlap.
                    If LastIndex >= 10 AndAlso TempRecive(0) = TempRecive(LastIndex - 5) AndAlso TempRecive(1) = TempRecive(LastIndex - 4) AndAlso TempRecive(2) = TempRecive(LastIndex - 3) AndAlso TempRecive(3) = TempRecive(LastIndex - 2) AndAlso TempRecive(4) = TempRecive(LastIndex - 1) Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                ElseIf CommandType = 1 Then
                    ' A data reply must start with this fixed 12-byte header; everything after it
                    ' counts as payload.
                    If TempRecive(0) = 36 AndAlso TempRecive(1) = 63 AndAlso TempRecive(2) = 69 AndAlso TempRecive(3) = 168 AndAlso TempRecive(4) = 0 AndAlso TempRecive(5) = 36 AndAlso TempRecive(6) = 63 AndAlso TempRecive(7) = 69 AndAlso TempRecive(8) = 209 AndAlso TempRecive(9) = 2 AndAlso TempRecive(10) = 123 AndAlso TempRecive(11) = 1 Then
                        'check next block of data is ready or not
                        Dim dsize As Integer
                        If LastIndex > 102 Then
                            ' Block size is read from bytes 101 and 102 in machine byte order.
                            ' Whenever the payload length is a whole multiple of it, the encoded
                            ' three-byte command is written again. Example: dsize 256 sends it at
                            ' 256 and 512 payload bytes and, because this runs before the
                            ' completion test, also at 768.
                            dsize = BitConverter.ToUInt16(New List(Of Byte) From {TempRecive(101), TempRecive(102)}.ToArray, 0)
                            If (LastIndex - 12) Mod dsize = 0 Then
                                Dim l1 As New List(Of Byte)
                                l1.Add(36)
                                l1.Add(63)
                                l1.Add(69)
                                Dim ba2 = (Lufft_Encoder(l1.ToArray))
                                SPort.Write(ba2.ToArray, 0, ba2.Count) 'send command
                            End If
                        End If
                        ' The transfer is complete at exactly 768 payload bytes, that is LastIndex
                        ' 780.
                        If LastIndex - 12 = 768 Then
                            Buff_Ready = True
                            tmrWaitingTimeout.Enabled = False
                        End If
                    End If
                ElseIf CommandType = 2 Then
                    ' The acknowledgement must be exactly five bytes and match the fixed pattern;
                    ' any extra byte prevents completion.
                    If LastIndex = 5 AndAlso TempRecive(0) = 36 AndAlso TempRecive(1) = 38 AndAlso TempRecive(2) = 84 AndAlso TempRecive(3) = 158 AndAlso TempRecive(4) = 0 Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                ElseIf CommandType = 3 Then
                    ' The reply length needed depends on the active channel count: at least 13
                    ' bytes for two or three channels, at least 10 for one. Other counts never
                    ' complete here.
                    If (LastIndex >= 8 + 4 + 1) And (Channels_Active = 2 Or Channels_Active = 3) Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                    If LastIndex >= 8 + 2 And Channels_Active = 1 Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                ElseIf CommandType = 4 Then '4 is logger reading
                    ' The 5-byte first answer triggers the log request. Read_LogDate is sent as
                    ' five bytes, each the numeric value of a two-digit field (minute "07" becomes
                    ' 7), followed by 0.
                    If LastIndex = 5 Then
                        Dim l1 As New List(Of Byte)
                        l1.Add(63)
                        l1.Add(84)
                        Dim dt1 = Read_LogDate
                        WriteLogs("Read_LogDate_2:" & Read_LogDate, "Info")
                        l1.Add(CByte(dt1.ToString("yy")))
                        l1.Add(CByte(dt1.ToString("MM")))
                        l1.Add(CByte(dt1.ToString("dd")))
                        l1.Add(CByte(dt1.ToString("HH")))
                        l1.Add(CByte(dt1.ToString("mm")))
                        l1.Add(0) ''result request all channels
                        Dim ba2 = Lufft_Encoder(l1.ToArray)
                        SPort.Write(ba2.ToArray, 0, ba2.Count) 'send command
                    End If
                    If LastIndex > 100 Then
                        ' After a 17-byte lead-in, data arrives in 128-byte packets. At each
                        ' packet boundary past 100 bytes, a continuation command is written before
                        ' the packet count from bytes 13 and 14 is compared. Example: packet_size
                        ' 3 completes at LastIndex 17 + 3*128 = 401.
                        If (LastIndex - 17) Mod 128 = 0 Then
                            'check discharge request
                            Dim l1 As New List(Of Byte)
                            l1.Add(36)
                            l1.Add(63)
                            l1.Add(84)
                            Dim ba2 = Lufft_Encoder(l1.ToArray)
                            SPort.Write(ba2.ToArray, 0, ba2.Count) 'send command
                            l1 = New List(Of Byte)
                            l1.Add(TempRecive(13))
                            l1.Add(TempRecive(14))
                            Dim packet_size As Integer = BitConverter.ToUInt16(l1.ToArray, 0)
                            If (LastIndex - 17) / 128 = packet_size Then
                                Buff_Ready = True
                                tmrWaitingTimeout.Enabled = False
                            End If
                        End If
                    End If
                End If
            Case ProtocolList.GUARD1
                s_buffer &= SPort.ReadExisting
                ' A reply ends at CRLF or at character code 6 or 15. Every chunk is logged along
                ' with the branch taken, and CRLF pairs are removed from the stored reply.
                If (s_buffer.Contains(vbCrLf)) Or (s_buffer.Contains(Chr(6))) Or (s_buffer.Contains(Chr(15))) Then
                    WriteLogs("if{" & s_buffer & "}", "Info")
                    res_buffer = s_buffer.Replace(vbCrLf, "")
                    s_buffer = ""
                    Buff_Ready = True
                Else
                    WriteLogs("else{" & s_buffer & "}", "Info")
                End If
                Exit Sub
            Case ProtocolList.ShaftSE7000N, ProtocolList.TR_90AA, ProtocolList.G200R
                s_buffer &= SPort.ReadExisting
                ' Same as the branch above, but a bare CR also ends the reply, and res_buffer
                ' keeps the terminator.
                If (s_buffer.Contains(vbCr)) Or (s_buffer.Contains(Chr(6))) Or (s_buffer.Contains(Chr(15))) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                Exit Sub
            Case ProtocolList.Driesen_Kern_Ecotech_2Gas
                ' Unlike the other text branches, data goes straight into res_buffer, which is not
                ' cleared here, so earlier text stays until it is emptied elsewhere.
                res_buffer &= SPort.ReadExisting
                If res_buffer.Contains(Chr(13)) Then
                    Buff_Ready = True
                End If
                Exit Sub
            Case ProtocolList.Temp_Ambient_Thies, ProtocolList.LSI_LASTEM_L500
                vn = SPort.ReadExisting
                s_buffer &= vn
                WriteLogs(vn, False)
                ' The checks run in sequence and each empties s_buffer when it fires, so later
                ' checks see an empty buffer and at most one completion happens per event. A reply
                ' is complete when it holds CRLF plus an identifying word, contains END with CRLF
                ' or END OF DATA, or holds a date/time field name plus CRLF.
                If (s_buffer.Contains("THIES") Or s_buffer.Contains("TDL")) And s_buffer.Contains(vbCrLf) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                ' For LSI_LASTEM_L500, a short answer of 4 to 7 characters that includes a CRLF
                ' also counts as complete.
                If ProtocolID = ProtocolList.LSI_LASTEM_L500 And (s_buffer.Length > 3 And s_buffer.Length < 8 And s_buffer.Contains(vbCrLf)) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                If (s_buffer.Contains("END" & vbCrLf)) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                If (s_buffer.Contains("END OF DATA")) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                If (s_buffer.Contains("Year") Or s_buffer.Contains("Month") Or s_buffer.Contains("Day") Or s_buffer.Contains("Hour") Or s_buffer.Contains("Minute")) And s_buffer.Contains(vbCrLf) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                Exit Sub
            Case ProtocolList.ESA_Pan
                vn = SPort.ReadExisting
                s_buffer &= vn
                ' Prompt text in a buffer shorter than 20 characters is stripped, so a bare prompt
                ' is discarded. A prompt in a buffer longer than 30 marks the end of a real reply.
                ' Between 20 and 30 characters the text keeps accumulating.
                If (s_buffer.Contains("/ W>") Or s_buffer.Contains("/Log W>") Or s_buffer.Contains("/Cfg W>")) And s_buffer.Length < 20 Then
                    s_buffer = s_buffer.Replace("/Log W>", "")
                    s_buffer = s_buffer.Replace("/Cfg W>", "")
                    s_buffer = s_buffer.Replace("/ W>", "")
                End If
                If (s_buffer.Contains("/ W>") Or s_buffer.Contains("/Log W>") Or s_buffer.Contains("/Cfg W>")) And s_buffer.Length > 30 Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                Exit Sub
            Case ProtocolList.Rainwise
                vn = SPort.ReadExisting
                s_buffer &= vn
                ' Rainwise replies end at the first '>' character.
                If s_buffer.Contains(">") Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                Exit Sub
            Case ProtocolList.Leo_G1
                l = 0
                Try
                    ' Here TempRecive is filled only up to 1024 bytes; s_bytes is rebuilt on every
                    ' event as an exact copy of the bytes received so far.
                    l += SPort.Read(TempRecive, LastIndex, 1024 - LastIndex)
                    WriteLogs("TempRecive:" & TempRecive.ToString, "Info")
                Catch ex As Exception
                    WriteLogs("Data Received: " & ex.Message, "Error_Log")
                End Try

                LastIndex += l
                ReDim s_bytes(LastIndex - 1)
                Array.Copy(TempRecive, s_bytes, LastIndex)

                ' With two bytes or fewer, the byte holding the function code has not arrived yet.
                If s_bytes.Length <= 2 Then
                    Exit Sub
                End If
                ' The low four bits of the third byte select the expected total length. It is 8 +
                ' FC for codes 0 to 8 and 8 + 2^(FC-5) for codes 9 to 14; for example, code 12
                ' needs 8 + 128 = 136 bytes. Only an exact match completes.
                Dim FC As Byte = s_bytes(2) Mod 16
                Select Case FC
                    Case 0 To 8
                        If s_bytes.Count = 8 + FC Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 9
                        If s_bytes.Count = 24 Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 10
                        If s_bytes.Count = 40 Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 11
                        If s_bytes.Count = 72 Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 12
                        If s_bytes.Count = 136 Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 13
                        If s_bytes.Count = 264 Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 14
                        If s_bytes.Count = 520 Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If
                    Case 15
                        Dim l1 As New List(Of Byte)
                        'UID length
                        If s_bytes.Length <= 8 Then
                            Exit Sub
                        End If
                        ' Bytes 7 and 8 hold a high-byte-first length, which is swapped so
                        ' BitConverter.ToInt16 reads it low byte first on little-endian hardware.
                        ' The reply is 10 bytes plus that length; for example, 0 and 20 give 30
                        ' bytes.
                        l1.Add(s_bytes(8))
                        l1.Add(s_bytes(7))
                        Dim len = BitConverter.ToInt16(l1.ToArray, 0)
                        If s_bytes.Count = 10 + len Then
                            Buff_Ready = True
                        Else
                            Exit Sub
                        End If

                End Select
            Case ProtocolList.TROPOS
                l = 0
                ' Only the interval is set here; the timer is stopped once a valid record is seen.
                ' At least 10 bytes must be present before decoding is tried.
                tmrWaitingTimeout.Interval = 1000
                l += SPort.Read(TempRecive, LastIndex, 1024000 - LastIndex)
                Dim Recived_Data As New List(Of Byte)
                LastIndex += l
                For idx = 0 To LastIndex - 1
                    Recived_Data.Add(TempRecive(idx))
                Next
                If Recived_Data.Count < 9 + 1 Then
                    Exit Sub
                End If
                Dim list_snap As List(Of SNAP) = New List(Of SNAP)
                ' The whole buffer is decoded again on every event. A record whose HDB1 length is
                ' under 1024 is complete when DB1 holds that many bytes. At exactly 1024, the last
                ' two bytes of DB1 give a length, and DB1 must hold that many bytes plus those
                ' two. The first valid record ends the search, but the full decoded list is
                ' stored.
                list_snap = TROPOS_Decoder(Recived_Data.ToArray)
                Dim Valid_Record = False
                For Each s In list_snap
                    If Get_Length(s.HDB1) < 1024 Then ''new message
                        If Get_Length(s.HDB1) = s.DB1.Count Then
                            Valid_Record = True
                            tmrWaitingTimeout.Enabled = False
                        End If
                    ElseIf Get_Length(s.HDB1) = 1024 Then ''next message
                        If s.DB1.Count > 2 Then
                            Dim l1 As New List(Of Byte)
                            l1.Add(s.DB1(s.DB1.Count - 2))
                            l1.Add(s.DB1(s.DB1.Count - 1))
                            Dim ExpectByteLength = BitConverter.ToInt16(l1.ToArray, 0) + 2
                            If s.DB1.Count = ExpectByteLength Then
                                Valid_Record = True
                                tmrWaitingTimeout.Enabled = False
                            End If
                        End If
                    End If
                    If Valid_Record Then
                        Exit For
                    End If
                Next
                If Valid_Record Then
                    RecivedSnap = list_snap
                    Buff_Ready = True
                    tmrWaitingTimeout.Enabled = False
                End If
        End Select
    End Sub
    Public Sub delay_ms(ByVal ms As Long)
        ' Busy-waits by comparing Ticks (10,000 per millisecond) while pumping the message loop
        ' with DoEvents, so other events can run during the wait. Example: 50 ms waits for 500,000
        ' ticks.
        Dim org = Now.Ticks
        Do Until (((Now.Ticks - org) >= (ms * 10 ^ 4)))
            Application.DoEvents()
        Loop
    End Sub
    Function HexAddress(ByVal add As Byte) As String
        ' Pads to two uppercase hex digits: 5 gives "05" and 171 gives "AB".
        If add < 16 Then
            Return "0" & Hex(add)
        Else
            Return Hex(add)
        End If
    End Function
    ''' <summary>
    ''' Sets the sampling period and starts or stops the timer; m_auto_sample mirrors whether it
    ''' runs.
    ''' </summary>
    Public Sub AutoSampeling(ByVal Auto As Boolean, ByVal Interval As Long)
        If (Auto = True) Then
            SamplingTimer.Interval = Interval
            SamplingTimer.Enabled = True
            m_auto_sample = True
        Else
            SamplingTimer.Enabled = False
            m_auto_sample = False
        End If
    End Sub
    ''' <summary>
    ''' Same as the overload above, but keeps the timer's current interval.
    ''' </summary>
    Public Sub AutoSampeling(ByVal Auto As Boolean)
        If (Auto = True) Then
            SamplingTimer.Enabled = True
            m_auto_sample = True
        Else
            SamplingTimer.Enabled = False
            m_auto_sample = False
        End If
    End Sub
    Public Sub SamplingTimer_Tick() Handles SamplingTimer.Elapsed
        ' Each elapsed sampling period triggers a full ReadChannels pass.
        ReadChannels()
    End Sub

    Public Sub tmrWaitingTimeout_Tick() Handles tmrWaitingTimeout.Elapsed
        ' Fires only when no chunk has restarted the timer within its interval. It stops itself
        ' and raises Waiting_timeout for whoever polls it. Completed replies disable the timer
        ' first, so the flag stays unset for them.
        tmrWaitingTimeout.Enabled = False
        Waiting_timeout = True
    End Sub
    Public Sub tmrIdelCounter_Tick() Handles tmrIdelCounter.Elapsed
        ' Counts ticks since the last received chunk; SPort_DataReceived resets it to zero.
        idel_counter += 1
    End Sub

    Function Convert_Hex_log_to_Dec(ByVal strHex As String) As String
        Dim mystrarr() As String
        Dim i As Long
        Dim res As String = ""
        Dim value As String = ""
        Try
            ' Fields are split on ';' and the last piece is skipped, so input is expected to end
            ' with ';'. Each hex field becomes a float, rounded to two decimals and left-justified
            ' in a 25-character column. Example: "41200000;" gives "10" followed by 23 spaces. Any
            ' exception, such as a value longer than 25 characters, makes the whole result an
            ' empty string.
            mystrarr = Split(strHex, ";")
            For i = 0 To mystrarr.Count - 2
                value = Math.Round(HexStringToSingle(mystrarr(i)), 2)
                res &= value & Space(25 - value.Length)
            Next
            Convert_Hex_log_to_Dec = res
        Catch ex As Exception
            Convert_Hex_log_to_Dec = ""
        End Try
    End Function
    Function Convert_Dec_2_25_DEC(ByVal strDec As String) As String
        'this function convert string of DEC to 25Dec's
        Dim mystrarr() As String
        Dim i As Long
        Dim res As String = ""
        Dim value As String = ""
        Try
            ' Uses the same column layout for decimal fields, writing a non-numeric field as 99999
            ' so the columns stay aligned.
            mystrarr = Split(strDec, ";")
            For i = 0 To mystrarr.Count - 2
                value = mystrarr(i)
                If IsNumeric(value) Then
                    res &= value & Space(25 - value.Length)
                Else
                    res &= "99999" & Space(25 - "99999".Length)
                End If

            Next
            Convert_Dec_2_25_DEC = res
        Catch ex As Exception
            Convert_Dec_2_25_DEC = ""
        End Try
    End Function
    Function HexStringToSingle(ByVal strHex As String) As Single
        Dim i As Long
        Dim strBin As String = ""
        ' Each hex digit becomes four bits, so eight digits give the 32 bits of an IEEE 754
        ' single: one sign bit, 8 exponent bits and 23 fraction bits.
        For i = 1 To Len(strHex)
            strBin = strBin & HexNibleToBin(Asc(Mid(strHex, i, 1)))
        Next i

        Dim Sign As Long
        Dim ExpBin As String
        Dim FracBin As String

        If Mid(strBin, 1, 1) = 0 Then
            Sign = 1
        Else
            Sign = -1
        End If

        ExpBin = Mid$(strBin, 2, 8)
        FracBin = Mid$(strBin, 10, 23)

        'Calculate singles from exp and frac
        Dim Exp As Long
        Dim Frac As Single

        ' The exponent has its 127 bias removed and the fraction gets its implicit leading 1.
        ' Example: "41200000" has exponent bits 10000010 (130, so 3) and fraction bits .01 (0.25),
        ' giving 2^3 * 1.25 = 10.
        Exp = (ByteBinToUnsignedDec(ExpBin) - 127)
        Frac = 1 + FracByteBinToUnsignedDec(FracBin)

        'apply sign...
        If Exp <> -127 Then
            HexStringToSingle = CSng(Sign * ((2 ^ Exp) * Frac))
        Else
            ' An all-zero exponent gives zero when the fraction is zero. Otherwise it gives a
            ' subnormal value: 2^-126 times the fraction, without the implicit 1.
            If Frac = 1 Then HexStringToSingle = 0 Else HexStringToSingle = CSng(Sign * ((2 ^ (Exp + 1)) * (Frac - 1)))
        End If
    End Function
    'Convert a hex-nible to 4 bit binary - used for floating point convertion
    Public Function HexNibleToBin(ByVal intHex As Integer) As String
        ' Maps the character code of one hex digit, in either case, to four binary digits. Any
        ' other code yields an empty string, which shortens the bit string and shifts every later
        ' field.
        Dim strBin As String = ""
        intHex = intHex
        If intHex = 48 Then 'Case "0"
            strBin = "0000"
        ElseIf intHex = 49 Then 'Case "1"
            strBin = "0001"
        ElseIf intHex = 50 Then 'Case "2"
            strBin = "0010"
        ElseIf intHex = 51 Then 'Case "3"
            strBin = "0011"
        ElseIf intHex = 52 Then 'Case "4"
            strBin = "0100"
        ElseIf intHex = 53 Then 'Case "5"
            strBin = "0101"
        ElseIf intHex = 54 Then 'Case "6"
            strBin = "0110"
        ElseIf intHex = 55 Then 'Case "7"
            strBin = "0111"
        ElseIf intHex = 56 Then 'Case "8"
            strBin = "1000"
        ElseIf intHex = 57 Then 'Case "9"
            strBin = "1001"
        ElseIf intHex = 65 Then 'Case "A"
            strBin = "1010"
        ElseIf intHex = 66 Then 'Case "B"
            strBin = "1011"
        ElseIf intHex = 67 Then 'Case "C"
            strBin = "1100"
        ElseIf intHex = 68 Then 'Case "D"
            strBin = "1101"
        ElseIf intHex = 69 Then 'Case "E"
            strBin = "1110"
        ElseIf intHex = 70 Then 'Case "F"
            strBin = "1111"
        ElseIf intHex = 97 Then 'Case "a"
            strBin = "1010"
        ElseIf intHex = 98 Then 'Case "b"
            strBin = "1011"
        ElseIf intHex = 99 Then 'Case "c"
            strBin = "1100"
        ElseIf intHex = 100 Then 'Case "d"
            strBin = "1101"
        ElseIf intHex = 101 Then 'Case "e"
            strBin = "1110"
        ElseIf intHex = 102 Then 'Case "f"
            strBin = "1111"
        End If

        HexNibleToBin = strBin
    End Function

    'Convert exp part of a single to a unsigned long
    Public Function ByteBinToUnsignedDec(ByVal strBits As String) As Byte
        Dim strBinIn As String = strBits
        Dim i, Multipl As Byte

        ' Reads eight binary digits with weights 128 down to 1; for example, "10000010" gives 130.
        ByteBinToUnsignedDec = 0
        Multipl = 128

        For i = 1 To 8
            ByteBinToUnsignedDec = ByteBinToUnsignedDec + Multipl * Val(Mid(strBinIn, i, 1))
            Multipl = Multipl / 2
        Next
    End Function

    'Convert a fraction 8bit binary to a unsigned single
    Public Function FracByteBinToUnsignedDec(ByVal strFracBin As String) As Single
        Dim i As Byte
        Dim Multipl As Single

        ' Reads 23 binary digits as a fraction with weights 1/2, 1/4, 1/8 and so on; for example,
        ' "01" followed by zeros gives 0.25.
        FracByteBinToUnsignedDec = 0
        Multipl = 0.5

        For i = 1 To 23
            FracByteBinToUnsignedDec = FracByteBinToUnsignedDec + Multipl * Val(Mid(strFracBin, i, 1))
            Multipl = Multipl / 2
        Next
    End Function
    Public Function ConvDateTimeToThiesCoding(ByVal DateString As String, ByVal TimeString As String) As String
        '// Convert yyyy/mm/hh     HH:MM  to  CODE dd mm yy mm hH  HH:MM 
        '                                           hH
        '//*******************************************************************
        Dim yy, mo, dd, hh, mi As Long
        ' The positions assume "yyyy/MM/dd" and "HH:mm". The output order is day, month, year,
        ' hour, minute.
        mi = Val(Mid$(TimeString, 4, 2)) + 28
        ' Each field has 28 added and is emitted as the character with that code; for example, day
        ' 5 becomes Chr(33) and minute 7 becomes Chr(35).
        hh = Val(Mid$(TimeString, 1, 2)) + 28
        yy = Val(Mid$(DateString, 3, 2)) + 28
        mo = Val(Mid$(DateString, 6, 2)) + 28
        dd = Val(Mid$(DateString, 9, 2)) + 28
        ConvDateTimeToThiesCoding = Chr(dd) & Chr(mo) & Chr(yy) & Chr(hh) & Chr(mi)
    End Function 'ConvDateTime

    Public Function GetLastReadOutRecordFromThies() As Date
        Dim d As String = ""
        Try
            ' The stored LASTREADOUT text is converted to a date. When it is blank, or anything
            ' throws (including a failed conversion), midnight of the current day is used instead.
            d = CA.GetConfigItem("Software\Lordabex\AWS\Config", "LASTREADOUT")
            If Trim(d) <> "" Then
                GetLastReadOutRecordFromThies = CDate(d)
            Else
                GetLastReadOutRecordFromThies = CDate(Format(Now, "yyyy/MM/dd") & " 00:00")
            End If
        Catch ex As Exception
            GetLastReadOutRecordFromThies = CDate(Format(Now, "yyyy/MM/dd") & " 00:00")
        End Try
    End Function

    Public Function GetNextDateTimePointerForThies() As String
        Dim d As Date
        Try
            d = GetLastReadOutRecordFromThies()
            WriteLogs("GetLastReadOutRecordFromThies():" & Format(d, "yyyy/MM/dd") & " " & Format(d, "HH:mm"), "Info")
        Catch ex As Exception
            WriteLogs("d = GetLastReadOutRecordFromThies(): " & ex.Message, "Error_Log")
        End Try
        Try
            ' Starting one minute after the last record read means the next readout begins past
            ' that record.
            d = d.AddMinutes(1)
        Catch ex As Exception
            WriteLogs("d = d.AddMinutes(1): " & ex.Message, "Error_Log")
        End Try

        ' The date and time are formatted into the exact character positions
        ' ConvDateTimeToThiesCoding reads them from.
        GetNextDateTimePointerForThies = Me.ConvDateTimeToThiesCoding(Format(d, "yyyy/MM/dd"), Format(d, "HH:mm"))
    End Function

End Class
