' A picker dialog that lists five codes (0, 1, 2, 3 and "/") with localized descriptions. Choosing
' a row, by the button or by a double-click, writes its code into frmBuoyptr.txtQAA and closes the
' form. Escape closes it without writing anything. The language saved in the registry decides
' whether English or Farsi resources label the form.
Option Compare Text
Imports system.Windows.Forms

Public Class frmQAA
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key.
        If e.KeyChar = Chr(27) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmQAA_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Option Compare Text makes this match case-insensitive, so "english" also selects
            ' English. Any other value selects Farsi. A failed read is swallowed and leaves the
            ' designer's captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        ' The grid is cleared first so that reloading the form does not stack duplicate rows.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(5)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "/"

        ' Each description is looked up by message code in the language stored in the registry,
        ' which is read again for every row.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0369", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0370", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0371", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0372", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0373", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' With full-row, single selection, CurrentRow is the one row the user picked, and its code
        ' cell is the value copied out.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmBuoyptr.txtQAA.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) 
        frmBuoyptr.txtQAA.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQAA.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQtwEng.textQA
            Button1.Text = My.Resources.RsrcfrmQtwEng.Button1
        Catch ex As Exception
        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQtwFarsi.textQA
            Button1.Text = My.Resources.RsrcfrmQtwFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
