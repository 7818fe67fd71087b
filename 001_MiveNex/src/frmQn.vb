' Offers a two-entry pick list of codes 0 and 1 and returns the chosen code to txtQn on the
' default instance of frmBuoyptr. Load picks English or Farsi resource text for the caption and
' button from the registry language setting, then fills and configures the grid. A button click or
' a double click writes the current row's code and closes, while Escape closes without writing
' anything.
Option Compare Text

Public Class frmQn
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub frmQn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.setToEnglish()

            Else
                Me.setToFarsi()
            End If
        Catch ex As Exception

        End Try

        ' Clear then Add(2) gives exactly rows 0 and 1, matching the index-based assignments that
        ' follow.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(2)
        Me.DataGridView1.Rows.Item(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows.Item(1).Cells("code").Value = "1"


        ' These labels are fixed Persian text, so unlike the title they do not change with the
        ' language setting.
        Me.DataGridView1.Rows.Item(0).Cells("type").Value = "کیفیت خوب"
        Me.DataGridView1.Rows.Item(1).Cells("type").Value = "کیفیت مشکوک"
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmBuoyptr.txtQn.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQn.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking any cell, not only the code column, returns that row's code; the second row
    ''' writes "1".
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQn.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    ''' <summary>
    ''' Title and button come from the English resource; if the first lookup throws, the second is
    ''' skipped and the button keeps its designer text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQnEng.text
            Me.Button1.Text = My.Resources.RsrcfrmQnEng.Button1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQnFarsi.text
            Me.Button1.Text = My.Resources.RsrcfrmQnFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
