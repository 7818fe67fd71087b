' Shows a fixed list of seven code-and-name pairs in a single-select grid; picking a row with the
' button or a double-click writes that row's code into frmSettingsb.comboID.Text and closes the
' form. On load, captions are set in English or Farsi from a registry value. Escape closes the
' form without writing anything.
Option Compare Text

Public Class frmID

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes without touching comboID, so it keeps whatever text it already had.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmK2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Because of Option Compare Text, a stored value of "english" also selects English; any
        ' other value selects Farsi. Errors here are swallowed, so the grid below still fills.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()

            End If
        Catch ex As Exception
        End Try

        ' Clearing and then adding exactly seven rows keeps indexes 0 to 6 valid for the
        ' assignments below. Row i's code pairs with row i's name.
        DataGridView1.Rows.Clear()

        DataGridView1.Rows.Add(7)

        DataGridView1.Rows(0).Cells("code").Value = "MASA"
        DataGridView1.Rows(1).Cells("code").Value = "OIBB"
        DataGridView1.Rows(2).Cells("code").Value = "OIGG"
        DataGridView1.Rows(3).Cells("code").Value = "OIKB"
        DataGridView1.Rows(4).Cells("code").Value = "OING"
        DataGridView1.Rows(5).Cells("code").Value = "OIZH"
        DataGridView1.Rows(6).Cells("code").Value = "OIAW"


        DataGridView1.Rows(0).Cells("type").Value = "مازندران"
        DataGridView1.Rows(1).Cells("type").Value = "بوشهر"
        DataGridView1.Rows(2).Cells("type").Value = "گیلان"
        DataGridView1.Rows(3).Cells("type").Value = "هرمزگان"
        DataGridView1.Rows(4).Cells("type").Value = "گلستان"
        DataGridView1.Rows(5).Cells("type").Value = "سیستان و بلوچستان"
        DataGridView1.Rows(6).Cells("type").Value = "خوزستان"


        ' With whole-row, single selection, CurrentRow is always one complete pair, which the
        ' selection handlers read.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the code column is copied back; the name column is for display.
        frmSettingsb.comboID.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.comboID.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                      Handles DataGridView1.CellDoubleClick
        ' A double-click gives the same result as Button1.
        frmSettingsb.comboID.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

#Region "Language"


    ''' <summary>
    ''' If a resource lookup fails, the remaining captions keep their designer text.
    ''' </summary>
    Private Sub setToEnglish()


        Try

            Me.Text = My.Resources.RsrcfrmIDEng.text

            Button1.Text = My.Resources.RsrcfrmIDEng.Button1

        Catch ex As Exception

        End Try

    End Sub

    Private Sub setToFarsi()

        Try



            Me.Text = My.Resources.RsrcfrmIDFarsi.text

            Button1.Text = My.Resources.RsrcfrmIDFarsi.Button1

        Catch ex As Exception

        End Try

    End Sub

#End Region
End Class
