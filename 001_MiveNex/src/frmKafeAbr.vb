' Shows an eleven-row lookup table that pairs each code value in column "h" (the digits 0 to 9,
' then "/") with two range texts, and writes the chosen code back into
' frmSynopptr.comboCloudBaseHeight. The load handler picks the display language from a registry
' value and then fills the fixed rows. The three selection handlers read the current row index,
' which also serves as the code because row n holds code n. Text comparison mode makes the
' "English" check on the registry value case-insensitive.
Option Compare Text

Public Class frmKafeAbr

    Private Sub frmKafeAbr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any value other than English selects Farsi. If GetRegKey throws, the empty catch
            ' leaves the designer captions in place, and loading continues with the grid.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If

        Catch ex As Exception

        End Try
        ' Clearing before adding guarantees exactly rows 0 to 10, which every hard-coded index
        ' below and the row-10 test in the handlers depend on.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add(11)
        DataGridView1.Rows(0).Cells("h").Value = "0"
        DataGridView1.Rows(1).Cells("h").Value = "1"
        DataGridView1.Rows(2).Cells("h").Value = "2"
        DataGridView1.Rows(3).Cells("h").Value = "3"
        DataGridView1.Rows(4).Cells("h").Value = "4"
        DataGridView1.Rows(5).Cells("h").Value = "5"
        DataGridView1.Rows(6).Cells("h").Value = "6"
        DataGridView1.Rows(7).Cells("h").Value = "7"
        DataGridView1.Rows(8).Cells("h").Value = "8"
        DataGridView1.Rows(9).Cells("h").Value = "9"
        DataGridView1.Rows(10).Cells("h").Value = "/"


        DataGridView1.Rows(0).Cells("pa").Value = "150  - 0"
        DataGridView1.Rows(1).Cells("pa").Value = "350   -150"
        DataGridView1.Rows(2).Cells("pa").Value = "650 - 350"
        DataGridView1.Rows(3).Cells("pa").Value = "1000 - 650"
        DataGridView1.Rows(4).Cells("pa").Value = "2000 - 1000"
        DataGridView1.Rows(5).Cells("pa").Value = "3500 - 2000"
        DataGridView1.Rows(6).Cells("pa").Value = "5000 - 3500"
        DataGridView1.Rows(7).Cells("pa").Value = "6500- 5000"
        DataGridView1.Rows(8).Cells("pa").Value = "8000 - 6500"
        ' The open-ended top row joins localized messages _0340 and _0341 on two lines. The
        ' language value is read from the registry again for each message.
        DataGridView1.Rows(9).Cells("pa").Value = "8000 " & GetMsgByCode_Lang("_0340", GetRegKey("Software\Lordabex\AWS\Config", "language")) & _
            vbCrLf & GetMsgByCode_Lang("_0341", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' Row 10 holds only localized text, matching its "/" code.
        DataGridView1.Rows(10).Cells("pa").Value = GetMsgByCode_Lang("_0343", GetRegKey("Software\Lordabex\AWS\Config", "language")) & _
            vbCrLf & GetMsgByCode_Lang("_0342", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        DataGridView1.Rows(0).Cells("metr").Value = "50 - 0"
        DataGridView1.Rows(1).Cells("metr").Value = "100 - 50"
        DataGridView1.Rows(2).Cells("metr").Value = "200 -100"
        DataGridView1.Rows(3).Cells("metr").Value = "300 - 200 "
        DataGridView1.Rows(4).Cells("metr").Value = "600 - 300"
        DataGridView1.Rows(5).Cells("metr").Value = "1000 - 600"
        DataGridView1.Rows(6).Cells("metr").Value = "1500 - 1000"
        DataGridView1.Rows(7).Cells("metr").Value = "2000 - 1500 "
        DataGridView1.Rows(8).Cells("metr").Value = "2500 -2000"
        DataGridView1.Rows(9).Cells("metr").Value = "2500" & GetMsgByCode_Lang("_0340", GetRegKey("Software\Lordabex\AWS\Config", "language")) & _
            vbCrLf & GetMsgByCode_Lang("_0341", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        DataGridView1.Rows(10).Cells("metr").Value = GetMsgByCode_Lang("_0343", GetRegKey("Software\Lordabex\AWS\Config", "language")) & _
            vbCrLf & GetMsgByCode_Lang("_0342", GetRegKey("Software\Lordabex\AWS\Config", "language"))


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rowindex As Integer
        ' The row index is the code: picking row 4 writes 4, while row 10 writes "/" instead of
        ' 10.
        rowindex = Me.DataGridView1.CurrentCell.RowIndex
        If rowindex = 10 Then
            frmSynopptr.comboCloudBaseHeight.Text = "/"
        Else
            ' The Integer is converted implicitly to its string form, so row 3 sets the text to
            ' "3".
            frmSynopptr.comboCloudBaseHeight.Text = rowindex
        End If
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim rowindex As Integer
        ' Same mapping as Button1, but the form stays open so the user can keep choosing.
        rowindex = Me.DataGridView1.CurrentCell.RowIndex
        If rowindex = 10 Then
            frmSynopptr.comboCloudBaseHeight.Text = "/"
        Else
            frmSynopptr.comboCloudBaseHeight.Text = rowindex
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim rowindex As Integer
        rowindex = Me.DataGridView1.CurrentCell.RowIndex
        ' Selects by position rather than by text, so it relies on the combo's items being ordered
        ' like the grid rows.
        frmSynopptr.comboCloudBaseHeight.SelectedIndex = rowindex
        Me.Close()
    End Sub


    ''' <summary>
    ''' Sets only the title and button caption from the English resource set. Any exception is
    ''' swallowed, which leaves the designer text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQtwEng.textfrmKafeAbr
            Me.Button1.Text = My.Resources.RsrcfrmQtwEng.Button1


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Farsi counterpart of setToEnglish, reading the same two keys from the Farsi resource set.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQtwFarsi.textfrmKafeAbr
            Me.Button1.Text = My.Resources.RsrcfrmQtwFarsi.Button1
        Catch ex As Exception

        End Try
    End Sub
End Class
