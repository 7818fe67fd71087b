<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSettingsb
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingsb))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMogheyat = New System.Windows.Forms.TextBox()
        Me.txtWSUnit = New System.Windows.Forms.TextBox()
        Me.txtBoyeName = New System.Windows.Forms.TextBox()
        Me.txtLongD = New System.Windows.Forms.TextBox()
        Me.txtLatD = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnWSUnit = New System.Windows.Forms.Button()
        Me.btnMogheyat = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtA1bw = New System.Windows.Forms.TextBox()
        Me.btnID = New System.Windows.Forms.Button()
        Me.comboID = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLatSS = New System.Windows.Forms.TextBox()
        Me.txtLatMM = New System.Windows.Forms.TextBox()
        Me.txtLongSS = New System.Windows.Forms.TextBox()
        Me.txtLongMM = New System.Windows.Forms.TextBox()
        Me.chkDrifting = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtHazf = New System.Windows.Forms.TextBox()
        Me.txtShoori = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtJaryanTime = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnShoori = New System.Windows.Forms.Button()
        Me.btnHazf = New System.Windows.Forms.Button()
        Me.BtnJaryanTime = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBtBt = New System.Windows.Forms.TextBox()
        Me.txtBadNama = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtxtxt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtKableMahari = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BtnBadNama = New System.Windows.Forms.Button()
        Me.btnType = New System.Windows.Forms.Button()
        Me.btnMahari = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtEngineering = New System.Windows.Forms.TextBox()
        Me.txtCablePressure = New System.Windows.Forms.TextBox()
        Me.txtCableLen = New System.Windows.Forms.TextBox()
        Me.txtWindGaugeHeight = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.btnRemoveSalinity = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAddSalinity = New System.Windows.Forms.Button()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(100, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "طول جغرافیایی:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "نام بویه:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(100, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "عرض جغرافیایی:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(258, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "شماره بویه:"
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.Location = New System.Drawing.Point(219, 48)
        Me.txtCode.MaxLength = 0
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(38, 21)
        Me.txtCode.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(97, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "واحد اندازه گیری سرعت باد:"
        '
        'txtMogheyat
        '
        Me.txtMogheyat.BackColor = System.Drawing.Color.White
        Me.txtMogheyat.Location = New System.Drawing.Point(46, 129)
        Me.txtMogheyat.MaxLength = 0
        Me.txtMogheyat.Name = "txtMogheyat"
        Me.txtMogheyat.Size = New System.Drawing.Size(50, 21)
        Me.txtMogheyat.TabIndex = 11
        '
        'txtWSUnit
        '
        Me.txtWSUnit.BackColor = System.Drawing.Color.White
        Me.txtWSUnit.Location = New System.Drawing.Point(46, 101)
        Me.txtWSUnit.MaxLength = 0
        Me.txtWSUnit.Name = "txtWSUnit"
        Me.txtWSUnit.Size = New System.Drawing.Size(50, 21)
        Me.txtWSUnit.TabIndex = 9
        '
        'txtBoyeName
        '
        Me.txtBoyeName.BackColor = System.Drawing.Color.White
        Me.txtBoyeName.Location = New System.Drawing.Point(193, 19)
        Me.txtBoyeName.MaxLength = 20
        Me.txtBoyeName.Name = "txtBoyeName"
        Me.txtBoyeName.Size = New System.Drawing.Size(64, 21)
        Me.txtBoyeName.TabIndex = 2000
        '
        'txtLongD
        '
        Me.txtLongD.BackColor = System.Drawing.Color.White
        Me.txtLongD.Location = New System.Drawing.Point(12, 20)
        Me.txtLongD.MaxLength = 0
        Me.txtLongD.Name = "txtLongD"
        Me.txtLongD.Size = New System.Drawing.Size(32, 21)
        Me.txtLongD.TabIndex = 2
        '
        'txtLatD
        '
        Me.txtLatD.BackColor = System.Drawing.Color.White
        Me.txtLatD.Location = New System.Drawing.Point(12, 49)
        Me.txtLatD.MaxLength = 0
        Me.txtLatD.Name = "txtLatD"
        Me.txtLatD.Size = New System.Drawing.Size(32, 21)
        Me.txtLatD.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(97, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "موقعیت بویه در کره جغرافیایی:(Qc)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnWSUnit
        '
        Me.btnWSUnit.Location = New System.Drawing.Point(12, 100)
        Me.btnWSUnit.Name = "btnWSUnit"
        Me.btnWSUnit.Size = New System.Drawing.Size(32, 23)
        Me.btnWSUnit.TabIndex = 10
        Me.btnWSUnit.Text = "..."
        Me.btnWSUnit.UseVisualStyleBackColor = True
        '
        'btnMogheyat
        '
        Me.btnMogheyat.Location = New System.Drawing.Point(12, 127)
        Me.btnMogheyat.Name = "btnMogheyat"
        Me.btnMogheyat.Size = New System.Drawing.Size(32, 23)
        Me.btnMogheyat.TabIndex = 12
        Me.btnMogheyat.Text = "..."
        Me.btnMogheyat.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtA1bw)
        Me.GroupBox1.Controls.Add(Me.btnID)
        Me.GroupBox1.Controls.Add(Me.comboID)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtLatSS)
        Me.GroupBox1.Controls.Add(Me.txtLatMM)
        Me.GroupBox1.Controls.Add(Me.txtLongSS)
        Me.GroupBox1.Controls.Add(Me.txtLongMM)
        Me.GroupBox1.Controls.Add(Me.chkDrifting)
        Me.GroupBox1.Controls.Add(Me.btnMogheyat)
        Me.GroupBox1.Controls.Add(Me.btnWSUnit)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtLatD)
        Me.GroupBox1.Controls.Add(Me.txtLongD)
        Me.GroupBox1.Controls.Add(Me.txtBoyeName)
        Me.GroupBox1.Controls.Add(Me.txtWSUnit)
        Me.GroupBox1.Controls.Add(Me.txtMogheyat)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 159)
        Me.GroupBox1.TabIndex = 2000
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "تنظیمات بخش 0"
        '
        'txtA1bw
        '
        Me.txtA1bw.BackColor = System.Drawing.Color.White
        Me.txtA1bw.Location = New System.Drawing.Point(193, 48)
        Me.txtA1bw.MaxLength = 0
        Me.txtA1bw.Name = "txtA1bw"
        Me.txtA1bw.ReadOnly = True
        Me.txtA1bw.Size = New System.Drawing.Size(24, 21)
        Me.txtA1bw.TabIndex = 36
        '
        'btnID
        '
        Me.btnID.Location = New System.Drawing.Point(159, 74)
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(32, 23)
        Me.btnID.TabIndex = 32
        Me.btnID.Text = "..."
        Me.btnID.UseVisualStyleBackColor = True
        '
        'comboID
        '
        Me.comboID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comboID.FormattingEnabled = True
        Me.comboID.Items.AddRange(New Object() {"MASA", "OIBB", "OIGG", "OIKB", "OING", "OIZH", "OIAW"})
        Me.comboID.Location = New System.Drawing.Point(193, 75)
        Me.comboID.Name = "comboID"
        Me.comboID.Size = New System.Drawing.Size(64, 21)
        Me.comboID.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(258, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "شناسه استان:"
        '
        'txtLatSS
        '
        Me.txtLatSS.BackColor = System.Drawing.Color.White
        Me.txtLatSS.Location = New System.Drawing.Point(75, 49)
        Me.txtLatSS.MaxLength = 0
        Me.txtLatSS.Name = "txtLatSS"
        Me.txtLatSS.Size = New System.Drawing.Size(27, 21)
        Me.txtLatSS.TabIndex = 7
        '
        'txtLatMM
        '
        Me.txtLatMM.BackColor = System.Drawing.Color.White
        Me.txtLatMM.Location = New System.Drawing.Point(46, 49)
        Me.txtLatMM.MaxLength = 0
        Me.txtLatMM.Name = "txtLatMM"
        Me.txtLatMM.Size = New System.Drawing.Size(27, 21)
        Me.txtLatMM.TabIndex = 6
        '
        'txtLongSS
        '
        Me.txtLongSS.BackColor = System.Drawing.Color.White
        Me.txtLongSS.Location = New System.Drawing.Point(75, 20)
        Me.txtLongSS.MaxLength = 0
        Me.txtLongSS.Name = "txtLongSS"
        Me.txtLongSS.Size = New System.Drawing.Size(27, 21)
        Me.txtLongSS.TabIndex = 4
        '
        'txtLongMM
        '
        Me.txtLongMM.BackColor = System.Drawing.Color.White
        Me.txtLongMM.Location = New System.Drawing.Point(46, 20)
        Me.txtLongMM.MaxLength = 0
        Me.txtLongMM.Name = "txtLongMM"
        Me.txtLongMM.Size = New System.Drawing.Size(27, 21)
        Me.txtLongMM.TabIndex = 3
        '
        'chkDrifting
        '
        Me.chkDrifting.AutoSize = True
        Me.chkDrifting.Location = New System.Drawing.Point(243, 103)
        Me.chkDrifting.Name = "chkDrifting"
        Me.chkDrifting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDrifting.Size = New System.Drawing.Size(73, 17)
        Me.chkDrifting.TabIndex = 8
        Me.chkDrifting.Text = "بویه شناور"
        Me.chkDrifting.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(75, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label18.Size = New System.Drawing.Size(27, 47)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "ثانیه"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(46, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label13.Size = New System.Drawing.Size(27, 47)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "دقیقه"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(12, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label12.Size = New System.Drawing.Size(32, 47)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "درجه"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(99, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "روش اندازه گیری شوری /عمق (K2)"
        '
        'txtHazf
        '
        Me.txtHazf.BackColor = System.Drawing.Color.White
        Me.txtHazf.Location = New System.Drawing.Point(46, 49)
        Me.txtHazf.MaxLength = 0
        Me.txtHazf.Name = "txtHazf"
        Me.txtHazf.Size = New System.Drawing.Size(50, 21)
        Me.txtHazf.TabIndex = 2
        '
        'txtShoori
        '
        Me.txtShoori.BackColor = System.Drawing.Color.White
        Me.txtShoori.Location = New System.Drawing.Point(46, 20)
        Me.txtShoori.MaxLength = 0
        Me.txtShoori.Name = "txtShoori"
        Me.txtShoori.Size = New System.Drawing.Size(50, 21)
        Me.txtShoori.TabIndex = 2000
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(99, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(218, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "روش حذف سرعت/حرکت بویه از جریان آب (K6)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtJaryanTime
        '
        Me.txtJaryanTime.BackColor = System.Drawing.Color.White
        Me.txtJaryanTime.Location = New System.Drawing.Point(46, 76)
        Me.txtJaryanTime.MaxLength = 0
        Me.txtJaryanTime.Name = "txtJaryanTime"
        Me.txtJaryanTime.Size = New System.Drawing.Size(50, 21)
        Me.txtJaryanTime.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(99, 79)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(179, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "مدت و زمان اندازه گیری جریان آب (K3)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnShoori
        '
        Me.btnShoori.Location = New System.Drawing.Point(12, 18)
        Me.btnShoori.Name = "btnShoori"
        Me.btnShoori.Size = New System.Drawing.Size(32, 23)
        Me.btnShoori.TabIndex = 1
        Me.btnShoori.Text = "..."
        Me.btnShoori.UseVisualStyleBackColor = True
        '
        'btnHazf
        '
        Me.btnHazf.Location = New System.Drawing.Point(12, 47)
        Me.btnHazf.Name = "btnHazf"
        Me.btnHazf.Size = New System.Drawing.Size(32, 23)
        Me.btnHazf.TabIndex = 3
        Me.btnHazf.Text = "..."
        Me.btnHazf.UseVisualStyleBackColor = True
        '
        'BtnJaryanTime
        '
        Me.BtnJaryanTime.Location = New System.Drawing.Point(12, 74)
        Me.BtnJaryanTime.Name = "BtnJaryanTime"
        Me.BtnJaryanTime.Size = New System.Drawing.Size(32, 23)
        Me.BtnJaryanTime.TabIndex = 5
        Me.BtnJaryanTime.Text = "..."
        Me.BtnJaryanTime.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnJaryanTime)
        Me.GroupBox3.Controls.Add(Me.btnHazf)
        Me.GroupBox3.Controls.Add(Me.btnShoori)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtJaryanTime)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtShoori)
        Me.GroupBox3.Controls.Add(Me.txtHazf)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 170)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(341, 108)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "تنظیمات بخش 3"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(531, 330)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 27)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "ذخیره"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(93, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "نوع باد نما(An):"
        '
        'txtBtBt
        '
        Me.txtBtBt.BackColor = System.Drawing.Color.White
        Me.txtBtBt.Location = New System.Drawing.Point(40, 103)
        Me.txtBtBt.MaxLength = 0
        Me.txtBtBt.Name = "txtBtBt"
        Me.txtBtBt.Size = New System.Drawing.Size(50, 21)
        Me.txtBtBt.TabIndex = 4
        '
        'txtBadNama
        '
        Me.txtBadNama.BackColor = System.Drawing.Color.White
        Me.txtBadNama.Location = New System.Drawing.Point(40, 74)
        Me.txtBadNama.MaxLength = 0
        Me.txtBadNama.Name = "txtBadNama"
        Me.txtBadNama.Size = New System.Drawing.Size(50, 21)
        Me.txtBadNama.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(93, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "نوع بویه (BtBt):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtxtxt
        '
        Me.txtxtxt.BackColor = System.Drawing.Color.White
        Me.txtxtxt.Location = New System.Drawing.Point(40, 130)
        Me.txtxtxt.MaxLength = 0
        Me.txtxtxt.Name = "txtxtxt"
        Me.txtxtxt.Size = New System.Drawing.Size(50, 21)
        Me.txtxtxt.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(119, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(93, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "طول کابل متصل به مهاری(متر):"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtKableMahari
        '
        Me.txtKableMahari.BackColor = System.Drawing.Color.White
        Me.txtKableMahari.Location = New System.Drawing.Point(40, 157)
        Me.txtKableMahari.MaxLength = 0
        Me.txtKableMahari.Name = "txtKableMahari"
        Me.txtKableMahari.Size = New System.Drawing.Size(50, 21)
        Me.txtKableMahari.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(93, 132)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 13)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "نوع مهاری(XtXt):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnBadNama
        '
        Me.BtnBadNama.Location = New System.Drawing.Point(6, 73)
        Me.BtnBadNama.Name = "BtnBadNama"
        Me.BtnBadNama.Size = New System.Drawing.Size(32, 23)
        Me.BtnBadNama.TabIndex = 3
        Me.BtnBadNama.Text = "..."
        Me.BtnBadNama.UseVisualStyleBackColor = True
        '
        'btnType
        '
        Me.btnType.Location = New System.Drawing.Point(6, 102)
        Me.btnType.Name = "btnType"
        Me.btnType.Size = New System.Drawing.Size(32, 23)
        Me.btnType.TabIndex = 5
        Me.btnType.Text = "..."
        Me.btnType.UseVisualStyleBackColor = True
        '
        'btnMahari
        '
        Me.btnMahari.Location = New System.Drawing.Point(6, 129)
        Me.btnMahari.Name = "btnMahari"
        Me.btnMahari.Size = New System.Drawing.Size(32, 23)
        Me.btnMahari.TabIndex = 7
        Me.btnMahari.Text = "..."
        Me.btnMahari.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtEngineering)
        Me.GroupBox2.Controls.Add(Me.txtCablePressure)
        Me.GroupBox2.Controls.Add(Me.txtCableLen)
        Me.GroupBox2.Controls.Add(Me.txtWindGaugeHeight)
        Me.GroupBox2.Controls.Add(Me.btnMahari)
        Me.GroupBox2.Controls.Add(Me.btnType)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Controls.Add(Me.BtnBadNama)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtKableMahari)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtxtxt)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.txtBadNama)
        Me.GroupBox2.Controls.Add(Me.txtBtBt)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(359, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 240)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "تنظیمات بخش 4"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 46)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 23)
        Me.Button1.TabIndex = 91
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtEngineering
        '
        Me.txtEngineering.BackColor = System.Drawing.Color.White
        Me.txtEngineering.Location = New System.Drawing.Point(40, 211)
        Me.txtEngineering.MaxLength = 0
        Me.txtEngineering.Name = "txtEngineering"
        Me.txtEngineering.Size = New System.Drawing.Size(50, 21)
        Me.txtEngineering.TabIndex = 10
        '
        'txtCablePressure
        '
        Me.txtCablePressure.BackColor = System.Drawing.Color.White
        Me.txtCablePressure.Location = New System.Drawing.Point(40, 184)
        Me.txtCablePressure.MaxLength = 0
        Me.txtCablePressure.Name = "txtCablePressure"
        Me.txtCablePressure.Size = New System.Drawing.Size(50, 21)
        Me.txtCablePressure.TabIndex = 9
        '
        'txtCableLen
        '
        Me.txtCableLen.BackColor = System.Drawing.Color.White
        Me.txtCableLen.Location = New System.Drawing.Point(40, 20)
        Me.txtCableLen.MaxLength = 0
        Me.txtCableLen.Name = "txtCableLen"
        Me.txtCableLen.Size = New System.Drawing.Size(50, 21)
        Me.txtCableLen.TabIndex = 2000
        '
        'txtWindGaugeHeight
        '
        Me.txtWindGaugeHeight.BackColor = System.Drawing.Color.White
        Me.txtWindGaugeHeight.Location = New System.Drawing.Point(40, 47)
        Me.txtWindGaugeHeight.MaxLength = 0
        Me.txtWindGaugeHeight.Name = "txtWindGaugeHeight"
        Me.txtWindGaugeHeight.Size = New System.Drawing.Size(50, 21)
        Me.txtWindGaugeHeight.TabIndex = 1
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(93, 214)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(152, 13)
        Me.Label59.TabIndex = 90
        Me.Label59.Text = "اطلاعات وضعیت مهندسی بویه:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(93, 184)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(158, 26)
        Me.Label51.TabIndex = 78
        Me.Label51.Text = "فشار هیدرواستاتیک انتهای کابل:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(کیلوپاسکال)"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(93, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(121, 13)
        Me.Label56.TabIndex = 84
        Me.Label56.Text = "طول کابل ترمیستور(متر):"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(93, 50)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(87, 13)
        Me.Label64.TabIndex = 87
        Me.Label64.Text = "ارتفاع بادنما(متر):"
        '
        'btnRemoveSalinity
        '
        Me.btnRemoveSalinity.Location = New System.Drawing.Point(362, 306)
        Me.btnRemoveSalinity.Name = "btnRemoveSalinity"
        Me.btnRemoveSalinity.Size = New System.Drawing.Size(35, 23)
        Me.btnRemoveSalinity.TabIndex = 2008
        Me.btnRemoveSalinity.Text = "-"
        Me.btnRemoveSalinity.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(403, 256)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.RightToLeftLayout = True
        Me.ListView1.Size = New System.Drawing.Size(58, 102)
        Me.ListView1.TabIndex = 2007
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "عمق"
        Me.ColumnHeader1.Width = 50
        '
        'btnAddSalinity
        '
        Me.btnAddSalinity.Location = New System.Drawing.Point(362, 335)
        Me.btnAddSalinity.Name = "btnAddSalinity"
        Me.btnAddSalinity.Size = New System.Drawing.Size(35, 23)
        Me.btnAddSalinity.TabIndex = 2006
        Me.btnAddSalinity.Text = "+"
        Me.btnAddSalinity.UseVisualStyleBackColor = True
        '
        'txtDepth
        '
        Me.txtDepth.BackColor = System.Drawing.Color.White
        Me.txtDepth.Location = New System.Drawing.Point(362, 279)
        Me.txtDepth.MaxLength = 0
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepth.Size = New System.Drawing.Size(35, 21)
        Me.txtDepth.TabIndex = 2005
        Me.txtDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(366, 258)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 2001
        Me.Label19.Text = "عمق"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSettingsb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 360)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.btnRemoveSalinity)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btnAddSalinity)
        Me.Controls.Add(Me.txtDepth)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSettingsb"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "تنظیمات"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMogheyat As System.Windows.Forms.TextBox
    Friend WithEvents txtWSUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtBoyeName As System.Windows.Forms.TextBox
    Friend WithEvents txtLongD As System.Windows.Forms.TextBox
    Friend WithEvents txtLatD As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnWSUnit As System.Windows.Forms.Button
    Friend WithEvents btnMogheyat As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtHazf As System.Windows.Forms.TextBox
    Friend WithEvents txtShoori As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtJaryanTime As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnShoori As System.Windows.Forms.Button
    Friend WithEvents btnHazf As System.Windows.Forms.Button
    Friend WithEvents BtnJaryanTime As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBtBt As System.Windows.Forms.TextBox
    Friend WithEvents txtBadNama As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtxtxt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKableMahari As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BtnBadNama As System.Windows.Forms.Button
    Friend WithEvents btnType As System.Windows.Forms.Button
    Friend WithEvents btnMahari As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDrifting As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtLatSS As System.Windows.Forms.TextBox
    Friend WithEvents txtLatMM As System.Windows.Forms.TextBox
    Friend WithEvents txtLongSS As System.Windows.Forms.TextBox
    Friend WithEvents txtLongMM As System.Windows.Forms.TextBox
    Friend WithEvents txtEngineering As System.Windows.Forms.TextBox
    Friend WithEvents txtCablePressure As System.Windows.Forms.TextBox
    Friend WithEvents txtCableLen As System.Windows.Forms.TextBox
    Friend WithEvents txtWindGaugeHeight As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents comboID As System.Windows.Forms.ComboBox
    Friend WithEvents btnID As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtA1bw As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveSalinity As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAddSalinity As System.Windows.Forms.Button
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
