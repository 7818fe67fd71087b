' Presents a fixed pick-list of two codes and hands the chosen one back to frmBuoyptr. On load the
' captions are localized from the language value stored in the registry, then the grid is filled
' with rows pairing a code with a translated description. Picking a row by button or double-click
' copies its code into frmBuoyptr.txtQtw and closes this form.
Option Compare Text

Public Class frmQtw

    Private Sub frmAn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the form without writing anything back, so frmBuoyptr's field keeps its
        ' previous value.
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close()


    End Sub

    Private Sub frmQtw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this match case-insensitively; any other value, including
            ' an empty one, selects Farsi, and a failing lookup skips both and keeps the designer
            ' captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception


        End Try

        ' Clearing first keeps the grid at exactly two rows if Load runs again.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(2)
        Me.DataGridView1.Rows(0).Cells("code").Value = "0"
        Me.DataGridView1.Rows(1).Cells("code").Value = "1"

        Me.DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0391", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Me.DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0048", GetRegKey("Software\Lordabex\AWS\Config", "language"))


        ' Whole-row, single selection makes CurrentRow the one row whose code is returned.
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmBuoyptr.txtQtw.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()


    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmBuoyptr.txtQtw.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQtw.Text = Me.DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub setToEnglish()

        Try


            Me.Text = My.Resources.RsrcfrmQtwEng.text

            Me.Button1.Text = My.Resources.RsrcfrmQtwEng.Button1

        Catch ex As Exception

        End Try

    End Sub

    Private Sub setToFarsi()

        Try


            Me.Text = My.Resources.RsrcfrmQtwFarsi.text

            Me.Button1.Text = My.Resources.RsrcfrmQtwFarsi.Button1

        Catch ex As Exception

        End Try
    End Sub

End Class
