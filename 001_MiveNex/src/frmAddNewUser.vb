' Collects a new user's details and hands them to mduMain.InsertUsers under the current group,
' closing the form whether or not the insert works.
Option Compare Text

''' <summary>
''' New user of the group chosen in frmGroupsUsers (mduMain.lngUserGroupID); OK stores it through
''' mduMain.InsertUsers.
''' </summary>
Public Class frmAddNewUser

    Private Sub frmAddNewUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter presses OK and Esc presses Cancel.
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            mduMain.InsertUsers(txtEmail.Text, txtPassword.Text, txtUsername.Text, txtPhone.Text, txtMobile.Text, txtIP.Text, txtPort.Text, mduMain.lngUserGroupID)
        Catch ex As Exception
            WriteLog("frmAddNewUser: " & ex.Message)
        End Try
        ' A failed insert only reaches the log; the user sees no message.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        ' Only the user name is checked here, not the password or the other boxes.
        btnOk.Enabled = (txtUsername.Text <> "")
    End Sub
End Class
