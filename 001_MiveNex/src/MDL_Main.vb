' Provides three tools: a wrapping three-digit sequence number kept in the registry, a filter for
' numeric entry in TextBoxes, and a rounding helper. Register_Text_Input stores each TextBox's
' limits in the shared _inputs map and hooks its TextChanged and Leave events. TextChanged then
' rewrites focused edits into a legal signed decimal, or keeps a quoted literal from the format.
' Leave pads a bare decimal point and warns when the value lies outside Minimum..Maximum. Option
' Compare Text makes the = string comparisons in this module case-insensitive.
Option Compare Text

Module MDL_Main

    ''' <summary>
    ''' Reads the stored counter, advances it by one modulo 1000, writes it back and returns it
    ''' zero-padded to three digits: a stored 41 gives "042" and a stored 999 gives "000". Val reads
    ''' non-numeric text as 0, so the next number is then "001".
    ''' </summary>
    Public Function GetZCZCNumber() As String

        Dim ZCZCNumber As Long = Val(GetRegKey("Software\Lordabex\AWS\Config", "ZCZC"))
        Dim StrZcZcNumber As String = ((ZCZCNumber + 1) Mod 1000).ToString("0##")

        SetRegKey("Software\Lordabex\AWS\Config", "ZCZC", (ZCZCNumber + 1) Mod 1000)
        Return StrZcZcNumber

    End Function

    Public Class CLS_Event_Manager

        ''' <summary>
        ''' Limits for one registered TextBox, filled by Register_Text_Input and read by both event
        ''' handlers.
        ''' </summary>
        Public Class CLS_Input
            Public Name As String
            Public Value As String
            Public DefaultValue As String
            Public PreviousValue As String
            Public Minimum As Double
            Public Maximum As Double
            Public RealDigits As Integer
            Public DecimalDigits As Integer
            Public PositiveSign As Boolean
            Public NegativeSign As Boolean
            Public TextFormat As String
            Public Sub New(ByVal name As String)
                Me.Name = name
            End Sub
        End Class

        ''' <summary>
        ''' Maps each registered TextBox to its limits. The handlers index it directly, and they are
        ''' attached only in Register_Text_Input next to the Add.
        ''' </summary>
        Public Shared _inputs As New Dictionary(Of TextBox, CLS_Input)

        Private Shared Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

            Dim textbox As TextBox = DirectCast(sender, TextBox)

            ' Only edits made while the box has focus are filtered, so assignments to Text made
            ' elsewhere pass through unchanged.
            If Not textbox.Focused Then
                Return
            End If

            Dim input As CLS_Input = _inputs(textbox)

            ' Holds the last accepted text for each box. Comparing the new text with it tells
            ' growth from deletion and shows which prefix is unchanged.
            Static _typed_chars As New Dictionary(Of TextBox, String)

            If Not _typed_chars.ContainsKey(textbox) Then
                _typed_chars.Add(textbox, "")
            End If

            Dim had_any As Boolean

            Static _selection_starts As New Dictionary(Of TextBox, Integer)

            If Not _selection_starts.ContainsKey(textbox) Then
                _selection_starts.Add(textbox, 0)
            End If

            ' Acts as a re-entrancy guard: assigning textbox.Text below raises TextChanged again,
            ' and this flag makes that nested call do nothing.
            Static _is_changing As New Dictionary(Of TextBox, Boolean)

            If Not _is_changing.ContainsKey(textbox) Then
                _is_changing.Add(textbox, False)
            End If

            If textbox.Text = "" AndAlso _typed_chars(textbox).Length > 0 Then
                ' tasadofi ... in eine meshkle
                Return
            End If

            If Not _is_changing(textbox) Then

                _is_changing(textbox) = True

                ' Text that fits a quoted literal of the format is kept as it is, and
                ' auto-completion is allowed only when the text did not shrink. Because the Text
                ' property is passed ByRef, VB copies a completed literal back into the box, which
                ' re-enters this handler while the guard is set.
                had_any = _match_format(textbox.Text, input.TextFormat, textbox.Text.Length >= _typed_chars(textbox).Length)

                If had_any Then
                    _typed_chars(textbox) = textbox.Text
                    _is_changing(textbox) = False
                    Return
                End If

                Dim real_digits As Integer = input.RealDigits
                Dim decimal_digits As Integer = input.DecimalDigits
                Dim negative_sign As Boolean = input.NegativeSign
                Dim positive_sign As Boolean = input.PositiveSign
                ' Accepts = and _ as + and -.
                Dim text As String = textbox.Text.Replace("=", "+").Replace("_", "-")

                ' Counts the characters the new text shares with the start of the last accepted
                ' text. A sign found at or after this point was just typed.
                Dim initial_sign_count As Integer = text.TakeWhile(Function(ByVal c As Char, ByVal i As Integer) _
                                                                         _typed_chars(textbox).Length > i AndAlso _
                                                                         c = _typed_chars(textbox).Chars(i) _
                                                                   ).Count

                Dim selection_start As Integer = textbox.SelectionStart

                ' یک سری اصلاحات خاص که برای شناسایی ــ و + در کنار اعداد لازم هستند انجام می‌گردد
                For i As Integer = text.Length - 1 To 0 Step -1
                    ' Scans backwards so that earlier indexes stay valid while disallowed
                    ' characters are removed. Each removal before the caret moves the caret one
                    ' place left.
                    If Not "+-0.123456789".Contains(text.Chars(i)) OrElse (decimal_digits = 0 AndAlso text.Chars(i) = ".") _
                      OrElse ((Not negative_sign AndAlso text.Chars(i) = "-") OrElse (Not positive_sign AndAlso text.Chars(i) = "+")) Then
                        If i < selection_start Then selection_start -= 1
                        text = text.Remove(i, 1)
                    End If
                Next

                ' A newly typed sign is moved to the front, and later signs are stripped below, so
                ' the last typed sign wins. Typing "+" at the end of "-12" gives "-12+", then
                ' "+-12+", then "+12". A second "-" on "-12" finds the first "-" inside the
                ' unchanged prefix, so the text stays "-12".
                If text.Contains("-") AndAlso (text.IndexOf("-") >= initial_sign_count) Then
                    If selection_start > 0 Then selection_start += 1
                    text = "-" & text
                ElseIf text.Contains("+") AndAlso (text.IndexOf("+") >= initial_sign_count) Then
                    If selection_start > 0 Then selection_start += 1
                    text = "+" & text
                End If

                For i As Integer = text.Length - 1 To 1 Step -1
                    If "+-".Contains(text.Chars(i)) Then
                        If i < selection_start Then selection_start -= 1
                        text = text.Remove(i, 1)
                    End If
                Next

                ' While typing forward, a leading point gets a zero: ".5" becomes "0.5" and "-.5"
                ' becomes "-0.5".
                If (textbox.Text.Length >= _typed_chars(textbox).Length) AndAlso (text.Replace("-", "").Replace("+", "").Length > 0) AndAlso (text.Replace("-", "").Replace("+", "").Chars(0) = ".") Then
                    If selection_start >= text.IndexOf(".") Then selection_start += 1
                    text = text.Insert(text.IndexOf("."), "0")
                End If

                ' نقاط اضافی از متن گرفته می‌شوند
                If text.Contains(".") Then
                    For i As Integer = text.Length - 1 To text.IndexOf(".") + 1 Step -1
                        If text.Chars(i) = "." Then
                            If selection_start > i Then selection_start -= 1
                            text = text.Remove(i, 1)
                        End If
                    Next
                End If

                ' The sign is at 0 or absent (-1), and dot_index becomes the length when there is
                ' no point, so dot_index - sign_index - 1 is the number of integer digits.
                Dim sign_index As Integer = text.IndexOfAny("-+")
                Dim dot_index As Integer = text.IndexOf(".")

                Dim first_nonzero_index As Integer = text.ToList.FindIndex(Function(c) Not "+-0".Contains(c))

                If dot_index = -1 Then dot_index = text.Length

                ' تعداد عدد مجاز قبل از اعشار حذف می‌شود
                While (dot_index - sign_index - 1) > Math.Max(1, real_digits)
                    ' At least one integer digit is always allowed. A surplus leading zero is
                    ' dropped when the caret is past the first significant digit: with two digits
                    ' allowed, typing 7 after "05" gives "057", then "57". Otherwise the digit
                    ' just before the point goes, so "123" with two allowed becomes "12".
                    If text.Chars(sign_index + 1) = "0" AndAlso selection_start > (first_nonzero_index) Then
                        text = text.Remove(sign_index + 1, 1)
                        dot_index -= 1
                        selection_start -= 1
                    Else
                        text = text.Remove(dot_index - 1, 1)
                        dot_index -= 1
                        If selection_start > dot_index Then selection_start -= 1
                    End If
                End While

                ' تعداد عدد مجاز بعد از اعشار حذف می‌شود
                While (text.Length - dot_index - 1) > decimal_digits
                    ' Extra fraction digits are cut from the end, so two decimals turn "1.234"
                    ' into "1.23". With zero decimals every point was already removed, so this
                    ' loop does not run.
                    text = text.Remove(text.Length - 1, 1)
                    If (selection_start > text.Length) Then selection_start -= 1
                End While

                ' With zero real digits, any magnitude of 1 or more has its integer part replaced
                ' by 0, keeping the sign and the fraction: "-5.2" becomes "-0.2".
                If (text.Length > 0) AndAlso real_digits = 0 AndAlso Math.Abs(Val(text)) >= 1 Then
                    If "-+".Contains(text.Chars(0)) Then
                        If text.Contains(".") Then
                            text = text.Chars(0) & "0" & text.Substring(text.IndexOf("."))
                        Else
                            text = text.Chars(0) & "0"
                        End If
                    Else
                        If text.Contains(".") Then
                            text = "0" & text.Substring(text.IndexOf("."))
                        Else
                            text = "0"
                        End If
                    End If
                End If

                ' Assigning Text re-enters this handler, which returns at the guard.
                textbox.Text = text

                If selection_start < 0 Then selection_start = 0
                ' Clamps the caret into 0..length, since the adjustments above can push it outside
                ' that range.
                textbox.SelectionStart = Math.Min(textbox.Text.Length, selection_start)
                _typed_chars(textbox) = textbox.Text
                _selection_starts(textbox) = textbox.SelectionStart
                _is_changing(textbox) = False
            End If

        End Sub

        ''' <summary>
        ''' Runs on Leave. It pads a point that directly follows the sign or starts the text, so
        ''' "-." becomes "-0." and ".5" becomes "0.5", then checks the value.
        ''' </summary>
        Private Shared Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)

            Dim textbox As TextBox = DirectCast(sender, TextBox)

            If textbox.Text = "" Then
                Return
            End If

            Dim input As CLS_Input = _inputs(textbox)

            Dim text As String = textbox.Text
            Dim selection_start As Integer = textbox.SelectionStart

            Dim sign_index As Integer = text.IndexOfAny("-+")
            Dim dot_index As Integer = text.IndexOf(".")
            If dot_index = sign_index + 1 Then
                text = text.Insert(dot_index, "0")
                dot_index += 1
                If selection_start >= sign_index Then
                    selection_start += 1
                End If
            End If

            textbox.Text = text
            textbox.SelectionStart = selection_start

            ' Text that matches a format literal skips the range check. With auto-completion on, a
            ' single matching literal is written back to the box.
            Dim had_any As Boolean = _match_format(textbox.Text, input.TextFormat, True)

            If had_any OrElse _
              Not (Val(text) < input.Minimum OrElse Val(text) > input.Maximum) Then

            Else
                ' When the value is out of range, shows the localized message, choosing the
                ' language from the registry, and puts focus back in the box.
                MsgBox(GetMsgByCode_Lang("_0048", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                textbox.Focus()
            End If

        End Sub

        ''' <summary>
        ''' Collects the text between each pair of single quotes in the format as a literal,
        ''' ignoring an unmatched last quote, then counts the literals that contain the text,
        ''' ignoring case. An empty format or no match returns False. With exactly one match,
        ''' auto-completion on and non-empty text, text becomes that literal: for "'calm'
        ''' 'variable'", "v" becomes "variable", while "a" matches both and stays "a".
        ''' </summary>
        Private Shared Function _match_format(ByRef text As String, ByVal format As String, ByVal auto_complete As Boolean) As Boolean

            Dim match_count As Integer

            If format.Length = 0 Then
                Return False
            End If

            Dim literals As New List(Of String)
            Dim is_in_literal As Boolean = False
            Dim literal_start As Integer = -1

            For i As Integer = 0 To format.Length - 1
                If format.Chars(i) = "'" Then
                    If is_in_literal Then
                        literals.Add(format.Substring(literal_start, i - literal_start))
                        is_in_literal = False
                    Else
                        literal_start = i + 1
                        is_in_literal = True
                    End If
                End If
            Next

            Dim search_text As String = text

            ' The typed text is matched as plain text, wildcard characters included. Empty text
            ' matches every literal.
            match_count = _
                     literals.Where( _
                             Function(s As String) s.ToLower.Contains(search_text.ToLower) _
                        ).Count


            If match_count = 0 Then Return False

            If match_count = 1 AndAlso auto_complete AndAlso text.Length > 0 Then
                text = literals.First( _
                                         Function(s As String) s.ToLower.Contains(search_text.ToLower) _
                                                             )
                Return True
            Else
                Return True
            End If

        End Function

        Public Shared Sub Register_Text_Input(ByVal textbox As TextBox, ByVal real_digits As Integer, _
                                   ByVal decimal_digits As Integer, ByVal minimum As Double, ByVal maximum As Double, _
                                   ByVal negative_sign As Boolean, ByVal positive_sign As Boolean, _
                                   ByVal default_value As String, ByVal text_format As String)

            ' A box registered earlier keeps its first settings. Later calls change nothing, so no
            ' handler is attached twice.
            If _inputs.ContainsKey(textbox) Then

            Else

                Dim input As New CLS_Input("")
                With input
                    .RealDigits = real_digits
                    .DecimalDigits = decimal_digits
                    .Minimum = minimum
                    .Maximum = maximum
                    .NegativeSign = negative_sign
                    .PositiveSign = positive_sign
                    .DefaultValue = default_value
                    .TextFormat = text_format
                End With

                AddHandler textbox.TextChanged, AddressOf TextBox_TextChanged
                AddHandler textbox.Leave, AddressOf TextBox_LostFocus

                _inputs.Add(textbox, input)

            End If

        End Sub
    End Class

    Public Class MyMath

        ''' <summary>
        ''' Rounds value to decimals places using late binding. The default mode 2, and any mode
        ''' outside 0..1, uses floor(x*10^d + 0.5)/10^d, so halves round upward: at zero decimals
        ''' 2.5 gives 3 and -2.5 gives -2. Modes 0 (ToEven) and 1 (AwayFromZero) go straight to
        ''' Math.Round.
        ''' </summary>
        Public Shared Function round(ByVal value As Object, ByVal decimals As Integer, Optional ByVal MidPointrounding As System.MidpointRounding = CType(2, System.MidpointRounding)) As Object
            If Not (CInt(MidPointrounding) < 2 AndAlso CInt(MidPointrounding) >= 0) Then

                Return Math.Round(Math.Floor(value * 10 ^ decimals + 0.5) / 10 ^ decimals, decimals)

            Else

                Return Math.Round(value, decimals, MidPointrounding)

            End If

        End Function

    End Class

End Module
