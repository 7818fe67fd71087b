Partial Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtChanelName = New System.Windows.Forms.TextBox()
        Me.btnRange = New System.Windows.Forms.Button()
        Me.cmbunit = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbaliasname = New System.Windows.Forms.ComboBox()
        Me.cmbSentype = New System.Windows.Forms.ComboBox()
        Me.cmbModule = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtFinalFormoola = New System.Windows.Forms.TextBox()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.btnIitielize = New System.Windows.Forms.Button()
        Me.btnAddformula = New System.Windows.Forms.Button()
        Me.btnAddVirtual = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFormula = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnSensorUpdate = New System.Windows.Forms.Button()
        Me.btnSensorDel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DGRD = New System.Windows.Forms.DataGridView()
        Me.SSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SenID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenOwner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.AliasName = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SenValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSelectall = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DGRDModules = New System.Windows.Forms.DataGridView()
        Me.LoggerModuleName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoggerModuleModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VendorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HardwareVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoftwareVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChannelNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnScan = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGRDModules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtChanelName
        '
        Me.txtChanelName.Location = New System.Drawing.Point(197, 426)
        Me.txtChanelName.Name = "txtChanelName"
        Me.txtChanelName.Size = New System.Drawing.Size(114, 21)
        Me.txtChanelName.TabIndex = 122
        '
        'btnRange
        '
        Me.btnRange.BackColor = System.Drawing.SystemColors.Control
        Me.btnRange.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRange.Location = New System.Drawing.Point(6, 611)
        Me.btnRange.Name = "btnRange"
        Me.btnRange.Size = New System.Drawing.Size(146, 23)
        Me.btnRange.TabIndex = 121
        Me.btnRange.Text = "5-محدوده مقادیر سنسورها"
        Me.btnRange.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRange.UseVisualStyleBackColor = False
        '
        'cmbunit
        '
        Me.cmbunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbunit.FormattingEnabled = True
        Me.cmbunit.Location = New System.Drawing.Point(908, 426)
        Me.cmbunit.Name = "cmbunit"
        Me.cmbunit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbunit.Size = New System.Drawing.Size(50, 21)
        Me.cmbunit.TabIndex = 120
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(875, 431)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(32, 13)
        Me.Label11.TabIndex = 119
        Me.Label11.Text = "واحد:"
        '
        'cmbaliasname
        '
        Me.cmbaliasname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaliasname.FormattingEnabled = True
        Me.cmbaliasname.Location = New System.Drawing.Point(708, 425)
        Me.cmbaliasname.Name = "cmbaliasname"
        Me.cmbaliasname.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbaliasname.Size = New System.Drawing.Size(139, 21)
        Me.cmbaliasname.TabIndex = 118
        '
        '
        '
        'cmbSentype
        '
        Me.cmbSentype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSentype.FormattingEnabled = True
        Me.cmbSentype.Location = New System.Drawing.Point(439, 425)
        Me.cmbSentype.Name = "cmbSentype"
        Me.cmbSentype.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbSentype.Size = New System.Drawing.Size(136, 21)
        Me.cmbSentype.TabIndex = 116
        '
        'cmbModule
        '
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.FormattingEnabled = True
        Me.cmbModule.Location = New System.Drawing.Point(56, 424)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbModule.Size = New System.Drawing.Size(70, 21)
        Me.cmbModule.TabIndex = 115
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(897, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "فرمول نهایی:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(373, 429)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "نوع سنسور:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(604, 429)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "نام مستعار سنسور:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(147, 429)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 112
        Me.Label2.Text = "نام کانال:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 427)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "نام ماژول:"
        '
        '
        '
        '
        '
        '
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtFinalFormoola)
        Me.GroupBox3.Controls.Add(Me.btnEvaluate)
        Me.GroupBox3.Controls.Add(Me.btnIitielize)
        Me.GroupBox3.Controls.Add(Me.btnAddformula)
        Me.GroupBox3.Controls.Add(Me.btnAddVirtual)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtFormula)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(3, 452)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(965, 156)
        Me.GroupBox3.TabIndex = 105
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " سنسورهای محاسباتی و مجازی"
        '
        'txtFinalFormoola
        '
        Me.txtFinalFormoola.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFinalFormoola.Location = New System.Drawing.Point(137, 116)
        Me.txtFinalFormoola.Multiline = True
        Me.txtFinalFormoola.Name = "txtFinalFormoola"
        Me.txtFinalFormoola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFinalFormoola.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFinalFormoola.Size = New System.Drawing.Size(761, 37)
        Me.txtFinalFormoola.TabIndex = 79
        '
        'btnEvaluate
        '
        Me.btnEvaluate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnEvaluate.Location = New System.Drawing.Point(3, 74)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(116, 27)
        Me.btnEvaluate.TabIndex = 78
        Me.btnEvaluate.Text = " محاسبه"
        Me.btnEvaluate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'btnIitielize
        '
        Me.btnIitielize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnIitielize.Location = New System.Drawing.Point(3, 45)
        Me.btnIitielize.Name = "btnIitielize"
        Me.btnIitielize.Size = New System.Drawing.Size(116, 27)
        Me.btnIitielize.TabIndex = 76
        Me.btnIitielize.Text = " جاگذاری فرمول"
        Me.btnIitielize.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIitielize.UseVisualStyleBackColor = True
        '
        'btnAddformula
        '
        Me.btnAddformula.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAddformula.Location = New System.Drawing.Point(3, 16)
        Me.btnAddformula.Name = "btnAddformula"
        Me.btnAddformula.Size = New System.Drawing.Size(116, 27)
        Me.btnAddformula.TabIndex = 36
        Me.btnAddformula.Text = "درج فرمول"
        Me.btnAddformula.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddformula.UseVisualStyleBackColor = True
        '
        'btnAddVirtual
        '
        Me.btnAddVirtual.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAddVirtual.Location = New System.Drawing.Point(5, 127)
        Me.btnAddVirtual.Name = "btnAddVirtual"
        Me.btnAddVirtual.Size = New System.Drawing.Size(115, 27)
        Me.btnAddVirtual.TabIndex = 34
        Me.btnAddVirtual.Text = "افزودن سنسور مجازی"
        Me.btnAddVirtual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddVirtual.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(906, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "فرمول:"
        '
        'txtFormula
        '
        Me.txtFormula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFormula.Location = New System.Drawing.Point(137, 15)
        Me.txtFormula.Multiline = True
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormula.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFormula.Size = New System.Drawing.Size(761, 95)
        Me.txtFormula.TabIndex = 32
        '
        'Button1
        '
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(809, 611)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 106
        Me.Button1.Text = "تایید"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAdd.Location = New System.Drawing.Point(346, 389)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(169, 27)
        Me.btnAdd.TabIndex = 104
        Me.btnAdd.Text = "افزودن"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnSensorUpdate
        '
        Me.btnSensorUpdate.Location = New System.Drawing.Point(6, 388)
        Me.btnSensorUpdate.Name = "btnSensorUpdate"
        Me.btnSensorUpdate.Size = New System.Drawing.Size(58, 27)
        Me.btnSensorUpdate.TabIndex = 108
        Me.btnSensorUpdate.Text = "ویرایش"
        Me.btnSensorUpdate.UseVisualStyleBackColor = True
        '
        'btnSensorDel
        '
        Me.btnSensorDel.BackColor = System.Drawing.Color.Red
        Me.btnSensorDel.ForeColor = System.Drawing.Color.White
        Me.btnSensorDel.Location = New System.Drawing.Point(70, 388)
        Me.btnSensorDel.Name = "btnSensorDel"
        Me.btnSensorDel.Size = New System.Drawing.Size(56, 27)
        Me.btnSensorDel.TabIndex = 107
        Me.btnSensorDel.Text = "حذف"
        Me.btnSensorDel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DGRD)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(965, 232)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "لیست کانال های دیتالاگر"
        '
        'DGRD
        '
        Me.DGRD.AllowUserToAddRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGRD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGRD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SSelect, Me.SenID, Me.SenOwner, Me.SenName, Me.SenType, Me.AliasName, Me.SenValue, Me.SenUnit, Me.formula})
        Me.DGRD.Location = New System.Drawing.Point(5, 19)
        Me.DGRD.Name = "DGRD"
        Me.DGRD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DGRD.ShowCellErrors = False
        Me.DGRD.ShowCellToolTips = False
        Me.DGRD.ShowRowErrors = False
        Me.DGRD.Size = New System.Drawing.Size(953, 205)
        Me.DGRD.TabIndex = 19
        '
        'SSelect
        '
        Me.SSelect.HeaderText = My.Resources.RsrcfrmMainEng.tabGauge
        Me.SSelect.Name = "SSelect"
        Me.SSelect.Width = 20
        '
        'SenID
        '
        Me.SenID.HeaderText = "شناسه"
        Me.SenID.Name = "SenID"
        Me.SenID.Width = 60
        '
        'SenOwner
        '
        Me.SenOwner.HeaderText = "نام ماژول"
        Me.SenOwner.Name = "SenOwner"
        Me.SenOwner.Width = 120
        '
        'SenName
        '
        Me.SenName.HeaderText = "نام کانال"
        Me.SenName.Name = "SenName"
        Me.SenName.Width = 135
        '
        'SenType
        '
        Me.SenType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.SenType.HeaderText = "نوع سنسور"
        Me.SenType.Name = "SenType"
        Me.SenType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SenType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SenType.Width = 130
        '
        'AliasName
        '
        Me.AliasName.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.AliasName.HeaderText = "نام مستعار"
        Me.AliasName.Name = "AliasName"
        Me.AliasName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AliasName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.AliasName.Width = 150
        '
        'SenValue
        '
        Me.SenValue.HeaderText = "مقدار"
        Me.SenValue.Name = "SenValue"
        Me.SenValue.Width = 70
        '
        'SenUnit
        '
        Me.SenUnit.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.SenUnit.HeaderText = "واحد"
        Me.SenUnit.Name = "SenUnit"
        Me.SenUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SenUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SenUnit.Width = 50
        '
        'formula
        '
        Me.formula.HeaderText = "فرمول"
        Me.formula.Name = "formula"
        Me.formula.Width = 500
        '
        'btnSelectall
        '
        Me.btnSelectall.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectall.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSelectall.Location = New System.Drawing.Point(521, 389)
        Me.btnSelectall.Name = "btnSelectall"
        Me.btnSelectall.Size = New System.Drawing.Size(264, 27)
        Me.btnSelectall.TabIndex = 102
        Me.btnSelectall.Text = "انتخاب همه"
        Me.btnSelectall.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSelectall.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(888, 611)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 103
        Me.btnCancel.Text = "بستن"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DGRDModules)
        Me.GroupBox2.Controls.Add(Me.btnScan)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(965, 132)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "لیست ماژول ها"
        '
        'DGRDModules
        '
        Me.DGRDModules.AllowUserToAddRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGRDModules.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGRDModules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRDModules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LoggerModuleName, Me.LoggerModuleModel, Me.VendorName, Me.SerialNumber, Me.HardwareVersion, Me.SoftwareVersion, Me.ChannelNumber})
        Me.DGRDModules.Location = New System.Drawing.Point(2, 15)
        Me.DGRDModules.Name = "DGRDModules"
        Me.DGRDModules.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DGRDModules.Size = New System.Drawing.Size(954, 85)
        Me.DGRDModules.TabIndex = 20
        '
        'LoggerModuleName
        '
        Me.LoggerModuleName.HeaderText = "نام ماژول"
        Me.LoggerModuleName.Name = "LoggerModuleName"
        '
        'LoggerModuleModel
        '
        Me.LoggerModuleModel.HeaderText = "مدل"
        Me.LoggerModuleModel.Name = "LoggerModuleModel"
        '
        'VendorName
        '
        Me.VendorName.HeaderText = "سازنده"
        Me.VendorName.Name = "VendorName"
        '
        'SerialNumber
        '
        Me.SerialNumber.HeaderText = "سریال"
        Me.SerialNumber.Name = "SerialNumber"
        '
        'HardwareVersion
        '
        Me.HardwareVersion.HeaderText = "نسخه سخت افزاری"
        Me.HardwareVersion.Name = "HardwareVersion"
        Me.HardwareVersion.Width = 130
        '
        'SoftwareVersion
        '
        Me.SoftwareVersion.HeaderText = "نسخه نرم افزاری"
        Me.SoftwareVersion.Name = "SoftwareVersion"
        Me.SoftwareVersion.Width = 120
        '
        'ChannelNumber
        '
        Me.ChannelNumber.HeaderText = "تعداد کانال"
        Me.ChannelNumber.Name = "ChannelNumber"
        '
        'btnScan
        '
        Me.btnScan.BackColor = System.Drawing.Color.Red
        Me.btnScan.ForeColor = System.Drawing.Color.White
        Me.btnScan.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnScan.Location = New System.Drawing.Point(0, 102)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(117, 27)
        Me.btnScan.TabIndex = 18
        Me.btnScan.Text = "1- پیکربندی مجدد"
        Me.btnScan.UseVisualStyleBackColor = False
        '
        '
        '
        'frmChannelsSettingSonati
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(970, 639)
        Me.Controls.Add(Me.txtChanelName)
        Me.Controls.Add(Me.btnRange)
        Me.Controls.Add(Me.cmbunit)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbaliasname)
        Me.Controls.Add(Me.cmbSentype)
        Me.Controls.Add(Me.cmbModule)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnSensorUpdate)
        Me.Controls.Add(Me.btnSensorDel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSelectall)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmChannelsSettingSonati"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تنظیم پارامترها"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DGRDModules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
