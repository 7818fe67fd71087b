Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.comboCOR = New System.Windows.Forms.ComboBox()
        Me.chkCOR = New System.Windows.Forms.CheckBox()
        Me.txtIx = New System.Windows.Forms.TextBox()
        Me.txtIR = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboTime = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CmbVisibility = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.comboCloudBaseHeight = New System.Windows.Forms.ComboBox()
        Me.comboCloudAmount = New System.Windows.Forms.ComboBox()
        Me.txtTemp12h = New System.Windows.Forms.TextBox()
        Me.txtRelativeHumidity = New System.Windows.Forms.TextBox()
        Me.txtSP = New System.Windows.Forms.TextBox()
        Me.txtDewPoint = New System.Windows.Forms.TextBox()
        Me.txtWetTemperature = New System.Windows.Forms.TextBox()
        Me.txtAirTemperature = New System.Windows.Forms.TextBox()
        Me.txtVerticalVisibility = New System.Windows.Forms.TextBox()
        Me.txtHorizontalVisibility = New System.Windows.Forms.TextBox()
        Me.txtWindSpeed = New System.Windows.Forms.TextBox()
        Me.txtWindDirection = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.lblIw = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtPastWeather2 = New System.Windows.Forms.TextBox()
        Me.txtPastWeather1 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtPresentWeather = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtQFE_COR = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txtAssignetTemp = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtReadPressure = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtPressure1h = New System.Windows.Forms.TextBox()
        Me.txtPressure2h = New System.Windows.Forms.TextBox()
        Me.txtPressure3h = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtHeightOf850 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPressureChangeValue = New System.Windows.Forms.TextBox()
        Me.txtPressureChange = New System.Windows.Forms.TextBox()
        Me.txtAg = New System.Windows.Forms.TextBox()
        Me.txtQNH = New System.Windows.Forms.TextBox()
        Me.txtQFF = New System.Windows.Forms.TextBox()
        Me.txtAirPressure = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtPrecipitation_6 = New System.Windows.Forms.TextBox()
        Me.comboPrecipitation_6 = New System.Windows.Forms.ComboBox()
        Me.txtPrecipitation_3 = New System.Windows.Forms.TextBox()
        Me.comboPrecipitation_3 = New System.Windows.Forms.ComboBox()
        Me.txtPrecipitation_24 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbl6mm = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.grboxCL = New System.Windows.Forms.GroupBox()
        Me.combo_CL3 = New System.Windows.Forms.ComboBox()
        Me.combo_CL2 = New System.Windows.Forms.ComboBox()
        Me.combo_CL1 = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.comboCL3 = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.comboCL2 = New System.Windows.Forms.ComboBox()
        Me.txtCLh3 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtCL2 = New System.Windows.Forms.TextBox()
        Me.txtCLh2 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtCL3 = New System.Windows.Forms.TextBox()
        Me.txtCL1 = New System.Windows.Forms.TextBox()
        Me.txtCLh1 = New System.Windows.Forms.TextBox()
        Me.comboCL1 = New System.Windows.Forms.ComboBox()
        Me.txtCHh = New System.Windows.Forms.TextBox()
        Me.txtCH = New System.Windows.Forms.TextBox()
        Me.grboxCH = New System.Windows.Forms.GroupBox()
        Me.comboCH = New System.Windows.Forms.ComboBox()
        Me.combo_CH = New System.Windows.Forms.ComboBox()
        Me.comboCM = New System.Windows.Forms.ComboBox()
        Me.txtCM = New System.Windows.Forms.TextBox()
        Me.txtCMh = New System.Windows.Forms.TextBox()
        Me.grboxCM = New System.Windows.Forms.GroupBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.combo_CM = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.pnlSnow = New System.Windows.Forms.Panel()
        Me.btnSnowFresh = New System.Windows.Forms.Button()
        Me.btnSnowHeight = New System.Windows.Forms.Button()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSnowHeight = New System.Windows.Forms.TextBox()
        Me.txtSnowHFresh = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtGroundStatus = New System.Windows.Forms.TextBox()
        Me.txtSurfaceTemp = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.grboxEvaporation = New System.Windows.Forms.GroupBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txtWindFlow = New System.Windows.Forms.TextBox()
        Me.txtEvpInst = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.comboEvpInst = New System.Windows.Forms.Button()
        Me.txtMinTempE = New System.Windows.Forms.TextBox()
        Me.txtChangedWater = New System.Windows.Forms.TextBox()
        Me.txtEvaporation = New System.Windows.Forms.TextBox()
        Me.txtMaxTempE = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtST100 = New System.Windows.Forms.TextBox()
        Me.txtST50 = New System.Windows.Forms.TextBox()
        Me.txtST30 = New System.Windows.Forms.TextBox()
        Me.txtST20 = New System.Windows.Forms.TextBox()
        Me.txtST10 = New System.Windows.Forms.TextBox()
        Me.txtST5 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txtSM70 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtSM100 = New System.Windows.Forms.TextBox()
        Me.txtSM50 = New System.Windows.Forms.TextBox()
        Me.txtSM30 = New System.Windows.Forms.TextBox()
        Me.txtSM20 = New System.Windows.Forms.TextBox()
        Me.txtSM10 = New System.Windows.Forms.TextBox()
        Me.txtSM5 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.txtReflectedRad = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.txtNetShortwave = New System.Windows.Forms.TextBox()
        Me.txtShortwave = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtUpward = New System.Windows.Forms.TextBox()
        Me.txtDownward = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtDirect = New System.Windows.Forms.TextBox()
        Me.txtDiffused = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtNegativeNet = New System.Windows.Forms.TextBox()
        Me.txtTotalRadiation = New System.Windows.Forms.TextBox()
        Me.txtPositiveNet = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtSunshine = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtMaxTemperature = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.grboxMaxWind24 = New System.Windows.Forms.GroupBox()
        Me.txtWSgust24 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtWDgust24 = New System.Windows.Forms.TextBox()
        Me.txtWDmax24 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtWSmax24 = New System.Windows.Forms.TextBox()
        Me.lblWSpeed = New System.Windows.Forms.Label()
        Me.txtMinTemperature = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grboxCS = New System.Windows.Forms.GroupBox()
        Me.combo8Nh = New System.Windows.Forms.ComboBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.combo8CH = New System.Windows.Forms.ComboBox()
        Me.combo8CM = New System.Windows.Forms.ComboBox()
        Me.combo8CL = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtSynop = New System.Windows.Forms.TextBox()
        Me.chbxSending = New System.Windows.Forms.CheckBox()
        Me.chbxBufr = New System.Windows.Forms.CheckBox()
        Me.grRad2 = New System.Windows.Forms.GroupBox()
        Me.btnSendSyn = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnSynop = New System.Windows.Forms.Button()
        Me.radio4 = New System.Windows.Forms.RadioButton()
        Me.radio3 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblDT = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.btnMohasebati = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lblupdateDateTime = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.chkCoastal = New System.Windows.Forms.CheckBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.lblToolTip = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grboxCL.SuspendLayout()
        Me.grboxCH.SuspendLayout()
        Me.grboxCM.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.pnlSnow.SuspendLayout()
        Me.grboxEvaporation.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.grboxMaxWind24.SuspendLayout()
        Me.grboxCS.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grRad2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.comboCOR)
        Me.GroupBox1.Controls.Add(Me.chkCOR)
        Me.GroupBox1.Controls.Add(Me.txtIx)
        Me.GroupBox1.Controls.Add(Me.txtIR)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.comboTime)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox1.Size = New System.Drawing.Size(249, 103)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "عمومی"
        '
        'comboCOR
        '
        Me.comboCOR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.comboCOR.Enabled = False
        Me.comboCOR.FormattingEnabled = True
        Me.comboCOR.Items.AddRange(New Object() {"-", "بار اول", "بار دوم", "بار سوم"})
        Me.comboCOR.Location = New System.Drawing.Point(6, 19)
        Me.comboCOR.MaxLength = 1
        Me.comboCOR.Name = "comboCOR"
        Me.comboCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.comboCOR.Size = New System.Drawing.Size(62, 21)
        Me.comboCOR.TabIndex = 21
        Me.comboCOR.TabStop = False
        '
        'chkCOR
        '
        Me.chkCOR.AutoSize = True
        Me.chkCOR.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkCOR.Location = New System.Drawing.Point(69, 12)
        Me.chkCOR.Name = "chkCOR"
        Me.chkCOR.Size = New System.Drawing.Size(46, 31)
        Me.chkCOR.TabIndex = 20
        Me.chkCOR.TabStop = False
        Me.chkCOR.Text = "تصحیح:"
        Me.chkCOR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCOR.UseVisualStyleBackColor = True
        '
        'txtIx
        '
        Me.txtIx.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIx.Location = New System.Drawing.Point(178, 72)
        Me.txtIx.MaxLength = 1
        Me.txtIx.Name = "txtIx"
        Me.txtIx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIx.Size = New System.Drawing.Size(25, 20)
        Me.txtIx.TabIndex = 4
        Me.txtIx.Text = "2"
        Me.txtIx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIR
        '
        Me.txtIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIR.Location = New System.Drawing.Point(178, 45)
        Me.txtIR.MaxLength = 1
        Me.txtIR.Name = "txtIR"
        Me.txtIR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIR.Size = New System.Drawing.Size(25, 20)
        Me.txtIR.TabIndex = 2
        Me.txtIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(128, 72)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 21)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "راهنما"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(128, 45)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 21)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "راهنما"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(209, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "IR:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(209, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ix:"
        '
        'comboTime
        '
        Me.comboTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTime.FormattingEnabled = True
        Me.comboTime.Items.AddRange(New Object() {"00", "03", "06", "09", "12", "15", "18", "21"})
        Me.comboTime.Location = New System.Drawing.Point(6, 71)
        Me.comboTime.Name = "comboTime"
        Me.comboTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboTime.Size = New System.Drawing.Size(62, 21)
        Me.comboTime.Sorted = True
        Me.comboTime.TabIndex = 3
        Me.comboTime.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(68, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "U.T.C:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(68, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ساعت:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Checked = False
        Me.DateTimePicker2.CustomFormat = "HH:mm"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DateTimePicker2.Location = New System.Drawing.Point(6, 45)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(62, 21)
        Me.DateTimePicker2.TabIndex = 2
        Me.DateTimePicker2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label74)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(128, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(105, 19)
        Me.Panel1.TabIndex = 19
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label74.Location = New System.Drawing.Point(29, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(44, 13)
        Me.Label74.TabIndex = 18
        Me.Label74.Text = "Label74"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(73, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "تاریخ:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CmbVisibility)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.comboCloudBaseHeight)
        Me.GroupBox2.Controls.Add(Me.comboCloudAmount)
        Me.GroupBox2.Controls.Add(Me.txtTemp12h)
        Me.GroupBox2.Controls.Add(Me.txtRelativeHumidity)
        Me.GroupBox2.Controls.Add(Me.txtSP)
        Me.GroupBox2.Controls.Add(Me.txtDewPoint)
        Me.GroupBox2.Controls.Add(Me.txtWetTemperature)
        Me.GroupBox2.Controls.Add(Me.txtAirTemperature)
        Me.GroupBox2.Controls.Add(Me.txtVerticalVisibility)
        Me.GroupBox2.Controls.Add(Me.txtHorizontalVisibility)
        Me.GroupBox2.Controls.Add(Me.txtWindSpeed)
        Me.GroupBox2.Controls.Add(Me.txtWindDirection)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label94)
        Me.GroupBox2.Controls.Add(Me.Label93)
        Me.GroupBox2.Controls.Add(Me.Label92)
        Me.GroupBox2.Controls.Add(Me.Label91)
        Me.GroupBox2.Controls.Add(Me.Label90)
        Me.GroupBox2.Controls.Add(Me.Label89)
        Me.GroupBox2.Controls.Add(Me.Label85)
        Me.GroupBox2.Controls.Add(Me.Label84)
        Me.GroupBox2.Controls.Add(Me.Label83)
        Me.GroupBox2.Controls.Add(Me.lblIw)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(258, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox2.Size = New System.Drawing.Size(758, 98)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "عمومی"
        '
        'CmbVisibility
        '
        Me.CmbVisibility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbVisibility.FormattingEnabled = True
        Me.CmbVisibility.Items.AddRange(New Object() {"Km", "m"})
        Me.CmbVisibility.Location = New System.Drawing.Point(222, 19)
        Me.CmbVisibility.Name = "CmbVisibility"
        Me.CmbVisibility.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CmbVisibility.Size = New System.Drawing.Size(41, 19)
        Me.CmbVisibility.Sorted = True
        Me.CmbVisibility.TabIndex = 22
        Me.CmbVisibility.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(603, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 21)
        Me.Button3.TabIndex = 11
        Me.Button3.TabStop = False
        Me.Button3.Text = "راهنما"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'comboCloudBaseHeight
        '
        Me.comboCloudBaseHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.comboCloudBaseHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboCloudBaseHeight.FormattingEnabled = True
        Me.comboCloudBaseHeight.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/"})
        Me.comboCloudBaseHeight.Location = New System.Drawing.Point(648, 20)
        Me.comboCloudBaseHeight.MaxLength = 1
        Me.comboCloudBaseHeight.Name = "comboCloudBaseHeight"
        Me.comboCloudBaseHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCloudBaseHeight.Size = New System.Drawing.Size(52, 21)
        Me.comboCloudBaseHeight.TabIndex = 12
        Me.comboCloudBaseHeight.TabStop = False
        '
        'comboCloudAmount
        '
        Me.comboCloudAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.comboCloudAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboCloudAmount.FormattingEnabled = True
        Me.comboCloudAmount.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.comboCloudAmount.Location = New System.Drawing.Point(486, 20)
        Me.comboCloudAmount.MaxLength = 1
        Me.comboCloudAmount.Name = "comboCloudAmount"
        Me.comboCloudAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCloudAmount.Size = New System.Drawing.Size(52, 21)
        Me.comboCloudAmount.TabIndex = 10
        '
        'txtTemp12h
        '
        Me.txtTemp12h.BackColor = System.Drawing.Color.PaleGreen
        Me.txtTemp12h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemp12h.Location = New System.Drawing.Point(645, 55)
        Me.txtTemp12h.MaxLength = 5
        Me.txtTemp12h.Name = "txtTemp12h"
        Me.txtTemp12h.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemp12h.Size = New System.Drawing.Size(53, 20)
        Me.txtTemp12h.TabIndex = 13
        Me.txtTemp12h.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRelativeHumidity
        '
        Me.txtRelativeHumidity.BackColor = System.Drawing.Color.PaleGreen
        Me.txtRelativeHumidity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelativeHumidity.Location = New System.Drawing.Point(14, 62)
        Me.txtRelativeHumidity.MaxLength = 4
        Me.txtRelativeHumidity.Name = "txtRelativeHumidity"
        Me.txtRelativeHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRelativeHumidity.Size = New System.Drawing.Size(53, 20)
        Me.txtRelativeHumidity.TabIndex = 18
        Me.txtRelativeHumidity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSP
        '
        Me.txtSP.BackColor = System.Drawing.Color.Thistle
        Me.txtSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSP.Location = New System.Drawing.Point(117, 60)
        Me.txtSP.MaxLength = 5
        Me.txtSP.Name = "txtSP"
        Me.txtSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSP.Size = New System.Drawing.Size(53, 20)
        Me.txtSP.TabIndex = 17
        Me.txtSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDewPoint
        '
        Me.txtDewPoint.BackColor = System.Drawing.Color.PaleGreen
        Me.txtDewPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDewPoint.Location = New System.Drawing.Point(264, 63)
        Me.txtDewPoint.MaxLength = 5
        Me.txtDewPoint.Name = "txtDewPoint"
        Me.txtDewPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDewPoint.Size = New System.Drawing.Size(53, 20)
        Me.txtDewPoint.TabIndex = 16
        Me.txtDewPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWetTemperature
        '
        Me.txtWetTemperature.BackColor = System.Drawing.Color.Thistle
        Me.txtWetTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWetTemperature.Location = New System.Drawing.Point(376, 59)
        Me.txtWetTemperature.MaxLength = 5
        Me.txtWetTemperature.Name = "txtWetTemperature"
        Me.txtWetTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWetTemperature.Size = New System.Drawing.Size(53, 20)
        Me.txtWetTemperature.TabIndex = 15
        Me.txtWetTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAirTemperature
        '
        Me.txtAirTemperature.BackColor = System.Drawing.Color.PaleGreen
        Me.txtAirTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirTemperature.Location = New System.Drawing.Point(486, 56)
        Me.txtAirTemperature.MaxLength = 5
        Me.txtAirTemperature.Name = "txtAirTemperature"
        Me.txtAirTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirTemperature.Size = New System.Drawing.Size(53, 20)
        Me.txtAirTemperature.TabIndex = 14
        Me.txtAirTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVerticalVisibility
        '
        Me.txtVerticalVisibility.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVerticalVisibility.Enabled = False
        Me.txtVerticalVisibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerticalVisibility.Location = New System.Drawing.Point(376, 19)
        Me.txtVerticalVisibility.MaxLength = 4
        Me.txtVerticalVisibility.Name = "txtVerticalVisibility"
        Me.txtVerticalVisibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVerticalVisibility.Size = New System.Drawing.Size(52, 20)
        Me.txtVerticalVisibility.TabIndex = 9
        Me.txtVerticalVisibility.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHorizontalVisibility
        '
        Me.txtHorizontalVisibility.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHorizontalVisibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHorizontalVisibility.Location = New System.Drawing.Point(265, 18)
        Me.txtHorizontalVisibility.MaxLength = 5
        Me.txtHorizontalVisibility.Name = "txtHorizontalVisibility"
        Me.txtHorizontalVisibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHorizontalVisibility.Size = New System.Drawing.Size(52, 20)
        Me.txtHorizontalVisibility.TabIndex = 8
        Me.txtHorizontalVisibility.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWindSpeed
        '
        Me.txtWindSpeed.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWindSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindSpeed.Location = New System.Drawing.Point(117, 18)
        Me.txtWindSpeed.MaxLength = 3
        Me.txtWindSpeed.Name = "txtWindSpeed"
        Me.txtWindSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindSpeed.Size = New System.Drawing.Size(51, 20)
        Me.txtWindSpeed.TabIndex = 7
        Me.txtWindSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWindDirection
        '
        Me.txtWindDirection.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWindDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindDirection.Location = New System.Drawing.Point(13, 18)
        Me.txtWindDirection.MaxLength = 3
        Me.txtWindDirection.Name = "txtWindDirection"
        Me.txtWindDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindDirection.Size = New System.Drawing.Size(52, 20)
        Me.txtWindDirection.TabIndex = 6
        Me.txtWindDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(700, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 22)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "  دمای 12 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ساعت قبل"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(702, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 11)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "ارتفاع کف ابر"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(68, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 22)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "رطوبت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "نسبی"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(539, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 11)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "مقدار کل ابر"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(174, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 11)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "فشار بخار"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(429, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(46, 11)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "دید عمودی"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(317, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 11)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "دمای شبنم"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(544, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 11)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "دمای هوا"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(318, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(40, 11)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "دید افقی"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(66, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 11)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "سمت باد"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(435, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 11)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "دمای تر"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(170, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 11)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "سرعت باد"
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Teal
        Me.Label94.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.White
        Me.Label94.Location = New System.Drawing.Point(117, 78)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(53, 13)
        Me.Label94.TabIndex = 29
        Me.Label94.Text = "هکتو پاسکال"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Teal
        Me.Label93.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.White
        Me.Label93.Location = New System.Drawing.Point(376, 76)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(52, 13)
        Me.Label93.TabIndex = 28
        Me.Label93.Text = "سلسیوس"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Teal
        Me.Label92.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.White
        Me.Label92.Location = New System.Drawing.Point(264, 80)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(53, 13)
        Me.Label92.TabIndex = 27
        Me.Label92.Text = "سلسیوس"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Teal
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.White
        Me.Label91.Location = New System.Drawing.Point(486, 75)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(53, 13)
        Me.Label91.TabIndex = 26
        Me.Label91.Text = "سلسیوس"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Teal
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.White
        Me.Label90.Location = New System.Drawing.Point(14, 80)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(53, 13)
        Me.Label90.TabIndex = 25
        Me.Label90.Text = "درصد"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Teal
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.White
        Me.Label89.Location = New System.Drawing.Point(646, 73)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(52, 13)
        Me.Label89.TabIndex = 24
        Me.Label89.Text = "سلسیوس"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Teal
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Location = New System.Drawing.Point(265, 39)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(51, 13)
        Me.Label85.TabIndex = 22
        Me.Label85.Text = "متر"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Teal
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Location = New System.Drawing.Point(376, 39)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(51, 13)
        Me.Label84.TabIndex = 21
        Me.Label84.Text = "متر"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Teal
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(14, 37)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(51, 13)
        Me.Label83.TabIndex = 20
        Me.Label83.Text = "درجه"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIw
        '
        Me.lblIw.BackColor = System.Drawing.Color.Teal
        Me.lblIw.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIw.ForeColor = System.Drawing.Color.White
        Me.lblIw.Location = New System.Drawing.Point(118, 37)
        Me.lblIw.Name = "lblIw"
        Me.lblIw.Size = New System.Drawing.Size(50, 13)
        Me.lblIw.TabIndex = 19
        Me.lblIw.Text = "متر بر ثانیه"
        Me.lblIw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.txtPastWeather2)
        Me.GroupBox3.Controls.Add(Me.txtPastWeather1)
        Me.GroupBox3.Controls.Add(Me.Label75)
        Me.GroupBox3.Controls.Add(Me.txtPresentWeather)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 103)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox3.Size = New System.Drawing.Size(249, 106)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "پدیده جوی"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(4, 10)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(126, 24)
        Me.Button6.TabIndex = 33
        Me.Button6.Text = "مشاهده پدیده های اخیر"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtPastWeather2
        '
        Me.txtPastWeather2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPastWeather2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPastWeather2.Location = New System.Drawing.Point(140, 40)
        Me.txtPastWeather2.MaxLength = 1
        Me.txtPastWeather2.Name = "txtPastWeather2"
        Me.txtPastWeather2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPastWeather2.Size = New System.Drawing.Size(29, 20)
        Me.txtPastWeather2.TabIndex = 37
        Me.txtPastWeather2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPastWeather1
        '
        Me.txtPastWeather1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPastWeather1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPastWeather1.Location = New System.Drawing.Point(110, 40)
        Me.txtPastWeather1.MaxLength = 1
        Me.txtPastWeather1.Name = "txtPastWeather1"
        Me.txtPastWeather1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPastWeather1.Size = New System.Drawing.Size(29, 20)
        Me.txtPastWeather1.TabIndex = 36
        Me.txtPastWeather1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(59, 40)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(18, 18)
        Me.Label75.TabIndex = 15
        Me.Label75.Text = "7"
        '
        'txtPresentWeather
        '
        Me.txtPresentWeather.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPresentWeather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresentWeather.Location = New System.Drawing.Point(80, 40)
        Me.txtPresentWeather.MaxLength = 2
        Me.txtPresentWeather.Name = "txtPresentWeather"
        Me.txtPresentWeather.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPresentWeather.Size = New System.Drawing.Size(29, 20)
        Me.txtPresentWeather.TabIndex = 34
        Me.txtPresentWeather.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(123, 64)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 30)
        Me.Button5.TabIndex = 38
        Me.Button5.Text = "هوای گذشته"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(40, 63)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 30)
        Me.Button4.TabIndex = 35
        Me.Button4.Text = "هوای حاضر"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(178, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(55, 11)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "انتخاب پدیده:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label125)
        Me.GroupBox4.Controls.Add(Me.Label126)
        Me.GroupBox4.Controls.Add(Me.txtQFE_COR)
        Me.GroupBox4.Controls.Add(Me.Label123)
        Me.GroupBox4.Controls.Add(Me.Label124)
        Me.GroupBox4.Controls.Add(Me.txtAssignetTemp)
        Me.GroupBox4.Controls.Add(Me.Label121)
        Me.GroupBox4.Controls.Add(Me.Label122)
        Me.GroupBox4.Controls.Add(Me.txtReadPressure)
        Me.GroupBox4.Controls.Add(Me.Button11)
        Me.GroupBox4.Controls.Add(Me.Label103)
        Me.GroupBox4.Controls.Add(Me.Label102)
        Me.GroupBox4.Controls.Add(Me.Label101)
        Me.GroupBox4.Controls.Add(Me.Label100)
        Me.GroupBox4.Controls.Add(Me.Label99)
        Me.GroupBox4.Controls.Add(Me.Label98)
        Me.GroupBox4.Controls.Add(Me.Label97)
        Me.GroupBox4.Controls.Add(Me.Label96)
        Me.GroupBox4.Controls.Add(Me.Label78)
        Me.GroupBox4.Controls.Add(Me.Label77)
        Me.GroupBox4.Controls.Add(Me.txtPressure1h)
        Me.GroupBox4.Controls.Add(Me.txtPressure2h)
        Me.GroupBox4.Controls.Add(Me.txtPressure3h)
        Me.GroupBox4.Controls.Add(Me.Label76)
        Me.GroupBox4.Controls.Add(Me.txtHeightOf850)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
