' Shows a picker for nine numbered entries with localized labels, and writes the chosen entry's
' code into frmSettingsb.txtJaryanTime before closing. On load, a registry language value selects
' English or Farsi captions. The grid is then filled, and its blank first row is removed. One
' whole row can be chosen, with the button or a double-click. Escape closes the form without
' writing anything back.
Option Compare Text

Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmK3

    Private Sub frmAn_KeyPress(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Escape closes the form and leaves the settings field as it was.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmK3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Because of Option Compare Text, this comparison ignores case, so "english" also
            ' selects English. Any other value, including an empty one, selects Farsi. An
            ' exception leaves the designer captions, and the grid is still filled.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else setToFarsi()
            End If
        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()
        ' Ten rows are added with indices 0 to 9, so that indices 1 to 9 match codes 1 to 9.
        DataGridView1.Rows.Add(10)
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"
        DataGridView1.Rows(6).Cells("code").Value = "6"
        DataGridView1.Rows(7).Cells("code").Value = "7"
        DataGridView1.Rows(8).Cells("code").Value = "8"
        DataGridView1.Rows(9).Cells("code").Value = "9"


        ' Message codes _0327 to _0335 label codes 1 to 9 in order. The language is read from the
        ' registry again for each row.
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0327", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0328", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0329", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0330", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0331", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(6).Cells("type").Value = GetMsgByCode_Lang("_0332", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(7).Cells("type").Value = GetMsgByCode_Lang("_0333", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(8).Cells("type").Value = GetMsgByCode_Lang("_0334", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
        DataGridView1.Rows(9).Cells("type").Value = GetMsgByCode_Lang("_0335", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))


        ' Row 0 carries no code; dropping it leaves code 1 as the first and current row.
        DataGridView1.Rows.RemoveAt(0)

        ' With full-row, single selection, CurrentRow is the one entry the user picked.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' After the first row is removed, the third visible row still holds code "3", so the code
        ' is read from the cell rather than the row position.
        frmSettingsb.txtJaryanTime.Text = DataGridView1.CurrentRow().Cells("code").Value()
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        frmSettingsb.txtJaryanTime.Text = DataGridView1.CurrentRow().Cells("code").Value()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a row gives the same result as pressing Button1.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        frmSettingsb.txtJaryanTime.Text = DataGridView1.CurrentRow().Cells("code").Value()
        Me.Close()
    End Sub

    Private Sub setToEnglish()

        ' If a resource is missing, the error is swallowed. The title may already be updated while
        ' the button text stays unchanged.
        Try
            Me.Text = My.Resources.RsrcfrmIk3Eng.text
            Button1.Text = My.Resources.RsrcfrmIk3Eng.Button1
        Catch ex As Exception

        End Try
    End Sub


    Private Sub setToFarsi()

        Try
            Me.Text = My.Resources.RsrcfrmIk3Farsi.text
            Button1.Text = My.Resources.RsrcfrmIk3Farsi.Button1
        Catch ex As Exception

        End Try
    End Sub

End Class
