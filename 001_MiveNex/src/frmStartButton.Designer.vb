<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartButton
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartButton))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chbxAlways = New System.Windows.Forms.CheckBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.rbSonati = New System.Windows.Forms.RadioButton
        Me.rbKhokar = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.chbxAlways)
        Me.GroupBox1.Controls.Add(Me.btnsave)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 96)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "نوع ایستگاه"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(4, 67)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2001
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chbxAlways
        '
        Me.chbxAlways.AutoSize = True
        Me.chbxAlways.Location = New System.Drawing.Point(195, 67)
        Me.chbxAlways.Name = "chbxAlways"
        Me.chbxAlways.Size = New System.Drawing.Size(160, 17)
        Me.chbxAlways.TabIndex = 7
        Me.chbxAlways.Text = "همیشه با این حالت اجرا شود"
        Me.chbxAlways.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(82, 67)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 7
        Me.btnsave.Text = "ذخیره"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'rbSonati
        '
        Me.rbSonati.AutoSize = True
        Me.rbSonati.Location = New System.Drawing.Point(51, 14)
        Me.rbSonati.Name = "rbSonati"
        Me.rbSonati.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbSonati.Size = New System.Drawing.Size(94, 17)
        Me.rbSonati.TabIndex = 6
        Me.rbSonati.TabStop = True
        Me.rbSonati.Text = "ایستگاه سنتی"
        Me.rbSonati.UseVisualStyleBackColor = True
        '
        'rbKhokar
        '
        Me.rbKhokar.AutoSize = True
        Me.rbKhokar.Location = New System.Drawing.Point(229, 14)
        Me.rbKhokar.Name = "rbKhokar"
        Me.rbKhokar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbKhokar.Size = New System.Drawing.Size(93, 17)
        Me.rbKhokar.TabIndex = 5
        Me.rbKhokar.TabStop = True
        Me.rbKhokar.Text = "ایستگاه خودکار"
        Me.rbKhokar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbKhokar)
        Me.GroupBox2.Controls.Add(Me.rbSonati)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 44)
        Me.GroupBox2.TabIndex = 2000
        Me.GroupBox2.TabStop = False
        '
        'frmStartButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 96)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartButton"
        Me.Text = "انتخاب نوع ایستگاه"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents chbxAlways As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rbKhokar As System.Windows.Forms.RadioButton
    Friend WithEvents rbSonati As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
