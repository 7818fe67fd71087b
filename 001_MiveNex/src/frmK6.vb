' Shows a small picker dialog that lists four codes with descriptions in the user's language, and
' writes the chosen code into frmSettingsb.txtHazf before closing. The load handler reads the
' language from the registry, applies the matching resource texts, then fills the grid. Escape
' closes the dialog without choosing, while the button or a double-click passes the current row's
' code back.
Option Compare Text

Public Class frmK6
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If (e.KeyChar = Chr(27)) Then ' ESC
            Me.Close()
        End If
    End Sub

    Private Sub frmK6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive. Any other value picks
            ' Farsi, and a failed lookup leaves the designer texts.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try

        ' Clearing first keeps exactly four rows. Note the codes are 0, 1, 2 and 6, so the fourth
        ' row's index does not equal its code.
        DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(4)
        Me.DataGridView1.Rows(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows(1).Cells("code").Value = "1"
        Me.DataGridView1.Rows(2).Cells("code").Value = "2"
        Me.DataGridView1.Rows(3).Cells("code").Value = "6"

        ' Message ids _0336 to _0339 give the descriptions in row order.
        Me.DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0336", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0337", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0338", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0339", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' Single full-row selection makes CurrentRow the one row the user picked.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmSettingsb.txtHazf.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtHazf.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Picking the fourth row, for example, writes "6".
        frmSettingsb.txtHazf.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmIk6Eng.text
            Button1.Text = My.Resources.RsrcfrmIk6Eng.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            ' A missing resource is ignored, keeping the previous captions.
            Me.Text = My.Resources.RsrcfrmIk6Farsi.text
            Button1.Text = My.Resources.RsrcfrmIk6Farsi.Button1
        Catch ex As Exception
        End Try
    End Sub

End Class
