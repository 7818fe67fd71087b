' A picker dialog lists six fixed codes with descriptions in the configured language, then copies
' the chosen code into frmCoastal's txt_sw and closes. On load it reads the language from the
' registry once for the captions and once again for each description. Choosing a row by button or
' by double-click follows the same path, and Escape cancels.
Option Compare Text

Public Class frm_sw

    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape sets Cancel before closing, so a caller using ShowDialog can tell a dismissal
        ' from a selection.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub frmIR_IX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Any language value other than "English" selects Farsi. If the read throws, the error
            ' is ignored and the designer captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()
        ' The codes skip 3 and 4, so row index 3 holds code "5". Rows pair in order with messages
        ' _0190 to _0195.
        DataGridView1.Rows.Add(6)

        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "5"
        DataGridView1.Rows(4).Cells("code").Value = "6"
        DataGridView1.Rows(5).Cells("code").Value = "7"

        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0190", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0191", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0192", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0193", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0194", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0195", GetRegKey("Software\Lordabex\AWS\Config", "language"))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Copies the first cell of the first selected row, so a selected row must exist.
        ' DialogResult is left unset.
        frmCoastal.txt_sw.Text = DataGridView1.SelectedRows.Item(0).Cells(0).Value
        Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Uses the selected row rather than e.RowIndex, exactly as Button1 does.
        frmCoastal.txt_sw.Text = DataGridView1.SelectedRows.Item(0).Cells(0).Value
        Close()
    End Sub

    Private Sub setToEnglish()
        Try
            ' A failed resource lookup is swallowed, which can leave the title changed and the
            ' button caption not.
            Me.Text = My.Resources.Rsrcfrm_swEng.text
            Button1.Text = My.Resources.Rsrcfrm_swEng.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.Rsrcfrm_swFarsi.text
            Button1.Text = My.Resources.Rsrcfrm_swFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub


End Class
