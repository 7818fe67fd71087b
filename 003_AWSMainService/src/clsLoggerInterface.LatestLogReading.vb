' Reads waiting records from the station's data logger, over serial requests or from buoy data
' folders, and returns them as fixed-width text rows, choosing the protocol with a Select Case on
' m_ProtocolID. Most branches take the shared bus by disabling SamplingTimer, spinning on Bus_Busy
' and then claiming it, and a Finally releases the bus and re-enables the timer when m_auto_sample
' is set. A serial transaction clears res_buffer and the Buff_Ready and Waiting_timeout flags,
' arms tmrWaitingTimeout, writes to SPort and pumps Application.DoEvents until one of the flags
' turns True, then parses res_buffer. Rows are built from 25-character columns, and an array
' holding one empty string means nothing was read. Several branches also store where the next read
' should resume, through CA.SetConfigItem or the LastReadOut registry value.
Imports System.IO.Ports
Imports System.Text
Imports Microsoft.Win32
Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Returns one string per record. The date column is yyyy/MM/dd plus 15 spaces and the time
    ''' column is HH:mm:ss plus 17 spaces, so both are 25 characters wide (10 + 15 and 8 + 17). Each
    ''' value is then padded with Space(25 - length), so 12.5 takes 4 characters plus 21 spaces.
    ''' Space throws on a negative count, so a value longer than 25 characters ends up in that
    ''' branch's Catch.
    ''' </summary>
    Public Function Read_a_log() As String()
        Dim LogArr() As String
        LogArr = Nothing
        Dim i As Long, j As Long
        Dim strout As String
        ' rkay is the HKEY_LOCAL_MACHINE root. The branches that persist LastReadOut open the
        ' Config subkey from it for writing at that moment and close it afterwards, so no key
        ' handle is held between calls.
        Dim rkay As RegistryKey = Registry.LocalMachine
        Dim objRegKey As RegistryKey

        Dim strSpil() As String
        Dim strSpil2() As String
        Dim strSpil3() As String
        Dim m_log As String, m_log_i As String

        Dim strMinData As String
        Dim strAvData As String
        Dim strSUData As String
        Dim strMinData_Tros As String

        Dim lngDevice_Vendor As Long

        Dim strLastDatetime As String
        Dim blnReadingEnd As Boolean

        Dim blnTmp As Boolean

        Dim strLogHeader As String = ""
        Dim strLogBody As String = ""
        Dim strLogHour_Tros As String


        Dim tmpVECH_read As Long

        Dim log_no As Long

        Dim lngLog_No As Long

        ' Only the folder reader in case 6 fills tmpColl; the other folder-based branches collect
        ' their rows in their own tmpColl_his list.
        Dim tmpColl As New List(Of String)

        Dim strMSG As String
        Dim strDateTime As String
        Dim tempDateTime As Date
        ' An m_ProtocolID that matches no Case skips every branch and reaches the fallback after
        ' End Select, which returns the single empty row.
        Select Case m_ProtocolID

            Case 45 'WXT520
                ' Sampling is paused before waiting so the timer cannot start another transaction.
                ' The DoEvents loop keeps the message pump running, which lets the current bus
                ' holder finish and clear Bus_Busy. Setting Bus_Busy right after the loop claims
                ' the bus, and the Finally below releases it on every exit from the Try.
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    Dim TempDT As String = "mm:" & Val(Now.ToString("mm"))
                    WriteLogs(TempDT & " diff:" & DateDiff(DateInterval.Second, WXT520_Last_Datetime, Now))
                    ' A row is produced only when the current minute is a multiple of five and
                    ' more than 60 seconds have passed since the stored last-row time. Called at
                    ' 10:15:20 with the last row at 10:10:03, 15 Mod 5 is 0 and the gap is 317 s,
                    ' so a row is built. A second call at 10:15:50 sees a 30 s gap and returns the
                    ' empty row, so one five-minute slot yields one row.
                    If (Val(Now.ToString("mm")) Mod 5 = 0 And DateDiff(DateInterval.Second, WXT520_Last_Datetime, Now) > 60) Then
                        ' The stamp is updated before the row is built, so a failure while
                        ' building it still blocks another attempt in the same minute.
                        WXT520_Last_Datetime = Now
                        strMSG = Now.ToString("yyyy/MM/dd") & Space(15) & Now.ToString("HH:mm:ss") & Space(17)
                        ' Values are the current Sensor_Value of each sensor on dataloggers(0),
                        ' taken in list order, and the timestamp is Now, so this row is a live
                        ' snapshot rather than a record stored by the logger.
                        For i = 0 To dataloggers(0).Sensors.Count - 1
                            strMSG = strMSG & CStr(dataloggers(0).Sensors.Item(i).Sensor_Value) & Space(25 - (dataloggers(0).Sensors.Item(i).Sensor_Value).ToString.Length)
                        Next
                        ' LogArr is still Nothing at this point, so ReDim Preserve just creates a
                        ' one-element array; the same one-slot form carries both real rows and the
                        ' empty result.
                        ReDim Preserve LogArr(0)
                        LogArr(0) = strMSG
                        WriteLogs("Log:[" & strMSG & "]")
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If
                Catch ex As Exception
                    ' Any failure while building the snapshot is logged and turned into the empty
                    ' row, so the caller never sees an exception from this branch.
                    WriteLogs("Error 1894: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    ' The Finally also runs after the Return statements above, which is what
                    ' guarantees the bus is released and sampling resumed on every path.
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 71
                ' Three history streams are read from dated files under the buoy data folder and
                ' merged into one result. Each stream keeps its own count, and a stream whose
                ' reader throws keeps its count at zero, so it adds nothing to the merge.
                Dim lngRes_HIS As Long, lngRes_HIW As Long, lngRes_GPS As Long
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim strLastReadOut As String
                strLastReadOut = ""
                Dim tmpColl_his As List(Of String)
                Dim strTmp As String
                Try
                    'Reading SeaLog:
                    tmpColl_his = New List(Of String)
                    ' The folder is BUOY-DATAFOLDER followed by the four-digit current year and
                    ' the name MonthNameByNo returns for the current month, each ending in a
                    ' backslash, so the search is limited to the current month's folder.
                    strTmp = CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER") & Now.ToString("yyyy") & "\" & MonthNameByNo(Val(Now.ToString("MM"))) & "\"
                    Try
                        ' Each stream starts from the timestamp stored under its own LASTREADOUT
                        ' item, converted with CDate. A missing or unparsable value throws, is
                        ' caught just below, and leaves that stream's count at zero.
                        lngRes_HIS = ReadLastLogFrom(strTmp, "T_SEA", CDate(CA.GetConfigItem("Software\Lordabex\AWS\Config", "HIS-LASTREADOUT")), tmpColl_his)
                        WriteLogs("lngRes_HIS:" & lngRes_HIS)
                        If lngRes_HIS > 0 Then
                            ' The new resume point is cut from the last row in the list.
                            ' Characters 0 to 24 hold the date column and 25 to 49 the time
                            ' column; both are trimmed and joined with one space. A row shorter
                            ' than 50 characters makes Substring throw, and the stored resume
                            ' point is then left unchanged.
                            strLastReadOut = Trim(tmpColl_his.Item(tmpColl_his.Count - 1).Substring(0, 25)) & " " & Trim(tmpColl_his.Item(tmpColl_his.Count - 1).Substring(25, 25))
                            WriteLogs("Write HIS-LASTREADOUT:" & strLastReadOut)
                            CA.SetConfigItem("Software\Lordabex\AWS\Config", "HIS-LASTREADOUT", strLastReadOut)
                        End If
                    Catch ex As Exception
                        WriteLogs("Error in ReadLastLogFrom-T_SEA: " & ex.Message, "Error_Log")
                    End Try
                    Try
                        ' The same tmpColl_his list is passed again, so after this call its last
                        ' item is the newest row returned so far. This stream's resume point is
                        ' taken from that item only when this call reported rows.
                        lngRes_HIW = ReadLastLogFrom(strTmp, "T_AV", CDate(CA.GetConfigItem("Software\Lordabex\AWS\Config", "HIW-LASTREADOUT")), tmpColl_his)
                        WriteLogs("lngRes_HIW:" & lngRes_HIW)
                        If lngRes_HIW > 0 Then
                            strLastReadOut = Trim(tmpColl_his.Item(tmpColl_his.Count - 1).Substring(0, 25)) & " " & Trim(tmpColl_his.Item(tmpColl_his.Count - 1).Substring(25, 25))
                            WriteLogs("Write HIW-LASTREADOUT:" & strLastReadOut)
                            CA.SetConfigItem("Software\Lordabex\AWS\Config", "HIW-LASTREADOUT", strLastReadOut)
                        End If
                    Catch ex As Exception
                        WriteLogs("Error in ReadLastLogFrom-T_AV,H_AV: " & ex.Message, "Error_Log")
                    End Try
                    Try
                        lngRes_GPS = ReadLastLogFrom(strTmp, "LATITUDE", CDate(CA.GetConfigItem("Software\Lordabex\AWS\Config", "GPS-LASTREADOUT")), tmpColl_his)
                        WriteLogs("lngRes_GPS:" & lngRes_GPS)
                        If lngRes_GPS > 0 Then
                            strLastReadOut = Trim(tmpColl_his.Item(tmpColl_his.Count - 1).Substring(0, 25)) & " " & Trim(tmpColl_his.Item(tmpColl_his.Count - 1).Substring(25, 25))
                            WriteLogs("Write GPS-LASTREADOUT:" & strLastReadOut)
                            CA.SetConfigItem("Software\Lordabex\AWS\Config", "GPS-LASTREADOUT", strLastReadOut)
                        End If
                    Catch ex As Exception
                        WriteLogs("Error in ReadLastLogFrom-LATITUDE,LONGITUDE: " & ex.Message, "Error_Log")
                    End Try
                    ' The three counts are summed, and that many items are copied from the start
                    ' of the shared list. With counts 2, 3 and 0 the result holds five rows. An
                    ' index failure while copying logs Error 937 and leaves that slot Nothing
                    ' without stopping the rest of the copy.
                    lngLog_No = lngRes_HIS + lngRes_HIW + lngRes_GPS
                    If lngLog_No > 0 Then
                        ReDim Preserve LogArr(lngLog_No - 1)
                        For i = 0 To lngLog_No - 1
                            Try
                                LogArr(i) = tmpColl_his.Item(i)
                                WriteLogs(tmpColl_his.Item(i))
                            Catch ex As Exception
                                WriteLogs("Error 937: " & ex.Message, "Error_Log")
                            End Try
                        Next
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If

                Catch ex As Exception
                    WriteLogs("Error 894: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 72 'Aanderaa
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim tmpColl_his As List(Of String)
                Dim strTmp As String
                Try
                    tmpColl_his = New List(Of String)
                    ' Unlike case 71, the folder is passed exactly as configured, with no year or
                    ' month appended; the reader called below fills the list and returns the row
                    ' count.
                    strTmp = CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER")
                    Try
                        ' If the reader throws, lngLog_No keeps its initial zero and the branch
                        ' returns the empty row.
                        lngLog_No = AANDERAA_ReadLastLogFrom(strTmp, tmpColl_his)
                        WriteLogs("AANDERAA_ReadLastLogFrom:" & lngLog_No)
                    Catch ex As Exception
                        WriteLogs("Error in AANDERAA_ReadLastLogFrom: " & ex.Message, "Error_Log")
                    End Try

                    If lngLog_No > 0 Then
                        ReDim Preserve LogArr(lngLog_No - 1)
                        For i = 0 To lngLog_No - 1
                            Try
                                LogArr(i) = tmpColl_his.Item(i)
                            Catch ex As Exception
                                WriteLogs("Error 957: " & ex.Message, "Error_Log")
                            End Try
                        Next
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If

                Catch ex As Exception
                    WriteLogs("Error 994: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 73 'Oceanor
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim tmpColl_his As List(Of String)
                Dim strTmp As String
                Try
                    tmpColl_his = New List(Of String)
                    strTmp = CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER")
                    Try
                        ' Same flow as case 72 with a different folder reader; a reader that
                        ' throws again leaves lngLog_No at zero.
                        lngLog_No = OCEANOR_ReadLastLogFrom(strTmp, tmpColl_his)
                        WriteLogs("OCEANOR_ReadLastLogFrom:" & lngLog_No)
                    Catch ex As Exception
                        WriteLogs("Error in OCEANOR_ReadLastLogFrom: " & ex.Message, "Error_Log")
                    End Try

                    If lngLog_No > 0 Then
                        ReDim Preserve LogArr(lngLog_No - 1)
                        For i = 0 To lngLog_No - 1
                            Try
                                LogArr(i) = tmpColl_his.Item(i)
                            Catch ex As Exception
                                WriteLogs("Error 947: " & ex.Message, "Error_Log")
                            End Try
                        Next
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If

                Catch ex As Exception
                    WriteLogs("Error 894: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case 6
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                ' The folder named by GDP_OBSV_PATH is scanned into tmpColl, and the returned
                ' value is used as the number of rows to reformat. Each row is rebuilt into the
                ' column layout rather than copied.
                Try
                    'Reading Gantner
                    lngLog_No = Check_Gdp_Folder_For_LOGS(CA.GetConfigItem("Software\Lordabex\AWS\Config", "GDP_OBSV_PATH"), tmpColl)
                    If lngLog_No > 0 Then
                        ReDim Preserve LogArr(lngLog_No - 1)
                        For j = 0 To lngLog_No - 1
                            Try
                                ' Each row is comma separated and starts with a 14-digit timestamp
                                ' laid out as yyyyMMddHHmmss: characters 0 to 3 are the year, 4 to
                                ' 5 the month, 6 to 7 the day, 8 to 9 the hour, 10 to 11 the
                                ' minute and 12 to 13 the second. A shorter first field makes
                                ' Substring throw.
                                strSpil = Split(tmpColl.Item(j), ",")
                                strLogHeader = strSpil(0).Substring(0, 4) & "/" & strSpil(0).Substring(4, 2) & "/" & strSpil(0).Substring(6, 2)
                                strLogHeader = strLogHeader & Space(15)
                                strLogHeader = strLogHeader & strSpil(0).Substring(8, 2) & ":" & strSpil(0).Substring(10, 2) & ":" & strSpil(0).Substring(12, 2)
                                strLogHeader = strLogHeader & Space(17)
                                strLogBody = ""
                                For i = 1 To strSpil.Count - 1
                                    ' A non-numeric field becomes 99999 plus 20 spaces, which
                                    ' fills the same 25 characters as a real value, so the columns
                                    ' after it do not shift.
                                    If IsNumeric(strSpil(i)) Then
                                        strLogBody = strLogBody & Trim(strSpil(i)).ToString & Space(25 - (Trim(strSpil(i))).ToString.Length)
                                    Else
                                        strLogBody = strLogBody & "99999" & Space(20)
                                    End If
                                Next
                            Catch ex As Exception
                                ' After a parse failure both parts are cleared before the
                                ' assignment below. The bad row is therefore still stored as an
                                ' empty string, and the array keeps one slot per folder row.
                                WriteLogs("Error 937: " & ex.Message, "Error_Log")
                                strLogHeader = ""
                                strLogBody = ""
                            End Try
                            LogArr(j) = strLogHeader & strLogBody
                            WriteLogs(LogArr(j))

                        Next
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If
                Catch ex As Exception
                    WriteLogs("Error 894: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 8
                Dim strLog As String()

                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Try
                    WriteLogs("Logger_Count:" & CStr(Logger_Count))
                    ' With no configured loggers the empty row is returned at once. Exit Function
                    ' inside the Try still runs the Finally, so the bus and timer are restored
                    ' there as well.
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If
                    ' The wait loops below end only when Buff_Ready or Waiting_timeout becomes
                    ' True, and neither is changed inside the loop itself, so both flags and
                    ' res_buffer are reset before each request. Left over from an earlier
                    ' transaction, a True flag would end the wait at once.
                    delay_ms(1000)
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    ' The N reply is only parsed into Log_No and logged together with a header
                    ' line of sensor names. Neither affects what this branch returns.
                    SPort.Write("$01N" & vbCr)
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        Try
                            Log_No = Val(res_buffer)
                            strMSG = "Date" & Space(21) & "Time" & Space(21)
                            ' One name per configured channel, up to Logger_ChannelNo. A name
                            ' longer than 25 characters makes Space throw, and the error is logged
                            ' as Error 501 without stopping the read.
                            For ch = 0 To (CInt(dataloggers(0).Logger_ChannelNo) - 1)
                                strMSG = strMSG & CStr((dataloggers(0).Sensors.Item(ch).Sensor_Name)) & Space(25 - (dataloggers(0).Sensors.Item(ch).Sensor_Name).Length)
                            Next ch
                            WriteLogs("Log No.:" & CStr(Log_No))
                            WriteLogs(strMSG)
                        Catch ex As Exception
                            WriteLogs("Error 501: " & ex.Message, "Error_Log")
                        End Try
                    Else
                        WriteLogs("Error In: $01N >> " & res_buffer)
                    End If
                    delay_ms(500)
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = False
                    tmrWaitingTimeout.Enabled = True
                    ' i has not been assigned in this branch and is still zero, so this request
                    ' addresses HexAddress(1), the same module as the earlier N request.
                    SPort.Write("$" & HexAddress(i + 1) & "E" & vbCr)
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        Try
                            ' ReDim takes an upper bound, so strLog gets Logger_ChannelNo + 1
                            ' slots. Values are packed into it from index 0 in sensor order.
                            ReDim strLog(dataloggers(0).Logger_ChannelNo)
                            j = 0
                            WriteLogs("$01E:" & res_buffer)
                            strSpil = Split(res_buffer, ",")
                            ' The reply is comma separated, with the date written as field 7 /
                            ' field 6 / field 5 and the time as fields 2, 3 and 4. The fields are
                            ' copied as they are, with no zero-padding or century prefix added.
                            strLogHeader = strSpil(7) & "/" & strSpil(6) & "/" & strSpil(5) & Space(15) & strSpil(2) & ":" & strSpil(3) & ":" & strSpil(4) & Space(17)
                            For k = 0 To CInt(dataloggers(0).Logger_ChannelNo) - 1
                                ' From field 8 on, the reply is read as triplets of channel
                                ' number, type and value. The upper bound Count - 4 keeps i + 2
                                ' inside the array and leaves the last field unread: with 15
                                ' fields, the triplets start at fields 8 and 11.
                                For i = 8 To strSpil.Count - 4 Step 3
                                    ' The channel number is Val of the last three characters of
                                    ' the sensor name, so a name ending in 012 gives 12. A name
                                    ' shorter than three characters makes Substring throw into the
                                    ' Error 895 handler.
                                    Dim chan_no As Integer = Val(dataloggers(0).Sensors.Item(k).Sensor_Name.Substring(dataloggers(0).Sensors.Item(k).Sensor_Name.Length - 3))
                                    ' A triplet is used only when its number equals the sensor's
                                    ' channel and its type equals Nesa_Ag_Type for that channel;
                                    ' the first match ends the search. A sensor with no match adds
                                    ' nothing and j does not advance, so later values move up one
                                    ' slot.
                                    If (strSpil(i) = chan_no And Nesa_Ag_Type(chan_no) = strSpil(i + 1)) Then
                                        strLog(j) = strSpil(i + 2)
                                        j += 1
                                        Exit For
                                    End If
                                Next i
                            Next k
                            ' The row is stored at index 1 of a two-element array, which leaves
                            ' index 0 as Nothing.
                            tmpVECH_read = 1
                            ReDim Preserve LogArr(tmpVECH_read)
                            Try
                                strLogBody = ""
                                For i = 0 To CInt(dataloggers(0).Logger_ChannelNo) - 1
                                    ' A slot that received no value is Nothing, and reading its
                                    ' Length throws. The Error 893 handler logs it, and LogArr(1)
                                    ' stays Nothing.
                                    strLogBody = strLogBody & strLog(i) & Space(25 - strLog(i).Length)
                                Next
                                LogArr(tmpVECH_read) = strLogHeader & strLogBody
                                WriteLogs("LOG:" & LogArr(tmpVECH_read), False)
                            Catch ex As Exception
                                WriteLogs("Error 893: " & ex.Message, "Error_Log")
                            End Try
                        Catch ex As Exception
                            WriteLogs("Error 895: " & ex.Message, "Error_Log")
                        End Try

                    Else
                        WriteLogs("Error In: $" & HexAddress(i + 1) & "E >> " & res_buffer)
                    End If
                    ' LogArr is still Nothing when the E request timed out or failed before the
                    ' ReDim; that case returns the empty row.
                    If LogArr Is Nothing OrElse LogArr.Count = 0 Then
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    Else
                        Return LogArr

                    End If

                Catch ex As Exception
                    WriteLogs("Error 894: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case 1, 111 'AWS CODEBIT
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim strTmp As String
                Dim space_taile_count As Long
                Dim space_count As Long

                Try
                    WriteLogs("Logger_Count:" & CStr(Logger_Count))
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If
                    ' Module i answers at HexAddress(i + 1). Each module adds at most one row, and
                    ' tmpVECH_read counts the rows added so far, which also makes it the index for
                    ' the next row.
                    For i = 0 To Logger_Count - 1
                        delay_ms(1000)
                        WriteLogs("Reading a Log from module #" & CStr(i))
                        ' Modules whose vendor differs from the one named here are asked for a
                        ' stored record with N and then E. Modules of the named vendor are read
                        ' live, channel by channel, in the Else part.
                        If dataloggers(i).Logger_Vendor <> "Gantner" Then
                            res_buffer = ""
                            Waiting_timeout = False
                            Buff_Ready = False
                            tmrWaitingTimeout.Interval = 3000
                            tmrWaitingTimeout.Enabled = True
                            SPort.Write("$" & HexAddress(i + 1) & "N" & vbCr)
                            Do Until Buff_Ready = True Or Waiting_timeout = True
                                Application.DoEvents()
                            Loop
                            tmrWaitingTimeout.Enabled = False
                            If Buff_Ready = True Then
                                Try
                                    ' Every '=' and carriage return is removed before Val, so a
                                    ' reply of =3 followed by CR gives Log_No 3; Val yields 0 for
                                    ' text that does not start with a number. Here the count is
                                    ' only logged.
                                    res_buffer = res_buffer.Replace("=", "")
                                    res_buffer = res_buffer.Replace(vbCr, "")
                                    Log_No = Val(res_buffer)
                                    WriteLogs("log_no:" & CStr(Log_No) & " res_buffer:" & res_buffer)
                                Catch ex As Exception
                                    WriteLogs("Error 501: " & ex.Message, "Error_Log")
                                End Try
                            Else
                                WriteLogs("Error In: $" & HexAddress(i + 1) & "N >> " & res_buffer)
                            End If
                            res_buffer = ""
                            Waiting_timeout = False
                            Buff_Ready = False
                            tmrWaitingTimeout.Interval = 3000
                            tmrWaitingTimeout.Enabled = False
                            tmrWaitingTimeout.Enabled = True
                            SPort.Write("$" & HexAddress(i + 1) & "E" & vbCr)
                            Do Until Buff_Ready = True Or Waiting_timeout = True
                                Application.DoEvents()
                            Loop
                            tmrWaitingTimeout.Enabled = False
                            If Buff_Ready = True Then
                                ' A reply containing =1 carries a record. Any other reply is
                                ' logged with a diagnosis, and Continue For moves on to the next
                                ' module without adding a row or advancing tmpVECH_read.
                                Try
                                    '$01E=01,02,02,80,11,60,4,25.041=,02,00.818=,03,0.00=,06,1017.366=
                                    If res_buffer.Contains("=1") = False Then
                                        If res_buffer.Contains("=01") = False Then
                                            WriteLogs("There is no log to read in module(" & i.ToString & ")")
                                        ElseIf res_buffer.Contains("=02") = False Then
                                            WriteLogs("There is an error in reading module(" & i.ToString & ")=02")
                                        ElseIf res_buffer.Contains("=03") = False Then
                                            WriteLogs("There is an error in reading module(" & i.ToString & ")=03")
                                        Else
                                            WriteLogs("Error In: $" & HexAddress(i + 1) & "E >> " & res_buffer)
                                        End If
                                        Continue For
                                    End If
                                    ' The header comes from fixed one-based Mid positions in the
                                    ' reply: a two-digit year at 3 with 20 prefixed, the month at
                                    ' 5, the day at 7, the hour at 9, the minute at 11 and the
                                    ' second at 13.
                                    strLogHeader = "20" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & "/" & Mid(res_buffer, 7, 2) & Space(15) & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2) & ":" & Mid(res_buffer, 13, 2) & Space(17)
                                    WriteLogs("$" & HexAddress(i + 1) & "E:" & res_buffer)
                                    ' Everything from position 16 on is passed to
                                    ' Convert_Hex_log_to_Dec, and its result is used unchanged as
                                    ' this module's value columns.
                                    strLogBody = Convert_Hex_log_to_Dec(Mid(res_buffer, 16))
                                    ReDim Preserve LogArr(tmpVECH_read)
                                    strMSG = strLogBody
                                    space_taile_count = 0
                                    Try
                                        Try
                                            ' Padding places each module's values in its own
                                            ' column range. IIf evaluates both of its arguments,
                                            ' so dataloggers(i - 1) is read even when i is 0; that
                                            ' index throws, and the Catch is what sets the pad to
                                            ' zero for the first module. With 4 channels on module
                                            ' 0, module 1 gets 100 leading spaces.
                                            space_count = IIf(i > 0, 25 * dataloggers(i - 1).Logger_ChannelNo, 0)
                                            WriteLogs("space_count:" & space_count)
                                        Catch ex As Exception
                                            space_count = 0
                                        End Try
                                        Try
                                            ' The first module is followed by 25 spaces per
                                            ' channel of the second: with 3 channels on module 1,
                                            ' module 0 gets 75 trailing spaces. For the last
                                            ' module, dataloggers(i + 1) throws inside IIf and the
                                            ' Catch sets zero. Only the immediate neighbour's
                                            ' width is used.
                                            space_taile_count = IIf(i = 0 And dataloggers.Count > 1, 25 * dataloggers(i + 1).Logger_ChannelNo, 0)
                                            WriteLogs("space_taile_count:" & space_taile_count)
                                        Catch ex As Exception
                                            space_taile_count = 0
                                        End Try
                                        LogArr(tmpVECH_read) = strLogHeader & Space(space_count) & strMSG & Space(space_taile_count)
                                        WriteLogs("LOG:" & LogArr(tmpVECH_read), False)
                                    Catch ex As Exception
                                        WriteLogs("Error 893: " & ex.Message, "Error_Log")
                                    End Try
                                    ' tmpVECH_read advances whenever a record was read, even when
                                    ' formatting failed and the slot stayed Nothing, so the next
                                    ' module's row always gets a new slot.
                                    tmpVECH_read += 1
                                Catch ex As Exception
                                    WriteLogs("Error 895: " & ex.Message, "Error_Log")
                                End Try

                            Else
                                WriteLogs("Error In: $" & HexAddress(i + 1) & "E >> " & res_buffer)
                            End If

                        Else
                            ' A live-read module adds a row only after some earlier module
                            ' produced one. When it comes first, or when every earlier module had
                            ' nothing, it is skipped.
                            If Not tmpVECH_read > 0 Then
                                Continue For
                            End If
                            strLogBody = ""
                            For j = 0 To dataloggers(i).Logger_ChannelNo - 1
                                res_buffer = ""
                                Waiting_timeout = False
                                Buff_Ready = False
                                tmrWaitingTimeout.Interval = 3000
                                tmrWaitingTimeout.Enabled = True
                                ' One R request is sent per channel, with both the module and the
                                ' channel passed through HexAddress. A channel whose reply times
                                ' out adds nothing, so the later values in this row move one
                                ' column to the left.
                                SPort.Write("$" & HexAddress(i + 1) & "R" & HexAddress(j + 1) & vbCr)
                                Do Until Buff_Ready = True Or Waiting_timeout = True
                                    Application.DoEvents()
                                Loop
                                tmrWaitingTimeout.Enabled = False
                                If Buff_Ready = True Then
                                    ' Mid from position 2 drops the first character of the reply.
                                    ' Val turns the rest into a number, or 0 when it is not
                                    ' numeric, and the number is stored back as text and padded to
                                    ' 25.
                                    strTmp = Val(Trim(Mid(res_buffer, 2)))
                                    strLogBody = strLogBody & strTmp & Space(25 - strTmp.Length)
                                End If
                            Next

                            ReDim Preserve LogArr(tmpVECH_read)
                            space_count = IIf(i > 0, 25 * dataloggers(i).Logger_ChannelNo, 0)
                            ' The live row is stamped with Now, not with a logger time, and
                            ' shifted right by 25 spaces per channel of the preceding module. The
                            ' check above guarantees i > 0 here, so IIf can read dataloggers(i -
                            ' 1) without going out of range.
                            LogArr(tmpVECH_read) = Now.ToString("yyyy/MM/dd") & Space(15) & Now.ToString("HH:mm:ss") & Space(17) & Space(CInt(IIf(i > 0, 25 * dataloggers(i - 1).Logger_ChannelNo, 0))) & strLogBody
                            tmpVECH_read += 1
                        End If

                    Next
                    ' LogArr is still Nothing when no module produced a row, and the empty row is
                    ' returned instead.
                    If LogArr Is Nothing OrElse LogArr.Count = 0 Then
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    Else
                        Return LogArr
                    End If
                Catch ex As Exception
                    WriteLogs("Error 894: " & ex.Message, "Error_Log")
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr

                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case 11
                'Codebit with Aanderaa

                SamplingTimer.Enabled = False
                ' The first module supplies the stored record and its timestamp, and the remaining
                ' modules' values are appended to that same line, so this branch returns at most
                ' one row.
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim strTmp As String

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If

                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    SPort.Write("$" & HexAddress(1) & "N" & vbCr)
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        'read number of waiting log from aanderaa:
                        res_buffer = res_buffer.Replace("=", "")
                        res_buffer = res_buffer.Replace(vbCr, "")
                        ' Log_No is the number of waiting records reported by the first module,
                        ' after removing '=' and carriage returns. Later it decides whether the
                        ' live channel reads are made.
                        Log_No = Val(res_buffer)
                    Else
                        ' A count request that times out ends the read with the empty row.
                        ' Bus_Busy is cleared here and again by the Finally.
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If
                    'Read One Log From AANDERAA AND Codebit
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    SPort.Write("$" & HexAddress(1) & "E" & vbCr)
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        ' Without =1 in the first module's reply there is no record, and the empty
                        ' row is returned. An E request that times out falls through instead: the
                        ' header and strMSG stay empty while the other modules are still read.
                        If res_buffer.Contains("=1") = False Then
                            Bus_Busy = False
                            ReDim Preserve LogArr(0)
                            LogArr(0) = ""
                            Read_a_log = LogArr
                            Exit Function
                        Else
                            WriteLogs("$01E:" & res_buffer)
                            strLogHeader = "20" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & "/" & Mid(res_buffer, 7, 2) & Space(15) & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2) & ":" & Mid(res_buffer, 13, 2) & Space(17)
                            ' The body is converted with Convert_Dec_2_25_DEC rather than the hex
                            ' converter used by cases 1 and 111; the header positions are the same
                            ' as there.
                            strLogBody = Convert_Dec_2_25_DEC(Mid(res_buffer, 16))
                            strMSG = strLogBody
                        End If
                    End If
                    For i = 1 To Logger_Count - 1
                        ' Modules of the named vendor are read live only when the first module
                        ' reported exactly one waiting record. Otherwise, and for every other
                        ' vendor, the module is asked for its stored record with E.
                        If dataloggers(i).Logger_Vendor = "Gantner" And Log_No = 1 Then
                            For j = 0 To dataloggers(i).Logger_ChannelNo - 1
                                res_buffer = ""
                                Waiting_timeout = False
                                Buff_Ready = False
                                tmrWaitingTimeout.Interval = 3000
                                tmrWaitingTimeout.Enabled = True
                                SPort.Write("$" & HexAddress(i + 1) & "R" & HexAddress(j + 1) & vbCr)
                                Do Until Buff_Ready = True Or Waiting_timeout = True
                                    Application.DoEvents()
                                Loop
                                tmrWaitingTimeout.Enabled = False
                                If Buff_Ready = True Then
                                    strTmp = Val(Trim(Mid(res_buffer, 2)))
                                    strMSG = strMSG & strTmp & Space(25 - strTmp.Length)
                                End If
                            Next
                        Else
                            res_buffer = ""
                            Waiting_timeout = False
                            Buff_Ready = False
                            tmrWaitingTimeout.Interval = 3000
                            tmrWaitingTimeout.Enabled = True
                            SPort.Write("$" & HexAddress(i + 1) & "E" & vbCr)
                            Do Until Buff_Ready = True Or Waiting_timeout = True
                                Application.DoEvents()
                            Loop
                            tmrWaitingTimeout.Enabled = False
                            If Buff_Ready = True Then
                                ' Any appended module without a record aborts the whole read with
                                ' the empty row, discarding what the first module returned.
                                If res_buffer.Contains("=1") = False Then
                                    Bus_Busy = False
                                    ReDim Preserve LogArr(0)
                                    LogArr(0) = ""
                                    Read_a_log = LogArr
                                    Exit Function
                                Else
                                    strTmp = Convert_Dec_2_25_DEC(Mid(res_buffer, 16))
                                    strMSG = strMSG & strTmp
                                End If
                            End If
                        End If
                    Next
                    ' The single row is the first module's header followed by every module's
                    ' values in address order. No alignment padding is inserted between modules
                    ' here, unlike cases 1 and 111.
                    ReDim Preserve LogArr(0)
                    LogArr(0) = strLogHeader & strMSG
                    Return LogArr
                Catch ex As Exception
                    ' Errors in this branch are not logged; the Catch only returns the empty row.
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try

            Case 2, 21 'Thies
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                Dim store_date As DateTime
                Dim strMeasurement As String
                Dim last_date_time As String = ""
                Dim strTmp As String

                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                ' The download wait is bounded three ways: tmrWaitingTimeout at 300000 ms (five
                ' minutes), tmrIdelCounter ticking every 1000 ms, and a cap of 20 on idel_counter
                ' in the loop below. Whichever of Buff_Ready, the timeout or idel_counter reaching
                ' 20 comes first ends the wait.
                idel_counter = 0
                tmrIdelCounter.Interval = 1000
                tmrIdelCounter.Enabled = True
                tmrWaitingTimeout.Interval = 300000
                tmrWaitingTimeout.Enabled = True
                Try
                    ' The request is ds plus the date-time pointer, framed by STX (Chr(2)) and ETX
                    ' (Chr(3)). If building the pointer or writing throws, the empty row is
                    ' returned before any wait.
                    SPort.Write(Chr(2) & "ds" & GetNextDateTimePointerForThies() & Chr(3))
                Catch ex As Exception

                    WriteLogs("GetNextDateTimePointerForThies(): " & ex.Message, "Error_Log")
                    strMeasurement = ""
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Read_a_log = LogArr
                    Exit Function
                End Try
                WriteLogs("idel_counter-1:" & CStr(idel_counter))

                Do Until Buff_Ready = True Or Waiting_timeout = True Or idel_counter >= 20
                    Application.DoEvents()
                Loop
                WriteLogs("idel_counter-2:" & CStr(idel_counter))

                tmrWaitingTimeout.Enabled = False
                tmrIdelCounter.Enabled = False
                ' Only a completed buffer is parsed. After a timeout or an idle stop, control
                ' skips to the lines after End If, which clear the state, and the function then
                ' falls through to the fallback empty row.
                If Buff_Ready = True Then

                    Try
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        WriteLogs("=======================================", CStr(False))
                        WriteLogs(res_buffer, CStr(False))
                        WriteLogs("=======================================", CStr(False))
                        ' The reply is split on CRLF. Lines between a marker line containing Data
                        ' and one containing END are records, and blnReadingEnd is True while
                        ' inside that block. A record line must be non-blank and longer than five
                        ' characters.
                        strSpil = Split(res_buffer, vbCrLf)
                        strMeasurement = ""
                        Dim log_Index As Long = 0
                        For ll = 0 To strSpil.Count - 1
                            If strSpil(ll).Contains("Data") Then
                                blnReadingEnd = True
                            ElseIf strSpil(ll).Contains("END") Then
                                blnReadingEnd = False
                            ElseIf Trim(strSpil(ll)) <> "" And strSpil(ll).Length > 5 And blnReadingEnd = True Then
                                strTmp = strSpil(ll)
                                ' Runs of spaces are collapsed so that Split sees single
                                ' separators. Nine spaces become five after the first Replace, two
                                ' after the second and one after the fourth, so tokens line up
                                ' whatever the column widths were.
                                strTmp = strTmp.Replace("     ", " ")
                                strTmp = strTmp.Replace("    ", " ")
                                strTmp = strTmp.Replace("   ", " ")
                                strTmp = strTmp.Replace("  ", " ")
                                strSpil2 = Split(strTmp, " ")
                                Try
                                    ' The second-to-last token is the date. A seven-character date
                                    ' gets a leading zero, so a single-digit day still puts the
                                    ' month and year at their fixed positions.
                                    strLogHour_Tros = Trim(strSpil2(strSpil2.Count - 2))
                                    If strLogHour_Tros.Length < 8 Then
                                        strLogHour_Tros = "0" & strLogHour_Tros
                                    End If
                                    ' The day is read from characters 1 to 2, the month from 4 to
                                    ' 5 and the two-digit year from 7 to 8, with 20 prefixed to
                                    ' the year.
                                    store_date = CDate("20" & Mid(strLogHour_Tros, 7, 2) & "/" & Mid(strLogHour_Tros, 4, 2) & "/" & Mid(strLogHour_Tros, 1, 2))
                                    ' A record dated more than one day after Now stops parsing,
                                    ' and all later lines in the reply are ignored.
                                    If store_date > Now.AddDays(1) Then
                                        Exit For
                                    End If
                                    ' The last token is the time. One shorter than five characters
                                    ' gets a leading zero, so 9:30 becomes 09:30.
                                    strLogHour_Tros = Trim(strSpil2(strSpil2.Count - 1))
                                    If strLogHour_Tros.Length < 5 Then
                                        strLogHour_Tros = "0" & strLogHour_Tros
                                    End If
                                    ' A time of 24:00 is rewritten as 00:00 and the date moved one
                                    ' day ahead, so a record stamped 24:00 on one day is stored as
                                    ' 00:00 of the next day.
                                    If strLogHour_Tros.Substring(0, 5) = "24:00" Then
                                        strLogHour_Tros = strLogHour_Tros.Replace("24:00", "00:00")
                                        store_date = store_date.AddDays(1)
                                    End If
                                    strMeasurement = Format(store_date, "yyyy/MM/dd") & Space(15) & " "
                                    ' last_date_time is overwritten for each record, so after the
                                    ' loop it holds the time of the last record parsed.
                                    last_date_time = Format(store_date, "yyyy/MM/dd")
                                    strMeasurement = strMeasurement & strLogHour_Tros & Space(25 - strLogHour_Tros.Length)
                                    last_date_time = last_date_time & " " & strLogHour_Tros
                                    ' Value tokens are indices 1 to Count - 3: token 0 and the
                                    ' trailing date and time are left out. Non-numeric tokens, and
                                    ' any token that throws, become 99999 padded to 25.
                                    For i = 1 To strSpil2.Count - 3
                                        Try

                                            strLogHour_Tros = Trim(strSpil2(i))
                                            If IsNumeric(strLogHour_Tros) Then
                                                strMeasurement = strMeasurement & Val(Trim(strLogHour_Tros)).ToString() & Space(25 - (Val(Trim(strLogHour_Tros)).ToString.Length))
                                            Else
                                                strMeasurement = strMeasurement & "99999" & Space(20)
                                            End If
                                        Catch ex As Exception
                                            strMeasurement = strMeasurement & "99999" & Space(20)
                                        End Try
                                    Next
                                    ' A row gets its slot only after its date, time and values are
                                    ' built. A failure in a record logs ERROR 3 with the offending
                                    ' line, and that record is skipped without a slot.
                                    ReDim Preserve LogArr(log_Index)
                                    LogArr(log_Index) = strMeasurement
                                    log_Index += 1
                                Catch ex As Exception
                                    WriteLogs("ERROR 3: " & ex.Message, "Error_Log")
                                    WriteLogs("[" & strSpil(ll) & "]")

                                End Try

                            End If
                        Next

                        Try
                            ' The time of the newest record is written to LastReadOut as the
                            ' resume point. When no record was parsed, last_date_time is empty,
                            ' CDate throws, and the stored value is left unchanged.
                            tempDateTime = CDate(last_date_time)
                            objRegKey = rkay.OpenSubKey("Software\Lordabex\AWS\Config", True)
                            Try
                                ' A timestamp in the year tested here is stored only when the
                                ' clock is in that same year. Otherwise LastReadOut keeps its old
                                ' value, but the rows are still returned.
                                If (tempDateTime.Year = 2020) And (Now.Year <> 2020) Then
                                    WriteLogs("LastReadOut has 2020 error thus Not Changed.")
                                Else
                                    objRegKey.SetValue("LastReadOut", last_date_time)   'Writing back the ending time of download to registery
                                    WriteLogs("LastReadOut:" & last_date_time)
                                End If
                            Finally
                                ' The key is closed in a Finally, so it is released even when
                                ' SetValue throws.
                                If objRegKey IsNot Nothing Then objRegKey.Close()
                            End Try
                        Catch ex As Exception
                            WriteLogs("LastReadOut has error thus Not Changed:" & last_date_time)
                        End Try
                        ' The surrounding Finally still runs after this Return, re-enabling
                        ' sampling and clearing res_buffer.
                        Bus_Busy = False
                        Return LogArr
                    Catch ex As Exception
                        WriteLogs("Error 2: " & ex.Message, "Error_Log")
                        strMeasurement = ""
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    Finally
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                        res_buffer = ""

                    End Try
                End If
                ' Reached only when Buff_Ready stayed False, because the parsing path returns from
                ' inside its Try. This path restores the bus, the timer and the idle counter
                ' itself, then leaves the Select and returns the fallback empty row.
                res_buffer = ""
                WriteLogs("idel_counter-3:" & idel_counter.ToString)
                idel_counter = 0
                Bus_Busy = False
                If m_auto_sample Then
                    SamplingTimer.Enabled = True
                End If
            Case 3 'CR10
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If

                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    res_buffer = ""
                    ' The H request is sent framed with STX, 01 and ESC. Its reply is split on
                    ' '|', and field 6 is the number of waiting records; zero, a negative count or
                    ' a timeout returns the empty row without asking for a record.
                    SPort.Write(Chr(2) + "01" + Chr(27) + "H" & vbCr)

                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        strSpil = Split(res_buffer, "|")
                        Log_No = Val(strSpil(6))
                        WriteLogs("Log No:" & Log_No.ToString)
                        If Log_No <= 0 Then
                            Bus_Busy = False
                            ReDim Preserve LogArr(0)
                            LogArr(0) = ""
                            Read_a_log = LogArr
                            Exit Function
                        End If
                    Else
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    res_buffer = ""
                    ' The M request asks for one record, using the same framing and the same 3000
                    ' ms wait as the H request.
                    SPort.Write(Chr(2) + "01" + Chr(27) + "M" & vbCr)
                    WriteLogs("LOG:[" & res_buffer & "]" & vbCrLf)

                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        WriteLogs("LOG:[" & res_buffer & "]" & vbCrLf)

                        ' The header comes from fixed one-based Mid positions: a two-digit year at
                        ' 8 with 20 prefixed, the month at 6, the day at 4, the hour at 12, the
                        ' minute at 14 and the second at 16.
                        strLogHeader = "20" & Mid(res_buffer, 8, 2) & "/" & Mid(res_buffer, 6, 2) & "/" & Mid(res_buffer, 4, 2) & Space(15) & Mid(res_buffer, 12, 2) & ":" & Mid(res_buffer, 14, 2) & ":" & Mid(res_buffer, 16, 2) & Space(17)
                        strLogBody = ""
                        strSpil = Split(res_buffer, "|")
                        Dim strt_step As Integer
                        ' With HASEXTREMEVALUE false every field is a value. When it is true each
                        ' sensor contributes three fields and one of every three is kept, so the
                        ' step becomes 3.
                        If Not CBool(CA.GetConfigItem("Software\Lordabex\AWS\Config", "HASEXTREMEVALUE")) Then
                            strt_step = 1
                        Else : strt_step = 3
                        End If
                        WriteLogs("dataloggers(0).Sensors.Count=" & CStr(dataloggers(0).Sensors.Count))
                        WriteLogs("strSpil.Count=" & CStr(strSpil.Count) & "   (strSpil.Count - 2) \ strat_step=" & CStr((strSpil.Count - 2) \ strt_step))
                        ' The reply is used only when its field count fits the sensor list: Count
                        ' - 2 fields divided by the step must equal the sensor count. Four sensors
                        ' with step 3 need 14 fields, since (14 - 2) \ 3 = 4, and the loop reads
                        ' fields 3, 6, 9 and 12. With step 1, six fields give fields 1 to 4. A
                        ' mismatch returns the empty row.
                        If dataloggers(0).Sensors.Count = ((strSpil.Count - 2) \ strt_step) Then

                            For j = strt_step To strSpil.Count - 2 Step strt_step
                                strLogBody = strLogBody & Trim(strSpil(j)) & Space(25 - Trim(strSpil(j)).Length)
                            Next
                            ReDim Preserve LogArr(0)
                            LogArr(0) = strLogHeader & strLogBody
                            Return LogArr
                        Else
                            ReDim Preserve LogArr(0)
                            LogArr(0) = ""
                            Return LogArr
                        End If
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If

                Catch ex As Exception
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case 44
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True

                Dim strValues As String
                Dim strValue As String
                Dim sngValue As Single
                Dim strFirstLine As String
                Dim LogDate As DateTime

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If

                    Waiting_timeout = False
                    Buff_Ready = False
                    ' The HIST reply is waited on for up to 15000 ms, longer than the 3000 ms used
                    ' by the other serial branches.
                    tmrWaitingTimeout.Interval = 15000
                    tmrWaitingTimeout.Enabled = True
                    res_buffer = ""
                    SPort.Write("HIST" & vbCrLf)
                    Do Until Buff_Ready = True Or Waiting_timeout = True
                        Application.DoEvents()
                    Loop
                    tmrWaitingTimeout.Enabled = False
                    If Buff_Ready = True Then
                        WriteLogs("===============Response Of HIST====================")
                        strValues = ""
                        strValue = ""
                        sngValue = 0
                        strFirstLine = ""
                        strSpil = Split(res_buffer, vbCrLf)
                        For i = 0 To strSpil.Count - 1
                            ' Lines containing HIST, '#' or '>' are dropped, and so are empty
                            ' lines. The first remaining line carries the record time in its first
                            ' comma field; every later line is appended to strValues with no
                            ' separator.
                            If Not strSpil(i).Contains("HIST") And Not strSpil(i).Contains("#") And Not strSpil(i).Contains(">") And strSpil(i) <> "" Then
                                If strFirstLine = "" Then
                                    strFirstLine = strSpil(i)
                                Else
                                    strValues = strValues & strSpil(i)
                                End If
                            End If
                        Next
                        strSpil2 = Split(strFirstLine, ",")
                        Try
                            LogDate = CDate(strSpil2(0))
                            strLogHeader = LogDate.ToString("yyyy/MM/dd") & Space(15) & LogDate.ToString("HH:mm:ss") & Space(17)
                            ' A record whose formatted time matches the header stored by the
                            ' previous call is treated as already delivered, and the empty row is
                            ' returned. The stored header is replaced as soon as a new time
                            ' parses, before the values are read.
                            If strLogHeader = old_date_time_header Then
                                ReDim Preserve LogArr(0)
                                LogArr(0) = ""
                                Return LogArr
                            End If
                            old_date_time_header = strLogHeader
                        Catch ex As Exception
                            WriteLogs("Error in Date/Time:[" & strSpil2(0) & "]", "Error_Log")
                            ReDim Preserve LogArr(0)
                            LogArr(0) = ""
                            Return LogArr
                        End Try
                        strSpil3 = Split(strValues, ";")
                        For i = 0 To strSpil3.Count - 1
                            ' Items containing '=' are skipped. For the rest, the first two
                            ' characters are dropped and the remainder trimmed and converted with
                            ' CSng. An item shorter than two characters makes Substring throw, and
                            ' the outer Catch then returns the empty row.
                            If Not strSpil3(i).Contains("=") Then
                                strValue = Trim(strSpil3(i).Substring(2))
                                Try
                                    ' Text that does not convert becomes 99999, which keeps its
                                    ' column in the row.
                                    sngValue = CSng(strValue)
                                Catch ex As Exception
                                    sngValue = 99999
                                End Try
                                strLogBody = strLogBody & sngValue.ToString() & Space(25 - sngValue.ToString().Length)
                            End If
                        Next
                        WriteLogs(strLogHeader & strLogBody)
                        ReDim Preserve LogArr(0)
                        LogArr(0) = strLogHeader & strLogBody
                        WriteLogs("===================================================")
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If
                Catch ex As Exception
                    ReDim Preserve LogArr(0)
                    LogArr(0) = ""
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case 4 'generic vasa
                Dim LogID As Long = 0
                Dim Line_Index As Long = 0
                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                Bus_Busy = True
                Dim strItem() As String
                Dim blnFound As Boolean
                Dim strLine As String

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Read_a_log = LogArr
                        Exit Function
                    End If
                    ' Minute \ 10 divides the hour into six report slots, numbered 1 to 6, with
                    ' minutes 0 to 9 mapped to 6 instead of 0. At minute 37 LogID is 3; at minute
                    ' 5 it is 6.
                    LogID = Now.Minute \ 10
                    If LogID = 0 Then
                        LogID = 6
                    End If
                    ' The report is requested only when the slot differs from Old_LogID, which
                    ' changes only after a successful parse. Each slot therefore yields at most
                    ' one row, and a failed slot is retried on the next call. Calls within a slot
                    ' already read fall through to the empty row below.
                    If LogID <> Old_LogID Then
                        WriteLogs("LogID:" & CStr(LogID) & " Old_LOGID:" & CStr(Old_LogID))
                        Waiting_timeout = False
                        Visala_Rec_Status = 0
                        Buff_Ready = False
                        WriteLogs("rep MetMan_" & LogID.ToString)
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        res_buffer = ""
                        SPort.Write("rep MetMan_" & LogID.ToString & vbCrLf)
                        Do Until Buff_Ready = True Or Waiting_timeout = True
                            Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready = True Then
                            WriteLogs("===================MetMan_?========================")
                            WriteLogs(res_buffer)
                            WriteLogs("===================================================")
                            strLogBody = ""
                            ' The reply must contain the echoed command. The record line is the
                            ' first line longer than 20 characters; if no line is, Line_Index
                            ' stays zero and the first line is used.
                            If res_buffer.Contains("rep MetMan_") Then
                                strSpil = Split(res_buffer, vbCrLf)
                                For i = 0 To strSpil.Count - 1
                                    If strSpil(i).Length > 20 Then
                                        Line_Index = i
                                        Exit For
                                    End If
                                Next
                                blnFound = False
                                Try
                                    strSpil3 = Split(strSpil(Line_Index), ";")
                                    WriteLogs("strSpil3.count=" & CStr(strSpil3.Count))
                                    ' strSpil2 holds three leading fields, copied from fields 0 to
                                    ' 2 of the record, followed by one slot per VChannels entry.
                                    ' Output columns therefore follow the VChannels order, not the
                                    ' order of the reply.
                                    ReDim strSpil2(VChannels.Count - 1 + 3)
                                    strSpil2(0) = strSpil3(0)
                                    strSpil2(1) = strSpil3(1)
                                    strSpil2(2) = strSpil3(2)
                                    Try
                                        For i = 0 To VChannels.Count - 1
                                            blnFound = False
                                            For j = 3 To strSpil3.Count - 1
                                                Try
                                                    strItem = Split(strSpil3(j), ":")
                                                    ' An item matches when the text before its first ':'
                                                    ' equals the channel name. The inner loop does not
                                                    ' stop at a match, so a later item with the same
                                                    ' name replaces an earlier one.
                                                    If VChannels(i) = strItem(0) Then
                                                        strSpil2(i + 3) = strSpil3(j)
                                                        blnFound = True
                                                    End If
                                                Catch ex As Exception
                                                    WriteLogs("Error 871:" & ex.Message & " i=" & CStr(i) & " j=" & CStr(j))
                                                End Try
                                            Next
                                            ' A channel that is not found is marked NA and is
                                            ' written as 99999 in the body, so it keeps its column.
                                            If Not blnFound Then
                                                strSpil2(i + 3) = "NA"
                                            End If
                                        Next
                                    Catch ex As Exception
                                        WriteLogs("LOG MSG ERROR1:" & ex.Message & " i=" & i.ToString)
                                    End Try
                                    strLine = ""
                                    For k = 0 To strSpil2.Count - 1
                                        strLine = strLine & strSpil2(k) & "|"
                                    Next
                                    WriteLogs("TEST777:" & strLine)
                                    ' The date comes from field 1 (a two-digit year at 3 with 20
                                    ' prefixed, the month at 5, the day at 7) and the time from
                                    ' field 2 (the hour at 3, the minute at 5, the second at 7);
                                    ' the first two characters of both fields are not used.
                                    strLogHeader = "20" & Mid(strSpil2(1), 3, 2) & "/" & Mid(strSpil2(1), 5, 2) & "/" & Mid(strSpil2(1), 7, 2) & Space(15) & Mid(strSpil2(2), 3, 2) & ":" & Mid(strSpil2(2), 5, 2) & ":" & Mid(strSpil2(2), 7, 2) & Space(17)
                                    WriteLogs("date_time_header:" & strLogHeader)
                                    For i = 3 To strSpil2.Count - 1
                                        If strSpil2(i) <> "NA" Then
                                            strSpil = Split(strSpil2(i), ":")
                                            ' The value is the text after the first ':'. An item
                                            ' with no colon makes strSpil(1) throw, and the whole
                                            ' record is dropped in favour of the empty row.
                                            strLogBody = strLogBody & Trim(strSpil(1)) & Space(25 - Trim(strSpil(1)).Length)
                                        Else
                                            strLogBody = strLogBody & "99999" & Space(20)
                                        End If
                                    Next
                                Catch ex As Exception
                                    WriteLogs("LOG MSG ERROR2:" & ex.Message & " i=" & i.ToString)
                                    Bus_Busy = False
                                    ReDim Preserve LogArr(0)
                                    LogArr(0) = ""
                                    Return LogArr
                                End Try
                            Else
                                Bus_Busy = False
                                ReDim Preserve LogArr(0)
                                LogArr(0) = ""
                                Return LogArr
                            End If
                        Else
                            Bus_Busy = False
                            ReDim Preserve LogArr(0)
                            LogArr(0) = ""
                            Return LogArr
                        End If
                        Waiting_timeout = False
                        Buff_Ready = False
                        WriteLogs("Gen LOG:[" & strLogHeader & strLogBody & "]")
                        ReDim Preserve LogArr(0)
                        WriteLogs("Track-1")
                        LogArr(0) = strLogHeader & strLogBody
                        WriteLogs("Track-2")
                        ' Recording the slot only here, after a row was built, is what allows a
                        ' failed slot to be requested again.
                        Old_LogID = LogID
                        WriteLogs("Track-3")
                        Return LogArr
                    End If
                    ReDim Preserve LogArr(0)
                    WriteLogs("Track-4")
                    LogArr(0) = ""
                    WriteLogs("Track-5")
                    Return LogArr
                Catch ex As Exception
                    ReDim Preserve LogArr(0)
                    WriteLogs("Track-6")
                    LogArr(0) = ""
                    WriteLogs("Track-7")
                    Return LogArr
                Finally
                    Bus_Busy = False
                    WriteLogs("m_auto_sample:" & m_auto_sample.ToString, "-")
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            ' The start time is sent as a binary request, and the reply carries at most one
            ' record, whose time and 8-byte values are decoded below. read_chan_counter is
            ' incremented on every call.
            Case 31 'RA0
                Dim Log_Row_Counter As Long = 0
                Dim spacer_count As Long = 0
                Dim strdate As DateTime
                Dim lngChan_Count As Byte = dataloggers(0).Sensors.Count
                Dim sng_measur As Double

                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                read_chan_counter += 1
                Bus_Busy = True

                Dim InpStartDate As Date
                Dim strout1 As String = ""
                Try
                    Try
                        strout1 = CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LASTREADOUT"))
                    Catch ex As Exception
                        WriteLogs("Reading LastReadOut Error: " & ex.Message, "Error_Log")

                    End Try
                    ' An empty LASTREADOUT starts from midnight of the current day; an unparsable
                    ' one reaches the Catch and also falls back to midnight.
                    If Trim(strout1) <> "" Then
                        InpStartDate = CDate(strout1)
                    Else
                        InpStartDate = CDate(Format(Now, "yyyy/MM/dd") & " 00:00")
                    End If
                Catch ex As Exception
                    WriteLogs("strDateTime:" & strout1, "Info")
                    InpStartDate = CDate(Format(Now, "yyyy/MM/dd") & " 00:00")
                End Try
                WriteLogs("InpStartDate:" & InpStartDate.ToString("yyyy/MM/dd HH:mm:ss") & " strDateTime:" & strout1)

                Try

                    If IsConnected Then
                        Dim logTimeSeconds As UInt32
                        Dim array_temp1 As New List(Of Byte)
                        ' DateDiff returns a negative count for a start after the 1970 origin, so
                        ' Math.Abs makes it positive before it is stored as a UInt32.
                        logTimeSeconds = Math.Abs(DateDiff(DateInterval.Second, InpStartDate, New Date(1970, 1, 1)))
                        ' GetBytes uses the machine's byte order, and Reverse flips it, so on a
                        ' little-endian machine the four time bytes are sent most significant
                        ' first. The fixed byte 17 follows them.
                        array_temp1.AddRange(BitConverter.GetBytes(logTimeSeconds).Reverse)
                        array_temp1.Add(17)

                        Waiting_timeout = False
                        tmrWaitingTimeout.Interval = 2000
                        Buff_Ready = False
                        tmrWaitingTimeout.Enabled = True
                        ' Encoder is called twice on the same input, once for the bytes and once
                        ' for the length, and the whole encoded frame is written.
                        SPort.Write(Encoder(array_temp1.ToArray, 0), 0, Encoder(array_temp1.ToArray, 0).Length)
                        LastIndex = 0

                        Do Until Waiting_timeout Or Buff_Ready
                            Application.DoEvents()
                        Loop
                        If Buff_Ready Then
                            Dim DSnap As SNAP
                            ' The received bytes in s_bytes are passed to Decoder. _DeviceID is
                            ' taken from SAB1(1) whether or not a record follows.
                            DSnap = Decoder(s_bytes)
                            _DeviceID = DSnap.SAB1(1)

                            Dim temp_array As New List(Of Byte)
                            ' More than two data bytes means a record exists. Otherwise the
                            ' pointer held no record, and the Else branch may move the stored
                            ' start time forward.
                            If DSnap.DB1.Count > 2 Then
                                For i = 0 To 3
                                    temp_array.Add(DSnap.DB1.Item(i))
                                Next
                                ' The first four data bytes are read as a UInt32 in the machine's
                                ' byte order, without a Reverse, and added as seconds to the 1970
                                ' origin to give the record time.
                                logTimeSeconds = BitConverter.ToUInt32(temp_array.ToArray, 0)
                                Dim Temp_date_time As DateTime = New Date(1970, 1, 1, 0, 0, 0)
                                Temp_date_time = Temp_date_time.AddSeconds(logTimeSeconds)

                                ' The format string itself holds 15 spaces between date and time,
                                ' and 17 more follow, giving the usual two 25-character columns.
                                strout1 = Temp_date_time.ToString("yyyy/MM/dd               HH:mm:ss") & Space(17)
                                Dim chn_count As Byte
                                chn_count = dataloggers(0).Sensors.Count
                                temp_array.Clear()
                                ' A record longer than 20 bytes plus 8 bytes per sensor is treated
                                ' as holding three values per sensor, so the decode count triples.
                                ' With 4 sensors, a record of more than 52 bytes yields 12 values.
                                If DSnap.DB1.Count > 20 + (8 * chn_count) Then
                                    chn_count = chn_count * 3 ' for max min and AV value
                                End If
                                Dim channel_counter As Integer = 1, data_counter As Integer = 1, log_counter As Integer = 1, strat_step As Integer
                                If Not CBool(CA.GetConfigItem("Software\Lordabex\AWS\Config", "HASEXTREMEVALUE")) Then
                                    strat_step = 1
                                Else : strat_step = 3
                                End If
                                Dim count As Long
                                ' Values start at data byte 4 and are eight bytes each. The loop
                                ' runs from 4 to chn_count * 8 + 3, so 4 values cover bytes 4 to
                                ' 35. data_counter counts bytes from 1, so every eighth byte
                                ' completes a value.
                                count = chn_count * 8 + 3
                                For i = 4 To count
                                    If data_counter Mod 8 = 0 Then
                                        temp_array.Add(DSnap.DB1.Item(i))
                                        Dim temp_array2 As New List(Of Byte)
                                        Dim k1 As Byte = 0
                                        ' k1 walks from 0 to 7 across both loops, so temp_array2
                                        ' ends up as an unchanged copy of the eight collected
                                        ' bytes.
                                        For j = 4 To 7
                                            temp_array2.Add(temp_array.Item(k1))
                                            k1 += 1
                                        Next
                                        For j = 0 To 3
                                            temp_array2.Add(temp_array.Item(k1))
                                            k1 += 1
                                        Next
                                        Dim temp_array3 As New List(Of Byte)
                                        For j = 4 To 7
                                            temp_array3.Add(temp_array2.Item(j))
                                        Next
                                        For j = 0 To 3
                                            temp_array3.Add(temp_array2.Item(j))
                                        Next
                                        sng_measur = BitConverter.ToDouble(temp_array3.ToArray, 0)
                                        sng_measur = Math.Round(sng_measur, 2)
                                        ' With strat_step 3, only channels 1, 4, 7 and so on are
                                        ' written, one of every three decoded values. With
                                        ' strat_step 1 every decoded value is written.
                                        If strat_step = 1 Or channel_counter Mod 3 = 1 Then
                                            strLogBody = strLogBody & sng_measur.ToString() & Space(25 - sng_measur.ToString().Length)
                                        End If
                                        temp_array.Clear()
                                        Log_Row_Counter = Log_Row_Counter + 1
                                        channel_counter = channel_counter + 1
                                    Else
                                        temp_array.Add(DSnap.DB1.Item(i))
                                    End If
                                    data_counter = data_counter + 1

                                Next

                                WriteLogs("Gen LOG:[" & strout1 & strLogBody & "]")
                                Try
                                    strDateTime = Trim(Replace(strout1, Space(15), " "))
                                    tempDateTime = CDate(strDateTime)
                                    ' The next start time is the record time plus AverageTime / 60
                                    ' minutes, which equals AverageTime seconds. With AverageTime
                                    ' 600, a record at 10:00:00 stores 10:10:00.
                                    tempDateTime = tempDateTime.AddMinutes(dataloggers(0).AverageTime / 60)
                                    strDateTime = tempDateTime.ToString("yyyy/MM/dd HH:mm:ss")
                                    objRegKey = rkay.OpenSubKey("Software\Lordabex\AWS\Config", True)
                                    objRegKey.SetValue("LastReadOut", strDateTime)   'Writing back the ending time of download to registery
                                    WriteLogs("LastReadOut:" & strDateTime)
                                    objRegKey.Close()
                                Catch ex As Exception
                                    WriteLogs("LastReadOut Not Changed:[" & strDateTime & "]")
                                End Try
                                ReDim Preserve LogArr(0)
                                WriteLogs("Track-1")
                                LogArr(0) = strout1 & strLogBody
                                WriteLogs("Track-2")
                                Waiting_timeout = False
                                Buff_Ready = False
                                Return LogArr
                            Else
                                ' No record was at the requested time, so the stored start is
                                ' moved forward by one averaging step, but only when the moved
                                ' time is itself at least one more step in the past. With a start
                                ' of 10:00, AverageTime 600 and the clock at 10:25, 10:20 is
                                ' earlier than 10:25 and 10:10 is stored. At 10:15 the check fails
                                ' and nothing changes.
                                ReDim Preserve LogArr(0)
                                Try
                                    WriteLogs("Pointer is Null:" & strDateTime & " AverageTime:" & dataloggers(0).AverageTime)
                                    strDateTime = Trim(Replace(strout1, Space(15), " "))
                                    tempDateTime = CDate(strDateTime)
                                    tempDateTime = tempDateTime.AddMinutes(dataloggers(0).AverageTime / 60)
                                    If (tempDateTime.AddMinutes(dataloggers(0).AverageTime / 60) < Now) Then
                                        strDateTime = tempDateTime.ToString("yyyy/MM/dd HH:mm:ss")
                                        objRegKey = rkay.OpenSubKey("Software\Lordabex\AWS\Config", True)
                                        objRegKey.SetValue("LastReadOut", strDateTime)   'Writing back the ending time of download to registery
                                        WriteLogs("LastReadOut:" & strDateTime)
                                        objRegKey.Close()
                                    End If
                                Catch ex As Exception
                                    WriteLogs("LastReadOut is Null but Not Changed:[" & strDateTime & "]", "Error_Log")
                                End Try

                                WriteLogs("Track-3")
                                LogArr(0) = ""
                            End If
                        Else
                            ReDim Preserve LogArr(0)
                            WriteLogs("Track-4")
                            LogArr(0) = ""
                        End If

                    Else

                        ReDim Preserve LogArr(0)
                        WriteLogs("Track-5")
                        LogArr(0) = ""
                    End If
                    ' Every path of the connected and not-connected cases that does not return
                    ' earlier ends here, with the empty row when no record was decoded.
                    Return LogArr
                Catch ex As Exception
                    ReDim Preserve LogArr(0)
                    WriteLogs("Track-6")
                    LogArr(0) = ""
                    WriteLogs("Track-7")
                    Return LogArr

                Finally

                    Bus_Busy = False

                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If

                End Try
            ' Unlike case 31, this branch walks forward through every stored record from the
            ' resume time and can return many rows.
            Case 32 'RA0 CR10
                Dim Log_Row_Counter As Long = 0
                Dim spacer_count As Long = 0
                Dim strdate As DateTime
                Dim lngChan_Count As Byte = dataloggers(0).Sensors.Count

                SamplingTimer.Enabled = False
                Do While Bus_Busy
                    Application.DoEvents()
                Loop
                read_chan_counter += 1
                Bus_Busy = True

                Dim InpStartDate As Date
                Dim strout1 As String = ""
                Dim col1 As UInt32 = 0
                Try
                    Try
                        Try
                            strout1 = CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LASTREADOUT"))
                        Catch ex As Exception
                            WriteLogs("Reading LastReadOut Error: " & ex.Message, "Error_Log")

                        End Try
                        If Trim(strout1) <> "" Then
                            InpStartDate = CDate(strout1)
                        Else
                            InpStartDate = CDate(Format(Now, "yyyy/MM/dd") & " 00:00")
                        End If
                    Catch ex As Exception
                        WriteLogs("strDateTime:" & strout1, "Error_Log")
                        InpStartDate = CDate(Format(Now, "yyyy/MM/dd") & " 00:00")
                    End Try
                    WriteLogs("InpStartDate:" & InpStartDate.ToString("yyyy/MM/dd HH:mm:ss"))
                    Buff_Ready = False
                    Dim temp_date As DateTime = InpStartDate
                    ' The pointer is set one AverageValue, in minutes, and 17 seconds before the
                    ' start. A zero return is treated as success; any other value skips the loop,
                    ' and the empty row is returned.
                    If Get_a_Log_by_Set_Pointer(temp_date.AddMinutes(-AverageValue).AddSeconds(-17)) = 0 Then
                        ' Records are fetched while temp_date is earlier than Now minus
                        ' AverageValue minutes, or until Get_Next_Log returns a non-zero value.
                        ' With AverageValue 10, a start of 09:00 and the clock at 09:45, fetching
                        ' stops once temp_date reaches 09:35.
                        While (Not (temp_date >= Now.AddMinutes(-AverageValue)))
                            WriteLogs("TempDateLog:" & temp_date.ToString("yyyy/MM/dd HH:mm:ss"))
                            Dim s As String
                            If Get_Next_Log() = 0 Then
                                ' Records of five bytes or fewer are logged as a null time
                                ' position and add no row, but temp_date still moves forward by
                                ' one period.
                                If RecivedSnap.Item(0).DB1.Count > 5 Then
                                    Dim temp_array As New List(Of Byte)
                                    Dim temp_array2 As New List(Of Byte)
                                    If True Then
                                        temp_array = New List(Of Byte)
                                        temp_array2 = New List(Of Byte)
                                        temp_array2.Add(RecivedSnap.Item(0).DB1(4))
                                        temp_array2.Add(RecivedSnap.Item(0).DB1(5))
                                        Dim LogHour As Integer
                                        ' Bytes 4 and 5 are read as minutes since midnight, in the
                                        ' machine's byte order. A value of 615 gives hour 615 \ 60
                                        ' = 10 and minute 615 Mod 60 = 15.
                                        LogHour = BitConverter.ToInt16(temp_array2.ToArray, 0)
                                        WriteLogs("TempHour:" & LogHour.ToString)
                                        ' The year is byte 0 plus byte 1 times 256, followed by
                                        ' the month in byte 2 and the day in byte 3; seconds are
                                        ' always zero. An invalid combination makes the Date
                                        ' constructor throw, and the outer Catch returns the empty
                                        ' row, discarding any rows already collected.
                                        Dim tmp_dt = New Date(RecivedSnap.Item(0).DB1(0) + RecivedSnap.Item(0).DB1(1) * 256, RecivedSnap.Item(0).DB1(2), RecivedSnap.Item(0).DB1(3), (LogHour \ 60), (LogHour Mod 60), 0)
                                        WriteLogs("Read Time 1: " & tmp_dt.ToString("yyyy/MM/dd HH:mm:ss"))
                                        s = tmp_dt.ToString("yyyy/MM/dd") & Space(15) & tmp_dt.ToString("HH:mm:ss") & Space(17)
                                        strMinData = ""
                                        ' One 4-byte Single is read per entry of TroposSensorList,
                                        ' at bytes 6 + 4i to 9 + 4i, so the second sensor comes
                                        ' from bytes 10 to 13. The column count follows
                                        ' TroposSensorList, not dataloggers(0).
                                        For i = 0 To TroposSensorList.Count - 1
                                            temp_array = New List(Of Byte)
                                            For j = 6 + i * 4 To 6 + i * 4 + 3
                                                temp_array.Add(RecivedSnap.Item(0).DB1(j))
                                            Next
                                            Dim sng_measur As Single
                                            sng_measur = BitConverter.ToSingle(temp_array.ToArray, 0)
                                            strMinData = strMinData & sng_measur.ToString() & Space(25 - sng_measur.ToString().Length)
                                        Next
                                        ' temp_date is reset to the record's own time and then
                                        ' moved one AverageValue ahead below. Gaps in the logger's
                                        ' records therefore move the loop forward by record times,
                                        ' not by counted steps.
                                        temp_date = CDate(s)
                                        WriteLogs(s & strMinData)
                                        ReDim Preserve LogArr(col1)
                                        LogArr(col1) = s & strMinData
                                        col1 += 1
                                    End If
                                Else

                                    WriteLogs("A null time position", "Info")

                                End If
                                temp_date = temp_date.AddMinutes(AverageValue)

                            Else
                                Exit While
                            End If
                        End While
                    End If
                    ' The resume time, one period after the last record read, is stored only when
                    ' at least one row was collected; LogArr holds those rows in order, indexed by
                    ' col1.
                    If col1 > 0 Then

                        Try
                            strDateTime = temp_date.ToString("yyyy/MM/dd HH:mm:ss")
                            objRegKey = rkay.OpenSubKey("Software\Lordabex\AWS\Config", True)
                            objRegKey.SetValue("LastReadOut", strDateTime)   'Writing back the ending time of download to registery
                            WriteLogs("LastReadOut:" & strDateTime)
                            objRegKey.Close()
                        Catch ex As Exception
                            WriteLogs("LastReadOut Not Changed:[" & strDateTime & "]", "Error_Log")
                        End Try
                        Return LogArr
                    Else
                        ReDim Preserve LogArr(0)
                        LogArr(0) = ""
                        Return LogArr
                    End If
                Catch ex As Exception
                    ReDim Preserve LogArr(0)
                    WriteLogs("Track-6")
                    LogArr(0) = ""
                    WriteLogs("Track-7")
                    Return LogArr
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
        End Select
        ' Reached when no Case matched m_ProtocolID, and when cases 2 and 21 did not get a
        ' complete reply; both return the single empty row.
        WriteLogs("Track-8")
        ReDim Preserve LogArr(0)
        WriteLogs("Track-9")
        LogArr(0) = ""
        WriteLogs("Track-10")
        Read_a_log = LogArr
    End Function


End Class
