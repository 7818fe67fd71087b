''' <summary>Log in (frmLogIn), rights per group on the main windows, log out.</summary>
<Collection("session")>
Public Class LoginTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>Picks the user, types the password and presses Login; returns the login form.</summary>
    Private Shared Function LogIn(ByVal user As String, ByVal password As String) As frmLogIn
        ' A new instance on each call rather than the default form, so every login starts from a
        ' fresh window.
        Dim frm As New frmLogIn
        frm.Show()
        Pump()
        Dim users As ComboBox = Ctl(Of ComboBox)(frm, "cmboUsername")
        ' IndexOf gives -1 for a name that is not listed, which leaves no user selected.
        users.SelectedIndex = users.Items.IndexOf(user)
        Ctl(Of TextBox)(frm, "txtPassword").Text = password
        Raise(frm, "btnLogin_Click")
        Return frm
    End Function

    Private Shared Function Item(ByVal form As String, ByVal name As String) As ToolStripItem
        Return Ctl(Of ToolStripItem)(DefaultForm(form), name)
    End Function

    <Fact>
    Public Sub AdministratorGetsTheAdminItemsAndRestrictedUserDoesNot()
        LogIn("admin", "a1")
        Assert.Equal("admin", GetConfig("Username"))
        Assert.True(Item("frmMain", "mnuSubUsers").Enabled)
        Assert.True(Item("frmMainSonati", "tsmnuSensors").Enabled)
        ' The Login item is disabled while a user is logged in and enabled again after logout.
        Assert.False(Item("frmMain", "mnuSubLogin").Enabled)
        Assert.Equal("admin", Item("frmMain", "tssUsername").Text)

        ' Log out (automatic and traditional windows) takes the rights back.
        Raise(DefaultForm("frmMain"), "tsLogOut_Click")
        Raise(DefaultForm("frmMainSonati"), "mnuSubLogOut_Click")
        Assert.False(Item("frmMain", "mnuSubUsers").Enabled)
        Assert.False(Item("frmMainSonati", "tsmnuSensors").Enabled)
        Assert.True(Item("frmMain", "mnuSubLogin").Enabled)
        ' Logout clears the stored user name to an empty string.
        Assert.Equal("", GetConfig("Username"))

        LogIn("observer", "o1")
        Assert.Equal("observer", GetConfig("Username"))
        Assert.True(Item("frmMain", "mnusubsyn").Enabled)
        Assert.False(Item("frmMain", "mnuSubUsers").Enabled)
        ' An observer may use the SYNOP menu but has neither user management nor service settings.
        Assert.False(Item("frmMain", "tsmnuServiceSettings").Enabled)
        Raise(DefaultForm("frmMain"), "tsLogOut_Click")
        Raise(DefaultForm("frmMainSonati"), "mnuSubLogOut_Click")
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsTheCodesMessageAndKeepsTheFormOpen()
        Dim frm As frmLogIn = LogIn("admin", "wrong")
        ' A failed login leaves the form open and undisposed, with message _0001 in lblError.
        Assert.False(frm.IsDisposed)
        Assert.Equal(Msg("_0001"), Ctl(Of Label)(frm, "lblError").Text)
        ' The failure path opens only the service settings (to mend the connection).
        Assert.False(Item("frmMainSonati", "mnuSubUsers").Enabled)
        Assert.True(Item("frmMainSonati", "tsmnuServiceSettings").Enabled)
        ' Closed here because the failed login left it open.
        frm.Close()
    End Sub
End Class
