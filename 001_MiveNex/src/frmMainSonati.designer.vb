Partial Class frmMainSonati
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainSonati))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubSpace2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubLogOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubCommunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusubDial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubConnection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusubLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpace1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDatalogger = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuServiceSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubAddStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubeditStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuSensors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubSpace11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubVoiceAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.mnuSubHaftegi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubShamsiSensor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpace3 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubEnterData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusubSimpleEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusubReportViaSimpleEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubSentSynMet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSubEditSynop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSunLocalRutine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRunWay = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunWaySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveRunWayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveParametersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubImportantRunWayParameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuForcast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubAboutSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.بروزرسانیToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsLogin = New System.Windows.Forms.ToolStripButton()
        Me.tsLogOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolSYearly = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.tsReports = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSynop = New System.Windows.Forms.ToolStripButton()
        Me.tsMetar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnChart = New System.Windows.Forms.ToolStripButton()
        Me.tsDial = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCommunication = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.lblOpenFormtxt = New System.Windows.Forms.Label()
        Me.lblOpenForm = New System.Windows.Forms.Label()
        Me.pbx4lblRight = New System.Windows.Forms.PictureBox()
        Me.lblLastUpdatetxt = New System.Windows.Forms.Label()
        Me.lblLastUpdated = New System.Windows.Forms.Label()
        Me.pbx4lblleft = New System.Windows.Forms.PictureBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.gBoxStationDesc = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lblpic = New System.Windows.Forms.Label()
        Me.picPhnomena = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.lblStationName = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblStation_Long = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStation_Lat = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLong = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.lblLatitud = New System.Windows.Forms.Label()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblTyoeTxt = New System.Windows.Forms.Label()
        Me.lblWMO_Code = New System.Windows.Forms.Label()
        Me.lblWMCode = New System.Windows.Forms.Label()
        Me.lblStation_height = New System.Windows.Forms.Label()
        Me.lblIKACode = New System.Windows.Forms.Label()
        Me.lblICAO_Code = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmrLastReportSent = New System.Windows.Forms.Timer(Me.components)
        Me.lbllastreport = New System.Windows.Forms.Label()
        Me.UC_Details2 = New MiveNex.UC_Details()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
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
        Me.gBoxStationDesc.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.picPhnomena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.AutoSize = False
        Me.MenuStrip.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSystem, Me.mnuSpace1, Me.mnuDatalogger, Me.mnuSpace2, Me.mnuReports, Me.mnuSpace3, Me.mnuStandardReport, Me.ToolStripSeparator31, Me.mnuRunWay, Me.ToolStripSeparator9, Me.mnuForcast, Me.ToolStripSeparator32, Me.mnuHelp})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(844, 27)
        Me.MenuStrip.TabIndex = 15
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'mnuSystem
        '
        Me.mnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubLogin, Me.mnuSubSpace2, Me.mnuSubLogOut, Me.ToolStripSeparator37, Me.mnuSubStart, Me.ToolStripSeparator27, Me.mnuSubCommunication, Me.ToolStripSeparator12, Me.mnusubDial, Me.ToolStripSeparator13, Me.mnuSubConnection, Me.ToolStripSeparator14, Me.mnusubLanguage, Me.ToolStripSeparator15, Me.mnuSubExit})
        Me.mnuSystem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSystem.Name = "mnuSystem"
        Me.mnuSystem.ShowShortcutKeys = False
        Me.mnuSystem.Size = New System.Drawing.Size(41, 23)
        Me.mnuSystem.Text = "خانه"
        '
        'mnuSubLogin
        '
        Me.mnuSubLogin.Name = "mnuSubLogin"
        Me.mnuSubLogin.Size = New System.Drawing.Size(183, 22)
        Me.mnuSubLogin.Text = "ورود کاربر"
        '
        'mnuSubSpace2
        '
        Me.mnuSubSpace2.Name = "mnuSubSpace2"
        Me.mnuSubSpace2.Size = New System.Drawing.Size(180, 6)
        '
        'mnuSubLogOut
        '
        Me.mnuSubLogOut.Enabled = False
        Me.mnuSubLogOut.Name = "mnuSubLogOut"
        Me.mnuSubLogOut.Size = New System.Drawing.Size(183, 22)
        Me.mnuSubLogOut.Text = "خروج کاربر"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(180, 6)
        '
        'mnuSubStart
        '
        Me.mnuSubStart.Name = "mnuSubStart"
        Me.mnuSubStart.Size = New System.Drawing.Size(183, 22)
        Me.mnuSubStart.Text = "فرم تعیین نوع ایستگاه"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(180, 6)
        '
        'mnuSubCommunication
        '
        Me.mnuSubCommunication.Name = "mnuSubCommunication"
        Me.mnuSubCommunication.Size = New System.Drawing.Size(183, 22)
        Me.mnuSubCommunication.Text = "بستر ارتباطی"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(180, 6)
        '
        'mnusubDial
        '
        Me.mnusubDial.Enabled = False
        Me.mnusubDial.Name = "mnusubDial"
        Me.mnusubDial.Size = New System.Drawing.Size(183, 22)
        Me.mnusubDial.Text = "تماس با سرور"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(180, 6)
        '
        'mnuSubConnection
        '
        Me.mnuSubConnection.Name = "mnuSubConnection"
        Me.mnuSubConnection.Size = New System.Drawing.Size(183, 22)
        Me.mnuSubConnection.Text = "آزمایش دسترسی"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(180, 6)
        '
        'mnusubLanguage
        '
        Me.mnusubLanguage.Name = "mnusubLanguage"
        Me.mnusubLanguage.Size = New System.Drawing.Size(183, 22)
        Me.mnusubLanguage.Text = "تعیین زبان"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(180, 6)
        '
        'mnuSubExit
        '
        Me.mnuSubExit.Name = "mnuSubExit"
        Me.mnuSubExit.Size = New System.Drawing.Size(183, 22)
        Me.mnuSubExit.Text = "خروج"
        '
        'mnuSpace1
        '
        Me.mnuSpace1.Name = "mnuSpace1"
        Me.mnuSpace1.Size = New System.Drawing.Size(6, 23)
        '
        'mnuDatalogger
        '
        Me.mnuDatalogger.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuServiceSettings, Me.ToolStripSeparator35, Me.mnuSubStation, Me.ToolStripSeparator38, Me.tsmnuSensors, Me.mnuSubSpace11, Me.mnuSubUsers, Me.ToolStripSeparator34, Me.mnuSubVoiceAlarm, Me.ToolStripSeparator4, Me.tsmnuExe, Me.ToolStripSeparator58, Me.tsmnuCommunicationMessageHeader})
        Me.mnuDatalogger.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDatalogger.Name = "mnuDatalogger"
        Me.mnuDatalogger.Size = New System.Drawing.Size(59, 23)
        Me.mnuDatalogger.Text = "تنظیمات"
        '
        'tsmnuServiceSettings
        '
        Me.tsmnuServiceSettings.Enabled = False
        Me.tsmnuServiceSettings.Name = "tsmnuServiceSettings"
        Me.tsmnuServiceSettings.Size = New System.Drawing.Size(250, 22)
        Me.tsmnuServiceSettings.Text = "تنظیمات سرویس ها"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(247, 6)
        '
        'mnuSubStation
        '
        Me.mnuSubStation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubAddStation, Me.mnuSubeditStation})
        Me.mnuSubStation.Enabled = False
        Me.mnuSubStation.Name = "mnuSubStation"
        Me.mnuSubStation.Size = New System.Drawing.Size(250, 22)
        Me.mnuSubStation.Text = "مشخصات ایستگاه"
        '
        'mnuSubAddStation
        '
        Me.mnuSubAddStation.Enabled = False
        Me.mnuSubAddStation.Name = "mnuSubAddStation"
        Me.mnuSubAddStation.Size = New System.Drawing.Size(152, 22)
        Me.mnuSubAddStation.Text = "تعریف ایستگاه"
        Me.mnuSubAddStation.Visible = False
        '
        'mnuSubeditStation
        '
        Me.mnuSubeditStation.Enabled = False
        Me.mnuSubeditStation.Name = "mnuSubeditStation"
        Me.mnuSubeditStation.Size = New System.Drawing.Size(152, 22)
        Me.mnuSubeditStation.Text = "ویرایش ایستگاه"
        Me.mnuSubeditStation.Visible = False
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(247, 6)
        '
        'tsmnuSensors
        '
        Me.tsmnuSensors.Enabled = False
        Me.tsmnuSensors.Name = "tsmnuSensors"
        Me.tsmnuSensors.Size = New System.Drawing.Size(250, 22)
        Me.tsmnuSensors.Text = "تنظیمات پارامترها"
        '
        'mnuSubSpace11
        '
        Me.mnuSubSpace11.Name = "mnuSubSpace11"
        Me.mnuSubSpace11.Size = New System.Drawing.Size(247, 6)
        '
        'mnuSubUsers
        '
        Me.mnuSubUsers.Enabled = False
        Me.mnuSubUsers.Name = "mnuSubUsers"
        Me.mnuSubUsers.Size = New System.Drawing.Size(250, 22)
        Me.mnuSubUsers.Text = "مشخصات کاربران"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(247, 6)
        '
        'mnuSubVoiceAlarm
        '
        Me.mnuSubVoiceAlarm.Name = "mnuSubVoiceAlarm"
        Me.mnuSubVoiceAlarm.Size = New System.Drawing.Size(250, 22)
        Me.mnuSubVoiceAlarm.Text = "تنظیمات هشدار صوتی"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(247, 6)
        '
        'tsmnuExe
        '
        Me.tsmnuExe.Name = "tsmnuExe"
        Me.tsmnuExe.Size = New System.Drawing.Size(250, 22)
        Me.tsmnuExe.Text = "اجرای کاربردهای دیگر"
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        Me.ToolStripSeparator58.Size = New System.Drawing.Size(247, 6)
        Me.ToolStripSeparator58.Visible = False
        '
        'tsmnuCommunicationMessageHeader
        '
        Me.tsmnuCommunicationMessageHeader.Name = "tsmnuCommunicationMessageHeader"
        Me.tsmnuCommunicationMessageHeader.Size = New System.Drawing.Size(250, 22)
        Me.tsmnuCommunicationMessageHeader.Text = "Communication Message Header"
        Me.tsmnuCommunicationMessageHeader.Visible = False
        '
        'mnuSpace2
        '
        Me.mnuSpace2.Name = "mnuSpace2"
        Me.mnuSpace2.Size = New System.Drawing.Size(6, 23)
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubPressureTemperature, Me.mnuSubReportByDateTime, Me.tsmnuReportBySensor, Me.mnuSubReportByMonth, Me.mnuSubReportByYear, Me.mnuSubMonthlyShamsi, Me.mnuSubHaftegi, Me.mnuSubChart, Me.mnuSubShamsiSensor})
        Me.mnuReports.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Size = New System.Drawing.Size(83, 23)
        Me.mnuReports.Text = "گزارش آماری"
        '
        'mnuSubPressureTemperature
        '
        Me.mnuSubPressureTemperature.Name = "mnuSubPressureTemperature"
        Me.mnuSubPressureTemperature.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubPressureTemperature.Text = "گزارش ماهانه فشار و دمای خشک"
        '
        'mnuSubReportByDateTime
        '
        Me.mnuSubReportByDateTime.Name = "mnuSubReportByDateTime"
        Me.mnuSubReportByDateTime.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubReportByDateTime.Text = "گزارش بر حسب تاریخ و ساعت"
        '
        'tsmnuReportBySensor
        '
        Me.tsmnuReportBySensor.Name = "tsmnuReportBySensor"
        Me.tsmnuReportBySensor.Size = New System.Drawing.Size(267, 22)
        Me.tsmnuReportBySensor.Text = "گزارش برحسب نام سنسور"
        '
        'mnuSubReportByMonth
        '
        Me.mnuSubReportByMonth.Name = "mnuSubReportByMonth"
        Me.mnuSubReportByMonth.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubReportByMonth.Text = "گزارش ماهانه"
        '
        'mnuSubReportByYear
        '
        Me.mnuSubReportByYear.Name = "mnuSubReportByYear"
        Me.mnuSubReportByYear.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubReportByYear.Text = "گزارش سالانه"
        '
        'mnuSubMonthlyShamsi
        '
        Me.mnuSubMonthlyShamsi.Name = "mnuSubMonthlyShamsi"
        Me.mnuSubMonthlyShamsi.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubMonthlyShamsi.Text = " گزارش ماهانه شمسی"
        Me.mnuSubMonthlyShamsi.Visible = False
        '
        'mnuSubHaftegi
        '
        Me.mnuSubHaftegi.Name = "mnuSubHaftegi"
        Me.mnuSubHaftegi.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubHaftegi.Text = "گزارش هفتگی"
        Me.mnuSubHaftegi.Visible = False
        '
        'mnuSubChart
        '
        Me.mnuSubChart.Name = "mnuSubChart"
        Me.mnuSubChart.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubChart.Text = "نمایش نموداری"
        Me.mnuSubChart.Visible = False
        '
        'mnuSubShamsiSensor
        '
        Me.mnuSubShamsiSensor.Name = "mnuSubShamsiSensor"
        Me.mnuSubShamsiSensor.Size = New System.Drawing.Size(267, 22)
        Me.mnuSubShamsiSensor.Text = "گزارش  شمسی با انتخاب نوع سنسور"
        '
        'mnuSpace3
        '
        Me.mnuSpace3.Name = "mnuSpace3"
        Me.mnuSpace3.Size = New System.Drawing.Size(6, 23)
        '
        'mnuStandardReport
        '
        Me.mnuStandardReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusubsyn, Me.ToolStripSeparator42, Me.mnuSubMetar, Me.ToolStripSeparator40, Me.mnuSubClimat, Me.ToolStripSeparator41, Me.mnuSubBouy, Me.ToolStripSeparator43, Me.mnuSubMaxMin, Me.ToolStripSeparator6, Me.mnuSubEnterData, Me.ToolStripSeparator7, Me.mnuSubEditor, Me.ToolStripSeparator3, Me.mnuSubSentSynMet, Me.ToolStripSeparator1, Me.mnuSubEditSynop, Me.ToolStripSeparator11, Me.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem, Me.ToolStripSeparator8, Me.mnuSunLocalRutine})
        Me.mnuStandardReport.Name = "mnuStandardReport"
        Me.mnuStandardReport.Size = New System.Drawing.Size(106, 23)
        Me.mnuStandardReport.Text = " گزارش استاندارد"
        '
        'mnusubsyn
        '
        Me.mnusubsyn.Enabled = False
        Me.mnusubsyn.Name = "mnusubsyn"
        Me.mnusubsyn.Size = New System.Drawing.Size(284, 22)
        Me.mnusubsyn.Text = "سینوپ"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubMetar
        '
        Me.mnuSubMetar.Enabled = False
        Me.mnuSubMetar.Name = "mnuSubMetar"
        Me.mnuSubMetar.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubMetar.Text = "متار/متار نیم ساعته/اسپسی"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubClimat
        '
        Me.mnuSubClimat.Enabled = False
        Me.mnuSubClimat.Name = "mnuSubClimat"
        Me.mnuSubClimat.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubClimat.Text = "کلیما"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubBouy
        '
        Me.mnuSubBouy.Enabled = False
        Me.mnuSubBouy.Name = "mnuSubBouy"
        Me.mnuSubBouy.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubBouy.Text = "بویه"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubMaxMin
        '
        Me.mnuSubMaxMin.Enabled = False
        Me.mnuSubMaxMin.Name = "mnuSubMaxMin"
        Me.mnuSubMaxMin.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubMaxMin.Text = "کمینه بیشینه"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubEnterData
        '
        Me.mnuSubEnterData.Enabled = False
        Me.mnuSubEnterData.Name = "mnuSubEnterData"
        Me.mnuSubEnterData.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubEnterData.Text = "ثبت داده دستی"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubEditor
        '
        Me.mnuSubEditor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusubSimpleEditor, Me.mnusubReportViaSimpleEditor})
        Me.mnuSubEditor.Enabled = False
        Me.mnuSubEditor.Name = "mnuSubEditor"
        Me.mnuSubEditor.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubEditor.Text = "ویرایشگرساده"
        '
        'mnusubSimpleEditor
        '
        Me.mnusubSimpleEditor.Name = "mnusubSimpleEditor"
        Me.mnusubSimpleEditor.Size = New System.Drawing.Size(318, 22)
        Me.mnusubSimpleEditor.Text = "ارسال گزارش با فرم ویرایشگر ساده"
        '
        'mnusubReportViaSimpleEditor
        '
        Me.mnusubReportViaSimpleEditor.Name = "mnusubReportViaSimpleEditor"
        Me.mnusubReportViaSimpleEditor.Size = New System.Drawing.Size(318, 22)
        Me.mnusubReportViaSimpleEditor.Text = "گزارش های ارسال شده از طریق ویرایشگر ساده"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubSentSynMet
        '
        Me.mnuSubSentSynMet.Name = "mnuSubSentSynMet"
        Me.mnuSubSentSynMet.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubSentSynMet.Text = "نمایش گزارش های استاندارد ارسال شده"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSubEditSynop
        '
        Me.mnuSubEditSynop.Enabled = False
        Me.mnuSubEditSynop.Name = "mnuSubEditSynop"
        Me.mnuSubEditSynop.Size = New System.Drawing.Size(284, 22)
        Me.mnuSubEditSynop.Text = "ویرایش و افزودن سینوپهای گذشته"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(281, 6)
        '
        'نمایشگزارشهایSCDataBufrLogsToolStripMenuItem
        '
        Me.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem.Name = "نمایشگزارشهایSCDataBufrLogsToolStripMenuItem"
        Me.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem.Text = "نمایش گزارش های SCData,Bufr,Logs"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(281, 6)
        '
        'mnuSunLocalRutine
        '
        Me.mnuSunLocalRutine.Name = "mnuSunLocalRutine"
        Me.mnuSunLocalRutine.Size = New System.Drawing.Size(284, 22)
        Me.mnuSunLocalRutine.Text = "لوکال روتین"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(6, 23)
        '
        'mnuRunWay
        '
        Me.mnuRunWay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunWaySettingsToolStripMenuItem, Me.mnuSubImportantRunWayParameters})
        Me.mnuRunWay.Enabled = False
        Me.mnuRunWay.Name = "mnuRunWay"
        Me.mnuRunWay.Size = New System.Drawing.Size(68, 23)
        Me.mnuRunWay.Text = "Run Way"
        '
        'RunWaySettingsToolStripMenuItem
        '
        Me.RunWaySettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRemoveRunWayToolStripMenuItem, Me.AddRemoveParametersToolStripMenuItem1})
        Me.RunWaySettingsToolStripMenuItem.Name = "RunWaySettingsToolStripMenuItem"
        Me.RunWaySettingsToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RunWaySettingsToolStripMenuItem.Text = "RunWay Settings"
        '
        'AddRemoveRunWayToolStripMenuItem
        '
        Me.AddRemoveRunWayToolStripMenuItem.Name = "AddRemoveRunWayToolStripMenuItem"
        Me.AddRemoveRunWayToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.AddRemoveRunWayToolStripMenuItem.Text = "Add/Remove RunWay"
        '
        'AddRemoveParametersToolStripMenuItem1
        '
        Me.AddRemoveParametersToolStripMenuItem1.Name = "AddRemoveParametersToolStripMenuItem1"
        Me.AddRemoveParametersToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.AddRemoveParametersToolStripMenuItem1.Text = "Add/Remove Parameters"
        '
        'mnuSubImportantRunWayParameters
        '
        Me.mnuSubImportantRunWayParameters.Name = "mnuSubImportantRunWayParameters"
        Me.mnuSubImportantRunWayParameters.Size = New System.Drawing.Size(235, 22)
        Me.mnuSubImportantRunWayParameters.Text = "Important AirPort Parameters"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 23)
        '
        'mnuForcast
        '
        Me.mnuForcast.Enabled = False
        Me.mnuForcast.Name = "mnuForcast"
        Me.mnuForcast.Size = New System.Drawing.Size(69, 23)
        Me.mnuForcast.Text = "پیش بینی"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 23)
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubAboutSystem, Me.بروزرسانیToolStripMenuItem})
        Me.mnuHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(49, 23)
        Me.mnuHelp.Text = "راهنما"
        '
        'mnuSubAboutSystem
        '
        Me.mnuSubAboutSystem.Name = "mnuSubAboutSystem"
        Me.mnuSubAboutSystem.Size = New System.Drawing.Size(146, 22)
        Me.mnuSubAboutSystem.Text = "درباره سیستم"
        '
        'بروزرسانیToolStripMenuItem
        '
        Me.بروزرسانیToolStripMenuItem.Name = "بروزرسانیToolStripMenuItem"
        Me.بروزرسانیToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.بروزرسانیToolStripMenuItem.Text = "بروزرسانی"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLogin, Me.tsLogOut, Me.ToolStripSeparator36, Me.ToolSYearly, Me.ToolStripButton8, Me.tsReports, Me.ToolStripSeparator10, Me.tsSynop, Me.tsMetar, Me.ToolStripSeparator5, Me.tsbtnChart, Me.tsDial, Me.tsbtnCommunication})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 27)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(844, 54)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsLogin
        '
        Me.tsLogin.BackColor = System.Drawing.Color.Transparent
        Me.tsLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsLogin.Image = CType(resources.GetObject("tsLogin.Image"), System.Drawing.Image)
        Me.tsLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsLogin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLogin.Name = "tsLogin"
        Me.tsLogin.Size = New System.Drawing.Size(57, 51)
        Me.tsLogin.Text = "ورود کاربر"
        Me.tsLogin.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsLogOut
        '
        Me.tsLogOut.BackColor = System.Drawing.Color.Transparent
        Me.tsLogOut.Enabled = False
        Me.tsLogOut.Image = CType(resources.GetObject("tsLogOut.Image"), System.Drawing.Image)
        Me.tsLogOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsLogOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLogOut.Name = "tsLogOut"
        Me.tsLogOut.Size = New System.Drawing.Size(62, 51)
        Me.tsLogOut.Text = "خروج کاربر"
        Me.tsLogOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 54)
        '
        'ToolSYearly
        '
        Me.ToolSYearly.Image = CType(resources.GetObject("ToolSYearly.Image"), System.Drawing.Image)
        Me.ToolSYearly.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolSYearly.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSYearly.Name = "ToolSYearly"
        Me.ToolSYearly.Size = New System.Drawing.Size(81, 51)
        Me.ToolSYearly.Text = "گزارش سالانه"
        Me.ToolSYearly.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(80, 51)
        Me.ToolStripButton8.Text = "گزارش ماهانه"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsReports
        '
        Me.tsReports.Image = CType(resources.GetObject("tsReports.Image"), System.Drawing.Image)
        Me.tsReports.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsReports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReports.Name = "tsReports"
        Me.tsReports.Size = New System.Drawing.Size(108, 51)
        Me.tsReports.Text = "گزارش تاریخ ساعت"
        Me.tsReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 54)
        '
        'tsSynop
        '
        Me.tsSynop.Enabled = False
        Me.tsSynop.Image = CType(resources.GetObject("tsSynop.Image"), System.Drawing.Image)
        Me.tsSynop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSynop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSynop.Name = "tsSynop"
        Me.tsSynop.Size = New System.Drawing.Size(46, 51)
        Me.tsSynop.Text = "سینوپ"
        Me.tsSynop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsMetar
        '
        Me.tsMetar.Enabled = False
        Me.tsMetar.Image = CType(resources.GetObject("tsMetar.Image"), System.Drawing.Image)
        Me.tsMetar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsMetar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMetar.Name = "tsMetar"
        Me.tsMetar.Size = New System.Drawing.Size(36, 51)
        Me.tsMetar.Text = "متار"
        Me.tsMetar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 54)
        '
        'tsbtnChart
        '
        Me.tsbtnChart.Image = CType(resources.GetObject("tsbtnChart.Image"), System.Drawing.Image)
        Me.tsbtnChart.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnChart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnChart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnChart.Name = "tsbtnChart"
        Me.tsbtnChart.Size = New System.Drawing.Size(86, 51)
        Me.tsbtnChart.Text = "نمایش نموداری"
        Me.tsbtnChart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnChart.Visible = False
        '
        'tsDial
        '
        Me.tsDial.BackColor = System.Drawing.Color.Transparent
        Me.tsDial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsDial.Enabled = False
        Me.tsDial.Image = CType(resources.GetObject("tsDial.Image"), System.Drawing.Image)
        Me.tsDial.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDial.Name = "tsDial"
        Me.tsDial.Size = New System.Drawing.Size(81, 51)
        Me.tsDial.Text = "تماس با سرور"
        Me.tsDial.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCommunication
        '
        Me.tsbtnCommunication.Image = CType(resources.GetObject("tsbtnCommunication.Image"), System.Drawing.Image)
        Me.tsbtnCommunication.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnCommunication.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCommunication.Name = "tsbtnCommunication"
        Me.tsbtnCommunication.Size = New System.Drawing.Size(74, 51)
        Me.tsbtnCommunication.Text = "بسترارتباطی"
        Me.tsbtnCommunication.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssUsername})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 450)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(844, 22)
        Me.StatusStrip1.TabIndex = 178
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssUsername
        '
        Me.tssUsername.Name = "tssUsername"
        Me.tssUsername.Size = New System.Drawing.Size(16, 17)
        Me.tssUsername.Text = "..."
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 81)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer10)
        Me.SplitContainer3.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer3.Size = New System.Drawing.Size(844, 369)
        Me.SplitContainer3.SplitterDistance = 26
        Me.SplitContainer3.TabIndex = 179
        '
        'SplitContainer10
        '
        Me.SplitContainer10.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.IsSplitterFixed = True
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.lblOpenFormtxt)
        Me.SplitContainer10.Panel1.Controls.Add(Me.lblOpenForm)
        Me.SplitContainer10.Panel1.Controls.Add(Me.pbx4lblRight)
        Me.SplitContainer10.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.lblLastUpdatetxt)
        Me.SplitContainer10.Panel2.Controls.Add(Me.lblLastUpdated)
        Me.SplitContainer10.Panel2.Controls.Add(Me.pbx4lblleft)
        Me.SplitContainer10.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer10.Size = New System.Drawing.Size(844, 26)
        Me.SplitContainer10.SplitterDistance = 397
        Me.SplitContainer10.TabIndex = 2000
        '
        'lblOpenFormtxt
        '
        Me.lblOpenFormtxt.AutoSize = True
        Me.lblOpenFormtxt.BackColor = System.Drawing.Color.Lavender
        Me.lblOpenFormtxt.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblOpenFormtxt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOpenFormtxt.Location = New System.Drawing.Point(252, 5)
        Me.lblOpenFormtxt.Name = "lblOpenFormtxt"
        Me.lblOpenFormtxt.Size = New System.Drawing.Size(123, 16)
        Me.lblOpenFormtxt.TabIndex = 14
        Me.lblOpenFormtxt.Text = "زمان باز شدن برنامه:"
        Me.lblOpenFormtxt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOpenForm
        '
        Me.lblOpenForm.AutoSize = True
        Me.lblOpenForm.BackColor = System.Drawing.Color.Lavender
        Me.lblOpenForm.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblOpenForm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOpenForm.Location = New System.Drawing.Point(89, 5)
        Me.lblOpenForm.Name = "lblOpenForm"
        Me.lblOpenForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpenForm.Size = New System.Drawing.Size(20, 16)
        Me.lblOpenForm.TabIndex = 13
        Me.lblOpenForm.Text = "..."
        '
        'pbx4lblRight
        '
        Me.pbx4lblRight.BackColor = System.Drawing.Color.Lavender
        Me.pbx4lblRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbx4lblRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbx4lblRight.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.pbx4lblRight.Location = New System.Drawing.Point(0, 0)
        Me.pbx4lblRight.Name = "pbx4lblRight"
        Me.pbx4lblRight.Size = New System.Drawing.Size(397, 26)
        Me.pbx4lblRight.TabIndex = 2000
        Me.pbx4lblRight.TabStop = False
        '
        'lblLastUpdatetxt
        '
        Me.lblLastUpdatetxt.AutoSize = True
        Me.lblLastUpdatetxt.BackColor = System.Drawing.Color.Lavender
        Me.lblLastUpdatetxt.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblLastUpdatetxt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastUpdatetxt.Location = New System.Drawing.Point(289, 5)
        Me.lblLastUpdatetxt.Name = "lblLastUpdatetxt"
        Me.lblLastUpdatetxt.Size = New System.Drawing.Size(0, 16)
        Me.lblLastUpdatetxt.TabIndex = 14
        Me.lblLastUpdatetxt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastUpdated
        '
        Me.lblLastUpdated.AutoSize = True
        Me.lblLastUpdated.BackColor = System.Drawing.Color.Lavender
        Me.lblLastUpdated.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblLastUpdated.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastUpdated.Location = New System.Drawing.Point(115, 5)
        Me.lblLastUpdated.Name = "lblLastUpdated"
        Me.lblLastUpdated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastUpdated.Size = New System.Drawing.Size(20, 16)
        Me.lblLastUpdated.TabIndex = 13
        Me.lblLastUpdated.Text = "..."
        Me.lblLastUpdated.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbx4lblleft
        '
        Me.pbx4lblleft.BackColor = System.Drawing.Color.Lavender
        Me.pbx4lblleft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbx4lblleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbx4lblleft.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.pbx4lblleft.Location = New System.Drawing.Point(0, 0)
        Me.pbx4lblleft.Name = "pbx4lblleft"
        Me.pbx4lblleft.Size = New System.Drawing.Size(443, 26)
        Me.pbx4lblleft.TabIndex = 2000
        Me.pbx4lblleft.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.gBoxStationDesc)
        Me.SplitContainer4.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer4.Panel2.Controls.Add(Me.PictureBox5)
        Me.SplitContainer4.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer4.Size = New System.Drawing.Size(844, 339)
        Me.SplitContainer4.SplitterDistance = 465
        Me.SplitContainer4.TabIndex = 3
        '
        'gBoxStationDesc
        '
        Me.gBoxStationDesc.BackColor = System.Drawing.SystemColors.Control
        Me.gBoxStationDesc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.gBoxStationDesc.Controls.Add(Me.SplitContainer1)
        Me.gBoxStationDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gBoxStationDesc.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.gBoxStationDesc.ForeColor = System.Drawing.Color.Navy
        Me.gBoxStationDesc.Location = New System.Drawing.Point(0, 0)
        Me.gBoxStationDesc.Name = "gBoxStationDesc"
        Me.gBoxStationDesc.Size = New System.Drawing.Size(465, 339)
        Me.gBoxStationDesc.TabIndex = 17
        Me.gBoxStationDesc.TabStop = False
        Me.gBoxStationDesc.Text = "مشخصات ایستگاه"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 19)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox2)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblType)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblStation_Long)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblStation_Lat)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblLong)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblIP)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblLatitud)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblPort)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblHeight)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTyoeTxt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblWMO_Code)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblWMCode)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblStation_height)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblIKACode)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblICAO_Code)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(459, 317)
        Me.SplitContainer1.SplitterDistance = 75
        Me.SplitContainer1.TabIndex = 2000
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.IsSplitterFixed = True
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.PictureBox6)
        Me.SplitContainer6.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer6.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer6.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer6.Size = New System.Drawing.Size(459, 75)
        Me.SplitContainer6.SplitterDistance = 135
        Me.SplitContainer6.TabIndex = 177
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.PictureBox6.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(135, 75)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 175
        Me.PictureBox6.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblpic)
        Me.SplitContainer2.Panel1.Controls.Add(Me.picPhnomena)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PictureBox7)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer2.Size = New System.Drawing.Size(320, 75)
        Me.SplitContainer2.SplitterDistance = 200
        Me.SplitContainer2.TabIndex = 0
        '
        'lblpic
        '
        Me.lblpic.BackColor = System.Drawing.Color.Lavender
        Me.lblpic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpic.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblpic.ForeColor = System.Drawing.Color.Navy
        Me.lblpic.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblpic.Location = New System.Drawing.Point(0, 0)
        Me.lblpic.Name = "lblpic"
        Me.lblpic.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblpic.Size = New System.Drawing.Size(200, 75)
        Me.lblpic.TabIndex = 268
        Me.lblpic.Text = "نمایش پدیده هوای حاضر"
        Me.lblpic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpic.Visible = False
        '
        'picPhnomena
        '
        Me.picPhnomena.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPhnomena.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhnomena.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPhnomena.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.picPhnomena.Location = New System.Drawing.Point(0, 0)
        Me.picPhnomena.Margin = New System.Windows.Forms.Padding(50)
        Me.picPhnomena.Name = "picPhnomena"
        Me.picPhnomena.Padding = New System.Windows.Forms.Padding(5)
        Me.picPhnomena.Size = New System.Drawing.Size(200, 75)
        Me.picPhnomena.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPhnomena.TabIndex = 267
        Me.picPhnomena.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox7.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.PictureBox7.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(116, 75)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 266
        Me.PictureBox7.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(459, 75)
        Me.PictureBox2.TabIndex = 176
        Me.PictureBox2.TabStop = False
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.IsSplitterFixed = True
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.lblStationName)
        Me.SplitContainer5.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.UC_Details2)
        Me.SplitContainer5.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer5.Size = New System.Drawing.Size(459, 238)
        Me.SplitContainer5.SplitterDistance = 33
        Me.SplitContainer5.TabIndex = 204
        '
        'lblStationName
        '
        Me.lblStationName.BackColor = System.Drawing.SystemColors.Control
        Me.lblStationName.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStationName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStationName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStationName.Location = New System.Drawing.Point(154, 0)
        Me.lblStationName.Name = "lblStationName"
        Me.lblStationName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblStationName.Size = New System.Drawing.Size(153, 33)
        Me.lblStationName.TabIndex = 191
        Me.lblStationName.Text = "..."
        Me.lblStationName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblType
        '
        Me.lblType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblType.BackColor = System.Drawing.SystemColors.Control
        Me.lblType.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblType.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblType.Location = New System.Drawing.Point(237, 126)
        Me.lblType.Name = "lblType"
        Me.lblType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblType.Size = New System.Drawing.Size(70, 18)
        Me.lblType.TabIndex = 202
        Me.lblType.Text = "..."
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStation_Long
        '
        Me.lblStation_Long.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblStation_Long.AutoSize = True
        Me.lblStation_Long.BackColor = System.Drawing.SystemColors.Control
        Me.lblStation_Long.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblStation_Long.ForeColor = System.Drawing.Color.Navy
        Me.lblStation_Long.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStation_Long.Location = New System.Drawing.Point(83, 49)
        Me.lblStation_Long.Name = "lblStation_Long"
        Me.lblStation_Long.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblStation_Long.Size = New System.Drawing.Size(94, 16)
        Me.lblStation_Long.TabIndex = 195
        Me.lblStation_Long.Text = "طول جغرافیایی:"
        Me.lblStation_Long.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(313, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 191
        Me.Label1.Text = "IP سرور:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStation_Lat
        '
        Me.lblStation_Lat.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblStation_Lat.AutoSize = True
        Me.lblStation_Lat.BackColor = System.Drawing.SystemColors.Control
        Me.lblStation_Lat.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblStation_Lat.ForeColor = System.Drawing.Color.Navy
        Me.lblStation_Lat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStation_Lat.Location = New System.Drawing.Point(83, 88)
        Me.lblStation_Lat.Name = "lblStation_Lat"
        Me.lblStation_Lat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblStation_Lat.Size = New System.Drawing.Size(99, 16)
        Me.lblStation_Lat.TabIndex = 193
        Me.lblStation_Lat.Text = "عرض جغرافیایی:"
        Me.lblStation_Lat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(83, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 193
        Me.Label3.Text = "شماره درگاه:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLong
        '
        Me.lblLong.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblLong.BackColor = System.Drawing.SystemColors.Control
        Me.lblLong.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblLong.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLong.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLong.Location = New System.Drawing.Point(6, 48)
        Me.lblLong.Name = "lblLong"
        Me.lblLong.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLong.Size = New System.Drawing.Size(68, 18)
        Me.lblLong.TabIndex = 197
        Me.lblLong.Text = "..."
        Me.lblLong.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIP
        '
        Me.lblIP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblIP.BackColor = System.Drawing.Color.Transparent
        Me.lblIP.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblIP.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblIP.Location = New System.Drawing.Point(193, 158)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(114, 18)
        Me.lblIP.TabIndex = 192
        Me.lblIP.Text = "..."
        Me.lblIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLatitud
        '
        Me.lblLatitud.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblLatitud.BackColor = System.Drawing.SystemColors.Control
        Me.lblLatitud.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblLatitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLatitud.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLatitud.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLatitud.Location = New System.Drawing.Point(3, 88)
        Me.lblLatitud.Name = "lblLatitud"
        Me.lblLatitud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLatitud.Size = New System.Drawing.Size(71, 17)
        Me.lblLatitud.TabIndex = 198
        Me.lblLatitud.Text = "..."
        Me.lblLatitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPort
        '
        Me.lblPort.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblPort.BackColor = System.Drawing.Color.Transparent
        Me.lblPort.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPort.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPort.Location = New System.Drawing.Point(6, 160)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPort.Size = New System.Drawing.Size(68, 18)
        Me.lblPort.TabIndex = 194
        Me.lblPort.Text = "5000"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHeight
        '
        Me.lblHeight.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblHeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblHeight.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblHeight.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHeight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHeight.Location = New System.Drawing.Point(12, 127)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeight.Size = New System.Drawing.Size(62, 18)
        Me.lblHeight.TabIndex = 196
        Me.lblHeight.Text = "..."
        Me.lblHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTyoeTxt
        '
        Me.lblTyoeTxt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTyoeTxt.AutoSize = True
        Me.lblTyoeTxt.BackColor = System.Drawing.SystemColors.Control
        Me.lblTyoeTxt.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblTyoeTxt.ForeColor = System.Drawing.Color.Navy
        Me.lblTyoeTxt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTyoeTxt.Location = New System.Drawing.Point(313, 124)
        Me.lblTyoeTxt.Name = "lblTyoeTxt"
        Me.lblTyoeTxt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTyoeTxt.Size = New System.Drawing.Size(78, 16)
        Me.lblTyoeTxt.TabIndex = 201
        Me.lblTyoeTxt.Text = "نوع ایستگاه:"
        Me.lblTyoeTxt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWMO_Code
        '
        Me.lblWMO_Code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWMO_Code.AutoSize = True
        Me.lblWMO_Code.BackColor = System.Drawing.SystemColors.Control
        Me.lblWMO_Code.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblWMO_Code.ForeColor = System.Drawing.Color.Navy
        Me.lblWMO_Code.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWMO_Code.Location = New System.Drawing.Point(313, 50)
        Me.lblWMO_Code.Name = "lblWMO_Code"
        Me.lblWMO_Code.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWMO_Code.Size = New System.Drawing.Size(73, 16)
        Me.lblWMO_Code.TabIndex = 199
        Me.lblWMO_Code.Text = "کد ایستگاه:"
        Me.lblWMO_Code.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWMCode
        '
        Me.lblWMCode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWMCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblWMCode.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblWMCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblWMCode.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWMCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWMCode.Location = New System.Drawing.Point(237, 50)
        Me.lblWMCode.Name = "lblWMCode"
        Me.lblWMCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWMCode.Size = New System.Drawing.Size(70, 18)
        Me.lblWMCode.TabIndex = 200
        Me.lblWMCode.Text = "..."
        Me.lblWMCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStation_height
        '
        Me.lblStation_height.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblStation_height.AutoSize = True
        Me.lblStation_height.BackColor = System.Drawing.SystemColors.Control
        Me.lblStation_height.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblStation_height.ForeColor = System.Drawing.Color.Navy
        Me.lblStation_height.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStation_height.Location = New System.Drawing.Point(83, 127)
        Me.lblStation_height.Name = "lblStation_height"
        Me.lblStation_height.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblStation_height.Size = New System.Drawing.Size(114, 16)
        Me.lblStation_height.TabIndex = 194
        Me.lblStation_height.Text = "ارتفاع از سطح دریا:"
        Me.lblStation_height.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIKACode
        '
        Me.lblIKACode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblIKACode.BackColor = System.Drawing.SystemColors.Control
        Me.lblIKACode.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblIKACode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblIKACode.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIKACode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblIKACode.Location = New System.Drawing.Point(240, 86)
        Me.lblIKACode.Name = "lblIKACode"
        Me.lblIKACode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIKACode.Size = New System.Drawing.Size(67, 18)
        Me.lblIKACode.TabIndex = 186
        Me.lblIKACode.Text = "..."
        Me.lblIKACode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblICAO_Code
        '
        Me.lblICAO_Code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblICAO_Code.AutoSize = True
        Me.lblICAO_Code.BackColor = System.Drawing.SystemColors.Control
        Me.lblICAO_Code.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblICAO_Code.ForeColor = System.Drawing.Color.Navy
        Me.lblICAO_Code.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblICAO_Code.Location = New System.Drawing.Point(313, 87)
        Me.lblICAO_Code.Name = "lblICAO_Code"
        Me.lblICAO_Code.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblICAO_Code.Size = New System.Drawing.Size(102, 16)
        Me.lblICAO_Code.TabIndex = 179
        Me.lblICAO_Code.Text = "شناشه ایستگاه:"
        Me.lblICAO_Code.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(375, 339)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 177
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.ImeMode = System.Windows.Forms.ImeMode.HangulFull
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(375, 339)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 176
        Me.PictureBox5.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(737, 455)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Version 93.0912.1"
        '
        'tmrLastReportSent
        '
        Me.tmrLastReportSent.Interval = 50000
        '
        'lbllastreport
        '
        Me.lbllastreport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbllastreport.AutoSize = True
        Me.lbllastreport.ForeColor = System.Drawing.Color.Navy
        Me.lbllastreport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbllastreport.Location = New System.Drawing.Point(485, 455)
        Me.lbllastreport.Name = "lbllastreport"
        Me.lbllastreport.Size = New System.Drawing.Size(19, 13)
        Me.lbllastreport.TabIndex = 181
        Me.lbllastreport.Text = "..."
        '
        'UC_Details2
        '
        Me.UC_Details2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UC_Details2.Gap = 4.0!
        Me.UC_Details2.Location = New System.Drawing.Point(0, 0)
        Me.UC_Details2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UC_Details2.Name = "UC_Details2"
        Me.UC_Details2.RTL = True
        Me.UC_Details2.Size = New System.Drawing.Size(459, 201)
        Me.UC_Details2.TabIndex = 0
        '
        'frmMainSonati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 472)
        Me.Controls.Add(Me.lbllastreport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMainSonati"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نرم افزار جامع ایستگاه های هواشناسی (+SYSAVEL-AWS)"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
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
        Me.gBoxStationDesc.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.picPhnomena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
