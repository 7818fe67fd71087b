' Discovers the dataloggers on the configured link and reports the outcome through one of two
' events. Scan_BUS picks a branch by m_ProtocolID. Serial branches write commands to SPort, wait
' on the shared flags Buff_Ready and Waiting_timeout while DoEvents keeps messages flowing, and
' parse res_buffer or the byte buffers TempRecive, s_bytes and RecivedSnap. The file-based
' branches instead ask a detector method about a configured folder. Each branch claims Bus_Busy
' once it is clear, empties dataloggers and fills it with LOGGER objects that hold SEN sensors.
' Most branches end by comparing Logger_Count with m_mod_count and then raise
' Primary_Initilization_Terminated with dataloggers or Primary_Initilization_Error with a code.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Threading
Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Detects the logger or loggers for m_ProtocolID and fills dataloggers. When Logger_Count
    ''' equals m_mod_count it raises Primary_Initilization_Terminated(dataloggers); otherwise
    ''' Primary_Initilization_Error with the Error_ID set by that branch. A protocol ID with no Case
    ''' here does nothing and raises no event.
    ''' </summary>
    Public Sub Scan_BUS()
        ' The LOGGER being built by the active branch. Branches add it to dataloggers only after
        ' its sensors are filled, and several branches skip the add when no channel was found but
        ' still count the logger.
        Dim mylogger As LOGGER
        ' The SEN being built for one channel. A new one is created for each channel before it is
        ' filled and added to mylogger.Sensors, so no two channels share an instance.
        Dim mysensor As SEN
        ' Used only by the case 4 parser that builds names from the reply, as the next write
        ' position in VChannels. It is a local, so it is 0 at the start of every call and the
        ' first name always lands in slot 0.
        Dim channelIndex As Integer
        Dim I As Integer
        Dim model As String = ""
        ' Reused for every split in the method, so each split overwrites the last. In case 4 it is
        ' even overwritten inside the loop over one row, which is why that row is first copied to
        ' strtemp.
        Dim Spil() As String
        Dim subSpil() As String
        ' Starts at 0 and is set only on failure paths. A branch that reaches a count mismatch
        ' without any failure therefore raises Primary_Initilization_Error with 0. Case 31 also
        ' tests it for 0 to decide whether its logger is counted.
        Dim Error_ID As Long = 0
        ' The index of the line taken as the data row in case 4. It stays 0 when no line is long
        ' enough, and then the first line of the reply is parsed.
        Dim rowIndex As Long = 0
        ' Holds the result of the detector or folder check in cases 71, 72, 73 and 6. Its sign
        ' decides whether a logger is built and whether Error_ID 2 is reported.
        Dim lngtemp As Long
        ' Filled by Check_Gdp_Folder in case 6 with the comma-separated channel header, whose
        ' first field is not a channel.
        Dim strHeader As String = ""

        WriteLogs("===========Scan Bus============", "Info")
        ' Cases 1, 11 and 111 share one branch. Any other value with no Case leaves Bus_Busy,
        ' dataloggers and Logger_Count untouched.
        Select Case m_ProtocolID
            ' Protocol 8 talks only to address 01, so Logger_Count ends as 0 or 1 and success
            ' normally needs m_mod_count to be 1. With m_mod_count 0, a silent bus also matches
            ' and raises the terminated event with an empty list.
            Case 8
                ' Every branch starts like this: it waits until no other exchange holds the bus,
                ' then claims it. Each exit path must set Bus_Busy back to False, or the next scan
                ' or read spins here for good.
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                ' The list is emptied only after the bus is claimed, so results of an earlier scan
                ' never carry into this one, even when this scan fails before adding anything.
                dataloggers.Clear()
                ' Every command in this branch goes out after a one-second pause. Keep the pause
                ' in place when adding commands.
                Delay_ms(1000)
                ' The buffer and both flags are reset before the timer is armed and the command
                ' written. A leftover reply or an earlier timeout would otherwise end the wait
                ' below at once.
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write("$01S" & vbCr)
                ' DoEvents keeps messages pumping, so the timeout tick and whatever fills
                ' res_buffer can run on this thread. The wait ends only when Buff_Ready or
                ' Waiting_timeout turns True; after 3000 ms the timer ends it.
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While

                ' The timer is stopped as soon as the wait ends, so it does not tick between
                ' commands.
                tmrWaitingTimeout.Enabled = False
                ' The raw reply is logged between brackets, so an empty reply or one that is only
                ' white space still shows up in the log.
                WriteLogs("$01S:[" & res_buffer & "]", "Info")
                ' No reply to S reports Error_ID 1006, and no reply to V reports 1007. Both pass
                ' through the count check below.
                If Buff_Ready Then
                    ' The logger name is the raw S reply as received, with no trimming or column
                    ' parsing, unlike the multi-address branch that reads fixed columns.
                    mylogger = New LOGGER
                    mylogger.Logger_ID = "01"
                    ' Logger_Protocol records the protocol ID that built the logger, which every
                    ' branch sets from m_ProtocolID.
                    mylogger.Logger_Protocol = m_ProtocolID
                    mylogger.Logger_Name = res_buffer
                    mylogger.Logger_SN = ""

                    Delay_ms(1000)
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    SPort.Write("$01V" & vbCr)
                    While (Not Buff_Ready And Not Waiting_timeout)
                        System.Windows.Forms.Application.DoEvents()
                    End While

                    tmrWaitingTimeout.Enabled = False
                    WriteLogs("$01V:[" & res_buffer & "]", "Info")
                    If Buff_Ready Then
                        ' The V reply is read as comma-separated model, hardware version and
                        ' software version, in that order.
                        Spil = Split(res_buffer, ",")
                        ' The vendor is a fixed text and is not read from the reply. Only model
                        ' and versions come from the V reply.
                        mylogger.Logger_Vendor = "Nesa"
                        ' A V reply with fewer than three fields fills what it can, logs the
                        ' exception and goes on. The R command is still sent, so a short V reply
                        ' does not by itself fail the scan.
                        Try
                            mylogger.Logger_Model = Spil(0)
                            mylogger.HW_VER = Spil(1)
                            mylogger.SW_VER = Spil(2)
                        Catch ex As Exception
                            WriteLogs("$01V parse: " & ex.Message, "Error_Log")
                        End Try
                        Delay_ms(1000)
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write("$01R" & vbCr)
                        While (Not Buff_Ready And Not Waiting_timeout)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False
                        WriteLogs("$01R:[" & res_buffer & "]", "Info")

                        If Buff_Ready Then
                            Try
                                Spil = Split(res_buffer, ",")
                                ' The R reply carries 9 fields that are not channels, followed by
                                ' 3 fields per channel. For example, 15 fields give (15 - 9) / 3 =
                                ' 2 channels.
                                mylogger.Logger_ChannelNo = (Spil.Count - 9) / 3
                            Catch ex As Exception
                                ' A failure while counting channels releases the bus and raises
                                ' 9002 at once, skipping the count check. dataloggers stays empty
                                ' on this path because the logger has not been added.
                                Bus_Busy = False
                                Error_ID = 9002
                                RaiseEvent Primary_Initilization_Error(Error_ID)
                                Exit Sub
                            End Try
                            ' For channel I, field 8 + I*3 holds the sensor ID, 9 + I*3 a status
                            ' and 10 + I*3 the value. With I = 1 these are fields 11, 12 and 13.
                            For I = 0 To mylogger.Logger_ChannelNo - 1
                                mysensor = New SEN()
                                Dim Res As Integer

                                Try
                                    ' Val reads a leading number and returns 0 for text, so a
                                    ' non-numeric ID gives the name for 0 followed by "000" rather
                                    ' than "Unknown". "Unknown" only comes from an exception, such
                                    ' as a field index past the end of the reply.
                                    Res = Val(Spil(8 + I * 3))
                                    ' The ID is padded to three digits, so ID 7 becomes
                                    ' Nesa_ID_to_Name(7) & "007".
                                    mysensor.Sensor_Name = Nesa_ID_to_Name(Res) & (Res).ToString("00#")
                                Catch ex As Exception
                                    mysensor.Sensor_Name = "Unknown"
                                End Try
                                Try
                                    ' A value is taken only when the status field is 1 and the
                                    ' value field is numeric. Otherwise it is -999990, and -999991
                                    ' if a field index is out of range.
                                    If Val(Spil(8 + I * 3 + 1)) = 1 AndAlso IsNumeric(Spil(8 + I * 3 + 2)) = True Then
                                        mysensor.Sensor_Value = Val(Spil(8 + I * 3 + 2))
                                    Else
                                        mysensor.Sensor_Value = -999990
                                    End If
                                Catch ex As Exception
                                    mysensor.Sensor_Value = -999991
                                End Try

                                mylogger.Sensors.Add(mysensor)
                            Next

                            ' A reply with fewer than 12 fields gives no channels, and then the
                            ' logger is not added to dataloggers.
                            If mylogger.Logger_ChannelNo > 0 Then
                                dataloggers.Add(mylogger)
                            End If
                            ' Logger_Count is taken from dataloggers, so it is 1 only when the
                            ' logger had at least one channel. A logger with no channels counts as
                            ' 0 and leads to the error event with Error_ID still 0.
                            Logger_Count = dataloggers.Count
                        Else
                            ' A missing R reply raises error 1 at once and leaves without the
                            ' count check.
                            Bus_Busy = False
                            Error_ID = 1
                            RaiseEvent Primary_Initilization_Error(Error_ID)
                            Exit Sub
                        End If
                    Else

                        Logger_Count = 0
                        Error_ID = 1007
                    End If
                Else
                    Logger_Count = 0
                    Error_ID = 1006
                End If
                ' The bus is released before either event is raised, so a handler can start
                ' another exchange from inside the event.
                Bus_Busy = False

                ' Matching the discovered count against m_mod_count decides which event is raised.
                ' A mismatch raises the error event even when a logger was found.
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If

            ' Protocol 45 sends a single poll and builds one logger. Its channel names come from
            ' the field names in the reply, while identity fields are fixed texts and the name
            ' comes from configuration.
            Case 45
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                ' The reply to 0R0 is comma separated. Field 0 is skipped, and each later field is
                ' split on "=" with the part before it kept as the channel name. So "0R0,A=1,B=2"
                ' gives the channels A and B.
                SPort.Write("0R0" & vbCrLf)
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False

                ' No pause comes before this command, and a missing reply within 3 s reports
                ' Error_ID 2 with Logger_Count 0.
                If Buff_Ready Then
                    Try
                        mylogger = New LOGGER()
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        ' The logger name is the configured StationName, not anything from the
                        ' reply. An exception from this read is caught by the outer handler and
                        ' reports Error_ID 1.
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        mylogger.Logger_Vendor = "VAISALA"
                        mylogger.Logger_Model = "WXT520"
                        mylogger.HW_VER = "-"
                        mylogger.SW_VER = "-"
                        WriteLogs("res_buffer:[" & res_buffer & "]", "Info")
                        Spil = Split(res_buffer, ",")
                        ' With no field after the first, no channels are read and the logger is
                        ' not added.
                        If Spil.Count > 1 Then
                            Try
                                Try
                                    mylogger.Logger_ChannelNo = Spil.Count - 1
                                    For I = 1 To Spil.Count - 1
                                        mysensor = New SEN
                                        Dim mychanspil() As String = Split(Spil(I), "=")
                                        ' A field with no "=" gives the whole field as the name.
                                        ' For example, "0R0,TA,RH=5" gives the channels TA and RH.
                                        mysensor.Sensor_Name = mychanspil(0)
                                        WriteLogs("Chan Name:" & mysensor.Sensor_Name, "Info")
                                        mylogger.Sensors.Add(mysensor)
                                    Next
                                Catch ex As Exception
                                    mylogger.Logger_ChannelNo = 0
                                End Try
                            Finally
                                ' res_buffer is cleared here and again by the outer Finally, so
                                ' the shared buffer is empty whichever way this block ends.
                                res_buffer = ""
                            End Try
                            dataloggers.Add(mylogger)
                        Else
                            mylogger.Logger_ChannelNo = 0
                        End If
                        ' Logger_Count is 1 even when the reply had no field after the first and
                        ' the logger was left out. With m_mod_count 1 the terminated event then
                        ' carries an empty dataloggers.
                        Logger_Count = 1
                    Catch ex As Exception
                        ' An exception anywhere above, including the configuration read, zeroes
                        ' the count and reports Error_ID 1 through the count check.
                        Logger_Count = 0
                        Error_ID = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    Logger_Count = 0
                    Error_ID = 2
                End If
                Bus_Busy = False

                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                    Exit Sub
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    Exit Sub
                End If

            ' Protocols 71, 72 and 73 do not use the serial port. Each asks a detector method to
            ' fill buoySensors from files in a configured folder and builds one logger from the
            ' names it returns. They differ in the detector called, the folder path passed and
            ' which results they accept.
            Case 71
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()
                ' A fresh, empty list that the detector fills. Only the Sensor_Name of each entry
                ' is used below.
                Dim buoySensors As New List(Of SEN)

                ' The folder name is built as BUOY-DATAFOLDER & yyyy & "\" & MonthNameByNo(month)
                ' & "\". The configured value is joined directly, so it must end with a backslash.
                lngtemp = ParamDetector(CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER") & Now.ToString("yyyy") & "\" & MonthNameByNo(Val(Now.ToString("MM"))) & "\"), buoySensors)
                WriteLogs("lngRes:" & lngtemp & " BUOY-DATAFOLDER:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER") & Now.ToString("yyyy") & "\" & MonthNameByNo(Val(Now.ToString("MM"))) & "\", "Info")
                ' A result of 0 still builds the logger but adds no channels and leaves it out of
                ' dataloggers. Only a negative result reports Error_ID 2.
                If lngtemp >= 0 Then

                    Try
                        mylogger = New LOGGER
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        Try
                            ' Vendor, model and versions are fixed texts in this branch. None of
                            ' them is read from the folder contents.
                            mylogger.Logger_Vendor = "Datawell"

                        Catch ex As Exception
                            mylogger.Logger_Vendor = "-"

                        End Try
                        Try
                            mylogger.Logger_Model = "-"
                        Catch ex As Exception
                            mylogger.Logger_Model = "-"
                        End Try
                        mylogger.HW_VER = "-"
                        Try
                            mylogger.SW_VER = "?????"
                        Catch ex As Exception
                            mylogger.SW_VER = "-"
                        End Try
                        ' Inside the outer check lngtemp is 0 or more, so this test separates the
                        ' two cases: a positive result copies the detected names, and 0 builds a
                        ' logger with no channels.
                        If lngtemp > 0 Then
                            WriteLogs("===========Scan=============", "Info")
                            Try
                                ' Only the names are copied from the detector's list. New SEN
                                ' objects are added, so the logger holds no reference to
                                ' buoySensors items.
                                For I = 0 To buoySensors.Count - 1
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = buoySensors.Item(I).Sensor_Name
                                    WriteLogs("[" & I.ToString & "]:" & mysensor.Sensor_Name, "Info")
                                    mylogger.Sensors.Add(mysensor)
                                Next
                                ' The channel count is set only after the loop. On an exception
                                ' the catch sets 0, while the sensors added before the failure
                                ' stay in the list and the logger is still added.
                                mylogger.Logger_ChannelNo = buoySensors.Count

                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(mylogger)

                        Else
                            mylogger.Logger_ChannelNo = 0

                        End If
                        ' As in the other single-logger branches, Logger_Count becomes 1 even when
                        ' lngtemp was 0 and the logger was not added to dataloggers.
                        Logger_Count = 1

                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1

                    Finally
                        ' This branch never reads res_buffer. Clearing it here only resets the
                        ' buffer shared with the serial branches.
                        res_buffer = ""

                    End Try
                Else

                    ' Only a negative detector result reaches here. It reports Error_ID 2 with
                    ' Logger_Count 0, which fails the count check unless m_mod_count is 0.
                    Error_ID = 2
                    Logger_Count = 0
                End If

                Bus_Busy = False

                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                    Exit Sub
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    Exit Sub
                End If
            ' Builds the logger the same way as protocol 71. Only the detector called and the path
            ' it receives differ.
            Case 72
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()
                Dim buoySensors As New List(Of SEN)

                ' Unlike protocol 71, the configured folder is passed as it stands, with no year
                ' or month subfolder.
                lngtemp = AANDERAA_ParamDetector(CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER")), buoySensors)
                WriteLogs("lngRes:" & lngtemp & " BUOY-DATAFOLDER:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER"), "Info")
                ' As in protocol 71, a result of 0 is accepted. It gives a logger with no channels
                ' that is counted in Logger_Count but not added to dataloggers.
                If lngtemp >= 0 Then

                    Try
                        mylogger = New LOGGER
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        Try
                            mylogger.Logger_Vendor = "AANDERAA"

                        Catch ex As Exception
                            mylogger.Logger_Vendor = "-"

                        End Try
                        Try
                            mylogger.Logger_Model = "-"
                        Catch ex As Exception
                            mylogger.Logger_Model = "-"
                        End Try
                        mylogger.HW_VER = "-"
                        Try
                            mylogger.SW_VER = "?????"
                        Catch ex As Exception
                            mylogger.SW_VER = "-"
                        End Try
                        If lngtemp > 0 Then
                            WriteLogs("===========Scan=============", "Info")
                            Try
                                For I = 0 To buoySensors.Count - 1
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = buoySensors.Item(I).Sensor_Name
                                    WriteLogs("[" & I.ToString & "]:" & mysensor.Sensor_Name, "Info")
                                    mylogger.Sensors.Add(mysensor)
                                Next
                                mylogger.Logger_ChannelNo = buoySensors.Count

                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(mylogger)

                        Else
                            mylogger.Logger_ChannelNo = 0

                        End If
                        Logger_Count = 1

                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1

                    Finally
                        res_buffer = ""

                    End Try
                Else

                    Error_ID = 2
                    Logger_Count = 0
                End If

                Bus_Busy = False

                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                    Exit Sub
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    Exit Sub
                End If
            ' Protocol 73 follows the same flow as 71 and 72 with its own detector and the
            ' configured folder as given, but it accepts only a positive detector result.
            Case 73
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()
                Dim buoySensors As New List(Of SEN)

                lngtemp = OCEANOR_ParamDetector(CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER")), buoySensors)
                WriteLogs("lngRes:" & lngtemp & " BUOY-DATAFOLDER:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER"), "Info")
                ' This branch requires a positive result, so a detector result of 0 reports
                ' Error_ID 2 here.
                If lngtemp > 0 Then

                    Try
                        mylogger = New LOGGER
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        Try
                            mylogger.Logger_Vendor = "OCEANOR"

                        Catch ex As Exception
                            mylogger.Logger_Vendor = "-"

                        End Try
                        Try
                            mylogger.Logger_Model = "-"
                        Catch ex As Exception
                            mylogger.Logger_Model = "-"
                        End Try
                        mylogger.HW_VER = "-"
                        Try
                            mylogger.SW_VER = "?????"
                        Catch ex As Exception
                            mylogger.SW_VER = "-"
                        End Try
                        If lngtemp > 0 Then
                            WriteLogs("===========Scan=============", "Info")
                            Try
                                For I = 0 To buoySensors.Count - 1
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = buoySensors.Item(I).Sensor_Name
                                    WriteLogs("[" & I.ToString & "]:" & mysensor.Sensor_Name, "Info")
                                    mylogger.Sensors.Add(mysensor)
                                Next
                                ' Logger_ChannelNo equals the number of names the detector
                                ' returned, set only after every name has been copied.
                                mylogger.Logger_ChannelNo = buoySensors.Count

                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(mylogger)

                        Else
                            mylogger.Logger_ChannelNo = 0

                        End If
                        Logger_Count = 1

                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1

                    Finally
                        res_buffer = ""

                    End Try
                Else

                    ' A detector result of 0 or less reports Error_ID 2 with Logger_Count 0.
                    Error_ID = 2
                    Logger_Count = 0
                End If

                Bus_Busy = False

                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                    Exit Sub
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    Exit Sub
                End If

            ' Protocol 44 opens an operator session, sends MES and reads one "name value" row per
            ' line. Vendor, model and versions are fixed texts, and only the sensors come from the
            ' device.
            Case 44 'Vaisala
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()

                res_buffer = ""
                ' Visala_Rec_Status is reset together with the buffer and flags before each
                ' command in this branch, as in case 4, so every reply starts from status 0.
                Visala_Rec_Status = 0
                Waiting_timeout = False
                Buff_Ready = False
                ' This branch waits 15 seconds per command. The reply to "open 1" must contain the
                ' exact text "DXS OPENED FOR OPERATOR COMMANDS", or Error_ID 3 is set.
                tmrWaitingTimeout.Interval = 15000
                tmrWaitingTimeout.Enabled = True
                SPort.Write("open 1" & vbCrLf)
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready And res_buffer.Contains("DXS OPENED FOR OPERATOR COMMANDS") Then

                    WriteLogs("===================open============================", "Info")
                    WriteLogs(res_buffer, "Info")
                    WriteLogs("===================================================", "Info")
                    ' A 500 ms pause follows the opened reply, and another comes before MES is
                    ' written.
                    Delay_ms(500)

                    mylogger = New LOGGER
                    Try
                        model = ""
                        Dim serial As Long = 0
                        Try
                            serial = 1
                            mylogger.Logger_ID = "01"
                            mylogger.Logger_Protocol = m_ProtocolID
                            mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                            mylogger.Logger_SN = "-"
                            WriteLogs("S/N:" & mylogger.Logger_SN, "Info")
                            mylogger.Logger_Vendor = "Vaisala"
                            mylogger.Logger_Model = "DXS"
                            WriteLogs("Model:" & mylogger.Logger_Model, "Info")
                            mylogger.HW_VER = "-"
                            WriteLogs("HW_VER:" & mylogger.HW_VER, "Info")
                            mylogger.SW_VER = "-"
                            WriteLogs("SW_VER:" & mylogger.SW_VER, "Info")
                        Catch ex As Exception
                            ' The catch logs the step counter serial, which this branch sets only
                            ' to 1, so the logged line number can only be 0 or 1.
                            WriteLogs("Error 779:" & ex.Message & " Error Line:" & serial.ToString, "Error_Log")
                        End Try

                        WriteLogs("Send:MES", "Info")
                        Delay_ms(500)
                        Visala_Rec_Status = 0
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 15000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write("MES" & vbCrLf)
                        While (Not Buff_Ready And Not Waiting_timeout)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False
                        ' k is declared before the reply check, so it is 0 when the MES reply is
                        ' missing, and then no sensors are built.
                        Dim k As Long = 0
                        If Buff_Ready Then
                            WriteLogs("===============Response Of MES=====================", "Info")
                            Dim strTEMP As String = ""
                            Dim strRow As String = ""

                            ' Lines of the MES reply that contain "MES" or ">" are dropped, empty
                            ' lines are skipped, and the rest are joined with a trailing comma
                            ' each. Splitting on "," then leaves one empty last item, which the
                            ' loop to Count - 2 leaves out.
                            Spil = Split(res_buffer, vbCrLf)
                            For I = 0 To Spil.Count - 1
                                If Not Spil(I).Contains("MES") And Not Spil(I).Contains(">") Then

                                    If Spil(I) <> "" Then
                                        strTEMP = strTEMP & Spil(I) & ","
                                    End If
                                End If
                            Next
                            WriteLogs(strTEMP, "Info")
                            Spil = Split(strTEMP, ",")
                            For I = 0 To Spil.Count - 2
                                strRow = Trim(Spil(I))
                                If strRow <> "" Then
                                    k = k + 1
                                    ' Each row is "name value" separated by spaces. The first
                                    ' token is the name, and the first non-empty token after it is
                                    ' the value. For example, "TA   21.5" gives TA = 21.5.
                                    subSpil = Split(strRow, " ")

                                    'مقدار بخوان
                                    mysensor = New SEN()
                                    ' Splitting on single spaces gives empty tokens between runs
                                    ' of spaces, which the inner loop skips. A row with only a
                                    ' name gets no value assignment and keeps the value a new SEN
                                    ' starts with.
                                    mysensor.Sensor_Name = subSpil(0)
                                    For J As Integer = 1 To subSpil.Count - 1
                                        If subSpil(J) <> "" Then
                                            Try
                                                ' CSng converts by the current culture, so a value
                                                ' whose decimal separator the culture does not
                                                ' accept fails here and is stored as 99999.
                                                mysensor.Sensor_Value = CSng(subSpil(J))
                                            Catch ex As Exception
                                                ' A value token that does not convert to Single is
                                                ' stored as 99999.
                                                mysensor.Sensor_Value = 99999
                                            End Try
                                            WriteLogs(mysensor.Sensor_Name & ":" & mysensor.Sensor_Value.ToString, "Info")
                                            ' Exit For stops at the first value token, so any
                                            ' later tokens on the same row are ignored.
                                            Exit For
                                        End If
                                    Next
                                    mylogger.Sensors.Add(mysensor)

                                End If
                            Next
                            ' k counts non-empty rows, so Logger_ChannelNo equals the number of
                            ' sensors added.
                            mylogger.Logger_ChannelNo = k
                            dataloggers.Add(mylogger)
                            WriteLogs("===================================================", "Info")
                        Else
                            WriteLogs("Error 291", "Error_Log")
                            ' A missing MES reply is logged, and the logger still counts as one in
                            ' Logger_Count below, though it is not added to dataloggers.
                            mylogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        WriteLogs("Error 292:  " & ex.Message, "Error_Log")
                        Logger_Count = 0
                        Error_ID = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    Logger_Count = 0
                    WriteLogs("Error 294", "Error_Log")
                    Error_ID = 3
                End If

                Bus_Busy = False

                ' A count mismatch is logged and then raises the error event.
                If Logger_Count <> m_mod_count Then
                    WriteLogs("###", "Info")
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Else
                    WriteLogs("dataloggers.Count:" & CStr(dataloggers.Count), "Info")
                    If dataloggers.Count > 0 Then WriteLogs("dataloggers.Sensor Count:" & CStr(dataloggers(0).Sensors.Count) & " " & CStr(dataloggers(0).Logger_ChannelNo), "Info")
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
                Exit Sub

            ' Protocol 5 asks the bus for its module list, then reads each module's configuration
            ' and turns up to two channels per module into sensors. Module details go to
            ' Lufft_Module_List, IDs to DataLoggreIDs and type names to DalaLoggerTypes, each
            ' filled in module order. One LOGGER per module is built only after all modules are
            ' read.
            Case 5 'Ultrasonic Lufft
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()
                ' All three module lists are cleared along with dataloggers, so their positions
                ' restart at 0 and the lookup by position further down starts from the first
                ' module.
                DataLoggreIDs.Clear()
                DalaLoggerTypes.Clear()
                Lufft_Module_List.Clear()
                Try
                    ' The "+" is written before the encoded request. Both go out before the timer
                    ' is checked, and the wait below covers the reply to the encoded request.
                    SPort.Write("+")
                    Buff_Ready = False
                    Waiting_timeout = False
                    ' LastIndex is reset to 0 before the request, and the module count below is
                    ' worked out from its value once the reply is in.
                    LastIndex = 0
                    tmrWaitingTimeout.Interval = 10000
                    tmrWaitingTimeout.Enabled = True
                    CommandType = 0
                    Dim temp_send() As Byte


                    ' Lufft_Encoder builds the request as bytes, which go out as a raw byte array
                    ' rather than as text.
                    temp_send = Lufft_Encoder()

                    ' SPort.Write with a byte array sends the given count of bytes from offset 0,
                    ' here the whole encoded request.
                    SPort.Write(temp_send, 0, temp_send.Count)

                    While Not (Waiting_timeout) And Not (Buff_Ready)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    ' Module entries are 7 bytes each, starting at offset 5, after 10 bytes that
                    ' are not entries. For example, LastIndex 24 gives (24 - 10) \ 7 = 2 entries.
                    If Buff_Ready AndAlso LastIndex - 10 > 0 Then
                        For I = 0 To (LastIndex - 10) \ 7 - 1
                            ' BitConverter reads bytes in machine order, which is little-endian on
                            ' Windows, so the +2 byte is the low byte. For example, 0x34 followed
                            ' by 0x12 gives ID 0x1234 = 4660.
                            Dim Current_ID As UInt16 = BitConverter.ToUInt16((New List(Of Byte) From {TempRecive(5 + I * 7 + 2), TempRecive(5 + I * 7 + 3)}).ToArray, 0)
                            ' IDs are stored in reply order, and the loop below reads each
                            ' module's configuration in that same order.
                            DataLoggreIDs.Add(Current_ID)
                            Dim str_type As String = ""
                            ' Type codes not listed here are stored as "Unknown".
                            Select Case TempRecive(5 + I * 7 + 4)
                                Case 1
                                    str_type = "OPUS 200"
                                Case 2
                                    str_type = "OPUS 200i"
                                Case 3
                                    str_type = "OPUS 300"
                                Case 4
                                    str_type = "OPUS 300i"
                                Case 5
                                    str_type = "OPUS 10 / OPUS 10 Compact"
                                Case 6
                                    str_type = "Central actor"
                                Case 7
                                    str_type = "Group actor"
                                Case 10
                                    str_type = "OPUS 208"

                                Case 20
                                    str_type = "Control module"
                                Case 30
                                    str_type = "CAN-Display"
                                Case 40
                                    str_type = "Opus10-4k"
                                Case Else
                                    str_type = "Unknown"
                            End Select
                            DalaLoggerTypes.Add(str_type)
                        Next
                        For Each I In DataLoggreIDs
                            ' The fields below are read from fixed offsets in TempRecive. It must
                            ' hold this module's configuration reply at this point.
                            ReadConfiguration(I)

                            Try
                                Dim byteSpil As New List(Of Byte)
                                ' Bytes 12 and 13 give the module address, low byte first as
                                ' above. It is stored as the module ID and later becomes
                                ' Logger_ID.
                                byteSpil.Add(TempRecive(12))
                                byteSpil.Add(TempRecive(13))
                                Dim Adress As UInt16 = BitConverter.ToUInt16(byteSpil.ToArray(), 0)
                                ' The entry is added before its fields are read, so an exception
                                ' further down leaves a partly filled module in the list, and that
                                ' module still counts toward Logger_Count.
                                Lufft_Module_List.Add(New clsModule_Details())
                                Dim intIndex As Byte = Lufft_Module_List.Count - 1

                                Lufft_Module_List.Item(intIndex).ID = Adress
                                ' Any non-zero byte 14 marks the module as master, and only 0
                                ' gives False.
                                Lufft_Module_List.Item(intIndex).Master = If(TempRecive(14) = 0, False, True)
                                ' OpusType first gets the raw type byte. Once both channels are
                                ' read, it is replaced with the type name from DalaLoggerTypes.
                                Lufft_Module_List.Item(intIndex).OpusType = TempRecive(15)
                                byteSpil = New List(Of Byte)
                                byteSpil.Add(TempRecive(16))
                                byteSpil.Add(TempRecive(17))
                                Lufft_Module_List.Item(intIndex).CurrentNo = BitConverter.ToUInt16(byteSpil.ToArray(), 0)
                                byteSpil = New List(Of Byte)
                                byteSpil.Add(TempRecive(18))
                                byteSpil.Add(TempRecive(19))
                                Lufft_Module_List.Item(intIndex).MonthYear = BitConverter.ToUInt16(byteSpil.ToArray(), 0)
                                byteSpil = New List(Of Byte)
                                byteSpil.Add(TempRecive(20))
                                byteSpil.Add(TempRecive(21))
                                Lufft_Module_List.Item(intIndex).ProjectNumber = BitConverter.ToUInt16(byteSpil.ToArray(), 0)
                                Lufft_Module_List.Item(intIndex).PartsList = TempRecive(22)
                                Lufft_Module_List.Item(intIndex).ElectricalDiagram = TempRecive(23)
                                Lufft_Module_List.Item(intIndex).HardwareVersion = TempRecive(24)
                                Lufft_Module_List.Item(intIndex).SoftwareVersion = TempRecive(25)
                                Lufft_Module_List.Item(intIndex).E2Version = TempRecive(26)
                                Lufft_Module_List.Item(intIndex).OperationMode = TempRecive(27)
                                Lufft_Module_List.Item(intIndex).CommunicationType = CInt(TempRecive(28).ToString)
                                byteSpil = New List(Of Byte)
                                Dim Lufft_Channel As New List(Of clsChannel_Details)
                                Dim temp_channel As New clsChannel_Details
                                ' Each module yields exactly two channels. Their names are 40-byte
                                ' fields (663–702 and 703–742), read as single characters.
                                For J As Integer = 663 To 702
                                    byteSpil.Add(TempRecive(J))
                                Next
                                Dim Lufft_ChanName As String = ""

                                For J As Integer = 0 To byteSpil.Count - 1
                                    ' Chr maps each byte through the system code page. Zero bytes
                                    ' become NUL characters and stay in the name.
                                    Lufft_ChanName = Lufft_ChanName & Chr(byteSpil(J))
                                Next
                                ' String.Trim removes white space but not NUL characters, so a
                                ' name padded with NULs keeps them. Such names set
                                ' Check_Need_to_End_Scan below.
                                temp_channel.Channel_Name = Lufft_ChanName.Trim
                                byteSpil = New List(Of Byte)
                                For J As Integer = 402 To 405
                                    byteSpil.Add(TempRecive(J))
                                Next
                                ' Min, Max and Offset are 4-byte Singles, and AVG is a 4-byte
                                ' UInt32, all in machine byte order.
                                temp_channel.Min = BitConverter.ToSingle(byteSpil.ToArray(), 0)

                                byteSpil = New List(Of Byte)
                                For J As Integer = 406 To 409
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.Max = BitConverter.ToSingle(byteSpil.ToArray(), 0)
                                byteSpil = New List(Of Byte)
                                For J As Integer = 410 To 413
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.Offset = BitConverter.ToSingle(byteSpil.ToArray(), 0)
                                temp_channel.Unit = Chr(TempRecive(399)) & Chr(TempRecive(400))
                                byteSpil = New List(Of Byte)
                                For J As Integer = 440 To 443
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.AVG = BitConverter.ToUInt32(byteSpil.ToArray(), 0)
                                ' Index is the channel's position within its module, 0 for the
                                ' first channel and 1 for the second.
                                temp_channel.Index = Lufft_Channel.Count
                                ' A channel counts as active only when its trimmed name is not
                                ' empty. Inactive channels are not turned into sensors below.
                                temp_channel.Active = IIf(temp_channel.Channel_Name.Replace(vbNullChar, "").Trim.Length > 0, True, False)
                                ' A Min of exactly 4 is stored as 0.
                                If temp_channel.Min = 4 Then temp_channel.Min = 0
                                Lufft_Channel.Add(temp_channel)
                                temp_channel = New clsChannel_Details

                                ' The second channel's fields sit at other offsets and in another
                                ' order: name 703–742, unit 516–517, Min 508–511, Max 525–528,
                                ' Offset 529–532 and AVG 559–562.
                                byteSpil = New List(Of Byte)
                                For J As Integer = 703 To 742
                                    byteSpil.Add(TempRecive(J))
                                Next
                                Lufft_ChanName = ""

                                For J As Integer = 0 To byteSpil.Count - 1
                                    Lufft_ChanName = Lufft_ChanName & Chr(byteSpil(J))
                                Next
                                temp_channel.Channel_Name = Lufft_ChanName.Trim
                                byteSpil = New List(Of Byte)
                                For J As Integer = 529 To 532
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.Offset = BitConverter.ToSingle(byteSpil.ToArray(), 0)
                                temp_channel.Unit = Chr(TempRecive(516)) & Chr(TempRecive(517))
                                byteSpil = New List(Of Byte)
                                For J As Integer = 508 To 511
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.Min = BitConverter.ToSingle(byteSpil.ToArray(), 0)
                                byteSpil = New List(Of Byte)
                                For J As Integer = 525 To 528
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.Max = BitConverter.ToSingle(byteSpil.ToArray(), 0)
                                byteSpil = New List(Of Byte)
                                For J As Integer = 559 To 562
                                    byteSpil.Add(TempRecive(J))
                                Next
                                temp_channel.AVG = BitConverter.ToUInt32(byteSpil.ToArray(), 0)
                                temp_channel.Index = Lufft_Channel.Count
                                temp_channel.Active = IIf(temp_channel.Channel_Name.Replace(vbNullChar, "").Trim.Length > 0, True, False)
                                If temp_channel.Min = 4 Then temp_channel.Min = 0
                                Lufft_Channel.Add(temp_channel)
                                ' The type name is looked up by the module's position in
                                ' Lufft_Module_List. That position matches its position in
                                ' DataLoggreIDs and DalaLoggerTypes as long as every earlier
                                ' iteration reached the Add above.
                                Lufft_Module_List.Item(intIndex).OpusType = DalaLoggerTypes.Item(intIndex)
                                Lufft_Module_List.Item(intIndex).Channels = Lufft_Channel

                            Catch ex As Exception
                                ' A failure for one module sets the count to 0 and Error_ID to 1,
                                ' but the loop goes on to the next ID. Logger_Count is then
                                ' replaced by the list size below.
                                Logger_Count = 0
                                Error_ID = 1

                            End Try


                        Next
                        If Lufft_Module_List.Count > 0 Then
                            Logger_Count = Lufft_Module_List.Count
                            Bus_Busy = False
                            ' With a module count mismatch, no LOGGER entries are built and the
                            ' error event carries the current Error_ID.
                            If Logger_Count <> m_mod_count Then
                                Bus_Busy = False
                                RaiseEvent Primary_Initilization_Error(Error_ID)
                            Else
                                ' Set when any channel of any module has a NUL in its name. It is
                                ' checked only after every logger has been built and added.
                                Dim Check_Need_to_End_Scan As Boolean = False
                                ' Convert Lufft modules format to LOGGER format
                                For Each itm As clsModule_Details In Lufft_Module_List
                                    mylogger = New LOGGER
                                    ' Logger_ID is the module address read from the configuration
                                    ' reply, not the fixed "01" used by the single-logger
                                    ' branches.
                                    mylogger.Logger_ID = itm.ID
                                    mylogger.Logger_Protocol = m_ProtocolID
                                    mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                                    mylogger.Logger_SN = "-"
                                    Try
                                        mylogger.Logger_Vendor = "Lufft"

                                    Catch ex As Exception
                                        mylogger.Logger_Vendor = "-"

                                    End Try
                                    Try
                                        ' Logger_Model gets the type name, because OpusType was
                                        ' replaced with the name from DalaLoggerTypes above.
                                        mylogger.Logger_Model = itm.OpusType
                                    Catch ex As Exception
                                        mylogger.Logger_Model = "-"
                                    End Try
                                    ' The hardware and software version bytes from the
                                    ' configuration reply become the logger's version fields.
                                    mylogger.HW_VER = itm.HardwareVersion
                                    Try
                                        mylogger.SW_VER = itm.SoftwareVersion

                                    Catch ex As Exception
                                        mylogger.SW_VER = "-"

                                    End Try

                                    WriteLogs("mylogger.Logger_ID:" & mylogger.Logger_ID, "Info")
                                    Try

                                        For Each cn As clsChannel_Details In itm.Channels
                                            ' Any channel name containing a NUL character still
                                            ' gets its logger built. The scan then ends with error
                                            ' 800 instead of the terminated event.
                                            If cn.Channel_Name.Where(Function(x) Asc(x) = 0).Count > 0 Then
                                                Check_Need_to_End_Scan = True
                                            End If

                                            WriteLogs(cn.Channel_Name & " is " & cn.Active, "Info")
                                            If cn.Active = True Then
                                                mysensor = New SEN
                                                mysensor.Sensor_Name = cn.Channel_Name
                                                WriteLogs("[" & cn.Index.ToString & "]:" & mysensor.Sensor_Name, "Info")
                                                mylogger.Sensors.Add(mysensor)
                                            End If

                                        Next
                                        ' Only active channels become sensors, so a module with
                                        ' one named channel gets Logger_ChannelNo 1.
                                        mylogger.Logger_ChannelNo = mylogger.Sensors.Count
                                    Catch ex As Exception
                                        mylogger.Logger_ChannelNo = 0
                                    End Try
                                    dataloggers.Add(mylogger)

                                Next
                                Bus_Busy = False
                                If Not Check_Need_to_End_Scan Then
                                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                                Else
                                    ' The code 800 is passed to the event directly, and Error_ID
                                    ' itself is not changed.
                                    RaiseEvent Primary_Initilization_Error(800)
                                End If

                            End If

                        Else
                            Logger_Count = 0
                            ' Error 3 means the reply had room for module entries but none of them
                            ' reached Lufft_Module_List.
                            Error_ID = 3
                            Bus_Busy = False
                            RaiseEvent Primary_Initilization_Error(Error_ID)
                        End If

                    Else
                        Logger_Count = 0
                        ' Error 4 means no reply before the 10 s timeout, or a reply of 10 bytes
                        ' or fewer, which holds no module entry.
                        Error_ID = 4
                        Bus_Busy = False
                        RaiseEvent Primary_Initilization_Error(Error_ID)
                    End If


                Catch ex As Exception
                    ' Any exception in this branch sets Error_ID 5 and Logger_Count 0 and raises
                    ' the error event. The Finally releases the bus either way.
                    Logger_Count = 0
                    Error_ID = 5
                    Bus_Busy = False
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Finally
                    ' Bus_Busy is already set False on each path above. The Finally also covers
                    ' exceptions thrown before those assignments.
                    Bus_Busy = False
                End Try
                Exit Sub
            ' Protocol 6 does not use the serial port. Check_Gdp_Folder inspects the configured
            ' observation folder and hands back a count and the channel header.
            Case 6 'GDP
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()

                ' Check_Gdp_Folder returns a count and fills strHeader. Only a positive count
                ' builds a logger.
                lngtemp = Check_Gdp_Folder(CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "GDP_OBSV_PATH")), strHeader)
                WriteLogs("lngRes:" & lngtemp & " strHeader:" & strHeader & " GDP_OBSV_PATH:" & CA.GetConfigItem("Software\Lordabex\AWS\Config", "GDP_OBSV_PATH"), "Info")
                ' A count of 0 or less reports Error_ID 2 with Logger_Count 0.
                If lngtemp > 0 Then

                    Try
                        WriteLogs("Channels Header:" & strHeader, "Info")
                        mylogger = New LOGGER
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        Try
                            mylogger.Logger_Vendor = "Degreane"

                        Catch ex As Exception
                            mylogger.Logger_Vendor = "-"

                        End Try
                        Try
                            mylogger.Logger_Model = "Xaria"
                        Catch ex As Exception
                            mylogger.Logger_Model = "-"
                        End Try
                        mylogger.HW_VER = "-"
                        Try
                            mylogger.SW_VER = "?????"
                        Catch ex As Exception
                            mylogger.SW_VER = "-"
                        End Try
                        ' Field 0 of the comma-separated header is skipped, and the rest become
                        ' channel names. For example, "Time,TA,RH" gives 2 channels, TA and RH.
                        If strHeader.Length > 1 Then
                            WriteLogs("===========Scan=============", "Info")
                            Try
                                ' A header with a single field, such as "Time", passes the length
                                ' check but gives 0 channels, and the logger is still added with
                                ' no sensors.
                                Spil = Split(strHeader, ",")
                                For I = 1 To Spil.Count - 1
                                    mysensor = New SEN
                                    mysensor.Sensor_Name = Spil(I)
                                    WriteLogs("[" & I.ToString & "]:" & mysensor.Sensor_Name, "Info")
                                    mylogger.Sensors.Add(mysensor)
                                Next
                                mylogger.Logger_ChannelNo = Spil.Count - 1

                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            End Try
                            dataloggers.Add(mylogger)

                        Else
                            mylogger.Logger_ChannelNo = 0

                        End If
                        ' Logger_Count is 1 even when the header was too short and the logger was
                        ' left out of dataloggers.
                        Logger_Count = 1

                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1

                    Finally
                        res_buffer = ""

                    End Try
                Else

                    Error_ID = 2
                    Logger_Count = 0
                End If

                Bus_Busy = False

                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                    Exit Sub
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    Exit Sub
                End If
            ' Protocol 4 opens a service connection, reads identity from sysinfo, then sends "rep"
            ' followed by a command word and builds channels from the reply. Which parser runs
            ' depends on whether the command word is the fallback word.
            Case 4 'Visala Campbell
                Try
                    ' The configuration value has the form "command:name1;name2;...". The part
                    ' after ":" preloads VChannels, and the other rep branch maps values to those
                    ' names by position.
                    Spil = Split(CA.GetConfigItem("Software\Lordabex\AWS\Config", "VAISALA-TCOnline-GUIDE"), ":")
                    ' For example, "tc:TA;RH;WS" gives the command "tc" and the VChannels TA, RH
                    ' and WS.
                    strJalbetecCommand = Spil(0)
                    ' A value with no ":" throws here, after strJalbetecCommand was already set.
                    ' The catch then overwrites it with the fallback, and VChannels keeps what it
                    ' held before.
                    VChannels = Split(Spil(1), ";")
                Catch ex As Exception
                    ' Without a parsable value, the command falls back to this fixed word. The rep
                    ' reply is then parsed by the first branch below, which builds VChannels from
                    ' the reply itself.
                    strJalbetecCommand = "lordabex"
                    WriteLogs("Error 609: " & ex.Message, "Error_Log")
                End Try


                ' The configuration is read before the wait for the bus, and nothing above this
                ' point touches the port.
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True

                dataloggers.Clear()
                res_buffer = ""
                Visala_Rec_Status = 0
                Waiting_timeout = False
                Buff_Ready = False
                ' This branch waits 3 s for open, 7 s for sysinfo and 4 s for rep.
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write("open" & vbCrLf)
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                ' The open reply must contain the exact text "Service connection opened".
                ' Otherwise Error_ID 3 is set and no further command is sent.
                If Buff_Ready And res_buffer.Contains("Service connection opened") Then

                    WriteLogs("===================open============================", "Info")
                    WriteLogs(res_buffer, "Info")
                    WriteLogs("===================================================", "Info")
                    Delay_ms(500)

                    res_buffer = ""
                    Visala_Rec_Status = 0
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 7000
                    tmrWaitingTimeout.Enabled = True
                    SPort.Write("sysinfo" & vbCrLf)
                    While (Not Buff_Ready And Not Waiting_timeout)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    tmrWaitingTimeout.Enabled = False
                    ' Without a sysinfo reply, Error_ID 2 is set and the rep command is not sent.
                    If Buff_Ready Then
                        Try
                            model = ""
                            Dim serial As Long = 0
                            Dim linenumber As Long = 0
                            Try
                                WriteLogs("===================sysinfo=========================", "Info")
                                WriteLogs(res_buffer, "Info")
                                WriteLogs("===================================================", "Info")
                                Spil = Split(res_buffer, vbCrLf)
                                ' The sysinfo lines are located relative to the first line
                                ' containing "Serial". The serial number is on that line, hardware
                                ' version at +1, software version at +2 and model at +11. If no
                                ' line contains "Serial", indexing past the end throws and is
                                ' logged with step 0.
                                While Not Trim(Spil(linenumber)).Contains("Serial")
                                    linenumber = linenumber + 1
                                End While
                                ' serial records how far parsing got. The catch logs it, so a
                                ' failure can be traced to one step.
                                serial = 1
                                ' Each sysinfo line is read as "label: value", and the value is
                                ' the second part after splitting on ":". A value that itself
                                ' contains ":" keeps only the text up to its first ":".
                                Dim strTr() As String = Split(Spil(linenumber + 0), ":")
                                serial = 2
                                mylogger = New LOGGER
                                mylogger.Logger_ID = "01"
                                mylogger.Logger_Protocol = m_ProtocolID
                                mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                                mylogger.Logger_SN = Trim(strTr(1))
                                serial = 3
                                WriteLogs("S/N:" & mylogger.Logger_SN, "Info")
                                mylogger.Logger_Vendor = "Vaisala"
                                strTr = Split(Spil(linenumber + 11), ":")
                                serial = 4

                                mylogger.Logger_Model = Trim(strTr(1))
                                WriteLogs("Model:" & mylogger.Logger_Model, "Info")
                                serial = 5
                                strTr = Split(Spil(linenumber + 1), ":")
                                mylogger.HW_VER = Trim(strTr(1))
                                serial = 6
                                WriteLogs("HW_VER:" & mylogger.HW_VER, "Info")
                                strTr = Split(Spil(linenumber + 2), ":")

                                serial = 7
                                ' The software version line also carries the word "Checksum",
                                ' which is stripped from the value.
                                mylogger.SW_VER = Trim(strTr(1).Replace("Checksum", ""))
                                WriteLogs("SW_VER:" & mylogger.SW_VER, "Info")
                                serial = 8

                            Catch ex As Exception
                                ' A failure at any step is only logged. The branch still sends rep
                                ' and keeps whatever identity fields were filled before the
                                ' failure.
                                WriteLogs("Error 779:" & ex.Message & " Error Line:" & serial.ToString, "Error_Log")
                            End Try


                            WriteLogs("Send:rep " & strJalbetecCommand, "Info")
                            Delay_ms(500)

                            Visala_Rec_Status = 0
                            res_buffer = ""
                            Waiting_timeout = False
                            Buff_Ready = False
                            tmrWaitingTimeout.Interval = 4000
                            tmrWaitingTimeout.Enabled = True
                            ' The command word follows "rep " on one line. With the fallback word
                            ' the reply is parsed by key, and otherwise values are matched to
                            ' VChannels by position.
                            SPort.Write("rep " & strJalbetecCommand & vbCrLf)
                            While (Not Buff_Ready And Not Waiting_timeout)
                                System.Windows.Forms.Application.DoEvents()
                            End While
                            tmrWaitingTimeout.Enabled = False
                            If Buff_Ready Then
                                WriteLogs("Response of rep " & strJalbetecCommand, "Info")
                                WriteLogs("===================TCOnline========================", "Info")
                                WriteLogs(res_buffer, "Info")
                                WriteLogs("===================================================", "Info")
                                If strJalbetecCommand = "lordabex" Then
                                    Try
                                        WriteLogs("Analizing Channel List by rep lordabex... ", "Info")
                                        Spil = Split(res_buffer, vbCrLf)
                                        For I = 0 To Spil.Count - 1
                                            ' The data row is taken to be the first line longer
                                            ' than 20 characters after trimming. If none is,
                                            ' rowIndex stays 0 and the first line is used.
                                            If Trim(Spil(I)).Count > 20 Then
                                                rowIndex = I
                                                Exit For
                                            End If
                                        Next

                                        ' Fields are separated by ";" and each is "key:value". For
                                        ' example, "S:1;D:2;T:3;TA:21.5;RH:60" gives two channels,
                                        ' TA and RH.
                                        Dim strtemp() As String = Split(Spil(rowIndex), ";")
                                        ' The row holds three fields with keys S, D and T that are
                                        ' not channels, so the channel count is the field count
                                        ' minus 3. Every other key becomes a channel name.
                                        mylogger.Logger_ChannelNo = strtemp.Count - 3

                                        ' mysensor is replaced after every field, so the S, D and
                                        ' T fields only discard a SEN that was never used.
                                        mysensor = New SEN()
                                        For I = 0 To strtemp.Count - 1
                                            Spil = Split(strtemp(I), ":")
                                            If (Spil(0) <> "S") And (Spil(0) <> "D") And (Spil(0) <> "T") Then
                                                mysensor.Sensor_Name = Trim(Spil(0))
                                                ' channelIndex starts at 0 on each call, so the
                                                ' first ReDim Preserve shrinks VChannels to one
                                                ' entry. The array ends up holding only the names
                                                ' found in this reply.
                                                ReDim Preserve VChannels(channelIndex)
                                                VChannels(channelIndex) = Trim(Spil(0))
                                                channelIndex = channelIndex + 1
                                                WriteLogs(mysensor.Sensor_Name, "Info")
                                                mylogger.Sensors.Add(mysensor)
                                            End If
                                            mysensor = New SEN()
                                        Next
                                        dataloggers.Add(mylogger)
                                    Catch ex As Exception
                                        WriteLogs("Error 290:  " & ex.Message, "Error_Log")
                                        mylogger.Logger_ChannelNo = 0
                                    End Try
                                Else
                                    Try
                                        WriteLogs("Analizing Channel List by rep " & strJalbetecCommand & "... ", "Info")


                                        Spil = Split(res_buffer, vbCrLf)
                                        WriteLogs("Row Count:" & CStr(Spil.Count), "Info")
                                        For I = 0 To Spil.Count - 1
                                            If Trim(Spil(I)).Length > 20 Then
                                                rowIndex = I
                                                Exit For
                                            End If
                                        Next

                                        Dim streing As String
                                        streing = Trim(Spil(rowIndex))
                                        ' Runs of six down to one space are each replaced by one
                                        ' ";", longest first, so a run of up to six spaces becomes
                                        ' a single separator. For example, "12.3   45.6" becomes
                                        ' "12.3;45.6". A run of seven gives ";;" and an empty
                                        ' field.
                                        streing = streing.Replace("      ", ";")
                                        streing = streing.Replace("     ", ";")
                                        streing = streing.Replace("    ", ";")
                                        streing = streing.Replace("   ", ";")
                                        streing = streing.Replace("  ", ";")
                                        streing = streing.Replace(" ", ";")
                                        WriteLogs("Visala Scan Online Response:" & streing, "Info")
                                        Spil = Split(streing, ";")
                                        WriteLogs("mylogger.Logger_ChannelNo=" & CStr(Spil.Count - 2), "Info")
                                        ' The last two fields are not channels. Values are paired
                                        ' with VChannels by position, so VChannels needs at least
                                        ' Spil.Count - 2 entries; a shorter array throws and sets
                                        ' Logger_ChannelNo to 0.
                                        mylogger.Logger_ChannelNo = Spil.Count - 2
                                        For I = 0 To Spil.Count - 3
                                            mysensor = New SEN()
                                            mysensor.Sensor_Name = VChannels(I)
                                            ' Val reads only a leading number with "." as the
                                            ' decimal point, so a text field gives 0 rather than
                                            ' an exception.
                                            mysensor.Sensor_Value = Val(Spil(I))
                                            WriteLogs(mysensor.Sensor_Name, "Info")
                                            mylogger.Sensors.Add(mysensor)

                                        Next

                                        dataloggers.Add(mylogger)
                                    Catch ex As Exception
                                        WriteLogs("Error 290:  " & ex.Message, "Error_Log")
                                        mylogger.Logger_ChannelNo = 0
                                    End Try
                                End If
                            Else
                                WriteLogs("Error 291", "Info")
                                ' A missing rep reply is logged, and the logger still counts as
                                ' one in Logger_Count below, though it is not added to
                                ' dataloggers.
                                mylogger.Logger_ChannelNo = 0
                            End If
                            Logger_Count = 1
                        Catch ex As Exception
                            WriteLogs("Error 292:  " & ex.Message, "Error_Log")
                            Logger_Count = 0
                            Error_ID = 1
                        Finally
                            res_buffer = ""
                        End Try
                    Else
                        Logger_Count = 0
                        WriteLogs("Error 293", "Info")
                        Error_ID = 2
                    End If
                Else
                    Logger_Count = 0
                    WriteLogs("Error 294", "Info")
                    Error_ID = 3
                End If

                Bus_Busy = False

                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If

                Exit Sub
            ' Protocol 3 sends two framed commands: S for identity and H for the channel list. It
            ' builds a single logger at address 01.
            Case 3 'Lambrecht sdi 12
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                ' Commands in this branch are framed as Chr(2), address "01", Chr(27), a command
                ' letter and a carriage return.
                SPort.Write(Chr(2) & "01" & Chr(27) & "S" & vbCr)
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                If Buff_Ready Then
                    Try
                        mylogger = New LOGGER()
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        mylogger.Logger_Vendor = "LAMBRECHT"
                        ' The S reply is split on "_". The model is the first part without its
                        ' first character, and the hardware version is the second part.
                        Spil = Split(res_buffer, "_")
                        ' For example, a first part "XM12 " gives the model "M12".
                        mylogger.Logger_Model = Trim(Mid(Spil(0), 2))
                        ' A reply with no "_" has no second part. The exception reaches the outer
                        ' catch and reports Error_ID 1.
                        mylogger.HW_VER = Trim(Spil(1))
                        mylogger.SW_VER = "-"
                        ' Here the flags are reset and the timer armed before res_buffer is
                        ' cleared. All three still happen before the H command is written.
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        res_buffer = ""

                        SPort.Write(Chr(2) & "01" & Chr(27) & "H" & vbCr)
                        While (Not Buff_Ready And Not Waiting_timeout)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            Try

                                Spil = Split(res_buffer, "|")

                                ' Fields 0–7 and the last field of the H reply are not channels.
                                ' For example, 12 fields give channels in fields 8 to 10, 12 - 9 =
                                ' 3.
                                mylogger.Logger_ChannelNo = Spil.Count - 9
                                For I = 8 To Spil.Count - 2

                                    mysensor = New SEN()
                                    ' In each channel field, characters 3–4 are the sensor ID
                                    ' passed to SensorID2Name and characters 1–2 are appended. So
                                    ' "AABB…" becomes SensorID2Name("BB") & "AA".
                                    mysensor.Sensor_Name = SensorID2Name(Mid(Spil(I), 3, 2)) & Mid(Spil(I), 1, 2)
                                    mylogger.Sensors.Add(mysensor)

                                Next
                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            ' The logger is added even when the H parse failed. It then has
                            ' Logger_ChannelNo 0 and whatever sensors were read before the
                            ' failure.
                            dataloggers.Add(mylogger)

                        Else
                            mylogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    Logger_Count = 0
                    Error_ID = 2
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
                Exit Sub
            ' Protocols 1, 11 and 111 poll addresses one at a time. For each module that answers,
            ' they read its name and channel count with S, vendor and versions with V, and then
            ' each channel's name with B and value with R.
            Case 1, 11, 111
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()

                ' Addresses 1 to 256 are polled in order, and the first address without an S reply
                ' ends the scan. For example, modules answering at 1 and 2 with 3 silent end with
                ' Logger_Count = 2.
                For J As Integer = 0 To 255
                    ' Each address starts with a one-second pause, so polling n addresses takes at
                    ' least n seconds before any reply time.
                    Delay_ms(1000)
                    res_buffer = ""
                    Waiting_timeout = False
                    Buff_Ready = False
                    tmrWaitingTimeout.Interval = 3000
                    tmrWaitingTimeout.Enabled = True
                    ' The address is formed by HexAddress(J + 1), and the same text becomes
                    ' Logger_ID and prefixes every later command to this module.
                    SPort.Write("$" & HexAddress(J + 1) & "S" & vbCr)
                    While (Not Buff_Ready And Not Waiting_timeout)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    tmrWaitingTimeout.Enabled = False
                    WriteLogs("$" & HexAddress(J + 1) & "S:[" & res_buffer & "]", "Info")
                    If Buff_Ready Then
                        mylogger = New LOGGER
                        mylogger.Logger_ID = HexAddress(J + 1)
                        mylogger.Logger_Protocol = m_ProtocolID
                        ' The S reply has fixed columns: characters 2–21 are the name, 22–27 the
                        ' serial number and 28–29 the channel count in hex. For example, "1F"
                        ' gives 31 channels, and blanks give 0.
                        mylogger.Logger_Name = Trim(Mid(res_buffer, 2, 20))
                        mylogger.Logger_SN = Trim(Mid(res_buffer, 22, 6))
                        mylogger.Logger_ChannelNo = Val("&H" & Trim(Mid(res_buffer, 28, 2)))
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True

                        SPort.Write("$" & HexAddress(J + 1) & "V" & vbCr)
                        While (Not Buff_Ready And Not Waiting_timeout)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False
                        WriteLogs("$" & HexAddress(J + 1) & "V:[" & res_buffer & "]", "Info")
                        If Buff_Ready Then
                            ' The first character of the V reply is dropped, and the rest is split
                            ' on spaces. The three branches below read vendor, model and versions
                            ' from different columns depending on the text found.
                            Dim Sp As String() = Split(Mid(res_buffer, 2), " ")
                            Try
                            If res_buffer.Contains("Gantner") Then
                                ' In the first layout, vendor and model are the first two
                                ' space-separated words. The third word holds the hardware version
                                ' in characters 1–5 and the software version in 6–10.
                                mylogger.Logger_Vendor = Sp(0)
                                mylogger.Logger_Model = Sp(1)
                                mylogger.HW_VER = Trim(Mid(Sp(2), 1, 5))
                                mylogger.SW_VER = Trim(Mid(Sp(2), 6, 5))
                            ElseIf res_buffer.Contains("Lordabex") Then
                                ' In the second layout, everything is in the first word at fixed
                                ' columns: vendor 1–10, model 11–18, hardware 19–23 and software
                                ' 24–28.
                                mylogger.Logger_Vendor = Mid(Sp(0), 1, 10)
                                mylogger.Logger_Model = Mid(Sp(0), 11, 8)
                                mylogger.HW_VER = Trim(Mid(Sp(0), 19, 5))
                                mylogger.SW_VER = Trim(Mid(Sp(0), 24, 5))
                            Else
                                ' In any other reply, the first word holds the vendor in columns
                                ' 1–10 with the model after it, and the second word holds the
                                ' versions.
                                mylogger.Logger_Vendor = Mid(Sp(0), 1, 10)
                                mylogger.Logger_Model = Mid(Sp(0), 11)
                                mylogger.HW_VER = Trim(Mid(Sp(1), 1, 5))
                                mylogger.SW_VER = Trim(Mid(Sp(1), 6, 5))

                            End If
                            Catch ex As Exception
                                ' A V reply too short for the chosen layout is logged, and the
                                ' fields set so far are kept. Channel polling still runs, and the
                                ' vendor test below then sees whatever Logger_Vendor holds.
                                WriteLogs("V parse: " & ex.Message, "Error_Log")
                            End Try
                            ' A module reporting zero channels is not added to dataloggers, but
                            ' polling goes on to the next address.
                            If mylogger.Logger_ChannelNo > 0 Then
                                For K As Integer = 0 To mylogger.Logger_ChannelNo - 1
                                    res_buffer = ""
                                    Waiting_timeout = False
                                    Buff_Ready = False
                                    tmrWaitingTimeout.Interval = 3000
                                    tmrWaitingTimeout.Enabled = True
                                    ' The vendor text is compared exactly. For that vendor, or
                                    ' with protocol 111, channels are numbered from 1 on the wire,
                                    ' so the first channel is sent as HexAddress(1); otherwise the
                                    ' first is HexAddress(0).
                                    If mylogger.Logger_Vendor = "Gantner" Or m_ProtocolID = 111 Then

                                        SPort.Write("$" & HexAddress(J + 1) & "B" & HexAddress(K + 1) & vbCr)
                                    Else

                                        SPort.Write("$" & HexAddress(J + 1) & "B" & HexAddress(K) & vbCr)


                                    End If
                                    While (Not Buff_Ready And Not Waiting_timeout)
                                        System.Windows.Forms.Application.DoEvents()
                                    End While

                                    tmrWaitingTimeout.Enabled = False
                                    WriteLogs("$" & HexAddress(J + 1) & "B:[" & res_buffer & "]", "Info")
                                    If Buff_Ready Then

                                        ' The sensor is created from the B reply. It is filled
                                        ' with the value from the R reply that follows and only
                                        ' then added.
                                        mysensor = New SEN
                                        mysensor.Sensor_Name = Trim(Mid(res_buffer, 3, 20))
                                    Else
                                        ' On a timeout, the buffer gets 300 ms more. A partial
                                        ' reply is still used, and only an empty buffer aborts
                                        ' with error 1, or error 2 for the R command.
                                        Delay_ms(300)
                                        If res_buffer <> "" Then

                                            mysensor = New SEN
                                            mysensor.Sensor_Name = Trim(Mid(res_buffer, 3, 20))

                                        Else
                                            Bus_Busy = False
                                            Error_ID = 1
                                            RaiseEvent Primary_Initilization_Error(Error_ID)
                                            ' Exit Sub here skips the count check and leaves in
                                            ' dataloggers every module completed before this one.
                                            Exit Sub
                                        End If
                                    End If
                                    ' The R command below uses the same channel number as the B
                                    ' command above, so both refer to channel K.
                                    res_buffer = ""
                                    Waiting_timeout = False
                                    Buff_Ready = False
                                    tmrWaitingTimeout.Interval = 3000
                                    tmrWaitingTimeout.Enabled = True
                                    If mylogger.Logger_Vendor = "Gantner" Or m_ProtocolID = 111 Then

                                        SPort.Write("$" & HexAddress(J + 1) & "R" & HexAddress(K + 1) & vbCr)
                                    Else

                                        SPort.Write("$" & HexAddress(J + 1) & "R" & HexAddress(K) & vbCr)

                                    End If

                                    While (Not Buff_Ready And Not Waiting_timeout)
                                        System.Windows.Forms.Application.DoEvents()
                                    End While

                                    tmrWaitingTimeout.Enabled = False
                                    WriteLogs("$" & HexAddress(J + 1) & "R:[" & res_buffer & "]", "Info")
                                    If Buff_Ready Then

                                        Try
                                            ' The value is taken from characters 2–21 of the R
                                            ' reply. If the text does not convert, the value is
                                            ' -99999.
                                            mysensor.Sensor_Value = Trim(Mid(res_buffer, 2, 20))
                                        Catch ex As Exception
                                            mysensor.Sensor_Value = -99999
                                        End Try
                                        mylogger.Sensors.Add(mysensor)
                                    Else
                                        Delay_ms(300)
                                        If res_buffer <> "" Then

                                            Try
                                                mysensor.Sensor_Value = Trim(Mid(res_buffer, 2, 20))
                                            Catch ex As Exception
                                                mysensor.Sensor_Value = -99999
                                            End Try
                                            mylogger.Sensors.Add(mysensor)
                                        Else
                                            Bus_Busy = False
                                            Error_ID = 2
                                            RaiseEvent Primary_Initilization_Error(Error_ID)
                                            Exit Sub
                                        End If

                                    End If
                                    res_buffer = ""

                                Next
                                ' The logger is added only after all its channels are read. A
                                ' missing B or R reply aborts before this point, so the module is
                                ' never added.
                                dataloggers.Add(mylogger)

                            End If


                        Else
                            ' Without a V reply the module is left out, Logger_Count is set to J,
                            ' and polling goes on to the next address.
                            Logger_Count = J
                        End If

                    Else
                        Try
                            ' J equals the number of addresses, 1 to J, that answered S before
                            ' this one.
                            Logger_Count = J

                        Catch ex As Exception

                        End Try
                        ' Error_ID 3 is set on every normal end of polling, but it is only
                        ' reported if Logger_Count differs from m_mod_count.
                        Error_ID = 3
                        Exit For
                    End If

                Next
                ' Reached when an address is silent or after address 256. Logger_Count is assigned
                ' only when an address fails S or V, so it counts every address that answered S,
                ' including modules left out for zero channels or a missing V reply. It can
                ' therefore be larger than dataloggers.Count. If every address answers both, the
                ' loop assigns no count.
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
                Exit Sub

            ' Protocol 2 sends XX for identity and MM for a measurement listing. It takes channel
            ' names from the lines between a start marker and END.
            Case 2 'TDL
                Dim strdata As String
                Dim start_loc_1 As Long = 0
                Dim end_loc_1 As Long = 0
                ' state_Prev tracks the alternation of precipitation channels described below. It
                ' starts False on each scan.
                Dim state_Prev As Boolean = False
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()

                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                ' Commands in this branch are framed between Chr(2) and Chr(3), with no line
                ' ending.
                SPort.Write(Chr(2) & "XX" & Chr(3))
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While

                tmrWaitingTimeout.Enabled = False
                ' The XX reply must contain "THIES" or "TDL". The model is read from characters
                ' 15–19 and the software version from characters 21–26.
                If Buff_Ready And (res_buffer.Contains("THIES") Or res_buffer.Contains("TDL")) Then
                    Try
                        WriteLogs("=======XX========" & vbCrLf & res_buffer & vbCrLf & "=================", False)
                        mylogger = New LOGGER
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        Try
                            mylogger.Logger_Vendor = "THIES_CLIMA"
                        Catch ex As Exception
                            WriteLogs("mylogger.Logger_Vendor = Trim(Mid(res_buffer, 1, 13)):" & res_buffer, "Info")
                        End Try
                        Try
                            ' Mid returns an empty string when the reply is shorter than the start
                            ' column, so a short reply gives empty fields rather than an
                            ' exception.
                            mylogger.Logger_Model = Trim(Mid(res_buffer, 15, 5))
                        Catch ex As Exception
                            WriteLogs("mylogger.Logger_Model = Trim(Mid(res_buffer, 15, 5)):" & res_buffer, "Info")
                        End Try
                        mylogger.HW_VER = "-"
                        Try
                            mylogger.SW_VER = Trim(Mid(res_buffer, 21, 6))
                        Catch ex As Exception
                            WriteLogs("mylogger.SW_VER = Trim(Mid(res_buffer, 21, 6)):" & res_buffer, "Info")

                        End Try
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 5000
                        ' The interval is set first and the timer armed after the one-second
                        ' pause, so the 5 s wait counts from the moment the command is written.
                        Delay_ms(1000)
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(Chr(2) & "MM" & Chr(3))
                        While (Not Buff_Ready And Not Waiting_timeout)


                            System.Windows.Forms.Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False

                        If Buff_Ready Then
                            Try

                                Spil = Split(res_buffer, vbCrLf)

                                While start_loc_1 < Spil.Count AndAlso Not Spil(start_loc_1).Contains("Instantaneous")
                                    start_loc_1 = start_loc_1 + 1
                                End While
                                While end_loc_1 < Spil.Count AndAlso Not Spil(end_loc_1).Contains("END")
                                    end_loc_1 = end_loc_1 + 1
                                End While
                                WriteLogs("start_loc_1:" & start_loc_1 & "end_loc_1:" & end_loc_1 & " strSpil.Count:" & Spil.Count, "Info")
                                mylogger.Logger_ChannelNo = end_loc_1 - start_loc_1 - 4
                                For I = start_loc_1 + 4 To end_loc_1 - 1
                                    strdata = Spil(I)
                                    subSpil = Split(strdata, ":")
                                    mysensor = New SEN
                                    ' Names containing PRECIPITATION alternate. The first keeps
                                    ' its name, the next gets "-Sum", and the next is plain again.
                                    If Trim(subSpil(0)).ToUpper.Contains("PRECIPITATION") Then
                                        If Not state_Prev Then
                                            mysensor.Sensor_Name = Trim(subSpil(0))
                                            state_Prev = True
                                        ElseIf state_Prev = True Then
                                            mysensor.Sensor_Name = Trim(subSpil(0)) & "-Sum"
                                            state_Prev = False
                                        End If

                                    Else
                                        mysensor.Sensor_Name = Trim(subSpil(0))
                                    End If


                                    ' A channel line without ":" throws here. The catch sets
                                    ' Logger_ChannelNo to 0, but the logger is still added with
                                    ' the sensors read so far.
                                    WriteLogs("[" & I.ToString & "]:" & mysensor.Sensor_Name & ":" & subSpil(1), "Info")

                                    mylogger.Sensors.Add(mysensor)
                                Next
                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(mylogger)

                        Else
                            mylogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1
                    Finally
                        res_buffer = ""
                    End Try
                Else
                    Logger_Count = 0
                    Error_ID = 2
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                    Exit Sub
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    Exit Sub
                End If
            ' Protocol 21 is laid out like protocol 2: VER gives the software version and MM the
            ' listing. It builds one logger at address 01.
            Case 21 'Thies DL16
                Dim strdata As String
                Dim start_loc_1 As Long
                Dim end_loc_1 As Long
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                dataloggers.Clear()

                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                tmrWaitingTimeout.Interval = 3000
                tmrWaitingTimeout.Enabled = True
                SPort.Write(Chr(2) & "VER" & Chr(3))
                While (Not Buff_Ready And Not Waiting_timeout)
                    System.Windows.Forms.Application.DoEvents()
                End While
                tmrWaitingTimeout.Enabled = False
                ' A VER reply of 2 characters or fewer counts as no logger, and Error_ID 2 is set.
                ' Otherwise the whole reply, without CR LF, becomes SW_VER.
                If (Buff_Ready And res_buffer.Length > 2) Then
                    Try

                        mylogger = New LOGGER()
                        mylogger.Logger_ID = "01"
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                        mylogger.Logger_SN = "-"
                        mylogger.Logger_Vendor = "THIES_CLIMA"
                        mylogger.Logger_Model = "DL16"
                        mylogger.HW_VER = "-"
                        mylogger.SW_VER = Trim(res_buffer.Replace(vbCrLf, ""))
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(Chr(2) & "MM" & Chr(3))
                        While (Not Buff_Ready And Not Waiting_timeout)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready Then
                            Try

                                Spil = Split(res_buffer, vbCrLf)

                                ' Same layout as protocol 2, but the start marker is "Momentane"
                                ' and channel lines begin 3 lines after it. For example, start 2
                                ' and END at 10 give 10 - 2 - 3 = 5 channels.
                                While start_loc_1 < Spil.Count AndAlso Not Spil(start_loc_1).Contains("Momentane")
                                    start_loc_1 = start_loc_1 + 1
                                End While
                                While end_loc_1 < Spil.Count AndAlso Not Spil(end_loc_1).Contains("END")
                                    end_loc_1 = end_loc_1 + 1
                                End While
                                WriteLogs("start_loc_1:" & start_loc_1 & "end_loc_1:" & end_loc_1 & " strSpil.Count:" & Spil.Count, "Info")
                                mylogger.Logger_ChannelNo = end_loc_1 - start_loc_1 - 3
                                For I = start_loc_1 + 3 To end_loc_1 - 1
                                    WriteLogs("[" & I.ToString & "]:" & Spil(I), "Info")
                                    strdata = Spil(I)
                                    subSpil = Split(strdata, ":")
                                    mysensor = New SEN
                                    ' Only the text before the first ":" is kept as the name, and
                                    ' no precipitation renaming is done in this branch.
                                    mysensor.Sensor_Name = (Trim(subSpil(0)))


                                    mylogger.Sensors.Add(mysensor)

                                Next
                            Catch ex As Exception
                                mylogger.Logger_ChannelNo = 0
                            Finally
                                res_buffer = ""
                            End Try
                            dataloggers.Add(mylogger)
                        Else
                            mylogger.Logger_ChannelNo = 0
                        End If
                        Logger_Count = 1
                    Catch ex As Exception
                        Logger_Count = 0
                        Error_ID = 1
                    Finally
                        res_buffer = ""
                    End Try

                Else
                    Logger_Count = 0
                    Error_ID = 2
                End If
                Bus_Busy = False
                If Logger_Count <> m_mod_count Then
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Else
                    RaiseEvent Primary_Initilization_Terminated(dataloggers)
                End If
                Exit Sub
            ' Protocol 31 checks IsConnected, requests the device record with payload 22, and then
            ' requests each channel that the record flags as active. Every exchange clears
            ' LastIndex and waits up to 2 s.
            Case 31 'Lambrecht SYNMET/LOG CPUII
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                Bus_Busy = True
                ' These numeric log texts only mark how far the branch got.
                WriteLogs("1000090", "Info")
                dataloggers.Clear()
                WriteLogs("1000091", "Info")
                Try
                    WriteLogs("1000092", "Info")
                    If IsConnected() Then
                        WriteLogs("1000095", "Info")
                        Dim strValue As String
                        Dim sendBytes As New List(Of Byte)
                        sendBytes.Add(22)
                        Waiting_timeout = False
                        tmrWaitingTimeout.Interval = 2000
                        Buff_Ready = False
                        tmrWaitingTimeout.Enabled = True
                        LastIndex = 0
                        ' The request payload is the single byte 22. Encoder builds the frame that
                        ' is written, and the reply is decoded from s_bytes.
                        SPort.Write(Encoder(sendBytes.ToArray, 0), 0, Encoder(sendBytes.ToArray, 0).Length)
                        While Not (Waiting_timeout) And Not (Buff_Ready)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        If Buff_Ready Then
                            mylogger = New LOGGER
                            mylogger.Logger_Protocol = m_ProtocolID
                            mylogger.Logger_Vendor = "LAMBRECHT"
                            mylogger.Logger_Model = "SYNMET/LOG CPUII"
                            mylogger.HW_VER = "-"
                            ' Decoder turns s_bytes into a SNAP whose SAB1 and DB1 arrays are read
                            ' below. SAB1(1) becomes the Logger_ID.
                            Dim recSnap As SNAP = Decoder(s_bytes)
                            mylogger.Logger_ID = recSnap.SAB1(1).ToString
                            mylogger.Logger_SN = ""
                            Dim dataBytes As New List(Of Byte)
                            ' In the decoded DB1, bytes 4–19 hold the serial number, 40–75 the
                            ' name, 80–115 the software version and 116–119 an Int32 interval. NUL
                            ' padding is removed from the strings.
                            For I = 4 To 19
                                dataBytes.Add(recSnap.DB1(I))
                            Next
                            strValue = System.Text.Encoding.Default.GetString(dataBytes.ToArray)
                            mylogger.Logger_SN = strValue.Replace(vbNullChar, "")
                            mylogger.Logger_Name = CA.GetConfigItem("Software\Lordabex\AWS\Config", "StationName")
                            dataBytes.Clear()
                            For I = 40 To 75
                                dataBytes.Add(recSnap.DB1(I))
                            Next
                            ' IIf evaluates both arguments. When the decoded name is empty after
                            ' removing NULs, the configured StationName set just above is kept.
                            strValue = IIf(System.Text.Encoding.Default.GetString(dataBytes.ToArray).Replace(vbNullChar, "").Length > 0, System.Text.Encoding.Default.GetString(dataBytes.ToArray), mylogger.Logger_Name)
                            mylogger.Logger_Name = strValue.Replace(vbNullChar, "")
                            dataBytes.Clear()
                            For I = 76 To 79
                                dataBytes.Add(recSnap.DB1(I))
                            Next
                            mylogger.SW_VER = ""
                            dataBytes.Clear()
                            For I = 80 To 115
                                dataBytes.Add(recSnap.DB1(I))
                            Next
                            strValue = System.Text.Encoding.Default.GetString(dataBytes.ToArray)
                            mylogger.SW_VER = strValue.Replace(vbNullChar, "")
                            dataBytes.Clear()
                            For I = 116 To 119
                                dataBytes.Add(recSnap.DB1(I))
                            Next
                            ' The interval is multiplied by 60, so a stored 10 becomes an
                            ' AverageTime of 600.
                            mylogger.AverageTime = BitConverter.ToInt32(dataBytes.ToArray, 0) * 60
                            ' _ChannelActive is rebuilt on every scan, and its position is the
                            ' channel number used in the requests below.
                            _ChannelActive = New List(Of Boolean)
                            Try
                                ' Sixty Int32 flags start at byte 124, 4 bytes each, and any
                                ' non-zero value marks the channel active. For example, channel 2
                                ' uses bytes 132–135. If DB1 is shorter, the catch keeps the flags
                                ' read so far.
                                For I = 0 To 59
                                    dataBytes.Clear()
                                    For J As Integer = 124 + I * 4 To 124 + I * 4 + 3
                                        dataBytes.Add(recSnap.DB1(J))
                                    Next
                                    _ChannelActive.Add(BitConverter.ToInt32(dataBytes.ToArray, 0) <> 0)
                                Next
                            Catch ex As Exception

                            End Try
                            Try
                                Try
                                    For chanNo As Integer = 0 To _ChannelActive.Count - 1
                                        If _ChannelActive(chanNo) Then
                                            If IsConnected() Then
                                                ' chanNo fits in a Byte because at most 60 flags are
                                                ' read.
                                                Dim chanByte As Byte = chanNo
                                                mysensor = New SEN
                                                sendBytes.Clear()
                                                sendBytes.Add(chanByte)
                                                ' Each active channel is queried with the payload
                                                ' {channel number, 10}. Its name is DB1 bytes 76–95
                                                ' without NULs, followed by the two-digit channel
                                                ' number, for example "…03".
                                                sendBytes.Add(10)
                                                Waiting_timeout = False
                                                tmrWaitingTimeout.Interval = 2000
                                                Buff_Ready = False
                                                tmrWaitingTimeout.Enabled = True
                                                LastIndex = 0
                                                SPort.Write(Encoder(sendBytes.ToArray, 0), 0, Encoder(sendBytes.ToArray, 0).Length)
                                                While Not (Waiting_timeout) And Not (Buff_Ready)
                                                    System.Windows.Forms.Application.DoEvents()
                                                End While
                                                If Buff_Ready Then
                                                    Try
                                                        Try
                                                            recSnap = Decoder(s_bytes)
                                                            ' _DeviceID is overwritten with the decoded SAB1(1)
                                                            ' of each channel reply.
                                                            _DeviceID = recSnap.SAB1(1)
                                                            mysensor.Sensor_Name = ""
                                                            dataBytes.Clear()
                                                            For I = 76 To 95
                                                                dataBytes.Add(recSnap.DB1(I))
                                                            Next
                                                            strValue = System.Text.Encoding.Default.GetString(dataBytes.ToArray)
                                                            mysensor.Sensor_Name = strValue.Replace(vbNullChar, "") & chanNo.ToString("0#")
                                                        Catch ex As Exception
                                                            mylogger.Logger_ChannelNo = mylogger.Sensors.Count
                                                        End Try
                                                    Finally
                                                        LastIndex = 0
                                                    End Try
                                                    ' The channel is counted and added even when
                                                    ' decoding failed. Its sensor then has an empty
                                                    ' name.
                                                    mylogger.Logger_ChannelNo += 1
                                                    mylogger.Sensors.Add(mysensor)
                                                Else
                                                    ' A channel with no reply sets Error_ID 5, or 6 when
                                                    ' the connection is gone. The loop then moves to the
                                                    ' next channel, and that channel gets no sensor.
                                                    Error_ID = 5
                                                    Logger_Count = 0
                                                End If
                                            Else
                                                Error_ID = 6
                                                Logger_Count = 0
                                            End If
                                        End If
                                    Next
                                Catch ex As Exception
                                    mylogger.Logger_ChannelNo = 0
                                End Try
                            Finally
                                res_buffer = ""
                            End Try
                            ' The logger is added even after a channel error. Error_ID is then not
                            ' 0, so Logger_Count stays 0 and the error event follows unless
                            ' m_mod_count is 0.
                            dataloggers.Add(mylogger)
                            If Error_ID = 0 Then Logger_Count = 1
                        Else
                            ' Error_ID 4 means the device record request got no reply within 2 s.
                            Error_ID = 4
                            Logger_Count = 0
                        End If
                    Else
                        ' Error_ID 3 means IsConnected returned False before any request was sent.
                        Error_ID = 3
                        Logger_Count = 0
                    End If
                    Bus_Busy = False
                    If Logger_Count <> m_mod_count Then
                        RaiseEvent Primary_Initilization_Error(Error_ID)
                    Else
                        RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    End If
                Catch ex As Exception
                    WriteLogs("Scan_BUS() Error: " & ex.Message, "Error_Log")
                    ' Any exception in this branch reports error 77. The Finally releases the bus
                    ' and resets LastIndex.
                    Error_ID = 77
                    RaiseEvent Primary_Initilization_Error(Error_ID)
                Finally
                    Bus_Busy = False
                    LastIndex = 0
                End Try
                Exit Sub
            ' Protocol 32 reads the device ID, serial number, name and averaging interval, and
            ' then channels 1 to 34. Each request is encoded and tried up to 10 times. Any failure
            ' to get one of these replies throws and ends the branch with error 77.
            Case 32
                ' SamplingTimer is turned off first, before dataloggers is cleared and before the
                ' wait for the bus.
                SamplingTimer.Enabled = False
                dataloggers.Clear()
                While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                End While
                ' read_chan_counter grows by one each time this protocol is scanned.
                read_chan_counter = read_chan_counter + 1
                Bus_Busy = True


                Try
                    ' The wake-up bytes go out before the first encoded request.
                    SPort.Write(WakeUp_Tropos.ToArray, 0, WakeUp_Tropos.Count)


                    ' Each request in this branch is tried up to 10 times: 500 ms for a reply,
                    ' then a 3 s sleep. Thread.Sleep stops the message pump, so one request can
                    ' take about 10 × 3.5 s = 35 s.
                    For J As Integer = 0 To 9
                        TempSendArray = New List(Of Byte)
                        ' The first request uses Encoder() with no arguments. The later requests
                        ' pass a payload, which selects what is asked for.
                        TempSendArray.AddRange(Encoder().ToArray)
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 500
                        Buff_Ready = False
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        While Not (Waiting_timeout) And Not (Buff_Ready)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        If Buff_Ready Then
                            Exit For
                        Else
                            Thread.Sleep(3000)
                        End If
                    Next
                    If Buff_Ready Then
                        ' The device ID is built from SAB1(1) then SAB1(0) and read little-endian,
                        ' so SAB1(0) is the high byte. For example, SAB1(0) = 1 and SAB1(1) = 2
                        ' give 258.
                        TempConverter = New List(Of Byte)
                        TempConverter.Add(RecivedSnap(0).SAB1(1))
                        TempConverter.Add(RecivedSnap(0).SAB1(0))
                        Tropos.DeviceID = BitConverter.ToInt16(TempConverter.ToArray, 0)
                        WriteLogs("Tropos.DeviceID:" & Tropos.DeviceID.ToString, "Info")
                        mylogger = New LOGGER
                        mylogger.Logger_ID = Tropos.DeviceID.ToString.Replace(vbNullChar, "").Replace(Chr(255), "")
                        mylogger.Logger_Protocol = m_ProtocolID
                        mylogger.Logger_Vendor = "LAMBRECHT"
                        mylogger.Logger_Model = "TROPOS 100"
                        mylogger.HW_VER = "00.00"
                        mylogger.SW_VER = "00.00"
                    Else
                        Throw New Exception("Can not get Device ID.")
                    End If


                    ' Buff_Ready is cleared once before the retry loop. A retry only runs while it
                    ' is still False, so the loop does not need to reset it.
                    Buff_Ready = False

                    For J As Integer = 0 To 9
                        TempConverter = New List(Of Byte)
                        TempConverter.Add(2)
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 500
                        Waiting_timeout = False


                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        While Not (Waiting_timeout) And Not (Buff_Ready)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        If Buff_Ready Then
                            Exit For
                        Else
                            Thread.Sleep(3000)
                        End If
                    Next

                    If Buff_Ready Then
                        Dim mySpil As List(Of Byte)

                        mySpil = New List(Of Byte)
                        ' The serial number is DB1 bytes 17–27. NUL and Chr(255) padding are
                        ' removed.
                        For J As Integer = 17 To 27
                            mySpil.Add(RecivedSnap(0).DB1(J))
                        Next
                        Dim strSpil As String = System.Text.Encoding.Default.GetString(mySpil.ToArray)
                        mylogger.Logger_SN = strSpil.Replace(vbNullChar, "").Replace(Chr(255), "")
                        WriteLogs("Logger Serial:" & System.Text.Encoding.Default.GetString(mySpil.ToArray()), "Info")
                    Else
                        ' On failure the serial number is set to "000000" just before the
                        ' exception ends the branch with error 77.
                        mylogger.Logger_SN = "000000"
                        Throw New Exception("Can not get S/N of module.")
                    End If
                    Buff_Ready = False


                    For J As Integer = 0 To 9

                        TempConverter = New List(Of Byte)
                        TempConverter.Add(4)
                        TempSendArray = New List(Of Byte)
                        TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                        CommandType = 0
                        tmrWaitingTimeout.Interval = 500
                        Waiting_timeout = False
                        LastIndex = 0
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                        While Not (Waiting_timeout) And Not (Buff_Ready)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        If Buff_Ready Then
                            Exit For
                        Else
                            Thread.Sleep(3000)
                        End If
                    Next
                    If Buff_Ready Then
                        Dim mySpil As List(Of Byte)
                        mySpil = New List(Of Byte)
                        ' The name is DB1 bytes 10–42. The interval is the Int16 at bytes 295–296
                        ' with 295 as the high byte, read by adding 296 first.
                        For J As Integer = 10 To 42
                            mySpil.Add(RecivedSnap(0).DB1(J))
                        Next
                        WriteLogs("Logger name:" & System.Text.Encoding.Default.GetString(mySpil.ToArray()), "Info")

                        Dim strSpil = System.Text.Encoding.Default.GetString(mySpil.ToArray()).Replace(vbNullChar, "").Replace(Chr(255), "")
                        mylogger.Logger_Name = strSpil

                        mySpil = New List(Of Byte)
                        For J As Integer = 296 To 295 Step -1

                            mySpil.Add(RecivedSnap(0).DB1(J))
                        Next
                        AverageValue = BitConverter.ToInt16(mySpil.ToArray, 0)
                        WriteLogs("Logger Average Int.:" & (AverageValue * 60).ToString, "Info")
                        ' The interval is multiplied by 60. For example, bytes 0x00, 0x0A give 10
                        ' and then 600.
                        mylogger.AverageTime = (AverageValue * 60)
                    Else
                        Throw New Exception("Can not get Average Int./Station Name of module.")
                    End If


                    TroposSensorList = New List(Of TPSSEN)

                    ' Channels 1 to 34 are queried with the payload {I, 10}. A channel without a
                    ' reply throws, and the whole scan ends with error 77.
                    For I = 1 To 34

                        ' Buff_Ready is cleared once per channel, before that channel's retry
                        ' loop.
                        Buff_Ready = False
                        For J As Integer = 0 To 9
                            TempConverter = New List(Of Byte)
                            TempConverter.Add(I)
                            TempConverter.Add(10)
                            TempSendArray = New List(Of Byte)
                            TempSendArray.AddRange(Encoder(TempConverter.ToArray, 0).ToArray)
                            CommandType = 0
                            tmrWaitingTimeout.Interval = 500
                            Waiting_timeout = False
                            LastIndex = 0
                            tmrWaitingTimeout.Enabled = True
                            SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                            While Not (Waiting_timeout) And Not (Buff_Ready)
                                System.Windows.Forms.Application.DoEvents()
                            End While

                            If Buff_Ready Then
                                Exit For
                            Else
                                Thread.Sleep(3000)
                            End If
                        Next

                        If Buff_Ready Then
                            Dim mySpil As List(Of Byte)
                            mySpil = New List(Of Byte)


                            ' DB1 bytes 1–32 hold the channel name, 67–83 the variable and 84–86
                            ' the unit. Dashes are removed from the unit.
                            For J As Integer = 1 To 32
                                mySpil.Add(RecivedSnap(0).DB1(J))
                            Next
                            ' Trim removes spaces but not NUL or Chr(255) bytes, so strChannel can
                            ' keep them. Only the sensor name built below strips them.
                            Dim strChannel As String = System.Text.Encoding.Default.GetString(mySpil.ToArray()).Trim
                            mySpil = New List(Of Byte)
                            For J As Integer = 67 To 83
                                mySpil.Add(RecivedSnap(0).DB1(J))
                            Next
                            Dim strVariable As String = System.Text.Encoding.Default.GetString(mySpil.ToArray()).Trim
                            mySpil = New List(Of Byte)
                            For J As Integer = 84 To 86
                                mySpil.Add(RecivedSnap(0).DB1(J))
                            Next
                            Dim strUNIT As String = System.Text.Encoding.Default.GetString(mySpil.ToArray()).Trim
                            ' Channels whose name starts with "---" are skipped.
                            If Not strChannel.StartsWith("---", StringComparison.Ordinal) Then

                                Dim tempSensor As New TPSSEN
                                tempSensor.Name = strChannel
                                tempSensor.Type = strVariable
                                tempSensor.Unit = strUNIT.Replace("-", "")

                                TroposSensorList.Add(tempSensor)
                                mysensor = New SEN
                                ' The sensor name is the variable followed by the two-digit
                                ' channel number. For example, channel 5 gives a name ending in
                                ' "05".
                                mysensor.Sensor_Name = strVariable.Replace(vbNullChar, "").Replace(Chr(255), "") & I.ToString("0#")
                                ' The unit reaches both the TPSSEN entry and the sensor with
                                ' dashes removed.
                                mysensor.Sensor_Unit = strUNIT.Replace("-", "")
                                mylogger.Sensors.Add(mysensor)
                                tempSensor.Type = strVariable
                                WriteLogs("Chan Name:" & strChannel & " Type:" & strVariable & " Unit:" & strUNIT.Replace("-", ""), "Info")

                            End If

                        Else
                            Throw New Exception("Can not read chan #" & I.ToString)
                        End If


                    Next
                    ' Skipped channels add no sensor, so Logger_ChannelNo is the number of named
                    ' channels among the 34.
                    mylogger.Logger_ChannelNo = mylogger.Sensors.Count

                    dataloggers.Add(mylogger)
                    Logger_Count = 1
                    Bus_Busy = False
                    If Logger_Count <> m_mod_count Then
                        ' Logger_Count is always 1 here, so success needs m_mod_count to be 1.
                        ' Otherwise the error event carries Error_ID 0, because nothing in this
                        ' branch sets it before this point.
                        RaiseEvent Primary_Initilization_Error(Error_ID)
                    Else
                        RaiseEvent Primary_Initilization_Terminated(dataloggers)
                    End If
                Catch ex As Exception

                    WriteLogs("Scan_BUS() Error: " & ex.Message, "Error_Log")
                    Error_ID = 77
                    RaiseEvent Primary_Initilization_Error(Error_ID)

                Finally
                    Bus_Busy = False
                    LastIndex = 0
                End Try
                Exit Sub

        End Select


    End Sub
End Class
