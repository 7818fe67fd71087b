' Collects the cloud, visibility, wind, RVR, pressure, temperature and supplementary-information
' entries of the local routine form and previews each section of the report. Add buttons copy the
' entry controls into a list-view row and then reset those controls. Check-box and option handlers
' enable or disable related fields. Each preview link clears the matching LRGenerator collection,
' rebuilds it from the list rows, copies scalar values across, and shows the generator's result in
' a message box. Option Compare Text makes string comparisons in this file, such as the "-"
' checks, case-insensitive.
Option Compare Text

Imports System.Data
Imports System.Math

Partial Public Class frmLocalRoutine
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters typed cloud amounts. A digit 1 to 8 first clears the box and limits it to one
    ''' character, so the new digit replaces the old one: with "5" shown, typing 3 leaves "3". T or
    ''' t fills in "TR" with a two-character limit. Backspace is passed through unchanged, and every
    ''' other key, including 0 and 9, is rejected.
    ''' </summary>
    Private Sub txtCloudAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCloudAmount.KeyPress

        Select Case e.KeyChar
            Case "1", "2", "3", "4", "5", "6", "7", "8"
                txtCloudAmount.Clear()
                txtCloudAmount.MaxLength = 1
            Case "t", "T"
                txtCloudAmount.MaxLength = 2
                txtCloudAmount.Text = "TR"
            Case Chr(8)
            Case Else
                e.KeyChar = ""

        End Select
    End Sub

    Private Sub txtCloudAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The parallel-bands choice is only available while a band number has been typed.
    ''' </summary>
    Private Sub txtCloudBandNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCloudBandNo.TextChanged
        If txtCloudBandNo.TextLength > 0 Then
            cboCloudParallBands.Enabled = True
        Else
            cboCloudParallBands.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A seen sky and vertical visibility exclude each other, so this toggles the two groups of
    ''' fields in opposite directions.
    ''' </summary>
    Private Sub optSkySeen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSkySeen.CheckedChanged
        If optSkySeen.Checked Then
            cboCloudType.Enabled = True
            txtCloudAmount.Enabled = True
            txtCloudHeight.Enabled = True
            txtVerticalVisibility.Enabled = False

        Else
            cboCloudType.Enabled = False
            txtCloudAmount.Enabled = False
            txtCloudHeight.Enabled = False
            txtVerticalVisibility.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Writes the flag straight into LRGenerator, so it applies to every later preview.
    ''' </summary>
    Private Sub chkAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAuto.CheckedChanged
        If chkAuto.Checked Then
            LRGenerator.Auto = True
        Else
            LRGenerator.Auto = False
        End If

    End Sub

    Private Sub btnCloudAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloudAdd.Click
        With lstCloudRwy.Items
            ' Columns are, in order, vertical visibility, height, type, amount, parallel bands and
            ' band number, and a "-" selection is stored as empty text. LinkLabel4_LinkClicked
            ' reads them back in reverse order.
            .Add(New ListViewItem(New String() {txtVerticalVisibility.Text, txtCloudHeight.Text, CStr(IIf(cboCloudType.Text = "-", "", cboCloudType.Text)), txtCloudAmount.Text, CStr(IIf(cboCloudParallBands.Text = "-", "", cboCloudParallBands.Text)), txtCloudBandNo.Text}))
        End With
        txtCloudBandNo.Clear()
        ' Index 0 is treated as the neutral entry when the combos are reset for the next row.
        cboCloudParallBands.SelectedIndex = 0
        cboCloudType.SelectedIndex = 0
        txtCloudAmount.Clear()
        txtCloudHeight.Clear()
        txtVerticalVisibility.Clear()


    End Sub

    Private Sub btnCloudRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloudRemove.Click
        Try
            ' Removes only the first selected row. With nothing selected, SelectedIndices(0)
            ' throws, the empty Catch swallows the error, and the click does nothing.
            Me.lstCloudRwy.Items.RemoveAt(Me.lstCloudRwy.SelectedIndices(0))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
    End Sub

    Private Sub frmLocalRoutine_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub frmLocalRoutine_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub btnReport_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub btnVisAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisAdd.Click


    End Sub

    Private Sub btnVisRemove_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisRemove.Click


    End Sub

    Private Sub btnWindAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindAdd.Click


    End Sub

    Private Sub lstRVRRwy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRVRRwy.SelectedIndexChanged

    End Sub

    Private Sub chkOver10k_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOver10k.CheckedChanged
        ' Over 10 km locks prevailing visibility at 9999. Unchecking clears the box so a real
        ' value must be typed.
        If chkOver10k.Checked Then
            txtVisPrevailingView.Text = "9999"
            txtVisPrevailingView.Enabled = False
        Else
            txtVisPrevailingView.Text = ""
            txtVisPrevailingView.Enabled = True
        End If

    End Sub

    Private Sub btnPhenomena_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhenomena.Click
        ' Opens the phenomena dialog modally with the visibility and wind inputs left empty and
        ' only the humidity text supplied.
        Dim frmMetarHazer As New frmMetarHazerLocal

        With frmMetarHazer

            .Horiz_Visibility = ""
            .Over10k = False
            .VisibilityChanges = ""
            .WindSpeed_mps = ""
            .RelativeHumidity = txtHumidity.Text
            .ShowDialog()
            ' The result is read after ShowDialog returns, and a trailing space is appended. The
            ' form is disposed explicitly because a dialog shown with ShowDialog is not disposed
            ' when it closes.
            txtPhenomena.Text = .PresentWeatherString & " "
            .Dispose()
        End With
        txtPhenomena.Select()

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub btnPrePhenomena_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrePhenomena.Click
        ' Same modal pattern for past weather, without the trailing space.
        Dim frmMetarGozashteHazer As New frmMetarGozashteLocal

        With frmMetarGozashteHazer
            .ShowDialog()
            txtPrePhenomena.Text = .PrePresentWeatherString
            .Dispose()
        End With
        txtPrePhenomena.Select()


    End Sub

    Private Sub lnkWind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWind.LinkClicked

        LRGenerator.WindSpeedUnit = comboWindSpeedUnit.Text
        LRGenerator.Wind_Direction = txtWindDirection.Text
        LRGenerator.Wind_Speed = txtWindSpeed_mps.Text
        LRGenerator.Wind_Max_Direction = txtWinddndndn.Text
        LRGenerator.Wind_Min_Direction = txtWinddxdxdx.Text
        LRGenerator.Wind_Max_Speed = txtWindSpeed_Max_mps.Text
        LRGenerator.Wind_Min_Speed = txtWindSpeed_Min_mps.Text
        LRGenerator.Wind_VRB = chkWindVRB.Checked

        ' Clearing first keeps repeated previews from accumulating duplicate runway rows. Each row
        ' must have at least nine subitems, or SubItems(8) throws.
        LRGenerator.Wind_Runway.Clear()
        For Each Item As Object In lstWindRunway.Items
            LRGenerator.Wind_Runway.Add(New clsSurfaceWind(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Item.SubItems(3).Text, Item.SubItems(4).Text, Item.SubItems(5).Text, Item.SubItems(6).Text, Item.SubItems(7).Text, Item.SubItems(8).Text))
        Next
        MsgBox(LRGenerator.SurfaceWindGetResult())

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LRGenerator.Visibility = txtVisPrevailingView.Text
        ' Rebuilds runway visibility from the first four columns of each row.
        LRGenerator.Visibility_Runway.Clear()
        For Each Item As Object In lstVisRwy.Items
            LRGenerator.Visibility_Runway.Add(New clsVisibility(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Item.SubItems(3).Text))
        Next
        MsgBox(LRGenerator.VisibilityGetResult())

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' Each RVR row supplies six columns to clsRVR.
        LRGenerator.RVR.Clear()
        For Each Item As Object In lstRVRRwy.Items
            LRGenerator.RVR.Add(New clsRVR(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Item.SubItems(3).Text, Item.SubItems(4).Text, Item.SubItems(5).Text))
        Next
        MsgBox(LRGenerator.RVRGetResult())
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked

        LRGenerator.Clouds.Clear()

        For Each Item As Object In lstCloudRwy.Items
            ' clsCloud receives the columns reversed: band number first and vertical visibility
            ' last, matching the order btnCloudAdd_Click wrote them.
            LRGenerator.Clouds.Add(New clsCloud(Item.SubItems(5).Text, Item.SubItems(4).Text, Item.SubItems(3).Text, Item.SubItems(2).Text, Item.SubItems(1).Text, Item.SubItems(0).Text))
        Next

        MsgBox(LRGenerator.CloudGetResult())


    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked

        ' Val reads the leading number and returns 0 for non-numeric text. Round uses banker's
        ' rounding, so " 12.25 " becomes 12.25 and then 12.2.
        LRGenerator.QFEValue = Round(Val(Trim(txtQFE.Text)), 1)
        LRGenerator.QFE.Clear()
        For Each Item As Object In lstQFERwy.Items
            ' The fourth column is converted with Val, while the other three are passed as text.
            LRGenerator.QFE.Add(New clsQFE(Item.SubItems(0).Text, Item.SubItems(1).Text, Item.SubItems(2).Text, Val(Item.SubItems(3).Text)))
        Next
        MsgBox(LRGenerator.QFEGetResult())

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked


        ' Same Trim, Val and one-decimal rounding as QFE, applied to air temperature.
        LRGenerator.TEMP.AirTemperature = Round(Val(Trim(txtAirTemp.Text)), 1)
        MsgBox(LRGenerator.TEMPGetResult())
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        ' Same conversion for QNH.
        LRGenerator.QNH.QNH = Round(Val(Trim(txtQNH.Text)), 1)
        MsgBox(LRGenerator.QNHGetResult())

    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked

        ' Same conversion for dew point.
        LRGenerator.DEWP.Dewpoint = Round(Val(Trim(txtDewPoint.Text)), 1)
        MsgBox(LRGenerator.DEWPGetResult())


    End Sub

    Private Sub cboSISigPhenomena_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSISigPhenomena.SelectedIndexChanged
        ' Choosing a real phenomenon switches the row to phenomenon mode. If wind shear was
        ' checked, unchecking it runs chkSIWindSheer_CheckedChanged, which disables the height
        ' box, so the following line must re-enable it afterwards.
        If cboSISigPhenomena.SelectedItem <> "-" Then
            btnSIAdd.Enabled = True
            chkSIWindSheer.Checked = False
            txtSIPhenomaHeight.Enabled = True
        Else
        End If
    End Sub

    Private Sub chkSIWindSheer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSIWindSheer.CheckedChanged


        ' Checking wind shear enables the add button and the direction, speed and height fields.
        ' Setting the combo to index 0 can fire cboSISigPhenomena_SelectedIndexChanged before the
        ' fields are enabled.
        If chkSIWindSheer.Checked Then
            btnSIAdd.Enabled = True
            cboSISigPhenomena.SelectedIndex = 0
            txtSIWindDirection.Enabled = True
            txtSIWindSpeed.Enabled = True
            txtSIPhenomaHeight.Enabled = True
        Else
            txtSIWindDirection.Enabled = False
            txtSIWindSpeed.Enabled = False
            txtSIPhenomaHeight.Enabled = False
        End If

    End Sub

    Private Sub btnSIAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSIAdd.Click
        With lstSupplementaryInfo.Items
            ' Columns are, in order: wind shear ("Yes" or empty), direction, speed, height,
            ' location (recorded only when a phenomenon is chosen, otherwise "-"), phenomenon and
            ' band number.
            .Add(New ListViewItem(New String() {IIf(chkSIWindSheer.Checked, "Yes", ""), txtSIWindDirection.Text, txtSIWindSpeed.Text, txtSIPhenomaHeight.Text, IIf(cboSISigPhenomena.SelectedItem <> "-", cboSILocationOfPhenomena.SelectedItem, "-"), cboSISigPhenomena.SelectedItem, txtSIBandNo.Text}))
        End With
        txtSIBandNo.Clear()
        ' Resetting the combos can fire cboSISigPhenomena_SelectedIndexChanged.
        cboSISigPhenomena.SelectedIndex = 0
        cboSILocationOfPhenomena.SelectedIndex = 0
        txtSIPhenomaHeight.Clear()
        txtSIWindSpeed.Clear()
        txtSIWindDirection.Clear()
        ' Unchecking last runs the wind-shear handler, which disables the direction, speed and
        ' height fields for the next entry.
        chkSIWindSheer.Checked = False


    End Sub

    Private Sub btnRVRAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRVRAdd.Click


    End Sub

    Private Sub lstSupplementaryInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSupplementaryInfo.SelectedIndexChanged
        ' The remove button stays enabled only while at least one row is selected.
        btnSIRemove.Enabled = lstSupplementaryInfo.SelectedIndices.Count > 0
    End Sub
End Class
