Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSynop))
        Me.txtPositiveNet.Location = New System.Drawing.Point(9, 22)
        Me.txtPositiveNet.MaxLength = 9
        Me.txtPositiveNet.Name = "txtPositiveNet"
        Me.txtPositiveNet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPositiveNet.Size = New System.Drawing.Size(48, 20)
        Me.txtPositiveNet.TabIndex = 100
        Me.txtPositiveNet.TabStop = False
        Me.txtPositiveNet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(491, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(54, 22)
        Me.Label58.TabIndex = 9
        Me.Label58.Text = "تابش پراکنده" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(DSR)"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(629, 21)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(65, 22)
        Me.Label60.TabIndex = 8
        Me.Label60.Text = "تابش سراسری" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(TSR)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(56, 65)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(76, 11)
        Me.Label65.TabIndex = 7
        Me.Label65.Text = "تابش خالص منفی"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(55, 25)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(73, 11)
        Me.Label66.TabIndex = 6
        Me.Label66.Text = "تابش خالص مثبت"
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Teal
        Me.Label111.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.White
        Me.Label111.Location = New System.Drawing.Point(68, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(48, 13)
        Me.Label111.TabIndex = 87
        Me.Label111.Text = "ساعت"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSunshine
        '
        Me.txtSunshine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSunshine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSunshine.Location = New System.Drawing.Point(68, 11)
        Me.txtSunshine.MaxLength = 4
        Me.txtSunshine.Name = "txtSunshine"
        Me.txtSunshine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSunshine.Size = New System.Drawing.Size(48, 20)
        Me.txtSunshine.TabIndex = 85
        Me.txtSunshine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(115, 14)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(59, 11)
        Me.Label64.TabIndex = 4
        Me.Label64.Text = "ساعات آفتابی"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtMaxTemperature)
        Me.GroupBox14.Controls.Add(Me.Label110)
        Me.GroupBox14.Controls.Add(Me.grboxMaxWind24)
        Me.GroupBox14.Controls.Add(Me.txtMinTemperature)
        Me.GroupBox14.Controls.Add(Me.Label59)
        Me.GroupBox14.Controls.Add(Me.Label71)
        Me.GroupBox14.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(706, 447)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox14.Size = New System.Drawing.Size(310, 103)
        Me.GroupBox14.TabIndex = 15
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "کمینه، بیشینه دما و باد"
        '
        'txtMaxTemperature
        '
        Me.txtMaxTemperature.BackColor = System.Drawing.Color.PaleGreen
        Me.txtMaxTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxTemperature.Location = New System.Drawing.Point(8, 73)
        Me.txtMaxTemperature.MaxLength = 5
        Me.txtMaxTemperature.Name = "txtMaxTemperature"
        Me.txtMaxTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxTemperature.Size = New System.Drawing.Size(53, 20)
        Me.txtMaxTemperature.TabIndex = 87
        Me.txtMaxTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(3, 31)
        Me.Label110.Name = "Label110"
        Me.Label110.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label110.Size = New System.Drawing.Size(51, 11)
        Me.Label110.TabIndex = 94
        Me.Label110.Text = "(سلسیوس)"
        '
        'grboxMaxWind24
        '
        Me.grboxMaxWind24.Controls.Add(Me.txtWSgust24)
        Me.grboxMaxWind24.Controls.Add(Me.Label72)
        Me.grboxMaxWind24.Controls.Add(Me.txtWDgust24)
        Me.grboxMaxWind24.Controls.Add(Me.txtWDmax24)
        Me.grboxMaxWind24.Controls.Add(Me.Label70)
        Me.grboxMaxWind24.Controls.Add(Me.txtWSmax24)
        Me.grboxMaxWind24.Controls.Add(Me.lblWSpeed)
        Me.grboxMaxWind24.Location = New System.Drawing.Point(112, 14)
        Me.grboxMaxWind24.Name = "grboxMaxWind24"
        Me.grboxMaxWind24.Size = New System.Drawing.Size(192, 83)
        Me.grboxMaxWind24.TabIndex = 2000
        Me.grboxMaxWind24.TabStop = False
        Me.grboxMaxWind24.Text = "بیشینه باد 24 ساعته:"
        '
        'txtWSgust24
        '
        Me.txtWSgust24.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWSgust24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSgust24.Location = New System.Drawing.Point(76, 55)
        Me.txtWSgust24.MaxLength = 3
        Me.txtWSgust24.Name = "txtWSgust24"
        Me.txtWSgust24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSgust24.Size = New System.Drawing.Size(67, 20)
        Me.txtWSgust24.TabIndex = 91
        Me.txtWSgust24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(4, 16)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(54, 11)
        Me.Label72.TabIndex = 16
        Me.Label72.Text = "سمت (درجه)"
        '
        'txtWDgust24
        '
        Me.txtWDgust24.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWDgust24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWDgust24.Location = New System.Drawing.Point(7, 55)
        Me.txtWDgust24.MaxLength = 3
        Me.txtWDgust24.Name = "txtWDgust24"
        Me.txtWDgust24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDgust24.Size = New System.Drawing.Size(67, 20)
        Me.txtWDgust24.TabIndex = 90
        Me.txtWDgust24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWDmax24
        '
        Me.txtWDmax24.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWDmax24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWDmax24.Location = New System.Drawing.Point(7, 31)
        Me.txtWDmax24.MaxLength = 3
        Me.txtWDmax24.Name = "txtWDmax24"
        Me.txtWDmax24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDmax24.Size = New System.Drawing.Size(67, 20)
        Me.txtWDmax24.TabIndex = 88
        Me.txtWDmax24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(143, 48)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label70.Size = New System.Drawing.Size(34, 22)
        Me.Label70.TabIndex = 23
        Me.Label70.Text = "   باد " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "گستی:"
        '
        'txtWSmax24
        '
        Me.txtWSmax24.BackColor = System.Drawing.Color.PaleGreen
        Me.txtWSmax24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSmax24.Location = New System.Drawing.Point(76, 31)
        Me.txtWSmax24.MaxLength = 3
        Me.txtWSmax24.Name = "txtWSmax24"
        Me.txtWSmax24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSmax24.Size = New System.Drawing.Size(67, 20)
        Me.txtWSmax24.TabIndex = 89
        Me.txtWSmax24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWSpeed
        '
        Me.lblWSpeed.AutoSize = True
        Me.lblWSpeed.Location = New System.Drawing.Point(72, 16)
        Me.lblWSpeed.Name = "lblWSpeed"
        Me.lblWSpeed.Size = New System.Drawing.Size(82, 11)
        Me.lblWSpeed.TabIndex = 22
        Me.lblWSpeed.Text = "سرعت (متر بر ثانیه)"
        '
        'txtMinTemperature
        '
        Me.txtMinTemperature.BackColor = System.Drawing.Color.PaleGreen
        Me.txtMinTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinTemperature.Location = New System.Drawing.Point(8, 46)
        Me.txtMinTemperature.MaxLength = 5
        Me.txtMinTemperature.Name = "txtMinTemperature"
        Me.txtMinTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinTemperature.Size = New System.Drawing.Size(53, 20)
        Me.txtMinTemperature.TabIndex = 86
        Me.txtMinTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(62, 66)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label59.Size = New System.Drawing.Size(45, 22)
        Me.Label59.TabIndex = 13
        Me.Label59.Text = "دمای Max" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     (15)"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(62, 41)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label71.Size = New System.Drawing.Size(43, 22)
        Me.Label71.TabIndex = 11
        Me.Label71.Text = "دمای Min" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    (03)"
        '
        'grboxCS
        '
        Me.grboxCS.BackColor = System.Drawing.Color.Transparent
        Me.grboxCS.Controls.Add(Me.combo8Nh)
        Me.grboxCS.Controls.Add(Me.Label132)
        Me.grboxCS.Controls.Add(Me.Label131)
        Me.grboxCS.Controls.Add(Me.Label81)
        Me.grboxCS.Controls.Add(Me.combo8CH)
        Me.grboxCS.Controls.Add(Me.combo8CM)
        Me.grboxCS.Controls.Add(Me.combo8CL)
        Me.grboxCS.Controls.Add(Me.Label79)
        Me.grboxCS.Controls.Add(Me.Label80)
        Me.grboxCS.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grboxCS.Location = New System.Drawing.Point(513, 209)
        Me.grboxCS.Name = "grboxCS"
        Me.grboxCS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grboxCS.Size = New System.Drawing.Size(205, 57)
        Me.grboxCS.TabIndex = 7
        Me.grboxCS.TabStop = False
        Me.grboxCS.Text = "ابر داخل سینوپ"
        '
        'combo8Nh
        '
        Me.combo8Nh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.combo8Nh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo8Nh.FormattingEnabled = True
        Me.combo8Nh.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.combo8Nh.Location = New System.Drawing.Point(35, 31)
        Me.combo8Nh.MaxLength = 1
        Me.combo8Nh.Name = "combo8Nh"
        Me.combo8Nh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo8Nh.Size = New System.Drawing.Size(44, 21)
        Me.combo8Nh.TabIndex = 51
        '
        'Label132
        '
        Me.Label132.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(163, 17)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(19, 11)
        Me.Label132.TabIndex = 24
        Me.Label132.Text = "CH"
        '
        'Label131
        '
        Me.Label131.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(122, 17)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(20, 11)
        Me.Label131.TabIndex = 23
        Me.Label131.Text = "CM"
        '
        'Label81
        '
        Me.Label81.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(83, 17)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(16, 11)
        Me.Label81.TabIndex = 22
        Me.Label81.Text = "CL"
        '
        'combo8CH
        '
        Me.combo8CH.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.combo8CH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo8CH.Enabled = False
        Me.combo8CH.FormattingEnabled = True
        Me.combo8CH.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/"})
        Me.combo8CH.Location = New System.Drawing.Point(157, 31)
        Me.combo8CH.Name = "combo8CH"
        Me.combo8CH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo8CH.Size = New System.Drawing.Size(35, 19)
        Me.combo8CH.TabIndex = 39
        Me.combo8CH.TabStop = False
        '
        'combo8CM
        '
        Me.combo8CM.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.combo8CM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo8CM.Enabled = False
        Me.combo8CM.FormattingEnabled = True
        Me.combo8CM.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/"})
        Me.combo8CM.Location = New System.Drawing.Point(119, 31)
        Me.combo8CM.Name = "combo8CM"
        Me.combo8CM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo8CM.Size = New System.Drawing.Size(35, 19)
        Me.combo8CM.TabIndex = 38
        Me.combo8CM.TabStop = False
        '
        'combo8CL
        '
        Me.combo8CL.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.combo8CL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo8CL.Enabled = False
        Me.combo8CL.FormattingEnabled = True
        Me.combo8CL.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/"})
        Me.combo8CL.Location = New System.Drawing.Point(81, 31)
        Me.combo8CL.Name = "combo8CL"
        Me.combo8CL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo8CL.Size = New System.Drawing.Size(35, 19)
        Me.combo8CL.TabIndex = 37
        Me.combo8CL.TabStop = False
        '
        'Label79
        '
        Me.Label79.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label79.AutoSize = True
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label79.Location = New System.Drawing.Point(14, 31)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(18, 18)
        Me.Label79.TabIndex = 17
        Me.Label79.Text = "8"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(44, 17)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(17, 11)
        Me.Label80.TabIndex = 16
        Me.Label80.Text = "Nh"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtSynop)
        Me.Panel2.Controls.Add(Me.chbxSending)
        Me.Panel2.Controls.Add(Me.chbxBufr)
        Me.Panel2.Controls.Add(Me.grRad2)
        Me.Panel2.Controls.Add(Me.btnSendSyn)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnSynop)
        Me.Panel2.Controls.Add(Me.radio4)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.radio3)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.grboxCL)
        Me.Panel2.Controls.Add(Me.grboxCM)
        Me.Panel2.Controls.Add(Me.grboxCH)
        Me.Panel2.Controls.Add(Me.GroupBox9)
        Me.Panel2.Controls.Add(Me.grboxEvaporation)
        Me.Panel2.Controls.Add(Me.GroupBox11)
        Me.Panel2.Controls.Add(Me.GroupBox12)
        Me.Panel2.Controls.Add(Me.GroupBox13)
        Me.Panel2.Controls.Add(Me.grboxCS)
        Me.Panel2.Controls.Add(Me.GroupBox14)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1021, 638)
        Me.Panel2.TabIndex = 2000
        '
        'txtSynop
        '
        Me.txtSynop.BackColor = System.Drawing.Color.LightBlue
        Me.txtSynop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSynop.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSynop.Location = New System.Drawing.Point(7, 554)
        Me.txtSynop.Multiline = True
        Me.txtSynop.Name = "txtSynop"
        Me.txtSynop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSynop.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSynop.Size = New System.Drawing.Size(837, 84)
        Me.txtSynop.TabIndex = 111
        '
        'chbxSending
        '
        Me.chbxSending.AutoSize = True
        Me.chbxSending.Checked = True
        Me.chbxSending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSending.Location = New System.Drawing.Point(932, 622)
        Me.chbxSending.Name = "chbxSending"
        Me.chbxSending.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxSending.Size = New System.Drawing.Size(78, 17)
        Me.chbxSending.TabIndex = 105
        Me.chbxSending.Text = "ارسال شود"
        Me.chbxSending.UseVisualStyleBackColor = True
        '
        'chbxBufr
        '
        Me.chbxBufr.AutoSize = True
        Me.chbxBufr.Location = New System.Drawing.Point(939, 556)
        Me.chbxBufr.Name = "chbxBufr"
        Me.chbxBufr.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxBufr.Size = New System.Drawing.Size(71, 17)
        Me.chbxBufr.TabIndex = 102
        Me.chbxBufr.Text = "ذخیره بافر"
        Me.chbxBufr.UseVisualStyleBackColor = True
        '
        'grRad2
        '
        Me.grRad2.BackColor = System.Drawing.Color.Transparent
        Me.grRad2.Controls.Add(Me.txtSunshine)
        Me.grRad2.Controls.Add(Me.Label64)
        Me.grRad2.Controls.Add(Me.Label111)
        Me.grRad2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grRad2.Location = New System.Drawing.Point(508, 395)
        Me.grRad2.Name = "grRad2"
        Me.grRad2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grRad2.Size = New System.Drawing.Size(208, 50)
        Me.grRad2.TabIndex = 14
        Me.grRad2.TabStop = False
        Me.grRad2.Text = "ساعات آفتابی"
        '
        'btnSendSyn
        '
        Me.btnSendSyn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSendSyn.Location = New System.Drawing.Point(850, 577)
        Me.btnSendSyn.Name = "btnSendSyn"
        Me.btnSendSyn.Size = New System.Drawing.Size(82, 21)
        Me.btnSendSyn.TabIndex = 108
        Me.btnSendSyn.Text = "ذخیره و ارسال "
        Me.btnSendSyn.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button8.Location = New System.Drawing.Point(850, 600)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(82, 21)
        Me.Button8.TabIndex = 109
        Me.Button8.Text = "پاک کن"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'btnSynop
        '
        Me.btnSynop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSynop.Location = New System.Drawing.Point(850, 555)
        Me.btnSynop.Name = "btnSynop"
        Me.btnSynop.Size = New System.Drawing.Size(82, 21)
        Me.btnSynop.TabIndex = 106
        Me.btnSynop.Text = "تولید گزارش"
        Me.btnSynop.UseVisualStyleBackColor = True
        '
        'radio4
        '
        Me.radio4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.radio4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.radio4.Checked = True
        Me.radio4.Cursor = System.Windows.Forms.Cursors.Default
        Me.radio4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.radio4.Location = New System.Drawing.Point(929, 596)
        Me.radio4.Name = "radio4"
        Me.radio4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radio4.Size = New System.Drawing.Size(81, 27)
        Me.radio4.TabIndex = 104
        Me.radio4.TabStop = True
        Me.radio4.Text = "بافر نسخه 4"
        Me.radio4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radio4.UseVisualStyleBackColor = False
        '
        'radio3
        '
        Me.radio3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.radio3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.radio3.Cursor = System.Windows.Forms.Cursors.Default
        Me.radio3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.radio3.Location = New System.Drawing.Point(930, 572)
        Me.radio3.Name = "radio3"
        Me.radio3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radio3.Size = New System.Drawing.Size(80, 27)
        Me.radio3.TabIndex = 103
        Me.radio3.TabStop = True
        Me.radio3.Text = "بافر نسخه 3"
        Me.radio3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radio3.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel3.Controls.Add(Me.lblDT)
        Me.Panel3.Controls.Add(Me.Label67)
        Me.Panel3.Controls.Add(Me.btnMohasebati)
        Me.Panel3.Controls.Add(Me.btnRefresh)
        Me.Panel3.Controls.Add(Me.lblupdateDateTime)
        Me.Panel3.Controls.Add(Me.Label133)
        Me.Panel3.Controls.Add(Me.chkCoastal)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.Splitter2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1021, 24)
        Me.Panel3.TabIndex = 2000
        '
        'lblDT
        '
        Me.lblDT.AutoSize = True
        Me.lblDT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDT.Location = New System.Drawing.Point(356, 6)
        Me.lblDT.Name = "lblDT"
        Me.lblDT.Size = New System.Drawing.Size(19, 13)
        Me.lblDT.TabIndex = 2032
        Me.lblDT.Text = "..."
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(160, 5)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label67.Size = New System.Drawing.Size(139, 13)
        Me.Label67.TabIndex = 2031
        Me.Label67.Text = "زمان انتظار برای باز شدن فرم"
        '
        'btnMohasebati
        '
        Me.btnMohasebati.Location = New System.Drawing.Point(793, 0)
        Me.btnMohasebati.Name = "btnMohasebati"
        Me.btnMohasebati.Size = New System.Drawing.Size(75, 24)
        Me.btnMohasebati.TabIndex = 2030
        Me.btnMohasebati.Text = "محاسباتی"
        Me.btnMohasebati.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(9, 1)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(123, 21)
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "بروز رسانی سنسورها"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lblupdateDateTime
        '
        Me.lblupdateDateTime.AutoSize = True
        Me.lblupdateDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblupdateDateTime.Location = New System.Drawing.Point(611, 4)
        Me.lblupdateDateTime.Name = "lblupdateDateTime"
        Me.lblupdateDateTime.Size = New System.Drawing.Size(19, 13)
        Me.lblupdateDateTime.TabIndex = 165
        Me.lblupdateDateTime.Text = "..."
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(496, 7)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label133.Size = New System.Drawing.Size(0, 13)
        Me.Label133.TabIndex = 164
        '
        'chkCoastal
        '
        Me.chkCoastal.AutoSize = True
        Me.chkCoastal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCoastal.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkCoastal.Location = New System.Drawing.Point(910, 0)
        Me.chkCoastal.Name = "chkCoastal"
        Me.chkCoastal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCoastal.Size = New System.Drawing.Size(98, 24)
        Me.chkCoastal.TabIndex = 1
        Me.chkCoastal.Text = "سینوپ ساحلی"
        Me.chkCoastal.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(1008, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 24)
        Me.Splitter1.TabIndex = 153
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Location = New System.Drawing.Point(1018, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 24)
        Me.Splitter2.TabIndex = 154
        Me.Splitter2.TabStop = False
        '
        'lblstatus
        '
        Me.lblstatus.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(484, 665)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(20, 16)
        Me.lblstatus.TabIndex = 2002
        Me.lblstatus.Text = "..."
        '
        'lblToolTip
        '
        Me.lblToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblToolTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToolTip.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblToolTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToolTip.ForeColor = System.Drawing.Color.Green
        Me.lblToolTip.Location = New System.Drawing.Point(501, 330)
        Me.lblToolTip.Name = "lblToolTip"
        Me.lblToolTip.Padding = New System.Windows.Forms.Padding(1)
        Me.lblToolTip.Size = New System.Drawing.Size(18, 25)
        Me.lblToolTip.TabIndex = 2003
        Me.lblToolTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblToolTip.Visible = False
        '
        'frmSynop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(1021, 684)
        Me.Controls.Add(Me.lblToolTip)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSynop"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "سینوپ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grboxCL.ResumeLayout(False)
        Me.grboxCL.PerformLayout()
        Me.grboxCH.ResumeLayout(False)
        Me.grboxCH.PerformLayout()
        Me.grboxCM.ResumeLayout(False)
        Me.grboxCM.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.pnlSnow.ResumeLayout(False)
        Me.pnlSnow.PerformLayout()
        Me.grboxEvaporation.ResumeLayout(False)
        Me.grboxEvaporation.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.grboxMaxWind24.ResumeLayout(False)
        Me.grboxMaxWind24.PerformLayout()
        Me.grboxCS.ResumeLayout(False)
        Me.grboxCS.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grRad2.ResumeLayout(False)
        Me.grRad2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
