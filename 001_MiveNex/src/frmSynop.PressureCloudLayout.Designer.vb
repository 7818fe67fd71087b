Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtPressureChangeValue)
        Me.GroupBox4.Controls.Add(Me.txtPressureChange)
        Me.GroupBox4.Controls.Add(Me.txtAg)
        Me.GroupBox4.Controls.Add(Me.txtQNH)
        Me.GroupBox4.Controls.Add(Me.txtQFF)
        Me.GroupBox4.Controls.Add(Me.txtAirPressure)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label95)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(258, 103)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox4.Size = New System.Drawing.Size(758, 106)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "فشار هوا"
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Teal
        Me.Label125.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.White
        Me.Label125.Location = New System.Drawing.Point(445, 36)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(53, 13)
        Me.Label125.TabIndex = 58
        Me.Label125.Text = "هکتو پاسکال"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(498, 18)
        Me.Label126.Name = "Label126"
        Me.Label126.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label126.Size = New System.Drawing.Size(31, 22)
        Me.Label126.TabIndex = 57
        Me.Label126.Text = "مقدار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "تصحیح"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQFE_COR
        '
        Me.txtQFE_COR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQFE_COR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQFE_COR.Location = New System.Drawing.Point(445, 18)
        Me.txtQFE_COR.MaxLength = 6
        Me.txtQFE_COR.Name = "txtQFE_COR"
        Me.txtQFE_COR.ReadOnly = True
        Me.txtQFE_COR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFE_COR.Size = New System.Drawing.Size(53, 20)
        Me.txtQFE_COR.TabIndex = 21
        Me.txtQFE_COR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Teal
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.White
        Me.Label123.Location = New System.Drawing.Point(662, 36)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(53, 13)
        Me.Label123.TabIndex = 55
        Me.Label123.Text = "سلسیوس"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(715, 18)
        Me.Label124.Name = "Label124"
        Me.Label124.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label124.Size = New System.Drawing.Size(32, 22)
        Me.Label124.TabIndex = 54
        Me.Label124.Text = "دمای" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "پیوست"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAssignetTemp
        '
        Me.txtAssignetTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAssignetTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignetTemp.Location = New System.Drawing.Point(662, 18)
        Me.txtAssignetTemp.MaxLength = 6
        Me.txtAssignetTemp.Name = "txtAssignetTemp"
        Me.txtAssignetTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignetTemp.Size = New System.Drawing.Size(53, 20)
        Me.txtAssignetTemp.TabIndex = 19
        Me.txtAssignetTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Teal
        Me.Label121.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.White
        Me.Label121.Location = New System.Drawing.Point(559, 36)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(53, 13)
        Me.Label121.TabIndex = 52
        Me.Label121.Text = "هکتو پاسکال"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(612, 16)
        Me.Label122.Name = "Label122"
        Me.Label122.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label122.Size = New System.Drawing.Size(29, 33)
        Me.Label122.TabIndex = 51
        Me.Label122.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "خوانده" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "شده"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtReadPressure
        '
        Me.txtReadPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReadPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReadPressure.Location = New System.Drawing.Point(559, 18)
        Me.txtReadPressure.MaxLength = 6
        Me.txtReadPressure.Name = "txtReadPressure"
        Me.txtReadPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReadPressure.Size = New System.Drawing.Size(53, 20)
        Me.txtReadPressure.TabIndex = 20
        Me.txtReadPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(461, 68)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(52, 21)
        Me.Button11.TabIndex = 28
        Me.Button11.Text = "راهنما"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Teal
        Me.Label103.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.White
        Me.Label103.Location = New System.Drawing.Point(337, 80)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(53, 13)
        Me.Label103.TabIndex = 48
        Me.Label103.Text = "هکتو پاسکال"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Teal
        Me.Label102.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.White
        Me.Label102.Location = New System.Drawing.Point(219, 83)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(53, 13)
        Me.Label102.TabIndex = 47
        Me.Label102.Text = "هکتو پاسکال"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Teal
        Me.Label101.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.White
        Me.Label101.Location = New System.Drawing.Point(112, 85)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(53, 13)
        Me.Label101.TabIndex = 46
        Me.Label101.Text = "هکتو پاسکال"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Teal
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.White
        Me.Label100.Location = New System.Drawing.Point(12, 85)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(51, 13)
        Me.Label100.TabIndex = 45
        Me.Label100.Text = "متر"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Teal
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(13, 40)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(51, 13)
        Me.Label99.TabIndex = 44
        Me.Label99.Text = "اینچ جیوه"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Teal
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(112, 39)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(53, 13)
        Me.Label98.TabIndex = 43
        Me.Label98.Text = "هکتو پاسکال"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Teal
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(219, 39)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(53, 13)
        Me.Label97.TabIndex = 42
        Me.Label97.Text = "هکتو پاسکال"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Teal
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(338, 36)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(52, 13)
        Me.Label96.TabIndex = 41
        Me.Label96.Text = "هکتو پاسکال"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(390, 60)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label78.Size = New System.Drawing.Size(47, 33)
        Me.Label78.TabIndex = 39
        Me.Label78.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "سه ساعت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "گذشته"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(272, 62)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label77.Size = New System.Drawing.Size(41, 33)
        Me.Label77.TabIndex = 38
        Me.Label77.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "دو ساعت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "گذشته"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPressure1h
        '
        Me.txtPressure1h.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPressure1h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressure1h.Location = New System.Drawing.Point(112, 67)
        Me.txtPressure1h.MaxLength = 6
        Me.txtPressure1h.Name = "txtPressure1h"
        Me.txtPressure1h.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure1h.Size = New System.Drawing.Size(53, 20)
        Me.txtPressure1h.TabIndex = 31
        Me.txtPressure1h.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPressure2h
        '
        Me.txtPressure2h.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPressure2h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressure2h.Location = New System.Drawing.Point(219, 65)
        Me.txtPressure2h.MaxLength = 6
        Me.txtPressure2h.Name = "txtPressure2h"
        Me.txtPressure2h.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure2h.Size = New System.Drawing.Size(53, 20)
        Me.txtPressure2h.TabIndex = 30
        Me.txtPressure2h.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPressure3h
        '
        Me.txtPressure3h.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPressure3h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressure3h.Location = New System.Drawing.Point(337, 62)
        Me.txtPressure3h.MaxLength = 6
        Me.txtPressure3h.Name = "txtPressure3h"
        Me.txtPressure3h.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure3h.Size = New System.Drawing.Size(53, 20)
        Me.txtPressure3h.TabIndex = 29
        Me.txtPressure3h.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(166, 65)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label76.Size = New System.Drawing.Size(45, 33)
        Me.Label76.TabIndex = 34
        Me.Label76.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "یک ساعت" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "گذشته"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtHeightOf850
        '
        Me.txtHeightOf850.BackColor = System.Drawing.Color.PaleGreen
        Me.txtHeightOf850.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeightOf850.Location = New System.Drawing.Point(12, 67)
        Me.txtHeightOf850.MaxLength = 6
        Me.txtHeightOf850.Name = "txtHeightOf850"
        Me.txtHeightOf850.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeightOf850.Size = New System.Drawing.Size(51, 20)
        Me.txtHeightOf850.TabIndex = 32
        Me.txtHeightOf850.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(65, 71)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 22)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "ارتفاع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "850"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPressureChangeValue
        '
        Me.txtPressureChangeValue.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPressureChangeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureChangeValue.Location = New System.Drawing.Point(664, 63)
        Me.txtPressureChangeValue.MaxLength = 4
        Me.txtPressureChangeValue.Name = "txtPressureChangeValue"
        Me.txtPressureChangeValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureChangeValue.Size = New System.Drawing.Size(51, 20)
        Me.txtPressureChangeValue.TabIndex = 26
        Me.txtPressureChangeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPressureChange
        '
        Me.txtPressureChange.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPressureChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureChange.Location = New System.Drawing.Point(513, 68)
        Me.txtPressureChange.MaxLength = 1
        Me.txtPressureChange.Name = "txtPressureChange"
        Me.txtPressureChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureChange.Size = New System.Drawing.Size(48, 20)
        Me.txtPressureChange.TabIndex = 27
        Me.txtPressureChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAg
        '
        Me.txtAg.BackColor = System.Drawing.Color.Thistle
        Me.txtAg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAg.Location = New System.Drawing.Point(12, 22)
        Me.txtAg.MaxLength = 5
        Me.txtAg.Name = "txtAg"
        Me.txtAg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAg.Size = New System.Drawing.Size(53, 20)
        Me.txtAg.TabIndex = 25
        Me.txtAg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQNH
        '
        Me.txtQNH.BackColor = System.Drawing.Color.Thistle
        Me.txtQNH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQNH.Location = New System.Drawing.Point(112, 21)
        Me.txtQNH.MaxLength = 6
        Me.txtQNH.Name = "txtQNH"
        Me.txtQNH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH.Size = New System.Drawing.Size(53, 20)
        Me.txtQNH.TabIndex = 24
        Me.txtQNH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQFF
        '
        Me.txtQFF.BackColor = System.Drawing.Color.PaleGreen
        Me.txtQFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQFF.Location = New System.Drawing.Point(219, 21)
        Me.txtQFF.MaxLength = 6
        Me.txtQFF.Name = "txtQFF"
        Me.txtQFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFF.Size = New System.Drawing.Size(53, 20)
        Me.txtQFF.TabIndex = 23
        Me.txtQFF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAirPressure
        '
        Me.txtAirPressure.BackColor = System.Drawing.Color.PaleGreen
        Me.txtAirPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirPressure.Location = New System.Drawing.Point(337, 18)
        Me.txtAirPressure.MaxLength = 6
        Me.txtAirPressure.Name = "txtAirPressure"
        Me.txtAirPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirPressure.Size = New System.Drawing.Size(53, 20)
        Me.txtAirPressure.TabIndex = 22
        Me.txtAirPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(716, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label19.Size = New System.Drawing.Size(32, 33)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "مقدار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "تغییرات" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "فشار"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(563, 71)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label21.Size = New System.Drawing.Size(75, 11)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "نحوه تغییرات فشار"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(66, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 22)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "QNH"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(166, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label25.Size = New System.Drawing.Size(27, 22)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "QNH"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(391, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label26.Size = New System.Drawing.Size(25, 22)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "QFE"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(273, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label29.Size = New System.Drawing.Size(25, 22)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "فشار" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "QFF"
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Teal
        Me.Label95.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(664, 81)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(51, 13)
        Me.Label95.TabIndex = 40
        Me.Label95.Text = "هکتو پاسکال"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrecipitation_6
        '
        Me.txtPrecipitation_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecipitation_6.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPrecipitation_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecipitation_6.Location = New System.Drawing.Point(8, 58)
        Me.txtPrecipitation_6.MaxLength = 5
        Me.txtPrecipitation_6.Name = "txtPrecipitation_6"
        Me.txtPrecipitation_6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrecipitation_6.Size = New System.Drawing.Size(41, 20)
        Me.txtPrecipitation_6.TabIndex = 40
        Me.txtPrecipitation_6.Text = "0"
        Me.txtPrecipitation_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'comboPrecipitation_6
        '
        Me.comboPrecipitation_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.comboPrecipitation_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboPrecipitation_6.FormattingEnabled = True
        Me.comboPrecipitation_6.Items.AddRange(New Object() {"00-06", "06-12", "12-18", "18-24"})
        Me.comboPrecipitation_6.Location = New System.Drawing.Point(55, 57)
        Me.comboPrecipitation_6.Name = "comboPrecipitation_6"
        Me.comboPrecipitation_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboPrecipitation_6.Size = New System.Drawing.Size(54, 21)
        Me.comboPrecipitation_6.TabIndex = 2
        Me.comboPrecipitation_6.TabStop = False
        '
        'txtPrecipitation_3
        '
        Me.txtPrecipitation_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecipitation_3.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPrecipitation_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecipitation_3.Location = New System.Drawing.Point(8, 29)
        Me.txtPrecipitation_3.MaxLength = 5
        Me.txtPrecipitation_3.Name = "txtPrecipitation_3"
        Me.txtPrecipitation_3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrecipitation_3.Size = New System.Drawing.Size(41, 20)
        Me.txtPrecipitation_3.TabIndex = 39
        Me.txtPrecipitation_3.Text = "0"
        Me.txtPrecipitation_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'comboPrecipitation_3
        '
        Me.comboPrecipitation_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.comboPrecipitation_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboPrecipitation_3.FormattingEnabled = True
        Me.comboPrecipitation_3.Items.AddRange(New Object() {"00-03", "03-06", "06-09", "09-12", "12-15", "15-18", "18-21", "21-24"})
        Me.comboPrecipitation_3.Location = New System.Drawing.Point(55, 29)
        Me.comboPrecipitation_3.Name = "comboPrecipitation_3"
        Me.comboPrecipitation_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboPrecipitation_3.Size = New System.Drawing.Size(54, 21)
        Me.comboPrecipitation_3.TabIndex = 2000
        Me.comboPrecipitation_3.TabStop = False
        '
        'txtPrecipitation_24
        '
        Me.txtPrecipitation_24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecipitation_24.BackColor = System.Drawing.Color.PaleGreen
        Me.txtPrecipitation_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecipitation_24.Location = New System.Drawing.Point(8, 85)
        Me.txtPrecipitation_24.MaxLength = 5
        Me.txtPrecipitation_24.Name = "txtPrecipitation_24"
        Me.txtPrecipitation_24.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrecipitation_24.Size = New System.Drawing.Size(101, 20)
        Me.txtPrecipitation_24.TabIndex = 41
        Me.txtPrecipitation_24.Text = "0"
        Me.txtPrecipitation_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(110, 79)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label22.Size = New System.Drawing.Size(104, 22)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "مجموع بارندگی 24 ساعته" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     (06 تا 06) (میلیمتر)"
        '
        'lbl6mm
        '
        Me.lbl6mm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl6mm.AutoSize = True
        Me.lbl6mm.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6mm.Location = New System.Drawing.Point(112, 53)
        Me.lbl6mm.Name = "lbl6mm"
        Me.lbl6mm.Size = New System.Drawing.Size(99, 22)
        Me.lbl6mm.TabIndex = 105
        Me.lbl6mm.Text = "مجموع بارندگی 6 ساعته" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           (میلیمتر)"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(113, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(99, 22)
        Me.Label27.TabIndex = 104
        Me.Label27.Text = "مجموع بارندگی 3 ساعته" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           (میلیمتر)"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.lbl6mm)
        Me.GroupBox5.Controls.Add(Me.txtPrecipitation_6)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.comboPrecipitation_6)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.txtPrecipitation_3)
        Me.GroupBox5.Controls.Add(Me.txtPrecipitation_24)
        Me.GroupBox5.Controls.Add(Me.comboPrecipitation_3)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(3, 209)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox5.Size = New System.Drawing.Size(249, 116)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "بارندگی"
        '
        'grboxCL
        '
        Me.grboxCL.BackColor = System.Drawing.Color.Transparent
        Me.grboxCL.Controls.Add(Me.combo_CL3)
        Me.grboxCL.Controls.Add(Me.combo_CL2)
        Me.grboxCL.Controls.Add(Me.combo_CL1)
        Me.grboxCL.Controls.Add(Me.Label82)
        Me.grboxCL.Controls.Add(Me.Label86)
        Me.grboxCL.Controls.Add(Me.Label87)
        Me.grboxCL.Controls.Add(Me.comboCL3)
        Me.grboxCL.Controls.Add(Me.Label63)
        Me.grboxCL.Controls.Add(Me.comboCL2)
        Me.grboxCL.Controls.Add(Me.txtCLh3)
        Me.grboxCL.Controls.Add(Me.Label62)
        Me.grboxCL.Controls.Add(Me.txtCL2)
        Me.grboxCL.Controls.Add(Me.txtCLh2)
        Me.grboxCL.Controls.Add(Me.Label61)
        Me.grboxCL.Controls.Add(Me.txtCL3)
        Me.grboxCL.Controls.Add(Me.txtCL1)
        Me.grboxCL.Controls.Add(Me.txtCLh1)
        Me.grboxCL.Controls.Add(Me.comboCL1)
        Me.grboxCL.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grboxCL.Location = New System.Drawing.Point(258, 209)
        Me.grboxCL.Name = "grboxCL"
        Me.grboxCL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grboxCL.Size = New System.Drawing.Size(251, 116)
        Me.grboxCL.TabIndex = 6
        Me.grboxCL.TabStop = False
        Me.grboxCL.Text = "ابر پایین"
        '
        'combo_CL3
        '
        Me.combo_CL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.combo_CL3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_CL3.FormattingEnabled = True
        Me.combo_CL3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.combo_CL3.Location = New System.Drawing.Point(147, 86)
        Me.combo_CL3.MaxLength = 1
        Me.combo_CL3.Name = "combo_CL3"
        Me.combo_CL3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo_CL3.Size = New System.Drawing.Size(57, 19)
        Me.combo_CL3.TabIndex = 48
        '
        'combo_CL2
        '
        Me.combo_CL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.combo_CL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_CL2.FormattingEnabled = True
        Me.combo_CL2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.combo_CL2.Location = New System.Drawing.Point(147, 60)
        Me.combo_CL2.MaxLength = 1
        Me.combo_CL2.Name = "combo_CL2"
        Me.combo_CL2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo_CL2.Size = New System.Drawing.Size(57, 19)
        Me.combo_CL2.TabIndex = 45
        '
        'combo_CL1
        '
        Me.combo_CL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.combo_CL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_CL1.FormattingEnabled = True
        Me.combo_CL1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.combo_CL1.Location = New System.Drawing.Point(146, 31)
        Me.combo_CL1.MaxLength = 1
        Me.combo_CL1.Name = "combo_CL1"
        Me.combo_CL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo_CL1.Size = New System.Drawing.Size(58, 19)
        Me.combo_CL1.TabIndex = 42
        '
        'Label82
        '
        Me.Label82.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(215, 37)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(26, 11)
        Me.Label82.TabIndex = 19
        Me.Label82.Text = "لایه 1"
        '
        'Label86
        '
        Me.Label86.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(215, 64)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(26, 11)
        Me.Label86.TabIndex = 20
        Me.Label86.Text = "لایه 2"
        '
        'Label87
        '
        Me.Label87.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(216, 93)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(26, 11)
        Me.Label87.TabIndex = 21
        Me.Label87.Text = "لایه 3"
        '
        'comboCL3
        '
        Me.comboCL3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.comboCL3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCL3.Enabled = False
        Me.comboCL3.FormattingEnabled = True
        Me.comboCL3.Items.AddRange(New Object() {"-", "CU1", "CU2", "CB3", "SC4", "SC5", "ST6", "FS,FC7", "CU,SC8", "CB9", "/"})
        Me.comboCL3.Location = New System.Drawing.Point(81, 87)
        Me.comboCL3.Name = "comboCL3"
        Me.comboCL3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCL3.Size = New System.Drawing.Size(59, 19)
        Me.comboCL3.TabIndex = 49
        '
        'Label63
        '
        Me.Label63.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(8, 19)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label63.Size = New System.Drawing.Size(44, 11)
        Me.Label63.TabIndex = 4
        Me.Label63.Text = "ارتفاع(متر)"
        '
        'comboCL2
        '
        Me.comboCL2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.comboCL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCL2.Enabled = False
        Me.comboCL2.FormattingEnabled = True
        Me.comboCL2.Items.AddRange(New Object() {"-", "CU1", "CU2", "CB3", "SC4", "SC5", "ST6", "FS,FC7", "CU,SC8", "CB9", "/"})
        Me.comboCL2.Location = New System.Drawing.Point(81, 60)
        Me.comboCL2.Name = "comboCL2"
        Me.comboCL2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCL2.Size = New System.Drawing.Size(59, 19)
        Me.comboCL2.TabIndex = 46
        '
        'txtCLh3
        '
        Me.txtCLh3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCLh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCLh3.Enabled = False
        Me.txtCLh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCLh3.Location = New System.Drawing.Point(3, 86)
        Me.txtCLh3.MaxLength = 4
        Me.txtCLh3.Name = "txtCLh3"
        Me.txtCLh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCLh3.Size = New System.Drawing.Size(72, 20)
        Me.txtCLh3.TabIndex = 50
        Me.txtCLh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(104, 17)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(17, 11)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "نوع"
        '
        'txtCL2
        '
        Me.txtCL2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCL2.Location = New System.Drawing.Point(146, 60)
        Me.txtCL2.MaxLength = 1
        Me.txtCL2.Name = "txtCL2"
        Me.txtCL2.Size = New System.Drawing.Size(57, 18)
        Me.txtCL2.TabIndex = 40
        Me.txtCL2.Visible = False
        '
        'txtCLh2
        '
        Me.txtCLh2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCLh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCLh2.Enabled = False
        Me.txtCLh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCLh2.Location = New System.Drawing.Point(3, 60)
        Me.txtCLh2.MaxLength = 4
        Me.txtCLh2.Name = "txtCLh2"
        Me.txtCLh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCLh2.Size = New System.Drawing.Size(71, 20)
        Me.txtCLh2.TabIndex = 47
        Me.txtCLh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(160, 17)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(25, 11)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = "مقدار"
        '
        'txtCL3
        '
        Me.txtCL3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCL3.Location = New System.Drawing.Point(146, 87)
        Me.txtCL3.MaxLength = 1
        Me.txtCL3.Name = "txtCL3"
        Me.txtCL3.Size = New System.Drawing.Size(58, 18)
        Me.txtCL3.TabIndex = 43
        Me.txtCL3.Visible = False
        '
        'txtCL1
        '
        Me.txtCL1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCL1.Location = New System.Drawing.Point(146, 33)
        Me.txtCL1.MaxLength = 1
        Me.txtCL1.Name = "txtCL1"
        Me.txtCL1.Size = New System.Drawing.Size(57, 18)
        Me.txtCL1.TabIndex = 37
        Me.txtCL1.Visible = False
        '
        'txtCLh1
        '
        Me.txtCLh1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCLh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCLh1.Enabled = False
        Me.txtCLh1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCLh1.Location = New System.Drawing.Point(3, 33)
        Me.txtCLh1.MaxLength = 4
        Me.txtCLh1.Name = "txtCLh1"
        Me.txtCLh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCLh1.Size = New System.Drawing.Size(71, 20)
        Me.txtCLh1.TabIndex = 44
        Me.txtCLh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'comboCL1
        '
        Me.comboCL1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.comboCL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCL1.Enabled = False
        Me.comboCL1.FormattingEnabled = True
        Me.comboCL1.Items.AddRange(New Object() {"-", "CU1", "CU2", "CB3", "SC4", "SC5", "ST6", "FS,FC7", "CU,SC8", "CB9", "/"})
        Me.comboCL1.Location = New System.Drawing.Point(81, 33)
        Me.comboCL1.Name = "comboCL1"
        Me.comboCL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCL1.Size = New System.Drawing.Size(59, 19)
        Me.comboCL1.TabIndex = 43
        '
        'txtCHh
        '
        Me.txtCHh.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCHh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCHh.Enabled = False
        Me.txtCHh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCHh.Location = New System.Drawing.Point(14, 27)
        Me.txtCHh.MaxLength = 4
        Me.txtCHh.Name = "txtCHh"
        Me.txtCHh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCHh.Size = New System.Drawing.Size(59, 20)
        Me.txtCHh.TabIndex = 57
        Me.txtCHh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCH
        '
        Me.txtCH.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCH.Location = New System.Drawing.Point(138, 28)
        Me.txtCH.MaxLength = 1
        Me.txtCH.Name = "txtCH"
        Me.txtCH.Size = New System.Drawing.Size(63, 18)
        Me.txtCH.TabIndex = 49
        Me.txtCH.Visible = False
        '
        'grboxCH
        '
        Me.grboxCH.BackColor = System.Drawing.Color.Transparent
        Me.grboxCH.Controls.Add(Me.comboCH)
        Me.grboxCH.Controls.Add(Me.combo_CH)
        Me.grboxCH.Controls.Add(Me.txtCHh)
        Me.grboxCH.Controls.Add(Me.txtCH)
        Me.grboxCH.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grboxCH.Location = New System.Drawing.Point(510, 323)
        Me.grboxCH.Name = "grboxCH"
        Me.grboxCH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grboxCH.Size = New System.Drawing.Size(207, 69)
        Me.grboxCH.TabIndex = 9
        Me.grboxCH.TabStop = False
        Me.grboxCH.Text = "ابر بالا"
        '
        'comboCH
        '
        Me.comboCH.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.comboCH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCH.Enabled = False
        Me.comboCH.FormattingEnabled = True
        Me.comboCH.Items.AddRange(New Object() {"-", "CI1", "CI2", "CI3", "CI4", "CS5", "CS6", "CS7", "CS8", "CC9", "/"})
        Me.comboCH.Location = New System.Drawing.Point(76, 27)
        Me.comboCH.Name = "comboCH"
        Me.comboCH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCH.Size = New System.Drawing.Size(61, 19)
        Me.comboCH.TabIndex = 56
        '
        'combo_CH
        '
        Me.combo_CH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.combo_CH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_CH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_CH.FormattingEnabled = True
        Me.combo_CH.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.combo_CH.Location = New System.Drawing.Point(139, 26)
        Me.combo_CH.MaxLength = 1
        Me.combo_CH.Name = "combo_CH"
        Me.combo_CH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo_CH.Size = New System.Drawing.Size(62, 21)
        Me.combo_CH.TabIndex = 55
        '
        'comboCM
        '
        Me.comboCM.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.comboCM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCM.Enabled = False
        Me.comboCM.FormattingEnabled = True
        Me.comboCM.Items.AddRange(New Object() {"-", "AS1", "AS2", "NS2", "AC3", "AC4", "AC5", "AC6", "AC7", "AC,AS7", "AC8", "AC9", "/"})
        Me.comboCM.Location = New System.Drawing.Point(74, 24)
        Me.comboCM.Name = "comboCM"
        Me.comboCM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comboCM.Size = New System.Drawing.Size(61, 21)
        Me.comboCM.TabIndex = 53
        '
        'txtCM
        '
        Me.txtCM.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCM.Location = New System.Drawing.Point(136, 24)
        Me.txtCM.MaxLength = 1
        Me.txtCM.Name = "txtCM"
        Me.txtCM.Size = New System.Drawing.Size(63, 21)
        Me.txtCM.TabIndex = 46
        Me.txtCM.Visible = False
        '
        'txtCMh
        '
        Me.txtCMh.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCMh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCMh.Enabled = False
        Me.txtCMh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCMh.Location = New System.Drawing.Point(12, 24)
        Me.txtCMh.MaxLength = 4
        Me.txtCMh.Name = "txtCMh"
        Me.txtCMh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCMh.Size = New System.Drawing.Size(59, 20)
        Me.txtCMh.TabIndex = 54
        Me.txtCMh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grboxCM
        '
        Me.grboxCM.BackColor = System.Drawing.Color.Transparent
        Me.grboxCM.Controls.Add(Me.Label128)
        Me.grboxCM.Controls.Add(Me.Label129)
        Me.grboxCM.Controls.Add(Me.Label130)
        Me.grboxCM.Controls.Add(Me.combo_CM)
        Me.grboxCM.Controls.Add(Me.comboCM)
        Me.grboxCM.Controls.Add(Me.txtCM)
        Me.grboxCM.Controls.Add(Me.txtCMh)
        Me.grboxCM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grboxCM.Location = New System.Drawing.Point(513, 266)
        Me.grboxCM.Name = "grboxCM"
        Me.grboxCM.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grboxCM.Size = New System.Drawing.Size(205, 59)
        Me.grboxCM.TabIndex = 8
        Me.grboxCM.TabStop = False
        Me.grboxCM.Text = "ابر متوسط"
        '
        'Label128
        '
        Me.Label128.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(15, 9)
        Me.Label128.Name = "Label128"
        Me.Label128.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label128.Size = New System.Drawing.Size(56, 13)
        Me.Label128.TabIndex = 49
        Me.Label128.Text = "ارتفاع(متر)"
        '
        'Label129
        '
        Me.Label129.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(89, 9)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(22, 13)
        Me.Label129.TabIndex = 48
        Me.Label129.Text = "نوع"
        '
        'Label130
        '
        Me.Label130.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(151, 9)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(32, 13)
        Me.Label130.TabIndex = 47
        Me.Label130.Text = "مقدار"
        '
        'combo_CM
        '
        Me.combo_CM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.combo_CM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_CM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_CM.FormattingEnabled = True
        Me.combo_CM.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "/", "TR"})
        Me.combo_CM.Location = New System.Drawing.Point(137, 24)
        Me.combo_CM.MaxLength = 1
        Me.combo_CM.Name = "combo_CM"
        Me.combo_CM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combo_CM.Size = New System.Drawing.Size(62, 21)
        Me.combo_CM.TabIndex = 52
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox9.Controls.Add(Me.pnlSnow)

    End Sub

End Class
