' Provides numeric filtering for WinForms text boxes, a rounding helper and a three-digit rolling
' counter kept in the registry. Register_Text_Input stores a CLS_Input of limits for each TextBox
' in _inputs and hooks its TextChanged and Leave events. On each focused edit, TextBox_TextChanged
' lets through text that matches a quoted option in TextFormat. Otherwise it rewrites the text
' into an allowed number, moves the caret to match and remembers the last accepted text for that
' box. On Leave, TextBox_LostFocus pads a bare leading point and pulls focus back unless the text
' matches an option or lies within Minimum..Maximum.
Imports System.Windows.Forms
Module MDL_Main
    Public Class CLS_Event_Manager
        ''' <summary>
        ''' Settings for one box: RealDigits caps digits before the point, with at least one always
        ''' allowed. DecimalDigits caps digits after it, and zero forbids the point. The sign flags
        ''' decide whether "-" or "+" may be typed.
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
            Public Sub New(name As String)
                Me.Name = name
            End Sub
        End Class
        ''' <summary>
        ''' Keyed by TextBox; both handlers read it with the indexer, so they rely on the box having
        ''' been added by Register_Text_Input.
        ''' </summary>
        Public Shared _inputs As New Dictionary(Of TextBox, CLS_Input)
        ''' <summary>
        ''' Collects each text enclosed by a pair of single quotes, so "'AUTO','N/A'" gives AUTO and
        ''' N/A. Returns True when any option contains text, ignoring case. When exactly one does,
        ''' auto_complete is set and text is non-empty, text is replaced through ByRef, so "au"
        ''' becomes "AUTO".
        ''' </summary>
        Private Shared Function _match_format(ByRef text As String, format As String, auto_complete As Boolean) As Boolean
            If format.Length = 0 Then Return False
            Dim possibilities As New List(Of String), includes As Integer
            Dim flag As Boolean = False, start As Integer = -1, search As String
            For i As Integer = 0 To format.Length - 1
                If format(i) = "'" Then
                    If flag Then
                        possibilities.Add(format.Substring(start, i - start)) : flag = False
                    Else
                        start = i + 1 : flag = True
                    End If
                End If
            Next
            search = text
            includes = possibilities.Where(Function(a) a.ToLower.Contains(search.ToLower)).Count()
            If includes = 0 Then Return False
            ' text.Length converts to Boolean, so an empty text, which every option contains, is
            ' never completed.
            If includes = 1 AndAlso auto_complete AndAlso text.Length Then text = possibilities.First(Function(a) a.ToLower.Contains(search.ToLower)) : Return True
            Return True
        End Function
        Private Shared Sub TextBox_LostFocus(sender As Object, e As EventArgs)
            Dim text As TextBox = sender, analyse As CLS_Input, value As String
            Dim decimal_index, first_sign_index, select_end As Integer
            ' An empty box is accepted without any range check.
            If text.Text = "" Then Return
            analyse = _inputs(text)

            value = text.Text
            select_end = text.SelectionStart
            first_sign_index = value.IndexOfAny("-+")
            ' A point straight after the sign, or at the start when there is no sign
            ' (first_sign_index -1), gets a leading zero, so "-.5" becomes "-0.5" and ".5" becomes
            ' "0.5". The caret shifts right with it.
            decimal_index = value.IndexOf(".")
            If decimal_index = first_sign_index + 1 Then value = value.Insert(decimal_index, "0") : decimal_index += 1 : _
                If select_end >= first_sign_index Then select_end += 1
            text.Text = value : text.SelectionStart = select_end

            ' Passing text.Text ByRef writes any completed option back into the box. Failing that,
            ' Val must lie within Minimum..Maximum inclusive; if both fail, a report is logged and
            ' focus returns to the box.
            If _match_format(text.Text, analyse.TextFormat, True) OrElse (Val(value) >= analyse.Minimum AndAlso Val(value) <= analyse.Maximum) Then Return
            WriteLogStandardReports("مقدار خارج از محدوده")
            text.Focus()
        End Sub
        Private Shared Sub TextBox_TextChanged(sender As Object, e As EventArgs)
            Dim text As TextBox = sender, analyse As CLS_Input, neg_allowed, pos_allowed As Boolean
            Dim char_index, first_sign_index, decimal_index, depth, real, decimals, common_length, cursor_index As Integer
            Dim value As String

            ' Changes made while the box lacks focus pass through unfiltered.
            If Not text.Focused Then Return
            analyse = _inputs(text)

            ' This per-box state persists between calls: the last accepted text, the caret after
            ' it and a re-entrancy flag.
            Static previous_value As New Dictionary(Of TextBox, String)
            If Not previous_value.ContainsKey(text) Then previous_value.Add(text, "")
            Static previous_selection_start As New Dictionary(Of TextBox, Integer)
            If Not previous_selection_start.ContainsKey(text) Then previous_selection_start.Add(text, 0)
            Static in_progress As New Dictionary(Of TextBox, Boolean)
            If Not in_progress.ContainsKey(text) Then in_progress.Add(text, False)
            If text.Text = "" AndAlso previous_value(text).Length > 0 Then Return 'we cant detect keys like delete or backspace with this method

            ' Setting text.Text below raises TextChanged again synchronously; in_progress is still
            ' True then, so the nested call does nothing.
            If Not in_progress(text) Then
                in_progress(text) = True
                ' Option text is accepted as typed. Completion runs only while the text grows, so
                ' deleting from a completed option is not undone.
                If _match_format(text.Text, analyse.TextFormat, (text.Text.Length >= previous_value(text).Length)) Then previous_value(text) = text.Text : in_progress(text) = False : Return

                real = analyse.RealDigits : decimals = analyse.DecimalDigits : neg_allowed = analyse.NegativeSign : pos_allowed = analyse.PositiveSign
                ' "=" and "_" are taken as "+" and "-".
                value = text.Text.Replace("=", "+").Replace("_", "-")
                ' Length of the prefix shared with the last accepted text; a sign found at or
                ' after it was just typed.
                common_length = value.TakeWhile(Function(ch, index) previous_value(text).Length > index AndAlso ch = previous_value(text)(index)).Count()
                cursor_index = text.SelectionStart
                ' Walks right to left so removals don't shift characters not yet visited; each
                ' removal before the caret moves it left.
                For char_index = value.Length - 1 To 0 Step -1
                    If Not "+-0.123456789".Contains(value(char_index)) OrElse (decimals = 0 AndAlso value(char_index) = ".") OrElse _
                       (Not neg_allowed AndAlso value(char_index) = "-") OrElse (Not pos_allowed AndAlso value(char_index) = "+") Then
                        If char_index < cursor_index Then cursor_index -= 1
                        value = value.Remove(char_index, 1)
                    End If
                Next

                ' A newly typed sign moves to the front, and the next loop drops every other sign.
                ' With "-12" accepted, typing "+" at the end gives "-12+" with common_length 3.
                ' "+" is prefixed to make "+-12+", which is then trimmed to "+12".
                If value.Contains("-") AndAlso value.IndexOf("-") >= common_length Then
                    If cursor_index > 0 Then cursor_index += 1
                    value = "-" & value
                ElseIf value.Contains("+") AndAlso value.IndexOf("+") >= common_length Then
                    If cursor_index > 0 Then cursor_index += 1
                    value = "+" & value
                End If

                For char_index = value.Length - 1 To 1 Step -1
                    If "+-".Contains(value(char_index)) Then
                        If char_index < cursor_index Then cursor_index -= 1
                        value = value.Remove(char_index, 1)
                    End If
                Next
                ' Only while the text grows, a point leading the digits gets a zero before it, so
                ' "-." becomes "-0.".
                If text.Text.Length >= previous_value(text).Length AndAlso value.Replace("-", "").Replace("+", "").Length > 0 AndAlso value.Replace("-", "").Replace("+", "")(0) = "." Then
                    If cursor_index >= value.IndexOf(".") Then cursor_index += 1
                    value = value.Insert(value.IndexOf("."), "0")
                End If
                ' Keeps the first point and removes every later one.
                If value.Contains(".") Then
                    For char_index = value.Length - 1 To value.IndexOf(".") + 1 Step -1
                        If value(char_index) = "." Then
                            If cursor_index > char_index Then cursor_index -= 1
                            value = value.Remove(char_index, 1)
                        End If
                    Next
                End If

                ' first_sign_index is -1 when there is no sign, so decimal_index - first_sign_index - 1 counts the integer
                ' digits. At least one integer digit is always allowed.
                first_sign_index = value.IndexOfAny("-+")
                decimal_index = value.IndexOf(".")
                ' Index of the first character that is neither a sign nor "0", where leading zeros
                ' end, or -1 when there is none.
                depth = value.ToList.FindIndex(Function(a) Not "+-0".Contains(a))
                If decimal_index = -1 Then decimal_index = value.Length
                ' With too many integer digits, a leading zero is dropped first if the caret is
                ' past the leading zeros; otherwise the digit just before the point goes. With
                ' RealDigits 2, "123" loses its 3 and becomes "12", while "012" with the caret at
                ' the end loses the zero.
                While decimal_index - first_sign_index - 1 > Math.Max(1, real)
                    If value(first_sign_index + 1) = "0" AndAlso cursor_index > depth Then
                        value = value.Remove(first_sign_index + 1, 1) : decimal_index -= 1 : cursor_index -= 1
                        Continue While
                    End If
                    value = value.Remove(decimal_index - 1, 1) : decimal_index -= 1
                    If cursor_index > decimal_index Then cursor_index -= 1
                End While
                ' With no point, decimal_index equals the length, so this loop never runs.
                While value.Length - decimal_index - 1 > decimals
                    ' With DecimalDigits 2, "1.234" has three decimals and is cut to "1.23".
                    value = value.Remove(value.Length - 1, 1)
                    If cursor_index > value.Length Then cursor_index -= 1
                End While
                ' With RealDigits 0, a value of magnitude 1 or more keeps its sign and fraction,
                ' but its integer part becomes 0: "-3.5" turns into "-0.5" and "7" into "0".
                If value.Length > 0 AndAlso real = 0 AndAlso Math.Abs(Val(value)) >= 1 Then
                    If "-+".Contains(value(0)) Then
                        If value.Contains(".") Then
                            value = value(0) & "0" & value.Substring(value.IndexOf("."))
                        Else
                            value = value(0) & "0"
                        End If
                    Else
                        If value.Contains(".") Then
                            value = "0" & value.Substring(value.IndexOf("."))
                        Else
                            value = "0"
                        End If
                    End If
                End If

                text.Text = value
                ' The caret is clamped into 0..length before being restored.
                If cursor_index < 0 Then cursor_index = 0
                text.SelectionStart = Math.Min(text.Text.Length, cursor_index)
                previous_value(text) = text.Text : previous_selection_start(text) = text.SelectionStart
                in_progress(text) = False
            End If
        End Sub
        Public Shared Sub Register_Text_Input(textbox As TextBox, real_digits As Integer, decimal_digits As Integer, minimum As Double, _
                                              maximum As Double, negative_sign As Boolean, positive_sign As Boolean, default_value As String, text_format As String)
            Dim input As CLS_Input
            ' A box already registered is left alone, so the first call's settings stay in force.
            If _inputs.ContainsKey(textbox) Then Return
            input = New CLS_Input("")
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
        End Sub
    End Class

    Public Class MyMath
        ''' <summary>
        ''' Modes of 2 and above, and negative modes, compute floor(value*10^decimals +
        ''' 0.5)/10^decimals, rounding halves toward positive infinity: 2.5 gives 3 and -2.5 gives
        ''' -2. The outer Math.Round trims floating error left by the division. Modes 0 and 1 go to
        ''' Math.Round with that mode.
        ''' </summary>
        Public Shared Function round(ByVal value As Object, Optional ByVal decimals As Integer = 0, Optional ByVal MidPointrounding As MidpointRounding = CType(2, MidpointRounding))
            Dim result

            Try
                If MidPointrounding >= 2 OrElse MidPointrounding < 0 Then
                    result = Math.Round(Math.Floor(value * 10 ^ decimals + 0.5) / 10 ^ decimals, decimals)
                Else
                    result = Math.Round(value, decimals, MidPointrounding)

                End If
            Catch ex As Exception
                ' On failure the error is logged and result, an untyped variable, is returned as
                ' Nothing.
                WriteLogStandardReports("round func err" & ex.Message)
            End Try
            Return result
        End Function
    End Class

    ''' <summary>
    ''' Reads the stored counter, returns the next value modulo 1000 padded to three digits and
    ''' saves it back. A stored 41 gives "042", 999 wraps to "000", and a non-numeric value reads as
    ''' 0, giving "001".
    ''' </summary>
    Public Function GetZCZCNumber() As String
        Dim ZCZC As Long, output As String
        ZCZC = Val(GetRegKey("Software\Lordabex\AWS\Config", "ZCZC"))
        output = ((ZCZC + 1) Mod 1000).ToString("0##")
        SetRegKey("Software\Lordabex\AWS\Config", "ZCZC", (ZCZC + 1) Mod 1000)
        Return output
    End Function
End Module
