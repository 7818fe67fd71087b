' A form that builds, checks and stores a max/min weather report for the station in stWmocode.
' Load and Refresh pick a query set by the current hour and fill the entry boxes. btnSynop checks
' their limits and calls MinMax, which turns them into report text through clsMinMax. btnSendSyn
' asks for confirmation, renumbers the header, saves or updates the report row through
' DatabaseLayer, may start mduMain's send timer, and then runs Insert_Sensor_For_Sonati to write
' daily values. The COR check box and combo add or remove a correction suffix on the second text
' line, and the same combo index picks the id suffix used when saving.
Option Compare Text
Option Explicit On
Imports System.Xml.XPath
Imports System.Xml.Serialization

Public Class frmMaxMin
    Dim datetime4maxval As String = ""
    Dim datetime4maxvalDT As DateTime

    ''' <summary>
    ''' Copies the time, station and the six entry boxes into a fresh clsMinMax and shows the text
    ''' returned by Generate_MinMax. It is only called from btnSynop_Click, after all limit checks
    ''' have passed.
    ''' </summary>
    Public Sub MinMax()
        Dim objMinMax As New clsMinMax
        Try
            objMinMax.DAY = Now.Day

            ' At hours 4 and 11 the report is labelled with the following hour, so a run at 04:30
            ' sets Hour to "5" and one at 11:10 sets it to "12". At any other hour the current
            ' hour is used as is.
            If (Now.Hour = 4 Or Now.Hour = 11) Then
                objMinMax.Hour = CStr(Now.Hour + 1)
            Else
                objMinMax.Hour = CStr(Now.Hour)
            End If


            objMinMax.StationCode = stWmocode
            objMinMax.ServerICAOCode = GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")
        Catch ex As Exception
        End Try

        ' Each box is assigned in its own Try. A value the property rejects leaves that field at
        ' its default, and the remaining fields are still filled.
        Try
            objMinMax.TempMax12 = txttempmax.Text
        Catch ex As Exception
        End Try

        Try
            objMinMax.TempMin12 = txttempmin.Text
        Catch ex As Exception

        End Try

        Try
            objMinMax.HumidityMax24 = txthummax.Text
        Catch ex As Exception

        End Try

        Try
            objMinMax.HumidityMin24 = txthummin.Text
        Catch ex As Exception

        End Try

        Try
            objMinMax.maxwd24 = txtwdmax.Text
        Catch ex As Exception

        End Try

        Try
            objMinMax.maxws24 = txtwsmax.Text
        Catch ex As Exception

        End Try


        ' The generated text replaces the whole box. The caret is then moved to the end so the
        ' last line is scrolled into view.
        txtminmax.Text = objMinMax.Generate_MinMax
        txtminmax.Select(txtminmax.TextLength, 0)
        txtminmax.ScrollToCaret()


    End Sub


    ''' <summary>
    ''' Runs five range checks and shows one message for each check that fails. The report is
    ''' generated only when every flag is still True. Accepted ranges: temperature -40 to 55,
    ''' humidity 0 to 100, wind speed 0 to 60 and direction 0 to 360, with each minimum not above
    ''' its maximum.
    ''' </summary>
    Private Sub btnSynop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynop.Click
        Try
            Dim flagtempmax As Boolean = True
            Dim flagtempmin As Boolean = True
            Dim flaghummax As Boolean = True
            Dim flaghummin As Boolean = True
            Dim flagwind As Boolean = True

            'limit checker
            Try


                ' Each box's text is converted to a number for these comparisons. An empty or
                ' non-numeric box throws here, and the inner Catch skips the checks that follow
                ' while leaving their flags True.
                If (txttempmax.Text <= 55 And txttempmin.Text >= -40 And txttempmin.Text <= 55 And txttempmax.Text >= -40) Then
                    flagtempmax = True
                Else
                    MsgBox(GetMsgByCode_Lang("_0161", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    flagtempmax = False
                End If
                ' For example, a min of 18.5 and a max of 12 fails this check even though both
                ' values are inside -40..55.
                If (CDbl(txttempmin.Text) <= CDbl(txttempmax.Text)) Then
                    flagtempmin = True
                Else
                    MsgBox(GetMsgByCode_Lang("_0162", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    flagtempmin = False

                End If
                If (txthummax.Text <= 100 And txthummin.Text >= 0 And txthummin.Text <= 100 And txthummax.Text >= 0) Then
                    flaghummax = True
                Else
                    MsgBox(GetMsgByCode_Lang("_0163", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    flaghummax = False

                End If
                If (CDbl(txthummin.Text) <= CDbl(txthummax.Text)) Then
                    flaghummin = True
                Else
                    MsgBox(GetMsgByCode_Lang("_0164", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    flaghummin = False

                End If
                ' Speed (txtwsmax) is capped at 60 and direction (txtwdmax) at 360. The lower
                ' bound for both is 0.
                If (txtwsmax.Text <= 60 And txtwdmax.Text >= 0 And txtwdmax.Text <= 360 And txtwsmax.Text >= 0) Then
                    flagwind = True
                Else
                    MsgBox(GetMsgByCode_Lang("_0165", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    flagwind = False

                End If


            Catch ex As Exception

            End Try

            ' A flag becomes False only when its check ran and failed. A check that was skipped
            ' because of an exception still counts as passed.
            If (flagtempmax = True And flagtempmin = True And flaghummax = True And flaghummin = True And flagwind = True) Then
                MinMax()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the text in txtminmax as a MINMAX report once the user confirms. The save path depends
    ''' on chbxSending: checked inserts with ext and may start the send timer, unchecked inserts
    ''' with suffix "00" only. Errors from the station lookup or the save are logged, shown, and end
    ''' the handler before the daily update runs.
    ''' </summary>
    Private Sub btnSendSyn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSyn.Click
        Dim res As Long = 0
        res = MsgBox(GetMsgByCode_Lang("_0575", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        ' Answering No does nothing. Any other answer goes on to save.
        If (res = vbNo) Then
        Else

            If (txtminmax.Text <> "") Then
                Dim Lines() = Split(txtminmax.Text, Constants.vbNewLine)
                Dim ZCZCNumber As String = GetZCZCNumber()
                ' The first line is swapped for "ZCZC " plus a fresh number only when it already
                ' contains ZCZC. Replace acts on the whole text, so any other line identical to
                ' the first line changes as well.
                If (Lines(0).Contains("ZCZC")) Then
                    Dim ZCZC As String = "ZCZC" + " " + ZCZCNumber
                    txtminmax.Text = txtminmax.Text.Replace(Lines(0), ZCZC)
                End If
            End If

            Dim user As String
            ' An empty Username registry value is stored as a single space.
            If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
                user = " "
            Else
                user = GetRegKey("Software\Lordabex\AWS\Config", "Username")
            End If

            Dim minDT As Integer
            Dim ext As String
            Try

                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                ' Rows(0) throws when no station matches the WMO code. The catch then reports the
                ' error and skips both saving and the daily record update below.
                Dim SationID As Integer = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString
                ' Combo index 1, 2 and 3 give "02", "03" and "04", matching the CCA, CCB and CCC
                ' suffixes added by comboCOR_SelectedIndexChanged. Index 0, or an error reading
                ' the index, gives "01".
                Try
                    If comboCOR.SelectedIndex = 1 Then
                        ext = "02"
                    ElseIf comboCOR.SelectedIndex = 2 Then
                        ext = "03"
                    ElseIf comboCOR.SelectedIndex = 3 Then
                        ext = "04"
                    Else
                        ext = "01"
                    End If
                Catch ex As Exception
                    WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                    ext = "01"
                End Try

                ' From minute 46 on, the report is stamped with the next hour, so 04:50 gives hour
                ' 05, and the date comes from that same time. At minute 45 or earlier the current
                ' hour is kept.
                Dim minDay As Date = Now
                If minDay.Minute > 45 Then
                    minDay = minDay.AddHours(+1)
                End If
                minDT = minDay.Hour
                ' The key is stWmocode, then "07", then eight date digits, the two-digit hour and
                ' ext. Hour 5 with ext "02" therefore ends in "0502". The same key is passed to
                ' ISReportAuto and tblReports_Update below.
                idminmax = stWmocode & "07" & Format(minDay, "yyyyMMdd" & Format(minDT, "00") & ext)

                If chbxSending.Checked Then
                    ' The insert's return value picks the branch. 2 only shows a message, and only
                    ' when the text is blank. 3 tries an update of the existing key. Any other
                    ' value is treated as a stored report: the creation time is recorded and the
                    ' send timer starts.
                    Dim min As Integer = DatabaseLayer.tblReports_Insert(stWmocode, Format(minDay, "yyyyMMdd" & Format(minDT, "00") & ext), "MINMAX", SationID, txtminmax.Text, Date.Now, True, False, user, False, "NO Error")
                    If (min = 2) Then
                        If Trim(txtminmax.Text) = "" Then
                            MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        End If

                    ElseIf (min = 3) Then

                        ' The existing row is overwritten only when ISReportAuto returns True for
                        ' this key. Otherwise message _0017 is shown and nothing is saved.
                        If (DatabaseLayer.ISReportAuto(idminmax)) Then
                            DatabaseLayer.tblReports_Update(idminmax, "MINMAX", SationID, txtminmax.Text, Date.Now, True, False, user, False, "NO Error")
                            MsgBox(GetMsgByCode_Lang("_0025", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            ' The stored time is the date plus the two-digit hour, without ext.
                            ' For hour 5 it ends in "05".
                            SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMINMAX", Format(minDay, "yyyyMMdd" & Format(minDT, "00")))
                            ' Restarts mduMain's send timer at a 5000 ms interval and resets its
                            ' counter. frmMaxMin_FormClosed disables this timer again when the
                            ' form closes.
                            mduMain.tmrSendMinMax.Interval = 5000
                            mduMain.tmrSendMinMax.Enabled = True
                            mduMain.tmrSendMinMaxCounter = 0
                            lblstatus.ForeColor = Color.Orange
                            lblstatus.Text = GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                        Else
                            MsgBox(GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

                        End If

                    Else
                        MsgBox(GetMsgByCode_Lang("_0032", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMINMAX", Format(minDay, "yyyyMMdd" & Format(minDT, "00")))
                        mduMain.tmrSendMinMax.Interval = 5000
                        mduMain.tmrSendMinMax.Enabled = True
                        mduMain.tmrSendMinMaxCounter = 0
                        lblstatus.ForeColor = Color.Orange
                        lblstatus.Text = GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))


                    End If
                Else
                    ' Unlike the checked branch, this key always ends in "00" whatever the COR
                    ' choice. The flag after the timestamp is False instead of True, and the send
                    ' timer is never started.
                    Dim idUnsent As String = stWmocode & "07" & Format(minDay, "yyyyMMdd" & Format(minDT, "00") & "00")
                    Dim scli As Integer = DatabaseLayer.tblReports_Insert(stWmocode, Format(minDay, "yyyyMMdd" & Format(minDT, "00") & "00"), "MINMAX", SationID, txtminmax.Text, Date.Now, False, False, user, False, "NO Error")
                    If (scli = 2) Then
                        If Trim(txtminmax.Text) = "" Then
                            MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        End If

                    ElseIf (scli = 3) Then

                        If (DatabaseLayer.ISReportAuto(idUnsent)) Then
                            DatabaseLayer.tblReports_Update(idUnsent, "MINMAX", SationID, txtminmax.Text, Date.Now, False, False, user, False, "NO Error")
                            MsgBox(GetMsgByCode_Lang("_0025", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMINMAX", Format(minDay, "yyyyMMdd" & Format(minDT, "00")))

                        Else
                            MsgBox(GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

                        End If

                    Else
                        MsgBox(GetMsgByCode_Lang("_0032", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMINMAX", Format(minDay, "yyyyMMdd" & Format(minDT, "00")))

                    End If

                End If



            Catch ex As Exception
                WriteLog("btnSendSyn_Click " & ex.Message)
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Try
                ' This runs after a confirmed save attempt that raised no error.
                Insert_Sensor_For_Sonati()
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Writes the entered values into the daily record, but only when the rbSonati registry value
    ''' compares equal to True. Humidity is written at any hour. The temperature maximum is written
    ''' at hours 11–12 and 4–5. The temperature minimum and the wind values are written only at
    ''' hours 4–5.
    ''' </summary>
    Public Sub Insert_Sensor_For_Sonati()
        Dim Tmax As String
        Dim Tmin As String


        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then

            Dim tblDayDataFix As New DataTable
            Dim tblDay As New DataTable

            Try
                ' Reads the stored daily minimum and maximum, rounded to two decimals. A failed
                ' query or an empty table leaves both strings empty, and every temperature update
                ' below is then skipped.
                DatabaseLayer.usp_tblDaily_selectall(tblDayDataFix, stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"))
                Tmin = Math.Round(tblDayDataFix.Rows(0)("AirTemperatureMin"), 2)
                Tmax = Math.Round(tblDayDataFix.Rows(0)("AirTemperatureMax"), 2)
            Catch ex As Exception
                Tmin = ""
                Tmax = ""
            End Try

            ' Humidity max and min are written unconditionally whenever their boxes are not empty.
            ' Each write has its own Try, so one failure does not stop the other.
            If txthummax.Text <> "" Then
                Try

                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "HumidityMax", txthummax.Text)
                Catch ex As Exception

                End Try
            End If

            If txthummin.Text <> "" Then
                Try
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "HumidityMin", txthummin.Text)
                Catch ex As Exception

                End Try
            End If

            ' At hours 11 and 12 only the maximum can change, and only upward. With a recorded
            ' 31.2, an entry of 32 is written, while 30 or 31.2 leaves the record as is.
            If Now.Hour = 12 Or Now.Hour = 11 Then
                If (txttempmax.Text <> "") Then
                    If (Tmax <> "") Then
                        'current tmax is < or = than recorded tmax

                        Try
                            If CDbl(Tmax) >= CDbl(txttempmax.Text) Then
                            Else
                                Try
                                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "AirTemperatureMax", txttempmax.Text)
                                Catch ex As Exception

                                End Try
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If

            ' At hours 4 and 5 the maximum is raised by the same rule as at midday. This
            ' comparison has no Try of its own, so a non-numeric entry ends the method here. The
            ' caller's Catch absorbs the error, and the min and wind updates are then skipped.
            If Now.Hour = 5 Or Now.Hour = 4 Then
                If (txttempmax.Text <> "") Then
                    If (Tmax <> "") Then
                        'current tmax is < or = than recorded tmax

                        If CDbl(Tmax) >= CDbl(txttempmax.Text) Then
                        Else
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "AirTemperatureMax", txttempmax.Text)
                            Catch ex As Exception

                            End Try

                        End If

                    End If
                End If
                ' The minimum is only lowered. With a recorded 8.4, an entry of 7.9 is written,
                ' while 8.4 or higher is left alone.
                If (txttempmin.Text <> "") Then

                    If (Tmin <> "") Then
                        'current tmin is > or = than recorded tmin

                        If CDbl(Tmin) <= CDbl(txttempmin.Text) Then
                        Else
                            Try
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "AirTemperatureMin", txttempmin.Text)
                            Catch ex As Exception

                            End Try
                        End If

                    End If
                End If
                ' Wind speed and direction maxima are written as entered, with no comparison
                ' against stored values.
                If txtwsmax.Text <> "" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "WSMax", txtwsmax.Text)
                    Catch ex As Exception

                    End Try
                End If

                If txtwdmax.Text <> "" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, DateTime.Now, "WDMax", txtwdmax.Text)
                    Catch ex As Exception

                    End Try
                End If

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Stops the send timer that btnSendSyn_Click may have started.
    ''' </summary>
    Private Sub frmMaxMin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        mduMain.tmrSendMinMax.Enabled = False
    End Sub
    ''' <summary>
    ''' Sets the UI language, then fills the entry boxes according to the current hour. Hours 4–6
    ''' get 24-hour temperature, humidity and previous-day wind. Hours 11–13 get either the daily
    ''' minimum or 12-hour temperatures. Any other hour leaves the boxes empty.
    ''' </summary>
    Private Sub frmMaxMin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Any value other than English, including an empty or unreadable one, gives the Farsi
            ' texts.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception
        End Try

        ' Each source below has its own Try. A failing query leaves only its own boxes unfilled.
        If Now.Hour = 4 Or Now.Hour = 5 Or Now.Hour = 6 Then

            Try
                DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Date.Now.AddHours(-24), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                For i As Integer = 0 To tblFRC.Rows.Count - 1
                    ' Rows are scanned to the end, so if several rows match, the last one's values
                    ' stay. Under Option Compare Text this name match ignores case.
                    If tblFRC.Rows(i).Item("SensorTypeName") = "Temperature" Then
                        txttempmax.Text = Math.Round(tblFRC.Rows(i).Item("maxval"), 1)
                        txttempmin.Text = Math.Round(tblFRC.Rows(i).Item("minval"), 1)
                    End If
                Next
            Catch ex As Exception
            End Try

            Try

                DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Date.Now.AddHours(-24), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))

                For i As Integer = 0 To tblFRC.Rows.Count - 1
                    If tblFRC.Rows(i).Item("SensorTypeName") = "Humidity" Then
                        ' Unlike temperature, humidity values are shown without rounding.
                        txthummax.Text = tblFRC.Rows(i).Item("maxval")
                        txthummin.Text = tblFRC.Rows(i).Item("minval")
                    End If
                Next
            Catch ex As Exception

            End Try

            Dim sfrcWS As Double
            Dim sfrcWD As Double
            Dim tblygr As New DataTable
            Try
                ' Both wind queries cover the previous calendar day. A missing row leaves its
                ' speed or direction at 0, and each row read is logged.
                DatabaseLayer.tblFRC_WindSpeedMax(tblygr, stWmocode, Format(Date.Now.AddDays(-1).Date, "yyyy/MM/dd"))

                For j As Integer = 0 To tblygr.Rows.Count - 1

                    If tblygr.Rows(j).Item("SensorAliasName") = "Wind Speed" Then
                        sfrcWS = tblygr.Rows(j).Item("Value")
                    ElseIf tblygr.Rows(j).Item("SensorAliasName") = "Wind Direction" Then
                        sfrcWD = tblygr.Rows(j).Item("Value")
                    End If
                    WriteLog("wsfrc minmax" & sfrcWS & "wdfrc minmax" & sfrcWD)
                Next


            Catch ex As Exception
                WriteLog("tblwindFrc" & ex.Message)

            End Try


            Dim ssampWS As Double
            Dim ssampWD As Double
            Dim tblygr2 As New DataTable
            Try
                DatabaseLayer.tblSampling_WindSpeedMax(tblygr2, stWmocode, Format(Date.Now.AddDays(-1).Date, "yyyy/MM/dd"))

                For j As Integer = 0 To tblygr2.Rows.Count - 1

                    If tblygr2.Rows(j).Item("SensorAliasName") = "Wind Speed" Then
                        ssampWS = tblygr2.Rows(j).Item("Value")
                    ElseIf tblygr2.Rows(j).Item("SensorAliasName") = "Wind Direction" Then
                        ssampWD = tblygr2.Rows(j).Item("Value")
                    End If
                    WriteLog("wssampling minmax" & ssampWS & "wdsampling minmax" & ssampWD)
                Next


            Catch ex As Exception
                WriteLog("tblwindsampling" & ex.Message)

            End Try

            ' The source with the higher speed supplies both speed and direction, and ties go to
            ' the first source. Speed is rounded to a whole number and direction to the nearest
            ' ten. For example, 7.6 and 234 give "8" and "230". Math.Round rounds halves to even,
            ' so 235 gives 240 while 225 gives 220.
            Try
                If sfrcWS >= ssampWS Then
                    txtwsmax.Text = Math.Round(sfrcWS)
                    txtwdmax.Text = (Math.Round(sfrcWD / 10)) * 10
                Else
                    txtwsmax.Text = Math.Round(ssampWS)
                    txtwdmax.Text = (Math.Round(ssampWD / 10)) * 10
                End If
            Catch ex As Exception
                WriteLog("wsfrc >= wssampling" & ex.Message)
            End Try

            Try
                'Checking if winddirection max is zero and if wind speed max is zero too, therefore the max wind direction set to zero
                If txtwsmax.Text = "0" Then
                    txtwdmax.Text = "0"
                End If
            Catch ex As Exception

            End Try

            ' A calm direction with a nonzero speed is written as 360. For example, a direction of
            ' 3 rounds to "0" and then becomes "360" whenever the speed is not "0".
            Try
                If txtwsmax.Text <> "0" And txtwdmax.Text = "0" Then
                    txtwdmax.Text = "360"
                End If
            Catch ex As Exception

            End Try

        ElseIf Now.Hour = 11 Or Now.Hour = 12 Or Now.Hour = 13 Then

            ' In the rbSonati mode the temperature maximum box is left untouched at these hours.
            If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then

                Dim tblDayDataFix As New DataTable
                Try
                    DatabaseLayer.usp_tblDaily_selectall(tblDayDataFix, stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"))
                    ' Only the minimum is filled here, rounded to two decimals. A failed query or
                    ' an empty table leaves the field empty.
                    txttempmin.Text = Math.Round(tblDayDataFix.Rows(0)("AirTemperatureMin"), 2)
                Catch ex As Exception
                    WriteLog("tblDaily minmax" & ex.Message)
                End Try

            Else
                Try
                    ' Without rbSonati the window is the last 12 hours. Both temperature boxes are
                    ' filled, rounded to one decimal.
                    DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Date.Now.AddHours(-12), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                    For i As Integer = 0 To tblFRC.Rows.Count - 1
                        If tblFRC.Rows(i).Item("SensorTypeName") = "Temperature" Then
                            txttempmax.Text = Math.Round(tblFRC.Rows(i).Item("maxval"), 1)
                            txttempmin.Text = Math.Round(tblFRC.Rows(i).Item("minval"), 1)


                        End If
                    Next
                Catch ex As Exception

                End Try

            End If


        Else


        End If
        Me.lblupdateDateTime.Text = DateTime.Now.ToString()
    End Sub

    ''' <summary>
    ''' Asc(0) and Asc(9) are the codes of the characters "0" and "9", so this admits digits,
    ''' backspace, "." and "-". Every other key reaches the Else branch, which overwrites the
    ''' character before the box receives it.
    ''' </summary>
    Private Sub txttempmax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttempmin.KeyPress, txttempmax.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) Or e.KeyChar = vbBack Or e.KeyChar = "." Or e.KeyChar = "-") Then
        Else
            e.KeyChar = ""
        End If

    End Sub

    ''' <summary>
    ''' Humidity boxes admit only digits and backspace, so no decimal point or sign can be typed.
    ''' </summary>
    Private Sub txthummin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txthummin.KeyPress, txthummax.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) Or e.KeyChar = vbBack) Then
        Else
            e.KeyChar = ""
        End If

    End Sub

    Private Sub txtwdmax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwdmax.KeyPress, txtwsmax.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) Or e.KeyChar = vbBack) Then
        Else
            e.KeyChar = ""
        End If

    End Sub

    ''' <summary>
    ''' Repeats Load's hour-based filling and stamps the update time. Unlike Load, it skips the
    ''' zero/360 direction fixes after the wind values. At hours 11–13 it always uses the 12-hour
    ''' temperature query, whatever rbSonati says.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        lblstatus.Text = "..."
        Dim status4 As Boolean = False

        If Now.Hour = 4 Or Now.Hour = 5 Then
            status4 = True
        End If
        If status4 = True Or Now.Hour = 6 Then

            Try
                DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Date.Now.AddHours(-24), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                For i As Integer = 0 To tblFRC.Rows.Count - 1
                    If tblFRC.Rows(i).Item("SensorTypeName") = "Temperature" Then
                        txttempmax.Text = Math.Round(tblFRC.Rows(i).Item("maxval"), 1)
                        txttempmin.Text = Math.Round(tblFRC.Rows(i).Item("minval"), 1)
                    End If
                Next
            Catch ex As Exception
            End Try
            Try
                DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Date.Now.AddHours(-24), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))

                For i As Integer = 0 To tblFRC.Rows.Count - 1
                    If tblFRC.Rows(i).Item("SensorTypeName") = "Humidity" Then
                        txthummax.Text = tblFRC.Rows(i).Item("maxval")
                        txthummin.Text = tblFRC.Rows(i).Item("minval")
                    End If
                Next
            Catch ex As Exception

            End Try


            Dim sfrcWS As Double
            Dim sfrcWD As Double
            Dim tblygr As New DataTable
            Try
                DatabaseLayer.tblFRC_WindSpeedMax(tblygr, stWmocode, Format(Date.Now.AddDays(-1).Date, "yyyy/MM/dd"))

                For j As Integer = 0 To tblygr.Rows.Count - 1

                    If tblygr.Rows(j).Item("SensorAliasName") = "Wind Speed" Then
                        sfrcWS = tblygr.Rows(j).Item("Value")
                    ElseIf tblygr.Rows(j).Item("SensorAliasName") = "Wind Direction" Then
                        sfrcWD = tblygr.Rows(j).Item("Value")
                    End If
                    WriteLog("wsfrc minmax" & sfrcWS & "wdfrc minmax" & sfrcWD)
                Next


            Catch ex As Exception
                WriteLog("tblwindFrc" & ex.Message)

            End Try


            Dim ssampWS As Double
            Dim ssampWD As Double
            Dim tblygr2 As New DataTable
            Try
                DatabaseLayer.tblSampling_WindSpeedMax(tblygr2, stWmocode, Format(Date.Now.AddDays(-1).Date, "yyyy/MM/dd"))

                For j As Integer = 0 To tblygr2.Rows.Count - 1

                    If tblygr2.Rows(j).Item("SensorAliasName") = "Wind Speed" Then
                        ssampWS = tblygr2.Rows(j).Item("Value")
                    ElseIf tblygr2.Rows(j).Item("SensorAliasName") = "Wind Direction" Then
                        ssampWD = tblygr2.Rows(j).Item("Value")
                    End If
                    WriteLog("wssampling minmax" & ssampWS & "wdsampling minmax" & ssampWD)
                Next


            Catch ex As Exception
                WriteLog("tblwindsampling" & ex.Message)

            End Try

            Try
                If sfrcWS >= ssampWS Then
                    txtwsmax.Text = Math.Round(sfrcWS)
                    txtwdmax.Text = (Math.Round(sfrcWD / 10)) * 10
                Else
                    txtwsmax.Text = Math.Round(ssampWS)
                    txtwdmax.Text = (Math.Round(ssampWD / 10)) * 10
                End If
            Catch ex As Exception
                WriteLog("wsfrc >= wssampling" & ex.Message)
            End Try

        Else

            If Now.Hour = 11 Or Now.Hour = 12 Or Now.Hour = 13 Then
                Try
                    DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Date.Now.AddHours(-12), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                    For i As Integer = 0 To tblFRC.Rows.Count - 1
                        If tblFRC.Rows(i).Item("SensorTypeName") = "Temperature" Then
                            txttempmax.Text = Math.Round(tblFRC.Rows(i).Item("maxval"), 1)
                            txttempmin.Text = Math.Round(tblFRC.Rows(i).Item("minval"), 1)
                        End If

                    Next
                Catch ex As Exception

                End Try

            End If


        End If
        Me.lblupdateDateTime.Text = DateTime.Now.ToString()


    End Sub

    ''' <summary>
    ''' Checking selects CCA (index 1) and unchecking goes back to index 0. Either change can raise
    ''' comboCOR_SelectedIndexChanged, which edits the report text.
    ''' </summary>
    Private Sub chkCOR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCOR.CheckedChanged
        If chkCOR.Checked = True Then
            comboCOR.SelectedIndex = 1
        Else
            comboCOR.SelectedIndex = 0
        End If

        comboCOR.Enabled = chkCOR.Checked
    End Sub

    ''' <summary>
    ''' Keeps at most one correction suffix on the second line of the generated text. The suffix
    ''' follows the combo while the check box is set, and is stripped when it is cleared.
    ''' </summary>
    Private Sub comboCOR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboCOR.SelectedIndexChanged
        Dim COR As String

        Try
            If chkCOR.Checked = True Then
                If txtminmax.Text <> "" Then

                    ' Choose is 1-based, so index 1, 2 and 3 give " CCA", " CCB" and " CCC". Index
                    ' 0 matches no choice, so no suffix is appended.
                    COR = IIf(chkCOR.Checked, Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "")
                    Dim Lines() = Split(txtminmax.Text, Constants.vbNewLine)


                    If Lines(1).Contains(" CCA") Then
                        Lines(1) = (Replace(Lines(1), " CCA", ""))
                    ElseIf Lines(1).Contains(" CCB") Then
                        Lines(1) = (Replace(Lines(1), " CCB", ""))
                    ElseIf Lines(1).Contains(" CCC") Then
                        Lines(1) = (Replace(Lines(1), " CCC", ""))

                    End If
                    Lines(1) = Mid(Lines(1), 1, Lines(1).Length) + COR


                    ' The text is rebuilt from its first four lines, dropping any further lines.
                    ' With fewer than four lines the indexing throws, the Catch swallows it, and
                    ' the text stays unchanged.
                    txtminmax.Text = Lines(0) + vbNewLine + Lines(1) + vbNewLine + Lines(2) _
                        + vbNewLine + Lines(3)


                End If


            Else
                ' Resetting to index 0 raises this handler again, which takes this same branch.
                ' Each run removes every occurrence of only the first suffix found in the whole
                ' text.
                comboCOR.SelectedIndex = 0
                If txtminmax.Text.Contains(" CCA") Then
                    txtminmax.Text = (Replace(txtminmax.Text, " CCA", ""))
                ElseIf txtminmax.Text.Contains(" CCB") Then
                    txtminmax.Text = (Replace(txtminmax.Text, " CCB", ""))
                ElseIf txtminmax.Text.Contains(" CCC") Then
                    txtminmax.Text = (Replace(txtminmax.Text, " CCC", ""))

                End If

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any failing resource assignment skips those after it, so later controls keep their previous
    ''' text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmMaxMinEng.text
            btnRefresh.Text = My.Resources.RsrcfrmMaxMinEng.btnRefresh
            btnSendSyn.Text = My.Resources.RsrcfrmMaxMinEng.btnSendSyn
            btnSynop.Text = My.Resources.RsrcfrmMaxMinEng.btnSynop
            chbxSending.Text = My.Resources.RsrcfrmMaxMinEng.chbxSending
            chkCOR.Text = My.Resources.RsrcfrmMaxMinEng.chkCOR
            Label13.Text = My.Resources.RsrcfrmMaxMinEng.Label13
            Label133.Text = My.Resources.RsrcfrmMaxMinEng.Label133
            Label2.Text = My.Resources.RsrcfrmMaxMinEng.Label2
            Label3.Text = My.Resources.RsrcfrmMaxMinEng.Label3
            Label4.Text = My.Resources.RsrcfrmMaxMinEng.Label4
            Label5.Text = My.Resources.RsrcfrmMaxMinEng.Label5
            Label8.Text = My.Resources.RsrcfrmMaxMinEng.Label8
            Label9.Text = My.Resources.RsrcfrmMaxMinEng.Label9
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same controls and failure behaviour as setToEnglish, using the Farsi resources.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmMaxMinFarsi.text
            btnRefresh.Text = My.Resources.RsrcfrmMaxMinFarsi.btnRefresh
            btnSendSyn.Text = My.Resources.RsrcfrmMaxMinFarsi.btnSendSyn
            btnSynop.Text = My.Resources.RsrcfrmMaxMinFarsi.btnSynop
            chbxSending.Text = My.Resources.RsrcfrmMaxMinFarsi.chbxSending
            chkCOR.Text = My.Resources.RsrcfrmMaxMinFarsi.chkCOR
            Label13.Text = My.Resources.RsrcfrmMaxMinFarsi.Label13
            Label133.Text = My.Resources.RsrcfrmMaxMinFarsi.Label133
            Label2.Text = My.Resources.RsrcfrmMaxMinFarsi.Label2
            Label3.Text = My.Resources.RsrcfrmMaxMinFarsi.Label3
            Label4.Text = My.Resources.RsrcfrmMaxMinFarsi.Label4
            Label5.Text = My.Resources.RsrcfrmMaxMinFarsi.Label5
            Label8.Text = My.Resources.RsrcfrmMaxMinFarsi.Label8
            Label9.Text = My.Resources.RsrcfrmMaxMinFarsi.Label9
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lblstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblstatus.Click

    End Sub
End Class
