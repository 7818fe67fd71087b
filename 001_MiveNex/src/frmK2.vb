' Text comparison makes string equality case-insensitive, so the language check below also matches
' values such as "english".
Option Compare Text
Public Class frmK2
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing Escape dismisses the picker without changing the settings form.
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close()
    End Sub
    Private Sub frmK2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Any value other than English, including an empty one, selects the Farsi captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        ' Clearing before adding exactly four rows keeps the grid at four entries each time the
        ' form loads.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(4)
        ' Each row's code, from 0 to 3, is the value handed back to the settings form; row 0 pairs
        ' with message _0323, through row 3 with _0326.
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"

        ' Each label comes from a message code looked up in the language read from the registry.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0323", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0324", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0325", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0326", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' Whole-row, single selection means CurrentRow identifies exactly one chosen code.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Writes the selected code into txtShoori on the settings form, then closes.
        frmSettingsb.txtShoori.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtShoori.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A double-click confirms the row the same way Button1 does.
        frmSettingsb.txtShoori.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            ' Any missing resource leaves the designer captions in place, because the exception is
            ' discarded.
            Me.Text = My.Resources.RsrcfrmIk2Eng.text
            Button1.Text = My.Resources.RsrcfrmIk2Eng.Button1

        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmIk2Farsi.text
            Button1.Text = My.Resources.RsrcfrmIk2Farsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
