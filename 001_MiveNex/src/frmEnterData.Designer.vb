<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterData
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterData))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.lbldatetime = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtReflectedRad = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.txtDiffused = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.txtTotalRadiation = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtWSgust24 = New System.Windows.Forms.TextBox()
        Me.txtWDgust24 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWindSpeed = New System.Windows.Forms.TextBox()
        Me.txtWindDirection = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.lblIw = New System.Windows.Forms.Label()
        Me.txtSunshine = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DGRD = New System.Windows.Forms.DataGridView()
        Me.SenID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.AliasName = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SenValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastValueUpdatedDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancel)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(669, 384)
        Me.SplitContainer1.SplitterDistance = 343
        Me.SplitContainer1.TabIndex = 2000
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DateTimePicker)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbldatetime)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer2.Size = New System.Drawing.Size(669, 343)
        Me.SplitContainer2.SplitterDistance = 40
        Me.SplitContainer2.TabIndex = 2000
        '
        'DateTimePicker
        '
        Me.DateTimePicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.Location = New System.Drawing.Point(156, 12)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.Size = New System.Drawing.Size(198, 21)
        Me.DateTimePicker.TabIndex = 176
        '
        'lbldatetime
        '
        Me.lbldatetime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbldatetime.AutoSize = True
        Me.lbldatetime.ForeColor = System.Drawing.Color.Black
        Me.lbldatetime.Location = New System.Drawing.Point(360, 17)
        Me.lbldatetime.Name = "lbldatetime"
        Me.lbldatetime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbldatetime.Size = New System.Drawing.Size(166, 13)
        Me.lbldatetime.TabIndex = 175
        Me.lbldatetime.Text = "زمان پرکردن پارامترها توسط دیدبان:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(669, 299)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnSave)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.txtReflectedRad)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.Label114)
        Me.TabPage2.Controls.Add(Me.txtDiffused)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label116)
        Me.TabPage2.Controls.Add(Me.txtTotalRadiation)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.txtWSgust24)
        Me.TabPage2.Controls.Add(Me.txtWDgust24)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtWindSpeed)
        Me.TabPage2.Controls.Add(Me.txtWindDirection)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.lblIw)
        Me.TabPage2.Controls.Add(Me.txtSunshine)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.Label111)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(661, 273)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "مقادیرروزانه"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSave.Location = New System.Drawing.Point(44, 242)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(123, 25)
        Me.btnSave.TabIndex = 162
        Me.btnSave.Text = "ذخیره مقادیر سنسورها"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Teal
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(44, 207)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(111, 13)
        Me.Label57.TabIndex = 111
        Me.Label57.Text = "J/cm²"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtReflectedRad
        '
        Me.txtReflectedRad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReflectedRad.Location = New System.Drawing.Point(44, 188)
        Me.txtReflectedRad.MaxLength = 9
        Me.txtReflectedRad.Name = "txtReflectedRad"
        Me.txtReflectedRad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReflectedRad.Size = New System.Drawing.Size(111, 21)
        Me.txtReflectedRad.TabIndex = 107
        Me.txtReflectedRad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(154, 190)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(90, 26)
        Me.Label73.TabIndex = 109
        Me.Label73.Text = "بازتابش خورشیدی" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(RSR)"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Teal
        Me.Label114.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.White
        Me.Label114.Location = New System.Drawing.Point(44, 131)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(111, 13)
        Me.Label114.TabIndex = 110
        Me.Label114.Text = "J/cm²"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDiffused
        '
        Me.txtDiffused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiffused.Location = New System.Drawing.Point(44, 112)
        Me.txtDiffused.MaxLength = 9
        Me.txtDiffused.Name = "txtDiffused"
        Me.txtDiffused.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiffused.Size = New System.Drawing.Size(111, 21)
        Me.txtDiffused.TabIndex = 108
        Me.txtDiffused.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(156, 112)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(64, 26)
        Me.Label58.TabIndex = 106
        Me.Label58.Text = "تابش پراکنده" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(DSR)"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Teal
        Me.Label116.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.White
        Me.Label116.Location = New System.Drawing.Point(44, 43)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(111, 13)
        Me.Label116.TabIndex = 105
        Me.Label116.Text = "J/cm²"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalRadiation
        '
        Me.txtTotalRadiation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalRadiation.Location = New System.Drawing.Point(44, 24)
        Me.txtTotalRadiation.MaxLength = 9
        Me.txtTotalRadiation.Name = "txtTotalRadiation"
        Me.txtTotalRadiation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalRadiation.Size = New System.Drawing.Size(111, 21)
        Me.txtTotalRadiation.TabIndex = 104
        Me.txtTotalRadiation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(158, 24)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(78, 26)
        Me.Label60.TabIndex = 103
        Me.Label60.Text = "تابش سراسری" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(TSR)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWSgust24
        '
        Me.txtWSgust24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWSgust24.Location = New System.Drawing.Point(347, 158)
        Me.txtWSgust24.MaxLength = 3
        Me.txtWSgust24.Name = "txtWSgust24"
        Me.txtWSgust24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWSgust24.Size = New System.Drawing.Size(111, 21)
        Me.txtWSgust24.TabIndex = 100
        Me.txtWSgust24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWDgust24
        '
        Me.txtWDgust24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWDgust24.Location = New System.Drawing.Point(347, 206)
        Me.txtWDgust24.MaxLength = 3
        Me.txtWDgust24.Name = "txtWDgust24"
        Me.txtWDgust24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWDgust24.Size = New System.Drawing.Size(111, 21)
        Me.txtWDgust24.TabIndex = 99
        Me.txtWDgust24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(468, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 13)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "ماکزیمم سمت باد گستی ساعت 21"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(468, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 13)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = " ماکزیمم سرعت باد گستی ساعت 21"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Teal
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(348, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 21)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "درجه"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Teal
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(348, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 21)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "متر بر ثانیه"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWindSpeed
        '
        Me.txtWindSpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWindSpeed.Location = New System.Drawing.Point(347, 64)
        Me.txtWindSpeed.MaxLength = 3
        Me.txtWindSpeed.Name = "txtWindSpeed"
        Me.txtWindSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindSpeed.Size = New System.Drawing.Size(111, 21)
        Me.txtWindSpeed.TabIndex = 94
        Me.txtWindSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWindDirection
        '
        Me.txtWindDirection.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWindDirection.Location = New System.Drawing.Point(347, 112)
        Me.txtWindDirection.MaxLength = 3
        Me.txtWindDirection.Name = "txtWindDirection"
        Me.txtWindDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWindDirection.Size = New System.Drawing.Size(111, 21)
        Me.txtWindDirection.TabIndex = 93
        Me.txtWindDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(468, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 13)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "ماکزیمم سمت باد ساعت 21"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(468, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 13)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = " ماکزیمم سرعت باد ساعت 21"
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Teal
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(348, 131)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(111, 21)
        Me.Label83.TabIndex = 96
        Me.Label83.Text = "درجه"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIw
        '
        Me.lblIw.BackColor = System.Drawing.Color.Teal
        Me.lblIw.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIw.ForeColor = System.Drawing.Color.White
        Me.lblIw.Location = New System.Drawing.Point(348, 83)
        Me.lblIw.Name = "lblIw"
        Me.lblIw.Size = New System.Drawing.Size(111, 21)
        Me.lblIw.TabIndex = 95
        Me.lblIw.Text = "متر بر ثانیه"
        Me.lblIw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSunshine
        '
        Me.txtSunshine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSunshine.Location = New System.Drawing.Point(346, 20)
        Me.txtSunshine.MaxLength = 4
        Me.txtSunshine.Name = "txtSunshine"
        Me.txtSunshine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSunshine.Size = New System.Drawing.Size(111, 21)
        Me.txtSunshine.TabIndex = 89
        Me.txtSunshine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(468, 34)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(119, 13)
        Me.Label64.TabIndex = 88
        Me.Label64.Text = "ساعت آفتابی ساعت 18"
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Teal
        Me.Label111.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.White
        Me.Label111.Location = New System.Drawing.Point(346, 39)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(111, 21)
        Me.Label111.TabIndex = 90
        Me.Label111.Text = "ساعت"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.DGRD)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(661, 273)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مقادیر سنسورها"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button2.Location = New System.Drawing.Point(6, 242)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(123, 25)
        Me.Button2.TabIndex = 175
        Me.Button2.Text = "ذخیره مقادیر سنسورها"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DGRD
        '
        Me.DGRD.AllowUserToAddRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGRD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGRD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SenID, Me.SenType, Me.AliasName, Me.SenValue, Me.LastValueUpdatedDateTime, Me.SenUnit})
        Me.DGRD.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGRD.Location = New System.Drawing.Point(3, 3)
        Me.DGRD.Name = "DGRD"
        Me.DGRD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DGRD.ShowCellErrors = False
        Me.DGRD.ShowCellToolTips = False
        Me.DGRD.ShowRowErrors = False
        Me.DGRD.Size = New System.Drawing.Size(655, 237)
        Me.DGRD.TabIndex = 174
        '
        'SenID
        '
        Me.SenID.HeaderText = "شناسه"
        Me.SenID.Name = "SenID"
        Me.SenID.Width = 60
        '
        'SenType
        '
        Me.SenType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.SenType.HeaderText = "نوع سنسور"
        Me.SenType.Name = "SenType"
        Me.SenType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SenType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SenType.Width = 120
        '
        'AliasName
        '
        Me.AliasName.HeaderText = "نام مستعار"
        Me.AliasName.Name = "AliasName"
        Me.AliasName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AliasName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.AliasName.Width = 135
        '
        'SenValue
        '
        Me.SenValue.HeaderText = "مقدار"
        Me.SenValue.Name = "SenValue"
        Me.SenValue.Width = 70
        '
        'LastValueUpdatedDateTime
        '
        Me.LastValueUpdatedDateTime.HeaderText = "زمان بروزرسانی"
        Me.LastValueUpdatedDateTime.Name = "LastValueUpdatedDateTime"
        Me.LastValueUpdatedDateTime.Width = 150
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
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(472, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(185, 23)
        Me.Button1.TabIndex = 163
        Me.Button1.Text = "ویرایش و افزودن سینوپهای گذشته"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(12, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(93, 25)
        Me.btnCancel.TabIndex = 162
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmEnterData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 384)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEnterData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "ثبت داده دستی"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DGRD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents lbldatetime As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DGRD As System.Windows.Forms.DataGridView
    Friend WithEvents SenID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AliasName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SenValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastValueUpdatedDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtSunshine As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents txtWSgust24 As System.Windows.Forms.TextBox
    Friend WithEvents txtWDgust24 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWindSpeed As System.Windows.Forms.TextBox
    Friend WithEvents txtWindDirection As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents lblIw As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents txtTotalRadiation As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtReflectedRad As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtDiffused As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
