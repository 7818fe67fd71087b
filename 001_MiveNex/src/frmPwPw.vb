' Shows a one-row picker with code 99 and a localized description. On confirm it writes 99 into a
' text box on the default frmCoastal instance and closes. Load picks English or Farsi captions
' from the stored language setting, then fills the grid.
Option Compare Text
Public Class frmPwPw

    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Only Escape sets DialogResult to Cancel; the confirm handlers close without setting a
        ' result.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub frmIR_IX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive, so "english" also
            ' selects English captions. Any other value falls through to Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(1)
        DataGridView1.Rows(0).Cells("code").Value = "99"
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0366", GetRegKey("Software\Lordabex\AWS\Config", "language"))

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The integer 99 becomes the string "99", matching the only row's code whichever cell is
        ' selected.
        frmCoastal.txtPwPw.Text = 99
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmCoastal.txtPwPw.Text = 99
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmpwpwEng.text
            Button1.Text = My.Resources.RsrcfrmpwpwEng.Button1
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmPwpwFarsi.text
            Button1.Text = My.Resources.RsrcfrmPwpwFarsi.Button1
        Catch ex As Exception

        End Try
    End Sub
End Class
