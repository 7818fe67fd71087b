' A picker dialog lists six fixed codes, 0 through 5, each paired with a label fetched in the
' language stored in the registry, and sends the chosen code to frmBuoyptr's txtQt box. Loading
' clears and rebuilds the rows, choosing a row by button or double-click writes its code and
' closes, and Escape closes with no write. Unlike frmQp, it leaves its own caption and button text
' unchanged by language.
Imports Microsoft.Win32
Imports System
Imports System.IO.Ports
Imports System.ServiceModel  'for WCF
Imports System.ServiceProcess 'for services
Imports System.Data.SqlClient
Imports MiveNex.mdlConfig
Public Class frmQt
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    Private Sub frmQd12lt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing first keeps the grid at exactly six rows; labels come from message codes _0385
        ' to _0390, one per row in order, so row index, code and message stay aligned.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(6)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "2"
        DataGridView1.Rows(3).Cells("code").Value = "3"
        DataGridView1.Rows(4).Cells("code").Value = "4"
        DataGridView1.Rows(5).Cells("code").Value = "5"
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0385", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0386", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0387", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0388", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0389", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0390", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The code cell holds a string such as "3", copied as-is into txtQt; with MultiSelect off
        ' and full-row selection, CurrentRow is the single highlighted choice.
        frmBuoyptr.txtQt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        frmBuoyptr.txtQt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        frmBuoyptr.txtQt.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
End Class
