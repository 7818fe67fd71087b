Option Compare Text

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The entry box (or small caption) under the mouse or in focus shows its text enlarged in
    ''' lblToolTip, placed over it as on the METAR form; typing updates it.
    ''' </summary>
    Private Sub all_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Label52.MouseEnter, Label53.MouseEnter, Label54.MouseEnter, Label55.MouseEnter, Label56.MouseEnter, _
        Label58.MouseEnter, Label60.MouseEnter, Label64.MouseEnter, Label65.MouseEnter, Label66.MouseEnter, _
        comboCloudAmount.MouseHover, comboCloudBaseHeight.MouseHover, txtAg.GotFocus, txtAg.MouseHover, _
        txtAirPressure.GotFocus, txtAirPressure.MouseHover, txtAirTemperature.GotFocus, txtAirTemperature.MouseHover, _
        txtAssignetTemp.GotFocus, txtAssignetTemp.MouseHover, txtCH.GotFocus, txtCH.MouseHover, txtCH.TextChanged, _
        txtCHh.GotFocus, txtCHh.MouseHover, txtCHh.TextChanged, txtCL1.GotFocus, txtCL1.MouseHover, _
        txtCL1.TextChanged, txtCL2.GotFocus, txtCL2.MouseHover, txtCL2.TextChanged, txtCL3.GotFocus, _
        txtCL3.MouseHover, txtCL3.TextChanged, txtCLh1.GotFocus, txtCLh1.MouseHover, txtCLh1.TextChanged, _
        txtCLh2.GotFocus, txtCLh2.MouseHover, txtCLh2.TextChanged, txtCLh3.GotFocus, txtCLh3.MouseHover, _
        txtCLh3.TextChanged, txtCM.GotFocus, txtCM.MouseHover, txtCM.TextChanged, txtCMh.GotFocus, txtCMh.MouseHover, _
        txtCMh.TextChanged, txtChangedWater.GotFocus, txtChangedWater.MouseHover, txtChangedWater.TextChanged, _
        txtDewPoint.GotFocus, txtDewPoint.MouseHover, txtDiffused.GotFocus, txtDiffused.MouseHover, _
        txtDiffused.TextChanged, txtDirect.GotFocus, txtDirect.MouseHover, txtDirect.TextChanged, _
        txtDownward.GotFocus, txtDownward.MouseHover, txtDownward.TextChanged, txtEvaporation.GotFocus, _
        txtEvaporation.MouseHover, txtEvaporation.TextChanged, txtEvpInst.GotFocus, txtEvpInst.MouseHover, _
        txtEvpInst.TextChanged, txtGroundStatus.GotFocus, txtGroundStatus.MouseHover, txtGroundStatus.TextChanged, _
        txtHeightOf850.GotFocus, txtHeightOf850.MouseHover, txtHorizontalVisibility.GotFocus, _
        txtHorizontalVisibility.MouseHover, txtHorizontalVisibility.TextChanged, txtIR.GotFocus, txtIR.MouseHover, _
        txtIR.TextChanged, txtIx.GotFocus, txtIx.MouseHover, txtIx.TextChanged, txtMaxTempE.GotFocus, _
        txtMaxTempE.MouseHover, txtMaxTempE.TextChanged, txtMaxTemperature.GotFocus, txtMaxTemperature.MouseHover, _
        txtMaxTemperature.TextChanged, txtMinTempE.GotFocus, txtMinTempE.MouseHover, txtMinTempE.TextChanged, _
        txtMinTemperature.GotFocus, txtMinTemperature.MouseHover, txtMinTemperature.TextChanged, _
        txtNegativeNet.GotFocus, txtNegativeNet.MouseHover, txtNegativeNet.TextChanged, txtNetShortwave.GotFocus, _
        txtNetShortwave.MouseHover, txtNetShortwave.TextChanged, txtPastWeather2.GotFocus, _
        txtPastWeather2.MouseHover, txtPastWeather2.TextChanged, txtPositiveNet.GotFocus, txtPositiveNet.MouseHover, _
        txtPositiveNet.TextChanged, txtPrecipitation_24.GotFocus, txtPrecipitation_24.MouseHover, _
        txtPrecipitation_24.TextChanged, txtPrecipitation_3.GotFocus, txtPrecipitation_3.MouseHover, _
        txtPrecipitation_3.TextChanged, txtPrecipitation_6.GotFocus, txtPrecipitation_6.MouseHover, _
        txtPrecipitation_6.TextChanged, txtPresentWeather.GotFocus, txtPresentWeather.MouseHover, _
        txtPressure3h.MouseHover, txtPressureChange.GotFocus, txtPressureChange.MouseHover, _
        txtPressureChange.TextChanged, txtPressureChangeValue.GotFocus, txtPressureChangeValue.MouseHover, _
        txtPressureChangeValue.TextChanged, txtQFE_COR.GotFocus, txtQFE_COR.MouseHover, txtQFE_COR.TextChanged, _
        txtQFF.GotFocus, txtQFF.MouseHover, txtQNH.GotFocus, txtQNH.MouseHover, txtReadPressure.GotFocus, _
        txtReadPressure.MouseHover, txtReflectedRad.GotFocus, txtReflectedRad.MouseHover, _
        txtReflectedRad.TextChanged, txtRelativeHumidity.GotFocus, txtRelativeHumidity.MouseHover, txtSM10.GotFocus, _
        txtSM10.MouseHover, txtSM10.TextChanged, txtSM100.GotFocus, txtSM100.MouseHover, txtSM100.TextChanged, _
        txtSM20.GotFocus, txtSM20.MouseHover, txtSM20.TextChanged, txtSM30.GotFocus, txtSM30.MouseHover, _
        txtSM30.TextChanged, txtSM5.GotFocus, txtSM5.MouseHover, txtSM5.TextChanged, txtSM50.GotFocus, _
        txtSM50.MouseHover, txtSM50.TextChanged, txtSM70.GotFocus, txtSM70.MouseHover, txtSM70.TextChanged, _
        txtSP.GotFocus, txtSP.MouseHover, txtST10.GotFocus, txtST10.MouseHover, txtST10.TextChanged, _
        txtST100.GotFocus, txtST100.MouseHover, txtST100.TextChanged, txtST20.GotFocus, txtST20.MouseHover, _
        txtST20.TextChanged, txtST30.GotFocus, txtST30.MouseHover, txtST30.TextChanged, txtST5.GotFocus, _
        txtST5.MouseHover, txtST5.TextChanged, txtST50.GotFocus, txtST50.MouseHover, txtST50.TextChanged, _
        txtShortwave.GotFocus, txtShortwave.MouseHover, txtShortwave.TextChanged, txtSnowHFresh.GotFocus, _
        txtSnowHFresh.MouseHover, txtSnowHFresh.TextChanged, txtSnowHeight.GotFocus, txtSnowHeight.MouseHover, _
        txtSnowHeight.TextChanged, txtSunshine.GotFocus, txtSunshine.MouseHover, txtSunshine.TextChanged, _
        txtSurfaceTemp.GotFocus, txtTemp12h.GotFocus, txtTemp12h.MouseHover, txtTotalRadiation.GotFocus, _
        txtTotalRadiation.MouseHover, txtTotalRadiation.TextChanged, txtUpward.GotFocus, txtUpward.MouseHover, _
        txtUpward.TextChanged, txtVerticalVisibility.GotFocus, txtVerticalVisibility.MouseHover, _
        txtVerticalVisibility.TextChanged, txtWDgust24.GotFocus, txtWDgust24.MouseHover, txtWDgust24.TextChanged, _
        txtWDmax24.GotFocus, txtWDmax24.MouseHover, txtWDmax24.TextChanged, txtWSgust24.GotFocus, _
        txtWSgust24.MouseHover, txtWSgust24.TextChanged, txtWSmax24.GotFocus, txtWSmax24.MouseHover, _
        txtWSmax24.TextChanged, txtWetTemperature.GotFocus, txtWetTemperature.MouseHover, txtWindDirection.GotFocus, _
        txtWindDirection.MouseHover, txtWindDirection.TextChanged, txtWindFlow.GotFocus, txtWindFlow.MouseHover, _
        txtWindFlow.TextChanged, txtWindSpeed.GotFocus, txtWindSpeed.MouseHover, txtWindSpeed.TextChanged
        Try
            lblToolTip.Enabled = True
            lblToolTip.Visible = True
            lblToolTip.Text = sender.Text
            Dim ptParent As Drawing.Point = sender.PointToScreen(New Drawing.Point(0, 0))
            Dim ptChild As Drawing.Point = sender.FindForm().PointToScreen(sender.ClientRectangle.Location)
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language") <> "English" Then
                Dim ptRelative As New Drawing.Point(ptChild.X - ptParent.X, ptParent.Y - ptChild.Y)
                If ptRelative.Y - 25 < 0 Or ptRelative.X - 35 < 0 Then
                    lblToolTip.Location = New Drawing.Point(ptRelative.X - 7, ptRelative.Y - 25)
                Else
                    lblToolTip.Location = New Drawing.Point(ptRelative.X - 40, ptRelative.Y - 30)
                End If
                lblToolTip.Height = sender.Height + 10
                lblToolTip.Width = sender.Width + 25
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the box, or clicking the label itself, hides the enlarged text.
    ''' </summary>
    Private Sub all_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles _
        comboCloudAmount.MouseLeave, comboCloudBaseHeight.MouseLeave, lblToolTip.Click, lblToolTip.DoubleClick, _
        txtAg.LostFocus, txtAg.MouseLeave, txtAirPressure.LostFocus, txtAirPressure.MouseLeave, _
        txtAirTemperature.LostFocus, txtAirTemperature.MouseLeave, txtAssignetTemp.LostFocus, _
        txtAssignetTemp.MouseLeave, txtCH.LostFocus, txtCH.MouseLeave, txtCHh.LostFocus, txtCHh.MouseLeave, _
        txtCL1.LostFocus, txtCL1.MouseLeave, txtCL2.LostFocus, txtCL2.MouseLeave, txtCL3.LostFocus, _
        txtCL3.MouseLeave, txtCLh1.LostFocus, txtCLh1.MouseLeave, txtCLh2.LostFocus, txtCLh2.MouseLeave, _
        txtCLh3.LostFocus, txtCLh3.MouseLeave, txtCM.LostFocus, txtCM.MouseLeave, txtCMh.LostFocus, _
        txtCMh.MouseLeave, txtChangedWater.LostFocus, txtChangedWater.MouseLeave, txtDewPoint.MouseLeave, _
        txtDiffused.LostFocus, txtDiffused.MouseLeave, txtDirect.LostFocus, txtDirect.MouseLeave, _
        txtDownward.LostFocus, txtDownward.MouseLeave, txtEvaporation.LostFocus, txtEvaporation.MouseLeave, _
        txtEvpInst.LostFocus, txtEvpInst.MouseLeave, txtGroundStatus.LostFocus, txtGroundStatus.MouseLeave, _
        txtHeightOf850.LostFocus, txtHeightOf850.MouseLeave, txtHorizontalVisibility.LostFocus, _
        txtHorizontalVisibility.MouseLeave, txtIR.LostFocus, txtIR.MouseLeave, txtIx.LostFocus, txtIx.MouseLeave, _
        txtMaxTempE.LostFocus, txtMaxTempE.MouseLeave, txtMaxTemperature.LostFocus, txtMaxTemperature.MouseLeave, _
        txtMinTempE.LostFocus, txtMinTempE.MouseLeave, txtMinTemperature.LostFocus, txtMinTemperature.MouseLeave, _
        txtNegativeNet.LostFocus, txtNegativeNet.MouseLeave, txtNetShortwave.LostFocus, txtNetShortwave.MouseLeave, _
        txtPastWeather2.LostFocus, txtPastWeather2.MouseLeave, txtPositiveNet.LostFocus, txtPositiveNet.MouseLeave, _
        txtPrecipitation_24.LostFocus, txtPrecipitation_24.MouseLeave, txtPrecipitation_3.LostFocus, _
        txtPrecipitation_3.MouseLeave, txtPrecipitation_6.LostFocus, txtPrecipitation_6.MouseLeave, _
        txtPresentWeather.LostFocus, txtPresentWeather.MouseLeave, txtPressure3h.LostFocus, txtPressure3h.MouseLeave, _
        txtPressureChange.LostFocus, txtPressureChange.MouseLeave, txtPressureChangeValue.LostFocus, _
        txtPressureChangeValue.MouseLeave, txtQFE_COR.LostFocus, txtQFE_COR.MouseLeave, txtQFF.LostFocus, _
        txtQFF.MouseLeave, txtQNH.LostFocus, txtQNH.MouseLeave, txtReadPressure.LostFocus, _
        txtReadPressure.MouseLeave, txtReflectedRad.LostFocus, txtReflectedRad.MouseLeave, _
        txtRelativeHumidity.LostFocus, txtRelativeHumidity.MouseLeave, txtSM10.LostFocus, txtSM10.MouseLeave, _
        txtSM100.LostFocus, txtSM100.MouseLeave, txtSM20.LostFocus, txtSM20.MouseLeave, txtSM30.LostFocus, _
        txtSM30.MouseLeave, txtSM5.LostFocus, txtSM5.MouseLeave, txtSM50.LostFocus, txtSM50.MouseLeave, _
        txtSM70.LostFocus, txtSM70.MouseLeave, txtSP.LostFocus, txtSP.MouseLeave, txtST10.LostFocus, _
        txtST10.MouseLeave, txtST100.LostFocus, txtST100.MouseLeave, txtST20.LostFocus, txtST20.MouseLeave, _
        txtST30.LostFocus, txtST30.MouseLeave, txtST5.LostFocus, txtST5.MouseLeave, txtST50.LostFocus, _
        txtST50.MouseLeave, txtShortwave.LostFocus, txtShortwave.MouseLeave, txtSnowHFresh.LostFocus, _
        txtSnowHFresh.MouseLeave, txtSnowHeight.LostFocus, txtSnowHeight.MouseLeave, txtSunshine.LostFocus, _
        txtSunshine.MouseLeave, txtSurfaceTemp.LostFocus, txtTemp12h.LostFocus, txtTemp12h.MouseLeave, _
        txtTotalRadiation.LostFocus, txtTotalRadiation.MouseLeave, txtUpward.LostFocus, txtUpward.MouseLeave, _
        txtVerticalVisibility.LostFocus, txtVerticalVisibility.MouseLeave, txtWDgust24.LostFocus, _
        txtWDgust24.MouseLeave, txtWDmax24.LostFocus, txtWDmax24.MouseLeave, txtWSgust24.LostFocus, _
        txtWSgust24.MouseLeave, txtWSmax24.LostFocus, txtWSmax24.MouseLeave, txtWetTemperature.LostFocus, _
        txtWetTemperature.MouseLeave, txtWindDirection.LostFocus, txtWindDirection.MouseLeave, txtWindFlow.LostFocus, _
        txtWindFlow.MouseLeave, txtWindSpeed.LostFocus, txtWindSpeed.MouseLeave
        lblToolTip.Visible = False
    End Sub

    ''' <summary>
    ''' A group or a box that gets disabled no longer counts for the report: its entries are
    ''' cleared and its lists go back to their first entry. One greyed only with its form or
    ''' group (as while a message box is up) keeps its entries.
    ''' </summary>
    Private Sub all_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        GroupBox1.EnabledChanged, GroupBox11.EnabledChanged, GroupBox12.EnabledChanged, GroupBox13.EnabledChanged, _
        GroupBox14.EnabledChanged, GroupBox2.EnabledChanged, GroupBox3.EnabledChanged, GroupBox4.EnabledChanged, _
        GroupBox5.EnabledChanged, GroupBox9.EnabledChanged, combo8CH.EnabledChanged, combo8CL.EnabledChanged, _
        combo8CM.EnabledChanged, comboCH.EnabledChanged, comboCL1.EnabledChanged, comboCL2.EnabledChanged, _
        comboCL3.EnabledChanged, comboCM.EnabledChanged, grRad2.EnabledChanged, grboxCH.EnabledChanged, _
        grboxCL.EnabledChanged, grboxCM.EnabledChanged, grboxEvaporation.EnabledChanged, txtCHh.EnabledChanged, _
        txtCLh1.EnabledChanged, txtCLh2.EnabledChanged, txtCLh3.EnabledChanged, txtCMh.EnabledChanged
        Dim c As Control = CType(sender, Control)
        If c.Enabled OrElse c.Parent Is Nothing OrElse Not c.Parent.Enabled Then Exit Sub
        _clearing = True
        If TypeOf c Is GroupBox Then
            _clear_texts(c)
        ElseIf TypeOf c Is ComboBox Then
            If CType(c, ComboBox).Items.Count > 0 Then CType(c, ComboBox).SelectedIndex = 0
        Else
            c.Text = ""
        End If
        _clearing = False
    End Sub

    ''' <summary>
    ''' The code figure of the picked cloud type (its last character, "-" for none) goes into the
    ''' layer's code box.
    ''' </summary>
    Private Sub comboCL1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        comboCL1.SelectedIndexChanged, comboCL2.SelectedIndexChanged, comboCL3.SelectedIndexChanged, comboCM.SelectedIndexChanged, _
        comboCH.SelectedIndexChanged, comboCL1.TextChanged, comboCL2.TextChanged, comboCL3.TextChanged, comboCM.TextChanged, comboCH.TextChanged
        Dim box As TextBox = Choose(Array.IndexOf(New Object() {comboCL1, comboCL2, comboCL3, comboCM, comboCH}, sender) + 1, txtCL1, txtCL2, txtCL3, txtCM, txtCH)
        box.Text = IIf(sender.Text = "-", "", Strings.Right(sender.Text, 1))
    End Sub

    ''' <summary>
    ''' Picking another correction after the bulletin was generated changes its CCx suffix.
    ''' </summary>
    Private Sub comboCOR_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboCOR.SelectedIndexChanged
        Dim lines() As String = Split(txtSynop.Text, vbCrLf)
        If lines.Length < 2 Then Exit Sub
        lines(1) = lines(1).Replace(" CCA", "").Replace(" CCB", "").Replace(" CCC", "") & IIf(chkCOR.Checked, Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "")
        txtSynop.Text = Join(lines, vbCrLf)
    End Sub

    Private Sub CmbVisibility_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbVisibility.SelectedIndexChanged
        txtHorizontalVisibility.MaxLength = IIf(CmbVisibility.SelectedItem = "Km", 2, 5)
    End Sub

    ''' <summary>
    ''' The clock beside the report hour follows the time, as on the METAR form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        DateTimePicker2.Value = Now
    End Sub

    ''' <summary>
    ''' The help button beside the evaporation pan type (and a double click in its box) opens the
    ''' pan code table, which writes the picked code back.
    ''' </summary>
    Private Sub comboEvpInst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comboEvpInst.Click, txtEvpInst.DoubleClick
        Dim f As New frmtasht
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The cloud entries open as their amount or code is given, as on the METAR form: Nh opens the
    ''' CL, CM and CH codes of group 8, the first low layer's amount its type and height, and a CM
    ''' or CH code the medium or high layer's type and height; a picked total amount or base height
    ''' refreshes them too. all_EnabledChanged clears what closes. Mono raises no TextChanged for a
    ''' pick in a fixed list, hence combo_CL1's pick as well.
    ''' </summary>
    Private Sub combo_CL1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        combo_CL1.TextChanged, combo_CL1.SelectedIndexChanged, combo8Nh.TextChanged, combo8Nh.SelectedIndexChanged, _
        combo8CM.SelectedIndexChanged, combo8CH.SelectedIndexChanged, comboCloudAmount.SelectedIndexChanged, comboCloudBaseHeight.SelectedIndexChanged
        Dim nh As Boolean = combo8Nh.Text.Trim <> ""
        Dim cl As Boolean = combo_CL1.Text <> "" AndAlso combo_CL1.Text <> "0"
        combo8CL.Enabled = nh
        combo8CM.Enabled = nh
        combo8CH.Enabled = nh
        comboCL1.Enabled = cl
        txtCLh1.Enabled = cl
        comboCM.Enabled = combo8CM.SelectedIndex > 0
        txtCMh.Enabled = combo8CM.SelectedIndex > 0
        comboCH.Enabled = combo8CH.SelectedIndex > 0
        txtCHh.Enabled = combo8CH.SelectedIndex > 0
    End Sub

    ''' <summary>
    ''' Typing in the code boxes and lists keeps to what they hold, as on the METAR form: "t" picks
    ''' TR in a list that has it; digits, backspace and, in a list that has it, "/" pass; any other
    ''' key is dropped.
    ''' </summary>
    Private Sub comboCloudAmount_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _
        comboCloudAmount.KeyPress, comboCloudBaseHeight.KeyPress, combo8Nh.KeyPress, combo_CL1.KeyPress, comboTime.KeyPress, _
        txtIR.KeyPress, txtIx.KeyPress, txtPresentWeather.KeyPress
        Dim list As ComboBox = TryCast(sender, ComboBox)
        If e.KeyChar = "t" AndAlso list IsNot Nothing AndAlso list.Items.Contains("TR") Then
            e.KeyChar = Nothing
            list.SelectedItem = "TR"
        ElseIf Not (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9") Or e.KeyChar = Chr(8) _
                    Or e.KeyChar = "/" AndAlso list IsNot Nothing AndAlso list.Items.Contains("/")) Then
            e.KeyChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A click on the report hour or on Nh drops its list down, as the METAR form's hour does.
    ''' </summary>
    Private Sub comboTime_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comboTime.Click, combo8Nh.Click
        sender.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Leaving the dew point, or the wet-bulb temperature it is derived from, with a dew point above
    ''' the air temperature shows _0557 and the focus returns, as on the METAR form. Val reads only
    ''' the leading number; a blank box skips the check.
    ''' </summary>
    Private Sub txtDewPoint_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtDewPoint.Leave, txtWetTemperature.Leave
        If txtAirTemperature.Text.Trim <> "" AndAlso txtDewPoint.Text.Trim <> "" AndAlso Val(txtDewPoint.Text) > Val(txtAirTemperature.Text) Then
            MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0557", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
            sender.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the ground minimum temperature gives the report's own check at once: _0567 when it
    ''' is not below the minimum temperature or more than 6 degrees below it. Information only.
    ''' </summary>
    Private Sub txtSurfaceTemp_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSurfaceTemp.Leave
        If txtSurfaceTemp.Text.Trim = "" OrElse txtMinTemperature.Text.Trim = "" Then Exit Sub
        If Val(txtSurfaceTemp.Text) >= Val(txtMinTemperature.Text) OrElse Val(txtMinTemperature.Text) - Val(txtSurfaceTemp.Text) > 6 Then
            MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0567", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
        End If
    End Sub
End Class
