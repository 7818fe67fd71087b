<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCoastal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCoastal))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_sw = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtTbTbTb = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btn_sw = New System.Windows.Forms.Button()
        Me.combo_ss = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTwTwTw = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtHwHw = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPwPw = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnPwPw = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtHwaHwaHwa = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPwaPwa = New System.Windows.Forms.TextBox()
        Me.txtHwaHwa = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_dw2dw2 = New System.Windows.Forms.TextBox()
        Me.txtPw2Pw2 = New System.Windows.Forms.TextBox()
        Me.txtHw2Hw2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_dw1dw1 = New System.Windows.Forms.TextBox()
        Me.txtPw1Pw1 = New System.Windows.Forms.TextBox()
        Me.txtHw1Hw1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(482, 233)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "تایید"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(401, 233)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "انصراف"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txt_sw)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtTbTbTb)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.btn_sw)
        Me.GroupBox1.Controls.Add(Me.combo_ss)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtTwTwTw)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox1.Size = New System.Drawing.Size(540, 215)
        Me.GroupBox1.TabIndex = 2000
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "اطلاعات دریا"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Enabled = False
        Me.Label28.Location = New System.Drawing.Point(440, 125)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "علامت"
        Me.Label28.Visible = False
        '
        'txt_sw
        '
        Me.txt_sw.BackColor = System.Drawing.Color.AliceBlue
        Me.txt_sw.Enabled = False
        Me.txt_sw.Location = New System.Drawing.Point(444, 141)
        Me.txt_sw.Name = "txt_sw"
        Me.txt_sw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_sw.Size = New System.Drawing.Size(31, 21)
        Me.txt_sw.TabIndex = 6
        Me.txt_sw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_sw.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Teal
        Me.Label26.Enabled = False
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(481, 162)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 15)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "سلسیوس"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label26.Visible = False
        '
        'txtTbTbTb
        '
        Me.txtTbTbTb.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTbTbTb.Enabled = False
        Me.txtTbTbTb.Location = New System.Drawing.Point(481, 141)
        Me.txtTbTbTb.Name = "txtTbTbTb"
        Me.txtTbTbTb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTbTbTb.Size = New System.Drawing.Size(51, 21)
        Me.txtTbTbTb.TabIndex = 5
        Me.txtTbTbTb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTbTbTb.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Enabled = False
        Me.Label27.Location = New System.Drawing.Point(486, 125)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 13)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "دمای تر"
        Me.Label27.Visible = False
        '
        'btn_sw
        '
        Me.btn_sw.Enabled = False
        Me.btn_sw.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_sw.Location = New System.Drawing.Point(387, 140)
        Me.btn_sw.Name = "btn_sw"
        Me.btn_sw.Size = New System.Drawing.Size(51, 23)
        Me.btn_sw.TabIndex = 7
        Me.btn_sw.Text = "راهنما"
        Me.btn_sw.UseVisualStyleBackColor = True
        Me.btn_sw.Visible = False
        '
        'combo_ss
        '
        Me.combo_ss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_ss.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.combo_ss.FormattingEnabled = True
        Me.combo_ss.Items.AddRange(New Object() {"Intake", "Bucket", "Hull contact", "Other"})
        Me.combo_ss.Location = New System.Drawing.Point(387, 59)
        Me.combo_ss.Name = "combo_ss"
        Me.combo_ss.Size = New System.Drawing.Size(88, 21)
        Me.combo_ss.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(395, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "نوع اندازه گیری"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Teal
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(481, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 15)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "سلسیوس"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTwTwTw
        '
        Me.txtTwTwTw.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTwTwTw.Location = New System.Drawing.Point(481, 59)
        Me.txtTwTwTw.Name = "txtTwTwTw"
        Me.txtTwTwTw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTwTwTw.Size = New System.Drawing.Size(51, 21)
        Me.txtTwTwTw.TabIndex = 2000
        Me.txtTwTwTw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(480, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 26)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "دمای" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "سطح آب"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtHwHw)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.txtPwPw)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.btnPwPw)
        Me.GroupBox4.Location = New System.Drawing.Point(203, 118)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox4.Size = New System.Drawing.Size(178, 91)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "اطلاعات موج تخمینی"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(122, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 26)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "ارتفاع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(نیم متر)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Teal
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(120, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 15)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "متر"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHwHw
        '
        Me.txtHwHw.BackColor = System.Drawing.Color.AliceBlue
        Me.txtHwHw.Location = New System.Drawing.Point(120, 47)
        Me.txtHwHw.Name = "txtHwHw"
        Me.txtHwHw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHwHw.Size = New System.Drawing.Size(51, 21)
        Me.txtHwHw.TabIndex = 2000
        Me.txtHwHw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Teal
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(63, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 15)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "ثانیه"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPwPw
        '
        Me.txtPwPw.BackColor = System.Drawing.Color.AliceBlue
        Me.txtPwPw.Location = New System.Drawing.Point(63, 47)
        Me.txtPwPw.Name = "txtPwPw"
        Me.txtPwPw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPwPw.Size = New System.Drawing.Size(51, 21)
        Me.txtPwPw.TabIndex = 1
        Me.txtPwPw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(75, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "پریود"
        '
        'btnPwPw
        '
        Me.btnPwPw.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPwPw.Location = New System.Drawing.Point(6, 46)
        Me.btnPwPw.Name = "btnPwPw"
        Me.btnPwPw.Size = New System.Drawing.Size(51, 23)
        Me.btnPwPw.TabIndex = 2
        Me.btnPwPw.Text = "راهنما"
        Me.btnPwPw.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtHwaHwaHwa)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtPwaPwa)
        Me.GroupBox3.Controls.Add(Me.txtHwaHwa)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Location = New System.Drawing.Point(203, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox3.Size = New System.Drawing.Size(178, 92)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "اطلاعات موج با دستگاه"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Teal
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(120, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 15)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "متر"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(119, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 26)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "ارتفاع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(دهم متر)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Teal
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 15)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "ثانیه"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHwaHwaHwa
        '
        Me.txtHwaHwaHwa.BackColor = System.Drawing.Color.AliceBlue
        Me.txtHwaHwaHwa.Location = New System.Drawing.Point(120, 49)
        Me.txtHwaHwaHwa.Name = "txtHwaHwaHwa"
        Me.txtHwaHwaHwa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHwaHwaHwa.Size = New System.Drawing.Size(51, 21)
        Me.txtHwaHwaHwa.TabIndex = 2000
        Me.txtHwaHwaHwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Teal
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(63, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 15)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "متر"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPwaPwa
        '
        Me.txtPwaPwa.BackColor = System.Drawing.Color.AliceBlue
        Me.txtPwaPwa.Location = New System.Drawing.Point(6, 49)
        Me.txtPwaPwa.Name = "txtPwaPwa"
        Me.txtPwaPwa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPwaPwa.Size = New System.Drawing.Size(51, 21)
        Me.txtPwaPwa.TabIndex = 2
        Me.txtPwaPwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHwaHwa
        '
        Me.txtHwaHwa.BackColor = System.Drawing.Color.AliceBlue
        Me.txtHwaHwa.Location = New System.Drawing.Point(63, 49)
        Me.txtHwaHwa.Name = "txtHwaHwa"
        Me.txtHwaHwa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHwaHwa.Size = New System.Drawing.Size(51, 21)
        Me.txtHwaHwa.TabIndex = 1
        Me.txtHwaHwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(64, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 26)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "ارتفاع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(نیم متر)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "پریود"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox2.Size = New System.Drawing.Size(191, 189)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "اطلاعات موج مرده"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.txt_dw2dw2)
        Me.GroupBox6.Controls.Add(Me.txtPw2Pw2)
        Me.GroupBox6.Controls.Add(Me.txtHw2Hw2)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 103)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox6.Size = New System.Drawing.Size(177, 79)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "موج دوم"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(115, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 11)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "ارتفاع(نیم متر)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Teal
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(6, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "درجه"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Teal
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(64, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "ثانیه"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Teal
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(120, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "متر"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_dw2dw2
        '
        Me.txt_dw2dw2.BackColor = System.Drawing.Color.AliceBlue
        Me.txt_dw2dw2.Location = New System.Drawing.Point(6, 34)
        Me.txt_dw2dw2.Name = "txt_dw2dw2"
        Me.txt_dw2dw2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_dw2dw2.Size = New System.Drawing.Size(51, 21)
        Me.txt_dw2dw2.TabIndex = 2
        Me.txt_dw2dw2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPw2Pw2
        '
        Me.txtPw2Pw2.BackColor = System.Drawing.Color.AliceBlue
        Me.txtPw2Pw2.Location = New System.Drawing.Point(63, 34)
        Me.txtPw2Pw2.Name = "txtPw2Pw2"
        Me.txtPw2Pw2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPw2Pw2.Size = New System.Drawing.Size(51, 21)
        Me.txtPw2Pw2.TabIndex = 1
        Me.txtPw2Pw2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHw2Hw2
        '
        Me.txtHw2Hw2.BackColor = System.Drawing.Color.AliceBlue
        Me.txtHw2Hw2.Location = New System.Drawing.Point(120, 34)
        Me.txtHw2Hw2.Name = "txtHw2Hw2"
        Me.txtHw2Hw2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHw2Hw2.Size = New System.Drawing.Size(51, 21)
        Me.txtHw2Hw2.TabIndex = 2000
        Me.txtHw2Hw2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "جهت"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(74, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "پریود"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txt_dw1dw1)
        Me.GroupBox5.Controls.Add(Me.txtPw1Pw1)
        Me.GroupBox5.Controls.Add(Me.txtHw1Hw1)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox5.Size = New System.Drawing.Size(178, 79)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "موج اول"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Teal
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(6, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "درجه"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Teal
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(64, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "ثانیه"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Teal
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(120, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "متر"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_dw1dw1
        '
        Me.txt_dw1dw1.BackColor = System.Drawing.Color.AliceBlue
        Me.txt_dw1dw1.Location = New System.Drawing.Point(6, 34)
        Me.txt_dw1dw1.Name = "txt_dw1dw1"
        Me.txt_dw1dw1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_dw1dw1.Size = New System.Drawing.Size(51, 21)
        Me.txt_dw1dw1.TabIndex = 2
        Me.txt_dw1dw1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPw1Pw1
        '
        Me.txtPw1Pw1.BackColor = System.Drawing.Color.AliceBlue
        Me.txtPw1Pw1.Location = New System.Drawing.Point(63, 34)
        Me.txtPw1Pw1.Name = "txtPw1Pw1"
        Me.txtPw1Pw1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPw1Pw1.Size = New System.Drawing.Size(51, 21)
        Me.txtPw1Pw1.TabIndex = 1
        Me.txtPw1Pw1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHw1Hw1
        '
        Me.txtHw1Hw1.BackColor = System.Drawing.Color.AliceBlue
        Me.txtHw1Hw1.Location = New System.Drawing.Point(120, 34)
        Me.txtHw1Hw1.Name = "txtHw1Hw1"
        Me.txtHw1Hw1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHw1Hw1.Size = New System.Drawing.Size(51, 21)
        Me.txtHw1Hw1.TabIndex = 2000
        Me.txtHw1Hw1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(115, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 11)
        Me.Label1.TabIndex = 2000
        Me.Label1.Text = "ارتفاع(نیم متر)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "جهت"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(75, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "پریود"
        '
        'frmCoastal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(565, 265)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCoastal"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "سینوپ ساحلی"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_dw1dw1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPw1Pw1 As System.Windows.Forms.TextBox
    Friend WithEvents txtHw1Hw1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_dw2dw2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPw2Pw2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHw2Hw2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtHwHw As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPwPw As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnPwPw As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtHwaHwaHwa As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPwaPwa As System.Windows.Forms.TextBox
    Friend WithEvents txtHwaHwa As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtTbTbTb As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btn_sw As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtTwTwTw As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents combo_ss As System.Windows.Forms.ComboBox
    Friend WithEvents txt_sw As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
