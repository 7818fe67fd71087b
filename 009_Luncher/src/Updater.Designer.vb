<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Updater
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Updater))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.L1 = New System.Windows.Forms.Label()
        Me.DGRD = New System.Windows.Forms.DataGridView()
        Me.ProgramName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InstalledVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorLink = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblWait = New System.Windows.Forms.Label()
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(717, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Start update"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'L1
        '
        Me.L1.BackColor = System.Drawing.Color.Lime
        Me.L1.Location = New System.Drawing.Point(734, 159)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(29, 13)
        Me.L1.TabIndex = 54
        '
        'DGRD
        '
        Me.DGRD.AllowUserToAddRows = False
        Me.DGRD.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Highlight
        Me.DGRD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGRD.BackgroundColor = System.Drawing.SystemColors.Highlight
        Me.DGRD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProgramName, Me.InstalledVersion, Me.LastVersion, Me.UpdateStatus, Me.ErrorLink})
        Me.DGRD.Location = New System.Drawing.Point(7, 8)
        Me.DGRD.Name = "DGRD"
        Me.DGRD.ReadOnly = True
        Me.DGRD.Size = New System.Drawing.Size(704, 266)
        Me.DGRD.TabIndex = 55
        '
        'ProgramName
        '
        Me.ProgramName.HeaderText = "Program Name"
        Me.ProgramName.Name = "ProgramName"
        Me.ProgramName.ReadOnly = True
        Me.ProgramName.Width = 200
        '
        'InstalledVersion
        '
        Me.InstalledVersion.HeaderText = "Installed Version"
        Me.InstalledVersion.Name = "InstalledVersion"
        Me.InstalledVersion.ReadOnly = True
        Me.InstalledVersion.Width = 120
        '
        'LastVersion
        '
        Me.LastVersion.HeaderText = "Last Version"
        Me.LastVersion.Name = "LastVersion"
        Me.LastVersion.ReadOnly = True
        '
        'UpdateStatus
        '
        Me.UpdateStatus.HeaderText = "Update Status"
        Me.UpdateStatus.Name = "UpdateStatus"
        Me.UpdateStatus.ReadOnly = True
        Me.UpdateStatus.Width = 150
        '
        'ErrorLink
        '
        Me.ErrorLink.HeaderText = "Error Link"
        Me.ErrorLink.Name = "ErrorLink"
        Me.ErrorLink.ReadOnly = True
        Me.ErrorLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ErrorLink.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ErrorLink.Width = 90
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Refresh
        Me.PictureBox1.Location = New System.Drawing.Point(825, 155)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(63, 51)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 52
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Download_Icon
        Me.PictureBox2.Location = New System.Drawing.Point(717, 40)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox2.TabIndex = 53
        Me.PictureBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Navy
        Me.Button2.Location = New System.Drawing.Point(717, 243)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(200, 31)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "Browse Software Path"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Location = New System.Drawing.Point(323, 279)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(16, 13)
        Me.lblWait.TabIndex = 57
        Me.lblWait.Text = "..."
        '
        'Updater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(924, 299)
        Me.Controls.Add(Me.lblWait)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DGRD)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Updater"
        Me.Text = "AWS_Updater"
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents DGRD As System.Windows.Forms.DataGridView
    Friend WithEvents ProgramName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InstalledVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorLink As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblWait As System.Windows.Forms.Label

End Class
