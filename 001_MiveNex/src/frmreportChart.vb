' Lists the report table's columns in a combo box and, for the chosen column, draws its numeric
' cells as a line scaled between their minimum and maximum, with the first column's text as
' labels. The Load handler's selection raises the change handler, which fills the shared values
' and labels lists that the Paint handler reads.
Option Compare Text

''' <summary>
''' Chart of the last statistical report (mduMain.dtCrystalReport): the chosen numeric column
''' drawn as a line over the report's rows, in row order.
''' </summary>
Public Class frmreportChart
    Dim values As New List(Of Double)
    Dim labels As New List(Of String)

    Private Sub frmreportChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this match ignore case; a failed registry read keeps the
            ' default title.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then Me.Text = "Chart"
        Catch ex As Exception
        End Try
        cmbColumn.Items.Clear()
        Try
            For Each col As DataColumn In dtCrystalReport.Columns
                cmbColumn.Items.Add(col.ColumnName)
            Next
            ' The first column is the time of the row; the first value column is charted first.
            If cmbColumn.Items.Count > 1 Then
                ' Setting SelectedIndex raises SelectedIndexChanged, which builds the data; with
                ' no columns nothing is selected and the chart stays empty.
                cmbColumn.SelectedIndex = 1
            ElseIf cmbColumn.Items.Count = 1 Then
                cmbColumn.SelectedIndex = 0
            End If
        Catch ex As Exception
            WriteLog("frmreportChart: " & ex.Message)
        End Try
    End Sub

    Private Sub cmbColumn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbColumn.SelectedIndexChanged
        values.Clear()
        labels.Clear()
        Try
            For Each row As DataRow In dtCrystalReport.Rows
                ' Null and non-numeric cells are skipped, and each value is added with its label,
                ' so their indexes stay paired.
                If IsDBNull(row(cmbColumn.Text)) OrElse Not IsNumeric(row(cmbColumn.Text)) Then Continue For
                values.Add(CDbl(row(cmbColumn.Text)))
                labels.Add(row(0).ToString)
            Next
        Catch ex As Exception
            WriteLog("frmreportChart: " & ex.Message)
        End Try
        picChart.Invalidate()
    End Sub

    Private Sub picChart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picChart.Paint
        Dim g As Graphics = e.Graphics
        g.Clear(Color.White)
        ' Leaves 50 pixels on the left for value labels and 30 below for row labels; a 400x300 box
        ' gives a plot from (50,10) to (390,270).
        Dim r As New Rectangle(50, 10, picChart.Width - 60, picChart.Height - 40)
        g.DrawRectangle(Pens.Black, r)
        If values.Count = 0 Then Exit Sub
        Dim min As Double = values.Min
        Dim max As Double = values.Max
        ' Equal values get a range of 1, avoiding division by zero; the line then lies on the
        ' bottom edge.
        If max = min Then max = min + 1
        Dim pts As New List(Of PointF)
        For i As Integer = 0 To values.Count - 1
            ' With five values, i=2 gives x = 50 + 340*2/4 = 220; a single value sits on the left
            ' edge and no line is drawn.
            Dim x As Single = r.Left + IIf(values.Count = 1, 0, r.Width * i / (values.Count - 1))
            ' For min 10 and max 30, value 20 gives y = 270 - 260*0.5 = 140.
            Dim y As Single = r.Bottom - r.Height * (values(i) - min) / (max - min)
            pts.Add(New PointF(x, y))
        Next
        If pts.Count > 1 Then g.DrawLines(Pens.Blue, pts.ToArray)
        g.DrawString(max.ToString("0.##"), Me.Font, Brushes.Black, 2, r.Top)
        g.DrawString(min.ToString("0.##"), Me.Font, Brushes.Black, 2, r.Bottom - 12)
        g.DrawString(labels(0), Me.Font, Brushes.Black, r.Left, r.Bottom + 4)
        Dim lastSize As SizeF = g.MeasureString(labels(labels.Count - 1), Me.Font)
        g.DrawString(labels(labels.Count - 1), Me.Font, Brushes.Black, r.Right - lastSize.Width, r.Bottom + 4)
    End Sub

    Private Sub picChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles picChart.Resize
        ' The plot rectangle depends on the box size, so a resize repaints it.
        picChart.Invalidate()
    End Sub
End Class
