<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommunicationMSGHeader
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommunicationMSGHeader))
        Me.txtmessage10 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtmessage9 = New System.Windows.Forms.TextBox()
        Me.txtmessage8 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtmessage7 = New System.Windows.Forms.TextBox()
        Me.txtmessage6 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtmessage5 = New System.Windows.Forms.TextBox()
        Me.txtmessage4 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtmessage3 = New System.Windows.Forms.TextBox()
        Me.txtmessage2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtmessage1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtmessage12 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmessage11 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtmessage10
        '
        Me.txtmessage10.Location = New System.Drawing.Point(121, 134)
        Me.txtmessage10.MaxLength = 7
        Me.txtmessage10.Name = "txtmessage10"
        Me.txtmessage10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage10.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage10.TabIndex = 2072
        Me.txtmessage10.Text = "01"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(65, 137)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 14)
        Me.Label24.TabIndex = 2071
        Me.Label24.Text = "CS"
        '
        'txtmessage9
        '
        Me.txtmessage9.Location = New System.Drawing.Point(89, 134)
        Me.txtmessage9.MaxLength = 7
        Me.txtmessage9.Name = "txtmessage9"
        Me.txtmessage9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage9.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage9.TabIndex = 2070
        Me.txtmessage9.Text = "IR"
        '
        'txtmessage8
        '
        Me.txtmessage8.Location = New System.Drawing.Point(121, 102)
        Me.txtmessage8.MaxLength = 7
        Me.txtmessage8.Name = "txtmessage8"
        Me.txtmessage8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage8.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage8.TabIndex = 2069
        Me.txtmessage8.Text = "42"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(64, 105)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 14)
        Me.Label19.TabIndex = 2068
        Me.Label19.Text = "SA"
        '
        'txtmessage7
        '
        Me.txtmessage7.Location = New System.Drawing.Point(89, 102)
        Me.txtmessage7.MaxLength = 7
        Me.txtmessage7.Name = "txtmessage7"
        Me.txtmessage7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage7.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage7.TabIndex = 2067
        Me.txtmessage7.Text = "IR"
        '
        'txtmessage6
        '
        Me.txtmessage6.Location = New System.Drawing.Point(121, 72)
        Me.txtmessage6.MaxLength = 7
        Me.txtmessage6.Name = "txtmessage6"
        Me.txtmessage6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage6.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage6.TabIndex = 2066
        Me.txtmessage6.Text = "20"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(64, 75)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 14)
        Me.Label18.TabIndex = 2065
        Me.Label18.Text = "SN"
        '
        'txtmessage5
        '
        Me.txtmessage5.Location = New System.Drawing.Point(89, 72)
        Me.txtmessage5.MaxLength = 7
        Me.txtmessage5.Name = "txtmessage5"
        Me.txtmessage5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage5.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage5.TabIndex = 2064
        Me.txtmessage5.Text = "IR"
        '
        'txtmessage4
        '
        Me.txtmessage4.Location = New System.Drawing.Point(121, 41)
        Me.txtmessage4.MaxLength = 7
        Me.txtmessage4.Name = "txtmessage4"
        Me.txtmessage4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage4.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage4.TabIndex = 2063
        Me.txtmessage4.Text = "41"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(68, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 14)
        Me.Label17.TabIndex = 2062
        Me.Label17.Text = "SI"
        '
        'txtmessage3
        '
        Me.txtmessage3.Location = New System.Drawing.Point(89, 41)
        Me.txtmessage3.MaxLength = 7
        Me.txtmessage3.Name = "txtmessage3"
        Me.txtmessage3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage3.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage3.TabIndex = 2061
        Me.txtmessage3.Text = "IR"
        '
        'txtmessage2
        '
        Me.txtmessage2.Location = New System.Drawing.Point(121, 10)
        Me.txtmessage2.MaxLength = 7
        Me.txtmessage2.Name = "txtmessage2"
        Me.txtmessage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage2.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage2.TabIndex = 2060
        Me.txtmessage2.Text = "40"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(63, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 14)
        Me.Label15.TabIndex = 2059
        Me.Label15.Text = "SM"
        '
        'txtmessage1
        '
        Me.txtmessage1.Location = New System.Drawing.Point(89, 10)
        Me.txtmessage1.MaxLength = 7
        Me.txtmessage1.Name = "txtmessage1"
        Me.txtmessage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage1.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage1.TabIndex = 2057
        Me.txtmessage1.Text = "IR"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(-19, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 1)
        Me.Label1.TabIndex = 2073
        Me.Label1.Text = "CS"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(59, 202)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 23)
        Me.Button1.TabIndex = 2074
        Me.Button1.Text = "ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 202)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 23)
        Me.Button2.TabIndex = 2075
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(-32, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(346, 1)
        Me.Label2.TabIndex = 2076
        Me.Label2.Text = "CS"
        '
        'txtmessage12
        '
        Me.txtmessage12.Location = New System.Drawing.Point(121, 165)
        Me.txtmessage12.MaxLength = 7
        Me.txtmessage12.Name = "txtmessage12"
        Me.txtmessage12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage12.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage12.TabIndex = 2079
        Me.txtmessage12.Text = "45"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(65, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 14)
        Me.Label3.TabIndex = 2078
        Me.Label3.Text = "CP"
        '
        'txtmessage11
        '
        Me.txtmessage11.Location = New System.Drawing.Point(89, 165)
        Me.txtmessage11.MaxLength = 7
        Me.txtmessage11.Name = "txtmessage11"
        Me.txtmessage11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmessage11.Size = New System.Drawing.Size(29, 21)
        Me.txtmessage11.TabIndex = 2077
        Me.txtmessage11.Text = "IR"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(168, 201)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(50, 23)
        Me.Button3.TabIndex = 2080
        Me.Button3.Text = "default"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frmCommunicationMSGHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 229)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtmessage12)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtmessage11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtmessage10)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtmessage9)
        Me.Controls.Add(Me.txtmessage8)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtmessage7)
        Me.Controls.Add(Me.txtmessage6)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtmessage5)
        Me.Controls.Add(Me.txtmessage4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtmessage3)
        Me.Controls.Add(Me.txtmessage2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtmessage1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommunicationMSGHeader"
        Me.Text = "Communication MSG Header"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtmessage10 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtmessage9 As System.Windows.Forms.TextBox
    Friend WithEvents txtmessage8 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtmessage7 As System.Windows.Forms.TextBox
    Friend WithEvents txtmessage6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtmessage5 As System.Windows.Forms.TextBox
    Friend WithEvents txtmessage4 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtmessage3 As System.Windows.Forms.TextBox
    Friend WithEvents txtmessage2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtmessage1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmessage12 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmessage11 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
