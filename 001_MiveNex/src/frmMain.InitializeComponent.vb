Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubSpace2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubLogOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusubDial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubCommunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusubConnection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpace1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDatalogger = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuServiceSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubAddStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubeditStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubtsLoggerConfiguration = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubVoiceAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubSettingStandard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuExe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuCommunicationMessageHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpace2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubPressureTemperature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubReportByDateTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuReportBySensor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubReportByMonth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubReportByYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubMonthlyShamsi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubShamsiSensor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStandardReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusubsyn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubMetar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubClimat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubBouy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubMaxMin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubEnterData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusubSendViaSimpleEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusubReportViaSimpleEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubSentSynMet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubSendAndRecived = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubEditSynop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubLocalRutine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWindANDIMportantP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRunWay = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunWaySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveRunWayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveParametersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubImportantRunWayParameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuForcast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubAboutSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.بروزرسانیToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.lbllastreport = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.lblOpenFormtxt = New System.Windows.Forms.Label()
        Me.lblOpenForm = New System.Windows.Forms.Label()
        Me.pbx4lblRight = New System.Windows.Forms.PictureBox()
        Me.lblLastUpdatetxt = New System.Windows.Forms.Label()
        Me.lblLastUpdated = New System.Windows.Forms.Label()
        Me.pbx4lblleft = New System.Windows.Forms.PictureBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lblStationName = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblpic = New System.Windows.Forms.Label()
        Me.picPhnomena = New System.Windows.Forms.PictureBox()
        Me.UC_Details2 = New MiveNex.UC_Details()
        Me.lblLatitud = New System.Windows.Forms.Label()
        Me.lblStation_Lat = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblTyoeTxt = New System.Windows.Forms.Label()
        Me.lblWMCode = New System.Windows.Forms.Label()
        Me.lblIKACode = New System.Windows.Forms.Label()
        Me.lblWMO_Code = New System.Windows.Forms.Label()
        Me.lblICAO_Code = New System.Windows.Forms.Label()
        Me.lblStation_height = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblLong = New System.Windows.Forms.Label()
        Me.lblStation_Long = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.gboxChanList = New System.Windows.Forms.GroupBox()
        Me.chbxMajazi = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGRD = New System.Windows.Forms.DataGridView()
        Me.ChannelName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SensorAliasName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SensorValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonthlySensorMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonthlySensorMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MeasurementUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastValueUpdatedDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoggerModuleName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabShow = New System.Windows.Forms.TabPage()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.chbZoom = New System.Windows.Forms.CheckBox()
        Me.gaugepanel = New clsGaugePanel.GaugePanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblPort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.tssUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsLogin = New System.Windows.Forms.ToolStripButton()
        Me.tsLogOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsLoggerConfiguration = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolSYearly = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.tsReports = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsDial = New System.Windows.Forms.ToolStripButton()
        Me.tsDisconnenct = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSynop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMetar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnCommunication = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnChart = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubLogIn_Out = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainDatalogger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubConnectionSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubChannelsSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAboutSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmYearReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsDateTimeReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMonthlyReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.دربارهماToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.دربارهسیستمToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.گزارشماهانهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.گزارشسالانهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.گزارشهاToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.گزارشبرحسبتاریخوساعتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.محلبرنامهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmServerPlace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmStationPlace = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrGridUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateLabel = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateLable = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLastReportSent = New System.Windows.Forms.Timer(Me.components)
        Me.mnuSubSynop = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        CType(Me.pbx4lblRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbx4lblleft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPhnomena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxChanList.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabShow.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer5
        '
        Me.SplitContainer5.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.SplitContainer5, "SplitContainer5")
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.MenuStrip)
        resources.ApplyResources(Me.SplitContainer5.Panel1, "SplitContainer5.Panel1")
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.PictureBox7)
        Me.SplitContainer5.Panel2.Controls.Add(Me.lbllastreport)
        Me.SplitContainer5.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer5.Panel2.Controls.Add(Me.StatusStrip1)
        Me.SplitContainer5.Panel2.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.SplitContainer5.Panel2, "SplitContainer5.Panel2")
        '
        'MenuStrip
        '
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator55, Me.mnuSystem, Me.mnuSpace1, Me.mnuDatalogger, Me.mnuSpace2, Me.mnuReports, Me.ToolStripSeparator48, Me.mnuStandardReport, Me.ToolStripSeparator8, Me.mnuWindANDIMportantP, Me.ToolStripSeparator32, Me.mnuRunWay, Me.ToolStripSeparator52, Me.mnuForcast, Me.ToolStripSeparator51, Me.mnuHelp, Me.ToolStripSeparator50})
        Me.MenuStrip.Name = "MenuStrip"
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        resources.ApplyResources(Me.ToolStripSeparator55, "ToolStripSeparator55")
        '
        'mnuSystem
        '
        Me.mnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubLogin, Me.mnuSubSpace2, Me.mnuSubLogOut, Me.ToolStripSeparator37, Me.mnuSubStart, Me.ToolStripSeparator27, Me.mnusubDial, Me.ToolStripSeparator53, Me.mnuSubCommunication, Me.ToolStripSeparator54, Me.mnuSubLanguage, Me.ToolStripSeparator56, Me.mnusubConnection, Me.ToolStripSeparator57, Me.mnuSubExit})
        resources.ApplyResources(Me.mnuSystem, "mnuSystem")
        Me.mnuSystem.Name = "mnuSystem"
        '
        'mnuSubLogin
        '
        Me.mnuSubLogin.Name = "mnuSubLogin"
        resources.ApplyResources(Me.mnuSubLogin, "mnuSubLogin")
        '
        'mnuSubSpace2
        '
        Me.mnuSubSpace2.Name = "mnuSubSpace2"
        resources.ApplyResources(Me.mnuSubSpace2, "mnuSubSpace2")
        '
        'mnuSubLogOut
        '
        resources.ApplyResources(Me.mnuSubLogOut, "mnuSubLogOut")
        Me.mnuSubLogOut.Name = "mnuSubLogOut"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        resources.ApplyResources(Me.ToolStripSeparator37, "ToolStripSeparator37")
        '
        'mnuSubStart
        '
        Me.mnuSubStart.Name = "mnuSubStart"
        resources.ApplyResources(Me.mnuSubStart, "mnuSubStart")
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        resources.ApplyResources(Me.ToolStripSeparator27, "ToolStripSeparator27")
        '
        'mnusubDial
        '
        resources.ApplyResources(Me.mnusubDial, "mnusubDial")
        Me.mnusubDial.Name = "mnusubDial"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        resources.ApplyResources(Me.ToolStripSeparator53, "ToolStripSeparator53")
        '
        'mnuSubCommunication
        '
        Me.mnuSubCommunication.Name = "mnuSubCommunication"
        resources.ApplyResources(Me.mnuSubCommunication, "mnuSubCommunication")
        '
        'ToolStripSeparator54
        '
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        resources.ApplyResources(Me.ToolStripSeparator54, "ToolStripSeparator54")
        '
        'mnuSubLanguage
        '
        Me.mnuSubLanguage.Name = "mnuSubLanguage"
        resources.ApplyResources(Me.mnuSubLanguage, "mnuSubLanguage")
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        resources.ApplyResources(Me.ToolStripSeparator56, "ToolStripSeparator56")
        '
        'mnusubConnection
        '
        Me.mnusubConnection.Name = "mnusubConnection"
        resources.ApplyResources(Me.mnusubConnection, "mnusubConnection")
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        resources.ApplyResources(Me.ToolStripSeparator57, "ToolStripSeparator57")
        '
        'mnuSubExit
        '
        Me.mnuSubExit.Name = "mnuSubExit"
        resources.ApplyResources(Me.mnuSubExit, "mnuSubExit")
        '
        'mnuSpace1
        '
        Me.mnuSpace1.Name = "mnuSpace1"
        resources.ApplyResources(Me.mnuSpace1, "mnuSpace1")
        '
        'mnuDatalogger
        '
        Me.mnuDatalogger.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuServiceSettings, Me.ToolStripSeparator35, Me.mnuSubStation, Me.ToolStripSeparator18, Me.mnuSubtsLoggerConfiguration, Me.ToolStripSeparator34, Me.mnuSubUsers, Me.ToolStripSeparator6, Me.mnuSubVoiceAlarm, Me.ToolStripSeparator38, Me.mnuSubSettingStandard, Me.ToolStripSeparator46, Me.tsmnuExe, Me.ToolStripSeparator58, Me.tsmnuCommunicationMessageHeader})
        resources.ApplyResources(Me.mnuDatalogger, "mnuDatalogger")
        Me.mnuDatalogger.Name = "mnuDatalogger"
        '
        'tsmnuServiceSettings
        '
        resources.ApplyResources(Me.tsmnuServiceSettings, "tsmnuServiceSettings")
        Me.tsmnuServiceSettings.Name = "tsmnuServiceSettings"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        resources.ApplyResources(Me.ToolStripSeparator35, "ToolStripSeparator35")
        '
        'mnuSubStation
        '
        Me.mnuSubStation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubAddStation, Me.mnuSubeditStation})
        resources.ApplyResources(Me.mnuSubStation, "mnuSubStation")
        Me.mnuSubStation.Name = "mnuSubStation"
        '
        'mnuSubAddStation
        '
        resources.ApplyResources(Me.mnuSubAddStation, "mnuSubAddStation")
        Me.mnuSubAddStation.Name = "mnuSubAddStation"
        '
        'mnuSubeditStation
        '
        resources.ApplyResources(Me.mnuSubeditStation, "mnuSubeditStation")
        Me.mnuSubeditStation.Name = "mnuSubeditStation"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        '
        'mnuSubtsLoggerConfiguration
        '
        resources.ApplyResources(Me.mnuSubtsLoggerConfiguration, "mnuSubtsLoggerConfiguration")
        Me.mnuSubtsLoggerConfiguration.Name = "mnuSubtsLoggerConfiguration"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        resources.ApplyResources(Me.ToolStripSeparator34, "ToolStripSeparator34")
        '
        'mnuSubUsers
        '
        resources.ApplyResources(Me.mnuSubUsers, "mnuSubUsers")
        Me.mnuSubUsers.Name = "mnuSubUsers"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'mnuSubVoiceAlarm
        '
        Me.mnuSubVoiceAlarm.Name = "mnuSubVoiceAlarm"
        resources.ApplyResources(Me.mnuSubVoiceAlarm, "mnuSubVoiceAlarm")
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        resources.ApplyResources(Me.ToolStripSeparator38, "ToolStripSeparator38")
        '
        'mnuSubSettingStandard
        '
        resources.ApplyResources(Me.mnuSubSettingStandard, "mnuSubSettingStandard")
        Me.mnuSubSettingStandard.Name = "mnuSubSettingStandard"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        resources.ApplyResources(Me.ToolStripSeparator46, "ToolStripSeparator46")
        '
        'tsmnuExe
        '
        Me.tsmnuExe.Name = "tsmnuExe"
        resources.ApplyResources(Me.tsmnuExe, "tsmnuExe")
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        resources.ApplyResources(Me.ToolStripSeparator58, "ToolStripSeparator58")
        '
        'tsmnuCommunicationMessageHeader
        '
        Me.tsmnuCommunicationMessageHeader.Name = "tsmnuCommunicationMessageHeader"
        resources.ApplyResources(Me.tsmnuCommunicationMessageHeader, "tsmnuCommunicationMessageHeader")
        '
        'mnuSpace2
        '
        Me.mnuSpace2.Name = "mnuSpace2"
        resources.ApplyResources(Me.mnuSpace2, "mnuSpace2")
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubPressureTemperature, Me.mnuSubReportByDateTime, Me.tsmnuReportBySensor, Me.mnuSubReportByMonth, Me.mnuSubReportByYear, Me.mnuSubMonthlyShamsi, Me.mnuSubChart, Me.mnuSubShamsiSensor})
        resources.ApplyResources(Me.mnuReports, "mnuReports")
        Me.mnuReports.Name = "mnuReports"
        '
        'mnuSubPressureTemperature
        '
        Me.mnuSubPressureTemperature.Name = "mnuSubPressureTemperature"
        resources.ApplyResources(Me.mnuSubPressureTemperature, "mnuSubPressureTemperature")
        '
        'mnuSubReportByDateTime
        '
        Me.mnuSubReportByDateTime.Name = "mnuSubReportByDateTime"
        resources.ApplyResources(Me.mnuSubReportByDateTime, "mnuSubReportByDateTime")
        '
        'tsmnuReportBySensor
        '
        Me.tsmnuReportBySensor.Name = "tsmnuReportBySensor"
        resources.ApplyResources(Me.tsmnuReportBySensor, "tsmnuReportBySensor")
        '
        'mnuSubReportByMonth
        '
        Me.mnuSubReportByMonth.Name = "mnuSubReportByMonth"
        resources.ApplyResources(Me.mnuSubReportByMonth, "mnuSubReportByMonth")
        '
        'mnuSubReportByYear
        '
        Me.mnuSubReportByYear.Name = "mnuSubReportByYear"
        resources.ApplyResources(Me.mnuSubReportByYear, "mnuSubReportByYear")
        '
        'mnuSubMonthlyShamsi
        '
        Me.mnuSubMonthlyShamsi.Name = "mnuSubMonthlyShamsi"
        resources.ApplyResources(Me.mnuSubMonthlyShamsi, "mnuSubMonthlyShamsi")
        '
        'mnuSubChart
        '
        Me.mnuSubChart.Name = "mnuSubChart"
        resources.ApplyResources(Me.mnuSubChart, "mnuSubChart")
        '
        'mnuSubShamsiSensor
        '
        Me.mnuSubShamsiSensor.Name = "mnuSubShamsiSensor"
        resources.ApplyResources(Me.mnuSubShamsiSensor, "mnuSubShamsiSensor")
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        resources.ApplyResources(Me.ToolStripSeparator48, "ToolStripSeparator48")
        '
        'mnuStandardReport
        '
        Me.mnuStandardReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusubsyn, Me.ToolStripSeparator42, Me.mnuSubMetar, Me.ToolStripSeparator40, Me.mnuSubClimat, Me.ToolStripSeparator41, Me.mnuSubBouy, Me.ToolStripSeparator43, Me.mnuSubMaxMin, Me.ToolStripSeparator9, Me.mnuSubEnterData, Me.ToolStripSeparator47, Me.mnuSubEditor, Me.ToolStripSeparator10, Me.mnuSubSentSynMet, Me.ToolStripSeparator26, Me.mnuSubSendAndRecived, Me.ToolStripSeparator49, Me.mnuSubEditSynop, Me.ToolStripSeparator31, Me.mnuSubLocalRutine})
        Me.mnuStandardReport.Name = "mnuStandardReport"
        resources.ApplyResources(Me.mnuStandardReport, "mnuStandardReport")
        '
        'mnusubsyn
        '
        resources.ApplyResources(Me.mnusubsyn, "mnusubsyn")
        Me.mnusubsyn.Name = "mnusubsyn"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        resources.ApplyResources(Me.ToolStripSeparator42, "ToolStripSeparator42")
        '
        'mnuSubMetar
        '
        resources.ApplyResources(Me.mnuSubMetar, "mnuSubMetar")
        Me.mnuSubMetar.Name = "mnuSubMetar"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        resources.ApplyResources(Me.ToolStripSeparator40, "ToolStripSeparator40")
        '
        'mnuSubClimat
        '
        resources.ApplyResources(Me.mnuSubClimat, "mnuSubClimat")
        Me.mnuSubClimat.Name = "mnuSubClimat"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        resources.ApplyResources(Me.ToolStripSeparator41, "ToolStripSeparator41")
        '
        'mnuSubBouy
        '
        resources.ApplyResources(Me.mnuSubBouy, "mnuSubBouy")
        Me.mnuSubBouy.Name = "mnuSubBouy"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        resources.ApplyResources(Me.ToolStripSeparator43, "ToolStripSeparator43")
        '
        'mnuSubMaxMin
        '
        resources.ApplyResources(Me.mnuSubMaxMin, "mnuSubMaxMin")
        Me.mnuSubMaxMin.Name = "mnuSubMaxMin"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'mnuSubEnterData
        '
        resources.ApplyResources(Me.mnuSubEnterData, "mnuSubEnterData")
        Me.mnuSubEnterData.Name = "mnuSubEnterData"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        resources.ApplyResources(Me.ToolStripSeparator47, "ToolStripSeparator47")
        '
        'mnuSubEditor
        '
        Me.mnuSubEditor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusubSendViaSimpleEditor, Me.mnusubReportViaSimpleEditor})
        resources.ApplyResources(Me.mnuSubEditor, "mnuSubEditor")
        Me.mnuSubEditor.Name = "mnuSubEditor"
        '
        'mnusubSendViaSimpleEditor
        '
        Me.mnusubSendViaSimpleEditor.Name = "mnusubSendViaSimpleEditor"
        resources.ApplyResources(Me.mnusubSendViaSimpleEditor, "mnusubSendViaSimpleEditor")
        '
        'mnusubReportViaSimpleEditor
        '
        Me.mnusubReportViaSimpleEditor.Name = "mnusubReportViaSimpleEditor"
        resources.ApplyResources(Me.mnusubReportViaSimpleEditor, "mnusubReportViaSimpleEditor")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'mnuSubSentSynMet
        '
        Me.mnuSubSentSynMet.Name = "mnuSubSentSynMet"
        resources.ApplyResources(Me.mnuSubSentSynMet, "mnuSubSentSynMet")
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        resources.ApplyResources(Me.ToolStripSeparator26, "ToolStripSeparator26")
        '
        'mnuSubSendAndRecived
        '
        Me.mnuSubSendAndRecived.Name = "mnuSubSendAndRecived"
        resources.ApplyResources(Me.mnuSubSendAndRecived, "mnuSubSendAndRecived")
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        resources.ApplyResources(Me.ToolStripSeparator49, "ToolStripSeparator49")
        '
        'mnuSubEditSynop
        '
        resources.ApplyResources(Me.mnuSubEditSynop, "mnuSubEditSynop")
        Me.mnuSubEditSynop.Name = "mnuSubEditSynop"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        resources.ApplyResources(Me.ToolStripSeparator31, "ToolStripSeparator31")
        '
        'mnuSubLocalRutine
        '
        Me.mnuSubLocalRutine.Name = "mnuSubLocalRutine"
        resources.ApplyResources(Me.mnuSubLocalRutine, "mnuSubLocalRutine")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'mnuWindANDIMportantP
        '
        Me.mnuWindANDIMportantP.Name = "mnuWindANDIMportantP"
        resources.ApplyResources(Me.mnuWindANDIMportantP, "mnuWindANDIMportantP")
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        resources.ApplyResources(Me.ToolStripSeparator32, "ToolStripSeparator32")
        '
        'mnuRunWay
        '
        Me.mnuRunWay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunWaySettingsToolStripMenuItem, Me.mnuSubImportantRunWayParameters})
        resources.ApplyResources(Me.mnuRunWay, "mnuRunWay")
        Me.mnuRunWay.Name = "mnuRunWay"
        '
        'RunWaySettingsToolStripMenuItem
        '
        Me.RunWaySettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRemoveRunWayToolStripMenuItem, Me.AddRemoveParametersToolStripMenuItem1})
        Me.RunWaySettingsToolStripMenuItem.Name = "RunWaySettingsToolStripMenuItem"
        resources.ApplyResources(Me.RunWaySettingsToolStripMenuItem, "RunWaySettingsToolStripMenuItem")
        '
        'AddRemoveRunWayToolStripMenuItem
        '
        Me.AddRemoveRunWayToolStripMenuItem.Name = "AddRemoveRunWayToolStripMenuItem"
        resources.ApplyResources(Me.AddRemoveRunWayToolStripMenuItem, "AddRemoveRunWayToolStripMenuItem")
        '
        'AddRemoveParametersToolStripMenuItem1
        '
        Me.AddRemoveParametersToolStripMenuItem1.Name = "AddRemoveParametersToolStripMenuItem1"
        resources.ApplyResources(Me.AddRemoveParametersToolStripMenuItem1, "AddRemoveParametersToolStripMenuItem1")
        '
        'mnuSubImportantRunWayParameters
        '
        Me.mnuSubImportantRunWayParameters.Name = "mnuSubImportantRunWayParameters"
        resources.ApplyResources(Me.mnuSubImportantRunWayParameters, "mnuSubImportantRunWayParameters")
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        resources.ApplyResources(Me.ToolStripSeparator52, "ToolStripSeparator52")
        '
        'mnuForcast
        '
        resources.ApplyResources(Me.mnuForcast, "mnuForcast")
        Me.mnuForcast.Name = "mnuForcast"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        resources.ApplyResources(Me.ToolStripSeparator51, "ToolStripSeparator51")
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubAboutSystem, Me.بروزرسانیToolStripMenuItem})
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        Me.mnuHelp.Name = "mnuHelp"
        '
        'mnuSubAboutSystem
        '
        Me.mnuSubAboutSystem.Name = "mnuSubAboutSystem"
        resources.ApplyResources(Me.mnuSubAboutSystem, "mnuSubAboutSystem")
        '
        'بروزرسانیToolStripMenuItem
        '
        Me.بروزرسانیToolStripMenuItem.Name = "بروزرسانیToolStripMenuItem"
        resources.ApplyResources(Me.بروزرسانیToolStripMenuItem, "بروزرسانیToolStripMenuItem")
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        resources.ApplyResources(Me.ToolStripSeparator50, "ToolStripSeparator50")
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'lbllastreport
        '
        resources.ApplyResources(Me.lbllastreport, "lbllastreport")
        Me.lbllastreport.ForeColor = System.Drawing.Color.Navy
        Me.lbllastreport.Name = "lbllastreport"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer10)
        resources.ApplyResources(Me.SplitContainer3.Panel1, "SplitContainer3.Panel1")
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        resources.ApplyResources(Me.SplitContainer3.Panel2, "SplitContainer3.Panel2")
        '
        'SplitContainer10
        '
        Me.SplitContainer10.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer10, "SplitContainer10")
        Me.SplitContainer10.Name = "SplitContainer10"
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.lblOpenFormtxt)
        Me.SplitContainer10.Panel1.Controls.Add(Me.lblOpenForm)
        Me.SplitContainer10.Panel1.Controls.Add(Me.pbx4lblRight)
        resources.ApplyResources(Me.SplitContainer10.Panel1, "SplitContainer10.Panel1")
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.lblLastUpdatetxt)
        Me.SplitContainer10.Panel2.Controls.Add(Me.lblLastUpdated)
        Me.SplitContainer10.Panel2.Controls.Add(Me.pbx4lblleft)
        resources.ApplyResources(Me.SplitContainer10.Panel2, "SplitContainer10.Panel2")
        '
        'lblOpenFormtxt
        '
        resources.ApplyResources(Me.lblOpenFormtxt, "lblOpenFormtxt")
        Me.lblOpenFormtxt.BackColor = System.Drawing.Color.Thistle
        Me.lblOpenFormtxt.Name = "lblOpenFormtxt"
        '
        'lblOpenForm
        '
        resources.ApplyResources(Me.lblOpenForm, "lblOpenForm")
        Me.lblOpenForm.BackColor = System.Drawing.Color.Thistle
        Me.lblOpenForm.Name = "lblOpenForm"
        '
        'pbx4lblRight
        '
        Me.pbx4lblRight.BackColor = System.Drawing.Color.Thistle
        Me.pbx4lblRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pbx4lblRight, "pbx4lblRight")
        Me.pbx4lblRight.Name = "pbx4lblRight"
        Me.pbx4lblRight.TabStop = False
        '
        'lblLastUpdatetxt
        '
        resources.ApplyResources(Me.lblLastUpdatetxt, "lblLastUpdatetxt")
        Me.lblLastUpdatetxt.BackColor = System.Drawing.Color.Thistle
        Me.lblLastUpdatetxt.Name = "lblLastUpdatetxt"
        '
        'lblLastUpdated
        '
        resources.ApplyResources(Me.lblLastUpdated, "lblLastUpdated")
        Me.lblLastUpdated.BackColor = System.Drawing.Color.Thistle
        Me.lblLastUpdated.Name = "lblLastUpdated"
        '
        'pbx4lblleft
        '
        Me.pbx4lblleft.BackColor = System.Drawing.Color.Thistle
        Me.pbx4lblleft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pbx4lblleft, "pbx4lblleft")
        Me.pbx4lblleft.Name = "pbx4lblleft"
        Me.pbx4lblleft.TabStop = False
        '
        'SplitContainer4
        '
        resources.ApplyResources(Me.SplitContainer4, "SplitContainer4")
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.SplitContainer4.Panel1, "SplitContainer4.Panel1")
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.gboxChanList)
        resources.ApplyResources(Me.SplitContainer4.Panel2, "SplitContainer4.Panel2")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox5)
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Lavender
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Lavender
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblStationName)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox2)
        resources.ApplyResources(Me.SplitContainer2.Panel1, "SplitContainer2.Panel1")
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer6)
        resources.ApplyResources(Me.SplitContainer2.Panel2, "SplitContainer2.Panel2")
        '
        'lblStationName
        '
        Me.lblStationName.BackColor = System.Drawing.Color.Thistle
        resources.ApplyResources(Me.lblStationName, "lblStationName")
        Me.lblStationName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStationName.Name = "lblStationName"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Thistle
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'SplitContainer6
        '
        resources.ApplyResources(Me.SplitContainer6, "SplitContainer6")
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.SplitContainer7)
        resources.ApplyResources(Me.SplitContainer6.Panel1, "SplitContainer6.Panel1")
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.UC_Details2)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblLatitud)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblStation_Lat)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblType)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblTyoeTxt)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblWMCode)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblIKACode)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblWMO_Code)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblICAO_Code)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblStation_height)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblHeight)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblLong)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblStation_Long)
        Me.SplitContainer6.Panel2.Controls.Add(Me.PictureBox3)
        resources.ApplyResources(Me.SplitContainer6.Panel2, "SplitContainer6.Panel2")
        '
        'SplitContainer7
        '
        resources.ApplyResources(Me.SplitContainer7, "SplitContainer7")
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.SplitContainer7.Panel1, "SplitContainer7.Panel1")
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.lblpic)
        Me.SplitContainer7.Panel2.Controls.Add(Me.picPhnomena)
        resources.ApplyResources(Me.SplitContainer7.Panel2, "SplitContainer7.Panel2")
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblpic
        '
        Me.lblpic.BackColor = System.Drawing.Color.Lavender
        Me.lblpic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblpic, "lblpic")
        Me.lblpic.ForeColor = System.Drawing.Color.Navy
        Me.lblpic.Name = "lblpic"
        '
        'picPhnomena
        '
        resources.ApplyResources(Me.picPhnomena, "picPhnomena")
        Me.picPhnomena.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhnomena.Name = "picPhnomena"
        Me.picPhnomena.TabStop = False
        '
        'UC_Details2
        '
        resources.ApplyResources(Me.UC_Details2, "UC_Details2")
        Me.UC_Details2.Gap = 4.0!
        Me.UC_Details2.Name = "UC_Details2"
        Me.UC_Details2.RTL = True
        '
        'lblLatitud
        '
        resources.ApplyResources(Me.lblLatitud, "lblLatitud")
        Me.lblLatitud.BackColor = System.Drawing.Color.Lavender
        Me.lblLatitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLatitud.Name = "lblLatitud"
        '
        'lblStation_Lat
        '
        resources.ApplyResources(Me.lblStation_Lat, "lblStation_Lat")
        Me.lblStation_Lat.BackColor = System.Drawing.Color.Lavender
        Me.lblStation_Lat.ForeColor = System.Drawing.Color.Navy
        Me.lblStation_Lat.Name = "lblStation_Lat"
        '
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.BackColor = System.Drawing.Color.Lavender
        Me.lblType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblType.Name = "lblType"
        '
        'lblTyoeTxt
        '
        resources.ApplyResources(Me.lblTyoeTxt, "lblTyoeTxt")
        Me.lblTyoeTxt.BackColor = System.Drawing.Color.Lavender
        Me.lblTyoeTxt.ForeColor = System.Drawing.Color.Navy
        Me.lblTyoeTxt.Name = "lblTyoeTxt"
        '
        'lblWMCode
        '
        resources.ApplyResources(Me.lblWMCode, "lblWMCode")
        Me.lblWMCode.BackColor = System.Drawing.Color.Lavender
        Me.lblWMCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblWMCode.Name = "lblWMCode"
        '
        'lblIKACode
        '
        resources.ApplyResources(Me.lblIKACode, "lblIKACode")
        Me.lblIKACode.BackColor = System.Drawing.Color.Lavender
        Me.lblIKACode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblIKACode.Name = "lblIKACode"
        '
        'lblWMO_Code
        '
        resources.ApplyResources(Me.lblWMO_Code, "lblWMO_Code")
        Me.lblWMO_Code.BackColor = System.Drawing.Color.Lavender
        Me.lblWMO_Code.ForeColor = System.Drawing.Color.Navy
        Me.lblWMO_Code.Name = "lblWMO_Code"
        '
        'lblICAO_Code
        '
        resources.ApplyResources(Me.lblICAO_Code, "lblICAO_Code")
        Me.lblICAO_Code.BackColor = System.Drawing.Color.Lavender
        Me.lblICAO_Code.ForeColor = System.Drawing.Color.Navy
        Me.lblICAO_Code.Name = "lblICAO_Code"
        '
        'lblStation_height
        '
        resources.ApplyResources(Me.lblStation_height, "lblStation_height")
        Me.lblStation_height.BackColor = System.Drawing.Color.Lavender
        Me.lblStation_height.ForeColor = System.Drawing.Color.Navy
        Me.lblStation_height.Name = "lblStation_height"
        '
        'lblHeight
        '
        resources.ApplyResources(Me.lblHeight, "lblHeight")
        Me.lblHeight.BackColor = System.Drawing.Color.Lavender
        Me.lblHeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblHeight.Name = "lblHeight"
        '
        'lblLong
        '
        resources.ApplyResources(Me.lblLong, "lblLong")
        Me.lblLong.BackColor = System.Drawing.Color.Lavender
        Me.lblLong.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLong.Name = "lblLong"
        '
        'lblStation_Long
        '
        resources.ApplyResources(Me.lblStation_Long, "lblStation_Long")
        Me.lblStation_Long.BackColor = System.Drawing.Color.Lavender
        Me.lblStation_Long.ForeColor = System.Drawing.Color.Navy
        Me.lblStation_Long.Name = "lblStation_Long"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'gboxChanList
        '
        Me.gboxChanList.Controls.Add(Me.chbxMajazi)
        Me.gboxChanList.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.gboxChanList, "gboxChanList")
        Me.gboxChanList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gboxChanList.Name = "gboxChanList"
        Me.gboxChanList.TabStop = False
        '
        'chbxMajazi
        '
        resources.ApplyResources(Me.chbxMajazi, "chbxMajazi")
        Me.chbxMajazi.Name = "chbxMajazi"
        Me.chbxMajazi.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tabShow)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.DGRD)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DGRD
        '
        Me.DGRD.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGRD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGRD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChannelName, Me.SensorAliasName, Me.SensorValue, Me.MonthlySensorMin, Me.MonthlySensorMax, Me.MeasurementUnit, Me.LastValueUpdatedDateTime, Me.LoggerModuleName})
        resources.ApplyResources(Me.DGRD, "DGRD")
        Me.DGRD.Name = "DGRD"
        Me.DGRD.ReadOnly = True
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGRD.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGRD.ShowCellErrors = False
        Me.DGRD.ShowCellToolTips = False
        Me.DGRD.ShowRowErrors = False
        '
        'ChannelName
        '
        resources.ApplyResources(Me.ChannelName, "ChannelName")
        Me.ChannelName.Name = "ChannelName"
        Me.ChannelName.ReadOnly = True
        '
        'SensorAliasName
        '
        resources.ApplyResources(Me.SensorAliasName, "SensorAliasName")
        Me.SensorAliasName.Name = "SensorAliasName"
        Me.SensorAliasName.ReadOnly = True
        '
        'SensorValue
        '
        resources.ApplyResources(Me.SensorValue, "SensorValue")
        Me.SensorValue.Name = "SensorValue"
        Me.SensorValue.ReadOnly = True
        '
        'MonthlySensorMin
        '
        resources.ApplyResources(Me.MonthlySensorMin, "MonthlySensorMin")
        Me.MonthlySensorMin.Name = "MonthlySensorMin"
        Me.MonthlySensorMin.ReadOnly = True
        '
        'MonthlySensorMax
        '
        resources.ApplyResources(Me.MonthlySensorMax, "MonthlySensorMax")
        Me.MonthlySensorMax.Name = "MonthlySensorMax"
        Me.MonthlySensorMax.ReadOnly = True
        '
        'MeasurementUnit
        '
        resources.ApplyResources(Me.MeasurementUnit, "MeasurementUnit")
        Me.MeasurementUnit.Name = "MeasurementUnit"
        Me.MeasurementUnit.ReadOnly = True
        '
        'LastValueUpdatedDateTime
        '
        resources.ApplyResources(Me.LastValueUpdatedDateTime, "LastValueUpdatedDateTime")
        Me.LastValueUpdatedDateTime.Name = "LastValueUpdatedDateTime"
        Me.LastValueUpdatedDateTime.ReadOnly = True
        '
        'LoggerModuleName
        '
        Me.LoggerModuleName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.LoggerModuleName, "LoggerModuleName")
        Me.LoggerModuleName.Name = "LoggerModuleName"
        Me.LoggerModuleName.ReadOnly = True
        '
        'tabShow
        '
        Me.tabShow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tabShow.Controls.Add(Me.SplitContainer9)
        resources.ApplyResources(Me.tabShow, "tabShow")
        Me.tabShow.Name = "tabShow"
        Me.tabShow.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SplitContainer9, "SplitContainer9")
        Me.SplitContainer9.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer9.Panel1.Controls.Add(Me.chbZoom)
        resources.ApplyResources(Me.SplitContainer9.Panel1, "SplitContainer9.Panel1")
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.gaugepanel)
        resources.ApplyResources(Me.SplitContainer9.Panel2, "SplitContainer9.Panel2")
        '
        'chbZoom
        '
        resources.ApplyResources(Me.chbZoom, "chbZoom")
        Me.chbZoom.Name = "chbZoom"
        Me.chbZoom.UseVisualStyleBackColor = True
        '
        'gaugepanel
        '
        resources.ApplyResources(Me.gaugepanel, "gaugepanel")
        Me.gaugepanel.AutoZoom = True
        Me.gaugepanel.Name = "gaugepanel"
        Me.gaugepanel.Zoom = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblIP, Me.ToolStripSeparator44, Me.lblPort, Me.ToolStripSeparator45, Me.tssUsername})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.Transparent
        Me.lblIP.Name = "lblIP"
        resources.ApplyResources(Me.lblIP, "lblIP")
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        resources.ApplyResources(Me.ToolStripSeparator44, "ToolStripSeparator44")
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.Color.Transparent
        Me.lblPort.Name = "lblPort"
        resources.ApplyResources(Me.lblPort, "lblPort")
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        resources.ApplyResources(Me.ToolStripSeparator45, "ToolStripSeparator45")
        '
        'tssUsername
        '
        Me.tssUsername.BackColor = System.Drawing.Color.Transparent
        Me.tssUsername.Name = "tssUsername"
        resources.ApplyResources(Me.tssUsername, "tssUsername")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLogin, Me.tsLogOut, Me.ToolStripSeparator36, Me.tsLoggerConfiguration, Me.ToolStripSeparator7, Me.ToolSYearly, Me.ToolStripButton8, Me.tsReports, Me.ToolStripSeparator16, Me.tsDial, Me.tsDisconnenct, Me.ToolStripSeparator11, Me.tsSynop, Me.ToolStripSeparator33, Me.tsMetar, Me.ToolStripSeparator39, Me.tsbtnCommunication, Me.tsbtnChart})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsLogin
        '
        Me.tsLogin.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tsLogin, "tsLogin")
        Me.tsLogin.Name = "tsLogin"
        '
        'tsLogOut
        '
        Me.tsLogOut.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tsLogOut, "tsLogOut")
        Me.tsLogOut.Name = "tsLogOut"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        resources.ApplyResources(Me.ToolStripSeparator36, "ToolStripSeparator36")
        '
        'tsLoggerConfiguration
        '
        Me.tsLoggerConfiguration.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tsLoggerConfiguration, "tsLoggerConfiguration")
        Me.tsLoggerConfiguration.Name = "tsLoggerConfiguration"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolSYearly
        '
        resources.ApplyResources(Me.ToolSYearly, "ToolSYearly")
        Me.ToolSYearly.Name = "ToolSYearly"
        '
        'ToolStripButton8
        '
        resources.ApplyResources(Me.ToolStripButton8, "ToolStripButton8")
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'tsReports
        '
        resources.ApplyResources(Me.tsReports, "tsReports")
        Me.tsReports.Name = "tsReports"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'tsDial
        '
        Me.tsDial.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tsDial, "tsDial")
        Me.tsDial.Name = "tsDial"
        '
        'tsDisconnenct
        '
        resources.ApplyResources(Me.tsDisconnenct, "tsDisconnenct")
        Me.tsDisconnenct.Name = "tsDisconnenct"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'tsSynop
        '
        resources.ApplyResources(Me.tsSynop, "tsSynop")
        Me.tsSynop.Name = "tsSynop"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        resources.ApplyResources(Me.ToolStripSeparator33, "ToolStripSeparator33")
        '
        'tsMetar
        '
        resources.ApplyResources(Me.tsMetar, "tsMetar")
        Me.tsMetar.Name = "tsMetar"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        resources.ApplyResources(Me.ToolStripSeparator39, "ToolStripSeparator39")
        '
        'tsbtnCommunication
        '
        resources.ApplyResources(Me.tsbtnCommunication, "tsbtnCommunication")
        Me.tsbtnCommunication.Name = "tsbtnCommunication"
        '
        'tsbtnChart
        '
        resources.ApplyResources(Me.tsbtnChart, "tsbtnChart")
        Me.tsbtnChart.Name = "tsbtnChart"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        resources.ApplyResources(Me.ToolStripSeparator23, "ToolStripSeparator23")
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        resources.ApplyResources(Me.ToolStripSeparator24, "ToolStripSeparator24")
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        resources.ApplyResources(Me.ToolStripSeparator25, "ToolStripSeparator25")
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'mnuMainSystem
        '
        Me.mnuMainSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubLogIn_Out, Me.ToolStripMenuItem2, Me.mnuSubQuit})
        resources.ApplyResources(Me.mnuMainSystem, "mnuMainSystem")
        Me.mnuMainSystem.Name = "mnuMainSystem"
        '
        'mnuSubLogIn_Out
        '
        Me.mnuSubLogIn_Out.Name = "mnuSubLogIn_Out"
        resources.ApplyResources(Me.mnuSubLogIn_Out, "mnuSubLogIn_Out")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'mnuSubQuit
        '
        Me.mnuSubQuit.Name = "mnuSubQuit"
        resources.ApplyResources(Me.mnuSubQuit, "mnuSubQuit")
        '
        'mnuMainDatalogger
        '
        Me.mnuMainDatalogger.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubConnectionSetting, Me.ToolStripMenuItem1, Me.mnuSubChannelsSetting})
        resources.ApplyResources(Me.mnuMainDatalogger, "mnuMainDatalogger")
        Me.mnuMainDatalogger.Name = "mnuMainDatalogger"
        '
        'mnuSubConnectionSetting
        '
        Me.mnuSubConnectionSetting.Name = "mnuSubConnectionSetting"
        resources.ApplyResources(Me.mnuSubConnectionSetting, "mnuSubConnectionSetting")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'mnuSubChannelsSetting
        '
        Me.mnuSubChannelsSetting.Name = "mnuSubChannelsSetting"
        resources.ApplyResources(Me.mnuSubChannelsSetting, "mnuSubChannelsSetting")
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAboutSystem})
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'tsmAboutSystem
        '
        Me.tsmAboutSystem.Name = "tsmAboutSystem"
        resources.ApplyResources(Me.tsmAboutSystem, "tsmAboutSystem")
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'tsmYearReport
        '
        Me.tsmYearReport.Name = "tsmYearReport"
        resources.ApplyResources(Me.tsmYearReport, "tsmYearReport")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'tsDateTimeReport
        '
        Me.tsDateTimeReport.Name = "tsDateTimeReport"
        resources.ApplyResources(Me.tsDateTimeReport, "tsDateTimeReport")
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        '
        'tsMonthlyReport
        '
        Me.tsMonthlyReport.Name = "tsMonthlyReport"
        resources.ApplyResources(Me.tsMonthlyReport, "tsMonthlyReport")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'دربارهماToolStripMenuItem
        '
        Me.دربارهماToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.دربارهسیستمToolStripMenuItem})
        resources.ApplyResources(Me.دربارهماToolStripMenuItem, "دربارهماToolStripMenuItem")
        Me.دربارهماToolStripMenuItem.Name = "دربارهماToolStripMenuItem"
        '
        'دربارهسیستمToolStripMenuItem
        '
        Me.دربارهسیستمToolStripMenuItem.Name = "دربارهسیستمToolStripMenuItem"
        resources.ApplyResources(Me.دربارهسیستمToolStripMenuItem, "دربارهسیستمToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'گزارشماهانهToolStripMenuItem
        '
        Me.گزارشماهانهToolStripMenuItem.Name = "گزارشماهانهToolStripMenuItem"
        resources.ApplyResources(Me.گزارشماهانهToolStripMenuItem, "گزارشماهانهToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'گزارشسالانهToolStripMenuItem
        '
        Me.گزارشسالانهToolStripMenuItem.Name = "گزارشسالانهToolStripMenuItem"
        resources.ApplyResources(Me.گزارشسالانهToolStripMenuItem, "گزارشسالانهToolStripMenuItem")
        '
        'گزارشهاToolStripMenuItem
        '
        Me.گزارشهاToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.گزارشبرحسبتاریخوساعتToolStripMenuItem, Me.ToolStripSeparator1, Me.گزارشماهانهToolStripMenuItem, Me.ToolStripSeparator2, Me.گزارشسالانهToolStripMenuItem})
        resources.ApplyResources(Me.گزارشهاToolStripMenuItem, "گزارشهاToolStripMenuItem")
        Me.گزارشهاToolStripMenuItem.Name = "گزارشهاToolStripMenuItem"
        '
        'گزارشبرحسبتاریخوساعتToolStripMenuItem
        '
        Me.گزارشبرحسبتاریخوساعتToolStripMenuItem.Name = "گزارشبرحسبتاریخوساعتToolStripMenuItem"
        resources.ApplyResources(Me.گزارشبرحسبتاریخوساعتToolStripMenuItem, "گزارشبرحسبتاریخوساعتToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        resources.ApplyResources(Me.tsmExit, "tsmExit")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'tsmLogin
        '
        Me.tsmLogin.Name = "tsmLogin"
        resources.ApplyResources(Me.tsmLogin, "tsmLogin")
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        resources.ApplyResources(Me.ToolStripSeparator28, "ToolStripSeparator28")
        '
        'محلبرنامهToolStripMenuItem
        '
        Me.محلبرنامهToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmServerPlace, Me.ToolStripSeparator29, Me.tsmStationPlace})
        Me.محلبرنامهToolStripMenuItem.Name = "محلبرنامهToolStripMenuItem"
        resources.ApplyResources(Me.محلبرنامهToolStripMenuItem, "محلبرنامهToolStripMenuItem")
        '
        'tsmServerPlace
        '
        Me.tsmServerPlace.Name = "tsmServerPlace"
        resources.ApplyResources(Me.tsmServerPlace, "tsmServerPlace")
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        resources.ApplyResources(Me.ToolStripSeparator29, "ToolStripSeparator29")
        '
        'tsmStationPlace
        '
        Me.tsmStationPlace.Name = "tsmStationPlace"
        resources.ApplyResources(Me.tsmStationPlace, "tsmStationPlace")
        '
        'tmrGridUpdate
        '
        Me.tmrGridUpdate.Enabled = True
        Me.tmrGridUpdate.Interval = 5000
        '
        'tmrLastReportSent
        '
        Me.tmrLastReportSent.Interval = 50000
        '
        'mnuSubSynop
        '
        Me.mnuSubSynop.Name = "mnuSubSynop"
        resources.ApplyResources(Me.mnuSubSynop, "mnuSubSynop")
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer5)
        Me.Name = "frmMain"
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel1.PerformLayout()
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        Me.SplitContainer10.Panel2.PerformLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        CType(Me.pbx4lblRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx4lblleft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPhnomena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxChanList.ResumeLayout(False)
        Me.gboxChanList.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabShow.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel1.PerformLayout()
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region ' Windows Form Designer generated code

End Class
