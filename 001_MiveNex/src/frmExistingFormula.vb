' Fills a table from the saved-formula select and binds it to a grid limited to one selected row.
' Both buttons and the double-click share one pick routine, which hands the current row's
' FormulaContent text to frmFormula.Inserter. Errors during loading or picking are written to the
' log rather than shown. After a failed pick the dialog stays open.
Option Compare Text

''' <summary>
''' Lists the saved formulas (tblSavedFormula); OK or a double-click pastes the chosen formula
''' into frmFormula at its caret.
''' </summary>
Public Class frmExistingFormula
    Dim tblFormula As New DataTable

    Private Sub frmExistingFormula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.Text = "Existing formulas"
                btnOk.Text = "OK"
                btnCancel.Text = "Cancel"
            End If
        Catch ex As Exception
        End Try
        Try
            ' A fresh table is made before the fill, so rows are never added on top of an earlier
            ' load's rows.
            tblFormula = New DataTable
            DatabaseLayer.usp_tblSavedFormula_SelectAll(tblFormula)
            DataGridView1.DataSource = tblFormula
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DataGridView1.MultiSelect = False
        Catch ex As Exception
            WriteLog("frmExistingFormula: " & ex.Message)
        End Try
    End Sub

    Private Sub _pick()
        Try
            ' With no current row, such as in an empty grid, picking does nothing and the dialog
            ' stays open.
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            ' If this throws, Close is skipped, so the error is logged and the dialog stays open.
            frmFormula.Inserter(frmFormula.txtFormula, DataGridView1.CurrentRow.Cells("FormulaContent").Value.ToString)
            Me.Close()
        Catch ex As Exception
            WriteLog("frmExistingFormula: " & ex.Message)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        _pick()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        _pick()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
