' Lists send-and-receive log records for a chosen file type and time range, and labels the form in
' English or Farsi on load. Three check boxes act as one exclusive type choice. The button formats
' both date pickers, fills the shared table through the database layer and binds it to the grid.
' Double-clicking a cell opens that row's second-column value through the shell.
Option Compare Text
Public Class frmSendAndReceiveLogs
    ''' <summary>
    ''' Passed to every query and bound to the grid once the query succeeds.
    ''' </summary>
    Dim tblSendAndRecive As New DataTable

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Both bounds use the pattern yyyy/MM/dd, two spaces, HH:mm:ss. DateTimePicker1 supplies
        ' the fourth query argument and DateTimePicker2 the fifth.
        Dim TODATE As String = Format(DateTimePicker1.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker1.Value, "HH:mm:ss")
        Dim FROMATE As String = Format(DateTimePicker2.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker2.Value, "HH:mm:ss")
        Try
            If chbxMetaData.Checked = True Then
                ' A nonzero return becomes an exception, so the catch below shows it and the grid
                ' keeps its old rows. With no box checked, no query runs.
                If DatabaseLayer.usp_tblSendAndReceiveLogs_SelectAll_BYFiletype(tblSendAndRecive, stWmocode, "LOGS", TODATE, FROMATE) <> 0 Then Throw New DataException("usp_tblSendAndReceiveLogs_SelectAll_BYFiletype")
                ' Clearing first forces the grid to rebind, since assigning the same table object
                ' again would not refresh it.
                DataGridView1.DataSource = Nothing
                DataGridView1.DataSource = tblSendAndRecive
            ElseIf chbxBufr.Checked = True Then
                If DatabaseLayer.usp_tblSendAndReceiveLogs_SelectAll_BYFiletype(tblSendAndRecive, stWmocode, "BUFR", TODATE, FROMATE) <> 0 Then Throw New DataException("usp_tblSendAndReceiveLogs_SelectAll_BYFiletype")
                DataGridView1.DataSource = Nothing
                DataGridView1.DataSource = tblSendAndRecive
            ElseIf chbxSCData.Checked = True Then
                If DatabaseLayer.usp_tblSendAndReceiveLogs_SelectAll_BYFiletype(tblSendAndRecive, stWmocode, "SCData", TODATE, FROMATE) <> 0 Then Throw New DataException("usp_tblSendAndReceiveLogs_SelectAll_BYFiletype")
                DataGridView1.DataSource = Nothing
                DataGridView1.DataSource = tblSendAndRecive
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Unchecking the other boxes re-enters their handlers, which do nothing because they act only
    ''' on a checked box. Unchecking a box leaves none selected.
    ''' </summary>
    Private Sub chbxSCData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxSCData.CheckedChanged
        If chbxSCData.Checked = True Then
            chbxMetaData.Checked = False
            chbxBufr.Checked = False
        End If
    End Sub

    Private Sub chbxBufr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxBufr.CheckedChanged
        If chbxBufr.Checked = True Then
            chbxMetaData.Checked = False
            chbxSCData.Checked = False
        End If
    End Sub

    Private Sub chbxMetaData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxMetaData.CheckedChanged
        If chbxMetaData.Checked = True Then
            chbxBufr.Checked = False
            chbxSCData.Checked = False
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Try
            ' Any failure is silently ignored, such as a header row index of -1 or an empty cell.
            Process.Start(DataGridView1.Rows(e.RowIndex).Cells(1).Value)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmSendAndReceiveLogs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Option Compare Text makes any casing of English match. Other values select Farsi,
            ' and an exception leaves the designer texts in place.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub setToEnglish()
        Try
            Label27.Text = My.Resources.RsrcfrmSendAndReceiveLogsEng.Label27
            Label26.Text = My.Resources.RsrcfrmSendAndReceiveLogsEng.Label26
            Button6.Text = My.Resources.RsrcfrmSendAndReceiveLogsEng.Button6
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Label27.Text = My.Resources.RsrcfrmSendAndReceiveLogsFarsi.Label27
            Label26.Text = My.Resources.RsrcfrmSendAndReceiveLogsFarsi.Label26
            Button6.Text = My.Resources.RsrcfrmSendAndReceiveLogsFarsi.Button6
        Catch ex As Exception

        End Try
    End Sub
End Class
