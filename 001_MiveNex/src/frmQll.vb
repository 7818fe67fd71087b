' Presents a fixed list of six codes, 0 through 5, and lets the user pick one. Each code is paired
' with a label fetched by message code in the language stored under the registry config key. Load
' sets the button text for English or Farsi, fills the grid, then forces single full-row
' selection. A button click or a cell double click copies the selected row's code into txtQll on
' the default instance of frmBuoyptr and closes the form. Option Compare Text makes the language
' check case-insensitive.
Option Compare Text

Public Class frmQll
    ''' <summary>
    ''' Escape closes without writing to frmBuoyptr, so txtQll keeps whatever value it already had.
    ''' </summary>
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub frmQll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any language value other than English, including an empty one, selects Farsi; if the
        ' registry read itself throws, neither branch runs and the designer text stays.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.setToEnglish()

            Else
                Me.setToFarsi()
            End If
        Catch ex As Exception
        End Try

        ' Clearing first keeps a repeated load from stacking rows, and Add(6) then creates exactly
        ' rows 0 to 5, which the lines below address by index.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(6)

        Me.DataGridView1.Rows.Item(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows.Item(1).Cells("code").Value = "1"
        Me.DataGridView1.Rows.Item(2).Cells("code").Value = "2"
        Me.DataGridView1.Rows.Item(3).Cells("code").Value = "3"
        Me.DataGridView1.Rows.Item(4).Cells("code").Value = "4"
        Me.DataGridView1.Rows.Item(5).Cells("code").Value = "5"


        ' Message codes _0385 to _0390 map in order to codes 0 to 5, and the registry is read
        ' again for each label.
        Me.DataGridView1.Rows.Item(0).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0385", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(1).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0386", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(2).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0387", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(3).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0388", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(4).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0389", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows.Item(5).Cells("type").Value = mdlMSGBox.GetMsgByCode_Lang("_0390", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Full-row, single selection makes CurrentRow the one row the user picked, which all three
        ' handlers below read.
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The code cell holds the string set at load, so picking the third row writes "2".
        frmBuoyptr.txtQll.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQll.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQll.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only the button caption is localized here; the form title keeps its designer text, and a
    ''' missing resource is swallowed.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Button1.Text = My.Resources.RsrcfrmQlEng.Button1
        Catch ex As Exception
        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Button1.Text = My.Resources.RsrcfrmQlFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
