' Lets the user pick one of two fixed codes for txtWindGaugeHeight on frmSettingsb. On load the
' form reads the language setting from the registry, localizes its caption and button, and fills
' the grid with code and description rows whose descriptions come from mdlMSGBox in that language.
' The button or a double-click copies the selected row's code into the settings form and closes;
' Escape closes without changing it.
Option Compare Text

Public Class frmAhAhAh

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' KeyChar is compared by its character code, so Escape (27) matches Keys.Escape.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()

        End If
    End Sub

    Private Sub frmK2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Option Compare Text makes this check case-insensitive; any other value, including an
            ' empty one, selects Farsi, and an exception is swallowed so the form still opens with
            ' its designer text.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception

        End Try



        ' Clearing first keeps indices 0 and 1 pointing at the fixed rows filled below.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(2)

        Me.DataGridView1.Rows.Item(0).Cells("code").Value = "999"
        Me.DataGridView1.Rows.Item(1).Cells("code").Value = "///"
        Me.DataGridView1.Rows.Item(0).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0196", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(1).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0197", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the code column is copied, not its description, and it goes to the default instance
        ' of frmSettingsb.
        frmSettingsb.txtWindGaugeHeight.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtWindGaugeHeight.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmSettingsb.txtWindGaugeHeight.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmAhAhAhEng.text
            Me.Button1.Text = My.Resources.RsrcfrmAhAhAhEng.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmAhAhAhFarsi.text
            Me.Button1.Text = My.Resources.RsrcfrmAhAhAhFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
