Option Compare Text

''' <summary>
''' Lookup dialog listing location quality classes 0 to 2. The chosen code is written to the buoy
''' form's Ql field and the dialog closes.
''' </summary>
Public Class frmQL
    ''' <summary>
    ''' KeyPreview is on, so Escape reaches the form even when the grid has focus, and it closes
    ''' without writing a code.
    ''' </summary>
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub frmQL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Option Compare Text makes this match case-insensitive. Any other value, or an error
            ' caught below, leaves the Persian designer labels.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.setToEnglish()

            Else
                Me.setToFarsi()
            End If
        Catch ex As Exception
        End Try

        ' The row count must match the three indices below, because code n sits in row n.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(3)

        Me.DataGridView1.Rows.Item(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows.Item(1).Cells("code").Value = "1"
        Me.DataGridView1.Rows.Item(2).Cells("code").Value = "2"


        ' Location classes of the buoy position (radius of the error circle).
        Me.DataGridView1.Rows.Item(0).Cells("type").Value = "r >= 1500 m"
        Me.DataGridView1.Rows.Item(1).Cells("type").Value = "500 m <= r < 1500 m"
        Me.DataGridView1.Rows.Item(2).Cells("type").Value = "250 m <= r < 500 m"
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' MultiSelect is off, so CurrentRow is the one selected row.
        frmBuoyptr.txtQl.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQl.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQl.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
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
