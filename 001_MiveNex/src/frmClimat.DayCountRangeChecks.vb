' Partial class of the climate form that validates its text boxes as the user types. Most
' `TextChanged` handlers here treat their box as a count of days in a month. Each one clears its
' own box when the number is above 31 or below 0. One handler is different: it turns the
' sunshine-hours sum into a percentage of a reference value read from the registry and writes it
' to `txtPercentSunShine`. The handlers share no state and can fire in any order.
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every edit of the sum, so the registry is read again each time and the percentage
    ''' always matches the current text and the current `Sn` value.
    ''' </summary>
    Private Sub txtSumSunShine_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSumSunShine.TextChanged
        Try
            ' The registry value is converted to Double by late binding. If the key is missing or
            ' not numeric, the conversion throws and the catch below clears the percentage
            ' field.
            Dim edarePySn As Double = GetRegKey("Software\Lordabex\AWS\Config", "Sn")
            ' Example: a sum of 123.4 hours with Sn at 310 gives 123.4 / 310 * 100 = 39.806...,
            ' shown as 39.81. An empty or non-numeric sum also throws on conversion, so clearing
            ' the sum also clears the percentage.
            Me.txtPercentSunShine.Text = Math.Round((txtSumSunShine.Text / edarePySn * 100), 2)
        Catch ex As Exception
            ' If `Sn` is stored as 0, nothing throws here: Double division gives infinity or NaN,
            ' and that value is shown. Only conversion failures reach this branch.
            Me.txtPercentSunShine.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Each box is wired to its handler by the `Handles` clause, not by the method name. Here a
    ''' method named `TextBox50` serves `txt3DayTemp25`, so renaming the method leaves the wiring
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox50_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayTemp25.TextChanged
        Try
            ' With late binding the text is converted to Double before each comparison, and `Or`
            ' evaluates both sides. For example, "45" > 31 clears the box and "-3" < 0 clears it.
            ' "31", "0" and "12.5" pass because both bounds are strict.
            If txt3DayTemp25.Text > 31 Or txt3DayTemp25.Text < 0 Then
                ' Clearing the text raises `TextChanged` again. On that second pass the empty
                ' string fails conversion, the exception is caught, and the chain stops there.
                txt3DayTemp25.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same 0 to 31 rule as the handler above, applied to `txt3DayTemp30`. Both limits are
    ''' inclusive, so 0 and 31 are accepted.
    ''' </summary>
    Private Sub TextBox49_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayTemp30.TextChanged
        Try
            If txt3DayTemp30.Text > 31 Or txt3DayTemp30.Text < 0 Then
                txt3DayTemp30.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Text that is not a number, such as "abc", throws on conversion. The empty catch swallows it
    ''' and the text stays in the box unchanged.
    ''' </summary>
    Private Sub TextBox48_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayTemp35.TextChanged
        Try
            If txt3DayTemp35.Text > 31 Or txt3DayTemp35.Text < 0 Then
                txt3DayTemp35.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox47_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayTemp40.TextChanged
        Try
            If txt3DayTemp40.Text > 31 Or txt3DayTemp40.Text < 0 Then
                txt3DayTemp40.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The conversion uses the current culture. Which decimal separator is accepted in a fraction
    ''' such as 2.5 therefore depends on the machine's regional settings.
    ''' </summary>
    Private Sub TextBox46_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayTempMin0.TextChanged
        Try
            If txt3DayTempMin0.Text > 31 Or txt3DayTempMin0.Text < 0 Then
                txt3DayTempMin0.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TextBox45_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayTempMax0.TextChanged
        Try
            If txt3DayTempMax0.Text > 31 Or txt3DayTempMax0.Text < 0 Then
                txt3DayTempMax0.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TextBox44_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayWS10.TextChanged
        Try
            If txt3DayWS10.Text > 31 Or txt3DayWS10.Text < 0 Then
                txt3DayWS10.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TextBox27_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysTemp.TextChanged
        Try
            If txtNoDaysTemp.Text > 31 Or txtNoDaysTemp.Text < 0 Then
                txtNoDaysTemp.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The method name differs from the control it serves, `txtNoDaysPressure`. The `Handles`
    ''' clause alone decides which box triggers it.
    ''' </summary>
    Private Sub txtDewPoint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysPressure.TextChanged
        Try
            If txtNoDaysPressure.Text > 31 Or txtNoDaysPressure.Text < 0 Then
                txtNoDaysPressure.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox26_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysTempMax.TextChanged
        Try
            If txtNoDaysTempMax.Text > 31 Or txtNoDaysTempMax.Text < 0 Then
                txtNoDaysTempMax.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysTempMin.TextChanged
        Try
            If txtNoDaysTempMin.Text > 31 Or txtNoDaysTempMin.Text < 0 Then
                txtNoDaysTempMin.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox18_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysVaper.TextChanged
        Try
            If txtNoDaysVaper.Text > 31 Or txtNoDaysVaper.Text < 0 Then
                txtNoDaysVaper.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each handler checks only its own box. Nothing compares boxes with one another, so several
    ''' day counts can together exceed 31 and still be accepted.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysRain.TextChanged
        Try
            If txtNoDaysRain.Text > 31 Or txtNoDaysRain.Text < 0 Then
                txtNoDaysRain.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoDaysSunShine.TextChanged
        Try
            If txtNoDaysSunShine.Text > 31 Or txtNoDaysSunShine.Text < 0 Then
                txtNoDaysSunShine.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' `txtRain1` gets the same 0 to 31 day-count rule as the boxes named `NoDays` and `3Day`.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRain1.TextChanged
        Try
            If txtRain1.Text > 31 Or txtRain1.Text < 0 Then
                txtRain1.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox56_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4DayToofan.TextChanged
        Try
            If txt4DayToofan.Text > 31 Or txt4DayToofan.Text < 0 Then
                txt4DayToofan.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox55_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4DayTagarg.TextChanged
        Try
            If txt4DayTagarg.Text > 31 Or txt4DayTagarg.Text < 0 Then
                txt4DayTagarg.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Typing "-5" passes through "-" first. That text cannot be converted, so it is kept. Once the
    ''' "5" arrives the value is below 0 and the box is cleared.
    ''' </summary>
    Private Sub TextBox22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayBarf50.TextChanged
        Try
            If txt3DayBarf50.Text > 31 Or txt3DayBarf50.Text < 0 Then
                txt3DayBarf50.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayBarf10.TextChanged
        Try
            If txt3DayBarf10.Text > 31 Or txt3DayBarf10.Text < 0 Then
                txt3DayBarf10.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayBarf1.TextChanged
        Try
            If txt3DayBarf1.Text > 31 Or txt3DayBarf1.Text < 0 Then
                txt3DayBarf1.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Typing "32" one key at a time keeps "3" and then clears the whole box on "32". The user sees
    ''' the field empty rather than their last valid value.
    ''' </summary>
    Private Sub TextBox30_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayBarf0.TextChanged
        Try
            If txt3DayBarf0.Text > 31 Or txt3DayBarf0.Text < 0 Then
                txt3DayBarf0.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox31_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayRain150.TextChanged
        Try
            If txt3DayRain150.Text > 31 Or txt3DayRain150.Text < 0 Then
                txt3DayRain150.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox32_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayRain100.TextChanged
        Try
            If txt3DayRain100.Text > 31 Or txt3DayRain100.Text < 0 Then
                txt3DayRain100.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox40_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayDid100.TextChanged
        Try
            If txt3DayDid100.Text > 31 Or txt3DayDid100.Text < 0 Then
                txt3DayDid100.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox39_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayDid1000.TextChanged
        Try
            If txt3DayDid1000.Text > 31 Or txt3DayDid1000.Text < 0 Then
                txt3DayDid1000.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' To give a new box this check, a maintainer must add a handler with its own `Handles` clause
    ''' or append the control to an existing `Handles` list. Without that, the box is not validated
    ''' at all.
    ''' </summary>
    Private Sub TextBox38_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayRain1.TextChanged
        Try
            If txt3DayRain1.Text > 31 Or txt3DayRain1.Text < 0 Then
                txt3DayRain1.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox37_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayRain5.TextChanged
        Try
            If txt3DayRain5.Text > 31 Or txt3DayRain5.Text < 0 Then
                txt3DayRain5.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox36_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayRain10.TextChanged
        Try
            If txt3DayRain10.Text > 31 Or txt3DayRain10.Text < 0 Then
                txt3DayRain10.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox35_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayRain50.TextChanged
        Try
            If txt3DayRain50.Text > 31 Or txt3DayRain50.Text < 0 Then
                txt3DayRain50.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox41_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayDid50.TextChanged
        Try
            If txt3DayDid50.Text > 31 Or txt3DayDid50.Text < 0 Then
                txt3DayDid50.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox42_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayWS30.TextChanged
        Try
            If txt3DayWS30.Text > 31 Or txt3DayWS30.Text < 0 Then
                txt3DayWS30.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An exact 31 is kept because the test is strictly greater than 31. The same holds for every
    ''' day-count box in this class.
    ''' </summary>
    Private Sub TextBox43_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3DayWS20.TextChanged
        Try
            If txt3DayWS20.Text > 31 Or txt3DayWS20.Text < 0 Then
                txt3DayWS20.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
