' Builds and parses the byte frames this logger interface exchanges with devices over the serial
' port SPort, and reads data files that other programs leave in folders. Encoder and
' TROPOS_Encoder produce 0x54-synchronised frames with a length code, addresses and a one-byte
' checksum, and TROPOS_Decoder splits a received buffer of such frames into SNAP objects.
' ReadConfiguration, Read_Logs, Get_Live_Values and Time_Sync wrap commands with Lufft_Encoder and
' share one request cycle: reset Buff_Ready, Waiting_timeout and LastIndex, set CommandType, start
' tmrWaitingTimeout, write the frame, then loop on DoEvents until a flag turns True and read the
' reply from TempRecive. The folder functions scan files for key lines or sensor names and report
' through ByRef arguments.
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms

Partial Public Class clsLoggerInterface

    ''' <summary>
    ''' Frame layout: sync 0x54, 0xA0 plus ActRequest, a length code, destination 0x00 and
    ''' _DeviceID, source 0xFF 0xFF, the data, then a checksum byte. ActRequest must keep 0xA0 +
    ''' ActRequest within a Byte (at most 0x5F), or adding it to the Byte list overflows.
    ''' </summary>
    Function Encoder(ByVal Data() As Byte, Optional ByVal ActRequest As Byte = 0) As Byte()
        Dim strOut As New List(Of Byte)
        strOut.Add(&H54) 'Adding sync

        strOut.Add(&HA0 + ActRequest) 'Adding Header 2
        ' Length code is 0x20 plus the count for 0 to 8 bytes, 0x29 to 0x2E for exactly 16, 32,
        ' 64, 128, 256 or 512 bytes, and 0x2F for any other length, such as 10.
        Select Case Data.Length
            Case 0
                strOut.Add(&H20)
            Case 1
                strOut.Add(&H21)
            Case 2
                strOut.Add(&H22)
            Case 3
                strOut.Add(&H23)
            Case 4
                strOut.Add(&H24)
            Case 5
                strOut.Add(&H25)
            Case 6
                strOut.Add(&H26)
            Case 7
                strOut.Add(&H27)
            Case 8
                strOut.Add(&H28)
            Case 16
                strOut.Add(&H29)
            Case 32
                strOut.Add(&H2A)
            Case 64
                strOut.Add(&H2B)
            Case 128
                strOut.Add(&H2C)
            Case 256
                strOut.Add(&H2D)
            Case 512
                strOut.Add(&H2E)
            Case Else
                strOut.Add(&H2F)
        End Select
        strOut.Add(&H0) 'Adding Destination address 1
        strOut.Add(_DeviceID) 'Adding Destination address 2
        strOut.Add(&HFF)    'Adding Source address 1
        strOut.Add(&HFF)    'Adding Source address 2
        For Each Itm As Byte In Data
            strOut.Add(Itm)
        Next
        ' The checksum covers every byte except the sync: the sync is summed with the rest and
        ' then subtracted again.
        Dim tempSum As Integer = 0
        For Each ByteVal As Byte In strOut
            tempSum += ByteVal
        Next
        tempSum -= &H54
        ' The last two hex digits are the low byte, the same as tempSum And &HFF. Header, length
        ' code and the two 0xFF source bytes already sum past 0x200, so the string always has at
        ' least two digits. Example: 0x2D8 gives "D8", stored as 0xD8.
        Dim t As String = tempSum.ToString("X").Trim
        tempSum = Val("&H" & t.Substring(t.Length - 2))
        strOut.Add(tempSum)
        Return strOut.ToArray
    End Function


    ''' <summary>
    ''' Fixed request with the single data byte 0x18 and length code 0x21. Example with _DeviceID 1:
    ''' A0+21+00+01+FF+FF+18 = 0x2D8, so the frame ends with 0xD8.
    ''' </summary>
    Function Encoder() As Byte()
        Dim strOut As New List(Of Byte)
        strOut.Add(&H54) 'Adding sync
        strOut.Add(&HA0) 'Adding Header 2
        strOut.Add(&H21) 'Adding Header 1
        strOut.Add(&H0) 'Adding Destination address 1
        strOut.Add(_DeviceID) 'Adding Destination address 2
        strOut.Add(&HFF)    'Adding Source address 1
        strOut.Add(&HFF)    'Adding Source address 2

        strOut.Add(&H18) 'Adding Database 1

        Dim tempSum As Integer = 0
        For Each ByteVal As Byte In strOut
            tempSum += ByteVal
        Next
        tempSum -= &H54

        Dim t As String = tempSum.ToString("X").Trim
        tempSum = Val("&H" & t.Substring(t.Length - 2))
        strOut.Add(tempSum)
        Return strOut.ToArray
    End Function

    ''' <summary>
    ''' Each pass starts at a 0x54 0xA0 pair, reads the header and address bytes, and looks ahead
    ''' for the next sync pair to find where this frame's data ends; the remaining bytes then become
    ''' the new input. Any exception, such as a buffer too short to index, is logged and returns an
    ''' empty list, dropping frames already decoded.
    ''' </summary>
    Function TROPOS_Decoder(ByVal Inp() As Byte) As List(Of SNAP)
        Dim Result As List(Of SNAP)
        Try
            Dim TempResult As New List(Of SNAP)
            ' Only frames whose second byte is 0xA0 are decoded; a remainder starting with 0x54
            ' 0xA1 or 0x54 0xA2 ends the loop with that frame unparsed.
            Do Until Not (Inp(0) = &H54 And Inp(1) = &HA0)
                ' Buf holds everything after sync and header 2, so Buf(0) is the length code and
                ' Buf(5) the first data byte.
                Dim Buf(Inp.Length - 3) As Byte
                Array.ConstrainedCopy(Inp, 2, Buf, 0, Inp.Length - 2)
                Dim tempIO As New SNAP
                tempIO.SYNC = &H54
                tempIO.HDB2 = &HA0
                tempIO.HDB1 = Buf(0)
                ' Each address pair goes through the same setter twice, first byte then second.
                tempIO.Set_DAB1(Buf(1))
                tempIO.Set_DAB1(Buf(2))
                tempIO.Set_SAB1(Buf(3))
                tempIO.Set_SAB1(Buf(4))
                Dim NewEnd As Integer = 0
                ' The byte just before the next 0x54 followed by 0xA0, 0xA1 or 0xA2 is taken as
                ' this frame's checksum, so NewEnd is the last data byte. A data byte 0x54
                ' followed by one of those values also ends the frame there.
                For NIL As Integer = 5 To Buf.Length - 2
                    If Buf(NIL) = &H54 And (Buf(NIL + 1) = &HA0 Or Buf(NIL + 1) = &HA1 Or Buf(NIL + 1) = &HA2) Then
                        NewEnd = NIL - 2
                        Exit For
                    End If
                Next
                ' A match gives NewEnd of at least 3, so zero means no further frame. Example: Buf
                ' = 21 00 01 FF FF 18 CS 54 A0 ... matches at index 7, NewEnd = 5, the only data
                ' byte is 0x18, and Inp restarts at 54 A0.
                If NewEnd <> 0 Then
                    ' Data bytes go to Set_DB1 from last to first.
                    For NIL As Integer = NewEnd To 5 Step -1
                        tempIO.Set_DB1(Buf(NIL))
                    Next
                    tempIO.Calculate_Check_sum()
                    TempResult.Add(tempIO)
                    ' The new Inp has Buf.Length - NewEnd - 2 elements, exactly the bytes from the
                    ' next sync at NewEnd + 2 to the end.
                    ReDim Inp(Buf.Length - (NewEnd + 3))
                    For NIL As Integer = NewEnd + 2 To Buf.Length - 1
                        Inp(NIL - (NewEnd + 2)) = Buf(NIL)
                    Next
                Else
                    ' Final frame: its last byte is treated as the checksum and skipped.
                    For NIL As Integer = Buf.Length - 2 To 5 Step -1
                        tempIO.Set_DB1(Buf(NIL))
                    Next
                    tempIO.Calculate_Check_sum()
                    TempResult.Add(tempIO)
                    ' Three zero bytes make Inp(0) differ from 0x54, which ends the loop.
                    ReDim Inp(2)
                End If
            Loop
            Result = TempResult
        Catch Ex As Exception
            WriteLogs("Error in TROPOS Decoding (" & Ex.Message & ")", "Error_Log")
            Result = New List(Of SNAP)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Same layout and checksum as Encoder, but the destination comes from Tropos.DeviceID.
    ''' </summary>
    Function TROPOS_Encoder(ByVal Data() As Byte, Optional ByVal ActRequest As Byte = 0) As Byte()
        Dim strOut As New List(Of Byte)
        strOut.Add(&H54) 'Adding sync

        strOut.Add(&HA0 + ActRequest) 'Adding Header 2
        Select Case Data.Length
            Case 0
                strOut.Add(&H20)
            Case 1
                strOut.Add(&H21)
            Case 2
                strOut.Add(&H22)
            Case 3
                strOut.Add(&H23)
            Case 4
                strOut.Add(&H24)
            Case 5
                strOut.Add(&H25)
            Case 6
                strOut.Add(&H26)
            Case 7
                strOut.Add(&H27)
            Case 8
                strOut.Add(&H28)
            Case 16
                strOut.Add(&H29)
            Case 32
                strOut.Add(&H2A)
            Case 64
                strOut.Add(&H2B)
            Case 128
                strOut.Add(&H2C)
            Case 256
                strOut.Add(&H2D)
            Case 512
                strOut.Add(&H2E)
            Case Else
                strOut.Add(&H2F)
        End Select
        strOut.Add(&H0) 'Adding Destination address 1
        strOut.Add(Tropos.DeviceID) 'Adding Destination address 2
        strOut.Add(&HFF)    'Adding Source address 1
        strOut.Add(&HFF)    'Adding Source address 2
        For Each Itm As Byte In Data
            strOut.Add(Itm)
        Next
        Dim tempSum As Integer = 0
        For Each ByteVal As Byte In strOut
            tempSum += ByteVal
        Next
        tempSum -= &H54
        Dim t As String = tempSum.ToString("X").Trim
        tempSum = Val("&H" & t.Substring(t.Length - 2))
        strOut.Add(tempSum)
        Return strOut.ToArray
    End Function


    ''' <summary>
    ''' Fixed 0x18 request like the parameterless Encoder, addressed to Tropos.DeviceID.
    ''' </summary>
    Function TROPOS_Encoder() As Byte()
        Dim strOut As New List(Of Byte)
        strOut.Add(&H54) 'Adding sync
        strOut.Add(&HA0) 'Adding Header 2
        strOut.Add(&H21) 'Adding Header 1
        strOut.Add(&H0) 'Adding Destination address 1
        strOut.Add(Tropos.DeviceID) 'Adding Destination address 2
        strOut.Add(&HFF)    'Adding Source address 1
        strOut.Add(&HFF)    'Adding Source address 2
        strOut.Add(&H18) 'Adding Database 1
        Dim tempSum As Integer = 0
        For Each ByteVal As Byte In strOut
            tempSum += ByteVal
        Next
        tempSum -= &H54
        Dim t As String = tempSum.ToString("X").Trim
        tempSum = Val("&H" & t.Substring(t.Length - 2))
        strOut.Add(tempSum)
        Return strOut.ToArray
    End Function


    ''' <summary>
    ''' Sends the string one character per Write call rather than in a single write.
    ''' </summary>
    Sub SPort_Write(ByVal strIn As String)
        For I As Long = 0 To strIn.Length - 1
            SPort.Write(strIn.Substring(I, 1))
        Next
    End Sub

    ''' <summary>
    ''' Checks if any file exists in GDP >> while with raw data in datawell structure
    ''' </summary>
    ''' <param name="Gdp_Folder">Folder location</param>
    ''' <param name="strValue">Returns the first value found in the last file</param>
    ''' <returns>1 if a file was found, otherwise 0</returns>
    ''' <remarks>No exception is raised</remarks>
    Function Check_Gdp_Folder_For_LastValue_In_Lastfile(ByVal Gdp_Folder As String, ByRef strValue As String) As Long
        Dim ReadFile As StreamReader
        Dim FullFileName As String = ""
        Dim tempStr As String

        ' Returns 1 as soon as the last file opens, even if no line contains "O="; strValue then
        ' keeps the caller's value. It is cleared only when the folder is empty or an exception
        ' occurs, and an exception after opening keeps the 1.
        Check_Gdp_Folder_For_LastValue_In_Lastfile = 0
        Try
            Dim Dirs() As String = Directory.GetFiles(Gdp_Folder)
            If Dirs.Count > 0 Then
                ' Takes the last entry in GetFiles array order, which is not necessarily the
                ' newest file.
                FullFileName = Dirs.Last
                ReadFile = New StreamReader(FullFileName)
                Check_Gdp_Folder_For_LastValue_In_Lastfile = 1
                Do Until ReadFile.EndOfStream
                    tempStr = ReadFile.ReadLine
                    ' The first line containing "O=" anywhere wins; Replace removes every "O=" in
                    ' it, not only a leading one.
                    If tempStr.Contains("O=") Then
                        strValue = tempStr.Replace("O=", "")
                        Exit Do
                    End If
                Loop
            Else
                strValue = ""
            End If
        Catch Ex As Exception
            strValue = ""
        Finally
            ' ReadFile is unassigned when the folder is empty or GetFiles fails; the exception
            ' Close then raises is swallowed.
            Try
                ReadFile.Close()
            Catch Ex As Exception
            End Try
        End Try

    End Function


    ''' <summary>
    ''' Checks if any file exists in GDP >> while with raw data in datawell structure
    ''' </summary>
    ''' <param name="Gdp_Folder">Folder location</param>
    ''' <param name="strHeader">Returns the header of the last file</param>
    ''' <returns>1 if a file was found, otherwise 0</returns>
    ''' <remarks>No exception is raised</remarks>
    Function Check_Gdp_Folder(ByVal Gdp_Folder As String, ByRef strHeader As String) As Long
        Dim ReadFile As StreamReader
        Dim FullFileName As String = ""
        Dim tempStr As String

        ' Same search for the first "D=" line, except strHeader is not cleared for an empty
        ' folder, only on an exception.
        Check_Gdp_Folder = 0
        Try
            Dim Dirs() As String = Directory.GetFiles(Gdp_Folder)
            If Dirs.Count > 0 Then
                FullFileName = Dirs.Last
                ReadFile = New StreamReader(FullFileName)
                Check_Gdp_Folder = 1
                Do Until ReadFile.EndOfStream
                    tempStr = ReadFile.ReadLine
                    If tempStr.Contains("D=") Then
                        strHeader = tempStr.Replace("D=", "")
                        Exit Do
                    End If
                Loop
            End If
        Catch Ex As Exception
            strHeader = ""
        Finally
            Try
                ReadFile.Close()
            Catch Ex As Exception
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Collects every "O=" line from every file, with "O=" removed, into Logs and returns how many
    ''' were added. Each file is deleted once read, so a later call does not return the same lines.
    ''' </summary>
    Function Check_Gdp_Folder_For_LOGS(ByVal Gdp_Folder As String, ByRef Logs As List(Of String)) As Long
        Dim ReadFile As StreamReader

        Check_Gdp_Folder_For_LOGS = 0
        Try
            Dim Dirs() As String = Directory.GetFiles(Gdp_Folder)
            If Dirs.Count > 0 Then
                For Each FileName As String In Dirs
                    Dim tempS As String
                    Try
                        ReadFile = New StreamReader(FileName)
                        Do Until ReadFile.EndOfStream
                            tempS = ReadFile.ReadLine
                            If tempS.Contains("O=") Then
                                Logs.Add(tempS.Replace("O=", ""))
                                Check_Gdp_Folder_For_LOGS += 1
                            End If
                        Loop
                        ' The reader is closed before Kill, since a file still open cannot be
                        ' deleted. A delete failure is logged as 932 and the loop moves on.
                        ReadFile.Close()
                        Try
                            Kill(FileName)
                        Catch ex As Exception
                            WriteLogs("Error 932: " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        ' A read error logs 933 and skips Kill, so the file stays; lines it
                        ' already added remain in Logs and in the count.
                        If ReadFile IsNot Nothing Then ReadFile.Close()
                        WriteLogs("Error 933: " & ex.Message, "Error_Log")
                    End Try
                Next
            End If
        Catch Ex As Exception
            WriteLogs("Error 934: " & Ex.Message, "Error_Log")
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Appends a 16-bit sum of the data bytes in BitConverter byte order, low byte first on
    ''' little-endian machines. The UInt16 addition is overflow-checked, so more than 257 bytes of
    ''' 0xFF would throw.
    ''' </summary>
    Function Lufft_Encoder(ByVal Data As Byte()) As Byte()
        Dim strOut As New List(Of Byte)


        For Each Itm As Byte In Data
            strOut.Add(Itm)
        Next
        Dim tempSum As UInt16 = 0
        For Each ByteVal As Byte In strOut
            tempSum = tempSum + ByteVal
        Next
        strOut.AddRange(BitConverter.GetBytes(tempSum))
        Return strOut.ToArray
    End Function


    ''' <summary>
    ''' Fixed command 0x26 0x53; its sum 0x79 gives the frame 26 53 79 00.
    ''' </summary>
    Function Lufft_Encoder() As Byte()
        Dim strOut As New List(Of Byte)
        strOut.Add(Convert.ToByte(&H26)) 'Adding Header 2
        strOut.Add(Convert.ToByte(&H53)) 'Adding Header 2
        Dim tempSum As UInt16 = 0
        For Each ByteVal As Byte In strOut
            tempSum = tempSum + ByteVal
        Next
        strOut.AddRange(BitConverter.GetBytes(tempSum))
        Return strOut.ToArray
    End Function


    ''' <summary>
    ''' The function value is set to an empty string and never changed, so it always returns an
    ''' empty string; any reply stays in the shared receive fields.
    ''' </summary>
    Function ReadConfiguration(ByVal LoggerID As Integer) As String

        ReadConfiguration = ""

        Dim strOut As New List(Of Byte)
        strOut.Add(&H3F)
        strOut.Add(&H45)
        ' The Integer ID adds four bytes. Example: ID 1 gives 3F 45 01 00 00 00, sum 0x85, frame
        ' 3F 45 01 00 00 00 85 00.
        strOut.AddRange(BitConverter.GetBytes(LoggerID))

        ' The wait below ends only when Waiting_timeout or Buff_Ready is True, so both must be
        ' reset first or a leftover True would end it at once.
        Buff_Ready = False
        Waiting_timeout = False
        LastIndex = 0
        CommandType = 1
        tmrWaitingTimeout.Interval = 10000
        tmrWaitingTimeout.Enabled = True

        Dim S() As Byte = Lufft_Encoder(strOut.ToArray)
        WriteLogs("[Read Configuration]", "Info")
        WriteLogs("ID:  " & LoggerID.ToString, "Info")
        Threading.Thread.Sleep(200)
        SPort.Write("+")
        SPort.Write(S, 0, S.Count)
        ' Nothing in this loop sets either flag; DoEvents lets queued events, such as timer ticks,
        ' run and change them.
        While Not Waiting_timeout And Not Buff_Ready
            Application.DoEvents()
        End While


    End Function


    ''' <summary>
    ''' Reads stored logs for the first and second channel of every Lufft module whose channel has a
    ''' name and hands each reply to that channel's Set_Log. Sampling is paused and Bus_Busy held
    ''' for the whole run, both restored in Finally even after an error. Returns 0, or 1 on an
    ''' exception.
    ''' </summary>
    Function Read_Logs(ByVal FromDate As Date) As Byte

        SamplingTimer.Enabled = False
        ' Waits for any other user of the bus to release Bus_Busy before taking it.
        Do Until Bus_Busy = False
            Application.DoEvents()
        Loop

        Bus_Busy = True
        Try
            ' FromDate is only stored in Read_LogDate and logged; it is not part of the command
            ' bytes.
            Read_LogDate = FromDate

            WriteLogs("Read_LogDate_1:" & Read_LogDate, "Info")
            Dim ci As Integer
            For Each Logger In Lufft_Module_List
                For ci = 1 To 2

                    ' Names are tested untrimmed here, so a name of spaces still counts.
                    If Logger.Channels(ci - 1).Channel_Name.Length > 0 Then
                        Dim LoggerID As Integer = Logger.ID

                        Buff_Ready = False
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Interval = 10000
                        tmrWaitingTimeout.Enabled = True

                        CommandType = 4
                        Dim strOut As New List(Of Byte)
                        strOut.Add(&H3F)
                        ' ci selects the command byte: 0x31 for the first channel, 0x32 for the
                        ' second.
                        strOut.Add(&H30 + ci)
                        strOut.AddRange(BitConverter.GetBytes(LoggerID))


                        Dim S() As Byte = Lufft_Encoder(strOut.ToArray)
                        SPort.Write(S, 0, S.Count)
                        While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        End While
                        ' On a reply, TempRecive bytes 0 to LastIndex - 1 become the log; on
                        ' timeout the channel's log is left untouched.
                        If Buff_Ready Then
                            Dim tSL As New List(Of Byte)
                            WriteLogs("LastIndex:" & LastIndex.ToString, "Info")
                            For CI2 = 0 To LastIndex - 1
                                tSL.Add(TempRecive(CI2))
                            Next
                            Logger.Channels(ci - 1).Set_Log(tSL)
                        End If

                        tmrWaitingTimeout.Enabled = False

                        Threading.Thread.Sleep(200)
                    End If
                Next
            Next
            Return 0
        Catch Ex As Exception
            Return 1
        Finally
            If m_auto_sample Then
                SamplingTimer.Enabled = True
            End If
            Bus_Busy = False
        End Try

    End Function


    Sub Clear_Logs()
        For Each Logger In Lufft_Module_List
            Logger.Channels(0).Clear_Logs()
            Logger.Channels(1).Clear_Logs()
        Next
    End Sub

    ''' <summary>
    ''' Requests live values from each module with 0x3F 0x4E and converts the reply into each active
    ''' channel's Channel_Value. Unlike Read_Logs it neither pauses SamplingTimer nor takes
    ''' Bus_Busy. Returns 0, or 1 on an exception.
    ''' </summary>
    Function Get_Live_Values() As Byte
        Try

            ' The timer is started once for the whole loop, while the flags are reset per module.
            tmrWaitingTimeout.Interval = 10000
            tmrWaitingTimeout.Enabled = True
            For Each Logger In Lufft_Module_List
                Dim LoggerID As Integer = Logger.ID
                Buff_Ready = False
                Waiting_timeout = False
                LastIndex = 0
                CommandType = 3
                Dim strOut As New List(Of Byte)
                strOut.Add(&H3F)
                strOut.Add(&H4E)
                strOut.AddRange(BitConverter.GetBytes(LoggerID))

                Dim S() As Byte = Lufft_Encoder(strOut.ToArray)
                ' Bit mask: 1 when channel 0 has a trimmed name, 2 for channel 1, 3 for both.
                Channels_Active = 0
                If Logger.Channels(0).Channel_Name.Trim().Length > 0 Then Channels_Active += 1 'Chanel 0 activated
                If Logger.Channels(1).Channel_Name.Trim().Length > 0 Then Channels_Active += 2 'Chanel 1 activated

                SPort.Write(S, 0, S.Count)
                While Not Waiting_timeout And Not Buff_Ready
                    Application.DoEvents()
                End While
                If Buff_Ready Then
                    For Each Channel As clsChannel_Details In Logger.Channels
                        WriteLogs("Fill> Channel Name:" & Channel.Channel_Name & " Index:" & Channel.Index, "Info")
                        If Channel.Active Then
                            ' Index 0 reads the raw value from reply bytes 7 and 8, index 1 from
                            ' bytes 9 and 10, in BitConverter order; any other index gets 99999.
                            Select Case Channel.Index
                                Case 0

                                    Dim tList As New List(Of Byte)
                                    tList.Add(TempRecive(7))
                                    tList.Add(TempRecive(8))
                                    ' Maps raw 0..65520 linearly onto Min..Max with floating
                                    ' division. Example: raw 32760, Min -40, Max 60 gives 32760 *
                                    ' 100 / 65520 - 40 = 10.
                                    Channel.Channel_Value = BitConverter.ToUInt16(tList.ToArray, 0) * (Channel.Max - Channel.Min) / 65520 + Channel.Min
                                    WriteLogs("Fill> Channel Value:" & Channel.Channel_Value.ToString, "Info")
                                Case 1
                                    Dim tList As New List(Of Byte)
                                    tList.Add(TempRecive(9))
                                    tList.Add(TempRecive(10))
                                    Channel.Channel_Value = BitConverter.ToUInt16(tList.ToArray, 0) * (Channel.Max - Channel.Min) / 65520 + Channel.Min
                                    WriteLogs("Fill> Channel Value:" & Channel.Channel_Value.ToString, "Info")
                                Case Else
                                    Channel.Channel_Value = 99999
                            End Select
                        End If
                    Next
                End If
            Next
            Return 0
        Catch Ex As Exception
            Return 1
        End Try

    End Function


    ''' <summary>
    ''' Sends 0x26 0x54 with the date and time and waits for a reply. Returns 0 on a reply, 2 on
    ''' timeout, 1 on an exception.
    ''' </summary>
    Function Time_Sync(ByVal SelectedDate As Date) As Byte
        Try
            Dim strOut As New List(Of Byte)
            strOut.Add(&H26)
            strOut.Add(&H54)
            ' Each field is its two-digit decimal text as a plain byte, not BCD: 13:05:09 becomes
            ' 13, 5 and 9.
            strOut.Add(CByte(SelectedDate.ToString("yy")))
            strOut.Add(CByte(SelectedDate.ToString("MM")))
            strOut.Add(CByte(SelectedDate.ToString("dd")))
            strOut.Add(CByte(SelectedDate.ToString("HH")))
            strOut.Add(CByte(SelectedDate.ToString("mm")))
            strOut.Add(CByte(SelectedDate.ToString("ss")))

            Buff_Ready = False
            Waiting_timeout = False
            LastIndex = 0
            tmrWaitingTimeout.Interval = 10000
            CommandType = 2
            tmrWaitingTimeout.Enabled = True

            Dim S() As Byte = Lufft_Encoder(strOut.ToArray)
            SPort.Write(S, 0, S.Count)
            While Not Waiting_timeout And Not Buff_Ready
                Application.DoEvents()
            End While

            If Buff_Ready Then
                Time_Sync = 0 'OK
            Else
                Time_Sync = 2
            End If


        Catch Ex As Exception
            Return 1
        End Try
    End Function


    ''' <summary>
    ''' Manually checks the data folder for available sensor
    ''' Only available for datawell
    ''' </summary>
    ''' <param name="DatawellPath">Folder path</param>
    ''' <param name="Sensors">Found Sensors</param>
    ''' <returns>(-1  directory error)</returns>
    ''' <remarks>(Normal: Number of sensors returned)</remarks>
    Function ParamDetector(ByVal DatawellPath As String, ByRef Sensors As List(Of SEN)) As Long

        ' Sensors is appended to, not cleared, and Sensors.Count is returned, so entries passed in
        ' are counted. Each matching file adds two sensors, so several files of one kind add
        ' duplicates.
        Dim tSen As SEN

        Try
            Dim fls() As String = Directory.GetFiles(DatawellPath)
            For Fl As Integer = 0 To fls.Count - 1
                ' Only names holding the current year-month from Now match: ".HIS" gives T_Sea and
                ' Wave_Direction, ".HIW" gives T_AV and H_AV, " GPS.TXT" with its leading space
                ' gives Latitude and Longitude.
                If fls(Fl).ToUpper.Contains(Now.ToString("yyyy-MM") & ".HIS") Then
                    tSen = New SEN
                    tSen.Sensor_Name = "T_Sea"
                    Sensors.Add(tSen)
                    tSen = New SEN
                    tSen.Sensor_Name = "Wave_Direction"
                    Sensors.Add(tSen)
                ElseIf fls(Fl).ToUpper.Contains(Now.ToString("yyyy-MM") & ".HIW") Then
                    tSen = New SEN
                    tSen.Sensor_Name = "T_AV"
                    Sensors.Add(tSen)
                    tSen = New SEN
                    tSen.Sensor_Name = "H_AV"
                    Sensors.Add(tSen)
                ElseIf fls(Fl).ToUpper.Contains(Now.ToString("yyyy-MM") & " GPS.TXT") Then
                    tSen = New SEN
                    tSen.Sensor_Name = "Latitude"
                    Sensors.Add(tSen)
                    tSen = New SEN
                    tSen.Sensor_Name = "Longitude"
                    Sensors.Add(tSen)
                End If
            Next
        Catch Ex As Exception
            Return -1
        End Try

        Return Sensors.Count
    End Function
    ''' <summary>
    ''' Reads names from the first file whose upper-cased path matches *OCEANOR- plus twelve
    ''' characters and .TXT, taking fixed 12-character fields from column 20 of its sixth line.
    ''' LATITUDE and LONGITUDE are appended when any name was found. Returns the count, -700 for a
    ''' malformed name line, or -1 after logging an exception.
    ''' </summary>
    Function OCEANOR_ParamDetector(ByVal OceanorPath As String, ByRef Sensors As List(Of SEN)) As Long
        Dim Buf As String = ""
        Dim tSen As SEN
        Try
            Dim ss As String
            Dim tmpStr() As String
            Dim Fls() As String

            Try
                ' Sensors is emptied first, so unlike ParamDetector the count reflects only this
                ' scan.
                Sensors.Clear()
            Catch ex As Exception

            End Try

            Fls = Directory.GetFiles(OceanorPath)
            For I As Long = 0 To Fls.Count - 1
                If Fls(I).ToUpper Like "*OCEANOR-????????????.TXT" Then
                    Dim TRD As New StreamReader(Fls(I))
                    Try
                        Buf = TRD.ReadToEnd
                    Finally
                        TRD.Close()
                    End Try
                    tmpStr = Split(Buf, vbCrLf)
                    ' A file with fewer than six lines, or a sixth line under 20 characters,
                    ' throws and ends in the -1 path.
                    ss = tmpStr(5).Substring(20)
                    ' Example: a 44-character line leaves 24 characters, two fields of 12, each
                    ' trimmed to a name; a remainder of 0 or 25 characters returns -700.
                    If ss.Length Mod 12 = 0 And ss.Length > 0 Then
                        For J As Long = 0 To ss.Length - 1 Step 12
                            tSen = New SEN
                            tSen.Sensor_Name = Trim(ss.Substring(J, 12))
                            Sensors.Add(tSen)
                        Next
                    Else
                        Return -700
                    End If
                    ' Only the first matching file is read, in GetFiles array order.
                    Exit For
                End If
            Next

            ' With no matching file Sensors stays empty, nothing is appended and 0 is returned.
            If Sensors.Count > 0 Then
                tSen = New SEN
                tSen.Sensor_Name = "LATITUDE"
                Sensors.Add(tSen)
                tSen = New SEN
                tSen.Sensor_Name = "LONGITUDE"
                Sensors.Add(tSen)
            End If

        Catch Ex As Exception
            WriteLogs("OCEANOR_ParamDetector: " & Ex.Message, "Error_Log")
            Return -1
        End Try
        Return Sensors.Count
    End Function


End Class
