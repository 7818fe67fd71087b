' Runs the service's timed report cycle: each call reads the clock and settings stored under one
' registry key, decides which reports are due, and calls their generators. The reports are SYNOP,
' buoy, METAR, half-hourly METAR, min/max and monthly CLIMAT. SYNOP and METAR are built for the
' coming hour. Their per-hour pattern strings are checked at Now.AddHours(1) through
' SynShouldBeGen and MetShouldBeGen. They are skipped when their last creation stamp already
' equals that hour in yyyyMMddHH form. The timer is switched off on entry and on again at the end,
' and most steps have their own Try block, so a report that throws is logged or ignored instead of
' ending the tick.
Imports System.ServiceProcess
Imports System.Timers

Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase

#Region "timers"
#End Region
#Region "business logic"
#Region "timers"
    ''' <summary>
    ''' Called on each timer tick. The checks run in a fixed order: setup, the manual-station exit,
    ''' then the reports. Settings are re-read from the registry every time, so changes apply on the
    ''' next tick.
    ''' </summary>
    Public Sub GenerateStandardReport()

        ' Stops further ticks while this run works, so a slow report cannot overlap the next tick.
        ' The timer is switched back on both in the early exit and at the end.
        tmrGenerateStandardReport.Enabled = False

        Try
            ' BUFR code tables are rebuilt on every tick, and a failure here is silently ignored.
            MDL_BUFR_Tables.Generate_BUFR_Code_Tables()
        Catch ex As Exception

        End Try
        Try
            ' Seeds CreateReport with 50 when it is empty, or when reading it throws. That value
            ' is the minute of the hour the buoy check waits for, so by default the buoy runs at
            ' minute 50.
            If CStr(GetRegKey("Software\Lordabex\AWS\Config", "CreateReport")) = "" Then
                SetRegKey("Software\Lordabex\AWS\Config", "CreateReport", 50)
            End If
        Catch ex As Exception
            SetRegKey("Software\Lordabex\AWS\Config", "CreateReport", 50)
        End Try
        Try

            ' The registry value is used directly as a Boolean. If reading or converting it
            ' throws, the catch below only logs, and the reports are still generated.
            If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") Then
                ' The timer is re-enabled before Exit Sub, because the normal re-enable at the end
                ' is skipped on this path.
                tmrGenerateStandardReport.Enabled = True
                WriteLogStandardReports("the station is sonati and can not create report")
                Try
                    DatabaseLayer.usp_tblLogs_Insert(
                            stWmocode,
                            "AWS_StandardReportService",
                            "AWS_StandardReportService_Log",
                            Now.ToString("yyyy/MM/dd HH:mm:ss"),
                            "Info",
                            "the station is Manual and can not create report"
                        )
                Catch ex As Exception
                    WriteLogStandardReports("the station is sonati and can not create report error")
                End Try
                Exit Sub
            End If

        Catch ex As Exception
            WriteLogStandardReports("the station is sonati and can not create report error")
        End Try
        Try
            WriteLogStandardReports("ReportCreationRange()= " & ReportCreationRange() & " GetLastCreationReport(SYNOP)= " & GetLastCreationReport("SYNOP") & " Format(Now.AddHours(1), yyyyMMddHH)= " & Format(Now.AddHours(1), "yyyyMMddHH"))
        Catch ex As Exception

        End Try
        Try
            ' Due only if ReportCreationRange allows it and the stored SYNOP stamp differs from
            ' the next hour's stamp. For example, at 11:50 on 5 March 2024 the stamp is
            ' 2024030512. Once the stored stamp matches it, repeated ticks in the same hour do
            ' nothing. And evaluates both sides, so GetLastCreationReport is called even when the
            ' range check fails.
            If ReportCreationRange() = True And GetLastCreationReport("SYNOP") <> Format(Now.AddHours(1), "yyyyMMddHH") Then
                ' VB converts the string literals to numbers for the comparison. Hours 2, 5, …, 23
                ' are one hour before the synoptic hours 3, 6, …, 21 and 0. At 23 the next hour
                ' wraps to 0.
                If Now.Hour = "2" Or Now.Hour = "5" Or Now.Hour = "8" Or Now.Hour = "11" Or Now.Hour = "14" Or Now.Hour = "17" Or Now.Hour = "20" Or Now.Hour = "23" Then

                    Dim chbxSynopAutomatic As String = CStr(GetRegKey("Software\Lordabex\AWS\Config", "chbxSynopAutomatic"))

                    ' Passes the next hour, not the current one. At 11:xx this is 12, which
                    ' SynShouldBeGen maps to pattern index 4.
                    If (SynShouldBeGen(Now.AddHours(1).Hour, chbxSynopAutomatic) = True) Then
                        Try

                            DatabaseLayer.usp_tblLogs_Insert(
                                    stWmocode,
                                    "AWS_StandardReportService",
                                    "AWS_StandardReportService_Log",
                                    Now.ToString("yyyy/MM/dd HH:mm:ss"),
                                    "Info",
                                    "time to Create synop*******"
                                )

                            WriteLogStandardReports("=========================Synop_Create.start=========================")

                            Synop_Create()

                            WriteLogStandardReports("=========================Synop_Create.end=========================")

                        Catch ex As Exception

                            WriteLogStandardReports("tmrAutomaticMetarSynop-chbxSynop: " & ex.Message)

                        End Try
                    End If
                End If
            End If
            ' The buoy uses the same pre-synoptic hours as SYNOP, but has no last-creation check.
            ' Only the minute match below stops it from repeating within the hour.
            If Now.Hour = "2" Or Now.Hour = "5" Or Now.Hour = "8" Or Now.Hour = "11" Or Now.Hour = "14" Or Now.Hour = "17" Or Now.Hour = "20" Or Now.Hour = "23" Then
                ' Due when the buoy setting is the text "True" and the current minute equals
                ' CreateReport. For example, with the default 50 it runs at 2:50, 5:50 and so on.
                If GetRegKey("Software\Lordabex\AWS\Config", "chbxBouyAutomatic") = "True" And Now.Minute = GetRegKey("Software\Lordabex\AWS\Config", "CreateReport") Then

                    WriteLogStandardReports("--------------------chbxBouyAuto thenmatic.start----------------------")
                    Try
                        ' No buoy report is made while BoyeNum is empty.
                        If CStr(GetRegKey("Software\Lordabex\AWS\Config", "BoyeNum")) <> "" Then
                            DatabaseLayer.usp_tblLogs_Insert(
                                    stWmocode,
                                    "AWS_StandardReportService",
                                    "AWS_StandardReportService_Log",
                                    Now.ToString("yyyy/MM/dd HH:mm:ss"),
                                    "Info",
                                    "time to Create Buoy**********"
                                )

                            Buoy()
                        End If
                    Catch ex As Exception
                        WriteLogStandardReports("chbxBouyAutomatic.err")
                    End Try
                End If
            End If
            WriteLogStandardReports("----------------------chbxBouyAutomatic.end----------------------")
            ' METAR has no hour filter here. Every hour is eligible, and the 24-character-style
            ' pattern in MetShouldBeGen decides.
            If ReportCreationRange() = True And GetLastCreationReport("METAR") <> Format(Now.AddHours(1), "yyyyMMddHH") Then
                Dim chbxMetarAutomatic As String = CStr(GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarAutomatic"))

                Try
                    ' At 23:xx the next hour is 0, so pattern index 0 is checked.
                    If MetShouldBeGen(Now.AddHours(1).Hour, chbxMetarAutomatic) = True Then

                        WriteLogStandardReports("================================.chbxMetarAutomatic.start================================")

                        DatabaseLayer.usp_tblLogs_Insert(
                               stWmocode,
                               "AWS_StandardReportService",
                               "AWS_StandardReportService_Log",
                               Now.ToString("yyyy/MM/dd HH:mm:ss"),
                               "Info",
                               "time to Create Metar********"
                           )

                        Metar_Create()

                        WriteLogStandardReports("================================.chbxMetarAutomatic.end================================")

                    End If

                Catch ex As Exception

                    WriteLogStandardReports("tmrAutomaticMetarSynop-chbxMetar: " & ex.Message)

                End Try

            End If
            ' The min/max report shares the range check and the next-hour stamp guard with SYNOP
            ' and METAR, using its own MINMAX stamp.
            If ReportCreationRange() = True And GetLastCreationReport("MINMAX") <> Format(Now.AddHours(1), "yyyyMMddHH") Then
                Try

                    If CStr(GetRegKey("Software\Lordabex\AWS\Config", "chbxMinMaxAutomatic")) = "True" Then

                        ' Only at hours 4 and 11, and only when the setting is exactly "True".
                        If Now.Hour = 11 Or Now.Hour = 4 Then

                            WriteLogStandardReports("================================tmrAutomaticMetarSynop.MINMAX.start================================")

                            DatabaseLayer.usp_tblLogs_Insert(
                                   stWmocode,
                                   "AWS_StandardReportService",
                                   "AWS_StandardReportService_Log",
                                   Now.ToString("yyyy/MM/dd HH:mm:ss"),
                                   "Info",
                                   "time to Create MinMax*********"
                               )


                            MinMax()

                            WriteLogStandardReports("================================tmrAutomaticMetarSynop.MINMAX.end================================")

                        End If

                    End If

                Catch ex As Exception

                    WriteLogStandardReports("tmrAutomaticMetarSynop-MinMax: " & ex.Message)

                End Try

            End If
            Try
                ' The half-hourly METAR is due at minute 28 of any hour. It uses its own pattern
                ' but no last-creation stamp, so every tick falling in minute 28 can call
                ' Metar_Create again.
                If Now.Minute = 28 Then
                    Dim chbxMetarHalfAutomatic As String = CStr(GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarHalfAutomatic"))
                    Try
                        ' Like the hourly METAR, it indexes the pattern by the next hour. At
                        ' 14:28, for example, the character at index 15 decides.
                        If MetShouldBeGen(Now.AddHours(1).Hour, chbxMetarHalfAutomatic) = True Then

                            WriteLogStandardReports("================================.chbxMetarAutomatic.start================================")

                            DatabaseLayer.usp_tblLogs_Insert(
                                   stWmocode,
                                   "AWS_StandardReportService",
                                   "AWS_StandardReportService_Log",
                                   Now.ToString("yyyy/MM/dd HH:mm:ss"),
                                   "Info",
                                   "time  to Create Metar Half hour********"
                               )

                            Metar_Create()

                            WriteLogStandardReports("================================.chbxMetarAutomatic.end================================")

                        End If

                    Catch ex As Exception

                        WriteLogStandardReports("-chbxMetar: " & ex.Message)

                    End Try
                End If
            Catch ex As Exception

                WriteLogStandardReports("-chbxMetarHalf: " & ex.Message)

            End Try
        Catch ex As Exception

        End Try
        Try
            ' CLIMAT sits outside the big Try. A failure in the earlier reports therefore does not
            ' skip it.
            If CStr(GetRegKey("Software\Lordabex\AWS\Config", "chbxClimatAutomatic")) = "True" Then
                ' Due only during minute 1:01 on the first day of the month. As with the
                ' half-hourly METAR, no stamp prevents repeats within that minute.
                If Now.Day = 1 And Now.Hour = 1 And Now.Minute = 1 Then

                    WriteLogStandardReports("================================.chbxClimatAutomatic3.start================================")

                    DatabaseLayer.usp_tblLogs_Insert(
                                   stWmocode,
                                   "AWS_StandardReportService",
                                   "AWS_StandardReportService_Log",
                                   Now.ToString("yyyy/MM/dd HH:mm:ss"),
                                   "Info",
                                   "time to Create climat***********"
                               )

                    climat()

                    WriteLogStandardReports("================================.chbxClimatAutomatic.end================================")


                End If

            End If
        Catch ex As Exception

            WriteLogStandardReports("tmrAutomaticMetarSynop-chbxClimat: " & ex.Message)

        End Try

        ' Reached on the normal path and whenever the exceptions above were caught, so ticking
        ' resumes after the run.
        tmrGenerateStandardReport.Enabled = True

    End Sub
#End Region
    ''' <summary>
    ''' Returns False only when the pattern's character at position hour is "0", and True for any
    ''' other character. If the pattern is shorter than hour+1, Substring throws
    ''' ArgumentOutOfRangeException. The callers catch it and only log, so no METAR is made.
    ''' </summary>
    Public Function MetShouldBeGen(ByVal hour As Byte, ByVal pattern As String) As Boolean
        ' Hour is used directly as a zero-based index, so hour 0 reads the first character and
        ' hour 23 reads the twenty-fourth.
        If pattern.Substring(CInt(hour), 1) = "0" Then
            MetShouldBeGen = False
            Return MetShouldBeGen
        End If
        MetShouldBeGen = True
        Return MetShouldBeGen
    End Function
    ''' <summary>
    ''' Accepts only the eight synoptic hours. Each one maps to pattern index hour/3, and "0" at
    ''' that index means no SYNOP. For example, hour 18 reads index 6, and hour 21 reads index 7.
    ''' </summary>
    Public Function SynShouldBeGen(ByVal hour As Byte, ByVal pattern As String) As Boolean
        ' The pattern needs at least eight characters for hour 21. A shorter one throws in
        ' Substring, and the caller logs it.
        If hour = 0 Then
            If pattern.Substring(0, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 3 Then
            If pattern.Substring(1, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 6 Then
            If pattern.Substring(2, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 9 Then
            If pattern.Substring(3, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 12 Then
            If pattern.Substring(4, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 15 Then
            If pattern.Substring(5, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 18 Then
            If pattern.Substring(6, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        ElseIf hour = 21 Then
            If pattern.Substring(7, 1) = "0" Then
                SynShouldBeGen = False
            Else
                SynShouldBeGen = True
            End If
        Else
            ' Any non-synoptic hour returns False without reading the pattern, so a short or odd
            ' pattern is harmless there.
            SynShouldBeGen = False
        End If
        ' Logs the hour, the pattern and the decision on every call, including hours that returned
        ' False.
        WriteLogStandardReports("hour=" & hour & "pattern=" & pattern & "SynShouldBeGen=" & SynShouldBeGen)
    End Function
#End Region
End Class
