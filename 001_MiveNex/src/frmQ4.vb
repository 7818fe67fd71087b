' Shows a two-row pick list of codes and sends the chosen code back to the txtQ4 box on the
' default frmBuoyptr instance. On load, the language setting from the registry picks English or
' Farsi captions and the localized row descriptions. Choosing a row with the button or a
' double-click copies its code and closes the form. Escape closes it without changing txtQ4.
' Option Compare Text makes the "English" check case-insensitive.
Option Compare Text

Public Class frmQ4

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key.
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub frmQ4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure reading the setting or applying captions is swallowed, so the form still opens
        ' with its designer captions. Any other value, including an empty one, falls through to
        ' Farsi.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try

        ' Clearing first leaves exactly rows 0 and 1, so the fixed indexes below always exist.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(2)

        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"

        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0367", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0368", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Full-row single selection makes CurrentRow the one row the user picked.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The hidden code cell ("0" or "1") is returned, not the localized description shown
        ' beside it.
        frmBuoyptr.txtQ4.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQ4.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQ4.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQ3Eng.text
            Button1.Text = My.Resources.RsrcfrmQ3Eng.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQ3Farsi.text
            Button1.Text = My.Resources.RsrcfrmQ3Farsi.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
