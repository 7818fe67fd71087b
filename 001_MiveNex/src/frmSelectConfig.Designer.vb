<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectConfig))
        Me.btnsaveANDcontinue = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbHasEXT = New System.Windows.Forms.RadioButton
        Me.rbDontHasEXT = New System.Windows.Forms.RadioButton
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnsaveANDcontinue
        '
        Me.btnsaveANDcontinue.Location = New System.Drawing.Point(181, 62)
        Me.btnsaveANDcontinue.Name = "btnsaveANDcontinue"
        Me.btnsaveANDcontinue.Size = New System.Drawing.Size(75, 23)
        Me.btnsaveANDcontinue.TabIndex = 2002
        Me.btnsaveANDcontinue.Text = "تایید"
        Me.btnsaveANDcontinue.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(260, 62)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 2001
        Me.btnsave.Text = "انصراف"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbHasEXT)
        Me.GroupBox2.Controls.Add(Me.rbDontHasEXT)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 53)
        Me.GroupBox2.TabIndex = 2003
        Me.GroupBox2.TabStop = False
        '
        'rbHasEXT
        '
        Me.rbHasEXT.AutoSize = True
        Me.rbHasEXT.Location = New System.Drawing.Point(184, 17)
        Me.rbHasEXT.Name = "rbHasEXT"
        Me.rbHasEXT.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbHasEXT.Size = New System.Drawing.Size(131, 17)
        Me.rbHasEXT.TabIndex = 5
        Me.rbHasEXT.TabStop = True
        Me.rbHasEXT.Text = "پیکربندی ماژول توسعه "
        Me.rbHasEXT.UseVisualStyleBackColor = True
        '
        'rbDontHasEXT
        '
        Me.rbDontHasEXT.AutoSize = True
        Me.rbDontHasEXT.Location = New System.Drawing.Point(6, 17)
        Me.rbDontHasEXT.Name = "rbDontHasEXT"
        Me.rbDontHasEXT.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbDontHasEXT.Size = New System.Drawing.Size(124, 17)
        Me.rbDontHasEXT.TabIndex = 6
        Me.rbDontHasEXT.TabStop = True
        Me.rbDontHasEXT.Text = "پیکربندی ماژول اصلی"
        Me.rbDontHasEXT.UseVisualStyleBackColor = True
        '
        'frmSelectConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 90)
        Me.Controls.Add(Me.btnsaveANDcontinue)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectConfig"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "انتخاب فرم پیکربندی"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnsaveANDcontinue As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbHasEXT As System.Windows.Forms.RadioButton
    Friend WithEvents rbDontHasEXT As System.Windows.Forms.RadioButton
End Class
