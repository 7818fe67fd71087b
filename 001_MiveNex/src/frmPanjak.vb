' A picker form that lists eight codes with localized descriptions and hands the chosen code back
' to frmSettingsClimat. On load it localizes its caption and button from the registry language
' setting, fills the grid and limits selection to one full row. Button1 and a double-click on the
' grid both copy the current row's code into frmSettingsClimat.txtPanjak and close the form.
Option Compare Text

Public Class frmPanjak

    Private Sub frmIR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Option Compare Text makes this comparison case-insensitive, and any other returned
            ' value selects Farsi. The empty Catch lets the grid still fill if localization
            ' throws.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call Me.setToEnglish()
            Else
                Call Me.setToFarsi()
            End If
        Catch ex As Exception

        End Try

        Call DataGridView1.Rows.Clear()
        Call DataGridView1.Rows.Add(8)

        ' Codes are stored as strings, "0" through "6", with "/" in the last row.
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"
        DataGridView1.Rows(6).Cells("code").Value = "6"
        DataGridView1.Rows(7).Cells("code").Value = "/"

        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0358", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0359", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0360", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0361", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0362", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0363", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        ' Rows 6 and 7 take message codes _0365 and _0364, out of numeric order.
        DataGridView1.Rows(6).Cells("type").Value = GetMsgByCode_Lang("_0365", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(7).Cells("type").Value = GetMsgByCode_Lang("_0364", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' A single full-row selection makes CurrentRow the one row whose code the handlers below
        ' copy.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsClimat.txtPanjak.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The cell value is written through the default instance of frmSettingsClimat.
        frmSettingsClimat.txtPanjak.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmSettingsClimat.txtPanjak.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' If a resource lookup throws, the Catch leaves the designer's text in place.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            Me.Text = My.Resources.RsrcfrmPanjakEng.text
            Me.Button1.Text = My.Resources.RsrcfrmPanjakEng.Button1

        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmPanjakFarsi.text
            Me.Button1.Text = My.Resources.RsrcfrmPanjakFarsi.Button1

        Catch ex As Exception

        End Try
    End Sub

End Class
