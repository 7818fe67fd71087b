Imports MiveNex.mdlKey
Imports ShamsiCalendar.MyMath
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimpleEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimpleEditor))
        Me.gbSynop = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.rbSyn = New System.Windows.Forms.RadioButton()
        Me.cmbUTC = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtStationIcaoCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStationWmocode = New System.Windows.Forms.TextBox()
        Me.lblWMO_Code = New System.Windows.Forms.Label()
        Me.rbBouy = New System.Windows.Forms.RadioButton()
        Me.rbClimat = New System.Windows.Forms.RadioButton()
        Me.rbMet = New System.Windows.Forms.RadioButton()
        Me.rbSpeci = New System.Windows.Forms.RadioButton()
        Me.rbHalf = New System.Windows.Forms.RadioButton()
        Me.rbMinMax = New System.Windows.Forms.RadioButton()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtReport = New System.Windows.Forms.TextBox()
        Me.lblSynop = New System.Windows.Forms.Label()
        Me.gbSynop.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSynop
        '
        Me.gbSynop.Controls.Add(Me.Button1)
        Me.gbSynop.Controls.Add(Me.lblstatus)
        Me.gbSynop.Controls.Add(Me.rbSyn)
        Me.gbSynop.Controls.Add(Me.cmbUTC)
        Me.gbSynop.Controls.Add(Me.Label3)
        Me.gbSynop.Controls.Add(Me.txtStationIcaoCode)
        Me.gbSynop.Controls.Add(Me.Label1)
        Me.gbSynop.Controls.Add(Me.txtStationWmocode)
        Me.gbSynop.Controls.Add(Me.lblWMO_Code)
        Me.gbSynop.Controls.Add(Me.rbBouy)
        Me.gbSynop.Controls.Add(Me.rbClimat)
        Me.gbSynop.Controls.Add(Me.rbMet)
        Me.gbSynop.Controls.Add(Me.rbSpeci)
        Me.gbSynop.Controls.Add(Me.rbHalf)
        Me.gbSynop.Controls.Add(Me.rbMinMax)
        Me.gbSynop.Controls.Add(Me.btnSave)
        Me.gbSynop.Controls.Add(Me.txtReport)
        Me.gbSynop.Controls.Add(Me.lblSynop)
        Me.gbSynop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbSynop.Location = New System.Drawing.Point(0, 0)
        Me.gbSynop.Name = "gbSynop"
        Me.gbSynop.Size = New System.Drawing.Size(764, 313)
        Me.gbSynop.TabIndex = 2000
        Me.gbSynop.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 284)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 23)
        Me.Button1.TabIndex = 233
        Me.Button1.Text = "انصراف"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(301, 286)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(23, 18)
        Me.lblstatus.TabIndex = 231
        Me.lblstatus.Text = "..."
        '
        'rbSyn
        '
        Me.rbSyn.AutoSize = True
        Me.rbSyn.Location = New System.Drawing.Point(675, 57)
        Me.rbSyn.Name = "rbSyn"
        Me.rbSyn.Size = New System.Drawing.Size(56, 17)
        Me.rbSyn.TabIndex = 230
        Me.rbSyn.Text = "سینوپ"
        Me.rbSyn.UseVisualStyleBackColor = True
        '
        'cmbUTC
        '
        Me.cmbUTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUTC.FormattingEnabled = True
        Me.cmbUTC.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbUTC.Location = New System.Drawing.Point(52, 20)
        Me.cmbUTC.Name = "cmbUTC"
        Me.cmbUTC.Size = New System.Drawing.Size(109, 21)
        Me.cmbUTC.TabIndex = 229
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(167, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 228
        Me.Label3.Text = "U.T.C:"
        '
        'txtStationIcaoCode
        '
        Me.txtStationIcaoCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStationIcaoCode.Location = New System.Drawing.Point(280, 20)
        Me.txtStationIcaoCode.MaxLength = 4
        Me.txtStationIcaoCode.Name = "txtStationIcaoCode"
        Me.txtStationIcaoCode.Size = New System.Drawing.Size(100, 21)
        Me.txtStationIcaoCode.TabIndex = 226
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(382, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 225
        Me.Label1.Text = "کد 4 حرفی ایستگاه:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStationWmocode
        '
        Me.txtStationWmocode.Location = New System.Drawing.Point(536, 20)
        Me.txtStationWmocode.MaxLength = 5
        Me.txtStationWmocode.Name = "txtStationWmocode"
        Me.txtStationWmocode.Size = New System.Drawing.Size(100, 21)
        Me.txtStationWmocode.TabIndex = 224
        '
        'lblWMO_Code
        '
        Me.lblWMO_Code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWMO_Code.AutoSize = True
        Me.lblWMO_Code.BackColor = System.Drawing.Color.Transparent
        Me.lblWMO_Code.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWMO_Code.ForeColor = System.Drawing.Color.Navy
        Me.lblWMO_Code.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWMO_Code.Location = New System.Drawing.Point(639, 24)
        Me.lblWMO_Code.Name = "lblWMO_Code"
        Me.lblWMO_Code.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWMO_Code.Size = New System.Drawing.Size(97, 13)
        Me.lblWMO_Code.TabIndex = 223
        Me.lblWMO_Code.Text = "کد 5رقمی ایستگاه:"
        Me.lblWMO_Code.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbBouy
        '
        Me.rbBouy.Location = New System.Drawing.Point(240, 57)
        Me.rbBouy.Name = "rbBouy"
        Me.rbBouy.Size = New System.Drawing.Size(67, 17)
        Me.rbBouy.TabIndex = 14
        Me.rbBouy.Text = "بویه"
        Me.rbBouy.UseVisualStyleBackColor = True
        '
        'rbClimat
        '
        Me.rbClimat.Location = New System.Drawing.Point(139, 57)
        Me.rbClimat.Name = "rbClimat"
        Me.rbClimat.Size = New System.Drawing.Size(67, 17)
        Me.rbClimat.TabIndex = 13
        Me.rbClimat.Text = "کلیما"
        Me.rbClimat.UseVisualStyleBackColor = True
        '
        'rbMet
        '
        Me.rbMet.AutoSize = True
        Me.rbMet.Location = New System.Drawing.Point(583, 57)
        Me.rbMet.Name = "rbMet"
        Me.rbMet.Size = New System.Drawing.Size(43, 17)
        Me.rbMet.TabIndex = 12
        Me.rbMet.Text = "متار"
        Me.rbMet.UseVisualStyleBackColor = True
        '
        'rbSpeci
        '
        Me.rbSpeci.AutoSize = True
        Me.rbSpeci.Location = New System.Drawing.Point(343, 57)
        Me.rbSpeci.Name = "rbSpeci"
        Me.rbSpeci.Size = New System.Drawing.Size(60, 17)
        Me.rbSpeci.TabIndex = 10
        Me.rbSpeci.Text = "اسپسی"
        Me.rbSpeci.UseVisualStyleBackColor = True
        '
        'rbHalf
        '
        Me.rbHalf.Location = New System.Drawing.Point(446, 57)
        Me.rbHalf.Name = "rbHalf"
        Me.rbHalf.Size = New System.Drawing.Size(93, 17)
        Me.rbHalf.TabIndex = 9
        Me.rbHalf.Text = "متارنیم ساعته"
        Me.rbHalf.UseVisualStyleBackColor = True
        '
        'rbMinMax
        '
        Me.rbMinMax.AutoSize = True
        Me.rbMinMax.Location = New System.Drawing.Point(14, 57)
        Me.rbMinMax.Name = "rbMinMax"
        Me.rbMinMax.Size = New System.Drawing.Size(83, 17)
        Me.rbMinMax.TabIndex = 7
        Me.rbMinMax.Text = "کمینه بیشینه"
        Me.rbMinMax.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(136, 284)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(119, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "ذخیره و ارسال"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtReport
        '
        Me.txtReport.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReport.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtReport.Location = New System.Drawing.Point(11, 96)
        Me.txtReport.Multiline = True
        Me.txtReport.Name = "txtReport"
        Me.txtReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReport.Size = New System.Drawing.Size(738, 183)
        Me.txtReport.TabIndex = 4
        '
        'lblSynop
        '
        Me.lblSynop.AutoSize = True
        Me.lblSynop.Location = New System.Drawing.Point(711, 79)
        Me.lblSynop.Name = "lblSynop"
        Me.lblSynop.Size = New System.Drawing.Size(41, 13)
        Me.lblSynop.TabIndex = 3
        Me.lblSynop.Text = "گزارش:"
        '
        'frmSimpleEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 313)
        Me.Controls.Add(Me.gbSynop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSimpleEditor"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ویرایشگر ساده"
        Me.gbSynop.ResumeLayout(False)
        Me.gbSynop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSynop As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtReport As System.Windows.Forms.TextBox
    Friend WithEvents lblSynop As System.Windows.Forms.Label
    Friend WithEvents rbMinMax As System.Windows.Forms.RadioButton
    Friend WithEvents rbMet As System.Windows.Forms.RadioButton
    Friend WithEvents rbSpeci As System.Windows.Forms.RadioButton
    Friend WithEvents rbHalf As System.Windows.Forms.RadioButton
    Friend WithEvents rbBouy As System.Windows.Forms.RadioButton
    Friend WithEvents rbClimat As System.Windows.Forms.RadioButton
    Friend WithEvents lblWMO_Code As System.Windows.Forms.Label
    Friend WithEvents txtStationWmocode As System.Windows.Forms.TextBox
    Friend WithEvents txtStationIcaoCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbUTC As System.Windows.Forms.ComboBox
    Friend WithEvents rbSyn As System.Windows.Forms.RadioButton
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
