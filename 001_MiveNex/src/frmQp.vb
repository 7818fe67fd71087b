' A small picker dialog offers two codes, 0 and 1, each with a label in the configured language,
' and writes the chosen code into frmBuoyptr's txtQp box before closing. On load, the caption and
' button text switch to English or Farsi resources according to the registry language value, and
' the grid is then refilled with fixed rows. The button or a double-click writes the highlighted
' row's code back; Escape only closes.
Option Compare Text
Imports Microsoft.Win32
Imports System
Imports System.IO.Ports
Imports System.ServiceModel  'for WCF
Imports System.ServiceProcess 'for services
Imports System.Data.SqlClient
Imports System.Resources
Imports MiveNex.mdlConfig
Public Class frmQp
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes without touching txtQp, so the caller's current value stays as it was.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    Private Sub frmQp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this match case-insensitive, so "english" also selects
            ' English; any other value picks Farsi, and if reading the key throws, neither method
            ' runs and the designer text stays.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(2)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0367", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0368", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmBuoyptr.txtQp.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        frmBuoyptr.txtQp.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQp.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQtwEng.textqp
            Button1.Text = My.Resources.RsrcfrmQtwEng.Button1
        Catch ex As Exception
        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQtwFarsi.textqp
            Button1.Text = My.Resources.RsrcfrmQtwFarsi.Button1
        Catch ex As Exception
        End Try
    End Sub
End Class
