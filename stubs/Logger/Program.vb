' Stand-in for the data loggers (devices) on the station's serial bus. It sits on the far end of a
' pseudo-terminal pair (socat) whose other end is the service's COMPort, and answers the requests
' of the serial protocol it is started for with the readings it is given.
' Usage: Logger.exe <pty path> <protocol id> <readings> [clock offset seconds]
'   readings: a file (read again on every request) or inline text, entries split by ";" or lines:
'     45 (Vaisala WXT520):  name=value with its unit letter, e.g. Ta=21.4C
'     8  (Nesa):            sensor id=value, or id:aggregation type=value, e.g. 1:2=21.5
'     1, 11, 111 ($ modules): channel name=value, e.g. TEMP=21.5
'     31 (Lambrecht, S.N.A.P. frames): channel name=value; the logger reports channel i as name & i
'     32 (Lambrecht TROPOS, S.N.A.P. frames): variable=value; channel i+1 carries variable i
'     2, 21 (Thies TDL / DL16):  channel name=value with its unit, e.g. Air temperature=21.5 C
'     4 (Vaisala QML service port), 44 (Vaisala DXS): channel name=value, e.g. TA=21.5
'     3 (Lambrecht, STX 01 ESC command): sensor id=value in channel order, e.g. 92=21.5;80=60
'     5 (Lufft OPUS modules, binary): channel name=value, two channels to a module (range -50..150)
'   clock offset: how far the logger clock runs ahead of the machine's clock at start.
' Prints one line per request and answer to standard output.
Module Program
    Private m_Port As FileStream
    Private m_Readings As String
    Private m_ClockOffset As TimeSpan
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Function Main(ByVal args() As String) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("Usage: Logger.exe <pty path> <protocol id> <readings> [clock offset seconds]")
            Return 1
        End If
        m_Readings = args(2)
        If args.Length > 3 Then m_ClockOffset = TimeSpan.FromSeconds(Double.Parse(args(3), Inv))
        m_Port = New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Console.WriteLine("Logger on " & args(0) & ", protocol " & args(1))
        Select Case args(1)
            Case "45", "8", "1", "11", "111", "4", "44"
                ServeText(args(1))
            Case "31", "32"
                ServeSnap(args(1))
            Case "2", "21"
                ServeThies(args(1))
            Case "3"
                ServeLambrecht()
            Case "5"
                ServeLufft()
            Case Else
                Console.Error.WriteLine("Protocol " & args(1) & " is not served.")
                Return 1
        End Select
        Return 0
    End Function

    Private Function LoggerNow() As Date
        Return Now.Add(m_ClockOffset)
    End Function

    ''' <summary>Entries name=value, from the file or the inline text.</summary>
    Private Function Readings() As List(Of KeyValuePair(Of String, String))
        Dim text As String = m_Readings
        If File.Exists(m_Readings) Then text = File.ReadAllText(m_Readings)
        Dim list As New List(Of KeyValuePair(Of String, String))
        For Each entry As String In text.Split(New Char() {";"c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim eq As Integer = entry.IndexOf("="c)
            If eq > 0 Then list.Add(New KeyValuePair(Of String, String)(entry.Substring(0, eq).Trim, entry.Substring(eq + 1).Trim))
        Next
        Return list
    End Function

    Private Sub Send(ByVal text As String)
        Dim b() As Byte = Encoding.ASCII.GetBytes(text)
        m_Port.Write(b, 0, b.Length)
        m_Port.Flush()
        Console.WriteLine("> " & text.Replace(vbCr, "<CR>").Replace(vbLf, "<LF>").Replace(Chr(6), "<ACK>"))
    End Sub

    ''' <summary>Requests are ASCII lines ending in CR (a following LF is skipped).</summary>
    Private Sub ServeText(ByVal protocol As String)
        Dim line As New StringBuilder
        Dim buf(255) As Byte
        Do
            Dim n As Integer = m_Port.Read(buf, 0, buf.Length)
            If n <= 0 Then
                Threading.Thread.Sleep(10)
                Continue Do
            End If
            For i As Integer = 0 To n - 1
                Dim c As Char = ChrW(buf(i))
                If c = ControlChars.Cr Then
                    Dim request As String = line.ToString
                    line.Clear()
                    Console.WriteLine("< " & request)
                    Select Case protocol
                        Case "45" : AnswerWXT520(request)
                        Case "8" : AnswerNesa(request)
                        Case "4" : AnswerQML(request)
                        Case "44" : AnswerDXS(request)
                        Case Else : AnswerDollar(request, protocol)
                    End Select
                ElseIf c <> ControlChars.Lf Then
                    line.Append(c)
                End If
            Next
        Loop
    End Sub

    ''' <summary>Vaisala WXT520 ASCII: "0R0" gives the composite data message.</summary>
    Private Sub AnswerWXT520(ByVal request As String)
        If request <> "0R0" Then Return
        Dim reply As New StringBuilder("0R0")
        For Each r In Readings()
            reply.Append(",").Append(r.Key).Append("=").Append(r.Value)
        Next
        Send(reply.ToString & vbCrLf)
    End Sub

    ''' <summary>
    ''' Nesa logger, address 01: S name, V model/versions, R current values, H clock, G set clock,
    ''' N stored record count, E last stored record.
    ''' </summary>
    Private Sub AnswerNesa(ByVal request As String)
        If request.Length < 4 OrElse request.Substring(0, 3) <> "$01" Then Return
        Dim t As Date = LoggerNow()
        Dim stamp As String = t.ToString("HH,mm,ss", Inv) & "," & t.ToString("dd,MM,yyyy", Inv)
        Select Case request.Substring(3, 1)
            Case "S"
                Send("NESA STAND-IN" & vbCrLf)
            Case "V"
                Send("DA9000,1.0,1.0" & vbCrLf)
            Case "R", "E"
                Dim reply As New StringBuilder("01," & request.Substring(3, 1) & "," & stamp)
                For Each r In Readings()
                    Dim id As String = r.Key, kind As String = "2"
                    If id.Contains(":") Then
                        kind = id.Substring(id.IndexOf(":"c) + 1)
                        id = id.Substring(0, id.IndexOf(":"c))
                    End If
                    reply.Append(",").Append(id).Append(",").Append(If(request.Substring(3, 1) = "R", "1", kind)).Append(",").Append(r.Value)
                Next
                Send(reply.ToString & ",0" & vbCrLf)
            Case "N"
                Send("1" & vbCrLf)
            Case "H"
                Send("H" & t.ToString("yyMMddHHmmss", Inv) & vbCrLf)
            Case "G"
                Dim setTo As Date = Date.ParseExact(request.Substring(4, 12), "yyMMddHHmmss", Inv)
                m_ClockOffset = setTo - Now
                Console.WriteLine("clock set to " & setTo.ToString("yyyy/MM/dd HH:mm:ss", Inv))
                Send(Chr(6))
        End Select
    End Sub

    ''' <summary>
    ''' $-addressed module 01 (protocols 1, 11, 111): S identity and channel count, V vendor and
    ''' versions, Bkk channel name, Rkk channel value (kk from 00, from 01 for 111), H clock, G set
    ''' clock, N stored record count, E last stored record (values as IEEE singles in hex, plain
    ''' decimals for 11), ZRT
    ''' all values at once. Other addresses do not answer.
    ''' </summary>
    Private Sub AnswerDollar(ByVal request As String, ByVal protocol As String)
        If request.Length < 4 OrElse request.Substring(0, 3) <> "$01" Then Return
        Dim t As Date = LoggerNow()
        Dim r As List(Of KeyValuePair(Of String, String)) = Readings()
        Dim first As Integer = If(protocol = "111", 1, 0)
        Select Case request.Substring(3, 1)
            Case "S"
                Send("!" & "LOGGER STAND-IN".PadRight(20) & "000001" & r.Count.ToString("X2") & vbCr)
            Case "V"
                Send("!LOGGERSTUBAWS 01.0001.00" & vbCr)
            Case "B", "R"
                Dim k As Integer = Convert.ToInt32(request.Substring(4, 2), 16) - first
                If k < 0 OrElse k >= r.Count Then Return
                If request.Substring(3, 1) = "B" Then Send("!!" & r(k).Key.PadRight(20) & vbCr) Else Send("!" & r(k).Value & vbCr)
            Case "H"
                Send("=" & t.ToString("yyMMddHHmmss", Inv) & vbCr)
            Case "G"
                Dim setTo As Date = Date.ParseExact(request.Substring(4, 12), "yyMMddHHmmss", Inv)
                m_ClockOffset = setTo - Now
                Console.WriteLine("clock set to " & setTo.ToString("yyyy/MM/dd HH:mm:ss", Inv))
                Send(Chr(6))
            Case "N"
                Send("=1" & vbCr)
            Case "E"
                Dim hex As New StringBuilder
                For Each v In r
                    If protocol = "11" Then
                        hex.Append(v.Value).Append(";")
                    Else
                        hex.Append(BitConverter.ToUInt32(BitConverter.GetBytes(Single.Parse(v.Value, Inv)), 0).ToString("X8")).Append(";")
                    End If
                Next
                Send("=1" & t.ToString("yyMMddHHmm", Inv) & "00 " & hex.ToString & vbCr)
            Case "Z"
                Dim values As New StringBuilder
                For Each v In r
                    values.Append(v.Value).Append("|")
                Next
                Send(values.ToString & vbCr)
        End Select
    End Sub

#Region "S.N.A.P. frames (protocol 31)"
    Private ReadOnly SnapSizes() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8, 16, 32, 64, 128, 256, 512}

    ''' <summary>
    ''' A frame from logger 00 01 to the master FF FF: SYNC 54, HDB2 A0, HDB1 2x with x the data
    ''' size code (data padded with zeros up to the size; code F: a two-byte length leads the data),
    ''' then the check sum, the low byte of the sum of every byte after SYNC.
    ''' </summary>
    Private Function SnapFrame(ByVal data As List(Of Byte), Optional ByVal explicitLength As Boolean = False) As Byte()
        Dim f As New List(Of Byte) From {&H54, &HA0, 0, &HFF, &HFF, 0, 1}
        If explicitLength Then
            f(2) = &H2F
            f.Add(CByte(data.Count \ 256))
            f.Add(CByte(data.Count Mod 256))
            f.AddRange(data)
        Else
            Dim code As Integer = 0
            Do While SnapSizes(code) < data.Count
                code += 1
            Loop
            f(2) = CByte(&H20 + code)
            f.AddRange(data)
            For i As Integer = data.Count To SnapSizes(code) - 1
                f.Add(0)
            Next
        End If
        Dim sum As Integer = 0
        For i As Integer = 1 To f.Count - 1
            sum += f(i)
        Next
        f.Add(CByte(sum And &HFF))
        Return f.ToArray
    End Function

    Private Sub SendFrame(ByVal frame() As Byte)
        Threading.Thread.Sleep(50)
        m_Port.Write(frame, 0, frame.Length)
        m_Port.Flush()
        Console.WriteLine("> " & BitConverter.ToString(frame))
    End Sub

    ''' <summary>A double as the logger sends it: the two 32-bit halves swapped.</summary>
    Private Sub AddDouble(ByVal data As List(Of Byte), ByVal value As Double)
        Dim b() As Byte = BitConverter.GetBytes(value)
        data.AddRange({b(4), b(5), b(6), b(7), b(0), b(1), b(2), b(3)})
    End Sub

    Private Sub AddText(ByVal data As List(Of Byte), ByVal text As String, ByVal at As Integer, ByVal length As Integer)
        Dim b() As Byte = Encoding.ASCII.GetBytes(text)
        For i As Integer = 0 To Math.Min(b.Length, length) - 1
            data(at + i) = b(i)
        Next
    End Sub

    ''' <summary>
    ''' Reads request frames, drops those whose check sum is wrong, and answers by the data bytes:
    ''' 18 presence, 16 identity, (channel, 0A) channel name, 0F current values, 0E clock,
    ''' (4 bytes time, 0D) set clock, (4 bytes time, 11) the stored record of that time.
    ''' </summary>
    Private Sub ServeSnap(ByVal protocol As String)
        Dim buf As New List(Of Byte)
        Dim chunk(1023) As Byte
        Do
            Dim n As Integer = m_Port.Read(chunk, 0, chunk.Length)
            For i As Integer = 0 To n - 1
                buf.Add(chunk(i))
            Next
            Do
                Dim start As Integer = buf.IndexOf(&H54)
                If start < 0 Then
                    buf.Clear()
                    Exit Do
                End If
                If start > 0 Then buf.RemoveRange(0, start)
                If buf.Count < 3 Then Exit Do
                Dim size As Integer = SnapSizes(Math.Min(buf(2) And &HF, 14))
                If buf.Count < 8 + size Then Exit Do
                Dim frame() As Byte = buf.GetRange(0, 8 + size).ToArray
                buf.RemoveRange(0, 8 + size)
                Console.WriteLine("< " & BitConverter.ToString(frame))
                Dim sum As Integer = 0
                For i As Integer = 1 To frame.Length - 2
                    sum += frame(i)
                Next
                If (sum And &HFF) <> frame(frame.Length - 1) Then
                    Console.WriteLine("check sum wrong, frame dropped")
                    Continue Do
                End If
                If protocol = "31" Then AnswerSnap(frame.Skip(7).Take(size).ToList) Else AnswerTropos(frame.Skip(7).Take(size).ToList)
            Loop
        Loop
    End Sub

    Private Sub AnswerSnap(ByVal request As List(Of Byte))
        Dim r As List(Of KeyValuePair(Of String, String)) = Readings()
        Dim epoch As New Date(1970, 1, 1)
        Dim data As New List(Of Byte)
        If request.Count = 1 AndAlso request(0) = &H18 Then
            data.Add(0)
        ElseIf request.Count = 1 AndAlso request(0) = 22 Then
            data.AddRange(New Byte(363) {})
            AddText(data, "000001", 4, 16)
            AddText(data, "LOGGER STAND-IN", 40, 36)
            AddText(data, "1.0", 80, 36)
            Dim avg() As Byte = BitConverter.GetBytes(10)
            For i As Integer = 0 To 3
                data(116 + i) = avg(i)
            Next
            For c As Integer = 0 To r.Count - 1
                data(124 + c * 4) = 1
            Next
        ElseIf request.Count = 2 AndAlso request(1) = 10 Then
            If request(0) >= r.Count Then Return
            data.AddRange(New Byte(95) {})
            AddText(data, r(request(0)).Key, 76, 20)
        ElseIf request.Count = 1 AndAlso request(0) = 15 Then
            data.AddRange({0, 0})
            For Each v In r
                AddDouble(data, Double.Parse(v.Value, Inv))
            Next
            SendFrame(SnapFrame(data, True))
            Return
        ElseIf request.Count = 1 AndAlso request(0) = &HE Then
            data.AddRange(BitConverter.GetBytes(CUInt((LoggerNow() - epoch).TotalSeconds)))
        ElseIf request.Count = 5 AndAlso request(4) = &HD Then
            Dim setTo As Date = epoch.AddSeconds(BitConverter.ToUInt32({request(3), request(2), request(1), request(0)}, 0))
            m_ClockOffset = setTo - Now
            Console.WriteLine("clock set to " & setTo.ToString("yyyy/MM/dd HH:mm:ss", Inv))
            data.Add(0)
        ElseIf request.Count = 5 AndAlso request(4) = 17 Then
            Dim from As Date = epoch.AddSeconds(BitConverter.ToUInt32({request(3), request(2), request(1), request(0)}, 0))
            If from > LoggerNow() Then
                data.Add(0)
            Else
                data.AddRange(BitConverter.GetBytes(CUInt((from - epoch).TotalSeconds)))
                For Each v In r
                    AddDouble(data, Double.Parse(v.Value, Inv))
                Next
            End If
        Else
            Return
        End If
        SendFrame(SnapFrame(data))
    End Sub
#End Region

#Region "Thies (protocols 2 and 21)"
    ''' <summary>
    ''' Requests are STX command ETX: XX (2) or VER (21) identity, MM the instantaneous values
    ''' page, ds with a coded pointer the stored records after it (one record each 10 minutes),
    ''' DJ/DM/DT/ZH/ZM set year, month, day, hour and minute of the clock (2).
    ''' </summary>
    Private Sub ServeThies(ByVal protocol As String)
        Dim line As New StringBuilder
        Dim buf(255) As Byte
        Do
            Dim n As Integer = m_Port.Read(buf, 0, buf.Length)
            For i As Integer = 0 To n - 1
                If buf(i) = 2 Then
                    line.Clear()
                ElseIf buf(i) = 3 Then
                    Console.WriteLine("< " & line.ToString)
                    AnswerThies(line.ToString, protocol)
                    line.Clear()
                Else
                    line.Append(ChrW(buf(i)))
                End If
            Next
        Loop
    End Sub

    Private Sub AnswerThies(ByVal request As String, ByVal protocol As String)
        Dim t As Date = LoggerNow()
        If request = "XX" Then
            Send("THIES CLIMA".PadRight(14) & "TDL16 V1.00 " & vbCrLf)
        ElseIf request = "VER" Then
            Send("THIES DL16 V2.10" & vbCrLf)
        ElseIf request = "MM" Then
            Dim page As New StringBuilder
            page.Append(If(protocol = "2", "Instantaneous values", "Momentane Werte")).Append(vbCrLf)
            If protocol = "2" Then page.Append("----------------------").Append(vbCrLf)
            page.Append("Date: ").Append(t.ToString("dd.MM.yy", Inv)).Append(vbCrLf)
            page.Append("Time: ").Append(t.ToString("HH:mm:ss", Inv)).Append(vbCrLf)
            For Each r In Readings()
                page.Append(r.Key).Append(" : ").Append(r.Value).Append(vbCrLf)
            Next
            page.Append("END").Append(vbCrLf)
            Send(page.ToString)
        ElseIf request.StartsWith("ds") AndAlso request.Length >= 7 Then
            Dim c() As Integer = request.Substring(2, 5).Select(Function(ch) AscW(ch) - 28).ToArray
            Dim from As New Date(2000 + c(2), c(1), c(0), c(3), c(4), 0)
            Dim record As Date = t.Date.AddMinutes(Math.Floor(t.TimeOfDay.TotalMinutes / 10) * 10)
            Dim page As New StringBuilder("Data" & vbCrLf)
            If record >= from Then
                page.Append("1")
                For Each r In Readings()
                    page.Append(" ").Append(r.Value.Split(" "c)(0))
                Next
                page.Append(" ").Append(record.ToString("dd.MM.yy HH:mm", Inv)).Append(vbCrLf)
            End If
            page.Append("END").Append(vbCrLf)
            Send(page.ToString)
        ElseIf request.Length >= 4 AndAlso {"DJ", "DM", "DT", "ZH", "ZM"}.Contains(request.Substring(0, 2)) Then
            Dim v As Integer = Integer.Parse(request.Substring(2, 2), Inv)
            Dim word As String = ""
            Select Case request.Substring(0, 2)
                Case "DJ" : t = New Date(2000 + v, t.Month, Math.Min(t.Day, Date.DaysInMonth(2000 + v, t.Month)), t.Hour, t.Minute, t.Second) : word = "Year"
                Case "DM" : t = New Date(t.Year, v, Math.Min(t.Day, Date.DaysInMonth(t.Year, v)), t.Hour, t.Minute, t.Second) : word = "Month"
                Case "DT" : t = New Date(t.Year, t.Month, v, t.Hour, t.Minute, t.Second) : word = "Day"
                Case "ZH" : t = New Date(t.Year, t.Month, t.Day, v, t.Minute, t.Second) : word = "Hour"
                Case "ZM" : t = New Date(t.Year, t.Month, t.Day, t.Hour, v, 0) : word = "Minute"
            End Select
            m_ClockOffset = t - Now
            If word = "Minute" Then Console.WriteLine("clock set to " & t.ToString("yyyy/MM/dd HH:mm:ss", Inv))
            Send(word & " = " & request.Substring(2, 2) & vbCrLf)
        End If
    End Sub
#End Region

#Region "Vaisala (protocols 4 and 44)"
    ''' <summary>One record: S:1;D:yyMMdd;T:HHmmss;name:value;...</summary>
    Private Function QMLRecord(ByVal t As Date) As String
        Dim rec As New StringBuilder("S:1;D:" & t.ToString("yyMMdd", Inv) & ";T:" & t.ToString("HHmmss", Inv))
        For Each r In Readings()
            rec.Append(";").Append(r.Key).Append(":").Append(r.Value)
        Next
        Return rec.ToString
    End Function

    ''' <summary>
    ''' QML logger service port: open, sysinfo, rep TCOnline (values in channel order, then date
    ''' and time), rep lordabex (the record with names), rep MetMan_n (the last 10-minute record);
    ''' each answer ends with the prompt "/ W>".
    ''' </summary>
    Private Sub AnswerQML(ByVal request As String)
        Dim t As Date = LoggerNow()
        Dim prompt As String = vbCrLf & "/ W>"
        If request = "open" Then
            Send("Service connection opened" & prompt)
        ElseIf request = "sysinfo" Then
            Dim lines() As String = {"sysinfo", "Serial number : A1234567", "Hardware : QMB101", "Software : 7.02 Checksum", "Flash : 16 MB", "RAM : 4 MB",
                "Battery : 13.2 V", "Boot : normal", "Uptime : 1 d", "Log : on", "Sensors : " & Readings().Count, "Channels : 0", "Model : QML201"}
            Send(String.Join(vbCrLf, lines) & prompt)
        ElseIf request.StartsWith("rep TCOnline") Then
            Dim values As New StringBuilder
            For Each r In Readings()
                values.Append(r.Value).Append(" ")
            Next
            Send(request & vbCrLf & values.ToString & t.ToString("yyyy-MM-dd HH:mm:ss", Inv) & prompt)
        ElseIf request = "rep lordabex" Then
            Send(request & vbCrLf & QMLRecord(t) & prompt)
        ElseIf request.StartsWith("rep MetMan_") Then
            Send(request & vbCrLf & QMLRecord(t.Date.AddMinutes(Math.Floor(t.TimeOfDay.TotalMinutes / 10) * 10)) & prompt)
        End If
    End Sub

    ''' <summary>
    ''' DXS: open 1, MES (name value lines), HIST (last 10-minute record: time line, then the
    ''' values each after a two-letter name, ";" between, closed by a status entry); prompt ">".
    ''' </summary>
    Private Sub AnswerDXS(ByVal request As String)
        Dim t As Date = LoggerNow()
        If request = "open 1" Then
            Send("DXS OPENED FOR OPERATOR COMMANDS" & vbCrLf & ">")
        ElseIf request = "MES" Then
            Dim page As New StringBuilder("MES" & vbCrLf)
            For Each r In Readings()
                page.Append(r.Key).Append(" ").Append(r.Value).Append(vbCrLf)
            Next
            Send(page.ToString & ">")
        ElseIf request = "HIST" Then
            Dim page As New StringBuilder("HIST" & vbCrLf)
            page.Append(t.Date.AddMinutes(Math.Floor(t.TimeOfDay.TotalMinutes / 10) * 10).ToString("yyyy/MM/dd HH:mm:ss", Inv)).Append(",1").Append(vbCrLf)
            For Each r In Readings()
                page.Append(r.Key.PadRight(2).Substring(0, 2)).Append(r.Value.Split(" "c)(0)).Append(";")
            Next
            Send(page.ToString & "ST=0" & vbCrLf & ">")
        End If
    End Sub
#End Region

#Region "Lambrecht (protocol 3)"
    Private m_LastRecordRead As Date = Date.MinValue

    ''' <summary>
    ''' Requests are STX "01" ESC command CR: S model, H channel list (field 6: records waiting),
    ''' A current values, M the next stored record (one each 10 minutes), J set clock (with its
    ''' XOR check sum, answered STX ACK CR).
    ''' </summary>
    Private Sub ServeLambrecht()
        Dim line As New StringBuilder
        Dim buf(255) As Byte
        Do
            Dim n As Integer = m_Port.Read(buf, 0, buf.Length)
            For i As Integer = 0 To n - 1
                If buf(i) = 13 Then
                    Dim request As String = line.ToString
                    line.Clear()
                    Console.WriteLine("< " & request.Replace(Chr(2), "<STX>").Replace(Chr(27), "<ESC>").Replace(Chr(23), "<ETB>"))
                    If request.StartsWith(Chr(2) & "01" & Chr(27)) AndAlso request.Length > 4 Then AnswerLambrecht(request.Substring(4))
                Else
                    line.Append(ChrW(buf(i)))
                End If
            Next
        Loop
    End Sub

    Private Function LambrechtStamp(ByVal t As Date) As String
        Return t.ToString("ddMMyy", Inv) & CInt(t.DayOfWeek).ToString("00") & t.ToString("HHmmss", Inv)
    End Function

    Private Sub AnswerLambrecht(ByVal request As String)
        Dim t As Date = LoggerNow()
        Dim r As List(Of KeyValuePair(Of String, String)) = Readings()
        Dim record As Date = t.Date.AddMinutes(Math.Floor(t.TimeOfDay.TotalMinutes / 10) * 10)
        Select Case request.Substring(0, 1)
            Case "S"
                Send(Chr(2) & "SYNMET_V1.0" & vbCr)
            Case "H"
                Dim page As New StringBuilder(Chr(2) & "H|0|0|0|0|0|" & If(record > m_LastRecordRead, "1", "0") & "|0")
                For i As Integer = 0 To r.Count - 1
                    page.Append("|").Append((i + 1).ToString("00")).Append(r(i).Key)
                Next
                Send(page.ToString & "|0" & vbCr)
            Case "A"
                Dim page As New StringBuilder(Chr(2) & "A" & LambrechtStamp(t))
                For i As Integer = 0 To r.Count - 1
                    page.Append("|").Append((i + 1).ToString("00")).Append(r(i).Key).Append(r(i).Value)
                Next
                Send(page.ToString & "|0" & vbCr)
            Case "M"
                m_LastRecordRead = record
                Dim page As New StringBuilder(Chr(2) & "M0" & LambrechtStamp(record))
                For Each v In r
                    page.Append("|").Append(v.Value)
                Next
                Send(page.ToString & "|0" & vbCr)
            Case "J"
                Dim body As String = request.Substring(0, request.IndexOf(Chr(23)))
                Dim sum As Integer = 0
                For Each c As Char In Chr(2) & "01" & Chr(27) & body & Chr(23)
                    sum = sum Xor AscW(c)
                Next
                If request.Substring(request.IndexOf(Chr(23)) + 1) <> sum.ToString("00#") Then
                    Console.WriteLine("check sum wrong, command dropped")
                    Return
                End If
                Dim setTo As Date = Date.ParseExact(body.Substring(11, 6) & body.Substring(7, 2) & body.Substring(5, 2) & body.Substring(3, 2), "ddMMyyHHmmss", Inv)
                m_ClockOffset = setTo - Now
                Console.WriteLine("clock set to " & setTo.ToString("yyyy/MM/dd HH:mm:ss", Inv))
                Send(Chr(2) & Chr(6) & vbCr)
        End Select
    End Sub
#End Region

#Region "TROPOS (protocol 32)"
    Private m_TroposPointer As Date
    Private Const TroposAverage As Integer = 10

    ''' <summary>
    ''' TROPOS over S.N.A.P. frames, answered by the data bytes: 18 presence, 02 serial number,
    ''' 04 station name and averaging minutes, (channel, 0A) channel 1..34 ("---" when unused),
    ''' 0F current values, 0E clock, (time, 0D) set clock, (time, 11) set the record pointer,
    ''' 12 the record at the pointer (one each 10 minutes), moving it on.
    ''' </summary>
    Private Sub AnswerTropos(ByVal request As List(Of Byte))
        Dim r As List(Of KeyValuePair(Of String, String)) = Readings()
        Dim data As New List(Of Byte)
        Dim last As Byte = request(request.Count - 1)
        If request.Count = 1 AndAlso (last = &H18 OrElse last = 2) Then
            data.AddRange(New Byte(27) {})
            AddText(data, "TR000001", 17, 11)
        ElseIf request.Count = 1 AndAlso last = 4 Then
            data.AddRange(New Byte(296) {})
            AddText(data, "TROPOS STAND-IN", 10, 33)
            data(295) = 0
            data(296) = TroposAverage
        ElseIf request.Count = 2 AndAlso last = 10 Then
            data.AddRange(New Byte(86) {})
            Dim ch As Integer = request(0) - 1
            If ch < r.Count Then
                AddText(data, "Channel " & request(0), 1, 32)
                AddText(data, r(ch).Key, 67, 17)
            Else
                AddText(data, "---", 1, 32)
            End If
        ElseIf request.Count = 1 AndAlso last = 15 Then
            data.AddRange(New Byte(6) {})
            For Each v In r
                data.AddRange(BitConverter.GetBytes(Single.Parse(v.Value, Inv)))
            Next
        ElseIf request.Count = 1 AndAlso last = &HE Then
            AddTroposTime(data, LoggerNow())
        ElseIf request.Count = 8 AndAlso (last = &HD OrElse last = &H11) Then
            Dim t As New Date(request(5) * 256 + request(6), request(4), request(3), request(2), request(1), request(0))
            If last = &HD Then
                m_ClockOffset = t - Now
                Console.WriteLine("clock set to " & t.ToString("yyyy/MM/dd HH:mm:ss", Inv))
            Else
                m_TroposPointer = t
            End If
            data.AddRange({0, 0})
        ElseIf request.Count = 1 AndAlso last = &H12 Then
            Dim rec As Date = m_TroposPointer.Date.AddMinutes(Math.Ceiling(m_TroposPointer.TimeOfDay.TotalMinutes / TroposAverage) * TroposAverage)
            m_TroposPointer = rec.AddMinutes(TroposAverage)
            data.AddRange({CByte(rec.Year Mod 256), CByte(rec.Year \ 256), CByte(rec.Month), CByte(rec.Day)})
            data.AddRange(BitConverter.GetBytes(CShort(rec.Hour * 60 + rec.Minute)))
            For Each v In r
                data.AddRange(BitConverter.GetBytes(Single.Parse(v.Value, Inv)))
            Next
        Else
            Return
        End If
        SendFrame(SnapFrame(data))
    End Sub

    Private Sub AddTroposTime(ByVal data As List(Of Byte), ByVal t As Date)
        data.AddRange({CByte(t.Year Mod 256), CByte(t.Year \ 256), CByte(t.Month), CByte(t.Day), CByte(t.Hour), CByte(t.Minute), CByte(t.Second)})
    End Sub
#End Region

#Region "Lufft (protocol 5)"
    Private Const LufftMin As Single = -50, LufftMax As Single = 150
    Private m_LufftConfig As List(Of Byte)
    Private m_LufftSent As Integer
    Private m_LufftLogChannel As Integer

    ''' <summary>The request with its 16-bit sum, low byte first, as the master sends it.</summary>
    Private Function LufftSum(ByVal data As List(Of Byte)) As List(Of Byte)
        Dim sum As Integer = 0
        For Each b As Byte In data
            sum += b
        Next
        Dim res As New List(Of Byte)(data)
        res.AddRange(BitConverter.GetBytes(CUShort(sum And &HFFFF)))
        Return res
    End Function

    ''' <summary>
    ''' OPUS modules 4097, 4098, ... each with two channels. Requests (after a "+" wake-up, each with
    ''' a 16-bit sum): 26 53 module list, 3F 45 id configuration (768 bytes after a 12-byte lead,
    ''' in 256-byte blocks, 24 3F 45 asks for the next), 3F 4E id current values, 3F 31/32 id the
    ''' log of channel 1/2, then 3F 54 yy MM dd HH mm the records after that time (one 128-byte
    ''' packet: the last 10-minute record, 126 data bytes and 2 check bytes).
    ''' </summary>
    Private Sub ServeLufft()
        Dim buf As New List(Of Byte)
        Dim chunk(255) As Byte
        Do
            Dim n As Integer = m_Port.Read(chunk, 0, chunk.Length)
            For i As Integer = 0 To n - 1
                buf.Add(chunk(i))
            Next
            Do
                Do While buf.Count > 0 AndAlso buf(0) = &H2B
                    buf.RemoveAt(0)
                Loop
                If buf.Count < 2 Then Exit Do
                Dim size As Integer
                If buf(0) = &H26 AndAlso buf(1) = &H53 Then
                    size = 4
                ElseIf buf(0) = &H3F AndAlso (buf(1) = &H45 OrElse buf(1) = &H4E OrElse buf(1) = &H31 OrElse buf(1) = &H32) Then
                    size = 8
                ElseIf buf(0) = &H3F AndAlso buf(1) = &H54 Then
                    size = 10
                ElseIf buf(0) = &H24 AndAlso buf.Count >= 3 AndAlso buf(1) = &H3F Then
                    size = 5
                ElseIf buf(0) = &H24 AndAlso buf.Count < 3 Then
                    Exit Do
                Else
                    Console.WriteLine("< skipped " & buf(0).ToString("X2"))
                    buf.RemoveAt(0)
                    Continue Do
                End If
                If buf.Count < size Then Exit Do
                Dim request As List(Of Byte) = buf.GetRange(0, size)
                buf.RemoveRange(0, size)
                Console.WriteLine("< " & BitConverter.ToString(request.ToArray))
                If Not LufftSum(request.GetRange(0, size - 2)).SequenceEqual(request) Then
                    Console.WriteLine("check sum wrong, request dropped")
                    Continue Do
                End If
                AnswerLufft(request)
            Loop
        Loop
    End Sub

    Private Sub SendBytes(ByVal data As List(Of Byte))
        Threading.Thread.Sleep(20)
        m_Port.Write(data.ToArray, 0, data.Count)
        m_Port.Flush()
        Console.WriteLine("> " & data.Count & " bytes")
    End Sub

    Private Sub PutSingle(ByVal data As List(Of Byte), ByVal at As Integer, ByVal value As Single)
        Dim b() As Byte = BitConverter.GetBytes(value)
        For i As Integer = 0 To 3
            data(at + i) = b(i)
        Next
    End Sub

    Private Sub AnswerLufft(ByVal request As List(Of Byte))
        Dim r As List(Of KeyValuePair(Of String, String)) = Readings()
        Dim modules As Integer = (r.Count + 1) \ 2
        If request(0) = &H26 Then
            Dim lead As New List(Of Byte) From {&H24, &H53, CByte(modules), 0, 0}
            Dim reply As New List(Of Byte)(lead)
            For m As Integer = 0 To modules - 1
                reply.AddRange({0, 0})
                reply.AddRange(BitConverter.GetBytes(CUShort(4097 + m)))
                reply.AddRange({1, 0, 0})
            Next
            reply.AddRange(lead)
            SendBytes(reply)
        ElseIf request(1) = &H45 AndAlso request(0) = &H3F Then
            Dim m As Integer = BitConverter.ToInt32(request.ToArray, 2) - 4097
            Dim cfg As New List(Of Byte) From {36, 63, 69, 168, 0, 36, 63, 69, 209, 2, 123, 1}
            cfg.AddRange(New Byte(767) {})
            cfg(12) = CByte((4097 + m) Mod 256) : cfg(13) = CByte((4097 + m) \ 256)
            cfg(14) = 1 : cfg(15) = 1 : cfg(24) = 1 : cfg(25) = 1 : cfg(27) = 2
            cfg(101) = 0 : cfg(102) = 1
            For c As Integer = 0 To 1
                Dim name As String = If(2 * m + c < r.Count, r(2 * m + c).Key, "")
                Dim text() As Byte = Encoding.ASCII.GetBytes(name.PadRight(40))
                For i As Integer = 0 To 39
                    cfg(663 + c * 40 + i) = text(i)
                Next
            Next
            PutSingle(cfg, 402, LufftMin) : PutSingle(cfg, 406, LufftMax)
            PutSingle(cfg, 508, LufftMin) : PutSingle(cfg, 525, LufftMax)
            m_LufftConfig = cfg
            m_LufftSent = 12 + 256
            SendBytes(cfg.GetRange(0, m_LufftSent))
        ElseIf request(0) = &H24 AndAlso request(2) = &H45 Then
            If m_LufftConfig Is Nothing OrElse m_LufftSent >= m_LufftConfig.Count Then Return
            SendBytes(m_LufftConfig.GetRange(m_LufftSent, 256))
            m_LufftSent += 256
        ElseIf request(0) = &H3F AndAlso (request(1) = &H31 OrElse request(1) = &H32) Then
            m_LufftLogChannel = 2 * (BitConverter.ToInt32(request.ToArray, 2) - 4097) + request(1) - &H31
            SendBytes(New List(Of Byte) From {&H24, &H3F, request(1), 0, 0})
        ElseIf request(0) = &H3F AndAlso request(1) = &H54 Then
            Dim from As New Date(2000 + request(2), request(3), request(4), request(5), request(6), 0)
            Dim t As Date = LoggerNow()
            Dim record As Date = t.Date.AddMinutes(Math.Floor(t.TimeOfDay.TotalMinutes / 10) * 10)
            Dim reply As New List(Of Byte) From {&H24, &H3F, &H54, 0, 0, 0, 0, 0, 1, 0, 0, 0}
            Dim packet As New List(Of Byte)(New Byte(127) {})
            If record > from AndAlso m_LufftLogChannel < r.Count Then
                packet(0) = &HFF : packet(1) = &HFF
                Dim stamp() As Byte = Encoding.ASCII.GetBytes(record.ToString("yyyyMMddHHmmss", Inv))
                For i As Integer = 0 To 13
                    packet(2 + i) = stamp(i)
                Next
                Dim rate() As Byte = BitConverter.GetBytes(CUInt(600000))
                For i As Integer = 0 To 3
                    packet(18 + i) = rate(i)
                Next
                packet(22) = 1
                Dim v As Single = Single.Parse(r(m_LufftLogChannel).Value, Inv)
                Dim raw() As Byte = BitConverter.GetBytes(CUShort(Math.Round((v - LufftMin) * 65520 / (LufftMax - LufftMin))))
                packet(32) = raw(0) : packet(33) = raw(1)
            End If
            reply.AddRange(packet)
            SendBytes(reply)
        ElseIf request(1) = &H4E Then
            Dim m As Integer = BitConverter.ToInt32(request.ToArray, 2) - 4097
            Dim reply As New List(Of Byte) From {&H24, &H4E, 0, 0, 0, 0, 0}
            For c As Integer = 0 To 1
                Dim v As Single = If(2 * m + c < r.Count, Single.Parse(r(2 * m + c).Value, Inv), LufftMin)
                reply.AddRange(BitConverter.GetBytes(CUShort(Math.Round((v - LufftMin) * 65520 / (LufftMax - LufftMin)))))
            Next
            SendBytes(LufftSum(reply))
        End If
    End Sub
#End Region
End Module
