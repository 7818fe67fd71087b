<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateTime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDateTime))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tsReports = New System.Windows.Forms.ToolStrip()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnuSpace3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExporttoExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSumRain = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmaxtemp = New System.Windows.Forms.TextBox()
        Me.txtmintemp = New System.Windows.Forms.TextBox()
        Me.txtavgwd = New System.Windows.Forms.TextBox()
        Me.txtavgws = New System.Windows.Forms.TextBox()
        Me.txtmaxhumidity = New System.Windows.Forms.TextBox()
        Me.txtminhumidity = New System.Windows.Forms.TextBox()
        Me.txtmaxwd = New System.Windows.Forms.TextBox()
        Me.txtmaxwindspeed = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.txtavged = New System.Windows.Forms.TextBox()
        Me.txtmintep = New System.Windows.Forms.TextBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tsReports.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tsReports)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(1004, 635)
        Me.SplitContainer1.SplitterDistance = 58
        Me.SplitContainer1.TabIndex = 2000
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(479, 18)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePicker2.TabIndex = 15
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(767, 18)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePicker1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(685, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "تا:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(973, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "از:"
        '
        'tsReports
        '
        Me.tsReports.AutoSize = False
        Me.tsReports.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.mnuSpace3, Me.tsbExporttoExcel, Me.ToolStripSeparator2, Me.tsbReport, Me.ToolStripSeparator3})
        Me.tsReports.Location = New System.Drawing.Point(0, 0)
        Me.tsReports.Name = "tsReports"
        Me.tsReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsReports.Size = New System.Drawing.Size(1004, 53)
        Me.tsReports.TabIndex = 1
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
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 53)
        '
        'tsbReport
        '
        Me.tsbReport.Image = CType(resources.GetObject("tsbReport.Image"), System.Drawing.Image)
        Me.tsbReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReport.Name = "tsbReport"
        Me.tsbReport.Size = New System.Drawing.Size(44, 50)
        Me.tsbReport.Text = "گزارش"
        Me.tsbReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 53)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer2.Size = New System.Drawing.Size(1004, 573)
        Me.SplitContainer2.SplitterDistance = 743
        Me.SplitContainer2.TabIndex = 2000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(743, 573)
        Me.GroupBox2.TabIndex = 2000
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "گزارش مقادیر حسگرها"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 17)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.Size = New System.Drawing.Size(737, 553)
        Me.DataGridView1.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtSumRain)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.lblCount)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtmaxtemp)
        Me.GroupBox1.Controls.Add(Me.txtmintemp)
        Me.GroupBox1.Controls.Add(Me.txtavgwd)
        Me.GroupBox1.Controls.Add(Me.txtavgws)
        Me.GroupBox1.Controls.Add(Me.txtmaxhumidity)
        Me.GroupBox1.Controls.Add(Me.txtminhumidity)
        Me.GroupBox1.Controls.Add(Me.txtmaxwd)
        Me.GroupBox1.Controls.Add(Me.txtmaxwindspeed)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 573)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "پارامترهای مهم"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(96, 333)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "mm"
        '
        'txtSumRain
        '
        Me.txtSumRain.Location = New System.Drawing.Point(12, 330)
        Me.txtSumRain.Name = "txtSumRain"
        Me.txtSumRain.ReadOnly = True
        Me.txtSumRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSumRain.Size = New System.Drawing.Size(82, 21)
        Me.txtSumRain.TabIndex = 38
        Me.txtSumRain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(142, 333)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 13)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "مجموع باران:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 538)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(233, 23)
        Me.ProgressBar1.TabIndex = 36
        Me.ProgressBar1.Visible = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(163, 504)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(0, 13)
        Me.lblCount.TabIndex = 35
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.Location = New System.Drawing.Point(3, 551)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(245, 19)
        Me.Label21.TabIndex = 28
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(96, 139)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "D"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(96, 306)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "C"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(96, 279)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "C"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(96, 225)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "m/s"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(96, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(18, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "%"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(96, 252)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "D"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(96, 168)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(96, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "m/s"
        '
        'txtmaxtemp
        '
        Me.txtmaxtemp.Location = New System.Drawing.Point(12, 303)
        Me.txtmaxtemp.Name = "txtmaxtemp"
        Me.txtmaxtemp.ReadOnly = True
        Me.txtmaxtemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxtemp.Size = New System.Drawing.Size(82, 21)
        Me.txtmaxtemp.TabIndex = 18
        Me.txtmaxtemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtmintemp
        '
        Me.txtmintemp.Location = New System.Drawing.Point(12, 276)
        Me.txtmintemp.Name = "txtmintemp"
        Me.txtmintemp.ReadOnly = True
        Me.txtmintemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmintemp.Size = New System.Drawing.Size(82, 21)
        Me.txtmintemp.TabIndex = 17
        Me.txtmintemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtavgwd
        '
        Me.txtavgwd.Location = New System.Drawing.Point(12, 249)
        Me.txtavgwd.Name = "txtavgwd"
        Me.txtavgwd.ReadOnly = True
        Me.txtavgwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtavgwd.Size = New System.Drawing.Size(82, 21)
        Me.txtavgwd.TabIndex = 16
        Me.txtavgwd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtavgws
        '
        Me.txtavgws.Location = New System.Drawing.Point(12, 222)
        Me.txtavgws.Name = "txtavgws"
        Me.txtavgws.ReadOnly = True
        Me.txtavgws.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtavgws.Size = New System.Drawing.Size(82, 21)
        Me.txtavgws.TabIndex = 15
        Me.txtavgws.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtmaxhumidity
        '
        Me.txtmaxhumidity.Location = New System.Drawing.Point(12, 194)
        Me.txtmaxhumidity.Name = "txtmaxhumidity"
        Me.txtmaxhumidity.ReadOnly = True
        Me.txtmaxhumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxhumidity.Size = New System.Drawing.Size(82, 21)
        Me.txtmaxhumidity.TabIndex = 14
        Me.txtmaxhumidity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtminhumidity
        '
        Me.txtminhumidity.Location = New System.Drawing.Point(12, 165)
        Me.txtminhumidity.Name = "txtminhumidity"
        Me.txtminhumidity.ReadOnly = True
        Me.txtminhumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtminhumidity.Size = New System.Drawing.Size(82, 21)
        Me.txtminhumidity.TabIndex = 13
        Me.txtminhumidity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtmaxwd
        '
        Me.txtmaxwd.Location = New System.Drawing.Point(12, 139)
        Me.txtmaxwd.Name = "txtmaxwd"
        Me.txtmaxwd.ReadOnly = True
        Me.txtmaxwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxwd.Size = New System.Drawing.Size(82, 21)
        Me.txtmaxwd.TabIndex = 11
        Me.txtmaxwd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtmaxwindspeed
        '
        Me.txtmaxwindspeed.Location = New System.Drawing.Point(12, 112)
        Me.txtmaxwindspeed.Name = "txtmaxwindspeed"
        Me.txtmaxwindspeed.ReadOnly = True
        Me.txtmaxwindspeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxwindspeed.Size = New System.Drawing.Size(82, 21)
        Me.txtmaxwindspeed.TabIndex = 10
        Me.txtmaxwindspeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(142, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "بیشینه جهت باد:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(142, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "کمینه رطوبت:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(142, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "میانگین جهت باد:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(142, 306)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "بیشینه دما:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(142, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "کمینه دما:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(142, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "میانگین سرعت باد:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(142, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "بیشینه رطوبت:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(142, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 2000
        Me.Label3.Text = "بیشینه سرعت باد:"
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
        'frmDateTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 635)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDateTime"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "گزارش بر حسب تاریخ و زمان"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tsReports.ResumeLayout(False)
        Me.tsReports.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmaxwindspeed As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxtemp As System.Windows.Forms.TextBox
    Friend WithEvents txtmintemp As System.Windows.Forms.TextBox
    Friend WithEvents txtavgwd As System.Windows.Forms.TextBox
    Friend WithEvents txtavgws As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxhumidity As System.Windows.Forms.TextBox
    Friend WithEvents txtminhumidity As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxwd As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents tsReports As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSpace3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExporttoExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSumRain As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtavged As System.Windows.Forms.TextBox
    Friend WithEvents txtmintep As System.Windows.Forms.TextBox
End Class
