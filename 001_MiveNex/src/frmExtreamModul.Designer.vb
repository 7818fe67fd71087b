<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtreamModul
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtreamModul))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnxaria = New System.Windows.Forms.Button()
        Me.cmbHandshake = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbRTS = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbConnectUsing = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbBitPer = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDatabit = New System.Windows.Forms.ComboBox()
        Me.cmbProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbmodulcount = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbmodulcount)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.btnxaria)
        Me.GroupBox2.Controls.Add(Me.cmbHandshake)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.cmbRTS)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.cmbVendor)
        Me.GroupBox2.Controls.Add(Me.cmbParity)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmbConnectUsing)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cmbBitPer)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmbDatabit)
        Me.GroupBox2.Controls.Add(Me.cmbProtocolID)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(14, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox2.Size = New System.Drawing.Size(245, 303)
        Me.GroupBox2.TabIndex = 95
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "تنظیمات اتصال به دیتالاگر"
        '
        'btnxaria
        '
        Me.btnxaria.Location = New System.Drawing.Point(16, 131)
        Me.btnxaria.Name = "btnxaria"
        Me.btnxaria.Size = New System.Drawing.Size(140, 23)
        Me.btnxaria.TabIndex = 77
        Me.btnxaria.Text = "Set path"
        Me.btnxaria.UseVisualStyleBackColor = True
        '
        'cmbHandshake
        '
        Me.cmbHandshake.AllowDrop = True
        Me.cmbHandshake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHandshake.FormattingEnabled = True
        Me.cmbHandshake.Items.AddRange(New Object() {"NONE", "REQUESTTOSEND", "REQUESTTOSENDXONXOFF", "XONXOFF"})
        Me.cmbHandshake.Location = New System.Drawing.Point(16, 245)
        Me.cmbHandshake.Name = "cmbHandshake"
        Me.cmbHandshake.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHandshake.Size = New System.Drawing.Size(140, 21)
        Me.cmbHandshake.TabIndex = 76
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(161, 249)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label30.Size = New System.Drawing.Size(57, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "کنترل شار:"
        '
        'cmbRTS
        '
        Me.cmbRTS.AllowDrop = True
        Me.cmbRTS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRTS.FormattingEnabled = True
        Me.cmbRTS.Items.AddRange(New Object() {"False", "True"})
        Me.cmbRTS.Location = New System.Drawing.Point(16, 217)
        Me.cmbRTS.Name = "cmbRTS"
        Me.cmbRTS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbRTS.Size = New System.Drawing.Size(140, 21)
        Me.cmbRTS.TabIndex = 71
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(161, 220)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label39.Size = New System.Drawing.Size(30, 13)
        Me.Label39.TabIndex = 70
        Me.Label39.Text = "RTS:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(224, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 69
        Me.Label34.Text = "*"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(224, 54)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 13)
        Me.Label32.TabIndex = 68
        Me.Label32.Text = "*"
        '
        'cmbVendor
        '
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Location = New System.Drawing.Point(16, 48)
        Me.cmbVendor.Name = "cmbVendor"
        Me.cmbVendor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbVendor.Size = New System.Drawing.Size(140, 21)
        Me.cmbVendor.TabIndex = 67
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"Even", "Odd", "None", "Mark", "Space"})
        Me.cmbParity.Location = New System.Drawing.Point(16, 76)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbParity.Size = New System.Drawing.Size(140, 21)
        Me.cmbParity.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(161, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 66
        Me.Label26.Text = "سازنده:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(161, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "توازن:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbConnectUsing
        '
        Me.cmbConnectUsing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnectUsing.FormattingEnabled = True
        Me.cmbConnectUsing.Location = New System.Drawing.Point(16, 20)
        Me.cmbConnectUsing.Name = "cmbConnectUsing"
        Me.cmbConnectUsing.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbConnectUsing.Size = New System.Drawing.Size(140, 21)
        Me.cmbConnectUsing.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(161, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "درگاه اتصال:"
        '
        'cmbBitPer
        '
        Me.cmbBitPer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitPer.FormattingEnabled = True
        Me.cmbBitPer.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400", "460800", "921600"})
        Me.cmbBitPer.Location = New System.Drawing.Point(16, 161)
        Me.cmbBitPer.Name = "cmbBitPer"
        Me.cmbBitPer.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbBitPer.Size = New System.Drawing.Size(140, 21)
        Me.cmbBitPer.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(161, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "نرخ انتقال:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(161, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "بیت داده:"
        '
        'cmbDatabit
        '
        Me.cmbDatabit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDatabit.FormattingEnabled = True
        Me.cmbDatabit.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.cmbDatabit.Location = New System.Drawing.Point(16, 189)
        Me.cmbDatabit.Name = "cmbDatabit"
        Me.cmbDatabit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbDatabit.Size = New System.Drawing.Size(140, 21)
        Me.cmbDatabit.TabIndex = 21
        '
        'cmbProtocolID
        '
        Me.cmbProtocolID.AllowDrop = True
        Me.cmbProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProtocolID.FormattingEnabled = True
        Me.cmbProtocolID.Items.AddRange(New Object() {"1 Theodor Fredrich", "11 Partonegar", "111 Theodor Fredrich1022", "2 Thies DL14", "21 Thies DL16", "3 LAMBRECHT", "31 LAMBRECHT CPUII", "4 Vaisala", "5 Lufft", "6 Degrean Xaria", "44 Vaisala DXS", "71 Buoy_DataWell", "72 Buoy_AAnderAA", "73 Buoy_oceanor"})
        Me.cmbProtocolID.Location = New System.Drawing.Point(16, 104)
        Me.cmbProtocolID.Name = "cmbProtocolID"
        Me.cmbProtocolID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbProtocolID.Size = New System.Drawing.Size(140, 21)
        Me.cmbProtocolID.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(161, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "پروتکل:"
        '
        'cmbmodulcount
        '
        Me.cmbmodulcount.Location = New System.Drawing.Point(16, 272)
        Me.cmbmodulcount.Name = "cmbmodulcount"
        Me.cmbmodulcount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbmodulcount.Size = New System.Drawing.Size(139, 21)
        Me.cmbmodulcount.TabIndex = 126
        Me.cmbmodulcount.Text = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(161, 275)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = "تعداد ماژول:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(188, 317)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 97
        Me.btnOK.Text = "تایید و ذخیره"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(110, 317)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 29)
        Me.btnCancel.TabIndex = 98
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(7, 317)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(100, 29)
        Me.btnDefaults.TabIndex = 96
        Me.btnDefaults.Text = "مقادیر پیش فرض"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'frmExtreamModul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(274, 350)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDefaults)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExtreamModul"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "ماژول توسعه"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnxaria As System.Windows.Forms.Button
    Friend WithEvents cmbHandshake As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmbRTS As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbConnectUsing As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbBitPer As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDatabit As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProtocolID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbmodulcount As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
End Class
