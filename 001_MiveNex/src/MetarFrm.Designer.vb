Partial Class MetarFrm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.comboCOR = New System.Windows.Forms.ComboBox()
        Me.radioSpeci = New System.Windows.Forms.RadioButton()
        Me.radioMetarHalf = New System.Windows.Forms.RadioButton()
        Me.radioMetar = New System.Windows.Forms.RadioButton()
        Me.chkCOR = New System.Windows.Forms.CheckBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.comboUTC = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetarDT = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtdxdxdx = New System.Windows.Forms.TextBox()
        Me.txtdndndn = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.comboGustWindSpeedUnit = New System.Windows.Forms.ComboBox()
        Me.txtGustWindSpeed_mps = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkVRB = New System.Windows.Forms.CheckBox()
        Me.comboWindSpeedUnit = New System.Windows.Forms.ComboBox()
        Me.txtWindSpeed_mps = New System.Windows.Forms.TextBox()
        Me.txtWindDirection = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CmbVisibility = New System.Windows.Forms.ComboBox()
        Me.chkOver10k = New System.Windows.Forms.CheckBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.comboVisibilityDirection = New System.Windows.Forms.ComboBox()
        Me.txtVisibilityChange = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtVVisibility = New System.Windows.Forms.TextBox()
        Me.txtHVisibility = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtPhenomena = New System.Windows.Forms.TextBox()
        Me.btnPhenomena = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtPrePhenomena = New System.Windows.Forms.TextBox()
        Me.btnPrePhenomena = New System.Windows.Forms.Button()
        Me.grpLowClouds = New System.Windows.Forms.GroupBox()
        Me.pnlHighCloud = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtHighCloudAmount = New System.Windows.Forms.TextBox()
        Me.txtHighCloudHeight = New System.Windows.Forms.TextBox()
        Me.comboHighCloudType = New System.Windows.Forms.ComboBox()
        Me.pnlMidCloud = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtMidCloudAmount = New System.Windows.Forms.TextBox()
        Me.txtMidCloudHeight = New System.Windows.Forms.TextBox()
        Me.comboMidCloudType = New System.Windows.Forms.ComboBox()
        Me.txtLowCloudHeight3 = New System.Windows.Forms.TextBox()
        Me.comboLowCloudType3 = New System.Windows.Forms.ComboBox()
        Me.txtLowCloudAmount3 = New System.Windows.Forms.TextBox()
        Me.txtLowCloudHeight2 = New System.Windows.Forms.TextBox()
        Me.comboLowCloudType2 = New System.Windows.Forms.ComboBox()
        Me.txtLowCloudAmount2 = New System.Windows.Forms.TextBox()
        Me.txtLowCloudHeight1 = New System.Windows.Forms.TextBox()
        Me.comboLowCloudType1 = New System.Windows.Forms.ComboBox()
        Me.txtLowCloudAmount1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnMohasebati = New System.Windows.Forms.Button()
        Me.txtSP = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtRH = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtDewPoint = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtQFE_COR = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txtAssignetTemp = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtWetTemperature = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtReadPressure = New System.Windows.Forms.TextBox()
        Me.chkQNH_Inch = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtQFE = New System.Windows.Forms.TextBox()
        Me.txtQNH = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtAirTemp = New System.Windows.Forms.TextBox()
        Me.txtQNH_inch = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lblupdateDateTime = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.chkShowRVR = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.chbxSMS = New System.Windows.Forms.CheckBox()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.chbxSending = New System.Windows.Forms.CheckBox()
        Me.chbxBufr = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtRMK = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.comboSeaState = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtSeaTemp = New System.Windows.Forms.TextBox()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.comboWSparallel3 = New System.Windows.Forms.ComboBox()
        Me.txtWSband3 = New System.Windows.Forms.TextBox()
        Me.comboWSparallel2 = New System.Windows.Forms.ComboBox()
        Me.txtWSband2 = New System.Windows.Forms.TextBox()
        Me.comboWSparallel1 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkWindshrAll = New System.Windows.Forms.CheckBox()
        Me.txtWSband1 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.comboBandParallel = New System.Windows.Forms.ComboBox()
        Me.txtBandCoefficient = New System.Windows.Forms.TextBox()
        Me.txtBandPolution = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtBandNumber = New System.Windows.Forms.TextBox()
        Me.chkBandSnow = New System.Windows.Forms.CheckBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.chkBandPolution = New System.Windows.Forms.CheckBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.comboBandSurface = New System.Windows.Forms.ComboBox()
        Me.comboBandPolutionExt = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtRVR4band = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.comboRVR4parallel = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtRVR4meanVis = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.comboRVR4changeVis = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.comboRVR4minVis = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtRVR4minVis = New System.Windows.Forms.TextBox()
        Me.comboRVR1changeVis2 = New System.Windows.Forms.ComboBox()
        Me.txtRVR4maxVis = New System.Windows.Forms.TextBox()
        Me.txtRVR1maxVis = New System.Windows.Forms.TextBox()
        Me.comboRVR4changeVis2 = New System.Windows.Forms.ComboBox()
        Me.txtRVR1minVis = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.comboRVR1minVis = New System.Windows.Forms.ComboBox()
        Me.txtRVR3band = New System.Windows.Forms.TextBox()
        Me.comboRVR1changeVis = New System.Windows.Forms.ComboBox()
        Me.comboRVR3parallel = New System.Windows.Forms.ComboBox()
        Me.txtRVR1meanVis = New System.Windows.Forms.TextBox()
        Me.txtRVR3meanVis = New System.Windows.Forms.TextBox()
        Me.comboRVR1parallel = New System.Windows.Forms.ComboBox()
        Me.comboRVR3changeVis = New System.Windows.Forms.ComboBox()
        Me.txtRVR1band = New System.Windows.Forms.TextBox()
        Me.comboRVR3minVis = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtRVR3minVis = New System.Windows.Forms.TextBox()
        Me.comboRVR2changeVis2 = New System.Windows.Forms.ComboBox()
        Me.txtRVR3maxVis = New System.Windows.Forms.TextBox()
        Me.txtRVR2maxVis = New System.Windows.Forms.TextBox()
        Me.comboRVR3changeVis2 = New System.Windows.Forms.ComboBox()
        Me.txtRVR2minVis = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.comboRVR2minVis = New System.Windows.Forms.ComboBox()
        Me.txtRVR2band = New System.Windows.Forms.TextBox()
        Me.comboRVR2changeVis = New System.Windows.Forms.ComboBox()
        Me.comboRVR2parallel = New System.Windows.Forms.ComboBox()
        Me.txtRVR2meanVis = New System.Windows.Forms.TextBox()
        Me.DataTable1BindingSource6 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource7 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource4 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource3 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource5 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblToolTip = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpLowClouds.SuspendLayout()
        Me.pnlHighCloud.SuspendLayout()
        Me.pnlMidCloud.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataTable1BindingSource6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.comboCOR)
        Me.GroupBox1.Controls.Add(Me.radioSpeci)
        Me.GroupBox1.Controls.Add(Me.radioMetarHalf)
        Me.GroupBox1.Controls.Add(Me.radioMetar)
        Me.GroupBox1.Controls.Add(Me.chkCOR)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.chkAuto)
        Me.GroupBox1.Controls.Add(Me.comboUTC)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.MetarDT)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(929, 38)
        Me.GroupBox1.TabIndex = 2000
        Me.GroupBox1.TabStop = False
        '
        'comboCOR
        '
        Me.comboCOR.BackColor = System.Drawing.Color.White
        Me.comboCOR.Enabled = False
        Me.comboCOR.FormattingEnabled = True
        Me.comboCOR.Items.AddRange(New Object() {"-", "بار اول", "بار دوم", "بار سوم"})
        Me.comboCOR.Location = New System.Drawing.Point(470, 13)
        Me.comboCOR.MaxLength = 1
        Me.comboCOR.Name = "comboCOR"
        Me.comboCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.comboCOR.Size = New System.Drawing.Size(58, 21)
        Me.comboCOR.TabIndex = 2000
        Me.comboCOR.TabStop = False
        '
        'radioSpeci
        '
        Me.radioSpeci.AutoSize = True
        Me.radioSpeci.Location = New System.Drawing.Point(597, 14)
        Me.radioSpeci.Name = "radioSpeci"
        Me.radioSpeci.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioSpeci.Size = New System.Drawing.Size(99, 17)
        Me.radioSpeci.TabIndex = 2000
        Me.radioSpeci.Text = "گزارش اسپسی"
        Me.radioSpeci.UseVisualStyleBackColor = True
        '
        'radioMetarHalf
        '
        Me.radioMetarHalf.AutoSize = True
        Me.radioMetarHalf.Location = New System.Drawing.Point(703, 14)
        Me.radioMetarHalf.Name = "radioMetarHalf"
        Me.radioMetarHalf.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioMetarHalf.Size = New System.Drawing.Size(127, 17)
        Me.radioMetarHalf.TabIndex = 2000
        Me.radioMetarHalf.Text = "گزارش متار نیم ساعته"
        Me.radioMetarHalf.UseVisualStyleBackColor = True
        '
        'radioMetar
        '
        Me.radioMetar.AutoSize = True
        Me.radioMetar.Checked = True
        Me.radioMetar.Location = New System.Drawing.Point(839, 14)
        Me.radioMetar.Name = "radioMetar"
        Me.radioMetar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioMetar.Size = New System.Drawing.Size(75, 17)
        Me.radioMetar.TabIndex = 2000
        Me.radioMetar.TabStop = True
        Me.radioMetar.Text = "گزارش متار"
        Me.radioMetar.UseVisualStyleBackColor = True
        '
        'chkCOR
        '
        Me.chkCOR.AutoSize = True
        Me.chkCOR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCOR.Location = New System.Drawing.Point(530, 16)
        Me.chkCOR.Name = "chkCOR"
        Me.chkCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCOR.Size = New System.Drawing.Size(61, 17)
        Me.chkCOR.TabIndex = 2000
        Me.chkCOR.TabStop = False
        Me.chkCOR.Text = "تصحیح:"
        Me.chkCOR.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(54, 16)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(51, 13)
        Me.lblDate.TabIndex = 7
        Me.lblDate.Text = "-- / -- / --"
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(360, 15)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAuto.Size = New System.Drawing.Size(94, 17)
        Me.chkAuto.TabIndex = 2000
        Me.chkAuto.TabStop = False
        Me.chkAuto.Text = "ایستگاه خودکار"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'comboUTC
        '
        Me.comboUTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboUTC.FormatString = "00"
        Me.comboUTC.FormattingEnabled = True
        Me.comboUTC.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.comboUTC.Location = New System.Drawing.Point(296, 13)
        Me.comboUTC.Name = "comboUTC"
        Me.comboUTC.Size = New System.Drawing.Size(46, 21)
        Me.comboUTC.Sorted = True
        Me.comboUTC.TabIndex = 1
        Me.comboUTC.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(256, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "U.T.C:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(126, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ساعت:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2000
        Me.Label1.Text = "تاریخ:"
        '
        'MetarDT
        '
        Me.MetarDT.Checked = False
        Me.MetarDT.CustomFormat = "HH:mm"
        Me.MetarDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.MetarDT.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.MetarDT.Location = New System.Drawing.Point(169, 13)
        Me.MetarDT.Name = "MetarDT"
        Me.MetarDT.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MetarDT.ShowUpDown = True
        Me.MetarDT.Size = New System.Drawing.Size(76, 21)
        Me.MetarDT.TabIndex = 2000
        Me.MetarDT.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label71)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtdxdxdx)
        Me.GroupBox2.Controls.Add(Me.txtdndndn)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.comboGustWindSpeedUnit)
        Me.GroupBox2.Controls.Add(Me.txtGustWindSpeed_mps)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.chkVRB)
        Me.GroupBox2.Controls.Add(Me.comboWindSpeedUnit)
        Me.GroupBox2.Controls.Add(Me.txtWindSpeed_mps)
        Me.GroupBox2.Controls.Add(Me.txtWindDirection)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(552, 87)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "باد"
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label71.Location = New System.Drawing.Point(430, 49)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(44, 13)
        Me.Label71.TabIndex = 44
        Me.Label71.Text = "درجه"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label70.Location = New System.Drawing.Point(487, 49)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(45, 13)
        Me.Label70.TabIndex = 43
        Me.Label70.Text = "درجه"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label66.Location = New System.Drawing.Point(65, 37)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(56, 13)
        Me.Label66.TabIndex = 42
        Me.Label66.Text = "درجه"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label57.Location = New System.Drawing.Point(242, 69)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(49, 13)
        Me.Label57.TabIndex = 41
        Me.Label57.Text = "متر بر ثانیه"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label56.Location = New System.Drawing.Point(242, 32)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(49, 13)
        Me.Label56.TabIndex = 40
        Me.Label56.Text = "متر بر ثانیه"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(487, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "dxdxdx"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(431, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "dndndn"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(474, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "V"
        '
        'txtdxdxdx
        '
        Me.txtdxdxdx.BackColor = System.Drawing.Color.PaleGreen
        Me.txtdxdxdx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdxdxdx.Location = New System.Drawing.Point(487, 28)
        Me.txtdxdxdx.MaxLength = 3
        Me.txtdxdxdx.Name = "txtdxdxdx"
        Me.txtdxdxdx.Size = New System.Drawing.Size(45, 20)
        Me.txtdxdxdx.TabIndex = 7
        '
        'txtdndndn
        '
        Me.txtdndndn.BackColor = System.Drawing.Color.PaleGreen
        Me.txtdndndn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdndndn.Location = New System.Drawing.Point(430, 28)
        Me.txtdndndn.MaxLength = 3
        Me.txtdndndn.Name = "txtdndndn"
        Me.txtdndndn.Size = New System.Drawing.Size(44, 20)
        Me.txtdndndn.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(371, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "تغییرات باد:"
        '
        'comboGustWindSpeedUnit
        '
        Me.comboGustWindSpeedUnit.BackColor = System.Drawing.Color.LemonChiffon
        Me.comboGustWindSpeedUnit.Enabled = False
        Me.comboGustWindSpeedUnit.FormattingEnabled = True
        Me.comboGustWindSpeedUnit.Items.AddRange(New Object() {"KT", "MPS", "KMH"})
        Me.comboGustWindSpeedUnit.Location = New System.Drawing.Point(293, 48)
        Me.comboGustWindSpeedUnit.Name = "comboGustWindSpeedUnit"
        Me.comboGustWindSpeedUnit.Size = New System.Drawing.Size(49, 21)
        Me.comboGustWindSpeedUnit.TabIndex = 5
        '
        'txtGustWindSpeed_mps
        '
        Me.txtGustWindSpeed_mps.BackColor = System.Drawing.Color.PaleGreen
        Me.txtGustWindSpeed_mps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGustWindSpeed_mps.Location = New System.Drawing.Point(242, 48)
        Me.txtGustWindSpeed_mps.MaxLength = 3
        Me.txtGustWindSpeed_mps.Name = "txtGustWindSpeed_mps"
        Me.txtGustWindSpeed_mps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGustWindSpeed_mps.Size = New System.Drawing.Size(49, 20)
        Me.txtGustWindSpeed_mps.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(150, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "سرعت باد گستی:"
        '
        'chkVRB
        '
        Me.chkVRB.AutoSize = True
        Me.chkVRB.Location = New System.Drawing.Point(18, 61)
        Me.chkVRB.Name = "chkVRB"
        Me.chkVRB.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkVRB.Size = New System.Drawing.Size(92, 17)
        Me.chkVRB.TabIndex = 2000
        Me.chkVRB.Text = "باد متغیر(VRB)"
        Me.chkVRB.UseVisualStyleBackColor = True
        '
        'comboWindSpeedUnit
        '
        Me.comboWindSpeedUnit.BackColor = System.Drawing.Color.LemonChiffon
        Me.comboWindSpeedUnit.FormattingEnabled = True
        Me.comboWindSpeedUnit.Items.AddRange(New Object() {"KT", "MPS", "KMH"})
        Me.comboWindSpeedUnit.Location = New System.Drawing.Point(293, 11)
        Me.comboWindSpeedUnit.Name = "comboWindSpeedUnit"
        Me.comboWindSpeedUnit.Size = New System.Drawing.Size(49, 21)
        Me.comboWindSpeedUnit.TabIndex = 3
        '
        'txtWindSpeed_mps
        '
        Me.txtWindSpeed_mps.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWindSpeed_mps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindSpeed_mps.Location = New System.Drawing.Point(242, 11)
        Me.txtWindSpeed_mps.MaxLength = 3
        Me.txtWindSpeed_mps.Name = "txtWindSpeed_mps"
        Me.txtWindSpeed_mps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindSpeed_mps.Size = New System.Drawing.Size(49, 20)
        Me.txtWindSpeed_mps.TabIndex = 2
        '
        'txtWindDirection
        '
        Me.txtWindDirection.AcceptsTab = True
        Me.txtWindDirection.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWindDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindDirection.Location = New System.Drawing.Point(65, 16)
        Me.txtWindDirection.MaxLength = 3
        Me.txtWindDirection.Name = "txtWindDirection"
        Me.txtWindDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindDirection.Size = New System.Drawing.Size(56, 20)
        Me.txtWindDirection.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "سمت باد:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(185, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "سرعت باد:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmbVisibility)
        Me.GroupBox3.Controls.Add(Me.chkOver10k)
        Me.GroupBox3.Controls.Add(Me.Label69)
        Me.GroupBox3.Controls.Add(Me.Label68)
        Me.GroupBox3.Controls.Add(Me.Label67)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.comboVisibilityDirection)
        Me.GroupBox3.Controls.Add(Me.txtVisibilityChange)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtVVisibility)
        Me.GroupBox3.Controls.Add(Me.txtHVisibility)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(570, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(371, 88)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "دید"
        '
        'CmbVisibility
        '
        Me.CmbVisibility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbVisibility.FormattingEnabled = True
        Me.CmbVisibility.Items.AddRange(New Object() {"Km", "m"})
        Me.CmbVisibility.Location = New System.Drawing.Point(124, 11)
        Me.CmbVisibility.Name = "CmbVisibility"
        Me.CmbVisibility.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CmbVisibility.Size = New System.Drawing.Size(41, 21)
        Me.CmbVisibility.Sorted = True
        Me.CmbVisibility.TabIndex = 43
        Me.CmbVisibility.TabStop = False
        '
        'chkOver10k
        '
        Me.chkOver10k.AutoSize = True
        Me.chkOver10k.Location = New System.Drawing.Point(175, 12)
        Me.chkOver10k.Name = "chkOver10k"
        Me.chkOver10k.Size = New System.Drawing.Size(120, 17)
        Me.chkOver10k.TabIndex = 9
        Me.chkOver10k.Text = "دید بالای  10000 متر"
        Me.chkOver10k.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label69.Location = New System.Drawing.Point(260, 61)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(55, 13)
        Me.Label69.TabIndex = 42
        Me.Label69.Text = "متر"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label68.Location = New System.Drawing.Point(65, 70)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(58, 13)
        Me.Label68.TabIndex = 42
        Me.Label68.Text = "متر"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label67.Location = New System.Drawing.Point(64, 33)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(58, 13)
        Me.Label67.TabIndex = 41
        Me.Label67.Text = "متر"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(323, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "جهت"
        '
        'comboVisibilityDirection
        '
        Me.comboVisibilityDirection.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboVisibilityDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboVisibilityDirection.FormattingEnabled = True
        Me.comboVisibilityDirection.ItemHeight = 13
        Me.comboVisibilityDirection.Items.AddRange(New Object() {"-", "N", "NE", "E", "SE", "S", "SW", "W", "NW"})
        Me.comboVisibilityDirection.Location = New System.Drawing.Point(317, 40)
        Me.comboVisibilityDirection.Name = "comboVisibilityDirection"
        Me.comboVisibilityDirection.Size = New System.Drawing.Size(43, 21)
        Me.comboVisibilityDirection.TabIndex = 12
        '
        'txtVisibilityChange
        '
        Me.txtVisibilityChange.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtVisibilityChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisibilityChange.Location = New System.Drawing.Point(260, 40)
        Me.txtVisibilityChange.MaxLength = 5
        Me.txtVisibilityChange.Name = "txtVisibilityChange"
        Me.txtVisibilityChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVisibilityChange.Size = New System.Drawing.Size(55, 20)
        Me.txtVisibilityChange.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(197, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 26)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "تغییرات دید" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(حداقل دید)"
        '
        'txtVVisibility
        '
        Me.txtVVisibility.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtVVisibility.Enabled = False
        Me.txtVVisibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVVisibility.Location = New System.Drawing.Point(65, 50)
        Me.txtVVisibility.MaxLength = 5
        Me.txtVVisibility.Name = "txtVVisibility"
        Me.txtVVisibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVVisibility.Size = New System.Drawing.Size(58, 20)
        Me.txtVVisibility.TabIndex = 10
        '
        'txtHVisibility
        '
        Me.txtHVisibility.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtHVisibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHVisibility.Location = New System.Drawing.Point(64, 12)
        Me.txtHVisibility.MaxLength = 5
        Me.txtHVisibility.Name = "txtHVisibility"
        Me.txtHVisibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHVisibility.Size = New System.Drawing.Size(58, 20)
        Me.txtHVisibility.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "دید غالب"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "دید عمودی"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtPhenomena)
        Me.GroupBox4.Controls.Add(Me.btnPhenomena)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(11, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(141, 80)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "پدیده هوای حاضر"
        '
        'txtPhenomena
        '
        Me.txtPhenomena.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtPhenomena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPhenomena.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhenomena.Location = New System.Drawing.Point(16, 51)
        Me.txtPhenomena.Name = "txtPhenomena"
        Me.txtPhenomena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhenomena.Size = New System.Drawing.Size(106, 20)
        Me.txtPhenomena.TabIndex = 65
        '
        'btnPhenomena
        '
        Me.btnPhenomena.Location = New System.Drawing.Point(16, 20)
        Me.btnPhenomena.Name = "btnPhenomena"
        Me.btnPhenomena.Size = New System.Drawing.Size(106, 29)
        Me.btnPhenomena.TabIndex = 64
        Me.btnPhenomena.Text = "انتخاب پدیده"
        Me.btnPhenomena.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtPrePhenomena)
        Me.GroupBox5.Controls.Add(Me.btnPrePhenomena)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(11, 86)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(141, 95)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "پدیده  طی ساعت  گذشته"
        '
        'txtPrePhenomena
        '
        Me.txtPrePhenomena.AcceptsReturn = True
        Me.txtPrePhenomena.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtPrePhenomena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrePhenomena.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrePhenomena.Location = New System.Drawing.Point(16, 51)
        Me.txtPrePhenomena.Name = "txtPrePhenomena"
        Me.txtPrePhenomena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrePhenomena.Size = New System.Drawing.Size(106, 20)
        Me.txtPrePhenomena.TabIndex = 67
        '
        'btnPrePhenomena
        '
        Me.btnPrePhenomena.Location = New System.Drawing.Point(16, 20)
        Me.btnPrePhenomena.Name = "btnPrePhenomena"
        Me.btnPrePhenomena.Size = New System.Drawing.Size(106, 29)
        Me.btnPrePhenomena.TabIndex = 66
        Me.btnPrePhenomena.Text = "انتخاب پدیده"
        Me.btnPrePhenomena.UseVisualStyleBackColor = True
        '
        'grpLowClouds
        '
        Me.grpLowClouds.Controls.Add(Me.pnlHighCloud)
        Me.grpLowClouds.Controls.Add(Me.pnlMidCloud)
        Me.grpLowClouds.Controls.Add(Me.txtLowCloudHeight3)
        Me.grpLowClouds.Controls.Add(Me.comboLowCloudType3)
        Me.grpLowClouds.Controls.Add(Me.txtLowCloudAmount3)
        Me.grpLowClouds.Controls.Add(Me.txtLowCloudHeight2)
        Me.grpLowClouds.Controls.Add(Me.comboLowCloudType2)
        Me.grpLowClouds.Controls.Add(Me.txtLowCloudAmount2)
        Me.grpLowClouds.Controls.Add(Me.txtLowCloudHeight1)
        Me.grpLowClouds.Controls.Add(Me.comboLowCloudType1)
        Me.grpLowClouds.Controls.Add(Me.txtLowCloudAmount1)
        Me.grpLowClouds.Controls.Add(Me.Label22)
        Me.grpLowClouds.Controls.Add(Me.Label21)
        Me.grpLowClouds.Controls.Add(Me.Label20)
        Me.grpLowClouds.Controls.Add(Me.Label19)
        Me.grpLowClouds.Controls.Add(Me.Label18)
        Me.grpLowClouds.Controls.Add(Me.Label17)
        Me.grpLowClouds.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpLowClouds.Location = New System.Drawing.Point(158, 1)
        Me.grpLowClouds.Name = "grpLowClouds"
        Me.grpLowClouds.Size = New System.Drawing.Size(200, 180)
        Me.grpLowClouds.TabIndex = 8
        Me.grpLowClouds.TabStop = False
        Me.grpLowClouds.Text = "ابر ها"
        '
        'pnlHighCloud
        '
        Me.pnlHighCloud.Controls.Add(Me.Label30)
        Me.pnlHighCloud.Controls.Add(Me.txtHighCloudAmount)
        Me.pnlHighCloud.Controls.Add(Me.txtHighCloudHeight)
        Me.pnlHighCloud.Controls.Add(Me.comboHighCloudType)
        Me.pnlHighCloud.Location = New System.Drawing.Point(9, 137)
        Me.pnlHighCloud.Name = "pnlHighCloud"
        Me.pnlHighCloud.Size = New System.Drawing.Size(187, 24)
        Me.pnlHighCloud.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(17, 13)
        Me.Label30.TabIndex = 2000
        Me.Label30.Text = "5:"
        '
        'txtHighCloudAmount
        '
        Me.txtHighCloudAmount.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtHighCloudAmount.Enabled = False
        Me.txtHighCloudAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHighCloudAmount.Location = New System.Drawing.Point(23, 0)
        Me.txtHighCloudAmount.MaxLength = 1
        Me.txtHighCloudAmount.Name = "txtHighCloudAmount"
        Me.txtHighCloudAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHighCloudAmount.Size = New System.Drawing.Size(51, 20)
        Me.txtHighCloudAmount.TabIndex = 80
        '
        'txtHighCloudHeight
        '
        Me.txtHighCloudHeight.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtHighCloudHeight.Enabled = False
        Me.txtHighCloudHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHighCloudHeight.Location = New System.Drawing.Point(133, 0)
        Me.txtHighCloudHeight.MaxLength = 4
        Me.txtHighCloudHeight.Name = "txtHighCloudHeight"
        Me.txtHighCloudHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHighCloudHeight.Size = New System.Drawing.Size(52, 20)
        Me.txtHighCloudHeight.TabIndex = 82
        '
        'comboHighCloudType
        '
        Me.comboHighCloudType.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboHighCloudType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboHighCloudType.Enabled = False
        Me.comboHighCloudType.FormattingEnabled = True
        Me.comboHighCloudType.ItemHeight = 13
        Me.comboHighCloudType.Items.AddRange(New Object() {"-", "CB", "TCU"})
        Me.comboHighCloudType.Location = New System.Drawing.Point(76, 1)
        Me.comboHighCloudType.Name = "comboHighCloudType"
        Me.comboHighCloudType.Size = New System.Drawing.Size(50, 21)
        Me.comboHighCloudType.TabIndex = 81
        '
        'pnlMidCloud
        '
        Me.pnlMidCloud.Controls.Add(Me.Label28)
        Me.pnlMidCloud.Controls.Add(Me.txtMidCloudAmount)
        Me.pnlMidCloud.Controls.Add(Me.txtMidCloudHeight)
        Me.pnlMidCloud.Controls.Add(Me.comboMidCloudType)
        Me.pnlMidCloud.Location = New System.Drawing.Point(9, 111)
        Me.pnlMidCloud.Name = "pnlMidCloud"
        Me.pnlMidCloud.Size = New System.Drawing.Size(187, 24)
        Me.pnlMidCloud.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(17, 13)
        Me.Label28.TabIndex = 2000
        Me.Label28.Text = "4:"
        '
        'txtMidCloudAmount
        '
        Me.txtMidCloudAmount.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtMidCloudAmount.Enabled = False
        Me.txtMidCloudAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMidCloudAmount.Location = New System.Drawing.Point(23, 0)
        Me.txtMidCloudAmount.MaxLength = 1
        Me.txtMidCloudAmount.Name = "txtMidCloudAmount"
        Me.txtMidCloudAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMidCloudAmount.Size = New System.Drawing.Size(51, 20)
        Me.txtMidCloudAmount.TabIndex = 77
        '
        'txtMidCloudHeight
        '
        Me.txtMidCloudHeight.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtMidCloudHeight.Enabled = False
        Me.txtMidCloudHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMidCloudHeight.Location = New System.Drawing.Point(133, 0)
        Me.txtMidCloudHeight.MaxLength = 4
        Me.txtMidCloudHeight.Name = "txtMidCloudHeight"
        Me.txtMidCloudHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMidCloudHeight.Size = New System.Drawing.Size(52, 20)
        Me.txtMidCloudHeight.TabIndex = 79
        '
        'comboMidCloudType
        '
        Me.comboMidCloudType.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboMidCloudType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboMidCloudType.Enabled = False
        Me.comboMidCloudType.FormattingEnabled = True
        Me.comboMidCloudType.Items.AddRange(New Object() {"-", "CB", "TCU"})
        Me.comboMidCloudType.Location = New System.Drawing.Point(76, 0)
        Me.comboMidCloudType.Name = "comboMidCloudType"
        Me.comboMidCloudType.Size = New System.Drawing.Size(50, 21)
        Me.comboMidCloudType.TabIndex = 78
        '
        'txtLowCloudHeight3
        '
        Me.txtLowCloudHeight3.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtLowCloudHeight3.Enabled = False
        Me.txtLowCloudHeight3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowCloudHeight3.Location = New System.Drawing.Point(142, 84)
        Me.txtLowCloudHeight3.MaxLength = 4
        Me.txtLowCloudHeight3.Name = "txtLowCloudHeight3"
        Me.txtLowCloudHeight3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowCloudHeight3.Size = New System.Drawing.Size(52, 20)
        Me.txtLowCloudHeight3.TabIndex = 76
        '
        'comboLowCloudType3
        '
        Me.comboLowCloudType3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboLowCloudType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLowCloudType3.Enabled = False
        Me.comboLowCloudType3.FormattingEnabled = True
        Me.comboLowCloudType3.ItemHeight = 13
        Me.comboLowCloudType3.Items.AddRange(New Object() {"-", "CB", "TCU"})
        Me.comboLowCloudType3.Location = New System.Drawing.Point(86, 84)
        Me.comboLowCloudType3.Name = "comboLowCloudType3"
        Me.comboLowCloudType3.Size = New System.Drawing.Size(50, 21)
        Me.comboLowCloudType3.TabIndex = 75
        '
        'txtLowCloudAmount3
        '
        Me.txtLowCloudAmount3.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtLowCloudAmount3.Enabled = False
        Me.txtLowCloudAmount3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowCloudAmount3.Location = New System.Drawing.Point(32, 84)
        Me.txtLowCloudAmount3.MaxLength = 1
        Me.txtLowCloudAmount3.Name = "txtLowCloudAmount3"
        Me.txtLowCloudAmount3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowCloudAmount3.Size = New System.Drawing.Size(51, 20)
        Me.txtLowCloudAmount3.TabIndex = 74
        '
        'txtLowCloudHeight2
        '
        Me.txtLowCloudHeight2.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtLowCloudHeight2.Enabled = False
        Me.txtLowCloudHeight2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowCloudHeight2.Location = New System.Drawing.Point(142, 57)
        Me.txtLowCloudHeight2.MaxLength = 4
        Me.txtLowCloudHeight2.Name = "txtLowCloudHeight2"
        Me.txtLowCloudHeight2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowCloudHeight2.Size = New System.Drawing.Size(52, 20)
        Me.txtLowCloudHeight2.TabIndex = 73
        '
        'comboLowCloudType2
        '
        Me.comboLowCloudType2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboLowCloudType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLowCloudType2.Enabled = False
        Me.comboLowCloudType2.FormattingEnabled = True
        Me.comboLowCloudType2.ItemHeight = 13
        Me.comboLowCloudType2.Items.AddRange(New Object() {"-", "CB", "TCU"})
        Me.comboLowCloudType2.Location = New System.Drawing.Point(86, 57)
        Me.comboLowCloudType2.Name = "comboLowCloudType2"
        Me.comboLowCloudType2.Size = New System.Drawing.Size(50, 21)
        Me.comboLowCloudType2.TabIndex = 72
        '
        'txtLowCloudAmount2
        '
        Me.txtLowCloudAmount2.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtLowCloudAmount2.Enabled = False
        Me.txtLowCloudAmount2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowCloudAmount2.Location = New System.Drawing.Point(32, 57)
        Me.txtLowCloudAmount2.MaxLength = 1
        Me.txtLowCloudAmount2.Name = "txtLowCloudAmount2"
        Me.txtLowCloudAmount2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowCloudAmount2.Size = New System.Drawing.Size(51, 20)
        Me.txtLowCloudAmount2.TabIndex = 71
        '
        'txtLowCloudHeight1
        '
        Me.txtLowCloudHeight1.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtLowCloudHeight1.Enabled = False
        Me.txtLowCloudHeight1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowCloudHeight1.Location = New System.Drawing.Point(142, 30)
        Me.txtLowCloudHeight1.MaxLength = 4
        Me.txtLowCloudHeight1.Name = "txtLowCloudHeight1"
        Me.txtLowCloudHeight1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowCloudHeight1.Size = New System.Drawing.Size(52, 20)
        Me.txtLowCloudHeight1.TabIndex = 70
        '
        'comboLowCloudType1
        '
        Me.comboLowCloudType1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboLowCloudType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLowCloudType1.Enabled = False
        Me.comboLowCloudType1.FormattingEnabled = True
        Me.comboLowCloudType1.ItemHeight = 13
        Me.comboLowCloudType1.Items.AddRange(New Object() {"-", "CB", "TCU"})
        Me.comboLowCloudType1.Location = New System.Drawing.Point(86, 30)
        Me.comboLowCloudType1.Name = "comboLowCloudType1"
        Me.comboLowCloudType1.Size = New System.Drawing.Size(50, 21)
        Me.comboLowCloudType1.TabIndex = 69
        '
        'txtLowCloudAmount1
        '
        Me.txtLowCloudAmount1.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtLowCloudAmount1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowCloudAmount1.Location = New System.Drawing.Point(32, 30)
        Me.txtLowCloudAmount1.MaxLength = 1
        Me.txtLowCloudAmount1.Name = "txtLowCloudAmount1"
        Me.txtLowCloudAmount1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowCloudAmount1.Size = New System.Drawing.Size(51, 20)
        Me.txtLowCloudAmount1.TabIndex = 68
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(137, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "ارتفاع(متر)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(107, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "نوع"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(43, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "مقدار"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 89)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(17, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "3:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(17, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "2:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(17, 13)
        Me.Label17.TabIndex = 2000
        Me.Label17.Text = "1:"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnMohasebati)
        Me.GroupBox9.Controls.Add(Me.txtSP)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.Label94)
        Me.GroupBox9.Controls.Add(Me.Label43)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.txtRH)
        Me.GroupBox9.Controls.Add(Me.Label40)
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.txtDewPoint)
        Me.GroupBox9.Controls.Add(Me.Label126)
        Me.GroupBox9.Controls.Add(Me.txtQFE_COR)
        Me.GroupBox9.Controls.Add(Me.Label123)
        Me.GroupBox9.Controls.Add(Me.Label124)
        Me.GroupBox9.Controls.Add(Me.txtAssignetTemp)
        Me.GroupBox9.Controls.Add(Me.Label125)
        Me.GroupBox9.Controls.Add(Me.txtWetTemperature)
        Me.GroupBox9.Controls.Add(Me.Label121)
        Me.GroupBox9.Controls.Add(Me.Label122)
        Me.GroupBox9.Controls.Add(Me.txtReadPressure)
        Me.GroupBox9.Controls.Add(Me.chkQNH_Inch)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Label46)
        Me.GroupBox9.Controls.Add(Me.Label45)
        Me.GroupBox9.Controls.Add(Me.Label93)
        Me.GroupBox9.Controls.Add(Me.Label44)
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.txtQFE)
        Me.GroupBox9.Controls.Add(Me.txtQNH)
        Me.GroupBox9.Controls.Add(Me.Label34)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.txtAirTemp)
        Me.GroupBox9.Controls.Add(Me.txtQNH_inch)
        Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(358, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(350, 181)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "عمومی"
        '
        'btnMohasebati
        '
        Me.btnMohasebati.Location = New System.Drawing.Point(269, 152)
        Me.btnMohasebati.Name = "btnMohasebati"
        Me.btnMohasebati.Size = New System.Drawing.Size(75, 23)
        Me.btnMohasebati.TabIndex = 2029
        Me.btnMohasebati.Text = "محاسباتی"
        Me.btnMohasebati.UseVisualStyleBackColor = True
        '
        'txtSP
        '
        Me.txtSP.BackColor = System.Drawing.Color.Thistle
        Me.txtSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSP.Location = New System.Drawing.Point(182, 141)
        Me.txtSP.MaxLength = 5
        Me.txtSP.Name = "txtSP"
        Me.txtSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSP.Size = New System.Drawing.Size(53, 20)
        Me.txtSP.TabIndex = 90
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(128, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 2027
        Me.Label4.Text = "فشار بخار"
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label94.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Black
        Me.Label94.Location = New System.Drawing.Point(182, 162)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(53, 13)
        Me.Label94.TabIndex = 2028
        Me.Label94.Text = "Hpa"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label43.Location = New System.Drawing.Point(289, 132)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 13)
        Me.Label43.TabIndex = 2026
        Me.Label43.Text = "%"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label42.Location = New System.Drawing.Point(182, 120)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 13)
        Me.Label42.TabIndex = 2025
        Me.Label42.Text = "Celsius"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRH
        '
        Me.txtRH.BackColor = System.Drawing.Color.PaleGreen
        Me.txtRH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRH.Location = New System.Drawing.Point(289, 111)
        Me.txtRH.MaxLength = 6
        Me.txtRH.Name = "txtRH"
        Me.txtRH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRH.Size = New System.Drawing.Size(53, 20)
        Me.txtRH.TabIndex = 94
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(246, 113)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label40.Size = New System.Drawing.Size(40, 26)
        Me.Label40.TabIndex = 2024
        Me.Label40.Text = "رطوبت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " نسبی"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(116, 106)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 2023
        Me.Label33.Text = "دمای شبنم"
        '
        'txtDewPoint
        '
        Me.txtDewPoint.BackColor = System.Drawing.Color.PaleGreen
        Me.txtDewPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDewPoint.Location = New System.Drawing.Point(182, 100)
        Me.txtDewPoint.MaxLength = 5
        Me.txtDewPoint.Name = "txtDewPoint"
        Me.txtDewPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDewPoint.Size = New System.Drawing.Size(53, 20)
        Me.txtDewPoint.TabIndex = 89
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label126.Location = New System.Drawing.Point(148, 18)
        Me.Label126.Name = "Label126"
        Me.Label126.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label126.Size = New System.Drawing.Size(31, 22)
        Me.Label126.TabIndex = 2021
        Me.Label126.Text = "مقدار " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "تصحیح"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQFE_COR
        '
        Me.txtQFE_COR.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtQFE_COR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQFE_COR.Location = New System.Drawing.Point(182, 11)
        Me.txtQFE_COR.MaxLength = 6
        Me.txtQFE_COR.Name = "txtQFE_COR"
        Me.txtQFE_COR.ReadOnly = True
        Me.txtQFE_COR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFE_COR.Size = New System.Drawing.Size(53, 20)
        Me.txtQFE_COR.TabIndex = 87
        Me.txtQFE_COR.TabStop = False
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.Black
        Me.Label123.Location = New System.Drawing.Point(56, 31)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(53, 13)
        Me.Label123.TabIndex = 2018
        Me.Label123.Text = "Celsius"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(9, 19)
        Me.Label124.Name = "Label124"
        Me.Label124.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label124.Size = New System.Drawing.Size(43, 26)
        Me.Label124.TabIndex = 2017
        Me.Label124.Text = "دمای" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " پیوست"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAssignetTemp
        '
        Me.txtAssignetTemp.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtAssignetTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignetTemp.Location = New System.Drawing.Point(56, 11)
        Me.txtAssignetTemp.MaxLength = 6
        Me.txtAssignetTemp.Name = "txtAssignetTemp"
        Me.txtAssignetTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignetTemp.Size = New System.Drawing.Size(53, 20)
        Me.txtAssignetTemp.TabIndex = 83
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label125.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.Black
        Me.Label125.Location = New System.Drawing.Point(182, 31)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(53, 13)
        Me.Label125.TabIndex = 2022
        Me.Label125.Text = "Hpa"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWetTemperature
        '
        Me.txtWetTemperature.BackColor = System.Drawing.Color.Thistle
        Me.txtWetTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWetTemperature.Location = New System.Drawing.Point(56, 140)
        Me.txtWetTemperature.MaxLength = 5
        Me.txtWetTemperature.Name = "txtWetTemperature"
        Me.txtWetTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWetTemperature.Size = New System.Drawing.Size(53, 20)
        Me.txtWetTemperature.TabIndex = 86
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label121.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Black
        Me.Label121.Location = New System.Drawing.Point(56, 74)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(53, 13)
        Me.Label121.TabIndex = 2016
        Me.Label121.Text = "Hpa"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label122.Location = New System.Drawing.Point(2, 63)
        Me.Label122.Name = "Label122"
        Me.Label122.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label122.Size = New System.Drawing.Size(50, 22)
        Me.Label122.TabIndex = 2015
        Me.Label122.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "خوانده شده"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtReadPressure
        '
        Me.txtReadPressure.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtReadPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReadPressure.Location = New System.Drawing.Point(56, 53)
        Me.txtReadPressure.MaxLength = 6
        Me.txtReadPressure.Name = "txtReadPressure"
        Me.txtReadPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReadPressure.Size = New System.Drawing.Size(53, 20)
        Me.txtReadPressure.TabIndex = 84
        '
        'chkQNH_Inch
        '
        Me.chkQNH_Inch.AutoSize = True
        Me.chkQNH_Inch.Location = New System.Drawing.Point(271, 83)
        Me.chkQNH_Inch.Name = "chkQNH_Inch"
        Me.chkQNH_Inch.Size = New System.Drawing.Size(15, 14)
        Me.chkQNH_Inch.TabIndex = 93
        Me.chkQNH_Inch.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 11)
        Me.Label5.TabIndex = 2019
        Me.Label5.Text = "دمای تر"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label46.Location = New System.Drawing.Point(289, 84)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(55, 13)
        Me.Label46.TabIndex = 2014
        Me.Label46.Text = "Inches"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label45.Location = New System.Drawing.Point(291, 40)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 13)
        Me.Label45.TabIndex = 2013
        Me.Label45.Text = "Hpa"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label93.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Black
        Me.Label93.Location = New System.Drawing.Point(56, 159)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(52, 13)
        Me.Label93.TabIndex = 2020
        Me.Label93.Text = "Celsius"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label44.Location = New System.Drawing.Point(182, 77)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 13)
        Me.Label44.TabIndex = 2012
        Me.Label44.Text = "Hpa"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label41.Location = New System.Drawing.Point(56, 119)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 13)
        Me.Label41.TabIndex = 2011
        Me.Label41.Text = "Celsius"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQFE
        '
        Me.txtQFE.BackColor = System.Drawing.Color.PaleGreen
        Me.txtQFE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQFE.Location = New System.Drawing.Point(182, 56)
        Me.txtQFE.MaxLength = 6
        Me.txtQFE.Name = "txtQFE"
        Me.txtQFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFE.Size = New System.Drawing.Size(53, 20)
        Me.txtQFE.TabIndex = 88
        '
        'txtQNH
        '
        Me.txtQNH.BackColor = System.Drawing.Color.Thistle
        Me.txtQNH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQNH.Location = New System.Drawing.Point(291, 19)
        Me.txtQNH.MaxLength = 6
        Me.txtQNH.Name = "txtQNH"
        Me.txtQNH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH.Size = New System.Drawing.Size(53, 20)
        Me.txtQNH.TabIndex = 91
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label34.Location = New System.Drawing.Point(35, 109)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 11)
        Me.Label34.TabIndex = 2003
        Me.Label34.Text = "دما"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(257, 63)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 13)
        Me.Label31.TabIndex = 2005
        Me.Label31.Text = "QNH "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(149, 61)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label35.Size = New System.Drawing.Size(30, 13)
        Me.Label35.TabIndex = 2002
        Me.Label35.Text = " QFE"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(257, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label32.Size = New System.Drawing.Size(32, 13)
        Me.Label32.TabIndex = 2004
        Me.Label32.Text = " QNH"
        '
        'txtAirTemp
        '
        Me.txtAirTemp.BackColor = System.Drawing.Color.PaleGreen
        Me.txtAirTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirTemp.Location = New System.Drawing.Point(56, 98)
        Me.txtAirTemp.MaxLength = 5
        Me.txtAirTemp.Name = "txtAirTemp"
        Me.txtAirTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirTemp.Size = New System.Drawing.Size(53, 20)
        Me.txtAirTemp.TabIndex = 85
        '
        'txtQNH_inch
        '
        Me.txtQNH_inch.BackColor = System.Drawing.Color.Thistle
        Me.txtQNH_inch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQNH_inch.Location = New System.Drawing.Point(289, 63)
        Me.txtQNH_inch.MaxLength = 5
        Me.txtQNH_inch.Name = "txtQNH_inch"
        Me.txtQNH_inch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH_inch.Size = New System.Drawing.Size(55, 20)
        Me.txtQNH_inch.TabIndex = 92
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClear.Location = New System.Drawing.Point(771, 238)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(88, 21)
        Me.btnClear.TabIndex = 104
        Me.btnClear.Text = "پاک کن"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.lblupdateDateTime)
        Me.Panel1.Controls.Add(Me.Label133)
        Me.Panel1.Controls.Add(Me.chkShowRVR)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(953, 174)
        Me.Panel1.TabIndex = 2000
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(12, 6)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(123, 21)
        Me.btnRefresh.TabIndex = 160
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "بروز رسانی سنسورها"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lblupdateDateTime
        '
        Me.lblupdateDateTime.AutoSize = True
        Me.lblupdateDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblupdateDateTime.Location = New System.Drawing.Point(434, 9)
        Me.lblupdateDateTime.Name = "lblupdateDateTime"
        Me.lblupdateDateTime.Size = New System.Drawing.Size(19, 13)
        Me.lblupdateDateTime.TabIndex = 159
        Me.lblupdateDateTime.Text = "..."
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(560, 9)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label133.Size = New System.Drawing.Size(0, 13)
        Me.Label133.TabIndex = 158
        '
        'chkShowRVR
        '
        Me.chkShowRVR.AutoSize = True
        Me.chkShowRVR.Location = New System.Drawing.Point(12, 154)
        Me.chkShowRVR.Name = "chkShowRVR"
        Me.chkShowRVR.Size = New System.Drawing.Size(46, 17)
        Me.chkShowRVR.TabIndex = 2000
        Me.chkShowRVR.Text = "RVR"
        Me.chkShowRVR.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtResult)
        Me.Panel2.Controls.Add(Me.chbxSMS)
        Me.Panel2.Controls.Add(Me.lblstatus)
        Me.Panel2.Controls.Add(Me.chbxSending)
        Me.Panel2.Controls.Add(Me.chbxBufr)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.GroupBox11)
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.btnReport)
        Me.Panel2.Controls.Add(Me.GroupBox9)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.grpLowClouds)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 323)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(953, 284)
        Me.Panel2.TabIndex = 2
        '
        'txtResult
        '
        Me.txtResult.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtResult.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResult.Location = New System.Drawing.Point(11, 187)
        Me.txtResult.MaxLength = 0
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(746, 66)
        Me.txtResult.TabIndex = 105
        '
        'chbxSMS
        '
        Me.chbxSMS.AutoSize = True
        Me.chbxSMS.Location = New System.Drawing.Point(861, 243)
        Me.chbxSMS.Name = "chbxSMS"
        Me.chbxSMS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxSMS.Size = New System.Drawing.Size(84, 17)
        Me.chbxSMS.TabIndex = 97
        Me.chbxSMS.TabStop = False
        Me.chbxSMS.Text = "ارسال پیامک"
        Me.chbxSMS.UseVisualStyleBackColor = True
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(375, 263)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(23, 18)
        Me.lblstatus.TabIndex = 96
        Me.lblstatus.Text = "..."
        '
        'chbxSending
        '
        Me.chbxSending.AutoSize = True
        Me.chbxSending.Checked = True
        Me.chbxSending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSending.Location = New System.Drawing.Point(867, 220)
        Me.chbxSending.Name = "chbxSending"
        Me.chbxSending.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxSending.Size = New System.Drawing.Size(78, 17)
        Me.chbxSending.TabIndex = 100
        Me.chbxSending.Text = "ارسال شود"
        Me.chbxSending.UseVisualStyleBackColor = True
        '
        'chbxBufr
        '
        Me.chbxBufr.AutoSize = True
        Me.chbxBufr.Location = New System.Drawing.Point(874, 192)
        Me.chbxBufr.Name = "chbxBufr"
        Me.chbxBufr.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxBufr.Size = New System.Drawing.Size(71, 17)
        Me.chbxBufr.TabIndex = 99
        Me.chbxBufr.Text = "ذخیره بافر"
        Me.chbxBufr.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(771, 215)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(88, 21)
        Me.Button7.TabIndex = 103
        Me.Button7.Text = "ذخیره و ارسال"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtRMK)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(712, 57)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(228, 124)
        Me.GroupBox11.TabIndex = 11
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "توضیحات"
        '
        'txtRMK
        '
        Me.txtRMK.BackColor = System.Drawing.Color.White
        Me.txtRMK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRMK.Location = New System.Drawing.Point(6, 16)
        Me.txtRMK.MaxLength = 0
        Me.txtRMK.Multiline = True
        Me.txtRMK.Name = "txtRMK"
        Me.txtRMK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRMK.Size = New System.Drawing.Size(214, 102)
        Me.txtRMK.TabIndex = 98
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label55)
        Me.GroupBox10.Controls.Add(Me.comboSeaState)
        Me.GroupBox10.Controls.Add(Me.Button6)
        Me.GroupBox10.Controls.Add(Me.txtSeaTemp)
        Me.GroupBox10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(709, 0)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(232, 51)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "وضعیت دریا"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(6, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(79, 13)
        Me.Label55.TabIndex = 56
        Me.Label55.Text = "دمای سطح دریا"
        '
        'comboSeaState
        '
        Me.comboSeaState.BackColor = System.Drawing.Color.White
        Me.comboSeaState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSeaState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboSeaState.FormattingEnabled = True
        Me.comboSeaState.Items.AddRange(New Object() {"-", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.comboSeaState.Location = New System.Drawing.Point(135, 20)
        Me.comboSeaState.Name = "comboSeaState"
        Me.comboSeaState.Size = New System.Drawing.Size(32, 21)
        Me.comboSeaState.TabIndex = 96
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(168, 19)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(54, 23)
        Me.Button6.TabIndex = 97
        Me.Button6.Text = "راهنما"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtSeaTemp
        '
        Me.txtSeaTemp.AcceptsTab = True
        Me.txtSeaTemp.BackColor = System.Drawing.Color.White
        Me.txtSeaTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeaTemp.Location = New System.Drawing.Point(87, 20)
        Me.txtSeaTemp.MaxLength = 0
        Me.txtSeaTemp.Name = "txtSeaTemp"
        Me.txtSeaTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeaTemp.Size = New System.Drawing.Size(45, 20)
        Me.txtSeaTemp.TabIndex = 95
        Me.txtSeaTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReport
        '
        Me.btnReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.Location = New System.Drawing.Point(771, 192)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(88, 21)
        Me.btnReport.TabIndex = 101
        Me.btnReport.Text = "تولید گزارش"
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.GroupBox8)
        Me.Panel3.Controls.Add(Me.GroupBox7)
        Me.Panel3.Controls.Add(Me.GroupBox6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 174)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(953, 149)
        Me.Panel3.TabIndex = 1
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.Label49)
        Me.GroupBox8.Controls.Add(Me.comboWSparallel3)
        Me.GroupBox8.Controls.Add(Me.txtWSband3)
        Me.GroupBox8.Controls.Add(Me.comboWSparallel2)
        Me.GroupBox8.Controls.Add(Me.txtWSband2)
        Me.GroupBox8.Controls.Add(Me.comboWSparallel1)
        Me.GroupBox8.Controls.Add(Me.Label54)
        Me.GroupBox8.Controls.Add(Me.chkWindshrAll)
        Me.GroupBox8.Controls.Add(Me.txtWSband1)
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(505, 92)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(434, 45)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ویندشیر"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(241, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(11, 13)
        Me.Label50.TabIndex = 61
        Me.Label50.Text = "-"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(153, 22)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(11, 13)
        Me.Label49.TabIndex = 60
        Me.Label49.Text = "-"
        '
        'comboWSparallel3
        '
        Me.comboWSparallel3.BackColor = System.Drawing.Color.White
        Me.comboWSparallel3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboWSparallel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboWSparallel3.FormattingEnabled = True
        Me.comboWSparallel3.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboWSparallel3.Location = New System.Drawing.Point(291, 17)
        Me.comboWSparallel3.Name = "comboWSparallel3"
        Me.comboWSparallel3.Size = New System.Drawing.Size(37, 21)
        Me.comboWSparallel3.TabIndex = 62
        '
        'txtWSband3
        '
        Me.txtWSband3.AcceptsTab = True
        Me.txtWSband3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWSband3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSband3.Location = New System.Drawing.Point(255, 17)
        Me.txtWSband3.MaxLength = 0
        Me.txtWSband3.Name = "txtWSband3"
        Me.txtWSband3.Size = New System.Drawing.Size(35, 20)
        Me.txtWSband3.TabIndex = 61
        Me.txtWSband3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboWSparallel2
        '
        Me.comboWSparallel2.BackColor = System.Drawing.Color.White
        Me.comboWSparallel2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboWSparallel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboWSparallel2.FormattingEnabled = True
        Me.comboWSparallel2.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboWSparallel2.Location = New System.Drawing.Point(202, 17)
        Me.comboWSparallel2.Name = "comboWSparallel2"
        Me.comboWSparallel2.Size = New System.Drawing.Size(37, 21)
        Me.comboWSparallel2.TabIndex = 60
        '
        'txtWSband2
        '
        Me.txtWSband2.AcceptsTab = True
        Me.txtWSband2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWSband2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSband2.Location = New System.Drawing.Point(166, 17)
        Me.txtWSband2.MaxLength = 0
        Me.txtWSband2.Name = "txtWSband2"
        Me.txtWSband2.Size = New System.Drawing.Size(35, 20)
        Me.txtWSband2.TabIndex = 59
        Me.txtWSband2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboWSparallel1
        '
        Me.comboWSparallel1.BackColor = System.Drawing.Color.White
        Me.comboWSparallel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboWSparallel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboWSparallel1.FormattingEnabled = True
        Me.comboWSparallel1.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboWSparallel1.Location = New System.Drawing.Point(113, 17)
        Me.comboWSparallel1.Name = "comboWSparallel1"
        Me.comboWSparallel1.Size = New System.Drawing.Size(37, 21)
        Me.comboWSparallel1.TabIndex = 58
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(8, 21)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(69, 13)
        Me.Label54.TabIndex = 54
        Me.Label54.Text = "شماره باند ها"
        '
        'chkWindshrAll
        '
        Me.chkWindshrAll.AutoSize = True
        Me.chkWindshrAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWindshrAll.Location = New System.Drawing.Point(341, 19)
        Me.chkWindshrAll.Name = "chkWindshrAll"
        Me.chkWindshrAll.Size = New System.Drawing.Size(76, 17)
        Me.chkWindshrAll.TabIndex = 63
        Me.chkWindshrAll.TabStop = False
        Me.chkWindshrAll.Text = "همه باندها"
        Me.chkWindshrAll.UseVisualStyleBackColor = False
        '
        'txtWSband1
        '
        Me.txtWSband1.AcceptsTab = True
        Me.txtWSband1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWSband1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSband1.Location = New System.Drawing.Point(77, 17)
        Me.txtWSband1.MaxLength = 0
        Me.txtWSband1.Name = "txtWSband1"
        Me.txtWSband1.Size = New System.Drawing.Size(35, 20)
        Me.txtWSband1.TabIndex = 57
        Me.txtWSband1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label52)
        Me.GroupBox7.Controls.Add(Me.comboBandParallel)
        Me.GroupBox7.Controls.Add(Me.txtBandCoefficient)
        Me.GroupBox7.Controls.Add(Me.txtBandPolution)
        Me.GroupBox7.Controls.Add(Me.Button5)
        Me.GroupBox7.Controls.Add(Me.Button4)
        Me.GroupBox7.Controls.Add(Me.Button3)
        Me.GroupBox7.Controls.Add(Me.Button2)
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Controls.Add(Me.txtBandNumber)
        Me.GroupBox7.Controls.Add(Me.chkBandSnow)
        Me.GroupBox7.Controls.Add(Me.Label77)
        Me.GroupBox7.Controls.Add(Me.chkBandPolution)
        Me.GroupBox7.Controls.Add(Me.Label78)
        Me.GroupBox7.Controls.Add(Me.Label73)
        Me.GroupBox7.Controls.Add(Me.Label74)
        Me.GroupBox7.Controls.Add(Me.Label76)
        Me.GroupBox7.Controls.Add(Me.Label75)
        Me.GroupBox7.Controls.Add(Me.comboBandSurface)
        Me.GroupBox7.Controls.Add(Me.comboBandPolutionExt)
        Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(505, 1)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(434, 88)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "وضعیت سطح باند"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(61, 27)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 13)
        Me.Label52.TabIndex = 114
        Me.Label52.Text = "باند موازی"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboBandParallel
        '
        Me.comboBandParallel.BackColor = System.Drawing.Color.White
        Me.comboBandParallel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBandParallel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBandParallel.FormattingEnabled = True
        Me.comboBandParallel.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboBandParallel.Location = New System.Drawing.Point(62, 41)
        Me.comboBandParallel.Name = "comboBandParallel"
        Me.comboBandParallel.Size = New System.Drawing.Size(51, 21)
        Me.comboBandParallel.TabIndex = 46
        '
        'txtBandCoefficient
        '
        Me.txtBandCoefficient.AcceptsTab = True
        Me.txtBandCoefficient.BackColor = System.Drawing.Color.White
        Me.txtBandCoefficient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBandCoefficient.Location = New System.Drawing.Point(355, 41)
        Me.txtBandCoefficient.MaxLength = 0
        Me.txtBandCoefficient.Name = "txtBandCoefficient"
        Me.txtBandCoefficient.Size = New System.Drawing.Size(27, 20)
        Me.txtBandCoefficient.TabIndex = 53
        Me.txtBandCoefficient.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBandPolution
        '
        Me.txtBandPolution.AcceptsTab = True
        Me.txtBandPolution.BackColor = System.Drawing.Color.White
        Me.txtBandPolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBandPolution.Location = New System.Drawing.Point(277, 41)
        Me.txtBandPolution.MaxLength = 0
        Me.txtBandPolution.Name = "txtBandPolution"
        Me.txtBandPolution.Size = New System.Drawing.Size(32, 20)
        Me.txtBandPolution.TabIndex = 51
        Me.txtBandPolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button5.Location = New System.Drawing.Point(382, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(41, 23)
        Me.Button5.TabIndex = 54
        Me.Button5.Text = "راهنما"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button4.Location = New System.Drawing.Point(310, 40)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(43, 23)
        Me.Button4.TabIndex = 52
        Me.Button4.Text = "راهنما"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(228, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(47, 23)
        Me.Button3.TabIndex = 50
        Me.Button3.Text = "راهنما"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(147, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(46, 23)
        Me.Button2.TabIndex = 48
        Me.Button2.Text = "راهنما"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(8, 27)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(55, 13)
        Me.Label58.TabIndex = 61
        Me.Label58.Text = "شماره باند"
        '
        'txtBandNumber
        '
        Me.txtBandNumber.AcceptsTab = True
        Me.txtBandNumber.BackColor = System.Drawing.Color.White
        Me.txtBandNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBandNumber.Location = New System.Drawing.Point(10, 41)
        Me.txtBandNumber.MaxLength = 0
        Me.txtBandNumber.Name = "txtBandNumber"
        Me.txtBandNumber.Size = New System.Drawing.Size(50, 20)
        Me.txtBandNumber.TabIndex = 45
        Me.txtBandNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkBandSnow
        '
        Me.chkBandSnow.AutoSize = True
        Me.chkBandSnow.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkBandSnow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBandSnow.Location = New System.Drawing.Point(237, 68)
        Me.chkBandSnow.Name = "chkBandSnow"
        Me.chkBandSnow.Size = New System.Drawing.Size(15, 14)
        Me.chkBandSnow.TabIndex = 2000
        Me.chkBandSnow.UseVisualStyleBackColor = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(17, 68)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label77.Size = New System.Drawing.Size(219, 13)
        Me.Label77.TabIndex = 56
        Me.Label77.Text = "سطح باند به واسطه عمق زیاد برف بسته شده"
        '
        'chkBandPolution
        '
        Me.chkBandPolution.AutoSize = True
        Me.chkBandPolution.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkBandPolution.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBandPolution.Location = New System.Drawing.Point(408, 68)
        Me.chkBandPolution.Name = "chkBandPolution"
        Me.chkBandPolution.Size = New System.Drawing.Size(15, 14)
        Me.chkBandPolution.TabIndex = 2000
        Me.chkBandPolution.UseVisualStyleBackColor = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(271, 68)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label78.Size = New System.Drawing.Size(137, 13)
        Me.Label78.TabIndex = 55
        Me.Label78.Text = "آلودگی روی باند متوقف شده"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(122, 12)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(60, 26)
        Me.Label73.TabIndex = 97
        Me.Label73.Text = "وضعیت لایه" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "سطحی"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(195, 27)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(80, 13)
        Me.Label74.TabIndex = 99
        Me.Label74.Text = "توسعه آلایندگی"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(351, 27)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(76, 13)
        Me.Label76.TabIndex = 103
        Me.Label76.Text = "ضریب اصطکاک"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(277, 14)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(76, 26)
        Me.Label75.TabIndex = 101
        Me.Label75.Text = "ته نشست" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "عمق آلاینده ها"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboBandSurface
        '
        Me.comboBandSurface.BackColor = System.Drawing.Color.White
        Me.comboBandSurface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBandSurface.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBandSurface.FormattingEnabled = True
        Me.comboBandSurface.Items.AddRange(New Object() {"-", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/"})
        Me.comboBandSurface.Location = New System.Drawing.Point(115, 41)
        Me.comboBandSurface.Name = "comboBandSurface"
        Me.comboBandSurface.Size = New System.Drawing.Size(32, 21)
        Me.comboBandSurface.TabIndex = 47
        '
        'comboBandPolutionExt
        '
        Me.comboBandPolutionExt.BackColor = System.Drawing.Color.White
        Me.comboBandPolutionExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBandPolutionExt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBandPolutionExt.FormattingEnabled = True
        Me.comboBandPolutionExt.Items.AddRange(New Object() {"-", "1", "2", "5", "9", "/"})
        Me.comboBandPolutionExt.Location = New System.Drawing.Point(195, 41)
        Me.comboBandPolutionExt.Name = "comboBandPolutionExt"
        Me.comboBandPolutionExt.Size = New System.Drawing.Size(32, 21)
        Me.comboBandPolutionExt.TabIndex = 49
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.Label65)
        Me.GroupBox6.Controls.Add(Me.txtRVR4band)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.comboRVR4parallel)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.txtRVR4meanVis)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.comboRVR4changeVis)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.comboRVR4minVis)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Controls.Add(Me.txtRVR4minVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR1changeVis2)
        Me.GroupBox6.Controls.Add(Me.txtRVR4maxVis)
        Me.GroupBox6.Controls.Add(Me.txtRVR1maxVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR4changeVis2)
        Me.GroupBox6.Controls.Add(Me.txtRVR1minVis)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.comboRVR1minVis)
        Me.GroupBox6.Controls.Add(Me.txtRVR3band)
        Me.GroupBox6.Controls.Add(Me.comboRVR1changeVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR3parallel)
        Me.GroupBox6.Controls.Add(Me.txtRVR1meanVis)
        Me.GroupBox6.Controls.Add(Me.txtRVR3meanVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR1parallel)
        Me.GroupBox6.Controls.Add(Me.comboRVR3changeVis)
        Me.GroupBox6.Controls.Add(Me.txtRVR1band)
        Me.GroupBox6.Controls.Add(Me.comboRVR3minVis)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.txtRVR3minVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR2changeVis2)
        Me.GroupBox6.Controls.Add(Me.txtRVR3maxVis)
        Me.GroupBox6.Controls.Add(Me.txtRVR2maxVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR3changeVis2)
        Me.GroupBox6.Controls.Add(Me.txtRVR2minVis)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.comboRVR2minVis)
        Me.GroupBox6.Controls.Add(Me.txtRVR2band)
        Me.GroupBox6.Controls.Add(Me.comboRVR2changeVis)
        Me.GroupBox6.Controls.Add(Me.comboRVR2parallel)
        Me.GroupBox6.Controls.Add(Me.txtRVR2meanVis)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(10, 1)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(489, 136)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "RVR"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(6, 31)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 13)
        Me.Label47.TabIndex = 10
        Me.Label47.Text = "1:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 112)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 13)
        Me.Label39.TabIndex = 126
        Me.Label39.Text = "4:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(362, 14)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(54, 13)
        Me.Label65.TabIndex = 68
        Me.Label65.Text = "حداکثر دید"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRVR4band
        '
        Me.txtRVR4band.AcceptsTab = True
        Me.txtRVR4band.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR4band.Enabled = False
        Me.txtRVR4band.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR4band.Location = New System.Drawing.Point(26, 109)
        Me.txtRVR4band.MaxLength = 0
        Me.txtRVR4band.Name = "txtRVR4band"
        Me.txtRVR4band.Size = New System.Drawing.Size(57, 20)
        Me.txtRVR4band.TabIndex = 37
        Me.txtRVR4band.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(303, 14)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 13)
        Me.Label64.TabIndex = 67
        Me.Label64.Text = "حداقل دید"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboRVR4parallel
        '
        Me.comboRVR4parallel.BackColor = System.Drawing.Color.White
        Me.comboRVR4parallel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR4parallel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR4parallel.FormattingEnabled = True
        Me.comboRVR4parallel.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboRVR4parallel.Location = New System.Drawing.Point(87, 109)
        Me.comboRVR4parallel.Name = "comboRVR4parallel"
        Me.comboRVR4parallel.Size = New System.Drawing.Size(55, 21)
        Me.comboRVR4parallel.TabIndex = 38
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(422, 14)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(58, 13)
        Me.Label63.TabIndex = 66
        Me.Label63.Text = "تغییرات دید"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRVR4meanVis
        '
        Me.txtRVR4meanVis.AcceptsTab = True
        Me.txtRVR4meanVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR4meanVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR4meanVis.Location = New System.Drawing.Point(183, 109)
        Me.txtRVR4meanVis.MaxLength = 0
        Me.txtRVR4meanVis.Name = "txtRVR4meanVis"
        Me.txtRVR4meanVis.Size = New System.Drawing.Size(51, 20)
        Me.txtRVR4meanVis.TabIndex = 40
        Me.txtRVR4meanVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(239, 14)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(58, 13)
        Me.Label62.TabIndex = 65
        Me.Label62.Text = "تغییرات دید"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboRVR4changeVis
        '
        Me.comboRVR4changeVis.BackColor = System.Drawing.Color.White
        Me.comboRVR4changeVis.DisplayMember = "Value"
        Me.comboRVR4changeVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR4changeVis.DropDownWidth = 106
        Me.comboRVR4changeVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR4changeVis.FormattingEnabled = True
        Me.comboRVR4changeVis.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR4changeVis.Location = New System.Drawing.Point(238, 109)
        Me.comboRVR4changeVis.Name = "comboRVR4changeVis"
        Me.comboRVR4changeVis.Size = New System.Drawing.Size(58, 21)
        Me.comboRVR4changeVis.TabIndex = 41
        Me.comboRVR4changeVis.ValueMember = "Value"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(147, 14)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(86, 13)
        Me.Label61.TabIndex = 64
        Me.Label61.Text = "متوسط دید افقی"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboRVR4minVis
        '
        Me.comboRVR4minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR4minVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR4minVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR4minVis.FormattingEnabled = True
        Me.comboRVR4minVis.Items.AddRange(New Object() {"-", "M", "P"})
        Me.comboRVR4minVis.Location = New System.Drawing.Point(146, 109)
        Me.comboRVR4minVis.Name = "comboRVR4minVis"
        Me.comboRVR4minVis.Size = New System.Drawing.Size(37, 21)
        Me.comboRVR4minVis.TabIndex = 39
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(88, 14)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 13)
        Me.Label60.TabIndex = 63
        Me.Label60.Text = "باند موازی"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRVR4minVis
        '
        Me.txtRVR4minVis.AcceptsTab = True
        Me.txtRVR4minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR4minVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR4minVis.Location = New System.Drawing.Point(302, 109)
        Me.txtRVR4minVis.MaxLength = 0
        Me.txtRVR4minVis.Name = "txtRVR4minVis"
        Me.txtRVR4minVis.Size = New System.Drawing.Size(55, 20)
        Me.txtRVR4minVis.TabIndex = 42
        Me.txtRVR4minVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR1changeVis2
        '
        Me.comboRVR1changeVis2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR1changeVis2.DisplayMember = "Value"
        Me.comboRVR1changeVis2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR1changeVis2.DropDownWidth = 106
        Me.comboRVR1changeVis2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR1changeVis2.FormattingEnabled = True
        Me.comboRVR1changeVis2.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR1changeVis2.Location = New System.Drawing.Point(421, 28)
        Me.comboRVR1changeVis2.Name = "comboRVR1changeVis2"
        Me.comboRVR1changeVis2.Size = New System.Drawing.Size(60, 21)
        Me.comboRVR1changeVis2.TabIndex = 20
        Me.comboRVR1changeVis2.ValueMember = "Value"
        '
        'txtRVR4maxVis
        '
        Me.txtRVR4maxVis.AcceptsTab = True
        Me.txtRVR4maxVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR4maxVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR4maxVis.Location = New System.Drawing.Point(361, 109)
        Me.txtRVR4maxVis.MaxLength = 0
        Me.txtRVR4maxVis.Name = "txtRVR4maxVis"
        Me.txtRVR4maxVis.Size = New System.Drawing.Size(56, 20)
        Me.txtRVR4maxVis.TabIndex = 43
        Me.txtRVR4maxVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRVR1maxVis
        '
        Me.txtRVR1maxVis.AcceptsTab = True
        Me.txtRVR1maxVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR1maxVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR1maxVis.Location = New System.Drawing.Point(361, 28)
        Me.txtRVR1maxVis.MaxLength = 0
        Me.txtRVR1maxVis.Name = "txtRVR1maxVis"
        Me.txtRVR1maxVis.Size = New System.Drawing.Size(56, 20)
        Me.txtRVR1maxVis.TabIndex = 19
        Me.txtRVR1maxVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR4changeVis2
        '
        Me.comboRVR4changeVis2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR4changeVis2.DisplayMember = "Value"
        Me.comboRVR4changeVis2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR4changeVis2.DropDownWidth = 106
        Me.comboRVR4changeVis2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR4changeVis2.FormattingEnabled = True
        Me.comboRVR4changeVis2.Items.AddRange(New Object() {" -", "/", "D            رو به کاهش", "N            فاقد تغییرات", "U            رو به افزایش"})
        Me.comboRVR4changeVis2.Location = New System.Drawing.Point(421, 109)
        Me.comboRVR4changeVis2.Name = "comboRVR4changeVis2"
        Me.comboRVR4changeVis2.Size = New System.Drawing.Size(60, 21)
        Me.comboRVR4changeVis2.TabIndex = 44
        Me.comboRVR4changeVis2.ValueMember = "Value"
        '
        'txtRVR1minVis
        '
        Me.txtRVR1minVis.AcceptsTab = True
        Me.txtRVR1minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR1minVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR1minVis.Location = New System.Drawing.Point(302, 28)
        Me.txtRVR1minVis.MaxLength = 0
        Me.txtRVR1minVis.Name = "txtRVR1minVis"
        Me.txtRVR1minVis.Size = New System.Drawing.Size(55, 20)
        Me.txtRVR1minVis.TabIndex = 18
        Me.txtRVR1minVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 85)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 13)
        Me.Label38.TabIndex = 117
        Me.Label38.Text = "3:"
        '
        'comboRVR1minVis
        '
        Me.comboRVR1minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR1minVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR1minVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR1minVis.FormattingEnabled = True
        Me.comboRVR1minVis.Items.AddRange(New Object() {"-", "M", "P"})
        Me.comboRVR1minVis.Location = New System.Drawing.Point(146, 28)
        Me.comboRVR1minVis.Name = "comboRVR1minVis"
        Me.comboRVR1minVis.Size = New System.Drawing.Size(37, 21)
        Me.comboRVR1minVis.TabIndex = 15
        '
        'txtRVR3band
        '
        Me.txtRVR3band.AcceptsTab = True
        Me.txtRVR3band.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR3band.Enabled = False
        Me.txtRVR3band.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR3band.Location = New System.Drawing.Point(26, 82)
        Me.txtRVR3band.MaxLength = 0
        Me.txtRVR3band.Name = "txtRVR3band"
        Me.txtRVR3band.Size = New System.Drawing.Size(57, 20)
        Me.txtRVR3band.TabIndex = 29
        Me.txtRVR3band.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR1changeVis
        '
        Me.comboRVR1changeVis.BackColor = System.Drawing.Color.White
        Me.comboRVR1changeVis.DisplayMember = "Value"
        Me.comboRVR1changeVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR1changeVis.DropDownWidth = 106
        Me.comboRVR1changeVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR1changeVis.FormattingEnabled = True
        Me.comboRVR1changeVis.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR1changeVis.Location = New System.Drawing.Point(237, 28)
        Me.comboRVR1changeVis.Name = "comboRVR1changeVis"
        Me.comboRVR1changeVis.Size = New System.Drawing.Size(59, 21)
        Me.comboRVR1changeVis.TabIndex = 17
        Me.comboRVR1changeVis.ValueMember = "Value"
        '
        'comboRVR3parallel
        '
        Me.comboRVR3parallel.BackColor = System.Drawing.Color.White
        Me.comboRVR3parallel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR3parallel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR3parallel.FormattingEnabled = True
        Me.comboRVR3parallel.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboRVR3parallel.Location = New System.Drawing.Point(87, 82)
        Me.comboRVR3parallel.Name = "comboRVR3parallel"
        Me.comboRVR3parallel.Size = New System.Drawing.Size(55, 21)
        Me.comboRVR3parallel.TabIndex = 30
        '
        'txtRVR1meanVis
        '
        Me.txtRVR1meanVis.AcceptsTab = True
        Me.txtRVR1meanVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR1meanVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR1meanVis.Location = New System.Drawing.Point(183, 28)
        Me.txtRVR1meanVis.MaxLength = 0
        Me.txtRVR1meanVis.Name = "txtRVR1meanVis"
        Me.txtRVR1meanVis.Size = New System.Drawing.Size(51, 20)
        Me.txtRVR1meanVis.TabIndex = 16
        Me.txtRVR1meanVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRVR3meanVis
        '
        Me.txtRVR3meanVis.AcceptsTab = True
        Me.txtRVR3meanVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR3meanVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR3meanVis.Location = New System.Drawing.Point(183, 82)
        Me.txtRVR3meanVis.MaxLength = 0
        Me.txtRVR3meanVis.Name = "txtRVR3meanVis"
        Me.txtRVR3meanVis.Size = New System.Drawing.Size(51, 20)
        Me.txtRVR3meanVis.TabIndex = 32
        Me.txtRVR3meanVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR1parallel
        '
        Me.comboRVR1parallel.BackColor = System.Drawing.Color.White
        Me.comboRVR1parallel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR1parallel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR1parallel.FormattingEnabled = True
        Me.comboRVR1parallel.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboRVR1parallel.Location = New System.Drawing.Point(87, 28)
        Me.comboRVR1parallel.Name = "comboRVR1parallel"
        Me.comboRVR1parallel.Size = New System.Drawing.Size(55, 21)
        Me.comboRVR1parallel.TabIndex = 14
        '
        'comboRVR3changeVis
        '
        Me.comboRVR3changeVis.BackColor = System.Drawing.Color.White
        Me.comboRVR3changeVis.DisplayMember = "Value"
        Me.comboRVR3changeVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR3changeVis.DropDownWidth = 106
        Me.comboRVR3changeVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR3changeVis.FormattingEnabled = True
        Me.comboRVR3changeVis.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR3changeVis.Location = New System.Drawing.Point(238, 82)
        Me.comboRVR3changeVis.Name = "comboRVR3changeVis"
        Me.comboRVR3changeVis.Size = New System.Drawing.Size(58, 21)
        Me.comboRVR3changeVis.TabIndex = 33
        Me.comboRVR3changeVis.ValueMember = "Value"
        '
        'txtRVR1band
        '
        Me.txtRVR1band.AcceptsTab = True
        Me.txtRVR1band.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR1band.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR1band.Location = New System.Drawing.Point(26, 28)
        Me.txtRVR1band.MaxLength = 0
        Me.txtRVR1band.Name = "txtRVR1band"
        Me.txtRVR1band.Size = New System.Drawing.Size(57, 20)
        Me.txtRVR1band.TabIndex = 13
        Me.txtRVR1band.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR3minVis
        '
        Me.comboRVR3minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR3minVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR3minVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR3minVis.FormattingEnabled = True
        Me.comboRVR3minVis.Items.AddRange(New Object() {"-", "M", "P"})
        Me.comboRVR3minVis.Location = New System.Drawing.Point(146, 82)
        Me.comboRVR3minVis.Name = "comboRVR3minVis"
        Me.comboRVR3minVis.Size = New System.Drawing.Size(37, 21)
        Me.comboRVR3minVis.TabIndex = 31
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(27, 14)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(55, 13)
        Me.Label59.TabIndex = 62
        Me.Label59.Text = "شماره باند"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRVR3minVis
        '
        Me.txtRVR3minVis.AcceptsTab = True
        Me.txtRVR3minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR3minVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR3minVis.Location = New System.Drawing.Point(302, 82)
        Me.txtRVR3minVis.MaxLength = 0
        Me.txtRVR3minVis.Name = "txtRVR3minVis"
        Me.txtRVR3minVis.Size = New System.Drawing.Size(55, 20)
        Me.txtRVR3minVis.TabIndex = 34
        Me.txtRVR3minVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR2changeVis2
        '
        Me.comboRVR2changeVis2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR2changeVis2.DisplayMember = "Value"
        Me.comboRVR2changeVis2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR2changeVis2.DropDownWidth = 106
        Me.comboRVR2changeVis2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR2changeVis2.FormattingEnabled = True
        Me.comboRVR2changeVis2.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR2changeVis2.Location = New System.Drawing.Point(421, 55)
        Me.comboRVR2changeVis2.Name = "comboRVR2changeVis2"
        Me.comboRVR2changeVis2.Size = New System.Drawing.Size(60, 21)
        Me.comboRVR2changeVis2.TabIndex = 28
        Me.comboRVR2changeVis2.ValueMember = "Value"
        '
        'txtRVR3maxVis
        '
        Me.txtRVR3maxVis.AcceptsTab = True
        Me.txtRVR3maxVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR3maxVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR3maxVis.Location = New System.Drawing.Point(361, 82)
        Me.txtRVR3maxVis.MaxLength = 0
        Me.txtRVR3maxVis.Name = "txtRVR3maxVis"
        Me.txtRVR3maxVis.Size = New System.Drawing.Size(56, 20)
        Me.txtRVR3maxVis.TabIndex = 35
        Me.txtRVR3maxVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRVR2maxVis
        '
        Me.txtRVR2maxVis.AcceptsTab = True
        Me.txtRVR2maxVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR2maxVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR2maxVis.Location = New System.Drawing.Point(361, 55)
        Me.txtRVR2maxVis.MaxLength = 0
        Me.txtRVR2maxVis.Name = "txtRVR2maxVis"
        Me.txtRVR2maxVis.Size = New System.Drawing.Size(56, 20)
        Me.txtRVR2maxVis.TabIndex = 27
        Me.txtRVR2maxVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR3changeVis2
        '
        Me.comboRVR3changeVis2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR3changeVis2.DisplayMember = "Value"
        Me.comboRVR3changeVis2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR3changeVis2.DropDownWidth = 106
        Me.comboRVR3changeVis2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR3changeVis2.FormattingEnabled = True
        Me.comboRVR3changeVis2.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR3changeVis2.Location = New System.Drawing.Point(421, 82)
        Me.comboRVR3changeVis2.Name = "comboRVR3changeVis2"
        Me.comboRVR3changeVis2.Size = New System.Drawing.Size(60, 21)
        Me.comboRVR3changeVis2.TabIndex = 36
        Me.comboRVR3changeVis2.ValueMember = "Value"
        '
        'txtRVR2minVis
        '
        Me.txtRVR2minVis.AcceptsTab = True
        Me.txtRVR2minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR2minVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR2minVis.Location = New System.Drawing.Point(302, 55)
        Me.txtRVR2minVis.MaxLength = 0
        Me.txtRVR2minVis.Name = "txtRVR2minVis"
        Me.txtRVR2minVis.Size = New System.Drawing.Size(55, 20)
        Me.txtRVR2minVis.TabIndex = 26
        Me.txtRVR2minVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 58)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 13)
        Me.Label37.TabIndex = 108
        Me.Label37.Text = "2:"
        '
        'comboRVR2minVis
        '
        Me.comboRVR2minVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.comboRVR2minVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR2minVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR2minVis.FormattingEnabled = True
        Me.comboRVR2minVis.Items.AddRange(New Object() {"-", "M", "P"})
        Me.comboRVR2minVis.Location = New System.Drawing.Point(146, 55)
        Me.comboRVR2minVis.Name = "comboRVR2minVis"
        Me.comboRVR2minVis.Size = New System.Drawing.Size(37, 21)
        Me.comboRVR2minVis.TabIndex = 23
        '
        'txtRVR2band
        '
        Me.txtRVR2band.AcceptsTab = True
        Me.txtRVR2band.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR2band.Enabled = False
        Me.txtRVR2band.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR2band.Location = New System.Drawing.Point(26, 55)
        Me.txtRVR2band.MaxLength = 0
        Me.txtRVR2band.Name = "txtRVR2band"
        Me.txtRVR2band.Size = New System.Drawing.Size(57, 20)
        Me.txtRVR2band.TabIndex = 21
        Me.txtRVR2band.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'comboRVR2changeVis
        '
        Me.comboRVR2changeVis.BackColor = System.Drawing.Color.White
        Me.comboRVR2changeVis.DisplayMember = "Value"
        Me.comboRVR2changeVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR2changeVis.DropDownWidth = 106
        Me.comboRVR2changeVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR2changeVis.FormattingEnabled = True
        Me.comboRVR2changeVis.Items.AddRange(New Object() {" -", "U            رو به افزایش", "D            رو به کاهش", "N            فاقد تغییرات", "/"})
        Me.comboRVR2changeVis.Location = New System.Drawing.Point(238, 55)
        Me.comboRVR2changeVis.Name = "comboRVR2changeVis"
        Me.comboRVR2changeVis.Size = New System.Drawing.Size(58, 21)
        Me.comboRVR2changeVis.TabIndex = 25
        Me.comboRVR2changeVis.ValueMember = "Value"
        '
        'comboRVR2parallel
        '
        Me.comboRVR2parallel.BackColor = System.Drawing.Color.White
        Me.comboRVR2parallel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRVR2parallel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboRVR2parallel.FormattingEnabled = True
        Me.comboRVR2parallel.Items.AddRange(New Object() {"-", "R", "C", "L", "RR", "LL"})
        Me.comboRVR2parallel.Location = New System.Drawing.Point(87, 55)
        Me.comboRVR2parallel.Name = "comboRVR2parallel"
        Me.comboRVR2parallel.Size = New System.Drawing.Size(55, 21)
        Me.comboRVR2parallel.TabIndex = 22
        '
        'txtRVR2meanVis
        '
        Me.txtRVR2meanVis.AcceptsTab = True
        Me.txtRVR2meanVis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVR2meanVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVR2meanVis.Location = New System.Drawing.Point(183, 55)
        Me.txtRVR2meanVis.MaxLength = 0
        Me.txtRVR2meanVis.Name = "txtRVR2meanVis"
        Me.txtRVR2meanVis.Size = New System.Drawing.Size(51, 20)
        Me.txtRVR2meanVis.TabIndex = 24
        Me.txtRVR2meanVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataTable1BindingSource6
        '
        Me.DataTable1BindingSource6.DataMember = "DataTable1"
        '
        'DataTable1BindingSource2
        '
        Me.DataTable1BindingSource2.DataMember = "DataTable1"
        '
        'DataTable1BindingSource7
        '
        Me.DataTable1BindingSource7.DataMember = "DataTable1"
        '
        'DataTable1BindingSource
        '
        Me.DataTable1BindingSource.DataMember = "DataTable1"
        '
        'DataTable1BindingSource4
        '
        Me.DataTable1BindingSource4.DataMember = "DataTable1"
        '
        'DataTable1BindingSource3
        '
        Me.DataTable1BindingSource3.DataMember = "DataTable1"
        '
        'DataTable1BindingSource5
        '
        Me.DataTable1BindingSource5.DataMember = "DataTable1"
        '
        'DataTable1BindingSource1
        '
        Me.DataTable1BindingSource1.DataMember = "DataTable1"
        '
        'lblToolTip
        '
        Me.lblToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblToolTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToolTip.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblToolTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToolTip.ForeColor = System.Drawing.Color.Green
        Me.lblToolTip.Location = New System.Drawing.Point(467, 291)
        Me.lblToolTip.Name = "lblToolTip"
        Me.lblToolTip.Padding = New System.Windows.Forms.Padding(1)
        Me.lblToolTip.Size = New System.Drawing.Size(18, 25)
        Me.lblToolTip.TabIndex = 2004
        Me.lblToolTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblToolTip.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'MetarFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(953, 607)
        Me.Controls.Add(Me.lblToolTip)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "MetarFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "گزارش متار"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpLowClouds.ResumeLayout(False)
        Me.grpLowClouds.PerformLayout()
        Me.pnlHighCloud.ResumeLayout(False)
        Me.pnlHighCloud.PerformLayout()
        Me.pnlMidCloud.ResumeLayout(False)
        Me.pnlMidCloud.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.DataTable1BindingSource6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
