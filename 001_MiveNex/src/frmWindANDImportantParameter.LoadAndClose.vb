' Manages the wind and key-parameter window's open and close: loading picks the title and UI
' language from a registry setting and starts a 10-second refresh timer. flagimportant is False
' while the window is open; closing sets it True and disables the timer.
Option Compare Text
Imports System.Threading
Imports System.Timers
Partial Public Class frmWindANDImportantParameter
    Inherits System.Windows.Forms.Form

#Region "tmr"
#End Region

    Private Sub frmWindANDImportantParameter_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
   Handles Me.FormClosed
        flagimportant = True
        tmrUpdateValue4Wind.Enabled = False
    End Sub

    Private Sub frmWindANDImportantParameter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
   Handles Me.FormClosing
        flagimportant = True
        tmrUpdateValue4Wind.Enabled = False
    End Sub

    Private Sub frmWindANDImportantParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        flagimportant = False
        Try
            ' Under Option Compare Text this match ignores case, so "english" also selects
            ' English, and any other value selects Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.Text = "Useful Parameters (  Station: " & stName & " -Code:" & stWmocode & " )"
                setToEnglish()
            Else
                Me.Text = "نمایه گرافیکی-باد و برخی پارامترهای مهم (  ایستگاه: " & stName & " -کد:" & stWmocode & " )"
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        tmrUpdateValue4Wind.Interval = 10000.0
        tmrUpdateValue4Wind.Enabled = True
        ' Calling the tick handler directly fills the display at once rather than after the first
        ' 10-second wait.
        tmrUpdateValue4Wind_Tick(sender, e)
    End Sub

End Class
