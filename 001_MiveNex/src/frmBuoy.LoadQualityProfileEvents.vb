' Drives the buoy observation entry form: it applies the interface language, fills the station
' number, hour slot and depth lists from registry settings, and registers each observation and
' quality-code text box with a CLS_Event_Manager. Buttons open lookup dialogs for the quality
' codes, and two list views collect temperature and salinity rows and current rows by depth. Each
' list's Remove button is enabled only while that list has a selection, and focus events keep that
' state in step. Closing the form disables mduMain.tmrSendBouy.
Option Compare Text
Option Strict Off
Option Explicit On
Imports MiveNex.MDL_Main
Imports System.ServiceModel
Imports System.Linq.Queryable
Imports System.Xml.XPath
Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registers every entry box on one new CLS_Event_Manager that is not kept afterwards. Load
    ''' calls this before it fills the station number or any field.
    ''' </summary>
    Private Sub _reg_inputs()
        With New CLS_Event_Manager
            .Register_Text_Input(txtQAA, 1, 0, 0, 3, False, False, "", "'/'")
            .Register_Text_Input(txtQt, 1, 0, 0, 5, False, False, "", "")
            .Register_Text_Input(txtQll, 1, 0, 0, 5, False, False, "", "")
            .Register_Text_Input(txtRH, 3, 1, 0, 100, False, False, "", "")
            .Register_Text_Input(txtWindSpeed, 3, 1, 0, 200, False, True, "", "")
            .Register_Text_Input(txtWindDirection, 3, 1, 0, 360, False, False, "", "")
            .Register_Text_Input(txtAirPressure, 4, 1, 700, 1600, False, True, "", "")
            .Register_Text_Input(txtDewPoint, 2, 1, -45, 60, True, True, "", "")
            .Register_Text_Input(txtAirTemperature, 2, 1, -45, 60, True, True, "", "")
            .Register_Text_Input(txtQFF, 4, 1, 700, 1600, False, True, "", "")
            .Register_Text_Input(txtAirPressChange, 2, 1, 0, 10, True, True, "", "")
            .Register_Text_Input(txtAirPressChangeChar, 1, 0, 0, 8, False, False, "", "'/'")
            .Register_Text_Input(txtQd_1, 1, 0, 0, 5, False, False, "", "")
            .Register_Text_Input(txtQx_1, 1, 0, 0, 9, False, False, "", "'/'")
            .Register_Text_Input(txtSeaTemp, 2, 1, -30, 50, True, True, "", "")
            .Register_Text_Input(txtWaveHeight, 2, 1, 0, 100, False, False, "", "")
            .Register_Text_Input(txtWaveHeight5, 2, 1, 0, 100, False, False, "", "")
            .Register_Text_Input(txtWavePeriod, 2, 1, 0, 100, False, False, "", "")
            .Register_Text_Input(txtWavePeriodSec, 2, 1, 0, 100, False, False, "", "")
            .Register_Text_Input(txtQd_2, 1, 0, 0, 5, False, False, "", "")
            .Register_Text_Input(txtQx_2, 1, 0, 0, 9, False, False, "", "'/'")

            .Register_Text_Input(txtQd1, 1, 0, 0, 5, False, False, "", "")
            .Register_Text_Input(txtQd2, 1, 0, 0, 5, False, False, "", "")
            .Register_Text_Input(txtTemp, 2, 2, -30, 50, True, True, "", "")
            .Register_Text_Input(txtSalinity, 2, 2, 0, 100, False, False, "", "")
            .Register_Text_Input(txtCurrentDirection, 3, 1, 0, 360, False, False, "", "'VRB','NA','ALL'")
            .Register_Text_Input(txtCurrentVelocity, 3, 2, 0, 1000, False, False, "", "")
            .Register_Text_Input(txtQtw, 1, 0, 0, 1, False, False, "", "")
            .Register_Text_Input(txtQp, 1, 0, 0, 1, False, False, "", "")
            .Register_Text_Input(txtQ4, 1, 0, 0, 1, False, False, "", "")
            .Register_Text_Input(txtQ2, 1, 0, 0, 1, False, False, "", "")
            .Register_Text_Input(txtQn, 1, 0, 0, 1, False, False, "", "")
            .Register_Text_Input(txtQz, 1, 0, 0, 1, False, False, "", "'/'")
            .Register_Text_Input(txtQa, 1, 0, 0, 3, False, False, "", "'/'")
            .Register_Text_Input(txtQl, 1, 0, 0, 2, False, False, "", "")
            .Register_Text_Input(txtSpeed, 2, 1, 0, 100, False, False, "", "")
            .Register_Text_Input(txtDirection, 3, 1, 0, 360, False, False, "", "")

        End With
    End Sub

    Private Sub frmBuoy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This file only turns the timer off; nothing here turns it back on.
        mduMain.tmrSendBouy.Enabled = False

    End Sub

    Private Sub frmBuoy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is replaced by a Tab keystroke, so pressing Enter moves to the next field instead
        ' of being handled by the focused control.
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub frmBoe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure while reading or applying the language is swallowed here, so the second Try
        ' below still runs. If the registry read itself throws, neither language is applied.
        Try
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        Try
            _reg_inputs()

            ' This is a fallback. If building the station number throws, the outer Catch skips the
            ' next line and index 0 stays selected.
            cmbUTC.SelectedIndex = 0
            lblTime.Text = Now.Date

            ' Prefixing "//" and cutting two characters at the raw value's length yields its last
            ' two characters, padded with slashes when it is shorter. For "7" this gives "/7", for
            ' "123" it gives "23", and for "" it gives "//". BoyeNum is then padded to three
            ' digits, so "5" becomes "005".
            txtNumber.Text = ("//" + mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw")).Substring(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw").Length, 2) + Format(Val(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "BoyeNum")), "000")
            ' The hour slot is the current hour divided by three. For example, 13:00 gives 4.33
            ' before rounding by MyMath.round; 23:00 rounds to 8, which wraps to 00.
            cmbUTC.SelectedIndex = MyMath.round(Now.Hour / 3, 0, CType(2, MidpointRounding)) Mod 8

            ' Each Clear has its own Try so a failure on one combo does not stop the other from
            ' being cleared and refilled.
            Try
                Try
                    cmbDepth.Items.Clear()

                Catch ex As Exception
                End Try
                Try
                    cmbDepth2.Items.Clear()

                Catch ex As Exception
                End Try
                ' The depth list is a "|"-separated setting, and empty segments are skipped.
                ' "10|20||" therefore gives two depths, and both combos get the same list in the
                ' same order.
                Dim str() As String = Split(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "omgh"), "|")
                Dim I As Integer
                For I = 0 To (str.Count - 1)
                    If str(I).ToString <> "" Then
                        cmbDepth.Items.Add(str(I).ToString)
                        cmbDepth2.Items.Add(str(I).ToString)
                    End If
                Next
                ' With no non-empty depths, setting index 0 throws. The Catch leaves both combos
                ' empty, and Load continues at the rbSonati check.
                cmbDepth.SelectedIndex = 0
                cmbDepth2.SelectedIndex = 0
            Catch ex As Exception

            End Try
            ' With Option Strict Off the setting is converted to Boolean for the comparison. A
            ' value that does not convert throws, the outer Catch ends Load, and filltext is not
            ' called.
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
                btnRefresh.Enabled = False
            Else
                filltext()
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub txmnuSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txmnuSettings.Click
        frmSettingsb.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQl.Click
        frmQL.ShowDialog()
    End Sub

    Private Sub btnQd2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQd2.Click
        frmQd2.ShowDialog()
    End Sub

    Private Sub btnQd1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQd1.Click
        frmQd1.ShowDialog()
    End Sub

    Private Sub btnQd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQd_2.Click
        frmQd.ShowDialog()
    End Sub

    Private Sub btnQd_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQd_1.Click
        frmQd_1.ShowDialog()
    End Sub

    Private Sub btnQ2_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQ2_4.Click
        frmQ2.ShowDialog()
    End Sub

    Private Sub btnQ4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQ4.Click
        frmQ4.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only an OK result copies the "code" cell of the dialog's current row into the box. btnQAA
    ''' reuses the same frmQa dialog for txtQAA.
    ''' </summary>
    Private Sub btnQa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQa.Click
        If frmQa.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtQa.Text = frmQa.DataGridView1.CurrentRow.Cells("code").Value
        End If
    End Sub

    Private Sub btnQp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQp.Click
        frmQp.ShowDialog()
    End Sub

    Private Sub btnQtw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQtw.Click
        frmQtw.ShowDialog()
    End Sub

    Private Sub btnQn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQn.Click
        frmQn.ShowDialog()
    End Sub

    Private Sub btnQz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQz.Click
        frmQz.ShowDialog()
    End Sub

    Private Sub btnQll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQll.Click
        frmQll.ShowDialog()
    End Sub

    Private Sub btnQt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQt.Click
        frmQt.ShowDialog()
    End Sub

    Private Sub btnQAA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQAA.Click
        If frmQa.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtQAA.Text = frmQa.DataGridView1.CurrentRow.Cells("code").Value
        End If
    End Sub

    Private Sub btnAddSalinity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddSalinity.Click
        ' A row holds depth, temperature and salinity in that column order. Only the two text
        ' boxes are cleared, so the selected depth carries over to the next row.
        ListView1.Items.Add(New ListViewItem(New String() {cmbDepth.SelectedItem, txtTemp.Text, txtSalinity.Text}))
        txtTemp.Clear()
        txtSalinity.Clear()
    End Sub

    Private Sub btnAddCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddCurrent.Click
        ' Current rows follow the same pattern as the salinity rows: depth, direction and
        ' velocity. The depth selection is kept for the next entry.
        ListView2.Items.Add(New ListViewItem(New String() {cmbDepth2.SelectedItem, txtCurrentDirection.Text, txtCurrentVelocity.Text}))
        txtCurrentDirection.Clear()
        txtCurrentVelocity.Clear()
    End Sub

    Private Sub ListView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.LostFocus
        ' Checked once focus has settled: the button is disabled only when focus did not go to
        ' it, so a click on it still finds it enabled.
        BeginInvoke(New MethodInvoker(Sub() If btnRemoveSalinity.Focused = False Then btnRemoveSalinity.Enabled = False))
    End Sub

    ''' <summary>
    ''' Also handling GotFocus re-enables Remove when focus returns to a list that still has a
    ''' selected row.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.GotFocus, ListView1.SelectedIndexChanged
        btnRemoveSalinity.Enabled = (ListView1.SelectedIndices.Count > 0)
    End Sub

    Private Sub ListView2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.LostFocus
        ' The check is deferred in the same way as ListView1, so a click that moves focus onto
        ' Remove still finds it enabled.
        BeginInvoke(New MethodInvoker(Sub() If btnRemoveCurrent.Focused = False Then btnRemoveCurrent.Enabled = False))
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.GotFocus, ListView2.SelectedIndexChanged
        btnRemoveCurrent.Enabled = (ListView2.SelectedIndices.Count > 0)
    End Sub

    Private Sub btnRemoveSalinity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveSalinity.Click
        ' Only the first selected row is removed. SelectedIndices(0) needs a selection, and the
        ' enable logic above disables the button when there is none.
        ListView1.Items.RemoveAt(ListView1.SelectedIndices(0))
    End Sub

    Private Sub btnRemoveCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveCurrent.Click
        ' Removes the first selected current row, relying on the same enable rule as the salinity
        ' list.
        ListView2.Items.RemoveAt(ListView2.SelectedIndices(0))
    End Sub

End Class
