' Shows a six-row picker of numbered codes with localized labels and passes the picked code back
' to the text box txtIx on mdlConfig.frmSynopptr. On load, the form first sets its captions from
' the registry language value, then fills the grid so that each row pairs a code with its message
' text. A single content click copies the code and leaves the form open, while Button1 or a double
' click copies it and closes the form. Option Compare Text makes the language check
' case-insensitive, so "english" also selects the English captions.
Option Compare Text

Public Class frmIX

    Private Sub frmIR_IX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any value other than English selects the Farsi captions, and an exception here is
            ' swallowed, so the designer captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call Me.setToEnglish()
            Else
                Call Me.setToFarsi()
            End If
        Catch ex As Exception

        End Try

        ' Clearing first means Rows(0) to Rows(5) below are the rows added next, not leftover
        ' designer rows.
        DataGridView1.Rows.Clear()
        ' Row i holds code i+1, and messages _0314 to _0319 follow the same order. The handlers
        ' send the code cell of the picked row.
        DataGridView1.Rows.Add(6)
        DataGridView1.Rows(0).Cells("code").Value = "1"
        DataGridView1.Rows(1).Cells("code").Value = "2"
        DataGridView1.Rows(2).Cells("code").Value = "3"
        DataGridView1.Rows(3).Cells("code").Value = "4"
        DataGridView1.Rows(4).Cells("code").Value = "5"
        DataGridView1.Rows(5).Cells("code").Value = "6"

        ' The raw registry value is passed as the language for each message and is read again on
        ' every call, so all six labels follow whatever the lookup returns at that moment.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0314", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0315", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0316", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0317", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0318", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0319", GetRegKey("Software\Lordabex\AWS\Config", "language"))
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim indx As Integer = DataGridView1.CurrentCell.RowIndex
        mdlConfig.frmSynopptr.txtIx.Text = CStr(DataGridView1.Rows(indx).Cells("code").Value)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The code shown in the selected row's code cell is sent, so the row's position
        ' does not matter after sorting or reordering the rows.
        Dim indx As Integer = DataGridView1.CurrentCell.RowIndex
        mdlConfig.frmSynopptr.txtIx.Text = CStr(DataGridView1.Rows(indx).Cells("code").Value)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the code without closing the form, so the user can still confirm with Button1 or a
    ''' double click. The row comes from the grid's current cell, so clicking the third row gives
    ''' RowIndex 2 and sends "3".
    ''' </summary>
    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim indx As Integer = DataGridView1.CurrentCell.RowIndex
        mdlConfig.frmSynopptr.txtIx.Text = CStr(DataGridView1.Rows(indx).Cells("code").Value)
    End Sub

    ''' <summary>
    ''' Does the same copy as Button1 and then closes, so a double click both picks and confirms.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim indx As Integer = DataGridView1.CurrentCell.RowIndex
        mdlConfig.frmSynopptr.txtIx.Text = CStr(DataGridView1.Rows(indx).Cells("code").Value)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets the caption and button text from the English resource class, and the empty Catch keeps
    ''' the designer text if a resource lookup fails.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmIxEng.Text
            Me.Button1.Text = My.Resources.RsrcfrmIxEng.Button1

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Farsi counterpart of setToEnglish, with the same fallback to the designer text.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmIxFarsi.Text
            Me.Button1.Text = My.Resources.RsrcfrmIxFarsi.Button1

        Catch ex As Exception

        End Try
    End Sub
End Class
