' Checks a METAR or SPECI entry form and turns it into a text bulletin, with focus-leave checks
' for wind, wind direction and visibility, and helpers to clear the form. Clicking the report
' button runs phenomenon checks in order and stops at the first failure. It then builds fresh
' mymetar and _bufrMetar objects and wraps the output of mymetar.GenerateReport in a ZCZC/NNNN
' envelope whose heading comes from registry settings. With Option Compare Text, "=" string
' comparisons in this file ignore case, while the String.Contains calls still match case exactly.
Option Compare Text
#Region "IMPORTs"
Imports System.IO.Ports
#End Region
Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        ' The button stays disabled while the report is built, and every exit path below turns it
        ' back on.
        MetarFrmptr.btnReport.Enabled = False
        If _chk_validity() = False Then
            MetarFrmptr.btnReport.Enabled = True
            Exit Sub
        End If
        Try
            ' These bare descriptors or intensities are rejected on their own; a combined code
            ' such as "+BLSN" goes on to the next checks.
            If Trim(txtPhenomena.Text) = Trim("MI") Or Trim(txtPhenomena.Text) = Trim("BL") Or Trim(txtPhenomena.Text) = Trim("DR") Or Trim(txtPhenomena.Text) = Trim("+BL") Or Trim(txtPhenomena.Text) = Trim("+DR") Or Trim(txtPhenomena.Text) = Trim("-BL") Or Trim(txtPhenomena.Text) = Trim("-DR") Then
                MsgBox(GetMsgByCode_Lang("_0064", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                MetarFrmptr.btnReport.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try
            If Trim(txtPhenomena.Text) = Trim("BC") Or Trim(txtPhenomena.Text) = Trim("PR") Then
                MsgBox(GetMsgByCode_Lang("_0065", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                MetarFrmptr.btnReport.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try

            ' Splitting on the descriptor leaves the text before it in element 0 and the text
            ' after it in element 1. For example, "+BLSN" gives "+" and "SN" and passes. "BLSN"
            ' gives an empty element 0, which fails with message _0108. If the text holds both BL
            ' and DR, only BL is checked.
            If Trim(txtPhenomena.Text).Contains("BL") = True Then
                Dim _bl = Split(Trim(txtPhenomena.Text), "BL")
                If _bl(0).Contains("+") Or _bl(0).Contains("-") Then
                Else
                    MsgBox(GetMsgByCode_Lang("_0108", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    MetarFrmptr.btnReport.Enabled = True
                    Exit Sub
                End If
                If _bl(1).Contains("SN") Or _bl(1).Contains("DU") Or _bl(1).Contains("SA") Then
                Else
                    MsgBox(GetMsgByCode_Lang("_0109", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    MetarFrmptr.btnReport.Enabled = True
                    Exit Sub
                End If
            ElseIf Trim(txtPhenomena.Text).Contains("DR") = True Then

                Dim _dr = Split(Trim(txtPhenomena.Text), "DR")
                If _dr(0).Contains("+") Or _dr(0).Contains("-") Then
                Else
                    MsgBox(GetMsgByCode_Lang("_0110", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    MetarFrmptr.btnReport.Enabled = True
                    Exit Sub
                End If
                If _dr(1).Contains("SN") Or _dr(1).Contains("DU") Or _dr(1).Contains("SA") Then
                Else
                    MsgBox(GetMsgByCode_Lang("_0111", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    MetarFrmptr.btnReport.Enabled = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        If My.Forms.frmMetarHazer._chk_result((txtPhenomena.Text)) = False Then
            MsgBox(GetMsgByCode_Lang("_0112", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            MetarFrmptr.btnReport.Enabled = True
            Exit Sub
        End If
        ' The time is read once so the day in the heading does not change partway through building
        ' the bulletin.
        Dim dt = Now
        ' Both report objects are fields and are replaced on each click, so no values carry over
        ' from an earlier report.
        mymetar = New cMETAR
        _bufrMetar = New MDL_BUFR_CODES.CLS_METAR_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        _assign_bufr_parameters_metar(_bufrMetar)
        Try
            ' This is only a warning and the report is still built. Text that cannot be compared
            ' as a number throws an exception, and the catch skips the warning.
            If txtWindSpeed_mps.Text > 15 Then
                MsgBox("از مقدار سرعت باد مطمین شوید")
            End If
        Catch ex As Exception

        End Try

        Try
            ' Precipitation-type phenomena with an empty first low-cloud amount produce only a
            ' warning, and generation continues.
            If txtPhenomena.Text.Contains("UP") Or txtPhenomena.Text.Contains("GS") Or txtPhenomena.Text.Contains("GR") Or txtPhenomena.Text.Contains("PL") Or txtPhenomena.Text.Contains("IC") _
                Or txtPhenomena.Text.Contains("SG") Or txtPhenomena.Text.Contains("SN") Or txtPhenomena.Text.Contains("RA") Or txtPhenomena.Text.Contains("DZ") Or txtPhenomena.Text.Contains("TS") Or txtPhenomena.Text.Contains("SH") Or _
                txtPhenomena.Text.Contains("FC") Then
                If txtLowCloudAmount1.Text = "" Then
                    MsgBox("با توجه به پدیده گروه ابر را تکمیل کنید")
                End If
            End If
        Catch ex As Exception

        End Try
        Dim _cc As String = Nothing
        ' If this fails, the error is shown and no bulletin is built.
        Try
            _cc = mymetar.GenerateReport(0)
        Catch ex As Exception
            MsgBox(ex.Message)
            MetarFrmptr.btnReport.Enabled = True
            Exit Sub
        End Try

        ' The heading is "SA" plus the two country parts, the ICAO code, the day, the hour from
        ' comboUTC and minutes "00", then an optional correction suffix. The body is the generated
        ' report followed by "=", and NNNN closes the bulletin.
        If radioMetar.Checked = True Then
            ' After 23:30 the day of the following date is used. The date rolls over months, so at
            ' 23:45 on the 31st the heading day is "01".
            If Now.Hour = 23 And Now.Minute > 30 Then
                txtResult.Text = "ZCZC" & vbCrLf & "SA" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(dt.AddDays(1).Day, "00") & comboUTC.Text & "00" & IIf((chkCOR.Checked = True), Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & _cc & "=" & vbCrLf & "NNNN"
            Else
                txtResult.Text = "ZCZC" & vbCrLf & "SA" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(dt.Day, "00") & comboUTC.Text & "00" & IIf((chkCOR.Checked = True), Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & _cc & "=" & vbCrLf & "NNNN"
            End If
        ElseIf radioSpeci.Checked = True Then
            ' A SPECI uses the current day, hour and minute instead of comboUTC. The first three
            ' space-separated words of the generated report are dropped and replaced with "SPECI",
            ' an optional "COR", the station ID and a DDHHMMZ time. For example, "a b c rest"
            ' becomes "SPECI <station> DDHHMMZ rest".
            txtResult.Text = "ZCZC" & vbCrLf & "SP" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(dt.Day, "00") & Format(Now.TimeOfDay.Hours, "00") & Format(Now.Minute, "00") & IIf(chkCOR.Checked = True, Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & "SPECI " & IIf(chkCOR.Checked = True, "COR ", "") & mymetar.StationID & " " & Format(Now.Day, "00") & Format(Now.TimeOfDay.Hours, "00") & Format(Now.Minute, "00") & "Z " & String.Join(" ", _cc.Split(New Char() {" "c}).Skip(3).ToArray()) & "=" & vbCrLf & "NNNN"
        Else
            ' Neither the METAR nor the SPECI option is selected here, so the heading minutes are
            ' "30" rather than "00".
            txtResult.Text = "ZCZC" & vbCrLf & "SA" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(dt.Day, "00") & comboUTC.Text & "30" & IIf((chkCOR.Checked = True), Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & _cc & "=" & vbCrLf & "NNNN" 'نیم‌ ساعت
        End If
        ' Moving the caret to the end and scrolling keeps the last line of the bulletin in view.
        txtResult.Select(txtResult.TextLength, 0)
        txtResult.ScrollToCaret()
        MetarFrmptr.btnReport.Enabled = True
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MetarDT.ValueChanged
        If radioMetarHalf.Checked = True Then
            ' The hour is the fractional hour rounded to a whole number by MyMath.round, and Mod
            ' 24 turns a result of 24 into "00". In this mode minutes are divided by 90 instead of
            ' 60, so 10:45 gives 10.5 here but 10.75 in the other branch.
            comboUTC.Text = Format(CInt(MyMath.round(MetarDT.Value.TimeOfDay.Hours + MetarDT.Value.Minute / 90, 0, CType(2, MidpointRounding))) Mod 24, "00")
        Else
            comboUTC.Text = Format(CInt(MyMath.round(MetarDT.Value.TimeOfDay.Hours + MetarDT.Value.Minute / 60, 0, CType(2, MidpointRounding))) Mod 24, "00")
        End If
        Try
            ' Focus moves on past the hour box after it has been set.
            Me.SelectNextControl(comboUTC, True, False, False, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtGustWindSpeed_mps_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGustWindSpeed_mps.Leave, txtWindSpeed_mps.Leave
        If txtGustWindSpeed_mps.Text.Trim <> "" Then
            ' Both speeds are converted from m/s to knots. The gust must be at least 10 kt above
            ' the mean wind. For example, a 5 m/s mean is 9.7 kt, so a 9 m/s gust of 17.5 kt falls
            ' below 19.7 kt, is rejected and cleared.
            Dim _wind_speed_kt As Single = Val(txtWindSpeed_mps.Text) * 1.9438444924406
            Dim _gust_wind_speed_kt As Single = Val(txtGustWindSpeed_mps.Text) * 1.9438444924406
            If _gust_wind_speed_kt < _wind_speed_kt + 10 Then
                MsgBox(GetMsgByCode_Lang("_0113", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                txtGustWindSpeed_mps.Text = ""
                txtGustWindSpeed_mps.Focus()
            End If
        End If
    End Sub

    Private Sub txtdndndn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdxdxdx.Leave, txtdndndn.Leave
        ' The check runs only once focus has left both direction boxes, so moving between them
        ' does not trigger it.
        If txtdndndn.Focused = False AndAlso txtdxdxdx.Focused = False Then
            If txtdndndn.TextLength > 0 AndAlso txtdxdxdx.TextLength > 0 Then
                Dim _dn As Integer = Val(txtdndndn.Text)
                Dim _dx As Integer = Val(txtdxdxdx.Text)
                ' The clockwise arc from the minimum to the maximum direction must be between 60
                ' and 180 degrees. For example, 350 to 40 gives (40 - 350 + 360) Mod 360 = 50,
                ' which is rejected.
                If ((_dx - _dn + 360) Mod 360) < 60 OrElse ((_dx - _dn + 360) Mod 360) > 180 Then
                    MsgBox(GetMsgByCode_Lang("_0114", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    txtdndndn.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtVisibilityChange_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVisibilityChange.Leave, txtHVisibility.Leave
        Dim HVis As String = ""
        Try
            ' The prevailing visibility is converted to metres when the unit is Km. If the
            ' conversion fails, HVis keeps the trimmed text and Val reads whatever number it
            ' starts with.
            HVis = MetarFrmptr.txtHVisibility.Text.Trim
            If MetarFrmptr.CmbVisibility.SelectedItem = "m" Then
            ElseIf MetarFrmptr.CmbVisibility.SelectedItem = "Km" Then
                HVis = CDbl(HVis) * 1000
            End If
        Catch ex As Exception

        End Try

        ' AndAlso binds before OrElse, so this warns when the value is at least 5000 m, or when it
        ' is at least 1500 m and at least half the prevailing visibility. With a prevailing 4000
        ' m, a value of 2000 warns.
        If Val(txtVisibilityChange.Text) >= 5000 OrElse Val(txtVisibilityChange.Text) >= 1500 AndAlso Val(HVis) > 0 AndAlso Val(txtVisibilityChange.Text) >= Val(HVis) / 2 Then
            MsgBox(GetMsgByCode_Lang("_0116", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            txtVisibilityChange.Focus()
        End If
        ' A separate check warns when the value is not below the prevailing visibility, and the
        ' same field can show both warnings.
        If Val(txtVisibilityChange.Text) > 0 AndAlso Val(txtVisibilityChange.Text) >= Val(HVis) Then
            MsgBox(GetMsgByCode_Lang("_0115", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            txtVisibilityChange.Focus()
        End If
    End Sub

    Private Sub _clear_texts(ByVal ctrl As Control)
        ' Only leaf controls are cleared. Containers are recursed into but keep their own text.
        If ctrl.Controls.Count > 0 Then
            For Each c As Control In ctrl.Controls
                _clear_texts(c)
            Next
        ElseIf TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox Then
            ctrl.Text = ""
            ctrl.Tag = ""
            If TypeOf ctrl Is ComboBox AndAlso DirectCast(ctrl, ComboBox).Items.Count > 0 Then
                ' A combo box that has items is reset to its first item after its text is emptied.
                DirectCast(ctrl, ComboBox).SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        _clear_texts(Me)
    End Sub

    Private Sub txtVVisibility_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVVisibility.TextChanged
        ' An entered vertical visibility disables the three cloud groups and empties them.
        ' Clearing the vertical visibility field enables them again.
        grpLowClouds.Enabled = (txtVVisibility.Text.Trim = "")
        pnlMidCloud.Enabled = (txtVVisibility.Text.Trim = "")
        pnlHighCloud.Enabled = (txtVVisibility.Text.Trim = "")
        If txtVVisibility.Text.Trim <> "" Then
            _clear_texts(grpLowClouds)
            _clear_texts(pnlMidCloud)
            _clear_texts(pnlHighCloud)
        End If
    End Sub
End Class
