' Prepares the synop entry form when it loads, and under Option Compare Text every string equality
' test below ignores letter case. It picks the station height from the registry, and if either
' stored height is blank it warns, stops the send timers, re-enables the METAR menu items on both
' main forms and closes. Otherwise, in the rbSonati mode it pre-fills pressure history, daily wind
' maximum, the 12-hour-old temperature and rainfall totals from DatabaseLayer queries; in the
' other mode it calls FillSynopText. Wind labels, dialog, combo defaults and cloud group boxes are
' then set. Most lookups sit in their own Try, so a failed query is logged or ignored and leaves
' that field at its previous text.
Option Compare Text

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Load handler, and the only routine here. Its order matters: the height check must pass
    ''' before any database work runs. Both outcomes fall through to the shared tail that calls
    ''' txtPressure3h_TextChanged and shows the load time.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' dtFirst and dtLast bracket the whole load so lblDT can show how many seconds it took.
        Dim dtFirst, dtLast As DateTime
        dtFirst = Now
        ' Made visible first because the Persian 12-hour branch further down hides it again; no
        ' other path hides it.
        comboPrecipitation_6.Visible = True

        CmbVisibility.SelectedIndex = 0
        comboTime.SelectedIndex = 0
     
        Try
            ' The Ertefa value picks which stored height becomes stHeight: one value selects Ht1
            ' and the other selects Ht2. Any other value leaves stHeight as it was.
            If (GetRegKey("Software\Lordabex\AWS\Config", "Ertefa") = "chbxkhodkar") Then
                stHeight = (GetRegKey("Software\Lordabex\AWS\Config", "Ht1"))
            ElseIf (GetRegKey("Software\Lordabex\AWS\Config", "Ertefa") = "chbxDasti") Then
                stHeight = (GetRegKey("Software\Lordabex\AWS\Config", "Ht2"))
            End If

        Catch ex1 As Exception
            ' If reading Ertefa throws, Ht1 is used. This read is not inside a Try of its own.
            stHeight = (GetRegKey("Software\Lordabex\AWS\Config", "Ht1"))
        End Try


        comboCloudAmount.SelectedIndex = 0

        ' Runs the date picker's change handler once, directly, with the load's own sender and
        ' arguments, before the height check decides whether the form stays open.
        Call DateTimePicker2_ValueChanged(sender, e)

        ' Both Ht1 and Ht2 must be non-empty even though only one is used. VB's Or evaluates both
        ' sides, so both registry values are read on every load.
        If (GetRegKey("Software\Lordabex\AWS\Config", "Ht1") = "" Or GetRegKey("Software\Lordabex\AWS\Config", "Ht2") = "") Then
            MsgBox("fill height.")
            Try
                ' The three timers share one Try, so a failure on the first skips the other two.
                ' The two menu blocks below have separate Try blocks, so a failure on frmMain does
                ' not stop frmMainSonati from being updated.
                tmrSendMet.Enabled = False
                tmrSendMetarHalf.Enabled = False
                tmrSendSpeci.Enabled = False
            Catch ex As Exception
                WriteLog(" tmrSendMet.Enabled  err" + ex.Message)
            End Try

            Try
                ' Re-enabling the METAR toolbar and menu items on the main forms lets the user
                ' reopen the form after setting the heights.
                frmMain.tsMetar.Enabled = True
                frmMain.mnuSubMetar.Enabled = True
            Catch ex As Exception
                WriteLog(" frmMain.tsMetar.Enabled err" + ex.Message)
            End Try

            Try
                frmMainSonati.tsMetar.Enabled = True
                frmMainSonati.mnuSubMetar.Enabled = True
            Catch ex As Exception
                WriteLog(" frmMainSonati.tsMetar.Enabled err" + ex.Message)
            End Try
            ' Close does not end this Sub. Execution carries on past the outer End If, so
            ' txtPressure3h_TextChanged, the timing label and the loop logs still run on this
            ' path.
            Me.Close()

        Else

            ' This flag chooses between two fill modes. In the automatic database-driven mode
            ' below, the user cannot refresh, and the precipitation period combos start disabled.
            If (GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True) Then

                ' Some precipitation branches further down re-enable the combos;
                ' comboPrecipitation_6 stays disabled unless one of those branches does so.
                btnRefresh.Enabled = False
                comboPrecipitation_3.Enabled = False
                comboPrecipitation_6.Enabled = False

                Try

                    ' The existence check reads the WMO code from the registry while the insert
                    ' uses stWmocode. The two must hold the same code for the check to guard the
                    ' insert. Any error here is swallowed without logging.
                    If DatabaseLayer.IsDateExist(Format(DateTime.Now, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) = False Then

                        DatabaseLayer.InserttblDailyFirstTime(stWmocode, DateAndTime.Now.Date)

                    End If
                Catch ex As Exception

                End Try

                ' tblsamplig is a fresh table shared by the pressure, wind and temperature queries
                ' below. Each query reads its result straight from this table after the call, so
                ' what it holds depends on how each DatabaseLayer call fills it.
                tblsamplig = New DataTable
                Try
                    ' Pressure from about one hour ago: the window runs from 75 down to 45 minutes
                    ' back, 30 minutes centred on the hour. At 12:00 that is 10:45 to 11:15. The
                    ' first row is used, rounded to one decimal. An empty result throws on
                    ' Rows(0), is logged, and leaves the text box unchanged.
                    Call DatabaseLayer.tblSamplings_Pressure_1_2_3(tblsamplig, stWmocode, "Air Pressure", DateTime.Now.AddMinutes(-75).ToString("yyyy/MM/dd HH:mm:ss"), DateTime.Now.AddMinutes(-45).ToString("yyyy/MM/dd HH:mm:ss"))
                    txtPressure1h.Text = Math.Round(tblsamplig.Rows(0)("Value"), 1)

                    WriteLog("txtPressure1h= " & Math.Round(tblsamplig.Rows(0)("Value"), 1))

                Catch ex As Exception
                    WriteLog("txtPressure1h :" & ex.Message)
                End Try


                Try
                    ' Same lookup for two hours ago, with a 20-minute window from 130 to 110
                    ' minutes back. At 12:00 that is 09:50 to 10:10.
                    Call DatabaseLayer.tblSamplings_Pressure_1_2_3(tblsamplig, stWmocode, "Air Pressure", DateTime.Now.AddMinutes(-130).ToString("yyyy/MM/dd HH:mm:ss"), DateTime.Now.AddMinutes(-110).ToString("yyyy/MM/dd HH:mm:ss"))

                    txtPressure2h.Text = Math.Round(tblsamplig.Rows(0)("Value"), 1)
                    WriteLog("txtPressure2h= " & Math.Round(tblsamplig.Rows(0)("Value"), 1))

                Catch ex As Exception
                    WriteLog("txtPressure2h :" & ex.Message)
                End Try


                ''''''''''''''''''''''''''''Pressure3 Hour

                Dim tblPressureSynop As New DataTable

                ' The hour is read from frmSynopptr's comboTime, not from this form's comboTime
                ' set at the start. Each synoptic hour takes the daily row's pressure column for
                ' the previous three-hourly slot, rounded to two decimals. For example, "09" reads
                ' PressureSynop06 and "21" reads PressureSynop18.
                If frmSynopptr.comboTime.SelectedItem = "00" Then
                    ' For hour "00", the previous slot is 21. At 22 or 23 o'clock that slot is in
                    ' today's row; at any other hour yesterday's row is used, so the 0/1 branch
                    ' and the final Else do the same thing.
                    If DateTime.Now.Hour = 23 Or DateTime.Now.Hour = 22 Then
                        Try
                            DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                            txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop21")), 2)
                        Catch ex As Exception
                            WriteLog(" read PressureSynop21 err" & ex.Message)
                        End Try

                    ElseIf DateTime.Now.Hour = 0 Or DateTime.Now.Hour = 1 Then
                        Try
                            DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now.AddDays(-1), "yyyy/MM/dd HH:mm:ss"))
                            txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop21")), 2)
                        Catch ex As Exception
                            WriteLog(" read PressureSynop21 err" & ex.Message)
                        End Try
                    Else
                        Try
                            DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now.AddDays(-1), "yyyy/MM/dd HH:mm:ss"))
                            txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop21")), 2)
                        Catch ex As Exception
                            WriteLog(" read PressureSynop21 err" & ex.Message)
                        End Try
                    End If
                ElseIf frmSynopptr.comboTime.SelectedItem = "03" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop00")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop00 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "06" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop03")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop03 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "09" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop06")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop06 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "12" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop09")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop09 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "15" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop12")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop12 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "18" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop15")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop15 err" & ex.Message)
                    End Try
                ElseIf frmSynopptr.comboTime.SelectedItem = "21" Then
                    Try
                        DatabaseLayer.usp_tblDaily_selectall(tblPressureSynop, stWmocode, Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss"))
                        txtPressure3h.Text = Math.Round(CDbl(tblPressureSynop.Rows(0)("PressureSynop18")), 2)
                    Catch ex As Exception
                        WriteLog(" read PressureSynop18 err" & ex.Message)
                    End Try
                End If

                ''''''''Wind Speed
                Try
                    ' Daily maximum wind for today's date. The rows are told apart by
                    ' SensorAliasName. If several rows share an alias, the last one wins.
                    Call DatabaseLayer.tblSampling_WindSpeedMax(tblsamplig, stWmocode, Format(DateTime.Now, "yyyy/MM/dd"))

                    For i = 0 To tblsamplig.Rows.Count - 1
                        If tblsamplig.Rows(i)("SensorAliasName") = "Wind Speed" Then
                            ' Speed is rounded to a whole number. Math.Round rounds halves to
                            ' even, so 7.5 gives 8 but 6.5 gives 6.
                            txtWSmax24.Text = Math.Round(tblsamplig.Rows(i)("Value"))
                        ElseIf tblsamplig.Rows(i)("SensorAliasName") = "Wind Direction" Then

                            ' Direction is rounded to the nearest ten degrees: 247 becomes 24.7,
                            ' rounds to 25, and is written as 250. Because halves round to even,
                            ' 245 becomes 24.5, rounds to 24, and gives 240.
                            txtWDmax24.Text = Math.Round(tblsamplig.Rows(i)("Value") / 10) * 10

                        End If
                    Next i
                Catch ex As Exception
                    WriteLog("wind speed :" & ex.Message)
                End Try

                ''''Temp12

                Try
                    ' Logs the bounds of the temperature window before querying, so an empty
                    ' result can be matched to the times searched.
                    WriteLog(" DateTime.Now.AddMinutes(-745), DateTime.Now.AddMinutes(-710)=" & DateTime.Now.AddMinutes(-740).ToString("yyyy/MM/dd HH:mm:ss") & " , " & DateTime.Now.AddMinutes(-710).ToString("yyyy/MM/dd HH:mm:ss"))
                    ' Temperature from about 12 hours ago: the window runs from 740 down to 710
                    ' minutes back. At 12:00 that is 23:40 to 00:10 across the previous midnight.
                    ' The first row is used, rounded to two decimals.
                    Call DatabaseLayer.tblSamplings_Pressure_1_2_3(tblsamplig, stWmocode, "Air Temperature", DateTime.Now.AddMinutes(-740).ToString("yyyy/MM/dd HH:mm:ss"), DateTime.Now.AddMinutes(-710).ToString("yyyy/MM/dd HH:mm:ss"))
                    txtTemp12h.Text = Math.Round(tblsamplig.Rows(0)("Value"), 2)
                    WriteLog("txtTemp12h.Text=" & Math.Round(tblsamplig.Rows(0)("Value"), 2))

                Catch ex As Exception
                    WriteLog("Air Temperature 12 pish :" & ex.Message)
                End Try


                ''''''Precipitation N Sonati

                Try


                    ' StationTime has four recognised values: the Persian-labelled 12 and 15
                    ' settings and the English "12 Hours" and "15 Hours". Each pair follows the
                    ' same logic. Any other value falls to the plain three- and six-hour
                    ' calculation at the end.
                    If (GetRegKey("Software\Lordabex\AWS\Config", "StationTime") = "12 ساعته") Then
                        ' comboTime index 1 shows only the 24-hour total from tblRain24,
                        ' unrounded. Index 2 builds a longer sum from today's and yesterday's
                        ' three-hour columns. Any other index re-enables the period controls.
                        If comboTime.SelectedIndex = 1 Then

                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            txtPrecipitation_6.Enabled = False
                            Try
                                ' tblRain24, tblRain and the rain column names come from
                                ' DatabaseLayer. Only the first row of each table is read.
                                DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                                txtPrecipitation_24.Text = tblRain24.Rows(0)("sum24")
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                            End Try

                        ElseIf comboTime.SelectedIndex = 2 Then


                            Dim tblRainYesterday As New DataTable
                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            ' This is the one branch that hides comboPrecipitation_6, in addition
                            ' to disabling it.
                            comboPrecipitation_6.Visible = False
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "مجموع بارندگی 18 ساعته 06-12 " & vbNewLine & "(میلیمتر)"

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains(tblRain, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains_yesterday(tblRainYesterday, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                ' 12-hour station: today's 00-03 and 03-06 plus yesterday's four
                                ' slots from 12 to 24 give six three-hour slots (18 hours). Each
                                ' slot is rounded to two decimals before adding. If any read
                                ' fails, the text box keeps its previous text and the error is
                                ' ignored.
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1518")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain210")), 2)
                            Catch ex As Exception

                            End Try
                            Try
                                ' VB's + with a String and a Double adds numerically, converting
                                ' the text. With the six-slot text at "4.5" and yesterday's 06-09
                                ' and 09-12 slots at 1.2 and 0.3, the result is 6. If the text
                                ' cannot be converted, the fallback copies the text box's numeric
                                ' value alone.
                                txtPrecipitation_24.Text = txtPrecipitation_6.Text + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain912")), 2)
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                                Try
                                    ' The fallback has its own Try, so an unconvertible value
                                    ' leaves txtPrecipitation_24 as it was.
                                    txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text)
                                Catch ex2 As Exception

                                End Try
                            End Try
                        Else
                            ' For other comboTime indexes the operator picks the periods, so the
                            ' controls disabled at the start are re-enabled and the label reverts
                            ' to the six-hour wording.
                            comboPrecipitation_3.Enabled = True
                            txtPrecipitation_3.Enabled = True
                            comboPrecipitation_6.Enabled = True
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "مجموع بارندگی 6 ساعته" & vbNewLine & "(میلیمتر)"
                        End If

                    ElseIf (GetRegKey("Software\Lordabex\AWS\Config", "StationTime") = "15 ساعته") Then
                        If comboTime.SelectedIndex = 1 Then

                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            txtPrecipitation_6.Enabled = False
                            Try
                                DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                                txtPrecipitation_24.Text = tblRain24.Rows(0)("sum24")
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                            End Try
                        ElseIf comboTime.SelectedIndex = 2 Then


                            Dim tblRainYesterday As New DataTable
                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "مجموع بارندگی 12 ساعته 06-18 " & vbNewLine & "(میلیمتر)"

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains(tblRain, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains_yesterday(tblRainYesterday, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                ' 15-hour station: today's two slots plus yesterday's 18-21 and
                                ' 21-24 make four slots (12 hours).
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain210")), 2)
                            Catch ex As Exception

                            End Try
                            Try
                                ' The 24-hour total adds yesterday's four remaining slots from 06
                                ' to 18 to the 12-hour text. The fallback below has no inner Try,
                                ' so if it throws, the outer Try around the precipitation block
                                ' swallows it.
                                txtPrecipitation_24.Text = txtPrecipitation_6.Text + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain912")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1518")), 2)
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                                txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text)
                            End Try
                        Else
                            comboPrecipitation_3.Enabled = True
                            txtPrecipitation_3.Enabled = True
                            comboPrecipitation_6.Enabled = True
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "مجموع بارندگی 6 ساعته" & vbNewLine & "(میلیمتر)"
                        End If
                    ElseIf (GetRegKey("Software\Lordabex\AWS\Config", "StationTime") = "12 Hours") Then
                        If comboTime.SelectedIndex = 1 Then

                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            txtPrecipitation_6.Enabled = False
                            Try
                                DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                                txtPrecipitation_24.Text = tblRain24.Rows(0)("sum24")
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                            End Try
                        ElseIf comboTime.SelectedIndex = 2 Then


                            Dim tblRainYesterday As New DataTable
                            comboPrecipitation_3.Enabled = False
                            ' In this English 12-hour branch comboPrecipitation_6 is not touched
                            ' again. It stays disabled from the start of automatic mode and
                            ' visible from the top of the handler.
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "Rain Sum In 18 Hours 06-12 " & vbNewLine & "(mm)"

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains(tblRain, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains_yesterday(tblRainYesterday, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                ' Same six-slot, 18-hour sum as the Persian 12-hour branch.
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1518")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain210")), 2)
                            Catch ex As Exception

                            End Try
                            Try
                                txtPrecipitation_24.Text = txtPrecipitation_6.Text + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain912")), 2)
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                                Try
                                    txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text)
                                Catch ex2 As Exception

                                End Try
                            End Try
                        Else
                            comboPrecipitation_3.Enabled = True
                            txtPrecipitation_3.Enabled = True
                            comboPrecipitation_6.Enabled = True
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "Rain sum in 6 hours" & vbNewLine & "(mm)"
                        End If

                    ElseIf (GetRegKey("Software\Lordabex\AWS\Config", "StationTime") = "15 Hours") Then
                        If comboTime.SelectedIndex = 1 Then

                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            txtPrecipitation_6.Enabled = False
                            Try
                                DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                                txtPrecipitation_24.Text = tblRain24.Rows(0)("sum24")
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                            End Try
                        ElseIf comboTime.SelectedIndex = 2 Then


                            Dim tblRainYesterday As New DataTable
                            comboPrecipitation_3.Enabled = False
                            comboPrecipitation_6.Enabled = False
                            txtPrecipitation_6.Enabled = True
                            lbl6mm.Text = "Rain sum in 12 Hours 06-18 " & vbNewLine & "(mm)"

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains(tblRain, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                DatabaseLayer.usp_GettblDaily_Rains_yesterday(tblRainYesterday, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                            Catch ex As Exception

                            End Try

                            Try
                                ' Same four-slot, 12-hour sum as the Persian 15-hour branch.
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain210")), 2)
                            Catch ex As Exception

                            End Try
                            Try
                                ' Same 24-hour completion as the Persian 15-hour branch, with the
                                ' same unguarded fallback below.
                                txtPrecipitation_24.Text = txtPrecipitation_6.Text + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain912")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblRainYesterday.Rows(0)("Rain1518")), 2)
                            Catch ex As Exception
                                WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                                txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text)
                            End Try
                        Else
                            comboPrecipitation_3.Enabled = True
                            txtPrecipitation_3.Enabled = True
                            comboPrecipitation_6.Enabled = True
                            txtPrecipitation_6.Enabled = True
                            Try
                                ' This is the only default branch that chooses the label by the
                                ' language setting rather than a fixed language.
                                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                                    lbl6mm.Text = "rain sum in 6 hours" & vbNewLine & "(mm)"
                                Else
                                    lbl6mm.Text = "مجموع بارندگی 6 ساعته" & vbNewLine & "(میلیمتر)"
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    Else
                        ' StationTime matched none of the four values. Today's rain row is loaded
                        ' once, and its columns are picked by the two period combos.
                        Try
                            DatabaseLayer.usp_GettblDaily_Rains(tblRain, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())
                        Catch ex As Exception

                        End Try

                        Try
                            ' comboPrecipitation_6 indexes 0 to 3 select consecutive six-hour
                            ' blocks: 00-06, 06-12, 12-18 and 18-24. Each block is the sum of two
                            ' three-hour columns. Each read has its own Try, so a missing row
                            ' leaves the previous text instead of reaching the "0" fallback.
                            If comboPrecipitation_6.SelectedIndex = 0 Then
                                Try
                                    txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2)
                                Catch ex As Exception
                                End Try
                            ElseIf comboPrecipitation_6.SelectedIndex = 1 Then
                                Try
                                    txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain912")), 2)
                                Catch ex As Exception
                                End Try
                            ElseIf comboPrecipitation_6.SelectedIndex = 2 Then
                                Try
                                    txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain1518")), 2)
                                Catch ex As Exception
                                End Try
                            ElseIf comboPrecipitation_6.SelectedIndex = 3 Then
                                Try
                                    txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain210")), 2)
                                Catch ex As Exception
                                End Try
                            End If
                        Catch ex As Exception
                            txtPrecipitation_6.Text = "0"
                        End Try

                        Try
                            ' comboPrecipitation_3 indexes 0 to 7 map one-to-one onto the eight
                            ' three-hour columns in time order. An index of -1 (nothing selected)
                            ' leaves the text unchanged.
                            If comboPrecipitation_3.SelectedIndex = 0 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2)
                                Catch ex As Exception
                                End Try

                            ElseIf comboPrecipitation_3.SelectedIndex = 1 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2)
                                Catch ex As Exception
                                End Try

                            ElseIf comboPrecipitation_3.SelectedIndex = 2 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain69")), 2)
                                Catch ex As Exception
                                End Try

                            ElseIf comboPrecipitation_3.SelectedIndex = 3 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain912")), 2)
                                Catch ex As Exception
                                End Try


                            ElseIf comboPrecipitation_3.SelectedIndex = 4 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1215")), 2)
                                Catch ex As Exception
                                End Try


                            ElseIf comboPrecipitation_3.SelectedIndex = 5 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1518")), 2)
                                Catch ex As Exception
                                End Try

                            ElseIf comboPrecipitation_3.SelectedIndex = 6 Then
                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1821")), 2)
                                Catch ex As Exception
                                End Try


                            ElseIf comboPrecipitation_3.SelectedIndex = 7 Then

                                Try
                                    txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain210")), 2)

                                Catch ex As Exception
                                End Try
                            End If
                        Catch ex As Exception
                            txtPrecipitation_3.Text = "0"

                        End Try

                        Try
                            DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, DateAndTime.Now.Month, stWmocode, DateAndTime.Now.Year())

                            ' Unlike the other 24-hour assignments, this one rounds sum24 to a
                            ' whole number, with halves going to even.
                            txtPrecipitation_24.Text = Math.Round(tblRain24.Rows(0)("sum24"))
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                        End Try

                    End If

                Catch ex As Exception

                End Try



            Else
                btnRefresh.Enabled = True
                Try
                    ' Manual mode: FillSynopText fills the form and any error it raises is
                    ' ignored.
                    FillSynopText()
                Catch ex As Exception
                End Try
            End If


            ' Runs for both modes, after the automatic or manual values are in place.
            Call _register_inputs()


            ' Settings are saved when the application exits. Reload rereads the stored values and
            ' drops any unsaved changes made in memory.
            My.Application.SaveMySettingsOnExit = True
            My.Settings.Reload()

            Dim lat As Double = stLattittude
            ' Val of a blank or non-numeric value is 0, so a missing Windunit selects the first
            ' pair of messages (_0084/_0085).
            If Val(GetRegKey("Software\Lordabex\AWS\Config", "Windunit")) < 2 Then
                lblIw.Text = GetMsgByCode_Lang("_0084", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                lblWSpeed.Text = GetMsgByCode_Lang("_0085", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            Else
                lblIw.Text = GetMsgByCode_Lang("_0086", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                lblWSpeed.Text = GetMsgByCode_Lang("_0087", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            End If
            ''
            _dialog.DefaultExt = "txt"
            ' The save dialog lists text files first, with all files as the second choice.
            _dialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"

            GroupBox3.Enabled = False
            Button5.Enabled = False
            ' Label74 shows today's date without the time.
            Label74.Text = Now.Date
            txtEvpInst.Text = "1"

            combo8CL.SelectedIndex = 0
            combo8CM.SelectedIndex = 0
            combo8CH.SelectedIndex = 0

            comboCL2.SelectedIndex = 0
            comboCL3.SelectedIndex = 0
            comboCL1.SelectedIndex = 0
            comboCH.SelectedIndex = 0
            comboCM.SelectedIndex = 0
            ''''''txtIR
            If comboTime.Text = "00" Or comboTime.Text = "06" Or comboTime.Text = "12" Or comboTime.Text = "18" Then
                txtIR.Text = "1"
            End If
            If comboTime.Text = "03" Or comboTime.Text = "09" Or comboTime.Text = "15" Or comboTime.Text = "21" Then
                txtIR.Text = "4"
            End If


            ' A cloud base of "/" or "9" disables all four cloud group boxes. Both SelectedItem
            ' and Text are checked so that a typed value also counts.
            If comboCloudBaseHeight.SelectedItem = "/" Or comboCloudBaseHeight.SelectedItem = "9" Or comboCloudBaseHeight.Text = "/" Or comboCloudBaseHeight.Text = "9" Then
                grboxCS.Enabled = False
                grboxCL.Enabled = False
                grboxCM.Enabled = False
                grboxCH.Enabled = False

            End If
            ' A cloud amount of "0" or "9" disables the same four boxes. Nothing in this handler
            ' enables them again.
            If comboCloudAmount.SelectedItem = "0" Or comboCloudAmount.SelectedItem = "9" _
            Or comboCloudAmount.Text = "0" Or comboCloudAmount.Text = "9" Then
                grboxCS.Enabled = False
                grboxCL.Enabled = False
                grboxCM.Enabled = False
                grboxCH.Enabled = False

            End If
        End If

        ' Called on both paths, including after Close, with Nothing for sender and arguments. The
        ' handler must therefore work without them.
        txtPressure3h_TextChanged(Nothing, Nothing)

        dtLast = Now
        Try
            ' Shows the load duration in whole seconds, measured from dtFirst to dtLast.
            lblDT.Text = DateDiff(DateInterval.Second, dtFirst, dtLast)
        Catch ex As Exception

        End Try

        ' loop_01 and loop_02 are written to the log after each load.
        WriteLog("loop_01= " & loop_01)
        WriteLog("loop_02= " & loop_02)

    End Sub

End Class
