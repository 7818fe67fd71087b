' Shows user groups and their users in a tree view and lets the operator add, edit and delete
' both. filltrwUsers reads one flat table from DatabaseLayer and builds one child node per group
' under the first root node, with that group's users beneath it. It also records each group's ID
' in GroupID at the same position as the group node's Index. The selection, context-menu and
' toolbar handlers map a node back to its ID through that index, set shared values such as
' lngGroupID, lngUserGroupID, strUsernames and strGroupName, and then open a dialog or call a
' delete. After that they rebuild the tree. InsertGroups, UpdateGroups and UpdateUsers write to
' the database and finish with the same rebuild; UpdateUsers also rewrites a fixed-width text file
' of users.
Option Compare Text
Imports System.IO
Imports System.Data
Imports System.Data.Sql
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Public Class frmGroupsUsers

    ''' <summary>
    ''' Holds the group name last read from the tree or the data table; each builder and handler
    ''' overwrites it before use.
    ''' </summary>
    Private strGroupName As String
    ''' <summary>
    ''' Me.i is read in filltrwUsers and Button1_Click to pick a data row; inside those methods a
    ''' local i with the same name hides this field everywhere else.
    ''' </summary>
    Private i, j, k As Integer
    ''' <summary>
    ''' Parallel to the group nodes: GroupID(n) is the ID of the group node whose Index is n. ReDim
    ''' Preserve in the builders sets its upper bound to the last group index, so after a rebuild
    ''' with N groups it holds exactly N entries; with zero groups it keeps its previous size.
    ''' </summary>
    Private GroupID(0) As Long

#Region " Group Option "

    '-------------------------------------------------------------
    ' Name       :filltrwUsers()
    ' Goal       :create tree view
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub filltrwUsers()
        ' Blocks the calling UI thread for one second before every rebuild, so each add, edit and
        ' delete path that refreshes the tree pays this delay.
        Threading.Thread.Sleep(1000)
        Try
            ' Only the children of the first root node are removed, and the root itself stays. An
            ' exception here, such as when the tree has no root, is ignored and the build goes on.
            trwUsers.Nodes(0).Nodes.Clear()
        Catch ex As Exception

        End Try

        Try
            Dim GroupnameTmp As String = ""
            Dim i As Integer = 0
            Dim dtrwUser As New DataTable

            ' The loop starts a new group node whenever GroupName differs from the previous row's,
            ' so rows of one group must come back adjacent; otherwise the same group would get two
            ' nodes and two GroupID entries.
            DatabaseLayer.GetUserAndGroup(dtrwUser)
            For Index As Integer = 0 To dtrwUser.Rows.Count - 1
                ' Example: rows (A,id 5,user u1), (A,id 5,user u2), (B,id 9,UserID null) give node
                ' A with key "0" holding u1 and u2, node B with key "1" and no users, and GroupID
                ' = {5, 9}.
                If dtrwUser.Rows(Index).Item("GroupName") <> GroupnameTmp Then
                    strGroupName = dtrwUser.Rows(Index).Item("GroupName")
                    trwUsers.Nodes(0).Nodes.Add(i.ToString, strGroupName)
                    GroupnameTmp = dtrwUser.Rows(Index).Item("GroupName")
                    ' Preserve keeps the IDs already stored while the array grows by one, which
                    ' keeps GroupID positions aligned with node indexes.
                    ReDim Preserve GroupID(i)
                    GroupID(i) = dtrwUser.Rows(Index).Item("GroupID")
                    i = i + 1
                End If
                ' A DBNull UserID marks a group with no users, which gets its node but no child.
                ' Users are added under Nodes(i - 1), the group node created most recently, and
                ' are keyed by their UserID text.
                If Not IsDBNull(dtrwUser.Rows(Index).Item("UserID")) Then
                    trwUsers.Nodes(0).Nodes(i - 1).Nodes.Add(dtrwUser.Rows(Index).Item("UserID").ToString, dtrwUser.Rows(Index).Item("UserName"))
                End If
            Next
            ' When the data holds no groups, Nodes(0) throws here and the catch below reports it,
            ' leaving the tree empty.
            strGroupName = trwUsers.Nodes(0).Nodes(0).Text.ToString
            ' Me.i names the class-level field, not the local counter declared in this method, so
            ' the row used here depends on that field's value.
            lngGroupID = dtrwUser.Rows(Me.i).Item("GroupID")
            ' Fills the group panel with the chosen group's details after every rebuild.
            GetInfoByGroup(lngGroupID)
        Catch ex As Exception
            ' Any failure in the build is shown with the method name as a prefix, and the tree
            ' keeps whatever nodes were added before the failure.
            MsgBox("filltrwUsers: " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Form"

    Private Sub frmGroupsUsers_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub


    '-------------------------------------------------------------
    ' Name       :trwUsers_AfterSelect
    ' Goal       :use for Show information selected nodes
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub trwUsers_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwUsers.AfterSelect
        ' Depth decides the action: the root node shows nothing, a node with a parent but no
        ' grandparent is a group, and anything deeper is a user.
        If e.Node.Parent Is Nothing Then
        ElseIf e.Node.Parent.Parent Is Nothing Then
            strGroupName = trwUsers.SelectedNode.Text.ToString
            ' The group node's Index selects its ID from the parallel GroupID array.
            lngGroupID = GroupID(trwUsers.SelectedNode.Index)
            GetInfoByGroup(lngGroupID)

        Else
            strGroupName = trwUsers.SelectedNode.Parent.Text.ToString
            ' For a user node the group ID comes from the parent's index. GetInfoByUsers then
            ' looks the user up by that ID together with the selected node's text.
            lngUserGroupID = GroupID(trwUsers.SelectedNode.Parent.Index)
            GetInfoByUsers(lngUserGroupID)

        End If
    End Sub

    '-------------------------------------------------------------
    ' Name       :trwUsers_NodeMouseClick
    ' Goal       :use for Click right button
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub trwUsers_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwUsers.NodeMouseClick
        ' Only right-clicks open the menu; ordinary selection is handled by AfterSelect.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu's actions work on the selected node, so the clicked node is selected first.
            trwUsers.SelectedNode = e.Node
            ' The Text values set here are what the Click handlers compare against, so "New
            ' Group", "New User", "Edit Group", "Edit User", "Delete Group" and "Delete User" must
            ' match those comparisons. The root node offers only New Group.
            If e.Node.Parent Is Nothing Then
                mnuSubNewNodes.Text = "New Group"
                mnuSubNewNodes.Visible = True
                mnuSubEditNode.Visible = False
                mnuSubDeletNode.Visible = False
            ElseIf e.Node.Parent.Parent Is Nothing Then
                mnuSubNewNodes.Text = "New User"
                mnuSubNewNodes.Visible = True
                mnuSubEditNode.Text = "Edit Group"
                mnuSubEditNode.Visible = True
                mnuSubDeletNode.Text = "Delete Group"
                mnuSubDeletNode.Visible = True
            Else
                ' A user node offers edit and delete only, because users have no children to
                ' create.
                mnuSubNewNodes.Visible = False
                mnuSubEditNode.Visible = True
                mnuSubEditNode.Text = "Edit User"
                mnuSubDeletNode.Text = "Delete User"
                mnuSubDeletNode.Visible = True
            End If


            ' MousePosition is in screen coordinates, which is what this Show overload expects.
            mnuMainUsersGroups.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    '-------------------------------------------------------------
    ' Name       :mnuSubEditNode_Click
    ' Goal       : for Edit  information  in Group  or Users by right click
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub mnuSubEditNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubEditNode.Click
        ' The outer Try silently swallows any failure not caught by the inner one, such as when
        ' nothing is selected.
        Try
            If mnuSubEditNode.Text = "Edit Group" Then
                ' The node's text is checked against "All Groups" before its index is used as a
                ' group position.
                If trwUsers.SelectedNode.Text.ToString = "All Groups" Then
                    MsgBox("Please Select The group in advance")
                    Exit Sub
                End If
                strGroupName = trwUsers.SelectedNode.Text.ToString
                ' lngGroupID is set before the dialog opens. ShowDialog is modal, so filltrwUsers
                ' runs only after the dialog closes.
                lngGroupID = GroupID(trwUsers.SelectedNode.Index)
                Dim frmUpdateGroup As New frmUpdateGroup()
                frmUpdateGroup.ShowDialog()
                filltrwUsers()
            ElseIf mnuSubEditNode.Text = "Edit User" Then
                ' Any failure in this block, such as a missing parent or an index outside GroupID,
                ' is reported as no user being selected.
                Try
                    strGroupName = trwUsers.SelectedNode.Parent.Text.ToString
                    lngUserGroupID = GroupID(trwUsers.SelectedNode.Parent.Index)
                    ' strUsernames carries the selected user's name along with the group ID set
                    ' just above.
                    strUsernames = trwUsers.SelectedNode.Text.ToString

                    Dim frmUpdateuser As New frmUpdateUser()

                    frmUpdateuser.ShowDialog()
                    filltrwUsers()
                Catch ex As Exception
                    MsgBox("Please Select The User in advance")
                    Exit Sub
                End Try

            End If
        Catch ex As Exception
        End Try
    End Sub

    '-------------------------------------------------------------
    ' Name       :mnuSubNewNodes_Click
    ' Goal       : for New User or New Group
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub mnuSubNewNodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubNewNodes.Click

        ' Branches on the text that NodeMouseClick gave the menu item for the clicked node's
        ' depth.
        If mnuSubNewNodes.Text = "New Group" Then
            Dim frmAddGroup As New frmAddNewGroup
            frmAddGroup.ShowDialog()
            filltrwUsers()

        ElseIf mnuSubNewNodes.Text = "New User" Then
            ' New User is offered only on group nodes, so the selected node here is the group that
            ' will receive the user.
            strGroupName = trwUsers.SelectedNode.Text.ToString
            If strGroupName = "All Groups" Then
                MsgBox("Please Select The group in advance")
                Exit Sub
            End If
            Try
                ' The group's index gives the ID for the new user. On failure lngUserGroupID is
                ' reset to 0 and the tree is not rebuilt.
                lngUserGroupID = GroupID(trwUsers.SelectedNode.Index)
                Dim frmAddNewUser As New frmAddNewUser
                frmAddNewUser.ShowDialog()
                filltrwUsers()
            Catch ex As Exception
                lngUserGroupID = 0
                Exit Sub
            End Try
        End If
    End Sub

    '-------------------------------------------------------------
    ' Name       :Update Users
    ' Goal       : for Update Users from Form-UpdateuserAccount-Nothing to Table
    ' Created    :11/15/2010
    ' Modified   : 
    '-------------------------------------------------------------
    Public Function UpdateUsers(ByVal strEmail As String, ByVal NewUsername As String, ByVal strPassword As String, _
                ByVal strUserName As String, _
                ByVal strPhone As String, ByVal strMobile As String, ByVal strIP As String, ByVal strPort As String, ByVal lngUserId As Long) As Boolean
        Dim fsWmo As FileStream
        Dim swWmo As StreamWriter
        Try
            ' A one-row table carries the new values to UpdateIntotblUser, and UserID identifies
            ' the row to change. Columns.Add with only a name creates String columns, so lngUserId
            ' is stored as its text.
            Dim dtUpdateUser As New DataTable
            dtUpdateUser.Columns.Add("UserName")
            dtUpdateUser.Columns.Add("UserPassword")
            dtUpdateUser.Columns.Add("UserEmail")
            dtUpdateUser.Columns.Add("UserMobile")
            dtUpdateUser.Columns.Add("UserTel")
            dtUpdateUser.Columns.Add("UserIP")
            dtUpdateUser.Columns.Add("Userport")
            dtUpdateUser.Columns.Add("UserID")
            dtUpdateUser.Rows.Add()
            dtUpdateUser.Rows(0).Item("UserName") = NewUsername
            dtUpdateUser.Rows(0).Item("UserPassword") = strPassword
            dtUpdateUser.Rows(0).Item("UserEmail") = strEmail
            dtUpdateUser.Rows(0).Item("UserMobile") = strMobile
            dtUpdateUser.Rows(0).Item("UserTel") = strPhone
            dtUpdateUser.Rows(0).Item("UserIP") = strIP
            dtUpdateUser.Rows(0).Item("Userport") = strPort
            dtUpdateUser.Rows(0).Item("UserID") = lngUserId

            'Insert Into database 
            DatabaseLayer.UpdateIntotblUser(dtUpdateUser)
            ' Insert into File
            fsWmo = New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigUsers_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            ' The FileStream opened just above uses FileMode.Create, so the file is overwritten on
            ' every call. Its path is the registry LoggingPath value joined directly to
            ' "ConfigUsers_", stWmocode and ".txt" with no separator added, so LoggingPath must
            ' already end with one.
            swWmo = New IO.StreamWriter(fsWmo)
            Try
                ' Header row: each column name is padded with Space(30 - length) to a 30-character
                ' field. Space throws on a negative count, so any name or value longer than 30
                ' characters makes the write fail.
                swWmo.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) _
                                & "UserID" & Space(30 - "UserID".Length) _
                                & "UserName" & Space(30 - "UserName".Length) _
                                & "UserPassword" & Space(30 - "UserPassword".Length) _
                                & "UserEmail" & Space(30 - "UserEmail".Length) _
                                & "UserMobile" & Space(30 - "UserMobile".Length) _
                                & "UserTel" & Space(30 - "UserTel".Length) _
                                & "UserIP" & Space(30 - "UserIP".Length) _
                                & "UserPort" & Space(30 - "UserPort".Length) _
                                & "UserOnline" & Space(30 - "UserOnline".Length) _
                                & "UserWelcomeMessage" & Space(30 - "UserWelcomeMessage".Length) _
                                & "IsAdmin" & Space(30 - "IsAdmin".Length))

                ' The same table is passed to usp_tbluser_Select and then read for UserOnline,
                ' UserWelcomeMessage and IsAdmin, which the table built above lacks, so the loop
                ' relies on that call supplying those columns.
                Try
                    DatabaseLayer.usp_tbluser_Select(dtUpdateUser)

                    ' The password column is left blank: passwords are not written to this file.
                    For intLoop As Integer = 0 To dtUpdateUser.Rows.Count - 1
                        ' Each field is padded to 30 characters, so a UserID of 7 is written as
                        ' "7" followed by 29 spaces. The password field is 30 blanks. A failure
                        ' inside this loop is swallowed by the empty catch below, and the rest of
                        ' the file is skipped.
                        swWmo.WriteLine(stWmocode & Space(30 - stWmocode.ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserID") & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserID").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserName").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserName").ToString.Length) _
                                        & Space(30) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserEmail").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserEmail").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserMobile").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserMobile").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserTel").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserTel").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserIP").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserIP").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserPort").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserPort").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserOnline").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserOnline").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("UserWelcomeMessage").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("UserWelcomeMessage").ToString.Length) _
                                        & dtUpdateUser.Rows(intLoop).Item("IsAdmin").ToString & Space(30 - dtUpdateUser.Rows(intLoop).Item("IsAdmin").ToString.Length))

                    Next

                    ' Closing the StreamWriter also closes the FileStream beneath it.
                    swWmo.Flush()
                    swWmo.Close()
                    fsWmo.Dispose()


                Catch ex As Exception

                End Try

            Catch ex As Exception


            End Try

        Catch ex As Exception
            ' This message appears only when building the table, updating the database or opening
            ' the file fails; errors while writing rows are ignored by the inner catches.
            MsgBox("Can not Update this User", MsgBoxStyle.Exclamation, "IRIMOAWS+")
        End Try
        ' The tree is rebuilt whether or not the update succeeded. No return value is assigned, so
        ' the function returns False in every case.
        filltrwUsers()
    End Function

    '-------------------------------------------------------------
    ' Name        :releaseObject
    ' Goal        : use for release from memory for queries
    ' Created By  :11/15/2010
    ' Modified    : 
    '-------------------------------------------------------------
    Private Sub releaseObject(ByVal obj As Object)
        ' ReleaseComObject decrements the runtime-callable-wrapper count; for a non-COM object it
        ' throws, and the catch ignores that. Setting the ByVal parameter to Nothing changes only
        ' this local copy.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' A full garbage collection is forced on every call, even after a failure.
            GC.Collect()
        End Try
    End Sub

    '-------------------------------------------------------------
    ' Name        :InsertGroups
    ' Goal        :Insert a new Group if it does not exist yet
    ' Created By  :11/15/2010
    ' Modified    :
    '-------------------------------------------------------------

    Public Function InsertGroups(ByVal strGroupName As String, ByVal smtGroupRight As Long, ByVal strGroupMessage As String) As Boolean
        Try
            ' The existence check is by name, so a duplicate name stops the insert before any
            ' table is built.
            If DatabaseLayer.ISGroupExist(strGroupName) = False Then

                Dim dtTblGroups As New DataTable
                dtTblGroups.Columns.Add("GroupName")
                dtTblGroups.Columns.Add("GroupRights")
                dtTblGroups.Columns.Add("GroupWelcomeMessage")
                dtTblGroups.Rows.Add()
                dtTblGroups.Rows(0).Item("GroupName") = strGroupName
                ' The column is an untyped String column, so the numeric rights value is stored as
                ' its text.
                dtTblGroups.Rows(0).Item("GroupRights") = smtGroupRight
                dtTblGroups.Rows(0).Item("GroupWelcomeMessage") = strGroupMessage

                'Insert a new Group into DataBase
                DatabaseLayer.usp_tblGroupInsert(dtTblGroups)

            Else
                ' A duplicate name only shows a message; the tree is still rebuilt below and the
                ' function returns False.
                MsgBox("This Group has been Existed already", MsgBoxStyle.Exclamation, "IRIMOAWS+")
            End If
        Catch ex As Exception
        End Try
        filltrwUsers()
    End Function

    '-------------------------------------------------------------
    ' Name       :UpdateGroups
    ' Goal       : Update Information Groups
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------

    Public Function UpdateGroups(ByVal strGroupName As String, ByVal smlGroupRight As Integer, ByVal strGroupMessage As String, ByVal lngGroupID As Long) As Boolean
        Try
            ' The one-row table overwrites the name, rights and welcome message of the group that
            ' GroupID identifies.
            Dim dtTblGroups As New DataTable
            dtTblGroups.Columns.Add("GroupName")
            dtTblGroups.Columns.Add("GroupRights")
            dtTblGroups.Columns.Add("GroupWelcomeMessage")
            dtTblGroups.Columns.Add("GroupID")
            dtTblGroups.Rows.Add()
            dtTblGroups.Rows(0).Item("GroupName") = strGroupName
            dtTblGroups.Rows(0).Item("GroupRights") = smlGroupRight
            dtTblGroups.Rows(0).Item("GroupWelcomeMessage") = strGroupMessage
            dtTblGroups.Rows(0).Item("GroupID") = lngGroupID
            'Update in DataBase
            DatabaseLayer.UpdatetblGroup(dtTblGroups)
        Catch ex As Exception
            ' On failure the message is shown and the tree is still refreshed below; the function
            ' returns False either way.
            MsgBox("The Error has been occured", MsgBoxStyle.Exclamation, "IRIMOAWS+")
        End Try
        filltrwUsers()
    End Function

    '-------------------------------------------------------------
    ' Name       :Get Info By Group
    ' Goal       : get information       
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Public Function GetInfoByGroup(ByVal lngGroupID As Long) As String

        ' GetInfoGroupByGroupID runs outside the Try, so an exception from it reaches the caller.
        Dim dtGroups As New DataTable
        DatabaseLayer.GetInfoGroupByGroupID(lngGroupID, dtGroups)

        Dim strInfo As String = ""
        Dim strGroupRight As String
        Dim strGroupWelcomeM As String

        Try
            If dtGroups.Rows.Count > 0 Then
                ' DBNull rights or messages become empty strings before display, so the panel
                ' never receives DBNull.
                If IsDBNull(dtGroups.Rows(0).Item("GroupRights")) Then
                    strGroupRight = ""
                Else
                    strGroupRight = dtGroups.Rows(0).Item("GroupRights")
                End If
                If IsDBNull(dtGroups.Rows(0).Item("GroupWelComeMessage")) Then
                    strGroupWelcomeM = ""
                Else
                    strGroupWelcomeM = dtGroups.Rows(0).Item("GroupWelComeMessage")
                End If
                ' InfoGroupStringGenerat fills the group panel and returns an empty string, so
                ' this function returns "" on every path.
                strInfo = InfoGroupStringGenerat(dtGroups.Rows(0).Item("GroupName"), strGroupRight, strGroupWelcomeM)
                GetInfoByGroup = strInfo
            Else
                ' No matching row leaves the panel unchanged and returns "".
                MsgBox("Can not Find This Group ", MsgBoxStyle.Exclamation, "IRIMOAWS+")
            End If

        Catch ex As Exception
            MsgBox("The Error has been occured", MsgBoxStyle.Exclamation, "IRIMOAWS+")
        End Try
        GetInfoByGroup = strInfo
    End Function


    '-------------------------------------------------------------
    ' Name       :Information String for tree view
    ' Goal       : create typically string
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Public Function InfoGroupStringGenerat(ByVal strGroupName As String, ByVal strgroupRight As String, ByVal strMessageWelcome As String) As String
        Dim strInfo As String = ""

        ' The Group and User panels are switched so that only the group details are visible.
        Group.Visible = True
        User.Visible = False

        Me.txtGroup.Text = strGroupName
        Me.txtRight.Text = strgroupRight
        ' An empty message is replaced with placeholder text so the box is never blank.
        If strMessageWelcome <> "" Then
            Me.txtMessage.Text = strMessageWelcome
        Else
            Me.txtMessage.Text = " there is n't any message."
        End If

        Return strInfo
    End Function

 
    '-------------------------------------------------------------
    ' Name       :Information String for tree view
    ' Goal       : create typically string
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Public Function InfoUsersStringGenerat(ByVal strUserName As String, ByVal strUserPass As String, ByVal strEmail As String, ByVal strMobile As String, ByVal strphone As String, _
                                            ByVal StrIP As String, ByVal strPort As String, ByVal strOnline As String) As String
        Dim strInfo As String = ""
        ' Shows the user panel and hides the group panel, the reverse of InfoGroupStringGenerat.
        Group.Visible = False
        User.Visible = True

        Me.txtUser.Text = strUserName
        Me.txtPass.Text = strUserPass
        ' Each empty contact field shows "is not Filled" in place of a blank box.
        If strEmail <> "" Then
            Me.txtAdd.Text = strEmail
        Else
            Me.txtAdd.Text = "is not Filled"
        End If
        If strMobile <> "" Then
            Me.txtMobile.Text = strMobile
        Else
            Me.txtMobile.Text = "is not Filled"
        End If
        If strphone <> "" Then
            Me.txtTel.Text = strphone
        Else
            Me.txtTel.Text = "is not Filled"
        End If

        Return strInfo
    End Function

    '-------------------------------------------------------------
    ' Name      :Get Info By Users
    ' Goal      : return Info  of Users
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Public Function GetInfoByUsers(ByVal lngUserGroupID As Long) As String
        Dim sqlcmd As New SqlCommand
        Dim sqlcon As New SqlConnection
        Dim strInfo As String = ""
        Dim strinforUser As String = ""
        Dim strPassword As String = ""
        Dim strEmail As String = ""
        Dim strMobile As String = ""
        Dim strPhone As String = ""
        Dim stralarm As String = ""
        Dim strIP As String = ""
        Dim strPort As String = ""
        Try
            Dim dtUsers As New DataTable
            ' The local strUsernames hides the shared value of the same name. The lookup uses the
            ' selected node's text together with the group ID, so equal user names in different
            ' groups resolve to the right user.
            Dim strUsernames As String = trwUsers.SelectedNode.Text.ToString
            DatabaseLayer.GetInfoUserByGroupIDAndUsername(lngUserGroupID, strUsernames, dtUsers)
            If dtUsers.Rows.Count > 0 Then

                ' Each DBNull column becomes an empty string, so the display method receives only
                ' strings.
                If IsDBNull(dtUsers.Rows(0).Item("UserName")) Then
                    strinforUser = ""
                Else
                    strinforUser = dtUsers.Rows(0).Item("UserName")
                End If
                If IsDBNull(dtUsers.Rows(0).Item("UserPassword")) Then
                    strPassword = ""
                Else
                    strPassword = dtUsers.Rows(0).Item("UserPassword")
                End If
                If IsDBNull(dtUsers.Rows(0).Item("UserEmail")) Then
                    strEmail = ""
                Else
                    strEmail = dtUsers.Rows(0).Item("UserEmail")
                End If
                If IsDBNull(dtUsers.Rows(0).Item("UserMobile")) Then
                    strMobile = ""
                Else
                    strMobile = dtUsers.Rows(0).Item("UserMobile")
                End If
                If IsDBNull(dtUsers.Rows(0).Item("UserTel")) Then
                    strPhone = ""
                Else
                    strPhone = dtUsers.Rows(0).Item("UserTel")
                End If
                If IsDBNull(dtUsers.Rows(0).Item("UserIP")) Then
                    strIP = ""
                Else
                    strIP = dtUsers.Rows(0).Item("UserIP")
                End If
                If IsDBNull(dtUsers.Rows(0).Item("UserPort")) Then
                    strPort = ""
                Else
                    strPort = dtUsers.Rows(0).Item("UserPort")
                End If
                ' stralarm is never changed from "", so the online argument is always empty.
                strInfo = InfoUsersStringGenerat(strinforUser, strPassword, strEmail, strMobile, _
                                            strPhone, strIP, strPort, stralarm)

                Return strInfo
            Else
                ' No matching row shows a message, and the function ends without assigning a
                ' result, so it returns Nothing.
                MsgBox("Can not Find this User", MsgBoxStyle.Exclamation, "Molnitor+")
            End If
        Catch ex As Exception
            GetInfoByUsers = ""
            MsgBox("The Error has been occured", MsgBoxStyle.Exclamation, "IRIMOAWS+")
        End Try
    End Function

#End Region

#Region "Function"
    '-------------------------------------------------------------
    ' Name       :GetInfoRight
    ' Goal       :Return Information Group right
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Public Function GetInfoRight(ByVal smlGroupRight As Integer) As String
        ' Maps a rights code to a label: -1 gives "Adminstrator", 1 gives "Restricted User", and
        ' any other value, such as 0, gives "".
        Dim GetRight As String = ""
        If smlGroupRight = -1 Then
            GetRight = "Adminstrator"
        End If
        If smlGroupRight = 1 Then
            GetRight = "Restricted User"
        End If
        Return GetRight
    End Function

#End Region

#Region "Button-functions"

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached to an event with AddHandler.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    '-------------------------------------------------------------
    ' Name       :btnOk
    ' Goal       :Button ok
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Closes the form without saving anything; changes are written by the dialogs and
        ' functions as they happen.
        Me.Close()
    End Sub

    '-------------------------------------------------------------
    ' Name       :Button1_Click
    ' Goal       :Button filltrwUsers()
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Repeats the build in filltrwUsers without the one-second delay and without a Try around
        ' the build, so an empty result or a bad row throws to the caller. It has no Handles
        ' clause.
        Dim strGroupnameTmp As String = ""
        Dim i As Integer = 0
        Dim dtrwUser As New DataTable

        Try
            trwUsers.Nodes(0).Nodes.Clear()
        Catch ex As Exception

        End Try

        DatabaseLayer.GetUserAndGroup(dtrwUser)
        For index As Integer = 0 To dtrwUser.Rows.Count - 1
            ' The same adjacency rule applies: a group's rows must be consecutive or the group
            ' gets more than one node.
            If dtrwUser.Rows(index).Item("GroupName") <> strGroupnameTmp Then
                strGroupName = dtrwUser.Rows(index).Item("GroupName")
                trwUsers.Nodes(0).Nodes.Add(i.ToString, strGroupName)
                strGroupnameTmp = dtrwUser.Rows(index).Item("GroupName")
                ReDim Preserve GroupID(i)
                GroupID(i) = dtrwUser.Rows(index).Item("GroupID")
                i = i + 1
            End If
            If Not IsDBNull(dtrwUser.Rows(index).Item("UserID")) Then
                trwUsers.Nodes(0).Nodes(i - 1).Nodes.Add(dtrwUser.Rows(index).Item("UserID").ToString, dtrwUser.Rows(index).Item("UserName"))
            End If
        Next
        strGroupName = trwUsers.Nodes(0).Nodes(0).Text.ToString()
        ' As in filltrwUsers, Me.i is the class-level field, not the local counter above.
        lngGroupID = dtrwUser.Rows(Me.i).Item("GroupID")
        GetInfoByGroup(lngGroupID)
    End Sub

    '-------------------------------------------------------------
    ' Name       :frmGroupsUsers_Load
    ' Goal       :for load form
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------
    Private Sub frmGroupsUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tree and the first group's details are loaded when the form opens.
        Call filltrwUsers()

    End Sub

    Private Sub mnuMainUsersGroups_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuMainUsersGroups.Opening

    End Sub

    '-------------------------------------------------------------
    ' Name       :mnuSubDeletNode_Click
    ' Goal       :for Delete node by menu right
    ' Created    :11/15/2010
    ' Modified   :
    '-------------------------------------------------------------   
    Private Sub mnuSubDeletNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubDeletNode.Click
        Try
            ' Branches on the text that NodeMouseClick gave the menu item. Deletion happens at
            ' once, with no confirmation prompt.
            If mnuSubDeletNode.Text = "Delete Group" Then
                If trwUsers.SelectedNode.Text.ToString = "All Groups" Then
                    MsgBox("Please SelectThe group in advance")
                    Exit Sub
                End If
                strGroupName = trwUsers.SelectedNode.Text.ToString
                ' The group node's index selects the ID, and the group is deleted by ID rather
                ' than by name.
                lngGroupID = GroupID(trwUsers.SelectedNode.Index)
                DatabaseLayer.DeleteFromtblGroup(lngGroupID)
            ElseIf mnuSubDeletNode.Text = "Delete User" Then
                ' For a user, the parent group's text is checked, and the parent's index then
                ' gives the group ID.
                If trwUsers.SelectedNode.Parent.Text.ToString = "All Groups" Then
                    MsgBox("Please Select The group in advance")
                    Exit Sub
                End If

                strGroupName = trwUsers.SelectedNode.Parent.Text
                lngUserGroupID = GroupID(trwUsers.SelectedNode.Parent.Index)
                strUsernames = trwUsers.SelectedNode.Text.ToString
                ' The user is deleted by name within the group ID, so a user with the same name in
                ' another group is not touched.
                DatabaseLayer.DeleteFromtblUser(strUsernames, lngUserGroupID)
            End If
            ' The tree is rebuilt after either kind of delete so that node indexes and GroupID
            ' line up again.
            filltrwUsers()
        Catch ex As Exception
            ' Any failure, such as a null parent or an index outside GroupID, is reported as no
            ' user being selected.
            MsgBox("Please Select The User in advance")
        End Try
    End Sub

    Private Sub حذفكاربرToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles حذفكاربرToolStripMenuItem.Click
        Try
            ' Reading Parent.Text throws for the root node, which has no parent; the catch turns
            ' that into a prompt.
            strGroupName = trwUsers.SelectedNode.Parent.Text.ToString
        Catch ex As Exception
            MsgBox("Please  select user in advance")
            Exit Sub
        End Try


        ' A node whose parent is titled "All Groups" is rejected; only deeper nodes reach the
        ' delete.
        If strGroupName = "All Groups" Then
            MsgBox("Please  select user in advance")
            Exit Sub
        Else
            lngUserGroupID = GroupID(trwUsers.SelectedNode.Parent.Index)
        End If
        strUsernames = trwUsers.SelectedNode.Text.ToString
        ' The user is deleted by name within the parent group's ID, then the tree is rebuilt.
        DatabaseLayer.DeleteFromtblUser(strUsernames, lngUserGroupID)
        filltrwUsers()

    End Sub

    Private Sub حذفگروهToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles حذفگروهToolStripMenuItem.Click

        strGroupName = trwUsers.SelectedNode.Text.ToString
        If strGroupName = "All Groups" Then
            MsgBox("Please  select Group in advance")
        ElseIf trwUsers.SelectedNode.Parent.Parent Is Nothing Then

            Try
                lngGroupID = GroupID(trwUsers.SelectedNode.Index)
                DatabaseLayer.DeleteFromtblGroup(lngGroupID)
            Catch ex As Exception
                MsgBox("Please  select Group in advance")
                Exit Sub
            End Try

        Else
            MsgBox("Please  select Group in advance")
        End If
        ' The tree is rebuilt in all three branches, including the rejected ones.
        filltrwUsers()

    End Sub

    Private Sub گروهجديدToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles گروهجديدToolStripMenuItem.Click
        Dim frmAddGroup As New frmAddNewGroup()
        ' Show is not modal, so this method returns at once and the tree is not refreshed here
        ' after the group is added.
        frmAddGroup.Show()
    End Sub

    Private Sub كاربرجديدToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles كاربرجديدToolStripMenuItem.Click
        strGroupName = trwUsers.SelectedNode.Text.ToString
        If strGroupName = "All Groups" Then
            MsgBox("Please  select Group in advance")
            Exit Sub

        End If
        ' Only a group node passes this test; its index gives lngUserGroupID before the dialog
        ' opens.
        If trwUsers.SelectedNode.Parent.Parent Is Nothing Then
            Try
                lngUserGroupID = GroupID(trwUsers.SelectedNode.Index)
                Dim frmAddGroup As New frmAddNewUser()
                ' Opened without waiting, so nothing here refreshes the tree when the dialog
                ' closes.
                frmAddGroup.Show()
            Catch ex As Exception
                MsgBox("Please  select Group in advance")
                ' On failure the shared group ID is reset to 0 so that a stale ID is not left
                ' behind.
                lngUserGroupID = 0
                Exit Sub
            End Try
        Else
            MsgBox("Please  select Group in advance")
            Exit Sub
        End If

    End Sub

    Private Sub ويرايشگروهToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ويرايشگروهToolStripMenuItem.Click
        strGroupName = trwUsers.SelectedNode.Text.ToString
        If strGroupName = "All Groups" Then
            MsgBox("Please  select Group in advance")
            Exit Sub

        End If
        ' The same group-node test as in the other handlers; lngGroupID is set before
        ' frmUpdateGroup opens.
        If trwUsers.SelectedNode.Parent.Parent Is Nothing Then
            Try
                lngGroupID = GroupID(trwUsers.SelectedNode.Index)
                Dim frmAddGroup As New frmUpdateGroup()
                ' Opened without waiting, so this handler does not rebuild the tree afterward.
                frmAddGroup.Show()
            Catch ex As Exception
                MsgBox("Please  select Group in advance")
                Exit Sub
            End Try
        Else
            MsgBox("Please  select Group in advance")
            Exit Sub
        End If
    End Sub

    Private Sub ويرايشكاربرToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ويرايشكاربرToolStripMenuItem.Click
        Try
            ' Parent.Text throws for the root node, and the catch turns that into a prompt.
            strGroupName = trwUsers.SelectedNode.Parent.Text.ToString
        Catch ex As Exception
            MsgBox("Please  select User in advance")
            Exit Sub
        End Try

        If strGroupName = "All Groups" Then
            MsgBox("Please  select Group in advance")
            Exit Sub
        ElseIf trwUsers.SelectedNode.Parent Is Nothing Then
            MsgBox("Please  select Group in advance")
            Exit Sub
        Else
            strGroupName = trwUsers.SelectedNode.Parent.Text.ToString
            strUsernames = trwUsers.SelectedNode.Text.ToString
            ' The group ID comes from the parent node's index, and the user name from the selected
            ' node, before frmUpdateUser opens.
            lngUserGroupID = GroupID(trwUsers.SelectedNode.Parent.Index)
            strUsernames = trwUsers.SelectedNode.Text.ToString
            Dim frmUpdateUser As New frmUpdateUser()
            ' Shown without waiting, so any refresh after the edit is outside this handler.
            frmUpdateUser.Show()
        End If
    End Sub


    Private Sub حذفكاربرToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles حذفكاربرToolStripMenuItem.DropDownOpened

    End Sub
#End Region


End Class
