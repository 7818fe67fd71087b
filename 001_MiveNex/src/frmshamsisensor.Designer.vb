<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmshamsisensor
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
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmshamsisensor))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.List = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnExporttoexcel = New System.Windows.Forms.Button()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.cboSensors = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.ShamsiCalendarPicker2 = New ShamsiCalendar.ShamsiCalendarPicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ShamsiCalendarPicker1 = New ShamsiCalendar.ShamsiCalendarPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.txtavged = New System.Windows.Forms.TextBox()
        Me.txtmintep = New System.Windows.Forms.TextBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.List)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnExporttoexcel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnReport)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboSensors)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ShamsiCalendarPicker2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ShamsiCalendarPicker1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(790, 509)
        Me.SplitContainer1.SplitterDistance = 249
        Me.SplitContainer1.TabIndex = 2000
        '
        'List
        '
        Me.List.BackColor = System.Drawing.Color.LavenderBlush
        Me.List.FormattingEnabled = True
        Me.List.Location = New System.Drawing.Point(9, 271)
        Me.List.Name = "List"
        Me.List.Size = New System.Drawing.Size(126, 160)
        Me.List.TabIndex = 127
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(11, 237)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(126, 21)
        Me.Button3.TabIndex = 128
        Me.Button3.Text = " - حذف از لیست"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 199)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 21)
        Me.Button1.TabIndex = 126
        Me.Button1.Text = "+ افزودن به لیست"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnExporttoexcel
        '
        Me.btnExporttoexcel.Enabled = False
        Me.btnExporttoexcel.Location = New System.Drawing.Point(11, 461)
        Me.btnExporttoexcel.Name = "btnExporttoexcel"
        Me.btnExporttoexcel.Size = New System.Drawing.Size(105, 23)
        Me.btnExporttoexcel.TabIndex = 125
        Me.btnExporttoexcel.Text = "صدور به اکسل"
        Me.btnExporttoexcel.UseVisualStyleBackColor = True
        '
        'btnReport
        '
        Me.btnReport.Location = New System.Drawing.Point(119, 461)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(102, 23)
        Me.btnReport.TabIndex = 124
        Me.btnReport.Text = "گزارش"
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'cboSensors
        '
        Me.cboSensors.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSensors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSensors.FormattingEnabled = True
        Me.cboSensors.Location = New System.Drawing.Point(11, 162)
        Me.cboSensors.Name = "cboSensors"
        Me.cboSensors.Size = New System.Drawing.Size(124, 21)
        Me.cboSensors.TabIndex = 123
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "نام سنسور:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Location = New System.Drawing.Point(117, 114)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(105, 21)
        Me.DateTimePicker2.TabIndex = 121
        '
        'ShamsiCalendarPicker2
        '
        Me.ShamsiCalendarPicker2.BackColor = System.Drawing.Color.White
        Me.ShamsiCalendarPicker2.Location = New System.Drawing.Point(10, 114)
        Me.ShamsiCalendarPicker2.Name = "ShamsiCalendarPicker2"
        Me.ShamsiCalendarPicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShamsiCalendarPicker2.Size = New System.Drawing.Size(102, 21)
        Me.ShamsiCalendarPicker2.TabIndex = 120
        Me.ShamsiCalendarPicker2.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Location = New System.Drawing.Point(117, 72)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(105, 21)
        Me.DateTimePicker1.TabIndex = 119
        '
        'ShamsiCalendarPicker1
        '
        Me.ShamsiCalendarPicker1.BackColor = System.Drawing.Color.White
        Me.ShamsiCalendarPicker1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ShamsiCalendarPicker1.Location = New System.Drawing.Point(11, 73)
        Me.ShamsiCalendarPicker1.Name = "ShamsiCalendarPicker1"
        Me.ShamsiCalendarPicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShamsiCalendarPicker1.Size = New System.Drawing.Size(102, 21)
        Me.ShamsiCalendarPicker1.TabIndex = 118
        Me.ShamsiCalendarPicker1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(227, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "تا:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(227, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "از:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.Size = New System.Drawing.Size(537, 509)
        Me.DataGridView1.TabIndex = 9
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'txtavged
        '
        Me.txtavged.Location = New System.Drawing.Point(12, 249)
        Me.txtavged.Name = "txtavged"
        Me.txtavged.ReadOnly = True
        Me.txtavged.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtavged.Size = New System.Drawing.Size(82, 20)
        Me.txtavged.TabIndex = 16
        Me.txtavged.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtmintep
        '
        Me.txtmintep.Location = New System.Drawing.Point(12, 276)
        Me.txtmintep.Name = "txtmintep"
        Me.txtmintep.ReadOnly = True
        Me.txtmintep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmintep.Size = New System.Drawing.Size(82, 20)
        Me.txtmintep.TabIndex = 17
        Me.txtmintep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmshamsisensor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 509)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmshamsisensor"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "گزارش شمسی با انتخاب سنسور"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents txtavged As System.Windows.Forms.TextBox
    Friend WithEvents txtmintep As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents List As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnExporttoexcel As System.Windows.Forms.Button
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents cboSensors As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ShamsiCalendarPicker2 As ShamsiCalendar.ShamsiCalendarPicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ShamsiCalendarPicker1 As ShamsiCalendar.ShamsiCalendarPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
