' Event handlers for the observation entry form: they keep the cloud layer inputs chained, handle
' visibility units and the over-10 km option, control which cloud types can be picked, and run the
' lookup and refresh buttons. Cloud amounts form a chain (low 1, low 2, low 3, mid, high). Each
' layer is usable only when the layer above holds an amount other than "8", and a box that becomes
' disabled clears itself, which raises TextChanged and disables the layers below it in turn.
' Option Compare Text makes the = string tests here ignore case, but Contains, Equals and LINQ
' matches are still case-sensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.ServiceModel.Description
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the horizontal visibility to metres before comparing it. For example, "1.5" with Km
    ''' becomes "1500", which keeps vertical visibility available, while "12" with Km becomes
    ''' "12000", which disables it. If CDbl fails on non-numeric text, the exception is swallowed
    ''' and Vis keeps the raw trimmed text.
    ''' </summary>
    Private Sub txtHVisibility_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHVisibility.TextChanged
        Dim Vis As String = ""
        Try
            Vis = MetarFrmptr.txtHVisibility.Text.Trim

            ' The "m" branch is left empty because metres need no conversion.
            If MetarFrmptr.CmbVisibility.SelectedItem = "m" Then
            ElseIf MetarFrmptr.CmbVisibility.SelectedItem = "Km" Then
                Vis = CDbl(Vis) * 1000
            End If

        Catch ex As Exception

        End Try

        ' Val reads only the leading number and gives 0 for an empty string, so the length test is
        ' what keeps the box disabled when nothing has been entered.
        txtVVisibility.Enabled = Val(Vis) < 10000 AndAlso chkOver10k.Checked = False AndAlso Vis.ToString.Length > 0
        If txtVVisibility.Enabled = False Then txtVVisibility.Text = ""
        ' The 9999 value that chkOver10k writes is not below 9999, so it leaves the box ticked.
        ' Any smaller value unticks it.
        If Val(Vis) < 9999 Then chkOver10k.Checked = False


    End Sub

    ''' <summary>
    ''' Runs when the mid layer is switched on or off by the low layer 3 handlers. When it turns on,
    ''' its dependents follow its current text, which is normally empty after the clear-on-disable
    ''' handler has run. When it turns off, the disable carries on down to the high layer.
    ''' </summary>
    Private Sub txtMidCloudAmount_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMidCloudAmount.EnabledChanged
        If txtMidCloudAmount.Enabled Then
            txtMidCloudHeight.Enabled = txtMidCloudAmount.Text.Trim <> ""
            txtHighCloudAmount.Enabled = txtMidCloudAmount.Text.Trim <> "" AndAlso txtMidCloudAmount.Text.Trim <> "8"
        Else
            txtMidCloudHeight.Enabled = False
            txtHighCloudAmount.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Final link of the chain: the high layer height follows the high amount's enabled state and
    ''' its text.
    ''' </summary>
    Private Sub txtHighCloudAmount_EnabledChanged0(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHighCloudAmount.EnabledChanged
        If txtHighCloudAmount.Enabled Then
            txtHighCloudHeight.Enabled = txtHighCloudAmount.Text.Trim <> ""

        Else
            txtHighCloudHeight.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Low layer 1 heads the chain and has no layer above it, so only its text drives its type, its
    ''' height and the next amount. An amount of "8" keeps later layers closed.
    ''' </summary>
    Private Sub txtLowCloudAmount1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowCloudAmount1.TextChanged
        comboLowCloudType1.Enabled = txtLowCloudAmount1.Text.Trim <> ""
        txtLowCloudHeight1.Enabled = txtLowCloudAmount1.Text.Trim <> ""
        txtLowCloudAmount2.Enabled = txtLowCloudAmount1.Text.Trim <> "" AndAlso txtLowCloudAmount1.Text.Trim <> "8"
    End Sub

    ''' <summary>
    ''' Passes enabling down from low layer 2. Disabling here also disables low layer 3, whose own
    ''' EnabledChanged handler passes the change on to the mid layer.
    ''' </summary>
    Private Sub txtLowCloudAmount2_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowCloudAmount2.EnabledChanged
        If txtLowCloudAmount2.Enabled Then
            comboLowCloudType2.Enabled = txtLowCloudAmount2.Text.Trim <> ""
            txtLowCloudHeight2.Enabled = txtLowCloudAmount2.Text.Trim <> ""
            txtLowCloudAmount3.Enabled = txtLowCloudAmount2.Text.Trim <> "" AndAlso txtLowCloudAmount2.Text.Trim <> "8"
        Else
            comboLowCloudType2.Enabled = False
            txtLowCloudHeight2.Enabled = False
            txtLowCloudAmount3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the low layer 1 text handler, applied one layer further down.
    ''' </summary>
    Private Sub txtLowCloudAmount2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowCloudAmount2.TextChanged
        comboLowCloudType2.Enabled = txtLowCloudAmount2.Text.Trim <> ""
        txtLowCloudHeight2.Enabled = txtLowCloudAmount2.Text.Trim <> ""
        txtLowCloudAmount3.Enabled = txtLowCloudAmount2.Text.Trim <> "" AndAlso txtLowCloudAmount2.Text.Trim <> "8"

    End Sub

    ''' <summary>
    ''' Low layer 3 opens the mid layer instead of another low layer. No type combo is switched
    ''' here.
    ''' </summary>
    Private Sub txtLowCloudAmount3_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowCloudAmount3.EnabledChanged
        If txtLowCloudAmount3.Enabled Then
            txtLowCloudHeight3.Enabled = txtLowCloudAmount3.Text.Trim <> ""
            txtMidCloudAmount.Enabled = txtLowCloudAmount3.Text.Trim <> "" AndAlso txtLowCloudAmount3.Text.Trim <> "8"
        Else
            txtLowCloudHeight3.Enabled = False
            txtMidCloudAmount.Enabled = False
        End If
    End Sub

    Private Sub txtLowCloudAmount3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowCloudAmount3.TextChanged
        txtLowCloudHeight3.Enabled = txtLowCloudAmount3.Text.Trim <> ""
        txtMidCloudAmount.Enabled = txtLowCloudAmount3.Text.Trim <> "" AndAlso txtLowCloudAmount3.Text.Trim <> "8"

    End Sub

    Private Sub txtMidCloudAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMidCloudAmount.TextChanged
        txtMidCloudHeight.Enabled = txtMidCloudAmount.Text.Trim <> ""
        txtHighCloudAmount.Enabled = txtMidCloudAmount.Text.Trim <> "" AndAlso txtMidCloudAmount.Text.Trim <> "8"
    End Sub


    Private Sub txtHighCloudAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHighCloudAmount.TextChanged
        txtHighCloudHeight.Enabled = txtHighCloudAmount.Text.Trim <> ""
    End Sub


    Private Sub txtHighCloudAmount_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtHighCloudAmount.EnabledChanged, txtLowCloudHeight3.EnabledChanged, txtLowCloudHeight2.EnabledChanged, txtLowCloudHeight1.EnabledChanged, txtMidCloudHeight.EnabledChanged, txtHighCloudHeight.EnabledChanged, txtLowCloudAmount3.EnabledChanged, txtLowCloudAmount2.EnabledChanged, txtLowCloudAmount1.EnabledChanged, txtMidCloudAmount.EnabledChanged
        ' Shared by every amount and height box. Clearing on disable raises TextChanged, and that
        ' again disables the layers below, so no stale values remain under a closed layer.
        Dim txt As TextBox = DirectCast(sender, TextBox)
        If txt.Enabled = False Then txt.Clear()
    End Sub


    ''' <summary>
    ''' Resets a disabled type combo to its first item. If the cloud type handler below has already
    ''' emptied the item list, setting SelectedIndex = 0 throws, and the exception is swallowed.
    ''' </summary>
    Private Sub comboLowCloudType1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       comboLowCloudType1.EnabledChanged, comboLowCloudType2.EnabledChanged, comboLowCloudType3.EnabledChanged
        Try
            Dim txt As ComboBox = DirectCast(sender, ComboBox)
            If txt.Enabled = False Then txt.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtVisibilityChange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVisibilityChange.TextChanged
        ' Static locals keep the previous text and caret position from one change to the next, so
        ' a rejected edit can be rolled back.
        Static lastVal As String = ""
        Static lastPos As Integer = 0
        ' Contains is case-sensitive here, so only upper-case phenomenon codes trigger the check.
        ' For example, with "BCFG" reported, typing "0" after "800" gives "8000". The box then
        ' goes back to "800" with the caret where it was.
        If Val(txtVisibilityChange.Text) >= 1000 Then
            If txtPhenomena.Text.Contains("MIFG") OrElse txtPhenomena.Text.Contains("BCFG") OrElse txtPhenomena.Text.Contains("PRFG") Then

                MsgBox("با توجه به پدیده گزارش شده حداقل دید باید کمتر از 1000 متر باشد")
                If Val(lastVal) < 1000 Then
                    ' Restoring the text raises this handler again with a value under 1000. The
                    ' caret is set after the text because assigning Text moves it.
                    txtVisibilityChange.Text = lastVal
                    txtVisibilityChange.SelectionStart = lastPos
                Else
                    txtVisibilityChange.Clear()
                End If

            End If
        End If

        ' Runs after any rollback, so the next comparison starts from the accepted value.
        lastVal = txtVisibilityChange.Text
        lastPos = txtVisibilityChange.SelectionStart
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowRVR.CheckedChanged
        ' Saves the runway visual range choice to the configuration registry key, so the setting
        ' lasts between sessions, and shows or hides its panel.
        SetRegKey("Software\Lordabex\AWS\Config", "RVR", chkShowRVR.Checked)
        Panel3.Visible = chkShowRVR.Checked
    End Sub


    Private Sub radioMetarHalf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioMetarHalf.CheckedChanged

        If radioMetarHalf.Checked Then
            ' In half mode the minutes are divided by 90 instead of 60. At 10:45 that adds 0.5
            ' instead of 0.75 before MyMath.round. Mod 24 turns a rounded 24 into "00", and Format
            ' pads the result to two digits.
            comboUTC.Text = Format(CInt(MyMath.round(MetarDT.Value.TimeOfDay.Hours + MetarDT.Value.Minute / 90, 0, CType(2, MidpointRounding))) Mod 24, "00")

        Else
            comboUTC.Text = Format(CInt(MyMath.round(MetarDT.Value.TimeOfDay.Hours + MetarDT.Value.Minute / 60, 0, CType(2, MidpointRounding))) Mod 24, "00")
        End If
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Each lookup button opens _show_lookup with a localized title, taken from a message code
        ' and the stored language, and a lookup category. The returned value is written into the
        ' matching field.
        comboBandSurface.Text = _show_lookup(GetMsgByCode_Lang("_0451", GetRegKey("Software\Lordabex\AWS\Config", "language")), "layer")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        comboBandPolutionExt.Text = _show_lookup(GetMsgByCode_Lang("_0452", GetRegKey("Software\Lordabex\AWS\Config", "language")), "polution")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtBandPolution.Text = _show_lookup(GetMsgByCode_Lang("_0453", GetRegKey("Software\Lordabex\AWS\Config", "language")), "rlayer")


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.txtBandCoefficient.Text = _show_lookup(GetMsgByCode_Lang("_0454", GetRegKey("Software\Lordabex\AWS\Config", "language")), "c")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        comboSeaState.Text = _show_lookup(GetMsgByCode_Lang("_0455", GetRegKey("Software\Lordabex\AWS\Config", "language")), "sea")
    End Sub

    Private Sub chkBandSnow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBandSnow.CheckedChanged, chkBandPolution.CheckedChanged
        Dim chk As CheckBox = DirectCast(sender, CheckBox)
        ' Makes snow and pollution mutually exclusive. Unchecking the other box raises this
        ' handler again, but that box is now unchecked, so nothing loops.
        If chk.Checked Then
            If chk Is chkBandPolution Then
                chkBandSnow.Checked = False
            Else
                chkBandPolution.Checked = False
            End If
        End If
    End Sub

    Private Sub chkWindshrAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWindshrAll.CheckedChanged
        ' "All" windshear replaces the per-band entries, so every band box and parallel combo is
        ' disabled while it is ticked.
        txtWSband1.Enabled = Not chkWindshrAll.Checked
        txtWSband2.Enabled = Not chkWindshrAll.Checked
        txtWSband3.Enabled = Not chkWindshrAll.Checked
        comboWSparallel1.Enabled = Not chkWindshrAll.Checked
        comboWSparallel2.Enabled = Not chkWindshrAll.Checked
        comboWSparallel3.Enabled = Not chkWindshrAll.Checked
    End Sub

    Private Sub comboWindSpeedUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboWindSpeedUnit.SelectedIndexChanged
        ' Keeps the gust unit in step with the wind unit by index, so both lists must hold their
        ' units in the same order.
        comboGustWindSpeedUnit.SelectedIndex = comboWindSpeedUnit.SelectedIndex
    End Sub

    Private Sub chkOver10k_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOver10k.CheckedChanged

        Dim Vis As String = ""
        Try
            Vis = MetarFrmptr.txtHVisibility.Text.Trim

            If MetarFrmptr.CmbVisibility.SelectedItem = "m" Then
            ElseIf MetarFrmptr.CmbVisibility.SelectedItem = "Km" Then
                Vis = CDbl(Vis) * 1000
            End If

        Catch ex As Exception

        End Try


        Try
            ' Writing "9999" raises txtHVisibility_TextChanged, which keeps this box ticked and
            ' vertical visibility off. Unticking empties the visibility box only while it still
            ' holds that "9999".
            If chkOver10k.Checked Then
                Vis = "9999"
                txtHVisibility.Text = "9999"
                ' Disables vertical visibility directly as well as through the TextChanged
                ' handler, so it is off even if no text change is raised.
                txtVVisibility.Enabled = False
            Else
                Vis = ""
                If txtHVisibility.Text.Trim = "9999" Then txtHVisibility.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lets CB and TCU each be chosen only once across the five cloud layers. Types already picked
    ''' anywhere are removed from the "-", CB, TCU list. A combo keeps its list when it holds a
    ''' two-letter type that no earlier layer uses; otherwise its list is rebuilt from what remains.
    ''' For example, with low 1 set to CB, low 1 keeps its items, while low 2 to high are offered
    ''' only "-" and TCU.
    ''' </summary>
    Private Sub comboLowCloudType1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        comboLowCloudType1.EnabledChanged, comboLowCloudType2.EnabledChanged, comboLowCloudType3.EnabledChanged, comboMidCloudType.EnabledChanged, comboHighCloudType.EnabledChanged, comboLowCloudType1.SelectedIndexChanged, comboLowCloudType2.SelectedIndexChanged, comboLowCloudType3.SelectedIndexChanged, comboMidCloudType.SelectedIndexChanged, comboHighCloudType.SelectedIndexChanged

        Try
            Dim Clouds As String() = {comboLowCloudType1.Text, _
                           comboLowCloudType2.Text, _
                           comboLowCloudType3.Text, _
                           comboMidCloudType.Text, _
                           comboHighCloudType.Text}
            Dim CloudsInforce As String() = {"-", _
                           "CB", _
                           "TCU"}

            Dim MyClouds As List(Of String)

            MyClouds = CloudsInforce.ToList

            If Clouds.Count(Function(cloud) cloud.Equals("CB")) > 0 Then MyClouds.Remove("CB")

            If Clouds.Count(Function(cloud) cloud.Equals("TCU")) > 0 Then MyClouds.Remove("TCU")

            ' Low layer 1 has no earlier layer, so it is rebuilt only when it holds "-" or
            ' nothing.
            If comboLowCloudType1.Text.Length < 2 Then
                comboLowCloudType1.Items.Clear()
                comboLowCloudType1.Items.AddRange(MyClouds.ToArray)
                ' Count > 1 means at least CB or TCU is still free. Changing Enabled raises
                ' EnabledChanged, which this same handler handles, so it runs once more. On that
                ' pass the value does not change again, which stops the recursion.
                comboLowCloudType1.Enabled = MyClouds.Count > 1 AndAlso txtLowCloudAmount1.Text <> ""
            End If


            If Not (comboLowCloudType2.Text.Length >= 2 AndAlso Clouds.Take(1).Contains(comboLowCloudType2.Text) = False) Then
                comboLowCloudType2.Items.Clear()
                comboLowCloudType2.Items.AddRange(MyClouds.ToArray)
                comboLowCloudType2.Enabled = MyClouds.Count > 1 AndAlso txtLowCloudAmount2.Text <> ""
            End If


            If Not (comboLowCloudType3.Text.Length >= 2 AndAlso Clouds.Take(2).Contains(comboLowCloudType3.Text) = False) Then
                comboLowCloudType3.Items.Clear()
                comboLowCloudType3.Items.AddRange(MyClouds.ToArray)

            End If


            If Not (comboMidCloudType.Text.Length >= 2 AndAlso Clouds.Take(3).Contains(comboMidCloudType.Text) = False) Then
                comboMidCloudType.Items.Clear()
                comboMidCloudType.Items.AddRange(MyClouds.ToArray)
            End If


            If Not (comboHighCloudType.Text.Length >= 2 AndAlso Clouds.Take(4).Contains(comboHighCloudType.Text) = False) Then
                comboHighCloudType.Items.Clear()
                comboHighCloudType.Items.AddRange(MyClouds.ToArray)
            End If

            ' Disabled combos are left with no items. Any error in this handler is swallowed,
            ' which can leave some lists rebuilt and others not.
            If comboLowCloudType1.Enabled = False Then
                comboLowCloudType1.Items.Clear()
            End If
            If comboLowCloudType2.Enabled = False Then
                comboLowCloudType2.Items.Clear()
            End If
            If comboLowCloudType3.Enabled = False Then
                comboLowCloudType3.Items.Clear()
            End If
            If comboMidCloudType.Enabled = False Then
                comboMidCloudType.Items.Clear()
            End If
            If comboHighCloudType.Enabled = False Then
                comboHighCloudType.Items.Clear()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim dialog As Long = 0
        ' Asks for confirmation using the localized message. No leaves the form unchanged.
        dialog = MsgBox(GetMsgByCode_Lang("_0054", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If dialog = MsgBoxResult.No Then
            Exit Sub
        End If

        lblstatus.Text = "..."
        lblDate.Text = Now.Date
        MetarDT.ResetText()
        Try
            ' Chooses the station height from Ht1 or Ht2 according to the stored selection mode.
            ' If neither mode matches, stHeight keeps its current value. Any registry error falls
            ' back to Ht1.
            If GetRegKey("Software\Lordabex\AWS\Config", "Ertefa") = "chbxkhodkar" Then
                mdlConfig.stHeight = GetRegKey("Software\Lordabex\AWS\Config", "Ht1")
            ElseIf GetRegKey("Software\Lordabex\AWS\Config", "Ertefa") = "chbxDasti" Then
                mdlConfig.stHeight = GetRegKey("Software\Lordabex\AWS\Config", "Ht2")
            End If
        Catch ex As Exception
            mdlConfig.stHeight = GetRegKey("Software\Lordabex\AWS\Config", "Ht1")
        End Try
        Try
            ' Data and lookups are reloaded before the inputs are registered and the default
            ' selections are set. A failure is logged and skips the rest of this block.
            _fill_dataset_and_lookups()

            _register_inputs()
            txtWindDirection.Select()
            lblDate.Text = Now.Date
            comboVisibilityDirection.SelectedIndex = 0
            comboGustWindSpeedUnit.SelectedIndex = 0
            comboWindSpeedUnit.SelectedIndex = 0
        Catch ex As Exception
            WriteLog("Refresh: " & ex.Message)
        End Try

        Try
            ' Kept in its own Try so the texts are still filled when reloading has failed.
            FillTexts()
        Catch ex As Exception
            WriteLog("FillTexts: " & ex.Message)
        End Try
    End Sub


End Class
