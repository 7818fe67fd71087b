' Offers a four-row pick list of codes and returns the chosen code to frmSettingsb. Loading
' localizes the caption and button from the registry language value, fills each row with its code
' and a language-specific label, and limits selection to one whole row. Button1 or a double-click
' copies the current row's code into frmSettingsb.txtWSUnit and closes the dialog. Escape closes
' it without returning anything.
Option Compare Text

Public Class frmIw

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape character.
        If e.KeyChar = Chr(27) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(4)

        ' The codes skip 2, so a row's position does not equal its code, and the handlers below
        ' must read the code cell.
        Me.DataGridView1.Rows(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows(1).Cells("code").Value = "1"
        Me.DataGridView1.Rows(2).Cells("code").Value = "3"
        Me.DataGridView1.Rows(3).Cells("code").Value = "4"

        Me.DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0310", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0311", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0312", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0313", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Full-row, single selection keeps CurrentRow to one whole row for the handlers below.
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
		frmSettingsb.txtWSUnit.Text = DataGridView1.CurrentRow.Cells("code").Value
		Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' Reads the code cell itself, so choosing the third row (index 2) returns "3", the same
		' code that row shows.
		frmSettingsb.txtWSUnit.Text = DataGridView1.CurrentRow.Cells("code").Value
		Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
		frmSettingsb.txtWSUnit.Text = DataGridView1.CurrentRow.Cells("code").Value
		Me.Close()
    End Sub

	Private Sub setToEnglish()
		Try
			Me.Text = My.Resources.RsrcfrmIWEng.text
			Button1.Text = My.Resources.RsrcfrmIWEng.Button1
		Catch ex As Exception
		End Try
	End Sub
	Private Sub setToFarsi()
		Try
			Me.Text = My.Resources.RsrcfrmIWFarsi.text
			Button1.Text = My.Resources.RsrcfrmIWFarsi.Button1
		Catch ex As Exception

		End Try
	End Sub

End Class
