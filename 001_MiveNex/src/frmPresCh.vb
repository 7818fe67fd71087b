' Shows a picker listing nine codes, 0 to 8, each with a localized description and an image. On
' load it reads the interface language from the registry to set the captions. It then fills the
' grid and selects the row whose index matches the number already typed in
' frmSynopptr.txtPressureChange. Pressing the button or double-clicking a row writes the chosen
' code back into that textbox and closes the form.
Option Compare Text
Imports ShamsiCalendar
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Public Class frmPresCh

    Private Sub frmIR_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive. Any other value,
            ' including an empty one, falls to Farsi. If reading the registry throws, neither
            ' setter runs and the designer captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        ' The grid is cleared and then given exactly nine rows, so that each row index equals the
        ' code it holds. The preselection below depends on this.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(9)
        Me.DataGridView1.Rows(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows(1).Cells("code").Value = "1"
        Me.DataGridView1.Rows(2).Cells("code").Value = "2"
        Me.DataGridView1.Rows(3).Cells("code").Value = "3"
        Me.DataGridView1.Rows(4).Cells("code").Value = "4"
        Me.DataGridView1.Rows(5).Cells("code").Value = "5"
        Me.DataGridView1.Rows(6).Cells("code").Value = "6"
        Me.DataGridView1.Rows(7).Cells("code").Value = "7"
        Me.DataGridView1.Rows(8).Cells("code").Value = "8"
        ' Message codes _0408 to _0416 map to rows 0 to 8 in order. The language is read from the
        ' registry again for each row.
        Me.DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0408", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0409", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0410", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0411", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0412", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0413", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(6).Cells("type").Value = GetMsgByCode_Lang("_0414", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(7).Cells("type").Value = GetMsgByCode_Lang("_0415", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(8).Cells("type").Value = GetMsgByCode_Lang("_0416", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Resources a0 to a8 follow the same index-to-code order.
        Me.DataGridView1.Rows(0).Cells("image").Value = My.Resources.a0
        Me.DataGridView1.Rows(1).Cells("image").Value = My.Resources.a1
        Me.DataGridView1.Rows(2).Cells("image").Value = My.Resources.a2
        Me.DataGridView1.Rows(3).Cells("image").Value = My.Resources.a3
        Me.DataGridView1.Rows(4).Cells("image").Value = My.Resources.a4
        Me.DataGridView1.Rows(5).Cells("image").Value = My.Resources.a5
        Me.DataGridView1.Rows(6).Cells("image").Value = My.Resources.a6
        Me.DataGridView1.Rows(7).Cells("image").Value = My.Resources.a7
        Me.DataGridView1.Rows(8).Cells("image").Value = My.Resources.a8
        ' Single full-row selection makes CurrentRow the one row that the commit handlers read.
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False
        Try
            ' Val turns the textbox into a number: "3" selects row 3, and empty or non-numeric
            ' text gives 0, which selects row 0. A value such as "12" indexes past row 8 and
            ' throws. The exception is swallowed, leaving the grid's default current cell.
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(CInt(Val(frmSynopptr.txtPressureChange.Text))).Cells(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSynopptr.txtPressureChange.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Copies the current row's code, a string from "0" to "8", into the textbox before
        ' closing.
        frmSynopptr.txtPressureChange.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicking commits the selection in the same way as the button.
        frmSynopptr.txtPressureChange.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            ' If a resource lookup fails, the exception is swallowed and the remaining captions
            ' keep their designer text.
            Me.Text = My.Resources.RsrcfrmPreschEng.text
            Button1.Text = My.Resources.RsrcfrmPreschEng.Button1
        Catch ex As Exception
        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmPreschFarsi.text
            Button1.Text = My.Resources.RsrcfrmPreschFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub

End Class
