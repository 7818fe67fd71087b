' Builds checksummed command frames, sends them over SPort and turns the replies into channel
' values, and also scans folders of text files for keyed lines and sensor names. The request
' methods follow one pattern with shared class state: reset Buff_Ready, Waiting_timeout and
' LastIndex, set CommandType, start tmrWaitingTimeout, write a Lufft_Encoder frame, then spin on
' Application.DoEvents until one flag turns True and read TempRecive up to LastIndex. Read_Logs
' also waits for Bus_Busy to clear, holds it, and pauses SamplingTimer for its whole exchange. The
' folder helpers return counts and pass text back through ByRef arguments. Option Compare Text
' makes the Like pattern below case-insensitive, while Contains and Replace stay case-sensitive.
Option Compare Text

Imports System.ServiceModel
Imports System.IO

Imports System.ServiceProcess
Imports System.Threading


Partial Public Class clsLoggerInterface

    ''' <summary>
    ''' The frame is 84, 160+ActRequest, a length code, 0, Tropos.DeviceID, 255, 255, the payload,
    ''' then a one-byte checksum. An ActRequest above 95 pushes the second byte past 255, and the
    ''' byte conversion throws.
    ''' </summary>
    Public Function TROPOS_Encoder(ByVal Data() As Byte, Optional ByVal ActRequest As Byte = 0) As Byte()
        Dim FooterCRC As Integer
        Dim Command_tmp As New List(Of Byte)
        Command_tmp.Add(84)
        Command_tmp.Add(160 + ActRequest)
        ' Lengths 0 to 8 map to codes 32 to 40, and the powers of two from 16 to 512 map to 41 to
        ' 46. Any other length, such as 10 or 600, gets 47, but the full payload is still
        ' appended.
        Select Case Data.Length
            Case 0
                Command_tmp.Add(32)
            Case 1
                Command_tmp.Add(33)
            Case 2
                Command_tmp.Add(34)
            Case 3
                Command_tmp.Add(35)
            Case 4
                Command_tmp.Add(36)
            Case 5
                Command_tmp.Add(37)
            Case 6
                Command_tmp.Add(38)
            Case 7
                Command_tmp.Add(39)
            Case 8
                Command_tmp.Add(40)
            Case 16
                Command_tmp.Add(41)
            Case 32
                Command_tmp.Add(42)
            Case 64
                Command_tmp.Add(43)
            Case 128
                Command_tmp.Add(44)
            Case 256
                Command_tmp.Add(45)
            Case 512
                Command_tmp.Add(46)
            Case Else
                Command_tmp.Add(47)
        End Select
        Command_tmp.Add(0)
        Command_tmp.Add(Tropos.DeviceID)
        Command_tmp.Add(255)
        Command_tmp.Add(255)
        For Each d As Byte In Data
            Command_tmp.Add(d)
        Next
        FooterCRC = 0
        For Each d As Byte In Command_tmp
            FooterCRC += d
        Next

        ' The leading 84 is taken back out, so the checksum covers only the bytes after it.
        FooterCRC -= 84
        ' The last two hex digits are the sum Mod 256. Example: empty payload, ActRequest 0 and
        ' DeviceID 1 give 160+32+0+1+255+255 = 703 = &H2BF, so the checksum is &HBF = 191. The
        ' fixed bytes alone sum to at least 702, so the hex text always has at least two digits.
        Dim f As String = FooterCRC.ToString("X").Trim
        FooterCRC = Val("&H" & f.Substring(f.Length - 2))
        Command_tmp.Add(FooterCRC)

        Return Command_tmp.ToArray()
    End Function

    ''' <summary>
    ''' This gives the same frame as the parameterized encoder called with the single payload byte
    ''' 24 and ActRequest 0, and the length code 33 marks that one byte. With DeviceID 0 the bytes
    ''' after 84 sum to 727 = &amp;H2D7, which gives the checksum &amp;HD7.
    ''' </summary>
    Public Function TROPOS_Encoder() As Byte()
        Dim FooterCRC As Integer
        Dim Command_tmp As New List(Of Byte)

        Command_tmp.Add(84)
        Command_tmp.Add(160)
        Command_tmp.Add(33)
        Command_tmp.Add(0)
        Command_tmp.Add(Tropos.DeviceID)
        Command_tmp.Add(255)
        Command_tmp.Add(255)
        Command_tmp.Add(24)
        FooterCRC = 0
        For Each d As Byte In Command_tmp
            FooterCRC += d
        Next

        FooterCRC -= 84
        Dim f As String = FooterCRC.ToString("X").Trim
        FooterCRC = Val("&H" & f.Substring(f.Length - 2))
        Command_tmp.Add(FooterCRC)

        Return Command_tmp.ToArray()
    End Function

    ''' <summary>
    ''' Sends the string one character per SPort.Write call instead of in a single write. An empty
    ''' string sends nothing.
    ''' </summary>
    Public Sub SPort_Write(ByVal strIn As String)
        Dim i As Long
        For i = 0 To strIn.Length - 1
            SPort.Write(strIn.Substring(i, 1))
        Next


    End Sub

    ''' <summary>
    ''' Returns 1 once a file has been opened, even if no line matched, and 0 when the folder is
    ''' empty or listing fails before opening. It reads the last entry of the array
    ''' Directory.GetFiles returns, and that array follows no guaranteed order. If the file has no
    ''' "O=" line, strValue is left unchanged.
    ''' </summary>
    Public Function Check_Gdp_Folder_For_LastValue_In_Lastfile(ByVal Gdp_Folder As String, ByRef strValue As String) As Long
        Dim str As StreamReader
        Dim i As Long
        Dim FileName As String = ""
        Dim t3 As String

        i = 0
        Try
            Dim Remained_Files() As String = Directory.GetFiles(Gdp_Folder)
            If Remained_Files.Count > 0 Then
                FileName = Remained_Files.Last
                str = New StreamReader(FileName)
                i = 1
                While Not str.EndOfStream
                    t3 = str.ReadLine
                    If t3.Contains("O=") Then
                        ' Replace strips every "O=" in the line, not only a leading one. Only the
                        ' first matching line is used.
                        strValue = t3.Replace("O=", "")
                        Exit While
                    End If
                End While

            Else
                strValue = ""
            End If
        Catch ex As Exception
            strValue = ""
        Finally
            Try
                ' When no file was opened, str is Nothing, so Close throws and the inner Catch
                ' absorbs it.
                str.Close()
            Catch ex As Exception

            End Try
        End Try
        Return i
    End Function

    ''' <summary>
    ''' Runs the same scan as Check_Gdp_Folder_For_LastValue_In_Lastfile, but looks for the first
    ''' "D=" line. Unlike that method, an empty folder leaves strHeader untouched, and only an
    ''' exception clears it.
    ''' </summary>
    Public Function Check_Gdp_Folder(ByVal Gdp_Folder As String, ByRef strHeader As String) As Long
        Dim str As StreamReader
        Dim i As Long
        Dim FileName As String = ""
        Dim t3 As String

        i = 0
        Try
            Dim Remained_Files() As String = Directory.GetFiles(Gdp_Folder)
            If Remained_Files.Count > 0 Then
                FileName = Remained_Files.Last
                str = New StreamReader(FileName)
                i = 1
                While Not str.EndOfStream
                    t3 = str.ReadLine
                    If t3.Contains("D=") Then
                        strHeader = t3.Replace("D=", "")
                        Exit While
                    End If
                End While

            End If
        Catch ex As Exception

            strHeader = ""
        Finally
            Try
                str.Close()
            Catch ex As Exception

            End Try
        End Try
        Return i
    End Function

    ''' <summary>
    ''' Reads every file in the folder, appends each "O=" line to Logs with all "O=" removed, then
    ''' deletes the file. The return value is the number of lines added across all files. Logs is
    ''' added to, not cleared.
    ''' </summary>
    Public Function Check_Gdp_Folder_For_LOGS(ByVal Gdp_Folder As String, ByRef Logs As List(Of String)) As Long
        Dim str As StreamReader
        Dim i As Long
        Dim FileName As String = ""
        Dim t3 As String

        i = 0
        Try
            Dim Remained_Files() As String = Directory.GetFiles(Gdp_Folder)
            If Remained_Files.Count > 0 Then
                For Each f As String In Remained_Files

                    ' Errors are handled per file, and the loop goes on to the next file. A read
                    ' failure (933) skips that file's delete, while lines already taken from it
                    ' stay in Logs and in the count.
                    Try
                        str = New StreamReader(f)

                        While Not str.EndOfStream
                            t3 = str.ReadLine
                            If t3.Contains("O=") Then
                                Logs.Add(t3.Replace("O=", ""))
                                i += 1
                            End If
                        End While
                        str.Close()

                        ' A delete failure (932) is only logged, so the file remains and its lines
                        ' would be collected again on a later call.
                        Try
                            Kill(f)
                        Catch ex As Exception
                            WriteLogs("Error 932:" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 933:" & ex.Message)
                    End Try
                Next
            End If
        Catch ex As Exception
            WriteLogs("Error 934:" & ex.Message)
        Finally
            Try
            Catch ex As Exception

            End Try
        End Try
        Return i
    End Function

    ''' <summary>
    ''' Appends a 16-bit checksum, the plain sum of all data bytes, as the two bytes BitConverter
    ''' produces, low byte first on little-endian hosts.
    ''' </summary>
    Public Function Lufft_Encoder(ByVal Data() As Byte) As Byte()
        Dim Command_tmp As New List(Of Byte)
        For Each b As Byte In Data
            Command_tmp.Add(b)
        Next
        Dim crc As UInt16 = 0
        For Each b As Byte In Command_tmp
            crc = crc + b
        Next
        Command_tmp.AddRange(BitConverter.GetBytes(crc))
        Return (Command_tmp.ToArray())

    End Function
    ''' <summary>
    ''' Sends the fixed two-byte request "&amp;S". Since &amp;H26 + &amp;H53 = &amp;H79, the frame
    ''' is &amp;H26 &amp;H53 &amp;H79 &amp;H00.
    ''' </summary>
    Public Function Lufft_Encoder() As Byte()
        Dim Command_tmp As New List(Of Byte)

        Command_tmp.Add(Convert.ToByte(&H26))
        Command_tmp.Add(Convert.ToByte(&H53))

        Dim crc As UInt16 = 0
        For Each b As Byte In Command_tmp
            crc = crc + b
        Next
        Command_tmp.AddRange(BitConverter.GetBytes(crc))
        Return (Command_tmp.ToArray())

    End Function

    ''' <summary>
    ''' The request is "?E" followed by the four BitConverter bytes of LoggerID, then the
    ''' Lufft_Encoder checksum. CommandType 1 tags this exchange.
    ''' </summary>
    Public Function ReadConfiguration(ByVal LoggerID As Integer) As String
        Dim strDump As String = ""
        Dim Data_Command As Byte()
        Dim Command_tmp As New List(Of Byte)

        Command_tmp.Add(Asc("?"))
        Command_tmp.Add(Asc("E"))
        Command_tmp.AddRange(BitConverter.GetBytes(LoggerID))
        ' The flags and LastIndex are reset before the timer starts, so a reply or timeout left
        ' from an earlier exchange cannot end this wait at once.
        Buff_Ready = False
        Waiting_timeout = False
        LastIndex = 0
        CommandType = 1
        tmrWaitingTimeout.Interval = (10000)
        tmrWaitingTimeout.Enabled = True

        Data_Command = Lufft_Encoder(Command_tmp.ToArray)

        WriteLogs("[Read Configuration]")
        WriteLogs("ID:  " & LoggerID.ToString)
        Thread.Sleep(200)

        ' A single "+" goes out 200 ms after the timer starts and before the frame. Among the
        ' requests here, only this one sends it.
        SPort.Write("+")
        SPort.Write(Data_Command, 0, Data_Command.Count)

        ' Nothing in this method sets either flag, so the loop ends only when they change while
        ' DoEvents processes pending events. The UI keeps running, but the call does not return
        ' until then.
        While Not (Waiting_timeout Or Buff_Ready)
            Application.DoEvents()
        End While




        Return strDump
    End Function


    ''' <summary>
    ''' Returns 0 when every module has been polled and 1 on any exception. FromDate is only stored
    ''' in Read_LogDate, and the request frames carry just the channel digit and the module ID.
    ''' </summary>
    Public Function Read_Logs(ByVal FromDate As Date) As Byte

        ' Sampling is paused and Bus_Busy is taken before any traffic. The Finally block restores
        ' both, re-enabling sampling only when m_auto_sample is set.
        SamplingTimer.Enabled = False
        While Bus_Busy
            Application.DoEvents()
        End While
        Bus_Busy = True
        Dim Data_Command As Byte()
        Dim Command_tmp As List(Of Byte)
        Try

            Read_LogDate = FromDate

            WriteLogs("Read_LogDate_1:" & Read_LogDate)
            For Each m As clsModule_Details In Lufft_Module_List
                ' Channels 1 and 2 map to Channels items 0 and 1. A channel with an empty name is
                ' skipped, and no request goes out for it.
                For Ch_index As Integer = 1 To 2
                    If m.Channels.Item(Ch_index - 1).Channel_Name.Length > 0 Then
                        Dim ID As Integer = m.ID
                        Buff_Ready = False
                        Waiting_timeout = False
                        LastIndex = 0

                        tmrWaitingTimeout.Interval = (10000)
                        tmrWaitingTimeout.Enabled = True

                        CommandType = 4
                        Command_tmp = New List(Of Byte)
                        Command_tmp.Add(Asc("?"))
                        ' Adding Asc("0") turns the channel number into its ASCII digit, so
                        ' channel 2 sends 50, which is "2".
                        Command_tmp.Add(Ch_index + Asc("0"))
                        Command_tmp.AddRange(BitConverter.GetBytes(ID))
                        Data_Command = Lufft_Encoder(Command_tmp.ToArray)

                        SPort.Write(Data_Command, 0, Data_Command.Count)
                        While Not (Waiting_timeout Or Buff_Ready)
                            Application.DoEvents()
                        End While
                        ' On timeout the channel's log is left as it was. On success the first
                        ' LastIndex bytes of TempRecive become its samples.
                        If Buff_Ready Then
                            Dim SamplesLst As New List(Of Byte)
                            WriteLogs("LastIndex:" & LastIndex.ToString)
                            For i As Integer = 0 To LastIndex - 1

                                SamplesLst.Add(TempRecive(i))
                            Next
                            m.Channels(Ch_index - 1).Set_Log(SamplesLst)
                        End If


                        ' The timer is stopped and 200 ms pass before the next request.
                        tmrWaitingTimeout.Enabled = False
                        Thread.Sleep(200)
                    End If
                Next

            Next
            Return 0
        Catch ex As Exception
            Return 1
        Finally
            If m_auto_sample Then
                SamplingTimer.Enabled = True
            End If

            Bus_Busy = False
        End Try
    End Function

    ''' <summary>
    ''' Clears Channels 0 and 1 of each module, the two channels Read_Logs fills.
    ''' </summary>
    Public Sub Clear_Logs()
        For Each m As clsModule_Details In Lufft_Module_List
            m.Channels(0).Clear_Logs()
            m.Channels(1).Clear_Logs()
        Next
    End Sub
    ''' <summary>
    ''' Returns 0 after all modules are polled and 1 on any exception. The timeout timer is started
    ''' once before the loop, while the flags are reset for each module.
    ''' </summary>
    Public Function Get_Live_Values() As Byte
        Try

            tmrWaitingTimeout.Interval = (10000)
            tmrWaitingTimeout.Enabled = True
            Dim Data_Command As Byte()
            Dim Command_tmp As New List(Of Byte)
            For Each M As clsModule_Details In Lufft_Module_List

                Dim ID As Integer = M.ID
                Buff_Ready = False
                Waiting_timeout = False
                LastIndex = 0

                CommandType = 3
                Command_tmp = New List(Of Byte)
                Command_tmp.Add(Asc("?"))
                Command_tmp.Add(Asc("N"))
                Command_tmp.AddRange(BitConverter.GetBytes(ID))
                Data_Command = Lufft_Encoder(Command_tmp.ToArray)
                ' Channels_Active is a bit mask: 1 when channel 0 is named and 2 when channel 1 is
                ' named. Both named gives 3, and neither gives 0.
                Channels_Active = 0
                If M.Channels(0).Channel_Name.Trim.Length > 0 Then
                    Channels_Active += 1
                End If
                If M.Channels(1).Channel_Name.Trim.Length > 0 Then
                    Channels_Active += 2
                End If
                SPort.Write(Data_Command, 0, Data_Command.Count)
                While Not (Waiting_timeout Or Buff_Ready)
                    Application.DoEvents()
                End While

                If Buff_Ready Then
                    For Each ch As clsChannel_Details In M.Channels
                        WriteLogs("Fill> Channel Name:" & ch.Channel_Name & " Index:" & ch.Index)
                        If ch.Active Then
                            ' Index 0 reads reply bytes 7 and 8, and Index 1 reads bytes 9 and 10.
                            ' Each pair is read as a UInt16 through BitConverter, low byte first
                            ' on little-endian hosts.
                            Select Case ch.Index
                                Case 0
                                    Dim sendls As New List(Of Byte)
                                    sendls.Add(TempRecive(7))
                                    sendls.Add(TempRecive(8))
                                    ' The raw value is scaled linearly over 65520 steps from Min
                                    ' to Max. Example: raw 32760 with Min -40 and Max 60 gives
                                    ' 32760*100/65520 - 40 = 10.
                                    ch.Channel_Value = CType(BitConverter.ToUInt16(sendls.ToArray, 0) * (ch.Max - ch.Min) / (65536 - 16) + ch.Min, Single)
                                    WriteLogs("Fill> Channel Value:" & ch.Channel_Value.ToString)
                                Case 1
                                    Dim sendls As New List(Of Byte)
                                    Dim sendls0 As New List(Of Byte)
                                    sendls0.Add(TempRecive(9))
                                    sendls0.Add(TempRecive(10))
                                    ch.Channel_Value = CType(BitConverter.ToUInt16(sendls0.ToArray, 0) * (ch.Max - ch.Min) / (65536 - 16) + ch.Min, Single)
                                    WriteLogs("Fill> Channel Value:" & ch.Channel_Value.ToString)
                                Case Else
                                    'Andar Ghabe max ababat nadarad
                                    ch.Channel_Value = 99999.0
                            End Select
                        End If
                    Next
                End If
            Next

            Return 0
        Catch ex As Exception
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 when a reply arrives, 2 on timeout and 1 on an exception.
    ''' </summary>
    Public Function Time_Sync(ByVal SelectedDate As Date) As Byte
        Try
            Dim Data_Command As Byte()
            Dim Command_tmp As New List(Of Byte)

            Command_tmp.Add(Asc("&"))
            Command_tmp.Add(Asc("T"))
            ' Each two-digit field string is implicitly converted to its numeric value, not to its
            ' characters. For example, 13:45:09 sends the hour, minute and second as the bytes 13,
            ' 45 and 9.
            Command_tmp.Add(SelectedDate.ToString("yy"))
            Command_tmp.Add(SelectedDate.ToString("MM"))
            Command_tmp.Add(SelectedDate.ToString("dd"))
            Command_tmp.Add(SelectedDate.ToString("HH"))
            Command_tmp.Add(SelectedDate.ToString("mm"))
            Command_tmp.Add(SelectedDate.ToString("ss"))
            Buff_Ready = False
            Waiting_timeout = False
            LastIndex = 0

            tmrWaitingTimeout.Interval = (10000)
            CommandType = 2
            tmrWaitingTimeout.Enabled = True

            Data_Command = Lufft_Encoder(Command_tmp.ToArray)

            SPort.Write(Data_Command, 0, Data_Command.Count)
            While Not (Waiting_timeout Or Buff_Ready)
                Application.DoEvents()
            End While
            If Buff_Ready Then
                Return 0

            End If

            Return 2
        Catch ex As Exception
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Adds to Sensors without clearing it, so existing entries and repeated calls accumulate. The
    ''' return value is the list's total count, or -1 on an exception. Only names containing the
    ''' current yyyy-MM plus a known suffix count. A .HIS file adds T_Sea, a .HIW file adds T_AV and
    ''' H_AV, and a GPS.TXT file adds Latitude and Longitude, again for each matching file.
    ''' </summary>
    Public Function ParamDetector(ByVal DatawellPath As String, ByRef Sensors As List(Of SEN)) As Long
        Try
            Dim Files As String() = Directory.GetFiles(DatawellPath)
            Dim sen1 As SEN
            For i As Integer = 0 To Files.Count - 1
                If Files(i).ToUpper.Contains(Now.ToString("yyyy-MM") & ".HIS") Then
                    sen1 = New SEN
                    sen1.Sensor_Name = "T_Sea"
                    Sensors.Add(sen1)
                ElseIf Files(i).ToUpper.Contains(Now.ToString("yyyy-MM") & ".HIW") Then
                    sen1 = New SEN
                    sen1.Sensor_Name = "T_AV"
                    Sensors.Add(sen1)
                    sen1 = New SEN
                    sen1.Sensor_Name = "H_AV"
                    Sensors.Add(sen1)
                ElseIf Files(i).ToUpper.Contains(Now.ToString("yyyy-MM") & " GPS.TXT") Then
                    sen1 = New SEN
                    sen1.Sensor_Name = "Latitude"
                    Sensors.Add(sen1)
                    sen1 = New SEN
                    sen1.Sensor_Name = "Longitude"
                    Sensors.Add(sen1)
                End If
            Next
        Catch ex As Exception
            Return -1
        End Try
        Return Sensors.Count
    End Function
    ''' <summary>
    ''' Returns the sensor count, or -700 when the header's name block is empty or not a multiple of
    ''' 12 characters. Any exception is logged and returns -1.
    ''' </summary>
    Public Function OCEANOR_ParamDetector(ByVal OceanorPath As String, ByRef Sensors As List(Of SEN)) As Long
        Dim strData As String = ""
        Try
            ' Clearing first means the result reflects only the file read in this call.
            Sensors.Clear()
        Catch ex As Exception

        End Try

        Try

            Dim Files As String() = Directory.GetFiles(OceanorPath)
            For i As Long = 0 To Files.Count - 1
                ' The twelve ? wildcards require exactly twelve characters between "OCEANOR-" and
                ' ".TXT". Because of the Exit For below, only the first matching file is parsed.
                If Files(i).ToUpper Like "*OCEANOR-????????????.TXT" Then
                    Dim sr As New StreamReader(Files(i))
                    strData = sr.ReadToEnd
                    sr.Close()
                    Dim Layers() As String = {""}
                    ' The file needs CRLF line breaks and at least six lines. The sixth line, from
                    ' character 20 on, holds fixed 12-character name columns, and a shorter file
                    ' or line throws and returns -1.
                    Layers = Split(strData, vbCrLf)
                    Dim t3 As String = Layers(5).Substring(20)
                    ' Example: 36 characters after position 20 give three trimmed names. With the
                    ' two position names added below, the method returns 5.
                    If t3.Length Mod 12 = 0 And t3.Length > 0 Then
                        For ii As Long = 0 To t3.Length - 1 Step 12
                            Dim Sen As New SEN
                            Sen.Sensor_Name = Trim(t3.Substring(ii, 12))
                            Sensors.Add(Sen)
                        Next
                    Else
                        Return -700
                    End If

                    Exit For

                End If
            Next

            ' LATITUDE and LONGITUDE are appended only when at least one name was read, so a
            ' folder with no matching file returns 0.
            If Sensors.Count > 0 Then
                Dim sen1 As New SEN
                sen1.Sensor_Name = "LATITUDE"
                Sensors.Add(sen1)
                sen1 = New SEN
                sen1.Sensor_Name = "LONGITUDE"
                Sensors.Add(sen1)
            End If

        Catch ex As Exception
            WriteLogs("OCEANOR_ParamDetector:" & ex.Message)
            Return -1
        End Try

        Return Sensors.Count
    End Function

End Class
