Partial Class frmLocalRoutine
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLocalRoutine))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtHumidity = New System.Windows.Forms.TextBox()
        Me.grbQFE = New System.Windows.Forms.GroupBox()
        Me.ChkQFERunway = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnQFERemove = New System.Windows.Forms.Button()
        Me.lstQFERwy = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnQFEAdd = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboQFEPosition = New System.Windows.Forms.ComboBox()
        Me.txtRwyQFE = New System.Windows.Forms.TextBox()
        Me.cboQFEParallBands = New System.Windows.Forms.ComboBox()
        Me.txtQFEBandNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtQNH = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtDewPoint = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtQFE = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAirTemp = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.grpLowClouds = New System.Windows.Forms.GroupBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtVerticalVisibility = New System.Windows.Forms.TextBox()
        Me.optSkyNotSeen = New System.Windows.Forms.RadioButton()
        Me.optSkySeen = New System.Windows.Forms.RadioButton()
        Me.lstCloudRwy = New System.Windows.Forms.ListView()
        Me.clmVerticalVisibility = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCloudHeight = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCloudType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCloudAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCloudParalBands = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCloudBandNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCloudAdd = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboCloudParallBands = New System.Windows.Forms.ComboBox()
        Me.txtCloudBandNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtCloudHeight = New System.Windows.Forms.TextBox()
        Me.cboCloudType = New System.Windows.Forms.ComboBox()
        Me.txtCloudAmount = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnCloudRemove = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.grbRVR = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.chkShowRVR = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnRVRRemove = New System.Windows.Forms.Button()
        Me.lstRVRRwy = New System.Windows.Forms.ListView()
        Me.clmBandNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmParalBand = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSection = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmAvgView = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmABVBLW = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmRef = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnRVRAdd = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtRVRViewRef = New System.Windows.Forms.TextBox()
        Me.cboRVRPosition = New System.Windows.Forms.ComboBox()
        Me.cboRVRAbvBlw = New System.Windows.Forms.ComboBox()
        Me.txtRVRAvgView = New System.Windows.Forms.TextBox()
        Me.cboRVRParallBands = New System.Windows.Forms.ComboBox()
        Me.txtRVRbandNo = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkCAVOK = New System.Windows.Forms.LinkLabel()
        Me.comboCOR = New System.Windows.Forms.ComboBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.radioSpeci = New System.Windows.Forms.RadioButton()
        Me.radioMetar = New System.Windows.Forms.RadioButton()
        Me.chkCOR = New System.Windows.Forms.CheckBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.comboUTC = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpObsTime = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lnkWind = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtWindSpeed_Min_mps = New System.Windows.Forms.TextBox()
        Me.grbWind = New System.Windows.Forms.GroupBox()
        Me.txtWindRwySpeed_Min_mps = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtWindRwySpeed_Max_mps = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtWindRwydxdxdx = New System.Windows.Forms.TextBox()
        Me.txtWindRwydndndn = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chkWindRwyVRB = New System.Windows.Forms.CheckBox()
        Me.txtWindRwySpeed_mps = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtWindRwyDirection = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkWindBandsWind = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnWindRemove = New System.Windows.Forms.Button()
        Me.lstWindRunway = New System.Windows.Forms.ListView()
        Me.clmWindBandsNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindParalBands = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindSection = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindDirection = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindLowerBand = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindUpperBand = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindSpeed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindMinSpeed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmWindMaxSpeed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnWindAdd = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cboWindSection = New System.Windows.Forms.ComboBox()
        Me.cboWindPrallelBands = New System.Windows.Forms.ComboBox()
        Me.txtWindBandsNo = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtWinddxdxdx = New System.Windows.Forms.TextBox()
        Me.txtWinddndndn = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.comboWindSpeedUnit = New System.Windows.Forms.ComboBox()
        Me.txtWindSpeed_mps = New System.Windows.Forms.TextBox()
        Me.txtWindDirection = New System.Windows.Forms.TextBox()
        Me.txtWindSpeed_Max_mps = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkWindVRB = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtPhenomena = New System.Windows.Forms.TextBox()
        Me.btnPhenomena = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnSIRemove = New System.Windows.Forms.Button()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.chkSIWindSheer = New System.Windows.Forms.CheckBox()
        Me.cboSILocationOfPhenomena = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSIWindDirection = New System.Windows.Forms.TextBox()
        Me.txtSIBandNo = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtSIWindSpeed = New System.Windows.Forms.TextBox()
        Me.cboSISigPhenomena = New System.Windows.Forms.ComboBox()
        Me.txtSIPhenomaHeight = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lstSupplementaryInfo = New System.Windows.Forms.ListView()
        Me.clmSIWindsheer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSIWindDirection = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSIWindSpeed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSIHeight = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSILocation = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSISigPhenomena = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmSIBandNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnSIAdd = New System.Windows.Forms.Button()
        Me.txtPrePhenomena = New System.Windows.Forms.TextBox()
        Me.btnPrePhenomena = New System.Windows.Forms.Button()
        Me.grbdff = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.grbVis = New System.Windows.Forms.GroupBox()
        Me.chkVisRanway = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnVisRemove = New System.Windows.Forms.Button()
        Me.lstVisRwy = New System.Windows.Forms.ListView()
        Me.clmVisBandNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmVisParalBands = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmVisSection = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmVisPrevailingView = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnVisAdd = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboVisSection = New System.Windows.Forms.ComboBox()
        Me.txtVisRwyPrevailingView = New System.Windows.Forms.TextBox()
        Me.cboVisPrallelBands = New System.Windows.Forms.ComboBox()
        Me.txtVisBandsNo = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtVisPrevailingView = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkOver10k = New System.Windows.Forms.CheckBox()
        Me.DataTable1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource4 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource3 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource5 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource7 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource6 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTable1BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grbQFE.SuspendLayout()
        Me.grpLowClouds.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.grbRVR.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grbWind.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grbdff.SuspendLayout()
        Me.grbVis.SuspendLayout()
        CType(Me.DataTable1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1180, 689)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblstatus)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.btnReport)
        Me.Panel2.Controls.Add(Me.GroupBox9)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.grpLowClouds)
        Me.Panel2.Controls.Add(Me.txtResult)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 436)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1180, 255)
        Me.Panel2.TabIndex = 2001
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(463, 230)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(23, 18)
        Me.lblstatus.TabIndex = 96
        Me.lblstatus.Text = "..."
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(1080, 226)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(88, 21)
        Me.Button7.TabIndex = 9
        Me.Button7.TabStop = False
        Me.Button7.Text = "ذخیره و ارسال"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnReport
        '
        Me.btnReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.Location = New System.Drawing.Point(1080, 199)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(88, 21)
        Me.btnReport.TabIndex = 6
        Me.btnReport.TabStop = False
        Me.btnReport.Text = "تولید گزارش"
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.LinkLabel8)
        Me.GroupBox9.Controls.Add(Me.LinkLabel7)
        Me.GroupBox9.Controls.Add(Me.LinkLabel6)
        Me.GroupBox9.Controls.Add(Me.LinkLabel5)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.Label40)
        Me.GroupBox9.Controls.Add(Me.txtHumidity)
        Me.GroupBox9.Controls.Add(Me.grbQFE)
        Me.GroupBox9.Controls.Add(Me.txtQNH)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.Label45)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.txtDewPoint)
        Me.GroupBox9.Controls.Add(Me.Label44)
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.txtQFE)
        Me.GroupBox9.Controls.Add(Me.Label34)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.txtAirTemp)
        Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(492, -5)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(682, 171)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "پارامترهای عمومی"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Location = New System.Drawing.Point(67, 114)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel8.TabIndex = 2064
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Test"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(67, 76)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel7.TabIndex = 2063
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Test"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(67, 35)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel6.TabIndex = 2062
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Test"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(641, 21)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel5.TabIndex = 2061
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Test"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 152)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 13)
        Me.Label31.TabIndex = 2033
        Me.Label31.Text = "درصد"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(61, 135)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(73, 13)
        Me.Label40.TabIndex = 2032
        Me.Label40.Text = "رطوبت نسبی:"
        '
        'txtHumidity
        '
        Me.txtHumidity.Location = New System.Drawing.Point(8, 132)
        Me.txtHumidity.MaxLength = 5
        Me.txtHumidity.Name = "txtHumidity"
        Me.txtHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHumidity.Size = New System.Drawing.Size(53, 21)
        Me.txtHumidity.TabIndex = 2034
        Me.txtHumidity.TabStop = False
        '
        'grbQFE
        '
        Me.grbQFE.Controls.Add(Me.ChkQFERunway)
        Me.grbQFE.Controls.Add(Me.Label4)
        Me.grbQFE.Controls.Add(Me.btnQFERemove)
        Me.grbQFE.Controls.Add(Me.lstQFERwy)
        Me.grbQFE.Controls.Add(Me.btnQFEAdd)
        Me.grbQFE.Controls.Add(Me.Label5)
        Me.grbQFE.Controls.Add(Me.Label17)
        Me.grbQFE.Controls.Add(Me.cboQFEPosition)
        Me.grbQFE.Controls.Add(Me.txtRwyQFE)
        Me.grbQFE.Controls.Add(Me.cboQFEParallBands)
        Me.grbQFE.Controls.Add(Me.txtQFEBandNo)
        Me.grbQFE.Controls.Add(Me.Label19)
        Me.grbQFE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grbQFE.Location = New System.Drawing.Point(140, 9)
        Me.grbQFE.Name = "grbQFE"
        Me.grbQFE.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grbQFE.Size = New System.Drawing.Size(342, 150)
        Me.grbQFE.TabIndex = 2029
        Me.grbQFE.TabStop = False
        '
        'ChkQFERunway
        '
        Me.ChkQFERunway.AutoSize = True
        Me.ChkQFERunway.Location = New System.Drawing.Point(218, 3)
        Me.ChkQFERunway.Name = "ChkQFERunway"
        Me.ChkQFERunway.Size = New System.Drawing.Size(103, 17)
        Me.ChkQFERunway.TabIndex = 2029
        Me.ChkQFERunway.Text = "فشار QFE در باند"
        Me.ChkQFERunway.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(137, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 2004
        Me.Label4.Text = "ناحیه"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnQFERemove
        '
        Me.btnQFERemove.Location = New System.Drawing.Point(278, 119)
        Me.btnQFERemove.Name = "btnQFERemove"
        Me.btnQFERemove.Size = New System.Drawing.Size(56, 24)
        Me.btnQFERemove.TabIndex = 2008
        Me.btnQFERemove.Text = "-"
        Me.btnQFERemove.UseVisualStyleBackColor = True
        '
        'lstQFERwy
        '
        Me.lstQFERwy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstQFERwy.FullRowSelect = True
        Me.lstQFERwy.GridLines = True
        Me.lstQFERwy.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstQFERwy.Location = New System.Drawing.Point(8, 64)
        Me.lstQFERwy.MultiSelect = False
        Me.lstQFERwy.Name = "lstQFERwy"
        Me.lstQFERwy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstQFERwy.RightToLeftLayout = True
        Me.lstQFERwy.Size = New System.Drawing.Size(266, 79)
        Me.lstQFERwy.TabIndex = 2007
        Me.lstQFERwy.UseCompatibleStateImageBehavior = False
        Me.lstQFERwy.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "شماره باند"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "باندهای موازی"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ناحیه"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "QFE فشار"
        Me.ColumnHeader4.Width = 70
        '
        'btnQFEAdd
        '
        Me.btnQFEAdd.Location = New System.Drawing.Point(277, 34)
        Me.btnQFEAdd.Name = "btnQFEAdd"
        Me.btnQFEAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnQFEAdd.TabIndex = 2006
        Me.btnQFEAdd.Text = "+"
        Me.btnQFEAdd.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(181, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "فشار QFE"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(73, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "باند موازی"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboQFEPosition
        '
        Me.cboQFEPosition.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboQFEPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQFEPosition.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQFEPosition.FormattingEnabled = True
        Me.cboQFEPosition.Items.AddRange(New Object() {"-", "TDZ", "MID", "END"})
        Me.cboQFEPosition.Location = New System.Drawing.Point(131, 36)
        Me.cboQFEPosition.Name = "cboQFEPosition"
        Me.cboQFEPosition.Size = New System.Drawing.Size(43, 21)
        Me.cboQFEPosition.TabIndex = 2002
        '
        'txtRwyQFE
        '
        Me.txtRwyQFE.AcceptsTab = True
        Me.txtRwyQFE.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRwyQFE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRwyQFE.Location = New System.Drawing.Point(181, 36)
        Me.txtRwyQFE.MaxLength = 0
        Me.txtRwyQFE.Name = "txtRwyQFE"
        Me.txtRwyQFE.Size = New System.Drawing.Size(64, 21)
        Me.txtRwyQFE.TabIndex = 2003
        Me.txtRwyQFE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboQFEParallBands
        '
        Me.cboQFEParallBands.BackColor = System.Drawing.Color.White
        Me.cboQFEParallBands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQFEParallBands.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQFEParallBands.FormattingEnabled = True
        Me.cboQFEParallBands.Items.AddRange(New Object() {"-", "R", "C", "L"})
        Me.cboQFEParallBands.Location = New System.Drawing.Point(70, 36)
        Me.cboQFEParallBands.Name = "cboQFEParallBands"
        Me.cboQFEParallBands.Size = New System.Drawing.Size(55, 21)
        Me.cboQFEParallBands.TabIndex = 2001
        '
        'txtQFEBandNo
        '
        Me.txtQFEBandNo.AcceptsTab = True
        Me.txtQFEBandNo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtQFEBandNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQFEBandNo.Location = New System.Drawing.Point(8, 36)
        Me.txtQFEBandNo.MaxLength = 2
        Me.txtQFEBandNo.Name = "txtQFEBandNo"
        Me.txtQFEBandNo.Size = New System.Drawing.Size(57, 21)
        Me.txtQFEBandNo.TabIndex = 2000
        Me.txtQFEBandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(9, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "شماره باند"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQNH
        '
        Me.txtQNH.Location = New System.Drawing.Point(8, 55)
        Me.txtQNH.MaxLength = 6
        Me.txtQNH.Name = "txtQNH"
        Me.txtQNH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH.Size = New System.Drawing.Size(53, 21)
        Me.txtQNH.TabIndex = 2006
        Me.txtQNH.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(61, 58)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label32.Size = New System.Drawing.Size(60, 13)
        Me.Label32.TabIndex = 2001
        Me.Label32.Text = "فشار QNH:"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label45.Location = New System.Drawing.Point(8, 76)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 13)
        Me.Label45.TabIndex = 2003
        Me.Label45.Text = "هکتوپاسکال"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label42.Location = New System.Drawing.Point(8, 114)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 13)
        Me.Label42.TabIndex = 72
        Me.Label42.Text = "سلسیوس"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(61, 97)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(64, 13)
        Me.Label33.TabIndex = 70
        Me.Label33.Text = "نقطه شبنم:"
        '
        'txtDewPoint
        '
        Me.txtDewPoint.Location = New System.Drawing.Point(8, 94)
        Me.txtDewPoint.MaxLength = 5
        Me.txtDewPoint.Name = "txtDewPoint"
        Me.txtDewPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDewPoint.Size = New System.Drawing.Size(53, 21)
        Me.txtDewPoint.TabIndex = 2000
        Me.txtDewPoint.TabStop = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label44.Location = New System.Drawing.Point(488, 38)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 13)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "هکتوپاسکال"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label41.Location = New System.Drawing.Point(8, 37)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 13)
        Me.Label41.TabIndex = 39
        Me.Label41.Text = "سلسیوس"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQFE
        '
        Me.txtQFE.Location = New System.Drawing.Point(488, 17)
        Me.txtQFE.MaxLength = 6
        Me.txtQFE.Name = "txtQFE"
        Me.txtQFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFE.Size = New System.Drawing.Size(53, 21)
        Me.txtQFE.TabIndex = 35
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(61, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 13)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "دمای هوا:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(541, 19)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "فشار QFE:"
        '
        'txtAirTemp
        '
        Me.txtAirTemp.Location = New System.Drawing.Point(8, 16)
        Me.txtAirTemp.MaxLength = 5
        Me.txtAirTemp.Name = "txtAirTemp"
        Me.txtAirTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirTemp.Size = New System.Drawing.Size(53, 21)
        Me.txtAirTemp.TabIndex = 31
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClear.Location = New System.Drawing.Point(1080, 172)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(88, 21)
        Me.btnClear.TabIndex = 8
        Me.btnClear.TabStop = False
        Me.btnClear.Text = "پاک کن"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'grpLowClouds
        '
        Me.grpLowClouds.Controls.Add(Me.LinkLabel4)
        Me.grpLowClouds.Controls.Add(Me.Label14)
        Me.grpLowClouds.Controls.Add(Me.txtVerticalVisibility)
        Me.grpLowClouds.Controls.Add(Me.optSkyNotSeen)
        Me.grpLowClouds.Controls.Add(Me.optSkySeen)
        Me.grpLowClouds.Controls.Add(Me.lstCloudRwy)
        Me.grpLowClouds.Controls.Add(Me.btnCloudAdd)
        Me.grpLowClouds.Controls.Add(Me.Label28)
        Me.grpLowClouds.Controls.Add(Me.cboCloudParallBands)
        Me.grpLowClouds.Controls.Add(Me.txtCloudBandNo)
        Me.grpLowClouds.Controls.Add(Me.Label30)
        Me.grpLowClouds.Controls.Add(Me.txtCloudHeight)
        Me.grpLowClouds.Controls.Add(Me.cboCloudType)
        Me.grpLowClouds.Controls.Add(Me.txtCloudAmount)
        Me.grpLowClouds.Controls.Add(Me.Label22)
        Me.grpLowClouds.Controls.Add(Me.Label21)
        Me.grpLowClouds.Controls.Add(Me.Label20)
        Me.grpLowClouds.Controls.Add(Me.btnCloudRemove)
        Me.grpLowClouds.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpLowClouds.Location = New System.Drawing.Point(5, -5)
        Me.grpLowClouds.Name = "grpLowClouds"
        Me.grpLowClouds.Size = New System.Drawing.Size(485, 171)
        Me.grpLowClouds.TabIndex = 2
        Me.grpLowClouds.TabStop = False
        Me.grpLowClouds.Text = "ابر"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(9, 15)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel4.TabIndex = 2060
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Test"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(72, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 2058
        Me.Label14.Text = "دیدعمودی"
        '
        'txtVerticalVisibility
        '
        Me.txtVerticalVisibility.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtVerticalVisibility.Enabled = False
        Me.txtVerticalVisibility.Location = New System.Drawing.Point(73, 50)
        Me.txtVerticalVisibility.MaxLength = 4
        Me.txtVerticalVisibility.Name = "txtVerticalVisibility"
        Me.txtVerticalVisibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVerticalVisibility.Size = New System.Drawing.Size(50, 21)
        Me.txtVerticalVisibility.TabIndex = 2057
        '
        'optSkyNotSeen
        '
        Me.optSkyNotSeen.AutoSize = True
        Me.optSkyNotSeen.Location = New System.Drawing.Point(34, 17)
        Me.optSkyNotSeen.Name = "optSkyNotSeen"
        Me.optSkyNotSeen.Size = New System.Drawing.Size(126, 17)
        Me.optSkyNotSeen.TabIndex = 2056
        Me.optSkyNotSeen.Text = "آسمان دیده نمی شود"
        Me.optSkyNotSeen.UseVisualStyleBackColor = True
        '
        'optSkySeen
        '
        Me.optSkySeen.AutoSize = True
        Me.optSkySeen.Checked = True
        Me.optSkySeen.Location = New System.Drawing.Point(236, 15)
        Me.optSkySeen.Name = "optSkySeen"
        Me.optSkySeen.Size = New System.Drawing.Size(122, 17)
        Me.optSkySeen.TabIndex = 2055
        Me.optSkySeen.TabStop = True
        Me.optSkySeen.Text = "آسمان دیده می شود"
        Me.optSkySeen.UseVisualStyleBackColor = True
        '
        'lstCloudRwy
        '
        Me.lstCloudRwy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmVerticalVisibility, Me.clmCloudHeight, Me.clmCloudType, Me.clmCloudAmount, Me.clmCloudParalBands, Me.clmCloudBandNo})
        Me.lstCloudRwy.FullRowSelect = True
        Me.lstCloudRwy.GridLines = True
        Me.lstCloudRwy.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstCloudRwy.Location = New System.Drawing.Point(73, 80)
        Me.lstCloudRwy.MultiSelect = False
        Me.lstCloudRwy.Name = "lstCloudRwy"
        Me.lstCloudRwy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCloudRwy.RightToLeftLayout = True
        Me.lstCloudRwy.Size = New System.Drawing.Size(405, 85)
        Me.lstCloudRwy.TabIndex = 2049
        Me.lstCloudRwy.UseCompatibleStateImageBehavior = False
        Me.lstCloudRwy.View = System.Windows.Forms.View.Details
        '
        'clmVerticalVisibility
        '
        Me.clmVerticalVisibility.Text = "دیدعمودی"
        '
        'clmCloudHeight
        '
        Me.clmCloudHeight.Text = "ارتفاع ابر"
        '
        'clmCloudType
        '
        Me.clmCloudType.Text = "نوع ابر"
        '
        'clmCloudAmount
        '
        Me.clmCloudAmount.Text = "مقدار ابر"
        '
        'clmCloudParalBands
        '
        Me.clmCloudParalBands.Text = "باند های موازی"
        Me.clmCloudParalBands.Width = 90
        '
        'clmCloudBandNo
        '
        Me.clmCloudBandNo.Text = "شماره باند"
        '
        'btnCloudAdd
        '
        Me.btnCloudAdd.Location = New System.Drawing.Point(7, 80)
        Me.btnCloudAdd.Name = "btnCloudAdd"
        Me.btnCloudAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnCloudAdd.TabIndex = 2048
        Me.btnCloudAdd.Text = "+"
        Me.btnCloudAdd.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(362, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 13)
        Me.Label28.TabIndex = 2045
        Me.Label28.Text = "باند موازی"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCloudParallBands
        '
        Me.cboCloudParallBands.BackColor = System.Drawing.Color.White
        Me.cboCloudParallBands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCloudParallBands.Enabled = False
        Me.cboCloudParallBands.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCloudParallBands.FormattingEnabled = True
        Me.cboCloudParallBands.Items.AddRange(New Object() {"-", "R", "C", "L"})
        Me.cboCloudParallBands.Location = New System.Drawing.Point(359, 50)
        Me.cboCloudParallBands.Name = "cboCloudParallBands"
        Me.cboCloudParallBands.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCloudParallBands.Size = New System.Drawing.Size(55, 21)
        Me.cboCloudParallBands.TabIndex = 2047
        '
        'txtCloudBandNo
        '
        Me.txtCloudBandNo.AcceptsTab = True
        Me.txtCloudBandNo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCloudBandNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCloudBandNo.Location = New System.Drawing.Point(421, 50)
        Me.txtCloudBandNo.MaxLength = 0
        Me.txtCloudBandNo.Name = "txtCloudBandNo"
        Me.txtCloudBandNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCloudBandNo.Size = New System.Drawing.Size(57, 21)
        Me.txtCloudBandNo.TabIndex = 2046
        Me.txtCloudBandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(422, 36)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(55, 13)
        Me.Label30.TabIndex = 2044
        Me.Label30.Text = "شماره باند"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCloudHeight
        '
        Me.txtCloudHeight.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCloudHeight.Enabled = False
        Me.txtCloudHeight.Location = New System.Drawing.Point(168, 50)
        Me.txtCloudHeight.MaxLength = 4
        Me.txtCloudHeight.Name = "txtCloudHeight"
        Me.txtCloudHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCloudHeight.Size = New System.Drawing.Size(50, 21)
        Me.txtCloudHeight.TabIndex = 2043
        '
        'cboCloudType
        '
        Me.cboCloudType.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboCloudType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCloudType.Enabled = False
        Me.cboCloudType.FormattingEnabled = True
        Me.cboCloudType.ItemHeight = 13
        Me.cboCloudType.Items.AddRange(New Object() {"-", "CB", "TCU"})
        Me.cboCloudType.Location = New System.Drawing.Point(228, 50)
        Me.cboCloudType.Name = "cboCloudType"
        Me.cboCloudType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCloudType.Size = New System.Drawing.Size(50, 21)
        Me.cboCloudType.TabIndex = 2038
        '
        'txtCloudAmount
        '
        Me.txtCloudAmount.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCloudAmount.Location = New System.Drawing.Point(284, 50)
        Me.txtCloudAmount.MaxLength = 2
        Me.txtCloudAmount.Name = "txtCloudAmount"
        Me.txtCloudAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCloudAmount.Size = New System.Drawing.Size(51, 21)
        Me.txtCloudAmount.TabIndex = 2042
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(167, 34)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 2041
        Me.Label22.Text = "ارتفاع(متر)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(242, 35)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 13)
        Me.Label21.TabIndex = 2040
        Me.Label21.Text = "نوع"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(291, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 2039
        Me.Label20.Text = "مقدار"
        '
        'btnCloudRemove
        '
        Me.btnCloudRemove.Location = New System.Drawing.Point(7, 141)
        Me.btnCloudRemove.Name = "btnCloudRemove"
        Me.btnCloudRemove.Size = New System.Drawing.Size(56, 24)
        Me.btnCloudRemove.TabIndex = 2034
        Me.btnCloudRemove.Text = "-"
        Me.btnCloudRemove.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.AcceptsTab = True
        Me.txtResult.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtResult.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResult.Location = New System.Drawing.Point(6, 172)
        Me.txtResult.MaxLength = 0
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(1068, 75)
        Me.txtResult.TabIndex = 37
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.grbRVR)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox5)
        Me.Panel3.Controls.Add(Me.grbdff)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1180, 436)
        Me.Panel3.TabIndex = 2002
        '
        'grbRVR
        '
        Me.grbRVR.Controls.Add(Me.chkShowRVR)
        Me.grbRVR.Controls.Add(Me.Label25)
        Me.grbRVR.Controls.Add(Me.Label24)
        Me.grbRVR.Controls.Add(Me.Label23)
        Me.grbRVR.Controls.Add(Me.btnRVRRemove)
        Me.grbRVR.Controls.Add(Me.lstRVRRwy)
        Me.grbRVR.Controls.Add(Me.btnRVRAdd)
        Me.grbRVR.Controls.Add(Me.Label62)
        Me.grbRVR.Controls.Add(Me.Label61)
        Me.grbRVR.Controls.Add(Me.Label60)
        Me.grbRVR.Controls.Add(Me.txtRVRViewRef)
        Me.grbRVR.Controls.Add(Me.cboRVRPosition)
        Me.grbRVR.Controls.Add(Me.cboRVRAbvBlw)
        Me.grbRVR.Controls.Add(Me.txtRVRAvgView)
        Me.grbRVR.Controls.Add(Me.cboRVRParallBands)
        Me.grbRVR.Controls.Add(Me.txtRVRbandNo)
        Me.grbRVR.Controls.Add(Me.Label59)
        Me.grbRVR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grbRVR.Location = New System.Drawing.Point(5, 244)
        Me.grbRVR.Name = "grbRVR"
        Me.grbRVR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grbRVR.Size = New System.Drawing.Size(481, 125)
        Me.grbRVR.TabIndex = 2000
        Me.grbRVR.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(6, -3)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel2.TabIndex = 2037
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Test"
        '
        'chkShowRVR
        '
        Me.chkShowRVR.AutoSize = True
        Me.chkShowRVR.Location = New System.Drawing.Point(427, 1)
        Me.chkShowRVR.Name = "chkShowRVR"
        Me.chkShowRVR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowRVR.Size = New System.Drawing.Size(46, 17)
        Me.chkShowRVR.TabIndex = 2035
        Me.chkShowRVR.Text = "RVR"
        Me.chkShowRVR.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(347, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 13)
        Me.Label25.TabIndex = 2006
        Me.Label25.Text = "مرجع دید"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(256, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 13)
        Me.Label24.TabIndex = 2005
        Me.Label24.Text = "(یا)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(137, 14)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 2004
        Me.Label23.Text = "ناحیه"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRVRRemove
        '
        Me.btnRVRRemove.Location = New System.Drawing.Point(406, 93)
        Me.btnRVRRemove.Name = "btnRVRRemove"
        Me.btnRVRRemove.Size = New System.Drawing.Size(56, 24)
        Me.btnRVRRemove.TabIndex = 2008
        Me.btnRVRRemove.Text = "-"
        Me.btnRVRRemove.UseVisualStyleBackColor = True
        '
        'lstRVRRwy
        '
        Me.lstRVRRwy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmBandNo, Me.clmParalBand, Me.clmSection, Me.clmAvgView, Me.clmABVBLW, Me.clmRef})
        Me.lstRVRRwy.FullRowSelect = True
        Me.lstRVRRwy.GridLines = True
        Me.lstRVRRwy.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstRVRRwy.Location = New System.Drawing.Point(8, 55)
        Me.lstRVRRwy.MultiSelect = False
        Me.lstRVRRwy.Name = "lstRVRRwy"
        Me.lstRVRRwy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstRVRRwy.RightToLeftLayout = True
        Me.lstRVRRwy.Size = New System.Drawing.Size(390, 61)
        Me.lstRVRRwy.TabIndex = 2007
        Me.lstRVRRwy.UseCompatibleStateImageBehavior = False
        Me.lstRVRRwy.View = System.Windows.Forms.View.Details
        '
        'clmBandNo
        '
        Me.clmBandNo.Text = "شماره باند"
        '
        'clmParalBand
        '
        Me.clmParalBand.Text = "باندهای موازی"
        Me.clmParalBand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.clmParalBand.Width = 80
        '
        'clmSection
        '
        Me.clmSection.Text = "ناحیه"
        '
        'clmAvgView
        '
        Me.clmAvgView.Text = "متوسط دید"
        Me.clmAvgView.Width = 70
        '
        'clmABVBLW
        '
        Me.clmABVBLW.Text = "فرا/فرو"
        Me.clmABVBLW.Width = 45
        '
        'clmRef
        '
        Me.clmRef.Text = "نقطه مرجع"
        Me.clmRef.Width = 65
        '
        'btnRVRAdd
        '
        Me.btnRVRAdd.Enabled = False
        Me.btnRVRAdd.Location = New System.Drawing.Point(405, 27)
        Me.btnRVRAdd.Name = "btnRVRAdd"
        Me.btnRVRAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnRVRAdd.TabIndex = 2006
        Me.btnRVRAdd.Text = "+"
        Me.btnRVRAdd.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(293, 13)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(39, 13)
        Me.Label62.TabIndex = 65
        Me.Label62.Text = "فرا/فرو"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(185, 14)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(61, 13)
        Me.Label61.TabIndex = 64
        Me.Label61.Text = "متوسط دید "
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(73, 14)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 13)
        Me.Label60.TabIndex = 63
        Me.Label60.Text = "باند موازی"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRVRViewRef
        '
        Me.txtRVRViewRef.AcceptsTab = True
        Me.txtRVRViewRef.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVRViewRef.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVRViewRef.Location = New System.Drawing.Point(341, 28)
        Me.txtRVRViewRef.MaxLength = 0
        Me.txtRVRViewRef.Name = "txtRVRViewRef"
        Me.txtRVRViewRef.Size = New System.Drawing.Size(55, 21)
        Me.txtRVRViewRef.TabIndex = 2005
        Me.txtRVRViewRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboRVRPosition
        '
        Me.cboRVRPosition.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboRVRPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRVRPosition.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRVRPosition.FormattingEnabled = True
        Me.cboRVRPosition.Items.AddRange(New Object() {"-", "TDZ", "MID", "END"})
        Me.cboRVRPosition.Location = New System.Drawing.Point(131, 28)
        Me.cboRVRPosition.Name = "cboRVRPosition"
        Me.cboRVRPosition.Size = New System.Drawing.Size(47, 21)
        Me.cboRVRPosition.TabIndex = 2002
        '
        'cboRVRAbvBlw
        '
        Me.cboRVRAbvBlw.BackColor = System.Drawing.Color.White
        Me.cboRVRAbvBlw.DisplayMember = "Value"
        Me.cboRVRAbvBlw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRVRAbvBlw.DropDownWidth = 106
        Me.cboRVRAbvBlw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRVRAbvBlw.FormattingEnabled = True
        Me.cboRVRAbvBlw.Items.AddRange(New Object() {"-", "BLW", "ABV"})
        Me.cboRVRAbvBlw.Location = New System.Drawing.Point(288, 28)
        Me.cboRVRAbvBlw.Name = "cboRVRAbvBlw"
        Me.cboRVRAbvBlw.Size = New System.Drawing.Size(52, 21)
        Me.cboRVRAbvBlw.TabIndex = 2004
        Me.cboRVRAbvBlw.ValueMember = "Value"
        '
        'txtRVRAvgView
        '
        Me.txtRVRAvgView.AcceptsTab = True
        Me.txtRVRAvgView.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVRAvgView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVRAvgView.Location = New System.Drawing.Point(185, 28)
        Me.txtRVRAvgView.MaxLength = 0
        Me.txtRVRAvgView.Name = "txtRVRAvgView"
        Me.txtRVRAvgView.Size = New System.Drawing.Size(64, 21)
        Me.txtRVRAvgView.TabIndex = 2003
        Me.txtRVRAvgView.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboRVRParallBands
        '
        Me.cboRVRParallBands.BackColor = System.Drawing.Color.White
        Me.cboRVRParallBands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRVRParallBands.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRVRParallBands.FormattingEnabled = True
        Me.cboRVRParallBands.Items.AddRange(New Object() {"-", "R", "C", "L"})
        Me.cboRVRParallBands.Location = New System.Drawing.Point(64, 28)
        Me.cboRVRParallBands.Name = "cboRVRParallBands"
        Me.cboRVRParallBands.Size = New System.Drawing.Size(61, 21)
        Me.cboRVRParallBands.TabIndex = 2001
        '
        'txtRVRbandNo
        '
        Me.txtRVRbandNo.AcceptsTab = True
        Me.txtRVRbandNo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtRVRbandNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRVRbandNo.Location = New System.Drawing.Point(8, 28)
        Me.txtRVRbandNo.MaxLength = 2
        Me.txtRVRbandNo.Name = "txtRVRbandNo"
        Me.txtRVRbandNo.Size = New System.Drawing.Size(57, 21)
        Me.txtRVRbandNo.TabIndex = 2000
        Me.txtRVRbandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(9, 14)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(55, 13)
        Me.Label59.TabIndex = 62
        Me.Label59.Text = "شماره باند"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnkCAVOK)
        Me.GroupBox1.Controls.Add(Me.comboCOR)
        Me.GroupBox1.Controls.Add(Me.btnRefresh)
        Me.GroupBox1.Controls.Add(Me.radioSpeci)
        Me.GroupBox1.Controls.Add(Me.radioMetar)
        Me.GroupBox1.Controls.Add(Me.chkCOR)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.chkAuto)
        Me.GroupBox1.Controls.Add(Me.comboUTC)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtpObsTime)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1170, 38)
        Me.GroupBox1.TabIndex = 2000
        Me.GroupBox1.TabStop = False
        '
        'lnkCAVOK
        '
        Me.lnkCAVOK.AutoSize = True
        Me.lnkCAVOK.Location = New System.Drawing.Point(162, 16)
        Me.lnkCAVOK.Name = "lnkCAVOK"
        Me.lnkCAVOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkCAVOK.Size = New System.Drawing.Size(46, 13)
        Me.lnkCAVOK.TabIndex = 2036
        Me.lnkCAVOK.TabStop = True
        Me.lnkCAVOK.Text = "CAVOK?"
        '
        'comboCOR
        '
        Me.comboCOR.BackColor = System.Drawing.Color.White
        Me.comboCOR.Enabled = False
        Me.comboCOR.FormattingEnabled = True
        Me.comboCOR.Items.AddRange(New Object() {"-", "بار اول", "بار دوم", "بار سوم"})
        Me.comboCOR.Location = New System.Drawing.Point(802, 13)
        Me.comboCOR.MaxLength = 1
        Me.comboCOR.Name = "comboCOR"
        Me.comboCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.comboCOR.Size = New System.Drawing.Size(58, 21)
        Me.comboCOR.TabIndex = 2000
        Me.comboCOR.TabStop = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(6, 13)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(104, 21)
        Me.btnRefresh.TabIndex = 160
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "بروز رسانی سنسورها"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'radioSpeci
        '
        Me.radioSpeci.AutoSize = True
        Me.radioSpeci.Location = New System.Drawing.Point(963, 14)
        Me.radioSpeci.Name = "radioSpeci"
        Me.radioSpeci.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioSpeci.Size = New System.Drawing.Size(99, 17)
        Me.radioSpeci.TabIndex = 2000
        Me.radioSpeci.Text = "گزارش اسپسی"
        Me.radioSpeci.UseVisualStyleBackColor = True
        '
        'radioMetar
        '
        Me.radioMetar.AutoSize = True
        Me.radioMetar.Checked = True
        Me.radioMetar.Location = New System.Drawing.Point(1086, 14)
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
        Me.chkCOR.Location = New System.Drawing.Point(862, 16)
        Me.chkCOR.Name = "chkCOR"
        Me.chkCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCOR.Size = New System.Drawing.Size(57, 17)
        Me.chkCOR.TabIndex = 2000
        Me.chkCOR.TabStop = False
        Me.chkCOR.Text = "تصحیح"
        Me.chkCOR.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(267, 16)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(51, 13)
        Me.lblDate.TabIndex = 7
        Me.lblDate.Text = "-- / -- / --"
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(634, 15)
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
        Me.comboUTC.Location = New System.Drawing.Point(520, 13)
        Me.comboUTC.Name = "comboUTC"
        Me.comboUTC.Size = New System.Drawing.Size(46, 21)
        Me.comboUTC.Sorted = True
        Me.comboUTC.TabIndex = 1
        Me.comboUTC.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(567, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "U.T.C:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(440, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ساعت:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(319, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2000
        Me.Label1.Text = "تاریخ:"
        '
        'dtpObsTime
        '
        Me.dtpObsTime.Checked = False
        Me.dtpObsTime.CustomFormat = "HH:mm"
        Me.dtpObsTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpObsTime.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.dtpObsTime.Location = New System.Drawing.Point(362, 13)
        Me.dtpObsTime.Name = "dtpObsTime"
        Me.dtpObsTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dtpObsTime.ShowUpDown = True
        Me.dtpObsTime.Size = New System.Drawing.Size(76, 21)
        Me.dtpObsTime.TabIndex = 2000
        Me.dtpObsTime.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lnkWind)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtWindSpeed_Min_mps)
        Me.GroupBox2.Controls.Add(Me.grbWind)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtWinddxdxdx)
        Me.GroupBox2.Controls.Add(Me.txtWinddndndn)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.comboWindSpeedUnit)
        Me.GroupBox2.Controls.Add(Me.txtWindSpeed_mps)
        Me.GroupBox2.Controls.Add(Me.txtWindDirection)
        Me.GroupBox2.Controls.Add(Me.txtWindSpeed_Max_mps)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.chkWindVRB)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(829, 204)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "باد سطحی"
        '
        'lnkWind
        '
        Me.lnkWind.AutoSize = True
        Me.lnkWind.Location = New System.Drawing.Point(6, 16)
        Me.lnkWind.Name = "lnkWind"
        Me.lnkWind.Size = New System.Drawing.Size(28, 13)
        Me.lnkWind.TabIndex = 2035
        Me.lnkWind.TabStop = True
        Me.lnkWind.Text = "Test"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(710, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 2034
        Me.Label16.Text = "تعیین واحد سرعت باد:"
        '
        'txtWindSpeed_Min_mps
        '
        Me.txtWindSpeed_Min_mps.Location = New System.Drawing.Point(204, 40)
        Me.txtWindSpeed_Min_mps.MaxLength = 3
        Me.txtWindSpeed_Min_mps.Name = "txtWindSpeed_Min_mps"
        Me.txtWindSpeed_Min_mps.Size = New System.Drawing.Size(56, 21)
        Me.txtWindSpeed_Min_mps.TabIndex = 2031
        '
        'grbWind
        '
        Me.grbWind.Controls.Add(Me.txtWindRwySpeed_Min_mps)
        Me.grbWind.Controls.Add(Me.Label52)
        Me.grbWind.Controls.Add(Me.txtWindRwySpeed_Max_mps)
        Me.grbWind.Controls.Add(Me.Label53)
        Me.grbWind.Controls.Add(Me.Label56)
        Me.grbWind.Controls.Add(Me.Label55)
        Me.grbWind.Controls.Add(Me.txtWindRwydxdxdx)
        Me.grbWind.Controls.Add(Me.txtWindRwydndndn)
        Me.grbWind.Controls.Add(Me.Label39)
        Me.grbWind.Controls.Add(Me.chkWindRwyVRB)
        Me.grbWind.Controls.Add(Me.txtWindRwySpeed_mps)
        Me.grbWind.Controls.Add(Me.Label38)
        Me.grbWind.Controls.Add(Me.txtWindRwyDirection)
        Me.grbWind.Controls.Add(Me.Label15)
        Me.grbWind.Controls.Add(Me.chkWindBandsWind)
        Me.grbWind.Controls.Add(Me.Label27)
        Me.grbWind.Controls.Add(Me.btnWindRemove)
        Me.grbWind.Controls.Add(Me.lstWindRunway)
        Me.grbWind.Controls.Add(Me.btnWindAdd)
        Me.grbWind.Controls.Add(Me.Label47)
        Me.grbWind.Controls.Add(Me.cboWindSection)
        Me.grbWind.Controls.Add(Me.cboWindPrallelBands)
        Me.grbWind.Controls.Add(Me.txtWindBandsNo)
        Me.grbWind.Controls.Add(Me.Label48)
        Me.grbWind.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grbWind.Location = New System.Drawing.Point(7, 71)
        Me.grbWind.Name = "grbWind"
        Me.grbWind.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grbWind.Size = New System.Drawing.Size(816, 127)
        Me.grbWind.TabIndex = 2030
        Me.grbWind.TabStop = False
        '
        'txtWindRwySpeed_Min_mps
        '
        Me.txtWindRwySpeed_Min_mps.Location = New System.Drawing.Point(565, 29)
        Me.txtWindRwySpeed_Min_mps.MaxLength = 3
        Me.txtWindRwySpeed_Min_mps.Name = "txtWindRwySpeed_Min_mps"
        Me.txtWindRwySpeed_Min_mps.Size = New System.Drawing.Size(70, 21)
        Me.txtWindRwySpeed_Min_mps.TabIndex = 2044
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(564, 13)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(69, 13)
        Me.Label52.TabIndex = 2045
        Me.Label52.Text = "سرعت کمینه"
        '
        'txtWindRwySpeed_Max_mps
        '
        Me.txtWindRwySpeed_Max_mps.Location = New System.Drawing.Point(644, 29)
        Me.txtWindRwySpeed_Max_mps.MaxLength = 3
        Me.txtWindRwySpeed_Max_mps.Name = "txtWindRwySpeed_Max_mps"
        Me.txtWindRwySpeed_Max_mps.Size = New System.Drawing.Size(71, 21)
        Me.txtWindRwySpeed_Max_mps.TabIndex = 2042
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(642, 13)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(76, 13)
        Me.Label53.TabIndex = 2043
        Me.Label53.Text = "سرعت بیشینه"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(335, 13)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(113, 13)
        Me.Label56.TabIndex = 2041
        Me.Label56.Text = "حد بالا و پایین سمت باد"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(381, 32)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(13, 13)
        Me.Label55.TabIndex = 2038
        Me.Label55.Text = "V"
        '
        'txtWindRwydxdxdx
        '
        Me.txtWindRwydxdxdx.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWindRwydxdxdx.Location = New System.Drawing.Point(394, 29)
        Me.txtWindRwydxdxdx.MaxLength = 3
        Me.txtWindRwydxdxdx.Name = "txtWindRwydxdxdx"
        Me.txtWindRwydxdxdx.Size = New System.Drawing.Size(45, 21)
        Me.txtWindRwydxdxdx.TabIndex = 2037
        '
        'txtWindRwydndndn
        '
        Me.txtWindRwydndndn.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWindRwydndndn.Location = New System.Drawing.Point(337, 29)
        Me.txtWindRwydndndn.MaxLength = 3
        Me.txtWindRwydndndn.Name = "txtWindRwydndndn"
        Me.txtWindRwydndndn.Size = New System.Drawing.Size(44, 21)
        Me.txtWindRwydndndn.TabIndex = 2036
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(199, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(46, 13)
        Me.Label39.TabIndex = 2035
        Me.Label39.Text = "باد متغیر"
        '
        'chkWindRwyVRB
        '
        Me.chkWindRwyVRB.AutoSize = True
        Me.chkWindRwyVRB.Location = New System.Drawing.Point(200, 31)
        Me.chkWindRwyVRB.Name = "chkWindRwyVRB"
        Me.chkWindRwyVRB.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkWindRwyVRB.Size = New System.Drawing.Size(45, 17)
        Me.chkWindRwyVRB.TabIndex = 2034
        Me.chkWindRwyVRB.Text = "VRB"
        Me.chkWindRwyVRB.UseVisualStyleBackColor = True
        '
        'txtWindRwySpeed_mps
        '
        Me.txtWindRwySpeed_mps.AcceptsTab = True
        Me.txtWindRwySpeed_mps.Location = New System.Drawing.Point(476, 29)
        Me.txtWindRwySpeed_mps.MaxLength = 3
        Me.txtWindRwySpeed_mps.Name = "txtWindRwySpeed_mps"
        Me.txtWindRwySpeed_mps.Size = New System.Drawing.Size(56, 21)
        Me.txtWindRwySpeed_mps.TabIndex = 2032
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(477, 15)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(54, 13)
        Me.Label38.TabIndex = 2033
        Me.Label38.Text = "سرعت باد"
        '
        'txtWindRwyDirection
        '
        Me.txtWindRwyDirection.AcceptsTab = True
        Me.txtWindRwyDirection.Location = New System.Drawing.Point(249, 29)
        Me.txtWindRwyDirection.MaxLength = 3
        Me.txtWindRwyDirection.Name = "txtWindRwyDirection"
        Me.txtWindRwyDirection.Size = New System.Drawing.Size(56, 21)
        Me.txtWindRwyDirection.TabIndex = 2030
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(250, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 2031
        Me.Label15.Text = "سمت باد"
        '
        'chkWindBandsWind
        '
        Me.chkWindBandsWind.AutoSize = True
        Me.chkWindBandsWind.Location = New System.Drawing.Point(739, 0)
        Me.chkWindBandsWind.Name = "chkWindBandsWind"
        Me.chkWindBandsWind.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkWindBandsWind.Size = New System.Drawing.Size(67, 17)
        Me.chkWindBandsWind.TabIndex = 2029
        Me.chkWindBandsWind.Text = "باد در باند"
        Me.chkWindBandsWind.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(155, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 2004
        Me.Label27.Text = "ناحیه"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnWindRemove
        '
        Me.btnWindRemove.Location = New System.Drawing.Point(748, 93)
        Me.btnWindRemove.Name = "btnWindRemove"
        Me.btnWindRemove.Size = New System.Drawing.Size(56, 24)
        Me.btnWindRemove.TabIndex = 2008
        Me.btnWindRemove.Text = "-"
        Me.btnWindRemove.UseVisualStyleBackColor = True
        '
        'lstWindRunway
        '
        Me.lstWindRunway.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmWindBandsNo, Me.clmWindParalBands, Me.clmWindSection, Me.clmWindDirection, Me.clmWindLowerBand, Me.clmWindUpperBand, Me.clmWindSpeed, Me.clmWindMinSpeed, Me.clmWindMaxSpeed})
        Me.lstWindRunway.FullRowSelect = True
        Me.lstWindRunway.GridLines = True
        Me.lstWindRunway.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstWindRunway.Location = New System.Drawing.Point(8, 56)
        Me.lstWindRunway.MultiSelect = False
        Me.lstWindRunway.Name = "lstWindRunway"
        Me.lstWindRunway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstWindRunway.RightToLeftLayout = True
        Me.lstWindRunway.Size = New System.Drawing.Size(734, 61)
        Me.lstWindRunway.TabIndex = 2007
        Me.lstWindRunway.UseCompatibleStateImageBehavior = False
        Me.lstWindRunway.View = System.Windows.Forms.View.Details
        '
        'clmWindBandsNo
        '
        Me.clmWindBandsNo.Text = "شماره باند"
        '
        'clmWindParalBands
        '
        Me.clmWindParalBands.Text = "باندهای موازی"
        Me.clmWindParalBands.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.clmWindParalBands.Width = 80
        '
        'clmWindSection
        '
        Me.clmWindSection.Text = "ناحیه"
        Me.clmWindSection.Width = 80
        '
        'clmWindDirection
        '
        Me.clmWindDirection.Text = "جهت باد"
        Me.clmWindDirection.Width = 80
        '
        'clmWindLowerBand
        '
        Me.clmWindLowerBand.Text = "حد پایین سمت"
        Me.clmWindLowerBand.Width = 80
        '
        'clmWindUpperBand
        '
        Me.clmWindUpperBand.Text = "حد بالای سمت"
        Me.clmWindUpperBand.Width = 85
        '
        'clmWindSpeed
        '
        Me.clmWindSpeed.Text = "سرعت باد"
        Me.clmWindSpeed.Width = 80
        '
        'clmWindMinSpeed
        '
        Me.clmWindMinSpeed.Text = "سرعت کمینه"
        Me.clmWindMinSpeed.Width = 85
        '
        'clmWindMaxSpeed
        '
        Me.clmWindMaxSpeed.Text = "سرعت بیشینه"
        Me.clmWindMaxSpeed.Width = 85
        '
        'btnWindAdd
        '
        Me.btnWindAdd.Location = New System.Drawing.Point(747, 27)
        Me.btnWindAdd.Name = "btnWindAdd"
        Me.btnWindAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnWindAdd.TabIndex = 2006
        Me.btnWindAdd.Text = "+"
        Me.btnWindAdd.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(73, 15)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 13)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "باند موازی"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboWindSection
        '
        Me.cboWindSection.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboWindSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWindSection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWindSection.FormattingEnabled = True
        Me.cboWindSection.Items.AddRange(New Object() {"-", "TDZ", "MID", "END"})
        Me.cboWindSection.Location = New System.Drawing.Point(149, 29)
        Me.cboWindSection.Name = "cboWindSection"
        Me.cboWindSection.Size = New System.Drawing.Size(43, 21)
        Me.cboWindSection.TabIndex = 2002
        '
        'cboWindPrallelBands
        '
        Me.cboWindPrallelBands.BackColor = System.Drawing.Color.White
        Me.cboWindPrallelBands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWindPrallelBands.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWindPrallelBands.FormattingEnabled = True
        Me.cboWindPrallelBands.Items.AddRange(New Object() {"-", "R", "C", "L"})
        Me.cboWindPrallelBands.Location = New System.Drawing.Point(70, 29)
        Me.cboWindPrallelBands.Name = "cboWindPrallelBands"
        Me.cboWindPrallelBands.Size = New System.Drawing.Size(55, 21)
        Me.cboWindPrallelBands.TabIndex = 2001
        '
        'txtWindBandsNo
        '
        Me.txtWindBandsNo.AcceptsTab = True
        Me.txtWindBandsNo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWindBandsNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindBandsNo.Location = New System.Drawing.Point(8, 29)
        Me.txtWindBandsNo.MaxLength = 2
        Me.txtWindBandsNo.Name = "txtWindBandsNo"
        Me.txtWindBandsNo.Size = New System.Drawing.Size(57, 21)
        Me.txtWindBandsNo.TabIndex = 2000
        Me.txtWindBandsNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(9, 15)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(55, 13)
        Me.Label48.TabIndex = 62
        Me.Label48.Text = "شماره باند"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(259, 43)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(73, 26)
        Me.Label51.TabIndex = 2033
        Me.Label51.Text = "سرعت کمینه:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(متربرثانیه)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(393, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "(dxdxdx)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(336, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "(dndndn)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(383, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "V"
        '
        'txtWinddxdxdx
        '
        Me.txtWinddxdxdx.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWinddxdxdx.Enabled = False
        Me.txtWinddxdxdx.Location = New System.Drawing.Point(396, 40)
        Me.txtWinddxdxdx.MaxLength = 3
        Me.txtWinddxdxdx.Name = "txtWinddxdxdx"
        Me.txtWinddxdxdx.Size = New System.Drawing.Size(45, 21)
        Me.txtWinddxdxdx.TabIndex = 7
        '
        'txtWinddndndn
        '
        Me.txtWinddndndn.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtWinddndndn.Enabled = False
        Me.txtWinddndndn.Location = New System.Drawing.Point(339, 40)
        Me.txtWinddndndn.MaxLength = 3
        Me.txtWinddndndn.Name = "txtWinddndndn"
        Me.txtWinddndndn.Size = New System.Drawing.Size(44, 21)
        Me.txtWinddndndn.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(442, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 26)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "تغییرات سمت:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(درجه)"
        '
        'comboWindSpeedUnit
        '
        Me.comboWindSpeedUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboWindSpeedUnit.FormattingEnabled = True
        Me.comboWindSpeedUnit.Items.AddRange(New Object() {"KT", "MPS"})
        Me.comboWindSpeedUnit.Location = New System.Drawing.Point(660, 16)
        Me.comboWindSpeedUnit.Name = "comboWindSpeedUnit"
        Me.comboWindSpeedUnit.Size = New System.Drawing.Size(49, 21)
        Me.comboWindSpeedUnit.TabIndex = 3
        '
        'txtWindSpeed_mps
        '
        Me.txtWindSpeed_mps.Location = New System.Drawing.Point(660, 41)
        Me.txtWindSpeed_mps.MaxLength = 3
        Me.txtWindSpeed_mps.Name = "txtWindSpeed_mps"
        Me.txtWindSpeed_mps.Size = New System.Drawing.Size(49, 21)
        Me.txtWindSpeed_mps.TabIndex = 2
        '
        'txtWindDirection
        '
        Me.txtWindDirection.AcceptsTab = True
        Me.txtWindDirection.Location = New System.Drawing.Point(534, 40)
        Me.txtWindDirection.MaxLength = 3
        Me.txtWindDirection.Name = "txtWindDirection"
        Me.txtWindDirection.Size = New System.Drawing.Size(56, 21)
        Me.txtWindDirection.TabIndex = 1
        '
        'txtWindSpeed_Max_mps
        '
        Me.txtWindSpeed_Max_mps.Location = New System.Drawing.Point(13, 41)
        Me.txtWindSpeed_Max_mps.MaxLength = 3
        Me.txtWindSpeed_Max_mps.Name = "txtWindSpeed_Max_mps"
        Me.txtWindSpeed_Max_mps.Size = New System.Drawing.Size(49, 21)
        Me.txtWindSpeed_Max_mps.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(590, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 26)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "سمت باد:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(درجه)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(709, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 26)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "سرعت باد:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(متربرثانیه)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(62, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "سرعت بیشینه(متربرثانیه):"
        '
        'chkWindVRB
        '
        Me.chkWindVRB.AutoSize = True
        Me.chkWindVRB.Location = New System.Drawing.Point(499, 18)
        Me.chkWindVRB.Name = "chkWindVRB"
        Me.chkWindVRB.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkWindVRB.Size = New System.Drawing.Size(92, 17)
        Me.chkWindVRB.TabIndex = 2000
        Me.chkWindVRB.Text = "باد متغیر(VRB)"
        Me.chkWindVRB.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LinkLabel2)
        Me.GroupBox4.Controls.Add(Me.txtPhenomena)
        Me.GroupBox4.Controls.Add(Me.btnPhenomena)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(5, 371)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(481, 57)
        Me.GroupBox4.TabIndex = 2000
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "پدیده هوای حاضر"
        '
        'txtPhenomena
        '
        Me.txtPhenomena.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtPhenomena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPhenomena.Location = New System.Drawing.Point(11, 24)
        Me.txtPhenomena.Name = "txtPhenomena"
        Me.txtPhenomena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhenomena.Size = New System.Drawing.Size(207, 21)
        Me.txtPhenomena.TabIndex = 14
        '
        'btnPhenomena
        '
        Me.btnPhenomena.Location = New System.Drawing.Point(219, 24)
        Me.btnPhenomena.Name = "btnPhenomena"
        Me.btnPhenomena.Size = New System.Drawing.Size(80, 22)
        Me.btnPhenomena.TabIndex = 2000
        Me.btnPhenomena.Text = "انتخاب پدیده"
        Me.btnPhenomena.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnSIRemove)
        Me.GroupBox5.Controls.Add(Me.LinkLabel3)
        Me.GroupBox5.Controls.Add(Me.chkSIWindSheer)
        Me.GroupBox5.Controls.Add(Me.cboSILocationOfPhenomena)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.txtSIWindDirection)
        Me.GroupBox5.Controls.Add(Me.txtSIBandNo)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.txtSIWindSpeed)
        Me.GroupBox5.Controls.Add(Me.cboSISigPhenomena)
        Me.GroupBox5.Controls.Add(Me.txtSIPhenomaHeight)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.Label50)
        Me.GroupBox5.Controls.Add(Me.Label54)
        Me.GroupBox5.Controls.Add(Me.lstSupplementaryInfo)
        Me.GroupBox5.Controls.Add(Me.btnSIAdd)
        Me.GroupBox5.Controls.Add(Me.txtPrePhenomena)
        Me.GroupBox5.Controls.Add(Me.btnPrePhenomena)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(489, 245)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(685, 183)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "اطلاعات تکمیلی"
        '
        'btnSIRemove
        '
        Me.btnSIRemove.Location = New System.Drawing.Point(15, 117)
        Me.btnSIRemove.Name = "btnSIRemove"
        Me.btnSIRemove.Size = New System.Drawing.Size(56, 24)
        Me.btnSIRemove.TabIndex = 2077
        Me.btnSIRemove.Text = "-"
        Me.btnSIRemove.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(6, 13)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel3.TabIndex = 2076
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Test"
        '
        'chkSIWindSheer
        '
        Me.chkSIWindSheer.AutoSize = True
        Me.chkSIWindSheer.Location = New System.Drawing.Point(274, 35)
        Me.chkSIWindSheer.Name = "chkSIWindSheer"
        Me.chkSIWindSheer.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSIWindSheer.Size = New System.Drawing.Size(64, 17)
        Me.chkSIWindSheer.TabIndex = 2075
        Me.chkSIWindSheer.Text = "ویندشیر"
        Me.chkSIWindSheer.UseVisualStyleBackColor = True
        '
        'cboSILocationOfPhenomena
        '
        Me.cboSILocationOfPhenomena.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboSILocationOfPhenomena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSILocationOfPhenomena.FormattingEnabled = True
        Me.cboSILocationOfPhenomena.ItemHeight = 13
        Me.cboSILocationOfPhenomena.Items.AddRange(New Object() {"IN APCH", "IN CLIMB-OUT"})
        Me.cboSILocationOfPhenomena.Location = New System.Drawing.Point(351, 33)
        Me.cboSILocationOfPhenomena.Name = "cboSILocationOfPhenomena"
        Me.cboSILocationOfPhenomena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSILocationOfPhenomena.Size = New System.Drawing.Size(156, 21)
        Me.cboSILocationOfPhenomena.TabIndex = 2073
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(449, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(56, 13)
        Me.Label43.TabIndex = 2074
        Me.Label43.Text = "محل رخداد"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(85, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 13)
        Me.Label18.TabIndex = 2072
        Me.Label18.Text = "جهت باد"
        '
        'txtSIWindDirection
        '
        Me.txtSIWindDirection.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSIWindDirection.Enabled = False
        Me.txtSIWindDirection.Location = New System.Drawing.Point(77, 33)
        Me.txtSIWindDirection.MaxLength = 4
        Me.txtSIWindDirection.Name = "txtSIWindDirection"
        Me.txtSIWindDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSIWindDirection.Size = New System.Drawing.Size(50, 21)
        Me.txtSIWindDirection.TabIndex = 2071
        '
        'txtSIBandNo
        '
        Me.txtSIBandNo.AcceptsTab = True
        Me.txtSIBandNo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSIBandNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSIBandNo.Location = New System.Drawing.Point(618, 33)
        Me.txtSIBandNo.MaxLength = 0
        Me.txtSIBandNo.Name = "txtSIBandNo"
        Me.txtSIBandNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSIBandNo.Size = New System.Drawing.Size(57, 21)
        Me.txtSIBandNo.TabIndex = 2067
        Me.txtSIBandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(619, 19)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(55, 13)
        Me.Label46.TabIndex = 2065
        Me.Label46.Text = "شماره باند"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSIWindSpeed
        '
        Me.txtSIWindSpeed.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSIWindSpeed.Enabled = False
        Me.txtSIWindSpeed.Location = New System.Drawing.Point(144, 33)
        Me.txtSIWindSpeed.MaxLength = 4
        Me.txtSIWindSpeed.Name = "txtSIWindSpeed"
        Me.txtSIWindSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSIWindSpeed.Size = New System.Drawing.Size(50, 21)
        Me.txtSIWindSpeed.TabIndex = 2064
        '
        'cboSISigPhenomena
        '
        Me.cboSISigPhenomena.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboSISigPhenomena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSISigPhenomena.FormattingEnabled = True
        Me.cboSISigPhenomena.ItemHeight = 13
        Me.cboSISigPhenomena.Items.AddRange(New Object() {"-", "CB", "TS", "FC", "GR", "FZDZ ", "FZRA", "SS", "DS", "BLSN", "MOD TURB", "SEV TURB", "MOD SQL", "SEV SQL", "MOD ICE", "SEV ICE", "MOD MTW", "SEV MTW"})
        Me.cboSISigPhenomena.Location = New System.Drawing.Point(512, 33)
        Me.cboSISigPhenomena.Name = "cboSISigPhenomena"
        Me.cboSISigPhenomena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSISigPhenomena.Size = New System.Drawing.Size(95, 21)
        Me.cboSISigPhenomena.TabIndex = 2059
        '
        'txtSIPhenomaHeight
        '
        Me.txtSIPhenomaHeight.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSIPhenomaHeight.Enabled = False
        Me.txtSIPhenomaHeight.Location = New System.Drawing.Point(212, 33)
        Me.txtSIPhenomaHeight.MaxLength = 0
        Me.txtSIPhenomaHeight.Name = "txtSIPhenomaHeight"
        Me.txtSIPhenomaHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSIPhenomaHeight.Size = New System.Drawing.Size(51, 21)
        Me.txtSIPhenomaHeight.TabIndex = 2063
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(141, 17)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label49.Size = New System.Drawing.Size(54, 13)
        Me.Label49.TabIndex = 2062
        Me.Label49.Text = "سرعت باد"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(518, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(90, 13)
        Me.Label50.TabIndex = 2061
        Me.Label50.Text = "پدیده قابل ملاحظه"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(233, 17)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 13)
        Me.Label54.TabIndex = 2060
        Me.Label54.Text = "ارتفاع"
        '
        'lstSupplementaryInfo
        '
        Me.lstSupplementaryInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmSIWindsheer, Me.clmSIWindDirection, Me.clmSIWindSpeed, Me.clmSIHeight, Me.clmSILocation, Me.clmSISigPhenomena, Me.clmSIBandNo})
        Me.lstSupplementaryInfo.FullRowSelect = True
        Me.lstSupplementaryInfo.GridLines = True
        Me.lstSupplementaryInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstSupplementaryInfo.Location = New System.Drawing.Point(77, 61)
        Me.lstSupplementaryInfo.MultiSelect = False
        Me.lstSupplementaryInfo.Name = "lstSupplementaryInfo"
        Me.lstSupplementaryInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSupplementaryInfo.RightToLeftLayout = True
        Me.lstSupplementaryInfo.Size = New System.Drawing.Size(599, 80)
        Me.lstSupplementaryInfo.TabIndex = 2010
        Me.lstSupplementaryInfo.UseCompatibleStateImageBehavior = False
        Me.lstSupplementaryInfo.View = System.Windows.Forms.View.Details
        '
        'clmSIWindsheer
        '
        Me.clmSIWindsheer.Text = "ویندشیر"
        '
        'clmSIWindDirection
        '
        Me.clmSIWindDirection.Text = "سمت باد"
        Me.clmSIWindDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.clmSIWindDirection.Width = 80
        '
        'clmSIWindSpeed
        '
        Me.clmSIWindSpeed.Text = "سرعت باد"
        Me.clmSIWindSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'clmSIHeight
        '
        Me.clmSIHeight.Text = "ارتفاع"
        Me.clmSIHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.clmSIHeight.Width = 70
        '
        'clmSILocation
        '
        Me.clmSILocation.Text = "محل رخداد"
        Me.clmSILocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.clmSILocation.Width = 160
        '
        'clmSISigPhenomena
        '
        Me.clmSISigPhenomena.Text = "پدیده قابل ملاحظه"
        Me.clmSISigPhenomena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.clmSISigPhenomena.Width = 100
        '
        'clmSIBandNo
        '
        Me.clmSIBandNo.Text = "شماره باند"
        Me.clmSIBandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSIAdd
        '
        Me.btnSIAdd.Enabled = False
        Me.btnSIAdd.Location = New System.Drawing.Point(16, 61)
        Me.btnSIAdd.Name = "btnSIAdd"
        Me.btnSIAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnSIAdd.TabIndex = 2009
        Me.btnSIAdd.Text = "+"
        Me.btnSIAdd.UseVisualStyleBackColor = True
        '
        'txtPrePhenomena
        '
        Me.txtPrePhenomena.AcceptsReturn = True
        Me.txtPrePhenomena.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtPrePhenomena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrePhenomena.Location = New System.Drawing.Point(77, 149)
        Me.txtPrePhenomena.Name = "txtPrePhenomena"
        Me.txtPrePhenomena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrePhenomena.Size = New System.Drawing.Size(211, 21)
        Me.txtPrePhenomena.TabIndex = 15
        '
        'btnPrePhenomena
        '
        Me.btnPrePhenomena.Location = New System.Drawing.Point(294, 147)
        Me.btnPrePhenomena.Name = "btnPrePhenomena"
        Me.btnPrePhenomena.Size = New System.Drawing.Size(127, 24)
        Me.btnPrePhenomena.TabIndex = 2000
        Me.btnPrePhenomena.Text = "پدیده طی ساعت گذشته"
        Me.btnPrePhenomena.UseVisualStyleBackColor = True
        '
        'grbdff
        '
        Me.grbdff.Controls.Add(Me.LinkLabel1)
        Me.grbdff.Controls.Add(Me.grbVis)
        Me.grbdff.Controls.Add(Me.txtVisPrevailingView)
        Me.grbdff.Controls.Add(Me.Label13)
        Me.grbdff.Controls.Add(Me.chkOver10k)
        Me.grbdff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grbdff.Location = New System.Drawing.Point(838, 40)
        Me.grbdff.Name = "grbdff"
        Me.grbdff.Size = New System.Drawing.Size(337, 204)
        Me.grbdff.TabIndex = 2
        Me.grbdff.TabStop = False
        Me.grbdff.Text = "دید غالب"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 17)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel1.TabIndex = 2036
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Test"
        '
        'grbVis
        '
        Me.grbVis.Controls.Add(Me.chkVisRanway)
        Me.grbVis.Controls.Add(Me.Label26)
        Me.grbVis.Controls.Add(Me.btnVisRemove)
        Me.grbVis.Controls.Add(Me.lstVisRwy)
        Me.grbVis.Controls.Add(Me.btnVisAdd)
        Me.grbVis.Controls.Add(Me.Label29)
        Me.grbVis.Controls.Add(Me.Label36)
        Me.grbVis.Controls.Add(Me.cboVisSection)
        Me.grbVis.Controls.Add(Me.txtVisRwyPrevailingView)
        Me.grbVis.Controls.Add(Me.cboVisPrallelBands)
        Me.grbVis.Controls.Add(Me.txtVisBandsNo)
        Me.grbVis.Controls.Add(Me.Label37)
        Me.grbVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grbVis.Location = New System.Drawing.Point(6, 47)
        Me.grbVis.Name = "grbVis"
        Me.grbVis.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grbVis.Size = New System.Drawing.Size(325, 151)
        Me.grbVis.TabIndex = 2028
        Me.grbVis.TabStop = False
        '
        'chkVisRanway
        '
        Me.chkVisRanway.AutoSize = True
        Me.chkVisRanway.Location = New System.Drawing.Point(238, 0)
        Me.chkVisRanway.Name = "chkVisRanway"
        Me.chkVisRanway.Size = New System.Drawing.Size(70, 17)
        Me.chkVisRanway.TabIndex = 2029
        Me.chkVisRanway.Text = "دید در باند"
        Me.chkVisRanway.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(137, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 13)
        Me.Label26.TabIndex = 2004
        Me.Label26.Text = "ناحیه"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnVisRemove
        '
        Me.btnVisRemove.Location = New System.Drawing.Point(261, 117)
        Me.btnVisRemove.Name = "btnVisRemove"
        Me.btnVisRemove.Size = New System.Drawing.Size(56, 24)
        Me.btnVisRemove.TabIndex = 2008
        Me.btnVisRemove.Text = "-"
        Me.btnVisRemove.UseVisualStyleBackColor = True
        '
        'lstVisRwy
        '
        Me.lstVisRwy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmVisBandNo, Me.clmVisParalBands, Me.clmVisSection, Me.clmVisPrevailingView})
        Me.lstVisRwy.FullRowSelect = True
        Me.lstVisRwy.GridLines = True
        Me.lstVisRwy.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstVisRwy.Location = New System.Drawing.Point(8, 55)
        Me.lstVisRwy.MultiSelect = False
        Me.lstVisRwy.Name = "lstVisRwy"
        Me.lstVisRwy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstVisRwy.RightToLeftLayout = True
        Me.lstVisRwy.Size = New System.Drawing.Size(249, 86)
        Me.lstVisRwy.TabIndex = 2007
        Me.lstVisRwy.UseCompatibleStateImageBehavior = False
        Me.lstVisRwy.View = System.Windows.Forms.View.Details
        '
        'clmVisBandNo
        '
        Me.clmVisBandNo.Text = "شماره باند"
        '
        'clmVisParalBands
        '
        Me.clmVisParalBands.Text = "باندهای موازی"
        Me.clmVisParalBands.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.clmVisParalBands.Width = 79
        '
        'clmVisSection
        '
        Me.clmVisSection.Text = "ناحیه"
        Me.clmVisSection.Width = 40
        '
        'clmVisPrevailingView
        '
        Me.clmVisPrevailingView.Text = "دیدغالب"
        '
        'btnVisAdd
        '
        Me.btnVisAdd.Location = New System.Drawing.Point(260, 26)
        Me.btnVisAdd.Name = "btnVisAdd"
        Me.btnVisAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnVisAdd.TabIndex = 2006
        Me.btnVisAdd.Text = "+"
        Me.btnVisAdd.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(181, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 13)
        Me.Label29.TabIndex = 64
        Me.Label29.Text = "دیدغالب"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(73, 14)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 13)
        Me.Label36.TabIndex = 63
        Me.Label36.Text = "باند موازی"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboVisSection
        '
        Me.cboVisSection.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cboVisSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVisSection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVisSection.FormattingEnabled = True
        Me.cboVisSection.Items.AddRange(New Object() {"-", "TDZ", "MID", "END"})
        Me.cboVisSection.Location = New System.Drawing.Point(131, 28)
        Me.cboVisSection.Name = "cboVisSection"
        Me.cboVisSection.Size = New System.Drawing.Size(43, 21)
        Me.cboVisSection.TabIndex = 2002
        '
        'txtVisRwyPrevailingView
        '
        Me.txtVisRwyPrevailingView.AcceptsTab = True
        Me.txtVisRwyPrevailingView.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtVisRwyPrevailingView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisRwyPrevailingView.Location = New System.Drawing.Point(181, 28)
        Me.txtVisRwyPrevailingView.MaxLength = 0
        Me.txtVisRwyPrevailingView.Name = "txtVisRwyPrevailingView"
        Me.txtVisRwyPrevailingView.Size = New System.Drawing.Size(64, 21)
        Me.txtVisRwyPrevailingView.TabIndex = 2003
        Me.txtVisRwyPrevailingView.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboVisPrallelBands
        '
        Me.cboVisPrallelBands.BackColor = System.Drawing.Color.White
        Me.cboVisPrallelBands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVisPrallelBands.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVisPrallelBands.FormattingEnabled = True
        Me.cboVisPrallelBands.Items.AddRange(New Object() {"-", "R", "C", "L"})
        Me.cboVisPrallelBands.Location = New System.Drawing.Point(70, 28)
        Me.cboVisPrallelBands.Name = "cboVisPrallelBands"
        Me.cboVisPrallelBands.Size = New System.Drawing.Size(55, 21)
        Me.cboVisPrallelBands.TabIndex = 2001
        '
        'txtVisBandsNo
        '
        Me.txtVisBandsNo.AcceptsTab = True
        Me.txtVisBandsNo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtVisBandsNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisBandsNo.Location = New System.Drawing.Point(8, 28)
        Me.txtVisBandsNo.MaxLength = 2
        Me.txtVisBandsNo.Name = "txtVisBandsNo"
        Me.txtVisBandsNo.Size = New System.Drawing.Size(57, 21)
        Me.txtVisBandsNo.TabIndex = 2000
        Me.txtVisBandsNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(9, 14)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 62
        Me.Label37.Text = "شماره باند"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVisPrevailingView
        '
        Me.txtVisPrevailingView.AcceptsTab = True
        Me.txtVisPrevailingView.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtVisPrevailingView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisPrevailingView.Location = New System.Drawing.Point(209, 17)
        Me.txtVisPrevailingView.MaxLength = 0
        Me.txtVisPrevailingView.Name = "txtVisPrevailingView"
        Me.txtVisPrevailingView.Size = New System.Drawing.Size(64, 21)
        Me.txtVisPrevailingView.TabIndex = 2027
        Me.txtVisPrevailingView.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(272, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 2026
        Me.Label13.Text = "دید غالب:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkOver10k
        '
        Me.chkOver10k.AutoSize = True
        Me.chkOver10k.Location = New System.Drawing.Point(54, 19)
        Me.chkOver10k.Name = "chkOver10k"
        Me.chkOver10k.Size = New System.Drawing.Size(120, 17)
        Me.chkOver10k.TabIndex = 9
        Me.chkOver10k.Text = "دید بالای  10000 متر"
        Me.chkOver10k.UseVisualStyleBackColor = True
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
        'DataTable1BindingSource7
        '
        Me.DataTable1BindingSource7.DataMember = "DataTable1"
        '
        'DataTable1BindingSource2
        '
        Me.DataTable1BindingSource2.DataMember = "DataTable1"
        '
        'DataTable1BindingSource6
        '
        Me.DataTable1BindingSource6.DataMember = "DataTable1"
        '
        'DataTable1BindingSource1
        '
        Me.DataTable1BindingSource1.DataMember = "DataTable1"
        '
        'frmLocalRoutine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(1182, 690)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmLocalRoutine"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "لوکال روتین"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grbQFE.ResumeLayout(False)
        Me.grbQFE.PerformLayout()
        Me.grpLowClouds.ResumeLayout(False)
        Me.grpLowClouds.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.grbRVR.ResumeLayout(False)
        Me.grbRVR.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grbWind.ResumeLayout(False)
        Me.grbWind.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grbdff.ResumeLayout(False)
        Me.grbdff.PerformLayout()
        Me.grbVis.ResumeLayout(False)
        Me.grbVis.PerformLayout()
        CType(Me.DataTable1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
