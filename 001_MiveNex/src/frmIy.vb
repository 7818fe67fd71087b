' Shows a three-row picker of codes 1 to 3, labelled by messages _0320 to _0322, and writes the
' chosen code into txtHarart on frmSettingsClimat. On load, the form sets its captions from the
' registry language value, fills the grid, and then switches it to single full-row selection.
' Button1 and a double click both copy the current row's code and close the form.
Option Compare Text

Public Class frmIy

    Private Sub frmIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this check case-insensitive, and any other value gives
            ' Farsi. A thrown exception keeps the designer captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call Me.setToEnglish()
            Else
                Call Me.setToFarsi()
            End If
        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(3)
        DataGridView1.Rows(0).Cells("code").Value = "1"
        DataGridView1.Rows(1).Cells("code").Value = "2"
        DataGridView1.Rows(2).Cells("code").Value = "3"

        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0320", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0321", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0322", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Full-row, single selection makes CurrentRow the one highlighted row that every handler
        ' reads, so picking the second row writes "2".
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        frmSettingsClimat.txtHarart.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reads the code from CurrentRow, so the row that is highlighted when the button is
        ' pressed is the one sent.
        frmSettingsClimat.txtHarart.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmSettingsClimat.txtHarart.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets English captions from resources, and a failed lookup is ignored so the designer text
    ''' stays.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmIyEng.Text
            Me.Button1.Text = My.Resources.RsrcfrmIyEng.Button1


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Farsi counterpart of setToEnglish, with the same fallback to the designer text.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmIyFarsi.Text
            Me.Button1.Text = My.Resources.RsrcfrmIyFarsi.Button1

        Catch ex As Exception

        End Try
    End Sub

End Class
