Partial Class frmBuoy
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuoy))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.txmnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.comboCOR = New System.Windows.Forms.ComboBox
        Me.chkCOR = New System.Windows.Forms.CheckBox
        Me.txtQAA = New System.Windows.Forms.TextBox
        Me.txtQt = New System.Windows.Forms.TextBox
        Me.txtQll = New System.Windows.Forms.TextBox
        Me.btnQAA = New System.Windows.Forms.Button
        Me.btnQt = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.btnQll = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbUTC = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtPressure3h = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.btnQd_1 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtAirPressChange = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtAirPressChangeChar = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtQx_1 = New System.Windows.Forms.TextBox
        Me.txtQFF = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtQd_1 = New System.Windows.Forms.TextBox
        Me.txtAirPressure = New System.Windows.Forms.TextBox
        Me.txtRH = New System.Windows.Forms.TextBox
        Me.txtDewPoint = New System.Windows.Forms.TextBox
        Me.txtAirTemperature = New System.Windows.Forms.TextBox
        Me.txtWindSpeed = New System.Windows.Forms.TextBox
        Me.txtWindDirection = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnQd_2 = New System.Windows.Forms.Button
        Me.btnQx_2 = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtWaveHeight5 = New System.Windows.Forms.TextBox
        Me.txtWavePeriodSec = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtQd_2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtWaveHeight = New System.Windows.Forms.TextBox
        Me.txtWavePeriod = New System.Windows.Forms.TextBox
        Me.txtQx_2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSeaTemp = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbDepth2 = New System.Windows.Forms.ComboBox
        Me.cmbDepth = New System.Windows.Forms.ComboBox
        Me.btnRemoveCurrent = New System.Windows.Forms.Button
        Me.btnRemoveSalinity = New System.Windows.Forms.Button
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnAddCurrent = New System.Windows.Forms.Button
        Me.btnAddSalinity = New System.Windows.Forms.Button
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtTemp = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSalinity = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtCurrentDirection = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtCurrentVelocity = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.btnQd2 = New System.Windows.Forms.Button
        Me.btnQd1 = New System.Windows.Forms.Button
        Me.txtQd2 = New System.Windows.Forms.TextBox
        Me.txtQd1 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.btnQn = New System.Windows.Forms.Button
        Me.btnQl = New System.Windows.Forms.Button
        Me.btnQz = New System.Windows.Forms.Button
        Me.btnQa = New System.Windows.Forms.Button
        Me.txtQz = New System.Windows.Forms.TextBox
        Me.txtQl = New System.Windows.Forms.TextBox
        Me.txtQn = New System.Windows.Forms.TextBox
        Me.txtQa = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtDirection = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.btnQtw = New System.Windows.Forms.Button
        Me.btnQ2_4 = New System.Windows.Forms.Button
        Me.btnQp = New System.Windows.Forms.Button
        Me.btnQ4 = New System.Windows.Forms.Button
        Me.txtQp = New System.Windows.Forms.TextBox
        Me.txtQ2 = New System.Windows.Forms.TextBox
        Me.txtQtw = New System.Windows.Forms.TextBox
        Me.txtQ4 = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.txtSpeed = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtReport = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.lblupdateDateTime = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.chbxBufr = New System.Windows.Forms.CheckBox
        Me.chbxSending = New System.Windows.Forms.CheckBox
        Me.lblstatus = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txmnuSettings})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1100, 24)
        Me.MenuStrip1.TabIndex = 2000
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'txmnuSettings
        '
        Me.txmnuSettings.Name = "txmnuSettings"
        Me.txmnuSettings.Size = New System.Drawing.Size(55, 20)
        Me.txmnuSettings.Text = "تنظیمات"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.comboCOR)
        Me.GroupBox1.Controls.Add(Me.chkCOR)
        Me.GroupBox1.Controls.Add(Me.txtQAA)
        Me.GroupBox1.Controls.Add(Me.txtQt)
        Me.GroupBox1.Controls.Add(Me.txtQll)
        Me.GroupBox1.Controls.Add(Me.btnQAA)
        Me.GroupBox1.Controls.Add(Me.btnQt)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblTime)
        Me.GroupBox1.Controls.Add(Me.txtNumber)
        Me.GroupBox1.Controls.Add(Me.btnQll)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbUTC)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(322, 195)
        Me.GroupBox1.TabIndex = 2000
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "عمومی"
        '
        'comboCOR
        '
        Me.comboCOR.BackColor = System.Drawing.Color.White
        Me.comboCOR.Enabled = False
        Me.comboCOR.FormattingEnabled = True
        Me.comboCOR.Items.AddRange(New Object() {"-", "بار اول", "بار دوم", "بار سوم"})
        Me.comboCOR.Location = New System.Drawing.Point(21, 24)
        Me.comboCOR.MaxLength = 1
        Me.comboCOR.Name = "comboCOR"
        Me.comboCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.comboCOR.Size = New System.Drawing.Size(68, 21)
        Me.comboCOR.TabIndex = 23
        '
        'chkCOR
        '
        Me.chkCOR.AutoSize = True
        Me.chkCOR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCOR.Location = New System.Drawing.Point(93, 26)
        Me.chkCOR.Name = "chkCOR"
        Me.chkCOR.Size = New System.Drawing.Size(61, 17)
        Me.chkCOR.TabIndex = 20
        Me.chkCOR.Text = "تصحیح:"
        Me.chkCOR.UseVisualStyleBackColor = True
        '
        'txtQAA
        '
        Me.txtQAA.BackColor = System.Drawing.Color.MistyRose
        Me.txtQAA.Location = New System.Drawing.Point(169, 161)
        Me.txtQAA.MaxLength = 0
        Me.txtQAA.Name = "txtQAA"
        Me.txtQAA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQAA.Size = New System.Drawing.Size(68, 21)
        Me.txtQAA.TabIndex = 3
        Me.txtQAA.Text = "3"
        Me.txtQAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQt
        '
        Me.txtQt.BackColor = System.Drawing.Color.MistyRose
        Me.txtQt.Location = New System.Drawing.Point(95, 162)
        Me.txtQt.MaxLength = 0
        Me.txtQt.Name = "txtQt"
        Me.txtQt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQt.Size = New System.Drawing.Size(68, 21)
        Me.txtQt.TabIndex = 4
        Me.txtQt.Text = "1"
        Me.txtQt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQll
        '
        Me.txtQll.BackColor = System.Drawing.Color.MistyRose
        Me.txtQll.Location = New System.Drawing.Point(21, 163)
        Me.txtQll.MaxLength = 0
        Me.txtQll.Name = "txtQll"
        Me.txtQll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQll.Size = New System.Drawing.Size(68, 21)
        Me.txtQll.TabIndex = 5
        Me.txtQll.Text = "1"
        Me.txtQll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnQAA
        '
        Me.btnQAA.Location = New System.Drawing.Point(169, 121)
        Me.btnQAA.Name = "btnQAA"
        Me.btnQAA.Size = New System.Drawing.Size(68, 37)
        Me.btnQAA.TabIndex = 6
        Me.btnQAA.Text = "کیفیت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " مکان(QA)"
        Me.btnQAA.UseVisualStyleBackColor = True
        '
        'btnQt
        '
        Me.btnQt.Location = New System.Drawing.Point(95, 122)
        Me.btnQt.Name = "btnQt"
        Me.btnQt.Size = New System.Drawing.Size(68, 37)
        Me.btnQt.TabIndex = 7
        Me.btnQt.Text = "کیفیت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " زمان(Qt)"
        Me.btnQt.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(241, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "کنترل کیفی:"
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(169, 27)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(68, 13)
        Me.lblTime.TabIndex = 18
        Me.lblTime.Text = "date"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumber
        '
        Me.txtNumber.BackColor = System.Drawing.Color.MistyRose
        Me.txtNumber.Location = New System.Drawing.Point(169, 85)
        Me.txtNumber.MaxLength = 0
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumber.Size = New System.Drawing.Size(70, 21)
        Me.txtNumber.TabIndex = 1
        Me.txtNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnQll
        '
        Me.btnQll.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnQll.Location = New System.Drawing.Point(21, 122)
        Me.btnQll.Name = "btnQll"
        Me.btnQll.Size = New System.Drawing.Size(68, 37)
        Me.btnQll.TabIndex = 8
        Me.btnQll.Text = "کیفیت " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "موقعیت(Ql)"
        Me.btnQll.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(241, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "شماره بویه:"
        '
        'cmbUTC
        '
        Me.cmbUTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUTC.FormattingEnabled = True
        Me.cmbUTC.Items.AddRange(New Object() {"00", "03", "06", "09", "12", "15", "18", "21"})
        Me.cmbUTC.Location = New System.Drawing.Point(21, 53)
        Me.cmbUTC.Name = "cmbUTC"
        Me.cmbUTC.Size = New System.Drawing.Size(68, 21)
        Me.cmbUTC.Sorted = True
        Me.cmbUTC.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(93, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "U.T.C:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(241, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ساعت:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(242, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "تاریخ:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Checked = False
        Me.DateTimePicker2.CustomFormat = "HH:mm"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DateTimePicker2.Location = New System.Drawing.Point(169, 53)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(70, 21)
        Me.DateTimePicker2.TabIndex = 2000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txtPressure3h)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.btnQd_1)
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.txtAirPressChange)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtAirPressChangeChar)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtQx_1)
        Me.GroupBox2.Controls.Add(Me.txtQFF)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtQd_1)
        Me.GroupBox2.Controls.Add(Me.txtAirPressure)
        Me.GroupBox2.Controls.Add(Me.txtRH)
        Me.GroupBox2.Controls.Add(Me.txtDewPoint)
        Me.GroupBox2.Controls.Add(Me.txtAirTemperature)
        Me.GroupBox2.Controls.Add(Me.txtWindSpeed)
        Me.GroupBox2.Controls.Add(Me.txtWindDirection)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(339, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(503, 195)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "بخش 1"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Navy
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(345, 132)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 15)
        Me.Label43.TabIndex = 38
        Me.Label43.Text = "hPa"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPressure3h
        '
        Me.txtPressure3h.BackColor = System.Drawing.Color.LightCyan
        Me.txtPressure3h.Location = New System.Drawing.Point(345, 110)
        Me.txtPressure3h.MaxLength = 0
        Me.txtPressure3h.Name = "txtPressure3h"
        Me.txtPressure3h.Size = New System.Drawing.Size(52, 21)
        Me.txtPressure3h.TabIndex = 36
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(399, 114)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(97, 26)
        Me.Label48.TabIndex = 37
        Me.Label48.Text = "فشار هوا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "سه ساعت گذشته:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnQd_1
        '
        Me.btnQd_1.Location = New System.Drawing.Point(180, 164)
        Me.btnQd_1.Name = "btnQd_1"
        Me.btnQd_1.Size = New System.Drawing.Size(40, 23)
        Me.btnQd_1.TabIndex = 11
        Me.btnQd_1.Text = "..."
        Me.btnQd_1.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Enabled = False
        Me.Button11.Location = New System.Drawing.Point(15, 164)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(40, 23)
        Me.Button11.TabIndex = 12
        Me.Button11.Text = "..."
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Navy
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(180, 132)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 15)
        Me.Label32.TabIndex = 35
        Me.Label32.Text = "hPa"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Navy
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(345, 175)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 15)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "hPa"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Navy
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(15, 88)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 15)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "C"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAirPressChange
        '
        Me.txtAirPressChange.BackColor = System.Drawing.Color.LightCyan
        Me.txtAirPressChange.Location = New System.Drawing.Point(180, 110)
        Me.txtAirPressChange.MaxLength = 0
        Me.txtAirPressChange.Name = "txtAirPressChange"
        Me.txtAirPressChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirPressChange.Size = New System.Drawing.Size(52, 21)
        Me.txtAirPressChange.TabIndex = 7
        Me.txtAirPressChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(235, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "مقدار تغییرات فشار:"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Navy
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(180, 87)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "C"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Navy
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(345, 87)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 15)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "hPa"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Navy
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(16, 43)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 15)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "D"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Navy
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(181, 42)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 15)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "m/s"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Navy
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(345, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 15)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAirPressChangeChar
        '
        Me.txtAirPressChangeChar.BackColor = System.Drawing.Color.LightCyan
        Me.txtAirPressChangeChar.Location = New System.Drawing.Point(15, 116)
        Me.txtAirPressChangeChar.MaxLength = 0
        Me.txtAirPressChangeChar.Name = "txtAirPressChangeChar"
        Me.txtAirPressChangeChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirPressChangeChar.Size = New System.Drawing.Size(52, 21)
        Me.txtAirPressChangeChar.TabIndex = 8
        Me.txtAirPressChangeChar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(250, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "کنترل بخش Qd:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(85, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "کنترل بخش Qx:"
        '
        'txtQx_1
        '
        Me.txtQx_1.BackColor = System.Drawing.Color.LightCyan
        Me.txtQx_1.Location = New System.Drawing.Point(56, 165)
        Me.txtQx_1.MaxLength = 0
        Me.txtQx_1.Name = "txtQx_1"
        Me.txtQx_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQx_1.Size = New System.Drawing.Size(27, 21)
        Me.txtQx_1.TabIndex = 10
        Me.txtQx_1.Text = "9"
        Me.txtQx_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQFF
        '
        Me.txtQFF.BackColor = System.Drawing.Color.LightCyan
        Me.txtQFF.Location = New System.Drawing.Point(345, 153)
        Me.txtQFF.MaxLength = 0
        Me.txtQFF.Name = "txtQFF"
        Me.txtQFF.Size = New System.Drawing.Size(52, 21)
        Me.txtQFF.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(399, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "فشارQFF:"
        '
        'txtQd_1
        '
        Me.txtQd_1.BackColor = System.Drawing.Color.LightCyan
        Me.txtQd_1.Location = New System.Drawing.Point(221, 165)
        Me.txtQd_1.MaxLength = 0
        Me.txtQd_1.Name = "txtQd_1"
        Me.txtQd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQd_1.Size = New System.Drawing.Size(27, 21)
        Me.txtQd_1.TabIndex = 9
        Me.txtQd_1.Text = "1"
        Me.txtQd_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAirPressure
        '
        Me.txtAirPressure.BackColor = System.Drawing.Color.LightCyan
        Me.txtAirPressure.Location = New System.Drawing.Point(345, 65)
        Me.txtAirPressure.MaxLength = 0
        Me.txtAirPressure.Name = "txtAirPressure"
        Me.txtAirPressure.Size = New System.Drawing.Size(52, 21)
        Me.txtAirPressure.TabIndex = 3
        '
        'txtRH
        '
        Me.txtRH.BackColor = System.Drawing.Color.LightCyan
        Me.txtRH.Location = New System.Drawing.Point(345, 21)
        Me.txtRH.MaxLength = 0
        Me.txtRH.Name = "txtRH"
        Me.txtRH.Size = New System.Drawing.Size(52, 21)
        Me.txtRH.TabIndex = 2000
        '
        'txtDewPoint
        '
        Me.txtDewPoint.BackColor = System.Drawing.Color.LightCyan
        Me.txtDewPoint.Location = New System.Drawing.Point(180, 65)
        Me.txtDewPoint.MaxLength = 0
        Me.txtDewPoint.Name = "txtDewPoint"
        Me.txtDewPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDewPoint.Size = New System.Drawing.Size(52, 21)
        Me.txtDewPoint.TabIndex = 4
        Me.txtDewPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAirTemperature
        '
        Me.txtAirTemperature.BackColor = System.Drawing.Color.LightCyan
        Me.txtAirTemperature.Location = New System.Drawing.Point(15, 66)
        Me.txtAirTemperature.MaxLength = 0
        Me.txtAirTemperature.Name = "txtAirTemperature"
        Me.txtAirTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirTemperature.Size = New System.Drawing.Size(52, 21)
        Me.txtAirTemperature.TabIndex = 5
        Me.txtAirTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWindSpeed
        '
        Me.txtWindSpeed.BackColor = System.Drawing.Color.LightCyan
        Me.txtWindSpeed.Location = New System.Drawing.Point(181, 20)
        Me.txtWindSpeed.MaxLength = 0
        Me.txtWindSpeed.Name = "txtWindSpeed"
        Me.txtWindSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindSpeed.Size = New System.Drawing.Size(52, 21)
        Me.txtWindSpeed.TabIndex = 1
        Me.txtWindSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWindDirection
        '
        Me.txtWindDirection.BackColor = System.Drawing.Color.LightCyan
        Me.txtWindDirection.Location = New System.Drawing.Point(16, 21)
        Me.txtWindDirection.MaxLength = 0
        Me.txtWindDirection.Name = "txtWindDirection"
        Me.txtWindDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindDirection.Size = New System.Drawing.Size(52, 21)
        Me.txtWindDirection.TabIndex = 3
        Me.txtWindDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(70, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "نحوه تغییرات فشار:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(399, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "رطوبت نسبی:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(399, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "فشار هوا:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(235, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "دمای شبنم:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "دمای هوا:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "سمت باد:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(235, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "سرعت باد:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnQd_2)
        Me.GroupBox3.Controls.Add(Me.btnQx_2)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.txtWaveHeight5)
        Me.GroupBox3.Controls.Add(Me.txtWavePeriodSec)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txtQd_2)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtWaveHeight)
        Me.GroupBox3.Controls.Add(Me.txtWavePeriod)
        Me.GroupBox3.Controls.Add(Me.txtQx_2)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtSeaTemp)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 222)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(831, 76)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "بخش 2"
        '
        'btnQd_2
        '
        Me.btnQd_2.Location = New System.Drawing.Point(15, 19)
        Me.btnQd_2.Name = "btnQd_2"
        Me.btnQd_2.Size = New System.Drawing.Size(40, 23)
        Me.btnQd_2.TabIndex = 7
        Me.btnQd_2.Text = "..."
        Me.btnQd_2.UseVisualStyleBackColor = True
        '
        'btnQx_2
        '
        Me.btnQx_2.Enabled = False
        Me.btnQx_2.Location = New System.Drawing.Point(15, 45)
        Me.btnQx_2.Name = "btnQx_2"
        Me.btnQx_2.Size = New System.Drawing.Size(40, 23)
        Me.btnQx_2.TabIndex = 8
        Me.btnQx_2.Text = "..."
        Me.btnQx_2.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Teal
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(178, 46)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 14)
        Me.Label36.TabIndex = 35
        Me.Label36.Text = "s"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Teal
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(419, 46)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 14)
        Me.Label35.TabIndex = 34
        Me.Label35.Text = "m"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Teal
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(563, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 14)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "m"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Teal
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(288, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 14)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "s"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Teal
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(708, 46)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 15)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "C"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWaveHeight5
        '
        Me.txtWaveHeight5.BackColor = System.Drawing.Color.Honeydew
        Me.txtWaveHeight5.Location = New System.Drawing.Point(419, 24)
        Me.txtWaveHeight5.MaxLength = 0
        Me.txtWaveHeight5.Name = "txtWaveHeight5"
        Me.txtWaveHeight5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWaveHeight5.Size = New System.Drawing.Size(52, 21)
        Me.txtWaveHeight5.TabIndex = 2
        Me.txtWaveHeight5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWavePeriodSec
        '
        Me.txtWavePeriodSec.BackColor = System.Drawing.Color.Honeydew
        Me.txtWavePeriodSec.Location = New System.Drawing.Point(177, 24)
        Me.txtWavePeriodSec.MaxLength = 0
        Me.txtWavePeriodSec.Name = "txtWavePeriodSec"
        Me.txtWavePeriodSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWavePeriodSec.Size = New System.Drawing.Size(52, 21)
        Me.txtWavePeriodSec.TabIndex = 4
        Me.txtWavePeriodSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(469, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 26)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "ارتفاع موج" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(به واحد 0.5 متر):"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(229, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "پریود موج:"
        '
        'txtQd_2
        '
        Me.txtQd_2.BackColor = System.Drawing.Color.Honeydew
        Me.txtQd_2.Location = New System.Drawing.Point(56, 19)
        Me.txtQd_2.MaxLength = 0
        Me.txtQd_2.Name = "txtQd_2"
        Me.txtQd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQd_2.Size = New System.Drawing.Size(27, 21)
        Me.txtQd_2.TabIndex = 5
        Me.txtQd_2.Text = "1"
        Me.txtQd_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(85, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "کنترل بخش Qd:"
        '
        'txtWaveHeight
        '
        Me.txtWaveHeight.BackColor = System.Drawing.Color.Honeydew
        Me.txtWaveHeight.Location = New System.Drawing.Point(563, 25)
        Me.txtWaveHeight.MaxLength = 0
        Me.txtWaveHeight.Name = "txtWaveHeight"
        Me.txtWaveHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWaveHeight.Size = New System.Drawing.Size(52, 21)
        Me.txtWaveHeight.TabIndex = 1
        Me.txtWaveHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWavePeriod
        '
        Me.txtWavePeriod.BackColor = System.Drawing.Color.Honeydew
        Me.txtWavePeriod.Location = New System.Drawing.Point(287, 24)
        Me.txtWavePeriod.MaxLength = 0
        Me.txtWavePeriod.Name = "txtWavePeriod"
        Me.txtWavePeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWavePeriod.Size = New System.Drawing.Size(52, 21)
        Me.txtWavePeriod.TabIndex = 3
        Me.txtWavePeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQx_2
        '
        Me.txtQx_2.BackColor = System.Drawing.Color.Honeydew
        Me.txtQx_2.Location = New System.Drawing.Point(56, 46)
        Me.txtQx_2.MaxLength = 0
        Me.txtQx_2.Name = "txtQx_2"
        Me.txtQx_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQx_2.Size = New System.Drawing.Size(27, 21)
        Me.txtQx_2.TabIndex = 6
        Me.txtQx_2.Text = "9"
        Me.txtQx_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(85, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "کنترل بخش Qx:"
        '
        'txtSeaTemp
        '
        Me.txtSeaTemp.BackColor = System.Drawing.Color.Honeydew
        Me.txtSeaTemp.Location = New System.Drawing.Point(708, 24)
        Me.txtSeaTemp.MaxLength = 0
        Me.txtSeaTemp.Name = "txtSeaTemp"
        Me.txtSeaTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeaTemp.Size = New System.Drawing.Size(52, 21)
        Me.txtSeaTemp.TabIndex = 2000
        Me.txtSeaTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(613, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 26)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "ارتفاع موج" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(به واحد 0.1 متر):"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(762, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 26)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "دمای" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "سطح دریا:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(339, 27)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 26)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "پریود موج" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(به دهم ثانیه):"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbDepth2)
        Me.GroupBox4.Controls.Add(Me.cmbDepth)
        Me.GroupBox4.Controls.Add(Me.btnRemoveCurrent)
        Me.GroupBox4.Controls.Add(Me.btnRemoveSalinity)
        Me.GroupBox4.Controls.Add(Me.ListView2)
        Me.GroupBox4.Controls.Add(Me.ListView1)
        Me.GroupBox4.Controls.Add(Me.btnAddCurrent)
        Me.GroupBox4.Controls.Add(Me.btnAddSalinity)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.txtTemp)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.txtSalinity)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.txtCurrentDirection)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.txtCurrentVelocity)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.btnQd2)
        Me.GroupBox4.Controls.Add(Me.btnQd1)
        Me.GroupBox4.Controls.Add(Me.txtQd2)
        Me.GroupBox4.Controls.Add(Me.txtQd1)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 298)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(831, 127)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "بخش 3"
        '
        'cmbDepth2
        '
        Me.cmbDepth2.FormattingEnabled = True
        Me.cmbDepth2.Location = New System.Drawing.Point(172, 20)
        Me.cmbDepth2.Name = "cmbDepth2"
        Me.cmbDepth2.Size = New System.Drawing.Size(52, 21)
        Me.cmbDepth2.TabIndex = 2002
        '
        'cmbDepth
        '
        Me.cmbDepth.FormattingEnabled = True
        Me.cmbDepth.Location = New System.Drawing.Point(505, 19)
        Me.cmbDepth.Name = "cmbDepth"
        Me.cmbDepth.Size = New System.Drawing.Size(52, 21)
        Me.cmbDepth.TabIndex = 2001
        '
        'btnRemoveCurrent
        '
        Me.btnRemoveCurrent.Enabled = False
        Me.btnRemoveCurrent.Location = New System.Drawing.Point(230, 98)
        Me.btnRemoveCurrent.Name = "btnRemoveCurrent"
        Me.btnRemoveCurrent.Size = New System.Drawing.Size(52, 23)
        Me.btnRemoveCurrent.TabIndex = 15
        Me.btnRemoveCurrent.Text = "-"
        Me.btnRemoveCurrent.UseVisualStyleBackColor = True
        '
        'btnRemoveSalinity
        '
        Me.btnRemoveSalinity.Enabled = False
        Me.btnRemoveSalinity.Location = New System.Drawing.Point(563, 98)
        Me.btnRemoveSalinity.Name = "btnRemoveSalinity"
        Me.btnRemoveSalinity.Size = New System.Drawing.Size(52, 23)
        Me.btnRemoveSalinity.TabIndex = 13
        Me.btnRemoveSalinity.Text = "-"
        Me.btnRemoveSalinity.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.Location = New System.Drawing.Point(15, 19)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.RightToLeftLayout = True
        Me.ListView2.Size = New System.Drawing.Size(154, 102)
        Me.ListView2.TabIndex = 14
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "عمق"
        Me.ColumnHeader4.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "جهت"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 50
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "سرعت"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 50
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(347, 19)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.RightToLeftLayout = True
        Me.ListView1.Size = New System.Drawing.Size(154, 102)
        Me.ListView1.TabIndex = 12
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "عمق"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "دما"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "شوری"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 50
        '
        'btnAddCurrent
        '
        Me.btnAddCurrent.Enabled = False
        Me.btnAddCurrent.Location = New System.Drawing.Point(172, 98)
        Me.btnAddCurrent.Name = "btnAddCurrent"
        Me.btnAddCurrent.Size = New System.Drawing.Size(52, 23)
        Me.btnAddCurrent.TabIndex = 9
        Me.btnAddCurrent.Text = "+"
        Me.btnAddCurrent.UseVisualStyleBackColor = True
        '
        'btnAddSalinity
        '
        Me.btnAddSalinity.Enabled = False
        Me.btnAddSalinity.Location = New System.Drawing.Point(505, 98)
        Me.btnAddSalinity.Name = "btnAddSalinity"
        Me.btnAddSalinity.Size = New System.Drawing.Size(52, 23)
        Me.btnAddSalinity.TabIndex = 5
        Me.btnAddSalinity.Text = "+"
        Me.btnAddSalinity.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(224, 23)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(98, 13)
        Me.Label65.TabIndex = 48
        Me.Label65.Text = "عمق انتخابی (متر):"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(557, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 13)
        Me.Label41.TabIndex = 46
        Me.Label41.Text = "عمق انتخابی (متر):"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTemp
        '
        Me.txtTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTemp.Location = New System.Drawing.Point(505, 46)
        Me.txtTemp.MaxLength = 0
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemp.Size = New System.Drawing.Size(52, 21)
        Me.txtTemp.TabIndex = 3
        Me.txtTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(557, 50)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(85, 13)
        Me.Label39.TabIndex = 44
        Me.Label39.Text = "دما (سلسیوس):"
        '
        'txtSalinity
        '
        Me.txtSalinity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSalinity.Location = New System.Drawing.Point(505, 73)
        Me.txtSalinity.MaxLength = 0
        Me.txtSalinity.Name = "txtSalinity"
        Me.txtSalinity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSalinity.Size = New System.Drawing.Size(52, 21)
        Me.txtSalinity.TabIndex = 4
        Me.txtSalinity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(557, 77)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 13)
        Me.Label40.TabIndex = 42
        Me.Label40.Text = "شوری (PSU):"
        '
        'txtCurrentDirection
        '
        Me.txtCurrentDirection.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCurrentDirection.Location = New System.Drawing.Point(172, 46)
        Me.txtCurrentDirection.MaxLength = 0
        Me.txtCurrentDirection.Name = "txtCurrentDirection"
        Me.txtCurrentDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrentDirection.Size = New System.Drawing.Size(52, 21)
        Me.txtCurrentDirection.TabIndex = 7
        Me.txtCurrentDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(224, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 13)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "جهت جریان آب:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurrentVelocity
        '
        Me.txtCurrentVelocity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCurrentVelocity.Location = New System.Drawing.Point(172, 73)
        Me.txtCurrentVelocity.MaxLength = 0
        Me.txtCurrentVelocity.Name = "txtCurrentVelocity"
        Me.txtCurrentVelocity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrentVelocity.Size = New System.Drawing.Size(52, 21)
        Me.txtCurrentVelocity.TabIndex = 8
        Me.txtCurrentVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(224, 76)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120, 13)
        Me.Label38.TabIndex = 38
        Me.Label38.Text = "سرعت جریان آب (cm/s):"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnQd2
        '
        Me.btnQd2.Location = New System.Drawing.Point(663, 82)
        Me.btnQd2.Name = "btnQd2"
        Me.btnQd2.Size = New System.Drawing.Size(40, 23)
        Me.btnQd2.TabIndex = 11
        Me.btnQd2.Text = "..."
        Me.btnQd2.UseVisualStyleBackColor = True
        '
        'btnQd1
        '
        Me.btnQd1.Location = New System.Drawing.Point(663, 36)
        Me.btnQd1.Name = "btnQd1"
        Me.btnQd1.Size = New System.Drawing.Size(40, 23)
        Me.btnQd1.TabIndex = 10
        Me.btnQd1.Text = "..."
        Me.btnQd1.UseVisualStyleBackColor = True
        '
        'txtQd2
        '
        Me.txtQd2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQd2.Location = New System.Drawing.Point(705, 83)
        Me.txtQd2.MaxLength = 0
        Me.txtQd2.Name = "txtQd2"
        Me.txtQd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQd2.Size = New System.Drawing.Size(27, 21)
        Me.txtQd2.TabIndex = 1
        Me.txtQd2.Text = "1"
        Me.txtQd2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQd1
        '
        Me.txtQd1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQd1.Location = New System.Drawing.Point(705, 36)
        Me.txtQd1.MaxLength = 0
        Me.txtQd1.Name = "txtQd1"
        Me.txtQd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQd1.Size = New System.Drawing.Size(27, 21)
        Me.txtQd1.TabIndex = 2000
        Me.txtQd1.Text = "1"
        Me.txtQd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(735, 31)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(87, 26)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "کنترل کیفی دما و" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "شوری آب (Qd1):"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(735, 77)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(82, 26)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "کنترل کیفی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "جریان آب (Qd2):"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.txtDirection)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.txtSpeed)
        Me.GroupBox5.Controls.Add(Me.Label53)
        Me.GroupBox5.Location = New System.Drawing.Point(849, 27)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(242, 398)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "بخش 4"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Purple
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(10, 365)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(52, 14)
        Me.Label47.TabIndex = 69
        Me.Label47.Text = "cm/s"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(64, 341)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(40, 26)
        Me.Label49.TabIndex = 66
        Me.Label49.Text = "سرعت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "شناور:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.btnQn)
        Me.GroupBox6.Controls.Add(Me.btnQl)
        Me.GroupBox6.Controls.Add(Me.btnQz)
        Me.GroupBox6.Controls.Add(Me.btnQa)
        Me.GroupBox6.Controls.Add(Me.txtQz)
        Me.GroupBox6.Controls.Add(Me.txtQl)
        Me.GroupBox6.Controls.Add(Me.txtQn)
        Me.GroupBox6.Controls.Add(Me.txtQa)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 174)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(230, 150)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "QN QL QA Qz"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(82, 55)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(132, 13)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "کیفیت موقعیت مکانی(QL):"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(82, 79)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(102, 26)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "کلاس کیفیت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "موقعیت مکانی(QA):"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnQn
        '
        Me.btnQn.Location = New System.Drawing.Point(10, 17)
        Me.btnQn.Name = "btnQn"
        Me.btnQn.Size = New System.Drawing.Size(40, 23)
        Me.btnQn.TabIndex = 1
        Me.btnQn.Text = "..."
        Me.btnQn.UseVisualStyleBackColor = True
        '
        'btnQl
        '
        Me.btnQl.Location = New System.Drawing.Point(10, 50)
        Me.btnQl.Name = "btnQl"
        Me.btnQl.Size = New System.Drawing.Size(40, 23)
        Me.btnQl.TabIndex = 3
        Me.btnQl.Text = "..."
        Me.btnQl.UseVisualStyleBackColor = True
        '
        'btnQz
        '
        Me.btnQz.Location = New System.Drawing.Point(10, 115)
        Me.btnQz.Name = "btnQz"
        Me.btnQz.Size = New System.Drawing.Size(40, 23)
        Me.btnQz.TabIndex = 7
        Me.btnQz.Text = "..."
        Me.btnQz.UseVisualStyleBackColor = True
        '
        'btnQa
        '
        Me.btnQa.Location = New System.Drawing.Point(10, 83)
        Me.btnQa.Name = "btnQa"
        Me.btnQa.Size = New System.Drawing.Size(40, 23)
        Me.btnQa.TabIndex = 5
        Me.btnQa.Text = "..."
        Me.btnQa.UseVisualStyleBackColor = True
        '
        'txtQz
        '
        Me.txtQz.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQz.Location = New System.Drawing.Point(53, 116)
        Me.txtQz.MaxLength = 0
        Me.txtQz.Name = "txtQz"
        Me.txtQz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQz.Size = New System.Drawing.Size(27, 21)
        Me.txtQz.TabIndex = 6
        Me.txtQz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQl
        '
        Me.txtQl.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQl.Location = New System.Drawing.Point(53, 51)
        Me.txtQl.MaxLength = 0
        Me.txtQl.Name = "txtQl"
        Me.txtQl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQl.Size = New System.Drawing.Size(27, 21)
        Me.txtQl.TabIndex = 2
        Me.txtQl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQn
        '
        Me.txtQn.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQn.Location = New System.Drawing.Point(53, 19)
        Me.txtQn.MaxLength = 0
        Me.txtQn.Name = "txtQn"
        Me.txtQn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQn.Size = New System.Drawing.Size(27, 21)
        Me.txtQn.TabIndex = 2000
        Me.txtQn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQa
        '
        Me.txtQa.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQa.Location = New System.Drawing.Point(53, 84)
        Me.txtQa.MaxLength = 0
        Me.txtQa.Name = "txtQa"
        Me.txtQa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQa.Size = New System.Drawing.Size(27, 21)
        Me.txtQa.TabIndex = 4
        Me.txtQa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(82, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(129, 13)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "کیفیت انتقال ماهواره(QN):"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(82, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(122, 13)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "کیفیت تصحیح عمق(Qz):"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(195, 341)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(38, 26)
        Me.Label58.TabIndex = 70
        Me.Label58.Text = "جهت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "شناور:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDirection
        '
        Me.txtDirection.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtDirection.Location = New System.Drawing.Point(142, 342)
        Me.txtDirection.MaxLength = 0
        Me.txtDirection.Name = "txtDirection"
        Me.txtDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDirection.Size = New System.Drawing.Size(52, 21)
        Me.txtDirection.TabIndex = 2
        Me.txtDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label57)
        Me.GroupBox7.Controls.Add(Me.Label60)
        Me.GroupBox7.Controls.Add(Me.btnQtw)
        Me.GroupBox7.Controls.Add(Me.btnQ2_4)
        Me.GroupBox7.Controls.Add(Me.btnQp)
        Me.GroupBox7.Controls.Add(Me.btnQ4)
        Me.GroupBox7.Controls.Add(Me.txtQp)
        Me.GroupBox7.Controls.Add(Me.txtQ2)
        Me.GroupBox7.Controls.Add(Me.txtQtw)
        Me.GroupBox7.Controls.Add(Me.txtQ4)
        Me.GroupBox7.Controls.Add(Me.Label61)
        Me.GroupBox7.Controls.Add(Me.Label62)
        Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(230, 148)
        Me.GroupBox7.TabIndex = 2000
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " Qp Q2 Qtw Q4"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(82, 49)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(96, 26)
        Me.Label57.TabIndex = 21
        Me.Label57.Text = "کیفیت ذخیره سازی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "پارامترها(Q2):"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(82, 119)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(133, 13)
        Me.Label60.TabIndex = 20
        Me.Label60.Text = "کیفیت اندازه گیری دما(Q4):"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnQtw
        '
        Me.btnQtw.Location = New System.Drawing.Point(10, 84)
        Me.btnQtw.Name = "btnQtw"
        Me.btnQtw.Size = New System.Drawing.Size(40, 23)
        Me.btnQtw.TabIndex = 5
        Me.btnQtw.Text = "..."
        Me.btnQtw.UseVisualStyleBackColor = True
        '
        'btnQ2_4
        '
        Me.btnQ2_4.Location = New System.Drawing.Point(10, 53)
        Me.btnQ2_4.Name = "btnQ2_4"
        Me.btnQ2_4.Size = New System.Drawing.Size(40, 23)
        Me.btnQ2_4.TabIndex = 3
        Me.btnQ2_4.Text = "..."
        Me.btnQ2_4.UseVisualStyleBackColor = True
        '
        'btnQp
        '
        Me.btnQp.Location = New System.Drawing.Point(10, 23)
        Me.btnQp.Name = "btnQp"
        Me.btnQp.Size = New System.Drawing.Size(40, 23)
        Me.btnQp.TabIndex = 1
        Me.btnQp.Text = "..."
        Me.btnQp.UseVisualStyleBackColor = True
        '
        'btnQ4
        '
        Me.btnQ4.Location = New System.Drawing.Point(10, 114)
        Me.btnQ4.Name = "btnQ4"
        Me.btnQ4.Size = New System.Drawing.Size(40, 23)
        Me.btnQ4.TabIndex = 7
        Me.btnQ4.Text = "..."
        Me.btnQ4.UseVisualStyleBackColor = True
        '
        'txtQp
        '
        Me.txtQp.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQp.Location = New System.Drawing.Point(53, 24)
        Me.txtQp.MaxLength = 0
        Me.txtQp.Name = "txtQp"
        Me.txtQp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQp.Size = New System.Drawing.Size(27, 21)
        Me.txtQp.TabIndex = 2000
        Me.txtQp.Text = "0"
        Me.txtQp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQ2
        '
        Me.txtQ2.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQ2.Location = New System.Drawing.Point(53, 54)
        Me.txtQ2.MaxLength = 0
        Me.txtQ2.Name = "txtQ2"
        Me.txtQ2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQ2.Size = New System.Drawing.Size(27, 21)
        Me.txtQ2.TabIndex = 2
        Me.txtQ2.Text = "0"
        Me.txtQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtw
        '
        Me.txtQtw.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQtw.Location = New System.Drawing.Point(53, 84)
        Me.txtQtw.MaxLength = 0
        Me.txtQtw.Name = "txtQtw"
        Me.txtQtw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQtw.Size = New System.Drawing.Size(27, 21)
        Me.txtQtw.TabIndex = 4
        Me.txtQtw.Text = "0"
        Me.txtQtw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQ4
        '
        Me.txtQ4.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtQ4.Location = New System.Drawing.Point(54, 116)
        Me.txtQ4.MaxLength = 0
        Me.txtQ4.Name = "txtQ4"
        Me.txtQ4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQ4.Size = New System.Drawing.Size(27, 21)
        Me.txtQ4.TabIndex = 6
        Me.txtQ4.Text = "0"
        Me.txtQ4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(83, 80)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(108, 26)
        Me.Label61.TabIndex = 9
        Me.Label61.Text = "کیفیت اندازه گیری" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "دمای سطح آب(Qtw):"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(82, 28)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(143, 13)
        Me.Label62.TabIndex = 6
        Me.Label62.Text = "کیفیت اندازه گیری فشار(Qp):"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSpeed
        '
        Me.txtSpeed.BackColor = System.Drawing.Color.LavenderBlush
        Me.txtSpeed.Location = New System.Drawing.Point(11, 342)
        Me.txtSpeed.MaxLength = 0
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpeed.Size = New System.Drawing.Size(52, 21)
        Me.txtSpeed.TabIndex = 3
        Me.txtSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Purple
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(142, 364)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(52, 14)
        Me.Label53.TabIndex = 74
        Me.Label53.Text = "0.1 Degree"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtReport
        '
        Me.txtReport.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReport.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtReport.Location = New System.Drawing.Point(119, 431)
        Me.txtReport.Multiline = True
        Me.txtReport.Name = "txtReport"
        Me.txtReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReport.Size = New System.Drawing.Size(972, 77)
        Me.txtReport.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(12, 469)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "تولید بویه "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(12, 497)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "ذخیره و ارسال بویه"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(968, 2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(123, 21)
        Me.btnRefresh.TabIndex = 160
        Me.btnRefresh.Text = "بروز رسانی سنسورها"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lblupdateDateTime
        '
        Me.lblupdateDateTime.AutoSize = True
        Me.lblupdateDateTime.BackColor = System.Drawing.Color.Transparent
        Me.lblupdateDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblupdateDateTime.Location = New System.Drawing.Point(633, 5)
        Me.lblupdateDateTime.Name = "lblupdateDateTime"
        Me.lblupdateDateTime.Size = New System.Drawing.Size(19, 13)
        Me.lblupdateDateTime.TabIndex = 159
        Me.lblupdateDateTime.Text = "..."
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(774, 5)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label133.Size = New System.Drawing.Size(0, 13)
        Me.Label133.TabIndex = 158
        '
        'chbxBufr
        '
        Me.chbxBufr.AutoSize = True
        Me.chbxBufr.Location = New System.Drawing.Point(12, 431)
        Me.chbxBufr.Name = "chbxBufr"
        Me.chbxBufr.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxBufr.Size = New System.Drawing.Size(71, 17)
        Me.chbxBufr.TabIndex = 161
        Me.chbxBufr.Text = "ذخیره بافر"
        Me.chbxBufr.UseVisualStyleBackColor = True
        '
        'chbxSending
        '
        Me.chbxSending.AutoSize = True
        Me.chbxSending.Checked = True
        Me.chbxSending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSending.Location = New System.Drawing.Point(12, 449)
        Me.chbxSending.Name = "chbxSending"
        Me.chbxSending.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxSending.Size = New System.Drawing.Size(78, 17)
        Me.chbxSending.TabIndex = 162
        Me.chbxSending.Text = "ارسال شود"
        Me.chbxSending.UseVisualStyleBackColor = True
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(633, 510)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(23, 18)
        Me.lblstatus.TabIndex = 163
        Me.lblstatus.Text = "..."
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(172, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(52, 21)
        Me.ComboBox1.TabIndex = 2004
        '
        'frmBuoy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(1100, 531)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.chbxSending)
        Me.Controls.Add(Me.chbxBufr)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.lblupdateDateTime)
        Me.Controls.Add(Me.Label133)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtReport)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmBuoy"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "بویه"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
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
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
