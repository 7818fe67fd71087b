' Reads one batch of records from the logger protocol selected by m_ProtocolID and returns it as
' an array of fixed-width text rows, one Select Case branch per protocol. Most rows start with a
' yyyy/MM/dd date, 15 spaces, an HH:mm:ss time and 17 spaces, then one value per column padded to
' 25 characters; several branches write 99999 for a missing or non-numeric value. Serial branches
' clear Buff_Ready, Waiting_timeout and res_buffer, write a command to SPort, start
' tmrWaitingTimeout and poll with DoEvents until either flag turns true, then parse res_buffer.
' Every branch first stops SamplingTimer, waits for Bus_Busy to clear and sets it, and releases it
' again on exit, restarting the timer only when m_auto_sample is set. A single-element array
' holding an empty string means no new data, and most failures are logged through WriteLogs and
' swallowed.
Option Compare Text

Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class clsLoggerInterface

#Region "Read a LOG from Loggers"
    ''' <summary>
    ''' Takes no arguments: all input comes from instance state such as m_ProtocolID, dataloggers,
    ''' Logger_Count, the serial port and stored readout times, and all output comes back in the
    ''' returned array. Callers must treat a lone empty string as no data; no Return in this method
    ''' hands back Nothing or a zero-length array.
    ''' </summary>
    Public Function Read_a_log() As String()
        Dim res() As String
        Dim LOG As String
        Dim tmp As String
        Dim i As Long, j As Long
        ' Root of the registry writes made by the Tecnosys and VisalaV1 branches, which open
        ' RegPath under it for writing to store LastReadOut.
        Dim reg As RegistryKey = Registry.LocalMachine
        ' Meaning depends on the branch: the parsed N reply in Thies and Adam, field 6 of the
        ' Mets_4 H reply, and the index of the chosen reply line in the visala branch.
        Dim log_no As Long
        ' Starts False and is toggled only by the Data and END marker lines in the Tecnosys
        ' branch.
        Dim DATA_STARTED As Boolean
        ' Number of rows built so far in branches that grow res one record at a time; it is also
        ' the next free index of res.
        Dim log_count As Long = 0
        Dim date_time_header As String = ""
        Dim strspil() As String
        Dim strSpil2() As String
        Dim Sensor_Value As String = ""
        Dim lines As New List(Of String)
        Dim subkey2 As RegistryKey
        Dim key_date_time As String = ""
        Dim tmp_str As String
        Dim RDate As String
        Dim Rvalue As String
        Dim period As Single
        Dim strdatetime As String
        Dim rdatetime As DateTime
        Dim space_counter As Long
        Dim space_taile_counter As Long
        Dim tmpLastReadOut As String

        ' Protocols with no Case below fall out of the Select to the empty-result code at the end
        ' of the method, and so does the Tecnosys branch when no complete reply arrives.
        Select Case m_ProtocolID
            ' Formats the sensor values already held in dataloggers(0); this branch sends nothing
            ' on SPort and only decides whether a new row is due.
            Case clsCLoggerOptions.enLoggerProtType.OBSVchar 'PrtOBSevPosChar
                SamplingTimer.Enabled = False

                ' Waits for any other bus user to finish. DoEvents keeps the message loop running
                ' so whatever clears Bus_Busy can run; the flag is then taken before any I/O. The
                ' same guard opens every branch below.
                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                tmp = ""
                Try
                    WriteLogs("mm:" & Val(Now.ToString("mm")) & " diff:" & DateDiff(DateInterval.Second, WXT520_Last_Datetime, Now()))

                    ' A row is produced at most once per five-minute mark: the minute must be
                    ' divisible by 5 and more than 60 seconds must have passed since the last row.
                    ' A call at second 05 of minute 15 emits; a second call 35 seconds later sees
                    ' a 35 s gap and returns the empty result.
                    If Val(Now.ToString("mm")) Mod 5 = 0 And DateDiff(DateInterval.Second, WXT520_Last_Datetime, Now()) > 60 Then
                        ' Stamped before the row is built, so a failure while formatting still
                        ' blocks another attempt until more than 60 seconds have passed, which
                        ' ends that five-minute mark.
                        WXT520_Last_Datetime = Now()

                        LOG = Now.ToString("yyyy/MM/dd") & Space(15) & Now.ToString("HH:mm:ss") & Space(17)

                        For i = 0 To dataloggers(0).Sensors.Count - 1
                            ' Each value is padded to a 25-character column. A value longer than
                            ' 25 characters gives Space a negative count, which throws; the Catch
                            ' below then returns the empty result for the whole row.
                            LOG = LOG & dataloggers(0).Sensors(i).Sensor_Value & Space(25 - dataloggers(0).Sensors(i).Sensor_Value.ToString.Length)
                        Next

                        ReDim Preserve res(0)
                        res(0) = LOG
                        WriteLogs("Log:[" & LOG & "]")
                        Return res
                    Else
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    End If
                Catch ex As Exception
                    WriteLogs("Error 1894:" & ex.Message)
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    ' Runs on every exit from this Try, including the Returns above, so the bus is
                    ' released; the sampling timer restarts only in automatic-sampling mode. The
                    ' other branches end the same way.
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.VisalaV2 'PrtVisala2
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Dim Cureent_readout As Long
                Dim StrTmp As String = ""
                Dim log_id_dfco As Long
                Dim log_id_dfck As Long
                Dim log_id_dfgp As Long
                Try
                    Dim lstLines As New List(Of String)
                    ' All three sources below read from this one folder and append into the same
                    ' lstLines list, so their lines end up concatenated in call order: T_SEA, then
                    ' T_AV, then LATITUDE.
                    Dim GdpFolder As String = CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER")

                    Try
                        ' Each source resumes from its own stored last-readout time, converted
                        ' with CDate, and the call returns how many lines it added. A throw here,
                        ' including an unparsable stored time, is logged and leaves that source's
                        ' count at 0 so the other sources still run.
                        log_id_dfco = ReadLastLogFrom(GdpFolder, "T_SEA", CDate(CA.GetConfigItem(RegPath, "HIS-LASTREADOUT")), lstLines)
                        WriteLogs("lngRes_HIS:" & log_id_dfco)
                        If log_id_dfco > 0 Then
                            ' The newest line is the last one in lstLines; its first two
                            ' 25-character columns (date and time) are trimmed, joined with one
                            ' space and stored as this source's new resume point. A last line
                            ' shorter than 50 characters makes Substring throw, so the stored
                            ' point keeps its old value.
                            StrTmp = Trim(lstLines(lstLines.Count - 1).Substring(0, 25)) & " " & Trim(lstLines(lstLines.Count - 1).Substring(25, 25))
                            WriteLogs("Write HIS-LASTREADOUT:" & StrTmp)
                            CA.SetConfigItem(RegPath, "HIS-LASTREADOUT", StrTmp)
                        End If
                    Catch ex As Exception
                        WriteLogs("Error in ReadLastLogFrom-T_SEA:" & ex.Message)
                    End Try

                    Try
                        log_id_dfck = ReadLastLogFrom(GdpFolder, "T_AV", CDate(CA.GetConfigItem(RegPath, "HIW-LASTREADOUT")), lstLines)
                        WriteLogs("lngRes_HIW:" & log_id_dfck)
                        If log_id_dfck > 0 Then
                            StrTmp = Trim(lstLines(lstLines.Count - 1).Substring(0, 25)) & " " & Trim(lstLines(lstLines.Count - 1).Substring(25, 25))
                            WriteLogs("Write HIW-LASTREADOUT:" & StrTmp)
                            CA.SetConfigItem(RegPath, "HIW-LASTREADOUT", StrTmp)
                        End If
                    Catch ex As Exception
                        WriteLogs("Error in ReadLastLogFrom-T_AV,H_AV:" & ex.Message)
                    End Try

                    Try
                        log_id_dfgp = ReadLastLogFrom(GdpFolder, "LATITUDE", CDate(CA.GetConfigItem(RegPath, "GPS-LASTREADOUT")), lstLines)
                        WriteLogs("lngRes_GPS:" & log_id_dfgp)
                        If log_id_dfgp > 0 Then
                            StrTmp = Trim(lstLines(lstLines.Count - 1).Substring(0, 25)) & " " & Trim(lstLines(lstLines.Count - 1).Substring(25, 25))
                            WriteLogs("Write GPS-LASTREADOUT:" & StrTmp)
                            CA.SetConfigItem(RegPath, "GPS-LASTREADOUT", StrTmp)
                        End If
                    Catch ex As Exception
                        WriteLogs("Error in ReadLastLogFrom-LATITUDE,LONGITUDE:" & ex.Message)
                    End Try

                    ' Total lines expected from the three sources; counts of 3, 0 and 2 mean the
                    ' first five entries of lstLines are copied into res.
                    Cureent_readout = log_id_dfco + log_id_dfck + log_id_dfgp

                    If Cureent_readout > 0 Then
                        ReDim Preserve res(Cureent_readout - 1)
                        For i = 0 To Cureent_readout - 1
                            Try
                                ' An index past the end of lstLines throws, is logged, and leaves
                                ' that slot of res as Nothing while the remaining slots are still
                                ' filled.
                                res(i) = lstLines(i)
                                WriteLogs(lstLines(i))
                            Catch ex As Exception
                                WriteLogs("Error 937:" & ex.Message)
                            End Try
                        Next
                        Return res
                    Else
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    End If
                Catch ex As Exception
                    WriteLogs("Error 894:" & ex.Message)
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.OceanorChar 'PrtOceanor 'OCEANIR
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Dim Cureent_readout As Long
                Dim StrTmp As String = ""
                Try
                    Dim lstLines As New List(Of String)
                    Dim GdpFolder As String = CA.GetConfigItem(RegPath, "BUOY-DATAFOLDER")

                    Try
                        ' A single reader fills lstLines here and no stored resume point is
                        ' updated in this branch; the returned count alone says how many lines to
                        ' copy. If the call throws, the count stays 0 and the empty result is
                        ' returned.
                        Cureent_readout = OCEANOR_ReadLastLogFrom(GdpFolder, lstLines)
                        WriteLogs("OCEANOR_ReadLastLogFrom:" & Cureent_readout)
                    Catch ex As Exception
                        WriteLogs("Error in OCEANOR_ReadLastLogFrom:" & ex.Message)
                    End Try

                    If Cureent_readout > 0 Then
                        ReDim Preserve res(Cureent_readout - 1)
                        For i = 0 To Cureent_readout - 1
                            Try
                                res(i) = lstLines(i)
                            Catch ex As Exception
                                WriteLogs("Error 947:" & ex.Message)
                            End Try
                        Next
                        Return res
                    Else
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    End If
                Catch ex As Exception
                    WriteLogs("Error 894:" & ex.Message)
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.AanderaaChar 'PrtAanderaa
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    Dim RessCount As Long
                    ' Lines are collected from the folder named under GDP_OBSV_PATH into the
                    ' method-level lines list, and the return value is how many were found.
                    Dim GdpFolder As String = CA.GetConfigItem(RegPath, "GDP_OBSV_PATH")

                    RessCount = Check_Gdp_Folder_For_LOGS(GdpFolder, lines)

                    If RessCount > 0 Then
                        ReDim Preserve res(RessCount - 1)
                        For i = 0 To RessCount - 1
                            Try
                                ' Each line is comma separated: field 0 is a compact stamp read by
                                ' position (characters 0-3 year, 4-5 month, 6-7 day, 8-9 hour,
                                ' 10-11 minute, 12-13 second) and the remaining fields are values
                                ' in column order. A field 0 shorter than 14 characters throws and
                                ' the row is stored empty.
                                strspil = Split(lines(i), ",")

                                LOG = strspil(0).Substring(0, 4) & "/" & strspil(0).Substring(4, 2) & "/" _
                                    & strspil(0).Substring(6, 2)

                                LOG = LOG & Space(15)

                                LOG = LOG & strspil(0).Substring(8, 2) & ":" & strspil(0).Substring(10, 2) & ":" _
                                    & strspil(0).Substring(12, 2)

                                LOG = LOG & Space(17)
                                tmp = ""
                                For j = 1 To strspil.Count - 1
                                    ' Numeric fields are trimmed and padded to 25 characters, so "
                                    ' 12.5" becomes "12.5" plus 21 spaces; anything else becomes
                                    ' 99999 plus 20 spaces, which keeps one column per field.
                                    If IsNumeric(strspil(j)) Then
                                        tmp = tmp & Trim(strspil(j)).ToString & Space(25 - Trim(strspil(j)).ToString.Length)
                                    Else
                                        tmp = tmp & "99999" & Space(20)
                                    End If
                                Next
                            Catch ex As Exception
                                WriteLogs("Error 937:" & ex.Message)
                                LOG = ""
                                tmp = ""
                            End Try

                            ' This assignment sits outside the inner Try, so a line that failed
                            ' part-way is stored as an empty string.
                            res(i) = LOG & tmp
                            WriteLogs(res(i))
                        Next
                        Return res
                    Else
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    End If
                Catch ex As Exception
                    WriteLogs("Error 894:" & ex.Message)
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.Thies, clsCLoggerOptions.enLoggerProtType.Thies3 'PrtThies, PrtThies3
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    WriteLogs("Logger_Count:" & Logger_Count)
                    ' With no loggers configured there is nothing to poll; the bus flag is cleared
                    ' here and again in the Finally.
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    Else
                        ' Modules are polled in order with bus address i + 1, after a one-second
                        ' pause each; res gains one row per module that returned a record.
                        For i = 0 To Logger_Count - 1
                            delay_ms(1000)
                            WriteLogs("Reading a Log from module #" & i)
                            If dataloggers(i).Logger_Vendor <> "Gantner" Then
                                res_buffer = ""
                                Waiting_timeout = False
                                Buff_Ready = False
                                tmrWaitingTimeout.Interval = 3000
                                tmrWaitingTimeout.Enabled = True
                                ' The N reply, with "=" and CR removed, is read with Val into
                                ' log_no; in this branch it is only logged and does not decide
                                ' whether the E command is sent.
                                SPort.Write("$" & HexAddress(i + 1) & "N" & vbCr)
                                Do Until (Buff_Ready = True Or Waiting_timeout = True)
                                    System.Windows.Forms.Application.DoEvents()
                                Loop
                                tmrWaitingTimeout.Enabled = False
                                If Buff_Ready = True Then
                                    Try
                                        res_buffer = res_buffer.Replace("=", "")
                                        res_buffer = res_buffer.Replace(vbCr, "")
                                        log_no = Val(res_buffer)
                                        WriteLogs("log_no:" & log_no & " res_buffer:" & res_buffer)
                                    Catch ex As Exception
                                        WriteLogs("Error 501:" & ex.Message)
                                    End Try
                                Else
                                    WriteLogs("Error In: $" & HexAddress(i + 1) & "N >> " & res_buffer)
                                End If

                                res_buffer = ""
                                Waiting_timeout = False
                                Buff_Ready = False
                                tmrWaitingTimeout.Interval = 3000
                                tmrWaitingTimeout.Enabled = False
                                ' Disabling and then enabling restarts the timeout interval from
                                ' zero for the E request.
                                tmrWaitingTimeout.Enabled = True
                                SPort.Write("$" & HexAddress(i + 1) & "E" & vbCr)
                                Do Until (Buff_Ready = True Or Waiting_timeout = True)
                                    System.Windows.Forms.Application.DoEvents()
                                Loop
                                tmrWaitingTimeout.Enabled = False
                                If Buff_Ready = True Then
                                    Try
                                        ' The E reply is parsed only when it contains "=1".
                                        ' Otherwise only a message is logged, chosen by which of
                                        ' the =01, =02 and =03 markers appear, and this module
                                        ' adds no row.
                                        If res_buffer.Contains("=1") = False Then
                                            If res_buffer.Contains("=01") = False Then
                                                WriteLogs("There is no log to read in module(" & i.ToString & ")")
                                            Else
                                                If res_buffer.Contains("=02") = False Then
                                                    WriteLogs("There is an error in reading module(" & i.ToString & ")=02")
                                                Else
                                                    If res_buffer.Contains("=03") = False Then
                                                        WriteLogs("There is an error in reading module(" & i.ToString & ")=03")
                                                    Else
                                                        WriteLogs("Error In: $" & HexAddress(i + 1) & "E >> " & res_buffer)
                                                    End If
                                                End If
                                            End If

                                        Else
                                            ' The record is positional, 1-based for Mid:
                                            ' characters 3-4 are a two-digit year prefixed with
                                            ' "20", 5-6 month, 7-8 day, 9-10 hour, 11-12 minute,
                                            ' 13-14 second, and the values start at character 16,
                                            ' converted by Convert_Hex_log_to_Dec.
                                            LOG = "20" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & "/" _
                                                       & Mid(res_buffer, 7, 2)
                                            LOG = LOG & Space(15)

                                            LOG = LOG & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2) & ":" _
                                                      & Mid(res_buffer, 13, 2)

                                            LOG = LOG & Space(17)

                                            WriteLogs("$" & HexAddress(i + 1) & "E:" & res_buffer)
                                            tmp = Convert_Hex_log_to_Dec(Mid(res_buffer, 16))

                                            ' res grows by one slot per accepted record, and
                                            ' log_count is the index of that slot.
                                            ReDim Preserve res(log_count)

                                            tmp_str = tmp
                                            space_taile_counter = 0
                                            Try
                                                Try
                                                    ' Rows of later modules are shifted right by 25
                                                    ' characters per channel of the module just before,
                                                    ' and only that one module is counted. IIf evaluates
                                                    ' both arguments, so for i = 0 dataloggers(-1) is
                                                    ' still evaluated and throws; the Catch then yields
                                                    ' 0, the same as the false branch.
                                                    space_counter = CLng(IIf(i > 0, 25 * dataloggers(i - 1).Logger_ChannelNo, 0))

                                                    WriteLogs("space_count:" & space_counter)
                                                Catch ex As Exception
                                                    'no space required
                                                    space_counter = 0
                                                End Try

                                                Try
                                                    ' Only module 0 gets trailing padding, 25 per
                                                    ' channel of module 1, when more than one logger
                                                    ' exists. Modules with 4 and 3 channels give row 0 =
                                                    ' header + module 0 values + 75 spaces and row 1 =
                                                    ' header + 100 spaces + module 1 values. For the
                                                    ' last module dataloggers(i + 1) is still evaluated;
                                                    ' that throw gives 0 too.
                                                    space_taile_counter = CLng(IIf(i = 0 And (dataloggers.Count > 1), 25 * dataloggers(i + 1).Logger_ChannelNo, 0))
                                                    WriteLogs("space_taile_count:" & space_taile_counter)
                                                Catch ex As Exception
                                                    space_taile_counter = 0
                                                End Try

                                                res(log_count) = LOG & Space(space_counter) _
                                                                & tmp_str & Space(space_taile_counter)

                                                WriteLogs("LOG:" & res(log_count))
                                            Catch ex As Exception
                                                WriteLogs("Error 893:" & ex.Message)
                                            End Try

                                            ' Counted even when building the row threw above, in
                                            ' which case that slot of res stays Nothing.
                                            log_count = log_count + 1
                                        End If
                                    Catch ex As Exception
                                        WriteLogs("Error 895:" & ex.Message)
                                    End Try


                                Else
                                    WriteLogs("Error In: $" & HexAddress(i + 1) & "E >> " & res_buffer)
                                End If

                            Else
                                ' Gantner modules are read only after an earlier module produced a
                                ' row, so i is at least 1 here and dataloggers(i - 1) exists. Each
                                ' channel j is requested with the R command and channel address j
                                ' + 1.
                                If log_count > 0 Then
                                    tmp_str = ""
                                    For j = 0 To dataloggers(i).Logger_ChannelNo - 1
                                        res_buffer = ""
                                        Waiting_timeout = False
                                        Buff_Ready = False
                                        tmrWaitingTimeout.Interval = 3000
                                        tmrWaitingTimeout.Enabled = True
                                        SPort.Write("$" & HexAddress(i + 1) & "R" & HexAddress(j + 1) & vbCr)
                                        Do Until (Buff_Ready = True Or Waiting_timeout = True)
                                            System.Windows.Forms.Application.DoEvents()
                                        Loop
                                        tmrWaitingTimeout.Enabled = False
                                        If Buff_Ready = True Then
                                            ' Val parses the reply from its second character on,
                                            ' and the number becomes text when stored in
                                            ' Sensor_Value. A channel whose reply times out adds
                                            ' nothing, so the channels after it move one column
                                            ' left.
                                            Sensor_Value = Val(Trim(Mid(res_buffer, 2)))
                                            tmp_str = tmp_str & Sensor_Value & Space(25 - Sensor_Value.Length)
                                        End If
                                    Next
                                    ReDim Preserve res(log_count)
                                    ' This row carries the current clock time, not a logger time,
                                    ' and is offset by the previous module's channels like the
                                    ' rows built from E records.
                                    res(log_count) = Now.ToString("yyyy/MM/dd") & Space(15) & Now.ToString("HH:mm:ss") _
                                        & Space(17) & Space(IIf(i > 0, 25 * dataloggers(i - 1).Logger_ChannelNo, 0)) & tmp_str
                                    log_count = log_count + 1
                                End If
                            End If
                        Next
                        ' res is still Nothing when no module produced a record, so the empty
                        ' result is built here.
                        If res Is Nothing OrElse res.Count = 0 Then
                            ReDim Preserve res(0)
                            res(0) = ""
                            Return res
                        Else
                            Return res
                        End If

                    End If

                Catch ex As Exception
                    WriteLogs("Error 894:" & ex.Message)
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.Adam 'PrtAADAM
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    ' Module 1 supplies the timestamp and the first values; modules 2 onward only
                    ' append values to that one row, so this branch returns at most one row.
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    Else
                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        ' A missing N reply ends the read with the empty result. The value read
                        ' from it, stored in log_no, decides below whether Gantner modules are
                        ' read channel by channel.
                        SPort.Write("$" & HexAddress(1) & "N" & vbCr)
                        Do Until (Buff_Ready = True Or Waiting_timeout = True)
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready = True Then
                            res_buffer = res_buffer.Replace("=", "")
                            res_buffer = res_buffer.Replace(vbCr, "")
                            log_no = Val(res_buffer)
                        Else
                            Bus_Busy = False
                            ReDim Preserve res(0)
                            res(0) = ""
                            Return res
                        End If

                        res_buffer = ""
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True
                        SPort.Write("$" & HexAddress(1) & "E" & vbCr)
                        Do Until (Buff_Ready = True Or Waiting_timeout = True)
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready = True Then
                            ' Without "=1" in the first module's E reply there is no record and
                            ' the read ends with the empty result. If that reply times out
                            ' instead, LOG and tmp stay unset and the later modules' values are
                            ' still appended to an empty row start.
                            If res_buffer.Contains("=1") = False Then
                                Bus_Busy = False
                                ReDim Preserve res(0)
                                res(0) = ""
                                Return res
                            Else
                                WriteLogs("$01E:" & res_buffer)
                                ' Same positional layout as the Thies E record: year digits at
                                ' 3-4, month 5-6, day 7-8, time at 9-14, and values from character
                                ' 16, converted here by Convert_Dec_2_25_DEC.
                                LOG = "20" & Mid(res_buffer, 3, 2) & "/" & Mid(res_buffer, 5, 2) & "/" _
                                             & Mid(res_buffer, 7, 2)
                                LOG = LOG & Space(15)

                                LOG = LOG & Mid(res_buffer, 9, 2) & ":" & Mid(res_buffer, 11, 2) & ":" _
                                          & Mid(res_buffer, 13, 2)

                                LOG = LOG & Space(17)

                                tmp = Convert_Dec_2_25_DEC(Mid(res_buffer, 16))
                                Sensor_Value = tmp
                            End If
                        End If
                        For i = 1 To Logger_Count - 1
                            ' A Gantner module is read channel by channel only when log_no is 1;
                            ' the vendor comparison follows Option Compare Text, so letter case
                            ' does not matter. Any other case, including a Gantner module when
                            ' log_no is not 1, sends that module's E command.
                            If dataloggers(i).Logger_Vendor = "Gantner" And log_no = 1 Then
                                For j = 0 To dataloggers(i).Logger_ChannelNo - 1
                                    res_buffer = ""
                                    Waiting_timeout = False
                                    Buff_Ready = False
                                    tmrWaitingTimeout.Interval = 3000
                                    tmrWaitingTimeout.Enabled = True
                                    SPort.Write("$" & HexAddress(i + 1) & "R" & HexAddress(j + 1) & vbCr)
                                    Do Until (Buff_Ready = True Or Waiting_timeout = True)
                                        System.Windows.Forms.Application.DoEvents()
                                    Loop
                                    tmrWaitingTimeout.Enabled = False
                                    If Buff_Ready = True Then
                                        Sensor_Value = Val(Trim(Mid(res_buffer, 2)))
                                        tmp = tmp & Sensor_Value & Space(25 - Sensor_Value.Length)
                                    End If
                                Next
                            Else
                                res_buffer = ""
                                Waiting_timeout = False
                                Buff_Ready = False
                                tmrWaitingTimeout.Interval = 3000
                                tmrWaitingTimeout.Enabled = True
                                SPort.Write("$" & HexAddress(i + 1) & "E" & vbCr)
                                Do Until (Buff_Ready = True Or Waiting_timeout = True)
                                    System.Windows.Forms.Application.DoEvents()
                                Loop
                                tmrWaitingTimeout.Enabled = False
                                If Buff_Ready = True Then
                                    ' A later module whose E reply lacks "=1" discards the whole
                                    ' row, including values already gathered; a timed-out reply is
                                    ' skipped and adds no columns.
                                    If res_buffer.Contains("=1") = False Then
                                        Bus_Busy = False
                                        ReDim Preserve res(0)
                                        res(0) = ""
                                        Return res
                                    Else
                                        Sensor_Value = Convert_Dec_2_25_DEC(Mid(res_buffer, 16))
                                        ' Appended as returned by Convert_Dec_2_25_DEC, with no
                                        ' padding added here.
                                        tmp = tmp & Sensor_Value
                                    End If
                                End If
                            End If

                        Next
                        ReDim Preserve res(0)
                        res(0) = LOG & tmp
                        Return res
                    End If
                Catch ex As Exception
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.Tecnosys, clsCLoggerOptions.enLoggerProtType.T_M_IQ_bin 'PrtTecnosys, PrtT_M_IQ_bin
                ' Asks for every stored record from a start pointer and parses a multi-line text
                ' dump; the date and time of the last line accepted are written back to the
                ' registry as LastReadOut.
                date_time_header = ""
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True
                res_buffer = ""
                Waiting_timeout = False
                Buff_Ready = False
                ' The wait below ends on a complete reply, on the 300000 ms timeout, or once
                ' idel_counter reaches 20; idel_counter is zeroed here and its timer runs with a
                ' 1000 ms interval.
                idel_counter = 0
                tmrIdelCounter.Interval = 1000
                tmrIdelCounter.Enabled = True

                tmrWaitingTimeout.Interval = 300000
                tmrWaitingTimeout.Enabled = True

                Try
                    ' The request is STX, "ds", the start pointer from
                    ' GetNextDateTimePointerForThies, then ETX. If building the pointer or writing
                    ' throws, the bus and timer are released here by hand because this part sits
                    ' outside the Try/Finally used for parsing.
                    SPort.Write(Chr(2) & "ds" & GetNextDateTimePointerForThies() & Chr(3))
                Catch ex As Exception
                    WriteLogs("GetNextDateTimePointerForThies():" & ex.Message)
                    tmp = ""
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                End Try

                WriteLogs("idel_counter-1:" & idel_counter)
                Do Until (Buff_Ready = True Or Waiting_timeout = True) Or idel_counter >= 20
                    System.Windows.Forms.Application.DoEvents()
                Loop

                WriteLogs("idel_counter-2:" & idel_counter)

                tmrWaitingTimeout.Enabled = False
                tmrIdelCounter.Enabled = False
                ' Only a complete reply is parsed; an idle or timed-out wait goes to the Else at
                ' the end of this branch, which resets state and falls through to the empty result
                ' after the Select.
                If Buff_Ready = True Then
                    Try
                        ReDim Preserve res(0)
                        res(0) = ""
                        WriteLogs("=======================================", False)
                        WriteLogs(res_buffer, False)
                        WriteLogs("=======================================", False)
                        ' Data lines are those after a line containing "Data" and before one
                        ' containing "END"; blank lines and lines of 5 characters or fewer are
                        ' skipped.
                        strspil = Split(res_buffer, vbCrLf)
                        log_count = 0

                        For i = 0 To strspil.Count - 1

                            If strspil(i).Contains("Data") Then
                                DATA_STARTED = True
                            Else
                                If strspil(i).Contains("END") Then
                                    DATA_STARTED = False
                                Else
                                    If Trim(strspil(i)) <> "" And strspil(i).Length > 5 And DATA_STARTED = True Then
                                        LOG = strspil(i)
                                        ' Runs of spaces are collapsed so Split gives one field
                                        ' per value. The replacements run longest first: a run of
                                        ' 7 spaces becomes 3 after the first Replace and 1 after
                                        ' the third.
                                        LOG = LOG.Replace("     ", " ")
                                        LOG = LOG.Replace("    ", " ")
                                        LOG = LOG.Replace("   ", " ")
                                        LOG = LOG.Replace("  ", " ")

                                        strSpil2 = Split(LOG, " ")
                                        Try
                                            ' The next-to-last field is the date, read by position
                                            ' as day at 1-2, month at 4-5 and two-digit year at
                                            ' 7-8; a shorter field gets one leading zero for a
                                            ' single-digit day. The string is assigned straight to
                                            ' a DateTime, so the current culture decides how it
                                            ' parses.
                                            key_date_time = Trim(strSpil2(strSpil2.Count - 2))
                                            If key_date_time.Length < 8 Then
                                                key_date_time = "0" & key_date_time
                                            End If

                                            rdatetime = "20" & Mid(key_date_time, 7, 2) & "/" & Mid(key_date_time, 4, 2) & "/" & Mid(key_date_time, 1, 2)
                                            'rDateTime is Greater Than (Today + 1Day)?
                                            If rdatetime > Now.AddDays(1) Then
                                                ' A date more than a day ahead ends the whole scan,
                                                ' so no later line of the dump is used.
                                                Exit For
                                            End If
                                            ' this current line has valid datetime
                                            key_date_time = Trim(strSpil2(strSpil2.Count - 1))

                                            ' The last field is the time; padding to 5 characters
                                            ' turns 9:30 into 09:30. A time of 24:00 is written as
                                            ' 00:00 of the following day.
                                            If key_date_time.Length < 5 Then
                                                key_date_time = "0" & key_date_time
                                            End If

                                            If key_date_time.Substring(0, 5) = "24:00" Then
                                                key_date_time = key_date_time.Replace("24:00", "00:00")
                                                rdatetime = rdatetime.AddDays(1)
                                            End If
                                            ' The row header is the date, 16 spaces and the time
                                            ' padded to 25 characters. date_time_header keeps the
                                            ' same date and time joined by one space for the
                                            ' LastReadOut update after the loop, so it ends up
                                            ' holding the last line accepted.
                                            tmp = Format(rdatetime, "yyyy/MM/dd") & Space(15) & " "

                                            date_time_header = Format(rdatetime, "yyyy/MM/dd")
                                            tmp = tmp & key_date_time & Space(25 - key_date_time.Length)
                                            date_time_header = date_time_header & " " & key_date_time

                                            ' Fields 1 through Count - 3 are the values; field 0
                                            ' and the trailing date and time fields are not
                                            ' copied. Numeric text goes through Val, so " 007" is
                                            ' written as 7; non-numeric fields and failures become
                                            ' 99999 plus 20 spaces.
                                            For j = 1 To (strSpil2.Count - 3)
                                                Try
                                                    key_date_time = Trim(strSpil2(j))
                                                    If IsNumeric(key_date_time) Then
                                                        tmp = tmp & Val(Trim(key_date_time)) & Space(25 - Val(Trim(key_date_time)).ToString.Length)
                                                    Else
                                                        tmp = tmp & "99999" & Space(20)
                                                    End If
                                                Catch ex As Exception
                                                    tmp = tmp & "99999" & Space(20)
                                                End Try
                                            Next
                                            ReDim Preserve res(log_count)
                                            res(log_count) = tmp
                                            log_count = log_count + 1
                                        Catch ex As Exception
                                            WriteLogs("ERROR 3:" & ex.Message)
                                            WriteLogs("[" & strspil(i) & "]")
                                        End Try
                                    End If
                                End If
                            End If
                        Next

                        'Change LastReadOut Value
                        Try
                            Dim ldateTime As DateTime
                            ' When no data line was accepted date_time_header is empty, CDate
                            ' throws, and the stored value is left as it was.
                            ldateTime = CDate(date_time_header)
                            Dim subkey As RegistryKey
                            subkey = reg.OpenSubKey(RegPath, True)
                            Try
                                ' A header in the year 2020 is not stored unless the clock is also
                                ' in 2020; any other header overwrites LastReadOut under RegPath
                                ' in the local-machine hive.
                                If (ldateTime.Year = 2020) And (Now.Year <> 2020) Then
                                    WriteLogs("LastReadOut has 2020 error thus Not Changed.")
                                Else
                                    subkey.SetValue("LastReadOut", date_time_header)
                                    WriteLogs("LastReadOut:" & date_time_header)
                                End If
                            Finally
                                ' Closes the key whichever way the write ends. If OpenSubKey finds
                                ' no key it returns Nothing, SetValue throws, and the outer Catch
                                ' logs that nothing changed.
                                If subkey IsNot Nothing Then subkey.Close()
                            End Try

                        Catch ex As Exception
                            WriteLogs("LastReadOut has error thus Not Changed:" & date_time_header)
                        End Try
                        Bus_Busy = False
                        Return res
                    Catch ex As Exception
                        WriteLogs("Error 2:" & ex.Message)
                        tmp = ""
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    Finally
                        Bus_Busy = False
                        If m_auto_sample Then
                            SamplingTimer.Enabled = True
                        End If
                        res_buffer = ""
                    End Try
                Else
                    res_buffer = ""
                    WriteLogs("idel_counter-3:" & idel_counter.ToString)
                    ' No Return here: control leaves the Select and reaches the empty-result code
                    ' at the end of the method.
                    idel_counter = 0
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End If
            Case clsCLoggerOptions.enLoggerProtType.Mets_4 'PrtMets4
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    Else
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True

                        'Request measurement value

                        res_buffer = ""

                        ' Both requests share the framing STX, "01", ESC, a command letter and CR;
                        ' the H reply must report a positive count before the M request for values
                        ' is sent.
                        SPort.Write(Chr(2) & "01" & Chr(27) & "H" & vbCr)
                        Do Until (Buff_Ready = True Or Waiting_timeout = True)
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False

                        If Buff_Ready = True Then
                            strspil = Split(res_buffer, "|")
                            ' Field 6 of the "|" separated H reply must be positive; a reply with
                            ' fewer than seven fields throws and the outer Catch returns the empty
                            ' result.
                            log_no = Val(strspil(6))
                            WriteLogs("Log No:" & log_no.ToString)
                            If log_no <= 0 Then
                                Bus_Busy = False
                                ReDim Preserve res(0)
                                res(0) = ""
                                Return res
                            End If
                        Else
                            Bus_Busy = False
                            ReDim Preserve res(0)
                            res(0) = ""
                            Return res
                        End If
                        Waiting_timeout = False
                        Buff_Ready = False
                        tmrWaitingTimeout.Interval = 3000
                        tmrWaitingTimeout.Enabled = True

                        res_buffer = ""

                        SPort.Write(Chr(2) & "01" & Chr(27) & "M" & vbCr)
                        WriteLogs("LOG:[" & res_buffer & "]" & vbCrLf)

                        Do Until (Buff_Ready = True Or Waiting_timeout = True)
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False
                        If Buff_Ready = True Then
                            WriteLogs("LOG:[" & res_buffer & "]" & vbCrLf)

                            ' The M reply is positional: day at 4-5, month at 6-7 and a two-digit
                            ' year at 8-9 prefixed with "20", then hour, minute and second at
                            ' 12-13, 14-15 and 16-17.
                            LOG = "20" & Mid(res_buffer, 8, 2) & "/" & Mid(res_buffer, 6, 2) & "/" & Mid(res_buffer, 4, 2)

                            LOG = LOG & Space(15)

                            LOG = LOG & Mid(res_buffer, 12, 2) & ":" & Mid(res_buffer, 14, 2) & ":" & Mid(res_buffer, 16, 2)

                            LOG = LOG & Space(17)
                            tmp = ""

                            strspil = Split(res_buffer, "|")

                            Dim yy As Integer
                            ' With extreme values enabled each sensor takes three "|" fields and
                            ' only the first of each three is kept; otherwise each field is one
                            ' sensor.
                            If CBool(CA.GetConfigItem(RegPath, "HASEXTREMEVALUE")) Then
                                yy = 3
                            Else
                                yy = 1
                            End If
                            WriteLogs("dataloggers(0).Sensors.Count=" & dataloggers(0).Sensors.Count)
                            WriteLogs("strSpil.Count=" & strspil.Count & _
                                     "   (strSpil.Count - 2) \ strat_step=" & (strspil.Count - 2) \ yy)
                            ' The reply is used only when (fields - 2) \ step equals
                            ' Sensors.Count, with integer division. With 4 sensors and extremes,
                            ' 14 fields give (14 - 2) \ 3 = 4 and values from fields 3, 6, 9 and
                            ' 12; without extremes 6 fields give fields 1 to 4.
                            If dataloggers(0).Sensors.Count = (strspil.Count - 2) \ yy Then
                                For i = yy To strspil.Count - 2 Step yy
                                    tmp = tmp & Trim(strspil(i)) & Space(25 - Trim(strspil(i)).Length)
                                Next
                                ReDim Preserve res(0)
                                res(0) = LOG & tmp
                                Return res

                            Else
                                ReDim Preserve res(0)
                                res(0) = ""
                                Return res
                            End If

                        Else
                            ReDim Preserve res(0)
                            res(0) = ""
                            Return res
                        End If

                    End If
                Catch ex As Exception
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.HistChar
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    Else
                        Waiting_timeout = False
                        Buff_Ready = False
                        ' This device gets a longer 15000 ms window for its multi-line reply to
                        ' HIST.
                        tmrWaitingTimeout.Interval = 15000
                        tmrWaitingTimeout.Enabled = True

                        res_buffer = ""

                        SPort.Write("HIST" & vbCrLf)
                        Do Until (Buff_Ready = True Or Waiting_timeout = True)
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        tmrWaitingTimeout.Enabled = False

                        If Buff_Ready = True Then
                            WriteLogs("===============Response Of HIST====================")
                            RDate = ""
                            Rvalue = ""
                            period = 0
                            strdatetime = ""

                            strspil = Split(res_buffer, vbCrLf, -1, CompareMethod.Text)
                            For i = 0 To strspil.Count - 1
                                ' Echo and prompt lines (containing HIST, # or >) and blank lines
                                ' are dropped. The first remaining line carries the timestamp; all
                                ' later ones are joined into RDate without a separator before the
                                ' ";" split below.
                                If Not strspil(i).Contains("HIST") And Not strspil(i).Contains("#") And Not strspil(i).Contains(">") And strspil(i) <> "" Then
                                    If strdatetime = "" Then
                                        strdatetime = strspil(i)
                                    Else
                                        RDate = RDate & strspil(i)
                                    End If
                                End If
                            Next

                            strSpil2 = Split(strdatetime, ",", -1, CompareMethod.Text)
                            Try
                                ' The timestamp is the first comma-separated field, parsed with
                                ' CDate and reformatted into the standard header. A header equal
                                ' to the previous call's old_date_time_header, compared as text,
                                ' means no newer record, so the empty result is returned.
                                rdatetime = CDate(strSpil2(0))
                                LOG = rdatetime.ToString("yyyy/MM/dd") & Space(15) & rdatetime.ToString("HH:mm:ss") & Space(17)
                                If LOG = old_date_time_header Then
                                    ReDim Preserve res(0)
                                    res(0) = ""
                                    Return res
                                End If
                                ' Remembered before the values are parsed, so a row that fails
                                ' further on is not attempted again for the same timestamp.
                                old_date_time_header = LOG
                            Catch ex As Exception
                                WriteLogs("Error in Date/Time:[" & strSpil2(0) & "]")
                                ReDim Preserve res(0)
                                res(0) = ""
                                Return res
                            End Try

                            strspil = Split(RDate, ";", -1, CompareMethod.Text)
                            For i = 0 To strspil.Count - 1
                                ' Entries containing "=" are skipped; for the others the first two
                                ' characters are dropped and the rest is read with CSng, with
                                ' 99999 on failure. An entry "T1 21.5" gives 21.5 in a
                                ' 25-character column; an entry shorter than two characters makes
                                ' Substring throw and the whole read returns the empty result.
                                If Not strspil(i).Contains("=") Then
                                    Rvalue = Trim(strspil(i).Substring(2))
                                    Try
                                        period = CSng(Rvalue)
                                    Catch ex As Exception
                                        period = 99999
                                    End Try
                                    tmp = tmp & period.ToString & Space(25 - period.ToString.Length)
                                End If
                            Next

                            WriteLogs(LOG & tmp)
                            ReDim Preserve res(0)
                            res(0) = LOG & tmp
                            WriteLogs("===================================================")
                            Return res
                        Else
                            ReDim Preserve res(0)
                            res(0) = ""
                            Return res
                        End If
                    End If
                Catch ex As Exception
                    ReDim Preserve res(0)
                    res(0) = ""
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.visala 'PrtVisala
                Dim log_id_visala As Long = 0
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Bus_Busy = True

                Try
                    If Logger_Count <= 0 Then
                        Bus_Busy = False
                        ReDim Preserve res(0)
                        res(0) = ""
                        Return res
                    Else
                        ' Slot number for the current ten-minute block: minute \ 10 with 0 mapped
                        ' to 6. Minutes 0-9 give 6, 10-19 give 1, and so on up to 50-59 giving 5;
                        ' minute 37 gives 3.
                        log_id_visala = Now.Minute \ 10
                        If log_id_visala = 0 Then
                            log_id_visala = 6
                        End If

                        ' A report is requested once per slot: while the slot equals Old_LogID the
                        ' call returns the empty result without touching the port.
                        If log_id_visala <> Old_LogID Then
                            WriteLogs("LogID:" & log_id_visala & " Old_LOGID:" & Old_LogID)
                            Waiting_timeout = False
                            Visala_Rec_Status = 0
                            Buff_Ready = False
                            WriteLogs("rep MetMan_" & log_id_visala.ToString)
                            tmrWaitingTimeout.Interval = 3000
                            tmrWaitingTimeout.Enabled = True

                            res_buffer = ""
                            ' The slot number selects the report, so minute 37 sends "rep
                            ' MetMan_3".
                            SPort.Write("rep MetMan_" & log_id_visala.ToString & vbCrLf)
                            Do Until (Buff_Ready = True Or Waiting_timeout = True)
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                            tmrWaitingTimeout.Enabled = False
                            If Buff_Ready = True Then
                                WriteLogs("===================MetMan_?========================")
                                WriteLogs(res_buffer)
                                WriteLogs("===================================================")
                                tmp = ""
                                strspil = Split(res_buffer, vbCrLf)
                                For i = 0 To strspil.Count - 1
                                    If strspil(i).Length > 20 Then
                                        log_no = i
                                        Exit For
                                    End If
                                Next

                                Dim found As Boolean
                                found = False
                                Try
                                    ' The data line is ";" separated: field 0, then date and time,
                                    ' then name:value pairs. strspil is rebuilt with three header
                                    ' slots plus one slot per entry of VChannels, so columns
                                    ' follow the configured channel order rather than the reply's
                                    ' order.
                                    strSpil2 = Split(strspil(log_no), ";")
                                    WriteLogs("strSpil3.count=" & strSpil2.Count)
                                    ReDim strspil(VChannels.Count - 1 + 3)
                                    strspil(0) = strSpil2(0)
                                    strspil(1) = strSpil2(1) 'Date
                                    strspil(2) = strSpil2(2) 'Time
                                    Try
                                        For i = 0 To VChannels.Count - 1
                                            found = False
                                            For j = 3 To strSpil2.Count - 1
                                                Dim strSpil3 As String()
                                                Try
                                                    strSpil3 = Split(strSpil2(j), ":")
                                                    ' Names are compared under Option Compare Text, so
                                                    ' case is ignored; if a name appears twice, the
                                                    ' later pair wins.
                                                    If VChannels(i) = strSpil3(0) Then
                                                        strspil(i + 3) = strSpil2(j)
                                                        found = True
                                                    End If
                                                Catch ex As Exception
                                                    WriteLogs("Error 871:" & ex.Message & " i=" & i & " j=" & j)
                                                End Try
                                                'end inner loop
                                            Next
                                            ' A channel missing from the reply is marked NA and
                                            ' written as 99999 in the line below, so it keeps its column.
                                            If found = False Then strspil(i + 3) = "NA"
                                        Next
                                    Catch ex As Exception
                                        WriteLogs("LOG MSG ERROR1:" & ex.Message & " i=" & i.ToString)
                                    End Try

                                    Dim LOG_MSG As String
                                    LOG_MSG = ""
                                    For i = 0 To strspil.Count - 1
                                        LOG_MSG = LOG_MSG & strspil(i) & "|"
                                    Next
                                    WriteLogs("TEST777:" & LOG_MSG)

                                    ' Date and time fields are read from their third character:
                                    ' positions 3-4, 5-6 and 7-8 give year, month and day, and the
                                    ' same positions of the time field give hour, minute and
                                    ' second.
                                    LOG = "20" & Mid(strspil(1), 3, 2) & "/" & Mid(strspil(1), 5, 2) & "/" & Mid(strspil(1), 7, 2)
                                    LOG = LOG & Space(15)

                                    LOG = LOG & Mid(strspil(2), 3, 2) & ":" & Mid(strspil(2), 5, 2) & ":" & Mid(strspil(2), 7, 2)

                                    LOG = LOG & Space(17)
                                    WriteLogs("date_time_header:" & LOG)

                                    For i = 3 To strspil.Count - 1
                                        If strspil(i) <> "NA" Then
                                            strSpil2 = Split(strspil(i), ":")
                                            ' The value is the part after the first ":" of the
                                            ' pair, trimmed and padded to 25 characters.
                                            tmp = tmp & Trim(strSpil2(1)) & Space(25 - Trim(strSpil2(1)).Length)
                                        Else
                                            tmp = tmp & "99999" & Space(20)
                                        End If
                                    Next
                                Catch ex As Exception
                                    WriteLogs("LOG MSG ERROR2:" & ex.Message & " i=" & i.ToString)
                                    ReDim Preserve res(0)
                                    res(0) = ""
                                    Return res
                                End Try
                            Else
                                ' A timed-out request leaves Old_LogID unchanged, so the same slot
                                ' is requested again on the next call.
                                Bus_Busy = False
                                ReDim Preserve res(0)
                                res(0) = ""
                                Return res
                            End If
                            Waiting_timeout = False
                            Buff_Ready = False
                            WriteLogs("Gen LOG:[" & LOG & tmp & "]")

                            ReDim Preserve res(0)
                            WriteLogs("Track-1")
                            res(0) = LOG & tmp
                            WriteLogs("Track-2")
                            ' A parse error logged as ERROR2 returns before this line, so that
                            ' slot is requested again on the next call.
                            Old_LogID = log_id_visala

                            WriteLogs("Track-3")
                            Return res
                        Else
                            ReDim Preserve res(0)
                            WriteLogs("Track-4")
                            res(0) = ""
                            WriteLogs("Track-5")
                            Return res
                        End If
                    End If
                Catch ex2 As Exception
                    ReDim Preserve res(0)
                    WriteLogs("Track-6")
                    res(0) = ""
                    WriteLogs("Track-7")
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
            Case clsCLoggerOptions.enLoggerProtType.VisalaV1
                Dim StartDateTime As String = ""
                Dim tmpStartDateTime As String = ""
                Dim iNumofChan As Byte
                ' The first logger's sensor count sizes the expected reply below. This assignment
                ' runs before any Try in this branch, so an error here reaches the caller.
                iNumofChan = dataloggers(0).Sensors.Count
                SamplingTimer.Enabled = False

                Do While Bus_Busy
                    System.Windows.Forms.Application.DoEvents()
                Loop
                ' Counts calls into this branch; it is only incremented here.
                read_chan_counter = read_chan_counter + 1
                Bus_Busy = True

                Dim InpStartDate As DateTime
                Try
                    Try
                        ' The resume time comes from the LASTREADOUT item; a blank or unparsable
                        ' value falls back to midnight of today.
                        StartDateTime = CA.GetConfigItem(RegPath, "LASTREADOUT")
                    Catch ex As Exception
                        WriteLogs("Reading LastReadOut Error:" & ex.Message)
                    End Try
                    If Trim(StartDateTime) <> "" Then
                        InpStartDate = CDate(StartDateTime)
                    Else
                        InpStartDate = CDate(Format(Now(), "yyyy/MM/dd") & " 00:00")
                    End If
                Catch ex As Exception
                    WriteLogs("strDateTime:" & StartDateTime)
                    InpStartDate = CDate(Format(Now(), "yyyy/MM/dd") & " 00:00")
                End Try

                WriteLogs("InpStartDate:" & InpStartDate.ToString("yyyy/MM/dd HH:mm:ss") & " strDateTime:" & StartDateTime)

                Try

                    ' Without a connection the empty result is returned and nothing is sent.
                    If IsConnected() = True Then
                        Dim CommandBytes As New List(Of Byte)
                        Dim vtmp As UInt32
                        ' The request starts with the resume time as whole seconds since the Unix
                        ' epoch in four bytes. BitConverter gives them in machine order and
                        ' Reverse flips them, which is big-endian on a little-endian machine: 100
                        ' seconds becomes 00 00 00 64, followed by the command byte 0x11.
                        vtmp = Math.Abs(DateDiff(DateInterval.Second, InpStartDate, New Date(1970, 1, 1)))
                        CommandBytes.AddRange(BitConverter.GetBytes(vtmp).Reverse)

                        CommandBytes.Add(&H11) ' cmd get data


                        Waiting_timeout = False
                        tmrWaitingTimeout.Interval = 2000
                        Buff_Ready = False
                        tmrWaitingTimeout.Enabled = True

                        ' The frame built by Encoder is written in full; LastIndex is reset before
                        ' the wait, and the reply is then taken from s_bytes.
                        SPort.Write(Encoder(CommandBytes.ToArray, 0), 0, Encoder(CommandBytes.ToArray, 0).Length)

                        LastIndex = 0
                        Do Until (Waiting_timeout = True Or Buff_Ready = True)
                            System.Windows.Forms.Application.DoEvents()
                        Loop

                        ' A timed-out request gives the empty result and leaves LastReadOut
                        ' unchanged.
                        If Buff_Ready = True Then
                            Dim frm As SNAP
                            ' Decoder turns the received bytes into a SNAP frame; the device id
                            ' comes from SAB1(1) and the record from DB1.
                            frm = Decoder(s_bytes)
                            _DeviceID = frm.SAB1(1)
                            Dim StTm As New List(Of Byte)
                            Dim CreationDate As Date
                            ' A data block of more than 2 bytes holds a record; shorter blocks
                            ' mean no record at the stored pointer and are handled in the Else
                            ' below.
                            If frm.DB1.Count > 2 Then

                                ' The first four data bytes are the record time in seconds since
                                ' the Unix epoch, read with ToUInt32 in machine order without the
                                ' reversal applied to the request.
                                For i = 0 To 3
                                    StTm.Add(frm.DB1(i))
                                Next
                                vtmp = BitConverter.ToUInt32(StTm.ToArray, 0)
                                CreationDate = New DateTime(1970, 1, 1, 0, 0, 0)
                                CreationDate = CreationDate.AddSeconds(vtmp)
                                ' The custom format places 15 literal spaces between date and
                                ' time, matching the header layout of the other branches.
                                LOG = CreationDate.ToString("yyyy/MM/dd               HH:mm:ss") & Space(17)

                                StTm.Clear()
                                Dim cnt As Byte
                                ' A block longer than 20 bytes plus 8 per channel carries three
                                ' values per channel, otherwise one. With 4 channels, more than 52
                                ' bytes means 12 values; each is an 8-byte double read from offset
                                ' 4 onward.
                                If frm.DB1.Count > 20 + (8 * iNumofChan) Then
                                    cnt = iNumofChan * 3
                                Else
                                    cnt = iNumofChan
                                End If
                                Dim row_cont As Integer
                                Dim row_cont_jeryb As Integer
                                row_cont = 1
                                row_cont_jeryb = 1
                                Dim log_avrege_count As Integer


                                ' Same HASEXTREMEVALUE item as the Mets_4 branch; here it decides
                                ' which decoded values become columns, not how many are decoded.
                                If CBool(CA.GetConfigItem(RegPath, "HASEXTREMEVALUE")) Then
                                    log_avrege_count = 3
                                Else
                                    log_avrege_count = 1
                                End If

                                ' row_cont_jeryb counts bytes from 1, so every eighth byte
                                ' completes a value in StTm; row_cont numbers the completed values
                                ' from 1.
                                For i = 4 To (cnt * 8) + 3
                                    If row_cont_jeryb Mod 8 = 0 Then
                                        StTm.Add(frm.DB1(i))
                                        Dim tmp1 As New List(Of Byte)
                                        Dim cntindx As Byte
                                        cntindx = 0
                                        ' reverse
                                        For y = 4 To 7
                                            tmp1.Add(StTm(cntindx))
                                            cntindx = cntindx + 1
                                        Next
                                        For y = 0 To 3
                                            tmp1.Add(StTm(cntindx))
                                            cntindx = cntindx + 1
                                        Next
                                        'End of Reverse
                                        Dim tmpRes As New List(Of Byte)
                                        For y = 4 To 7
                                            tmpRes.Add(tmp1(y))

                                        Next
                                        For y = 0 To 3
                                            tmpRes.Add(tmp1(y))

                                        Next
                                        Dim vDouble As Double = BitConverter.ToDouble(tmpRes.ToArray, 0)
                                        vDouble = Math.Round(vDouble, 2)
                                        ' With extreme values enabled only values 1, 4, 7 and so
                                        ' on are written, the first of each group of three, so 12
                                        ' values give 4 columns. Otherwise every decoded value is
                                        ' written, even when the block held three per channel.
                                        If log_avrege_count = 1 Or row_cont Mod log_avrege_count = 1 Then
                                            tmp = tmp & vDouble.ToString & Space(25 - vDouble.ToString.Length)
                                        End If

                                        StTm.Clear()
                                        row_cont = row_cont + 1
                                    Else
                                        StTm.Add(frm.DB1(i))
                                    End If
                                    row_cont_jeryb = row_cont_jeryb + 1
                                Next
                                WriteLogs("Gen LOG:[" & LOG & tmp & "]")
                                Try
                                    ' The record time plus one averaging step becomes the next
                                    ' LastReadOut, so the following call asks for the next record.
                                    ' AverageTime is divided by 60 to get minutes: 600 gives 10
                                    ' minutes.
                                    tmpStartDateTime = Trim(Replace(LOG, Space(15), " "))
                                    rdatetime = CDate(tmpStartDateTime)
                                    rdatetime = rdatetime.AddMinutes(dataloggers(0).AverageTime / 60)
                                    tmpStartDateTime = rdatetime.ToString("yyyy/MM/dd HH:mm:ss")

                                    ' A missing key makes OpenSubKey return Nothing and SetValue
                                    ' throw; the Catch logs that LastReadOut was not changed, and
                                    ' the row is still returned.
                                    subkey2 = reg.OpenSubKey(RegPath, True)

                                    subkey2.SetValue("LastReadOut", tmpStartDateTime)
                                    WriteLogs("LastReadOut:" & tmpStartDateTime)
                                    subkey2.Close()

                                Catch ex As Exception
                                    WriteLogs("LastReadOut Not Changed:[" & tmpStartDateTime & "]")
                                End Try

                                ReDim Preserve res(0)
                                WriteLogs("Track-1")
                                res(0) = LOG & tmp
                                WriteLogs("Track-2")
                                Waiting_timeout = False
                                Buff_Ready = False
                                Return res
                            Else
                                ReDim Preserve res(0)
                                Try
                                    WriteLogs("Pointer is Null:" & tmpLastReadOut & " AverageTime:" & dataloggers(0).AverageTime)
                                    ' With no record at the pointer, the stored time moves on by
                                    ' one averaging step only when a further step would still be
                                    ' in the past. With AverageTime 600, a stored 10:00 becomes
                                    ' 10:10 only if 10:20 is earlier than now. A blank stored
                                    ' value makes CDate throw and nothing changes.
                                    tmpLastReadOut = Trim(Replace(StartDateTime, Space(15), " "))
                                    rdatetime = CDate(tmpLastReadOut)
                                    rdatetime = rdatetime.AddMinutes(dataloggers(0).AverageTime / 60)
                                    If rdatetime.AddMinutes(dataloggers(0).AverageTime / 60) < Now() Then
                                        tmpLastReadOut = rdatetime.ToString("yyyy/MM/dd HH:mm:ss")

                                        subkey2 = reg.OpenSubKey(RegPath, True)

                                        subkey2.SetValue("LastReadOut", tmpLastReadOut)
                                        WriteLogs("LastReadOut:" & tmpLastReadOut)
                                        subkey2.Close()
                                    End If

                                Catch ex As Exception
                                    WriteLogs("LastReadOut is Null but Not Changed:[" & tmpLastReadOut & "]")
                                End Try

                                WriteLogs("Track-3")
                                res(0) = ""
                                Return res
                            End If
                        Else
                            ReDim Preserve res(0)
                            WriteLogs("Track-4")
                            res(0) = ""
                            Return res
                        End If
                    Else
                        ReDim Preserve res(0)
                        WriteLogs("Track-5")
                        res(0) = ""
                        Return res
                    End If
                Catch ex2 As Exception
                    ReDim Preserve res(0)
                    WriteLogs("Track-6")
                    res(0) = ""
                    WriteLogs("Track-7")
                    Return res
                Finally
                    Bus_Busy = False
                    If m_auto_sample Then
                        SamplingTimer.Enabled = True
                    End If
                End Try
        End Select

        ' Reached by protocols without a Case and by the Tecnosys branch when no complete reply
        ' arrived.
        WriteLogs("Track-8")
        ReDim Preserve res(0)
        WriteLogs("Track-9")
        res(0) = ""
        WriteLogs("Track-10")
        Return res
    End Function
#End Region
End Class
