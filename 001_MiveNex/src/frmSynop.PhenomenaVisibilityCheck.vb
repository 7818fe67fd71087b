' Validates the present-weather code against the wind speed and horizontal visibility entered on
' the form. It shows a localized message and returns False at the first mismatch. Visibility is
' converted to metres first. Then one Select Case branch per group of weather codes checks it
' against that group's range. The handler at the end reruns the check when the weather code
' changes or the wind or visibility box loses focus. Option Compare Text makes the unit
' comparisons ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    Private Function _chk_phenomena_and_visibility() As Boolean

        ' This stays empty if reading the visibility throws, and Val turns empty into 0, which
        ' fails every lower-bound check below.
        Dim h_visis As String = ""
        Try
            h_visis = frmSynopptr.txtHorizontalVisibility.Text.Trim

            ' Metres are kept as typed, and kilometres are scaled, so 2.5 Km becomes 2500 and
            ' every threshold below is in metres. If the entry is non-numeric and the unit is Km,
            ' the multiply throws and the Catch leaves the trimmed text unscaled.
            If frmSynopptr.CmbVisibility.SelectedItem = "m" Then
            ElseIf frmSynopptr.CmbVisibility.SelectedItem = "Km" Then
                h_visis = h_visis * 1000
            End If
        Catch ex As Exception


        End Try

        ' An empty weather code passes, and so does a code that matches no Case.
        If Not txtPresentWeather.Text.Trim = "" Then
            ' Select Case runs only the first matching Case, so codes 30 to 35 are handled by this
            ' first branch and never reach the later list that also names them.
            Select Case Val(txtPresentWeather.Text.Trim)
                Case 30, 31, 32, 33, 34, 35
                    ' Choose picks the minimum wind speed from the registry wind unit. Unit 0, 1
                    ' or 2 gives index 1 to 3 and a minimum of 15, while unit 3 or 4 gives 30. For
                    ' example, with unit 3 a speed of 25 is rejected.
                    If ((Val(txtWindSpeed.Text)) <= (Choose(Val(GetRegKey("Software\Lordabex\AWS\Config", "Windunit")) + 1, 15, 15, 15, 30, 30))) Then
                        MsgBox(GetMsgByCode_Lang("_0058", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        Return False
                    End If
                    ' Unlike the later branches, both failures in this branch leave the focus
                    ' where it is.
                    If Val(h_visis) >= 1000 Then
                        MsgBox(GetMsgByCode_Lang("_0088", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        Return False
                    End If
                Case 10, 28
                    ' Accepted visibility runs from 1000 up to but not including 10000 metres, so
                    ' 800 is rejected.
                    If (Val(h_visis.ToString.Trim) < 1000) Or (Val(h_visis.ToString.Trim) >= 10000) Then
                        MsgBox(GetMsgByCode_Lang("_0095", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                Case 72, 73
                    If Val(h_visis.ToString.Trim) > 5000 Then
                        MsgBox(GetMsgByCode_Lang("_0096", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                Case 11, 12, 30, 31, 32, 33, 34, 35, 41, 42, 43, 44, 45, 46, 47, 48, 49, 54, 55, 74, 75
                    If Val(h_visis.ToString.Trim) >= 1000 Then
                        MsgBox(GetMsgByCode_Lang("_0088", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                Case 70, 71
                    If Val(h_visis.ToString.Trim) < 4000 Then
                        MsgBox(GetMsgByCode_Lang("_0097", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                Case 50, 51
                    If (Val(h_visis.ToString.Trim) < 4000) Or (Val(h_visis.ToString.Trim) >= 10000) Then
                        MsgBox(GetMsgByCode_Lang("_0098", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                Case 52, 53
                    ' Here 1000 itself is rejected, while 4000 is still accepted.
                    If (Val(h_visis.ToString.Trim) <= 1000) Or (Val(h_visis.ToString.Trim) > 4000) Then
                        MsgBox(GetMsgByCode_Lang("_0099", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                Case 57, 86
                    If Val(h_visis.ToString.Trim) > 4000 Then
                        MsgBox(GetMsgByCode_Lang("_0092", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
                ' Only an upper bound applies here, so an empty visibility, read as 0, passes.
                Case 56, 58, 59, 62, 63, 64, 65, 66, 67, 68, 69, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98, 99
                    If Val(h_visis.ToString.Trim) >= 10000 Then
                        MsgBox(GetMsgByCode_Lang("_0094", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        txtHorizontalVisibility.SelectAll()
                        txtHorizontalVisibility.Focus()
                        Return False
                    End If
            End Select
        End If
        Return True
    End Function

    ''' <summary>
    ''' The result is discarded, so this handler only shows the message and, in most branches, moves
    ''' the focus to the visibility box.
    ''' </summary>
    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPresentWeather.TextChanged, txtWindSpeed.Leave, txtHorizontalVisibility.Leave
        Call _chk_phenomena_and_visibility()
    End Sub
End Class
