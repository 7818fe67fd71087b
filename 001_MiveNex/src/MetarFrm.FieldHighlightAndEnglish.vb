' Gives the METAR entry form's text fields shared on-screen behaviour and an English set of
' captions. Each edit in a listed field copies its text into one floating label. Outside English
' mode, that label is also moved and resized around the field. Gaining focus paints a field sky
' blue, and losing focus paints it back in one of three group colours, so the highlight follows
' the field being edited. setToEnglish replaces control captions with entries from the English
' resource set and rebuilds the drop-down lists. Text comparison mode is Text, so the language
' check ignores case.
Option Compare Text

Imports System.Xml.Serialization

Imports System.Drawing.Printing
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.IO.Ports


Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shares one label, lblToolTip, among all listed fields. Each keystroke overwrites the label's
    ''' text with the text of the field that changed, so it shows only the latest edited field.
    ''' Position and size are recalculated only when the stored language is not English.
    ''' </summary>
    Private Sub all_TextChanged(sender As Object, e As EventArgs) _
    Handles txtdxdxdx.TextChanged, txtdndndn.TextChanged, txtGustWindSpeed_mps.TextChanged, txtWindSpeed_mps.TextChanged, txtWindDirection.TextChanged, txtVisibilityChange.TextChanged, _
     txtVVisibility.TextChanged, txtHVisibility.TextChanged, txtPhenomena.TextChanged, txtPrePhenomena.TextChanged, txtLowCloudHeight3.TextChanged, txtLowCloudAmount1.TextChanged, txtLowCloudHeight2.TextChanged, _
    txtLowCloudAmount2.TextChanged, txtLowCloudHeight1.TextChanged, txtLowCloudAmount3.TextChanged, txtMidCloudHeight.TextChanged, txtMidCloudAmount.TextChanged, txtHighCloudHeight.TextChanged, _
    txtHighCloudAmount.TextChanged, txtRVR1maxVis.TextChanged, txtRVR1minVis.TextChanged, txtRVR1meanVis.TextChanged, txtRVR1band.TextChanged, txtWSband1.TextChanged, _
    txtSeaTemp.TextChanged, txtBandNumber.TextChanged, txtRVR4band.TextChanged, txtRVR4meanVis.TextChanged, txtRVR4minVis.TextChanged, txtRVR4maxVis.TextChanged, _
    txtRVR3band.TextChanged, txtRVR3meanVis.TextChanged, txtRVR3minVis.TextChanged, txtRVR3maxVis.TextChanged, txtRVR2band.TextChanged, txtRVR2meanVis.TextChanged, _
    txtRVR2minVis.TextChanged, txtRVR2maxVis.TextChanged, txtBandCoefficient.TextChanged, txtBandPolution.TextChanged, txtWSband3.TextChanged, txtWSband2.TextChanged, _
    txtRMK.TextChanged, txtSP.TextChanged, txtRH.TextChanged, txtDewPoint.TextChanged, txtQFE_COR.TextChanged, txtAssignetTemp.TextChanged, txtWetTemperature.TextChanged, _
     txtReadPressure.TextChanged, txtQFE.TextChanged, txtQNH.TextChanged, txtAirTemp.TextChanged, txtQNH_inch.TextChanged

        ' Any exception is caught and discarded. A failure, for example a sender without the
        ' late-bound members used below, leaves the label partly updated and typing unaffected.
        Try
            lblToolTip.Enabled = True
            lblToolTip.Visible = True
            ' sender is typed Object, so Text, PointToScreen, FindForm, ClientRectangle, Height
            ' and Width are resolved late, at run time, against the actual control.
            lblToolTip.Text = sender.Text

            ' p is the screen position of the field's own client origin.
            Dim p As Point = sender.PointToScreen(New Point(0, 0))
            ' pt converts the field's client-rectangle location through the owning form rather
            ' than the field, so it is measured from the form's client origin.
            Dim pt As Point = sender.FindForm().PointToScreen(sender.ClientRectangle.Location)

            ' The registry is read on every text change. The English branch is empty on purpose,
            ' so in English mode the label keeps whatever location and size it already had.
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
            Else
                ' The X part is the form value minus the field value, while the Y part is the
                ' field value minus the form value. For example, pt = (100, 200) and p = (160,
                ' 320) give (100 - 160, 320 - 200) = (-60, 120).
                Dim PointByPutter As Point = New Point(pt.X - p.X, p.Y - pt.Y)

                ' Chooses the smaller offset when the label would otherwise go above the top (Y -
                ' 25 < 0) or left of the leftmost edge (X - 35 < 0). For example, (50, 20) fails
                ' on Y and lands at (43, -5). (80, 100) passes both checks and lands at (40, 70).
                If (PointByPutter.Y - 25 < 0) Or (PointByPutter.X - 35 < 0) Then
                    lblToolTip.Location = New Point(PointByPutter.X - 7, PointByPutter.Y - 25)
                Else
                    lblToolTip.Location = New Point(PointByPutter.X - 40, PointByPutter.Y - 30)
                End If
                ' The label is made larger than the field, 10 pixels taller and 25 pixels wider,
                ' so it can frame the field when placed at the offsets above.
                lblToolTip.Height = sender.Height + 10
                lblToolTip.Width = sender.Width + 25
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the Thistle colour for the four fields handled here (SP, wet temperature, QNH and
    ''' QNH in inches). This undoes the sky-blue focus colour from all_GotFocus.
    ''' </summary>
    Private Sub all_LostFocus_mohasebati(sender As Object, e As EventArgs) _
          Handles txtSP.LostFocus, txtWetTemperature.LostFocus, txtQNH.LostFocus, txtQNH_inch.LostFocus
        _Removecolor_texts_Mohasebati(CType(sender, Control))
    End Sub
    ''' <summary>
    ''' Restores LemonChiffon for the largest group of fields, mostly visibility, phenomena, cloud,
    ''' RVR, band and remark entries. Every field listed in all_TextChanged also appears in exactly
    ''' one of the three LostFocus handlers.
    ''' </summary>
    Private Sub all_LostFocus_EnterData(sender As Object, e As EventArgs) _
    Handles txtHVisibility.LostFocus, txtBandPolution.LostFocus, txtBandCoefficient.LostFocus, _
           txtVisibilityChange.LostFocus, txtVVisibility.LostFocus, txtPhenomena.LostFocus, txtPrePhenomena.LostFocus, txtLowCloudHeight3.LostFocus, txtLowCloudAmount3.LostFocus, txtLowCloudHeight2.LostFocus, _
           txtLowCloudAmount2.LostFocus, txtLowCloudHeight1.LostFocus, txtLowCloudAmount1.LostFocus, txtMidCloudHeight.LostFocus, txtMidCloudAmount.LostFocus, txtHighCloudHeight.LostFocus, _
           txtHighCloudAmount.LostFocus, txtRVR1maxVis.LostFocus, txtRVR1minVis.LostFocus, txtRVR1meanVis.LostFocus, txtRVR1band.LostFocus, txtWSband1.LostFocus, _
           txtSeaTemp.LostFocus, txtBandNumber.LostFocus, txtRVR4band.LostFocus, txtRVR4meanVis.LostFocus, txtRVR4minVis.LostFocus, txtRVR4maxVis.LostFocus, _
           txtRVR3band.LostFocus, txtRVR3meanVis.LostFocus, txtRVR3minVis.LostFocus, txtRVR3maxVis.LostFocus, txtRVR2band.LostFocus, txtRVR2meanVis.LostFocus, _
           txtRVR2minVis.LostFocus, txtRVR2maxVis.LostFocus, txtWSband3.LostFocus, txtWSband2.LostFocus, txtRMK.LostFocus, txtQFE_COR.LostFocus, txtAssignetTemp.LostFocus, _
            txtReadPressure.LostFocus
        _Removecolor_texts_EnterData(CType(sender, Control))
    End Sub
    ''' <summary>
    ''' Restores PaleGreen for the wind, relative humidity, dew point, QFE and air temperature
    ''' fields.
    ''' </summary>
    Private Sub all_LostFocus_FromSensor(sender As Object, e As EventArgs) _
  Handles txtdxdxdx.LostFocus, txtdndndn.LostFocus, txtGustWindSpeed_mps.LostFocus, txtWindSpeed_mps.LostFocus, txtWindDirection.LostFocus, txtRH.LostFocus, txtDewPoint.LostFocus, txtQFE.LostFocus, txtAirTemp.LostFocus
        _Removecolor_texts_FromSensor(CType(sender, Control))
    End Sub
    ''' <summary>
    ''' Paints the focused field sky blue. The matching LostFocus handler must list the same field,
    ''' otherwise the field keeps the focus colour after it is left.
    ''' </summary>
    Private Sub all_GotFocus(sender As Object, e As EventArgs) _
    Handles txtdxdxdx.GotFocus, txtdndndn.GotFocus, txtGustWindSpeed_mps.GotFocus, txtWindSpeed_mps.GotFocus, txtWindDirection.GotFocus, txtVisibilityChange.GotFocus, txtVVisibility.GotFocus, txtHVisibility.GotFocus, _
           txtPhenomena.GotFocus, txtPrePhenomena.GotFocus, txtLowCloudHeight3.GotFocus, txtLowCloudAmount3.GotFocus, txtLowCloudHeight2.GotFocus, txtLowCloudAmount2.GotFocus, txtLowCloudHeight1.GotFocus, _
           txtLowCloudAmount1.GotFocus, txtMidCloudHeight.GotFocus, txtMidCloudAmount.GotFocus, txtHighCloudHeight.GotFocus, txtHighCloudAmount.GotFocus, txtRVR1maxVis.GotFocus, txtRVR1minVis.GotFocus, txtRVR1meanVis.GotFocus, _
           txtRVR1band.GotFocus, txtWSband1.GotFocus, txtSeaTemp.GotFocus, txtBandNumber.GotFocus, txtRVR4band.GotFocus, txtRVR4meanVis.GotFocus, txtRVR4minVis.GotFocus, txtRVR4maxVis.GotFocus, txtRVR3band.GotFocus, _
           txtRVR3meanVis.GotFocus, txtRVR3minVis.GotFocus, txtRVR3maxVis.GotFocus, txtRVR2band.GotFocus, txtRVR2meanVis.GotFocus, txtRVR2minVis.GotFocus, txtRVR2maxVis.GotFocus, txtBandCoefficient.GotFocus, txtBandPolution.GotFocus, _
           txtWSband3.GotFocus, txtWSband2.GotFocus, txtRMK.GotFocus, txtSP.GotFocus, txtRH.GotFocus, txtDewPoint.GotFocus, txtQFE_COR.GotFocus, txtAssignetTemp.GotFocus, txtWetTemperature.GotFocus, txtReadPressure.GotFocus, txtQFE.GotFocus, txtQNH.GotFocus, _
           txtAirTemp.GotFocus, txtQNH_inch.GotFocus

        ' The CType cast throws if a handled sender is not a Control. All senders listed here are
        ' text boxes, so the cast succeeds.
        _Fillcolor_texts(CType(sender, Control))

    End Sub

    ''' <summary>
    ''' Each colour helper only sets BackColor. To regroup a field, move it to another LostFocus
    ''' Handles list; to change the colour of a whole group, edit the helper.
    ''' </summary>
    Private Sub _Removecolor_texts_Mohasebati(ByVal ctrl As System.Windows.Forms.Control)
        ctrl.BackColor = System.Drawing.Color.Thistle
    End Sub
    Private Sub _Removecolor_texts_FromSensor(ByVal ctrl As System.Windows.Forms.Control)
        ctrl.BackColor = System.Drawing.Color.PaleGreen
    End Sub
    Private Sub _Removecolor_texts_EnterData(ByVal ctrl As System.Windows.Forms.Control)
        ctrl.BackColor = System.Drawing.Color.LemonChiffon

    End Sub

    ''' <summary>
    ''' Called only from all_GotFocus. The colour must differ from the three group colours so the
    ''' focused field stands out.
    ''' </summary>
    Private Sub _Fillcolor_texts(ByVal ctrl As System.Windows.Forms.Control)
        ctrl.BackColor = System.Drawing.Color.LightSkyBlue
    End Sub
    ''' <summary>
    ''' Swaps visible captions to the English resource strings and repopulates the correction and
    ''' RVR change drop-downs. It does not change the stored language setting.
    ''' </summary>
    Private Sub setToEnglish()
        ' Because a single outer Try covers the caption block, an exception on any caption skips
        ' all later captions and every list rebuild. The failure is then discarded silently.
        Try
            ' Each caption is read from the RsrcMetarFrmEng resource entry named after its
            ' control, so a renamed control also needs its resource entry renamed.
            btnClear.Text = My.Resources.RsrcMetarFrmEng.btnClear
            btnPhenomena.Text = My.Resources.RsrcMetarFrmEng.btnPhenomena
            btnPrePhenomena.Text = My.Resources.RsrcMetarFrmEng.btnPrePhenomena
            btnRefresh.Text = My.Resources.RsrcMetarFrmEng.btnRefresh
            btnReport.Text = My.Resources.RsrcMetarFrmEng.btnReport
            Button2.Text = My.Resources.RsrcMetarFrmEng.Button2
            Button3.Text = My.Resources.RsrcMetarFrmEng.Button3
            Button4.Text = My.Resources.RsrcMetarFrmEng.Button4
            Button5.Text = My.Resources.RsrcMetarFrmEng.Button5
            Button7.Text = My.Resources.RsrcMetarFrmEng.Button7
            chbxBufr.Text = My.Resources.RsrcMetarFrmEng.chbxBufr
            chbxSending.Text = My.Resources.RsrcMetarFrmEng.chbxSending
            chbxSMS.Text = My.Resources.RsrcMetarFrmEng.chbxSMS
            chkAuto.Text = My.Resources.RsrcMetarFrmEng.chkAuto
            chkCOR.Text = My.Resources.RsrcMetarFrmEng.chkCOR
            chkOver10k.Text = My.Resources.RsrcMetarFrmEng.chkOver10k
            chkVRB.Text = My.Resources.RsrcMetarFrmEng.chkVRB
            chkWindshrAll.Text = My.Resources.RsrcMetarFrmEng.chkWindshrAll
            GroupBox10.Text = My.Resources.RsrcMetarFrmEng.GroupBox10
            GroupBox11.Text = My.Resources.RsrcMetarFrmEng.GroupBox11
            GroupBox4.Text = My.Resources.RsrcMetarFrmEng.GroupBox4
            GroupBox5.Text = My.Resources.RsrcMetarFrmEng.GroupBox5
            GroupBox8.Text = My.Resources.RsrcMetarFrmEng.GroupBox8
            GroupBox9.Text = My.Resources.RsrcMetarFrmEng.GroupBox9
            Grp.Text = My.Resources.RsrcMetarFrmEng.Grp
            grpLowClouds.Text = My.Resources.RsrcMetarFrmEng.grpLowClouds
            GrpWind.Text = My.Resources.RsrcMetarFrmEng.GrpWind
            Label121.Text = My.Resources.RsrcMetarFrmEng.Label121
            Label122.Text = My.Resources.RsrcMetarFrmEng.Label122
            Label123.Text = My.Resources.RsrcMetarFrmEng.Label123
            Label124.Text = My.Resources.RsrcMetarFrmEng.Label124
            Label125.Text = My.Resources.RsrcMetarFrmEng.Label125
            Label126.Text = My.Resources.RsrcMetarFrmEng.Label126
            Label20.Text = My.Resources.RsrcMetarFrmEng.Label20
            Label21.Text = My.Resources.RsrcMetarFrmEng.Label21
            Label22.Text = My.Resources.RsrcMetarFrmEng.Label22
            Label31.Text = My.Resources.RsrcMetarFrmEng.Label31
            Label32.Text = My.Resources.RsrcMetarFrmEng.Label32
            Label33.Text = My.Resources.RsrcMetarFrmEng.Label33
            Label34.Text = My.Resources.RsrcMetarFrmEng.Label34
            Label35.Text = My.Resources.RsrcMetarFrmEng.Label35
            Label4.Text = My.Resources.RsrcMetarFrmEng.Label4
            Label40.Text = My.Resources.RsrcMetarFrmEng.Label40
            Label41.Text = My.Resources.RsrcMetarFrmEng.Label41
            Label42.Text = My.Resources.RsrcMetarFrmEng.Label42
            Label44.Text = My.Resources.RsrcMetarFrmEng.Label44
            Label45.Text = My.Resources.RsrcMetarFrmEng.Label45
            Label46.Text = My.Resources.RsrcMetarFrmEng.Label46
            Label5.Text = My.Resources.RsrcMetarFrmEng.Label5
            Label52.Text = My.Resources.RsrcMetarFrmEng.Label52
            Label54.Text = My.Resources.RsrcMetarFrmEng.Label54
            Label55.Text = My.Resources.RsrcMetarFrmEng.Label55
            Label58.Text = My.Resources.RsrcMetarFrmEng.Label58
            Label73.Text = My.Resources.RsrcMetarFrmEng.Label73
            Label74.Text = My.Resources.RsrcMetarFrmEng.Label74
            Label75.Text = My.Resources.RsrcMetarFrmEng.Label75
            Label76.Text = My.Resources.RsrcMetarFrmEng.Label76
            Label77.Text = My.Resources.RsrcMetarFrmEng.Label77
            Label78.Text = My.Resources.RsrcMetarFrmEng.Label78
            Label93.Text = My.Resources.RsrcMetarFrmEng.Label93
            Label94.Text = My.Resources.RsrcMetarFrmEng.Label94
            lblAVGHVis.Text = My.Resources.RsrcMetarFrmEng.lblAVGHVis
            lblDates.Text = My.Resources.RsrcMetarFrmEng.lblDates
            lblDeg1.Text = My.Resources.RsrcMetarFrmEng.lblDeg1
            lblDeg2.Text = My.Resources.RsrcMetarFrmEng.lblDeg2
            lblDir.Text = My.Resources.RsrcMetarFrmEng.lblDir
            lblHour.Text = My.Resources.RsrcMetarFrmEng.lblHour
            lblM1.Text = My.Resources.RsrcMetarFrmEng.lblM1
            lblM2.Text = My.Resources.RsrcMetarFrmEng.lblM2
            lblM3.Text = My.Resources.RsrcMetarFrmEng.lblM3
            lblMaxVis.Text = My.Resources.RsrcMetarFrmEng.lblMaxVis
            lblMinVis.Text = My.Resources.RsrcMetarFrmEng.lblMinVis
            lblMS1.Text = My.Resources.RsrcMetarFrmEng.lblMS1
            lblMS2.Text = My.Resources.RsrcMetarFrmEng.lblMS2
            lblParallelBand.Text = My.Resources.RsrcMetarFrmEng.lblParallelBand
            lblPreveiling.Text = My.Resources.RsrcMetarFrmEng.lblPreveiling
            lblRVRBand.Text = My.Resources.RsrcMetarFrmEng.lblRVRBand
            lblupdateDateTimeText.Text = My.Resources.RsrcMetarFrmEng.lblupdateDateTimeText
            lblVerticalVis.Text = My.Resources.RsrcMetarFrmEng.lblVerticalVis
            lblVisChange1.Text = My.Resources.RsrcMetarFrmEng.lblVisChange1
            lblVisChange2.Text = My.Resources.RsrcMetarFrmEng.lblVisChange2
            lblVisibilityChange.Text = My.Resources.RsrcMetarFrmEng.lblVisibilityChange
            lblWchange.Text = My.Resources.RsrcMetarFrmEng.lblWchange
            lblWD.Text = My.Resources.RsrcMetarFrmEng.lblWD
            lblWgusty.Text = My.Resources.RsrcMetarFrmEng.lblWgusty
            lblWS.Text = My.Resources.RsrcMetarFrmEng.lblWS
            radioMetar.Text = My.Resources.RsrcMetarFrmEng.radioMetar
            radioMetarHalf.Text = My.Resources.RsrcMetarFrmEng.radioMetarHalf
            radioSpeci.Text = My.Resources.RsrcMetarFrmEng.radioSpeci
            ' Sets the window title, which belongs to the form itself rather than a child control.
            Me.Text = My.Resources.RsrcMetarFrmEng.Text
            Label66.Text = My.Resources.RsrcMetarFrmEng.Label66
            GroupBox3.Text = My.Resources.RsrcMetarFrmEng.GroupBox3
            ' Updates the caption of btnMohasebati, whose name matches the Thistle colour group
            ' handled by _Removecolor_texts_Mohasebati.
            btnMohasebati.Text = My.Resources.RsrcMetarFrmEng.btnMohasebati

            ' Each list rebuild has its own Try, so a failure in one list does not stop the
            ' others. The failed list may be left cleared or only partly filled.
            Try
                ' Clearing first prevents duplicate items when the method runs more than once. Any
                ' earlier selection is lost because those items are removed.
                Me.comboCOR.Items.Clear()
                ' The list order becomes "-" at index 0, then the three English resource entries
                ' at indexes 1 to 3.
                Me.comboCOR.Items.Add("-")
                Me.comboCOR.Items.Add(My.Resources.RsrcMetarFrmEng.comboCOR0)
                Me.comboCOR.Items.Add(My.Resources.RsrcMetarFrmEng.comboCOR1)
                Me.comboCOR.Items.Add(My.Resources.RsrcMetarFrmEng.comboCOR2)

            Catch ex As Exception

            End Try

            ' RVR change lists add a fifth item, "/", at index 4, after the same "-" and three
            ' resource entries. This gives them five items, whereas comboCOR has four.
            Try
                Me.comboRVR1changeVis.Items.Clear()
                Me.comboRVR1changeVis.Items.Add("-")
                Me.comboRVR1changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR1changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR1changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR1changeVis.Items.Add("/")
            Catch ex As Exception

            End Try

            ' The second to fourth RVR lists reuse the comboRVR1changeVis0 to comboRVR1changeVis2
            ' resources, so all eight RVR change lists show identical item text.
            Try
                Me.comboRVR2changeVis.Items.Clear()
                Me.comboRVR2changeVis.Items.Add("-")
                Me.comboRVR2changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR2changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR2changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR2changeVis.Items.Add("/")
            Catch ex As Exception

            End Try

            Try
                Me.comboRVR3changeVis.Items.Clear()
                Me.comboRVR3changeVis.Items.Add("-")
                Me.comboRVR3changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR3changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR3changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR3changeVis.Items.Add("/")
            Catch ex As Exception

            End Try

            Try
                Me.comboRVR4changeVis.Items.Clear()
                Me.comboRVR4changeVis.Items.Add("-")
                Me.comboRVR4changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR4changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR4changeVis.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR4changeVis.Items.Add("/")
            Catch ex As Exception

            End Try

            ' The lists ending in 2 repeat the same five-item pattern for a second change value
            ' per RVR band.
            Try
                Me.comboRVR1changeVis2.Items.Clear()
                Me.comboRVR1changeVis2.Items.Add("-")
                Me.comboRVR1changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR1changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR1changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR1changeVis2.Items.Add("/")
            Catch ex As Exception

            End Try

            ' Identical to the block above except for the target list, comboRVR2changeVis2. A
            ' change to the shared item order must be repeated in all eight RVR blocks.
            Try
                Me.comboRVR2changeVis2.Items.Clear()
                Me.comboRVR2changeVis2.Items.Add("-")
                Me.comboRVR2changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR2changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR2changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR2changeVis2.Items.Add("/")
            Catch ex As Exception

            End Try

            ' Another copy of the five-item RVR pattern, for comboRVR3changeVis2.
            Try
                Me.comboRVR3changeVis2.Items.Clear()
                Me.comboRVR3changeVis2.Items.Add("-")
                Me.comboRVR3changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR3changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR3changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR3changeVis2.Items.Add("/")
            Catch ex As Exception

            End Try

            ' The last RVR block fills comboRVR4changeVis2. After this, every RVR change list
            ' holds "-", three English entries and "/".
            Try
                Me.comboRVR4changeVis2.Items.Clear()
                Me.comboRVR4changeVis2.Items.Add("-")
                Me.comboRVR4changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis0)
                Me.comboRVR4changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis1)
                Me.comboRVR4changeVis2.Items.Add(My.Resources.RsrcMetarFrmEng.comboRVR1changeVis2)
                Me.comboRVR4changeVis2.Items.Add("/")
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

End Class
