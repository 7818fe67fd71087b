' Load fills a six-row grid, with code n in row n and each description fetched by message code in
' the configured language. It sets single full-row selection, so CurrentRow names exactly one
' code. The OK button and a double-click both copy that row's code into the buoy form's box and
' close; Esc closes without writing anything.
Option Compare Text
''' <summary>
''' Picker for quality codes 0 to 5; the chosen code is written into frmBuoyptr.txtQd_1 before the
''' dialog closes.
''' </summary>
Public Class frmQd_1

    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Closes the form when Esc is pressed.
        If e.KeyChar = Chr(27) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmQdlt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' If the registry read throws, neither setter runs and the button keeps its designer
            ' caption.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        ' Clearing first keeps the grid at exactly six rows. The code and description assignments
        ' below index rows 0 to 5 directly, so this count must stay in step with them.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(6)

        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"

        ' Descriptions come from the message table under _0385 to _0390, one per code in order;
        ' the language value is read from the registry again for each row.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0385", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0386", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0387", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0388", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0389", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0390", GetRegKey("Software\Lordabex\AWS\Config", "language"))


        ' Full-row single selection makes CurrentRow the one row whose code is copied out.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The cell's value becomes the box text through an implicit conversion to String.
        frmBuoyptr.txtQd_1.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        frmBuoyptr.txtQd_1.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' The clicks of the double-click make that row current, so its code is written just as
        ' with OK.
        frmBuoyptr.txtQd_1.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()

    End Sub

    ''' <summary>
    ''' A missing resource is swallowed here, leaving the designer caption, so the load continues.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Button1.Text = My.Resources.RsrcfrmQCEng.Button1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Button1.Text = My.Resources.RsrcfrmQCFarsi.Button1
        Catch ex As Exception

        End Try
    End Sub

End Class
