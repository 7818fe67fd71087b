' Handles the synop form's send button. After a yes/no confirmation it renumbers the ZCZC header
' of the message text and builds a report id from the station code, the current date, the synop
' hour and the correction type chosen in comboCOR. It stores the text with
' DatabaseLayer.tblReports_Insert, or with tblReports_Update when the insert returns 3 and
' ISReportAuto accepts the id. Then it copies the typed observations into the daily table and the
' sensor event tables, mostly only where IsExistSensor finds no instrument for that quantity and
' several groups only in fixed two-hour windows of the local clock. Nearly every database step has
' its own Try block, so one failed write does not stop the others.
Option Compare Text

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After the confirmation, btnSendSyn on frmSynopptr is disabled. It is enabled again either at
    ''' the very end, after mduMain.delay, or at the two early exits where tblReports_Insert
    ''' returned 3 and ISReportAuto refused the id.
    ''' </summary>
    Private Sub btnSendSyn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSyn.Click
        Dim q As Long = 0

        ' The prompt text comes from GetMsgByCode_Lang with code _0575, in the language stored in
        ' the registry value "language". The returned button result is kept in q.
        q = MsgBox(GetMsgByCode_Lang("_0575", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        Dim zcznum As String
        Dim synnum() As String
        Dim zczstrnew As String
        ' 7 is the No result of a Yes/No message box, so declining exits before the text is
        ' touched or the button is disabled.
        If q = 7 Then
            Exit Sub
        End If
        ' Blank text skips only the header renumbering; the rest of the method still runs on the
        ' blank text.
        If txtSynop.Text <> "" Then
            synnum = Split(txtSynop.Text, vbCrLf)
            zcznum = GetZCZCNumber()
            ' Only the first line is checked. String.Contains compares ordinally, so Option
            ' Compare Text does not apply and a lower-case "zczc" header is not renumbered.
            If synnum(0).Contains("ZCZC") Then
                zczstrnew = "ZCZC " & zcznum
                ' String.Replace changes every occurrence of the whole first line in the text, not
                ' just the first one, into "ZCZC " followed by the value GetZCZCNumber returned.
                txtSynop.Text = txtSynop.Text.Replace(synnum(0), zczstrnew)
            End If
        End If
        ' The button stays disabled until the end of the method.
        frmSynopptr.btnSendSyn.Enabled = False

        Try
            Dim uid As String
            ' An empty registry Username becomes a single space, so the uid passed to the report
            ' calls is never an empty string.
            If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
                uid = " "
            Else
                uid = GetRegKey("Software\Lordabex\AWS\Config", "Username")
            End If
            Dim StationID As Integer

            Try
                ' Fills tblSensors_Main_Refff with the station row for stWmocode. If no row is
                ' found, Rows(0) throws, and the catch that shows message _0033 runs before
                ' anything is stored.
                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                ' The ToString result is converted to Integer implicitly, so a non-numeric
                ' StationID also throws into the _0033 handler.
                StationID = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString
                Dim st() As String
                st = Split(txtSynop.Text, vbCrLf)

                Dim st5() As String
                ' st(1) needs at least two CRLF-separated lines. With fewer lines, the exception
                ' goes to the _0033 handler and no report is stored.
                st5 = Split(st(1), " ")

                Dim qccheck As String
                ' The result of mysyn.QC_Check is saved with the report as its last argument. An
                ' empty result is stored as "NO Error".
                qccheck = mysyn.QC_Check(True, False)
                If qccheck = "" Then qccheck = "NO Error"

                Dim cccx As String

                Try
                    ' Maps comboCOR to the two-digit suffix of the report id: index 1 gives 02,
                    ' index 2 gives 03, index 3 gives 04. Index 0, no selection (-1) and any other
                    ' index give 01.
                    If comboCOR.SelectedIndex = 1 Then
                        cccx = "02" 'COR
                    ElseIf comboCOR.SelectedIndex = 2 Then
                        cccx = "03" 'RTD
                    ElseIf comboCOR.SelectedIndex = 3 Then
                        cccx = "04" 'CTA
                    Else
                        cccx = "01" 'RTT
                    End If

                Catch ex As Exception
                    ' If reading comboCOR fails, the error is logged and the suffix falls back to
                    ' 01, so the id can still be built.
                    WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                    cccx = "01"
                End Try

                ' synid is twelve characters: eight date digits, the synop hour padded to two
                ' digits, and the two-digit suffix. For example, a 6 o'clock report with suffix 01
                ' ends in "0601". idsyn puts the station code and "01" in front of synid and is
                ' the key used by ISReportAuto and tblReports_Update.
                Dim synid As String
                If chkCOR.Checked Then
                    ' The 00 synop prepared during local hour 23 belongs to the next day, so its
                    ' date digits come from tomorrow. CInt(mysyn.Time) throws on a non-numeric
                    ' time, which skips to the _0033 handler.
                    If Now.Hour = 23 And Format(CInt(mysyn.Time), "00") = "00" Then
                        Dim nowplus18 As Date
                        nowplus18 = Now.AddDays(1)
                        synid = Format(nowplus18, "yyyyMMdd00" & cccx)
                        'add zero hour synop to data base
                        idsyn = stWmocode & "01" & synid
                    Else
                        ' For every other hour the date is today. For example, at hour 11
                        ' preparing the 12 synop with suffix 02, the id ends in "1202".
                        synid = Format(Now, "yyyyMMdd" & Format(CInt(mysyn.Time), "00") & cccx)
                        idsyn = stWmocode & "01" & synid
                    End If
                Else
                    If Now.Hour = 23 And Format(CInt(mysyn.Time), "00") = "00" Then
                        Dim nowplus18 As Date
                        nowplus18 = Now.AddDays(1)
                        synid = Format(nowplus18, "yyyyMMdd") & "00" & cccx
                        'zero hour synop to data base
                        idsyn = stWmocode & "01" & synid
                    Else
                        synid = Format(Now, "yyyyMMdd" & Format(CInt(mysyn.Time), "00") & cccx)
                        ' idsyn repeats the synid formula in place of reusing synid; both give the
                        ' same text.
                        idsyn = stWmocode & "01" & Format(Now, "yyyyMMdd" & Format(CInt(mysyn.Time), "00") & cccx)
                    End If
                End If

                ' The two branches call tblReports_Insert with the same values, except for the
                ' seventh argument (True here, False below). Only this checked branch starts
                ' tmrSendSyn and changes lblstatus.
                If chbxSending.Checked Then
                    Dim AV1 As Integer
                    'insert
                    AV1 = DatabaseLayer.tblReports_Insert(stWmocode, synid, "SYNOP", StationID, txtSynop.Text, Date.Now, True, False, uid, False, qccheck)

                    ' On return value 2, the only action is message _0018, shown just when the
                    ' text is blank. Nothing is recorded in the registry and the timer is not
                    ' started.
                    If AV1 = 2 Then
                        If Trim(txtSynop.Text) = "" Then
                            MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                        End If
                    ElseIf AV1 = 3 Then
                        ' On return value 3, the outcome depends on ISReportAuto(idsyn). If it
                        ' returns True, the stored report is overwritten by tblReports_Update
                        ' under idsyn; if False, the method stops.
                        If DatabaseLayer.ISReportAuto(idsyn) = True Then
                            ' The update is keyed by idsyn, the station code plus "01" plus synid.
                            ' It does not use synid alone as the insert does.
                            DatabaseLayer.tblReports_Update(idsyn, "SYNOP", StationID, txtSynop.Text, Date.Now, True, False, uid, False, qccheck)
                            'insert
                            MsgBox(GetMsgByCode_Lang("_0019", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                            ' The creation key is the report id's day and synop hour, so a 00 term
                            ' dated tomorrow above is keyed as tomorrow's 00.
                            SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeSYNOP", Mid(synid, 1, 10))
                            ' tmrSendSyn ticks every 5000 ms. Its counter is set back to zero just
                            ' before, so each send starts a fresh count.
                            tmrSendSyn.Interval = 5000
                            tmrSendSyn.Enabled = True
                            tmrSendSynCounter = 0
                            ' The orange status and message _0016 are shown on the form and also
                            ' written to the log through mduMain.WriteLog.
                            lblstatus.ForeColor = Drawing.Color.Orange
                            lblstatus.Text = GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                            mduMain.WriteLog(GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                        Else
                            'insert
                            MsgBox(GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                            frmSynopptr.btnSendSyn.Enabled = True
                            Exit Sub
                        End If
                    Else
                        'insert
                        MsgBox(GetMsgByCode_Lang("_0026", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                        ' Any return value other than 2 or 3 counts as a fresh insert. It records
                        ' the same ten-character day and hour key as the update path and starts
                        ' the same five-second timer.
                        SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeSYNOP", Mid(synid, 1, 10))
                        tmrSendSyn.Interval = 5000
                        tmrSendSyn.Enabled = True
                        tmrSendSynCounter = 0
                        lblstatus.ForeColor = Drawing.Color.Orange
                        lblstatus.Text = GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                        mduMain.WriteLog(GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    End If

                Else

                    Dim AV2 As Integer
                    AV2 = DatabaseLayer.tblReports_Insert(stWmocode, synid, "SYNOP", StationID, txtSynop.Text, Date.Now, False, False, uid, False, qccheck)


                    If AV2 = 2 Then
                        If Trim(txtSynop.Text) = "" Then
                            MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                        End If
                    ElseIf AV2 = 3 Then
                        If DatabaseLayer.ISReportAuto(idsyn) = True Then
                            DatabaseLayer.tblReports_Update(idsyn, "SYNOP", StationID, txtSynop.Text, Date.Now, False, False, uid, False, qccheck)
                            'insert
                            MsgBox(GetMsgByCode_Lang("_0019", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                            SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeSYNOP", Mid(synid, 1, 10))
                        Else
                            'insert
                            MsgBox(GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                            frmSynopptr.btnSendSyn.Enabled = True
                            Exit Sub
                        End If

                    Else
                        'insert
                        MsgBox(GetMsgByCode_Lang("_0026", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                        ' The creation key is still saved without sending, so
                        ' LastCreationReportTimeSYNOP follows every stored synop.
                        SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeSYNOP", Mid(synid, 1, 10))


                    End If


                End If

                ' bufrsyn runs only after the report was stored or updated, or after return value
                ' 2. It does not run when the method exits early.
                If chbxBufr.Checked = True Then
                    bufrsyn()
                End If
                Try
                    ' Makes sure today's daily row exists before any tblDaily update. The
                    ' existence check reads the station from the registry value WMOCode, while the
                    ' insert uses stWmocode. Errors are ignored.
                    If DatabaseLayer.IsDateExist(Format(Date.Now, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) = False Then
                        DatabaseLayer.InserttblDailyFirstTime(stWmocode, Now.Date)
                    End If
                Catch ex As Exception
                End Try
                Dim dtDate As New Data.DataTable
                ' The synop pressure goes into the column named after the selected hour. The time
                ' stamp keeps the current clock minutes and puts seconds at 00.
                If frmSynopptr.comboTime.SelectedItem = "00" Then
                    ' A 00 pressure entered during hour 22 or 23 belongs to the next day.
                    ' Tomorrow's daily row is created first if needed, then written with
                    ' tomorrow's date.
                    If Now.Hour = 23 Or Now.Hour = 22 Then
                        Try
                            ' This check also keys on the registry WMOCode. A failure here is
                            ' ignored and the pressure update below is still tried.
                            If DatabaseLayer.IsDateExist(Format(Date.Now.AddDays(1), "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) = False Then
                                DatabaseLayer.InserttblDailyFirstTime(stWmocode, Now.AddDays(1).Date)
                            End If
                        Catch ex As Exception
                        End Try
                        Try
                            ' For example, entering the 00 pressure at 23:40 writes
                            ' PressureSynop00 with tomorrow's date at 23:40:00.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now.AddDays(1), "yyyy/MM/dd HH:mm:00"), "PressureSynop00", txtAirPressure.Text)
                        Catch ex As Exception
                            WriteLog("Update PressureSynop00 err" & ex.Message)
                        End Try
                    ElseIf Now.Hour = 0 Or Now.Hour = 1 Then
                        Try
                            ' At hours 0 and 1, and in the Else branch below, the call is the same
                            ' one, stamped with today's date.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop00", txtAirPressure.Text)
                        Catch ex As Exception
                            WriteLog("Update PressureSynop00 err" & ex.Message)
                        End Try
                    Else
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop00", txtAirPressure.Text)
                        Catch ex As Exception
                            WriteLog("Update PressureSynop00 err" & ex.Message)
                        End Try
                    End If

                ElseIf frmSynopptr.comboTime.SelectedItem = "03" Then
                    Try
                        ' The 03 to 21 terms below each write today's row with no hour window, so
                        ' a late entry still lands on the current date.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop03", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop03 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "06" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop06", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop06 err" & ex.Message)
                    End Try

                ElseIf frmSynopptr.comboTime.SelectedItem = "09" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop09", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop09 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "12" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop12", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop12 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "15" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop15", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop15 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "18" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop18", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop18 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "21" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "PressureSynop21", txtAirPressure.Text)
                    Catch ex As Exception
                        WriteLog("Update PressureSynop21 err" & ex.Message)
                    End Try

                End If

                Try
                    ' The manual min and max temperatures are written only when no "Air
                    ' Temperature" sensor exists. Otherwise the daily values are left alone.
                    If (DatabaseLayer.IsExistSensor("Air Temperature")) Then

                    Else
                        Dim dtRminMAxT As New Data.DataTable
                        Dim dtMinMAxT As New Data.DataTable

                        Dim reportminAir As String
                        Dim reportmaxAir As String
                        Try

                            ' This read stamps seconds from the clock, while the updates below
                            ' stamp them as 00.
                            DatabaseLayer.usp_tblDaily_selectall(dtRminMAxT, stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
                            ' Math.Round to two decimals, then implicit conversion to String. A
                            ' missing row or a null value throws, both strings become "", and
                            ' neither min nor max is written.
                            reportminAir = Math.Round(dtRminMAxT.Rows(0)("AirTemperatureMin"), 2)
                            reportmaxAir = Math.Round(dtRminMAxT.Rows(0)("AirTemperatureMax"), 2)
                        Catch ex As Exception
                            reportminAir = ""
                            reportmaxAir = ""
                        End Try

                        ' A blank box is skipped. CDbl on text that is not a number throws, which
                        ' the catch at the end of this block absorbs.
                        If txtMinTemperature.Text <> "" Then

                            If reportminAir <> "" Then
                                ' The typed minimum replaces the stored one only when it is lower.
                                ' For example, stored 3.25 and typed 2.8 writes 2.8; typed 4
                                ' leaves 3.25.
                                If CDbl(reportminAir) <= CDbl(txtMinTemperature.Text) Then
                                Else
                                    Try
                                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirTemperatureMin", txtMinTemperature.Text)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If

                        End If

                        If txtMaxTemperature.Text <> "" Then
                            If reportmaxAir <> "" Then
                                ' The maximum works the other way round: stored 18.4 and typed 19
                                ' writes 19; typed 17 leaves 18.4.
                                If CDbl(reportmaxAir) >= CDbl(txtMaxTemperature.Text) Then
                                Else
                                    Try
                                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirTemperatureMax", txtMaxTemperature.Text)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If

                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If (DatabaseLayer.IsExistSensor("Rain")) Then

                    Else
                        ' Without a Rain sensor, the 24-hour precipitation box fills RainSum at
                        ' any hour, overwriting whatever the row held.
                        If (txtPrecipitation_24.Text <> "") Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "RainSum", txtPrecipitation_24.Text)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If (DatabaseLayer.IsExistSensor("Evaporation")) Then

                    Else
                        ' Without an Evaporation sensor, the Evaporation column is filled from the
                        ' text box as typed.
                        If (txtEvaporation.Text <> "") Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Evaporation", txtEvaporation.Text)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try

                    If (DatabaseLayer.IsExistSensor("Surface Temperature")) Then

                    Else
                        ' Without a "Surface Temperature" sensor, the single surface temperature
                        ' box goes to the SurfaceTempMin column.
                        If (txtSurfaceTemp.Text <> "") Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SurfaceTempMin", txtSurfaceTemp.Text)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Sunshine is written whatever sensors exist, at any hour.
                    If txtSunshine.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SunShine", txtSunshine.Text)
                            ' Every sunshine write also sets ISComplete to 0 on the same daily
                            ' row.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "ISComplete", 0)
                        Catch ex As Exception
                        End Try

                    End If
                Catch ex As Exception
                End Try

                Try
                    If (DatabaseLayer.IsExistSensor("WaterTemp")) Then
                    Else
                        ' Water temperatures are taken only at local hours 5 and 6, and only
                        ' without a WaterTemp sensor.
                        If Now.Hour = 5 Or Now.Hour = 6 Then

                            If txtMaxTempE.Text <> "" Then
                                Try
                                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WaterTempMax", txtMaxTempE.Text)
                                Catch ex As Exception
                                End Try
                            End If

                            If txtMinTempE.Text <> "" Then
                                Try
                                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WaterTempMin", txtMinTempE.Text)
                                Catch ex As Exception
                                End Try
                            End If

                        End If
                    End If
                Catch ex As Exception
                End Try
                ' This IsExistSensor call has no Try of its own. If it fails, control jumps to the
                ' _0033 handler and every step after it is skipped.
                If (DatabaseLayer.IsExistSensor("Wind Speed")) Then

                Else


                    ' The 24-hour wind maximum and gust values are written only at local hours 20
                    ' and 21.
                    If Now.Hour = 21 Or Now.Hour = 20 Then

                        If txtWSmax24.Text <> "" Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WSMax", txtWSmax24.Text)
                            Catch ex As Exception
                            End Try
                        End If
                        If txtWDmax24.Text <> "" Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WDMax", txtWDmax24.Text)
                            Catch ex As Exception
                            End Try
                        End If

                        If txtWDgust24.Text <> "" Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "GustyWD", txtWDgust24.Text)
                            Catch ex As Exception
                            End Try
                        End If

                        If txtWSgust24.Text <> "" Then
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "GustyWS", txtWSgust24.Text)
                            Catch ex As Exception
                            End Try
                        End If

                    End If

                End If
                Try
                    ' Present weather codes 17 and 91 to 99 are recorded as "Thunder Storme" in
                    ' three places: the logger-module table, the FRC insert and the sampling
                    ' insert. Non-numeric text makes CInt throw, and the whole check is skipped.
                    If CInt(Trim(txtPresentWeather.Text)) = 17 Or CInt(Trim(txtPresentWeather.Text)) = 91 Or CInt(Trim(txtPresentWeather.Text)) = 92 Or CInt(Trim(txtPresentWeather.Text)) = 93 Or CInt(Trim(txtPresentWeather.Text)) = 94 Or CInt(Trim(txtPresentWeather.Text)) = 95 Or CInt(Trim(txtPresentWeather.Text)) = 96 Or CInt(Trim(txtPresentWeather.Text)) = 97 Or CInt(Trim(txtPresentWeather.Text)) = 98 Or CInt(Trim(txtPresentWeather.Text)) = 99 Then

                        Try
                            DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Thunder Storme", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text)
                        Catch ex As Exception

                        End Try
                        Try
                            DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text, "Thunder Storme")
                        Catch ex As Exception

                        End Try
                        Try
                            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text, "Thunder Storme")
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' Hail is recorded for codes 87 to 90, 96 and 99. Codes 96 and 99 are also in
                    ' the thunderstorm list above, so they produce both events.
                    If CInt(Trim(txtPresentWeather.Text)) = 90 Or CInt(Trim(txtPresentWeather.Text)) = 89 Or CInt(Trim(txtPresentWeather.Text)) = 88 Or CInt(Trim(txtPresentWeather.Text)) = 87 Or CInt(Trim(txtPresentWeather.Text)) = 96 Or CInt(Trim(txtPresentWeather.Text)) = 99 Then
                        Try
                            DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Hail", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text)
                        Catch ex As Exception

                        End Try
                        Try
                            DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text, "Hail")
                        Catch ex As Exception

                        End Try
                        Try
                            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text, "Hail")
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception
                End Try

                ' Snow depth has no sensor check and no hour window. Any non-blank entry is
                ' written to the same three tables as the weather events.
                If Not txtSnowHeight.Text = "" Then
                    Try
                        'vaziyat snowheight
                        DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Snow Depth", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSnowHeight.Text)
                    Catch ex As Exception

                    End Try
                    Try
                        DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSnowHeight.Text, "Snow Depth")
                    Catch ex As Exception

                    End Try
                    Try
                        DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSnowHeight.Text, "Snow Depth")
                    Catch ex As Exception

                    End Try
                End If
                Dim HorzVis As String = ""
                Try
                    ' HorzVis is set before any conversion. If the multiplication below fails, the
                    ' trimmed text is still written unchanged.
                    HorzVis = frmSynopptr.txtHorizontalVisibility.Text.Trim
                    If frmSynopptr.CmbVisibility.SelectedItem = "m" Then

                    ElseIf frmSynopptr.CmbVisibility.SelectedItem = "Km" Then
                        ' Kilometres are converted to metres through implicit numeric conversion,
                        ' and the result is stored back as a string. For example, "2.5" Km becomes
                        ' "2500".
                        HorzVis = HorzVis * 1000
                    End If

                Catch ex As Exception
                End Try
                ' Blank visibility is skipped; otherwise it goes to the same three tables as snow
                ' depth.
                If Not HorzVis.ToString = "" Then
                    Try
                        'vaziyat HorizontalVisibility
                        DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Visibility", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), HorzVis)
                    Catch ex As Exception

                    End Try
                    Try
                        DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), HorzVis, "Visibility")
                    Catch ex As Exception

                    End Try
                    Try
                        DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), HorzVis, "Visibility")
                    Catch ex As Exception

                    End Try
                End If

                Try
                    ' Unlike the daily columns, present weather is copied here only when a
                    ' PresentWeather sensor exists. The first write stamps seconds from the clock;
                    ' the other two use 00.
                    If DatabaseLayer.IsExistSensor("PresentWeather") Then
                        If Not txtPresentWeather.Text = "" Then
                            Try
                                'vaziyat PresentWeather
                                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("PresentWeather", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtPresentWeather.Text)
                            Catch ex As Exception

                            End Try
                            Try
                                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text, "PresentWeather")
                            Catch ex As Exception

                            End Try
                            Try
                                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPresentWeather.Text, "PresentWeather")
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                Catch ex As Exception

                End Try
                ' Reflected and diffused radiation are written only at local hours 17 and 18, with
                ' no sensor check.
                If Now.Hour = 17 Or Now.Hour = 18 Then

                    If Not txtReflectedRad.Text = "" Then
                        Try

                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Reflected", txtReflectedRad.Text)

                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtDiffused.Text = "" Then
                        Try

                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Diffused", txtDiffused.Text)

                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' The soil temperature column name joins a window tag with the text box's number.
                ' At hours 2 and 3 the tag is 03, so txtST20 goes to SoilTemp0320 and txtST5 goes
                ' to SoilTemp035.
                If Now.Hour = 2 Or Now.Hour = 3 Then
                    If Not txtST5.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp035", txtST5.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST10.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0310", txtST10.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST20.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0320", txtST20.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST30.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0330", txtST30.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST50.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0350", txtST50.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST100.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp03100", txtST100.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If

                ' At hours 8 and 9 the tag is 09; for example, txtST50 goes to SoilTemp0950.
                If Now.Hour = 8 Or Now.Hour = 9 Then
                    If Not txtST5.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp095", txtST5.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST10.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0910", txtST10.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST20.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0920", txtST20.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST30.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0930", txtST30.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST50.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp0950", txtST50.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST100.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp09100", txtST100.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If

                ' At hours 14 and 15 the tag is 15; for example, txtST100 goes to SoilTemp15100.
                ' At any other hour no soil temperature is written.
                If Now.Hour = 14 Or Now.Hour = 15 Then
                    If Not txtST5.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp155", txtST5.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST10.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp1510", txtST10.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST20.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp1520", txtST20.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST30.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp1530", txtST30.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST50.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp1550", txtST50.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtST100.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp15100", txtST100.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If

                ' Soil humidity uses only the 09 window, with boxes at 5, 10, 20, 30, 50, 70 and
                ' 100. For example, txtSM70 goes to SoilHumidity0970.
                If Now.Hour = 8 Or Now.Hour = 9 Then
                    If Not txtSM5.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity095", txtSM5.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtSM10.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity0910", txtSM10.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtSM20.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity0920", txtSM20.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtSM30.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity0930", txtSM30.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtSM50.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity0950", txtSM50.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtSM70.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity0970", txtSM70.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not txtSM100.Text = "" Then
                        Try
                            'Vaziyat 1
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilHumidity09100", txtSM100.Text)
                        Catch ex As Exception
                        End Try
                    End If

                End If
                Try
                    ' Runs after all manual values are written. Its errors are ignored.
                    Insert_Sensor_For_Sonati()

                Catch ex As Exception
                End Try
            Catch ex As Exception

                ' Shows message _0033 followed by the exception text. Everything from the failing
                ' step onward is skipped, but the button is still re-enabled below.
                MsgBox(GetMsgByCode_Lang("_0033", GetRegKey("Software\Lordabex\AWS\Config", "language")) & ex.Message)
            End Try

        Catch ex As Exception

        End Try
        ' mduMain.delay is called with 3000 before the button is re-enabled, so the button stays
        ' disabled through that call.
        mduMain.delay(3000)
        frmSynopptr.btnSendSyn.Enabled = True

    End Sub

End Class
