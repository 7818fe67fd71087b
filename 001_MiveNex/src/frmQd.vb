' Shows a picker of six codes, 0 through 5, each with a description text fetched by message code
' in the language stored in the registry. On load, the button caption is set for that language and
' the grid is filled with the six rows. Picking a row, either with Button1 or by double-clicking,
' copies its code into frmBuoyptr.txtQd_2 and closes the form. Escape closes it without copying
' anything.
Option Compare Text
Public Class frmQd
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmQdlt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this test case-insensitive. Any other value selects Farsi,
            ' while an exception in the read skips both setters.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        DataGridView1.Rows.Clear()
        ' Clearing first keeps the six added rows at indices 0 to 5, matching the fixed
        ' assignments below.
        DataGridView1.Rows.Add(6)

        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"

        ' Message codes _0385 to _0390 pair in order with codes 0 to 5. The language key is read
        ' again for each row.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0385", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0386", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0387", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0388", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0389", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0390", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' With whole-row, single selection, CurrentRow is the one row the user picked, so the
        ' handlers read its code cell.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Writes the picked code into the other form's field before closing.
        frmBuoyptr.txtQd_2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQd_2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a cell has the same effect as pressing Button1.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQd_2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' If the resource lookup fails, the exception is swallowed and the button keeps its designer
    ''' caption.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Button1.Text = My.Resources.RsrcfrmQCEng.Button1
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Button1.Text = My.Resources.RsrcfrmQCFarsi.Button1
        Catch ex As Exception

        End Try
    End Sub
End Class
