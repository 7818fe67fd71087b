' Writes timestamped log lines to a per-day file, names sensor IDs, and builds and parses the byte
' packets exchanged with a device over the serial port `SPort`. `WriteLogs` calls take turns
' through the shared `busy_logfile` flag. `IsConnected` sends the fixed probe from the
' parameterless `Encoder` and waits for `Buff_Ready` or `Waiting_timeout` to be set while it pumps
' window messages. It then decodes `s_bytes` with `Decoder` and stores the device ID that later
' `Encoder` calls place in every packet. `TROPOS_Decoder` splits a buffer holding several packets
' into separate `SNAP` objects.
Option Compare Text

Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' The lock covers only the test-and-set of `busy_logfile`, so file I/O runs outside it and
    ''' other callers wait in the `DoEvents` loop rather than blocking.
    ''' </summary>
    Private ReadOnly logLock As New Object

    Sub WriteLogs(ByVal log As String)
        Dim dirpath As String = ""
        If CA.GetConfigItem(RegPath, "MAINLoggingEnabled") = True Then
            ' Spins until this caller claims `busy_logfile`, pumping messages between tries so the
            ' UI thread keeps responding while another write finishes.
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                System.Windows.Forms.Application.DoEvents()
            Loop
            Try
                ' The date folder name is appended directly to `LoggingPath` with no separator, so
                ' the configured path must end with its own backslash.
                dirpath = Format(Now, "yyyyMMdd")
                If Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath) Then
                    System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath)
                End If
                ' Append mode puts all of a day's entries in one file inside that day's folder.
                Dim flog As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath & "\AWS_Main_Service_Port_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                flog.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                flog.Close()
            Catch ex As Exception
                ' Failures go to a separate error file in the same folder; if that write also
                ' fails, the error is dropped so logging never throws to the caller.
                Try
                    Dim flog As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath & "\AWS_Main_Service_Port_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    flog.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_Main_Service_Port:" & ex.Message)
                    flog.Close()
                Catch exx As Exception

                End Try
            Finally
                ' Runs on every path after the flag was claimed, so a failed write cannot leave
                ' other callers spinning forever.
                busy_logfile = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Works like the single-argument overload, except that `ShowDatetime` False writes the text
    ''' raw.
    ''' </summary>
    Sub WriteLogs(ByVal log As String, ByVal ShowDatetime As Boolean)
        Dim dirpath As String = ""
        If CA.GetConfigItem(RegPath, "MAINLoggingEnabled") = True Then
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                System.Windows.Forms.Application.DoEvents()
            Loop
            Try
                dirpath = Format(Now, "yyyyMMdd")
                If Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath) Then
                    System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath)
                End If
                Dim flog As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath & "\AWS_Main_Service_Port_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                If ShowDatetime Then
                    flog.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                Else
                    ' `Write` adds no newline, so callers can build one line from several calls
                    ' and must supply the line break themselves.
                    flog.Write(log)
                End If
                flog.Close()

            Catch ex As Exception
                Try
                    Dim flog As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & dirpath & "\AWS_Main_Service_Port_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    If ShowDatetime Then
                        flog.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWS_Main_Service_Port:" & ex.Message)
                    Else
                        flog.WriteLine(ex.Message)
                    End If
                    flog.Close()
                Catch exx As Exception

                End Try
            Finally
                busy_logfile = False
            End Try

        End If
    End Sub

    Public Function SensorID2Name(ByVal SID As String) As String
        ' `Option Compare Text` makes these matches case-insensitive, so "ce" and "CE" both give
        ' "Wind Speed"; any unlisted ID gives "???".
        Select Case SID
            Case "92", "93", "94", "99"
                Return "Temperature"
            Case "10", "11", "12", "14", "16", "17", "18", "19", "1C", "1F", "25", "CE", "E1", "15", "3B"
                Return "Wind Speed"
            Case "27", "28", "29", "2A", "2B", "2C", "CF", "E0", "FC"
                Return "Wind Direction"
            Case "30", "31", "32", "36"
                Return "Precipitation"
            Case "80", "83"
                Return "Rel. Humidity"
            Case "40", "41", "42", "48"
                Return "Radiation"
            Case "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "B6", "B7", "AF"
                Return "Air Pressure"
            Case "61", "64"
                Return "Battery Volt."
            Case "62", "65"
                Return "Battery Curr."
            Case "35", "37", "38"
                Return "Evaporation"
            Case "9A"
                Return "Dry Bulb"
            Case "9B"
                Return "Wet Bulb"
            Case "87"
                Return "Soil Moisture"
            Case "FC"
                Return "Visibility"
            Case Else
                Return "???"
        End Select
    End Function


    ''' <summary>
    ''' Returns the string up to and including its last digit, e.g. "12.5mV": scanning back from V,
    ''' m, the '5' at position 4 gives "12.5".
    ''' </summary>
    Function Get_Numeric_Part(ByVal strIn As String) As String
        Dim c As Long
        Dim LastDigit As Long

        For c = strIn.Length To 1 Step -1
            If IsNumeric(Mid$(strIn, c, 1)) Then
                LastDigit = c
                Exit For
            End If
        Next c
        ' With no digit, or an empty input, `LastDigit` stays 0 and an empty string is returned.
        Return Mid$(strIn, 1, LastDigit)

    End Function

    ''' <summary>
    ''' XORs the character codes of every character together, e.g. "AB" gives 65 Xor 66 = 3, which
    ''' the "00#" format pads to "003".
    ''' </summary>
    Public Function CheckSumGen(ByVal strIn As String) As String
        Dim Cont As Long
        Dim chk_sum As Long

        chk_sum = 0
        For Cont = 1 To Len(strIn)
            chk_sum = chk_sum Xor Asc(Mid$(strIn, Cont, 1))
        Next

        CheckSumGen = Format(chk_sum, "00#")
    End Function

    ''' <summary>
    ''' Sends one character at a time and calls `delay_ms` after each one, the last included, so
    ''' total send time grows with the string length.
    ''' </summary>
    Sub write_slow(ByVal strIn As String)
        Dim Cont As Long

        For Cont = 1 To Len(strIn)
            SPort.Write(Mid$(strIn, Cont, 1))
            'make delay for a bit for rs485 to microcontroller
            delay_ms(300)
        Next Cont
    End Sub

    ''' <summary>
    ''' Makes up to three probe attempts, each waiting until either the timeout or the response flag
    ''' is raised; returns False only if all three time out.
    ''' </summary>
    Public Function IsConnected() As Boolean
        Dim PckRead As SNAP

        For Try_Count As Byte = 1 To 3
            System.Threading.Thread.Sleep(50)
            ' Flags and `LastIndex` are reset before the timer starts and the probe is sent, so
            ' state left from an earlier attempt cannot end this wait.
            Waiting_timeout = False
            tmrWaitingTimeout.Interval = 2000
            Buff_Ready = False
            LastIndex = 0
            tmrWaitingTimeout.Enabled = True
            SPort.Write(Encoder(), 0, Encoder().Length)
            ' Neither flag changes inside this loop; `DoEvents` lets code outside it set them.
            Do While Not Waiting_timeout And Not Buff_Ready
                System.Windows.Forms.Application.DoEvents()
            Loop
            If Buff_Ready Then
                ' The reply's `SAB1(1)` becomes `_DeviceID`, which both `Encoder` overloads write
                ' into each later packet.
                PckRead = Decoder(s_bytes)
                _DeviceID = PckRead.SAB1(1)
                Return True
            End If
        Next

        Return False
    End Function

#Region "PRIVATIES PROTOCOL"

#Region "Private Enum STATES"
    ''' <summary>
    ''' `SYNC` is the first byte of every packet and is left out of checksums; `C` plus an action
    ''' code forms the second byte.
    ''' </summary>
    Private Enum States
        SYNC = 84
        C = 160
        L = 33

    End Enum
#End Region

#Region "Private Enum DataType"
    ''' <summary>
    ''' Base for the third byte of `Encoder(Data)`, to which a length code is added.
    ''' </summary>
    Private Enum DataType
        C_BITS = 32
    End Enum
#End Region

#Region "Private Enum ACT_Requests"
    Private Enum ACT_Requests
        C_Read_Normalized_DATA = 0
    End Enum
#End Region

    'USED BY MASTER
    '**************************
    Public Function Decoder(ByVal Inp() As Byte) As SNAP
        ' Fixed layout: bytes 0–2 are header, 3–4 go to `DAB1`, 5–6 to `SAB1`, and the last byte
        ' is the checksum; the input needs at least 8 bytes.
        Dim PckRead As New SNAP

        PckRead.SYNC = Inp(0)
        PckRead.HDB2 = Inp(1)
        PckRead.HDB1 = Inp(2)

        PckRead.Set_DAB1(Inp(3))
        PckRead.Set_DAB1(Inp(4))
        PckRead.Set_SAB1(Inp(5))
        PckRead.Set_SAB1(Inp(6))

        ' Data bytes 7 up to the one before the checksum are passed in reverse order, last data
        ' byte first.
        For i As Integer = Inp.Length - 2 To 7 Step -1
            PckRead.Set_DB1(Inp(i))
        Next

        PckRead.Check_Sum = Inp(Inp.Length - 1)

        Return PckRead
    End Function

    ''' <summary>
    ''' Builds `SYNC`, then `C` plus `ActRequest`, then a length code, then 0, `_DeviceID`, `FF`,
    ''' `FF`, then the data and a checksum.
    ''' </summary>
    Public Function Encoder(ByVal Data() As Byte, Optional ByVal ActRequest As Byte = ACT_Requests.C_Read_Normalized_DATA) As Byte()
        Dim Pck As New List(Of Byte)

        Pck.Add(States.SYNC)
        Pck.Add(States.C + ActRequest)

        ' Lengths 0–8 add themselves to `C_BITS`; 16, 32 … 512 map to 9–14; any other length gives
        ' 15, e.g. 4 bytes → 36, 16 → 41, 10 → 47.
        Select Case Data.Length
            Case 0
                Pck.Add(DataType.C_BITS)
            Case 1
                Pck.Add(DataType.C_BITS + 1)
            Case 2
                Pck.Add(DataType.C_BITS + 2)
            Case 3
                Pck.Add(DataType.C_BITS + 3)
            Case 4
                Pck.Add(DataType.C_BITS + 4)
            Case 5
                Pck.Add(DataType.C_BITS + 5)
            Case 6
                Pck.Add(DataType.C_BITS + 6)
            Case 7
                Pck.Add(DataType.C_BITS + 7)
            Case 8
                Pck.Add(DataType.C_BITS + 8)
            Case 16
                Pck.Add(DataType.C_BITS + 9)
            Case 32
                Pck.Add(DataType.C_BITS + 10)
            Case 64
                Pck.Add(DataType.C_BITS + 11)
            Case 128
                Pck.Add(DataType.C_BITS + 12)
            Case 256
                Pck.Add(DataType.C_BITS + 13)
            Case 512
                Pck.Add(DataType.C_BITS + 14)
            Case Else
                Pck.Add(DataType.C_BITS + 15)

        End Select

        Pck.Add(0)
        Pck.Add(_DeviceID)
        Pck.Add(&HFF)
        Pck.Add(&HFF)

        For Each b As Byte In Data
            Pck.Add(b)
        Next

        ' The checksum is the sum of every byte except `SYNC`; since the header alone makes this
        ' at least 0x200, the hex string always has two or more digits.
        Dim Sum As Integer = 0
        For Each b As Byte In Pck
            Sum += b
        Next
        Sum -= States.SYNC
        Dim hStr As String = Sum.ToString("X").Trim
        ' Keeping the last two hex digits is `Sum` Mod 256, e.g. no data and device 1:
        ' 160+32+0+1+255+255 = 703 = 0x2BF → 0xBF.
        Sum = Val("&H" & hStr.Substring(hStr.Length - 2))
        Pck.Add(Sum)

        Return Pck.ToArray

    End Function

    ''' <summary>
    ''' Because `L` equals `C_BITS`+1, this probe is byte-for-byte what `Encoder` would build for
    ''' the single data byte 24 and action 0; with device 0 the checksum is 727 Mod 256 = 215.
    ''' </summary>
    Public Function Encoder() As Byte()
        Dim Pck As New List(Of Byte)

        Pck.Add(States.SYNC)
        Pck.Add(States.C)

        Pck.Add(States.L) : Pck.Add(0)

        Pck.Add(_DeviceID)
        Pck.Add(&HFF)
        Pck.Add(&HFF)

        Pck.Add(24)

        Dim Sum As Integer = 0
        For Each b As Byte In Pck
            Sum += b
        Next
        Sum -= States.SYNC

        Dim hStr As String = Sum.ToString("X").Trim
        Sum = Val("&H" & hStr.Substring(hStr.Length - 2))
        Pck.Add(Sum)

        Return Pck.ToArray

    End Function

    ''' <summary>
    ''' Any exception, such as a buffer too short for its indexes, logs the error and returns an
    ''' empty list, discarding packets already decoded.
    ''' </summary>
    Public Function TROPOS_Decoder(ByVal Inp() As Byte) As List(Of SNAP)

        Try
            TROPOS_Decoder = New List(Of SNAP)
            Dim PckRead As SNAP
            Dim StartIndex As Integer
            Dim Shift_bytes() As Byte
            ' The loop runs while the buffer begins a new packet with SYNC and C,
            ' and each pass removes one packet from the front.
            While Inp(0) = States.SYNC And Inp(1) = States.C
                ' `Shift_bytes` is the buffer minus its two leading bytes, so index 0 is `HDB1`
                ' and data begins at index 5.
                ReDim Shift_bytes(Inp.Length - 2 - 1)
                Array.ConstrainedCopy(Inp, 2, Shift_bytes, 0, Inp.Length - 2)

                PckRead = New SNAP
                PckRead.SYNC = States.SYNC
                PckRead.HDB2 = States.C
                PckRead.HDB1 = Shift_bytes(0)

                PckRead.Set_DAB1(Shift_bytes(1))
                PckRead.Set_DAB1(Shift_bytes(2))
                PckRead.Set_SAB1(Shift_bytes(3))
                PckRead.Set_SAB1(Shift_bytes(4))

                StartIndex = 0
                ' Looks for the next packet start, `SYNC` followed by 0xA0–0xA2; the byte before
                ' it is the current packet's checksum, so the data ends two bytes earlier.
                For i As Integer = 5 To Shift_bytes.Length - 2
                    If Shift_bytes(i) = States.SYNC And (Shift_bytes(i + 1) = &HA0 Or Shift_bytes(i + 1) = &HA1 Or Shift_bytes(i + 1) = &HA2) Then
                        StartIndex = i - 2
                        Exit For
                    End If
                Next

                ' `StartIndex` is at least 3 when a match is found, so 0 serves as "no further
                ' packet"; the checksum is recalculated rather than read.
                If StartIndex <> 0 Then
                    For i As Integer = StartIndex To 5 Step -1
                        PckRead.Set_DB1(Shift_bytes(i))
                    Next
                    PckRead.Calculate_Check_sum()
                    TROPOS_Decoder.Add(PckRead)
                    ' The buffer restarts at the next `SYNC`; the loop goes on only if the byte
                    ' after it is `C` (0xA0).
                    ReDim Inp(Shift_bytes.Length - (StartIndex + 3))
                    For i As Integer = StartIndex + 2 To Shift_bytes.Length - 1
                        Inp(i - (StartIndex + 2)) = Shift_bytes(i)
                    Next
                Else
                    For i As Integer = Shift_bytes.Length - 2 To 5 Step -1
                        PckRead.Set_DB1(Shift_bytes(i))
                    Next
                    PckRead.Calculate_Check_sum()
                    TROPOS_Decoder.Add(PckRead)
                    ' A fresh three-byte array of zeros fails the `SYNC` test, ending the loop
                    ' after the last packet.
                    ReDim Inp(2)

                End If

            End While
        Catch ex As Exception
            ' The error text carries the full exception, stack trace included.
            WriteLogs("Error in TROPOS Decoding (" & ex.ToString & ")")
            Return New List(Of SNAP)
        End Try

    End Function


#End Region


End Class
