Option Compare Text
''' <summary>
''' Help for the snow depth (sss) of the SYNOP: the depth in whole centimetres, or one of the
''' special codes; the chosen code is written into frmSynopptr.txtSnowHeight.
''' </summary>
Public Class frmBarf

    Private Sub frmBarf_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(27) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmBarf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim english As Boolean = False
        Try
            english = (GetRegKey("Software\Lordabex\AWS\Config", "language") = "English")
        Catch ex As Exception
        End Try
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(4)
        DataGridView1.Rows(0).Cells("code").Value = "1-996"
        DataGridView1.Rows(1).Cells("code").Value = "997"
        DataGridView1.Rows(2).Cells("code").Value = "998"
        DataGridView1.Rows(3).Cells("code").Value = "999"
        DataGridView1.Rows(0).Cells("type").Value = IIf(english, "Snow depth in centimetres", "عمق برف به سانتی‌متر")
        DataGridView1.Rows(1).Cells("type").Value = IIf(english, "Less than 0.5 cm", "کمتر از 0.5 سانتی‌متر")
        DataGridView1.Rows(2).Cells("type").Value = IIf(english, "Snow cover not continuous", "پوشش برف ناپیوسته")
        DataGridView1.Rows(3).Cells("type").Value = IIf(english, "Measurement impossible or inaccurate", "اندازه‌گیری ناممکن یا نادقیق")
        If english Then Button1.Text = "OK"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub _pick()
        ' The first row is the depth itself: the box is left for the user to type it.
        If DataGridView1.CurrentRow IsNot Nothing AndAlso DataGridView1.CurrentRow.Index > 0 Then
            frmSynopptr.txtSnowHeight.Text = DataGridView1.CurrentRow.Cells("code").Value
        End If
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        _pick()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        _pick()
    End Sub
End Class
