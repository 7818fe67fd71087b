' Filters keystrokes for the form's txt2, txt3 and txt4 numeric text boxes. Each box's KeyPress
' handler replaces a disallowed character with Chr(0) before the box inserts it. The handlers take
' one of four shapes: digits and backspace only; digits, backspace and dots with no further limit;
' digits, backspace, dot (and in some boxes minus) with at most one digit after the dot; and
' digits, backspace and minus with the same decimal check. The decimal check splits the box's
' current text on "." and relies on the exception raised when no dot exists yet to let the key
' through. Handlers share no state, and each one reads only its own box's text. Option Compare
' Text makes tests such as e.KeyChar = "." use text comparison rather than binary.
Option Compare Text

Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form


#Region "Save"


#Region "Csv2"

#Region "TextBox Key Press"

    ''' <summary>
    ''' Reference form of the one-decimal rule used by most txt2 boxes. It accepts digits, backspace
    ''' and a single dot, and allows at most one digit after that dot. The checks run against the
    ''' text as it is before the key lands.
    ''' </summary>
    Private Sub TextBox8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2Rain1.KeyPress

        ' Asc(0) and Asc(9) convert the integers to the strings "0" and "9", so the range is
        ' character codes 48 to 57, the ten digits. Chr(8) is backspace.
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            ' With no dot in the text, Split returns a single element. With a dot, txt(1) holds
            ' everything after the first dot, e.g. "12.5" gives {"12", "5"}.
            Dim txt = Split(txt2Rain1.Text, ".")
            ' When the text has no dot, reading txt(1) throws before the condition finishes. The
            ' empty Catch then lets the key through, which is how the first dot gets accepted.
            Try

                ' Example: with "12." typing "5" passes, since txt(1) is empty and the key is not
                ' a dot. In "12.5", any further digit or a second dot is refused because txt(1)
                ' has length 1. Backspace always passes.
                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    ' Setting KeyChar to the null character makes the text box insert nothing for
                    ' this keystroke.
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            ' Letters, spaces and every other character, including control characters other than
            ' backspace, end up here and are replaced.
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Dots are accepted here without the split check, so any number of dots and decimal digits can
    ''' be typed into txt2YaerNoRain.
    ''' </summary>
    Private Sub TextBox34_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2YaerNoRain.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Minus is accepted anywhere and any number of times while no decimal digit exists. Once a
    ''' digit follows the dot, minus is refused like any other non-backspace key.
    ''' </summary>
    Private Sub TextBox11_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2Enheraf.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Dim txt = Split(txt2Enheraf.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' The Delete key raises no KeyPress, so removing characters with it is never filtered by this
    ''' handler. Only backspace is explicitly let through.
    ''' </summary>
    Private Sub TextBox20_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2YearNoSunShine.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Dim txt = Split(txt2YearNoSunShine.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' The check looks at the whole text, not the caret. In "12.5" with the caret at the start,
    ''' typing "3" is still refused because a decimal digit already exists.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2SumRain.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Dim txt = Split(txt2SumRain.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Selecting the "5" in "12.5" and typing "6" is refused, because KeyPress sees the old text,
    ''' which still holds a digit after the dot.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2VaperAvg.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Dim txt = Split(txt2VaperAvg.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Minus may be typed at any position here, e.g. "1-2" passes this filter. Only the decimal
    ''' rule is enforced.
    ''' </summary>
    Private Sub TextBox13_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2TempAvg.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Dim txt = Split(txt2TempAvg.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Split on an empty text returns one empty element, so a leading dot in an empty box is
    ''' accepted, giving ".".
    ''' </summary>
    Private Sub TextBox12_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2SumSunShine.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Dim txt = Split(txt2SumSunShine.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Same one-decimal rule plus minus. In "-3.5" no key but backspace is accepted.
    ''' </summary>
    Private Sub TextBox10_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2TempAvgMin.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Dim txt = Split(txt2TempAvgMin.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' No minus is accepted here, so a negative value cannot be typed into txt2PressureAvg.
    ''' </summary>
    Private Sub TextBox16_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2PressureAvg.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Dim txt = Split(txt2PressureAvg.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Like txt2PressureAvg: digits, backspace and one dot with at most one decimal digit, no
    ''' minus.
    ''' </summary>
    Private Sub TextBox19_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2QFF.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Dim txt = Split(txt2QFF.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Minus is accepted, as for txt2TempAvg and txt2TempAvgMin, under the same one-decimal rule.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2TempAvgMax.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Dim txt = Split(txt2TempAvgMax.Text, ".")
            Try

                If (txt(1).Length > 0 Or e.KeyChar = ".") And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Whole numbers only. This handler puts no limit on the number of digits.
    ''' </summary>
    Private Sub txtQd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2YearFinish.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Same digits-and-backspace filter as txt2YearFinish, with no dot or minus.
    ''' </summary>
    Private Sub TextBox33_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt2YearStart.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub


    ''' <summary>
    ''' The txt3 handlers from here down accept only digits and backspace, so these boxes take
    ''' non-negative whole numbers typed by key.
    ''' </summary>
    Private Sub TextBox46_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayTempMin0.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox47_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayTemp40.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub


    Private Sub TextBox48_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayTemp35.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox49_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayTemp30.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox50_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayTemp25.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox45_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayTempMax0.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox44_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayWS10.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox43_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayWS20.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox42_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayWS30.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' As with every txt3 box, the filter checks no length or range, so any digit string is
    ''' accepted.
    ''' </summary>
    Private Sub TextBox41_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayDid50.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox35_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayRain50.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox36_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayRain10.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox37_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayRain5.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox38_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayRain1.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox39_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayDid1000.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox40_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayDid100.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox32_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayRain100.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox31_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayRain150.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' The four txt3DayBarf handlers follow the same digits-and-backspace filter as the rest of the
    ''' txt3 group.
    ''' </summary>
    Private Sub TextBox30_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayBarf0.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox21_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayBarf1.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox23_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayBarf10.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    Private Sub TextBox22_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt3DayBarf50.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub


    ''' <summary>
    ''' Accepts digits, backspace and minus but never a typed dot. The split check below therefore
    ''' only refuses keys when the text already contains a dot with a digit after it.
    ''' </summary>
    Private Sub TextBox51_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt4TempMinRead.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "-" Then
            Dim txt = Split(txt4TempMinRead.Text, ".")
            Try

                ' Without a dot in the text, txt(1) throws and the Catch lets the key pass. There
                ' is no "." clause, because a dot never gets past the outer test.
                If txt(1).Length > 0 And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Same rules as txt4TempMinRead: digits, backspace and minus, with keys refused only when the
    ''' existing text already holds a decimal digit.
    ''' </summary>
    Private Sub TextBox52_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt4TempMaxRead.KeyPress

        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Or e.KeyChar = "-" Then
            Dim txt = Split(txt4TempMaxRead.Text, ".")
            Try

                If txt(1).Length > 0 And e.KeyChar <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If

            Catch ex As Exception

            End Try

        Else
            e.KeyChar = Chr(0)
        End If

    End Sub

#End Region

#End Region


#End Region

End Class
