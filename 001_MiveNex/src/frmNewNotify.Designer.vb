<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewNotify
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmbAlarmType = New System.Windows.Forms.ComboBox()
        Me.cmbAlarmVia = New System.Windows.Forms.ComboBox()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.numTry = New System.Windows.Forms.NumericUpDown()
        Me.numExpire = New System.Windows.Forms.NumericUpDown()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmbAlarmType, cmbAlarmVia, cmbUser, numTry, numExpire, chkActive
        '
        Me.cmbAlarmType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlarmType.Location = New System.Drawing.Point(12, 270)
        Me.cmbAlarmType.Name = "cmbAlarmType"
        Me.cmbAlarmType.Size = New System.Drawing.Size(150, 21)
        Me.cmbAlarmVia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlarmVia.Location = New System.Drawing.Point(168, 270)
        Me.cmbAlarmVia.Name = "cmbAlarmVia"
        Me.cmbAlarmVia.Size = New System.Drawing.Size(140, 21)
        Me.cmbUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser.Location = New System.Drawing.Point(314, 270)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(158, 21)
        Me.numTry.Location = New System.Drawing.Point(12, 300)
        Me.numTry.Name = "numTry"
        Me.numTry.Size = New System.Drawing.Size(60, 20)
        Me.numTry.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numExpire.Location = New System.Drawing.Point(78, 300)
        Me.numExpire.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.numExpire.Name = "numExpire"
        Me.numExpire.Size = New System.Drawing.Size(60, 20)
        Me.numExpire.Value = New Decimal(New Integer() {60, 0, 0, 0})
        Me.chkActive.Checked = True
        Me.chkActive.Location = New System.Drawing.Point(150, 300)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(80, 20)
        Me.chkActive.Text = "فعال"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(235, 300)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.Text = "حذف"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
                Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(460, 250)
        Me.DataGridView1.TabIndex = 0
        '
        'btnOk
        '
                Me.btnOk.Location = New System.Drawing.Point(316, 330)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "افزودن"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(397, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "بستن"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmNewNotify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 365)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmbAlarmType)
        Me.Controls.Add(Me.cmbAlarmVia)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.numTry)
        Me.Controls.Add(Me.numExpire)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.btnDelete)
        Me.Name = "frmNewNotify"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "هشدار صوتی"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbAlarmType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAlarmVia As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents numTry As System.Windows.Forms.NumericUpDown
    Friend WithEvents numExpire As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button

End Class
