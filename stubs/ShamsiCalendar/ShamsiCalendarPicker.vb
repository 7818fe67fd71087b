' Stand-in for the third-party Persian date picker ShamsiCalendar.ShamsiCalendarPicker: a box holding one
' date of the Persian (Shamsi) calendar as "yyyy/MM/dd", over System.Globalization.PersianCalendar. It
' starts on today; Up/Down (PageUp/PageDown) pick the next or previous day (month); typed dates are
' written back in that form when the box is left.

Public Class ShamsiCalendarPicker
    Inherits TextBox

    Private Shared ReadOnly Cal As New PersianCalendar

    Public Sub New()
        MyBase.New()
        Text = ToShamsi(Date.Today)
    End Sub

    ''' <summary>The Persian date of a day, as "yyyy/MM/dd".</summary>
    Private Shared Function ToShamsi(ByVal Day As Date) As String
        Return Cal.GetYear(Day).ToString("0000") & "/" & Cal.GetMonth(Day).ToString("00") & "/" & Cal.GetDayOfMonth(Day).ToString("00")
    End Function

    ''' <summary>The day a "yyyy/MM/dd" Persian date names; False if the text is no such date.</summary>
    Private Shared Function TryParse(ByVal Text As String, ByRef Day As Date) As Boolean
        Dim p() As String = Text.Trim().Split("/"c, "-"c)
        Dim y, m, d As Integer
        If p.Length <> 3 OrElse Not Integer.TryParse(p(0), y) OrElse Not Integer.TryParse(p(1), m) OrElse Not Integer.TryParse(p(2), d) Then Return False
        Try
            Day = Cal.ToDateTime(y, m, d, 0, 0, 0, 0)
            Return True
        Catch ex As ArgumentOutOfRangeException
            Return False
        End Try
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Dim day As Date
        If TryParse(Text, day) Then
            Select Case e.KeyCode
                Case Keys.Up : day = day.AddDays(1)
                Case Keys.Down : day = day.AddDays(-1)
                Case Keys.PageUp : day = Cal.AddMonths(day, 1)
                Case Keys.PageDown : day = Cal.AddMonths(day, -1)
            End Select
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.PageDown Then
                Text = ToShamsi(day)
                e.Handled = True
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        Dim day As Date
        If TryParse(Text, day) Then Text = ToShamsi(day)
        MyBase.OnLeave(e)
    End Sub
End Class
