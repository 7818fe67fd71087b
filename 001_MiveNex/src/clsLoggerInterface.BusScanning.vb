' Discovers the data loggers and channels behind the configured protocol and reports them through
' events. Scan_BUS picks a branch by m_ProtocolID. Each branch waits for Bus_Busy to clear, claims
' it and clears dataloggers, then either sends commands over SPort or reads a folder named in the
' configuration, building LOGGER objects whose Sensors hold one SEN per channel. Serial exchanges
' share one handshake: reset res_buffer, Buff_Ready and Waiting_timeout, arm tmrWaitingTimeout,
' write the command, then pump messages until a reply or a timeout. Most branches end by comparing
' Logger_Count with m_mod_count and raise Primary_Initilization_Terminated or
' Primary_Initilization_Error.
Option Compare Text
Imports System.Threading
Imports System.IO.Ports
Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Runs on the calling thread and returns only when the chosen branch has finished its whole
    ''' exchange, but it keeps the message loop alive with Application.DoEvents while it waits. That
    ''' is why every branch first spins on Bus_Busy: a second call made during a pumped wait stays
    ''' in that spin until the first scan releases the flag. A protocol ID with no matching Case
    ''' does nothing and raises no event.
    ''' </summary>
    Public Sub Scan_BUS()
        Dim myLogger As LOGGER
        Dim mysensor As SEN
        Dim i As Integer
        Dim c As Integer
        Dim isfound As Byte
        ' Error code handed to Primary_Initilization_Error. It starts at 0 and only failure paths
        ' set it, so a count mismatch where no step failed raises the error event with 0.
        Dim intRes As Long
        isfound = &H0
        Dim strSpil() As String
        Dim strDeviceInfo As String = ""
        ' Row index used by the protocol 4 branch. It marks the first reply line longer than 20
        ' characters and stays 0 when no line qualifies, so parsing then falls back to the first
        ' line.
        Dim bend As Long = 0
        Dim detectResult As Long = 0
        Dim strHeader As String = ""
        WriteLogs("===========Scan Bus============")
        ' Each Case is a self-contained scan for one protocol ID. A branch does not fall through
        ' to another one, and it shares only the class fields it touches.
        Select Case m_ProtocolID
            Case 45
                ' Waits for any other serial operation to finish. DoEvents lets pending messages,
                ' timer ticks and receive processing run, so the flag can be cleared by other code
                ' while this loop is spinning.
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                ' Claims the bus before any write, so other callers that check Bus_Busy stay out
                ' until the flag is cleared near the end of the branch.
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                ' The flags and res_buffer are cleared before the write. This keeps a reply or
                ' timeout left over from an earlier command from ending the wait below at once.
                Waiting_timeout = False
                Buff_Ready = False
                ' The timeout is 3 s. The timer is enabled before the command is sent, so the
                ' deadline covers the whole round trip.
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write("0R0" & vbCrLf)
                ' Leaves the loop on whichever comes first: Buff_Ready for a complete reply, or
                ' Waiting_timeout once the timer has fired.
                Do While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                Loop
                ' Stops the timer straight away, so a tick that arrives late cannot set
                ' Waiting_timeout during a later exchange.
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        myLogger.Logger_Vendor = "VAISALA"
                        myLogger.Logger_Model = "WXT520"
                        myLogger.HW_VER = "-"
                        myLogger.SW_VER = "-"
                        WriteLogs("res_buffer:[" & res_buffer & "]")
                        ' The reply is split on commas and field 0 is skipped. Each later field is
                        ' read as name=value, and the text before "=" becomes the channel name.
                        ' For example, "X,A=1,B=2" gives channels A and B with Logger_ChannelNo 2.
                        strSpil = Split(res_buffer, ",", -1, CompareMethod.Binary)
                        ' A reply with only one field adds the logger to nothing, yet Logger_Count
                        ' is still set to 1 below. With m_mod_count at 1, this branch therefore
                        ' raises Terminated with an empty dataloggers list.
                        If strSpil.Count > 1 Then
                            Try
                                myLogger.Logger_ChannelNo = strSpil.Count - 1
                                For i = 1 To strSpil.Count - 1
                                    mysensor = New SEN
                                    Dim xxi() As String = Split(strSpil(i), "=")
                                    mysensor.Sensor_Name = xxi(0)
                                    WriteLogs("Chan Name:" & mysensor.Sensor_Name)
                                    myLogger.Sensors.Add(mysensor)
                                Next
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    Logger_Count = 0
                    intRes = 2
                End If
                Bus_Busy = False
                ' Success is judged only by the logger count matching m_mod_count. The number of
                ' channels found plays no part in choosing which event is raised.
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 71
                'Datawell Bouy
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                Dim intprm As New List(Of SEN)
                ' The buoy folder path comes from the configuration item BUOY-DATAFOLDER.
                ' ParamDetector returns a status in detectResult and fills intprm with the
                ' parameters it finds. Only their Sensor_Name values are copied into fresh SEN
                ' objects below.
                detectResult = ParamDetector(CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER"), intprm)
                WriteLogs(("lngRes:" & detectResult) & " BUOY-DATAFOLDER:" & CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER"))
                'Scan finished
                If detectResult >= 0 Then
                    Try
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        Try
                            myLogger.Logger_Vendor = "Datawell"
                        Catch ex As Exception
                            myLogger.Logger_Vendor = "-"
                        End Try
                        Try
                            myLogger.Logger_Model = "-"
                        Catch ex As Exception
                            myLogger.Logger_Model = "-"
                        End Try
                        myLogger.HW_VER = "-"
                        Try
                            myLogger.SW_VER = "?????"
                        Catch ex As Exception
                            myLogger.SW_VER = "-"
                        End Try
                        ' Only a positive result copies the parameter names into the logger and
                        ' adds it to dataloggers. Logger_ChannelNo is set from intprm.Count after
                        ' the copy.
                        If (detectResult > 0) Then
                            WriteLogs("===========Scan=============")
                            Try
                                For i = 0 To (intprm.Count - 1)
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = intprm(i).Sensor_Name
                                    WriteLogs("[" & i.ToString & "]:" & mysensor.Sensor_Name)
                                    myLogger.Sensors.Add(mysensor)
                                Next i
                                myLogger.Logger_ChannelNo = intprm.Count
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    intRes = 2
                    Logger_Count = 0
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 73
                'Oceanor Buoy
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                Dim intprm As New List(Of SEN)
                ' Works like the protocol 71 branch, but it uses OCEANOR_ParamDetector and demands
                ' a positive result. A result of 0 therefore ends with error code 2.
                detectResult = OCEANOR_ParamDetector(CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER"), intprm)
                WriteLogs(("lngRes:" & detectResult) & " BUOY-DATAFOLDER:" & CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER"))
                'Scan finished
                If detectResult > 0 Then
                    Try
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        Try
                            myLogger.Logger_Vendor = "OCEANOR"
                        Catch ex As Exception
                            myLogger.Logger_Vendor = "-"
                        End Try
                        Try
                            myLogger.Logger_Model = "-"
                        Catch ex As Exception
                            myLogger.Logger_Model = "-"
                        End Try
                        myLogger.HW_VER = "-"
                        Try
                            myLogger.SW_VER = "?????"
                        Catch ex As Exception
                            myLogger.SW_VER = "-"
                        End Try
                        ' This test is always true: the outer test already required detectResult
                        ' > 0, so the Else branch never runs.
                        If (detectResult > 0) Then
                            WriteLogs("===========Scan=============")
                            Try
                                For i = 0 To (intprm.Count - 1)
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = intprm(i).Sensor_Name
                                    WriteLogs("[" & i.ToString & "]:" & mysensor.Sensor_Name)
                                    myLogger.Sensors.Add(mysensor)
                                Next i
                                myLogger.Logger_ChannelNo = intprm.Count
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    intRes = 2
                    Logger_Count = 0
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
                'Vaisala DXS
            Case 44
                'Scan by DXS Protocol
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Visala_Rec_Status = 0
                Waiting_timeout = False
                Buff_Ready = False
                ' This device gets a 15 s timeout for opening the session, compared with 3 s for
                ' the simpler serial devices.
                tmrWaitingTimeout.Interval = 15000
                tmrWaitingTimeout.Enabled = True
                SPort.Write("open 1" & vbCrLf)
                Do While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                Loop
                tmrWaitingTimeout.Enabled = False
                ' The reply must also contain the expected banner text. A reply that arrives
                ' without it is treated the same as no reply: error code 3.
                If Buff_Ready And res_buffer.Contains("DXS OPENED FOR OPERATOR COMMANDS") Then
                    WriteLogs("===================open============================")
                    WriteLogs(res_buffer)
                    WriteLogs("===================================================")
                    ' A 500 ms pause follows the open banner, before the next command resets the
                    ' receive state.
                    delay_ms(500)
                    myLogger = New LOGGER
                    Try
                        strDeviceInfo = ""
                        Dim lngRes As Long = 0
                        Dim intCount As Long = 0
                        Try
                            lngRes = 1
                            myLogger.Logger_ID = "01"
                            myLogger.Logger_Protocol = m_ProtocolID
                            myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                            myLogger.Logger_SN = "-"
                            WriteLogs("S/N:" & myLogger.Logger_SN)
                            myLogger.Logger_Vendor = "Vaisala"
                            myLogger.Logger_Model = "DXS"
                            WriteLogs("Model:" & myLogger.Logger_Model)
                            myLogger.HW_VER = "-"
                            WriteLogs("HW_VER:" & myLogger.HW_VER)
                            myLogger.SW_VER = "-"
                            WriteLogs("SW_VER:" & myLogger.SW_VER)
                        Catch ex As Exception
                            WriteLogs("Error 779:" & ex.Message & " Error Line:" & lngRes.ToString)
                        End Try
                        WriteLogs("Send:MES")
                        delay_ms(500)
                        Visala_Rec_Status = 0
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 15000
                        tmrWaitingTimeout.Enabled = True
                        ' MES asks for the current measurement list. It uses the same handshake
                        ' and the same 15 s limit as the open command.
                        SPort.Write("MES" & vbCrLf)
                        Do While Not Buff_Ready And Not Waiting_timeout
                            Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        Dim ch_count As Long = 0
                        If Buff_Ready Then
                            WriteLogs("===============Response Of MES=====================")
                            Dim tempstr As String = ""
                            Dim strlst As String = ""
                            ' Lines that echo MES, contain a ">" prompt, or are empty are dropped.
                            ' The rest are joined with a trailing comma each, so every measurement
                            ' line becomes one comma-separated item.
                            strSpil = Split(res_buffer, vbCrLf)
                            For i = 0 To strSpil.Count - 1
                                If Not strSpil(i).Contains("MES") And Not strSpil(i).Contains(">") And strSpil(i) <> "" Then
                                    tempstr &= strSpil(i) & ","
                                End If
                            Next
                            WriteLogs(tempstr)
                            strSpil = Split(tempstr, ",")
                            ' The last item after splitting is the empty string after the final
                            ' comma, so the loop stops at Count-2. Blank items are skipped and are
                            ' not counted in ch_count.
                            For i = 0 To strSpil.Count - 2
                                strlst = Trim(strSpil(i))
                                If Not strlst = "" Then
                                    ch_count += 1
                                    Dim instr() As String = Split(strlst, " ")
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = instr(0)
                                    ' The first token of an item is the channel name, and the
                                    ' first non-empty token after it is the value. For example,
                                    ' "TA   12.5" gives name TA and value 12.5. A token that CSng
                                    ' cannot convert is stored as 99999 instead.
                                    For k = 1 To instr.Count - 1
                                        If Not instr(k) = "" Then
                                            Try
                                                mysensor.Sensor_Value = CSng(instr(k))
                                            Catch ex As Exception
                                                mysensor.Sensor_Value = 99999
                                            End Try
                                            WriteLogs(mysensor.Sensor_Name & ":" & mysensor.Sensor_Value.ToString)
                                            Exit For
                                        End If
                                    Next
                                    myLogger.Sensors.Add(mysensor)
                                End If
                            Next
                            myLogger.Logger_ChannelNo = ch_count
                            dataloggers.Add(myLogger)
                            WriteLogs("===================================================")
                        Else
                            WriteLogs("Error 291")
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        WriteLogs("Error 292: " & ex.Message)
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    ' Error code 3 means the session never opened, either because no reply came or
                    ' because the banner text was missing.
                    Logger_Count = 0
                    WriteLogs("Error 294")
                    intRes = 3
                End If
                Bus_Busy = False
                ' A count mismatch here is logged and then raises the error event.
                If Logger_Count <> m_mod_count Then
                    WriteLogs("###")
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    ' These logs record the final logger count, plus the first logger's sensor
                    ' count next to its Logger_ChannelNo, so the two can be compared.
                    WriteLogs("dataloggers.Count:" & dataloggers.Count)
                    If dataloggers.Count > 0 Then WriteLogs("dataloggers.Sensor Count:" & dataloggers(0).Sensors.Count & " " & dataloggers(0).Logger_ChannelNo)
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 5
                'Looking for Modules over opus by Lufft Protocol
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                ' DataLoggreIDs and DalaLoggerTypes are filled in parallel by the first loop
                ' below, and Lufft_Module_List is built in the same order from them. All three are
                ' cleared together to keep their indexes aligned.
                DataLoggreIDs.Clear()
                DalaLoggerTypes.Clear()
                Lufft_Module_List.Clear()
                Try
                    ' A single "+" is written first, then the encoded scan request. CommandType 0
                    ' and LastIndex 0 are set before the request goes out, and the receive side
                    ' reads TempRecive and LastIndex once the reply is in.
                    SPort.Write("+")
                    Buff_Ready = False
                    Waiting_timeout = False
                    LastIndex = 0
                    tmrWaitingTimeout.Interval = 10000
                    tmrWaitingTimeout.Enabled = True
                    CommandType = 0
                    Dim temparr() As Byte = Lufft_Encoder()
                    SPort.Write(temparr, 0, temparr.Count)
                    Do While Not Waiting_timeout And Not Buff_Ready
                        Application.DoEvents()
                    Loop
                    ' A reply is only parsed when LastIndex is more than 10. The records are 7
                    ' bytes long and start at byte 5. For example, LastIndex 24 gives (24-10)\7 =
                    ' 2 modules.
                    If Buff_Ready AndAlso LastIndex - 10 > 0 Then
                        For m = 0 To ((LastIndex - 10) \ 7) - 1 Step 1
                            Dim tlist1 As New List(Of Byte)
                            tlist1.Add(TempRecive(5 + m * 7 + 2))
                            tlist1.Add(TempRecive(5 + m * 7 + 3))
                            ' Record m carries its module ID in bytes 5+7m+2 and 5+7m+3, combined
                            ' by BitConverter, which puts the first byte low on a little-endian
                            ' machine. Byte 5+7m+4 is the type code.
                            Dim tUShort = BitConverter.ToUInt16(tlist1.ToArray, 0)
                            DataLoggreIDs.Add(tUShort)
                            Dim tOpusType As String = ""
                            ' The type code becomes a display label that is later copied into each
                            ' module's OpusType. A code not listed here gives "Unknown".
                            Select Case TempRecive(5 + m * 7 + 4)
                                Case 1 : tOpusType = "OPUS 200"
                                Case 2 : tOpusType = "OPUS 200i"
                                Case 3 : tOpusType = "OPUS 300"
                                Case 4 : tOpusType = "OPUS 300i"
                                Case 5 : tOpusType = "OPUS 10 / OPUS 10 Compact"
                                Case 6 : tOpusType = "Central actor"
                                Case 7 : tOpusType = "Group actor"
                                Case 10 : tOpusType = "OPUS 208"
                                Case 20 : tOpusType = "Control module"
                                Case 30 : tOpusType = "CAN-Display"
                                Case 40 : tOpusType = "Opus10-4k"
                                Case Else : tOpusType = "Unknown"
                            End Select
                            DalaLoggerTypes.Add(tOpusType)
                        Next
                        'Red Module ID couzzed by Scan Command
                        For Each myUShort As Integer In DataLoggreIDs
                            ' Each ID is passed to ReadConfiguration, and TempRecive is read
                            ' immediately afterwards. The fixed offsets below therefore describe
                            ' whatever configuration reply that call leaves in the buffer for this
                            ' module.
                            Call ReadConfiguration(myUShort)
                            'Check all module's Parameters
                            Try
                                ' Bytes 12-13 are read as the module ID, byte 14 becomes Master
                                ' when nonzero, and byte 15 is a type code. The UInt16 fields
                                ' CurrentNo, MonthYear and ProjectNumber take the byte pairs
                                ' 16-17, 18-19 and 20-21.
                                Dim t1list As New List(Of Byte)
                                t1list.Add(TempRecive(12))
                                t1list.Add(TempRecive(13))
                                Dim lufftUshort = BitConverter.ToUInt16(t1list.ToArray, 0)
                                Lufft_Module_List.Add(New clsModule_Details)
                                ' t1b is the index of the entry just added. It also indexes
                                ' DalaLoggerTypes further down, which works because both lists
                                ' grow one entry per ID in the same order.
                                Dim t1b As Byte = Lufft_Module_List.Count - 1
                                Lufft_Module_List(t1b).ID = lufftUshort
                                Lufft_Module_List(t1b).Master = (TempRecive(14) <> 0)
                                Lufft_Module_List(t1b).OpusType = TempRecive(15)
                                t1list = New List(Of Byte)
                                t1list.Add(TempRecive(16))
                                t1list.Add(TempRecive(17))
                                Lufft_Module_List(t1b).CurrentNo = BitConverter.ToUInt16(t1list.ToArray, 0)
                                t1list = New List(Of Byte)
                                t1list.Add(TempRecive(18))
                                t1list.Add(TempRecive(19))
                                Lufft_Module_List(t1b).MonthYear = BitConverter.ToUInt16(t1list.ToArray, 0)
                                t1list = New List(Of Byte)
                                t1list.Add(TempRecive(20))
                                t1list.Add(TempRecive(21))
                                Lufft_Module_List(t1b).ProjectNumber = BitConverter.ToUInt16(t1list.ToArray, 0)
                                ' Bytes 22 to 28 each map to one single-byte field. Byte 28 is
                                ' converted to an Integer through its decimal text.
                                Lufft_Module_List(t1b).PartsList = TempRecive(22)
                                Lufft_Module_List(t1b).ElectricalDiagram = TempRecive(23)
                                Lufft_Module_List(t1b).HardwareVersion = TempRecive(24)
                                Lufft_Module_List(t1b).SoftwareVersion = TempRecive(25)
                                Lufft_Module_List(t1b).E2Version = TempRecive(26)
                                Lufft_Module_List(t1b).OperationMode = TempRecive(27)
                                Lufft_Module_List(t1b).CommunicationType = CInt(TempRecive(28).ToString)
                                'For Channels
                                t1list = New List(Of Byte)
                                Dim templist2 As New List(Of clsChannel_Details)
                                Dim channel As New clsChannel_Details
                                ' First channel layout: name in bytes 663-702 (40 characters, one
                                ' per byte via Chr), unit in 399-400, Min, Max and Offset as
                                ' Singles in 402-405, 406-409 and 410-413, and AVG as a UInt32 in
                                ' 440-443. Trim removes spaces but not Chr(0), so zero bytes are
                                ' removed before the active test.
                                For i = 663 To 702 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                Dim str1 As String = ""
                                For i = 0 To t1list.Count - 1 Step 1
                                    str1 &= Chr(t1list.Item(i))
                                Next
                                channel.Channel_Name = str1.Trim
                                t1list = New List(Of Byte)
                                For i = 402 To 405 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.Min = BitConverter.ToSingle(t1list.ToArray, 0)
                                t1list = New List(Of Byte)
                                For i = 406 To 409 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.Max = BitConverter.ToSingle(t1list.ToArray, 0)
                                t1list = New List(Of Byte)
                                For i = 410 To 413 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.Offset = BitConverter.ToSingle(t1list.ToArray, 0)
                                channel.Unit = Chr(TempRecive(399)) & Chr(TempRecive(400))
                                t1list = New List(Of Byte)
                                For i = 440 To 443 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.AVG = BitConverter.ToUInt32(t1list.ToArray, 0)
                                channel.Index = templist2.Count
                                ' Zero bytes are removed before the length test, so a name field
                                ' made only of spaces or zeros marks the channel inactive.
                                ' Inactive channels are later left out of the sensor list.
                                channel.Active = IIf(channel.Channel_Name.Replace(vbNullChar, "").Trim.Length > 0, True, False)
                                ' A Min of exactly 4 is stored as 0. The same rule is applied to
                                ' the second channel.
                                If channel.Min = 4 Then channel.Min = 0
                                templist2.Add(channel)
                                channel = New clsChannel_Details
                                ' The second channel uses another layout: name bytes 703-742, unit
                                ' bytes 516-517, Offset 529-532, Min 508-511, Max 525-528 and AVG
                                ' 559-562. Its Index is 1 because templist2 already holds the
                                ' first channel.
                                t1list = New List(Of Byte)
                                For i = 703 To 742 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                str1 = ""
                                For i = 0 To t1list.Count - 1 Step 1
                                    str1 &= Chr(t1list.Item(i))
                                Next
                                channel.Channel_Name = str1.Trim
                                t1list = New List(Of Byte)
                                For i = 529 To 532 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.Offset = BitConverter.ToSingle(t1list.ToArray, 0)
                                channel.Unit = Chr(TempRecive(516)) & Chr(TempRecive(517))
                                '508->511
                                t1list = New List(Of Byte)
                                For i = 508 To 511 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.Min = BitConverter.ToSingle(t1list.ToArray, 0)
                                '525->528
                                t1list = New List(Of Byte)
                                For i = 525 To 528 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.Max = BitConverter.ToSingle(t1list.ToArray, 0)

                                '559->562
                                t1list = New List(Of Byte)
                                For i = 559 To 562 Step 1
                                    t1list.Add(TempRecive(i))
                                Next
                                channel.AVG = BitConverter.ToUInt32(t1list.ToArray, 0)
                                channel.Index = templist2.Count
                                channel.Active = IIf(channel.Channel_Name.Replace(vbNullChar, "").Trim.Length > 0, True, False)
                                If channel.Min = 4 Then channel.Min = 0
                                templist2.Add(channel)
                                ' This overwrites the numeric type code from byte 15 with the
                                ' label decoded from the scan reply for the same position.
                                Lufft_Module_List(t1b).OpusType = DalaLoggerTypes(t1b)
                                Lufft_Module_List(t1b).Channels = templist2
                            Catch ex As Exception
                                ' A failure here leaves any partly filled module entry in the
                                ' list, and the loop goes on to the next ID. The failure sets
                                ' intRes to 1, but Logger_Count is recomputed from the list size
                                ' just below.
                                Logger_Count = 0
                                intRes = 1
                            End Try
                        Next
                        ' Logger_Count becomes the number of module entries. The check against
                        ' m_mod_count therefore counts modules whose configuration parse reached
                        ' the Add, even when a later field failed.
                        If Lufft_Module_List.Count > 0 Then
                            Logger_Count = Lufft_Module_List.Count
                            Bus_Busy = False
                            If Logger_Count <> m_mod_count Then
                                Bus_Busy = False
                                RaiseEvent Primary_Initilization_Error(intRes)
                            Else
                                ' isActive is declared outside the module loop. So a single
                                ' channel name containing "-" in any module makes the whole scan
                                ' raise error 800 instead of Terminated.
                                Dim isActive As Boolean = False
                                For Each myitemm As clsModule_Details In Lufft_Module_List
                                    myLogger = New LOGGER
                                    myLogger.Logger_ID = myitemm.ID
                                    myLogger.Logger_Protocol = m_ProtocolID
                                    myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                                    myLogger.Logger_SN = "-"
                                    Try
                                        myLogger.Logger_Vendor = "Lufft"
                                    Catch ex As Exception
                                        myLogger.Logger_Vendor = "-"
                                    End Try
                                    Try
                                        myLogger.Logger_Model = myitemm.OpusType
                                    Catch ex As Exception
                                        myLogger.Logger_Model = "-"
                                    End Try
                                    myLogger.HW_VER = myitemm.HardwareVersion
                                    Try
                                        myLogger.SW_VER = myitemm.SoftwareVersion
                                    Catch ex As Exception
                                        myLogger.SW_VER = "-"
                                    End Try
                                    WriteLogs("mylogger.Logger_ID:" & myLogger.Logger_ID)
                                    Try
                                        ' Only channels marked Active become SEN entries, and
                                        ' Logger_ChannelNo is then taken from Sensors.Count. For
                                        ' example, two channels with only the first named gives 1.
                                        For Each k As clsChannel_Details In myitemm.Channels
                                            If k.Channel_Name.Where(Function(ss) ss = "-").Count > 0 Then
                                                isActive = True
                                            End If
                                            WriteLogs(k.Channel_Name & " is " & k.Active)
                                            If k.Active Then
                                                mysensor = New SEN
                                                mysensor.Sensor_Name = k.Channel_Name
                                                WriteLogs("[" & k.Index.ToString & "]:" & mysensor.Sensor_Name)
                                                myLogger.Sensors.Add(mysensor)
                                            End If
                                        Next
                                        myLogger.Logger_ChannelNo = myLogger.Sensors.Count
                                    Catch ex As Exception
                                        myLogger.Logger_ChannelNo = 0
                                    End Try
                                    dataloggers.Add(myLogger)
                                Next
                                Bus_Busy = False
                                If Not isActive Then
                                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                                Else
                                    RaiseEvent Primary_Initilization_Error(800)
                                End If
                            End If
                        Else
                            ' This path and the two below set Logger_Count and intRes and raise
                            ' the error event when the scan fails.
                            Logger_Count = 0
                            intRes = 3
                            Bus_Busy = False
                            RaiseEvent Primary_Initilization_Error(intRes)
                        End If
                    Else
                        ' Error code 4 means no reply arrived or it was 10 bytes or shorter. Error
                        ' code 5 in the catch below covers any exception in the exchange or parse,
                        ' such as an index beyond TempRecive.
                        Logger_Count = 0
                        intRes = 4
                        Bus_Busy = False
                        RaiseEvent Primary_Initilization_Error(intRes)
                    End If
                Catch ex As Exception
                    Logger_Count = 0
                    intRes = 5
                    Bus_Busy = False
                    RaiseEvent Primary_Initilization_Error(intRes)
                Finally
                    ' Guarantees the bus is released on every path out of this branch, including
                    ' the exception path that raised error code 5.
                    Bus_Busy = False
                End Try
            Case 6
                'Xaria Profiler
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                ' The folder path comes from GDP_OBSV_PATH. After the call, strHeader is read as a
                ' comma-separated header line, and detectResult must be positive to continue.
                detectResult = Check_Gdp_Folder(CA.GetConfigItem(RegPath, "GDP_OBSV_PATH"), strHeader)
                WriteLogs(("lngRes:" & detectResult & " strHeader:" & strHeader) & " GDP_OBSV_PATH:" & CA.GetConfigItem(RegPath, "GDP_OBSV_PATH"))
                If detectResult > 0 Then
                    Try
                        WriteLogs("Channels Header:" & strHeader)
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        Try
                            myLogger.Logger_Vendor = "Degreane"
                        Catch ex As Exception
                            myLogger.Logger_Vendor = "-"
                        End Try
                        Try
                            myLogger.Logger_Model = "Xaria"
                        Catch ex As Exception
                            myLogger.Logger_Model = "-"
                        End Try
                        myLogger.HW_VER = "-"
                        Try
                            myLogger.SW_VER = "?????"
                        Catch ex As Exception
                            myLogger.SW_VER = "-"
                        End Try
                        ' A header of 0 or 1 characters gives a logger with 0 channels that never
                        ' reaches dataloggers, although Logger_Count is still set to 1.
                        If strHeader.Length > 1 Then
                            WriteLogs("===========Scan=============")
                            Try
                                ' Field 0 of the header is skipped and each later field becomes a
                                ' channel. For example, "Time,T,RH" gives channels T and RH with
                                ' Logger_ChannelNo 2.
                                strSpil = Split(strHeader, ",", -1, CompareMethod.Binary)
                                For i = 1 To strSpil.Count - 1
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = strSpil(i)
                                    WriteLogs("[" & i.ToString & "]:" & mysensor.Sensor_Name)
                                    myLogger.Sensors.Add(mysensor)
                                Next i
                                myLogger.Logger_ChannelNo = strSpil.Count - 1
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    intRes = 2
                    Logger_Count = 0
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 4
                'Vaisala
                Dim strTemp As String = ""
                Try
                    ' The configuration value is expected as "command:name1;name2;...". The part
                    ' before the colon is the report command, and the names after it label the
                    ' value channels. If there is no colon, strSpil(1) throws after the command
                    ' was already set, and the catch replaces it with the default.
                    strTemp = CA.GetConfigItem(RegPath, "VAISALA-TCOnline-GUIDE")
                    strSpil = Split(strTemp, ":")
                    strPartoCommand = strSpil(0)
                    VChannels = Split(strSpil(1), ";")
                Catch ex As Exception
                    strPartoCommand = "lordabex"
                    WriteLogs("Error 609:" & ex.Message)
                End Try
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Visala_Rec_Status = 0
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                ' The session is opened with a 3 s limit. The reply must contain the
                ' service-connection banner, or the branch ends with error code 3.
                SPort.Write("open" & vbCrLf)
                Do While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                Loop
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready And res_buffer.Contains("Service connection opened") Then
                    WriteLogs("===================open============================")
                    WriteLogs(res_buffer)
                    WriteLogs("===================================================")
                    delay_ms(500)
                    res_buffer = ""
                    Visala_Rec_Status = 0
                    Waiting_timeout = False
                    Buff_Ready = False
                    ' sysinfo gets 7 s. Its reply is parsed by line positions counted from the
                    ' first line that contains "Serial".
                    tmrWaitingTimeout.Interval = 7000
                    tmrWaitingTimeout.Enabled = True
                    SPort.Write("sysinfo" & vbCrLf)
                    Do While Not Buff_Ready And Not Waiting_timeout
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready Then
                        Try
                            strDeviceInfo = ""
                            Dim lngRes As Long = 0
                            Dim intCount As Long = 0
                            Try
                                WriteLogs("===================sysinfo=========================")
                                WriteLogs(res_buffer)
                                WriteLogs("===================================================")
                                strSpil = Split(res_buffer, vbCrLf, -1, CompareMethod.Binary)
                                ' Scans forward line by line. If no line contains "Serial", the
                                ' index runs past the array and the catch below logs the
                                ' exception.
                                While Not Trim(strSpil(intCount)).Contains("Serial")
                                    intCount += 1
                                End While
                                ' lngRes records how far the parse got, and it is printed in the
                                ' Error 779 log line. For example, a value of 4 means the model
                                ' line at offset 11 could not be split or read.
                                lngRes = 1
                                Dim strb() As String = Split(strSpil(intCount + 0), ":", -1, CompareMethod.Binary)
                                lngRes = 2
                                myLogger = New LOGGER
                                myLogger.Logger_ID = "01"
                                myLogger.Logger_Protocol = m_ProtocolID
                                myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                                ' Each identity line is split at ":" and the trimmed text after it
                                ' is kept. Offset 0 gives the serial number, 11 the model, 1 the
                                ' hardware version and 2 the software version.
                                myLogger.Logger_SN = Trim(strb(1))
                                lngRes = 3
                                WriteLogs("S/N:" & myLogger.Logger_SN)
                                myLogger.Logger_Vendor = "Vaisala"
                                strb = Split(strSpil(intCount + 11), ":", -1, CompareMethod.Binary)
                                lngRes = 4
                                myLogger.Logger_Model = Trim(strb(1))
                                WriteLogs("Model:" & myLogger.Logger_Model)
                                lngRes = 5
                                strb = Split(strSpil(intCount + 1), ":", -1, CompareMethod.Binary)
                                myLogger.HW_VER = Trim(strb(1))
                                lngRes = 6
                                WriteLogs("HW_VER:" & myLogger.HW_VER)
                                strb = Split(strSpil(intCount + 2), ":", -1, CompareMethod.Binary)
                                lngRes = 7
                                ' "Checksum" is removed from the software version line, so only
                                ' the version text remains after Trim.
                                myLogger.SW_VER = Trim(strb(1).Replace("Checksum", ""))
                                WriteLogs("SW_VER:" & myLogger.SW_VER)
                                lngRes = 8
                            Catch ex As Exception
                                WriteLogs("Error 779:" & ex.Message & " Error Line:" & lngRes.ToString)
                            End Try
                            WriteLogs("Send:rep " & strPartoCommand)
                            delay_ms(500)
                            Visala_Rec_Status = 0
                            res_buffer = ""
                            Waiting_timeout = False
                            Buff_Ready = False
                            tmrWaitingTimeout.Interval = 4000
                            tmrWaitingTimeout.Enabled = True
                            ' The report command gets 4 s. Its reply holds one long data line,
                            ' which the two branches below parse differently.
                            SPort.Write("rep " & strPartoCommand & vbCrLf)
                            Do While Not Buff_Ready And Not Waiting_timeout
                                Application.DoEvents()
                            Loop
                            tmrWaitingTimeout.Enabled = False
                            Dim ch_count As Long = 0
                            If Buff_Ready Then
                                WriteLogs("Response of rep " & strPartoCommand)
                                WriteLogs("===================TCOnline========================")
                                WriteLogs(res_buffer)
                                WriteLogs("===================================================")
                                ' Because of Option Compare Text, this equality check ignores
                                ' case, so a configured command that differs from the default only
                                ' in case still takes the default parsing path.
                                If strPartoCommand = "lordabex" Then
                                    Try
                                        WriteLogs("Analizing Channel List by rep lordabex... ")
                                        strSpil = Split(res_buffer, vbCrLf, -1, CompareMethod.Binary)
                                        ' The data row is taken to be the first line longer than
                                        ' 20 characters after trimming. If none is that long, bend
                                        ' stays 0 and the first line is used.
                                        For i = 0 To strSpil.Length - 1
                                            If Trim(strSpil(i)).Count > 20 Then
                                                bend = i
                                                Exit For
                                            End If
                                        Next
                                        Dim strb() As String = Split(strSpil(bend), ";", -1, CompareMethod.Binary)
                                        ' The row is split on ";" into name:value parts. Three of
                                        ' them are expected to be the S, D and T parts skipped
                                        ' below. For example, "S:1;D:2;T:3;TA:5;RH:6" gives
                                        ' Logger_ChannelNo 2 with channels TA and RH.
                                        myLogger.Logger_ChannelNo = (strb.Count - 3)
                                        For i = 0 To strb.Count - 1 Step 1
                                            Dim x() As String = Split(strb(i), ":", -1, CompareMethod.Binary)
                                            If Not x(0) = "S" And Not x(0) = "D" And Not x(0) = "T" Then
                                                mysensor.Sensor_Name = Trim(x(0))
                                                ' VChannels is grown by one slot for each channel
                                                ' name and overwritten with the names from this
                                                ' reply, starting at index c, which begins at 0.
                                                ReDim Preserve VChannels(c)
                                                VChannels(c) = Trim(x(0))
                                                c += 1
                                                WriteLogs(mysensor.Sensor_Name)
                                                myLogger.Sensors.Add(mysensor)
                                            End If
                                            mysensor = New SEN
                                        Next i
                                        dataloggers.Add(myLogger)
                                    Catch ex As Exception
                                        WriteLogs("Error 290: " & ex.Message)
                                        myLogger.Logger_ChannelNo = 0
                                    End Try
                                Else
                                    Try
                                        WriteLogs("Analizing Channel List by rep " & strPartoCommand & "... ")
                                        strSpil = Split(res_buffer, vbCrLf, -1, CompareMethod.Binary)
                                        WriteLogs("Row Count:" & strSpil.Count)
                                        For i = 0 To strSpil.Count - 1
                                            If Trim(strSpil(i)).Length > 20 Then
                                                bend = i
                                                Exit For
                                            End If
                                        Next
                                        strDeviceInfo = Trim(strSpil(bend))
                                        ' Runs of spaces are collapsed into ";" starting with the
                                        ' longest run. Replacing single spaces first would turn
                                        ' every run into several separators. For example, "12.5
                                        ' 80  3" becomes "12.5;80;3". A run of 7 spaces still
                                        ' leaves ";;".
                                        strDeviceInfo = strDeviceInfo.Replace("      ", ";")
                                        strDeviceInfo = strDeviceInfo.Replace("     ", ";")
                                        strDeviceInfo = strDeviceInfo.Replace("    ", ";")
                                        strDeviceInfo = strDeviceInfo.Replace("   ", ";")
                                        strDeviceInfo = strDeviceInfo.Replace("  ", ";")
                                        strDeviceInfo = strDeviceInfo.Replace(" ", ";")
                                        WriteLogs("Visala Scan Online Response:" & strDeviceInfo)
                                        strSpil = Split(strDeviceInfo, ";", -1, CompareMethod.Binary)
                                        WriteLogs("mylogger.Logger_ChannelNo=" & (strSpil.Count - 2))
                                        ' The last two fields are not turned into channels. So
                                        ' four fields give Logger_ChannelNo 2, with values taken
                                        ' from fields 0 and 1.
                                        myLogger.Logger_ChannelNo = strSpil.Count - 2
                                        For i = 0 To strSpil.Count - 3 Step 1
                                            mysensor = New SEN
                                            ' Channel names come from VChannels by position. So
                                            ' the configured name list has to be at least as long
                                            ' as the value count, or the index throws and the
                                            ' catch sets Logger_ChannelNo to 0.
                                            mysensor.Sensor_Name = VChannels(i)
                                            ' Val reads the leading number in the field and gives
                                            ' 0 for text it cannot read, so no exception comes
                                            ' from here.
                                            mysensor.Sensor_Value = Val(strSpil(i))
                                            WriteLogs(mysensor.Sensor_Name)
                                            myLogger.Sensors.Add(mysensor)
                                        Next
                                        dataloggers.Add(myLogger)
                                    Catch ex As Exception
                                        WriteLogs("Error 290: " & ex.Message)
                                        myLogger.Logger_ChannelNo = 0
                                    End Try
                                End If
                            Else
                                WriteLogs("Error 291")
                                myLogger.Logger_ChannelNo = 0
                            End If
                            Logger_Count = 1
                        Catch ex As Exception
                            WriteLogs("Error 292: " & ex.Message)
                            Logger_Count = 0
                            intRes = 1
                        Finally
                            res_buffer = ""
                        End Try
                    Else
                        Logger_Count = 0
                        WriteLogs("Error 293")
                        intRes = 2
                    End If
                Else
                    Logger_Count = 0
                    WriteLogs("Error 294")
                    intRes = 3
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If

            Case 3
                'True Lambrecht
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                ' The frame is STX, the address "01", ESC, a command letter and CR. "S" asks for
                ' identity, and "H" is sent below for the channel header.
                SPort.Write(Chr(2) & "01" & Chr(27) & "S" & Chr(13))
                Do While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                Loop
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        myLogger.Logger_Vendor = "LAMBRECHT"
                        ' The identity reply is split on "_". The model is the first part minus
                        ' its first character, and the hardware version is the second part. A
                        ' reply without "_" makes strSpil(1) throw, which gives error code 1.
                        strSpil = Split(res_buffer, "_", -1, CompareMethod.Binary)
                        myLogger.Logger_Model = Trim(Mid(strSpil(0), 2))
                        myLogger.HW_VER = Trim(strSpil(1))
                        myLogger.SW_VER = "-"
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        res_buffer = ""
                        SPort.Write(Chr(2) & "01" & Chr(27) & "H" & Chr(13))
                        Do While Not Buff_Ready And Not Waiting_timeout
                            Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            Try
                                strSpil = Split(res_buffer, "|", -1, CompareMethod.Binary)
                                ' Header fields 0-7 and the final field are not channels. For
                                ' example, a reply that splits into 11 fields gives channels from
                                ' fields 8 and 9, and Logger_ChannelNo 2.
                                myLogger.Logger_ChannelNo = strSpil.Count - 9
                                For i = 8 To strSpil.Count - 2
                                    mysensor = New SEN
                                    ' Characters 3-4 of a field are passed to SensorID2Name, and
                                    ' characters 1-2 are appended as a suffix. For example, a
                                    ' field starting "0512" gives SensorID2Name("12") & "05".
                                    mysensor.Sensor_Name = SensorID2Name(Mid(strSpil(i), 3, 2)) & Mid(strSpil(i), 1, 2)
                                    myLogger.Sensors.Add(mysensor)
                                Next
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    Logger_Count = 0
                    intRes = 2
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If

            Case 1, 11, 111
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                ' Polls addresses 1 to 256 in turn, waiting 1 s before each one. The first address
                ' that does not answer ends the scan.
                For i = 0 To 255
                    Call delay_ms(1000)
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    ' The "S" status request returns fixed-width fields after a one-character
                    ' prefix. Characters 2-21 hold the name, 22-27 the serial number, and 28-29
                    ' the channel count in hex.
                    SPort.Write("$" & HexAddress(i + 1) & "S" & Chr(13))
                    Do While Not (Buff_Ready Or Waiting_timeout)
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    WriteLogs("$" & HexAddress(i + 1) & "S:" & "[" & res_buffer & "]")
                    If Buff_Ready Then
                        myLogger = New LOGGER
                        myLogger.Logger_ID = HexAddress(i + 1)
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = Trim(Mid(res_buffer, 2, 20))
                        myLogger.Logger_SN = Trim(Mid(res_buffer, 22, 6))
                        ' Prefixing "&H" makes Val read the two characters as hexadecimal. For
                        ' example, "0C" gives 12 channels.
                        myLogger.Logger_ChannelNo = Val("&H" & Trim(Mid(res_buffer, 28, 2)))
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        ' The "V" request returns vendor, model and version text. Its layout is
                        ' chosen by which vendor marker string appears in the reply.
                        SPort.Write("$" & HexAddress(i + 1) & "V" & Chr(13))
                        Do While Not (Buff_Ready Or Waiting_timeout)
                            Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        WriteLogs("$" & HexAddress(i + 1) & "V:" & "[" & res_buffer & "]")
                        If Buff_Ready Then
                            strSpil = Split(Mid(res_buffer, 2), " ", -1, CompareMethod.Binary)
                            If res_buffer.Contains("Gantner") Then
                                myLogger.Logger_Vendor = strSpil(0)
                                myLogger.Logger_Model = strSpil(1)
                                myLogger.HW_VER = Trim(Mid(strSpil(2), 1, 5))
                                myLogger.SW_VER = Trim(Mid(strSpil(2), 6, 5))
                            ElseIf res_buffer.Contains("Lordabex") Then
                                ' Without a known marker, the vendor is read as the first 10
                                ' characters of the first space-separated token, and the model as
                                ' the rest of that token or the next 8 characters.
                                myLogger.Logger_Vendor = Mid(strSpil(0), 1, 10)
                                myLogger.Logger_Model = Mid(strSpil(0), 11, 8)
                                myLogger.HW_VER = Trim(Mid(strSpil(0), 19, 5))
                                myLogger.SW_VER = Trim(Mid(strSpil(0), 24, 5))
                            Else
                                'CFG_CFL_Unknow
                                myLogger.Logger_Vendor = Mid(strSpil(0), 1, 10)
                                myLogger.Logger_Model = Mid(strSpil(0), 11)
                                myLogger.HW_VER = Trim(Mid(strSpil(1), 1, 5))
                                myLogger.SW_VER = Trim(Mid(strSpil(1), 6, 5))
                            End If
                            If myLogger.Logger_ChannelNo > 0 Then
                                ' For each channel, "B" returns its name and "R" its value. Both
                                ' use the same 3 s handshake.
                                For k = 0 To myLogger.Logger_ChannelNo - 1 Step 1
                                    res_buffer = ""
                                    Waiting_timeout = False
                                    Buff_Ready = False
                                    tmrWaitingTimeout.Interval = 3000
                                    tmrWaitingTimeout.Enabled = True
                                    ' Channel addresses start at 1 for the first vendor string
                                    ' tested here or for protocol 111, and at 0 otherwise. For
                                    ' example, the first channel is sent as HexAddress(1) in one
                                    ' case and HexAddress(0) in the other.
                                    If myLogger.Logger_Vendor = "Gantner" Or m_ProtocolID = 111 Then
                                        SPort.Write("$" & HexAddress(i + 1) & "B" & HexAddress(k + 1) & Chr(13))
                                    Else
                                        SPort.Write("$" & HexAddress(i + 1) & "B" & HexAddress(k) & Chr(13))
                                    End If
                                    Do While Not (Buff_Ready Or Waiting_timeout)
                                        Application.DoEvents()
                                    Loop
                                    tmrWaitingTimeout.Enabled = False
                                    WriteLogs("$" & HexAddress(i + 1) & "B:" & "[" & res_buffer & "]")
                                    If Buff_Ready Then
                                        mysensor = New SEN
                                        mysensor.Sensor_Name = Trim(Mid(res_buffer, 3, 20))
                                    Else
                                        ' After a timeout, the code waits 300 ms more and accepts
                                        ' any partial text already in res_buffer. Only a
                                        ' completely empty buffer aborts the scan with error code
                                        ' 1.
                                        Call delay_ms(300)
                                        If Not (res_buffer = "") Then
                                            mysensor = New SEN
                                            mysensor.Sensor_Name = Trim(Mid(res_buffer, 3, 20))
                                        Else
                                            ' This exits the Sub directly, so Bus_Busy has to be
                                            ' cleared here, and the final count check is skipped.
                                            Bus_Busy = False
                                            intRes = 1
                                            RaiseEvent Primary_Initilization_Error(intRes)
                                            Exit Sub
                                        End If
                                    End If
                                    res_buffer = ""
                                    Waiting_timeout = False
                                    Buff_Ready = False
                                    tmrWaitingTimeout.Interval = 3000
                                    tmrWaitingTimeout.Enabled = True
                                    If myLogger.Logger_Vendor = "Gantner" Or m_ProtocolID = 111 Then
                                        SPort.Write("$" & HexAddress(i + 1) & "R" & HexAddress(k + 1) & Chr(13))
                                    Else
                                        SPort.Write("$" & HexAddress(i + 1) & "R" & HexAddress(k) & Chr(13))
                                    End If
                                    Do While Not (Buff_Ready Or Waiting_timeout)
                                        Application.DoEvents()
                                    Loop
                                    tmrWaitingTimeout.Enabled = False
                                    WriteLogs("$" & HexAddress(i + 1) & "R:" & "[" & res_buffer & "]")
                                    If Buff_Ready Then
                                        Try
                                            ' The value starts at character 2 and is at most 20
                                            ' characters long. Text that CSng cannot convert is
                                            ' stored as -99999, and the sensor is still added.
                                            mysensor.Sensor_Value = CSng(Trim(Mid(res_buffer, 2, 20)))
                                        Catch ex As Exception
                                            mysensor.Sensor_Value = -99999
                                        End Try
                                        myLogger.Sensors.Add(mysensor)
                                    Else
                                        Call delay_ms(300)
                                        If Not (res_buffer = "") Then
                                            Try
                                                mysensor.Sensor_Value = CSng(Trim(Mid(res_buffer, 2, 20)))
                                            Catch ex As Exception
                                                mysensor.Sensor_Value = -99999
                                            End Try
                                            myLogger.Sensors.Add(mysensor)
                                        Else
                                            ' An empty buffer after the value request aborts the
                                            ' scan with error code 2, clearing Bus_Busy first
                                            ' because Exit Sub skips the normal ending.
                                            Bus_Busy = False
                                            intRes = 2
                                            RaiseEvent Primary_Initilization_Error(intRes)
                                            Exit Sub
                                        End If
                                    End If
                                    res_buffer = ""
                                Next
                                dataloggers.Add(myLogger)
                            End If
                        Else
                            ' When the version request fails, Logger_Count is set to i, the number
                            ' of addresses before this one, and this logger is not added. Polling
                            ' still goes on to the next address.
                            Logger_Count = i
                        End If
                    Else
                        Try
                            ' i is the zero-based loop index, so it equals the number of addresses
                            ' that answered before this one. For example, if addresses 1-3 answer
                            ' and 4 is silent, Logger_Count is 3.
                            Logger_Count = i
                        Catch ex As Exception

                        End Try
                        intRes = 3
                        Exit For
                    End If
                Next
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 2
                ' Both search indexes start at 0 and hold the line numbers of the first
                ' "Instantaneous" line and the first "END" line. Each stops at strSpil.Count if
                ' its marker is missing.
                Dim lngRes1, lngRes2 As Long
                Dim bolaccum As Boolean = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write(Chr(2) & "XX" & Chr(3))
                Do While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                Loop
                tmrWaitingTimeout.Enabled = False
                ' The reply must contain one of two marker strings. Any other reply, or none,
                ' gives error code 2.
                If Buff_Ready And (res_buffer.Contains("THIES") Or res_buffer.Contains("TDL")) Then
                    Try
                        WriteLogs("=======XX========" & vbCrLf & res_buffer & vbCrLf & "=================", False)
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        Try
                            myLogger.Logger_Vendor = "THIES_CLIMA"
                        Catch ex As Exception
                            WriteLogs("mylogger.Logger_Vendor = Trim(Mid(res_buffer, 1, 13)):" & res_buffer)
                        End Try
                        Try
                            ' Mid does not throw when the start is past the end of the string. So
                            ' a short reply gives an empty model or version here, rather than
                            ' reaching these catch blocks.
                            myLogger.Logger_Model = Trim(Mid(res_buffer, 15, 5))
                        Catch ex As Exception
                            WriteLogs("mylogger.Logger_Model = Trim(Mid(res_buffer, 15, 5)):" & res_buffer)
                        End Try
                        myLogger.HW_VER = "-"
                        Try
                            myLogger.SW_VER = Trim(Mid(res_buffer, 21, 6))
                        Catch ex As Exception
                            WriteLogs("mylogger.SW_VER = Trim(Mid(res_buffer, 21, 6)):" & res_buffer)
                        End Try
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        ' The timer interval is set before the 1 s delay, but the timer is only
                        ' enabled afterwards, so the 5 s limit starts when MM is sent.
                        tmrWaitingTimeout.Interval = 5000
                        delay_ms(1000)
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(Chr(2) & "MM" & Chr(3))
                        Do While Not Buff_Ready And Not Waiting_timeout
                            Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            Try
                                strSpil = Split(res_buffer, vbCrLf, -1, CompareMethod.Binary)
                                While lngRes1 < strSpil.Count AndAlso Not strSpil(lngRes1).Contains("Instantaneous")
                                    lngRes1 += 1
                                End While
                                While lngRes2 < strSpil.Count AndAlso Not strSpil(lngRes2).Contains("END")
                                    lngRes2 += 1
                                End While
                                WriteLogs("start_loc_1:" & lngRes1 & "end_loc_1:" & lngRes2 & " strSpil.Count:" & strSpil.Count)
                                myLogger.Logger_ChannelNo = (lngRes2 - lngRes1) - 4
                                For i = lngRes1 + 4 To lngRes2 - 1
                                    strDeviceInfo = strSpil(i)
                                    Dim strb() As String = Split(strDeviceInfo, ":", -1, CompareMethod.Binary)
                                    mysensor = New SEN
                                    ' Precipitation lines alternate: the first keeps its name and
                                    ' the next gets "-Sum", and then the pattern starts again.
                                    ' Other names pass through unchanged.
                                    If Trim(strb(0)).ToUpper.Contains("PRECIPITATION") Then
                                        If Not bolaccum Then
                                            mysensor.Sensor_Name = Trim(strb(0))
                                            bolaccum = True
                                        ElseIf bolaccum Then
                                            mysensor.Sensor_Name = Trim(strb(0)) & "-Sum"
                                            bolaccum = False
                                        End If
                                    Else
                                        mysensor.Sensor_Name = Trim(strb(0))
                                    End If
                                    ' A line without ":" makes strb(1) throw. The catch then sets
                                    ' Logger_ChannelNo to 0, while the sensors already added stay
                                    ' in the list.
                                    WriteLogs("[" & i.ToString & "]:" & mysensor.Sensor_Name & ":" & strb(1))
                                    myLogger.Sensors.Add(mysensor)
                                Next i
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    intRes = 2
                    Logger_Count = 0
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 21
                'TRUE DL16-Logger
                Dim lngRes1, lngRes2 As Long
                Dim Enter_Programm_Mode As Boolean = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write(Chr(2) & "VER" & Chr(3))
                Do While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                Loop
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready And res_buffer.Length > 2 Then
                    Try
                        'analize result
                        myLogger = New LOGGER
                        myLogger.Logger_ID = "01"
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                        myLogger.Logger_SN = "-"
                        myLogger.Logger_Vendor = "THIES_CLIMA"
                        myLogger.Logger_Model = "DL16"
                        myLogger.HW_VER = "-"
                        ' The whole VER reply, with line breaks removed and trimmed, is stored as
                        ' the software version.
                        myLogger.SW_VER = Trim(res_buffer.Replace(vbCrLf, ""))
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(Chr(2) & "MM" & Chr(3))
                        Do While Not Buff_Ready And Not Waiting_timeout
                            Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            'Channel List
                            Try
                                strSpil = Split(res_buffer, vbCrLf, -1, CompareMethod.Binary)
                                While lngRes1 < strSpil.Count AndAlso Not strSpil(lngRes1).Contains("Momentane")
                                    lngRes1 += 1
                                End While
                                While lngRes2 < strSpil.Count AndAlso Not strSpil(lngRes2).Contains("END")
                                    lngRes2 += 1
                                End While
                                WriteLogs("start_loc_1:" & lngRes1 & "end_loc_1:" & lngRes2 & " strSpil.Count:" & strSpil.Count)
                                myLogger.Logger_ChannelNo = (lngRes2 - lngRes1) - 3
                                For i = lngRes1 + 3 To lngRes2 - 1
                                    WriteLogs("[" & i.ToString & "]:" & strSpil(i))
                                    strDeviceInfo = strSpil(i)
                                    Dim strb() As String = Split(strDeviceInfo, ":", -1, CompareMethod.Binary)
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = Trim(strb(0))
                                    myLogger.Sensors.Add(mysensor)
                                Next i
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(myLogger)
                        Else
                            myLogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        intRes = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    intRes = 2
                    Logger_Count = 0
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(intRes)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
            Case 31
                'Lambrecht SynmetHD/Log CPU 2

                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                dataloggers.Clear()
                Try
                    ' Nothing is sent unless IsConnected returns True. Otherwise the branch ends
                    ' with error code 3.
                    If IsConnected() Then
                        Dim tmparray As New List(Of Byte)
                        tmparray.Add(&H16)
                        Waiting_timeout = False
                        tmrWaitingTimeout.Interval = 2000
                        Buff_Ready = False
                        tmrWaitingTimeout.Enabled = True
                        LastIndex = 0
                        ' Encoder is called twice with the same input, once for the bytes and once
                        ' for their length. The write is correct only if both calls return arrays
                        ' of the same length.
                        SPort.Write(Encoder(tmparray.ToArray, 0), 0, Encoder(tmparray.ToArray, 0).Length)
                        Do While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then
                            myLogger = New LOGGER
                            myLogger.Logger_Protocol = m_ProtocolID
                            myLogger.Logger_Vendor = "LAMBRECHT"
                            myLogger.Logger_Model = "SYNMET/LOG CPUII"
                            myLogger.HW_VER = "-"
                            ' The reply bytes in s_bytes are decoded into a SNAP. Fields are taken
                            ' from its SAB1 and DB1 arrays at fixed positions.
                            Dim ms As SNAP = Decoder(s_bytes)
                            myLogger.Logger_ID = ms.SAB1(1).ToString
                            myLogger.Logger_SN = ""
                            Dim templist As New List(Of Byte)
                            ' DB1 bytes 4-19 are read as text with zero bytes removed to give the
                            ' serial number, and bytes 40-75 give the station name.
                            For i = 4 To 19
                                templist.Add(ms.DB1(i))
                            Next
                            Dim tstr1 As String = System.Text.Encoding.Default.GetString(templist.ToArray)
                            myLogger.Logger_SN = tstr1.Replace(vbNullChar, "")
                            myLogger.Logger_Name = CA.GetConfigItem(RegPath, "StationName")
                            templist.Clear()
                            For i = 40 To 75
                                templist.Add(ms.DB1(i))
                            Next
                            ' Zero bytes are removed before the length test, so an all-zero field
                            ' keeps the configured station name set just above.
                            tstr1 = IIf(System.Text.Encoding.Default.GetString(templist.ToArray).Replace(vbNullChar, "").Length > 0, System.Text.Encoding.Default.GetString(templist.ToArray), myLogger.Logger_Name)
                            myLogger.Logger_Name = tstr1.Replace(vbNullChar, "")
                            Dim tUshort As UInt32 = 0
                            templist.Clear()
                            For i = 76 To 79
                                templist.Add(ms.DB1(i))
                            Next
                            myLogger.SW_VER = ""
                            templist.Clear()
                            For i = 80 To 115
                                templist.Add(ms.DB1(i))
                            Next
                            tstr1 = System.Text.Encoding.Default.GetString(templist.ToArray)
                            myLogger.SW_VER = tstr1.Replace(vbNullChar, "")
                            templist.Clear()
                            For i = 116 To 119
                                templist.Add(ms.DB1(i))
                            Next
                            ' Bytes 116-119 hold an Int32 that is multiplied by 60 for
                            ' AverageTime. For example, 10 gives 600.
                            myLogger.AverageTime = BitConverter.ToInt32(templist.ToArray, 0) * 60

                            _ChannelActive = New List(Of Boolean)
                            Try
                                ' Sixty Int32 flags start at DB1 byte 124, one every 4 bytes, and
                                ' any nonzero value means active. If DB1 is shorter, the empty
                                ' catch keeps only the flags read so far.
                                For i = 0 To 59
                                    templist.Clear()
                                    For k = 124 + (i * 4) To ((124 + (i * 4)) + 3)
                                        templist.Add(ms.DB1(k))
                                    Next
                                    _ChannelActive.Add(CBool(BitConverter.ToInt32(templist.ToArray, 0)))
                                Next
                            Catch ex As Exception

                            End Try
                            Try
                                For i = 0 To _ChannelActive.Count - 1
                                    If _ChannelActive(i) Then
                                        If IsConnected() Then
                                            ' The loop index 0-59 fits in a Byte. Each channel
                                            ' request is that index followed by &HA.
                                            Dim chanIndex As Byte = i
                                            mysensor = New SEN
                                            tmparray.Clear()
                                            tmparray.Add(chanIndex)
                                            tmparray.Add(&HA)
                                            Waiting_timeout = False
                                            tmrWaitingTimeout.Interval = 2000
                                            Buff_Ready = False
                                            tmrWaitingTimeout.Enabled = True
                                            LastIndex = 0
                                            SPort.Write(Encoder(tmparray.ToArray, 0), 0, Encoder(tmparray.ToArray, 0).Length)
                                            Do While Not Waiting_timeout And Not Buff_Ready
                                                Application.DoEvents()
                                            Loop
                                            If Buff_Ready Then
                                                Try
                                                    ms = Decoder(s_bytes)
                                                    _DeviceID = ms.SAB1(1)
                                                    mysensor.Sensor_Name = ""
                                                    templist.Clear()
                                                    For k = 76 To 95
                                                        templist.Add(ms.DB1(k))
                                                    Next
                                                    tstr1 = System.Text.Encoding.Default.GetString(templist.ToArray)
                                                    ' The sensor name is the text in DB1 bytes 76-95
                                                    ' with zero bytes removed, plus the two-digit
                                                    ' channel index. For example, channel 7 adds "07".
                                                    mysensor.Sensor_Name = tstr1.Replace(vbNullChar, "") & i.ToString("0#")
                                                Catch ex As Exception
                                                    ' After a decode failure, the count is resynced to
                                                    ' Sensors.Count, so the increment and Add below
                                                    ' leave Logger_ChannelNo equal to the list size.
                                                    myLogger.Logger_ChannelNo = myLogger.Sensors.Count
                                                Finally
                                                    LastIndex = 0
                                                End Try
                                                myLogger.Logger_ChannelNo += 1
                                                myLogger.Sensors.Add(mysensor)
                                            Else
                                                ' A missing reply sets error code 5 but does not
                                                ' stop the loop. Later channels are still queried
                                                ' and the logger is still added.
                                                intRes = 5
                                                Logger_Count = 0
                                            End If
                                        Else
                                            intRes = 6
                                            Logger_Count = 0
                                        End If
                                    End If
                                Next
                            Catch ex As Exception
                                myLogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(myLogger)
                            ' Logger_Count becomes 1 only when no channel request failed. A
                            ' channel failure therefore always takes this branch to the error
                            ' event.
                            If intRes = 0 Then Logger_Count = 1
                        Else
                            intRes = 4
                            Logger_Count = 0
                        End If
                    Else
                        intRes = 3
                        Logger_Count = 0
                    End If
                    Bus_Busy = False
                    If Logger_Count <> m_mod_count Then
                        RaiseEvent Primary_Initilization_Error(intRes)
                    Else
                        RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    End If
                Catch ex As Exception
                    ' Any exception ends the branch with error code 77. The Finally block below
                    ' releases the bus and clears LastIndex whether or not an exception occurred.
                    WriteLogs("Scan_BUS() Error:" & ex.Message)
                    intRes = 77
                    RaiseEvent Primary_Initilization_Error(intRes)
                Finally
                    Bus_Busy = False
                    LastIndex = 0
                End Try
            Case 32
                ' Sampling is stopped before the scan so it cannot use the port during the
                ' exchange. Nothing in this branch re-enables it.
                SamplingTimer.Enabled = False
                dataloggers.Clear()
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                read_chan_counter += 1
                Bus_Busy = True
                Try
                    ' The wake-up bytes are written before the first request, with no wait for a
                    ' reply.
                    SPort.Write(WakeUp_Tropos.ToArray, 0, WakeUp_Tropos.Count)
                    '****Get Device ID***
                    For i = 0 To 9
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder.ToArray)
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 500
                        Buff_Ready = False
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        Do While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then Exit For
                        System.Threading.Thread.Sleep(3000)
                    Next
                    If Buff_Ready Then
                        TempConverter = New List(Of Byte)
                        ' The device ID is an Int16 built from SAB1(1) as the low byte and SAB1(0)
                        ' as the high byte. For example, bytes 00 and 05 give 5.
                        TempConverter.Add(RecivedSnap(0).SAB1(1))
                        TempConverter.Add(RecivedSnap(0).SAB1(0))
                        Tropos.DeviceID = BitConverter.ToInt16(TempConverter.ToArray, 0)
                        WriteLogs("Tropos.DeviceID:" & Tropos.DeviceID.ToString)
                        myLogger = New LOGGER
                        myLogger.Logger_ID = Tropos.DeviceID.ToString.Replace(vbNullChar, "").Replace(Chr(255), "")
                        myLogger.Logger_Protocol = m_ProtocolID
                        myLogger.Logger_Vendor = "LAMBRECHT"
                        myLogger.Logger_Model = "TROPOS 100"
                        myLogger.HW_VER = "00.00"
                        myLogger.SW_VER = "00.00"
                    Else
                        ' A failed ID request throws, so the catch raises error code 77 without
                        ' any logger being added.
                        Throw New Exception("Can not get Device ID.")
                    End If
                    '****Get Logger S/N***
                    Buff_Ready = False
                    Dim sss As String
                    For i = 0 To 9
                        TempConverter = New List(Of Byte)
                        TempConverter.Add(&H2)
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 500
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        Do While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then Exit For
                        System.Threading.Thread.Sleep(3000)
                    Next
                    If Buff_Ready Then
                        Dim templist As New List(Of Byte)
                        ' The serial number is DB1 bytes 17-27 as text, with zero bytes and
                        ' Chr(255) removed.
                        For i = 17 To 27
                            templist.Add(RecivedSnap(0).DB1(i))
                        Next
                        sss = System.Text.Encoding.Default.GetString(templist.ToArray)
                        myLogger.Logger_SN = sss.Replace(vbNullChar, "").Replace(Chr(255), "")
                        WriteLogs("Logger Serial:" & System.Text.Encoding.Default.GetString(templist.ToArray))
                        '****Get Logger Name***
                    Else
                        myLogger.Logger_SN = "000000"
                        Throw New Exception("Can not get S/N of module.")
                    End If
                    Buff_Ready = False
                    For i = 0 To 9
                        TempConverter = New List(Of Byte)
                        TempConverter.Add(&H4)
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 500
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        Do While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then Exit For
                        System.Threading.Thread.Sleep(3000)
                    Next
                    If Buff_Ready Then
                        Dim templist As New List(Of Byte)
                        ' The logger name is DB1 bytes 10-42 with zero bytes and Chr(255) removed.
                        ' Chr(255) is treated as padding in the same way as zero bytes.
                        For i = 10 To 42
                            templist.Add(RecivedSnap(0).DB1(i))
                        Next
                        WriteLogs("Logger name:" & System.Text.Encoding.Default.GetString(templist.ToArray))
                        sss = System.Text.Encoding.Default.GetString(templist.ToArray)
                        myLogger.Logger_Name = sss.Replace(vbNullChar, "").Replace(Chr(255), "")
                        templist = New List(Of Byte)
                        ' Byte 296 is added first and becomes the low byte, so the interval is
                        ' read with byte 295 as the high byte. For example, 00 then 0A gives 10,
                        ' and AverageTime 600.
                        For i = 296 To 295 Step -1
                            templist.Add(RecivedSnap(0).DB1(i))
                        Next
                        AverageValue = BitConverter.ToInt16(templist.ToArray, 0)
                        WriteLogs("Logger Average Int.:" & (AverageValue * 60).ToString)
                        myLogger.AverageTime = AverageValue * 60
                    Else
                        Throw New Exception("Can not get Average Int./Station Name of module.")
                    End If
                    TroposSensorList = New List(Of TPSSEN)
                    ' Channels 1-34 are each requested with their number followed by &HA. Text
                    ' fields are read from DB1: name bytes 1-32, type bytes 67-83 and unit bytes
                    ' 84-86.
                    For i = 1 To 34
                        Buff_Ready = False
                        For k = 0 To 9
                            TempConverter = New List(Of Byte)
                            TempConverter.Add(i)
                            TempConverter.Add(&HA)
                            TempSendArray = New List(Of Byte)
                            TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                            CommandType = 0
                            tmrWaitingTimeout.Interval = 500
                            Waiting_timeout = False
                            LastIndex = 0
                            tmrWaitingTimeout.Enabled = True
                            SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                            Do While Not Waiting_timeout And Not Buff_Ready
                                Application.DoEvents()
                            Loop
                            If Buff_Ready Then Exit For
                            System.Threading.Thread.Sleep(3000)
                        Next
                        If Buff_Ready Then
                            Dim templist As New List(Of Byte)
                            Dim Chan_Name As String
                            Dim Chan_Type As String
                            Dim Chan_Unit As String
                            For k = 1 To 32
                                templist.Add(RecivedSnap(0).DB1(k))
                            Next
                            Chan_Name = System.Text.Encoding.Default.GetString(templist.ToArray).Trim
                            '***Channel Type****
                            templist = New List(Of Byte)
                            For k = 67 To 83
                                templist.Add(RecivedSnap(0).DB1(k))
                            Next
                            Chan_Type = System.Text.Encoding.Default.GetString(templist.ToArray).Trim
                            '***Channel Unit*****
                            templist = New List(Of Byte)
                            For k = 84 To 86
                                templist.Add(RecivedSnap(0).DB1(k))
                            Next
                            Chan_Unit = System.Text.Encoding.Default.GetString(templist.ToArray).Trim
                            ' Names starting with "---" are skipped.
                            If Not Chan_Name.StartsWith("---", StringComparison.Ordinal) Then
                                Dim MyTTTSEN As New TPSSEN
                                MyTTTSEN.Name = Chan_Name
                                MyTTTSEN.Type = Chan_Type
                                MyTTTSEN.Unit = Chan_Unit.Replace("-", "")
                                TroposSensorList.Add(MyTTTSEN)
                                mysensor = New SEN
                                ' The sensor name is the channel type plus the two-digit channel
                                ' number. For example, channel 3 adds "03". Dashes are removed
                                ' from the unit.
                                mysensor.Sensor_Name = Chan_Type.Replace(vbNullChar, "").Replace(Chr(255), "") & i.ToString("0#")
                                mysensor.Sensor_Unit = Chan_Unit.Replace("-", "")
                                myLogger.Sensors.Add(mysensor)
                                MyTTTSEN.Type = Chan_Type
                                WriteLogs("Chan Name:" & Chan_Name & " Type:" & Chan_Type & " Unit:" & Chan_Unit.Replace("-", ""))
                            End If
                        Else
                            ' A channel that never answers aborts the whole scan, and none of the
                            ' channels read so far are reported.
                            Throw New Exception("Can not read chan #" & i.ToString)
                        End If
                    Next
                    myLogger.Logger_ChannelNo = myLogger.Sensors.Count
                    dataloggers.Add(myLogger)
                    ' Logger_Count is fixed at 1 here. When m_mod_count differs, the error event
                    ' gets intRes, which no step of this branch has changed from 0.
                    Logger_Count = 1
                    Bus_Busy = False
                    If Logger_Count <> m_mod_count Then
                        RaiseEvent Primary_Initilization_Error(intRes)
                    Else
                        RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    End If
                Catch ex As Exception
                    WriteLogs("Scan_BUS() Error:" & ex.Message)
                    intRes = 77
                    RaiseEvent Primary_Initilization_Error(intRes)
                Finally
                    Bus_Busy = False
                    LastIndex = 0
                End Try
        End Select

    End Sub
End Class
