Partial Class frmClimat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClimat))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.txmnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.txtStationCode = New System.Windows.Forms.TextBox()
        Me.txtStationName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbMonth = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.chbxSending = New System.Windows.Forms.CheckBox()
        Me.chbxBufr = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtClimat = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSumRain = New System.Windows.Forms.TextBox()
        Me.txtAvgVaper = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRain1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNoDaysSunShine = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNoDaysRain = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAvgMinTemp = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtAvgMaxTemp = New System.Windows.Forms.TextBox()
        Me.txtEnheraf = New System.Windows.Forms.TextBox()
        Me.txtNoDaysVaper = New System.Windows.Forms.TextBox()
        Me.txtPercentSunShine = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtNoDaysTempMin = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtNoDaysTempMax = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtNoDaysTemp = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtAvgTemp = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtAvgPressure = New System.Windows.Forms.TextBox()
        Me.txtAvgQFF = New System.Windows.Forms.TextBox()
        Me.txtNoDaysPressure = New System.Windows.Forms.TextBox()
        Me.txtSumSunShine = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt2TempAvgMax = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt2YearNoVaper = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.txt2YearNoMaxTemp = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.txt2SumRain = New System.Windows.Forms.TextBox()
        Me.txt2VaperAvg = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt2YearNoTemp = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.txt2Rain1 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txt2TempAvgMin = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt2Enheraf = New System.Windows.Forms.TextBox()
        Me.txt2SumSunShine = New System.Windows.Forms.TextBox()
        Me.txt2YearNoPressure = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txt2TempAvg = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txt2PressureAvg = New System.Windows.Forms.TextBox()
        Me.txt2QFF = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txt2YearNoSunShine = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txt2YearFinish = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txt2YearStart = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txt2YaerNoRain = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txt3DayBarf50 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txt3DayBarf10 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt3DayBarf1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txt3DayBarf0 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt3DayRain150 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txt3DayRain100 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txt3DayRain50 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txt3DayRain10 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txt3DayRain5 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txt3DayRain1 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txt3DayDid1000 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txt3DayDid100 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txt3DayDid50 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txt3DayWS30 = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txt3DayWS20 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txt3DayWS10 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txt3DayTempMax0 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txt3DayTempMin0 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txt3DayTemp40 = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txt3DayTemp35 = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txt3DayTemp30 = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txt3DayTemp25 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txt4TempMinRead = New System.Windows.Forms.TextBox()
        Me.txt4TempMaxRead = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.txt4MinTempDay = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.txt4MinTemp = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.txt4DayTagarg = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txt4DayToofan = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txt4MaxTempDay = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txt4MaxTemp = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txt4MaxWSDay = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txt4Gasti = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txt4MinAvgTempDay = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txt4MinAvgTemp = New System.Windows.Forms.TextBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.txt4MaxRainDay = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.txt4MaxRain = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.txt4MaxAvgTempDay = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.txt4MaxAvgTemp = New System.Windows.Forms.TextBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.lblupdateDateTime = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txmnuSettings})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(713, 24)
        Me.MenuStrip1.TabIndex = 2000
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'txmnuSettings
        '
        Me.txmnuSettings.Name = "txmnuSettings"
        Me.txmnuSettings.Size = New System.Drawing.Size(59, 20)
        Me.txmnuSettings.Text = "تنظیمات"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblstatus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbxSending)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbxBufr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtClimat)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(713, 635)
        Me.SplitContainer1.SplitterDistance = 61
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRefresh)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbYear)
        Me.GroupBox1.Controls.Add(Me.txtStationCode)
        Me.GroupBox1.Controls.Add(Me.txtStationName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbMonth)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(713, 61)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "بخش 0"
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(383, 21)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(71, 21)
        Me.btnRefresh.TabIndex = 160
        Me.btnRefresh.Text = "بروز رسانی"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(90, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "کد ایستگاه:"
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Items.AddRange(New Object() {"2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026", "2027", "2028", "2029", "2030", "2031", "2032", "2033", "2034", "2035", "2036", "2037", "2038", "2039", "2040"})
        Me.cmbYear.Location = New System.Drawing.Point(591, 23)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(63, 21)
        Me.cmbYear.Sorted = True
        Me.cmbYear.TabIndex = 2000
        '
        'txtStationCode
        '
        Me.txtStationCode.BackColor = System.Drawing.Color.MistyRose
        Me.txtStationCode.Location = New System.Drawing.Point(15, 24)
        Me.txtStationCode.MaxLength = 5
        Me.txtStationCode.Name = "txtStationCode"
        Me.txtStationCode.Size = New System.Drawing.Size(74, 21)
        Me.txtStationCode.TabIndex = 3
        '
        'txtStationName
        '
        Me.txtStationName.BackColor = System.Drawing.Color.MistyRose
        Me.txtStationName.Location = New System.Drawing.Point(203, 24)
        Me.txtStationName.MaxLength = 8
        Me.txtStationName.Name = "txtStationName"
        Me.txtStationName.Size = New System.Drawing.Size(76, 21)
        Me.txtStationName.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(282, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "نام ایستگاه:"
        '
        'cmbMonth
        '
        Me.cmbMonth.FormattingEnabled = True
        Me.cmbMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.cmbMonth.Location = New System.Drawing.Point(460, 22)
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(41, 21)
        Me.cmbMonth.Sorted = True
        Me.cmbMonth.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(502, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ماه:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(658, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "سال:"
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(245, 545)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(23, 18)
        Me.lblstatus.TabIndex = 164
        Me.lblstatus.Text = "..."
        '
        'chbxSending
        '
        Me.chbxSending.AutoSize = True
        Me.chbxSending.Checked = True
        Me.chbxSending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSending.Location = New System.Drawing.Point(539, 479)
        Me.chbxSending.Name = "chbxSending"
        Me.chbxSending.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxSending.Size = New System.Drawing.Size(78, 17)
        Me.chbxSending.TabIndex = 163
        Me.chbxSending.Text = "ارسال شود"
        Me.chbxSending.UseVisualStyleBackColor = True
        '
        'chbxBufr
        '
        Me.chbxBufr.AutoSize = True
        Me.chbxBufr.Location = New System.Drawing.Point(631, 479)
        Me.chbxBufr.Name = "chbxBufr"
        Me.chbxBufr.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxBufr.Size = New System.Drawing.Size(71, 17)
        Me.chbxBufr.TabIndex = 162
        Me.chbxBufr.Text = "ذخیره بافر"
        Me.chbxBufr.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button2.Location = New System.Drawing.Point(539, 523)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(164, 22)
        Me.Button2.TabIndex = 105
        Me.Button2.Text = "ذخیره  و ارسال کلیما"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button1.Location = New System.Drawing.Point(539, 499)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(164, 22)
        Me.Button1.TabIndex = 104
        Me.Button1.Text = "تولید کلیما"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtClimat
        '
        Me.txtClimat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClimat.Location = New System.Drawing.Point(4, 478)
        Me.txtClimat.Multiline = True
        Me.txtClimat.Name = "txtClimat"
        Me.txtClimat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClimat.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtClimat.Size = New System.Drawing.Size(528, 62)
        Me.txtClimat.TabIndex = 103
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(713, 475)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(705, 449)
        Me.TabPage1.TabIndex = 2000
        Me.TabPage1.Text = "بخش 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtSumRain)
        Me.GroupBox2.Controls.Add(Me.txtAvgVaper)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtRain1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysSunShine)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysRain)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtAvgMinTemp)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtAvgMaxTemp)
        Me.GroupBox2.Controls.Add(Me.txtEnheraf)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysVaper)
        Me.GroupBox2.Controls.Add(Me.txtPercentSunShine)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label65)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysTempMin)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label67)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysTempMax)
        Me.GroupBox2.Controls.Add(Me.Label68)
        Me.GroupBox2.Controls.Add(Me.Label69)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysTemp)
        Me.GroupBox2.Controls.Add(Me.Label71)
        Me.GroupBox2.Controls.Add(Me.Label72)
        Me.GroupBox2.Controls.Add(Me.Label73)
        Me.GroupBox2.Controls.Add(Me.Label74)
        Me.GroupBox2.Controls.Add(Me.Label75)
        Me.GroupBox2.Controls.Add(Me.txtAvgTemp)
        Me.GroupBox2.Controls.Add(Me.Label76)
        Me.GroupBox2.Controls.Add(Me.txtAvgPressure)
        Me.GroupBox2.Controls.Add(Me.txtAvgQFF)
        Me.GroupBox2.Controls.Add(Me.txtNoDaysPressure)
        Me.GroupBox2.Controls.Add(Me.txtSumSunShine)
        Me.GroupBox2.Controls.Add(Me.Label77)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(699, 443)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "بخش 1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Navy
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(403, 410)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 15)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "میلیمتر"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Navy
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label6.Location = New System.Drawing.Point(403, 363)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 15)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "هکتوپاسکال"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSumRain
        '
        Me.txtSumRain.BackColor = System.Drawing.Color.LightCyan
        Me.txtSumRain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSumRain.Location = New System.Drawing.Point(403, 388)
        Me.txtSumRain.MaxLength = 6
        Me.txtSumRain.Name = "txtSumRain"
        Me.txtSumRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSumRain.Size = New System.Drawing.Size(70, 21)
        Me.txtSumRain.TabIndex = 20
        '
        'txtAvgVaper
        '
        Me.txtAvgVaper.BackColor = System.Drawing.Color.LightCyan
        Me.txtAvgVaper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAvgVaper.Location = New System.Drawing.Point(403, 341)
        Me.txtAvgVaper.MaxLength = 6
        Me.txtAvgVaper.Name = "txtAvgVaper"
        Me.txtAvgVaper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvgVaper.Size = New System.Drawing.Size(70, 21)
        Me.txtAvgVaper.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(481, 348)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "متوسط  فشاربخارماهیانه :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(481, 396)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "مجموع بارندگی ماهیانه:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Navy
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(50, 410)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 15)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "روز"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRain1
        '
        Me.txtRain1.BackColor = System.Drawing.Color.LightCyan
        Me.txtRain1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRain1.Location = New System.Drawing.Point(50, 388)
        Me.txtRain1.MaxLength = 2
        Me.txtRain1.Name = "txtRain1"
        Me.txtRain1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRain1.Size = New System.Drawing.Size(70, 21)
        Me.txtRain1.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(126, 396)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 26)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "تعداد روزبا بارندگی بزرگتر" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " یا مساوی 1میلیمتر:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Navy
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(403, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 15)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "روز"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoDaysSunShine
        '
        Me.txtNoDaysSunShine.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysSunShine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysSunShine.Location = New System.Drawing.Point(403, 294)
        Me.txtNoDaysSunShine.MaxLength = 2
        Me.txtNoDaysSunShine.Name = "txtNoDaysSunShine"
        Me.txtNoDaysSunShine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysSunShine.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysSunShine.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(481, 302)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 13)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "تعداد روز ثبت نشده ساعت آفتابی:"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Navy
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(403, 270)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 15)
        Me.Label14.TabIndex = 100
        Me.Label14.Text = "روز"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Navy
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(50, 317)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 15)
        Me.Label13.TabIndex = 100
        Me.Label13.Text = "سلسیوس"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoDaysRain
        '
        Me.txtNoDaysRain.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysRain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysRain.Location = New System.Drawing.Point(403, 248)
        Me.txtNoDaysRain.MaxLength = 2
        Me.txtNoDaysRain.Name = "txtNoDaysRain"
        Me.txtNoDaysRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysRain.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysRain.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(481, 259)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(137, 13)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "تعداد روز ثبت نشده بارندگی:"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Navy
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(403, 224)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 15)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "روز"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Navy
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(50, 271)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 15)
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "سلسیوس"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Navy
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(50, 363)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 15)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "درصد"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Navy
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label24.Location = New System.Drawing.Point(50, 226)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 15)
        Me.Label24.TabIndex = 100
        Me.Label24.Text = "سلسیوس"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtAvgMinTemp
        '
        Me.txtAvgMinTemp.BackColor = System.Drawing.Color.LightCyan
        Me.txtAvgMinTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAvgMinTemp.Location = New System.Drawing.Point(50, 295)
        Me.txtAvgMinTemp.MaxLength = 5
        Me.txtAvgMinTemp.Name = "txtAvgMinTemp"
        Me.txtAvgMinTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvgMinTemp.Size = New System.Drawing.Size(70, 21)
        Me.txtAvgMinTemp.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(126, 308)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(161, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "متوسط  دمای روزانه کمینه در ماه:"
        '
        'txtAvgMaxTemp
        '
        Me.txtAvgMaxTemp.BackColor = System.Drawing.Color.LightCyan
        Me.txtAvgMaxTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAvgMaxTemp.Location = New System.Drawing.Point(50, 249)
        Me.txtAvgMaxTemp.MaxLength = 5
        Me.txtAvgMaxTemp.Name = "txtAvgMaxTemp"
        Me.txtAvgMaxTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvgMaxTemp.Size = New System.Drawing.Size(70, 21)
        Me.txtAvgMaxTemp.TabIndex = 15
        '
        'txtEnheraf
        '
        Me.txtEnheraf.BackColor = System.Drawing.Color.LightCyan
        Me.txtEnheraf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtEnheraf.Location = New System.Drawing.Point(50, 204)
        Me.txtEnheraf.MaxLength = 5
        Me.txtEnheraf.Name = "txtEnheraf"
        Me.txtEnheraf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEnheraf.Size = New System.Drawing.Size(70, 21)
        Me.txtEnheraf.TabIndex = 13
        '
        'txtNoDaysVaper
        '
        Me.txtNoDaysVaper.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysVaper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysVaper.Location = New System.Drawing.Point(403, 202)
        Me.txtNoDaysVaper.MaxLength = 2
        Me.txtNoDaysVaper.Name = "txtNoDaysVaper"
        Me.txtNoDaysVaper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysVaper.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysVaper.TabIndex = 12
        '
        'txtPercentSunShine
        '
        Me.txtPercentSunShine.BackColor = System.Drawing.Color.LightCyan
        Me.txtPercentSunShine.Enabled = False
        Me.txtPercentSunShine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPercentSunShine.Location = New System.Drawing.Point(50, 342)
        Me.txtPercentSunShine.MaxLength = 5
        Me.txtPercentSunShine.Name = "txtPercentSunShine"
        Me.txtPercentSunShine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercentSunShine.Size = New System.Drawing.Size(70, 21)
        Me.txtPercentSunShine.TabIndex = 19
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(126, 212)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(164, 26)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "متوسط روزانه انحراف معیار نسبت " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "به متوسط دمای هوای ماهانه :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(126, 261)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(168, 13)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "متوسط  دمای روزانه بیشینه در ماه:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(481, 210)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(143, 13)
        Me.Label30.TabIndex = 44
        Me.Label30.Text = "تعداد روز ثبت نشده فشاربخار:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(126, 354)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(172, 13)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "درصد ساعت آفتابی نسبت به نرمال:"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Navy
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(403, 178)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 15)
        Me.Label65.TabIndex = 100
        Me.Label65.Text = "روز"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoDaysTempMin
        '
        Me.txtNoDaysTempMin.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysTempMin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysTempMin.Location = New System.Drawing.Point(403, 156)
        Me.txtNoDaysTempMin.MaxLength = 2
        Me.txtNoDaysTempMin.Name = "txtNoDaysTempMin"
        Me.txtNoDaysTempMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysTempMin.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysTempMin.TabIndex = 10
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(481, 167)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(155, 13)
        Me.Label66.TabIndex = 38
        Me.Label66.Text = "تعداد روز ثبت نشده دمای کمینه:"
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Navy
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.White
        Me.Label67.Location = New System.Drawing.Point(403, 133)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(70, 15)
        Me.Label67.TabIndex = 100
        Me.Label67.Text = "روز"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoDaysTempMax
        '
        Me.txtNoDaysTempMax.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysTempMax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysTempMax.Location = New System.Drawing.Point(403, 111)
        Me.txtNoDaysTempMax.MaxLength = 2
        Me.txtNoDaysTempMax.Name = "txtNoDaysTempMax"
        Me.txtNoDaysTempMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysTempMax.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysTempMax.TabIndex = 8
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(481, 119)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(162, 13)
        Me.Label68.TabIndex = 36
        Me.Label68.Text = "تعداد روز ثبت نشده دمای بیشینه:"
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Navy
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.White
        Me.Label69.Location = New System.Drawing.Point(403, 89)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(70, 15)
        Me.Label69.TabIndex = 100
        Me.Label69.Text = "روز"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Navy
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.White
        Me.Label70.Location = New System.Drawing.Point(50, 133)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(70, 15)
        Me.Label70.TabIndex = 100
        Me.Label70.Text = "سلسیوس"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoDaysTemp
        '
        Me.txtNoDaysTemp.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysTemp.Location = New System.Drawing.Point(403, 67)
        Me.txtNoDaysTemp.MaxLength = 2
        Me.txtNoDaysTemp.Name = "txtNoDaysTemp"
        Me.txtNoDaysTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysTemp.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysTemp.TabIndex = 6
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(481, 78)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(145, 13)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "تعداد روز ثبت نشده دمای هوا:"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Navy
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.White
        Me.Label72.Location = New System.Drawing.Point(403, 44)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 15)
        Me.Label72.TabIndex = 100
        Me.Label72.Text = "روز"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Navy
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.White
        Me.Label73.Location = New System.Drawing.Point(50, 88)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(70, 15)
        Me.Label73.TabIndex = 100
        Me.Label73.Text = "هکتوپاسکال"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Navy
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.White
        Me.Label74.Location = New System.Drawing.Point(50, 178)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(70, 15)
        Me.Label74.TabIndex = 100
        Me.Label74.Text = "ساعت"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Navy
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.White
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label75.Location = New System.Drawing.Point(50, 43)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(70, 15)
        Me.Label75.TabIndex = 100
        Me.Label75.Text = "هکتوپاسکال"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtAvgTemp
        '
        Me.txtAvgTemp.BackColor = System.Drawing.Color.LightCyan
        Me.txtAvgTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAvgTemp.Location = New System.Drawing.Point(50, 111)
        Me.txtAvgTemp.MaxLength = 5
        Me.txtAvgTemp.Name = "txtAvgTemp"
        Me.txtAvgTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvgTemp.Size = New System.Drawing.Size(70, 21)
        Me.txtAvgTemp.TabIndex = 9
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(126, 124)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(127, 13)
        Me.Label76.TabIndex = 19
        Me.Label76.Text = "متوسط ماهیانه دمای هوا:"
        '
        'txtAvgPressure
        '
        Me.txtAvgPressure.BackColor = System.Drawing.Color.LightCyan
        Me.txtAvgPressure.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAvgPressure.Location = New System.Drawing.Point(50, 66)
        Me.txtAvgPressure.MaxLength = 6
        Me.txtAvgPressure.Name = "txtAvgPressure"
        Me.txtAvgPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvgPressure.Size = New System.Drawing.Size(70, 21)
        Me.txtAvgPressure.TabIndex = 7
        '
        'txtAvgQFF
        '
        Me.txtAvgQFF.BackColor = System.Drawing.Color.LightCyan
        Me.txtAvgQFF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAvgQFF.Location = New System.Drawing.Point(50, 21)
        Me.txtAvgQFF.MaxLength = 6
        Me.txtAvgQFF.Name = "txtAvgQFF"
        Me.txtAvgQFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvgQFF.Size = New System.Drawing.Size(70, 21)
        Me.txtAvgQFF.TabIndex = 5
        '
        'txtNoDaysPressure
        '
        Me.txtNoDaysPressure.BackColor = System.Drawing.Color.LightCyan
        Me.txtNoDaysPressure.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNoDaysPressure.Location = New System.Drawing.Point(403, 22)
        Me.txtNoDaysPressure.MaxLength = 2
        Me.txtNoDaysPressure.Name = "txtNoDaysPressure"
        Me.txtNoDaysPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoDaysPressure.Size = New System.Drawing.Size(70, 21)
        Me.txtNoDaysPressure.TabIndex = 4
        '
        'txtSumSunShine
        '
        Me.txtSumSunShine.BackColor = System.Drawing.Color.LightCyan
        Me.txtSumSunShine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSumSunShine.Location = New System.Drawing.Point(50, 157)
        Me.txtSumSunShine.MaxLength = 5
        Me.txtSumSunShine.Name = "txtSumSunShine"
        Me.txtSumSunShine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSumSunShine.Size = New System.Drawing.Size(70, 21)
        Me.txtSumSunShine.TabIndex = 11
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(126, 32)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(131, 13)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "متوسط ماهیانه فشار QFF:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(126, 78)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(127, 13)
        Me.Label78.TabIndex = 10
        Me.Label78.Text = "متوسط ماهیانه فشار هوا:"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(481, 30)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(145, 13)
        Me.Label79.TabIndex = 9
        Me.Label79.Text = "تعداد روز ثبت نشده فشار هوا:"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(126, 169)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(109, 13)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "مجموع ساعت آفتابی:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(705, 449)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "بخش 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label112)
        Me.GroupBox3.Controls.Add(Me.Label113)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txt2TempAvgMax)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txt2YearNoVaper)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label144)
        Me.GroupBox3.Controls.Add(Me.txt2YearNoMaxTemp)
        Me.GroupBox3.Controls.Add(Me.Label143)
        Me.GroupBox3.Controls.Add(Me.Label145)
        Me.GroupBox3.Controls.Add(Me.txt2SumRain)
        Me.GroupBox3.Controls.Add(Me.txt2VaperAvg)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txt2YearNoTemp)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label147)
        Me.GroupBox3.Controls.Add(Me.txt2Rain1)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label146)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.txt2TempAvgMin)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txt2Enheraf)
        Me.GroupBox3.Controls.Add(Me.txt2SumSunShine)
        Me.GroupBox3.Controls.Add(Me.txt2YearNoPressure)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label148)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.txt2TempAvg)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.txt2PressureAvg)
        Me.GroupBox3.Controls.Add(Me.txt2QFF)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.Label81)
        Me.GroupBox3.Controls.Add(Me.Label82)
        Me.GroupBox3.Controls.Add(Me.Label83)
        Me.GroupBox3.Controls.Add(Me.txt2YearNoSunShine)
        Me.GroupBox3.Controls.Add(Me.Label84)
        Me.GroupBox3.Controls.Add(Me.txt2YearFinish)
        Me.GroupBox3.Controls.Add(Me.Label85)
        Me.GroupBox3.Controls.Add(Me.txt2YearStart)
        Me.GroupBox3.Controls.Add(Me.Label86)
        Me.GroupBox3.Controls.Add(Me.txt2YaerNoRain)
        Me.GroupBox3.Controls.Add(Me.Label87)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(699, 443)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "بخش 2"
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.Teal
        Me.Label112.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(46, 366)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(70, 15)
        Me.Label112.TabIndex = 109
        Me.Label112.Text = "سال"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Teal
        Me.Label113.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(46, 417)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(70, 15)
        Me.Label113.TabIndex = 110
        Me.Label113.Text = "سال"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Teal
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(46, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 15)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "سلسیوس"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt2TempAvgMax
        '
        Me.txt2TempAvgMax.BackColor = System.Drawing.Color.Honeydew
        Me.txt2TempAvgMax.Location = New System.Drawing.Point(46, 46)
        Me.txt2TempAvgMax.MaxLength = 5
        Me.txt2TempAvgMax.Name = "txt2TempAvgMax"
        Me.txt2TempAvgMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2TempAvgMax.Size = New System.Drawing.Size(70, 21)
        Me.txt2TempAvgMax.TabIndex = 25
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Teal
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(46, 218)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 15)
        Me.Label18.TabIndex = 100
        Me.Label18.Text = "میلیمتر"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt2YearNoVaper
        '
        Me.txt2YearNoVaper.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearNoVaper.Location = New System.Drawing.Point(46, 396)
        Me.txt2YearNoVaper.MaxLength = 3
        Me.txt2YearNoVaper.Name = "txt2YearNoVaper"
        Me.txt2YearNoVaper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearNoVaper.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearNoVaper.TabIndex = 35
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Teal
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label19.Location = New System.Drawing.Point(413, 220)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 15)
        Me.Label19.TabIndex = 100
        Me.Label19.Text = "هکتوپاسکال"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(123, 402)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(142, 26)
        Me.Label144.TabIndex = 107
        Me.Label144.Text = "تعدادسالهای بدون دوره مرجع " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "از محاسبه فشار بخار نرمال:"
        '
        'txt2YearNoMaxTemp
        '
        Me.txt2YearNoMaxTemp.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearNoMaxTemp.Location = New System.Drawing.Point(46, 344)
        Me.txt2YearNoMaxTemp.MaxLength = 3
        Me.txt2YearNoMaxTemp.Name = "txt2YearNoMaxTemp"
        Me.txt2YearNoMaxTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearNoMaxTemp.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearNoMaxTemp.TabIndex = 35
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(123, 349)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(151, 26)
        Me.Label143.TabIndex = 108
        Me.Label143.Text = "تعدادسالهای بدون دوره مرجع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " از محاسبه دمای بیشینه نرمال:"
        '
        'Label145
        '
        Me.Label145.BackColor = System.Drawing.Color.Teal
        Me.Label145.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.White
        Me.Label145.Location = New System.Drawing.Point(413, 419)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(70, 15)
        Me.Label145.TabIndex = 112
        Me.Label145.Text = "سال"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt2SumRain
        '
        Me.txt2SumRain.BackColor = System.Drawing.Color.Honeydew
        Me.txt2SumRain.Location = New System.Drawing.Point(46, 196)
        Me.txt2SumRain.MaxLength = 6
        Me.txt2SumRain.Name = "txt2SumRain"
        Me.txt2SumRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2SumRain.Size = New System.Drawing.Size(70, 21)
        Me.txt2SumRain.TabIndex = 31
        '
        'txt2VaperAvg
        '
        Me.txt2VaperAvg.BackColor = System.Drawing.Color.Honeydew
        Me.txt2VaperAvg.Location = New System.Drawing.Point(413, 198)
        Me.txt2VaperAvg.MaxLength = 6
        Me.txt2VaperAvg.Name = "txt2VaperAvg"
        Me.txt2VaperAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2VaperAvg.Size = New System.Drawing.Size(70, 21)
        Me.txt2VaperAvg.TabIndex = 30
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(488, 211)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 13)
        Me.Label20.TabIndex = 85
        Me.Label20.Text = "متوسط  فشاربخارماهیانه :"
        '
        'txt2YearNoTemp
        '
        Me.txt2YearNoTemp.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearNoTemp.Location = New System.Drawing.Point(413, 397)
        Me.txt2YearNoTemp.MaxLength = 3
        Me.txt2YearNoTemp.Name = "txt2YearNoTemp"
        Me.txt2YearNoTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearNoTemp.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearNoTemp.TabIndex = 35
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(123, 205)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 13)
        Me.Label22.TabIndex = 86
        Me.Label22.Text = "مجموع بارندگی ماهیانه:"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Teal
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(46, 316)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 15)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "روز"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(488, 402)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(148, 26)
        Me.Label147.TabIndex = 106
        Me.Label147.Text = "تعدادسال های بدون دوره مرجع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " از محاسبه دمای هوای نرمال:"
        '
        'txt2Rain1
        '
        Me.txt2Rain1.BackColor = System.Drawing.Color.Honeydew
        Me.txt2Rain1.Location = New System.Drawing.Point(46, 294)
        Me.txt2Rain1.MaxLength = 4
        Me.txt2Rain1.Name = "txt2Rain1"
        Me.txt2Rain1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2Rain1.Size = New System.Drawing.Size(70, 21)
        Me.txt2Rain1.TabIndex = 35
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(123, 301)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 26)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "تعداد روزبا بارندگی بزرگتر" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " یا مساوی 1میلیمتر:"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Teal
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(46, 118)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 15)
        Me.Label31.TabIndex = 100
        Me.Label31.Text = "سلسیوس"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label146
        '
        Me.Label146.BackColor = System.Drawing.Color.Teal
        Me.Label146.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.White
        Me.Label146.Location = New System.Drawing.Point(413, 368)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(70, 15)
        Me.Label146.TabIndex = 111
        Me.Label146.Text = "سال"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Teal
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(46, 169)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 15)
        Me.Label33.TabIndex = 100
        Me.Label33.Text = "درصد"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Teal
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label34.Location = New System.Drawing.Point(413, 269)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 15)
        Me.Label34.TabIndex = 100
        Me.Label34.Text = "سلسیوس"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt2TempAvgMin
        '
        Me.txt2TempAvgMin.BackColor = System.Drawing.Color.Honeydew
        Me.txt2TempAvgMin.Location = New System.Drawing.Point(46, 96)
        Me.txt2TempAvgMin.MaxLength = 5
        Me.txt2TempAvgMin.Name = "txt2TempAvgMin"
        Me.txt2TempAvgMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2TempAvgMin.Size = New System.Drawing.Size(70, 21)
        Me.txt2TempAvgMin.TabIndex = 27
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(123, 106)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(161, 13)
        Me.Label35.TabIndex = 77
        Me.Label35.Text = "متوسط  دمای روزانه کمینه در ماه:"
        '
        'txt2Enheraf
        '
        Me.txt2Enheraf.BackColor = System.Drawing.Color.Honeydew
        Me.txt2Enheraf.Location = New System.Drawing.Point(413, 247)
        Me.txt2Enheraf.MaxLength = 5
        Me.txt2Enheraf.Name = "txt2Enheraf"
        Me.txt2Enheraf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2Enheraf.Size = New System.Drawing.Size(70, 21)
        Me.txt2Enheraf.TabIndex = 32
        '
        'txt2SumSunShine
        '
        Me.txt2SumSunShine.BackColor = System.Drawing.Color.Honeydew
        Me.txt2SumSunShine.Location = New System.Drawing.Point(46, 148)
        Me.txt2SumSunShine.MaxLength = 5
        Me.txt2SumSunShine.Name = "txt2SumSunShine"
        Me.txt2SumSunShine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2SumSunShine.Size = New System.Drawing.Size(70, 21)
        Me.txt2SumSunShine.TabIndex = 29
        '
        'txt2YearNoPressure
        '
        Me.txt2YearNoPressure.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearNoPressure.Location = New System.Drawing.Point(413, 346)
        Me.txt2YearNoPressure.MaxLength = 3
        Me.txt2YearNoPressure.Name = "txt2YearNoPressure"
        Me.txt2YearNoPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearNoPressure.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearNoPressure.TabIndex = 35
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(488, 254)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(164, 26)
        Me.Label36.TabIndex = 74
        Me.Label36.Text = "متوسط روزانه انحراف معیار نسبت " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "به متوسط دمای هوای ماهانه :"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(123, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(168, 13)
        Me.Label37.TabIndex = 75
        Me.Label37.Text = "متوسط  دمای روزانه بیشینه در ماه:"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(488, 352)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(139, 26)
        Me.Label148.TabIndex = 105
        Me.Label148.Text = "تعدادسالهای بدون دوره " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "مرجع از محاسبه فشار نرمال:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(123, 159)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(137, 13)
        Me.Label38.TabIndex = 72
        Me.Label38.Text = "مجموع مقدار ساعت آفتابی:"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Teal
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(413, 169)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(70, 15)
        Me.Label39.TabIndex = 100
        Me.Label39.Text = "سلسیوس"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Teal
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(413, 118)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(70, 15)
        Me.Label40.TabIndex = 100
        Me.Label40.Text = "هکتوپاسکال"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Teal
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label41.Location = New System.Drawing.Point(413, 68)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 15)
        Me.Label41.TabIndex = 100
        Me.Label41.Text = "هکتوپاسکال"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt2TempAvg
        '
        Me.txt2TempAvg.BackColor = System.Drawing.Color.Honeydew
        Me.txt2TempAvg.Location = New System.Drawing.Point(413, 147)
        Me.txt2TempAvg.MaxLength = 5
        Me.txt2TempAvg.Name = "txt2TempAvg"
        Me.txt2TempAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2TempAvg.Size = New System.Drawing.Size(70, 21)
        Me.txt2TempAvg.TabIndex = 28
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(488, 153)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(127, 13)
        Me.Label54.TabIndex = 40
        Me.Label54.Text = "متوسط ماهیانه دمای هوا:"
        '
        'txt2PressureAvg
        '
        Me.txt2PressureAvg.BackColor = System.Drawing.Color.Honeydew
        Me.txt2PressureAvg.Location = New System.Drawing.Point(413, 96)
        Me.txt2PressureAvg.MaxLength = 6
        Me.txt2PressureAvg.Name = "txt2PressureAvg"
        Me.txt2PressureAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2PressureAvg.Size = New System.Drawing.Size(70, 21)
        Me.txt2PressureAvg.TabIndex = 26
        '
        'txt2QFF
        '
        Me.txt2QFF.BackColor = System.Drawing.Color.Honeydew
        Me.txt2QFF.Location = New System.Drawing.Point(413, 46)
        Me.txt2QFF.MaxLength = 6
        Me.txt2QFF.Name = "txt2QFF"
        Me.txt2QFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2QFF.Size = New System.Drawing.Size(70, 21)
        Me.txt2QFF.TabIndex = 24
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(488, 56)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(131, 13)
        Me.Label55.TabIndex = 36
        Me.Label55.Text = "متوسط ماهیانه فشار QFF:"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(488, 107)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(127, 13)
        Me.Label81.TabIndex = 37
        Me.Label81.Text = "متوسط ماهیانه فشار هوا:"
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Teal
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(46, 267)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(70, 15)
        Me.Label82.TabIndex = 100
        Me.Label82.Text = "سال"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Teal
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(413, 319)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(70, 15)
        Me.Label83.TabIndex = 100
        Me.Label83.Text = "سال"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt2YearNoSunShine
        '
        Me.txt2YearNoSunShine.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearNoSunShine.Location = New System.Drawing.Point(46, 245)
        Me.txt2YearNoSunShine.MaxLength = 3
        Me.txt2YearNoSunShine.Name = "txt2YearNoSunShine"
        Me.txt2YearNoSunShine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearNoSunShine.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearNoSunShine.TabIndex = 33
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(123, 250)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(162, 26)
        Me.Label84.TabIndex = 27
        Me.Label84.Text = "تعدادسالهای بدون دوره مرجع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " از محاسبه مجموع ساعت آفتابی:"
        '
        'txt2YearFinish
        '
        Me.txt2YearFinish.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearFinish.Location = New System.Drawing.Point(46, 16)
        Me.txt2YearFinish.MaxLength = 4
        Me.txt2YearFinish.Name = "txt2YearFinish"
        Me.txt2YearFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearFinish.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearFinish.TabIndex = 23
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(123, 20)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(103, 13)
        Me.Label85.TabIndex = 25
        Me.Label85.Text = "سال پایان دوره مرجع:"
        '
        'txt2YearStart
        '
        Me.txt2YearStart.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YearStart.Location = New System.Drawing.Point(413, 16)
        Me.txt2YearStart.MaxLength = 4
        Me.txt2YearStart.Name = "txt2YearStart"
        Me.txt2YearStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YearStart.Size = New System.Drawing.Size(70, 21)
        Me.txt2YearStart.TabIndex = 22
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(488, 20)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(112, 13)
        Me.Label86.TabIndex = 23
        Me.Label86.Text = "سال شروع دوره مرجع:"
        '
        'txt2YaerNoRain
        '
        Me.txt2YaerNoRain.BackColor = System.Drawing.Color.Honeydew
        Me.txt2YaerNoRain.Location = New System.Drawing.Point(413, 296)
        Me.txt2YaerNoRain.MaxLength = 4
        Me.txt2YaerNoRain.Name = "txt2YaerNoRain"
        Me.txt2YaerNoRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2YaerNoRain.Size = New System.Drawing.Size(70, 21)
        Me.txt2YaerNoRain.TabIndex = 34
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(488, 302)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(138, 26)
        Me.Label87.TabIndex = 6
        Me.Label87.Text = "تعدادسالهای بدون دوره " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "مرجع از محاسبه بارش نرمال:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(705, 449)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "بخش 3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.txt3DayBarf50)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.txt3DayBarf10)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.txt3DayBarf1)
        Me.GroupBox5.Controls.Add(Me.Label50)
        Me.GroupBox5.Controls.Add(Me.Label51)
        Me.GroupBox5.Controls.Add(Me.txt3DayBarf0)
        Me.GroupBox5.Controls.Add(Me.Label52)
        Me.GroupBox5.Controls.Add(Me.Label53)
        Me.GroupBox5.Controls.Add(Me.txt3DayRain150)
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.txt3DayRain100)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.txt3DayRain50)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.txt3DayRain10)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.txt3DayRain5)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.Label88)
        Me.GroupBox5.Controls.Add(Me.txt3DayRain1)
        Me.GroupBox5.Controls.Add(Me.Label89)
        Me.GroupBox5.Controls.Add(Me.Label90)
        Me.GroupBox5.Controls.Add(Me.txt3DayDid1000)
        Me.GroupBox5.Controls.Add(Me.Label91)
        Me.GroupBox5.Controls.Add(Me.Label92)
        Me.GroupBox5.Controls.Add(Me.txt3DayDid100)
        Me.GroupBox5.Controls.Add(Me.Label93)
        Me.GroupBox5.Controls.Add(Me.Label94)
        Me.GroupBox5.Controls.Add(Me.txt3DayDid50)
        Me.GroupBox5.Controls.Add(Me.Label95)
        Me.GroupBox5.Controls.Add(Me.txt3DayWS30)
        Me.GroupBox5.Controls.Add(Me.Label96)
        Me.GroupBox5.Controls.Add(Me.txt3DayWS20)
        Me.GroupBox5.Controls.Add(Me.Label97)
        Me.GroupBox5.Controls.Add(Me.Label98)
        Me.GroupBox5.Controls.Add(Me.txt3DayWS10)
        Me.GroupBox5.Controls.Add(Me.Label99)
        Me.GroupBox5.Controls.Add(Me.Label100)
        Me.GroupBox5.Controls.Add(Me.txt3DayTempMax0)
        Me.GroupBox5.Controls.Add(Me.Label101)
        Me.GroupBox5.Controls.Add(Me.Label102)
        Me.GroupBox5.Controls.Add(Me.txt3DayTempMin0)
        Me.GroupBox5.Controls.Add(Me.Label103)
        Me.GroupBox5.Controls.Add(Me.Label104)
        Me.GroupBox5.Controls.Add(Me.txt3DayTemp40)
        Me.GroupBox5.Controls.Add(Me.Label105)
        Me.GroupBox5.Controls.Add(Me.Label106)
        Me.GroupBox5.Controls.Add(Me.txt3DayTemp35)
        Me.GroupBox5.Controls.Add(Me.Label107)
        Me.GroupBox5.Controls.Add(Me.Label108)
        Me.GroupBox5.Controls.Add(Me.txt3DayTemp30)
        Me.GroupBox5.Controls.Add(Me.Label109)
        Me.GroupBox5.Controls.Add(Me.Label110)
        Me.GroupBox5.Controls.Add(Me.txt3DayTemp25)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(705, 449)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "بخش 3"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(305, 148)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(142, 26)
        Me.Label42.TabIndex = 148
        Me.Label42.Text = "تعداد روزهای با سرعت باد " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "بزرگتریا مساوی 30 متربرثانیه:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(305, 93)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(142, 26)
        Me.Label43.TabIndex = 147
        Me.Label43.Text = "تعداد روزهای با سرعت باد " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "بزرگتریا مساوی 20 متربرثانیه:"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Purple
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(8, 416)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(50, 15)
        Me.Label44.TabIndex = 146
        Me.Label44.Text = "روز"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(63, 401)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(122, 26)
        Me.Label45.TabIndex = 144
        Me.Label45.Text = "تعداد روزهای با عمق " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "برف بیش از 50 سانتیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayBarf50
        '
        Me.txt3DayBarf50.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayBarf50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayBarf50.Location = New System.Drawing.Point(8, 394)
        Me.txt3DayBarf50.MaxLength = 2
        Me.txt3DayBarf50.Name = "txt3DayBarf50"
        Me.txt3DayBarf50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayBarf50.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayBarf50.TabIndex = 57
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Purple
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(497, 375)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 15)
        Me.Label46.TabIndex = 143
        Me.Label46.Text = "روز"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(553, 359)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(122, 26)
        Me.Label47.TabIndex = 141
        Me.Label47.Text = "تعداد روزهای با عمق " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "برف بیش از 10 سانتیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayBarf10
        '
        Me.txt3DayBarf10.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayBarf10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayBarf10.Location = New System.Drawing.Point(497, 353)
        Me.txt3DayBarf10.MaxLength = 2
        Me.txt3DayBarf10.Name = "txt3DayBarf10"
        Me.txt3DayBarf10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayBarf10.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayBarf10.TabIndex = 56
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Purple
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(250, 381)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 15)
        Me.Label48.TabIndex = 140
        Me.Label48.Text = "روز"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(305, 366)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(119, 26)
        Me.Label49.TabIndex = 138
        Me.Label49.Text = "تعداد روزهای با عمق " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "برف بیش از 1  سانتیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayBarf1
        '
        Me.txt3DayBarf1.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayBarf1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayBarf1.Location = New System.Drawing.Point(250, 359)
        Me.txt3DayBarf1.MaxLength = 2
        Me.txt3DayBarf1.Name = "txt3DayBarf1"
        Me.txt3DayBarf1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayBarf1.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayBarf1.TabIndex = 55
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Purple
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(8, 359)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 15)
        Me.Label50.TabIndex = 137
        Me.Label50.Text = "روز"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(63, 345)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(119, 26)
        Me.Label51.TabIndex = 135
        Me.Label51.Text = "تعداد روزهای با عمق" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " برف بیش از 0 سانتیمتر:"
        '
        'txt3DayBarf0
        '
        Me.txt3DayBarf0.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayBarf0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayBarf0.Location = New System.Drawing.Point(8, 337)
        Me.txt3DayBarf0.MaxLength = 2
        Me.txt3DayBarf0.Name = "txt3DayBarf0"
        Me.txt3DayBarf0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayBarf0.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayBarf0.TabIndex = 54
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Purple
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Location = New System.Drawing.Point(8, 307)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(50, 15)
        Me.Label52.TabIndex = 134
        Me.Label52.Text = "روز"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(63, 292)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(140, 26)
        Me.Label53.TabIndex = 132
        Me.Label53.Text = "تعداد روزهای بابارندگی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " بزرگتریامساوی 150 میلیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayRain150
        '
        Me.txt3DayRain150.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayRain150.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayRain150.Location = New System.Drawing.Point(8, 285)
        Me.txt3DayRain150.MaxLength = 2
        Me.txt3DayRain150.Name = "txt3DayRain150"
        Me.txt3DayRain150.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayRain150.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayRain150.TabIndex = 53
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Purple
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(8, 256)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(50, 15)
        Me.Label56.TabIndex = 131
        Me.Label56.Text = "روز"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(63, 241)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(140, 26)
        Me.Label57.TabIndex = 129
        Me.Label57.Text = "تعداد روزهای بابارندگی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " بزرگتریامساوی 100 میلیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayRain100
        '
        Me.txt3DayRain100.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayRain100.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayRain100.Location = New System.Drawing.Point(8, 234)
        Me.txt3DayRain100.MaxLength = 2
        Me.txt3DayRain100.Name = "txt3DayRain100"
        Me.txt3DayRain100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayRain100.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayRain100.TabIndex = 52
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Purple
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(8, 206)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(50, 15)
        Me.Label58.TabIndex = 128
        Me.Label58.Text = "روز"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(63, 191)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(134, 26)
        Me.Label59.TabIndex = 126
        Me.Label59.Text = "تعداد روزهای بابارندگی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " بزرگتریامساوی 50 میلیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayRain50
        '
        Me.txt3DayRain50.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayRain50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayRain50.Location = New System.Drawing.Point(8, 184)
        Me.txt3DayRain50.MaxLength = 2
        Me.txt3DayRain50.Name = "txt3DayRain50"
        Me.txt3DayRain50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayRain50.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayRain50.TabIndex = 51
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Purple
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(8, 156)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(50, 15)
        Me.Label60.TabIndex = 125
        Me.Label60.Text = "روز"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(63, 141)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(134, 26)
        Me.Label61.TabIndex = 123
        Me.Label61.Text = "تعداد روزهای بابارندگی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " بزرگتریامساوی 10 میلیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayRain10
        '
        Me.txt3DayRain10.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayRain10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayRain10.Location = New System.Drawing.Point(8, 134)
        Me.txt3DayRain10.MaxLength = 2
        Me.txt3DayRain10.Name = "txt3DayRain10"
        Me.txt3DayRain10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayRain10.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayRain10.TabIndex = 50
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Purple
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(8, 106)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(50, 15)
        Me.Label62.TabIndex = 119
        Me.Label62.Text = "روز"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(63, 91)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(128, 26)
        Me.Label63.TabIndex = 117
        Me.Label63.Text = "تعداد روزهای بابارندگی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " بزرگتریامساوی 5 میلیمتر:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt3DayRain5
        '
        Me.txt3DayRain5.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayRain5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayRain5.Location = New System.Drawing.Point(8, 84)
        Me.txt3DayRain5.MaxLength = 2
        Me.txt3DayRain5.Name = "txt3DayRain5"
        Me.txt3DayRain5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayRain5.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayRain5.TabIndex = 49
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Purple
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(8, 57)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 15)
        Me.Label64.TabIndex = 116
        Me.Label64.Text = "روز"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(63, 42)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(128, 26)
        Me.Label88.TabIndex = 114
        Me.Label88.Text = "تعداد روزهای بابارندگی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " بزرگتریامساوی 1 میلیمتر:"
        '
        'txt3DayRain1
        '
        Me.txt3DayRain1.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayRain1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayRain1.Location = New System.Drawing.Point(8, 35)
        Me.txt3DayRain1.MaxLength = 2
        Me.txt3DayRain1.Name = "txt3DayRain1"
        Me.txt3DayRain1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayRain1.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayRain1.TabIndex = 48
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Purple
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.White
        Me.Label89.Location = New System.Drawing.Point(250, 326)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(50, 15)
        Me.Label89.TabIndex = 113
        Me.Label89.Text = "روز"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(305, 311)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(115, 26)
        Me.Label90.TabIndex = 111
        Me.Label90.Text = "تعداد روزهای با دید" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "افقی کمتر از 1000 متر:"
        '
        'txt3DayDid1000
        '
        Me.txt3DayDid1000.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayDid1000.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayDid1000.Location = New System.Drawing.Point(250, 304)
        Me.txt3DayDid1000.MaxLength = 2
        Me.txt3DayDid1000.Name = "txt3DayDid1000"
        Me.txt3DayDid1000.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayDid1000.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayDid1000.TabIndex = 47
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Purple
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.White
        Me.Label91.Location = New System.Drawing.Point(249, 272)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(50, 15)
        Me.Label91.TabIndex = 110
        Me.Label91.Text = "روز"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(305, 257)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(109, 26)
        Me.Label92.TabIndex = 108
        Me.Label92.Text = "تعداد روزهای با دید" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "افقی کمتر از 100 متر:"
        '
        'txt3DayDid100
        '
        Me.txt3DayDid100.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayDid100.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayDid100.Location = New System.Drawing.Point(249, 250)
        Me.txt3DayDid100.MaxLength = 2
        Me.txt3DayDid100.Name = "txt3DayDid100"
        Me.txt3DayDid100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayDid100.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayDid100.TabIndex = 46
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Purple
        Me.Label93.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.White
        Me.Label93.Location = New System.Drawing.Point(250, 219)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(50, 15)
        Me.Label93.TabIndex = 107
        Me.Label93.Text = "روز"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(305, 204)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(103, 26)
        Me.Label94.TabIndex = 105
        Me.Label94.Text = "تعداد روزهای با دید" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "افقی کمتر از 50 متر:"
        '
        'txt3DayDid50
        '
        Me.txt3DayDid50.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayDid50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayDid50.Location = New System.Drawing.Point(250, 197)
        Me.txt3DayDid50.MaxLength = 2
        Me.txt3DayDid50.Name = "txt3DayDid50"
        Me.txt3DayDid50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayDid50.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayDid50.TabIndex = 45
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Purple
        Me.Label95.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(250, 165)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(50, 15)
        Me.Label95.TabIndex = 104
        Me.Label95.Text = "روز"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt3DayWS30
        '
        Me.txt3DayWS30.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayWS30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayWS30.Location = New System.Drawing.Point(250, 143)
        Me.txt3DayWS30.MaxLength = 2
        Me.txt3DayWS30.Name = "txt3DayWS30"
        Me.txt3DayWS30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayWS30.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayWS30.TabIndex = 44
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Purple
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(250, 111)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(50, 15)
        Me.Label96.TabIndex = 101
        Me.Label96.Text = "روز"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt3DayWS20
        '
        Me.txt3DayWS20.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayWS20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayWS20.Location = New System.Drawing.Point(250, 89)
        Me.txt3DayWS20.MaxLength = 2
        Me.txt3DayWS20.Name = "txt3DayWS20"
        Me.txt3DayWS20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayWS20.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayWS20.TabIndex = 43
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Purple
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(251, 57)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(50, 15)
        Me.Label97.TabIndex = 95
        Me.Label97.Text = "روز"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(305, 42)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(142, 26)
        Me.Label98.TabIndex = 93
        Me.Label98.Text = "تعداد روزهای با سرعت باد " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "بزرگتریا مساوی 10 متربرثانیه:"
        '
        'txt3DayWS10
        '
        Me.txt3DayWS10.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayWS10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayWS10.Location = New System.Drawing.Point(251, 35)
        Me.txt3DayWS10.MaxLength = 2
        Me.txt3DayWS10.Name = "txt3DayWS10"
        Me.txt3DayWS10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayWS10.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayWS10.TabIndex = 42
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Purple
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(497, 321)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 15)
        Me.Label99.TabIndex = 92
        Me.Label99.Text = "روز"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(553, 306)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(133, 26)
        Me.Label100.TabIndex = 90
        Me.Label100.Text = "تعداد روزهای با دمای حدکثر" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " کمتر از 0سلسیوس:"
        '
        'txt3DayTempMax0
        '
        Me.txt3DayTempMax0.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayTempMax0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayTempMax0.Location = New System.Drawing.Point(497, 299)
        Me.txt3DayTempMax0.MaxLength = 2
        Me.txt3DayTempMax0.Name = "txt3DayTempMax0"
        Me.txt3DayTempMax0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayTempMax0.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayTempMax0.TabIndex = 41
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Purple
        Me.Label101.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.White
        Me.Label101.Location = New System.Drawing.Point(497, 267)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(50, 15)
        Me.Label101.TabIndex = 89
        Me.Label101.Text = "روز"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(553, 252)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(138, 26)
        Me.Label102.TabIndex = 87
        Me.Label102.Text = "تعداد روزهای با دمای حداقل " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "کمتر از 0سلسیوس:"
        '
        'txt3DayTempMin0
        '
        Me.txt3DayTempMin0.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayTempMin0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayTempMin0.Location = New System.Drawing.Point(497, 245)
        Me.txt3DayTempMin0.MaxLength = 2
        Me.txt3DayTempMin0.Name = "txt3DayTempMin0"
        Me.txt3DayTempMin0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayTempMin0.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayTempMin0.TabIndex = 40
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Purple
        Me.Label103.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.White
        Me.Label103.Location = New System.Drawing.Point(497, 214)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(50, 15)
        Me.Label103.TabIndex = 86
        Me.Label103.Text = "روز"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(553, 205)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(141, 26)
        Me.Label104.TabIndex = 84
        Me.Label104.Text = "تعداد روزهای با دمای بزرگتر یا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " مساوی 40سلسیوس:"
        '
        'txt3DayTemp40
        '
        Me.txt3DayTemp40.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayTemp40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayTemp40.Location = New System.Drawing.Point(497, 195)
        Me.txt3DayTemp40.MaxLength = 2
        Me.txt3DayTemp40.Name = "txt3DayTemp40"
        Me.txt3DayTemp40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayTemp40.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayTemp40.TabIndex = 39
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Purple
        Me.Label105.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.White
        Me.Label105.Location = New System.Drawing.Point(497, 163)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(50, 15)
        Me.Label105.TabIndex = 83
        Me.Label105.Text = "روز"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(553, 152)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(141, 26)
        Me.Label106.TabIndex = 81
        Me.Label106.Text = "تعداد روزهای با دمای بزرگتر یا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " مساوی 35سلسیوس:"
        '
        'txt3DayTemp35
        '
        Me.txt3DayTemp35.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayTemp35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayTemp35.Location = New System.Drawing.Point(497, 141)
        Me.txt3DayTemp35.MaxLength = 2
        Me.txt3DayTemp35.Name = "txt3DayTemp35"
        Me.txt3DayTemp35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayTemp35.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayTemp35.TabIndex = 38
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Purple
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.White
        Me.Label107.Location = New System.Drawing.Point(497, 109)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(50, 15)
        Me.Label107.TabIndex = 80
        Me.Label107.Text = "روز"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(553, 94)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(144, 26)
        Me.Label108.TabIndex = 78
        Me.Label108.Text = "تعداد روزهای با دمای بزرگتر یا " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "مساوی 30سلسیوس:"
        '
        'txt3DayTemp30
        '
        Me.txt3DayTemp30.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayTemp30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayTemp30.Location = New System.Drawing.Point(497, 87)
        Me.txt3DayTemp30.MaxLength = 2
        Me.txt3DayTemp30.Name = "txt3DayTemp30"
        Me.txt3DayTemp30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayTemp30.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayTemp30.TabIndex = 37
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Purple
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.White
        Me.Label109.Location = New System.Drawing.Point(497, 57)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(50, 15)
        Me.Label109.TabIndex = 63
        Me.Label109.Text = "روز"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(553, 42)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(141, 26)
        Me.Label110.TabIndex = 60
        Me.Label110.Text = "تعداد روزهای با دمای بزرگتر یا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " مساوی 25سلسیوس:"
        '
        'txt3DayTemp25
        '
        Me.txt3DayTemp25.BackColor = System.Drawing.Color.LavenderBlush
        Me.txt3DayTemp25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt3DayTemp25.Location = New System.Drawing.Point(497, 35)
        Me.txt3DayTemp25.MaxLength = 2
        Me.txt3DayTemp25.Name = "txt3DayTemp25"
        Me.txt3DayTemp25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3DayTemp25.Size = New System.Drawing.Size(50, 21)
        Me.txt3DayTemp25.TabIndex = 36
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(705, 449)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "بخش 4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox4.Controls.Add(Me.Label111)
        Me.GroupBox4.Controls.Add(Me.txt4TempMinRead)
        Me.GroupBox4.Controls.Add(Me.txt4TempMaxRead)
        Me.GroupBox4.Controls.Add(Me.Label114)
        Me.GroupBox4.Controls.Add(Me.Label115)
        Me.GroupBox4.Controls.Add(Me.txt4MinTempDay)
        Me.GroupBox4.Controls.Add(Me.Label116)
        Me.GroupBox4.Controls.Add(Me.Label117)
        Me.GroupBox4.Controls.Add(Me.txt4MinTemp)
        Me.GroupBox4.Controls.Add(Me.Label118)
        Me.GroupBox4.Controls.Add(Me.Label119)
        Me.GroupBox4.Controls.Add(Me.Label120)
        Me.GroupBox4.Controls.Add(Me.txt4DayTagarg)
        Me.GroupBox4.Controls.Add(Me.Label121)
        Me.GroupBox4.Controls.Add(Me.txt4DayToofan)
        Me.GroupBox4.Controls.Add(Me.Label122)
        Me.GroupBox4.Controls.Add(Me.Label123)
        Me.GroupBox4.Controls.Add(Me.txt4MaxTempDay)
        Me.GroupBox4.Controls.Add(Me.Label124)
        Me.GroupBox4.Controls.Add(Me.Label125)
        Me.GroupBox4.Controls.Add(Me.txt4MaxTemp)
        Me.GroupBox4.Controls.Add(Me.Label126)
        Me.GroupBox4.Controls.Add(Me.Label127)
        Me.GroupBox4.Controls.Add(Me.Label128)
        Me.GroupBox4.Controls.Add(Me.txt4MaxWSDay)
        Me.GroupBox4.Controls.Add(Me.Label129)
        Me.GroupBox4.Controls.Add(Me.txt4Gasti)
        Me.GroupBox4.Controls.Add(Me.Label130)
        Me.GroupBox4.Controls.Add(Me.Label131)
        Me.GroupBox4.Controls.Add(Me.txt4MinAvgTempDay)
        Me.GroupBox4.Controls.Add(Me.Label132)
        Me.GroupBox4.Controls.Add(Me.Label133)
        Me.GroupBox4.Controls.Add(Me.txt4MinAvgTemp)
        Me.GroupBox4.Controls.Add(Me.Label134)
        Me.GroupBox4.Controls.Add(Me.Label135)
        Me.GroupBox4.Controls.Add(Me.Label136)
        Me.GroupBox4.Controls.Add(Me.txt4MaxRainDay)
        Me.GroupBox4.Controls.Add(Me.Label137)
        Me.GroupBox4.Controls.Add(Me.txt4MaxRain)
        Me.GroupBox4.Controls.Add(Me.Label138)
        Me.GroupBox4.Controls.Add(Me.Label139)
        Me.GroupBox4.Controls.Add(Me.txt4MaxAvgTempDay)
        Me.GroupBox4.Controls.Add(Me.Label140)
        Me.GroupBox4.Controls.Add(Me.Label141)
        Me.GroupBox4.Controls.Add(Me.txt4MaxAvgTemp)
        Me.GroupBox4.Controls.Add(Me.Label142)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(705, 449)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "بخش 4"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(107, 365)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(173, 13)
        Me.Label111.TabIndex = 148
        Me.Label111.Text = "زمان تغییر یافته خواندن دمای حداقل:"
        '
        'txt4TempMinRead
        '
        Me.txt4TempMinRead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4TempMinRead.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4TempMinRead.Location = New System.Drawing.Point(37, 363)
        Me.txt4TempMinRead.MaxLength = 5
        Me.txt4TempMinRead.Name = "txt4TempMinRead"
        Me.txt4TempMinRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4TempMinRead.Size = New System.Drawing.Size(65, 21)
        Me.txt4TempMinRead.TabIndex = 73
        '
        'txt4TempMaxRead
        '
        Me.txt4TempMaxRead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4TempMaxRead.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4TempMaxRead.Location = New System.Drawing.Point(37, 324)
        Me.txt4TempMaxRead.MaxLength = 5
        Me.txt4TempMaxRead.Name = "txt4TempMaxRead"
        Me.txt4TempMaxRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4TempMaxRead.Size = New System.Drawing.Size(65, 21)
        Me.txt4TempMaxRead.TabIndex = 72
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(106, 326)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(174, 13)
        Me.Label114.TabIndex = 143
        Me.Label114.Text = "زمان تغییر یافته خواندن دمای حداکثر:"
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Peru
        Me.Label115.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.White
        Me.Label115.Location = New System.Drawing.Point(35, 293)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(65, 15)
        Me.Label115.TabIndex = 100
        Me.Label115.Text = "روز"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MinTempDay
        '
        Me.txt4MinTempDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MinTempDay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MinTempDay.Location = New System.Drawing.Point(35, 272)
        Me.txt4MinTempDay.MaxLength = 2
        Me.txt4MinTempDay.Name = "txt4MinTempDay"
        Me.txt4MinTempDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MinTempDay.Size = New System.Drawing.Size(65, 21)
        Me.txt4MinTempDay.TabIndex = 71
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(109, 280)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(122, 13)
        Me.Label116.TabIndex = 140
        Me.Label116.Text = "روز کمترین دمای ماهیانه:"
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Peru
        Me.Label117.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.White
        Me.Label117.Location = New System.Drawing.Point(35, 244)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(65, 15)
        Me.Label117.TabIndex = 100
        Me.Label117.Text = "سلسیوس"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MinTemp
        '
        Me.txt4MinTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MinTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MinTemp.Location = New System.Drawing.Point(35, 223)
        Me.txt4MinTemp.MaxLength = 5
        Me.txt4MinTemp.Name = "txt4MinTemp"
        Me.txt4MinTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MinTemp.Size = New System.Drawing.Size(65, 21)
        Me.txt4MinTemp.TabIndex = 70
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(109, 231)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(106, 13)
        Me.Label118.TabIndex = 137
        Me.Label118.Text = "کمترین دمای ماهیانه:"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(109, 182)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(86, 13)
        Me.Label119.TabIndex = 136
        Me.Label119.Text = "تعداد روز با تگرگ:"
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Peru
        Me.Label120.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.White
        Me.Label120.Location = New System.Drawing.Point(35, 195)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(65, 15)
        Me.Label120.TabIndex = 100
        Me.Label120.Text = "روز"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4DayTagarg
        '
        Me.txt4DayTagarg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4DayTagarg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4DayTagarg.Location = New System.Drawing.Point(35, 174)
        Me.txt4DayTagarg.MaxLength = 2
        Me.txt4DayTagarg.Name = "txt4DayTagarg"
        Me.txt4DayTagarg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4DayTagarg.Size = New System.Drawing.Size(65, 21)
        Me.txt4DayTagarg.TabIndex = 69
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Peru
        Me.Label121.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.White
        Me.Label121.Location = New System.Drawing.Point(35, 146)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(65, 15)
        Me.Label121.TabIndex = 100
        Me.Label121.Text = "روز"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4DayToofan
        '
        Me.txt4DayToofan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4DayToofan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4DayToofan.Location = New System.Drawing.Point(35, 125)
        Me.txt4DayToofan.MaxLength = 2
        Me.txt4DayToofan.Name = "txt4DayToofan"
        Me.txt4DayToofan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4DayToofan.Size = New System.Drawing.Size(65, 21)
        Me.txt4DayToofan.TabIndex = 68
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(109, 133)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(138, 13)
        Me.Label122.TabIndex = 131
        Me.Label122.Text = "تعداد روز با طوفان رعد و برق:"
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Peru
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.White
        Me.Label123.Location = New System.Drawing.Point(35, 98)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(65, 15)
        Me.Label123.TabIndex = 100
        Me.Label123.Text = "روز"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxTempDay
        '
        Me.txt4MaxTempDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxTempDay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxTempDay.Location = New System.Drawing.Point(35, 77)
        Me.txt4MaxTempDay.MaxLength = 2
        Me.txt4MaxTempDay.Name = "txt4MaxTempDay"
        Me.txt4MaxTempDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxTempDay.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxTempDay.TabIndex = 67
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(109, 85)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(129, 13)
        Me.Label124.TabIndex = 128
        Me.Label124.Text = "روز بیشترین دمای ماهیانه:"
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Peru
        Me.Label125.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.White
        Me.Label125.Location = New System.Drawing.Point(35, 49)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(65, 15)
        Me.Label125.TabIndex = 100
        Me.Label125.Text = "سلسیوس"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxTemp
        '
        Me.txt4MaxTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxTemp.Location = New System.Drawing.Point(35, 28)
        Me.txt4MaxTemp.MaxLength = 5
        Me.txt4MaxTemp.Name = "txt4MaxTemp"
        Me.txt4MaxTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxTemp.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxTemp.TabIndex = 66
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(109, 36)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(113, 13)
        Me.Label126.TabIndex = 125
        Me.Label126.Text = "بیشترین دمای ماهیانه:"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(465, 378)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(152, 13)
        Me.Label127.TabIndex = 124
        Me.Label127.Text = "روز بیشترین سرعت باد ماهیانه:"
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Peru
        Me.Label128.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.White
        Me.Label128.Location = New System.Drawing.Point(391, 391)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(65, 15)
        Me.Label128.TabIndex = 100
        Me.Label128.Text = "روز"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxWSDay
        '
        Me.txt4MaxWSDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxWSDay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxWSDay.Location = New System.Drawing.Point(391, 370)
        Me.txt4MaxWSDay.MaxLength = 2
        Me.txt4MaxWSDay.Name = "txt4MaxWSDay"
        Me.txt4MaxWSDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxWSDay.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxWSDay.TabIndex = 65
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Peru
        Me.Label129.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label129.ForeColor = System.Drawing.Color.White
        Me.Label129.Location = New System.Drawing.Point(391, 340)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(65, 15)
        Me.Label129.TabIndex = 100
        Me.Label129.Text = "متربرثانیه"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4Gasti
        '
        Me.txt4Gasti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4Gasti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4Gasti.Location = New System.Drawing.Point(391, 319)
        Me.txt4Gasti.MaxLength = 5
        Me.txt4Gasti.Name = "txt4Gasti"
        Me.txt4Gasti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4Gasti.Size = New System.Drawing.Size(65, 21)
        Me.txt4Gasti.TabIndex = 64
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(465, 327)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(139, 13)
        Me.Label130.TabIndex = 119
        Me.Label130.Text = "بیشترین سرعت باد ماهیانه: "
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.Peru
        Me.Label131.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.White
        Me.Label131.Location = New System.Drawing.Point(391, 292)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(65, 15)
        Me.Label131.TabIndex = 100
        Me.Label131.Text = "روز"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MinAvgTempDay
        '
        Me.txt4MinAvgTempDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MinAvgTempDay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MinAvgTempDay.Location = New System.Drawing.Point(391, 271)
        Me.txt4MinAvgTempDay.MaxLength = 2
        Me.txt4MinAvgTempDay.Name = "txt4MinAvgTempDay"
        Me.txt4MinAvgTempDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MinAvgTempDay.Size = New System.Drawing.Size(65, 21)
        Me.txt4MinAvgTempDay.TabIndex = 63
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(465, 279)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(171, 13)
        Me.Label132.TabIndex = 116
        Me.Label132.Text = "روز کمترین متوسط دمای هوا در ماه:"
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Peru
        Me.Label133.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.White
        Me.Label133.Location = New System.Drawing.Point(391, 243)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(65, 15)
        Me.Label133.TabIndex = 100
        Me.Label133.Text = "سلسیوس"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MinAvgTemp
        '
        Me.txt4MinAvgTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MinAvgTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MinAvgTemp.Location = New System.Drawing.Point(391, 222)
        Me.txt4MinAvgTemp.MaxLength = 5
        Me.txt4MinAvgTemp.Name = "txt4MinAvgTemp"
        Me.txt4MinAvgTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MinAvgTemp.Size = New System.Drawing.Size(65, 21)
        Me.txt4MinAvgTemp.TabIndex = 62
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(465, 230)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(164, 13)
        Me.Label134.TabIndex = 113
        Me.Label134.Text = "کمترین متوسط دمای روزانه در ماه:"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(465, 180)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(168, 13)
        Me.Label135.TabIndex = 112
        Me.Label135.Text = "روز بیشترین مقدار بارندگی ماهیانه:"
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.Peru
        Me.Label136.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.White
        Me.Label136.Location = New System.Drawing.Point(391, 193)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(65, 15)
        Me.Label136.TabIndex = 100
        Me.Label136.Text = "روز"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxRainDay
        '
        Me.txt4MaxRainDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxRainDay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxRainDay.Location = New System.Drawing.Point(391, 172)
        Me.txt4MaxRainDay.MaxLength = 6
        Me.txt4MaxRainDay.Name = "txt4MaxRainDay"
        Me.txt4MaxRainDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxRainDay.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxRainDay.TabIndex = 61
        '
        'Label137
        '
        Me.Label137.BackColor = System.Drawing.Color.Peru
        Me.Label137.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.White
        Me.Label137.Location = New System.Drawing.Point(391, 145)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(65, 15)
        Me.Label137.TabIndex = 100
        Me.Label137.Text = "میلیمتر"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxRain
        '
        Me.txt4MaxRain.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxRain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxRain.Location = New System.Drawing.Point(391, 124)
        Me.txt4MaxRain.MaxLength = 6
        Me.txt4MaxRain.Name = "txt4MaxRain"
        Me.txt4MaxRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxRain.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxRain.TabIndex = 60
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(465, 132)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(164, 13)
        Me.Label138.TabIndex = 106
        Me.Label138.Text = "بیشترین مقدار بارندگی در یک روز: "
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.Peru
        Me.Label139.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.White
        Me.Label139.Location = New System.Drawing.Point(391, 97)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(65, 15)
        Me.Label139.TabIndex = 100
        Me.Label139.Text = "روز"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxAvgTempDay
        '
        Me.txt4MaxAvgTempDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxAvgTempDay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxAvgTempDay.Location = New System.Drawing.Point(391, 76)
        Me.txt4MaxAvgTempDay.MaxLength = 2
        Me.txt4MaxAvgTempDay.Name = "txt4MaxAvgTempDay"
        Me.txt4MaxAvgTempDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxAvgTempDay.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxAvgTempDay.TabIndex = 59
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(465, 84)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(178, 13)
        Me.Label140.TabIndex = 103
        Me.Label140.Text = "روز بیشترین متوسط دمای هوا در ماه:"
        '
        'Label141
        '
        Me.Label141.BackColor = System.Drawing.Color.Peru
        Me.Label141.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label141.ForeColor = System.Drawing.Color.White
        Me.Label141.Location = New System.Drawing.Point(391, 49)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(65, 15)
        Me.Label141.TabIndex = 100
        Me.Label141.Text = "سلسیوس"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt4MaxAvgTemp
        '
        Me.txt4MaxAvgTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt4MaxAvgTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txt4MaxAvgTemp.Location = New System.Drawing.Point(391, 28)
        Me.txt4MaxAvgTemp.MaxLength = 5
        Me.txt4MaxAvgTemp.Name = "txt4MaxAvgTemp"
        Me.txt4MaxAvgTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4MaxAvgTemp.Size = New System.Drawing.Size(65, 21)
        Me.txt4MaxAvgTemp.TabIndex = 58
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(465, 36)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(171, 13)
        Me.Label142.TabIndex = 6
        Me.Label142.Text = "بیشترین متوسط دمای روزانه در ماه:"
        '
        'lblupdateDateTime
        '
        Me.lblupdateDateTime.AutoSize = True
        Me.lblupdateDateTime.BackColor = System.Drawing.Color.Transparent
        Me.lblupdateDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblupdateDateTime.Location = New System.Drawing.Point(396, 5)
        Me.lblupdateDateTime.Name = "lblupdateDateTime"
        Me.lblupdateDateTime.Size = New System.Drawing.Size(19, 13)
        Me.lblupdateDateTime.TabIndex = 159
        Me.lblupdateDateTime.Text = "..."
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        Me.Label149.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label149.Location = New System.Drawing.Point(233, 5)
        Me.Label149.Name = "Label149"
        Me.Label149.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label149.Size = New System.Drawing.Size(0, 13)
        Me.Label149.TabIndex = 158
        '
        'frmClimat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 659)
        Me.Controls.Add(Me.lblupdateDateTime)
        Me.Controls.Add(Me.Label149)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmClimat"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "فرم گزارش ماهانه از ایستگاه سطح زمین (کلیمای ماهانه )"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
