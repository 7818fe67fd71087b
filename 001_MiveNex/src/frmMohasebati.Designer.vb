<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMohasebati
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMohasebati))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLatitude = New System.Windows.Forms.MaskedTextBox()
        Me.txtheight = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txthumidity = New System.Windows.Forms.TextBox()
        Me.txttemp12 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtAcceleration = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSaturation = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtDewpointDep = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtdensity = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtVirtual = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtMixing = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAbsolute = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSpecific = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtRelative = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtActual = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtdewpointtemp = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtHeight850 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtQFF = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtQNH2 = New System.Windows.Forms.TextBox()
        Me.lbl = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtQNH1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtQFE = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtHeight850_m = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtAssigned_Pressure = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtAssigned_temp = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txttemp = New System.Windows.Forms.TextBox()
        Me.lblDewpointtxt = New System.Windows.Forms.Label()
        Me.txtWet = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.StationToolLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(129, 364)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "محاسبه کن"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-1, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 16)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "پارامترها  را در این قسمت وارد کنید"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Salmon
        Me.Label8.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label8.Location = New System.Drawing.Point(256, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1, 538)
        Me.Label8.TabIndex = 143
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(130, 510)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.txtLatitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLatitude.Size = New System.Drawing.Size(100, 21)
        Me.txtLatitude.TabIndex = 161
        Me.txtLatitude.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'txtheight
        '
        Me.txtheight.Location = New System.Drawing.Point(130, 481)
        Me.txtheight.MaxLength = 10
        Me.txtheight.Name = "txtheight"
        Me.txtheight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtheight.Size = New System.Drawing.Size(100, 21)
        Me.txtheight.TabIndex = 159
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(10, 484)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 16)
        Me.Label10.TabIndex = 158
        Me.Label10.Text = "ارتفاع از سطح دریا:"
        '
        'txthumidity
        '
        Me.txthumidity.Location = New System.Drawing.Point(130, 241)
        Me.txthumidity.MaxLength = 10
        Me.txthumidity.Name = "txthumidity"
        Me.txthumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthumidity.Size = New System.Drawing.Size(100, 21)
        Me.txthumidity.TabIndex = 4
        '
        'txttemp12
        '
        Me.txttemp12.Location = New System.Drawing.Point(128, 116)
        Me.txttemp12.MaxLength = 10
        Me.txttemp12.Name = "txttemp12"
        Me.txttemp12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttemp12.Size = New System.Drawing.Size(100, 21)
        Me.txttemp12.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(73, 244)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "رطوبت:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(-1, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 16)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "دمای 12 ساعت قبل:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(489, 515)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 13)
        Me.Label29.TabIndex = 185
        Me.Label29.Text = "cm/sec^2"
        '
        'txtAcceleration
        '
        Me.txtAcceleration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAcceleration.Location = New System.Drawing.Point(386, 512)
        Me.txtAcceleration.MaxLength = 10
        Me.txtAcceleration.Name = "txtAcceleration"
        Me.txtAcceleration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAcceleration.Size = New System.Drawing.Size(100, 21)
        Me.txtAcceleration.TabIndex = 184
        Me.txtAcceleration.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(266, 515)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(121, 13)
        Me.Label30.TabIndex = 183
        Me.Label30.Text = "Acceleration of Gravity:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(489, 488)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 13)
        Me.Label31.TabIndex = 182
        Me.Label31.Text = "hpa"
        '
        'txtSaturation
        '
        Me.txtSaturation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaturation.Location = New System.Drawing.Point(386, 485)
        Me.txtSaturation.MaxLength = 10
        Me.txtSaturation.Name = "txtSaturation"
        Me.txtSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaturation.Size = New System.Drawing.Size(100, 21)
        Me.txtSaturation.TabIndex = 181
        Me.txtSaturation.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(292, 488)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 13)
        Me.Label32.TabIndex = 180
        Me.Label32.Text = "Saturation Deficit:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(489, 461)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(14, 13)
        Me.Label33.TabIndex = 179
        Me.Label33.Text = "C"
        '
        'txtDewpointDep
        '
        Me.txtDewpointDep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDewpointDep.Location = New System.Drawing.Point(386, 458)
        Me.txtDewpointDep.MaxLength = 10
        Me.txtDewpointDep.Name = "txtDewpointDep"
        Me.txtDewpointDep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDewpointDep.Size = New System.Drawing.Size(100, 21)
        Me.txtDewpointDep.TabIndex = 178
        Me.txtDewpointDep.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(276, 461)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(111, 13)
        Me.Label34.TabIndex = 177
        Me.Label34.Text = "DewPoint depression:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(489, 434)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 176
        Me.Label35.Text = "kg/m^3"
        '
        'txtdensity
        '
        Me.txtdensity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtdensity.Location = New System.Drawing.Point(386, 431)
        Me.txtdensity.MaxLength = 10
        Me.txtdensity.Name = "txtdensity"
        Me.txtdensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdensity.Size = New System.Drawing.Size(100, 21)
        Me.txtdensity.TabIndex = 175
        Me.txtdensity.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(311, 434)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 13)
        Me.Label36.TabIndex = 174
        Me.Label36.Text = "Density of Air:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(489, 407)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(14, 13)
        Me.Label37.TabIndex = 173
        Me.Label37.Text = "C"
        '
        'txtVirtual
        '
        Me.txtVirtual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVirtual.Location = New System.Drawing.Point(386, 404)
        Me.txtVirtual.MaxLength = 10
        Me.txtVirtual.Name = "txtVirtual"
        Me.txtVirtual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVirtual.Size = New System.Drawing.Size(100, 21)
        Me.txtVirtual.TabIndex = 172
        Me.txtVirtual.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(281, 407)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(106, 13)
        Me.Label38.TabIndex = 171
        Me.Label38.Text = "Virtual Temperature:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(489, 380)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 13)
        Me.Label39.TabIndex = 170
        Me.Label39.Text = "gr/kg"
        '
        'txtMixing
        '
        Me.txtMixing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMixing.Location = New System.Drawing.Point(386, 377)
        Me.txtMixing.MaxLength = 10
        Me.txtMixing.Name = "txtMixing"
        Me.txtMixing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMixing.Size = New System.Drawing.Size(100, 21)
        Me.txtMixing.TabIndex = 169
        Me.txtMixing.TabStop = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(320, 380)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(67, 13)
        Me.Label40.TabIndex = 168
        Me.Label40.Text = "Mixing Rato:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(489, 353)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 167
        Me.Label11.Text = "gr/m^3"
        '
        'txtAbsolute
        '
        Me.txtAbsolute.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAbsolute.Location = New System.Drawing.Point(386, 350)
        Me.txtAbsolute.MaxLength = 10
        Me.txtAbsolute.Name = "txtAbsolute"
        Me.txtAbsolute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbsolute.Size = New System.Drawing.Size(100, 21)
        Me.txtAbsolute.TabIndex = 166
        Me.txtAbsolute.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(290, 353)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 13)
        Me.Label12.TabIndex = 165
        Me.Label12.Text = "Absolute Humidity:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(489, 326)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 164
        Me.Label13.Text = "gr/kg"
        '
        'txtSpecific
        '
        Me.txtSpecific.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSpecific.Location = New System.Drawing.Point(386, 322)
        Me.txtSpecific.MaxLength = 10
        Me.txtSpecific.Name = "txtSpecific"
        Me.txtSpecific.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecific.Size = New System.Drawing.Size(100, 21)
        Me.txtSpecific.TabIndex = 163
        Me.txtSpecific.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(296, 326)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 162
        Me.Label14.Text = "Specific Humidity:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(489, 296)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 209
        Me.Label15.Text = "%"
        '
        'txtRelative
        '
        Me.txtRelative.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRelative.Location = New System.Drawing.Point(386, 294)
        Me.txtRelative.MaxLength = 10
        Me.txtRelative.Name = "txtRelative"
        Me.txtRelative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRelative.Size = New System.Drawing.Size(100, 21)
        Me.txtRelative.TabIndex = 208
        Me.txtRelative.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(293, 297)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 13)
        Me.Label16.TabIndex = 207
        Me.Label16.Text = "Relative Humidity:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(486, 107)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 206
        Me.Label17.Text = "hpa"
        '
        'txtActual
        '
        Me.txtActual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtActual.Location = New System.Drawing.Point(383, 105)
        Me.txtActual.MaxLength = 10
        Me.txtActual.Name = "txtActual"
        Me.txtActual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActual.Size = New System.Drawing.Size(100, 21)
        Me.txtActual.TabIndex = 205
        Me.txtActual.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(267, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(117, 13)
        Me.Label18.TabIndex = 204
        Me.Label18.Text = "Actual Vapor Pressure:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(486, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 13)
        Me.Label19.TabIndex = 203
        Me.Label19.Text = "C"
        '
        'txtdewpointtemp
        '
        Me.txtdewpointtemp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtdewpointtemp.Location = New System.Drawing.Point(383, 78)
        Me.txtdewpointtemp.MaxLength = 10
        Me.txtdewpointtemp.Name = "txtdewpointtemp"
        Me.txtdewpointtemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdewpointtemp.Size = New System.Drawing.Size(100, 21)
        Me.txtdewpointtemp.TabIndex = 202
        Me.txtdewpointtemp.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(263, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(121, 13)
        Me.Label20.TabIndex = 201
        Me.Label20.Text = "DewPoint Temperature:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(489, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 200
        Me.Label9.Text = "gpm"
        '
        'txtHeight850
        '
        Me.txtHeight850.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHeight850.Location = New System.Drawing.Point(386, 241)
        Me.txtHeight850.MaxLength = 10
        Me.txtHeight850.Name = "txtHeight850"
        Me.txtHeight850.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeight850.Size = New System.Drawing.Size(100, 21)
        Me.txtHeight850.TabIndex = 199
        Me.txtHeight850.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(291, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 198
        Me.Label3.Text = "height of 850 hpa:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(489, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 13)
        Me.Label7.TabIndex = 197
        Me.Label7.Text = "hpa"
        '
        'txtQFF
        '
        Me.txtQFF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQFF.Location = New System.Drawing.Point(386, 214)
        Me.txtQFF.MaxLength = 10
        Me.txtQFF.Name = "txtQFF"
        Me.txtQFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFF.Size = New System.Drawing.Size(100, 21)
        Me.txtQFF.TabIndex = 196
        Me.txtQFF.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(311, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Pressure QFF:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(489, 189)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 194
        Me.Label21.Text = "in-hg"
        '
        'txtQNH2
        '
        Me.txtQNH2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQNH2.Location = New System.Drawing.Point(386, 187)
        Me.txtQNH2.MaxLength = 10
        Me.txtQNH2.Name = "txtQNH2"
        Me.txtQNH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH2.Size = New System.Drawing.Size(100, 21)
        Me.txtQNH2.TabIndex = 193
        Me.txtQNH2.TabStop = False
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(309, 190)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(78, 13)
        Me.lbl.TabIndex = 192
        Me.lbl.Text = "Pressure QNH:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(489, 162)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(25, 13)
        Me.Label22.TabIndex = 191
        Me.Label22.Text = "hpa"
        '
        'txtQNH1
        '
        Me.txtQNH1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQNH1.Location = New System.Drawing.Point(386, 160)
        Me.txtQNH1.MaxLength = 10
        Me.txtQNH1.Name = "txtQNH1"
        Me.txtQNH1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH1.Size = New System.Drawing.Size(100, 21)
        Me.txtQNH1.TabIndex = 190
        Me.txtQNH1.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(309, 163)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 13)
        Me.Label23.TabIndex = 189
        Me.Label23.Text = "Pressure QNH:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(489, 135)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 13)
        Me.Label24.TabIndex = 188
        Me.Label24.Text = "hpa"
        '
        'txtQFE
        '
        Me.txtQFE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQFE.Location = New System.Drawing.Point(383, 133)
        Me.txtQFE.MaxLength = 10
        Me.txtQFE.Name = "txtQFE"
        Me.txtQFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFE.Size = New System.Drawing.Size(100, 21)
        Me.txtQFE.TabIndex = 187
        Me.txtQFE.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(311, 136)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 13)
        Me.Label25.TabIndex = 186
        Me.Label25.Text = "Pressure QFE:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(266, 138)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(13, 13)
        Me.Label41.TabIndex = 214
        Me.Label41.Text = "*"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(489, 269)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(15, 13)
        Me.Label28.TabIndex = 218
        Me.Label28.Text = "m"
        '
        'txtHeight850_m
        '
        Me.txtHeight850_m.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHeight850_m.Location = New System.Drawing.Point(386, 267)
        Me.txtHeight850_m.MaxLength = 10
        Me.txtHeight850_m.Name = "txtHeight850_m"
        Me.txtHeight850_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeight850_m.Size = New System.Drawing.Size(100, 21)
        Me.txtHeight850_m.TabIndex = 217
        Me.txtHeight850_m.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(291, 270)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(96, 13)
        Me.Label43.TabIndex = 216
        Me.Label43.Text = "height of 850 hpa:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Red
        Me.Label42.Location = New System.Drawing.Point(266, 488)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(13, 13)
        Me.Label42.TabIndex = 219
        Me.Label42.Text = "*"
        '
        'txtAssigned_Pressure
        '
        Me.txtAssigned_Pressure.Location = New System.Drawing.Point(128, 331)
        Me.txtAssigned_Pressure.MaxLength = 10
        Me.txtAssigned_Pressure.Name = "txtAssigned_Pressure"
        Me.txtAssigned_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssigned_Pressure.Size = New System.Drawing.Size(100, 21)
        Me.txtAssigned_Pressure.TabIndex = 6
        '
        'Label44
        '
        Me.Label44.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label44.Location = New System.Drawing.Point(16, 335)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(106, 16)
        Me.Label44.TabIndex = 225
        Me.Label44.Text = "فشارخوانده شده:"
        '
        'txtAssigned_temp
        '
        Me.txtAssigned_temp.Location = New System.Drawing.Point(128, 302)
        Me.txtAssigned_temp.MaxLength = 10
        Me.txtAssigned_temp.Name = "txtAssigned_temp"
        Me.txtAssigned_temp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssigned_temp.Size = New System.Drawing.Size(100, 21)
        Me.txtAssigned_temp.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label45.Location = New System.Drawing.Point(37, 305)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(85, 16)
        Me.Label45.TabIndex = 223
        Me.Label45.Text = "دمای پیوست:"
        '
        'txttemp
        '
        Me.txttemp.Location = New System.Drawing.Point(128, 145)
        Me.txttemp.MaxLength = 10
        Me.txttemp.Name = "txttemp"
        Me.txttemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttemp.Size = New System.Drawing.Size(100, 21)
        Me.txttemp.TabIndex = 2
        '
        'lblDewpointtxt
        '
        Me.lblDewpointtxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDewpointtxt.AutoSize = True
        Me.lblDewpointtxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDewpointtxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDewpointtxt.Location = New System.Drawing.Point(49, 149)
        Me.lblDewpointtxt.Name = "lblDewpointtxt"
        Me.lblDewpointtxt.Size = New System.Drawing.Size(73, 16)
        Me.lblDewpointtxt.TabIndex = 227
        Me.lblDewpointtxt.Text = "دمای حاضر:"
        '
        'txtWet
        '
        Me.txtWet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWet.Location = New System.Drawing.Point(128, 194)
        Me.txtWet.MaxLength = 10
        Me.txtWet.Name = "txtWet"
        Me.txtWet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWet.Size = New System.Drawing.Size(100, 21)
        Me.txtWet.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label27.Location = New System.Drawing.Point(74, 197)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 13)
        Me.Label27.TabIndex = 229
        Me.Label27.Text = "دمای تر:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(105, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 231
        Me.Label6.Text = "یا"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(209, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(143, 22)
        Me.Label26.TabIndex = 235
        Me.Label26.Text = "محاسبات ساکرومتری"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Salmon
        Me.Label46.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label46.Location = New System.Drawing.Point(-10, 74)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(700, 1)
        Me.Label46.TabIndex = 236
        '
        'StationToolLabel
        '
        Me.StationToolLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StationToolLabel.AutoSize = True
        Me.StationToolLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.StationToolLabel.ForeColor = System.Drawing.Color.MediumBlue
        Me.StationToolLabel.Location = New System.Drawing.Point(25, 512)
        Me.StationToolLabel.Name = "StationToolLabel"
        Me.StationToolLabel.Size = New System.Drawing.Size(99, 16)
        Me.StationToolLabel.TabIndex = 237
        Me.StationToolLabel.Text = "عرض جغرافیایی:"
        '
        'frmMohasebati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 542)
        Me.Controls.Add(Me.StationToolLabel)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtWet)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txttemp)
        Me.Controls.Add(Me.lblDewpointtxt)
        Me.Controls.Add(Me.txtAssigned_Pressure)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.txtAssigned_temp)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtHeight850_m)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtRelative)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtActual)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtdewpointtemp)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtHeight850)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtQFF)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtQNH2)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtQNH1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtQFE)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtAcceleration)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtSaturation)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtDewpointDep)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtdensity)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.txtVirtual)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.txtMixing)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtAbsolute)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtSpecific)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtLatitude)
        Me.Controls.Add(Me.txtheight)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txthumidity)
        Me.Controls.Add(Me.txttemp12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMohasebati"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "محاسبات ساکرومتری (نسخه 1.2)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLatitude As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtheight As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txthumidity As System.Windows.Forms.TextBox
    Friend WithEvents txttemp12 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtAcceleration As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtSaturation As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtDewpointDep As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtdensity As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtVirtual As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtMixing As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAbsolute As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSpecific As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtRelative As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtActual As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtdewpointtemp As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHeight850 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtQFF As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtQNH2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtQNH1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtQFE As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtHeight850_m As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtAssigned_Pressure As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtAssigned_temp As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txttemp As System.Windows.Forms.TextBox
    Friend WithEvents lblDewpointtxt As System.Windows.Forms.Label
    Friend WithEvents txtWet As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents StationToolLabel As System.Windows.Forms.Label
End Class
