' Fills the text boxes from the first row returned for the selected group and user name, and keeps
' that row's UserID. On OK, the edited fields, the name the record was loaded by and the kept ID
' go to UpdateUsers, and the form closes.
Option Compare Text

''' <summary>
''' Edits the user chosen in frmGroupsUsers (mduMain.strUsernames in group mduMain.lngUserGroupID);
''' OK stores it through frmGroupsUsers.UpdateUsers.
''' </summary>
Public Class frmUpdateUser
    Dim frmGroupPTR As New frmGroupsUsers
    ''' <summary>
    ''' Holds the loaded row's UserID. It stays 0 if the load fails.
    ''' </summary>
    Dim lngUserIDPTR As Long

    Private Sub frmUpdateUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
        Try
            Dim objDt As New DataTable
            mduMain.DatabaseLayer.GetInfoUserByGroupIDAndUsername(mduMain.lngUserGroupID, mduMain.strUsernames, objDt)
            ' Rows(0) throws when no row matches. The catch logs this and leaves the boxes empty.
            With objDt.Rows(0)
                lngUserIDPTR = CLng(.Item("UserID"))
                txtUsername.Text = .Item("UserName").ToString
                txtPassword.Text = .Item("UserPassword").ToString
                txtEmail.Text = .Item("UserEmail").ToString
                txtPhone.Text = .Item("UserTel").ToString
                txtMobile.Text = .Item("UserMobile").ToString
                txtIP.Text = .Item("UserIP").ToString
                txtPort.Text = .Item("UserPort").ToString
            End With
        Catch ex As Exception
            WriteLog("frmUpdateUser: " & ex.Message)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' UpdateUsers is called on a new frmGroupsUsers instance, not on one that is already open.
        frmGroupPTR.UpdateUsers(txtEmail.Text, txtUsername.Text, txtPassword.Text, mduMain.strUsernames, txtPhone.Text, txtMobile.Text, txtIP.Text, txtPort.Text, lngUserIDPTR)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        ' OK stays disabled while the user name is empty.
        btnOk.Enabled = (txtUsername.Text <> "")
    End Sub
End Class
