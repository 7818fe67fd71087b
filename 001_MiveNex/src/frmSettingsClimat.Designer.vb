<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsClimat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingsClimat))
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPanjak = New System.Windows.Forms.TextBox
        Me.txtHarart = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnHararat = New System.Windows.Forms.Button
        Me.btnPanjak = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtSn = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnWSUnit = New System.Windows.Forms.Button
        Me.txtIW = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(119, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(163, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "نحوه و نوع خواندن درجه حرارت(iy):"
        '
        'txtPanjak
        '
        Me.txtPanjak.BackColor = System.Drawing.Color.White
        Me.txtPanjak.Location = New System.Drawing.Point(57, 49)
        Me.txtPanjak.MaxLength = 1
        Me.txtPanjak.Name = "txtPanjak"
        Me.txtPanjak.Size = New System.Drawing.Size(59, 21)
        Me.txtPanjak.TabIndex = 23
        '
        'txtHarart
        '
        Me.txtHarart.BackColor = System.Drawing.Color.White
        Me.txtHarart.Location = New System.Drawing.Point(57, 20)
        Me.txtHarart.MaxLength = 1
        Me.txtHarart.Name = "txtHarart"
        Me.txtHarart.Size = New System.Drawing.Size(59, 21)
        Me.txtHarart.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(119, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(221, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "گروه فراوانی یا پنجک -مقدارنرمال30 ساله(Rd):"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnHararat
        '
        Me.btnHararat.Location = New System.Drawing.Point(12, 18)
        Me.btnHararat.Name = "btnHararat"
        Me.btnHararat.Size = New System.Drawing.Size(39, 23)
        Me.btnHararat.TabIndex = 37
        Me.btnHararat.Text = "..."
        Me.btnHararat.UseVisualStyleBackColor = True
        '
        'btnPanjak
        '
        Me.btnPanjak.Location = New System.Drawing.Point(12, 47)
        Me.btnPanjak.Name = "btnPanjak"
        Me.btnPanjak.Size = New System.Drawing.Size(39, 23)
        Me.btnPanjak.TabIndex = 38
        Me.btnPanjak.Text = "..."
        Me.btnPanjak.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtSn)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.btnWSUnit)
        Me.GroupBox3.Controls.Add(Me.txtIW)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.btnPanjak)
        Me.GroupBox3.Controls.Add(Me.btnHararat)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtHarart)
        Me.GroupBox3.Controls.Add(Me.txtPanjak)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(348, 140)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        '
        'txtSn
        '
        Me.txtSn.BackColor = System.Drawing.Color.White
        Me.txtSn.Location = New System.Drawing.Point(57, 103)
        Me.txtSn.MaxLength = 1
        Me.txtSn.Name = "txtSn"
        Me.txtSn.Size = New System.Drawing.Size(59, 21)
        Me.txtSn.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(119, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "مقدار نرمال 30 ساله ساعت افتابی:"
        '
        'btnWSUnit
        '
        Me.btnWSUnit.Location = New System.Drawing.Point(11, 76)
        Me.btnWSUnit.Name = "btnWSUnit"
        Me.btnWSUnit.Size = New System.Drawing.Size(39, 23)
        Me.btnWSUnit.TabIndex = 41
        Me.btnWSUnit.Text = "..."
        Me.btnWSUnit.UseVisualStyleBackColor = True
        '
        'txtIW
        '
        Me.txtIW.BackColor = System.Drawing.Color.White
        Me.txtIW.Location = New System.Drawing.Point(57, 76)
        Me.txtIW.MaxLength = 1
        Me.txtIW.Name = "txtIW"
        Me.txtIW.Size = New System.Drawing.Size(59, 21)
        Me.txtIW.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(119, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "واحد اندازه گیری سرعت باد:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(296, 147)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 23)
        Me.btnSave.TabIndex = 38
        Me.btnSave.Text = "ذخیره"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmSettingsClimat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 175)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSettingsClimat"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "تنظیمات"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPanjak As System.Windows.Forms.TextBox
    Friend WithEvents txtHarart As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnHararat As System.Windows.Forms.Button
    Friend WithEvents btnPanjak As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnWSUnit As System.Windows.Forms.Button
    Friend WithEvents txtIW As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
