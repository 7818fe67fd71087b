' A lookup dialog that lists seven drogue-type codes with their descriptions and hands the chosen
' code back to frmSettingsb.txtxtxt before closing. Captions are set to English or Farsi when the
' form loads. A choice is made by the button or by double-clicking a row, and Escape closes the
' form without choosing. Option Compare Text makes string comparisons, including the language
' check, ignore case.
Option Compare Text

Public Class frmXtXt
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape, so the target text box keeps its old value.
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub frmK3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Any other stored value selects Farsi; if the read throws, neither setter runs and
            ' the designer captions stay.
            If (GetRegKey("Software\Lordabex\AWS\Config", "language") = "English") Then
                setToEnglish()
            Else
                setTofarsi()
            End If
        Catch ex As Exception

        End Try


        DataGridView1.Rows.Clear()
        ' This gives rows 0 to 6, which the fixed indexes below rely on.
        DataGridView1.Rows.Add(7)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"
        ' The missing-value row's code is the text "//", and that text is what gets copied back.
        DataGridView1.Rows(6).Cells("code").Value = "//"

        DataGridView1.Rows(0).Cells("type").Value = "Unspecified drogue"
        DataGridView1.Rows(1).Cells("type").Value = "Holey sock"
        DataGridView1.Rows(2).Cells("type").Value = "TRISTAR"
        DataGridView1.Rows(3).Cells("type").Value = "Window shade"
        DataGridView1.Rows(4).Cells("type").Value = "Parachute"
        DataGridView1.Rows(5).Cells("type").Value = "Non-Lagrangian sea anchor"
        DataGridView1.Rows(6).Cells("type").Value = "Missing value (coded 31 in BUFR)"


        ' With full-row, single selection, CurrentRow identifies exactly one code.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Only the code column is copied, not the description.
        frmSettingsb.txtxtxt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        frmSettingsb.txtxtxt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmSettingsb.txtxtxt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

#Region "Language"
    ' To make it easier in the code and translate
    Private Sub setToEnglish()
        ' A failed resource lookup is swallowed, leaving the current captions in place.
        Try
            Button1.Text = My.Resources.RsrcfrmXtXtEng.Button1
            Me.Text = My.Resources.RsrcfrmXtXtEng.text
        Catch ex As Exception

        End Try

    End Sub
    Private Sub setTofarsi()
        Try
            Button1.Text = My.Resources.RsrcfrmXtXtFarsi.Button1
            Me.Text = My.Resources.RsrcfrmXtXtFarsi.text
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
