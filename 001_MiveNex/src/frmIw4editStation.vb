' Presents the same four-code picker as the climate-settings chooser but hands the chosen code to
' the txtWind box on frmWMOCode. Load sets captions by the registry language, then fills the grid
' with codes and localized labels. The button or a cell double-click copies the current row's code
' back and closes the form.
Option Compare Text

Imports System.Data.SqlClient
Imports MiveNex.mdlMSGBox
Imports MiveNex.mdlConfig

Public Class frmIw4editStation


    Private Sub frmIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Case-insensitive under Option Compare Text. Anything but English selects Farsi, and
            ' a thrown error leaves the designer captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        DataGridView1.Rows.Clear()
        ' Four rows with codes 0, 1, 3 and 4, labelled by message codes _0310 to _0313 in order.
        DataGridView1.Rows.Add(4)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "3"
        DataGridView1.Rows(3).Cells("code").Value = "4"
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0310", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0311", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0312", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0313", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
    End Sub
#Region "setToLang"
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmWMOCode.txtWind.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmWMOCode.txtWind.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Assigns the cell's Object value to Text, reaching the target box through frmWMOCode's
        ' default instance.
        frmWMOCode.txtWind.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub
    Private Sub setToEnglish()
        Try
            ' Captions reuse the resources of the IW1 picker, so both forms show the same title
            ' and button text.
            Me.Text = My.Resources.RsrcfrmIW1Eng.text
            Me.Button1.Text = My.Resources.RsrcfrmIW1Eng.Button1
        Catch ex As Exception
        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmIW1Farsi.text
            Me.Button1.Text = My.Resources.RsrcfrmIW1Farsi.Button1
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
