' Drives the runway band entry panels of the local routine form for RVR, visibility, wind and QFE.
' Each panel has a checkbox that switches its group box on or off, an Add button and a ListView
' that collects one row per band. Several inputs carry numeric key filters. Each Add button stays
' enabled only while that panel's required boxes are non-empty. Add handlers copy the inputs into
' a new row, turning a "-" combo choice into an empty column, then clear the inputs, and those
' clears run the TextChanged handlers again, which disable Add until new data is typed. Option
' Compare Text makes every string = and <> in this file case-insensitive, including the "-" tests
' and the control-name checks in the group loops.
Option Compare Text

Partial Public Class frmLocalRoutine
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Static locals keep their values between calls for each form instance, and their initializers
    ''' run only on the first call.
    ''' </summary>
    Private Sub txtVisibilityChange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Static visibility As String = ""
        Static visibValue As Integer = 0
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkBandSnow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The checkbox is taken from sender, so CType throws InvalidCastException if a control of
        ' another type is ever wired to this handler.
        Dim c As CheckBox = CType(sender, CheckBox)

        If c.Checked = True Then
        End If

    End Sub

    Private Sub comboWindSpeedUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Panel3_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkCOR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ticking selects item 1 and unlocks the combo, and unticking forces item 0 and locks it,
        ' so comboCOR can differ from item 0 only while chkCOR is ticked. Assigning SelectedIndex
        ' raises comboCOR_SelectedIndexChanged whenever the index actually changes.
        If chkCOR.Checked Then
            comboCOR.SelectedIndex = 1
        Else
            comboCOR.SelectedIndex = 0
        End If
        comboCOR.Enabled = chkCOR.Checked
    End Sub

    Private Sub _calc(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub comboCOR_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


#Region "RVR"
    Private Sub btnRVRAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRVRAdd.Click
        ' Each row holds six columns in a fixed order: band number, parallel band, position,
        ' average view, above/below, view reference. Any code reading lstRVRRwy rows depends on
        ' that order. IIf turns the "-" placeholder into an empty string, so a position of "-"
        ' gives an empty third column.
        With lstRVRRwy.Items
            .Add(New ListViewItem(New String() {Me.txtRVRbandNo.Text, IIf(cboRVRParallBands.Text = "-", "", cboRVRParallBands.Text), IIf(Me.cboRVRPosition.Text = "-", "", Me.cboRVRPosition.Text), Me.txtRVRAvgView.Text, IIf(Me.cboRVRAbvBlw.Text = "-", "", cboRVRAbvBlw.Text), Me.txtRVRViewRef.Text}))
        End With

        ' Clearing the band number raises txtRVRbandNo_TextChanged, which sees an empty band
        ' number and disables btnRVRAdd, so the same entry cannot be added twice in a row.
        txtRVRbandNo.Clear()
        cboRVRParallBands.SelectedIndex = 0
        cboRVRPosition.SelectedIndex = 0
        txtRVRAvgView.Clear()
        ' Resetting to item 0 raises cboRVRAbvBlw_SelectedIndexChanged when the index really
        ' changes, and that handler enables one view box and clears the other according to item
        ' 0's text.
        cboRVRAbvBlw.SelectedIndex = 0
        txtRVRViewRef.Clear()

    End Sub

    Private Sub lstRVR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRVRRwy.LostFocus
        ' Focus() tries to move focus to the Remove button and returns True when it succeeds. Only
        ' when it fails is the button disabled.
        If Not (Me.btnRVRRemove.Focus) Then Me.btnRVRRemove.Enabled = False
    End Sub

    Private Sub lstRVR_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRVRRwy.SelectedIndexChanged
        ' Remove is enabled exactly while at least one row is selected.
        btnRVRRemove.Enabled = lstRVRRwy.SelectedIndices.Count > 0
    End Sub

    Private Sub btnRVRRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRVRRemove.Click
        Try
            ' Only the first selected row is removed, even if several are selected. With no
            ' selection, SelectedIndices(0) throws and the empty Catch leaves the list unchanged.
            lstRVRRwy.Items.RemoveAt(lstRVRRwy.SelectedIndices(0))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkShowRVR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowRVR.CheckedChanged
        ' Enables every control in grbRVR except the checkbox itself, then recomputes the Add
        ' state. The TextChanged handlers only run on edits, so without this step Add could keep a
        ' stale state from before the panel was enabled.
        If chkShowRVR.Checked Then
            For Each x In grbRVR.Controls
                If x.Name <> "chkShowRVR" Then x.Enabled = True
            Next x
            ' Add needs a band number plus at least one of the two view values. For example, band
            ' "2" with an empty average view and a reference of "550" enables Add, while an empty
            ' band number disables it whatever else is filled.
            If txtRVRbandNo.Text.Length > 0 And (txtRVRAvgView.Text.Length > 0 Or txtRVRViewRef.Text.Length > 0) Then
                btnRVRAdd.Enabled = True
            Else
                btnRVRAdd.Enabled = False
            End If
            ' Exactly one view box is left disabled: "-" means no above/below qualifier, so only
            ' the average view is entered, and any other choice switches to the reference view.
            ' Unlike cboRVRAbvBlw_SelectedIndexChanged, this step does not clear the box it
            ' disables.
            If cboRVRAbvBlw.Text = "-" Then
                txtRVRViewRef.Enabled = False
            Else
                txtRVRAvgView.Enabled = False
            End If
        Else
            ' Unchecking disables every other control in the group, but typed text and existing
            ' list rows are kept.
            For Each y In grbRVR.Controls
                If y.Name <> "chkShowRVR" Then y.Enabled = False
            Next y
        End If

    End Sub

    Private Sub txtRVRbandNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRVRbandNo.KeyPress
        ' Char.IsNumber accepts any Unicode numeric character, and Chr(8) is backspace so deleting
        ' still works. Every other key is replaced by Chr(0), which the TextBox ignores.
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtRVRAvgView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRVRAvgView.KeyPress
        ' Uses the same digit-and-backspace filter as the band number box.
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtRVRViewRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRVRViewRef.KeyPress
        ' Uses the same digit-and-backspace filter as the band number box.
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


#End Region
#Region "Wind"
    Private Sub txtWindBandsNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindBandsNo.KeyPress
        ' Uses the same digit-and-backspace filter as the RVR boxes.
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
#End Region
#Region "Visibility"
    ''' <summary>
    ''' The Handles clause attaches this digit filter to txtVisPrevailingView, the general
    ''' prevailing visibility box.
    ''' </summary>
    Private Sub txtVisPrevailingBandsNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVisPrevailingView.KeyPress
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtRVRViewRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRVRViewRef.TextChanged
        ' This Add rule is repeated in the TextChanged handlers of all three RVR inputs, so the
        ' button follows whichever input changes.
        If txtRVRbandNo.Text.Length > 0 And (txtRVRAvgView.Text.Length > 0 Or txtRVRViewRef.Text.Length > 0) Then
            btnRVRAdd.Enabled = True
        Else
            btnRVRAdd.Enabled = False
        End If
    End Sub

    Private Sub cboRVRAbvBlw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRVRAbvBlw.SelectedIndexChanged
        ' The box being disabled is also cleared, so a leftover value cannot reach the row built
        ' by btnRVRAdd_Click. Each Clear raises that box's TextChanged, which re-evaluates Add.
        If cboRVRAbvBlw.Text = "-" Then
            txtRVRViewRef.Enabled = False
            txtRVRViewRef.Clear()
            txtRVRAvgView.Enabled = True
        Else
            txtRVRAvgView.Clear()
            txtRVRAvgView.Enabled = False
            txtRVRViewRef.Enabled = True
        End If
    End Sub

    Private Sub txtRVRbandNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRVRbandNo.TextChanged
        If txtRVRbandNo.Text.Length > 0 And (txtRVRAvgView.Text.Length > 0 Or txtRVRViewRef.Text.Length > 0) Then
            btnRVRAdd.Enabled = True
        Else
            btnRVRAdd.Enabled = False
        End If
    End Sub

    Private Sub txtRVRAvgView_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRVRAvgView.TextChanged
        If txtRVRbandNo.Text.Length > 0 And (txtRVRAvgView.Text.Length > 0 Or txtRVRViewRef.Text.Length > 0) Then
            btnRVRAdd.Enabled = True
        Else
            btnRVRAdd.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkVisRanway_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisRanway.CheckedChanged
        ' Per-runway visibility replaces the general value, so the general box is cleared and
        ' locked while per-band entry is on.
        If chkVisRanway.Checked Then
            txtVisPrevailingView.Enabled = False
            txtVisPrevailingView.Clear()
            For Each x In grbVis.Controls
                If x.Name <> "chkVisRanway" Then x.Enabled = True
            Next
            ' A visibility row needs both a band number and a runway prevailing view. This is the
            ' same rule used in txtVisBandsNo_TextChanged and txtVisRwyPrevailingView_TextChanged.
            If txtVisBandsNo.Text.Length > 0 And txtVisRwyPrevailingView.Text.Length > 0 Then
                btnVisAdd.Enabled = True
            Else
                btnVisAdd.Enabled = False
            End If
        Else
            ' Unchecking unlocks the general box again but does not restore the text cleared when
            ' the box was ticked.
            txtVisPrevailingView.Enabled = True
            For Each x In grbVis.Controls
                If x.Name <> "chkVisRanway" Then x.Enabled = False
            Next
        End If
    End Sub

    Private Sub btnVisRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisRemove.Click
        Try
            ' With no selection, the indexer throws and the empty Catch leaves lstVisRwy
            ' unchanged.
            lstVisRwy.Items.RemoveAt(lstVisRwy.SelectedIndices(0))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnVisAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisAdd.Click
        With lstVisRwy.Items
            ' Each row holds four columns: band number, parallel band, section and runway
            ' prevailing view. A "-" choice becomes an empty column.
            .Add(New ListViewItem(New String() {Me.txtVisBandsNo.Text, IIf(Me.cboVisPrallelBands.Text = "-", "", Me.cboVisPrallelBands.Text), IIf(Me.cboVisSection.Text = "-", "", Me.cboVisSection.Text), Me.txtVisRwyPrevailingView.Text}))
        End With

        ' Clearing the band number runs txtVisBandsNo_TextChanged, which disables btnVisAdd until
        ' new input is typed.
        txtVisBandsNo.Clear()
        cboVisPrallelBands.SelectedIndex = 0
        cboVisSection.SelectedIndex = 0
        txtVisRwyPrevailingView.Clear()
    End Sub

    Private Sub lstVisRwy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVisRwy.LostFocus
        ' Focus() attempts to focus the Remove button and returns whether it worked. Only on
        ' failure is the button disabled.
        If Not (Me.btnVisRemove.Focus) Then Me.btnVisRemove.Enabled = False
    End Sub

    Private Sub lstVisRwy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVisRwy.SelectedIndexChanged

        Me.btnVisRemove.Enabled = Me.lstVisRwy.SelectedIndices.Count > 0

    End Sub

    Private Sub txtVisBandsNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVisBandsNo.TextChanged
        If txtVisBandsNo.Text.Length > 0 And txtVisRwyPrevailingView.Text.Length > 0 Then
            btnVisAdd.Enabled = True
        Else
            btnVisAdd.Enabled = False
        End If
    End Sub

    Private Sub txtVisRwyPrevailingView_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVisRwyPrevailingView.TextChanged
        If txtVisBandsNo.Text.Length > 0 And txtVisRwyPrevailingView.Text.Length > 0 Then
            btnVisAdd.Enabled = True
        Else
            btnVisAdd.Enabled = False
        End If
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkWindBandsWind_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWindBandsWind.CheckedChanged
        ' Per-runway wind takes over from the general wind fields, which are first cleared,
        ' unticked and disabled. These fields are disabled before the group loop runs, so any of
        ' them inside grbWind would be enabled again by that loop.
        If chkWindBandsWind.Checked Then
            txtWindSpeed_mps.Clear()
            chkWindVRB.Checked = False
            txtWindDirection.Clear()
            txtWinddxdxdx.Clear()
            txtWinddndndn.Clear()
            txtWindSpeed_Max_mps.Clear()
            txtWindSpeed_Min_mps.Clear()

            txtWindSpeed_mps.Enabled = False
            chkWindVRB.Enabled = False
            txtWindDirection.Enabled = False
            txtWinddxdxdx.Enabled = False
            txtWinddndndn.Enabled = False
            txtWindSpeed_Max_mps.Enabled = False
            txtWindSpeed_Min_mps.Enabled = False
            For Each x In grbWind.Controls
                If x.Name <> "chkWindBandsWind" Then x.Enabled = True
            Next x
            ' Add needs a band number, a direction and a speed. The gust and range boxes are
            ' optional.
            If txtWindBandsNo.Text.Length > 0 And txtWindRwyDirection.Text.Length > 0 And txtWindRwySpeed_mps.Text.Length > 0 Then
                btnWindAdd.Enabled = True
            Else
                btnWindAdd.Enabled = False
            End If

        Else
            ' Unchecking unlocks the general wind fields, but their earlier values stay cleared.
            txtWindSpeed_mps.Enabled = True
            chkWindVRB.Enabled = True
            txtWindDirection.Enabled = True
            txtWinddxdxdx.Enabled = True
            txtWinddndndn.Enabled = True
            txtWindSpeed_Max_mps.Enabled = True
            txtWindSpeed_Min_mps.Enabled = True
            For Each y In grbWind.Controls
                If y.Name <> "chkWindBandsWind" Then y.Enabled = False
            Next y

        End If
    End Sub

    Private Sub chkWindRwyVRB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWindRwyVRB.CheckedChanged
        ' Ticking overwrites any typed direction, so "270" becomes "VRB". Unticking removes only
        ' the substring "VRB", so "VRB" becomes empty and other text stays. Setting Text raises
        ' txtWindRwyDirection_TextChanged, which updates Add.
        If chkWindRwyVRB.Checked Then
            txtWindRwyDirection.Text = "VRB"
        Else
            txtWindRwyDirection.Text = txtWindRwyDirection.Text.Replace("VRB", "")
        End If
    End Sub

    Private Sub txtWindBandsNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindBandsNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWindBandsNo.TextChanged
        If txtWindBandsNo.Text.Length > 0 And txtWindRwyDirection.Text.Length > 0 And txtWindRwySpeed_mps.Text.Length > 0 Then
            btnWindAdd.Enabled = True
        Else
            btnWindAdd.Enabled = False
        End If
    End Sub

    Private Sub txtWindRwyDirection_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWindRwyDirection.TextChanged
        If txtWindBandsNo.Text.Length > 0 And txtWindRwyDirection.Text.Length > 0 And txtWindRwySpeed_mps.Text.Length > 0 Then
            btnWindAdd.Enabled = True
        Else
            btnWindAdd.Enabled = False
        End If
    End Sub

    Private Sub txtWindRwySpeed_mps_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindRwySpeed_mps.KeyPress
        ' Speed boxes also accept "." so that decimal speeds can be typed.
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtWindRwySpeed_mps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWindRwySpeed_mps.TextChanged
        If txtWindBandsNo.Text.Length > 0 And txtWindRwyDirection.Text.Length > 0 And txtWindRwySpeed_mps.Text.Length > 0 Then
            btnWindAdd.Enabled = True
        Else
            btnWindAdd.Enabled = False
        End If
    End Sub

    Private Sub txtWindSpeed_Min_mps_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindSpeed_Min_mps.KeyPress
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtWindSpeed_Min_mps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindRwydndndn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindRwydndndn.KeyPress
        ' The direction-range box accepts digits and backspace only.
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtWindRwydndndn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindRwydxdxdx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindRwydxdxdx.KeyPress
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtWindRwydxdxdx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindRwySpeed_Max_mps_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindRwySpeed_Max_mps.KeyPress
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtWindRwySpeed_Min_mps_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWindRwySpeed_Min_mps.KeyPress
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub btnWindAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindAdd.Click
        With lstWindRunway.Items
            ' Each row holds nine columns: band, parallel band, section, direction, dx, dn, speed,
            ' minimum speed and maximum speed. Note that dx comes before dn here, even though the
            ' boxes are cleared in the other order below.
            .Add(New ListViewItem(New String() {Me.txtWindBandsNo.Text, IIf(Me.cboWindPrallelBands.Text = "-", "", Me.cboWindPrallelBands.Text), IIf(Me.cboWindSection.Text = "-", "", Me.cboWindSection.Text), Me.txtWindRwyDirection.Text, Me.txtWindRwydxdxdx.Text, Me.txtWindRwydndndn.Text, Me.txtWindRwySpeed_mps.Text, Me.txtWindRwySpeed_Min_mps.Text, Me.txtWindRwySpeed_Max_mps.Text}))
        End With

        ' Clearing the band number raises txtWindBandsNo_TextChanged, which disables btnWindAdd.
        txtWindBandsNo.Clear()
        cboWindPrallelBands.SelectedIndex = 0
        cboWindSection.SelectedIndex = 0
        txtWindRwyDirection.Clear()
        txtWindRwydndndn.Clear()
        txtWindRwydxdxdx.Clear()
        txtWindRwySpeed_mps.Clear()
        txtWindRwySpeed_Max_mps.Clear()
        txtWindRwySpeed_Min_mps.Clear()
        ' This runs after the direction has been cleared, so if VRB was ticked its handler only
        ' calls Replace on an empty string and leaves the box empty.
        chkWindRwyVRB.Checked = False

    End Sub

    Private Sub txtWindSpeed_Max_mps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindSpeed_mps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindRwySpeed_Max_mps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtWindRwySpeed_Min_mps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lstWindRunway_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWindRunway.LostFocus
        ' Focus() attempts to focus the Remove button and returns whether it worked. Only on
        ' failure is the button disabled.
        If Not (Me.btnWindRemove.Focus) Then Me.btnWindRemove.Enabled = False
    End Sub

    Private Sub lstWindRunway_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWindRunway.SelectedIndexChanged
        ' Remove is enabled only while a wind row is selected.
        btnWindRemove.Enabled = lstWindRunway.SelectedIndices.Count > 0
    End Sub

    Private Sub btnWindRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindRemove.Click
        Try
            ' Only the first selected row is removed. With no selection, the exception is
            ' swallowed and the list stays as it is.
            lstWindRunway.Items.RemoveAt(lstWindRunway.SelectedIndices(0))
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "الگوی واقعی"

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region
#Region "QFE"
    Private Sub ChkQFERunway_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkQFERunway.CheckedChanged
        ' Per-runway QFE replaces the single txtQFE value, which is cleared and locked before the
        ' group controls are enabled.
        If ChkQFERunway.Checked Then
            txtQFE.Clear()
            txtQFE.Enabled = False
            For Each x In grbQFE.Controls
                If x.Name <> "ChkQFERunway" Then x.Enabled = True
            Next x

            ' A QFE row needs both a band number and a runway QFE value, the same rule as in
            ' txtQFEBandNo_TextChanged and txtRwyQFE_TextChanged.
            If txtQFEBandNo.Text.Length > 0 And txtRwyQFE.Text.Length > 0 Then
                btnQFEAdd.Enabled = True
            Else
                btnQFEAdd.Enabled = False
            End If
        Else
            ' Unticking unlocks txtQFE, but the value cleared on ticking is not restored.
            txtQFE.Enabled = True
            For Each y In grbQFE.Controls
                If y.Name <> "ChkQFERunway" Then y.Enabled = False
            Next y

        End If
    End Sub

    Private Sub btnQFEAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQFEAdd.Click

        With lstQFERwy.Items
            ' Each row holds four columns: band number, parallel band, position and runway QFE. A
            ' "-" choice becomes an empty column.
            .Add(New ListViewItem(New String() {Me.txtQFEBandNo.Text, IIf(Me.cboQFEParallBands.Text = "-", "", Me.cboQFEParallBands.Text), IIf(Me.cboQFEPosition.Text = "-", "", Me.cboQFEPosition.Text), Me.txtRwyQFE.Text}))
        End With

        ' Clearing the band number runs txtQFEBandNo_TextChanged, which disables btnQFEAdd until
        ' the next entry.
        txtQFEBandNo.Clear()
        cboQFEParallBands.SelectedIndex = 0
        cboQFEPosition.SelectedIndex = 0
        txtRwyQFE.Clear()

    End Sub

    Private Sub txtQFEBandNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQFEBandNo.TextChanged
        If txtQFEBandNo.Text.Length > 0 And txtRwyQFE.Text.Length > 0 Then
            btnQFEAdd.Enabled = True
        Else
            btnQFEAdd.Enabled = False
        End If
    End Sub

    Private Sub txtRwyQFE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRwyQFE.TextChanged
        If txtQFEBandNo.Text.Length > 0 And txtRwyQFE.Text.Length > 0 Then
            btnQFEAdd.Enabled = True
        Else
            btnQFEAdd.Enabled = False
        End If
    End Sub


    Private Sub btnQFERemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQFERemove.Click
        Try
            ' With no selection, SelectedIndices(0) throws and the empty Catch leaves lstQFERwy
            ' unchanged.
            lstQFERwy.Items.RemoveAt(lstQFERwy.SelectedIndices(0))
        Catch ex As Exception

        End Try
    End Sub
#End Region


    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox9_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
