' Edits one user group: on load it reads the group whose ID is in mduMain.lngGroupID through
' DatabaseLayer.GetGroupInfo and fills the name, rights combo and message. Stored rights of -1 or
' 1 map to combo index 0 or 1. Ok reads the fields back and passes them with the same ID to
' UpdateGroups on a frmGroupsUsers instance, then closes.
Option Compare Text

Public Class frmUpdateGroup
    Dim frmGroupPTR As New frmGroupsUsers
    Dim strGroupName As String
    Dim strGroupMessage As String
    Dim smlGroupRight As Integer
    ''' <summary>
    ''' Set once on load and sent back unchanged as the key of the update.
    ''' </summary>
    Dim lngGroupIDPTR As Integer

    Private Sub frmUpdateGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cmbUpdateRigh.SelectedIndex = 0
            Me.AcceptButton = btnOk
            Me.CancelButton = btnCancel
            lngGroupIDPTR = mduMain.lngGroupID
            Dim objDt As New DataTable
            mduMain.DatabaseLayer.GetGroupInfo(objDt, lngGroupIDPTR)
            Try
                ' Setting the text raises TextChanged, which enables Ok; if no row comes back or a
                ' column cannot be read, the error is reported below and the form closes.
                txtGroupName.Text = CStr(objDt.Rows(0)("GroupName"))
                smlGroupRight = CInt(objDt.Rows(0)("GroupRights"))
                cmbUpdateRigh.SelectedIndex = GetIndexRight(smlGroupRight)
                ' The message column is read by position 2, not by name.
                txtMessage.Text = objDt.Rows(0)(2).ToString
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Close()
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        strGroupName = txtGroupName.Text.ToString
        ' Index 0 yields -1 and index 1 yields 1; the Double result is narrowed to Integer on
        ' assignment.
        smlGroupRight = GetRighByIndex()
        strGroupMessage = txtMessage.Text.ToString
        frmGroupPTR.UpdateGroups(strGroupName, smlGroupRight, strGroupMessage, lngGroupIDPTR)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any rights value other than -1 or 1 reaches End Function with no Return, so the Integer
    ''' default 0 selects the first combo entry; e.g. 1 gives index 1, 5 gives index 0.
    ''' </summary>
    Public Function GetIndexRight(ByVal smlGroupRight) As Integer
        Try
            If smlGroupRight = -1 Then
                Return 0
            ElseIf smlGroupRight = 1 Then
                Return 1
            End If
        Catch ex As Exception

        End Try
    End Function

    Function GetRighByIndex() As Double
        If cmbUpdateRigh.SelectedIndex = 0 Then
            smlGroupRight = -1
        End If
        If cmbUpdateRigh.SelectedIndex = 1 Then
            smlGroupRight = 1
        End If
        Return smlGroupRight
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtGroupName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroupName.TextChanged
        If txtGroupName.Text <> "" Then
            btnOk.Enabled = True
        Else
            btnOk.Enabled = False
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
