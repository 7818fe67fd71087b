' Shows a ten-row pick list whose first column holds the codes 0 to 9 beside a type and a
' description for each, in English or Farsi as chosen by the stored language setting. Choosing a
' row by button, content click or double click writes the row's code into two other forms' text
' boxes and then closes the list. The row index is the code, so no lookup is needed when returning
' the choice. Option Compare Text makes the "English" check ignore case.
Option Compare Text

Public Class frmtasht

    Private Sub frmtasht_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A failure while reading the setting or applying captions is swallowed, so the grid still
        ' fills and the designer captions stay in place.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If

        Catch ex As Exception

        End Try


        DataGridView1.Rows.Clear()
        ' Nine rows are added to the emptied grid, yet indexes 0 through 9 are written below, so
        ' the tenth row must be the grid's trailing new-row placeholder.
        DataGridView1.Rows.Add(9)


        ' Each code equals its row index, which lets the click handlers return RowIndex directly
        ' as the chosen code.
        DataGridView1.Rows.Item(0).Cells("ramz").Value = "0"
        DataGridView1.Rows.Item(1).Cells("ramz").Value = "1"
        DataGridView1.Rows.Item(2).Cells("ramz").Value = "2"
        DataGridView1.Rows.Item(3).Cells("ramz").Value = "3"
        DataGridView1.Rows.Item(4).Cells("ramz").Value = "4"
        DataGridView1.Rows.Item(5).Cells("ramz").Value = "5"
        DataGridView1.Rows.Item(6).Cells("ramz").Value = "6"
        DataGridView1.Rows.Item(7).Cells("ramz").Value = "7"
        DataGridView1.Rows.Item(8).Cells("ramz").Value = "8"
        DataGridView1.Rows.Item(9).Cells("ramz").Value = "9"


        ' Rows 0 to 4 share message _0396 and rows 5 to 9 share _0397, so the type column splits
        ' the codes into two groups of five. The language is read again from the registry for
        ' every cell.
        DataGridView1.Rows.Item(0).Cells("type").Value = GetMsgByCode_Lang("_0396", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(1).Cells("type").Value = GetMsgByCode_Lang("_0396", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(2).Cells("type").Value = GetMsgByCode_Lang("_0396", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(3).Cells("type").Value = GetMsgByCode_Lang("_0396", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(4).Cells("type").Value = GetMsgByCode_Lang("_0396", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(5).Cells("type").Value = GetMsgByCode_Lang("_0397", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(6).Cells("type").Value = GetMsgByCode_Lang("_0397", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(7).Cells("type").Value = GetMsgByCode_Lang("_0397", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(8).Cells("type").Value = GetMsgByCode_Lang("_0397", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(9).Cells("type").Value = GetMsgByCode_Lang("_0397", GetRegKey("Software\Lordabex\AWS\Config", "language"))


        ' Each row gets its own description, with message codes running in step with the row: row
        ' n uses _0398 plus n, for example row 3 uses _0401.
        DataGridView1.Rows.Item(0).Cells("mahsool").Value = GetMsgByCode_Lang("_0398", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(1).Cells("mahsool").Value = GetMsgByCode_Lang("_0399", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(2).Cells("mahsool").Value = GetMsgByCode_Lang("_0400", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(3).Cells("mahsool").Value = GetMsgByCode_Lang("_0401", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(4).Cells("mahsool").Value = GetMsgByCode_Lang("_0402", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(5).Cells("mahsool").Value = GetMsgByCode_Lang("_0403", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(6).Cells("mahsool").Value = GetMsgByCode_Lang("_0404", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(7).Cells("mahsool").Value = GetMsgByCode_Lang("_0405", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(8).Cells("mahsool").Value = GetMsgByCode_Lang("_0406", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows.Item(9).Cells("mahsool").Value = GetMsgByCode_Lang("_0407", GetRegKey("Software\Lordabex\AWS\Config", "language"))

    End Sub

    ''' <summary>
    ''' Returns the selected code, which is the current row index; for example, a selected row 6
    ''' writes "6".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tmp As Integer

        ' Each target form is updated in its own Try, so a failure on one still lets the other be
        ' set. If there is no current cell, both are skipped and the form still closes.
        Try
            tmp = DataGridView1.CurrentCell.RowIndex
            ' The Integer is converted to text on assignment.
            frmWMOCode.txtTasht.Text = tmp
            frmWMOCode.txtTasht.Text = tmp
        Catch ex As Exception

        End Try

        Try
            tmp = DataGridView1.CurrentCell.RowIndex
            frmSynopptr.txtEvpInst.Text = tmp
            frmSynopptr.txtEvpInst.Text = tmp
        Catch ex As Exception

        End Try

        Me.Close()

    End Sub

    ''' <summary>
    ''' A single click on cell content returns the row's code and closes the list at once, just as
    ''' the button does.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim tmp As Integer

        Try
            tmp = DataGridView1.CurrentCell.RowIndex
            frmWMOCode.txtTasht.Text = tmp
            frmWMOCode.txtTasht.Text = tmp
        Catch ex As Exception

        End Try

        Try
            tmp = DataGridView1.CurrentCell.RowIndex
            frmSynopptr.txtEvpInst.Text = tmp
            frmSynopptr.txtEvpInst.Text = tmp
        Catch ex As Exception

        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' A double click does the same as the button and the content click, so all three paths leave
    ''' the two target boxes with the same code.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim tmp As Integer

        Try
            tmp = DataGridView1.CurrentCell.RowIndex
            frmWMOCode.txtTasht.Text = tmp
            frmWMOCode.txtTasht.Text = tmp
        Catch ex As Exception

        End Try


        Try
            tmp = DataGridView1.CurrentCell.RowIndex
            frmSynopptr.txtEvpInst.Text = tmp
            frmSynopptr.txtEvpInst.Text = tmp
        Catch ex As Exception

        End Try

        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets the form caption, the button caption and the three column headers from the English
    ''' resources. A failure partway leaves later captions unchanged.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmtashtEng.text
            Me.Button1.Text = My.Resources.RsrcfrmtashtEng.Button1
            Me.DataGridView1.Columns("ramz").HeaderText = My.Resources.RsrcfrmtashtEng.ramz
            Me.DataGridView1.Columns("type").HeaderText = My.Resources.RsrcfrmtashtEng.type
            Me.DataGridView1.Columns("mahsool").HeaderText = My.Resources.RsrcfrmtashtEng.mahsool
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors setToEnglish with the Farsi resources and is used for any language value other than
    ''' "English".
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmtashtFarsi.text
            Me.Button1.Text = My.Resources.RsrcfrmtashtFarsi.Button1
            Me.DataGridView1.Columns("ramz").HeaderText = My.Resources.RsrcfrmtashtFarsi.ramz
            Me.DataGridView1.Columns("type").HeaderText = My.Resources.RsrcfrmtashtFarsi.type
            Me.DataGridView1.Columns("mahsool").HeaderText = My.Resources.RsrcfrmtashtFarsi.mahsool
        Catch ex As Exception

        End Try
    End Sub

End Class
