<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForecast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForecast))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.cmbProvince = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboWMOCOde = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBxHazer = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblVis = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblRain24 = New System.Windows.Forms.Label()
        Me.lblMaxTemp24 = New System.Windows.Forms.Label()
        Me.lblMinTemp24 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblRH = New System.Windows.Forms.Label()
        Me.lblWS = New System.Windows.Forms.Label()
        Me.lblWD = New System.Windows.Forms.Label()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblnow = New System.Windows.Forms.Label()
        Me.PictureBoxnow = New System.Windows.Forms.PictureBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBx24 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMaxT24 = New System.Windows.Forms.Label()
        Me.lblMinT24 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.GroupBx48 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblMaxT48 = New System.Windows.Forms.Label()
        Me.lblMinT48 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.lbl48 = New System.Windows.Forms.Label()
        Me.PictureBox48 = New System.Windows.Forms.PictureBox()
        Me.GroupBx72 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblMaxT72 = New System.Windows.Forms.Label()
        Me.lblMinT72 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.lbl72 = New System.Windows.Forms.Label()
        Me.PictureBox72 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblUpdateDT = New System.Windows.Forms.Label()
        Me.lblUpdateDT48 = New System.Windows.Forms.Label()
        Me.lblUpdateDT24 = New System.Windows.Forms.Label()
        Me.lblUpdateDT72 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GroupBxHazer.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxnow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBx24.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.GroupBx48.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBx72.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox72, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(1028, 690)
        Me.SplitContainer1.SplitterDistance = 261
        Me.SplitContainer1.TabIndex = 1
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
        Me.SplitContainer5.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.SplitContainer5.Panel1.Controls.Add(Me.cmbProvince)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cboWMOCOde)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer5.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.GroupBxHazer)
        Me.SplitContainer5.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer5.Size = New System.Drawing.Size(1028, 261)
        Me.SplitContainer5.SplitterDistance = 48
        Me.SplitContainer5.TabIndex = 0
        '
        'cmbProvince
        '
        Me.cmbProvince.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProvince.FormattingEnabled = True
        Me.cmbProvince.ItemHeight = 13
        Me.cmbProvince.Location = New System.Drawing.Point(552, 12)
        Me.cmbProvince.Name = "cmbProvince"
        Me.cmbProvince.Size = New System.Drawing.Size(165, 21)
        Me.cmbProvince.TabIndex = 76
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(359, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "نام ایستگاه:"
        '
        'cboWMOCOde
        '
        Me.cboWMOCOde.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWMOCOde.FormattingEnabled = True
        Me.cboWMOCOde.ItemHeight = 13
        Me.cboWMOCOde.Location = New System.Drawing.Point(175, 11)
        Me.cboWMOCOde.Name = "cboWMOCOde"
        Me.cboWMOCOde.Size = New System.Drawing.Size(181, 21)
        Me.cboWMOCOde.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(723, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "نام استان:"
        '
        'GroupBxHazer
        '
        Me.GroupBxHazer.Controls.Add(Me.Label3)
        Me.GroupBxHazer.Controls.Add(Me.lblUpdateDT)
        Me.GroupBxHazer.Controls.Add(Me.Label16)
        Me.GroupBxHazer.Controls.Add(Me.Label15)
        Me.GroupBxHazer.Controls.Add(Me.Label14)
        Me.GroupBxHazer.Controls.Add(Me.Label28)
        Me.GroupBxHazer.Controls.Add(Me.Label20)
        Me.GroupBxHazer.Controls.Add(Me.Label25)
        Me.GroupBxHazer.Controls.Add(Me.Label19)
        Me.GroupBxHazer.Controls.Add(Me.Label18)
        Me.GroupBxHazer.Controls.Add(Me.Label26)
        Me.GroupBxHazer.Controls.Add(Me.Label17)
        Me.GroupBxHazer.Controls.Add(Me.lblVis)
        Me.GroupBxHazer.Controls.Add(Me.Label27)
        Me.GroupBxHazer.Controls.Add(Me.lblRain24)
        Me.GroupBxHazer.Controls.Add(Me.lblMaxTemp24)
        Me.GroupBxHazer.Controls.Add(Me.lblMinTemp24)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox5)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox6)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox13)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox14)
        Me.GroupBxHazer.Controls.Add(Me.Label24)
        Me.GroupBxHazer.Controls.Add(Me.Label23)
        Me.GroupBxHazer.Controls.Add(Me.Label22)
        Me.GroupBxHazer.Controls.Add(Me.Label21)
        Me.GroupBxHazer.Controls.Add(Me.lblRH)
        Me.GroupBxHazer.Controls.Add(Me.lblWS)
        Me.GroupBxHazer.Controls.Add(Me.lblWD)
        Me.GroupBxHazer.Controls.Add(Me.lblTemp)
        Me.GroupBxHazer.Controls.Add(Me.Label8)
        Me.GroupBxHazer.Controls.Add(Me.Label7)
        Me.GroupBxHazer.Controls.Add(Me.Label6)
        Me.GroupBxHazer.Controls.Add(Me.Label5)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox4)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox3)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox2)
        Me.GroupBxHazer.Controls.Add(Me.PictureBox1)
        Me.GroupBxHazer.Controls.Add(Me.lblnow)
        Me.GroupBxHazer.Controls.Add(Me.PictureBoxnow)
        Me.GroupBxHazer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBxHazer.ForeColor = System.Drawing.Color.Purple
        Me.GroupBxHazer.Location = New System.Drawing.Point(0, 0)
        Me.GroupBxHazer.Name = "GroupBxHazer"
        Me.GroupBxHazer.Size = New System.Drawing.Size(1028, 209)
        Me.GroupBxHazer.TabIndex = 0
        Me.GroupBxHazer.TabStop = False
        Me.GroupBxHazer.Text = "هوای حاضر"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.ForeColor = System.Drawing.Color.Olive
        Me.Label28.Location = New System.Drawing.Point(71, 49)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 164
        Me.Label28.Text = "متر"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(257, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 156
        Me.Label20.Text = "دید افقی"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.ForeColor = System.Drawing.Color.Olive
        Me.Label25.Location = New System.Drawing.Point(8, 163)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 13)
        Me.Label25.TabIndex = 167
        Me.Label25.Text = "درجه سانتی گراد"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(171, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(140, 13)
        Me.Label19.TabIndex = 157
        Me.Label19.Text = "بارندگی 24 ساعت گذشته"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Green
        Me.Label18.Location = New System.Drawing.Point(142, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(169, 13)
        Me.Label18.TabIndex = 158
        Me.Label18.Text = "بیشینه دما در 24 ساعت گذشته"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.ForeColor = System.Drawing.Color.Olive
        Me.Label26.Location = New System.Drawing.Point(8, 125)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 13)
        Me.Label26.TabIndex = 166
        Me.Label26.Text = "درجه سانتی گراد"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(150, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(161, 13)
        Me.Label17.TabIndex = 159
        Me.Label17.Text = "کمینه دما در 24 ساعت گذشته"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVis
        '
        Me.lblVis.AutoSize = True
        Me.lblVis.BackColor = System.Drawing.SystemColors.Control
        Me.lblVis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVis.ForeColor = System.Drawing.Color.Green
        Me.lblVis.Location = New System.Drawing.Point(94, 49)
        Me.lblVis.Name = "lblVis"
        Me.lblVis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVis.Size = New System.Drawing.Size(16, 13)
        Me.lblVis.TabIndex = 160
        Me.lblVis.Text = "..."
        Me.lblVis.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.ForeColor = System.Drawing.Color.Olive
        Me.Label27.Location = New System.Drawing.Point(52, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 165
        Me.Label27.Text = "میلیمتر"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRain24
        '
        Me.lblRain24.AutoSize = True
        Me.lblRain24.BackColor = System.Drawing.SystemColors.Control
        Me.lblRain24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRain24.ForeColor = System.Drawing.Color.Green
        Me.lblRain24.Location = New System.Drawing.Point(94, 88)
        Me.lblRain24.Name = "lblRain24"
        Me.lblRain24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRain24.Size = New System.Drawing.Size(16, 13)
        Me.lblRain24.TabIndex = 161
        Me.lblRain24.Text = "..."
        Me.lblRain24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaxTemp24
        '
        Me.lblMaxTemp24.AutoSize = True
        Me.lblMaxTemp24.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxTemp24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxTemp24.ForeColor = System.Drawing.Color.Green
        Me.lblMaxTemp24.Location = New System.Drawing.Point(94, 125)
        Me.lblMaxTemp24.Name = "lblMaxTemp24"
        Me.lblMaxTemp24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxTemp24.Size = New System.Drawing.Size(16, 13)
        Me.lblMaxTemp24.TabIndex = 162
        Me.lblMaxTemp24.Text = "..."
        Me.lblMaxTemp24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinTemp24
        '
        Me.lblMinTemp24.AutoSize = True
        Me.lblMinTemp24.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinTemp24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinTemp24.ForeColor = System.Drawing.Color.Green
        Me.lblMinTemp24.Location = New System.Drawing.Point(94, 163)
        Me.lblMinTemp24.Name = "lblMinTemp24"
        Me.lblMinTemp24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinTemp24.Size = New System.Drawing.Size(16, 13)
        Me.lblMinTemp24.TabIndex = 163
        Me.lblMinTemp24.Text = "..."
        Me.lblMinTemp24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(661, 154)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 154
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(661, 116)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 153
        Me.PictureBox6.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(661, 78)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 152
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(661, 40)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 151
        Me.PictureBox14.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.ForeColor = System.Drawing.Color.Olive
        Me.Label24.Location = New System.Drawing.Point(490, 163)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 150
        Me.Label24.Text = "درصد"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.ForeColor = System.Drawing.Color.Olive
        Me.Label23.Location = New System.Drawing.Point(462, 126)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 149
        Me.Label23.Text = "متر بر ثاننیه"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.ForeColor = System.Drawing.Color.Olive
        Me.Label22.Location = New System.Drawing.Point(489, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 13)
        Me.Label22.TabIndex = 148
        Me.Label22.Text = "درجه "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.ForeColor = System.Drawing.Color.Olive
        Me.Label21.Location = New System.Drawing.Point(436, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 13)
        Me.Label21.TabIndex = 147
        Me.Label21.Text = "درجه سانتی گراد"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRH
        '
        Me.lblRH.AutoSize = True
        Me.lblRH.BackColor = System.Drawing.SystemColors.Control
        Me.lblRH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRH.ForeColor = System.Drawing.Color.Green
        Me.lblRH.Location = New System.Drawing.Point(524, 163)
        Me.lblRH.Name = "lblRH"
        Me.lblRH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRH.Size = New System.Drawing.Size(16, 13)
        Me.lblRH.TabIndex = 146
        Me.lblRH.Text = "..."
        Me.lblRH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWS
        '
        Me.lblWS.AutoSize = True
        Me.lblWS.BackColor = System.Drawing.SystemColors.Control
        Me.lblWS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWS.ForeColor = System.Drawing.Color.Green
        Me.lblWS.Location = New System.Drawing.Point(524, 126)
        Me.lblWS.Name = "lblWS"
        Me.lblWS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWS.Size = New System.Drawing.Size(16, 13)
        Me.lblWS.TabIndex = 145
        Me.lblWS.Text = "..."
        Me.lblWS.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWD
        '
        Me.lblWD.AutoSize = True
        Me.lblWD.BackColor = System.Drawing.SystemColors.Control
        Me.lblWD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWD.ForeColor = System.Drawing.Color.Green
        Me.lblWD.Location = New System.Drawing.Point(524, 88)
        Me.lblWD.Name = "lblWD"
        Me.lblWD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWD.Size = New System.Drawing.Size(16, 13)
        Me.lblWD.TabIndex = 144
        Me.lblWD.Text = "..."
        Me.lblWD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemp.ForeColor = System.Drawing.Color.Green
        Me.lblTemp.Location = New System.Drawing.Point(524, 49)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemp.Size = New System.Drawing.Size(16, 13)
        Me.lblTemp.TabIndex = 143
        Me.lblTemp.Text = "..."
        Me.lblTemp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(559, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "رطوبت نسبی      :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(559, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "سرعت باد            :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(558, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "جهت باد                :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(558, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 139
        Me.Label5.Text = "دما                         :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(315, 154)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 138
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(315, 116)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 137
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(315, 78)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 136
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.SkyBlue
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(315, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 34)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 135
        Me.PictureBox1.TabStop = False
        '
        'lblnow
        '
        Me.lblnow.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblnow.AutoSize = True
        Me.lblnow.BackColor = System.Drawing.SystemColors.Control
        Me.lblnow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnow.ForeColor = System.Drawing.Color.Navy
        Me.lblnow.Location = New System.Drawing.Point(828, 179)
        Me.lblnow.Name = "lblnow"
        Me.lblnow.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblnow.Size = New System.Drawing.Size(16, 13)
        Me.lblnow.TabIndex = 131
        Me.lblnow.Text = "..."
        Me.lblnow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxnow
        '
        Me.PictureBoxnow.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxnow.Location = New System.Drawing.Point(761, 27)
        Me.PictureBoxnow.Name = "PictureBoxnow"
        Me.PictureBoxnow.Size = New System.Drawing.Size(150, 150)
        Me.PictureBoxnow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxnow.TabIndex = 115
        Me.PictureBoxnow.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.Lavender
        Me.SplitContainer2.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer2.Size = New System.Drawing.Size(1028, 425)
        Me.SplitContainer2.SplitterDistance = 376
        Me.SplitContainer2.TabIndex = 1
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBx24)
        Me.SplitContainer3.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer3.Size = New System.Drawing.Size(1028, 376)
        Me.SplitContainer3.SplitterDistance = 326
        Me.SplitContainer3.TabIndex = 1
        '
        'GroupBx24
        '
        Me.GroupBx24.Controls.Add(Me.lblUpdateDT24)
        Me.GroupBx24.Controls.Add(Me.Label9)
        Me.GroupBx24.Controls.Add(Me.Label4)
        Me.GroupBx24.Controls.Add(Me.lblMaxT24)
        Me.GroupBx24.Controls.Add(Me.lblMinT24)
        Me.GroupBx24.Controls.Add(Me.PictureBox11)
        Me.GroupBx24.Controls.Add(Me.PictureBox12)
        Me.GroupBx24.Controls.Add(Me.lbl24)
        Me.GroupBx24.Controls.Add(Me.PictureBox24)
        Me.GroupBx24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBx24.ForeColor = System.Drawing.Color.Purple
        Me.GroupBx24.Location = New System.Drawing.Point(0, 0)
        Me.GroupBx24.Name = "GroupBx24"
        Me.GroupBx24.Size = New System.Drawing.Size(326, 376)
        Me.GroupBx24.TabIndex = 1
        Me.GroupBx24.TabStop = False
        Me.GroupBx24.Text = "پیش بینی 24 ساعته"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(62, 347)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "C°"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(207, 347)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "C°"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaxT24
        '
        Me.lblMaxT24.AutoSize = True
        Me.lblMaxT24.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxT24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxT24.ForeColor = System.Drawing.Color.Navy
        Me.lblMaxT24.Location = New System.Drawing.Point(43, 347)
        Me.lblMaxT24.Name = "lblMaxT24"
        Me.lblMaxT24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxT24.Size = New System.Drawing.Size(16, 13)
        Me.lblMaxT24.TabIndex = 137
        Me.lblMaxT24.Text = "..."
        Me.lblMaxT24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinT24
        '
        Me.lblMinT24.AutoSize = True
        Me.lblMinT24.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinT24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinT24.ForeColor = System.Drawing.Color.Navy
        Me.lblMinT24.Location = New System.Drawing.Point(186, 347)
        Me.lblMinT24.Name = "lblMinT24"
        Me.lblMinT24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinT24.Size = New System.Drawing.Size(16, 13)
        Me.lblMinT24.TabIndex = 136
        Me.lblMinT24.Text = "..."
        Me.lblMinT24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(48, 274)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(22, 66)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 135
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(193, 272)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(22, 66)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 134
        Me.PictureBox12.TabStop = False
        '
        'lbl24
        '
        Me.lbl24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl24.AutoSize = True
        Me.lbl24.BackColor = System.Drawing.SystemColors.Control
        Me.lbl24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.Navy
        Me.lbl24.Location = New System.Drawing.Point(46, 204)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl24.Size = New System.Drawing.Size(21, 19)
        Me.lbl24.TabIndex = 130
        Me.lbl24.Text = "..."
        Me.lbl24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox24
        '
        Me.PictureBox24.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox24.Location = New System.Drawing.Point(59, 28)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 129
        Me.PictureBox24.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBx48)
        Me.SplitContainer4.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.GroupBx72)
        Me.SplitContainer4.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer4.Size = New System.Drawing.Size(698, 376)
        Me.SplitContainer4.SplitterDistance = 342
        Me.SplitContainer4.TabIndex = 1
        '
        'GroupBx48
        '
        Me.GroupBx48.Controls.Add(Me.lblUpdateDT48)
        Me.GroupBx48.Controls.Add(Me.Label11)
        Me.GroupBx48.Controls.Add(Me.Label10)
        Me.GroupBx48.Controls.Add(Me.lblMaxT48)
        Me.GroupBx48.Controls.Add(Me.lblMinT48)
        Me.GroupBx48.Controls.Add(Me.PictureBox9)
        Me.GroupBx48.Controls.Add(Me.PictureBox10)
        Me.GroupBx48.Controls.Add(Me.lbl48)
        Me.GroupBx48.Controls.Add(Me.PictureBox48)
        Me.GroupBx48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBx48.ForeColor = System.Drawing.Color.Purple
        Me.GroupBx48.Location = New System.Drawing.Point(0, 0)
        Me.GroupBx48.Name = "GroupBx48"
        Me.GroupBx48.Size = New System.Drawing.Size(342, 376)
        Me.GroupBx48.TabIndex = 1
        Me.GroupBx48.TabStop = False
        Me.GroupBx48.Text = "پیش بینی 48 ساعته"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(76, 347)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 141
        Me.Label11.Text = "C°"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(213, 347)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 13)
        Me.Label10.TabIndex = 140
        Me.Label10.Text = "C°"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaxT48
        '
        Me.lblMaxT48.AutoSize = True
        Me.lblMaxT48.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxT48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxT48.ForeColor = System.Drawing.Color.Navy
        Me.lblMaxT48.Location = New System.Drawing.Point(56, 347)
        Me.lblMaxT48.Name = "lblMaxT48"
        Me.lblMaxT48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxT48.Size = New System.Drawing.Size(16, 13)
        Me.lblMaxT48.TabIndex = 139
        Me.lblMaxT48.Text = "..."
        Me.lblMaxT48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinT48
        '
        Me.lblMinT48.AutoSize = True
        Me.lblMinT48.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinT48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinT48.ForeColor = System.Drawing.Color.Navy
        Me.lblMinT48.Location = New System.Drawing.Point(193, 347)
        Me.lblMinT48.Name = "lblMinT48"
        Me.lblMinT48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinT48.Size = New System.Drawing.Size(16, 13)
        Me.lblMinT48.TabIndex = 138
        Me.lblMinT48.Text = "..."
        Me.lblMinT48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(62, 274)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(22, 66)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 135
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(198, 274)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(22, 66)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 134
        Me.PictureBox10.TabStop = False
        '
        'lbl48
        '
        Me.lbl48.AutoSize = True
        Me.lbl48.BackColor = System.Drawing.SystemColors.Control
        Me.lbl48.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl48.ForeColor = System.Drawing.Color.Navy
        Me.lbl48.Location = New System.Drawing.Point(41, 184)
        Me.lbl48.Name = "lbl48"
        Me.lbl48.Size = New System.Drawing.Size(21, 19)
        Me.lbl48.TabIndex = 132
        Me.lbl48.Text = "..."
        Me.lbl48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox48
        '
        Me.PictureBox48.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox48.Location = New System.Drawing.Point(68, 29)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox48.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox48.TabIndex = 116
        Me.PictureBox48.TabStop = False
        '
        'GroupBx72
        '
        Me.GroupBx72.Controls.Add(Me.lblUpdateDT72)
        Me.GroupBx72.Controls.Add(Me.Label13)
        Me.GroupBx72.Controls.Add(Me.Label12)
        Me.GroupBx72.Controls.Add(Me.lblMaxT72)
        Me.GroupBx72.Controls.Add(Me.lblMinT72)
        Me.GroupBx72.Controls.Add(Me.PictureBox8)
        Me.GroupBx72.Controls.Add(Me.PictureBox7)
        Me.GroupBx72.Controls.Add(Me.lbl72)
        Me.GroupBx72.Controls.Add(Me.PictureBox72)
        Me.GroupBx72.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBx72.ForeColor = System.Drawing.Color.Purple
        Me.GroupBx72.Location = New System.Drawing.Point(0, 0)
        Me.GroupBx72.Name = "GroupBx72"
        Me.GroupBx72.Size = New System.Drawing.Size(352, 376)
        Me.GroupBx72.TabIndex = 1
        Me.GroupBx72.TabStop = False
        Me.GroupBx72.Text = "پیش بینی 72 ساعته"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(71, 347)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 13)
        Me.Label13.TabIndex = 143
        Me.Label13.Text = "C°"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(206, 347)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 142
        Me.Label12.Text = "C°"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaxT72
        '
        Me.lblMaxT72.AutoSize = True
        Me.lblMaxT72.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxT72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxT72.ForeColor = System.Drawing.Color.Navy
        Me.lblMaxT72.Location = New System.Drawing.Point(49, 347)
        Me.lblMaxT72.Name = "lblMaxT72"
        Me.lblMaxT72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxT72.Size = New System.Drawing.Size(16, 13)
        Me.lblMaxT72.TabIndex = 139
        Me.lblMaxT72.Text = "..."
        Me.lblMaxT72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinT72
        '
        Me.lblMinT72.AutoSize = True
        Me.lblMinT72.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinT72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinT72.ForeColor = System.Drawing.Color.Navy
        Me.lblMinT72.Location = New System.Drawing.Point(185, 347)
        Me.lblMinT72.Name = "lblMinT72"
        Me.lblMinT72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinT72.Size = New System.Drawing.Size(16, 13)
        Me.lblMinT72.TabIndex = 138
        Me.lblMinT72.Text = "..."
        Me.lblMinT72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(56, 274)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(22, 66)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 133
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(192, 274)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(22, 66)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 132
        Me.PictureBox7.TabStop = False
        '
        'lbl72
        '
        Me.lbl72.AutoSize = True
        Me.lbl72.BackColor = System.Drawing.SystemColors.Control
        Me.lbl72.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl72.ForeColor = System.Drawing.Color.Navy
        Me.lbl72.Location = New System.Drawing.Point(35, 184)
        Me.lbl72.Name = "lbl72"
        Me.lbl72.Size = New System.Drawing.Size(21, 19)
        Me.lbl72.TabIndex = 131
        Me.lbl72.Text = "..."
        Me.lbl72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox72
        '
        Me.PictureBox72.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox72.Location = New System.Drawing.Point(64, 27)
        Me.PictureBox72.Name = "PictureBox72"
        Me.PictureBox72.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox72.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox72.TabIndex = 116
        Me.PictureBox72.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(92, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 130
        Me.Button2.Text = "انصراف"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 129
        Me.Button1.Text = "بروز رسانی"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(130, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(11, 13)
        Me.Label14.TabIndex = 168
        Me.Label14.Text = ":"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(130, 163)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 169
        Me.Label15.Text = ":"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(130, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(11, 13)
        Me.Label16.TabIndex = 170
        Me.Label16.Text = ":"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUpdateDT
        '
        Me.lblUpdateDT.AutoSize = True
        Me.lblUpdateDT.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateDT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateDT.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblUpdateDT.Location = New System.Drawing.Point(783, 11)
        Me.lblUpdateDT.Name = "lblUpdateDT"
        Me.lblUpdateDT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateDT.Size = New System.Drawing.Size(16, 13)
        Me.lblUpdateDT.TabIndex = 171
        Me.lblUpdateDT.Text = "..."
        Me.lblUpdateDT.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUpdateDT48
        '
        Me.lblUpdateDT48.AutoSize = True
        Me.lblUpdateDT48.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateDT48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateDT48.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblUpdateDT48.Location = New System.Drawing.Point(91, 14)
        Me.lblUpdateDT48.Name = "lblUpdateDT48"
        Me.lblUpdateDT48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateDT48.Size = New System.Drawing.Size(16, 13)
        Me.lblUpdateDT48.TabIndex = 172
        Me.lblUpdateDT48.Text = "..."
        Me.lblUpdateDT48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUpdateDT24
        '
        Me.lblUpdateDT24.AutoSize = True
        Me.lblUpdateDT24.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateDT24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateDT24.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblUpdateDT24.Location = New System.Drawing.Point(86, 13)
        Me.lblUpdateDT24.Name = "lblUpdateDT24"
        Me.lblUpdateDT24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateDT24.Size = New System.Drawing.Size(16, 13)
        Me.lblUpdateDT24.TabIndex = 173
        Me.lblUpdateDT24.Text = "..."
        Me.lblUpdateDT24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUpdateDT72
        '
        Me.lblUpdateDT72.AutoSize = True
        Me.lblUpdateDT72.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateDT72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateDT72.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblUpdateDT72.Location = New System.Drawing.Point(85, 11)
        Me.lblUpdateDT72.Name = "lblUpdateDT72"
        Me.lblUpdateDT72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateDT72.Size = New System.Drawing.Size(16, 13)
        Me.lblUpdateDT72.TabIndex = 172
        Me.lblUpdateDT72.Text = "..."
        Me.lblUpdateDT72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(130, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(11, 13)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmForecast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 690)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmForecast"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "پیش بینی"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.GroupBxHazer.ResumeLayout(False)
        Me.GroupBxHazer.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxnow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBx24.ResumeLayout(False)
        Me.GroupBx24.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.GroupBx48.ResumeLayout(False)
        Me.GroupBx48.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBx72.ResumeLayout(False)
        Me.GroupBx72.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox72, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBxHazer As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBx24 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBx48 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBx72 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbProvince As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboWMOCOde As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxnow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl48 As System.Windows.Forms.Label
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl72 As System.Windows.Forms.Label
    Friend WithEvents PictureBox72 As System.Windows.Forms.PictureBox
    Friend WithEvents lblMaxT24 As System.Windows.Forms.Label
    Friend WithEvents lblMinT24 As System.Windows.Forms.Label
    Friend WithEvents lblMaxT48 As System.Windows.Forms.Label
    Friend WithEvents lblMinT48 As System.Windows.Forms.Label
    Friend WithEvents lblMaxT72 As System.Windows.Forms.Label
    Friend WithEvents lblMinT72 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblnow As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblVis As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblRain24 As System.Windows.Forms.Label
    Friend WithEvents lblMaxTemp24 As System.Windows.Forms.Label
    Friend WithEvents lblMinTemp24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblRH As System.Windows.Forms.Label
    Friend WithEvents lblWS As System.Windows.Forms.Label
    Friend WithEvents lblWD As System.Windows.Forms.Label
    Friend WithEvents lblTemp As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblUpdateDT As System.Windows.Forms.Label
    Friend WithEvents lblUpdateDT24 As System.Windows.Forms.Label
    Friend WithEvents lblUpdateDT48 As System.Windows.Forms.Label
    Friend WithEvents lblUpdateDT72 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
