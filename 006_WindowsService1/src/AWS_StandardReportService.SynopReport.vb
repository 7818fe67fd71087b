' Builds a SYNOP weather report for the current observation slot and stores it through
' DatabaseLayer, optionally with a BUFR edition 4 copy. Synop_Create runs only when the station's
' sensor data was updated in the last ten minutes. It then picks the slot from the local clock and
' fills the shared mysyn and _bufr objects. The generated text is wrapped in a ZCZC/NNNN bulletin
' whose header uses the registry ICAO code, and it is saved under an id for the next hour. The
' BUFR copy is saved afterwards only when the chbxBufferSynopAutomatic registry flag is set, and
' it uses the _bufr filled earlier in the same run. Most stages catch and log their own errors to
' the file log and tblLogs, so the run can move on to the next stage.
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.IO.Ports
Imports MDL_BUFR_CODES.CLS_BUFR_CODES
Imports MDL_BUFR_CODES.CLSTABLE_D

Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase


    ''' <summary>
    ''' One SYNOP run; it sets the shared fields utc, mysyn and _bufr, and the later steps of the
    ''' same call read them.
    ''' </summary>
    Public Sub Synop_Create()
        Dim rloc As New DataTable
        Try
            ' If this query fails, rloc stays empty and the Rows(0) read in the freshness check
            ' throws into the outer handler, so the run ends with "Main Synop error" and no end
            ' banner.
            DatabaseLayer.GetKnownSensors_Of_Station(rloc, stWmocode)
        Catch ex As Exception
            WriteLogStandardReports("Synop Start err :" & ex.Message)
        End Try

        Dim dNow As Date = Date.Now
        Try
            ' Only the first sensor row is checked, and its last update must be no older than ten
            ' minutes: at 09:05 a value updated at 08:56 passes, and one updated at 08:54 does
            ' not.
            If DateTime.Compare(rloc.Rows(0)("LastValueUpdatedDateTime"), dNow.AddMinutes(-10)) >= 0 Then

                WriteLogStandardReports("*******************Synop Start *******************")
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Start to Create Synop...")

                Try
                    mysyn = New cSYNOP_IR


                    ' "HH:mm" is zero-padded, so the string comparisons below order times
                    ' correctly; 05:10 falls between "04:32" and "07:31" and gives slot "06", and
                    ' after 21:32 the next day's 00 slot is chosen.
                    Dim MINUT As String = Format(DateAndTime.Now, "HH:mm")

                    If MINUT > "00:01" And MINUT < "01:31" Then
                        utc = "00"
                    ElseIf MINUT > "01:32" And MINUT < "04:31" Then
                        utc = "03"
                    ElseIf MINUT > "04:32" And MINUT < "07:31" Then
                        utc = "06"
                    ElseIf MINUT > "07:32" And MINUT < "10:31" Then
                        utc = "09"
                    ElseIf MINUT > "10:32" And MINUT < "13:31" Then
                        utc = "12"
                    ElseIf MINUT > "13:32" And MINUT < "16:31" Then
                        utc = "15"
                    ElseIf MINUT > "16:32" And MINUT < "19:31" Then
                        utc = "18"
                    ElseIf MINUT > "19:32" And MINUT < "21:31" Then
                        utc = "21"
                    ElseIf MINUT > "21:32" And MINUT <= "23:59" Then
                        utc = "00"

                    End If

                    ' The main synoptic hours and the intermediate hours get different AutoFill
                    ' first arguments, chosen only from the utc string set above.
                    If utc = "00" Or utc = "06" Or utc = "12" Or utc = "18" Then

                        mysyn._iRixhVV.AutoFill("1", "6", "", "")
                    End If

                    If utc = "03" Or utc = "09" Or utc = "15" Or utc = "21" Then

                        mysyn._iRixhVV.AutoFill("4", "6", "", "")
                    End If

                Catch ex As Exception
                    WriteLogStandardReports("utc  error :" & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "Utc Error " & ex.Message)
                End Try

                Try


                    ' If construction or filling throws, _bufr is cleared, so no message from an
                    ' earlier run or only partly filled is saved below.
                    _bufr = New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
                    _assign_bufr_parameters_synop(_bufr)
                Catch ex As Exception
                    _bufr = Nothing
                    WriteLogStandardReports("CLS_BUFR_CODEC.BUFR_Edition.Edition_4" & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "CLS_BUFR_CODEC.BUFR_Edition.Edition_4" & ex.Message)
                End Try


                ' GenerateReport is outside any inner Try, so if it throws, the run goes straight
                ' to the outer handler and nothing is stored. The text is split into
                ' space-separated groups; the first two go on their own line, and the rest are
                ' rejoined with single spaces and closed with "=".
                Dim st As String = mysyn.GenerateReport()
                Dim sl As String() = st.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim Report_Synop As String = Nothing
                Try

                    ' An empty ServerIcaocode value is replaced with a default before the header
                    ' reads it, and the value stays stored for later runs.
                    If CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")) = "" Then
                        SetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode", "OIII")
                    End If

                    If mysyn.Time = ISYNOP_IR.Times._00 Then
                        WriteLogStandardReports("CInt(mysyn.Time) " & CInt(mysyn.Time))

                        ' The 00 slot chosen in the evening (after 21:32) is the next day's, so
                        ' its header carries tomorrow's day with hour 0000; chosen after midnight
                        ' it keeps today's. A run at 23:40 on the 14th and one at 00:30 on the 15th
                        ' both give "150000". Slots whose numeric value divides by 6 get SMIR40,
                        ' and the others get SIIR41.
                        Report_Synop = "ZCZC " & GetZCZCNumber() & vbCrLf & CStr(IIf(CInt(mysyn.Time) Mod 6 = 0, "SMIR40 ", "SIIR41 ")) & CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")).Trim() & " " & Format(If(Now.Hour > 12, Now.AddDays(1), Now).Day, "00") & "0000 " & vbCrLf & sl(0) & " " & sl(1) & vbCrLf & String.Join(" ", sl.Skip(2).ToArray()) & "=" & vbCrLf & "NNNN"
                        WriteLogStandardReports(Format(If(Now.Hour > 12, Now.AddDays(1), Now).Day, "00"))

                    Else
                        WriteLogStandardReports("CInt(mysyn.Time) " & CInt(mysyn.Time))

                        ' For slots other than 00, the header carries today's day and the slot
                        ' hour. Slot 9 on the 5th gives "050900", and because 9 Mod 6 is 3, the
                        ' bulletin type is SIIR41; slots 6, 12 and 18 give SMIR40.
                        Report_Synop = "ZCZC " & GetZCZCNumber() & vbCrLf & CStr(IIf(CInt(mysyn.Time) Mod 6 = 0, "SMIR40 ", "SIIR41 ")) & CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")).Trim() & " " & Format(Now.Date.Day, "00") & Format(CInt(mysyn.Time), "00") & "00 " & vbCrLf & sl(0) & " " & sl(1) & vbCrLf & String.Join(" ", sl.Skip(2).ToArray()) & "=" & vbCrLf & "NNNN"
                        WriteLogStandardReports(Format(Now.Date.Day, "00"))

                    End If

                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "(mysyn.Time) " & CInt(mysyn.Time))
                Catch ex As Exception
                    ' Any failure in this block lands here, including a report with fewer than two
                    ' groups, which makes sl(1) throw. This message names only the ICAO code, and
                    ' Report_Synop stays Nothing.
                    WriteLogStandardReports("there is no ServerIcaocode" & CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")))
                End Try

                Try

                    ' The QC result is stored with the report; an empty result is recorded as "NO
                    ' Error".
                    Dim ierror As String = mysyn.QC_Check(True, False)
                    If ierror = "" Then ierror = "NO Error"
                    ' The station ID comes from the first row of this lookup; the shared
                    ' tblSensors_Main_Refff table is refilled here and again in the BUFR step.
                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)

                    Dim iSID As Integer = CInt(tblSensors_Main_Refff.Rows(0)("StationID").ToString)

                    ' The report id is the next local hour with minutes zeroed: a run at 05:40
                    ' gives an id ending in "0600", and at 23:40 the next hour rolls over to the
                    ' following day's "0000".
                    WriteLogStandardReports(" Format(Now.AddHours(+1), yyyyMMddHH00)=" & Format(Now.AddHours(+1), "yyyyMMddHH00"))
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", " Format(Now.AddHours(+1), yyyyMMddHH00)=" & Format(Now.AddHours(+1), "yyyyMMddHH00"))
                    Try
                        ' Logging throws when Report_Synop is Nothing; that error is swallowed
                        ' here, so the explicit check below decides the outcome.
                        WriteLogStandardReports("synop code= " & Report_Synop.ToString())
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "synop code= " & Report_Synop.ToString())
                    Catch exwriteSynopcode As Exception

                    End Try

                    ' A report whose header could not be built is not stored, and the run is not
                    ' marked as done.
                    If Report_Synop Is Nothing Then Throw New Exception("no synop report")
                    DatabaseLayer.usp_tblReports_Insert_Automatic(stWmocode, Format(Now.AddHours(+1), "yyyyMMddHH00"), "SYNOP", iSID, Report_Synop, DateTime.Now, True, False, "System", True, ierror)

                    WriteLogStandardReports("سینوپ ذخیره شد")
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "synop saved")
                    ' The last-creation stamp is the same next-hour value as the report id but
                    ' without minutes, and it is written only after the insert succeeds.
                    SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeSYNOP", Format(Now.AddHours(+1), "yyyyMMddHH"))


                Catch ex As Exception
                    WriteLogStandardReports("Synop err: " & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "synop generation Error " & ex.Message)
                End Try

                ' The registry value is converted with CBool outside the inner handlers, so a
                ' value that cannot be converted ends the run in the outer handler.
                If CBool(GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferSynopAutomatic")) Then

                    Try


                        Dim condition As Boolean

                        ' condition is True only for the 00, 06, 12 and 18 slots and is passed to
                        ' ToFullReport; it follows mysyn.Time, not utc.
                        If mysyn.Time = ISYNOP_IR.Times._00 Or mysyn.Time = ISYNOP_IR.Times._06 Or mysyn.Time = ISYNOP_IR.Times._12 Or mysyn.Time = ISYNOP_IR.Times._18 Then

                            condition = True
                            WriteLogStandardReports(" CInt(mysyn.Time)=" & CInt(mysyn.Time) & "asli=" & condition)
                        Else
                            condition = False

                            WriteLogStandardReports(" CInt(mysyn.Time)=" & CInt(mysyn.Time) & "asli=" & condition)

                        End If

                        Try
                            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", " CInt(mysyn.Time)=" & CInt(mysyn.Time) & "asli=" & condition)
                        Catch ex As Exception
                        End Try

                        Try
                            DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)

                            Dim iSID As Integer = CInt(tblSensors_Main_Refff.Rows(0)("StationID").ToString)
                            WriteLogStandardReports("id=" & iSID)

                            ' The slot is taken as its integer value, so imaghadeh holds "0" to
                            ' "21" without padding; the comparison with 10 below converts it back
                            ' to a number.
                            Dim imaghadeh As String = CStr(CInt(mysyn.Time))

                            WriteLogStandardReports("time" & imaghadeh)


                            Dim ridd As String
                            ' The slot hour is zero-padded to two digits. For example, slot 3
                            ' gives the date followed by "0300". This id uses the slot's date (for
                            ' the 00 slot chosen in the evening, tomorrow's) and the slot hour, not
                            ' the next hour used for the text report.
                            If imaghadeh < 10 Then
                                ridd = Format(If(utc = "00" AndAlso Now.Hour > 12, Now.AddDays(1), Now), "yyyyMMdd") + "0" + imaghadeh + "00"

                                WriteLogStandardReports("rId=" & ridd)

                            Else
                                ' Slots 12 to 21 already have two digits, so the id is today's
                                ' date followed by, for example, "1500", with no day rollover.
                                ridd = Format(DateAndTime.Now, "yyyyMMdd") + imaghadeh + "00"

                                WriteLogStandardReports("rId=" & ridd)

                            End If

                            ' If the BUFR fill earlier in this run failed, _bufr is Nothing and
                            ' this call throws. The handler below writes only the file log, so
                            ' nothing is stored and tblLogs gets no entry.
                            DatabaseLayer.usp_tblReports_Insert_Bufr_Automatic(stWmocode, ridd, "SYNOP_BUFR", iSID, _bufr.ToFullReport(stIKoCode, condition, 1), DateTime.Now, True, False, "System", True, "NO Error")

                            WriteLogStandardReports("بافر سینوپ ذخیره شد")
                            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "synop bufer saved ")


                        Catch ex As Exception
                            WriteLogStandardReports(" buffer Synop: " & ex.Message)
                        End Try


                    Catch ex As Exception

                    End Try

                End If



            Else
                WriteLogStandardReports("the time is not update .")
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "the time is not update .")

            End If
            ' The end banner is logged after both the fresh and the stale branch, but not when the
            ' outer handler catches an error.
            WriteLogStandardReports("*******************Synop end*******************")
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "*******************Synop end*******************")
        Catch ex As Exception
            WriteLogStandardReports("Main Synop error: " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "Main Synop error " & ex.Message)
        End Try

    End Sub
End Class
