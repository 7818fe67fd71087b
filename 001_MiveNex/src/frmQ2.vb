' Offers a two-row choice, codes 0 and 1 with localized descriptions, and copies the selected
' row's code into a text box on the default frmBuoyptr instance, then closes. Load sets captions
' from the stored language setting before filling the grid. Confirming by button or by
' double-click reads the grid's current row.
Option Compare Text
Public Class frmQ2

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub frmQ4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Text comparison mode makes this match case-insensitive, and every value other than
            ' English gets Farsi captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(2)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0367", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0368", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Full-row, single selection keeps CurrentRow on one of the two choices, so the code read
        ' on confirm is the row the user highlighted.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The cell's value is assigned straight to Text, so the code string "0" or "1" is copied
        ' as it is.
        frmBuoyptr.txtQ2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQ2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The code comes from CurrentRow rather than e.RowIndex, so the value taken is the current
        ' row's.
        frmBuoyptr.txtQ2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQ2Eng.text
            Button1.Text = My.Resources.RsrcfrmQ2Eng.Button1
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQ2Farsi.text
            Button1.Text = My.Resources.RsrcfrmQ2Farsi.Button1
        Catch ex As Exception

        End Try
    End Sub

End Class
