' Frames replies that arrive on the serial port for the logger protocol picked by ProtocolID. The
' text is collected in s_buffer or res_buffer and the bytes in TempRecive, and Buff_Ready is
' raised once a whole reply is present. Text protocols end on marker strings, binary ones on exact
' byte counts or on counts read from the reply, and some answer with acknowledgments part way
' through. Each arrival resets idel_counter and, for protocol 5, restarts tmrWaitingTimeout, so
' the timer handlers report idle time or a timeout only after silence. LastIndex and the buffers
' persist across events, so they must be cleared before a new command is sent. Option Compare Text
' makes = on strings case-insensitive here, but the String.Contains and Replace calls used for
' framing stay case-sensitive.
Option Compare Text

Imports System.IO.Ports
Imports System.Data
Imports System.Windows.Forms
Imports System.Threading
Imports ShamsiCalendar
Imports System.Timers

Partial Public Class clsLoggerInterface

#Region "Consts"

#End Region

#Region "Variables"

#End Region

#Region "Properties & Events"

    ''' <summary>
    ''' Runs on every DataReceived event and may be called several times for one reply. Each branch
    ''' adds the new data to what earlier events left behind and checks whether the reply is
    ''' complete yet.
    ''' </summary>
    Private Sub SPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SPort.DataReceived
        Dim T As List(Of Byte)
        Dim LastReadCount As Integer = 0
        Dim Res As Byte
        Dim bResult As Boolean
        Dim Temp As String
        Dim Crc As Integer
        Dim Data As List(Of Byte)

        ' Zeroed on each arrival, so tmrIdelCounter_Tick makes this count the timer ticks since
        ' data was last received.
        idel_counter = 0

        Select Case Me.ProtocolID
            Case 45
                s_buffer &= SPort.ReadExisting
                ' All CRLFs are removed, so if two lines arrive in one chunk they are joined into
                ' a single res_buffer value.
                If s_buffer.Contains(vbCrLf) Then
                    Me.res_buffer = s_buffer.Replace(vbCrLf, "")
                    s_buffer = ""
                    Buff_Ready = True
                    Exit Sub
                End If

            Case 5
                ' Disabling and re-enabling restarts the countdown, so the timeout measures
                ' silence since the last chunk rather than the time since the command was sent.
                tmrWaitingTimeout.Enabled = False
                If CommandType <> 0 Then
                    tmrWaitingTimeout.Interval = 1000
                Else
                    tmrWaitingTimeout.Interval = 10000
                End If
                tmrWaitingTimeout.Enabled = True
                LastReadCount = 0
                ' Appends at LastIndex. The array holds 1024*1000 bytes, so the count asked for
                ' shrinks as data builds up.
                LastReadCount = SPort.Read(Me.TempRecive, LastIndex, 1024 * 1000 - LastIndex)
                LastIndex = LastIndex + LastReadCount
                If CommandType = 0 Then
                    ' The reply is complete when its last five bytes repeat its first five. The
                    ' two groups of five must not overlap, so at least ten bytes are needed.
                    If LastIndex >= 10 AndAlso TempRecive(0) = TempRecive(LastIndex - 5) AndAlso TempRecive(1) = TempRecive(LastIndex - 4) AndAlso TempRecive(2) = TempRecive(LastIndex - 3) AndAlso TempRecive(3) = TempRecive(LastIndex - 2) AndAlso TempRecive(4) = TempRecive(LastIndex - 1) Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                ElseIf CommandType = 1 Then
                    ' Two fixed headers must be present, one of five bytes and one of seven,
                    ' giving 12 header bytes before the payload.
                    If TempRecive(0) = &H24 AndAlso TempRecive(1) = &H3F AndAlso TempRecive(2) = &H45 AndAlso TempRecive(3) = 168 AndAlso TempRecive(4) = 0 Then
                        If TempRecive(5) = &H24 AndAlso TempRecive(6) = &H3F AndAlso TempRecive(7) = &H45 AndAlso TempRecive(8) = 209 AndAlso TempRecive(9) = &H2 AndAlso TempRecive(10) = 123 AndAlso TempRecive(11) = 1 Then
                            If LastIndex > 102 Then
                                Data = New List(Of Byte)()
                                Data.Add(TempRecive(101))
                                Data.Add(TempRecive(102))
                                ' Bytes 101 and 102 are read little-endian as the block size. With
                                ' a value of 64 and LastIndex 140, the payload is 128 bytes, 128
                                ' Mod 64 = 0, and an acknowledgment is sent.
                                Crc = BitConverter.ToUInt16(Data.ToArray, 0)
                                If (LastIndex - 12) Mod Crc = 0 Then
                                    Dim T2 As New List(Of Byte)
                                    Dim byteBuffer As Byte()
                                    T2.Add(&H24)
                                    T2.Add(&H3F)
                                    T2.Add(&H45)
                                    byteBuffer = Lufft_Encoder(T2.ToArray)
                                    SPort.Write(byteBuffer.ToArray(), 0, byteBuffer.Count)
                                End If
                            End If

                            ' The reply is complete only when the payload after the 12 header
                            ' bytes is exactly 768 bytes.
                            If LastIndex - 12 = 768 Then
                                Buff_Ready = True
                                tmrWaitingTimeout.Enabled = False
                            End If
                        End If
                    End If
                ElseIf CommandType = 2 Then
                    ' This reply is a bare five-byte fixed pattern. One extra byte makes LastIndex
                    ' 6, and it is never accepted.
                    If LastIndex = 5 AndAlso TempRecive(0) = &H24 AndAlso TempRecive(1) = &H26 AndAlso TempRecive(2) = &H54 AndAlso TempRecive(3) = 158 AndAlso TempRecive(4) = 0 Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                ElseIf CommandType = 3 Then
                    ' The expected length depends on the channel count: at least 13 bytes with two
                    ' or three channels, at least 10 with one.
                    If LastIndex >= 13 And (Channels_Active = 3 Or Channels_Active = 2) Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                    If LastIndex >= 10 And (Channels_Active = 1) Then
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                ElseIf CommandType = 4 Then
                    ''read date
                    If LastIndex = 5 Then
                        Dim T2 As New List(Of Byte)
                        Dim byteBuffer As Byte() : Dim d As Date
                        T2.Add(&H3F)
                        T2.Add(&H54)
                        d = Read_LogDate
                        WriteLogs("Read_LogDate_2:" & Me.Read_LogDate)

                        ' CByte parses the two-digit text, so each byte holds the decimal value. A
                        ' minute of "45" is sent as byte 45, not as 0x45.
                        T2.Add(CByte(d.ToString("yy")))
                        T2.Add(CByte(d.ToString("MM")))
                        T2.Add(CByte(d.ToString("dd")))
                        T2.Add(CByte(d.ToString("HH")))
                        T2.Add(CByte(d.ToString("mm")))
                        T2.Add(CByte(0))

                        byteBuffer = Lufft_Encoder(T2.ToArray)
                        SPort.Write(byteBuffer.ToArray(), 0, byteBuffer.Count)
                    End If

                    ' After the first 17 bytes, data comes in 128-byte blocks. Each full block is
                    ' acknowledged, and bytes 13 and 14, read little-endian, give the number of
                    ' blocks expected.
                    If LastIndex > 100 AndAlso (LastIndex - 17) Mod 128 = 0 Then
                        Dim T2 As New List(Of Byte)
                        Dim byteBuffer As Byte()
                        T2.Add(&H24)
                        T2.Add(&H3F)
                        T2.Add(&H54)
                        byteBuffer = Lufft_Encoder(T2.ToArray)
                        SPort.Write(byteBuffer.ToArray(), 0, byteBuffer.Count)

                        Dim B As New List(Of Byte)
                        B.Add(Me.TempRecive(13))
                        B.Add(Me.TempRecive(14))
                        ' With LastIndex 273, (273 - 17) / 128 = 2, so the reply is done when
                        ' bytes 13 and 14 are 2 and 0. The Mod test above makes this division
                        ' exact.
                        If BitConverter.ToUInt16(B.ToArray, 0) = (LastIndex - 17) / 128 Then
                            Buff_Ready = True
                            tmrWaitingTimeout.Enabled = False
                        End If
                    End If
                End If

            Case 1, 11, 111 ''raspberry pi guage
                s_buffer &= SPort.ReadExisting
                ' The reply ends at character code 13, 6 or 15. The terminator stays in
                ' res_buffer.
                If s_buffer.Contains(Chr(13)) Or s_buffer.Contains(Chr(6)) Or s_buffer.Contains(Chr(15)) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
            Case 2, 21
                Temp = SPort.ReadExisting
                s_buffer &= Temp
                ' Each raw chunk is logged before any framing test.
                WriteLogs(Temp, False)
                ' The tests below run in order. Once one fires and clears s_buffer, the later ones
                ' see an empty string, so at most one hand-over happens per event.
                If (s_buffer.Contains("THIES") Or s_buffer.Contains("TDL")) And s_buffer.Contains(vbCrLf) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                ' For protocol 21 only, a short line of 4 to 7 characters that ends in CRLF also
                ' counts as a whole reply.
                If Me.ProtocolID = 21 And (s_buffer.Length > 3 And s_buffer.Length < 8 And s_buffer.Contains(vbCrLf)) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                If s_buffer.Contains("END" & vbCrLf) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                If s_buffer.Contains("END OF DATA") Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If
                If (s_buffer.Contains("Year") Or s_buffer.Contains("Month") Or s_buffer.Contains("Day") Or s_buffer.Contains("Hour") Or s_buffer.Contains("Minute")) And s_buffer.Contains(vbCrLf) Then
                    res_buffer = s_buffer
                    s_buffer = ""
                    Buff_Ready = True
                End If

            Case 3
                ' Data goes straight into res_buffer with no staging, and this branch never clears
                ' it.
                res_buffer &= SPort.ReadExisting

                If res_buffer.Contains(Chr(13)) Then
                    Buff_Ready = True
                End If

            Case 4
                Temp = SPort.ReadExisting
                s_buffer &= Temp
                ' A prompt seen while the buffer is under 20 characters is treated as noise and
                ' removed. Between 20 and 30 characters neither test fires, so the data keeps
                ' building up.
                If (s_buffer.Contains("/ W>") Or s_buffer.Contains("/Log W>") Or s_buffer.Contains("/Cfg W>")) And s_buffer.Length < 20 Then
                    s_buffer = s_buffer.Replace("/Log W>", "")
                    s_buffer = s_buffer.Replace("/Cfg W>", "")
                    s_buffer = s_buffer.Replace("/ W>", "")
                End If

                ' Only a buffer longer than 30 characters that holds a prompt is handed over,
                ' prompt included.
                If (s_buffer.Contains("/ W>") Or s_buffer.Contains("/Log W>") Or s_buffer.Contains("/Cfg W>")) And s_buffer.Length > 30 Then
                    res_buffer = s_buffer

                    s_buffer = ""
                    Buff_Ready = True
                End If
            Case 44
                Temp = SPort.ReadExisting
                s_buffer &= Temp
                If s_buffer.Contains(">") Then
                    res_buffer = s_buffer

                    s_buffer = ""
                    Buff_Ready = True

                End If
            Case 31

                LastReadCount = 0
                ' This branch limits TempRecive use to 1024 bytes. s_bytes is then resized to the
                ' exact number of bytes received so far.
                LastReadCount = SPort.Read(TempRecive, LastIndex, 1024 - LastIndex)
                LastIndex = LastIndex + LastReadCount
                ReDim s_bytes(LastIndex - 1)
                Array.Copy(TempRecive, s_bytes, LastIndex)

                If s_bytes.Length > 2 Then
                    ' The low nibble of byte 2 gives the expected length. For values 0 to 8 the
                    ' length is 8 + n, so 0x23 gives 3 and an 11-byte reply.
                    Res = s_bytes(2) Mod 16
                    Select Case Res
                        Case 0 To 8
                            If s_bytes.Count() = 8 + Res Then
                                Buff_Ready = True
                            End If
                        ' For values 9 to 14 the length is 8 + 2^(n-5): 24, 40, 72, 136, 264, 520.
                        Case 9
                            If s_bytes.Count() = 24 Then
                                Buff_Ready = True
                            End If
                        Case 10
                            If s_bytes.Count() = 40 Then
                                Buff_Ready = True
                            End If
                        Case 11
                            If s_bytes.Count() = 72 Then
                                Buff_Ready = True
                            End If
                        Case 12
                            If s_bytes.Count() = 136 Then
                                Buff_Ready = True
                            End If
                        Case 13
                            If s_bytes.Count() = 264 Then
                                Buff_Ready = True
                            End If
                        Case 14
                            If s_bytes.Count() = 520 Then
                                Buff_Ready = True
                            End If
                        ' For value 15 the length is carried in the reply. Byte 7 is the high byte
                        ' and byte 8 the low byte, and 10 bytes of framing are added. Bytes 0x01
                        ' and 0x00 give 256 and a 266-byte reply.
                        Case 15
                            T = New List(Of Byte)
                            If s_bytes.Length > 8 Then
                                Dim Counter As Short
                                T.Add(s_bytes(8))
                                T.Add(s_bytes(7))
                                Counter = BitConverter.ToInt16(T.ToArray, 0)
                                ' Every test here uses exact equality, so a reply that runs past
                                ' its stated length is never flagged as ready.
                                If s_bytes.Count() = 10 + Counter Then
                                    Buff_Ready = True
                                End If
                            End If

                    End Select
                End If
            Case 32
                LastReadCount = 0
                ' Only the interval is changed. Without Enabled being toggled, a timer that is
                ' already running is not restarted here.
                tmrWaitingTimeout.Interval = 1000

                LastReadCount = SPort.Read(Me.TempRecive, LastIndex, 1024 * 1000 - LastIndex)
                Dim bytes As New List(Of Byte)
                LastIndex = LastIndex + LastReadCount
                For i As Integer = 0 To LastIndex - 1
                    bytes.Add(TempRecive(i))
                Next
                ' Decoding is tried only after at least 9 bytes have arrived. The whole buffer is
                ' decoded again on each event.
                If bytes.Count >= 9 Then
                    Dim s As New List(Of SNAP)
                    s = TROPOS_Decoder(bytes.ToArray)
                    bResult = False

                    For Each RecivedSnap As SNAP In s

                        ' A length under 1024 must equal the number of DB1 bytes. A length of
                        ' exactly 1024 means the real size is in DB1's last two bytes. Any larger
                        ' length leaves bResult as it was.
                        If Get_Length(RecivedSnap.HDB1) < 1024 Then

                            If Get_Length(RecivedSnap.HDB1) = RecivedSnap.DB1.Count Then

                            End If
                            If Get_Length(RecivedSnap.HDB1) = RecivedSnap.DB1.Count Then
                                bResult = True
                                tmrWaitingTimeout.Enabled = False
                            End If

                        ElseIf Get_Length(RecivedSnap.HDB1) = 1024 Then
                            If RecivedSnap.DB1.Count > 2 Then
                                Dim d As New List(Of Byte)
                                Dim Intelligent_size As Integer
                                d.Add(RecivedSnap.DB1(RecivedSnap.DB1.Count - 2))
                                d.Add(RecivedSnap.DB1(RecivedSnap.DB1.Count - 1))
                                ' The last two bytes are read little-endian, and 2 is added for
                                ' the bytes themselves. The bytes 0x10 and 0x00 give 18, so DB1
                                ' must hold exactly 18 bytes.
                                Intelligent_size = BitConverter.ToInt16(d.ToArray, 0) + 2
                                If Intelligent_size = RecivedSnap.DB1.Count Then

                                End If
                                If RecivedSnap.DB1.Count = Intelligent_size Then
                                    bResult = True
                                    tmrWaitingTimeout.Enabled = False
                                End If
                            End If
                        End If

                        ' bResult is not reset between snaps. The loop stops at the first snap
                        ' only if no earlier snap has matched.
                        If bResult = False Then
                            Exit For
                        End If
                    Next
                    If bResult = True Then
                        ' The decoded snaps are published before Buff_Ready is set.
                        Me.RecivedSnap = s
                        Buff_Ready = True
                        tmrWaitingTimeout.Enabled = False
                    End If
                End If
        End Select

    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Waits by polling the clock. One millisecond is 10^4 ticks of 100 ns, so 250 ms waits
    ''' 2,500,000 ticks. DoEvents lets UI and other queued events run during the wait.
    ''' </summary>
    Public Sub delay_ms(ByVal ms As Long)
        Dim t As Long = Now.Ticks
        Do While Now.Ticks - t < ms * (10 ^ 4)
            Application.DoEvents()
        Loop
    End Sub


    ''' <summary>
    ''' Returns two uppercase hex digits: 10 gives "0A" and 200 gives "C8".
    ''' </summary>
    Public Function HexAddress(ByVal add As Byte) As String

        If add < 16 Then
            HexAddress = "0" + Hex(add)
        Else
            HexAddress = Hex(add)
        End If

    End Function

    ''' <summary>
    ''' The interval is in milliseconds. m_auto_sample tracks whether the sampling timer is on.
    ''' </summary>
    Public Sub AutoSampeling(ByVal Auto As Boolean, ByVal Interval As Long)
        If Auto Then
            SamplingTimer.Interval = Interval
            SamplingTimer.Enabled = True
            m_auto_sample = True
        Else
            SamplingTimer.Enabled = False
            m_auto_sample = False
        End If
    End Sub

    ''' <summary>
    ''' Leaves the sampling interval as it was last set.
    ''' </summary>
    Public Sub AutoSampeling(ByVal Auto As Boolean)
        If Auto Then
            SamplingTimer.Enabled = True
            m_auto_sample = True
        Else
            SamplingTimer.Enabled = False
            m_auto_sample = False
        End If
    End Sub

#Region "Timers"
    ''' <summary>
    ''' Starts a channel read each time the sampling interval elapses.
    ''' </summary>
    Public Sub SamplingTimer_Tick() Handles SamplingTimer.Elapsed
        ReadChannels()
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer. DataReceived restarts it on every chunk, so Waiting_timeout is set
    ''' only after a full interval with no data.
    ''' </summary>
    Public Sub tmrWaitingTimeout_Tick() Handles tmrWaitingTimeout.Elapsed
        tmrWaitingTimeout.Enabled = False
        Waiting_timeout = True
    End Sub

    Public Sub tmrIdelCounter_Tick() Handles tmrIdelCounter.Elapsed
        idel_counter = idel_counter + 1
    End Sub

#End Region

#Region "Convert Functions"

    ''' <summary>
    ''' The text split on ";" is assumed to end with a separator, so the last element is skipped.
    ''' "41200000;" gives "10" followed by 23 spaces.
    ''' </summary>
    Function Convert_Hex_log_to_Dec(ByVal strHex As String) As String

        ' این تابع سیگنال های هگزا را به دسیمال تبدیل کرده 
        ' و سپس با خطکش فاصله مناسب ایجاد می نماید

        Dim StrTemp As String = ""
        Dim strRes As String = ""
        Dim strVals() As String
        Dim i As Long

        Try

            strVals = Split(strHex, ";")

            For i = 0 To strVals.Count - 2

                StrTemp = Math.Round(Me.HexStringToSingle(strVals(i)), 2)

                ' Pads each value to a 25-character column. A value longer than 25 characters
                ' makes Space throw, and the catch then returns an empty string.
                strRes &= StrTemp & Space(25 - StrTemp.Length)

            Next

            Return strRes

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Each field keeps its text as it is when numeric and becomes 99999 when not. Both are padded
    ''' to 25 characters, and the trailing element after the last ";" is skipped.
    ''' </summary>
    Function Convert_Dec_2_25_DEC(ByVal strDec As String) As String

        ' این تابع دستگاه ۲ و ۲۵ را که تابع 
        ' Convert_Hex_log_to_Dec
        ' درست محاسبه نمی کند را بررسی کرده و در صورت اشکال آن را تصحیح می نماید

        Dim StrTemp As String = ""
        Dim strRes As String = ""
        Dim strVals() As String
        Dim i As Long

        Try

            strVals = Split(strDec, ";")

            For i = 0 To strVals.Count - 2

                StrTemp = strVals(i)

                If IsNumeric(StrTemp) Then

                    strRes &= StrTemp & Space(25 - StrTemp.Length)

                Else

                    strRes &= "99999" & Space(25 - "99999".Length)

                End If


            Next

            Return strRes

        Catch ex As Exception
            Return ""
        End Try

    End Function

    'Returns a single (IEEE754 floating point number) from a hex string
    Function HexStringToSingle(ByVal strHex As String) As Single

        Dim i, Expo As Long
        Dim Sgn As Long
        Dim frac As Single
        Dim strTemp As String = ""
        Dim strExpo As String : Dim strFracByte As String

        ' Turns each hex digit into four bits, so eight digits give the 32-bit pattern. Bit 1 is
        ' the sign, bits 2 to 9 the exponent and bits 10 to 32 the fraction.
        For i = 1 To Len(strHex)
            strTemp = strTemp & HexNibleToBin(Asc(Mid(strHex, i, 1)))
        Next i

        If Mid(strTemp, 1, 1) = 0 Then Sgn = 1 Else Sgn = -1
        strExpo = Mid(strTemp, 2, 8)
        strFracByte = Mid(strTemp, 10, 23)

        ' Removes the exponent bias of 127. For "41200000" the exponent bits are 130, giving 3,
        ' and the fraction is 1.25, so the result is 10.
        Expo = ByteBinToUnsignedDec(strExpo) - 127

        frac = 1 + FracByteBinToUnsignedDec(strFracByte)

        ' An exponent field of zero is the special case: with a zero fraction the value is zero,
        ' otherwise it is the subnormal value 2^-126 times the fraction.
        If Expo <> -127 Then
            HexStringToSingle = Sgn * (2 ^ Expo) * (frac)
        Else
            If frac = 1 Then
                HexStringToSingle = 0
            Else
                HexStringToSingle = Sgn * (2 ^ (Expo + 1)) * (frac - 1)
            End If
        End If

    End Function

    ''' <summary>
    ''' Takes a character code. The codes for 0 to 9, A to F and a to f map to four bits each, and
    ''' any other code gives an empty string, which shifts every later bit.
    ''' </summary>
    Function HexNibleToBin(ByVal intHex As Integer) As String
        Dim strBin As String = ""

        intHex = intHex

        If intHex = 48 Then strBin = "0000"
        If intHex = 49 Then strBin = "0001"
        If intHex = 50 Then strBin = "0010"
        If intHex = 51 Then strBin = "0011"
        If intHex = 52 Then strBin = "0100"
        If intHex = 53 Then strBin = "0101"
        If intHex = 54 Then strBin = "0110"
        If intHex = 55 Then strBin = "0111"
        If intHex = 56 Then strBin = "1000"
        If intHex = 57 Then strBin = "1001"

        If intHex = 65 Then strBin = "1010"
        If intHex = 66 Then strBin = "1011"
        If intHex = 67 Then strBin = "1100"
        If intHex = 68 Then strBin = "1101"
        If intHex = 69 Then strBin = "1110"
        If intHex = 70 Then strBin = "1111"

        If intHex = 97 Then strBin = "1010"
        If intHex = 98 Then strBin = "1011"
        If intHex = 99 Then strBin = "1100"
        If intHex = 100 Then strBin = "1101"
        If intHex = 101 Then strBin = "1110"
        If intHex = 102 Then strBin = "1111"

        HexNibleToBin = strBin

    End Function

    ''' <summary>
    ''' Weights the eight bits from 128 down to 1, so "10000010" gives 130.
    ''' </summary>
    Function ByteBinToUnsignedDec(ByVal strBits As String) As Byte
        Dim strExpo As String = strBits : Dim intTemp As Byte = 0
        Dim Counter As Byte : Dim cVal As Byte = 128
        For Counter = 1 To 8
            intTemp += cVal * Val(Mid(strExpo, Counter, 1))
            cVal /= 2
        Next

        ByteBinToUnsignedDec = intTemp

    End Function

    ''' <summary>
    ''' Weights the 23 bits from 1/2 down to 1/2^23, so the result lies in [0, 1). "01" followed by
    ''' zeros gives 0.25.
    ''' </summary>
    Function FracByteBinToUnsignedDec(ByVal strFracBin As String) As Single
        Dim Counter As Byte : Dim intTemp As Single = 0.0 : Dim cVal As Single = 1 / (2 ^ 1)
        For Counter = 1 To 23
            intTemp += cVal * Val(Mid(strFracBin, Counter, 1))
            cVal /= 2
        Next

        FracByteBinToUnsignedDec = intTemp

    End Function

    Function ConvDateTimeToThiesCoding(ByVal DateString As String, ByVal TimeString As String) As String
        Dim intMinutesInHour As Long
        Dim intHours As Long
        Dim intDaysInMonth As Long
        Dim intMonths As Long
        Dim intYears As Long

        ' Each field is offset by 28 and sent as one character. With "yyyy/MM/dd" input the output
        ' order is day, month, year, hour, minute. A day of 17 becomes Chr(45).
        intMinutesInHour = Val(Mid(TimeString, 4, 2)) + 28  'Minutes of Hour
        ' TimeString must be "HH:mm". The year uses characters 3 and 4 of a four-digit year, so
        ' DateString must be "yyyy/MM/dd".
        intHours = Val(Mid(TimeString, 1, 2)) + 28  'Hours of Days

        intYears = Val(Mid(DateString, 3, 2)) + 28
        intMonths = Val(Mid(DateString, 6, 2)) + 28  'Months
        intDaysInMonth = Val(Mid(DateString, 9, 2)) + 28

        ConvDateTimeToThiesCoding = Chr(intDaysInMonth) & Chr(intMonths) & Chr(intYears) & Chr(intHours) & Chr(intMinutesInHour)

    End Function

    ''' <summary>
    ''' A blank stored value, a value CDate cannot parse, or any exception falls back to midnight of
    ''' the current day.
    ''' </summary>
    Function GetLastReadOutRecordFromThies() As Date
        Dim tmpThiesTimeReadOut As String = ""
        Try
            tmpThiesTimeReadOut = CA.GetConfigItem(RegPath, "LASTREADOUT")
            If Not Trim(tmpThiesTimeReadOut) = "" Then
                Return CDate(tmpThiesTimeReadOut)
            Else
                Return CDate(Format(Now(), "yyyy/MM/dd") + " 00:00")
            End If
        Catch ex As Exception
            Return CDate(Format(Now(), "yyyy/MM/dd") + " 00:00")
        End Try
    End Function

    Function GetNextDateTimePointerForThies() As String
        Dim tmpDate As Date
        Try
            tmpDate = GetLastReadOutRecordFromThies()
            WriteLogs("GetLastReadOutRecordFromThies():" + Format(tmpDate, "yyyy/MM/dd") + " " + Format(tmpDate, "HH:mm"))
        Catch ex As Exception
            WriteLogs("d = GetLastReadOutRecordFromThies():" + ex.Message)
        End Try
        Try
            ' One minute is added so the pointer starts just after the last record read. A
            ' read-out at 23:59 rolls over to 00:00 of the next day.
            tmpDate = tmpDate.AddMinutes(1)
        Catch ex As Exception
            WriteLogs("d = d.AddMinutes(1):" + ex.Message)
        End Try
        Return ConvDateTimeToThiesCoding(Format(tmpDate, "yyyy/MM/dd"), Format(tmpDate, "HH:mm"))
    End Function

#End Region
#End Region

End Class
