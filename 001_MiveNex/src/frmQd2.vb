' A pick-list dialog that lets the user choose one of six codes, 0 to 5, and sends the chosen code
' back to frmBuoyptr. On load it sets the button caption for the language stored in the registry.
' It then fills the grid with each code and a localized description. Pressing Button1 or
' double-clicking a row copies that row's code into frmBuoyptr.txtQd2 and closes. Pressing Escape
' closes the dialog without changing that field.
Option Compare Text
Option Explicit On

Public Class frmQd2


    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape character.
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub frmQd12lt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive. Any other value selects
            ' Farsi. If the lookup throws, neither setter runs and the button keeps its designer
            ' caption.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        ' Clear followed by Add(6) leaves exactly six rows, so the fixed indexes 0 to 5 below
        ' always exist.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(6)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"

        ' Message codes _0385 to _0390 map in order to codes 0 to 5. The language value is read
        ' from the registry again for each row.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0385", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0386", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0387", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0388", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0389", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0390", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Full-row, single selection makes CurrentRow the one row the handlers below read from.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmBuoyptr.txtQd2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQd2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQd2.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        ' If the resource cannot be read, the error is swallowed and the button keeps its current
        ' caption.
        Try
            Button1.Text = My.Resources.RsrcfrmQCEng.Button1
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Button1.Text = My.Resources.RsrcfrmQCFarsi.Button1
        Catch ex As Exception

        End Try
    End Sub


End Class
