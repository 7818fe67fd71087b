' Collects a group name, a right picked from a combo box and a message, and passes them to
' InsertGroups on a frmGroupsUsers instance before closing.
Option Compare Text
Option Strict Off
Imports System.Windows.Forms

Public Class frmAddNewGroup
    ''' <summary>
    ''' Created with New along with this form, so InsertGroups runs on this instance.
    ''' </summary>
    Dim frmGroupPTR As New frmGroupsUsers
    Dim strGroupName As String
    Dim strGroupMessage As String
    Dim smtGroupRight As Long


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        strGroupName = txtGroupName.Text
        smtGroupRight = GetRighByIndex()
        strGroupMessage = txtMessage.Text
        frmGroupPTR.InsertGroups(strGroupName, smtGroupRight, strGroupMessage)
        Me.Close()

    End Sub
    ''' <summary>
    ''' Index 0 gives -1 and index 1 gives 1; any other index returns smtGroupRight unchanged.
    ''' </summary>
    Function GetRighByIndex() As Double
        If cmbGroupRight.SelectedIndex = 0 Then

            smtGroupRight = -1
        End If

        If cmbGroupRight.SelectedIndex = 1 Then
            smtGroupRight = 1
        End If

        Return smtGroupRight
    End Function


    Private Sub frmAddNewGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel

        ' Index 0 makes -1 the default right.
        cmbGroupRight.SelectedIndex = 0

    End Sub

    Private Sub txtGroupName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroupName.TextChanged
        ' OK stays disabled while the name is empty.
        If txtGroupName.Text <> "" Then
            btnOk.Enabled = True
        Else
            btnOk.Enabled = False
        End If
    End Sub

End Class
