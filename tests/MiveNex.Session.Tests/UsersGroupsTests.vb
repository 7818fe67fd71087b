''' <summary>Settings ▸ Users (frmGroupsUsers): groups and users added, edited and deleted from the tree's menu.</summary>
<Collection("session")>
Public Class UsersGroupsTests
    ''' <summary>
    ''' The same shared "session" fixture as StationTests. Groups and users added here remain for
    ''' later tests unless they are deleted.
    ''' </summary>
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>
    ''' Right-clicks a node (the code sets the menu's captions) and picks a menu item. With
    ''' keepSelection the selection is left as it was, as a real right-click leaves it.
    ''' </summary>
    Private Shared Sub RightClick(ByVal frm As Form, ByVal node As TreeNode, ByVal item As String, Optional ByVal keepSelection As Boolean = False)
        ' The raised handler gets the node only through the event arguments. With keepSelection
        ' the tree's SelectedNode can differ from the node being acted on.
        Dim tree As TreeView = Ctl(Of TreeView)(frm, "trwUsers")
        If Not keepSelection Then tree.SelectedNode = node
        Raise(frm, "trwUsers_NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0))
        ' The strip is closed after the raised handler has set its captions, so no menu is left
        ' open when the item's handler runs.
        Ctl(Of ContextMenuStrip)(frm, "mnuMainUsersGroups").Close()
        Raise(frm, item)
    End Sub

    ''' <summary>
    ''' The walk starts at the root, the first top-level node, and goes down one level per name by
    ''' exact Text match. With no names the root is returned. An unmatched name makes First throw
    ''' InvalidOperationException, which fails the test at that step.
    ''' </summary>
    Private Shared Function Node(ByVal frm As Form, ByVal ParamArray names() As String) As TreeNode
        Dim n As TreeNode = Ctl(Of TreeView)(frm, "trwUsers").Nodes(0)
        For Each name As String In names
            n = n.Nodes.Cast(Of TreeNode).First(Function(x) x.Text = name)
        Next
        Return n
    End Function

    <Fact>
    Public Sub AddEditAndDeleteGroupAndUser()
        Dim errors As New List(Of Exception)
        Using boxes As New MsgBoxCatcher, driver As New DialogDriver
            ' One name is dequeued for each frmAddNewGroup that opens. The first, Forecasters, is
            ' added. The second, Administrator, already exists in the fixture's groups and draws
            ' the refusal message.
            Dim groupNames As New Queue(Of String)({"Forecasters", "Administrator"})
            driver.On("frmAddNewGroup", Sub(g)
                                            Ctl(Of TextBox)(g, "txtGroupName").Text = groupNames.Dequeue()
                                            ' Right index 1 is stored as GroupRights 1 (checked
                                            ' below). Index 0, chosen later in frmUpdateGroup, is
                                            ' stored as -1.
                                            Ctl(Of ComboBox)(g, "cmbGroupRight").SelectedIndex = 1
                                            Ctl(Of TextBox)(g, "txtMessage").Text = "welcome"
                                            Raise(g, "btnOk_Click")
                                        End Sub)
            Dim userNames As New Queue(Of String)({"sara", "reza"})
            driver.On("frmAddNewUser", Sub(u)
                                           ' No name, no OK: the code's own check.
                                           Ctl(Of TextBox)(u, "txtUsername").Text = "x"
                                           ' Typing and then clearing a name drives the form's
                                           ' text-change check. Setting an empty name on a box
                                           ' that is already empty might not.
                                           Ctl(Of TextBox)(u, "txtUsername").Text = ""
                                           Assert.False(Ctl(Of Button)(u, "btnOk").Enabled)
                                           Dim name As String = userNames.Dequeue()
                                           Ctl(Of TextBox)(u, "txtUsername").Text = name
                                           Ctl(Of TextBox)(u, "txtPassword").Text = "s1"
                                           Ctl(Of TextBox)(u, "txtEmail").Text = name & "@example.org"
                                           Ctl(Of TextBox)(u, "txtPort").Text = "8080"
                                           Raise(u, "btnOk_Click")
                                       End Sub)
            driver.On("frmUpdateUser", Sub(u)
                                           ' Pending messages run before the password box is read,
                                           ' so the value shown for sara ("s1") is in place.
                                           Pump()
                                           Assert.Equal("s1", Ctl(Of TextBox)(u, "txtPassword").Text)
                                           Ctl(Of TextBox)(u, "txtPassword").Text = "s2"
                                           Raise(u, "btnOk_Click")
                                       End Sub)
            driver.On("frmUpdateGroup", Sub(g)
                                            Pump()
                                            ' Index 1 must be what was stored for Forecasters when
                                            ' it was added.
                                            Assert.Equal(1, Ctl(Of ComboBox)(g, "cmbUpdateRigh").SelectedIndex)
                                            Ctl(Of ComboBox)(g, "cmbUpdateRigh").SelectedIndex = 0
                                            Raise(g, "btnOk_Click")
                                        End Sub)
            driver.On("frmGroupsUsers", Sub(frm)
                                            Try
                                                ' A right-click on the root offers a new group. A
                                                ' right-click on a group, as at the third call,
                                                ' offers a new user under it.
                                                RightClick(frm, Node(frm), "mnuSubNewNodes_Click")
                                                Assert.Equal(1, F.Db.Execute("SELECT GroupID FROM tblGroup WHERE GroupName = 'Forecasters' AND GroupRights = 1").Rows.Count)
                                                ' The same name again: the code's own refusal.
                                                RightClick(frm, Node(frm), "mnuSubNewNodes_Click")
                                                Pump(500)
                                                Assert.Contains("This Group has been Existed already", boxes.Texts)
                                                RightClick(frm, Node(frm, "Forecasters"), "mnuSubNewNodes_Click")
                                                Assert.Equal("s1", F.Db.Execute("SELECT u.UserPassword FROM tblUser u JOIN tblGroup g ON g.GroupID = u.FK_GroupID WHERE u.UserName = 'sara' AND g.GroupName = 'Forecasters'").Rows(0)(0))
                                                RightClick(frm, Node(frm, "Forecasters"), "mnuSubNewNodes_Click")
                                                ' The users file carries each user's e-mail. The
                                                ' password, as a space-delimited token, must not
                                                ' appear in it, before or after the edit.
                                                Dim users As String = File.ReadAllText(Path.Combine(F.Dir, "ConfigUsers_40754.txt"))
                                                Assert.Contains("sara@example.org", users)
                                                Assert.Contains("reza@example.org", users)
                                                Assert.DoesNotContain(" s1 ", users)
                                                RightClick(frm, Node(frm, "Forecasters", "sara"), "mnuSubEditNode_Click")
                                                Assert.Equal("s2", F.Db.Execute("SELECT UserPassword FROM tblUser WHERE UserName = 'sara'").Rows(0)(0))
                                                Assert.DoesNotContain(" s2 ", File.ReadAllText(Path.Combine(F.Dir, "ConfigUsers_40754.txt")))
                                                ' The root right-clicked after a user offers New Group again and no Delete.
                                                Raise(frm, "trwUsers_NodeMouseClick", New TreeNodeMouseClickEventArgs(Node(frm), MouseButtons.Right, 1, 0, 0))
                                                Ctl(Of ContextMenuStrip)(frm, "mnuMainUsersGroups").Close()
                                                ' Available, not Visible, is checked. Visible reads
                                                ' false while the strip is closed.
                                                Assert.True(Ctl(Of ToolStripMenuItem)(frm, "mnuSubNewNodes").Available)
                                                Assert.False(Ctl(Of ToolStripMenuItem)(frm, "mnuSubDeletNode").Available)
                                                RightClick(frm, Node(frm, "Forecasters"), "mnuSubEditNode_Click")
                                                ' Choosing right index 0 in frmUpdateGroup stores
                                                ' -1.
                                                Assert.Equal(-1, CInt(F.Db.Execute("SELECT GroupRights FROM tblGroup WHERE GroupName = 'Forecasters'").Rows(0)(0)))
                                                ' The user is deleted before its group, so the group
                                                ' node has no children when it is deleted.
                                                RightClick(frm, Node(frm, "Forecasters", "sara"), "mnuSubDeletNode_Click")
                                                Assert.Equal(0, F.Db.Execute("SELECT UserID FROM tblUser WHERE UserName = 'sara'").Rows.Count)
                                                RightClick(frm, Node(frm, "Forecasters"), "mnuSubDeletNode_Click")
                                                Assert.Equal(0, F.Db.Execute("SELECT GroupID FROM tblGroup WHERE GroupName = 'Forecasters'").Rows.Count)
                                            Catch ex As Exception
                                                errors.Add(ex)
                                            End Try
                                            ' Closing the form ends the dialog, so the menu call
                                            ' below returns.
                                            frm.Close()
                                        End Sub)
            Raise(DefaultForm("frmMain"), "mnuSubUsers_Click")
            ' Seen records each dialog in the order it opened. frmAddNewGroup appears twice
            ' because the refused name still opened the form. The deletions open no form.
            Assert.Equal(New String() {"frmGroupsUsers", "frmAddNewGroup", "frmAddNewGroup", "frmAddNewUser", "frmAddNewUser", "frmUpdateUser", "frmUpdateGroup"}, driver.Seen.ToArray())
        End Using
        If errors.Count > 0 Then Throw errors(0)
    End Sub

    <Fact>
    Public Sub RightClickedGroupIsEditedAndDeletedWhileAnotherNodeIsSelected()
        ' Visitors starts with rights 1, the same as the fixture's Observers, so a change to the
        ' wrong group would show in the checks below.
        F.Db.Execute("INSERT INTO tblGroup (GroupName, GroupRights, GroupWelcomeMessage) VALUES ('Visitors', 1, 'visitors')")
        Dim errors As New List(Of Exception)
        Using boxes As New MsgBoxCatcher, driver As New DialogDriver
            driver.On("frmUpdateGroup", Sub(g)
                                            Pump()
                                            Ctl(Of ComboBox)(g, "cmbUpdateRigh").SelectedIndex = 0
                                            Raise(g, "btnOk_Click")
                                        End Sub)
            driver.On("frmGroupsUsers", Sub(frm)
                                            Try
                                                Dim tree As TreeView = Ctl(Of TreeView)(frm, "trwUsers")
                                                ' The selection is put on a different group so that
                                                ' the edit must act on the right-clicked node, not
                                                ' on SelectedNode.
                                                tree.SelectedNode = Node(frm, "Observers")
                                                RightClick(frm, Node(frm, "Visitors"), "mnuSubEditNode_Click", keepSelection:=True)
                                                Assert.Equal(-1, CInt(F.Db.Execute("SELECT GroupRights FROM tblGroup WHERE GroupName = 'Visitors'").Rows(0)(0)))
                                                ' Observers, the selected node, keeps its rights of
                                                ' 1.
                                                Assert.Equal(1, CInt(F.Db.Execute("SELECT GroupRights FROM tblGroup WHERE GroupName = 'Observers'").Rows(0)(0)))
                                                ' This time a user under Administrator is selected,
                                                ' so deleting the selected node's group instead
                                                ' would remove Administrator.
                                                tree.SelectedNode = Node(frm, "Administrator", "admin")
                                                RightClick(frm, Node(frm, "Visitors"), "mnuSubDeletNode_Click", keepSelection:=True)
                                                Assert.Equal(0, F.Db.Execute("SELECT GroupID FROM tblGroup WHERE GroupName = 'Visitors'").Rows.Count)
                                                Assert.Equal(1, F.Db.Execute("SELECT GroupID FROM tblGroup WHERE GroupName = 'Administrator'").Rows.Count)
                                            Catch ex As Exception
                                                errors.Add(ex)
                                            End Try
                                            frm.Close()
                                        End Sub)
            Raise(DefaultForm("frmMain"), "mnuSubUsers_Click")
            ' Only the edit opened a dialog. The deletion opened none.
            Assert.Equal(New String() {"frmGroupsUsers", "frmUpdateGroup"}, driver.Seen.ToArray())
        End Using
        If errors.Count > 0 Then Throw errors(0)
    End Sub
End Class
