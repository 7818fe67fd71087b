<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupsUsers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("All Groups")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupsUsers))
        Me.Group = New System.Windows.Forms.GroupBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.txtRight = New System.Windows.Forms.TextBox()
        Me.txtGroup = New System.Windows.Forms.TextBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblRight = New System.Windows.Forms.Label()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.trwUsers = New System.Windows.Forms.TreeView()
        Me.mnuMainUsersGroups = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSubNewNodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubEditNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubDeletNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.گروهجديدToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.حذفگروهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ويرايشگروهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.كاربرToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.كاربرجديدToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.حذفكاربرToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ويرايشكاربرToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.User = New System.Windows.Forms.GroupBox()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtAdd = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.lblAdd = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblUName = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Group.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.mnuMainUsersGroups.SuspendLayout()
        Me.User.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group
        '
        Me.Group.Controls.Add(Me.txtMessage)
        Me.Group.Controls.Add(Me.txtRight)
        Me.Group.Controls.Add(Me.txtGroup)
        Me.Group.Controls.Add(Me.lblMessage)
        Me.Group.Controls.Add(Me.lblRight)
        Me.Group.Controls.Add(Me.lblGroup)
        Me.Group.Location = New System.Drawing.Point(9, 27)
        Me.Group.Name = "Group"
        Me.Group.Size = New System.Drawing.Size(276, 302)
        Me.Group.TabIndex = 7
        Me.Group.TabStop = False
        Me.Group.Text = "Info."
        Me.Group.Visible = False
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMessage.Location = New System.Drawing.Point(115, 136)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.Size = New System.Drawing.Size(131, 65)
        Me.txtMessage.TabIndex = 13
        Me.txtMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRight
        '
        Me.txtRight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRight.Location = New System.Drawing.Point(114, 103)
        Me.txtRight.Name = "txtRight"
        Me.txtRight.ReadOnly = True
        Me.txtRight.Size = New System.Drawing.Size(131, 21)
        Me.txtRight.TabIndex = 12
        Me.txtRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGroup
        '
        Me.txtGroup.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGroup.Location = New System.Drawing.Point(115, 71)
        Me.txtGroup.Name = "txtGroup"
        Me.txtGroup.ReadOnly = True
        Me.txtGroup.Size = New System.Drawing.Size(131, 21)
        Me.txtGroup.TabIndex = 11
        Me.txtGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(14, 139)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(99, 13)
        Me.lblMessage.TabIndex = 10
        Me.lblMessage.Text = "Welcome message:"
        '
        'lblRight
        '
        Me.lblRight.AutoSize = True
        Me.lblRight.Location = New System.Drawing.Point(45, 106)
        Me.lblRight.Name = "lblRight"
        Me.lblRight.Size = New System.Drawing.Size(68, 13)
        Me.lblRight.TabIndex = 9
        Me.lblRight.Text = "Group Right:"
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Location = New System.Drawing.Point(39, 74)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(70, 13)
        Me.lblGroup.TabIndex = 8
        Me.lblGroup.Text = "Group Name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.trwUsers)
        Me.GroupBox1.Location = New System.Drawing.Point(292, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 304)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Group"
        '
        'trwUsers
        '
        Me.trwUsers.Location = New System.Drawing.Point(6, 15)
        Me.trwUsers.Name = "trwUsers"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "All Groups"
        Me.trwUsers.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.trwUsers.Size = New System.Drawing.Size(195, 283)
        Me.trwUsers.TabIndex = 2000
        '
        'mnuMainUsersGroups
        '
        Me.mnuMainUsersGroups.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubNewNodes, Me.mnuSubEditNode, Me.mnuSubDeletNode})
        Me.mnuMainUsersGroups.Name = "mnuMainUsersGroups"
        Me.mnuMainUsersGroups.Size = New System.Drawing.Size(134, 70)
        '
        'mnuSubNewNodes
        '
        Me.mnuSubNewNodes.Name = "mnuSubNewNodes"
        Me.mnuSubNewNodes.Size = New System.Drawing.Size(133, 22)
        Me.mnuSubNewNodes.Text = "New Node"
        '
        'mnuSubEditNode
        '
        Me.mnuSubEditNode.Name = "mnuSubEditNode"
        Me.mnuSubEditNode.Size = New System.Drawing.Size(133, 22)
        Me.mnuSubEditNode.Text = "Edit Node"
        '
        'mnuSubDeletNode
        '
        Me.mnuSubDeletNode.Name = "mnuSubDeletNode"
        Me.mnuSubDeletNode.Size = New System.Drawing.Size(133, 22)
        Me.mnuSubDeletNode.Text = "Delet Node"
        Me.mnuSubDeletNode.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.كاربرToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(507, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "گروه"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.گروهجديدToolStripMenuItem, Me.حذفگروهToolStripMenuItem, Me.ويرايشگروهToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(48, 20)
        Me.ToolStripMenuItem1.Text = "Group"
        '
        'گروهجديدToolStripMenuItem
        '
        Me.گروهجديدToolStripMenuItem.Image = CType(resources.GetObject("گروهجديدToolStripMenuItem.Image"), System.Drawing.Image)
        Me.گروهجديدToolStripMenuItem.Name = "گروهجديدToolStripMenuItem"
        Me.گروهجديدToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.گروهجديدToolStripMenuItem.Text = "New group"
        '
        'حذفگروهToolStripMenuItem
        '
        Me.حذفگروهToolStripMenuItem.Image = CType(resources.GetObject("حذفگروهToolStripMenuItem.Image"), System.Drawing.Image)
        Me.حذفگروهToolStripMenuItem.Name = "حذفگروهToolStripMenuItem"
        Me.حذفگروهToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.حذفگروهToolStripMenuItem.Text = "Delete group"
        '
        'ويرايشگروهToolStripMenuItem
        '
        Me.ويرايشگروهToolStripMenuItem.Image = CType(resources.GetObject("ويرايشگروهToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ويرايشگروهToolStripMenuItem.Name = "ويرايشگروهToolStripMenuItem"
        Me.ويرايشگروهToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ويرايشگروهToolStripMenuItem.Text = "Edit group"
        '
        'كاربرToolStripMenuItem
        '
        Me.كاربرToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.كاربرجديدToolStripMenuItem, Me.حذفكاربرToolStripMenuItem, Me.ويرايشكاربرToolStripMenuItem})
        Me.كاربرToolStripMenuItem.Name = "كاربرToolStripMenuItem"
        Me.كاربرToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.كاربرToolStripMenuItem.Text = "User"
        '
        'كاربرجديدToolStripMenuItem
        '
        Me.كاربرجديدToolStripMenuItem.Image = CType(resources.GetObject("كاربرجديدToolStripMenuItem.Image"), System.Drawing.Image)
        Me.كاربرجديدToolStripMenuItem.Name = "كاربرجديدToolStripMenuItem"
        Me.كاربرجديدToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.كاربرجديدToolStripMenuItem.Text = "New user"
        '
        'حذفكاربرToolStripMenuItem
        '
        Me.حذفكاربرToolStripMenuItem.Image = CType(resources.GetObject("حذفكاربرToolStripMenuItem.Image"), System.Drawing.Image)
        Me.حذفكاربرToolStripMenuItem.Name = "حذفكاربرToolStripMenuItem"
        Me.حذفكاربرToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.حذفكاربرToolStripMenuItem.Text = "Delete user"
        '
        'ويرايشكاربرToolStripMenuItem
        '
        Me.ويرايشكاربرToolStripMenuItem.Image = CType(resources.GetObject("ويرايشكاربرToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ويرايشكاربرToolStripMenuItem.Name = "ويرايشكاربرToolStripMenuItem"
        Me.ويرايشكاربرToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ويرايشكاربرToolStripMenuItem.Text = "Edit user"
        '
        'User
        '
        Me.User.Controls.Add(Me.txtTel)
        Me.User.Controls.Add(Me.txtPass)
        Me.User.Controls.Add(Me.txtMobile)
        Me.User.Controls.Add(Me.txtUser)
        Me.User.Controls.Add(Me.txtAdd)
        Me.User.Controls.Add(Me.lblPass)
        Me.User.Controls.Add(Me.lblAdd)
        Me.User.Controls.Add(Me.Label4)
        Me.User.Controls.Add(Me.Label3)
        Me.User.Controls.Add(Me.lblUName)
        Me.User.Location = New System.Drawing.Point(9, 27)
        Me.User.Name = "User"
        Me.User.Size = New System.Drawing.Size(276, 302)
        Me.User.TabIndex = 30
        Me.User.TabStop = False
        Me.User.Text = "Info."
        Me.User.Visible = False
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTel.Location = New System.Drawing.Point(89, 204)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.ReadOnly = True
        Me.txtTel.Size = New System.Drawing.Size(120, 21)
        Me.txtTel.TabIndex = 39
        Me.txtTel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPass
        '
        Me.txtPass.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPass.Location = New System.Drawing.Point(89, 108)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.ReadOnly = True
        Me.txtPass.Size = New System.Drawing.Size(120, 21)
        Me.txtPass.TabIndex = 42
        Me.txtPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMobile.Location = New System.Drawing.Point(89, 175)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.ReadOnly = True
        Me.txtMobile.Size = New System.Drawing.Size(120, 21)
        Me.txtMobile.TabIndex = 40
        Me.txtMobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtUser.Location = New System.Drawing.Point(89, 77)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(120, 21)
        Me.txtUser.TabIndex = 38
        Me.txtUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdd
        '
        Me.txtAdd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtAdd.Location = New System.Drawing.Point(89, 139)
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.ReadOnly = True
        Me.txtAdd.Size = New System.Drawing.Size(120, 21)
        Me.txtAdd.TabIndex = 41
        Me.txtAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(29, 112)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(57, 13)
        Me.lblPass.TabIndex = 32
        Me.lblPass.Text = "Password:"
        '
        'lblAdd
        '
        Me.lblAdd.AutoSize = True
        Me.lblAdd.Location = New System.Drawing.Point(50, 143)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(35, 13)
        Me.lblAdd.TabIndex = 30
        Me.lblAdd.Text = "Email:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Mobile:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Phone:"
        '
        'lblUName
        '
        Me.lblUName.AutoSize = True
        Me.lblUName.Location = New System.Drawing.Point(23, 80)
        Me.lblUName.Name = "lblUName"
        Me.lblUName.Size = New System.Drawing.Size(63, 13)
        Me.lblUName.TabIndex = 24
        Me.lblUName.Text = "User Name:"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(420, 335)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmGroupsUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(507, 361)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.User)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Group)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGroupsUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Groups & Users"
        Me.Group.ResumeLayout(False)
        Me.Group.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.mnuMainUsersGroups.ResumeLayout(False)
        Me.User.ResumeLayout(False)
        Me.User.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Group As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents trwUsers As System.Windows.Forms.TreeView
    Friend WithEvents mnuMainUsersGroups As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSubNewNodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubEditNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubDeletNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents كاربرToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents گروهجديدToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents حذفگروهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ويرايشگروهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents كاربرجديدToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents حذفكاربرToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ويرايشكاربرToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtRight As System.Windows.Forms.TextBox
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblRight As System.Windows.Forms.Label
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents User As System.Windows.Forms.GroupBox
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtAdd As System.Windows.Forms.TextBox
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblUName As System.Windows.Forms.Label
    Friend WithEvents TblRegionsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
