' Fills the grid with recent phenomena for the station in stWmocode, taking rows from a different
' stored-procedure call depending on the hour picked in frmSynopptr.comboTime. Option Compare Text
' makes the hour comparisons case-insensitive. Any hour outside the eight listed leaves the grid
' empty.
Option Compare Text

Public Class frmLastPhenomena
    ''' <summary>
    ''' Holds the rows returned by the database call, read by index alongside the grid rows.
    ''' </summary>
    Dim tbl As New DataTable

    Private Sub frmLastPhenomena_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If frmSynopptr.comboTime.SelectedItem = "00" Or frmSynopptr.comboTime.SelectedItem = "06" Or frmSynopptr.comboTime.SelectedItem = "12" Or frmSynopptr.comboTime.SelectedItem = "18" Then
            Try
                DatabaseLayer.usp_tblSamplings_Phenomena(tbl, stWmocode)

                ' Grid row i lines up with table row i only if the grid held no rows beforehand.
                For i As Integer = 0 To tbl.Rows.Count - 1
                    DataGridView1.Rows.Add()


                    DataGridView1.Rows(i).Cells("datetimes").Value = tbl.Rows(i)("SampleDateTime")
                    DataGridView1.Rows(i).Cells("Value").Value = NumberTOPhenomena(tbl.Rows(i)("Value")).ToString
                Next
            Catch ex As Exception
                ' Rows added before a failure stay in the grid.
                MessageBox.Show("Could not load the phenomena list: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf frmSynopptr.comboTime.SelectedItem = "03" Or frmSynopptr.comboTime.SelectedItem = "09" Or frmSynopptr.comboTime.SelectedItem = "15" Or frmSynopptr.comboTime.SelectedItem = "21" Then
            Try
                ' Intermediate hours use the _3 procedure but fill the grid exactly as above.
                DatabaseLayer.usp_tblSamplings_Phenomena_3(tbl, stWmocode)

                For i As Integer = 0 To tbl.Rows.Count - 1
                    DataGridView1.Rows.Add()


                    DataGridView1.Rows(i).Cells("datetimes").Value = tbl.Rows(i)("SampleDateTime")
                    DataGridView1.Rows(i).Cells("Value").Value = NumberTOPhenomena(tbl.Rows(i)("Value")).ToString
                Next
            Catch ex As Exception
                MessageBox.Show("Could not load the phenomena list: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub
End Class
