Partial Class frmWindANDImportantParameter
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWindANDImportantParameter))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gbIMPORTANT = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSunshine = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtQNHhg = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblQNHUnit = New System.Windows.Forms.Label()
        Me.txtQNH = New System.Windows.Forms.TextBox()
        Me.lblQNH = New System.Windows.Forms.Label()
        Me.lblQFFUNIT = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQFF = New System.Windows.Forms.TextBox()
        Me.lblLastUpdateWind = New System.Windows.Forms.Label()
        Me.lblQFF = New System.Windows.Forms.Label()
        Me.lblLastUpdatetxt = New System.Windows.Forms.Label()
        Me.lblVaporPressure = New System.Windows.Forms.Label()
        Me.txtVaporPressure = New System.Windows.Forms.TextBox()
        Me.lblVaporPressuretxt = New System.Windows.Forms.Label()
        Me.lblWindspeed = New System.Windows.Forms.Label()
        Me.lblDewpoint = New System.Windows.Forms.Label()
        Me.lblRain = New System.Windows.Forms.Label()
        Me.lblpressure = New System.Windows.Forms.Label()
        Me.lblHumidity = New System.Windows.Forms.Label()
        Me.lblradiation = New System.Windows.Forms.Label()
        Me.lblTemperature = New System.Windows.Forms.Label()
        Me.lblWetTemp = New System.Windows.Forms.Label()
        Me.lblWindDirection = New System.Windows.Forms.Label()
        Me.txtDewpoint = New System.Windows.Forms.TextBox()
        Me.txtRadiation = New System.Windows.Forms.TextBox()
        Me.txtPressure = New System.Windows.Forms.TextBox()
        Me.txtRain = New System.Windows.Forms.TextBox()
        Me.lblRaintxt = New System.Windows.Forms.Label()
        Me.txtHumidity = New System.Windows.Forms.TextBox()
        Me.txtWetTemp = New System.Windows.Forms.TextBox()
        Me.txtTemperature = New System.Windows.Forms.TextBox()
        Me.txtWindspeed = New System.Windows.Forms.TextBox()
        Me.txtWindDirection = New System.Windows.Forms.TextBox()
        Me.lblWindspeedtxt = New System.Windows.Forms.Label()
        Me.lblTemperaturetxt = New System.Windows.Forms.Label()
        Me.lblWetTemptxt = New System.Windows.Forms.Label()
        Me.lblradiationtxt = New System.Windows.Forms.Label()
        Me.lblDewpointtxt = New System.Windows.Forms.Label()
        Me.lblpressuretxt = New System.Windows.Forms.Label()
        Me.lblHumiditytxt = New System.Windows.Forms.Label()
        Me.lblWindDirectiontxt = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtMinHumidity = New System.Windows.Forms.TextBox()
        Me.lblminhumidity = New System.Windows.Forms.Label()
        Me.txtMaxHumidity = New System.Windows.Forms.TextBox()
        Me.lblMaxhumidity = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.GaugeBox2 = New clsGaugePanel.GaugeBox()
        Me.GaugeBox1 = New clsGaugePanel.GaugeBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.gbRain = New System.Windows.Forms.GroupBox()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.txt06_24 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_24 = New System.Windows.Forms.TextBox()
        Me.lbl_24 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_18 = New System.Windows.Forms.TextBox()
        Me.lbl_18 = New System.Windows.Forms.Label()
        Me.txt_12 = New System.Windows.Forms.TextBox()
        Me.lbl_12 = New System.Windows.Forms.Label()
        Me.txt_06 = New System.Windows.Forms.TextBox()
        Me.lbl_06 = New System.Windows.Forms.Label()
        Me.txt_00 = New System.Windows.Forms.TextBox()
        Me.lbl_00 = New System.Windows.Forms.Label()
        Me.txt21_24 = New System.Windows.Forms.TextBox()
        Me.lbl21_24 = New System.Windows.Forms.Label()
        Me.txt18_21 = New System.Windows.Forms.TextBox()
        Me.lbl18_21 = New System.Windows.Forms.Label()
        Me.txt15_18 = New System.Windows.Forms.TextBox()
        Me.lbl15_18 = New System.Windows.Forms.Label()
        Me.txt12_15 = New System.Windows.Forms.TextBox()
        Me.lbl12_15 = New System.Windows.Forms.Label()
        Me.txt9_12 = New System.Windows.Forms.TextBox()
        Me.lbl9_12 = New System.Windows.Forms.Label()
        Me.txt6_9 = New System.Windows.Forms.TextBox()
        Me.lbl6_9 = New System.Windows.Forms.Label()
        Me.txt3_6 = New System.Windows.Forms.TextBox()
        Me.lbl3_6 = New System.Windows.Forms.Label()
        Me.txt0_3 = New System.Windows.Forms.TextBox()
        Me.lbl0_3 = New System.Windows.Forms.Label()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtWDAvg_10 = New System.Windows.Forms.TextBox()
        Me.lblWD_10 = New System.Windows.Forms.Label()
        Me.txtWSAvg_10 = New System.Windows.Forms.TextBox()
        Me.lblWS_10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblWS_2 = New System.Windows.Forms.Label()
        Me.txtWDAvg_2 = New System.Windows.Forms.TextBox()
        Me.lblWD_2 = New System.Windows.Forms.Label()
        Me.txtWSAvg_2 = New System.Windows.Forms.TextBox()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDatetime4wind = New System.Windows.Forms.Label()
        Me.lblWS_24 = New System.Windows.Forms.Label()
        Me.txtWDMax_24 = New System.Windows.Forms.TextBox()
        Me.lblWD_24 = New System.Windows.Forms.Label()
        Me.txtWSMax_24 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtMinTemperature = New System.Windows.Forms.TextBox()
        Me.lblMinTemp = New System.Windows.Forms.Label()
        Me.txtMaxTemperature = New System.Windows.Forms.TextBox()
        Me.lblMaxTemp = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtMinTemperature24 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMaxTemperature24 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtMinPresure24 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMaxPresure24 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtWDGusty = New System.Windows.Forms.TextBox()
        Me.txtWSGusty = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblgustytime = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbIMPORTANT.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.gbRain.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbIMPORTANT)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(5, 5, 5, 0)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(1009, 700)
        Me.SplitContainer1.SplitterDistance = 302
        Me.SplitContainer1.TabIndex = 2000
        '
        'gbIMPORTANT
        '
        Me.gbIMPORTANT.Controls.Add(Me.Label17)
        Me.gbIMPORTANT.Controls.Add(Me.txtSunshine)
        Me.gbIMPORTANT.Controls.Add(Me.Label18)
        Me.gbIMPORTANT.Controls.Add(Me.Label9)
        Me.gbIMPORTANT.Controls.Add(Me.txtQNHhg)
        Me.gbIMPORTANT.Controls.Add(Me.Label10)
        Me.gbIMPORTANT.Controls.Add(Me.lblQNHUnit)
        Me.gbIMPORTANT.Controls.Add(Me.txtQNH)
        Me.gbIMPORTANT.Controls.Add(Me.lblQNH)
        Me.gbIMPORTANT.Controls.Add(Me.lblQFFUNIT)
        Me.gbIMPORTANT.Controls.Add(Me.Label2)
        Me.gbIMPORTANT.Controls.Add(Me.Label1)
        Me.gbIMPORTANT.Controls.Add(Me.txtQFF)
        Me.gbIMPORTANT.Controls.Add(Me.lblLastUpdateWind)
        Me.gbIMPORTANT.Controls.Add(Me.lblQFF)
        Me.gbIMPORTANT.Controls.Add(Me.lblLastUpdatetxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblVaporPressure)
        Me.gbIMPORTANT.Controls.Add(Me.txtVaporPressure)
        Me.gbIMPORTANT.Controls.Add(Me.lblVaporPressuretxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblWindspeed)
        Me.gbIMPORTANT.Controls.Add(Me.lblDewpoint)
        Me.gbIMPORTANT.Controls.Add(Me.lblRain)
        Me.gbIMPORTANT.Controls.Add(Me.lblpressure)
        Me.gbIMPORTANT.Controls.Add(Me.lblHumidity)
        Me.gbIMPORTANT.Controls.Add(Me.lblradiation)
        Me.gbIMPORTANT.Controls.Add(Me.lblTemperature)
        Me.gbIMPORTANT.Controls.Add(Me.lblWetTemp)
        Me.gbIMPORTANT.Controls.Add(Me.lblWindDirection)
        Me.gbIMPORTANT.Controls.Add(Me.txtDewpoint)
        Me.gbIMPORTANT.Controls.Add(Me.txtRadiation)
        Me.gbIMPORTANT.Controls.Add(Me.txtPressure)
        Me.gbIMPORTANT.Controls.Add(Me.txtRain)
        Me.gbIMPORTANT.Controls.Add(Me.lblRaintxt)
        Me.gbIMPORTANT.Controls.Add(Me.txtHumidity)
        Me.gbIMPORTANT.Controls.Add(Me.txtWetTemp)
        Me.gbIMPORTANT.Controls.Add(Me.txtTemperature)
        Me.gbIMPORTANT.Controls.Add(Me.txtWindspeed)
        Me.gbIMPORTANT.Controls.Add(Me.txtWindDirection)
        Me.gbIMPORTANT.Controls.Add(Me.lblWindspeedtxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblTemperaturetxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblWetTemptxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblradiationtxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblDewpointtxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblpressuretxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblHumiditytxt)
        Me.gbIMPORTANT.Controls.Add(Me.lblWindDirectiontxt)
        Me.gbIMPORTANT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbIMPORTANT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbIMPORTANT.ForeColor = System.Drawing.Color.Purple
        Me.gbIMPORTANT.Location = New System.Drawing.Point(0, 5)
        Me.gbIMPORTANT.Margin = New System.Windows.Forms.Padding(0)
        Me.gbIMPORTANT.Name = "gbIMPORTANT"
        Me.gbIMPORTANT.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.gbIMPORTANT.Size = New System.Drawing.Size(297, 690)
        Me.gbIMPORTANT.TabIndex = 2000
        Me.gbIMPORTANT.TabStop = False
        Me.gbIMPORTANT.Text = "مقادیر لحظه ای"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(43, 589)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 11)
        Me.Label17.TabIndex = 103
        Me.Label17.Text = "ساعت"
        '
        'txtSunshine
        '
        Me.txtSunshine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSunshine.BackColor = System.Drawing.Color.Black
        Me.txtSunshine.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSunshine.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSunshine.ForeColor = System.Drawing.Color.Lime
        Me.txtSunshine.Location = New System.Drawing.Point(80, 572)
        Me.txtSunshine.Name = "txtSunshine"
        Me.txtSunshine.ReadOnly = True
        Me.txtSunshine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSunshine.Size = New System.Drawing.Size(110, 38)
        Me.txtSunshine.TabIndex = 102
        Me.txtSunshine.Text = "0000"
        Me.txtSunshine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label18.Location = New System.Drawing.Point(193, 584)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 16)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "ساعت آفتابی:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(38, 413)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 11)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "اینچ جیوه"
        '
        'txtQNHhg
        '
        Me.txtQNHhg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQNHhg.BackColor = System.Drawing.Color.Black
        Me.txtQNHhg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQNHhg.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtQNHhg.ForeColor = System.Drawing.Color.Lime
        Me.txtQNHhg.Location = New System.Drawing.Point(80, 400)
        Me.txtQNHhg.Name = "txtQNHhg"
        Me.txtQNHhg.ReadOnly = True
        Me.txtQNHhg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNHhg.Size = New System.Drawing.Size(110, 38)
        Me.txtQNHhg.TabIndex = 99
        Me.txtQNHhg.Text = "0000"
        Me.txtQNHhg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(193, 410)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 16)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "فشار QNH:"
        '
        'lblQNHUnit
        '
        Me.lblQNHUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQNHUnit.AutoSize = True
        Me.lblQNHUnit.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblQNHUnit.ForeColor = System.Drawing.Color.Navy
        Me.lblQNHUnit.Location = New System.Drawing.Point(21, 369)
        Me.lblQNHUnit.Name = "lblQNHUnit"
        Me.lblQNHUnit.Size = New System.Drawing.Size(56, 11)
        Me.lblQNHUnit.TabIndex = 97
        Me.lblQNHUnit.Text = "هکتو پاسکال"
        '
        'txtQNH
        '
        Me.txtQNH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQNH.BackColor = System.Drawing.Color.Black
        Me.txtQNH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQNH.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtQNH.ForeColor = System.Drawing.Color.Lime
        Me.txtQNH.Location = New System.Drawing.Point(80, 357)
        Me.txtQNH.Name = "txtQNH"
        Me.txtQNH.ReadOnly = True
        Me.txtQNH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQNH.Size = New System.Drawing.Size(110, 38)
        Me.txtQNH.TabIndex = 96
        Me.txtQNH.Text = "0000"
        Me.txtQNH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblQNH
        '
        Me.lblQNH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQNH.AutoSize = True
        Me.lblQNH.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblQNH.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblQNH.Location = New System.Drawing.Point(193, 367)
        Me.lblQNH.Name = "lblQNH"
        Me.lblQNH.Size = New System.Drawing.Size(70, 16)
        Me.lblQNH.TabIndex = 95
        Me.lblQNH.Text = "فشار QNH:"
        '
        'lblQFFUNIT
        '
        Me.lblQFFUNIT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFFUNIT.AutoSize = True
        Me.lblQFFUNIT.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblQFFUNIT.ForeColor = System.Drawing.Color.Navy
        Me.lblQFFUNIT.Location = New System.Drawing.Point(21, 457)
        Me.lblQFFUNIT.Name = "lblQFFUNIT"
        Me.lblQFFUNIT.Size = New System.Drawing.Size(56, 11)
        Me.lblQFFUNIT.TabIndex = 94
        Me.lblQFFUNIT.Text = "هکتو پاسکال"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(-58, 663)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(350, 2)
        Me.Label2.TabIndex = 91
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-58, 662)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(350, 2)
        Me.Label1.TabIndex = 90
        '
        'txtQFF
        '
        Me.txtQFF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQFF.BackColor = System.Drawing.Color.Black
        Me.txtQFF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtQFF.ForeColor = System.Drawing.Color.Lime
        Me.txtQFF.Location = New System.Drawing.Point(80, 443)
        Me.txtQFF.Name = "txtQFF"
        Me.txtQFF.ReadOnly = True
        Me.txtQFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQFF.Size = New System.Drawing.Size(110, 38)
        Me.txtQFF.TabIndex = 93
        Me.txtQFF.Text = "0000"
        Me.txtQFF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLastUpdateWind
        '
        Me.lblLastUpdateWind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastUpdateWind.AutoSize = True
        Me.lblLastUpdateWind.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblLastUpdateWind.ForeColor = System.Drawing.Color.Black
        Me.lblLastUpdateWind.Location = New System.Drawing.Point(46, 671)
        Me.lblLastUpdateWind.Name = "lblLastUpdateWind"
        Me.lblLastUpdateWind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastUpdateWind.Size = New System.Drawing.Size(10, 13)
        Me.lblLastUpdateWind.TabIndex = 89
        Me.lblLastUpdateWind.Text = " "
        '
        'lblQFF
        '
        Me.lblQFF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFF.AutoSize = True
        Me.lblQFF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblQFF.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblQFF.Location = New System.Drawing.Point(193, 454)
        Me.lblQFF.Name = "lblQFF"
        Me.lblQFF.Size = New System.Drawing.Size(68, 16)
        Me.lblQFF.TabIndex = 92
        Me.lblQFF.Text = "فشار QFF:"
        '
        'lblLastUpdatetxt
        '
        Me.lblLastUpdatetxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastUpdatetxt.AutoSize = True
        Me.lblLastUpdatetxt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblLastUpdatetxt.ForeColor = System.Drawing.Color.Black
        Me.lblLastUpdatetxt.Location = New System.Drawing.Point(166, 671)
        Me.lblLastUpdatetxt.Name = "lblLastUpdatetxt"
        Me.lblLastUpdatetxt.Size = New System.Drawing.Size(112, 13)
        Me.lblLastUpdatetxt.TabIndex = 88
        Me.lblLastUpdatetxt.Text = "آخرین زمان بروزرسانی:"
        '
        'lblVaporPressure
        '
        Me.lblVaporPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVaporPressure.AutoSize = True
        Me.lblVaporPressure.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblVaporPressure.ForeColor = System.Drawing.Color.Navy
        Me.lblVaporPressure.Location = New System.Drawing.Point(21, 237)
        Me.lblVaporPressure.Name = "lblVaporPressure"
        Me.lblVaporPressure.Size = New System.Drawing.Size(56, 11)
        Me.lblVaporPressure.TabIndex = 87
        Me.lblVaporPressure.Text = "هکتو پاسکال"
        '
        'txtVaporPressure
        '
        Me.txtVaporPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVaporPressure.BackColor = System.Drawing.Color.Black
        Me.txtVaporPressure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVaporPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtVaporPressure.ForeColor = System.Drawing.Color.Lime
        Me.txtVaporPressure.Location = New System.Drawing.Point(80, 228)
        Me.txtVaporPressure.Name = "txtVaporPressure"
        Me.txtVaporPressure.ReadOnly = True
        Me.txtVaporPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVaporPressure.Size = New System.Drawing.Size(110, 38)
        Me.txtVaporPressure.TabIndex = 86
        Me.txtVaporPressure.Text = "0000"
        Me.txtVaporPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVaporPressuretxt
        '
        Me.lblVaporPressuretxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVaporPressuretxt.AutoSize = True
        Me.lblVaporPressuretxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblVaporPressuretxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblVaporPressuretxt.Location = New System.Drawing.Point(193, 238)
        Me.lblVaporPressuretxt.Name = "lblVaporPressuretxt"
        Me.lblVaporPressuretxt.Size = New System.Drawing.Size(67, 16)
        Me.lblVaporPressuretxt.TabIndex = 85
        Me.lblVaporPressuretxt.Text = "فشار بخار:"
        '
        'lblWindspeed
        '
        Me.lblWindspeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWindspeed.AutoSize = True
        Me.lblWindspeed.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWindspeed.ForeColor = System.Drawing.Color.Navy
        Me.lblWindspeed.Location = New System.Drawing.Point(54, 17)
        Me.lblWindspeed.Name = "lblWindspeed"
        Me.lblWindspeed.Size = New System.Drawing.Size(23, 11)
        Me.lblWindspeed.TabIndex = 84
        Me.lblWindspeed.Text = "درجه"
        '
        'lblDewpoint
        '
        Me.lblDewpoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDewpoint.AutoSize = True
        Me.lblDewpoint.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDewpoint.ForeColor = System.Drawing.Color.Navy
        Me.lblDewpoint.Location = New System.Drawing.Point(28, 193)
        Me.lblDewpoint.Name = "lblDewpoint"
        Me.lblDewpoint.Size = New System.Drawing.Size(45, 11)
        Me.lblDewpoint.TabIndex = 83
        Me.lblDewpoint.Text = "سلسیوس"
        '
        'lblRain
        '
        Me.lblRain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRain.AutoSize = True
        Me.lblRain.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRain.ForeColor = System.Drawing.Color.Navy
        Me.lblRain.Location = New System.Drawing.Point(37, 501)
        Me.lblRain.Name = "lblRain"
        Me.lblRain.Size = New System.Drawing.Size(40, 11)
        Me.lblRain.TabIndex = 82
        Me.lblRain.Text = "میلی متر"
        '
        'lblpressure
        '
        Me.lblpressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblpressure.AutoSize = True
        Me.lblpressure.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblpressure.ForeColor = System.Drawing.Color.Navy
        Me.lblpressure.Location = New System.Drawing.Point(24, 325)
        Me.lblpressure.Name = "lblpressure"
        Me.lblpressure.Size = New System.Drawing.Size(53, 11)
        Me.lblpressure.TabIndex = 81
        Me.lblpressure.Text = "هکتوپاسکال"
        '
        'lblHumidity
        '
        Me.lblHumidity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHumidity.AutoSize = True
        Me.lblHumidity.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblHumidity.ForeColor = System.Drawing.Color.Navy
        Me.lblHumidity.Location = New System.Drawing.Point(52, 281)
        Me.lblHumidity.Name = "lblHumidity"
        Me.lblHumidity.Size = New System.Drawing.Size(25, 11)
        Me.lblHumidity.TabIndex = 80
        Me.lblHumidity.Text = "درصد"
        '
        'lblradiation
        '
        Me.lblradiation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblradiation.AutoSize = True
        Me.lblradiation.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblradiation.ForeColor = System.Drawing.Color.Navy
        Me.lblradiation.Location = New System.Drawing.Point(14, 545)
        Me.lblradiation.Name = "lblradiation"
        Me.lblradiation.Size = New System.Drawing.Size(63, 11)
        Me.lblradiation.TabIndex = 79
        Me.lblradiation.Text = "وات بر متر مربع"
        '
        'lblTemperature
        '
        Me.lblTemperature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTemperature.AutoSize = True
        Me.lblTemperature.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTemperature.ForeColor = System.Drawing.Color.Navy
        Me.lblTemperature.Location = New System.Drawing.Point(28, 105)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.Size = New System.Drawing.Size(45, 11)
        Me.lblTemperature.TabIndex = 78
        Me.lblTemperature.Text = "سلسیوس"
        '
        'lblWetTemp
        '
        Me.lblWetTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWetTemp.AutoSize = True
        Me.lblWetTemp.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWetTemp.ForeColor = System.Drawing.Color.Navy
        Me.lblWetTemp.Location = New System.Drawing.Point(28, 149)
        Me.lblWetTemp.Name = "lblWetTemp"
        Me.lblWetTemp.Size = New System.Drawing.Size(45, 11)
        Me.lblWetTemp.TabIndex = 77
        Me.lblWetTemp.Text = "سلسیوس"
        '
        'lblWindDirection
        '
        Me.lblWindDirection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWindDirection.AutoSize = True
        Me.lblWindDirection.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWindDirection.ForeColor = System.Drawing.Color.Navy
        Me.lblWindDirection.Location = New System.Drawing.Point(30, 61)
        Me.lblWindDirection.Name = "lblWindDirection"
        Me.lblWindDirection.Size = New System.Drawing.Size(47, 11)
        Me.lblWindDirection.TabIndex = 76
        Me.lblWindDirection.Text = "متر بر ثانیه"
        '
        'txtDewpoint
        '
        Me.txtDewpoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDewpoint.BackColor = System.Drawing.Color.Black
        Me.txtDewpoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDewpoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDewpoint.ForeColor = System.Drawing.Color.Lime
        Me.txtDewpoint.Location = New System.Drawing.Point(80, 185)
        Me.txtDewpoint.Name = "txtDewpoint"
        Me.txtDewpoint.ReadOnly = True
        Me.txtDewpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDewpoint.Size = New System.Drawing.Size(110, 38)
        Me.txtDewpoint.TabIndex = 75
        Me.txtDewpoint.Text = "0000"
        Me.txtDewpoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRadiation
        '
        Me.txtRadiation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRadiation.BackColor = System.Drawing.Color.Black
        Me.txtRadiation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRadiation.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRadiation.ForeColor = System.Drawing.Color.Lime
        Me.txtRadiation.Location = New System.Drawing.Point(80, 529)
        Me.txtRadiation.Name = "txtRadiation"
        Me.txtRadiation.ReadOnly = True
        Me.txtRadiation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRadiation.Size = New System.Drawing.Size(110, 38)
        Me.txtRadiation.TabIndex = 73
        Me.txtRadiation.Text = "0000"
        Me.txtRadiation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPressure
        '
        Me.txtPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPressure.BackColor = System.Drawing.Color.Black
        Me.txtPressure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPressure.ForeColor = System.Drawing.Color.Lime
        Me.txtPressure.Location = New System.Drawing.Point(80, 314)
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.ReadOnly = True
        Me.txtPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure.Size = New System.Drawing.Size(110, 38)
        Me.txtPressure.TabIndex = 72
        Me.txtPressure.Text = "0000"
        Me.txtPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRain
        '
        Me.txtRain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRain.BackColor = System.Drawing.Color.Black
        Me.txtRain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRain.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRain.ForeColor = System.Drawing.Color.Lime
        Me.txtRain.Location = New System.Drawing.Point(80, 486)
        Me.txtRain.Name = "txtRain"
        Me.txtRain.ReadOnly = True
        Me.txtRain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRain.Size = New System.Drawing.Size(110, 38)
        Me.txtRain.TabIndex = 74
        Me.txtRain.Text = "0000"
        Me.txtRain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRaintxt
        '
        Me.lblRaintxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRaintxt.AutoSize = True
        Me.lblRaintxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRaintxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblRaintxt.Location = New System.Drawing.Point(193, 497)
        Me.lblRaintxt.Name = "lblRaintxt"
        Me.lblRaintxt.Size = New System.Drawing.Size(42, 16)
        Me.lblRaintxt.TabIndex = 61
        Me.lblRaintxt.Text = "بارش:"
        '
        'txtHumidity
        '
        Me.txtHumidity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHumidity.BackColor = System.Drawing.Color.Black
        Me.txtHumidity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHumidity.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtHumidity.ForeColor = System.Drawing.Color.Lime
        Me.txtHumidity.Location = New System.Drawing.Point(80, 271)
        Me.txtHumidity.Name = "txtHumidity"
        Me.txtHumidity.ReadOnly = True
        Me.txtHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHumidity.Size = New System.Drawing.Size(110, 38)
        Me.txtHumidity.TabIndex = 71
        Me.txtHumidity.Text = "0000"
        Me.txtHumidity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWetTemp
        '
        Me.txtWetTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWetTemp.BackColor = System.Drawing.Color.Black
        Me.txtWetTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWetTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtWetTemp.ForeColor = System.Drawing.Color.Lime
        Me.txtWetTemp.Location = New System.Drawing.Point(80, 142)
        Me.txtWetTemp.Name = "txtWetTemp"
        Me.txtWetTemp.ReadOnly = True
        Me.txtWetTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWetTemp.Size = New System.Drawing.Size(110, 38)
        Me.txtWetTemp.TabIndex = 70
        Me.txtWetTemp.Text = "0000"
        Me.txtWetTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTemperature
        '
        Me.txtTemperature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemperature.BackColor = System.Drawing.Color.Black
        Me.txtTemperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtTemperature.ForeColor = System.Drawing.Color.Lime
        Me.txtTemperature.Location = New System.Drawing.Point(80, 99)
        Me.txtTemperature.Name = "txtTemperature"
        Me.txtTemperature.ReadOnly = True
        Me.txtTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemperature.Size = New System.Drawing.Size(110, 38)
        Me.txtTemperature.TabIndex = 69
        Me.txtTemperature.Text = "0000"
        Me.txtTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWindspeed
        '
        Me.txtWindspeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWindspeed.BackColor = System.Drawing.Color.Black
        Me.txtWindspeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWindspeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtWindspeed.ForeColor = System.Drawing.Color.Lime
        Me.txtWindspeed.Location = New System.Drawing.Point(80, 56)
        Me.txtWindspeed.Name = "txtWindspeed"
        Me.txtWindspeed.ReadOnly = True
        Me.txtWindspeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindspeed.Size = New System.Drawing.Size(110, 38)
        Me.txtWindspeed.TabIndex = 68
        Me.txtWindspeed.Text = "0000"
        Me.txtWindspeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWindDirection
        '
        Me.txtWindDirection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWindDirection.BackColor = System.Drawing.Color.Black
        Me.txtWindDirection.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWindDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtWindDirection.ForeColor = System.Drawing.Color.Lime
        Me.txtWindDirection.Location = New System.Drawing.Point(80, 13)
        Me.txtWindDirection.Name = "txtWindDirection"
        Me.txtWindDirection.ReadOnly = True
        Me.txtWindDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindDirection.Size = New System.Drawing.Size(110, 38)
        Me.txtWindDirection.TabIndex = 67
        Me.txtWindDirection.Text = "0000"
        Me.txtWindDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWindspeedtxt
        '
        Me.lblWindspeedtxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWindspeedtxt.AutoSize = True
        Me.lblWindspeedtxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWindspeedtxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblWindspeedtxt.Location = New System.Drawing.Point(193, 66)
        Me.lblWindspeedtxt.Name = "lblWindspeedtxt"
        Me.lblWindspeedtxt.Size = New System.Drawing.Size(69, 16)
        Me.lblWindspeedtxt.TabIndex = 66
        Me.lblWindspeedtxt.Text = "سرعت باد:"
        '
        'lblTemperaturetxt
        '
        Me.lblTemperaturetxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTemperaturetxt.AutoSize = True
        Me.lblTemperaturetxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTemperaturetxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblTemperaturetxt.Location = New System.Drawing.Point(193, 108)
        Me.lblTemperaturetxt.Name = "lblTemperaturetxt"
        Me.lblTemperaturetxt.Size = New System.Drawing.Size(63, 16)
        Me.lblTemperaturetxt.TabIndex = 65
        Me.lblTemperaturetxt.Text = "دمای هوا:"
        '
        'lblWetTemptxt
        '
        Me.lblWetTemptxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWetTemptxt.AutoSize = True
        Me.lblWetTemptxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWetTemptxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblWetTemptxt.Location = New System.Drawing.Point(193, 152)
        Me.lblWetTemptxt.Name = "lblWetTemptxt"
        Me.lblWetTemptxt.Size = New System.Drawing.Size(54, 16)
        Me.lblWetTemptxt.TabIndex = 64
        Me.lblWetTemptxt.Text = "دمای تر:"
        '
        'lblradiationtxt
        '
        Me.lblradiationtxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblradiationtxt.AutoSize = True
        Me.lblradiationtxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblradiationtxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblradiationtxt.Location = New System.Drawing.Point(193, 541)
        Me.lblradiationtxt.Name = "lblradiationtxt"
        Me.lblradiationtxt.Size = New System.Drawing.Size(96, 16)
        Me.lblradiationtxt.TabIndex = 63
        Me.lblradiationtxt.Text = "تابش سراسری:"
        '
        'lblDewpointtxt
        '
        Me.lblDewpointtxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDewpointtxt.AutoSize = True
        Me.lblDewpointtxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDewpointtxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDewpointtxt.Location = New System.Drawing.Point(193, 196)
        Me.lblDewpointtxt.Name = "lblDewpointtxt"
        Me.lblDewpointtxt.Size = New System.Drawing.Size(77, 16)
        Me.lblDewpointtxt.TabIndex = 62
        Me.lblDewpointtxt.Text = "دمای شبنم:"
        '
        'lblpressuretxt
        '
        Me.lblpressuretxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblpressuretxt.AutoSize = True
        Me.lblpressuretxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblpressuretxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblpressuretxt.Location = New System.Drawing.Point(193, 323)
        Me.lblpressuretxt.Name = "lblpressuretxt"
        Me.lblpressuretxt.Size = New System.Drawing.Size(96, 16)
        Me.lblpressuretxt.TabIndex = 60
        Me.lblpressuretxt.Text = "فشار هوا(QFE):"
        '
        'lblHumiditytxt
        '
        Me.lblHumiditytxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHumiditytxt.AutoSize = True
        Me.lblHumiditytxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblHumiditytxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblHumiditytxt.Location = New System.Drawing.Point(193, 281)
        Me.lblHumiditytxt.Name = "lblHumiditytxt"
        Me.lblHumiditytxt.Size = New System.Drawing.Size(89, 16)
        Me.lblHumiditytxt.TabIndex = 59
        Me.lblHumiditytxt.Text = "رطوبت نسبی:"
        '
        'lblWindDirectiontxt
        '
        Me.lblWindDirectiontxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWindDirectiontxt.AutoSize = True
        Me.lblWindDirectiontxt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWindDirectiontxt.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblWindDirectiontxt.Location = New System.Drawing.Point(193, 22)
        Me.lblWindDirectiontxt.Name = "lblWindDirectiontxt"
        Me.lblWindDirectiontxt.Size = New System.Drawing.Size(64, 16)
        Me.lblWindDirectiontxt.TabIndex = 58
        Me.lblWindDirectiontxt.Text = "سمت باد:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtMinHumidity)
        Me.GroupBox6.Controls.Add(Me.lblminhumidity)
        Me.GroupBox6.Controls.Add(Me.txtMaxHumidity)
        Me.GroupBox6.Controls.Add(Me.lblMaxhumidity)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox6.Location = New System.Drawing.Point(3, 554)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox6.Size = New System.Drawing.Size(324, 45)
        Me.GroupBox6.TabIndex = 152
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "کمینه و بیشینه رطوبت در 24 ساعت گذشته"
        '
        'txtMinHumidity
        '
        Me.txtMinHumidity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMinHumidity.Location = New System.Drawing.Point(199, 15)
        Me.txtMinHumidity.Name = "txtMinHumidity"
        Me.txtMinHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinHumidity.Size = New System.Drawing.Size(55, 21)
        Me.txtMinHumidity.TabIndex = 73
        '
        'lblminhumidity
        '
        Me.lblminhumidity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblminhumidity.AutoSize = True
        Me.lblminhumidity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblminhumidity.ForeColor = System.Drawing.Color.Navy
        Me.lblminhumidity.Location = New System.Drawing.Point(257, 21)
        Me.lblminhumidity.Name = "lblminhumidity"
        Me.lblminhumidity.Size = New System.Drawing.Size(69, 13)
        Me.lblminhumidity.TabIndex = 72
        Me.lblminhumidity.Text = "کمینه رطوبت:"
        '
        'txtMaxHumidity
        '
        Me.txtMaxHumidity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMaxHumidity.Location = New System.Drawing.Point(14, 15)
        Me.txtMaxHumidity.Name = "txtMaxHumidity"
        Me.txtMaxHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxHumidity.Size = New System.Drawing.Size(55, 21)
        Me.txtMaxHumidity.TabIndex = 71
        '
        'lblMaxhumidity
        '
        Me.lblMaxhumidity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMaxhumidity.AutoSize = True
        Me.lblMaxhumidity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMaxhumidity.ForeColor = System.Drawing.Color.Navy
        Me.lblMaxhumidity.Location = New System.Drawing.Point(73, 20)
        Me.lblMaxhumidity.Name = "lblMaxhumidity"
        Me.lblMaxhumidity.Size = New System.Drawing.Size(76, 13)
        Me.lblMaxhumidity.TabIndex = 70
        Me.lblMaxhumidity.Text = "بیشینه رطوبت:"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox8)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer2.Size = New System.Drawing.Size(693, 695)
        Me.SplitContainer2.SplitterDistance = 289
        Me.SplitContainer2.TabIndex = 2000
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.SplitContainer4)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox8.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox8.Size = New System.Drawing.Size(693, 289)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "سمت و سرعت باد"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(5, 19)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.GaugeBox2)
        Me.SplitContainer4.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.GaugeBox1)
        Me.SplitContainer4.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer4.Size = New System.Drawing.Size(683, 265)
        Me.SplitContainer4.SplitterDistance = 359
        Me.SplitContainer4.TabIndex = 1
        '
        'GaugeBox2
        '
        Me.GaugeBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GaugeBox2.BackColor = System.Drawing.Color.Transparent
        Me.GaugeBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GaugeBox2.Caption = Nothing
        Me.GaugeBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaugeBox2.GaugeFile = "C:\Users\solmerio\Desktop\AWS-Calrozo-Second-version\+SYSAVEL-AWS\bin\Debug\Gauge(La" & _
    "st)\windspeed"
        Me.GaugeBox2.ImageLayout = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GaugeBox2.Location = New System.Drawing.Point(0, 0)
        Me.GaugeBox2.Name = "GaugeBox2"
        Me.GaugeBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.GaugeBox2.Size = New System.Drawing.Size(359, 265)
        Me.GaugeBox2.TabIndex = 8
        Me.GaugeBox2.Value = 18
        '
        'GaugeBox1
        '
        Me.GaugeBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GaugeBox1.BackColor = System.Drawing.Color.Transparent
        Me.GaugeBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GaugeBox1.Caption = Nothing
        Me.GaugeBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaugeBox1.GaugeFile = "C:\Users\solmerio\Desktop\AWS-Calrozo-Second-version\+SYSAVEL-AWS\bin\Debug\Gauge(La" & _
    "st)\winddirection"
        Me.GaugeBox1.ImageLayout = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GaugeBox1.Location = New System.Drawing.Point(0, 0)
        Me.GaugeBox1.Name = "GaugeBox1"
        Me.GaugeBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GaugeBox1.Size = New System.Drawing.Size(320, 265)
        Me.GaugeBox1.TabIndex = 10
        Me.GaugeBox1.Value = 18
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.gbRain)
        Me.SplitContainer3.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.SplitContainer3.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer3.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.SplitContainer3.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer3.Size = New System.Drawing.Size(693, 402)
        Me.SplitContainer3.SplitterDistance = 365
        Me.SplitContainer3.TabIndex = 2000
        '
        'gbRain
        '
        Me.gbRain.Controls.Add(Me.SplitContainer7)
        Me.gbRain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbRain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRain.ForeColor = System.Drawing.Color.Purple
        Me.gbRain.Location = New System.Drawing.Point(0, 0)
        Me.gbRain.Name = "gbRain"
        Me.gbRain.Padding = New System.Windows.Forms.Padding(5)
        Me.gbRain.Size = New System.Drawing.Size(365, 397)
        Me.gbRain.TabIndex = 2000
        Me.gbRain.TabStop = False
        Me.gbRain.Text = "مجموع بارش:"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer7.IsSplitterFixed = True
        Me.SplitContainer7.Location = New System.Drawing.Point(5, 19)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.txt06_24)
        Me.SplitContainer7.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer7.Panel1.Controls.Add(Me.txt_24)
        Me.SplitContainer7.Panel1.Controls.Add(Me.lbl_24)
        Me.SplitContainer7.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label13)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label12)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt_18)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl_18)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt_12)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl_12)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt_06)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl_06)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt_00)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl_00)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt21_24)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl21_24)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt18_21)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl18_21)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt15_18)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl15_18)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt12_15)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl12_15)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt9_12)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl9_12)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt6_9)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl6_9)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt3_6)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl3_6)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txt0_3)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lbl0_3)
        Me.SplitContainer7.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer7.Size = New System.Drawing.Size(355, 373)
        Me.SplitContainer7.SplitterDistance = 69
        Me.SplitContainer7.TabIndex = 2
        '
        'txt06_24
        '
        Me.txt06_24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt06_24.BackColor = System.Drawing.Color.PeachPuff
        Me.txt06_24.Location = New System.Drawing.Point(13, 21)
        Me.txt06_24.Name = "txt06_24"
        Me.txt06_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt06_24.Size = New System.Drawing.Size(50, 21)
        Me.txt06_24.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(63, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "بارش از ساعت 06:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt_24
        '
        Me.txt_24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_24.BackColor = System.Drawing.Color.PeachPuff
        Me.txt_24.Location = New System.Drawing.Point(173, 21)
        Me.txt_24.Name = "txt_24"
        Me.txt_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_24.Size = New System.Drawing.Size(50, 21)
        Me.txt_24.TabIndex = 71
        '
        'lbl_24
        '
        Me.lbl_24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_24.AutoSize = True
        Me.lbl_24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl_24.ForeColor = System.Drawing.Color.Navy
        Me.lbl_24.Location = New System.Drawing.Point(223, 25)
        Me.lbl_24.Name = "lbl_24"
        Me.lbl_24.Size = New System.Drawing.Size(122, 13)
        Me.lbl_24.TabIndex = 70
        Me.lbl_24.Text = "بارش 24 ساعته (06-06):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(2, 219)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(349, 1)
        Me.Label15.TabIndex = 155
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(5, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(349, 1)
        Me.Label14.TabIndex = 154
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 149)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(349, 1)
        Me.Label13.TabIndex = 153
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(349, 1)
        Me.Label12.TabIndex = 152
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(68, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 14)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "3 ساعته"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(246, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 14)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = " 6 ساعته"
        '
        'txt_18
        '
        Me.txt_18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_18.Location = New System.Drawing.Point(194, 243)
        Me.txt_18.Name = "txt_18"
        Me.txt_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_18.Size = New System.Drawing.Size(50, 21)
        Me.txt_18.TabIndex = 149
        '
        'lbl_18
        '
        Me.lbl_18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_18.AutoSize = True
        Me.lbl_18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl_18.ForeColor = System.Drawing.Color.Navy
        Me.lbl_18.Location = New System.Drawing.Point(246, 246)
        Me.lbl_18.Name = "lbl_18"
        Me.lbl_18.Size = New System.Drawing.Size(81, 13)
        Me.lbl_18.TabIndex = 148
        Me.lbl_18.Text = "ساعت 18 تا 00:"
        '
        'txt_12
        '
        Me.txt_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_12.Location = New System.Drawing.Point(194, 178)
        Me.txt_12.Name = "txt_12"
        Me.txt_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_12.Size = New System.Drawing.Size(50, 21)
        Me.txt_12.TabIndex = 147
        '
        'lbl_12
        '
        Me.lbl_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_12.AutoSize = True
        Me.lbl_12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl_12.ForeColor = System.Drawing.Color.Navy
        Me.lbl_12.Location = New System.Drawing.Point(247, 182)
        Me.lbl_12.Name = "lbl_12"
        Me.lbl_12.Size = New System.Drawing.Size(81, 13)
        Me.lbl_12.TabIndex = 146
        Me.lbl_12.Text = "ساعت 12 تا 18:"
        '
        'txt_06
        '
        Me.txt_06.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_06.Location = New System.Drawing.Point(194, 109)
        Me.txt_06.Name = "txt_06"
        Me.txt_06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_06.Size = New System.Drawing.Size(50, 21)
        Me.txt_06.TabIndex = 145
        '
        'lbl_06
        '
        Me.lbl_06.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_06.AutoSize = True
        Me.lbl_06.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl_06.ForeColor = System.Drawing.Color.Navy
        Me.lbl_06.Location = New System.Drawing.Point(247, 113)
        Me.lbl_06.Name = "lbl_06"
        Me.lbl_06.Size = New System.Drawing.Size(81, 13)
        Me.lbl_06.TabIndex = 144
        Me.lbl_06.Text = "ساعت 06 تا 12:"
        '
        'txt_00
        '
        Me.txt_00.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_00.Location = New System.Drawing.Point(194, 39)
        Me.txt_00.Name = "txt_00"
        Me.txt_00.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_00.Size = New System.Drawing.Size(50, 21)
        Me.txt_00.TabIndex = 143
        '
        'lbl_00
        '
        Me.lbl_00.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_00.AutoSize = True
        Me.lbl_00.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl_00.ForeColor = System.Drawing.Color.Navy
        Me.lbl_00.Location = New System.Drawing.Point(247, 42)
        Me.lbl_00.Name = "lbl_00"
        Me.lbl_00.Size = New System.Drawing.Size(81, 13)
        Me.lbl_00.TabIndex = 142
        Me.lbl_00.Text = "ساعت 00 تا 06:"
        '
        'txt21_24
        '
        Me.txt21_24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt21_24.Location = New System.Drawing.Point(13, 256)
        Me.txt21_24.Name = "txt21_24"
        Me.txt21_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt21_24.Size = New System.Drawing.Size(50, 21)
        Me.txt21_24.TabIndex = 141
        '
        'lbl21_24
        '
        Me.lbl21_24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl21_24.AutoSize = True
        Me.lbl21_24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl21_24.ForeColor = System.Drawing.Color.Navy
        Me.lbl21_24.Location = New System.Drawing.Point(68, 259)
        Me.lbl21_24.Name = "lbl21_24"
        Me.lbl21_24.Size = New System.Drawing.Size(84, 13)
        Me.lbl21_24.TabIndex = 140
        Me.lbl21_24.Text = "ساعت  21 تا 00:"
        '
        'txt18_21
        '
        Me.txt18_21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt18_21.Location = New System.Drawing.Point(13, 229)
        Me.txt18_21.Name = "txt18_21"
        Me.txt18_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt18_21.Size = New System.Drawing.Size(50, 21)
        Me.txt18_21.TabIndex = 139
        '
        'lbl18_21
        '
        Me.lbl18_21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl18_21.AutoSize = True
        Me.lbl18_21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl18_21.ForeColor = System.Drawing.Color.Navy
        Me.lbl18_21.Location = New System.Drawing.Point(68, 232)
        Me.lbl18_21.Name = "lbl18_21"
        Me.lbl18_21.Size = New System.Drawing.Size(84, 13)
        Me.lbl18_21.TabIndex = 138
        Me.lbl18_21.Text = "ساعت  18 تا 21:"
        '
        'txt15_18
        '
        Me.txt15_18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt15_18.Location = New System.Drawing.Point(13, 189)
        Me.txt15_18.Name = "txt15_18"
        Me.txt15_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt15_18.Size = New System.Drawing.Size(50, 21)
        Me.txt15_18.TabIndex = 137
        '
        'lbl15_18
        '
        Me.lbl15_18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl15_18.AutoSize = True
        Me.lbl15_18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl15_18.ForeColor = System.Drawing.Color.Navy
        Me.lbl15_18.Location = New System.Drawing.Point(68, 192)
        Me.lbl15_18.Name = "lbl15_18"
        Me.lbl15_18.Size = New System.Drawing.Size(81, 13)
        Me.lbl15_18.TabIndex = 136
        Me.lbl15_18.Text = "ساعت 15 تا 18:"
        '
        'txt12_15
        '
        Me.txt12_15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt12_15.Location = New System.Drawing.Point(13, 164)
        Me.txt12_15.Name = "txt12_15"
        Me.txt12_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt12_15.Size = New System.Drawing.Size(50, 21)
        Me.txt12_15.TabIndex = 135
        '
        'lbl12_15
        '
        Me.lbl12_15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl12_15.AutoSize = True
        Me.lbl12_15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl12_15.ForeColor = System.Drawing.Color.Navy
        Me.lbl12_15.Location = New System.Drawing.Point(68, 167)
        Me.lbl12_15.Name = "lbl12_15"
        Me.lbl12_15.Size = New System.Drawing.Size(84, 13)
        Me.lbl12_15.TabIndex = 134
        Me.lbl12_15.Text = " ساعت 12 تا 15:"
        '
        'txt9_12
        '
        Me.txt9_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt9_12.Location = New System.Drawing.Point(13, 120)
        Me.txt9_12.Name = "txt9_12"
        Me.txt9_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt9_12.Size = New System.Drawing.Size(50, 21)
        Me.txt9_12.TabIndex = 133
        '
        'lbl9_12
        '
        Me.lbl9_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl9_12.AutoSize = True
        Me.lbl9_12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl9_12.ForeColor = System.Drawing.Color.Navy
        Me.lbl9_12.Location = New System.Drawing.Point(68, 123)
        Me.lbl9_12.Name = "lbl9_12"
        Me.lbl9_12.Size = New System.Drawing.Size(81, 13)
        Me.lbl9_12.TabIndex = 132
        Me.lbl9_12.Text = "ساعت 09 تا 12:"
        '
        'txt6_9
        '
        Me.txt6_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt6_9.Location = New System.Drawing.Point(13, 94)
        Me.txt6_9.Name = "txt6_9"
        Me.txt6_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt6_9.Size = New System.Drawing.Size(50, 21)
        Me.txt6_9.TabIndex = 131
        '
        'lbl6_9
        '
        Me.lbl6_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl6_9.AutoSize = True
        Me.lbl6_9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl6_9.ForeColor = System.Drawing.Color.Navy
        Me.lbl6_9.Location = New System.Drawing.Point(68, 97)
        Me.lbl6_9.Name = "lbl6_9"
        Me.lbl6_9.Size = New System.Drawing.Size(81, 13)
        Me.lbl6_9.TabIndex = 130
        Me.lbl6_9.Text = "ساعت 06 تا 09:"
        '
        'txt3_6
        '
        Me.txt3_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt3_6.Location = New System.Drawing.Point(13, 52)
        Me.txt3_6.Name = "txt3_6"
        Me.txt3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3_6.Size = New System.Drawing.Size(50, 21)
        Me.txt3_6.TabIndex = 129
        '
        'lbl3_6
        '
        Me.lbl3_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl3_6.AutoSize = True
        Me.lbl3_6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl3_6.ForeColor = System.Drawing.Color.Navy
        Me.lbl3_6.Location = New System.Drawing.Point(68, 55)
        Me.lbl3_6.Name = "lbl3_6"
        Me.lbl3_6.Size = New System.Drawing.Size(81, 13)
        Me.lbl3_6.TabIndex = 128
        Me.lbl3_6.Text = "ساعت 03 تا 06:"
        '
        'txt0_3
        '
        Me.txt0_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt0_3.Location = New System.Drawing.Point(13, 27)
        Me.txt0_3.Name = "txt0_3"
        Me.txt0_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt0_3.Size = New System.Drawing.Size(50, 21)
        Me.txt0_3.TabIndex = 127
        '
        'lbl0_3
        '
        Me.lbl0_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl0_3.AutoSize = True
        Me.lbl0_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbl0_3.ForeColor = System.Drawing.Color.Navy
        Me.lbl0_3.Location = New System.Drawing.Point(68, 30)
        Me.lbl0_3.Name = "lbl0_3"
        Me.lbl0_3.Size = New System.Drawing.Size(81, 13)
        Me.lbl0_3.TabIndex = 126
        Me.lbl0_3.Text = "ساعت 00 تا 03:"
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
        Me.SplitContainer5.Panel1.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer5.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer5.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer5.Size = New System.Drawing.Size(324, 397)
        Me.SplitContainer5.SplitterDistance = 110
        Me.SplitContainer5.TabIndex = 2000
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer6.IsSplitterFixed = True
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer6.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer6.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer6.Size = New System.Drawing.Size(324, 110)
        Me.SplitContainer6.SplitterDistance = 54
        Me.SplitContainer6.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtWDAvg_10)
        Me.GroupBox1.Controls.Add(Me.lblWD_10)
        Me.GroupBox1.Controls.Add(Me.txtWSAvg_10)
        Me.GroupBox1.Controls.Add(Me.lblWS_10)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Size = New System.Drawing.Size(324, 53)
        Me.GroupBox1.TabIndex = 2000
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "میانگین سمت و سرعت  باد در 10 دقیقه گذشته"
        '
        'txtWDAvg_10
        '
        Me.txtWDAvg_10.Location = New System.Drawing.Point(199, 16)
        Me.txtWDAvg_10.Name = "txtWDAvg_10"
        Me.txtWDAvg_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDAvg_10.Size = New System.Drawing.Size(55, 21)
        Me.txtWDAvg_10.TabIndex = 71
        '
        'lblWD_10
        '
        Me.lblWD_10.AutoSize = True
        Me.lblWD_10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWD_10.ForeColor = System.Drawing.Color.Navy
        Me.lblWD_10.Location = New System.Drawing.Point(257, 20)
        Me.lblWD_10.Name = "lblWD_10"
        Me.lblWD_10.Size = New System.Drawing.Size(42, 13)
        Me.lblWD_10.TabIndex = 70
        Me.lblWD_10.Text = "سمت :"
        '
        'txtWSAvg_10
        '
        Me.txtWSAvg_10.Location = New System.Drawing.Point(11, 16)
        Me.txtWSAvg_10.Name = "txtWSAvg_10"
        Me.txtWSAvg_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSAvg_10.Size = New System.Drawing.Size(55, 21)
        Me.txtWSAvg_10.TabIndex = 73
        '
        'lblWS_10
        '
        Me.lblWS_10.AutoSize = True
        Me.lblWS_10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWS_10.ForeColor = System.Drawing.Color.Navy
        Me.lblWS_10.Location = New System.Drawing.Point(70, 20)
        Me.lblWS_10.Name = "lblWS_10"
        Me.lblWS_10.Size = New System.Drawing.Size(47, 13)
        Me.lblWS_10.TabIndex = 72
        Me.lblWS_10.Text = "سرعت :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblWS_2)
        Me.GroupBox4.Controls.Add(Me.txtWDAvg_2)
        Me.GroupBox4.Controls.Add(Me.lblWD_2)
        Me.GroupBox4.Controls.Add(Me.txtWSAvg_2)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox4.Size = New System.Drawing.Size(324, 52)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "میانگین سمت و سرعت باد در 2 دقیقه گذشته"
        '
        'lblWS_2
        '
        Me.lblWS_2.AutoSize = True
        Me.lblWS_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWS_2.ForeColor = System.Drawing.Color.Navy
        Me.lblWS_2.Location = New System.Drawing.Point(70, 20)
        Me.lblWS_2.Name = "lblWS_2"
        Me.lblWS_2.Size = New System.Drawing.Size(47, 13)
        Me.lblWS_2.TabIndex = 74
        Me.lblWS_2.Text = "سرعت :"
        '
        'txtWDAvg_2
        '
        Me.txtWDAvg_2.Location = New System.Drawing.Point(199, 18)
        Me.txtWDAvg_2.Name = "txtWDAvg_2"
        Me.txtWDAvg_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDAvg_2.Size = New System.Drawing.Size(55, 21)
        Me.txtWDAvg_2.TabIndex = 73
        '
        'lblWD_2
        '
        Me.lblWD_2.AutoSize = True
        Me.lblWD_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWD_2.ForeColor = System.Drawing.Color.Navy
        Me.lblWD_2.Location = New System.Drawing.Point(257, 23)
        Me.lblWD_2.Name = "lblWD_2"
        Me.lblWD_2.Size = New System.Drawing.Size(42, 13)
        Me.lblWD_2.TabIndex = 72
        Me.lblWD_2.Text = "سمت :"
        '
        'txtWSAvg_2
        '
        Me.txtWSAvg_2.Location = New System.Drawing.Point(11, 16)
        Me.txtWSAvg_2.Name = "txtWSAvg_2"
        Me.txtWSAvg_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSAvg_2.Size = New System.Drawing.Size(55, 21)
        Me.txtWSAvg_2.TabIndex = 71
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.SplitContainer9)
        Me.SplitContainer8.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.GroupBox9)
        Me.SplitContainer8.Panel2.Controls.Add(Me.GroupBox5)
        Me.SplitContainer8.Panel2.Controls.Add(Me.SplitContainer10)
        Me.SplitContainer8.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer8.Size = New System.Drawing.Size(324, 283)
        Me.SplitContainer8.SplitterDistance = 90
        Me.SplitContainer8.TabIndex = 2000
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer9.IsSplitterFixed = True
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer9.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer9.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer9.Size = New System.Drawing.Size(324, 90)
        Me.SplitContainer9.SplitterDistance = 44
        Me.SplitContainer9.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDatetime4wind)
        Me.GroupBox2.Controls.Add(Me.lblWS_24)
        Me.GroupBox2.Controls.Add(Me.txtWDMax_24)
        Me.GroupBox2.Controls.Add(Me.lblWD_24)
        Me.GroupBox2.Controls.Add(Me.txtWSMax_24)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox2.Size = New System.Drawing.Size(324, 44)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "بیشینه سمت و سرعت باد در24 ساعت گذشته"
        '
        'lblDatetime4wind
        '
        Me.lblDatetime4wind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDatetime4wind.AutoSize = True
        Me.lblDatetime4wind.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDatetime4wind.ForeColor = System.Drawing.Color.Green
        Me.lblDatetime4wind.Location = New System.Drawing.Point(141, 22)
        Me.lblDatetime4wind.Name = "lblDatetime4wind"
        Me.lblDatetime4wind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatetime4wind.Size = New System.Drawing.Size(19, 13)
        Me.lblDatetime4wind.TabIndex = 76
        Me.lblDatetime4wind.Text = "..."
        '
        'lblWS_24
        '
        Me.lblWS_24.AutoSize = True
        Me.lblWS_24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWS_24.ForeColor = System.Drawing.Color.Navy
        Me.lblWS_24.Location = New System.Drawing.Point(68, 21)
        Me.lblWS_24.Name = "lblWS_24"
        Me.lblWS_24.Size = New System.Drawing.Size(47, 13)
        Me.lblWS_24.TabIndex = 74
        Me.lblWS_24.Text = "سرعت :"
        '
        'txtWDMax_24
        '
        Me.txtWDMax_24.BackColor = System.Drawing.Color.PeachPuff
        Me.txtWDMax_24.Location = New System.Drawing.Point(199, 18)
        Me.txtWDMax_24.Name = "txtWDMax_24"
        Me.txtWDMax_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDMax_24.Size = New System.Drawing.Size(55, 21)
        Me.txtWDMax_24.TabIndex = 73
        '
        'lblWD_24
        '
        Me.lblWD_24.AutoSize = True
        Me.lblWD_24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWD_24.ForeColor = System.Drawing.Color.Navy
        Me.lblWD_24.Location = New System.Drawing.Point(257, 21)
        Me.lblWD_24.Name = "lblWD_24"
        Me.lblWD_24.Size = New System.Drawing.Size(42, 13)
        Me.lblWD_24.TabIndex = 72
        Me.lblWD_24.Text = "سمت :"
        '
        'txtWSMax_24
        '
        Me.txtWSMax_24.BackColor = System.Drawing.Color.PeachPuff
        Me.txtWSMax_24.Location = New System.Drawing.Point(11, 18)
        Me.txtWSMax_24.Name = "txtWSMax_24"
        Me.txtWSMax_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSMax_24.Size = New System.Drawing.Size(55, 21)
        Me.txtWSMax_24.TabIndex = 71
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtMinTemperature)
        Me.GroupBox3.Controls.Add(Me.lblMinTemp)
        Me.GroupBox3.Controls.Add(Me.txtMaxTemperature)
        Me.GroupBox3.Controls.Add(Me.lblMaxTemp)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox3.Size = New System.Drawing.Size(324, 42)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "کمینه و بیشینه دما در 12 ساعت گذشته"
        '
        'txtMinTemperature
        '
        Me.txtMinTemperature.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMinTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMinTemperature.Location = New System.Drawing.Point(199, 13)
        Me.txtMinTemperature.Name = "txtMinTemperature"
        Me.txtMinTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinTemperature.Size = New System.Drawing.Size(55, 21)
        Me.txtMinTemperature.TabIndex = 73
        '
        'lblMinTemp
        '
        Me.lblMinTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMinTemp.AutoSize = True
        Me.lblMinTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMinTemp.ForeColor = System.Drawing.Color.Navy
        Me.lblMinTemp.Location = New System.Drawing.Point(257, 19)
        Me.lblMinTemp.Name = "lblMinTemp"
        Me.lblMinTemp.Size = New System.Drawing.Size(54, 13)
        Me.lblMinTemp.TabIndex = 72
        Me.lblMinTemp.Text = "کمینه دما:"
        '
        'txtMaxTemperature
        '
        Me.txtMaxTemperature.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMaxTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMaxTemperature.Location = New System.Drawing.Point(11, 12)
        Me.txtMaxTemperature.Name = "txtMaxTemperature"
        Me.txtMaxTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxTemperature.Size = New System.Drawing.Size(55, 21)
        Me.txtMaxTemperature.TabIndex = 71
        '
        'lblMaxTemp
        '
        Me.lblMaxTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMaxTemp.AutoSize = True
        Me.lblMaxTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMaxTemp.ForeColor = System.Drawing.Color.Navy
        Me.lblMaxTemp.Location = New System.Drawing.Point(70, 17)
        Me.lblMaxTemp.Name = "lblMaxTemp"
        Me.lblMaxTemp.Size = New System.Drawing.Size(61, 13)
        Me.lblMaxTemp.TabIndex = 70
        Me.lblMaxTemp.Text = "بیشینه دما:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(72, 282)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(239, 13)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "پایان بازه محاسبات پارامترهای بالا این لحظه میباشد"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtMinTemperature24)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtMaxTemperature24)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox5.Location = New System.Drawing.Point(0, -3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox5.Size = New System.Drawing.Size(324, 46)
        Me.GroupBox5.TabIndex = 76
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "کمینه و بیشینه دما در 24 ساعت گذشته"
        '
        'txtMinTemperature24
        '
        Me.txtMinTemperature24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMinTemperature24.BackColor = System.Drawing.Color.PeachPuff
        Me.txtMinTemperature24.Location = New System.Drawing.Point(199, 21)
        Me.txtMinTemperature24.Name = "txtMinTemperature24"
        Me.txtMinTemperature24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinTemperature24.Size = New System.Drawing.Size(55, 21)
        Me.txtMinTemperature24.TabIndex = 73
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(257, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "کمینه دما:"
        '
        'txtMaxTemperature24
        '
        Me.txtMaxTemperature24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMaxTemperature24.BackColor = System.Drawing.Color.PeachPuff
        Me.txtMaxTemperature24.Location = New System.Drawing.Point(11, 20)
        Me.txtMaxTemperature24.Name = "txtMaxTemperature24"
        Me.txtMaxTemperature24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxTemperature24.Size = New System.Drawing.Size(55, 21)
        Me.txtMaxTemperature24.TabIndex = 71
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(70, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "بیشینه دما:"
        '
        'SplitContainer10
        '
        Me.SplitContainer10.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer10.IsSplitterFixed = True
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 48)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.GroupBox7)
        Me.SplitContainer10.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer10.Size = New System.Drawing.Size(324, 95)
        Me.SplitContainer10.SplitterDistance = 46
        Me.SplitContainer10.TabIndex = 75
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtMinPresure24)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.txtMaxPresure24)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox7.Size = New System.Drawing.Size(324, 45)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "کمینه و بیشینه فشاردر 24 ساعت گذشته"
        '
        'txtMinPresure24
        '
        Me.txtMinPresure24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMinPresure24.Location = New System.Drawing.Point(199, 16)
        Me.txtMinPresure24.Name = "txtMinPresure24"
        Me.txtMinPresure24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinPresure24.Size = New System.Drawing.Size(55, 21)
        Me.txtMinPresure24.TabIndex = 73
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(257, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "کمینه فشار:"
        '
        'txtMaxPresure24
        '
        Me.txtMaxPresure24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMaxPresure24.Location = New System.Drawing.Point(14, 16)
        Me.txtMaxPresure24.Name = "txtMaxPresure24"
        Me.txtMaxPresure24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxPresure24.Size = New System.Drawing.Size(55, 21)
        Me.txtMaxPresure24.TabIndex = 71
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(73, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "بیشینه فشار:"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblgustytime)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.txtWDGusty)
        Me.GroupBox9.Controls.Add(Me.txtWSGusty)
        Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Purple
        Me.GroupBox9.Location = New System.Drawing.Point(2, 148)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox9.Size = New System.Drawing.Size(324, 45)
        Me.GroupBox9.TabIndex = 153
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ماکزیمم باد گستی در 24  ساعت گذشته"
        '
        'txtWDGusty
        '
        Me.txtWDGusty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWDGusty.Location = New System.Drawing.Point(199, 15)
        Me.txtWDGusty.Name = "txtWDGusty"
        Me.txtWDGusty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDGusty.Size = New System.Drawing.Size(55, 21)
        Me.txtWDGusty.TabIndex = 73
        '
        'txtWSGusty
        '
        Me.txtWSGusty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWSGusty.Location = New System.Drawing.Point(14, 15)
        Me.txtWSGusty.Name = "txtWSGusty"
        Me.txtWSGusty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSGusty.Size = New System.Drawing.Size(55, 21)
        Me.txtWSGusty.TabIndex = 71
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(256, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "سمت :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(70, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 13)
        Me.Label20.TabIndex = 75
        Me.Label20.Text = "سرعت :"
        '
        'lblgustytime
        '
        Me.lblgustytime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblgustytime.AutoSize = True
        Me.lblgustytime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblgustytime.ForeColor = System.Drawing.Color.Green
        Me.lblgustytime.Location = New System.Drawing.Point(137, 19)
        Me.lblgustytime.Name = "lblgustytime"
        Me.lblgustytime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblgustytime.Size = New System.Drawing.Size(19, 13)
        Me.lblgustytime.TabIndex = 77
        Me.lblgustytime.Text = "..."
        '
        'frmWindANDImportantParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1009, 700)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWindANDImportantParameter"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "نمایه گرافیکی-باد و برخی پارامترهای مهم"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbIMPORTANT.ResumeLayout(False)
        Me.gbIMPORTANT.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.gbRain.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel1.PerformLayout()
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        Me.SplitContainer7.Panel2.PerformLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
