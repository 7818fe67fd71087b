' Lets the user pick one of four fixed codes for txtBadNama on frmSettingsb. Loading follows the
' same steps as the other picker: the registry language setting chooses the English or Farsi
' caption and button text, then the grid is rebuilt with codes "0", "1", "2" and "/" beside
' descriptions fetched from mdlMSGBox for that language. The button or a double-click writes the
' current row's code back and closes, while Escape only closes.
Option Compare Text

Public Class frmAn

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Asc gives 27 for Escape, the same value as Keys.Escape.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()

        End If
    End Sub

    Private Sub frmAn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' String comparison here is case-insensitive because of Option Compare Text; failures
            ' fall through to the empty Catch.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception

        End Try



        Me.DataGridView1.Rows.Clear()
        ' Clear then Add(4) leaves exactly the indices 0 to 3 used below.
        Me.DataGridView1.Rows.Add(4)

        Me.DataGridView1.Rows.Item(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows.Item(1).Cells("code").Value = "1"
        Me.DataGridView1.Rows.Item(2).Cells("code").Value = "2"
        Me.DataGridView1.Rows.Item(3).Cells("code").Value = "/"
        Me.DataGridView1.Rows.Item(0).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0198", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(1).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0199", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(2).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0200", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' The "/" row reuses message "_0197", the same description shown for "///" in the other
        ' picker.
        Me.DataGridView1.Rows.Item(3).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0197", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' Full-row, single selection keeps CurrentRow on one whole entry, so the code cell is read
        ' from the row the user chose.
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The code string, not the description, becomes the settings field value.
        frmSettingsb.txtBadNama.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtBadNama.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmSettingsb.txtBadNama.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub
    Private Sub setToEnglish()
        Try
            ' Both assignments share one Try, so if the second fails the caption has already
            ' changed.
            Me.Text = My.Resources.RsrcfrmAnEng.text
            Me.Button1.Text = My.Resources.RsrcfrmAnEng.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmAnFarsi.text
            Me.Button1.Text = My.Resources.RsrcfrmAnFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
