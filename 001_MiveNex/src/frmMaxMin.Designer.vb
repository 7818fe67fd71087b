<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaxMin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaxMin))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lblupdateDateTime = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtwsmax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtwdmax = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txthummin = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txthummax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txttempmin = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txttempmax = New System.Windows.Forms.TextBox()
        Me.lblWD_10 = New System.Windows.Forms.Label()
        Me.comboCOR = New System.Windows.Forms.ComboBox()
        Me.chkCOR = New System.Windows.Forms.CheckBox()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.chbxSending = New System.Windows.Forms.CheckBox()
        Me.txtminmax = New System.Windows.Forms.TextBox()
        Me.btnSendSyn = New System.Windows.Forms.Button()
        Me.btnSynop = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnRefresh)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblupdateDateTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label133)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtwsmax)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtwdmax)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txthummin)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txthummax)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txttempmin)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txttempmax)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblWD_10)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.comboCOR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkCOR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblstatus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chbxSending)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtminmax)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSendSyn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSynop)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(518, 321)
        Me.SplitContainer1.SplitterDistance = 160
        Me.SplitContainer1.TabIndex = 2000
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(110, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(290, 14)
        Me.Label13.TabIndex = 163
        Me.Label13.Text = "مقادیر این گزارش در ساعتهای 05 و 12 تکمیل می شود."
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(35, 21)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(71, 21)
        Me.btnRefresh.TabIndex = 162
        Me.btnRefresh.Text = "بروز رسانی"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lblupdateDateTime
        '
        Me.lblupdateDateTime.AutoSize = True
        Me.lblupdateDateTime.BackColor = System.Drawing.Color.Transparent
        Me.lblupdateDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblupdateDateTime.Location = New System.Drawing.Point(187, 26)
        Me.lblupdateDateTime.Name = "lblupdateDateTime"
        Me.lblupdateDateTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblupdateDateTime.Size = New System.Drawing.Size(19, 13)
        Me.lblupdateDateTime.TabIndex = 161
        Me.lblupdateDateTime.Text = "..."
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(340, 26)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label133.Size = New System.Drawing.Size(0, 13)
        Me.Label133.TabIndex = 160
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(-4, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(700, 1)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "درصد"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(416, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "سمت باد بیشینه:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(130, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "سرعت باد بیشینه:"
        '
        'txtwsmax
        '
        Me.txtwsmax.BackColor = System.Drawing.Color.Honeydew
        Me.txtwsmax.Location = New System.Drawing.Point(69, 133)
        Me.txtwsmax.MaxLength = 5
        Me.txtwsmax.Name = "txtwsmax"
        Me.txtwsmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtwsmax.Size = New System.Drawing.Size(55, 21)
        Me.txtwsmax.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(329, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 11)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "درجه"
        '
        'txtwdmax
        '
        Me.txtwdmax.BackColor = System.Drawing.Color.Honeydew
        Me.txtwdmax.Location = New System.Drawing.Point(355, 133)
        Me.txtwdmax.MaxLength = 5
        Me.txtwdmax.Name = "txtwdmax"
        Me.txtwdmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtwdmax.Size = New System.Drawing.Size(55, 21)
        Me.txtwdmax.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(24, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 11)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "متربرثانیه"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(130, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "رطوبت بیشینه:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(130, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "رطوبت کمینه:"
        '
        'txthummin
        '
        Me.txthummin.BackColor = System.Drawing.Color.Honeydew
        Me.txthummin.Location = New System.Drawing.Point(69, 94)
        Me.txthummin.MaxLength = 5
        Me.txthummin.Name = "txthummin"
        Me.txthummin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthummin.Size = New System.Drawing.Size(55, 21)
        Me.txthummin.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(41, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 11)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "درصد"
        '
        'txthummax
        '
        Me.txthummax.BackColor = System.Drawing.Color.Honeydew
        Me.txthummax.Location = New System.Drawing.Point(69, 59)
        Me.txthummax.MaxLength = 5
        Me.txthummax.Name = "txthummax"
        Me.txthummax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthummax.Size = New System.Drawing.Size(55, 21)
        Me.txthummax.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(41, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 11)
        Me.Label7.TabIndex = 84
        Me.Label7.Text = "درصد"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(416, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "دمای بیشینه:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(416, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "دمای کمینه:"
        '
        'txttempmin
        '
        Me.txttempmin.BackColor = System.Drawing.Color.Honeydew
        Me.txttempmin.Location = New System.Drawing.Point(355, 96)
        Me.txttempmin.MaxLength = 5
        Me.txttempmin.Name = "txttempmin"
        Me.txttempmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttempmin.Size = New System.Drawing.Size(55, 21)
        Me.txttempmin.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(307, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 11)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "سلسیوس"
        '
        'txttempmax
        '
        Me.txttempmax.BackColor = System.Drawing.Color.Honeydew
        Me.txttempmax.Location = New System.Drawing.Point(355, 59)
        Me.txttempmax.MaxLength = 5
        Me.txttempmax.Name = "txttempmax"
        Me.txttempmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttempmax.Size = New System.Drawing.Size(55, 21)
        Me.txttempmax.TabIndex = 1
        '
        'lblWD_10
        '
        Me.lblWD_10.AutoSize = True
        Me.lblWD_10.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWD_10.ForeColor = System.Drawing.Color.Black
        Me.lblWD_10.Location = New System.Drawing.Point(307, 62)
        Me.lblWD_10.Name = "lblWD_10"
        Me.lblWD_10.Size = New System.Drawing.Size(45, 11)
        Me.lblWD_10.TabIndex = 78
        Me.lblWD_10.Text = "سلسیوس"
        '
        'comboCOR
        '
        Me.comboCOR.BackColor = System.Drawing.Color.Honeydew
        Me.comboCOR.Enabled = False
        Me.comboCOR.FormattingEnabled = True
        Me.comboCOR.Items.AddRange(New Object() {"-", "بار اول", "بار دوم", "بار سوم"})
        Me.comboCOR.Location = New System.Drawing.Point(388, 107)
        Me.comboCOR.MaxLength = 1
        Me.comboCOR.Name = "comboCOR"
        Me.comboCOR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.comboCOR.Size = New System.Drawing.Size(62, 21)
        Me.comboCOR.TabIndex = 10
        Me.comboCOR.TabStop = False
        '
        'chkCOR
        '
        Me.chkCOR.AutoSize = True
        Me.chkCOR.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkCOR.Location = New System.Drawing.Point(456, 103)
        Me.chkCOR.Name = "chkCOR"
        Me.chkCOR.Size = New System.Drawing.Size(46, 31)
        Me.chkCOR.TabIndex = 9
        Me.chkCOR.Text = "تصحیح:"
        Me.chkCOR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCOR.UseVisualStyleBackColor = True
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(6, 132)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(23, 18)
        Me.lblstatus.TabIndex = 164
        Me.lblstatus.Text = "..."
        '
        'chbxSending
        '
        Me.chbxSending.AutoSize = True
        Me.chbxSending.Checked = True
        Me.chbxSending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSending.Location = New System.Drawing.Point(258, 104)
        Me.chbxSending.Name = "chbxSending"
        Me.chbxSending.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbxSending.Size = New System.Drawing.Size(78, 17)
        Me.chbxSending.TabIndex = 11
        Me.chbxSending.Text = "ارسال شود"
        Me.chbxSending.UseVisualStyleBackColor = True
        '
        'txtminmax
        '
        Me.txtminmax.AcceptsTab = True
        Me.txtminmax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtminmax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtminmax.Location = New System.Drawing.Point(15, 5)
        Me.txtminmax.MaxLength = 0
        Me.txtminmax.Multiline = True
        Me.txtminmax.Name = "txtminmax"
        Me.txtminmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtminmax.Size = New System.Drawing.Size(435, 93)
        Me.txtminmax.TabIndex = 8
        '
        'btnSendSyn
        '
        Me.btnSendSyn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSendSyn.Location = New System.Drawing.Point(4, 103)
        Me.btnSendSyn.Name = "btnSendSyn"
        Me.btnSendSyn.Size = New System.Drawing.Size(106, 26)
        Me.btnSendSyn.TabIndex = 12
        Me.btnSendSyn.Text = "ذخیره و ارسال "
        Me.btnSendSyn.UseVisualStyleBackColor = True
        '
        'btnSynop
        '
        Me.btnSynop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSynop.Location = New System.Drawing.Point(116, 103)
        Me.btnSynop.Name = "btnSynop"
        Me.btnSynop.Size = New System.Drawing.Size(105, 26)
        Me.btnSynop.TabIndex = 7
        Me.btnSynop.Text = "تولید گزارش"
        Me.btnSynop.UseVisualStyleBackColor = True
        '
        'frmMaxMin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 321)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMaxMin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "گزارش کمینه/ بیشینه"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtwsmax As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtwdmax As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txthummin As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txthummax As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txttempmin As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttempmax As System.Windows.Forms.TextBox
    Friend WithEvents lblWD_10 As System.Windows.Forms.Label
    Friend WithEvents btnSendSyn As System.Windows.Forms.Button
    Friend WithEvents btnSynop As System.Windows.Forms.Button
    Friend WithEvents txtminmax As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblupdateDateTime As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chbxSending As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents comboCOR As System.Windows.Forms.ComboBox
    Friend WithEvents chkCOR As System.Windows.Forms.CheckBox
End Class
