' Keeps a list of executable names that the user edits in a list box and saves to a registry value
' as one pipe-joined string. The load handler splits that string back into list items. Option
' Compare Text makes the string comparisons below case-insensitive.
Option Compare Text
Public Class frmImportantEXE
    Public EXENameArray() As String
    Public EXEName As String
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Adds the text box contents as typed, with no check for duplicates or empty text.
        List.Items.Add(txtExe.Text)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        List.Items.Remove(List.SelectedItem)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any exception is caught and ignored, so a failed save shows no message.
        Try
            Dim res As Long = MsgBox("آیا از ایجاد تغییرات مطمئن هستید؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            ' 6 is the Yes result of MsgBox.
            If res = 6 Then
                EXEName = Nothing
                For n = 0 To List.Items.Count - 1
                    ' Each item is prefixed with a separator, so items A and B give "|A|B", and
                    ' the leading empty piece is skipped on load.
                    EXEName = EXEName & "|" & List.Items(n).ToString
                Next

                ' With an empty list, EXEName stays Nothing and an empty string is written.
                If EXEName = Nothing Then
                    mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "EXEName", "")
                Else
                    mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "EXEName", EXEName)
                End If

                MsgBox("عملیات با موفقیت به پایان رسید")
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            List.Items.Clear()
        Catch ex As Exception

        End Try
        Try
            EXENameArray = Split(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "EXEName"), "|")
            For n = 0 To EXENameArray.Count - 1
                ' Empty pieces, such as the one before the leading separator, are not added.
                If EXENameArray(n) = "" Then

                Else
                    List.Items.Add(EXENameArray(n))
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnBrows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrows.Click
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' Only file names ending in .exe, in any letter case, reach the text box.
        If OpenFileDialog1.FileName.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then
            If (Strings.Right(OpenFileDialog1.FileName, 1)) <> "\" Then
                txtExe.Text = OpenFileDialog1.FileName
            Else
                txtExe.Text = OpenFileDialog1.FileName
            End If
        Else
            MsgBox("file format should be .exe ")
        End If
    End Sub
End Class
