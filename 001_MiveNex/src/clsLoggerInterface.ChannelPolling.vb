' Polls the configured instrument once and copies its readings into the sensor slots of
' dataloggers, with m_ProtocolID choosing the request, the source and the reply format. Most
' branches stop SamplingTimer, wait for and then claim Bus_Busy, send a request on SPort, and pump
' Application.DoEvents until Buff_Ready or Waiting_timeout is set before parsing res_buffer; other
' branches read a configured folder or Lufft_Module_List instead. On success Polling_Terminated is
' raised; Bus_Busy is then cleared before Good_Time_For_Read_Logs and Good_Time_For_Synch are
' raised, and SamplingTimer restarts only when m_auto_sample is set. Option Compare Text makes the
' = tests below case-insensitive, but String.Contains stays case-sensitive.
Option Compare Text

Partial Public Class clsLoggerInterface

#Region "Read_Values From Loggers"
    ''' <summary>
    ''' Everything runs on the caller's thread. Each wait hands control to the message loop through
    ''' DoEvents, so other event handlers can run in the middle of a poll. Bus_Busy is the only
    ''' thing that keeps them from starting their own bus traffic at the same time.
    ''' </summary>
    Public Sub ReadChannels()
        ' This is reset on every call and set only by the branch that runs. Cases 44, 4, 31 and 32
        ' raise Polling_Terminated without checking it. Every other case withholds the event while
        ' it is True.
        Dim Polling_Has_Error As Boolean = False
        Select Case m_ProtocolID
            Case 45
                ' Stopping the timer first means it cannot tick while the DoEvents loops below
                ' run. Every exit path turns it back on only when m_auto_sample is True.
                SamplingTimer.Enabled = False
                ' This is a cooperative lock. It keeps pumping messages until the read that holds
                ' the bus clears Bus_Busy, and the next line then claims the flag for this call.
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                ' The increment is undone by the Select at the end of the method, so the counter
                ' is raised only while this read is in progress.
                read_chan_counter = read_chan_counter + 1
                Bus_Busy = True
                Waiting_timeout = False
                Buff_Ready = False
                ' The reply window is three seconds. Nothing inside the wait loop changes
                ' Buff_Ready or Waiting_timeout, so the loop can end only through code that
                ' DoEvents dispatches, or through a failed write.
                Me.tmrWaitingTimeout.Interval = 3000
                Me.tmrWaitingTimeout.Enabled = True

                ' The buffer is emptied before the request is written, so the parse below sees
                ' nothing left over from an earlier exchange.
                res_buffer = ""
                Try
                    SPort.Write("0R0" & Chr(13) & Chr(10))
                Catch ex As Exception
                    WriteLogs("SPort.Write Error:" & ex.Message)
                    ' A failed write sets Waiting_timeout itself. The wait below then ends at once
                    ' and the call takes the no-reply path, which still releases the bus.
                    Waiting_timeout = True
                End Try

                ' Or evaluates both flags on every pass. Whichever flag is set first decides
                ' whether the reply is parsed or discarded.
                Do Until Buff_Ready = True Or Waiting_timeout = True
                    Application.DoEvents()
                Loop

                Me.tmrWaitingTimeout.Enabled = False

                If Buff_Ready = True Then
                    Try
                        WriteLogs("ONLINE:[" & res_buffer & "]")
                        Dim strTemp As String = ""
                        Dim strSpil() As String
                        Dim strCh() As String
                        ' The reply is comma-separated, and its first field is skipped. Each other
                        ' field has the form name=value plus one trailing character. For example,
                        ' 'X,a=12.5U,b=3.0U' gives three fields for two sensors, with the values
                        ' 12.5 and 3.0.
                        strSpil = Split(res_buffer, ",")
                        ' The field count must equal the sensor count plus one. Any other count
                        ' writes no value at all, logs both counts and sets Polling_Has_Error, so
                        ' Polling_Terminated is not raised.
                        If dataloggers(0).Sensors.Count = strSpil.Count - 1 Then
                            For i As Integer = 1 To strSpil.Count - 1
                                strCh = Split(strSpil(i), "=", , CompareMethod.Text)
                                strTemp = strCh(1)
                                ' The value loses its last character. A field with no '=' makes
                                ' strCh(1) throw here, outside the inner Try. The outer Catch then
                                ' logs Error 1230, and none of the three events is raised for that
                                ' poll.
                                strTemp = strTemp.Substring(0, strTemp.Length - 1)

                                Try
                                    ' Non-numeric text stores 99999, and an exception stores
                                    ' -99999. Either way the slot is overwritten rather than
                                    ' keeping the previous reading.
                                    If IsNumeric(strTemp) = True Then
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = Val(strTemp)
                                    Else
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(i) & "]" & vbCrLf)
                                    End If

                                Catch ex As Exception
                                    dataloggers(0).Sensors(i - 1).Sensor_Value = -99999
                                    WriteLogs("Error:311 [" & strSpil(i) & "]" & vbCrLf)
                                End Try


                            Next
                        Else
                            WriteLogs("Error 6710>strSpil.Count - 1:" & (strSpil.Count - 1) & " dataloggers(0).Sensors.Count:" & dataloggers(0).Sensors.Count)
                            Polling_Has_Error = True
                        End If

                        If Polling_Has_Error = False Then
                            ' Polling_Terminated is raised while Bus_Busy is still True. The flag
                            ' is cleared before the next two events, so a handler that waits on
                            ' Bus_Busy does not spin on a bus this suspended call still holds.
                            RaiseEvent Polling_Terminated(dataloggers)
                        End If
                        Bus_Busy = False
                        Try
                            ' Each event has its own Try, so an exception thrown by a
                            ' Good_Time_For_Read_Logs handler is logged and Good_Time_For_Synch is
                            ' still raised.
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 1230:" & ex.Message)
                    Finally
                        ' Finally repeats the cleanup, so an exception during parsing or in an
                        ' event handler still releases the bus and restarts sampling. The lines
                        ' after End If cover the no-reply path. On success they set the same flags
                        ' a second time, which changes nothing.
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try

                Else
                    ' If the timeout ended the wait, the buffer is dropped and none of the events
                    ' is raised.
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
            ' No request goes out on the serial port here. ReadParamValue gets the folder named by
            ' the BUOY-DATAFOLDER configuration item and fills dataloggers(0).Sensors, and its
            ' return value decides below whether the poll counts.
            Case 71
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim result As Long
                Try
                    ' If ReadParamValue throws, result keeps its initial 0. The channel-count test
                    ' below then passes only when Logger_ChannelNo is also 0.
                    result = ReadParamValue(CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER"), dataloggers(0).Sensors)
                    For i As Integer = 0 To dataloggers(0).Sensors.Count - 1
                        WriteLogs("[" & dataloggers(0).Sensors(i).Sensor_LastUpdate.ToString("yyyy/MM/dd HH:mm:ss") & "] " & dataloggers(0).Sensors(i).Sensor_Name & ":" & dataloggers(0).Sensors(i).Sensor_Value)
                    Next
                    Polling_Has_Error = False
                Catch ex As Exception
                    Polling_Has_Error = True
                    WriteLogs("Error in ReadParamValue:" & result & ":" & ex.Message)
                End Try

                ' The returned count must equal the logger's channel count exactly. For example, 8
                ' for an 8-channel logger goes on to the events, while 7 skips all three events
                ' and only clears the buffer.
                If result = dataloggers(0).Logger_ChannelNo Then
                    Try
                        Dim dtLastUpdate As DateTime
                        Try
                            ' The logger's timestamp is copied from the first sensor. With an
                            ' empty sensor list Sensors(0) throws, and the current time is used
                            ' instead.
                            dtLastUpdate = dataloggers(0).Sensors(0).Sensor_LastUpdate
                            dataloggers(0).LastUpdate = dtLastUpdate
                        Catch ex As Exception
                            Dim strLastUpdate As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
                            ' This string-to-DateTime conversion is implicit, so the formatted
                            ' text is parsed back with the current culture's rules.
                            dtLastUpdate = strLastUpdate
                            dataloggers(0).LastUpdate = dtLastUpdate
                        End Try


                        If Polling_Has_Error = False Then
                            Try
                                ' The numbered log lines around the event show in the log whether
                                ' the handler returned.
                                WriteLogs("802")
                                RaiseEvent Polling_Terminated(dataloggers)
                                WriteLogs("803")
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated():" & ex.Message)
                            End Try
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343:" & ex.Message)
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try

                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
                Exit Select
            ' This case follows the same flow as case 71, but reads through
            ' OCEANOR_ReadParamValue. Here a result of 0 or less also sets Polling_Has_Error. A
            ' positive result that differs from Logger_ChannelNo leaves the flag False, yet the
            ' equality test below still skips all three events.
            Case 73
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim result As Long
                Try
                    result = OCEANOR_ReadParamValue(CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER"), dataloggers(0).Sensors)
                    If result > 0 Then
                        For i As Integer = 0 To dataloggers(0).Sensors.Count - 1
                            WriteLogs("[" & dataloggers(0).Sensors(i).Sensor_LastUpdate.ToString("yyyy/MM/dd HH:mm:ss") & "] " & dataloggers(0).Sensors(i).Sensor_Name & ":" & dataloggers(0).Sensors(i).Sensor_Value)
                        Next
                        Polling_Has_Error = False
                    Else
                        Polling_Has_Error = True
                    End If

                Catch ex As Exception
                    Polling_Has_Error = True
                    WriteLogs("Error in ReadParamValue:" & result & ":" & ex.Message)
                End Try


                If result = dataloggers(0).Logger_ChannelNo Then
                    Try
                        Dim dtLastUpdate As DateTime
                        Try
                            dtLastUpdate = dataloggers(0).Sensors(0).Sensor_LastUpdate
                            dataloggers(0).LastUpdate = dtLastUpdate
                        Catch ex As Exception
                            Dim strLastUpdate As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
                            dtLastUpdate = strLastUpdate
                            dataloggers(0).LastUpdate = dtLastUpdate
                        End Try


                        If Polling_Has_Error = False Then
                            Try
                                RaiseEvent Polling_Terminated(dataloggers)
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated():" & ex.Message)
                            End Try
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343:" & ex.Message)
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try

                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
                Exit Select
            Case 44
                'MSC
                Dim strSpil() As String
                Dim strCh() As String
                Dim Itm_Counter As Long

                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                ' The bus is claimed before the 500 ms pause and the MES request, so no other read
                ' can start during the pause.
                Try
                    WriteLogs("Send:MES")
                    delay_ms(500)
                    Visala_Rec_Status = 0
                    res_buffer = ""
                    Me.Waiting_timeout = False
                    Me.Buff_Ready = False
                    ' This instrument gets a 15-second reply window, the longest used anywhere in
                    ' this method.
                    Me.tmrWaitingTimeout.Interval = 15000
                    tmrWaitingTimeout.Enabled = True
                    SPort.Write("MES" & Chr(13) & Chr(10))
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    Itm_Counter = 0
                    If Buff_Ready = True Then
                        WriteLogs("===============Response Of MES=====================")
                        Dim strCommand As String = ""
                        Dim strParam As String = ""

                        ' The reply is split into lines. Empty lines, and lines containing 'MES'
                        ' or '>', are dropped; the test is case-sensitive because String.Contains
                        ' ignores Option Compare. The remaining lines are joined with commas, so a
                        ' multi-line reply and a single comma list parse the same way.
                        strSpil = Split(res_buffer, Chr(13) & Chr(10), , CompareMethod.Text)
                        For i As Integer = 0 To strSpil.Count - 1
                            If strSpil(i).Contains("MES") = False And strSpil(i).Contains(">") = False And strSpil(i) <> "" Then
                                strCommand &= strSpil(i) & ","
                            End If
                        Next
                        WriteLogs(strCommand)
                        strSpil = Split(strCommand, ",", , CompareMethod.Text)
                        ' For example, the lines 'TA 21.3 C' and 'RH 55 %' give 'TA 21.3 C,RH 55
                        ' %,'. That yields 21.3 for Sensors(0) and 55 for Sensors(1), and the
                        ' trailing empty item is skipped.
                        For s As Integer = 0 To strSpil.Count - 1
                            strParam = Trim(strSpil(s))
                            If strParam <> "" Then
                                ' The sensor slot comes from s, the item's position in the split,
                                ' not from Itm_Counter. An empty item between two commas therefore
                                ' moves every later value one slot further along.
                                Itm_Counter = Itm_Counter + 1

                                strCh = Split(strParam, Chr(32), , CompareMethod.Text)
                                ' Token 0 is treated as the label. The first non-empty token after
                                ' it is the value, and Exit For ends the scan there, so unit text
                                ' after the value is ignored.
                                For i As Integer = 1 To strCh.Count - 1
                                    If strCh(i) <> "" Then
                                        Try
                                            If IsNumeric(strCh(i)) = True Then
                                                dataloggers(0).Sensors(s).Sensor_Value = Val(strCh(i))
                                            Else
                                                dataloggers(0).Sensors(s).Sensor_Value = 99999
                                                WriteLogs("Error:709 [" & strCh(i) & "]")
                                            End If
                                        Catch ex As Exception
                                            ' An exception in this case stores -999999, which has
                                            ' one more digit than the -99999 used by cases 45, 5,
                                            ' 1/11/111 and 3.
                                            dataloggers(0).Sensors(s).Sensor_Value = -999999
                                            WriteLogs("Error:711 " & ex.Message)
                                        End Try
                                        Exit For
                                    End If
                                Next


                            End If
                        Next
                        WriteLogs("===================================================")
                        ' The event is raised whenever a reply arrived, however many items parsed
                        ' or failed.
                        RaiseEvent Polling_Terminated(dataloggers)

                    Else
                        ' With no reply, Polling_Terminated is skipped, but the two events after
                        ' it are still raised.
                        WriteLogs("Error 791")
                    End If
                    Bus_Busy = False
                    '-----------------------------------------
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                    End Try
                Catch ex As Exception
                    WriteLogs("Error 792: " & ex.Message)

                Finally
                    res_buffer = ""

                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If

                End Try


            ' No serial request is written here. Get_Live_Values must return 0, and then each
            ' module in Lufft_Module_List is copied in order into the dataloggers entry at the
            ' same position, tracked by Logger_Index.
            Case 5
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                Dim loc_1 As Long
                ' Logger_Index starts at 0 and advances once per module at End_99, whether or not
                ' the module's channels were all stored.
                Dim Logger_Index As Integer
                Dim result As Long
                Try
                    result = Get_Live_Values()
                    loc_1 = 1

                    If result = 0 Then
                        Dim index As Byte
                        index = 0
                        For Each lufft As clsModule_Details In Lufft_Module_List
                            ' The index restarts at zero for each module and counts only active
                            ' channels, so inactive channels leave no gap. With A active, B
                            ' inactive and C active, A goes to Sensors(0) and C to Sensors(1).
                            index = 0
                            For Each Chan As clsChannel_Details In lufft.Channels
                                WriteLogs("UI> Channel_Name:" & Chan.Channel_Name & " Index:" & Chan.Index & " Channel_Value:" & Chan.Channel_Value)

                                Try


                                    If Chan.Active = True Then
                                        Try
                                            ' The range test is inclusive at both ends. With Min 0
                                            ' and Max 100, a reading of 100 is kept and 100.1 is
                                            ' stored as 99999.
                                            If Chan.Channel_Value >= Chan.Min And Chan.Channel_Value <= Chan.Max Then
                                                dataloggers(Logger_Index).Sensors(index).Sensor_Value = Chan.Channel_Value
                                                WriteLogs("UI> Chan_Counter:" & index & " Sensor Value:" & dataloggers(Logger_Index).Sensors(index).Sensor_Value)
                                            Else

                                                dataloggers(Logger_Index).Sensors(index).Sensor_Value = 99999
                                            End If
                                            WriteLogs(dataloggers(Logger_Index).Sensors(index).Sensor_Name & "=" & dataloggers(Logger_Index).Sensors(index).Sensor_Value)

                                        Catch ex As Exception

                                            dataloggers(Logger_Index).Sensors(index).Sensor_Value = -99999
                                            WriteLogs("Unknown Error 111!")
                                            ' An exception while storing skips the module's
                                            ' remaining channels by jumping to End_99. That still
                                            ' advances Logger_Index, so the next module lines up
                                            ' with the next logger.
                                            GoTo End_99
                                        End Try
                                        index = index + 1
                                    End If
                                Catch ex As Exception
                                    WriteLogs("Unknown Error 112!")
                                End Try
                            Next
End_99:
                            Logger_Index = Logger_Index + 1
                        Next
                        ' Nothing in this branch sets Polling_Has_Error, so the event is raised
                        ' whenever Get_Live_Values returned 0.
                        If Polling_Has_Error = False Then

                            Try
                                RaiseEvent Polling_Terminated(dataloggers)
                            Catch ex As Exception
                                WriteLogs("Polling_Terminated inside error!")
                            End Try
                        Else
                            WriteLogs("Polling_Has_Error=" & Polling_Has_Error)
                        End If
                    Else

                    End If
                    ' A nonzero result from Get_Live_Values skips Polling_Terminated but still
                    ' reaches the two events below.
                    Bus_Busy = False

                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                    End Try
                Catch ex As Exception
                    WriteLogs("Error 4517:" & ex.Message)


                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            ' No request goes out on the port. The line parsed below is whatever
            ' Check_Gdp_Folder_For_LastValue_In_Lastfile leaves in strTempValue, given the
            ' GDP_OBSV_PATH configuration item, and only a positive return is parsed.
            Case 6
                'Nowcast
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                Dim strTempValue As String = ""
                Dim result As Long
                result = Check_Gdp_Folder_For_LastValue_In_Lastfile(CA.GetConfigItem(RegPath, "GDP_OBSV_PATH"), strTempValue)
                If result > 0 Then
                    Try
                        If strTempValue.Length > 1 Then
                            Dim strSpil() As String
                            strSpil = Split(strTempValue, ",")
                            Try
                                Dim dtReading As New DateTime
                                ' The first field must begin with 14 digits laid out as year (4),
                                ' then month, day, hour, minute and second (2 each). They are
                                ' rebuilt as yyyy/MM/dd HH:mm:ss and converted implicitly. A field
                                ' too short or invalid for that throws, and the current time is
                                ' used instead.
                                dtReading = strSpil(0).Substring(0, 4) & "/" & strSpil(0).Substring(4, 2) & "/" & strSpil(0).Substring(6, 2) & " " & strSpil(0).Substring(8, 2) & ":" & strSpil(0).Substring(10, 2) & ":" & strSpil(0).Substring(12, 2)
                                dataloggers(0).LastUpdate = dtReading
                            Catch ex As Exception
                                Dim strLastUpdate As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
                                Dim dtLastUpdate As DateTime = strLastUpdate
                                dataloggers(0).LastUpdate = dtLastUpdate
                            End Try

                            WriteLogs("===========Read=============")
                            ' Each remaining field maps to one sensor, with field 1 going to
                            ' Sensors(0). A field beyond the last sensor throws, which sets
                            ' Polling_Has_Error and stops the loop. Values already written stay,
                            ' but that poll raises no Polling_Terminated.
                            For i As Integer = 1 To strSpil.Count - 1
                                WriteLogs("[" & i.ToString & "]:" & Trim(strSpil(i)))
                                Try
                                    If IsNumeric(strSpil(i)) = True Then
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = Val(Trim(strSpil(i)))
                                    Else
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = 99999
                                    End If

                                Catch ex As Exception
                                    WriteLogs("Error 342:" & ex.Message)
                                    Polling_Has_Error = True
                                    Exit For
                                End Try
                            Next


                            WriteLogs("800")

                            If Polling_Has_Error = False Then
                                WriteLogs("801")
                                Try
                                    WriteLogs("802")
                                    RaiseEvent Polling_Terminated(dataloggers)
                                    WriteLogs("803")
                                Catch ex As Exception
                                    WriteLogs("Could not catch error in event Polling_Terminated():" & ex.Message)
                                End Try
                            End If

                        Else
                            ' With a strTempValue of one character or less, no values are written
                            ' and Polling_Terminated is skipped, but the two events below still
                            ' run.
                            WriteLogs("The strValue is too short!")
                        End If
                        Bus_Busy = False

                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343:" & ex.Message)
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If

            Case 1, 11, 111
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop

                ' Cases 1, 11 and 111 share this request and wait logic and differ only in the
                ' command form and the timeouts chosen below.
                read_chan_counter = read_chan_counter + 1

                Bus_Busy = True

                WriteLogs("read_chan_counter:" & read_chan_counter)
                Try
                    ' The ProtocolID property and the PARTO-ADV-CMD configuration item, converted
                    ' implicitly to Boolean, select one bulk request. A value that does not
                    ' convert throws, and the outer Catch logs it. Otherwise each channel of each
                    ' logger is read with its own request.
                    If ProtocolID = 11 And CA.GetConfigItem(RegPath, "PARTO-ADV-CMD") Then

                        res_buffer = ""
                        Me.Waiting_timeout = False
                        Me.Buff_Ready = False
                        Me.tmrWaitingTimeout.Interval = 5000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write("$01ZRT" & Chr(&HD))

                        Do While Buff_Ready = False And Waiting_timeout = False
                            Application.DoEvents()

                        Loop

                        tmrWaitingTimeout.Enabled = False
                        WriteLogs("$01ZRT:[" & res_buffer & "]")
                        If Buff_Ready = True Then
                            Try
                                Dim strSpil() As String
                                ' The bulk reply is separated by '|' and has one field more than
                                ' there are sensors, and the last field is ignored. For example,
                                ' '1.5|2.0|' gives three fields and the values 1.5 and 2.0 for two
                                ' sensors.
                                strSpil = Split(res_buffer, "|", , CompareMethod.Text)

                                If dataloggers(0).Sensors.Count = strSpil.Count - 1 Then
                                    For z As Integer = 0 To strSpil.Count - 2
                                        If IsNumeric(Trim(strSpil(z))) = True Then
                                            dataloggers(0).Sensors(z).Sensor_Value = Val(Trim(strSpil(z)))
                                        Else
                                            dataloggers(0).Sensors(z).Sensor_Value = 99999
                                            WriteLogs("Format Error-2")
                                        End If
                                    Next
                                Else

                                    Polling_Has_Error = True
                                    WriteLogs("Error 3244:Values Count:" & strSpil.Count - 1 & " is not match with channel count:" & dataloggers(0).Sensors.Count)
                                End If
                            Catch ex As Exception
                                Polling_Has_Error = True
                                WriteLogs("Unknown Format Error-1")
                            End Try
                        Else
                            Polling_Has_Error = True
                            WriteLogs("Timing Error")
                        End If
                        res_buffer = ""
                    Else
                        ' Each logger gets a 50 ms pause, and then one request and one wait per
                        ' channel. Each request starts with an empty buffer and freshly cleared
                        ' flags.
                        For logg_count As Integer = 0 To Logger_Count - 1
                            Delay_ms(50)
                            For i As Integer = 0 To dataloggers(logg_count).Logger_ChannelNo - 1

                                res_buffer = ""
                                Me.Waiting_timeout = False
                                Me.Buff_Ready = False
                                ' Only protocol 1 gets the three-second window; protocols 11 and
                                ' 111 wait five seconds per channel.
                                If m_ProtocolID = 1 Then
                                    Me.tmrWaitingTimeout.Interval = 3000
                                Else
                                    Me.tmrWaitingTimeout.Interval = 5000
                                End If

                                tmrWaitingTimeout.Enabled = True
                                ' For the Gantner vendor (compared case-insensitively) and for
                                ' protocol 111, channel addresses are 1-based; otherwise they are
                                ' 0-based. Channel i=0 is sent as HexAddress(1) in the first form
                                ' and HexAddress(0) in the second. The logger address is
                                ' logg_count+1 in both forms.
                                If dataloggers(logg_count).Logger_Vendor = "Gantner" Or m_ProtocolID = 111 Then

                                    SPort.Write("$" & HexAddress(logg_count + 1) & "R" & HexAddress(i + 1) & Chr(&HD))
                                Else
                                    SPort.Write("$" & HexAddress(logg_count + 1) & "R" & HexAddress(i) & Chr(&HD))
                                End If


                                Do While Buff_Ready = False And Waiting_timeout = False
                                    Application.DoEvents()

                                Loop

                                tmrWaitingTimeout.Enabled = False
                                WriteLogs(dataloggers(logg_count).Sensors(i).Sensor_Name & ":" & "[" & res_buffer & "]")
                                If Buff_Ready = True Then
                                    Try
                                        ' Mid(res_buffer, 2) drops the first character of the
                                        ' reply before the text is tested and converted.
                                        If IsNumeric(Trim(Mid(res_buffer, 2))) = True Then
                                            dataloggers(logg_count).Sensors(i).Sensor_Value = Val(Trim(Mid(res_buffer, 2)))
                                        Else
                                            dataloggers(logg_count).Sensors(i).Sensor_Value = 99999
                                            WriteLogs("Format Error-2")
                                        End If
                                    Catch ex As Exception
                                        dataloggers(logg_count).Sensors(i).Sensor_Value = -99999
                                        WriteLogs("Format Error-1")
                                        ' This jump leaves the channel loop without setting
                                        ' Polling_Has_Error. The check at End_1 therefore lets the
                                        ' next logger be polled, and Polling_Terminated can still
                                        ' be raised.
                                        GoTo End_1
                                    End Try
                                Else
                                    Polling_Has_Error = True
                                    WriteLogs("Timing Error")
                                    ' A timeout sets Polling_Has_Error before jumping. End_1 then
                                    ' leaves the logger loop too, so the remaining loggers are not
                                    ' polled and Polling_Terminated is skipped.
                                    GoTo End_1
                                End If

                                res_buffer = ""

                            Next
End_1:
                            If Polling_Has_Error = True Then
                                Exit For
                            End If
                        Next
                    End If
                    If Polling_Has_Error = False Then
                        RaiseEvent Polling_Terminated(dataloggers)
                    Else
                        WriteLogs("Polling_Has_Error=" & Polling_Has_Error)
                    End If
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error:" & ex.Message)
                Finally
                    Bus_Busy = False

                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If

                End Try
            Case 2
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop

                read_chan_counter = read_chan_counter + 1

                Bus_Busy = True

                Dim start_loc_2 As Long
                Dim end_loc_2 As Long
                Dim strSpil() As String
                Dim strTemp As String
                Dim negative_Sum As Boolean
                start_loc_2 = 0
                end_loc_2 = 0
                negative_Sum = False
                res_buffer = ""
                strTemp = ""

                Me.Waiting_timeout = False
                Me.Buff_Ready = False
                Me.tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                Try
                    ' The command MM is framed by the ASCII control characters STX (2) and ETX
                    ' (3).
                    SPort.Write(Chr(2) & "MM" & Chr(3))
                Catch ex As Exception
                    WriteLogs("SPort.Write Error:" & ex.Message)
                    Waiting_timeout = True
                End Try
                WriteLogs("Waiting for MM...")
                Do While Buff_Ready = False And Waiting_timeout = False
                    Application.DoEvents()
                Loop

                tmrWaitingTimeout.Enabled = False
                WriteLogs("MM free")
                If Buff_Ready = True Then
                    Try
                        Dim strCh() As String
                        Dim strIns() As String


                        strSpil = Split(res_buffer, Chr(13) & Chr(10))
                        ' Or evaluates both sides, so strSpil(start_loc_2) is read before the
                        ' bounds test. If no line contains 'Instantaneous', the index runs past
                        ' the end and the read throws. The outer Catch then logs Error 343, and no
                        ' event is raised.
                        Do Until strSpil(start_loc_2).Contains("Instantaneous") = True Or start_loc_2 >= strSpil.Count

                            start_loc_2 = start_loc_2 + 1

                        Loop
                        Do Until strSpil(end_loc_2).Contains("END") = True Or end_loc_2 >= strSpil.Count

                            end_loc_2 = end_loc_2 + 1

                        Loop
                        WriteLogs("start_loc_2:" & start_loc_2 & "end_loc_2:" & end_loc_2 & " strSpil.Count:" & strSpil.Count)

                        ' Data rows start four lines after the 'Instantaneous' header and stop
                        ' before the 'END' line. Row l feeds Sensors(l - (start_loc_2 + 4)). For
                        ' example, a header at 2 and END at 10 give rows 6 to 9 for Sensors(0) to
                        ' Sensors(3).
                        For l As Long = start_loc_2 + 4 To end_loc_2 - 1
                            strTemp = strSpil(l)
                            strCh = Split(strTemp, ":")
                            ' ToUpper makes the test case-insensitive. The first PRECIPITATION row
                            ' keeps its label, the next one gets '-Sum' appended, and the toggle
                            ' then resets. Matching rows therefore alternate plain, -Sum, plain,
                            ' -Sum.
                            If Trim(strCh(0)).ToUpper.Contains("PRECIPITATION") = True Then
                                If negative_Sum = False Then
                                    negative_Sum = True
                                Else
                                    If negative_Sum = True Then
                                        strCh(0) &= "-Sum"
                                        negative_Sum = False
                                    End If

                                End If
                            Else

                            End If

                            WriteLogs("[" & l.ToString() & "]:" & strCh(0) & ":" _
                                          & strCh(1))

                            ' The row label must contain the sensor's Sensor_Name, compared
                            ' case-sensitively. On a mismatch the row is only logged, and that
                            ' sensor keeps its previous value.
                            If strCh(0).Contains(dataloggers(0).Sensors(l - (start_loc_2 + 4)).Sensor_Name) = True Then
                                ' The value is the first space-separated token after the colon.
                                ' 'Air temp: 21.4 C' gives '21.4 C', and then 21.4.
                                strIns = Split(Trim(strCh(1)), Chr(32))

                                Try
                                    If IsNumeric(Trim(strIns(0))) = True Then
                                        dataloggers(0).Sensors(l - (start_loc_2 + 4)).Sensor_Value = Val(Trim(strIns(0)))
                                    Else
                                        dataloggers(0).Sensors(l - (start_loc_2 + 4)).Sensor_Value = 99999

                                    End If
                                Catch ex As Exception
                                    WriteLogs("Error 342:" & ex.Message)
                                    WriteLogs("Channel Value:" & Trim(strIns(0)), False)

                                    Polling_Has_Error = True

                                    ' An exception sets the error flag and ends the row loop, so
                                    ' later sensors keep their old values and Polling_Terminated
                                    ' is skipped.
                                    Exit For
                                End Try
                            Else
                                WriteLogs("Error 341")
                                WriteLogs("Invalid Channel Name:" & _
                                               strCh(0) & "<>" & _
                                               dataloggers(0).Sensors(l - (start_loc_2 + 4)).Sensor_Name)
                            End If

                        Next


                        If Polling_Has_Error = False Then
                            Try
                                RaiseEvent Polling_Terminated(dataloggers)
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated():" & ex.Message)
                            End Try
                        End If

                        Bus_Busy = False
                        '-----------------------------------------
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try

                    Catch ex As Exception
                        WriteLogs("Error 343:" & ex.Message)

                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If

                    End Try
                Else
                    res_buffer = ""
                End If

                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
            Case 21

                Dim start_loc_2 As Long
                Dim end_loc_2 As Long

                start_loc_2 = 0
                end_loc_2 = 0

                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop

                read_chan_counter = read_chan_counter + 1

                Bus_Busy = True

                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write(Chr(2) & "MM" & Chr(3))

                Do While Buff_Ready = False And Waiting_timeout = False
                    Application.DoEvents()

                Loop

                tmrWaitingTimeout.Enabled = False
                If Buff_Ready = True Then

                    Try
                        Dim strCh() As String
                        Dim strTemp As String = ""
                        Dim strIns() As String

                        Dim strSpil() As String

                        strSpil = Split(res_buffer, Chr(13) & Chr(10))
                        ' This uses the same two marker searches as case 2, with 'Momentane' as
                        ' the header. Data rows start three lines after it instead of four.
                        Do Until strSpil(start_loc_2).Contains("Momentane") = True Or start_loc_2 >= strSpil.Count

                            start_loc_2 = start_loc_2 + 1

                        Loop
                        Do Until strSpil(end_loc_2).Contains("END") = True Or end_loc_2 >= strSpil.Count

                            end_loc_2 = end_loc_2 + 1

                        Loop
                        WriteLogs("start_loc_2:" & start_loc_2 & "end_loc_2:" & end_loc_2 & " strSpil.Count:" & strSpil.Count)

                        ' There is no label check here: row l always feeds Sensors(l -
                        ' (start_loc_2 + 3)) by position alone.
                        For l As Long = start_loc_2 + 3 To end_loc_2 - 1
                            strTemp = strSpil(l)
                            strCh = Split(strTemp, ":")
                            ' A row without a colon makes strCh(1) throw outside the inner Try.
                            ' The outer Catch then logs the error, and none of the events is
                            ' raised.
                            strIns = Split(Trim(strCh(1)), Chr(32))
                            WriteLogs("[" & l.ToString() & "]:" & strSpil(l) & ":[" & Get_Numeric_Part(Trim(strIns(0))) & "]")

                            Try
                                ' Get_Numeric_Part is applied to the first token after the colon
                                ' before it is tested and converted.
                                If IsNumeric(Get_Numeric_Part(Trim(strIns(0)))) = True Then
                                    dataloggers(0).Sensors(l - (start_loc_2 + 3)).Sensor_Value = Val(Get_Numeric_Part(Trim(strIns(0))))
                                Else
                                    dataloggers(0).Sensors(l - (start_loc_2 + 3)).Sensor_Value = 99999

                                End If
                            Catch ex As Exception
                                WriteLogs("Error 342:" & ex.Message)
                                WriteLogs("Channel Value:" & Trim(strIns(0)), False)

                                Polling_Has_Error = True

                                Exit For
                            End Try

                        Next
                        If Polling_Has_Error = False Then
                            RaiseEvent Polling_Terminated(dataloggers)
                        End If

                        Bus_Busy = False
                        '-----------------------------------------
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try

                    Catch ex As Exception
                        WriteLogs("ReadChannels() Error:" & ex.Message)
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If

                    End Try
                Else
                    res_buffer = ""
                End If

                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
            Case 3
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                read_chan_counter = read_chan_counter + 1
                Bus_Busy = True

                Me.Waiting_timeout = False
                Me.Buff_Ready = False
                Me.tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                res_buffer = ""
                ' The request is STX, '01', ESC, 'A' and then a carriage return.
                SPort.Write(Chr(2) & "01" & Chr(27) & "A" & Chr(13))
                Do While Buff_Ready = False And Waiting_timeout = False
                    Application.DoEvents()

                Loop

                tmrWaitingTimeout.Enabled = False
                If Buff_Ready = True Then
                    Try
                        Dim strSpil() As String

                        WriteLogs("ONLINE:[" & res_buffer & "]" & vbCrLf)
                        ' The reply is split on '|' (character 124). The first and last fields are
                        ' skipped, so there must be exactly two more fields than sensors.
                        strSpil = Split(res_buffer, Chr(124))

                        WriteLogs("dataloggers(0).Sensors.Count=" & dataloggers(0).Sensors.Count)
                        WriteLogs("strSpil.Count - 2=" & (strSpil.Count - 2))
                        If dataloggers(0).Sensors.Count = strSpil.Count - 2 Then
                            For i As Integer = 1 To strSpil.Count - 2
                                Try
                                    ' Mid from position 5 drops each field's first four
                                    ' characters. 'ABCD23.5' gives '23.5', which is stored as
                                    ' 23.5.
                                    If IsNumeric(Mid(strSpil(i), 5)) = True Then
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = Val(Mid(strSpil(i), 5))
                                    Else
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(i) & "]" & vbCrLf)
                                    End If
                                Catch ex As Exception
                                    dataloggers(0).Sensors(i - 1).Sensor_Value = -99999
                                    WriteLogs("Error:311 [" & strSpil(i) & "]" & vbCrLf)
                                End Try
                            Next
                        Else
                            ' On a count mismatch no value is written. The error shows only
                            ' through the two counts logged above, and Polling_Terminated is
                            ' skipped.
                            Polling_Has_Error = True

                        End If
                        If Polling_Has_Error = False Then
                            RaiseEvent Polling_Terminated(dataloggers)
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try
                    Catch ex As Exception
                        WriteLogs("ReadChannels() Error:" & ex.Message)
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If

                    End Try
                Else
                    res_buffer = ""
                End If


                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
            Case 4 'SAP/Parto
                'partonegar
                Dim errorLine As Long = 0
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop

                ' The half-second pause falls after the bus has been freed and before this call
                ' claims it.
                Delay_ms(500)

                read_chan_counter = read_chan_counter + 1

                Bus_Busy = True
                Me.Waiting_timeout = False
                Me.Buff_Ready = False
                Me.tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                res_buffer = ""
                Visala_Rec_Status = 0
                Try
                    ' The request is 'rep ' plus strPartoCommand, ended by CR LF. A failed write
                    ' marks the wait as timed out, as in case 45.
                    SPort.Write("rep " & strPartoCommand & Chr(13) & Chr(10))
                Catch ex As Exception
                    WriteLogs("SPort.Write Error:" & ex.Message)
                    Waiting_timeout = True
                End Try
                Do While Buff_Ready = False And Waiting_timeout = False
                    Application.DoEvents()
                Loop

                tmrWaitingTimeout.Enabled = False
                If Buff_Ready = True Then
                    Try
                        '___________ ONLINE Response of Visala ________________
                        WriteLogs("===================TCOnline========================")
                        WriteLogs(res_buffer)
                        WriteLogs("===================================================")
                        'To Fix The value for Partonegar

                        If strPartoCommand = "partonegar" Then
                            Dim strSpil() As String
                            Dim strKh() As String
                            strSpil = Split(res_buffer, Chr(13) & Chr(10))
                            ' Only the second line of the reply is used. It is split on ';', and
                            ' fields from index 3 onward are name:value pairs, with field 3
                            ' feeding Sensors(0). For example, 'a;b;c;T:21.5;H:40' gives 21.5 and
                            ' 40.
                            strKh = Split(Trim(strSpil(1)), ";")
                            For i1 As Integer = 3 To strKh.Count - 1
                                strSpil = Split(Trim(strKh(i1)), ":")
                                Try
                                    If IsNumeric(strSpil(1)) = True Then
                                        dataloggers(0).Sensors(i1 - 3).Sensor_Value = Val(strSpil(1))
                                    Else
                                        dataloggers(0).Sensors(i1 - 3).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(1) & "]")
                                    End If
                                Catch ex As Exception
                                    dataloggers(0).Sensors(i1 - 3).Sensor_Value = -999999
                                    WriteLogs("Error:311 " & ex.Message)
                                End Try
                            Next i1
                        Else
                            Dim strSpil() As String
                            Dim Value_1 As String
                            Dim start_loc As Long

                            WriteLogs("Analizing Channel List by rep " & strPartoCommand & "... ")
                            strSpil = Split(res_buffer, Chr(13) & Chr(10))
                            'for find maximum char of values channels
                            For find_max_index As Integer = 0 To strSpil.Count - 1
                                ' The value row is the first line whose trimmed length exceeds 20
                                ' characters. If no line does, start_loc keeps 0 and the first
                                ' line is used.
                                If Trim(strSpil(find_max_index)).Length > 20 Then
                                    start_loc = find_max_index
                                    Exit For
                                End If
                            Next
                            Value_1 = Trim(strSpil(start_loc))
                            ' Replacing the longest runs first turns any run of one to six spaces
                            ' into a single ';', so '12.5   3.0  7' becomes '12.5;3.0;7'. Seven
                            ' spaces become ';;', which yields an empty, non-numeric field stored
                            ' as 99999.
                            Value_1 = Value_1.Replace("      ", ";")
                            Value_1 = Value_1.Replace("     ", ";")
                            Value_1 = Value_1.Replace("    ", ";")
                            Value_1 = Value_1.Replace("   ", ";")
                            Value_1 = Value_1.Replace("  ", ";")
                            Value_1 = Value_1.Replace(" ", ";")
                            WriteLogs("Visala Online Response:" & Value_1 & " dataloggers(0).Logger_ChannelNo:" & dataloggers(0).Logger_ChannelNo)

                            strSpil = Split(Value_1, ";")
                            errorLine = 1

                            ' Exactly Logger_ChannelNo fields are read, by position. A field
                            ' beyond the end of strSpil throws inside the inner Try, so each
                            ' missing one is stored as -999999.
                            For i0 As Integer = 0 To dataloggers(0).Logger_ChannelNo - 1
                                errorLine = 2
                                Try
                                    If IsNumeric(strSpil(i0)) = True Then
                                        dataloggers(0).Sensors(i0).Sensor_Value = Val(strSpil(i0))
                                    Else
                                        dataloggers(0).Sensors(i0).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(i0) & "]")
                                    End If

                                Catch ex As Exception
                                    dataloggers(0).Sensors(i0).Sensor_Value = -999999
                                    WriteLogs("Error:311 " & ex.Message)
                                End Try
                            Next
                        End If

                        ' errorLine marks the step reached, so the catch below can log where an
                        ' exception occurred.
                        errorLine = 3 '"THIRD STEP"
                        ' In this case the event is raised whenever a reply arrived, regardless of
                        ' parse errors.
                        RaiseEvent Polling_Terminated(dataloggers)
                        errorLine = 4 '"FOURTH STEP"
                        Bus_Busy = False
                        '-----------------------------------------
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                        End Try
                        errorLine = 5 '"FIFTH STEP"
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                        End Try
                        errorLine = 6 '"SIXTH STEP"
                    Catch ex As Exception
                        WriteLogs("Error:312 " & ex.Message & " Error Line:" & errorLine)
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample = True Then
                            SamplingTimer.Enabled = True
                        End If

                    End Try

                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample = True Then
                    SamplingTimer.Enabled = True
                End If
            Case 31
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                read_chan_counter = read_chan_counter + 1
                Bus_Busy = True
                Try
                    ' If IsConnected is False no request is sent and Polling_Terminated is
                    ' skipped, but the two events below are still raised.
                    If IsConnected() = True Then
                        Dim TempConverter As New List(Of Byte)
                        ' The one-byte request payload is wrapped by Encoder into the frame that
                        ' is written to SPort.
                        TempConverter.Add(&HF)
                        Waiting_timeout = False
                        Me.tmrWaitingTimeout.Interval = 2000
                        Buff_Ready = False
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(Encoder(TempConverter.ToArray(), 0), 0, Encoder(TempConverter.ToArray(), 0).Length)
                        ' LastIndex is zeroed before the wait and again on every exit path through
                        ' Finally.
                        LastIndex = 0
                        Do Until Waiting_timeout = True Or Buff_Ready = True
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then
                            Dim TempCount As New Byte
                            TempCount = 0
                            Dim tSnap As SNAP
                            ' Decoder turns s_bytes into a SNAP, and the device id is taken from
                            ' element 1 of its SAB1.
                            tSnap = Decoder(s_bytes)
                            _DeviceID = tSnap.SAB1(1)
                            Dim tempSensorValue As New List(Of Byte)
                            Dim tInt As UInt32
                            tInt = 0
                            tempSensorValue.Clear()
                            For i As Integer = 0 To 3
                                tempSensorValue.Add(tSnap.DB1(i))
                            Next
                            Dim cnt As Integer = 1
                            tempSensorValue.Clear()
                            ' From DB1 index 4 onward, bytes are gathered in groups of eight. cnt
                            ' reaches a multiple of 8 on every eighth byte, and that byte
                            ' completes the group. TempCount advances once per group, so group k
                            ' fills Sensors(k), and bytes left after the last full group are
                            ' ignored.
                            For i As Integer = 4 To tSnap.DB1.Count - 1
                                If cnt Mod 8 = 0 Then
                                    tempSensorValue.Add(tSnap.DB1(i))
                                    Dim TT As New List(Of Byte)
                                    Dim BCounter As Byte
                                    BCounter = 0
                                    ' Both loops copy tempSensorValue in its original order, so TT
                                    ' holds the eight bytes unchanged; the reordering happens when
                                    ' TT1 is built.
                                    For BB As Integer = 4 To 7
                                        TT.Add(tempSensorValue(BCounter))
                                        BCounter += 1
                                    Next
                                    For BB As Integer = 0 To 3
                                        TT.Add(tempSensorValue(BCounter))
                                        BCounter += 1
                                    Next
                                    Dim TT1 As New List(Of Byte)
                                    For BB As Integer = 4 To 7
                                        TT1.Add(TT(BB))
                                    Next
                                    For BB As Integer = 0 To 3
                                        TT1.Add(TT(BB))
                                    Next
                                    dataloggers(0).Sensors(TempCount).Sensor_Value = System.BitConverter.ToDouble(TT1.ToArray(), 0)
                                    TempCount += 1
                                    tempSensorValue.Clear()
                                Else
                                    tempSensorValue.Add(tSnap.DB1(i))
                                End If
                                cnt += 1
                            Next
                            ' The event is raised whenever a reply arrived; Polling_Has_Error is
                            ' not consulted in this case.
                            RaiseEvent Polling_Terminated(dataloggers)
                        Else
                            LastIndex = 0
                        End If
                    Else
                        LastIndex = 0
                    End If

                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error:" & ex.Message)
                Finally
                    If m_auto_sample Then SamplingTimer.Enabled = True
                    Bus_Busy = False
                    LastIndex = 0
                End Try
            Case 32
                SamplingTimer.Enabled = False
                Do Until Not Bus_Busy = True
                    Application.DoEvents()
                Loop
                read_chan_counter = read_chan_counter + 1

                Bus_Busy = True
                Try
                    ' A wake-up sequence is written before any request. WakeUp_Tropos is called
                    ' once for the bytes and again for the count.
                    SPort.Write(Me.WakeUp_Tropos().ToArray, 0, Me.WakeUp_Tropos.Count)
                    Buff_Ready = False
                    ' There are up to ten attempts, each with a one-second reply window. After a
                    ' failed attempt a three-second Thread.Sleep blocks the message loop, so the
                    ' worst case is about 10 × (1 + 3) = 40 seconds.
                    For index As Integer = 0 To 9
                        TempConverter = New List(Of Byte)
                        TempConverter.Add(&HF)
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder(TempConverter.ToArray(), 0).ToArray)
                        CommandType = 0
                        Me.tmrWaitingTimeout.Interval = 1000
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        Do Until Waiting_timeout = True Or Buff_Ready = True
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then
                            Exit For
                        End If
                        System.Threading.Thread.Sleep(3000)
                    Next index
                    If Buff_Ready Then

                        Dim SkipIndex As Integer = 0
                        Dim TP_Bytes As New List(Of Byte)
                        For ch_index As Integer = 0 To TroposSensorList.Count - 1
                            TP_Bytes = New List(Of Byte)
                            ' Channel ch_index reads four bytes from RecivedSnap(0).DB1 starting
                            ' at 7 + 4 × ch_index. For example, channel 2 uses bytes 15 to 18,
                            ' converted with BitConverter.ToSingle in the machine's byte order.
                            SkipIndex = 7 + ch_index * 4
                            Select Case ch_index

                                Case Else
                                    For Byte_index As Integer = SkipIndex To SkipIndex + 3
                                        TP_Bytes.Add(RecivedSnap(0).DB1(Byte_index))
                                    Next
                            End Select

                            Dim Tropos_value As Single
                            Tropos_value = BitConverter.ToSingle(TP_Bytes.ToArray(), 0)
                            Dim Tr_Sensor As TPSSEN
                            ' The list item is copied, its Value is changed, and the copy is
                            ' stored back into the same slot before the value is logged and copied
                            ' to the sensor.
                            Tr_Sensor = TroposSensorList(ch_index)
                            Tr_Sensor.Value = Tropos_value
                            TroposSensorList(ch_index) = Tr_Sensor
                            WriteLogs(TroposSensorList(ch_index).Type & "=" & Tropos_value.ToString & TroposSensorList(ch_index).Unit)
                            dataloggers(0).Sensors(ch_index).Sensor_Value = Tropos_value
                        Next ch_index
                    Else

                        ' If all ten attempts fail, the exception goes to the Catch below, which
                        ' logs it. None of the three events is raised and no sensor value changes.
                        Throw New Exception("Can not get Device ID.")
                    End If
                    RaiseEvent Polling_Terminated(dataloggers)
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs():" & ex.Message)
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch():" & ex.Message)
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error:" & ex.Message)
                Finally
                    If m_auto_sample Then SamplingTimer.Enabled = True
                    Bus_Busy = False
                    LastIndex = 0
                End Try

        End Select
        ' This runs once after every case that increments the counter at its start.
        Select Case m_ProtocolID
            Case 45, 1, 11, 111, 2, 21, 3, 4, 31, 32
                read_chan_counter = read_chan_counter - 1
        End Select
    End Sub

#End Region
End Class
