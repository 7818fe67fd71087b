' Shows a five-row pick list of codes and writes the chosen code into the txtQAA box on the
' default frmBuoyptr instance. Load reads the language setting from the registry. That setting
' selects the captions and fetches a localized description for each code by message number _0369
' to _0373. The button or a double-click copies the current row's code and closes the form. Escape
' closes it with no choice made. Option Compare Text applies to every string comparison in this
' file.
Option Compare Text

Public Class frmQa

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape, so the caller's txtQAA keeps its old text.
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub frmQa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors here are ignored, so the designer captions remain. Any setting other than
        ' "English" in any case, including none, gives Farsi.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try

        ' Rows are rebuilt on each load, giving indexes 0 to 4 for the fixed assignments below.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(5)

        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        ' The last code is the non-numeric "/", so the returned text is not always a digit.
        DataGridView1.Rows(4).Cells("code").Value = "/"

        ' The registry is read again for each row, and these reads sit outside the Try above.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0369", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0370", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0371", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0372", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0373", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Single full-row selection ties CurrentRow to exactly one code.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the code cell is copied. For example, picking the fifth row puts "/" into txtQAA.
        frmBuoyptr.txtQAA.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQAA.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQAA.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            ' The title comes from the textQA entry of the RsrcfrmQtw resources, not a per-form
            ' resource.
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
