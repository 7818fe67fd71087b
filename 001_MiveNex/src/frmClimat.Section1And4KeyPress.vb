' Filters the keys typed into the climate form's numeric text boxes, so that each box only takes
' characters that fit the value it holds. Each KeyPress handler reads the pressed key and, if the
' key is not allowed, replaces it with Chr(0) so the box does not get the typed character. The
' handlers follow three patterns: digits and backspace only; digits with a single decimal point
' and at most one digit after it; and that same pattern extended with a minus sign, or with a
' slash in one box. No state is shared, and each handler looks only at its own box's current Text.
' The last handler opens the settings dialog modally from the menu.
Option Compare Text
Imports System.Data.OleDb


Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form


#Region "اطلاعات روزانه"

    ''' <summary>
    ''' Whole-number pattern: Asc(0) and Asc(9) convert the integers to the strings "0" and "9",
    ''' giving codes 48 and 57, so only digit keys pass along with backspace (code 8), which is kept
    ''' so the user can still delete. The Handles clause, not the method name, decides which box a
    ''' handler serves.
    ''' </summary>
    Private Sub TextBox53_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MinTempDay.KeyPress
        'txt4MinTempDay
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            ' Refusal is done by overwriting the key with the null character rather than setting
            ' e.Handled, and every other handler in this region uses the same method.
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed one-decimal pattern: digits, backspace, dot (46) and minus (45) pass the first test,
    ''' and the dot rule below then limits the fraction.
    ''' </summary>
    Private Sub TextBox54_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MinTemp.KeyPress
        ' The minus sign is not checked for position or count, so it is accepted anywhere as long
        ' as the box has no digit after a dot yet.
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            ' Splitting on "." puts the text after the first dot in parts(1); with no dot the
            ' array has only parts(0).
            Dim parts() As String = Split(txt4MinTemp.Text, ".")
            ' When the text has no dot, reading parts(1) throws and the empty Catch swallows the
            ' error, so the key is accepted; this is how the first dot gets into the box.
            Try
                ' Example: text "23." gives parts(1) = "", so typing "4" passes and the box shows
                ' "23.4"; then parts(1) = "4", so any further key except backspace is refused, and
                ' a second dot is refused even while the fraction is empty. The test looks at the
                ' whole text, not the caret position, so a digit typed before the dot is refused
                ' too.
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            ' Letters, spaces and all other symbols end up here and are blanked.
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only; dot and minus are refused, so a fractional or negative day count cannot
    ''' be typed.
    ''' </summary>
    Private Sub TextBox55_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4DayTagarg.KeyPress
        'txt4DayTagarg
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Same whole-number filter as the other day-count boxes; typing a non-digit leaves the text
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox56_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4DayToofan.KeyPress
        'txt4DayToofan
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Digits and backspace only, unlike the neighbouring maximum-temperature box, which also takes
    ''' a dot and minus.
    ''' </summary>
    Private Sub TextBox57_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxTempDay.KeyPress
        'txt4MaxTempDay
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed temperature with one decimal digit; "-3.5" can be typed key by key, but "-3.55" stops
    ''' at the second fractional digit.
    ''' </summary>
    Private Sub TextBox58_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxTemp.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txt4MaxTemp.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only for this box.
    ''' </summary>
    Private Sub TextBox59_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxWSDay.KeyPress
        'txt4MaxWSDay
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Unsigned one-decimal value: the dot is allowed but minus is not, so "12.5" is accepted and
    ''' "-1" is stopped at the minus.
    ''' </summary>
    Private Sub TextBox60_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4Gasti.KeyPress
        ' txt4Gasti
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txt4Gasti.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox61_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MinAvgTempDay.KeyPress
        ' txt4MinAvgTempDay
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed one-decimal value, the same rules as the other temperature boxes in this group.
    ''' </summary>
    Private Sub TextBox62_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MinAvgTemp.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txt4MinAvgTemp.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox63_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxRainDay.KeyPress
        ' txt4MaxRainDay
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Unsigned one-decimal value; after "0." only one more digit is taken, for example "0.7".
    ''' </summary>
    Private Sub TextBox64_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxRain.KeyPress
        ' txt4MaxRain
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txt4MaxRain.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox65_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxAvgTempDay.KeyPress
        ' txt4MaxAvgTempDay
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed one-decimal value, following the shared temperature rules.
    ''' </summary>
    Private Sub TextBox66_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4MaxAvgTemp.KeyPress
        ' txt4MaxAvgTemp
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txt4MaxAvgTemp.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Despite its name this handler serves txtAvgQFF: the dot is allowed with one fractional
    ''' digit, and minus is refused.
    ''' </summary>
    Private Sub txtEvaporation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgQFF.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtAvgQFF.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Unsigned one-decimal value, for example "1013.2"; a further digit after the 2 is blanked.
    ''' </summary>
    Private Sub TextBox29_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgPressure.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtAvgPressure.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Signed one-decimal value; the minus can come before or after digits, since only the fraction
    ''' is checked.
    ''' </summary>
    Private Sub TextBox28_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgTemp.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txtAvgTemp.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Serves txtSumSunShine, whatever the method name says: unsigned with at most one decimal
    ''' digit.
    ''' </summary>
    Private Sub txtWindSpeed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSumSunShine.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtSumSunShine.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed one-decimal value; negative entries such as "-0.4" can be typed.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnheraf.KeyPress
        ' txtEnheraf
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txtEnheraf.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed one-decimal value, matching the paired minimum box below.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgMaxTemp.KeyPress
        ' txtAvgMaxTemp
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txtAvgMaxTemp.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Signed one-decimal value; with text "5.", typing "-" is still accepted because the fraction
    ''' is empty.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgMinTemp.KeyPress
        'txtAvgMinTemp
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(45) Then
            Dim parts() As String = Split(txtAvgMinTemp.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' The only box that also takes the slash (47) besides digits, dot and backspace; minus is
    ''' refused. Slashes are not limited, but once a digit follows a dot the slash is refused like
    ''' any other key.
    ''' </summary>
    Private Sub TextBox24_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPercentSunShine.KeyPress
        'txtPercentSunShine
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(47) Then
            Dim parts() As String = Split(txtPercentSunShine.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Unsigned one-decimal value.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRain1.KeyPress
        'txtRain1
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtRain1.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Unsigned one-decimal value; an empty box accepts a leading dot, giving ".5".
    ''' </summary>
    Private Sub TextBox14_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSumRain.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtSumRain.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Unsigned one-decimal value.
    ''' </summary>
    Private Sub TextBox15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgVaper.KeyPress
        'txtAvgVaper
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtAvgVaper.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Unlike the other count boxes, this one allows one decimal digit, so "3.5" can be typed.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysSunShine.KeyPress
        'txtNoDaysSunShine
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(46) Then
            Dim parts() As String = Split(txtNoDaysSunShine.Text, ".")
            Try
                If (parts(1).Length > 0 Or e.KeyChar = Chr(46)) And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysRain.KeyPress
        'txtNoDaysRain
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox18_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysVaper.KeyPress
        'txtNoDaysVaper
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox25_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysTempMin.KeyPress
        ' txtNoDaysTempMin
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox26_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysTempMax.KeyPress
        ' txtNoDaysTempMax
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Whole numbers only.
    ''' </summary>
    Private Sub TextBox27_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysTemp.KeyPress
        ' txtNoDaysTemp
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub


    ''' <summary>
    ''' Serves txtNoDaysPressure: digits and backspace only.
    ''' </summary>
    Private Sub txtDewPoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoDaysPressure.KeyPress
        'txtNoDaysPressure
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
#End Region


    'OpenSetting
    Private Sub txmnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txmnuSettings.Click
        ' ShowDialog opens the settings form modally through its default instance, so this handler
        ' does not return until that dialog is closed.
        frmSettingsClimat.ShowDialog()
    End Sub


End Class
