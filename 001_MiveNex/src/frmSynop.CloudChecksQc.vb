' Validates the cloud, weather, pressure and temperature entries of the frmSynop observation form
' and keeps related controls in step. Edits to the total cloud amount enable or disable the cloud
' group boxes and fill the cloud base height, and changing that height or leaving a layer-height
' box re-runs the layer-height and cloud-type checks. Each failed check shows a localized message,
' looked up by code with the language read from the registry, and returns False. _chk_qc and
' _check_clouds_amounts can be called separately to compare totals and tendencies. Option Compare
' Text makes the string comparisons here case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Linq
Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so these combos and grboxCS can be wired to handlers; grboxCS is enabled
    ''' and disabled together with the CL, CM and CH group boxes.
    ''' </summary>
    Friend WithEvents combo_CL3 As System.Windows.Forms.ComboBox
    Friend WithEvents combo_CL2 As System.Windows.Forms.ComboBox
    Friend WithEvents combo_CH As System.Windows.Forms.ComboBox
    Friend WithEvents combo_CM As System.Windows.Forms.ComboBox
    Friend WithEvents grboxCS As System.Windows.Forms.GroupBox

    Private Sub ComboBox2_TextChanged(sender As Object, e As EventArgs) Handles comboCloudAmount.TextChanged

        ' A total of 0 cannot go with a present-weather value in the listed set or of 50 and
        ' above, so the user is warned and sent back to the amount box.
        If comboCloudAmount.Text = "0" Then
            Dim intPW() As Integer = {3, 14, 15, 16, 17, 19}
            If intPW.Contains(Val(txtPresentWeather.Text)) OrElse Val(txtPresentWeather.Text) >= 50 Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0545", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                comboCloudAmount.Focus()
            End If
        End If
        ' Amounts 9 and "/" are accepted only with a present-weather value in this list; an empty
        ' weather box skips the check.
        If comboCloudAmount.Text = "9" OrElse comboCloudAmount.Text = "/" Then
            If Not txtPresentWeather.Text.Trim = "" Then
                Dim intPW() As Integer = {43, 45, 47, 49, 74, 75}
                If Not intPW.Contains(Val(txtPresentWeather.Text)) Then
                    MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0546", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                    comboCloudAmount.Focus()
                End If
            End If
        End If

        ' SelectedItem and Text are both tested so the rule holds whether the amount was picked
        ' from the list or typed.
        If comboCloudAmount.SelectedItem = "0" Or comboCloudAmount.SelectedItem = "9" Or comboCloudAmount.Text = "0" Or comboCloudAmount.Text = "9" Then
            grboxCS.Enabled = False
            grboxCL.Enabled = False
            grboxCM.Enabled = False
            grboxCH.Enabled = False
        Else
            grboxCS.Enabled = True
            grboxCL.Enabled = True
            grboxCM.Enabled = True
            grboxCH.Enabled = True
        End If

        ' Setting the base height text raises its TextChanged handler, which runs _check_clouds.
        If comboCloudAmount.Text = "0" Then comboCloudBaseHeight.Text = "9"
        If comboCloudAmount.Text = "9" Then comboCloudBaseHeight.Text = "/"
        If comboCloudAmount.Text.Trim = "/" Then comboCloudBaseHeight.Text = "/"
        ' Selecting "TR" changes Text and re-enters this handler once; "TR" matches none of the
        ' branches above, so the re-entry stops there.
        If comboCloudAmount.Text = "T" Or comboCloudAmount.Text = "t" Then comboCloudAmount.SelectedItem = "TR"

    End Sub
    Private Sub TextBox73_DoubleClick(sender As Object, e As EventArgs) Handles txtPastWeather2.DoubleClick, txtPastWeather1.DoubleClick
        Button5_Click(Nothing, Nothing)
    End Sub
    Private Function _check_clouds_amounts() As Boolean
        ' These amounts carry no octa count, so there is nothing to compare against the layers.
        If comboCloudAmount.Text = "/" OrElse comboCloudAmount.Text = "TR" OrElse comboCloudAmount.Text = "9" Then Return True
        Dim m As Integer = Val(comboCloudAmount.Text)
        ' Val turns empty or non-numeric boxes into 0, so an empty total always passes. Example:
        ' total 6 with layers 2 and 3 gives sum 5 < 6, which fails.
        Dim sum As Integer = Val(combo_CL1.Text) + Val(combo_CL2.Text) + Val(combo_CL3.Text) + Val(combo_CM.Text) + Val(combo_CH.Text)
        If sum < m Then
            MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0547", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
            Return False
        End If
        Return True
    End Function
    Private Function _check_clouds(Optional check_all As Boolean = False) As Boolean
        Try
            Dim min_ch As Integer
            ' With the base height disabled (total 0 or 9), no height rules apply.
            If Not comboCloudBaseHeight.Enabled Then Return True

            ' A zero or empty height is treated as 99999, meaning "no layer", so min_ch is the
            ' lowest height actually entered.
            min_ch = Math.Min(IIf(Val(txtCLh1.Text) = 0, 99999, Val(txtCLh1.Text)), IIf(Val(txtCLh2.Text) = 0, 99999, Val(txtCLh2.Text)))
            min_ch = Math.Min(min_ch, IIf(Val(txtCLh3.Text) = 0, 99999, Val(txtCLh3.Text)))

            Dim max_cl As Integer = Math.Max(Val(txtCLh1.Text), Math.Max(Val(txtCLh2.Text), Val(txtCLh3.Text)))
            ' Band bounds for the base height list; cl_s(9) is 2500 and cl_s(7) is 1500.
            Dim cl_s() As Integer = {0, 50, 100, 200, 300, 600, 1000, 1500, 2000, 2500, 99999}
            Dim cl_in_index As Integer = comboCloudBaseHeight.SelectedIndex

            ' When every low-layer height is empty, min_ch stays 99999 and the test is skipped;
            ' otherwise any low height above 2500 is rejected.
            If Math.Max(min_ch, max_cl) <> 99999 AndAlso Math.Max(min_ch, max_cl) > cl_s(9) Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0548", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If

            If Not txtCMh.Text = "" Then
                Dim cmh As Integer = Val(txtCMh.Text)
                If cmh < cl_s(7) Then
                    MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0549", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                    Return False
                End If
            End If

            ' The middle and high heights join the minimum only after the low-layer limit check,
            ' so they can set the base band but cannot trip the 2500 test.
            min_ch = Math.Min(min_ch, IIf(Val(txtCMh.Text) = 0, 99999, Val(txtCMh.Text)))
            min_ch = Math.Min(min_ch, IIf(Val(txtCHh.Text) = 0, 99999, Val(txtCHh.Text)))

            ' FindIndex returns the first bound at or above the lowest base, and one less selects
            ' the band below it. Example: min_ch 450 finds 600 at index 5, so index 4 is selected.
            ' This raises TextChanged again; the repeat pass computes the same index.
            If min_ch < 99999 Then comboCloudBaseHeight.SelectedIndex = cl_s.ToList.FindIndex(Function(k) k >= min_ch) - 1
            Dim cls() As String = {comboCL1.Text, comboCL2.Text, comboCL3.Text, comboCM.Text, comboCH.Text}
            ' Each of the following rules fires only when all five cloud-type combos hold the same
            ' code and the present weather is in the listed set.
            If {50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 77}.Contains(Val(txtPresentWeather.Text)) AndAlso cls.All(Function(t) t = "1") Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0550", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If

            If {60, 61, 62, 63, 64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75}.Contains(Val(txtPresentWeather.Text)) AndAlso cls.All(Function(t) t = "2") Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0551", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If

            If {80, 81, 82}.Contains(Val(txtPresentWeather.Text)) AndAlso cls.All(Function(t) t = "3") Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0552", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If

            If {83, 84, 85, 86, 87, 88, 89, 90}.Contains(Val(txtPresentWeather.Text)) AndAlso cls.All(Function(t) t = "4") Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0553", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If
            If {79}.Contains(Val(txtPresentWeather.Text)) AndAlso cls.All(Function(t) t = "5") Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0554", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If

        Catch ex As Exception
            ' Any exception, such as an index outside the combo's range, fails the check without a
            ' message.
            Return False
        End Try
        Return True
    End Function
    Private Sub ComboBox3_TextChanged(sender As Object, e As EventArgs) Handles comboCloudBaseHeight.TextChanged, txtCLh1.Leave, txtCLh2.Leave, txtCLh3.Leave, txtCMh.Leave
        _check_clouds()

        If comboCloudAmount.SelectedItem = "8" Or comboCloudAmount.SelectedItem = "1" Or comboCloudAmount.SelectedItem = "2" Or comboCloudAmount.SelectedItem = "3" Or comboCloudAmount.SelectedItem = "4" Or comboCloudAmount.SelectedItem = "5" Or comboCloudAmount.SelectedItem = "6" Or comboCloudAmount.SelectedItem = "7" Or comboCloudAmount.SelectedItem = "TR" Or comboCloudAmount.Text = "8" Or comboCloudAmount.Text = "1" Or comboCloudAmount.Text = "2" Or comboCloudAmount.Text = "3" Or comboCloudAmount.Text = "4" Or comboCloudAmount.Text = "5" Or comboCloudAmount.Text = "6" Or comboCloudAmount.Text = "7" Or comboCloudAmount.Text = "TR" Then
            If comboCloudBaseHeight.SelectedItem = "/" Then
            End If
        End If

    End Sub
    ''' <summary>
    ''' One modal frmBarf serves the snow height button, the snow height box and the fresh snow
    ''' button.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles btnSnowHeight.Click, txtSnowHeight.DoubleClick, btnSnowFresh.Click
        Dim f As New frmBarf
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when closed, so it is disposed here.
        f.Dispose()
    End Sub
    Public Function _chk_qc() As Boolean

        ' Each rule runs only when both of its boxes are filled. Example: 30 against 4 differs by
        ' 26, above 25, and fails.
        If Not txtTemp12h.Text.Trim = "" AndAlso Not txtAirTemperature.Text.Trim = "" Then
            If Math.Abs(Val(txtTemp12h.Text) - Val(txtAirTemperature.Text)) > 25 Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0555", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If
        End If
        If Not txtAirPressure.Text.Trim = "" AndAlso Not txtPressure3h.Text.Trim = "" Then
            ' The current pressure may differ from the three-hour value by at most 9.
            If Math.Abs(Val(txtAirPressure.Text) - Val(txtPressure3h.Text)) > 9 Then
                MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0556", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Return False
            End If
        End If

        Return True
    End Function
End Class
