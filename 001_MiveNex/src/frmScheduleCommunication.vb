' Edits the stored list of communication type names. On load the list box is filled from the
' database layer. The buttons add the combo box text, remove the selected entry, or save the list
' after a Yes/No confirmation. Errors from loading or saving appear in a critical message box.
Option Compare Text

Public Class frmScheduleCommunication

    Dim tblSchedule As New DataTable
    Public ArrayMediaCode(0) As Integer
    Public ArrayMediaName(0) As String

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Nothing stops empty or repeated text, so the same name can appear twice.
        List.Items.Add(cboComunication.Text)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Removes the selected row by its position, so the right copy goes when names repeat.
        If List.SelectedIndex >= 0 Then List.Items.RemoveAt(List.SelectedIndex)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim Myreply As Int64
            Myreply = MsgBox("آیا از ایجاد تغییرات مطمئن هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If Myreply = Windows.Forms.DialogResult.Yes Then
                ' The stored rows are cleared first, so the saved result is exactly the list box
                ' contents in order.
                mduMain.DatabaseLayer.DeleteFromtblSchedule()
                For I As Int32 = 0 To List.Items.Count - 1
                    ' A nonzero return counts as failure and throws, which skips the remaining
                    ' items and the success message.
                    If mduMain.DatabaseLayer.usp_tblTypesOfCommunication_Insert(List.Items(I).ToString) <> 0 Then Throw New DataException("usp_tblTypesOfCommunication_Insert")
                Next
                MsgBox("عملیات با موفقیت به پایان رسید")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
   
    Private Sub frmSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mduMain.DatabaseLayer.GetCommunicationType(ArrayMediaName, ArrayMediaCode)
            For I As Int32 = 0 To ArrayMediaName.Count - 1
                List.Items.Add(ArrayMediaName(I))
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
