' Builds a local routine weather report from this form's inputs, and also filters keys, checks the
' wind direction sector and resets inputs. btnReport_Click is the main path. It creates a fresh
' clsLocalRoutine and copies header fields, wind, visibility, RVR, weather, clouds, temperature,
' pressure and the supplementary rows into it. It then displays whatever GenLocalRoutine returns.
' Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Partial Public Class frmLocalRoutine
    Inherits System.Windows.Forms.Form

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        ' A new generator per click means no scalar setting survives from the previous report.
        LRGenerator = New clsLocalRoutine
        If radioMetar.Checked = True Then LRGenerator.Report_Type = clsLocalRoutine.REP_TYPE.METAR Else LRGenerator.Report_Type = clsLocalRoutine.REP_TYPE.SEPECI
        LRGenerator.ICAO_Location = "MASA"
        ' The day comes from the system clock, while the time comes from the picker. "dd" gives
        ' two digits, for example the 5th becomes "05". "HHmm" is 24-hour, so 2:07 PM becomes
        ' "1407".
        LRGenerator.Obs_Day = Now.ToString("dd")
        LRGenerator.Obs_Time = dtpObsTime.Value.ToString("HHmm")
        If chkAuto.Checked = True Then LRGenerator.Auto = True Else LRGenerator.Auto = False

        '---------------------------     ' Wind
        LRGenerator.WindSpeedUnit = comboWindSpeedUnit.Text
        LRGenerator.Wind_Direction = txtWindDirection.Text
        LRGenerator.Wind_Speed = txtWindSpeed_mps.Text
        LRGenerator.Wind_Max_Direction = txtWinddxdxdx.Text
        LRGenerator.Wind_Min_Direction = txtWinddndndn.Text
        LRGenerator.Wind_Max_Speed = txtWindSpeed_Max_mps.Text
        LRGenerator.Wind_Min_Speed = txtWindSpeed_Min_mps.Text
        LRGenerator.Wind_VRB = chkWindVRB.Checked

        ' Item is an Object, so SubItems is resolved by late binding at run time; each row must
        ' have at least as many columns as are indexed below, or the call throws.
        Dim Item As Object

        ' Each collection is cleared before refilling so that it holds exactly the rows currently
        ' in its list view, without duplicates from earlier clicks.
        LRGenerator.Wind_Runway.Clear()
        For Each Item In lstWindRunway.Items
            ' Wind rows pass the first nine columns in their natural order, 0 through 8.
            LRGenerator.Wind_Runway.Add(New clsSurfaceWind(Item.SubItems(0).Text, _
                                                           Item.SubItems(1).Text, _
                                                           Item.SubItems(2).Text, _
                                                           Item.SubItems(3).Text, _
                                                           Item.SubItems(4).Text, _
                                                           Item.SubItems(5).Text, _
                                                           Item.SubItems(6).Text, _
                                                           Item.SubItems(7).Text, _
                                                           Item.SubItems(8).Text))
        Next

        '-----------------------------------------   ' Visibility & Phenomena
        LRGenerator.Visibility = txtVisPrevailingView.Text
        LRGenerator.Visibility_Runway.Clear()
        For Each Item In lstVisRwy.Items
            LRGenerator.Visibility_Runway.Add(New clsVisibility(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Item.SubItems(3).Text))
        Next

        LRGenerator.RVR.Clear()
        For Each Item In lstRVRRwy.Items
            LRGenerator.RVR.Add(New clsRVR(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Item.SubItems(3).Text, Item.SubItems(4).Text, Item.SubItems(5).Text))
        Next
        LRGenerator.PresentWeatherString = txtPhenomena.Text

        '----------------------------------------------------------   ' Cloud
        LRGenerator.Clouds.Clear()
        For Each Item In lstCloudRwy.Items
            ' Cloud columns are passed in reverse order, column 5 first and column 0 last, so the
            ' constructor's parameter order is the mirror of the list layout.
            LRGenerator.Clouds.Add(New clsCloud(Item.SubItems(5).Text, Item.SubItems(4).Text, Item.SubItems(3).Text, Item.SubItems(2).Text, Item.SubItems(1).Text, Item.SubItems(0).Text))
        Next


        '----------------------------------------------------------   ' Temp & Dew & Pressure
        LRGenerator.TEMP.AirTemperature = Math.Round(Val(Trim(txtAirTemp.Text)), 1)
        LRGenerator.DEWP.Dewpoint = Math.Round(Val(Trim(txtDewPoint.Text)), 1)
        LRGenerator.DEWP.Dewpoint = Math.Round(Val(Trim(txtDewPoint.Text)), 1)
        LRGenerator.QNH.QNH = Math.Round(Val(Trim(txtQNH.Text)), 1)
        LRGenerator.QFEValue = Math.Round(Val(Trim(txtQFE.Text)), 1)

        LRGenerator.QFE.Clear()
        For Each Item In lstQFERwy.Items
            ' Only the fourth column is converted to a number with Val; the first three are passed
            ' as text.
            LRGenerator.QFE.Add(New clsQFE(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Val(Item.SubItems(3).Text)))
        Next


        '----------------------------------------------------------    ' Supplementary Information
        LRGenerator.SupplementaryInfo.Clear()
        For Each Item In lstSupplementaryInfo.Items
            ' As with clouds, the seven columns are passed in reverse, 6 down to 0.
            LRGenerator.SupplementaryInfo.Add(New clsSupplementaryInfo(Item.SubItems(6).Text, Item.SubItems(5).Text, Item.SubItems(4).Text, Item.SubItems(3).Text, Item.SubItems(2).Text, Item.SubItems(1).Text, Item.SubItems(0).text))
        Next

        ' The generated text replaces the result box contents entirely.
        txtResult.Text = LRGenerator.GenLocalRoutine
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindSpeed_mps_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Digits (Char.IsNumber also accepts other Unicode numeric characters), backspace and the
        ' decimal point pass through. Any other key character is overwritten so it is not typed as
        ' entered.
        If Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "." Then
            Exit Sub
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtWindSpeed_Max_mps_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Same character filter as the mean wind speed box.
        If Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "." Then
            Exit Sub
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtGustWindSpeed_mps_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub txtdndndn_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The check is deferred while focus is still in either direction box, so it runs only once
        ' the pair has been left. It is also skipped until both boxes have text.
        If txtWinddndndn.Focused = True Or txtWinddxdxdx.Focused = True Then Exit Sub
        If txtWinddndndn.TextLength <= 0 Or txtWinddxdxdx.TextLength <= 0 Then Exit Sub

        Dim Min As Integer = Val(txtWinddndndn.Text)
        Dim Max As Integer = Val(txtWinddxdxdx.Text)
        ' Delta is the clockwise sector from the minimum to the maximum direction; adding 360
        ' keeps it non-negative. For example, min 300 and max 60 give (60 - 300 + 360) Mod 360 =
        ' 120.
        Dim Delta = ((Max - Min) + 360) Mod 360


        ' Sectors from 60 to 180 degrees inclusive are accepted. Min 10 and max 50 give 40, which
        ' shows message "_0114" in the language read from the registry and returns focus to the
        ' minimum box.
        If Delta < 60 OrElse Delta > 180 Then
            MsgBox(GetMsgByCode_Lang("_0114", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            txtWinddndndn.Focus()
        End If
    End Sub


    Private Sub txtVisibilityChange_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The method recurses through the control tree, and only controls without children are
    ''' changed, so containers keep their own text. Checkboxes fall into the empty branch and keep
    ''' their state.
    ''' </summary>
    Private Sub _clear_texts(ByVal ctrl As Control)
        If ctrl.Controls.Count > 0 Then
            For Each _ctrl As Control In ctrl.Controls
                _clear_texts(_ctrl)
            Next
        Else
            If TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
                If TypeOf ctrl Is ComboBox Then
                    ' Blanking a combo box and then selecting index 0 leaves it showing its first
                    ' item; empty combo boxes stay blank.
                    If CType(ctrl, ComboBox).Items.Count > 0 Then
                        CType(ctrl, ComboBox).SelectedIndex = 0
                    End If
                End If
            ElseIf TypeOf ctrl Is CheckBox Then
            End If
        End If
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Starting from the form itself, the reset covers every nested text box and combo box.
        _clear_texts(Me)
    End Sub

    Private Sub txtVVisibility_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtHVisibility_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtMidCloudAmount_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtHighCloudAmount_EnabledChanged0(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLowCloudAmount1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLowCloudAmount2_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLowCloudAmount2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLowCloudAmount3_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLowCloudAmount3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtMidCloudAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtHighCloudAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub comboLowCloudType1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With CType(sender, ComboBox)
                ' A disabled combo box is reset to its first entry. Any exception, for example
                ' from a sender that is not a ComboBox or one with no items, is swallowed.
                If .Enabled = False Then .SelectedIndex = 0
            End With
        Catch ex As Exception

        End Try

    End Sub
End Class
