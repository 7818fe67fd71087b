' Shows a pick-list dialog of two-character buoy or platform type codes with their descriptions.
' On load it sets the caption and button text to English or Farsi from a registry setting, then
' fills the grid. Confirming a row with the button or a double-click copies its code into
' frmSettingsb.txtBtBt and closes the dialog. Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text
Public Class frmBtBt

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the dialog without writing a code, so the settings text box keeps its
        ' previous value.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmK3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Because comparison is case-insensitive, "english" also matches. Any other value
            ' selects Farsi. If reading the key throws, the empty Catch skips both calls and the
            ' designer texts stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception

        End Try
        ' Clearing first means the grid always ends with exactly the 22 rows filled below, even if
        ' Load runs again.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(22)
        ' Code and description are paired only by row index, and the codes skip values such as
        ' 05–07 and 13–15. For example, row 5 holds "08". Adding or removing an entry means
        ' changing both lists at the same index.
        DataGridView1.Rows(0).Cells("code").Value = "00"
        DataGridView1.Rows(1).Cells("code").Value = "01"
        DataGridView1.Rows(2).Cells("code").Value = "02"
        DataGridView1.Rows(3).Cells("code").Value = "03"
        DataGridView1.Rows(4).Cells("code").Value = "04"
        DataGridView1.Rows(5).Cells("code").Value = "08"
        DataGridView1.Rows(6).Cells("code").Value = "09"
        DataGridView1.Rows(7).Cells("code").Value = "10"
        DataGridView1.Rows(8).Cells("code").Value = "11"
        DataGridView1.Rows(9).Cells("code").Value = "12"
        DataGridView1.Rows(10).Cells("code").Value = "16"
        DataGridView1.Rows(11).Cells("code").Value = "17"
        DataGridView1.Rows(12).Cells("code").Value = "18"
        DataGridView1.Rows(13).Cells("code").Value = "19"
        DataGridView1.Rows(14).Cells("code").Value = "20"
        DataGridView1.Rows(15).Cells("code").Value = "21"
        DataGridView1.Rows(16).Cells("code").Value = "22"
        DataGridView1.Rows(17).Cells("code").Value = "23"
        DataGridView1.Rows(18).Cells("code").Value = "24"
        DataGridView1.Rows(19).Cells("code").Value = "25"
        DataGridView1.Rows(20).Cells("code").Value = "26"
        ' "//" is the entry whose description marks a missing value.
        DataGridView1.Rows(21).Cells("code").Value = "//"
        DataGridView1.Rows(0).Cells("type").Value = "Unspecified drifting buoy"
        DataGridView1.Rows(1).Cells("type").Value = "Standard Lagrangian drifter (Global Drifter Programme)"
        DataGridView1.Rows(2).Cells("type").Value = "Standard FGGE-type drifting buoy (non-Lagrangian meteorological drifting buoy)"
        DataGridView1.Rows(3).Cells("type").Value = "Wind measuring FGGE-type drifting buoy (non-Lagrangian meteorological drifting buoy)"
        DataGridView1.Rows(4).Cells("type").Value = "Ice float"
        DataGridView1.Rows(5).Cells("type").Value = "Unspecified subsurface float"
        DataGridView1.Rows(6).Cells("type").Value = "SOFAR"
        DataGridView1.Rows(7).Cells("type").Value = "ALACE"
        DataGridView1.Rows(8).Cells("type").Value = "MARVOR"
        DataGridView1.Rows(9).Cells("type").Value = "RAFOS"
        DataGridView1.Rows(10).Cells("type").Value = "Unspecified moored buoy"
        DataGridView1.Rows(11).Cells("type").Value = "Nomad"
        DataGridView1.Rows(12).Cells("type").Value = "3-metre discus"
        DataGridView1.Rows(13).Cells("type").Value = "10–12-metre discus"
        DataGridView1.Rows(14).Cells("type").Value = "ODAS 30 series"
        DataGridView1.Rows(15).Cells("type").Value = "ATLAS (e.g. TAO area)"
        DataGridView1.Rows(16).Cells("type").Value = "TRITON"
        DataGridView1.Rows(17).Cells("type").Value = "Reserved"
        DataGridView1.Rows(18).Cells("type").Value = "Omnidirectional wave rider"
        DataGridView1.Rows(19).Cells("type").Value = "Directional wave rider"
        DataGridView1.Rows(20).Cells("type").Value = "Subsurface ARGO float"
        DataGridView1.Rows(21).Cells("type").Value = "Missing value (coded 63 in BUFR)"

        ' With whole-row, single selection, CurrentRow is the one entry the user picked, which the
        ' confirm handlers read.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Writes the code string, not the description. For example, choosing the ALACE row (index
        ' 7) puts "10" in txtBtBt.
        frmSettingsb.txtBtBt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtBtBt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A double-click confirms the row the same way Button1 does.
        frmSettingsb.txtBtBt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub setToEnglish()

        Try
            ' Any resource failure is swallowed, and the remaining texts keep their designer
            ' values.
            Me.Text = My.Resources.RsrcfrmBtBtEng.text
            Button1.Text = My.Resources.RsrcfrmBtBtEng.Button1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub setToFarsi()

        Try
            Me.Text = My.Resources.RsrcfrmBtBtFarsi.text
            Button1.Text = My.Resources.RsrcfrmBtBtFarsi.Button1
        Catch ex As Exception

        End Try

    End Sub
End Class
