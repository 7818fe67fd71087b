Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label88)
        Me.GroupBox9.Controls.Add(Me.Button7)
        Me.GroupBox9.Controls.Add(Me.txtGroundStatus)
        Me.GroupBox9.Controls.Add(Me.txtSurfaceTemp)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(721, 209)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox9.Size = New System.Drawing.Size(295, 116)
        Me.GroupBox9.TabIndex = 10
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "زمین"
        '
        'pnlSnow
        '
        Me.pnlSnow.Controls.Add(Me.btnSnowFresh)
        Me.pnlSnow.Controls.Add(Me.btnSnowHeight)
        Me.pnlSnow.Controls.Add(Me.Label105)
        Me.pnlSnow.Controls.Add(Me.Label30)
        Me.pnlSnow.Controls.Add(Me.Label104)
        Me.pnlSnow.Controls.Add(Me.Label32)
        Me.pnlSnow.Controls.Add(Me.txtSnowHeight)
        Me.pnlSnow.Controls.Add(Me.txtSnowHFresh)
        Me.pnlSnow.Location = New System.Drawing.Point(5, 71)
        Me.pnlSnow.Name = "pnlSnow"
        Me.pnlSnow.Size = New System.Drawing.Size(274, 40)
        Me.pnlSnow.TabIndex = 3
        '
        'btnSnowFresh
        '
        Me.btnSnowFresh.Enabled = False
        Me.btnSnowFresh.Location = New System.Drawing.Point(136, 1)
        Me.btnSnowFresh.Name = "btnSnowFresh"
        Me.btnSnowFresh.Size = New System.Drawing.Size(44, 21)
        Me.btnSnowFresh.TabIndex = 62
        Me.btnSnowFresh.Text = "راهنما"
        Me.btnSnowFresh.UseVisualStyleBackColor = True
        '
        'btnSnowHeight
        '
        Me.btnSnowHeight.Enabled = False
        Me.btnSnowHeight.Location = New System.Drawing.Point(3, 1)
        Me.btnSnowHeight.Name = "btnSnowHeight"
        Me.btnSnowHeight.Size = New System.Drawing.Size(44, 21)
        Me.btnSnowHeight.TabIndex = 64
        Me.btnSnowHeight.Text = "راهنما"
        Me.btnSnowHeight.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Teal
        Me.Label105.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.White
        Me.Label105.Location = New System.Drawing.Point(7, 21)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(75, 13)
        Me.Label105.TabIndex = 60
        Me.Label105.Text = "سانتیمتر"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(81, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label30.Size = New System.Drawing.Size(41, 11)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "عمق برف"
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.Teal
        Me.Label104.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.White
        Me.Label104.Location = New System.Drawing.Point(136, 21)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(88, 13)
        Me.Label104.TabIndex = 59
        Me.Label104.Text = "سانتیمتر"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(225, -1)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label32.Size = New System.Drawing.Size(41, 22)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "عمق برف" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    تازه"
        '
        'txtSnowHeight
        '
        Me.txtSnowHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSnowHeight.Enabled = False
        Me.txtSnowHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnowHeight.Location = New System.Drawing.Point(45, 3)
        Me.txtSnowHeight.MaxLength = 3
        Me.txtSnowHeight.Name = "txtSnowHeight"
        Me.txtSnowHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSnowHeight.Size = New System.Drawing.Size(37, 20)
        Me.txtSnowHeight.TabIndex = 63
        Me.txtSnowHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSnowHFresh
        '
        Me.txtSnowHFresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSnowHFresh.Enabled = False
        Me.txtSnowHFresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnowHFresh.Location = New System.Drawing.Point(180, 3)
        Me.txtSnowHFresh.MaxLength = 3
        Me.txtSnowHFresh.Name = "txtSnowHFresh"
        Me.txtSnowHFresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSnowHFresh.Size = New System.Drawing.Size(44, 20)
        Me.txtSnowHFresh.TabIndex = 61
        Me.txtSnowHFresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Teal
        Me.Label88.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.White
        Me.Label88.Location = New System.Drawing.Point(11, 46)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(75, 13)
        Me.Label88.TabIndex = 58
        Me.Label88.Text = "سلسیوس"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(146, 28)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(44, 21)
        Me.Button7.TabIndex = 59
        Me.Button7.Text = "راهنما"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtGroundStatus
        '
        Me.txtGroundStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGroundStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroundStatus.Location = New System.Drawing.Point(189, 28)
        Me.txtGroundStatus.MaxLength = 1
        Me.txtGroundStatus.Name = "txtGroundStatus"
        Me.txtGroundStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGroundStatus.Size = New System.Drawing.Size(35, 20)
        Me.txtGroundStatus.TabIndex = 58
        Me.txtGroundStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSurfaceTemp
        '
        Me.txtSurfaceTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSurfaceTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurfaceTemp.Location = New System.Drawing.Point(11, 28)
        Me.txtSurfaceTemp.MaxLength = 5
        Me.txtSurfaceTemp.Name = "txtSurfaceTemp"
        Me.txtSurfaceTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurfaceTemp.Size = New System.Drawing.Size(75, 20)
        Me.txtSurfaceTemp.TabIndex = 60
        Me.txtSurfaceTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(221, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 11)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "وضعیت زمین"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(82, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 22)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "دمای حداقل " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     زمین"
        '
        'grboxEvaporation
        '
        Me.grboxEvaporation.Controls.Add(Me.Label109)
        Me.grboxEvaporation.Controls.Add(Me.Label108)
        Me.grboxEvaporation.Controls.Add(Me.Label107)
        Me.grboxEvaporation.Controls.Add(Me.Label106)
        Me.grboxEvaporation.Controls.Add(Me.txtWindFlow)
        Me.grboxEvaporation.Controls.Add(Me.txtEvpInst)
        Me.grboxEvaporation.Controls.Add(Me.Label38)
        Me.grboxEvaporation.Controls.Add(Me.Label37)
        Me.grboxEvaporation.Controls.Add(Me.comboEvpInst)
        Me.grboxEvaporation.Controls.Add(Me.txtMinTempE)
        Me.grboxEvaporation.Controls.Add(Me.txtChangedWater)
        Me.grboxEvaporation.Controls.Add(Me.txtEvaporation)
        Me.grboxEvaporation.Controls.Add(Me.txtMaxTempE)
        Me.grboxEvaporation.Controls.Add(Me.Label33)
        Me.grboxEvaporation.Controls.Add(Me.Label34)
        Me.grboxEvaporation.Controls.Add(Me.Label35)
        Me.grboxEvaporation.Controls.Add(Me.Label36)
        Me.grboxEvaporation.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grboxEvaporation.Location = New System.Drawing.Point(720, 325)
        Me.grboxEvaporation.Name = "grboxEvaporation"
        Me.grboxEvaporation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grboxEvaporation.Size = New System.Drawing.Size(296, 123)
        Me.grboxEvaporation.TabIndex = 11
        Me.grboxEvaporation.TabStop = False
        Me.grboxEvaporation.Text = "تبخیر"
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Teal
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.White
        Me.Label109.Location = New System.Drawing.Point(11, 75)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(73, 13)
        Me.Label109.TabIndex = 80
        Me.Label109.Text = "میلیمتر"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Teal
        Me.Label108.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.White
        Me.Label108.Location = New System.Drawing.Point(159, 75)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(73, 13)
        Me.Label108.TabIndex = 79
        Me.Label108.Text = "میلیمتر"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Teal
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.White
        Me.Label107.Location = New System.Drawing.Point(10, 37)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(75, 13)
        Me.Label107.TabIndex = 78
        Me.Label107.Text = "سلسیوس"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.Teal
        Me.Label106.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.White
        Me.Label106.Location = New System.Drawing.Point(159, 37)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(73, 13)
        Me.Label106.TabIndex = 77
        Me.Label106.Text = "سلسیوس"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWindFlow
        '
        Me.txtWindFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWindFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindFlow.Location = New System.Drawing.Point(11, 95)
        Me.txtWindFlow.MaxLength = 9
        Me.txtWindFlow.Name = "txtWindFlow"
        Me.txtWindFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindFlow.Size = New System.Drawing.Size(74, 20)
        Me.txtWindFlow.TabIndex = 71
        Me.txtWindFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEvpInst
        '
        Me.txtEvpInst.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEvpInst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEvpInst.Location = New System.Drawing.Point(207, 94)
        Me.txtEvpInst.MaxLength = 1
        Me.txtEvpInst.Name = "txtEvpInst"
        Me.txtEvpInst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEvpInst.Size = New System.Drawing.Size(25, 20)
        Me.txtEvpInst.TabIndex = 69
        Me.txtEvpInst.TabStop = False
        Me.txtEvpInst.Text = "1"
        Me.txtEvpInst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(234, 98)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 11)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "نوع تشت"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(234, 53)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 22)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "  آب اضافه " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "یا کسر شده"
        '
        'comboEvpInst
        '
        Me.comboEvpInst.Location = New System.Drawing.Point(158, 94)
        Me.comboEvpInst.Name = "comboEvpInst"
        Me.comboEvpInst.Size = New System.Drawing.Size(49, 21)
        Me.comboEvpInst.TabIndex = 70
        Me.comboEvpInst.TabStop = False
        Me.comboEvpInst.Text = "راهنما"
        Me.comboEvpInst.UseVisualStyleBackColor = True
        '
        'txtMinTempE
        '
        Me.txtMinTempE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMinTempE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinTempE.Location = New System.Drawing.Point(10, 17)
        Me.txtMinTempE.MaxLength = 5
        Me.txtMinTempE.Name = "txtMinTempE"
        Me.txtMinTempE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinTempE.Size = New System.Drawing.Size(75, 20)
        Me.txtMinTempE.TabIndex = 66
        Me.txtMinTempE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChangedWater
        '
        Me.txtChangedWater.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtChangedWater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangedWater.Location = New System.Drawing.Point(158, 57)
        Me.txtChangedWater.MaxLength = 9
        Me.txtChangedWater.Name = "txtChangedWater"
        Me.txtChangedWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChangedWater.Size = New System.Drawing.Size(75, 20)
        Me.txtChangedWater.TabIndex = 67
        Me.txtChangedWater.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEvaporation
        '
        Me.txtEvaporation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEvaporation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEvaporation.Location = New System.Drawing.Point(10, 57)
        Me.txtEvaporation.MaxLength = 5
        Me.txtEvaporation.Name = "txtEvaporation"
        Me.txtEvaporation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEvaporation.Size = New System.Drawing.Size(75, 20)
        Me.txtEvaporation.TabIndex = 68
        Me.txtEvaporation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxTempE
        '
        Me.txtMaxTempE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMaxTempE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxTempE.Location = New System.Drawing.Point(158, 17)
        Me.txtMaxTempE.MaxLength = 5
        Me.txtMaxTempE.Name = "txtMaxTempE"
        Me.txtMaxTempE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxTempE.Size = New System.Drawing.Size(75, 20)
        Me.txtMaxTempE.TabIndex = 65
        Me.txtMaxTempE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(87, 98)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 11)
        Me.Label33.TabIndex = 14
        Me.Label33.Text = "جریان باد"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(234, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 11)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "دمای بیشینه"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(84, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label35.Size = New System.Drawing.Size(47, 11)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "مقدار تبخیر"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(81, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 11)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "دمای کمینه "
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.txtST100)
        Me.GroupBox11.Controls.Add(Me.txtST50)
        Me.GroupBox11.Controls.Add(Me.txtST30)
        Me.GroupBox11.Controls.Add(Me.txtST20)
        Me.GroupBox11.Controls.Add(Me.txtST10)
        Me.GroupBox11.Controls.Add(Me.txtST5)
        Me.GroupBox11.Controls.Add(Me.Label44)
        Me.GroupBox11.Controls.Add(Me.Label39)
        Me.GroupBox11.Controls.Add(Me.Label43)
        Me.GroupBox11.Controls.Add(Me.Label40)
        Me.GroupBox11.Controls.Add(Me.Label42)
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(4, 325)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox11.Size = New System.Drawing.Size(503, 55)
        Me.GroupBox11.TabIndex = 12
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "دمای اعماق خاک (سلسیوس)"
        '
        'txtST100
        '
        Me.txtST100.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtST100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST100.Location = New System.Drawing.Point(7, 23)
        Me.txtST100.MaxLength = 5
        Me.txtST100.Name = "txtST100"
        Me.txtST100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtST100.Size = New System.Drawing.Size(40, 20)
        Me.txtST100.TabIndex = 77
        Me.txtST100.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtST50
        '
        Me.txtST50.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtST50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST50.Location = New System.Drawing.Point(88, 23)
        Me.txtST50.MaxLength = 5
        Me.txtST50.Name = "txtST50"
        Me.txtST50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtST50.Size = New System.Drawing.Size(40, 20)
        Me.txtST50.TabIndex = 76
        Me.txtST50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtST30
        '
        Me.txtST30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtST30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST30.Location = New System.Drawing.Point(169, 23)
        Me.txtST30.MaxLength = 5
        Me.txtST30.Name = "txtST30"
        Me.txtST30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtST30.Size = New System.Drawing.Size(40, 20)
        Me.txtST30.TabIndex = 75
        Me.txtST30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtST20
        '
        Me.txtST20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtST20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST20.Location = New System.Drawing.Point(249, 24)
        Me.txtST20.MaxLength = 5
        Me.txtST20.Name = "txtST20"
        Me.txtST20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtST20.Size = New System.Drawing.Size(40, 20)
        Me.txtST20.TabIndex = 74
        Me.txtST20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtST10
        '
        Me.txtST10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtST10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST10.Location = New System.Drawing.Point(328, 23)
        Me.txtST10.MaxLength = 5
        Me.txtST10.Name = "txtST10"
        Me.txtST10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtST10.Size = New System.Drawing.Size(40, 20)
        Me.txtST10.TabIndex = 73
        Me.txtST10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtST5
        '
        Me.txtST5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtST5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST5.Location = New System.Drawing.Point(413, 23)
        Me.txtST5.MaxLength = 5
        Me.txtST5.Name = "txtST5"
        Me.txtST5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtST5.Size = New System.Drawing.Size(40, 20)
        Me.txtST5.TabIndex = 72
        Me.txtST5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(47, 27)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(32, 11)
        Me.Label44.TabIndex = 136
        Me.Label44.Text = "100cm"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(453, 27)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(22, 11)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "5cm"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(128, 27)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(27, 11)
        Me.Label43.TabIndex = 135
        Me.Label43.Text = "50cm"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(368, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(27, 11)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "10cm"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(209, 27)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(27, 11)
        Me.Label42.TabIndex = 134
        Me.Label42.Text = "30cm"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(289, 28)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(27, 11)
        Me.Label41.TabIndex = 133
        Me.Label41.Text = "20cm"
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.txtSM70)
        Me.GroupBox12.Controls.Add(Me.Label51)
        Me.GroupBox12.Controls.Add(Me.txtSM100)
        Me.GroupBox12.Controls.Add(Me.txtSM50)
        Me.GroupBox12.Controls.Add(Me.txtSM30)
        Me.GroupBox12.Controls.Add(Me.txtSM20)
        Me.GroupBox12.Controls.Add(Me.txtSM10)
        Me.GroupBox12.Controls.Add(Me.txtSM5)
        Me.GroupBox12.Controls.Add(Me.Label45)
        Me.GroupBox12.Controls.Add(Me.Label46)
        Me.GroupBox12.Controls.Add(Me.Label47)
        Me.GroupBox12.Controls.Add(Me.Label48)
        Me.GroupBox12.Controls.Add(Me.Label49)
        Me.GroupBox12.Controls.Add(Me.Label50)
        Me.GroupBox12.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(3, 380)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox12.Size = New System.Drawing.Size(504, 68)
        Me.GroupBox12.TabIndex = 13
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "رطوبت اعماق خاک (درصد)"
        '
        'txtSM70
        '
        Me.txtSM70.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM70.Location = New System.Drawing.Point(79, 35)
        Me.txtSM70.MaxLength = 0
        Me.txtSM70.Name = "txtSM70"
        Me.txtSM70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM70.Size = New System.Drawing.Size(32, 20)
        Me.txtSM70.TabIndex = 83
        Me.txtSM70.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(112, 39)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(27, 11)
        Me.Label51.TabIndex = 141
        Me.Label51.Text = "70cm"
        '
        'txtSM100
        '
        Me.txtSM100.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM100.Location = New System.Drawing.Point(8, 35)
        Me.txtSM100.MaxLength = 0
        Me.txtSM100.Name = "txtSM100"
        Me.txtSM100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM100.Size = New System.Drawing.Size(32, 20)
        Me.txtSM100.TabIndex = 84
        Me.txtSM100.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSM50
        '
        Me.txtSM50.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM50.Location = New System.Drawing.Point(148, 35)
        Me.txtSM50.MaxLength = 0
        Me.txtSM50.Name = "txtSM50"
        Me.txtSM50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM50.Size = New System.Drawing.Size(32, 20)
        Me.txtSM50.TabIndex = 82
        Me.txtSM50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSM30
        '
        Me.txtSM30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM30.Location = New System.Drawing.Point(216, 35)
        Me.txtSM30.MaxLength = 0
        Me.txtSM30.Name = "txtSM30"
        Me.txtSM30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM30.Size = New System.Drawing.Size(32, 20)
        Me.txtSM30.TabIndex = 81
        Me.txtSM30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSM20
        '
        Me.txtSM20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM20.Location = New System.Drawing.Point(285, 35)
        Me.txtSM20.MaxLength = 0
        Me.txtSM20.Name = "txtSM20"
        Me.txtSM20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM20.Size = New System.Drawing.Size(32, 20)
        Me.txtSM20.TabIndex = 80
        Me.txtSM20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSM10
        '
        Me.txtSM10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM10.Location = New System.Drawing.Point(357, 35)
        Me.txtSM10.MaxLength = 0
        Me.txtSM10.Name = "txtSM10"
        Me.txtSM10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM10.Size = New System.Drawing.Size(32, 20)
        Me.txtSM10.TabIndex = 79
        Me.txtSM10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSM5
        '
        Me.txtSM5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSM5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSM5.Location = New System.Drawing.Point(427, 35)
        Me.txtSM5.MaxLength = 0
        Me.txtSM5.Name = "txtSM5"
        Me.txtSM5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSM5.Size = New System.Drawing.Size(32, 20)
        Me.txtSM5.TabIndex = 78
        Me.txtSM5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(41, 39)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(32, 11)
        Me.Label45.TabIndex = 136
        Me.Label45.Text = "100cm"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(460, 39)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(22, 11)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "5cm"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(181, 39)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(27, 11)
        Me.Label47.TabIndex = 135
        Me.Label47.Text = "50cm"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(390, 39)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(27, 11)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "10cm"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(249, 39)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(27, 11)
        Me.Label49.TabIndex = 134
        Me.Label49.Text = "30cm"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(318, 39)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(27, 11)
        Me.Label50.TabIndex = 133
        Me.Label50.Text = "20cm"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label57)
        Me.GroupBox13.Controls.Add(Me.Label120)
        Me.GroupBox13.Controls.Add(Me.txtReflectedRad)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Controls.Add(Me.Label119)
        Me.GroupBox13.Controls.Add(Me.Label118)
        Me.GroupBox13.Controls.Add(Me.Label117)
        Me.GroupBox13.Controls.Add(Me.Label116)
        Me.GroupBox13.Controls.Add(Me.Label115)
        Me.GroupBox13.Controls.Add(Me.Label114)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.txtNetShortwave)
        Me.GroupBox13.Controls.Add(Me.txtShortwave)
        Me.GroupBox13.Controls.Add(Me.Label53)
        Me.GroupBox13.Controls.Add(Me.Label56)
        Me.GroupBox13.Controls.Add(Me.txtUpward)
        Me.GroupBox13.Controls.Add(Me.txtDownward)
        Me.GroupBox13.Controls.Add(Me.Label54)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.txtDirect)
        Me.GroupBox13.Controls.Add(Me.txtDiffused)
        Me.GroupBox13.Controls.Add(Me.Label52)
        Me.GroupBox13.Controls.Add(Me.txtNegativeNet)
        Me.GroupBox13.Controls.Add(Me.txtTotalRadiation)
        Me.GroupBox13.Controls.Add(Me.txtPositiveNet)
        Me.GroupBox13.Controls.Add(Me.Label58)
        Me.GroupBox13.Controls.Add(Me.Label60)
        Me.GroupBox13.Controls.Add(Me.Label65)
        Me.GroupBox13.Controls.Add(Me.Label66)
        Me.GroupBox13.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(3, 447)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox13.Size = New System.Drawing.Size(702, 103)
        Me.GroupBox13.TabIndex = 16
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "تابش و تشعشع"
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Teal
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(578, 81)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(48, 13)
        Me.Label57.TabIndex = 91
        Me.Label57.Text = "J/cm²"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Teal
        Me.Label120.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.White
        Me.Label120.Location = New System.Drawing.Point(9, 81)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(48, 13)
        Me.Label120.TabIndex = 96
        Me.Label120.Text = "J/cm²"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtReflectedRad
        '
        Me.txtReflectedRad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReflectedRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReflectedRad.Location = New System.Drawing.Point(578, 62)
        Me.txtReflectedRad.MaxLength = 9
        Me.txtReflectedRad.Name = "txtReflectedRad"
        Me.txtReflectedRad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReflectedRad.Size = New System.Drawing.Size(48, 20)
        Me.txtReflectedRad.TabIndex = 93
        Me.txtReflectedRad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(625, 64)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(76, 22)
        Me.Label73.TabIndex = 89
        Me.Label73.Text = "بازتابش خورشیدی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(RSR)"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Teal
        Me.Label119.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.White
        Me.Label119.Location = New System.Drawing.Point(442, 81)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(48, 13)
        Me.Label119.TabIndex = 95
        Me.Label119.Text = "J/cm²"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Teal
        Me.Label118.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.White
        Me.Label118.Location = New System.Drawing.Point(150, 81)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(48, 13)
        Me.Label118.TabIndex = 94
        Me.Label118.Text = "J/cm²"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Teal
        Me.Label117.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.White
        Me.Label117.Location = New System.Drawing.Point(284, 81)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(48, 13)
        Me.Label117.TabIndex = 93
        Me.Label117.Text = "J/cm²"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Teal
        Me.Label116.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.White
        Me.Label116.Location = New System.Drawing.Point(578, 40)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(48, 13)
        Me.Label116.TabIndex = 92
        Me.Label116.Text = "J/cm²"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Teal
        Me.Label115.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.White
        Me.Label115.Location = New System.Drawing.Point(9, 41)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(48, 13)
        Me.Label115.TabIndex = 91
        Me.Label115.Text = "J/cm²"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Teal
        Me.Label114.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.White
        Me.Label114.Location = New System.Drawing.Point(442, 41)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(48, 13)
        Me.Label114.TabIndex = 90
        Me.Label114.Text = "J/cm²"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Teal
        Me.Label113.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(151, 41)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(48, 13)
        Me.Label113.TabIndex = 89
        Me.Label113.Text = "J/cm²"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.Teal
        Me.Label112.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(284, 41)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(48, 13)
        Me.Label112.TabIndex = 88
        Me.Label112.Text = "J/cm²"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNetShortwave
        '
        Me.txtNetShortwave.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNetShortwave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetShortwave.Location = New System.Drawing.Point(284, 62)
        Me.txtNetShortwave.MaxLength = 9
        Me.txtNetShortwave.Name = "txtNetShortwave"
        Me.txtNetShortwave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNetShortwave.Size = New System.Drawing.Size(48, 20)
        Me.txtNetShortwave.TabIndex = 97
        Me.txtNetShortwave.TabStop = False
        Me.txtNetShortwave.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShortwave
        '
        Me.txtShortwave.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtShortwave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortwave.Location = New System.Drawing.Point(284, 22)
        Me.txtShortwave.MaxLength = 9
        Me.txtShortwave.Name = "txtShortwave"
        Me.txtShortwave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShortwave.Size = New System.Drawing.Size(48, 20)
        Me.txtShortwave.TabIndex = 96
        Me.txtShortwave.TabStop = False
        Me.txtShortwave.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(332, 65)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(89, 11)
        Me.Label53.TabIndex = 22
        Me.Label53.Text = "تابش موج کوتاه خالص"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(332, 25)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 11)
        Me.Label56.TabIndex = 21
        Me.Label56.Text = "تابش موج کوتاه"
        '
        'txtUpward
        '
        Me.txtUpward.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUpward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpward.Location = New System.Drawing.Point(150, 62)
        Me.txtUpward.MaxLength = 9
        Me.txtUpward.Name = "txtUpward"
        Me.txtUpward.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUpward.Size = New System.Drawing.Size(48, 20)
        Me.txtUpward.TabIndex = 99
        Me.txtUpward.TabStop = False
        Me.txtUpward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDownward
        '
        Me.txtDownward.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDownward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDownward.Location = New System.Drawing.Point(151, 22)
        Me.txtDownward.MaxLength = 9
        Me.txtDownward.Name = "txtDownward"
        Me.txtDownward.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDownward.Size = New System.Drawing.Size(48, 20)
        Me.txtDownward.TabIndex = 98
        Me.txtDownward.TabStop = False
        Me.txtDownward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(197, 62)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(60, 22)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "تابش موج بلند" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     رو به بالا"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(197, 22)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(63, 22)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "تابش موج بلند " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     رو به پاین"
        '
        'txtDirect
        '
        Me.txtDirect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDirect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirect.Location = New System.Drawing.Point(442, 62)
        Me.txtDirect.MaxLength = 9
        Me.txtDirect.Name = "txtDirect"
        Me.txtDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDirect.Size = New System.Drawing.Size(48, 20)
        Me.txtDirect.TabIndex = 95
        Me.txtDirect.TabStop = False
        Me.txtDirect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiffused
        '
        Me.txtDiffused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiffused.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffused.Location = New System.Drawing.Point(442, 22)
        Me.txtDiffused.MaxLength = 9
        Me.txtDiffused.Name = "txtDiffused"
        Me.txtDiffused.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiffused.Size = New System.Drawing.Size(48, 20)
        Me.txtDiffused.TabIndex = 94
        Me.txtDiffused.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(489, 65)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(61, 11)
        Me.Label52.TabIndex = 13
        Me.Label52.Text = "تابش مستقیم"
        '
        'txtNegativeNet
        '
        Me.txtNegativeNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNegativeNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNegativeNet.Location = New System.Drawing.Point(9, 62)
        Me.txtNegativeNet.MaxLength = 9
        Me.txtNegativeNet.Name = "txtNegativeNet"
        Me.txtNegativeNet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNegativeNet.Size = New System.Drawing.Size(48, 20)
        Me.txtNegativeNet.TabIndex = 101
        Me.txtNegativeNet.TabStop = False
        Me.txtNegativeNet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalRadiation
        '
        Me.txtTotalRadiation.BackColor = System.Drawing.Color.PaleGreen
        Me.txtTotalRadiation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalRadiation.Location = New System.Drawing.Point(577, 21)
        Me.txtTotalRadiation.MaxLength = 9
        Me.txtTotalRadiation.Name = "txtTotalRadiation"
        Me.txtTotalRadiation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalRadiation.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalRadiation.TabIndex = 92
        Me.txtTotalRadiation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPositiveNet
        '
        Me.txtPositiveNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPositiveNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
