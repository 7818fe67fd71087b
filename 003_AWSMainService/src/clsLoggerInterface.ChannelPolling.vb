' Polls one configured source of readings and writes the values into the Sensor_Value of the
' sensors in dataloggers, with m_ProtocolID choosing a serial command exchange, a folder reader or
' a live-value call. The serial cases share one handshake: Bus_Busy guards the port,
' tmrWaitingTimeout bounds the wait, and the wait ends when Buff_Ready or Waiting_timeout turns
' True while Application.DoEvents runs pending events, after which res_buffer holds the reply. A
' successful parse raises Polling_Terminated, then Bus_Busy is cleared before
' Good_Time_For_Read_Logs and Good_Time_For_Synch are raised. SamplingTimer is stopped on entry
' and restarted on exit when m_auto_sample is set.
Imports System.ServiceProcess
Imports System.Configuration.Install
Imports System.IO.Ports
Imports System.Windows.Forms
Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Runs one polling pass on the calling thread and does not return until the reply arrives, the
    ''' wait times out or the reader call finishes. While it waits, DoEvents keeps the message loop
    ''' running. A sensor the branch cannot read keeps its old Sensor_Value unless the branch writes
    ''' a fixed number such as 99999 or -99999 in its place.
    ''' </summary>
    Public Sub ReadChannels()

        ' Holds the return value of the reader calls in cases 71, 72, 73, 5 and 6. A Long starts
        ' at 0, so if a reader throws before returning, the later comparisons see 0.
        Dim lngResult As Long
        Dim strSpil() As String
        Dim strSpil2() As String
        Dim strSpil3() As String
        Dim strBuffer As String
        Dim strTempValue As String = ""
        Dim LoggerTime As DateTime
        ' A branch sets this when the reply cannot be mapped onto the sensors. While it is True,
        ' Polling_Terminated is withheld, even though sensors written before the failure keep
        ' their new values.
        Dim ErrorFlag As Boolean = False
        ' Case 4 steps this through its stages and writes it into its error log entry, so a logged
        ' exception shows which stage of the reply handling it came from.
        Dim ErrorLine As Long = 0
        ' Each protocol id has its own branch. An id with no matching Case does nothing, leaving
        ' sensors, timers and read_chan_counter untouched.
        Select Case m_ProtocolID
            Case 45
                ' Stopping the sampling timer first keeps another poll from starting while this
                ' one waits inside DoEvents. The timer is turned back on only at the end, and only
                ' when m_auto_sample is True.
                SamplingTimer.Enabled = False
                ' Another exchange may still own the port. DoEvents lets its events run until it
                ' clears Bus_Busy. Without this wait, two commands could interleave on SPort and
                ' mix their replies in res_buffer.
                While Bus_Busy
                    Application.DoEvents()
                End While
                ' This is paired with the decrement after the Select, so the counter is one higher
                ' only while this read runs.
                read_chan_counter += 1
                Bus_Busy = True
                ' The flags and the buffer must be reset before the command is written. Otherwise
                ' a reply or timeout left over from the previous exchange would end the wait at
                ' once.
                Waiting_timeout = False
                Buff_Ready = False
                ' The timer Interval is in milliseconds, so this branch waits up to about three
                ' seconds for the reply.
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                res_buffer = ""
                Try
                    SPort.Write("0R0" & vbCrLf)
                Catch ex As Exception
                    WriteLogs("SPort.Write Error: " & ex.Message, "Error_Log")
                    ' A failed write will never produce a reply. Marking the wait as timed out
                    ' makes the loop below exit at once, and the branch falls through to the
                    ' no-reply path.
                    Waiting_timeout = True
                End Try
                ' Nothing in this loop changes either flag, so they can only change while DoEvents
                ' processes pending events. The loop ends on a complete reply or on the timeout,
                ' whichever comes first.
                While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                End While
                ' Stopping the wait timer as soon as the loop ends keeps a late tick from setting
                ' Waiting_timeout while the reply is being parsed.
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        WriteLogs("ONLINE:[" & res_buffer & "]", "Info")
                        ' The reply is comma separated and its first field is skipped. It must
                        ' therefore carry exactly one field more than there are sensors, and field
                        ' i goes to sensor i - 1.
                        strSpil = Split(res_buffer, ",")
                        If dataloggers(0).Sensors.Count = strSpil.Count - 1 Then
                            For i As Integer = 1 To strSpil.Count - 1
                                ' Each field is split at "=" and the last character of the part
                                ' after it is dropped, so "x=12.5U" yields "12.5" and stores 12.5.
                                ' A field without "=", or with nothing after it, throws here,
                                ' outside the inner Try. The whole reply then ends in the outer
                                ' Catch and no event is raised.
                                strSpil2 = Split(strSpil(i), "=")
                                strTempValue = strSpil2(1)
                                strTempValue = strTempValue.Substring(0, strTempValue.Length - 1)
                                Try
                                    ' Non-numeric text stores 99999 and is logged. Any exception
                                    ' while storing stores -99999 instead. In both cases the loop
                                    ' moves on to the next field.
                                    If IsNumeric(strTempValue) Then
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = Val(strTempValue)
                                    Else
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(i) & "]" & vbCrLf, "Info")
                                    End If
                                Catch ex As Exception
                                    dataloggers(0).Sensors(i - 1).Sensor_Value = -99999
                                    WriteLogs("Error:311 [" & strSpil(i) & "]" & vbCrLf, "Info")
                                End Try
                            Next
                        Else
                            ' On a count mismatch no sensor is touched and ErrorFlag withholds
                            ' Polling_Terminated. The log and synch events below are still raised.
                            WriteLogs("Error 6710>strSpil.Count - 1:" & (strSpil.Count - 1) & " dataloggers(0).Sensors.Count:" & dataloggers(0).Sensors.Count, "Info")
                            ErrorFlag = True
                        End If
                        If Not ErrorFlag Then
                            RaiseEvent Polling_Terminated(dataloggers)
                        End If
                        ' Bus_Busy is released before the two notifications so that a handler
                        ' which needs the port can claim it. A handler waiting on Bus_Busy while
                        ' it was still True would spin in DoEvents forever, because this method
                        ' cannot continue until the handler returns.
                        Bus_Busy = False
                        ' Each notification has its own Try, so an exception from the log handler
                        ' does not stop the synch handler from running.
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 1230: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                ' These lines run after both outcomes. On the no-reply path, where the Finally
                ' above never ran, they are what restores the port and the timer.
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 71
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                Bus_Busy = True
                Try
                    ' This branch reads values from files instead of the port. The folder is the
                    ' BUOY-DATAFOLDER config value, followed by the current four-digit year and
                    ' then the name MonthNameByNo returns for the current month number, each
                    ' ending in a backslash. The sensor collection is passed in for the reader to
                    ' fill.
                    lngResult = ReadParamValue(CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER") & Now.ToString("yyyy") & "\" & MonthNameByNo(CByte(Val(Now.ToString("MM")))) & "\", dataloggers(0).Sensors)
                    ' Every sensor is logged with its last update time, name and value, whether or
                    ' not the reader changed it.
                    For i As Integer = 0 To dataloggers(0).Sensors.Count - 1
                        WriteLogs("[" & dataloggers(0).Sensors(i).Sensor_LastUpdate.ToString("yyyy/MM/dd HH:mm:ss") & "] " & dataloggers(0).Sensors(i).Sensor_Name & ":" & dataloggers(0).Sensors(i).Sensor_Value, "Info")
                    Next
                    ErrorFlag = False
                Catch ex As Exception
                    ErrorFlag = True
                    WriteLogs("Error in ReadParamValue:" & lngResult & ": " & ex.Message, "Error_Log")
                End Try
                ' The result must equal the logger's channel count exactly. Any other value,
                ' including the 0 left when the reader throws, skips the events and only clears
                ' the buffer.
                If lngResult = dataloggers(0).Logger_ChannelNo Then
                    Try
                        Try
                            ' The first sensor's update time becomes the logger's LastUpdate. If
                            ' there is no first sensor to read, the current time is used instead;
                            ' formatting and reparsing it drops the fractions of a second.
                            LoggerTime = dataloggers(0).Sensors(0).Sensor_LastUpdate
                            dataloggers(0).LastUpdate = LoggerTime
                        Catch ex As Exception
                            LoggerTime = CDate(Now.ToString("yyyy/MM/dd HH:mm:ss"))
                            dataloggers(0).LastUpdate = LoggerTime
                        End Try
                        If Not ErrorFlag Then
                            Try
                                ' The "802" and "803" entries bracket the event, so a log showing
                                ' 802 without 803 points to a handler that threw.
                                WriteLogs("802", "Info")
                                RaiseEvent Polling_Terminated(dataloggers)
                                WriteLogs("803", "Info")
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated(): " & ex.Message, "Error_Log")
                            End Try
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 72
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                Bus_Busy = True
                Try
                    ' The flow matches case 71, except that the reader gets the configured data
                    ' folder itself, with no year or month subfolders appended.
                    lngResult = AANDERAA_ReadParamValue(CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER"), dataloggers(0).Sensors)
                    For i As Integer = 0 To dataloggers(0).Sensors.Count - 1
                        WriteLogs("[" & dataloggers(0).Sensors(i).Sensor_LastUpdate.ToString("yyyy/MM/dd HH:mm:ss") & "] " & dataloggers(0).Sensors(i).Sensor_Name & ":" & dataloggers(0).Sensors(i).Sensor_Value, "Info")
                    Next
                    ErrorFlag = False
                Catch ex As Exception
                    ErrorFlag = True
                    WriteLogs("Error in ReadParamValue:" & lngResult & ": " & ex.Message, "Error_Log")
                End Try
                If lngResult = dataloggers(0).Logger_ChannelNo Then
                    Try
                        Try
                            LoggerTime = dataloggers(0).Sensors(0).Sensor_LastUpdate
                            dataloggers(0).LastUpdate = LoggerTime
                        Catch ex As Exception
                            LoggerTime = CDate(Now.ToString("yyyy/MM/dd HH:mm:ss"))
                            dataloggers(0).LastUpdate = LoggerTime
                        End Try
                        If Not ErrorFlag Then
                            Try
                                WriteLogs("802", "Info")
                                RaiseEvent Polling_Terminated(dataloggers)
                                WriteLogs("803", "Info")
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated(): " & ex.Message, "Error_Log")
                            End Try
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 73
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                Bus_Busy = True
                Try
                    lngResult = OCEANOR_ReadParamValue(CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER"), dataloggers(0).Sensors)
                    ' The sensors are logged and the pass counted as good only for a positive
                    ' result. Because the later check also demands equality with Logger_ChannelNo,
                    ' a result that passes here can still be dropped there.
                    If lngResult > 0 Then
                        For i As Integer = 0 To dataloggers(0).Sensors.Count - 1
                            WriteLogs("[" & dataloggers(0).Sensors(i).Sensor_LastUpdate.ToString("yyyy/MM/dd HH:mm:ss") & "] " & dataloggers(0).Sensors(i).Sensor_Name & ":" & dataloggers(0).Sensors(i).Sensor_Value, "Info")
                        Next
                        ErrorFlag = False
                    Else
                        ErrorFlag = True
                    End If
                Catch ex As Exception
                    ErrorFlag = True
                    WriteLogs("Error in ReadParamValue:" & lngResult & ": " & ex.Message, "Error_Log")
                End Try
                If lngResult = dataloggers(0).Logger_ChannelNo Then
                    Try
                        Try
                            LoggerTime = dataloggers(0).Sensors(0).Sensor_LastUpdate
                            dataloggers(0).LastUpdate = LoggerTime
                        Catch ex As Exception
                            LoggerTime = CDate(Now.ToString("yyyy/MM/dd HH:mm:ss"))
                            dataloggers(0).LastUpdate = LoggerTime
                        End Try
                        If Not ErrorFlag Then
                            Try
                                RaiseEvent Polling_Terminated(dataloggers)
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated(): " & ex.Message, "Error_Log")
                            End Try
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 44
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                Bus_Busy = True
                Try
                    WriteLogs("Send:MES", "Info")
                    delay_ms(500)
                    Visala_Rec_Status = 0
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    ' This branch allows up to fifteen seconds for the reply, far longer than the
                    ' three seconds used by most other serial branches.
                    tmrWaitingTimeout.Interval = 15000
                    tmrWaitingTimeout.Enabled = True
                    ' This write is not in its own Try, so a port error jumps to the outer Catch
                    ' and skips both notifications.
                    SPort.Write("MES" & vbCrLf)
                    While Not Buff_Ready And Not Waiting_timeout
                        Application.DoEvents()
                    End While
                    tmrWaitingTimeout.Enabled = False
                    Dim LineCounter As Long = 0
                    If Buff_Ready Then
                        WriteLogs("===============Response Of MES=====================", "Info")
                        Dim strValues As String = ""
                        Dim strItem As String = ""
                        ' The reply is cut into lines. Empty lines and lines containing "MES" or
                        ' ">" are dropped, and each remaining line is appended with a trailing
                        ' comma. For example, lines "MES", "TA 21.3 C", "RH 45 %", ">" give "TA
                        ' 21.3 C,RH 45 %,".
                        strSpil = Split(res_buffer, vbCrLf)
                        For i As Integer = 0 To strSpil.Count - 1
                            If Not strSpil(i).Contains("MES") And Not strSpil(i).Contains(">") And strSpil(i) <> "" Then
                                strValues = strValues & strSpil(i) & ","
                            End If
                        Next
                        WriteLogs(strValues, "Info")
                        ' Each comma piece is one reading. It is split on spaces, and the first
                        ' non-empty token after the label is the value, so "TA 21.3 C" stores
                        ' 21.3. "TA  21.3", with two spaces, skips the empty token and still
                        ' stores 21.3. Exit For keeps later tokens, such as the unit, from
                        ' overwriting it.
                        strSpil = Split(strValues, ",")
                        For i As Integer = 0 To strSpil.Count - 1
                            strItem = Trim(strSpil(i))
                            If strItem <> "" Then
                                LineCounter += 1
                                strSpil2 = Split(strItem, " ")
                                For j As Integer = 1 To strSpil2.Count - 1
                                    If strSpil2(j) <> "" Then
                                        Try
                                            If IsNumeric(strSpil2(j)) Then
                                                ' The sensor index is the position in the comma
                                                ' split, so sensor i receives the i-th reading line.
                                                ' A line that itself contains a comma would shift
                                                ' every later reading by one.
                                                dataloggers(0).Sensors(i).Sensor_Value = Val(strSpil2(j))
                                            Else
                                                dataloggers(0).Sensors(i).Sensor_Value = 99999
                                                WriteLogs("Error:709 [" & strSpil2(j) & "]", "Info")
                                            End If
                                            Exit For
                                        Catch ex As Exception
                                            dataloggers(0).Sensors(i).Sensor_Value = -999999
                                            WriteLogs("Error:711  " & ex.Message, "Error_Log")
                                            Exit For
                                        End Try
                                    End If
                                Next
                            End If
                        Next
                        WriteLogs("===================================================", "Info")
                        ' Polling_Terminated is raised here without checking ErrorFlag and outside
                        ' its own Try. A handler exception therefore lands in the outer Catch, and
                        ' the log and synch notifications are skipped.
                        RaiseEvent Polling_Terminated(dataloggers)
                    Else
                        ' With no reply nothing is stored and Polling_Terminated is not raised,
                        ' but both notifications below still run.
                        WriteLogs("Error 791", "Error_Log")
                    End If
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                    End Try
                Catch ex As Exception
                    WriteLogs("Error 792:  " & ex.Message, "Error_Log")
                Finally
                    res_buffer = ""
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 5
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                Bus_Busy = True
                Try
                    ' The values copied below are read from the module list after Get_Live_Values
                    ' returns. Only a result of 0 lets them be copied; any other result still
                    ' raises the two notifications.
                    lngResult = Get_Live_Values()
                    ErrorLine = 1
                    If lngResult = 0 Then
                        Dim Chan_Counter As Byte = 0
                        Dim LoggerIndex As Integer = 0
                        ' Modules map to dataloggers by order: the first module feeds
                        ' dataloggers(0), the second feeds dataloggers(1), and so on.
                        For Each Module_Item As clsModule_Details In Lufft_Module_List
                            Chan_Counter = 0
                            For Each Channel_Item As clsChannel_Details In Module_Item.Channels
                                WriteLogs("UI> Channel_Name:" & Channel_Item.Channel_Name & " Index:" & Channel_Item.Index & " Channel_Value:" & Channel_Item.Channel_Value, "Info")
                                Try
                                    ' Only active channels take a sensor slot, so Chan_Counter
                                    ' counts active channels. With channels that are active,
                                    ' inactive, active, the values go to sensors 0 and 1.
                                    If Channel_Item.Active Then
                                        Try
                                            ' A value inside the channel's Min..Max range, ends
                                            ' included, is stored, and one outside it stores
                                            ' 99999. For example, with Min -40 and Max 60, a
                                            ' reading of 75 stores 99999.
                                            If Channel_Item.Channel_Value >= Channel_Item.Min AndAlso Channel_Item.Channel_Value <= Channel_Item.Max Then
                                                dataloggers(LoggerIndex).Sensors(Chan_Counter).Sensor_Value = Channel_Item.Channel_Value
                                                WriteLogs("UI> Chan_Counter:" & Chan_Counter & " Sensor Value:" & dataloggers(LoggerIndex).Sensors(Chan_Counter).Sensor_Value, "Info")
                                            Else
                                                dataloggers(LoggerIndex).Sensors(Chan_Counter).Sensor_Value = 99999
                                            End If
                                            WriteLogs(dataloggers(LoggerIndex).Sensors(Chan_Counter).Sensor_Name & "=" & dataloggers(LoggerIndex).Sensors(Chan_Counter).Sensor_Value, "Info")
                                        Catch ex As Exception
                                            ' An exception here stores -99999 and leaves the rest
                                            ' of this module's channels unread. LoggerIndex still
                                            ' advances, so the next module still feeds its own
                                            ' logger.
                                            dataloggers(LoggerIndex).Sensors(Chan_Counter).Sensor_Value = -99999
                                            WriteLogs("Unknown Error 111!", "Error_Log")
                                            Exit For
                                        End Try
                                        Chan_Counter += 1
                                    End If
                                Catch ex As Exception
                                    WriteLogs("Unknown Error 112!", "Error_Log")
                                End Try
                            Next
                            LoggerIndex += 1
                        Next
                        If Not ErrorFlag Then
                            Try
                                RaiseEvent Polling_Terminated(dataloggers)
                            Catch ex As Exception
                                WriteLogs("Polling_Terminated inside error!", "Error_Log")
                            End Try
                        Else
                            WriteLogs("Polling_Has_Error=" & ErrorFlag, "Error_Log")
                        End If
                    End If
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                    End Try
                Catch ex As Exception
                    WriteLogs("Error 4517: " & ex.Message, "Error_Log")
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 6
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                Bus_Busy = True
                ' The path comes from configuration and the line to parse comes back in
                ' strTempValue. A result of 0 or less skips the parse, and only the buffer is
                ' cleared.
                lngResult = Check_Gdp_Folder_For_LastValue_In_Lastfile(CA.GetConfigItem("Software\Lordabex\AWS\Config", "GDP_OBSV_PATH"), strTempValue)
                If lngResult > 0 Then
                    Try
                        ' A value of one character or less is logged as too short and nothing is
                        ' stored, but both notifications still run.
                        If strTempValue.Length > 1 Then
                            strSpil = Split(strTempValue, ",")
                            Try
                                ' The first comma field is read as a 14-character timestamp cut at
                                ' positions 0, 4, 6, 8, 10 and 12 into year, month, day, hour,
                                ' minute and second, so YYYYMMDDhhmmss becomes "YYYY/MM/DD
                                ' hh:mm:ss". A shorter or unparsable field falls back to the
                                ' current time.
                                LoggerTime = CDate(strSpil(0).Substring(0, 4) & "/" & strSpil(0).Substring(4, 2) & "/" & strSpil(0).Substring(6, 2) & " " & strSpil(0).Substring(8, 2) & ":" & strSpil(0).Substring(10, 2) & ":" & strSpil(0).Substring(12, 2))
                                dataloggers(0).LastUpdate = LoggerTime
                            Catch ex As Exception
                                LoggerTime = CDate(Now.ToString("yyyy/MM/dd HH:mm:ss"))
                                dataloggers(0).LastUpdate = LoggerTime
                            End Try
                            WriteLogs("===========Read=============", "Info")
                            ' The remaining fields map in order onto the sensors, field i to
                            ' sensor i - 1, and non-numeric ones store 99999. The number test uses
                            ' the field as it is, while the stored value uses its trimmed form.
                            ' More fields than sensors throws, which sets ErrorFlag, stops the
                            ' loop and withholds Polling_Terminated.
                            For i As Integer = 1 To strSpil.Count - 1
                                WriteLogs("[" & i.ToString() & "]:" & Trim(strSpil(i)), "Info")
                                Try
                                    If IsNumeric(strSpil(i)) Then
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = Val(Trim(strSpil(i)))
                                    Else
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = 99999
                                    End If
                                Catch ex As Exception
                                    WriteLogs("Error 342: " & ex.Message, "Error_Log")
                                    ErrorFlag = True
                                    Exit For
                                End Try
                            Next
                            ' The numbered entries from 800 to 803 mark how far the pass got
                            ' before the event, so a missing marker shows where it stopped.
                            WriteLogs("800", "Info")
                            If Not ErrorFlag Then
                                WriteLogs("801", "Info")
                                Try
                                    WriteLogs("802", "Info")
                                    RaiseEvent Polling_Terminated(dataloggers)
                                    WriteLogs("803", "Info")
                                Catch ex As Exception
                                    WriteLogs("Could not catch error in event Polling_Terminated(): " & ex.Message, "Error_Log")
                                End Try
                            End If
                        Else
                            WriteLogs("The strValue is too short!", "Info")
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 1, 11, 111
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                ' The counter is logged after the increment, so the logged value includes this
                ' read.
                read_chan_counter += 1
                Bus_Busy = True
                WriteLogs("read_chan_counter:" & read_chan_counter, "Info")
                Try
                    ' Protocol 11 can use one bulk command instead of per-channel reads when the
                    ' advanced-command config item converts to True. The test reads the ProtocolID
                    ' member rather than m_ProtocolID.
                    If (ProtocolID = 11) And CA.GetConfigItem("Software\Lordabex\AWS\Config", "JALBETEC-ADV-CMD") Then
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 5000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write("$01ZRT" & vbCr)
                        While Not Buff_Ready And Not Waiting_timeout
                            Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False
                        WriteLogs("$01ZRT:[" & res_buffer & "]", "Info")
                        If Buff_Ready Then
                            Try
                                ' The bulk reply is split on "|" and must hold one piece more than
                                ' there are sensors. The last piece, after the final "|", is
                                ' ignored, so "1.2|3.4|" gives "1.2", "3.4" and "" for two
                                ' sensors.
                                strSpil = Split(res_buffer, "|")
                                If dataloggers(0).Sensors.Count = strSpil.Count - 1 Then
                                    For i As Integer = 0 To strSpil.Count - 2
                                        If IsNumeric(Trim(strSpil(i))) Then
                                            dataloggers(0).Sensors(i).Sensor_Value = Val(Trim(strSpil(i)))
                                        Else
                                            dataloggers(0).Sensors(i).Sensor_Value = 99999
                                            WriteLogs("Format Error-2", "Info")
                                        End If
                                    Next
                                Else
                                    ErrorFlag = True
                                    WriteLogs("Error 3244:Values Count:" & (strSpil.Count - 1) & " is not match with channel count:" & dataloggers(0).Sensors.Count, "Info")
                                End If
                            Catch ex As Exception
                                ErrorFlag = True
                                WriteLogs("Unknown Format Error-1", "Error_Log")
                            End Try
                        Else
                            ErrorFlag = True
                            WriteLogs("Timing Error", "Error_Log")
                        End If
                        res_buffer = ""
                    Else
                        ' Otherwise every channel of every logger is read with its own command.
                        ' The logger address is i + 1. The channel address is j + 1 when
                        ' Logger_Vendor equals the vendor name tested below or the protocol is
                        ' 111, and j otherwise; both addresses pass through HexAddress.
                        For i As Integer = 0 To Logger_Count - 1
                            delay_ms(50)
                            For j As Integer = 0 To dataloggers(i).Logger_ChannelNo - 1
                                res_buffer = ""
                                Waiting_timeout = False
                                Buff_Ready = False
                                ' Protocol 1 waits up to three seconds per channel, while
                                ' protocols 11 and 111 wait up to five.
                                If m_ProtocolID = 1 Then
                                    tmrWaitingTimeout.Interval = 3000
                                Else
                                    tmrWaitingTimeout.Interval = 5000
                                End If
                                tmrWaitingTimeout.Enabled = True
                                If dataloggers(i).Logger_Vendor = "Gantner" Or m_ProtocolID = 111 Then
                                    SPort.Write("$" & HexAddress(CByte(i + 1)) & "R" & HexAddress(CByte(j + 1)) & vbCr)
                                Else
                                    SPort.Write("$" & HexAddress(CByte(i + 1)) & "R" & HexAddress(CByte(j)) & vbCr)
                                End If
                                While Not Buff_Ready And Not Waiting_timeout
                                    Application.DoEvents()
                                End While
                                tmrWaitingTimeout.Enabled = False
                                WriteLogs(dataloggers(i).Sensors(j).Sensor_Name & ":[" & res_buffer & "]", "Info")
                                If Buff_Ready Then
                                    Try
                                        ' The reply's first character is dropped and the rest
                                        ' trimmed before the number test, so a reply of "#  12.7"
                                        ' stores 12.7.
                                        If IsNumeric(Trim(Mid(res_buffer, 2))) Then
                                            dataloggers(i).Sensors(j).Sensor_Value = Val(Trim(Mid(res_buffer, 2)))
                                        Else
                                            dataloggers(i).Sensors(j).Sensor_Value = 99999
                                            WriteLogs("Format Error-2", "Error_Log")
                                        End If
                                    Catch ex As Exception
                                        ' An exception stores -99999 and stops this logger's
                                        ' channels without setting ErrorFlag. The next logger is
                                        ' still read, and Polling_Terminated is still raised.
                                        dataloggers(i).Sensors(j).Sensor_Value = -99999
                                        WriteLogs("Format Error-1", "Error_Log")
                                        Exit For
                                    End Try
                                Else
                                    ' A timeout sets ErrorFlag and ends this logger's loop, and
                                    ' through the check below it ends every later logger's loop as
                                    ' well. One silent channel therefore withholds
                                    ' Polling_Terminated for the whole pass.
                                    ErrorFlag = True
                                    WriteLogs("Timing Error", "Error_Log")
                                    Exit For
                                End If
                                res_buffer = ""
                            Next
                            If ErrorFlag Then
                                Exit For
                            End If
                        Next
                    End If
                    If Not ErrorFlag Then
                        RaiseEvent Polling_Terminated(dataloggers)
                    Else
                        WriteLogs("Polling_Has_Error=" & ErrorFlag, "Error_Log")
                    End If
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error: " & ex.Message, "Error_Log")
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 8
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                read_chan_counter += 1
                Bus_Busy = True
                WriteLogs("read_chan_counter:" & read_chan_counter, "Info")
                Try
                    delay_ms(1000)
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    ' A single command returns every channel in one comma-separated reply, with up
                    ' to three seconds allowed for it.
                    SPort.Write("$01R" & vbCr)
                    While Not Buff_Ready And Not Waiting_timeout
                        Application.DoEvents()
                    End While
                    tmrWaitingTimeout.Enabled = False
                    WriteLogs("$01R:[" & res_buffer & "]", "Info")
                    strSpil = Split(res_buffer, ",")
                    If Buff_Ready Then
                        ' Channels follow eight leading fields, three fields each. Channel i has a
                        ' flag at index 8 + 3i + 1 and a value at 8 + 3i + 2, so channel 0 uses
                        ' fields 9 and 10 and channel 2 uses fields 15 and 16. Only a flag equal
                        ' to 1 with a numeric value is stored; otherwise -999990 is stored, and a
                        ' reply too short for the channel gives -999991.
                        For i As Integer = 0 To dataloggers(0).Logger_ChannelNo - 1
                            Try
                                If Val(strSpil(8 + i * 3 + 1)) = 1 AndAlso IsNumeric(strSpil(8 + i * 3 + 2)) Then
                                    dataloggers(0).Sensors(i).Sensor_Value = Val(strSpil(8 + i * 3 + 2))
                                Else
                                    dataloggers(0).Sensors(i).Sensor_Value = -999990
                                End If
                            Catch ex As Exception
                                dataloggers(0).Sensors(i).Sensor_Value = -999991
                            End Try
                        Next
                    Else
                        ErrorFlag = True
                        WriteLogs("Timing Error", "Error_Log")
                    End If
                    res_buffer = ""
                    If Not ErrorFlag Then
                        RaiseEvent Polling_Terminated(dataloggers)
                    Else
                        WriteLogs("Polling_Has_Error=" & ErrorFlag, "Error_Log")
                    End If
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                    End Try
                    Try
                        ' These entries go to Error_Log even when nothing fails, recording when
                        ' the synch handler started and finished.
                        WriteLogs("Start Good_Time_For_Synch():" & Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log")
                        WriteLogs("dataloggers.LongCount:" & dataloggers.LongCount, "Error_Log")
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                        WriteLogs("End Good_Time_For_Synch():" & Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log")
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error: " & ex.Message, "Error_Log")
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 2
                Dim start_loc_2 As Long = 0
                Dim end_loc_2 As Long = 0
                Dim PrecipitationFound As Boolean = False
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                read_chan_counter += 1
                Bus_Busy = True
                res_buffer = ""
                strBuffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                Try
                    ' The command is "MM" framed by the control characters Chr(2) and Chr(3).
                    SPort.Write(Chr(2) & "MM" & Chr(3))
                Catch ex As Exception
                    WriteLogs("SPort.Write Error: " & ex.Message, "Error_Log")
                    Waiting_timeout = True
                End Try
                WriteLogs("Waiting for MM...", "Info")
                While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                WriteLogs("MM free", "Info")
                If Buff_Ready Then
                    Try
                        ' The reply is a multi-line report bounded by the first line containing
                        ' "Instantaneous" and the first line containing "END". If the start marker
                        ' is missing, ErrorFlag is set and the start index equals the line count,
                        ' so the loop below reads no lines.
                        strSpil = Split(res_buffer, vbCrLf)
                        While start_loc_2 < strSpil.Count AndAlso Not strSpil(start_loc_2).Contains("Instantaneous")
                            start_loc_2 += 1
                        End While
                        If start_loc_2 >= strSpil.Count Then
                            ErrorFlag = True
                        End If
                        While end_loc_2 < strSpil.Count AndAlso Not strSpil(end_loc_2).Contains("END")
                            end_loc_2 += 1
                        End While
                        WriteLogs("start_loc_2:" & start_loc_2 & "end_loc_2:" & end_loc_2 & " strSpil.Count:" & strSpil.Count, "Info")
                        For k As Long = start_loc_2 + 4 To end_loc_2 - 1
                            strBuffer = strSpil(k)
                            strSpil2 = Split(strBuffer, ":")
                            ' Two lines naming precipitation are told apart by a toggle. The first
                            ' keeps its name, the second gets "-Sum" appended before the name
                            ' check, and the toggle then resets for any further pair.
                            If Trim(strSpil2(0)).ToUpper().Contains("PRECIPITATION") Then
                                If Not PrecipitationFound Then
                                    PrecipitationFound = True
                                ElseIf PrecipitationFound Then
                                    strSpil2(0) &= "-Sum"
                                    PrecipitationFound = False
                                End If
                            End If
                            ' A line without a colon throws here, outside the inner Try. The outer
                            ' Catch then ends the branch without any notification.
                            WriteLogs("[" & k.ToString() & "]:" & strSpil2(0) & ":" & strSpil2(1), "Info")
                            ' The line's name part must contain the expected sensor's name. On a
                            ' mismatch the line is logged and that sensor keeps its previous
                            ' value, without setting ErrorFlag. On a match, the first
                            ' space-separated token after the colon is stored, or 99999 if it is
                            ' not numeric.
                            If strSpil2(0).Contains(dataloggers(0).Sensors(k - (start_loc_2 + 4)).Sensor_Name) Then
                                strSpil3 = Split(Trim(strSpil2(1)), " ")
                                Try
                                    If IsNumeric(Trim(strSpil3(0))) Then
                                        dataloggers(0).Sensors(k - (start_loc_2 + 4)).Sensor_Value = Val(Trim(strSpil3(0)))
                                    Else
                                        dataloggers(0).Sensors(k - (start_loc_2 + 4)).Sensor_Value = 99999
                                    End If
                                Catch ex As Exception
                                    WriteLogs("Error 342: " & ex.Message, "Error_Log")
                                    WriteLogs("Channel Value:" & Trim(strSpil3(0)), False)
                                    ErrorFlag = True
                                    Exit For
                                End Try
                            Else
                                WriteLogs("Error 341", "Error_Log")
                                WriteLogs("Invalid Channel Name:" & strSpil2(0) & "<>" & dataloggers(0).Sensors(k - (start_loc_2 + 4)).Sensor_Name, "Error_Log")
                            End If
                        Next
                        If Not ErrorFlag Then
                            Try
                                RaiseEvent Polling_Terminated(dataloggers)
                            Catch ex As Exception
                                WriteLogs("Could not catch error in event Polling_Terminated(): " & ex.Message, "Error_Log")
                            End Try
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("Error 343: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 21
                Dim start_loc_2 As Long = 0
                Dim end_loc_2 As Long = 0
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                read_chan_counter += 1
                Bus_Busy = True
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                Try
                    SPort.Write(Chr(2) & "MM" & Chr(3))
                Catch ex As Exception
                    WriteLogs("SPort.Write Error: " & ex.Message, "Error_Log")
                    Waiting_timeout = True
                End Try
                While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        strSpil = Split(res_buffer, vbCrLf)
                        ' This uses the same report exchange as case 2, with these differences:
                        ' the start marker is "Momentane", data begins three lines after it, there
                        ' is no name check or precipitation handling, and each token passes
                        ' through Get_Numeric_Part before the number test.
                        While start_loc_2 < strSpil.Count AndAlso Not strSpil(start_loc_2).Contains("Momentane")
                            start_loc_2 += 1
                        End While
                        If start_loc_2 >= strSpil.Count Then
                            ErrorFlag = True
                        End If
                        While end_loc_2 < strSpil.Count AndAlso Not strSpil(end_loc_2).Contains("END")
                            end_loc_2 += 1
                        End While
                        WriteLogs("start_loc_2:" & start_loc_2 & "end_loc_2:" & end_loc_2 & " strSpil.Count:" & strSpil.Count, "Info")
                        For k As Long = start_loc_2 + 3 To end_loc_2 - 1
                            strBuffer = strSpil(k)
                            strSpil2 = Split(strBuffer, ":")
                            strSpil3 = Split(Trim(strSpil2(1)), " ")
                            WriteLogs("[" & k.ToString() & "]:" & strSpil(k) & ":[" & Get_Numeric_Part(Trim(strSpil3(0))) & "]", "Info")
                            Try
                                If IsNumeric(Get_Numeric_Part(Trim(strSpil3(0)))) Then
                                    dataloggers(0).Sensors(k - (start_loc_2 + 3)).Sensor_Value = Val(Get_Numeric_Part(Trim(strSpil3(0))))
                                Else
                                    dataloggers(0).Sensors(k - (start_loc_2 + 3)).Sensor_Value = 99999
                                End If
                            Catch ex As Exception
                                WriteLogs("Error 342: " & ex.Message, "Error_Log")
                                WriteLogs("Channel Value:" & Trim(strSpil3(0)), False)
                                ErrorFlag = True
                                Exit For
                            End Try
                        Next
                        If Not ErrorFlag Then
                            RaiseEvent Polling_Terminated(dataloggers)
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("ReadChannels() Error: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 3
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                read_chan_counter += 1
                Bus_Busy = True
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                res_buffer = ""
                Try
                    ' The command is "01", an escape character and "A", with Chr(2) in front and a
                    ' carriage return at the end.
                    SPort.Write(Chr(2) & "01" & Chr(27) & "A" & vbCr)
                Catch ex As Exception
                    WriteLogs("SPort.Write Error: " & ex.Message, "Error_Log")
                    Waiting_timeout = True
                End Try
                While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        WriteLogs("ONLINE:[" & res_buffer & "]" & vbCrLf, "Info")
                        ' The reply splits on "|" into a leading piece, one piece per sensor and a
                        ' trailing piece. It must therefore hold exactly two pieces more than
                        ' there are sensors.
                        strSpil = Split(res_buffer, "|")
                        WriteLogs("dataloggers(0).Sensors.Count=" & dataloggers(0).Sensors.Count, "Info")
                        WriteLogs("strSpil.Count - 2=" & (strSpil.Count - 2), "Info")
                        If dataloggers(0).Sensors.Count = strSpil.Count - 2 Then
                            For i As Integer = 1 To strSpil.Count - 2
                                Try
                                    ' The first four characters of each piece are dropped before
                                    ' the number test, so "abcd7.5" stores 7.5.
                                    If IsNumeric(Mid(strSpil(i), 5)) Then
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = Val(Mid(strSpil(i), 5))
                                    Else
                                        dataloggers(0).Sensors(i - 1).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(i) & "]" & vbCrLf, "Info")
                                    End If
                                Catch ex As Exception
                                    dataloggers(0).Sensors(i - 1).Sensor_Value = -99999
                                    WriteLogs("Error:311 [" & strSpil(i) & "]" & vbCrLf, "Info")
                                End Try
                            Next
                        Else
                            ErrorFlag = True
                        End If
                        If Not ErrorFlag Then
                            RaiseEvent Polling_Terminated(dataloggers)
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                    Catch ex As Exception
                        WriteLogs("ReadChannels() Error: " & ex.Message, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 4
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                delay_ms(500)
                read_chan_counter += 1
                ErrorFlag = False
                Bus_Busy = True
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                res_buffer = ""
                Visala_Rec_Status = 0
                Try
                    ' The command is "rep" followed by the configured report name, and that name
                    ' decides which parser below runs.
                    SPort.Write("rep " & strJalbetecCommand & vbCrLf)
                Catch ex As Exception
                    WriteLogs("SPort.Write Error: " & ex.Message, "Error_Log")
                    Waiting_timeout = True
                End Try
                While Not Buff_Ready And Not Waiting_timeout
                    Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        WriteLogs("===================TCOnline========================", "Info")
                        WriteLogs(res_buffer, "Info")
                        WriteLogs("===================================================", "Info")
                        ' For the report name tested here, the second line of the reply is split
                        ' on ";". Pieces from index 3 on are label:value pairs, and piece i goes
                        ' to sensor i - 3, so "a;b;c;T:21.5;H:40" stores 21.5 and 40 in sensors 0
                        ' and 1. strSpil can be reused for each pair because the line is already
                        ' held in strSpil2.
                        If strJalbetecCommand = "lordabex" Then
                            strSpil = Split(res_buffer, vbCrLf)
                            strSpil2 = Split(Trim(strSpil(1)), ";")
                            For i As Integer = 3 To strSpil2.Count - 1
                                strSpil = Split(Trim(strSpil2(i)), ":")
                                Try
                                    If IsNumeric(strSpil(1)) Then
                                        dataloggers(0).Sensors(i - 3).Sensor_Value = Val(strSpil(1))
                                    Else
                                        dataloggers(0).Sensors(i - 3).Sensor_Value = 99999
                                        WriteLogs("Error:309 [" & strSpil(1) & "]", "Info")
                                    End If
                                Catch ex As Exception
                                    dataloggers(0).Sensors(i - 3).Sensor_Value = -999999
                                    WriteLogs("Error:311  " & ex.Message, "Error_Log")
                                End Try
                            Next
                        Else
                            WriteLogs("Analizing Channel List by rep " & strJalbetecCommand & "... ", "Info")
                            If res_buffer.Contains("rep TCOnline") Then
                                Dim StartLine As Long
                                strSpil = Split(res_buffer, vbCrLf)
                                For i As Integer = 0 To strSpil.Count - 1
                                    If Trim(strSpil(i)).Length > 20 Then
                                        StartLine = i
                                        Exit For
                                    End If
                                Next
                                strBuffer = Trim(strSpil(StartLine))
                                ' Runs of spaces become ";" separators by replacing six spaces
                                ' first and then shorter runs down to one, so "12.5   40  1013"
                                ' becomes "12.5;40;1013". A run of seven spaces leaves two
                                ' separators and an empty field.
                                strBuffer = strBuffer.Replace("      ", ";")
                                strBuffer = strBuffer.Replace("     ", ";")
                                strBuffer = strBuffer.Replace("    ", ";")
                                strBuffer = strBuffer.Replace("   ", ";")
                                strBuffer = strBuffer.Replace("  ", ";")
                                strBuffer = strBuffer.Replace(" ", ";")
                                WriteLogs("Visala Online Response:" & strBuffer & " dataloggers(0).Logger_ChannelNo:" & dataloggers(0).Logger_ChannelNo, "Info")
                                strSpil2 = Split(strBuffer, ";")
                                ErrorLine = 1
                                WriteLogs("strSpil2.Count:" & strSpil2.Count & " dataloggers(0).Logger_ChannelNo:" & dataloggers(0).Logger_ChannelNo, "Info")
                                ' The line must split into exactly two more pieces than the logger
                                ' has channels. The first Logger_ChannelNo pieces are the values
                                ' and the last two are ignored, so 5 channels need 7 pieces.
                                If strSpil2.Count - dataloggers(0).Logger_ChannelNo = 2 Then
                                    For i As Integer = 0 To dataloggers(0).Logger_ChannelNo - 1
                                        ErrorLine = 2
                                        Try
                                            If IsNumeric(strSpil2(i)) Then
                                                dataloggers(0).Sensors(i).Sensor_Value = Val(strSpil2(i))
                                            Else
                                                dataloggers(0).Sensors(i).Sensor_Value = 99999
                                                WriteLogs("Error:309 [" & strSpil2(i) & "]", "Info")
                                            End If
                                        Catch ex As Exception
                                            dataloggers(0).Sensors(i).Sensor_Value = -999999
                                            WriteLogs("Error:311  " & ex.Message, "Error_Log")
                                        End Try
                                    Next
                                Else
                                    WriteLogs("Error:341 wrong number of parameters in response line.", "Info")
                                    ErrorFlag = True
                                End If
                            Else
                                WriteLogs("Error:342 wrong number of parameters in response line.", "Info")
                                ErrorFlag = True
                            End If
                        End If
                        If Not ErrorFlag Then
                            ErrorLine = 3
                            RaiseEvent Polling_Terminated(dataloggers)
                            ErrorLine = 4
                        End If
                        Bus_Busy = False
                        Try
                            RaiseEvent Good_Time_For_Read_Logs()
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                        End Try
                        ErrorLine = 5
                        Try
                            RaiseEvent Good_Time_For_Synch(dataloggers)
                        Catch ex As Exception
                            WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                        End Try
                        ErrorLine = 6
                    Catch ex As Exception
                        ' ErrorLine tells where the exception came from: 1 means after the line
                        ' was split, 2 means inside the value loop, 3 and 4 bracket
                        ' Polling_Terminated, and 5 and 6 bracket the synch notification.
                        WriteLogs("Error:312 " & ex.Message & " Error Line:" & ErrorLine, "Error_Log")
                    Finally
                        res_buffer = ""
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                    End Try
                Else
                    res_buffer = ""
                End If
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If

            Case 31
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                read_chan_counter += 1
                Bus_Busy = True
                Try
                    ' When IsConnected() is false nothing is sent, LastIndex is reset and the two
                    ' notifications still run.
                    If IsConnected() Then
                        Dim SendList As New List(Of Byte)
                        SendList.Add(15)
                        Waiting_timeout = False
                        tmrWaitingTimeout.Interval = 2000
                        Buff_Ready = False
                        tmrWaitingTimeout.Enabled = True
                        ' The request is the single byte 15 passed through Encoder. Encoder is
                        ' called twice, once for the data and once for its length, so both calls
                        ' must return frames of equal length.
                        SPort.Write(Encoder(SendList.ToArray(), 0), 0, Encoder(SendList.ToArray(), 0).Length)
                        ' LastIndex is reset right after the write and again on every exit path,
                        ' including the Finally.
                        LastIndex = 0
                        While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        End While
                        If Buff_Ready Then
                            Dim SensorIndex As Byte = 0
                            ' The bytes gathered in s_bytes are decoded into a SNAP frame, and the
                            ' second byte of its SAB1 becomes _DeviceID.
                            Dim ResponseSnap As SNAP = Decoder(s_bytes)
                            _DeviceID = ResponseSnap.SAB1(1)
                            Dim ValueBytes As New List(Of Byte)
                            ValueBytes.Clear()
                            For i As Integer = 0 To 3
                                ValueBytes.Add(ResponseSnap.DB1(i))
                            Next
                            Dim ByteCounter As Integer = 1
                            ValueBytes.Clear()
                            ' From data byte 4 on, every eight bytes form one Double. ByteCounter
                            ' starts at 1, so a group completes when it reaches 8, 16 and so on,
                            ' and sensor n takes DB1(4 + 8n) through DB1(11 + 8n). Fewer than
                            ' eight bytes left at the end are ignored.
                            For i As Integer = 4 To ResponseSnap.DB1.Count - 1
                                If ByteCounter Mod 8 = 0 Then
                                    ValueBytes.Add(ResponseSnap.DB1(i))
                                    Dim SwapBytes As New List(Of Byte)
                                    Dim SwapIndex As Byte = 0
                                    For j As Integer = 4 To 7
                                        SwapBytes.Add(ValueBytes(SwapIndex))
                                        SwapIndex += 1
                                    Next
                                    For j As Integer = 0 To 3
                                        SwapBytes.Add(ValueBytes(SwapIndex))
                                        SwapIndex += 1
                                    Next
                                    Dim DoubleBytes As New List(Of Byte)
                                    For j As Integer = 4 To 7
                                        DoubleBytes.Add(SwapBytes(j))
                                    Next
                                    For j As Integer = 0 To 3
                                        DoubleBytes.Add(SwapBytes(j))
                                    Next
                                    dataloggers(0).Sensors(SensorIndex).Sensor_Value = BitConverter.ToDouble(DoubleBytes.ToArray(), 0)
                                    SensorIndex += 1
                                    ValueBytes.Clear()
                                Else
                                    ValueBytes.Add(ResponseSnap.DB1(i))
                                End If
                                ByteCounter += 1
                            Next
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
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error: " & ex.Message, "Error_Log")
                Finally
                    ' Here the timer is restarted before Bus_Busy is cleared, the reverse of the
                    ' order in most other branches' Finally blocks.
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                    Bus_Busy = False
                    LastIndex = 0
                End Try

            Case 32
                SamplingTimer.Enabled = False
                While Bus_Busy
                    Application.DoEvents()
                End While
                read_chan_counter += 1
                Bus_Busy = True
                Try
                    ' The wake-up sequence is written first. It is built twice, once for the bytes
                    ' and once for their count.
                    SPort.Write(WakeUp_Tropos().ToArray(), 0, WakeUp_Tropos().Count)
                    ' Buff_Ready is cleared once before the retries, not for each attempt, so a
                    ' reply to any earlier attempt also ends the retry loop.
                    Buff_Ready = False
                    ' There are up to ten attempts. Each encodes the request byte 15 afresh and
                    ' waits up to one second; if nothing came, it sleeps three seconds.
                    ' Thread.Sleep blocks without processing events, so a pass that gets no reply
                    ' at all holds the thread for about 40 seconds.
                    For i As Integer = 0 To 9
                        TempConverter = New List(Of Byte)
                        TempConverter.Add(15)
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder(TempConverter.ToArray(), 0).ToArray())
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 1000
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray(), 0, TempSendArray.Count)
                        While Not Waiting_timeout And Not Buff_Ready
                            Application.DoEvents()
                        End While
                        If Buff_Ready Then
                            Exit For
                        End If
                        System.Threading.Thread.Sleep(3000)
                    Next
                    If Buff_Ready Then
                        Dim ValueBytes As New List(Of Byte)
                        ' Each entry of the sensor list takes four bytes from the first received
                        ' frame's DB1, starting at index 7 + 4i, and reads them as a Single; entry
                        ' 0 uses bytes 7 to 10 and entry 2 uses bytes 15 to 18. The entry is
                        ' copied out, changed and written back, which updates the list whether its
                        ' element type is a structure or a class. The same value goes to sensor i
                        ' of dataloggers(0).
                        For i As Integer = 0 To TroposSensorList.Count - 1
                            ValueBytes = New List(Of Byte)
                            For j As Integer = 7 + i * 4 To 7 + i * 4 + 3
                                ValueBytes.Add(RecivedSnap(0).DB1(j))
                            Next
                            Dim SensorValue As Single = BitConverter.ToSingle(ValueBytes.ToArray(), 0)
                            Dim Sensor As TPSSEN = TroposSensorList(i)
                            Sensor.Value = SensorValue
                            TroposSensorList(i) = Sensor
                            WriteLogs(TroposSensorList(i).Type & "=" & SensorValue.ToString() & TroposSensorList(i).Unit, "Info")
                            dataloggers(0).Sensors(i).Sensor_Value = SensorValue
                        Next
                    Else
                        ' Without a reply after all attempts, this exception goes to the outer
                        ' Catch, so neither Polling_Terminated nor the notifications are raised
                        ' for this pass.
                        Throw New Exception("Can not get Device ID.")
                    End If
                    RaiseEvent Polling_Terminated(dataloggers)
                    Bus_Busy = False
                    Try
                        RaiseEvent Good_Time_For_Read_Logs()
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Read_Logs(): " & ex.Message, "Error_Log")
                    End Try
                    Try
                        RaiseEvent Good_Time_For_Synch(dataloggers)
                    Catch ex As Exception
                        WriteLogs("Could not catch error in event Good_Time_For_Synch(): " & ex.Message, "Error_Log")
                    End Try
                Catch ex As Exception
                    WriteLogs("ReadChannels() Error: " & ex.Message, "Error_Log")
                Finally
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                    Bus_Busy = False
                    LastIndex = 0
                End Try
        End Select
        ' Only the cases that increment the counter at their start take it back.
        Select Case m_ProtocolID
            ' Together with the increments at the start of these cases, this returns the counter
            ' to its value on entry. Between passes it therefore stays unchanged, and it is one
            ' higher only while a read is running.
            Case 45, 1, 11, 111, 8, 2, 21, 3, 4, 31, 32
                read_chan_counter -= 1
        End Select
    End Sub
End Class
