Partial Class frmSettingServices
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingServices))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmbLoggingPath = New System.Windows.Forms.TextBox
        Me.btnDiag = New System.Windows.Forms.Button
        Me.txtMahsool = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtport = New System.Windows.Forms.TextBox
        Me.NumericUpDowntxtCreateReport = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmbloggerlogs = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtip = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtICSDBConnectionString = New System.Windows.Forms.TextBox
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbAlarmIntervals = New System.Windows.Forms.ComboBox
        Me.cmbSensorAlarmsIntervals = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbsystemtype = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmbmodulcount = New System.Windows.Forms.TextBox
        Me.cmbReadLogRatio = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnxaria = New System.Windows.Forms.Button
        Me.cmbHandshake = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmbRTS = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbVendor = New System.Windows.Forms.ComboBox
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbConnectUsing = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbBitPer = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbDatabit = New System.Windows.Forms.ComboBox
        Me.cmbProtocolID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbOnlineSamplingInterval = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.cmbxAUTOSETLOGGERCLOCK = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbmMainnLoggingEnabled = New System.Windows.Forms.ComboBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbLocalLog = New System.Windows.Forms.TextBox
        Me.cmbLogReadingEnabled = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblMin = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.cmbxSenderInterval = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbSynchDCSInterval = New System.Windows.Forms.ComboBox
        Me.cmbSYNCH_DCS = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblEqual = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbSenderLoggingEnabled = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbftpAliasName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtUserFTP2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPassword2 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.Report_Sender_MainTask_Interval = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbReportSenderLoggingEnabled = New System.Windows.Forms.ComboBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.txtRASIP = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtfirstphonenum = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtUserFTP = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.cboDevices = New System.Windows.Forms.ComboBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtNUM = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmbdataEncode = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbPort = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cboDTR = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cboRTS = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.cboHandshaking = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.cboStopBits = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.cboParity = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.cboDataBits = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.cboRate = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.chbxRestartService = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnDefaults = New System.Windows.Forms.Button
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDowntxtCreateReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbxRestartService)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnOK)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDefaults)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.Size = New System.Drawing.Size(509, 408)
        Me.SplitContainer1.SplitterDistance = 369
        Me.SplitContainer1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(0, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(509, 359)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmbLoggingPath)
        Me.TabPage1.Controls.Add(Me.btnDiag)
        Me.TabPage1.Controls.Add(Me.txtMahsool)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtport)
        Me.TabPage1.Controls.Add(Me.NumericUpDowntxtCreateReport)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.cmbloggerlogs)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtip)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.txtICSDBConnectionString)
        Me.TabPage1.Controls.Add(Me.txtPass)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage1.Size = New System.Drawing.Size(501, 333)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "عمومی"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmbLoggingPath
        '
        Me.cmbLoggingPath.Location = New System.Drawing.Point(75, 46)
        Me.cmbLoggingPath.Name = "cmbLoggingPath"
        Me.cmbLoggingPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLoggingPath.Size = New System.Drawing.Size(231, 21)
        Me.cmbLoggingPath.TabIndex = 125
        Me.cmbLoggingPath.Text = "c:\Life-Log\"
        '
        'btnDiag
        '
        Me.btnDiag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnDiag.Location = New System.Drawing.Point(73, 104)
        Me.btnDiag.Name = "btnDiag"
        Me.btnDiag.Size = New System.Drawing.Size(102, 23)
        Me.btnDiag.TabIndex = 124
        Me.btnDiag.Text = "آزمایش دسترسی"
        Me.btnDiag.UseVisualStyleBackColor = True
        '
        'txtMahsool
        '
        Me.txtMahsool.Location = New System.Drawing.Point(75, 75)
        Me.txtMahsool.Name = "txtMahsool"
        Me.txtMahsool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMahsool.Size = New System.Drawing.Size(231, 21)
        Me.txtMahsool.TabIndex = 123
        Me.txtMahsool.Text = "c:\"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(310, 78)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label57.Size = New System.Drawing.Size(160, 13)
        Me.Label57.TabIndex = 122
        Me.Label57.Text = "آدرس ذخیره محصولات پیش بینی:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(404, 195)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 13)
        Me.Label33.TabIndex = 121
        Me.Label33.Text = "شماره درگاه:"
        '
        'txtport
        '
        Me.txtport.Location = New System.Drawing.Point(75, 191)
        Me.txtport.Name = "txtport"
        Me.txtport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtport.Size = New System.Drawing.Size(231, 21)
        Me.txtport.TabIndex = 120
        Me.txtport.Text = "5000"
        '
        'NumericUpDowntxtCreateReport
        '
        Me.NumericUpDowntxtCreateReport.Location = New System.Drawing.Point(75, 164)
        Me.NumericUpDowntxtCreateReport.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDowntxtCreateReport.Minimum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NumericUpDowntxtCreateReport.Name = "NumericUpDowntxtCreateReport"
        Me.NumericUpDowntxtCreateReport.Size = New System.Drawing.Size(231, 21)
        Me.NumericUpDowntxtCreateReport.TabIndex = 119
        Me.NumericUpDowntxtCreateReport.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(35, 165)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(33, 13)
        Me.Label31.TabIndex = 118
        Me.Label31.Text = "دقیقه"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(327, 168)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label42.Size = New System.Drawing.Size(143, 13)
        Me.Label42.TabIndex = 117
        Me.Label42.Text = "زمان تولید گزارشات استاندارد:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(42, 140)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 13)
        Me.Label29.TabIndex = 114
        Me.Label29.Text = "ثانیه"
        '
        'cmbloggerlogs
        '
        Me.cmbloggerlogs.AllowDrop = True
        Me.cmbloggerlogs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbloggerlogs.FormattingEnabled = True
        Me.cmbloggerlogs.Items.AddRange(New Object() {"30", "60", "90", "120", "300", "600", "3600"})
        Me.cmbloggerlogs.Location = New System.Drawing.Point(75, 135)
        Me.cmbloggerlogs.Name = "cmbloggerlogs"
        Me.cmbloggerlogs.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbloggerlogs.Size = New System.Drawing.Size(231, 21)
        Me.cmbloggerlogs.TabIndex = 113
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(352, 139)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(118, 13)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "دوره زمانی ثبت  دیتالاگر:"
        '
        'txtip
        '
        Me.txtip.Location = New System.Drawing.Point(181, 105)
        Me.txtip.Name = "txtip"
        Me.txtip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtip.Size = New System.Drawing.Size(125, 21)
        Me.txtip.TabIndex = 116
        Me.txtip.Text = "192.168.20.1"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(421, 108)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(49, 13)
        Me.Label43.TabIndex = 115
        Me.Label43.Text = "IP سرور:"
        '
        'txtICSDBConnectionString
        '
        Me.txtICSDBConnectionString.Location = New System.Drawing.Point(14, 15)
        Me.txtICSDBConnectionString.Name = "txtICSDBConnectionString"
        Me.txtICSDBConnectionString.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtICSDBConnectionString.Size = New System.Drawing.Size(302, 21)
        Me.txtICSDBConnectionString.TabIndex = 88
        Me.txtICSDBConnectionString.Text = "Data Source=.;Initial Catalog=ICSDB;User ID=sa;Password="
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(322, 16)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPass.Size = New System.Drawing.Size(100, 21)
        Me.txtPass.TabIndex = 87
        Me.txtPass.Text = "PASSWORD_PLACEHOLDER"
        Me.txtPass.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(425, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "رشته اتصال:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(334, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label21.Size = New System.Drawing.Size(136, 13)
        Me.Label21.TabIndex = 84
        Me.Label21.Text = "آدرس ذخیره لاگ فایل برنامه:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbAlarmIntervals)
        Me.GroupBox3.Controls.Add(Me.cmbSensorAlarmsIntervals)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.cmbsystemtype)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(8, 210)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox3.Size = New System.Drawing.Size(467, 119)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "تنظیمات هشدارها"
        '
        'cmbAlarmIntervals
        '
        Me.cmbAlarmIntervals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlarmIntervals.FormattingEnabled = True
        Me.cmbAlarmIntervals.Items.AddRange(New Object() {"Every 10 Minutes", "Every 30 Minutes", "Every 60 Minutes"})
        Me.cmbAlarmIntervals.Location = New System.Drawing.Point(6, 54)
        Me.cmbAlarmIntervals.Name = "cmbAlarmIntervals"
        Me.cmbAlarmIntervals.Size = New System.Drawing.Size(121, 21)
        Me.cmbAlarmIntervals.TabIndex = 55
        '
        'cmbSensorAlarmsIntervals
        '
        Me.cmbSensorAlarmsIntervals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSensorAlarmsIntervals.FormattingEnabled = True
        Me.cmbSensorAlarmsIntervals.Items.AddRange(New Object() {"Every 10 Minutes", "Every 30 Minutes", "Every 60 Minutes"})
        Me.cmbSensorAlarmsIntervals.Location = New System.Drawing.Point(8, 20)
        Me.cmbSensorAlarmsIntervals.Name = "cmbSensorAlarmsIntervals"
        Me.cmbSensorAlarmsIntervals.Size = New System.Drawing.Size(121, 21)
        Me.cmbSensorAlarmsIntervals.TabIndex = 54
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(211, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(206, 13)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "دوره زمانی بررسی وجود سایر هشداروخطا:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(133, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(286, 13)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "دوره زمانی بررسی وجود هشداروخطا برای مقادیر سنسورها:"
        '
        'cmbsystemtype
        '
        Me.cmbsystemtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsystemtype.FormattingEnabled = True
        Me.cmbsystemtype.Items.AddRange(New Object() {"station", "Server"})
        Me.cmbsystemtype.Location = New System.Drawing.Point(6, 88)
        Me.cmbsystemtype.Name = "cmbsystemtype"
        Me.cmbsystemtype.Size = New System.Drawing.Size(121, 21)
        Me.cmbsystemtype.TabIndex = 53
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(349, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "نوع سیستم:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmbmodulcount)
        Me.TabPage2.Controls.Add(Me.cmbReadLogRatio)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.cmbOnlineSamplingInterval)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.cmbxAUTOSETLOGGERCLOCK)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.cmbmMainnLoggingEnabled)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage2.Size = New System.Drawing.Size(501, 333)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = " مرتبط با لاگر"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmbmodulcount
        '
        Me.cmbmodulcount.Location = New System.Drawing.Point(16, 67)
        Me.cmbmodulcount.Name = "cmbmodulcount"
        Me.cmbmodulcount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbmodulcount.Size = New System.Drawing.Size(77, 21)
        Me.cmbmodulcount.TabIndex = 124
        Me.cmbmodulcount.Text = "1"
        '
        'cmbReadLogRatio
        '
        Me.cmbReadLogRatio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadLogRatio.FormattingEnabled = True
        Me.cmbReadLogRatio.Items.AddRange(New Object() {"Every 2 Second", "Every 3 Seconds", "Every 5 Seconds", "Every 10 Seconds", "Every 30 Seconds", "Every 1 Minute"})
        Me.cmbReadLogRatio.Location = New System.Drawing.Point(17, 204)
        Me.cmbReadLogRatio.Name = "cmbReadLogRatio"
        Me.cmbReadLogRatio.Size = New System.Drawing.Size(76, 21)
        Me.cmbReadLogRatio.TabIndex = 96
        Me.cmbReadLogRatio.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(95, 204)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label58.Size = New System.Drawing.Size(93, 26)
        Me.Label58.TabIndex = 95
        Me.Label58.Text = "دوره زمانی خواندن " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "لاگ  از لاگر:"
        Me.Label58.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnxaria)
        Me.GroupBox2.Controls.Add(Me.cmbHandshake)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.cmbRTS)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.cmbVendor)
        Me.GroupBox2.Controls.Add(Me.cmbParity)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmbConnectUsing)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cmbBitPer)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmbDatabit)
        Me.GroupBox2.Controls.Add(Me.cmbProtocolID)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(214, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox2.Size = New System.Drawing.Size(245, 293)
        Me.GroupBox2.TabIndex = 94
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "تنظیمات اتصال به دیتالاگر"
        '
        'btnxaria
        '
        Me.btnxaria.Location = New System.Drawing.Point(16, 131)
        Me.btnxaria.Name = "btnxaria"
        Me.btnxaria.Size = New System.Drawing.Size(140, 23)
        Me.btnxaria.TabIndex = 77
        Me.btnxaria.Text = "Set path"
        Me.btnxaria.UseVisualStyleBackColor = True
        '
        'cmbHandshake
        '
        Me.cmbHandshake.AllowDrop = True
        Me.cmbHandshake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHandshake.FormattingEnabled = True
        Me.cmbHandshake.Items.AddRange(New Object() {"NONE", "REQUESTTOSEND", "REQUESTTOSENDXONXOFF", "XONXOFF"})
        Me.cmbHandshake.Location = New System.Drawing.Point(16, 245)
        Me.cmbHandshake.Name = "cmbHandshake"
        Me.cmbHandshake.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHandshake.Size = New System.Drawing.Size(140, 21)
        Me.cmbHandshake.TabIndex = 76
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(161, 249)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label30.Size = New System.Drawing.Size(57, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "کنترل شار:"
        '
        'cmbRTS
        '
        Me.cmbRTS.AllowDrop = True
        Me.cmbRTS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRTS.FormattingEnabled = True
        Me.cmbRTS.Items.AddRange(New Object() {"False", "True"})
        Me.cmbRTS.Location = New System.Drawing.Point(16, 217)
        Me.cmbRTS.Name = "cmbRTS"
        Me.cmbRTS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbRTS.Size = New System.Drawing.Size(140, 21)
        Me.cmbRTS.TabIndex = 71
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(161, 220)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label39.Size = New System.Drawing.Size(30, 13)
        Me.Label39.TabIndex = 70
        Me.Label39.Text = "RTS:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(224, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 69
        Me.Label34.Text = "*"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(224, 54)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 13)
        Me.Label32.TabIndex = 68
        Me.Label32.Text = "*"
        '
        'cmbVendor
        '
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Location = New System.Drawing.Point(16, 48)
        Me.cmbVendor.Name = "cmbVendor"
        Me.cmbVendor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbVendor.Size = New System.Drawing.Size(140, 21)
        Me.cmbVendor.TabIndex = 67
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"Even", "Odd", "None", "Mark", "Space"})
        Me.cmbParity.Location = New System.Drawing.Point(16, 76)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbParity.Size = New System.Drawing.Size(140, 21)
        Me.cmbParity.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(161, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 66
        Me.Label26.Text = "سازنده:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(161, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "توازن:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbConnectUsing
        '
        Me.cmbConnectUsing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnectUsing.FormattingEnabled = True
        Me.cmbConnectUsing.Location = New System.Drawing.Point(16, 20)
        Me.cmbConnectUsing.Name = "cmbConnectUsing"
        Me.cmbConnectUsing.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbConnectUsing.Size = New System.Drawing.Size(140, 21)
        Me.cmbConnectUsing.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(161, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "درگاه اتصال:"
        '
        'cmbBitPer
        '
        Me.cmbBitPer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitPer.FormattingEnabled = True
        Me.cmbBitPer.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400", "460800", "921600"})
        Me.cmbBitPer.Location = New System.Drawing.Point(16, 161)
        Me.cmbBitPer.Name = "cmbBitPer"
        Me.cmbBitPer.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbBitPer.Size = New System.Drawing.Size(140, 21)
        Me.cmbBitPer.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(161, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "نرخ انتقال:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(161, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "بیت داده:"
        '
        'cmbDatabit
        '
        Me.cmbDatabit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDatabit.FormattingEnabled = True
        Me.cmbDatabit.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.cmbDatabit.Location = New System.Drawing.Point(16, 189)
        Me.cmbDatabit.Name = "cmbDatabit"
        Me.cmbDatabit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbDatabit.Size = New System.Drawing.Size(140, 21)
        Me.cmbDatabit.TabIndex = 21
        '
        'cmbProtocolID
        '
        Me.cmbProtocolID.AllowDrop = True
        Me.cmbProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProtocolID.FormattingEnabled = True
        Me.cmbProtocolID.Items.AddRange(New Object() {"1 Theodor Fredrich", "11 Partonegar", "111 Theodor Fredrich1022", "2 Thies DL14", "21 Thies DL16", "3 LAMBRECHT", "31 LAMBRECHT CPUII", "4 Vaisala", "5 Lufft", "6 Degrean Xaria", "44 Vaisala DXS", "71 Buoy_DataWell", "72 Buoy_AAnderAA", "73 Buoy_oceanor", "32 TROPOS 100"})
        Me.cmbProtocolID.Location = New System.Drawing.Point(16, 104)
        Me.cmbProtocolID.Name = "cmbProtocolID"
        Me.cmbProtocolID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbProtocolID.Size = New System.Drawing.Size(140, 21)
        Me.cmbProtocolID.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(161, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "پروتکل:"
        '
        'cmbOnlineSamplingInterval
        '
        Me.cmbOnlineSamplingInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnlineSamplingInterval.FormattingEnabled = True
        Me.cmbOnlineSamplingInterval.Items.AddRange(New Object() {"Every 2 Seconds", "Every 3 Seconds", "Every 5 Seconds", "Every 10 Seconds", "Every 30 Seconds", "Every 1 Minute"})
        Me.cmbOnlineSamplingInterval.Location = New System.Drawing.Point(17, 151)
        Me.cmbOnlineSamplingInterval.Name = "cmbOnlineSamplingInterval"
        Me.cmbOnlineSamplingInterval.Size = New System.Drawing.Size(76, 21)
        Me.cmbOnlineSamplingInterval.TabIndex = 92
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(95, 151)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(93, 26)
        Me.Label13.TabIndex = 91
        Me.Label13.Text = "دوره زمانی خواندن " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "لحظه ای از لاگر:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(95, 105)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(66, 26)
        Me.Label36.TabIndex = 87
        Me.Label36.Text = "تنظیم خودکار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ساعت لاگر:"
        '
        'cmbxAUTOSETLOGGERCLOCK
        '
        Me.cmbxAUTOSETLOGGERCLOCK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxAUTOSETLOGGERCLOCK.FormattingEnabled = True
        Me.cmbxAUTOSETLOGGERCLOCK.Items.AddRange(New Object() {"False", "True"})
        Me.cmbxAUTOSETLOGGERCLOCK.Location = New System.Drawing.Point(17, 106)
        Me.cmbxAUTOSETLOGGERCLOCK.Name = "cmbxAUTOSETLOGGERCLOCK"
        Me.cmbxAUTOSETLOGGERCLOCK.Size = New System.Drawing.Size(75, 21)
        Me.cmbxAUTOSETLOGGERCLOCK.TabIndex = 88
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(95, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 85
        Me.Label16.Text = "تعداد ماژول:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(95, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 26)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "ذخیره لاگ فایل" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " سرویس اصلی:"
        '
        'cmbmMainnLoggingEnabled
        '
        Me.cmbmMainnLoggingEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmMainnLoggingEnabled.FormattingEnabled = True
        Me.cmbmMainnLoggingEnabled.Items.AddRange(New Object() {"True", "False"})
        Me.cmbmMainnLoggingEnabled.Location = New System.Drawing.Point(17, 31)
        Me.cmbmMainnLoggingEnabled.Name = "cmbmMainnLoggingEnabled"
        Me.cmbmMainnLoggingEnabled.Size = New System.Drawing.Size(76, 21)
        Me.cmbmMainnLoggingEnabled.TabIndex = 84
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage3.Size = New System.Drawing.Size(501, 333)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = " ارسال لاگ و مقادیر آنلاین"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbLocalLog)
        Me.GroupBox4.Controls.Add(Me.cmbLogReadingEnabled)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.lblMin)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.cmbxSenderInterval)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.cmbSynchDCSInterval)
        Me.GroupBox4.Controls.Add(Me.cmbSYNCH_DCS)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.lblEqual)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.cmbSenderLoggingEnabled)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(450, 219)
        Me.GroupBox4.TabIndex = 87
        Me.GroupBox4.TabStop = False
        '
        'cmbLocalLog
        '
        Me.cmbLocalLog.Location = New System.Drawing.Point(24, 186)
        Me.cmbLocalLog.Name = "cmbLocalLog"
        Me.cmbLocalLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLocalLog.Size = New System.Drawing.Size(150, 21)
        Me.cmbLocalLog.TabIndex = 103
        Me.cmbLocalLog.Text = "D:\Logs\"
        '
        'cmbLogReadingEnabled
        '
        Me.cmbLogReadingEnabled.AllowDrop = True
        Me.cmbLogReadingEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogReadingEnabled.FormattingEnabled = True
        Me.cmbLogReadingEnabled.Items.AddRange(New Object() {"True", "False"})
        Me.cmbLogReadingEnabled.Location = New System.Drawing.Point(23, 156)
        Me.cmbLogReadingEnabled.Name = "cmbLogReadingEnabled"
        Me.cmbLogReadingEnabled.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbLogReadingEnabled.Size = New System.Drawing.Size(151, 21)
        Me.cmbLogReadingEnabled.TabIndex = 133
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(179, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(232, 13)
        Me.Label12.TabIndex = 132
        Me.Label12.Text = "فعالسازی انتقال محتوای حافظه به پایگاه داده ها :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(177, 193)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label20.Size = New System.Drawing.Size(187, 13)
        Me.Label20.TabIndex = 130
        Me.Label20.Text = "آدرس محل ذخیره  فایل های تولید شده:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(70, 133)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 13)
        Me.Label37.TabIndex = 129
        Me.Label37.Text = "دقیقه"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(134, 132)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(15, 13)
        Me.Label41.TabIndex = 128
        Me.Label41.Text = "="
        '
        'lblMin
        '
        Me.lblMin.AutoSize = True
        Me.lblMin.ForeColor = System.Drawing.Color.Black
        Me.lblMin.Location = New System.Drawing.Point(109, 133)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(19, 13)
        Me.lblMin.TabIndex = 127
        Me.lblMin.Text = "..."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(160, 132)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(26, 13)
        Me.Label40.TabIndex = 126
        Me.Label40.Text = "ثانیه"
        '
        'cmbxSenderInterval
        '
        Me.cmbxSenderInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxSenderInterval.FormattingEnabled = True
        Me.cmbxSenderInterval.Items.AddRange(New Object() {"Every 5 Seconds", "Every 10 Seconds", "Every 20 Seconds", "Every 30 Seconds", "Every 1 Minute", "Every 3 Minutes", "Every 5 Minutes", "Every 10 Minutes"})
        Me.cmbxSenderInterval.Location = New System.Drawing.Point(24, 72)
        Me.cmbxSenderInterval.Name = "cmbxSenderInterval"
        Me.cmbxSenderInterval.Size = New System.Drawing.Size(151, 21)
        Me.cmbxSenderInterval.TabIndex = 125
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(177, 76)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(250, 13)
        Me.Label35.TabIndex = 124
        Me.Label35.Text = "دوره زمانی ارسال آنلاین پارامترهای ایستگاه به سرور:"
        '
        'cmbSynchDCSInterval
        '
        Me.cmbSynchDCSInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSynchDCSInterval.FormattingEnabled = True
        Me.cmbSynchDCSInterval.Items.AddRange(New Object() {"6", "18", "30", "60", "120", "180", "360"})
        Me.cmbSynchDCSInterval.Location = New System.Drawing.Point(24, 101)
        Me.cmbSynchDCSInterval.Name = "cmbSynchDCSInterval"
        Me.cmbSynchDCSInterval.Size = New System.Drawing.Size(151, 21)
        Me.cmbSynchDCSInterval.TabIndex = 123
        '
        'cmbSYNCH_DCS
        '
        Me.cmbSYNCH_DCS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSYNCH_DCS.FormattingEnabled = True
        Me.cmbSYNCH_DCS.Items.AddRange(New Object() {"True", "False"})
        Me.cmbSYNCH_DCS.Location = New System.Drawing.Point(24, 44)
        Me.cmbSYNCH_DCS.Name = "cmbSYNCH_DCS"
        Me.cmbSYNCH_DCS.Size = New System.Drawing.Size(151, 21)
        Me.cmbSYNCH_DCS.TabIndex = 122
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(177, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(244, 13)
        Me.Label27.TabIndex = 121
        Me.Label27.Text = "دوره زمانی یکسان سازی پایگاه داده ایستگاه با مرکز:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(177, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(192, 13)
        Me.Label28.TabIndex = 120
        Me.Label28.Text = "یکسان سازی پایگاه داده ایستگاه با مرکز:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(219, 132)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 13)
        Me.Label38.TabIndex = 119
        Me.Label38.Text = "برابراست با:"
        '
        'lblEqual
        '
        Me.lblEqual.AutoSize = True
        Me.lblEqual.ForeColor = System.Drawing.Color.Black
        Me.lblEqual.Location = New System.Drawing.Point(194, 132)
        Me.lblEqual.Name = "lblEqual"
        Me.lblEqual.Size = New System.Drawing.Size(19, 13)
        Me.lblEqual.TabIndex = 118
        Me.lblEqual.Text = "..."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(178, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(163, 13)
        Me.Label19.TabIndex = 116
        Me.Label19.Text = "ذخیره لاگ فایل سرویس فرستنده:"
        '
        'cmbSenderLoggingEnabled
        '
        Me.cmbSenderLoggingEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSenderLoggingEnabled.FormattingEnabled = True
        Me.cmbSenderLoggingEnabled.Items.AddRange(New Object() {"True", "False"})
        Me.cmbSenderLoggingEnabled.Location = New System.Drawing.Point(24, 14)
        Me.cmbSenderLoggingEnabled.Name = "cmbSenderLoggingEnabled"
        Me.cmbSenderLoggingEnabled.Size = New System.Drawing.Size(151, 21)
        Me.cmbSenderLoggingEnabled.TabIndex = 117
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbftpAliasName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtUserFTP2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtPassword2)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 90)
        Me.GroupBox1.TabIndex = 86
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ftp"
        '
        'cmbftpAliasName
        '
        Me.cmbftpAliasName.Location = New System.Drawing.Point(15, 13)
        Me.cmbftpAliasName.Name = "cmbftpAliasName"
        Me.cmbftpAliasName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbftpAliasName.Size = New System.Drawing.Size(159, 21)
        Me.cmbftpAliasName.TabIndex = 102
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(178, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "رمز عبور:"
        '
        'txtUserFTP2
        '
        Me.txtUserFTP2.Location = New System.Drawing.Point(15, 40)
        Me.txtUserFTP2.Name = "txtUserFTP2"
        Me.txtUserFTP2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserFTP2.Size = New System.Drawing.Size(159, 21)
        Me.txtUserFTP2.TabIndex = 101
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(177, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "نام کاربری:"
        '
        'txtPassword2
        '
        Me.txtPassword2.Location = New System.Drawing.Point(16, 64)
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword2.Size = New System.Drawing.Size(159, 21)
        Me.txtPassword2.TabIndex = 100
        Me.txtPassword2.Text = "1234"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(177, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 13)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "نام مستعار ftp:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Report_Sender_MainTask_Interval)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.cmbReportSenderLoggingEnabled)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage4.Size = New System.Drawing.Size(501, 333)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = " ارسال گزارش استاندارد"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(218, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(272, 13)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "دوره زمانی بررسی وجود گزارشهای استاندارد برای ارسال:"
        '
        'Report_Sender_MainTask_Interval
        '
        Me.Report_Sender_MainTask_Interval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Report_Sender_MainTask_Interval.FormattingEnabled = True
        Me.Report_Sender_MainTask_Interval.Items.AddRange(New Object() {"Every 1 Second", "Every 3 Seconds", "Every 5 Seconds", "Every 10 Seconds", "Every 15 Seconds", "Every 20 Seconds", "Every 30 Seconds", "Every 1 Minute"})
        Me.Report_Sender_MainTask_Interval.Location = New System.Drawing.Point(58, 122)
        Me.Report_Sender_MainTask_Interval.Name = "Report_Sender_MainTask_Interval"
        Me.Report_Sender_MainTask_Interval.Size = New System.Drawing.Size(158, 21)
        Me.Report_Sender_MainTask_Interval.TabIndex = 111
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(217, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(196, 13)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "ذخیره لاگ فایل سرویس فرستنده گزارش:"
        '
        'cmbReportSenderLoggingEnabled
        '
        Me.cmbReportSenderLoggingEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportSenderLoggingEnabled.FormattingEnabled = True
        Me.cmbReportSenderLoggingEnabled.Items.AddRange(New Object() {"True", "False"})
        Me.cmbReportSenderLoggingEnabled.Location = New System.Drawing.Point(58, 73)
        Me.cmbReportSenderLoggingEnabled.Name = "cmbReportSenderLoggingEnabled"
        Me.cmbReportSenderLoggingEnabled.Size = New System.Drawing.Size(158, 21)
        Me.cmbReportSenderLoggingEnabled.TabIndex = 109
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtRASIP)
        Me.TabPage5.Controls.Add(Me.Label59)
        Me.TabPage5.Controls.Add(Me.txtfirstphonenum)
        Me.TabPage5.Controls.Add(Me.Label56)
        Me.TabPage5.Controls.Add(Me.Label23)
        Me.TabPage5.Controls.Add(Me.txtUserFTP)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me.txtPassword)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.cboDevices)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage5.Size = New System.Drawing.Size(501, 333)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = " ارسال تلفنی"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtRASIP
        '
        Me.txtRASIP.Location = New System.Drawing.Point(96, 209)
        Me.txtRASIP.Name = "txtRASIP"
        Me.txtRASIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRASIP.Size = New System.Drawing.Size(200, 21)
        Me.txtRASIP.TabIndex = 118
        Me.txtRASIP.Text = "192.168.20.1"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(302, 213)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(40, 13)
        Me.Label59.TabIndex = 117
        Me.Label59.Text = "RAS IP"
        '
        'txtfirstphonenum
        '
        Me.txtfirstphonenum.Location = New System.Drawing.Point(96, 171)
        Me.txtfirstphonenum.Name = "txtfirstphonenum"
        Me.txtfirstphonenum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfirstphonenum.Size = New System.Drawing.Size(200, 21)
        Me.txtfirstphonenum.TabIndex = 107
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label56.Location = New System.Drawing.Point(298, 174)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label56.Size = New System.Drawing.Size(98, 13)
        Me.Label56.TabIndex = 106
        Me.Label56.Text = "شماره تماس سرور:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(297, 133)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 13)
        Me.Label23.TabIndex = 103
        Me.Label23.Text = "رمز عبور:"
        '
        'txtUserFTP
        '
        Me.txtUserFTP.Location = New System.Drawing.Point(96, 90)
        Me.txtUserFTP.Name = "txtUserFTP"
        Me.txtUserFTP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserFTP.Size = New System.Drawing.Size(200, 21)
        Me.txtUserFTP.TabIndex = 105
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(298, 92)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 13)
        Me.Label24.TabIndex = 102
        Me.Label24.Text = "نام کاربری:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(96, 127)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(200, 21)
        Me.txtPassword.TabIndex = 104
        Me.txtPassword.Text = "1234"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(302, 51)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(34, 13)
        Me.Label44.TabIndex = 87
        Me.Label44.Text = "مودم:"
        '
        'cboDevices
        '
        Me.cboDevices.BackColor = System.Drawing.SystemColors.Window
        Me.cboDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDevices.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDevices.Location = New System.Drawing.Point(96, 47)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDevices.Size = New System.Drawing.Size(200, 21)
        Me.cboDevices.TabIndex = 86
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(501, 333)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "پیامک"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.83117!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.16883!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(501, 343)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtNUM)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(495, 57)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Server Info."
        '
        'txtNUM
        '
        Me.txtNUM.Location = New System.Drawing.Point(103, 22)
        Me.txtNUM.Name = "txtNUM"
        Me.txtNUM.Size = New System.Drawing.Size(213, 21)
        Me.txtNUM.TabIndex = 3
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(21, 25)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(81, 13)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "Mobile Number:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.cmbdataEncode)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.cmbPort)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.cboDTR)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.cboRTS)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.cboHandshaking)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.cboStopBits)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.cboParity)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.cboDataBits)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.cboRate)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(3, 66)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(495, 265)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GSM Info"
        '
        'Label45
        '
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Location = New System.Drawing.Point(30, 228)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(436, 1)
        Me.Label45.TabIndex = 37
        '
        'cmbdataEncode
        '
        Me.cmbdataEncode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdataEncode.FormattingEnabled = True
        Me.cmbdataEncode.Items.AddRange(New Object() {"DefaultAlphabet", "UCS2"})
        Me.cmbdataEncode.Location = New System.Drawing.Point(144, 237)
        Me.cmbdataEncode.Name = "cmbdataEncode"
        Me.cmbdataEncode.Size = New System.Drawing.Size(121, 21)
        Me.cmbdataEncode.TabIndex = 36
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(56, 240)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(83, 13)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "Data_Encoding:"
        '
        'cmbPort
        '
        Me.cmbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(144, 12)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(121, 21)
        Me.cmbPort.TabIndex = 34
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(111, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(31, 13)
        Me.Label47.TabIndex = 33
        Me.Label47.Text = "Port:"
        '
        'cboDTR
        '
        Me.cboDTR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDTR.FormattingEnabled = True
        Me.cboDTR.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboDTR.Location = New System.Drawing.Point(144, 201)
        Me.cboDTR.Name = "cboDTR"
        Me.cboDTR.Size = New System.Drawing.Size(84, 21)
        Me.cboDTR.TabIndex = 32
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(111, 205)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(31, 13)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "DTR:"
        '
        'cboRTS
        '
        Me.cboRTS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRTS.FormattingEnabled = True
        Me.cboRTS.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboRTS.Location = New System.Drawing.Point(144, 174)
        Me.cboRTS.Name = "cboRTS"
        Me.cboRTS.Size = New System.Drawing.Size(84, 21)
        Me.cboRTS.TabIndex = 30
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(112, 178)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(30, 13)
        Me.Label50.TabIndex = 29
        Me.Label50.Text = "RTS:"
        '
        'cboHandshaking
        '
        Me.cboHandshaking.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHandshaking.FormattingEnabled = True
        Me.cboHandshaking.Items.AddRange(New Object() {"None", "Xon/Xoff", "RTS", "RTSXon/Xoff"})
        Me.cboHandshaking.Location = New System.Drawing.Point(144, 147)
        Me.cboHandshaking.Name = "cboHandshaking"
        Me.cboHandshaking.Size = New System.Drawing.Size(84, 21)
        Me.cboHandshaking.TabIndex = 28
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(71, 151)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 13)
        Me.Label51.TabIndex = 27
        Me.Label51.Text = "Handshaking:"
        '
        'cboStopBits
        '
        Me.cboStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStopBits.FormattingEnabled = True
        Me.cboStopBits.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.cboStopBits.Location = New System.Drawing.Point(144, 120)
        Me.cboStopBits.Name = "cboStopBits"
        Me.cboStopBits.Size = New System.Drawing.Size(39, 21)
        Me.cboStopBits.TabIndex = 26
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(86, 124)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(61, 13)
        Me.Label52.TabIndex = 25
        Me.Label52.Text = "Stop Bit(s):"
        '
        'cboParity
        '
        Me.cboParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParity.FormattingEnabled = True
        Me.cboParity.Items.AddRange(New Object() {"Even", "Odd", "None", "Mark", "Space"})
        Me.cboParity.Location = New System.Drawing.Point(144, 93)
        Me.cboParity.Name = "cboParity"
        Me.cboParity.Size = New System.Drawing.Size(57, 21)
        Me.cboParity.TabIndex = 24
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(107, 97)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 13)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "Parity:"
        '
        'cboDataBits
        '
        Me.cboDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataBits.FormattingEnabled = True
        Me.cboDataBits.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.cboDataBits.Location = New System.Drawing.Point(144, 66)
        Me.cboDataBits.Name = "cboDataBits"
        Me.cboDataBits.Size = New System.Drawing.Size(57, 21)
        Me.cboDataBits.TabIndex = 22
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(90, 70)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(54, 13)
        Me.Label54.TabIndex = 21
        Me.Label54.Text = "Date Bits:"
        '
        'cboRate
        '
        Me.cboRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate.FormattingEnabled = True
        Me.cboRate.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400", "460800", "921600"})
        Me.cboRate.Location = New System.Drawing.Point(144, 39)
        Me.cboRate.Name = "cboRate"
        Me.cboRate.Size = New System.Drawing.Size(121, 21)
        Me.cboRate.TabIndex = 20
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(82, 43)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(61, 13)
        Me.Label55.TabIndex = 19
        Me.Label55.Text = "Baud Rate:"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(366, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 29)
        Me.Button1.TabIndex = 82
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chbxRestartService
        '
        Me.chbxRestartService.AutoSize = True
        Me.chbxRestartService.Checked = True
        Me.chbxRestartService.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxRestartService.Location = New System.Drawing.Point(177, 9)
        Me.chbxRestartService.Name = "chbxRestartService"
        Me.chbxRestartService.Size = New System.Drawing.Size(152, 17)
        Me.chbxRestartService.TabIndex = 80
        Me.chbxRestartService.Text = "راه اندازی مجدد سرویس ها"
        Me.chbxRestartService.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(84, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 78
        Me.btnOK.Text = "تایید و ذخیره"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(6, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 29)
        Me.btnCancel.TabIndex = 79
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(401, 2)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(102, 29)
        Me.btnDefaults.TabIndex = 77
        Me.btnDefaults.Text = "مقادیر پیش فرض"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'frmSettingServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 408)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettingServices"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "تنظیمات سرویس ها"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDowntxtCreateReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
