' Presents a fixed four-row pick list and hands the choice back to frmSynopptr. On load it
' localizes the caption and button from the registry language value, then fills each row with a
' code and a label looked up for that language. Button1 or a double-click writes the selected
' row's one-based position into frmSynopptr.txtIR and closes the dialog.
Option Compare Text

Public Class frmIR

    Private Sub frmIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this match case-insensitive, and any other value falls
            ' through to Farsi. If this fails, the designer's captions stay in place.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(4)

        Me.DataGridView1.Rows(0).Cells("code").Value = "1"
        Me.DataGridView1.Rows(1).Cells("code").Value = "2"
        Me.DataGridView1.Rows(2).Cells("code").Value = "3"
        Me.DataGridView1.Rows(3).Cells("code").Value = "4"

        ' Each label is fetched with the same registry language value used for the captions, so
        ' the rows and captions agree.
        Me.DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0306", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0307", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0308", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0309", GetRegKey("Software\Lordabex\AWS\Config", "language"))
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim n As Integer = DataGridView1.CurrentCell.RowIndex
        frmSynopptr.txtIR.Text = n + 1
    End Sub


	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' The value returned is the row index plus one, not the code cell. It matches the codes
		' only because rows 0 to 3 hold codes 1 to 4; for example, the third row (index 2) yields
		' 3.
		Dim n As Integer = DataGridView1.CurrentCell.RowIndex
		frmSynopptr.txtIR.Text = n + 1
		Me.Close()
	End Sub

	Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
		Dim n As Integer = DataGridView1.CurrentCell.RowIndex
		frmSynopptr.txtIR.Text = n + 1
		Me.Close()
	End Sub

	Private Sub setToEnglish()
		Try
			Me.Text = My.Resources.RsrcfrmIREng.text
			Button1.Text = My.Resources.RsrcfrmIREng.Button1
		Catch ex As Exception
		End Try
	End Sub
	Private Sub setToFarsi()
		Try
			Me.Text = My.Resources.RsrcfrmIRFarsi.text
			Button1.Text = My.Resources.RsrcfrmIRFarsi.Button1
		Catch ex As Exception

		End Try
	End Sub
End Class
