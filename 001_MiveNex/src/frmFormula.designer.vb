<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormula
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormula))
        Me.txtFormula = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.rbWrite = New System.Windows.Forms.RadioButton()
        Me.btnGuide = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.WriteGroup = New System.Windows.Forms.GroupBox()
        Me.txtAsignTemp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnAsignTempAdd = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbFunc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbHour = New System.Windows.Forms.ComboBox()
        Me.cmbChannel2 = New System.Windows.Forms.ComboBox()
        Me.btnAddDB = New System.Windows.Forms.Button()
        Me.btnAddChannel = New System.Windows.Forms.Button()
        Me.cmbChannel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAsignPressure = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLatitud = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btngetint = New System.Windows.Forms.Button()
        Me.btnDew = New System.Windows.Forms.Button()
        Me.btnabs = New System.Windows.Forms.Button()
        Me.btnequalzero = New System.Windows.Forms.Button()
        Me.btnmorethanzero = New System.Windows.Forms.Button()
        Me.btnlessthanzero = New System.Windows.Forms.Button()
        Me.btnRound = New System.Windows.Forms.Button()
        Me.btnWT = New System.Windows.Forms.Button()
        Me.btnpos = New System.Windows.Forms.Button()
        Me.btnneg = New System.Windows.Forms.Button()
        Me.btnInt = New System.Windows.Forms.Button()
        Me.btnDarsad = New System.Windows.Forms.Button()
        Me.btnBaste = New System.Windows.Forms.Button()
        Me.btnBaz = New System.Windows.Forms.Button()
        Me.btnTaghsim = New System.Windows.Forms.Button()
        Me.btnZarb = New System.Windows.Forms.Button()
        Me.btnManfi = New System.Windows.Forms.Button()
        Me.btnMosbat = New System.Windows.Forms.Button()
        Me.btnCot = New System.Windows.Forms.Button()
        Me.btnTan = New System.Windows.Forms.Button()
        Me.btnCos = New System.Windows.Forms.Button()
        Me.btnSin = New System.Windows.Forms.Button()
        Me.btnLog = New System.Windows.Forms.Button()
        Me.btnExp = New System.Windows.Forms.Button()
        Me.btnLN = New System.Windows.Forms.Button()
        Me.btnRadikal = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAddLatitud = New System.Windows.Forms.Button()
        Me.btnAsignPressureAdd = New System.Windows.Forms.Button()
        Me.btnAddHeight = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbSelect = New System.Windows.Forms.RadioButton()
        Me.btnFormula = New System.Windows.Forms.Button()
        Me.btnfracttostring = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.WriteGroup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFormula
        '
        Me.txtFormula.Location = New System.Drawing.Point(8, 367)
        Me.txtFormula.Multiline = True
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormula.Size = New System.Drawing.Size(636, 61)
        Me.txtFormula.TabIndex = 1
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(559, 434)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(85, 27)
        Me.btnAdd.TabIndex = 22
        Me.btnAdd.Text = "افزودن فرمول"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'rbWrite
        '
        Me.rbWrite.AutoSize = True
        Me.rbWrite.Location = New System.Drawing.Point(505, -3)
        Me.rbWrite.Name = "rbWrite"
        Me.rbWrite.Size = New System.Drawing.Size(112, 17)
        Me.rbWrite.TabIndex = 39
        Me.rbWrite.Text = "نوشتن فرمول جدید"
        Me.rbWrite.UseVisualStyleBackColor = True
        '
        'btnGuide
        '
        Me.btnGuide.Image = CType(resources.GetObject("btnGuide.Image"), System.Drawing.Image)
        Me.btnGuide.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuide.Location = New System.Drawing.Point(8, 434)
        Me.btnGuide.Name = "btnGuide"
        Me.btnGuide.Size = New System.Drawing.Size(144, 27)
        Me.btnGuide.TabIndex = 39
        Me.btnGuide.Text = "راهنمای نوشتن فرمول"
        Me.btnGuide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuide.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.WriteGroup)
        Me.GroupBox1.Controls.Add(Me.rbWrite)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(638, 302)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        '
        'WriteGroup
        '
        Me.WriteGroup.Controls.Add(Me.txtAsignTemp)
        Me.WriteGroup.Controls.Add(Me.Label5)
        Me.WriteGroup.Controls.Add(Me.btnAsignTempAdd)
        Me.WriteGroup.Controls.Add(Me.GroupBox2)
        Me.WriteGroup.Controls.Add(Me.btnAddChannel)
        Me.WriteGroup.Controls.Add(Me.cmbChannel)
        Me.WriteGroup.Controls.Add(Me.Label1)
        Me.WriteGroup.Controls.Add(Me.txtAsignPressure)
        Me.WriteGroup.Controls.Add(Me.btnClear)
        Me.WriteGroup.Controls.Add(Me.Label2)
        Me.WriteGroup.Controls.Add(Me.txtLatitud)
        Me.WriteGroup.Controls.Add(Me.GroupBox4)
        Me.WriteGroup.Controls.Add(Me.Label3)
        Me.WriteGroup.Controls.Add(Me.txtHeight)
        Me.WriteGroup.Controls.Add(Me.Label4)
        Me.WriteGroup.Controls.Add(Me.btnAddLatitud)
        Me.WriteGroup.Controls.Add(Me.btnAsignPressureAdd)
        Me.WriteGroup.Controls.Add(Me.btnAddHeight)
        Me.WriteGroup.Location = New System.Drawing.Point(8, 12)
        Me.WriteGroup.Name = "WriteGroup"
        Me.WriteGroup.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.WriteGroup.Size = New System.Drawing.Size(624, 284)
        Me.WriteGroup.TabIndex = 29
        Me.WriteGroup.TabStop = False
        '
        'txtAsignTemp
        '
        Me.txtAsignTemp.Location = New System.Drawing.Point(350, 135)
        Me.txtAsignTemp.Name = "txtAsignTemp"
        Me.txtAsignTemp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAsignTemp.Size = New System.Drawing.Size(167, 21)
        Me.txtAsignTemp.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(523, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "دمای پیوست:"
        '
        'btnAsignTempAdd
        '
        Me.btnAsignTempAdd.BackColor = System.Drawing.Color.Lavender
        Me.btnAsignTempAdd.Location = New System.Drawing.Point(298, 131)
        Me.btnAsignTempAdd.Name = "btnAsignTempAdd"
        Me.btnAsignTempAdd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAsignTempAdd.Size = New System.Drawing.Size(46, 23)
        Me.btnAsignTempAdd.TabIndex = 41
        Me.btnAsignTempAdd.Text = "افزودن"
        Me.btnAsignTempAdd.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbFunc)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cmbHour)
        Me.GroupBox2.Controls.Add(Me.cmbChannel2)
        Me.GroupBox2.Controls.Add(Me.btnAddDB)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 225)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(415, 50)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        '
        'cmbFunc
        '
        Me.cmbFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunc.FormattingEnabled = True
        Me.cmbFunc.Items.AddRange(New Object() {"AVG", "MAX", "MIN", "SUM", "VALUE"})
        Me.cmbFunc.Location = New System.Drawing.Point(7, 24)
        Me.cmbFunc.Name = "cmbFunc"
        Me.cmbFunc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbFunc.Size = New System.Drawing.Size(73, 21)
        Me.cmbFunc.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "تابع"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(259, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "ساعت/دقیقه"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(91, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "نام سنسور"
        '
        'cmbHour
        '
        Me.cmbHour.FormattingEnabled = True
        Me.cmbHour.Items.AddRange(New Object() {"1Hour", "2Hour", "3Hour", "4Hour", "5Hour", "6Hour", "7Hour", "8Hour", "9Hour", "10Hour", "11Hour", "12Hour", "24Hour", "2Minutes", "5Minutes", "10Minutes", "15Minutes", "30Minutes"})
        Me.cmbHour.Location = New System.Drawing.Point(246, 24)
        Me.cmbHour.Name = "cmbHour"
        Me.cmbHour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHour.Size = New System.Drawing.Size(99, 21)
        Me.cmbHour.TabIndex = 40
        '
        'cmbChannel2
        '
        Me.cmbChannel2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel2.FormattingEnabled = True
        Me.cmbChannel2.Location = New System.Drawing.Point(88, 24)
        Me.cmbChannel2.Name = "cmbChannel2"
        Me.cmbChannel2.Size = New System.Drawing.Size(152, 21)
        Me.cmbChannel2.TabIndex = 39
        '
        'btnAddDB
        '
        Me.btnAddDB.BackColor = System.Drawing.Color.Lavender
        Me.btnAddDB.Location = New System.Drawing.Point(354, 23)
        Me.btnAddDB.Name = "btnAddDB"
        Me.btnAddDB.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAddDB.Size = New System.Drawing.Size(46, 23)
        Me.btnAddDB.TabIndex = 38
        Me.btnAddDB.Text = "افزودن"
        Me.btnAddDB.UseVisualStyleBackColor = False
        '
        'btnAddChannel
        '
        Me.btnAddChannel.BackColor = System.Drawing.Color.Lavender
        Me.btnAddChannel.Location = New System.Drawing.Point(298, 25)
        Me.btnAddChannel.Name = "btnAddChannel"
        Me.btnAddChannel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAddChannel.Size = New System.Drawing.Size(46, 23)
        Me.btnAddChannel.TabIndex = 31
        Me.btnAddChannel.Text = "افزودن"
        Me.btnAddChannel.UseVisualStyleBackColor = False
        '
        'cmbChannel
        '
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.FormattingEnabled = True
        Me.cmbChannel.Location = New System.Drawing.Point(350, 27)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbChannel.Size = New System.Drawing.Size(167, 21)
        Me.cmbChannel.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(523, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "کانالهای موجود:"
        '
        'txtAsignPressure
        '
        Me.txtAsignPressure.Location = New System.Drawing.Point(350, 108)
        Me.txtAsignPressure.Name = "txtAsignPressure"
        Me.txtAsignPressure.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAsignPressure.Size = New System.Drawing.Size(167, 21)
        Me.txtAsignPressure.TabIndex = 15
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(450, 243)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(107, 27)
        Me.btnClear.TabIndex = 36
        Me.btnClear.Text = "پاک کردن کل فرمول"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(523, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "فشار خوانده شده:"
        '
        'txtLatitud
        '
        Me.txtLatitud.Location = New System.Drawing.Point(350, 54)
        Me.txtLatitud.Name = "txtLatitud"
        Me.txtLatitud.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLatitud.Size = New System.Drawing.Size(167, 21)
        Me.txtLatitud.TabIndex = 17
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnfracttostring)
        Me.GroupBox4.Controls.Add(Me.btngetint)
        Me.GroupBox4.Controls.Add(Me.btnDew)
        Me.GroupBox4.Controls.Add(Me.btnabs)
        Me.GroupBox4.Controls.Add(Me.btnequalzero)
        Me.GroupBox4.Controls.Add(Me.btnmorethanzero)
        Me.GroupBox4.Controls.Add(Me.btnlessthanzero)
        Me.GroupBox4.Controls.Add(Me.btnRound)
        Me.GroupBox4.Controls.Add(Me.btnWT)
        Me.GroupBox4.Controls.Add(Me.btnpos)
        Me.GroupBox4.Controls.Add(Me.btnneg)
        Me.GroupBox4.Controls.Add(Me.btnInt)
        Me.GroupBox4.Controls.Add(Me.btnDarsad)
        Me.GroupBox4.Controls.Add(Me.btnBaste)
        Me.GroupBox4.Controls.Add(Me.btnBaz)
        Me.GroupBox4.Controls.Add(Me.btnTaghsim)
        Me.GroupBox4.Controls.Add(Me.btnZarb)
        Me.GroupBox4.Controls.Add(Me.btnManfi)
        Me.GroupBox4.Controls.Add(Me.btnMosbat)
        Me.GroupBox4.Controls.Add(Me.btnCot)
        Me.GroupBox4.Controls.Add(Me.btnTan)
        Me.GroupBox4.Controls.Add(Me.btnCos)
        Me.GroupBox4.Controls.Add(Me.btnSin)
        Me.GroupBox4.Controls.Add(Me.btnLog)
        Me.GroupBox4.Controls.Add(Me.btnExp)
        Me.GroupBox4.Controls.Add(Me.btnLN)
        Me.GroupBox4.Controls.Add(Me.btnRadikal)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(263, 209)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        '
        'btngetint
        '
        Me.btngetint.BackColor = System.Drawing.Color.Lavender
        Me.btngetint.Location = New System.Drawing.Point(161, 180)
        Me.btngetint.Name = "btngetint"
        Me.btngetint.Size = New System.Drawing.Size(97, 23)
        Me.btngetint.TabIndex = 38
        Me.btngetint.Text = "GetInt()"
        Me.btngetint.UseVisualStyleBackColor = False
        '
        'btnDew
        '
        Me.btnDew.BackColor = System.Drawing.Color.Lavender
        Me.btnDew.Location = New System.Drawing.Point(161, 42)
        Me.btnDew.Name = "btnDew"
        Me.btnDew.Size = New System.Drawing.Size(97, 23)
        Me.btnDew.TabIndex = 37
        Me.btnDew.Text = "DEWPOINT()"
        Me.btnDew.UseVisualStyleBackColor = False
        '
        'btnabs
        '
        Me.btnabs.BackColor = System.Drawing.Color.Lavender
        Me.btnabs.Location = New System.Drawing.Point(6, 180)
        Me.btnabs.Name = "btnabs"
        Me.btnabs.Size = New System.Drawing.Size(50, 23)
        Me.btnabs.TabIndex = 36
        Me.btnabs.Text = "abs()"
        Me.btnabs.UseVisualStyleBackColor = False
        '
        'btnequalzero
        '
        Me.btnequalzero.BackColor = System.Drawing.Color.Lavender
        Me.btnequalzero.Location = New System.Drawing.Point(161, 155)
        Me.btnequalzero.Name = "btnequalzero"
        Me.btnequalzero.Size = New System.Drawing.Size(97, 23)
        Me.btnequalzero.TabIndex = 35
        Me.btnequalzero.Text = "equalzero()"
        Me.btnequalzero.UseVisualStyleBackColor = False
        '
        'btnmorethanzero
        '
        Me.btnmorethanzero.BackColor = System.Drawing.Color.Lavender
        Me.btnmorethanzero.Location = New System.Drawing.Point(161, 129)
        Me.btnmorethanzero.Name = "btnmorethanzero"
        Me.btnmorethanzero.Size = New System.Drawing.Size(97, 23)
        Me.btnmorethanzero.TabIndex = 34
        Me.btnmorethanzero.Text = "morethanzero()"
        Me.btnmorethanzero.UseVisualStyleBackColor = False
        '
        'btnlessthanzero
        '
        Me.btnlessthanzero.BackColor = System.Drawing.Color.Lavender
        Me.btnlessthanzero.Location = New System.Drawing.Point(161, 100)
        Me.btnlessthanzero.Name = "btnlessthanzero"
        Me.btnlessthanzero.Size = New System.Drawing.Size(97, 23)
        Me.btnlessthanzero.TabIndex = 33
        Me.btnlessthanzero.Text = "lessthanzero()"
        Me.btnlessthanzero.UseVisualStyleBackColor = False
        '
        'btnRound
        '
        Me.btnRound.BackColor = System.Drawing.Color.Lavender
        Me.btnRound.Location = New System.Drawing.Point(162, 69)
        Me.btnRound.Name = "btnRound"
        Me.btnRound.Size = New System.Drawing.Size(96, 23)
        Me.btnRound.TabIndex = 32
        Me.btnRound.Text = "round()"
        Me.btnRound.UseVisualStyleBackColor = False
        '
        'btnWT
        '
        Me.btnWT.AccessibleDescription = ""
        Me.btnWT.BackColor = System.Drawing.Color.Lavender
        Me.btnWT.Location = New System.Drawing.Point(161, 14)
        Me.btnWT.Name = "btnWT"
        Me.btnWT.Size = New System.Drawing.Size(97, 23)
        Me.btnWT.TabIndex = 31
        Me.btnWT.Text = "WETBULBTEMP()"
        Me.btnWT.UseVisualStyleBackColor = False
        '
        'btnpos
        '
        Me.btnpos.BackColor = System.Drawing.Color.Lavender
        Me.btnpos.Location = New System.Drawing.Point(109, 154)
        Me.btnpos.Name = "btnpos"
        Me.btnpos.Size = New System.Drawing.Size(50, 23)
        Me.btnpos.TabIndex = 30
        Me.btnpos.Text = "pos()"
        Me.btnpos.UseVisualStyleBackColor = False
        '
        'btnneg
        '
        Me.btnneg.BackColor = System.Drawing.Color.Lavender
        Me.btnneg.Location = New System.Drawing.Point(58, 154)
        Me.btnneg.Name = "btnneg"
        Me.btnneg.Size = New System.Drawing.Size(50, 23)
        Me.btnneg.TabIndex = 29
        Me.btnneg.Text = "neg()"
        Me.btnneg.UseVisualStyleBackColor = False
        '
        'btnInt
        '
        Me.btnInt.BackColor = System.Drawing.Color.Lavender
        Me.btnInt.Location = New System.Drawing.Point(6, 154)
        Me.btnInt.Name = "btnInt"
        Me.btnInt.Size = New System.Drawing.Size(50, 23)
        Me.btnInt.TabIndex = 28
        Me.btnInt.Text = "Int()"
        Me.btnInt.UseVisualStyleBackColor = False
        '
        'btnDarsad
        '
        Me.btnDarsad.BackColor = System.Drawing.Color.Lavender
        Me.btnDarsad.Location = New System.Drawing.Point(110, 128)
        Me.btnDarsad.Name = "btnDarsad"
        Me.btnDarsad.Size = New System.Drawing.Size(50, 23)
        Me.btnDarsad.TabIndex = 27
        Me.btnDarsad.Text = "%"
        Me.btnDarsad.UseVisualStyleBackColor = False
        '
        'btnBaste
        '
        Me.btnBaste.BackColor = System.Drawing.Color.Lavender
        Me.btnBaste.Location = New System.Drawing.Point(58, 128)
        Me.btnBaste.Name = "btnBaste"
        Me.btnBaste.Size = New System.Drawing.Size(50, 23)
        Me.btnBaste.TabIndex = 26
        Me.btnBaste.Text = ")"
        Me.btnBaste.UseVisualStyleBackColor = False
        '
        'btnBaz
        '
        Me.btnBaz.BackColor = System.Drawing.Color.Lavender
        Me.btnBaz.Location = New System.Drawing.Point(6, 128)
        Me.btnBaz.Name = "btnBaz"
        Me.btnBaz.Size = New System.Drawing.Size(50, 23)
        Me.btnBaz.TabIndex = 25
        Me.btnBaz.Text = "("
        Me.btnBaz.UseVisualStyleBackColor = False
        '
        'btnTaghsim
        '
        Me.btnTaghsim.BackColor = System.Drawing.Color.Lavender
        Me.btnTaghsim.Location = New System.Drawing.Point(110, 101)
        Me.btnTaghsim.Name = "btnTaghsim"
        Me.btnTaghsim.Size = New System.Drawing.Size(50, 23)
        Me.btnTaghsim.TabIndex = 24
        Me.btnTaghsim.Text = "/"
        Me.btnTaghsim.UseVisualStyleBackColor = False
        '
        'btnZarb
        '
        Me.btnZarb.BackColor = System.Drawing.Color.Lavender
        Me.btnZarb.Location = New System.Drawing.Point(110, 72)
        Me.btnZarb.Name = "btnZarb"
        Me.btnZarb.Size = New System.Drawing.Size(50, 23)
        Me.btnZarb.TabIndex = 23
        Me.btnZarb.Text = "*"
        Me.btnZarb.UseVisualStyleBackColor = False
        '
        'btnManfi
        '
        Me.btnManfi.BackColor = System.Drawing.Color.Lavender
        Me.btnManfi.Location = New System.Drawing.Point(110, 43)
        Me.btnManfi.Name = "btnManfi"
        Me.btnManfi.Size = New System.Drawing.Size(50, 23)
        Me.btnManfi.TabIndex = 22
        Me.btnManfi.Text = "-"
        Me.btnManfi.UseVisualStyleBackColor = False
        '
        'btnMosbat
        '
        Me.btnMosbat.BackColor = System.Drawing.Color.Lavender
        Me.btnMosbat.Location = New System.Drawing.Point(110, 14)
        Me.btnMosbat.Name = "btnMosbat"
        Me.btnMosbat.Size = New System.Drawing.Size(50, 23)
        Me.btnMosbat.TabIndex = 21
        Me.btnMosbat.Text = "+"
        Me.btnMosbat.UseVisualStyleBackColor = False
        '
        'btnCot
        '
        Me.btnCot.BackColor = System.Drawing.Color.Lavender
        Me.btnCot.Location = New System.Drawing.Point(58, 101)
        Me.btnCot.Name = "btnCot"
        Me.btnCot.Size = New System.Drawing.Size(50, 23)
        Me.btnCot.TabIndex = 20
        Me.btnCot.Text = "cot()"
        Me.btnCot.UseVisualStyleBackColor = False
        '
        'btnTan
        '
        Me.btnTan.BackColor = System.Drawing.Color.Lavender
        Me.btnTan.Location = New System.Drawing.Point(58, 72)
        Me.btnTan.Name = "btnTan"
        Me.btnTan.Size = New System.Drawing.Size(50, 23)
        Me.btnTan.TabIndex = 19
        Me.btnTan.Text = "tan()"
        Me.btnTan.UseVisualStyleBackColor = False
        '
        'btnCos
        '
        Me.btnCos.BackColor = System.Drawing.Color.Lavender
        Me.btnCos.Location = New System.Drawing.Point(58, 43)
        Me.btnCos.Name = "btnCos"
        Me.btnCos.Size = New System.Drawing.Size(50, 23)
        Me.btnCos.TabIndex = 18
        Me.btnCos.Text = "cos()"
        Me.btnCos.UseVisualStyleBackColor = False
        '
        'btnSin
        '
        Me.btnSin.BackColor = System.Drawing.Color.Lavender
        Me.btnSin.Location = New System.Drawing.Point(58, 14)
        Me.btnSin.Name = "btnSin"
        Me.btnSin.Size = New System.Drawing.Size(50, 23)
        Me.btnSin.TabIndex = 17
        Me.btnSin.Text = "sin()"
        Me.btnSin.UseVisualStyleBackColor = False
        '
        'btnLog
        '
        Me.btnLog.BackColor = System.Drawing.Color.Lavender
        Me.btnLog.Location = New System.Drawing.Point(6, 101)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(50, 23)
        Me.btnLog.TabIndex = 16
        Me.btnLog.Text = "Log()"
        Me.btnLog.UseVisualStyleBackColor = False
        '
        'btnExp
        '
        Me.btnExp.BackColor = System.Drawing.Color.Lavender
        Me.btnExp.Location = New System.Drawing.Point(6, 72)
        Me.btnExp.Name = "btnExp"
        Me.btnExp.Size = New System.Drawing.Size(50, 23)
        Me.btnExp.TabIndex = 15
        Me.btnExp.Text = "Exp()"
        Me.btnExp.UseVisualStyleBackColor = False
        '
        'btnLN
        '
        Me.btnLN.BackColor = System.Drawing.Color.Lavender
        Me.btnLN.Location = New System.Drawing.Point(6, 43)
        Me.btnLN.Name = "btnLN"
        Me.btnLN.Size = New System.Drawing.Size(50, 23)
        Me.btnLN.TabIndex = 14
        Me.btnLN.Text = "ln()"
        Me.btnLN.UseVisualStyleBackColor = False
        '
        'btnRadikal
        '
        Me.btnRadikal.BackColor = System.Drawing.Color.Lavender
        Me.btnRadikal.Location = New System.Drawing.Point(6, 14)
        Me.btnRadikal.Name = "btnRadikal"
        Me.btnRadikal.Size = New System.Drawing.Size(50, 23)
        Me.btnRadikal.TabIndex = 13
        Me.btnRadikal.Text = "sqrt()"
        Me.btnRadikal.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(523, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "عرض جغرافیایی:"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(350, 81)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtHeight.Size = New System.Drawing.Size(167, 21)
        Me.txtHeight.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(523, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "ارتفاع جغرافیای:"
        '
        'btnAddLatitud
        '
        Me.btnAddLatitud.BackColor = System.Drawing.Color.Lavender
        Me.btnAddLatitud.Location = New System.Drawing.Point(298, 52)
        Me.btnAddLatitud.Name = "btnAddLatitud"
        Me.btnAddLatitud.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAddLatitud.Size = New System.Drawing.Size(46, 23)
        Me.btnAddLatitud.TabIndex = 28
        Me.btnAddLatitud.Text = "افزودن"
        Me.btnAddLatitud.UseVisualStyleBackColor = False
        '
        'btnAsignPressureAdd
        '
        Me.btnAsignPressureAdd.BackColor = System.Drawing.Color.Lavender
        Me.btnAsignPressureAdd.Location = New System.Drawing.Point(298, 104)
        Me.btnAsignPressureAdd.Name = "btnAsignPressureAdd"
        Me.btnAsignPressureAdd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAsignPressureAdd.Size = New System.Drawing.Size(46, 23)
        Me.btnAsignPressureAdd.TabIndex = 30
        Me.btnAsignPressureAdd.Text = "افزودن"
        Me.btnAsignPressureAdd.UseVisualStyleBackColor = False
        '
        'btnAddHeight
        '
        Me.btnAddHeight.BackColor = System.Drawing.Color.Lavender
        Me.btnAddHeight.Location = New System.Drawing.Point(298, 77)
        Me.btnAddHeight.Name = "btnAddHeight"
        Me.btnAddHeight.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAddHeight.Size = New System.Drawing.Size(46, 23)
        Me.btnAddHeight.TabIndex = 29
        Me.btnAddHeight.Text = "افزودن"
        Me.btnAddHeight.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbSelect)
        Me.GroupBox3.Controls.Add(Me.btnFormula)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 315)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(638, 46)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        '
        'rbSelect
        '
        Me.rbSelect.Checked = True
        Me.rbSelect.Location = New System.Drawing.Point(458, 3)
        Me.rbSelect.Name = "rbSelect"
        Me.rbSelect.Size = New System.Drawing.Size(162, 17)
        Me.rbSelect.TabIndex = 38
        Me.rbSelect.TabStop = True
        Me.rbSelect.Text = "انتخاب از بین فرمولهای موجود"
        Me.rbSelect.UseVisualStyleBackColor = True
        '
        'btnFormula
        '
        Me.btnFormula.Location = New System.Drawing.Point(279, 13)
        Me.btnFormula.Name = "btnFormula"
        Me.btnFormula.Size = New System.Drawing.Size(138, 27)
        Me.btnFormula.TabIndex = 37
        Me.btnFormula.Text = "انتخاب از لیست فرمول ها"
        Me.btnFormula.UseVisualStyleBackColor = True
        '
        'btnfracttostring
        '
        Me.btnfracttostring.BackColor = System.Drawing.Color.Lavender
        Me.btnfracttostring.Location = New System.Drawing.Point(62, 180)
        Me.btnfracttostring.Name = "btnfracttostring"
        Me.btnfracttostring.Size = New System.Drawing.Size(96, 23)
        Me.btnfracttostring.TabIndex = 39
        Me.btnfracttostring.Text = "fracttostring()"
        Me.btnfracttostring.UseVisualStyleBackColor = False
        '
        'frmFormula
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 465)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnGuide)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtFormula)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFormula"
        Me.Text = "فرمول کانال"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.WriteGroup.ResumeLayout(False)
        Me.WriteGroup.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents rbWrite As System.Windows.Forms.RadioButton
    Friend WithEvents btnGuide As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WriteGroup As System.Windows.Forms.GroupBox
    Friend WithEvents txtAsignTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAsignTempAdd As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFunc As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbHour As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChannel2 As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddDB As System.Windows.Forms.Button
    Friend WithEvents btnAddChannel As System.Windows.Forms.Button
    Friend WithEvents cmbChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAsignPressure As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLatitud As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnabs As System.Windows.Forms.Button
    Friend WithEvents btnequalzero As System.Windows.Forms.Button
    Friend WithEvents btnmorethanzero As System.Windows.Forms.Button
    Friend WithEvents btnlessthanzero As System.Windows.Forms.Button
    Friend WithEvents btnRound As System.Windows.Forms.Button
    Friend WithEvents btnWT As System.Windows.Forms.Button
    Friend WithEvents btnpos As System.Windows.Forms.Button
    Friend WithEvents btnneg As System.Windows.Forms.Button
    Friend WithEvents btnInt As System.Windows.Forms.Button
    Friend WithEvents btnDarsad As System.Windows.Forms.Button
    Friend WithEvents btnBaste As System.Windows.Forms.Button
    Friend WithEvents btnBaz As System.Windows.Forms.Button
    Friend WithEvents btnTaghsim As System.Windows.Forms.Button
    Friend WithEvents btnZarb As System.Windows.Forms.Button
    Friend WithEvents btnManfi As System.Windows.Forms.Button
    Friend WithEvents btnMosbat As System.Windows.Forms.Button
    Friend WithEvents btnCot As System.Windows.Forms.Button
    Friend WithEvents btnTan As System.Windows.Forms.Button
    Friend WithEvents btnCos As System.Windows.Forms.Button
    Friend WithEvents btnSin As System.Windows.Forms.Button
    Friend WithEvents btnLog As System.Windows.Forms.Button
    Friend WithEvents btnExp As System.Windows.Forms.Button
    Friend WithEvents btnLN As System.Windows.Forms.Button
    Friend WithEvents btnRadikal As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAddLatitud As System.Windows.Forms.Button
    Friend WithEvents btnAsignPressureAdd As System.Windows.Forms.Button
    Friend WithEvents btnAddHeight As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSelect As System.Windows.Forms.RadioButton
    Friend WithEvents btnFormula As System.Windows.Forms.Button
    Friend WithEvents btnDew As System.Windows.Forms.Button
    Friend WithEvents btngetint As System.Windows.Forms.Button
    Friend WithEvents btnfracttostring As System.Windows.Forms.Button
End Class
