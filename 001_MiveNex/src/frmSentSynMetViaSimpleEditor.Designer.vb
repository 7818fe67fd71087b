<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSentSynMetViaSimpleEditor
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSentSynMetViaSimpleEditor))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.chbxSpeci = New System.Windows.Forms.CheckBox()
        Me.chbxAllReport = New System.Windows.Forms.CheckBox()
        Me.chbxBouy = New System.Windows.Forms.CheckBox()
        Me.chbxMetarHalf = New System.Windows.Forms.CheckBox()
        Me.chbxClimat = New System.Windows.Forms.CheckBox()
        Me.chbxMinMax = New System.Windows.Forms.CheckBox()
        Me.chbxMetar = New System.Windows.Forms.CheckBox()
        Me.chbxSynop = New System.Windows.Forms.CheckBox()
        Me.chbxAll = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.Size = New System.Drawing.Size(806, 301)
        Me.DataGridView1.TabIndex = 3
        '
        'Button6
        '
        Me.Button6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(11, 65)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(229, 21)
        Me.Button6.TabIndex = 51
        Me.Button6.Text = "گزارش"
        Me.Button6.UseVisualStyleBackColor = True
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox1)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(806, 505)
        Me.SplitContainer1.SplitterDistance = 395
        Me.SplitContainer1.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxSpeci)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxAllReport)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxBouy)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxMetarHalf)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxClimat)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxMinMax)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxMetar)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxSynop)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chbxAll)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ComboBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label27)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label26)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer2.Size = New System.Drawing.Size(806, 395)
        Me.SplitContainer2.SplitterDistance = 90
        Me.SplitContainer2.TabIndex = 2000
        '
        'chbxSpeci
        '
        Me.chbxSpeci.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxSpeci.AutoSize = True
        Me.chbxSpeci.Location = New System.Drawing.Point(471, 67)
        Me.chbxSpeci.Name = "chbxSpeci"
        Me.chbxSpeci.Size = New System.Drawing.Size(67, 17)
        Me.chbxSpeci.TabIndex = 62
        Me.chbxSpeci.Text = "اسپسی"
        Me.chbxSpeci.UseVisualStyleBackColor = True
        '
        'chbxAllReport
        '
        Me.chbxAllReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbxAllReport.AutoSize = True
        Me.chbxAllReport.Location = New System.Drawing.Point(12, 43)
        Me.chbxAllReport.Name = "chbxAllReport"
        Me.chbxAllReport.Size = New System.Drawing.Size(90, 17)
        Me.chbxAllReport.TabIndex = 60
        Me.chbxAllReport.Text = "همه گزارشات"
        Me.chbxAllReport.UseVisualStyleBackColor = True
        '
        'chbxBouy
        '
        Me.chbxBouy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxBouy.AutoSize = True
        Me.chbxBouy.Location = New System.Drawing.Point(495, 44)
        Me.chbxBouy.Name = "chbxBouy"
        Me.chbxBouy.Size = New System.Drawing.Size(43, 17)
        Me.chbxBouy.TabIndex = 59
        Me.chbxBouy.Text = "بویه"
        Me.chbxBouy.UseVisualStyleBackColor = True
        '
        'chbxMetarHalf
        '
        Me.chbxMetarHalf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxMetarHalf.AutoSize = True
        Me.chbxMetarHalf.Location = New System.Drawing.Point(298, 43)
        Me.chbxMetarHalf.Name = "chbxMetarHalf"
        Me.chbxMetarHalf.Size = New System.Drawing.Size(98, 17)
        Me.chbxMetarHalf.TabIndex = 58
        Me.chbxMetarHalf.Text = " متار نیم ساعته"
        Me.chbxMetarHalf.UseVisualStyleBackColor = True
        '
        'chbxClimat
        '
        Me.chbxClimat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxClimat.AutoSize = True
        Me.chbxClimat.Location = New System.Drawing.Point(415, 43)
        Me.chbxClimat.Name = "chbxClimat"
        Me.chbxClimat.Size = New System.Drawing.Size(49, 17)
        Me.chbxClimat.TabIndex = 56
        Me.chbxClimat.Text = "کلیما"
        Me.chbxClimat.UseVisualStyleBackColor = True
        '
        'chbxMinMax
        '
        Me.chbxMinMax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxMinMax.AutoSize = True
        Me.chbxMinMax.Location = New System.Drawing.Point(297, 20)
        Me.chbxMinMax.Name = "chbxMinMax"
        Me.chbxMinMax.Size = New System.Drawing.Size(88, 17)
        Me.chbxMinMax.TabIndex = 57
        Me.chbxMinMax.Text = "کمینه بیشینه"
        Me.chbxMinMax.UseVisualStyleBackColor = True
        '
        'chbxMetar
        '
        Me.chbxMetar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxMetar.AutoSize = True
        Me.chbxMetar.Location = New System.Drawing.Point(421, 20)
        Me.chbxMetar.Name = "chbxMetar"
        Me.chbxMetar.Size = New System.Drawing.Size(43, 17)
        Me.chbxMetar.TabIndex = 55
        Me.chbxMetar.Text = "متار"
        Me.chbxMetar.UseVisualStyleBackColor = True
        '
        'chbxSynop
        '
        Me.chbxSynop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbxSynop.AutoSize = True
        Me.chbxSynop.Location = New System.Drawing.Point(479, 21)
        Me.chbxSynop.Name = "chbxSynop"
        Me.chbxSynop.Size = New System.Drawing.Size(59, 17)
        Me.chbxSynop.TabIndex = 54
        Me.chbxSynop.Text = "سینوپ"
        Me.chbxSynop.UseVisualStyleBackColor = True
        '
        'chbxAll
        '
        Me.chbxAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbxAll.AutoSize = True
        Me.chbxAll.Location = New System.Drawing.Point(148, 43)
        Me.chbxAll.Name = "chbxAll"
        Me.chbxAll.Size = New System.Drawing.Size(91, 17)
        Me.chbxAll.TabIndex = 53
        Me.chbxAll.Text = "همه دیده بانان"
        Me.chbxAll.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 13)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(166, 21)
        Me.ComboBox1.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(180, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "نام دیده بان:"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(777, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 13)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "تا:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(591, 43)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(180, 21)
        Me.DateTimePicker2.TabIndex = 47
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(777, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "از:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DateTimePicker1.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(591, 13)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(180, 21)
        Me.DateTimePicker1.TabIndex = 45
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(806, 106)
        Me.TextBox1.TabIndex = 2000
        '
        'frmSentSynMetViaSimpleEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 505)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSentSynMetViaSimpleEditor"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "گزارش های استاندارد ارسال شده از طریق ویرایشگر ساده"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents chbxMetar As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynop As System.Windows.Forms.CheckBox
    Friend WithEvents chbxAll As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbxMinMax As System.Windows.Forms.CheckBox
    Friend WithEvents chbxClimat As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalf As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBouy As System.Windows.Forms.CheckBox
    Friend WithEvents chbxAllReport As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents chbxSpeci As System.Windows.Forms.CheckBox
End Class
