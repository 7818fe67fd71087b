<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHaftegiA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHaftegiA))
        Me.tsReports = New System.Windows.Forms.ToolStrip()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnuSpace3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExporttoExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShamsiCalendarPicker1 = New ShamsiCalendar.ShamsiCalendarPicker()
        Me.ShamsiCalendarPicker2 = New ShamsiCalendar.ShamsiCalendarPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.tsReports.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsReports
        '
        Me.tsReports.AutoSize = False
        Me.tsReports.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.mnuSpace3, Me.tsbExporttoExcel, Me.ToolStripSeparator2})
        Me.tsReports.Location = New System.Drawing.Point(0, 0)
        Me.tsReports.Name = "tsReports"
        Me.tsReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsReports.Size = New System.Drawing.Size(258, 53)
        Me.tsReports.TabIndex = 78
        Me.tsReports.Text = "ToolStrip1"
        '
        'btnPrint
        '
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(36, 50)
        Me.btnPrint.Text = "چاپ"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuSpace3
        '
        Me.mnuSpace3.Name = "mnuSpace3"
        Me.mnuSpace3.Size = New System.Drawing.Size(6, 53)
        '
        'tsbExporttoExcel
        '
        Me.tsbExporttoExcel.Image = CType(resources.GetObject("tsbExporttoExcel.Image"), System.Drawing.Image)
        Me.tsbExporttoExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExporttoExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExporttoExcel.Name = "tsbExporttoExcel"
        Me.tsbExporttoExcel.Size = New System.Drawing.Size(85, 50)
        Me.tsbExporttoExcel.Text = "صدور به اکسل"
        Me.tsbExporttoExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExporttoExcel.ToolTipText = "صدور به اکسل"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 53)
        '
        'ShamsiCalendarPicker1
        '
        Me.ShamsiCalendarPicker1.BackColor = System.Drawing.Color.White
        Me.ShamsiCalendarPicker1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ShamsiCalendarPicker1.Location = New System.Drawing.Point(31, 69)
        Me.ShamsiCalendarPicker1.Name = "ShamsiCalendarPicker1"
        Me.ShamsiCalendarPicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShamsiCalendarPicker1.Size = New System.Drawing.Size(102, 21)
        Me.ShamsiCalendarPicker1.TabIndex = 82
        Me.ShamsiCalendarPicker1.TabStop = False
        '
        'ShamsiCalendarPicker2
        '
        Me.ShamsiCalendarPicker2.BackColor = System.Drawing.Color.White
        Me.ShamsiCalendarPicker2.Location = New System.Drawing.Point(31, 105)
        Me.ShamsiCalendarPicker2.Name = "ShamsiCalendarPicker2"
        Me.ShamsiCalendarPicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShamsiCalendarPicker2.Size = New System.Drawing.Size(102, 21)
        Me.ShamsiCalendarPicker2.TabIndex = 83
        Me.ShamsiCalendarPicker2.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(5, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "تا:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "از:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Location = New System.Drawing.Point(139, 70)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(105, 20)
        Me.DateTimePicker1.TabIndex = 90
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Location = New System.Drawing.Point(139, 105)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(105, 20)
        Me.DateTimePicker2.TabIndex = 91
        '
        'frmHaftegiA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 134)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ShamsiCalendarPicker2)
        Me.Controls.Add(Me.ShamsiCalendarPicker1)
        Me.Controls.Add(Me.tsReports)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmHaftegiA"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "گزارش هفتگی شمسی"
        Me.tsReports.ResumeLayout(False)
        Me.tsReports.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsReports As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSpace3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExporttoExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShamsiCalendarPicker1 As ShamsiCalendar.ShamsiCalendarPicker
    Friend WithEvents ShamsiCalendarPicker2 As ShamsiCalendar.ShamsiCalendarPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
End Class
