<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettingTolid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsettingTolid))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.chbxMetarHalfAutomatic23 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic22 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic21 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic20 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic19 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic18 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic17 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic16 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic15 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic14 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic13 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic12 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic11 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic10 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic09 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic08 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic07 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic06 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic05 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic04 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic03 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic02 = New System.Windows.Forms.CheckBox
        Me.chbxMetarHalfAutomatic01 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chbxMetarHalfAutomatic00 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chbxSynopAutomatic21 = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic18 = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic15 = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic12 = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic09 = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic06 = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic03 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chbxMetarAutomatic23 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic22 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic21 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic20 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic19 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic18 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic17 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic16 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic15 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic14 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic13 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic12 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic11 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic10 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic09 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic08 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic07 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic06 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic05 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic04 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic03 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic02 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic01 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chbxMinMaxAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxBufferMetarHalfAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxBufferBuoyAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxBufferClimateAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxBufferMetarAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxBufferSynopAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxClimatAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxBouyAutomatic = New System.Windows.Forms.CheckBox
        Me.chbxSynopAutomatic00 = New System.Windows.Forms.CheckBox
        Me.chbxMetarAutomatic00 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(492, 321)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "تایید"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(557, 321)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "انصراف"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(211, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 300)
        Me.Label4.TabIndex = 225
        '
        'chbxMetarHalfAutomatic23
        '
        Me.chbxMetarHalfAutomatic23.AutoSize = True
        Me.chbxMetarHalfAutomatic23.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic23.Location = New System.Drawing.Point(234, 288)
        Me.chbxMetarHalfAutomatic23.Name = "chbxMetarHalfAutomatic23"
        Me.chbxMetarHalfAutomatic23.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic23.TabIndex = 224
        Me.chbxMetarHalfAutomatic23.Text = "23"
        Me.chbxMetarHalfAutomatic23.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic22
        '
        Me.chbxMetarHalfAutomatic22.AutoSize = True
        Me.chbxMetarHalfAutomatic22.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic22.Location = New System.Drawing.Point(234, 265)
        Me.chbxMetarHalfAutomatic22.Name = "chbxMetarHalfAutomatic22"
        Me.chbxMetarHalfAutomatic22.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic22.TabIndex = 223
        Me.chbxMetarHalfAutomatic22.Text = "22"
        Me.chbxMetarHalfAutomatic22.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic21
        '
        Me.chbxMetarHalfAutomatic21.AutoSize = True
        Me.chbxMetarHalfAutomatic21.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic21.Location = New System.Drawing.Point(234, 242)
        Me.chbxMetarHalfAutomatic21.Name = "chbxMetarHalfAutomatic21"
        Me.chbxMetarHalfAutomatic21.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic21.TabIndex = 222
        Me.chbxMetarHalfAutomatic21.Text = "21"
        Me.chbxMetarHalfAutomatic21.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic20
        '
        Me.chbxMetarHalfAutomatic20.AutoSize = True
        Me.chbxMetarHalfAutomatic20.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic20.Location = New System.Drawing.Point(234, 219)
        Me.chbxMetarHalfAutomatic20.Name = "chbxMetarHalfAutomatic20"
        Me.chbxMetarHalfAutomatic20.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic20.TabIndex = 221
        Me.chbxMetarHalfAutomatic20.Text = "20"
        Me.chbxMetarHalfAutomatic20.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic19
        '
        Me.chbxMetarHalfAutomatic19.AutoSize = True
        Me.chbxMetarHalfAutomatic19.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic19.Location = New System.Drawing.Point(234, 196)
        Me.chbxMetarHalfAutomatic19.Name = "chbxMetarHalfAutomatic19"
        Me.chbxMetarHalfAutomatic19.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic19.TabIndex = 220
        Me.chbxMetarHalfAutomatic19.Text = "19"
        Me.chbxMetarHalfAutomatic19.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic18
        '
        Me.chbxMetarHalfAutomatic18.AutoSize = True
        Me.chbxMetarHalfAutomatic18.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic18.Location = New System.Drawing.Point(234, 173)
        Me.chbxMetarHalfAutomatic18.Name = "chbxMetarHalfAutomatic18"
        Me.chbxMetarHalfAutomatic18.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic18.TabIndex = 219
        Me.chbxMetarHalfAutomatic18.Text = "18"
        Me.chbxMetarHalfAutomatic18.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic17
        '
        Me.chbxMetarHalfAutomatic17.AutoSize = True
        Me.chbxMetarHalfAutomatic17.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic17.Location = New System.Drawing.Point(234, 150)
        Me.chbxMetarHalfAutomatic17.Name = "chbxMetarHalfAutomatic17"
        Me.chbxMetarHalfAutomatic17.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic17.TabIndex = 218
        Me.chbxMetarHalfAutomatic17.Text = "17"
        Me.chbxMetarHalfAutomatic17.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic16
        '
        Me.chbxMetarHalfAutomatic16.AutoSize = True
        Me.chbxMetarHalfAutomatic16.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic16.Location = New System.Drawing.Point(234, 127)
        Me.chbxMetarHalfAutomatic16.Name = "chbxMetarHalfAutomatic16"
        Me.chbxMetarHalfAutomatic16.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic16.TabIndex = 217
        Me.chbxMetarHalfAutomatic16.Text = "16"
        Me.chbxMetarHalfAutomatic16.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic15
        '
        Me.chbxMetarHalfAutomatic15.AutoSize = True
        Me.chbxMetarHalfAutomatic15.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic15.Location = New System.Drawing.Point(234, 104)
        Me.chbxMetarHalfAutomatic15.Name = "chbxMetarHalfAutomatic15"
        Me.chbxMetarHalfAutomatic15.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic15.TabIndex = 216
        Me.chbxMetarHalfAutomatic15.Text = "15"
        Me.chbxMetarHalfAutomatic15.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic14
        '
        Me.chbxMetarHalfAutomatic14.AutoSize = True
        Me.chbxMetarHalfAutomatic14.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic14.Location = New System.Drawing.Point(234, 81)
        Me.chbxMetarHalfAutomatic14.Name = "chbxMetarHalfAutomatic14"
        Me.chbxMetarHalfAutomatic14.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic14.TabIndex = 215
        Me.chbxMetarHalfAutomatic14.Text = "14"
        Me.chbxMetarHalfAutomatic14.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic13
        '
        Me.chbxMetarHalfAutomatic13.AutoSize = True
        Me.chbxMetarHalfAutomatic13.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic13.Location = New System.Drawing.Point(234, 58)
        Me.chbxMetarHalfAutomatic13.Name = "chbxMetarHalfAutomatic13"
        Me.chbxMetarHalfAutomatic13.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic13.TabIndex = 214
        Me.chbxMetarHalfAutomatic13.Text = "13"
        Me.chbxMetarHalfAutomatic13.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic12
        '
        Me.chbxMetarHalfAutomatic12.AutoSize = True
        Me.chbxMetarHalfAutomatic12.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic12.Location = New System.Drawing.Point(234, 37)
        Me.chbxMetarHalfAutomatic12.Name = "chbxMetarHalfAutomatic12"
        Me.chbxMetarHalfAutomatic12.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic12.TabIndex = 213
        Me.chbxMetarHalfAutomatic12.Text = "12"
        Me.chbxMetarHalfAutomatic12.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic11
        '
        Me.chbxMetarHalfAutomatic11.AutoSize = True
        Me.chbxMetarHalfAutomatic11.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic11.Location = New System.Drawing.Point(293, 290)
        Me.chbxMetarHalfAutomatic11.Name = "chbxMetarHalfAutomatic11"
        Me.chbxMetarHalfAutomatic11.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic11.TabIndex = 212
        Me.chbxMetarHalfAutomatic11.Text = "11"
        Me.chbxMetarHalfAutomatic11.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic10
        '
        Me.chbxMetarHalfAutomatic10.AutoSize = True
        Me.chbxMetarHalfAutomatic10.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic10.Location = New System.Drawing.Point(293, 267)
        Me.chbxMetarHalfAutomatic10.Name = "chbxMetarHalfAutomatic10"
        Me.chbxMetarHalfAutomatic10.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic10.TabIndex = 211
        Me.chbxMetarHalfAutomatic10.Text = "10"
        Me.chbxMetarHalfAutomatic10.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic09
        '
        Me.chbxMetarHalfAutomatic09.AutoSize = True
        Me.chbxMetarHalfAutomatic09.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic09.Location = New System.Drawing.Point(293, 244)
        Me.chbxMetarHalfAutomatic09.Name = "chbxMetarHalfAutomatic09"
        Me.chbxMetarHalfAutomatic09.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic09.TabIndex = 210
        Me.chbxMetarHalfAutomatic09.Text = "09"
        Me.chbxMetarHalfAutomatic09.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic08
        '
        Me.chbxMetarHalfAutomatic08.AutoSize = True
        Me.chbxMetarHalfAutomatic08.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic08.Location = New System.Drawing.Point(293, 221)
        Me.chbxMetarHalfAutomatic08.Name = "chbxMetarHalfAutomatic08"
        Me.chbxMetarHalfAutomatic08.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic08.TabIndex = 209
        Me.chbxMetarHalfAutomatic08.Text = "08"
        Me.chbxMetarHalfAutomatic08.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic07
        '
        Me.chbxMetarHalfAutomatic07.AutoSize = True
        Me.chbxMetarHalfAutomatic07.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic07.Location = New System.Drawing.Point(293, 198)
        Me.chbxMetarHalfAutomatic07.Name = "chbxMetarHalfAutomatic07"
        Me.chbxMetarHalfAutomatic07.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic07.TabIndex = 208
        Me.chbxMetarHalfAutomatic07.Text = "07"
        Me.chbxMetarHalfAutomatic07.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic06
        '
        Me.chbxMetarHalfAutomatic06.AutoSize = True
        Me.chbxMetarHalfAutomatic06.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic06.Location = New System.Drawing.Point(293, 175)
        Me.chbxMetarHalfAutomatic06.Name = "chbxMetarHalfAutomatic06"
        Me.chbxMetarHalfAutomatic06.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic06.TabIndex = 207
        Me.chbxMetarHalfAutomatic06.Text = "06"
        Me.chbxMetarHalfAutomatic06.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic05
        '
        Me.chbxMetarHalfAutomatic05.AutoSize = True
        Me.chbxMetarHalfAutomatic05.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic05.Location = New System.Drawing.Point(293, 152)
        Me.chbxMetarHalfAutomatic05.Name = "chbxMetarHalfAutomatic05"
        Me.chbxMetarHalfAutomatic05.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic05.TabIndex = 206
        Me.chbxMetarHalfAutomatic05.Text = "05"
        Me.chbxMetarHalfAutomatic05.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic04
        '
        Me.chbxMetarHalfAutomatic04.AutoSize = True
        Me.chbxMetarHalfAutomatic04.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic04.Location = New System.Drawing.Point(293, 129)
        Me.chbxMetarHalfAutomatic04.Name = "chbxMetarHalfAutomatic04"
        Me.chbxMetarHalfAutomatic04.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic04.TabIndex = 205
        Me.chbxMetarHalfAutomatic04.Text = "04"
        Me.chbxMetarHalfAutomatic04.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic03
        '
        Me.chbxMetarHalfAutomatic03.AutoSize = True
        Me.chbxMetarHalfAutomatic03.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic03.Location = New System.Drawing.Point(293, 106)
        Me.chbxMetarHalfAutomatic03.Name = "chbxMetarHalfAutomatic03"
        Me.chbxMetarHalfAutomatic03.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic03.TabIndex = 204
        Me.chbxMetarHalfAutomatic03.Text = "03"
        Me.chbxMetarHalfAutomatic03.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic02
        '
        Me.chbxMetarHalfAutomatic02.AutoSize = True
        Me.chbxMetarHalfAutomatic02.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic02.Location = New System.Drawing.Point(293, 83)
        Me.chbxMetarHalfAutomatic02.Name = "chbxMetarHalfAutomatic02"
        Me.chbxMetarHalfAutomatic02.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic02.TabIndex = 203
        Me.chbxMetarHalfAutomatic02.Text = "02"
        Me.chbxMetarHalfAutomatic02.UseVisualStyleBackColor = True
        '
        'chbxMetarHalfAutomatic01
        '
        Me.chbxMetarHalfAutomatic01.AutoSize = True
        Me.chbxMetarHalfAutomatic01.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic01.Location = New System.Drawing.Point(293, 60)
        Me.chbxMetarHalfAutomatic01.Name = "chbxMetarHalfAutomatic01"
        Me.chbxMetarHalfAutomatic01.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic01.TabIndex = 202
        Me.chbxMetarHalfAutomatic01.Text = "01"
        Me.chbxMetarHalfAutomatic01.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(241, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 16)
        Me.Label7.TabIndex = 201
        Me.Label7.Text = "متارنیم ساعته"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chbxMetarHalfAutomatic00
        '
        Me.chbxMetarHalfAutomatic00.AutoSize = True
        Me.chbxMetarHalfAutomatic00.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarHalfAutomatic00.Location = New System.Drawing.Point(293, 37)
        Me.chbxMetarHalfAutomatic00.Name = "chbxMetarHalfAutomatic00"
        Me.chbxMetarHalfAutomatic00.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarHalfAutomatic00.TabIndex = 200
        Me.chbxMetarHalfAutomatic00.Text = "00"
        Me.chbxMetarHalfAutomatic00.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(8, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 1)
        Me.Label3.TabIndex = 199
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(468, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 300)
        Me.Label2.TabIndex = 198
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(350, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 300)
        Me.Label1.TabIndex = 197
        '
        'chbxSynopAutomatic21
        '
        Me.chbxSynopAutomatic21.AutoSize = True
        Me.chbxSynopAutomatic21.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic21.Location = New System.Drawing.Point(390, 198)
        Me.chbxSynopAutomatic21.Name = "chbxSynopAutomatic21"
        Me.chbxSynopAutomatic21.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic21.TabIndex = 196
        Me.chbxSynopAutomatic21.Text = "21"
        Me.chbxSynopAutomatic21.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic18
        '
        Me.chbxSynopAutomatic18.AutoSize = True
        Me.chbxSynopAutomatic18.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic18.Location = New System.Drawing.Point(390, 175)
        Me.chbxSynopAutomatic18.Name = "chbxSynopAutomatic18"
        Me.chbxSynopAutomatic18.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic18.TabIndex = 195
        Me.chbxSynopAutomatic18.Text = "18"
        Me.chbxSynopAutomatic18.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic15
        '
        Me.chbxSynopAutomatic15.AutoSize = True
        Me.chbxSynopAutomatic15.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic15.Location = New System.Drawing.Point(390, 152)
        Me.chbxSynopAutomatic15.Name = "chbxSynopAutomatic15"
        Me.chbxSynopAutomatic15.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic15.TabIndex = 194
        Me.chbxSynopAutomatic15.Text = "15"
        Me.chbxSynopAutomatic15.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic12
        '
        Me.chbxSynopAutomatic12.AutoSize = True
        Me.chbxSynopAutomatic12.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic12.Location = New System.Drawing.Point(390, 129)
        Me.chbxSynopAutomatic12.Name = "chbxSynopAutomatic12"
        Me.chbxSynopAutomatic12.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic12.TabIndex = 193
        Me.chbxSynopAutomatic12.Text = "12"
        Me.chbxSynopAutomatic12.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic09
        '
        Me.chbxSynopAutomatic09.AutoSize = True
        Me.chbxSynopAutomatic09.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic09.Location = New System.Drawing.Point(390, 106)
        Me.chbxSynopAutomatic09.Name = "chbxSynopAutomatic09"
        Me.chbxSynopAutomatic09.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic09.TabIndex = 192
        Me.chbxSynopAutomatic09.Text = "09"
        Me.chbxSynopAutomatic09.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic06
        '
        Me.chbxSynopAutomatic06.AutoSize = True
        Me.chbxSynopAutomatic06.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic06.Location = New System.Drawing.Point(390, 83)
        Me.chbxSynopAutomatic06.Name = "chbxSynopAutomatic06"
        Me.chbxSynopAutomatic06.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic06.TabIndex = 191
        Me.chbxSynopAutomatic06.Text = "06"
        Me.chbxSynopAutomatic06.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic03
        '
        Me.chbxSynopAutomatic03.AutoSize = True
        Me.chbxSynopAutomatic03.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic03.Location = New System.Drawing.Point(389, 60)
        Me.chbxSynopAutomatic03.Name = "chbxSynopAutomatic03"
        Me.chbxSynopAutomatic03.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic03.TabIndex = 190
        Me.chbxSynopAutomatic03.Text = "03"
        Me.chbxSynopAutomatic03.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(370, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 16)
        Me.Label6.TabIndex = 189
        Me.Label6.Text = "سینوپ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chbxMetarAutomatic23
        '
        Me.chbxMetarAutomatic23.AutoSize = True
        Me.chbxMetarAutomatic23.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic23.Location = New System.Drawing.Point(498, 288)
        Me.chbxMetarAutomatic23.Name = "chbxMetarAutomatic23"
        Me.chbxMetarAutomatic23.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic23.TabIndex = 188
        Me.chbxMetarAutomatic23.Text = "23"
        Me.chbxMetarAutomatic23.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic22
        '
        Me.chbxMetarAutomatic22.AutoSize = True
        Me.chbxMetarAutomatic22.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic22.Location = New System.Drawing.Point(498, 265)
        Me.chbxMetarAutomatic22.Name = "chbxMetarAutomatic22"
        Me.chbxMetarAutomatic22.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic22.TabIndex = 187
        Me.chbxMetarAutomatic22.Text = "22"
        Me.chbxMetarAutomatic22.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic21
        '
        Me.chbxMetarAutomatic21.AutoSize = True
        Me.chbxMetarAutomatic21.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic21.Location = New System.Drawing.Point(498, 242)
        Me.chbxMetarAutomatic21.Name = "chbxMetarAutomatic21"
        Me.chbxMetarAutomatic21.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic21.TabIndex = 186
        Me.chbxMetarAutomatic21.Text = "21"
        Me.chbxMetarAutomatic21.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic20
        '
        Me.chbxMetarAutomatic20.AutoSize = True
        Me.chbxMetarAutomatic20.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic20.Location = New System.Drawing.Point(498, 219)
        Me.chbxMetarAutomatic20.Name = "chbxMetarAutomatic20"
        Me.chbxMetarAutomatic20.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic20.TabIndex = 185
        Me.chbxMetarAutomatic20.Text = "20"
        Me.chbxMetarAutomatic20.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic19
        '
        Me.chbxMetarAutomatic19.AutoSize = True
        Me.chbxMetarAutomatic19.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic19.Location = New System.Drawing.Point(498, 196)
        Me.chbxMetarAutomatic19.Name = "chbxMetarAutomatic19"
        Me.chbxMetarAutomatic19.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic19.TabIndex = 184
        Me.chbxMetarAutomatic19.Text = "19"
        Me.chbxMetarAutomatic19.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic18
        '
        Me.chbxMetarAutomatic18.AutoSize = True
        Me.chbxMetarAutomatic18.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic18.Location = New System.Drawing.Point(498, 173)
        Me.chbxMetarAutomatic18.Name = "chbxMetarAutomatic18"
        Me.chbxMetarAutomatic18.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic18.TabIndex = 183
        Me.chbxMetarAutomatic18.Text = "18"
        Me.chbxMetarAutomatic18.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic17
        '
        Me.chbxMetarAutomatic17.AutoSize = True
        Me.chbxMetarAutomatic17.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic17.Location = New System.Drawing.Point(498, 150)
        Me.chbxMetarAutomatic17.Name = "chbxMetarAutomatic17"
        Me.chbxMetarAutomatic17.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic17.TabIndex = 182
        Me.chbxMetarAutomatic17.Text = "17"
        Me.chbxMetarAutomatic17.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic16
        '
        Me.chbxMetarAutomatic16.AutoSize = True
        Me.chbxMetarAutomatic16.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic16.Location = New System.Drawing.Point(498, 127)
        Me.chbxMetarAutomatic16.Name = "chbxMetarAutomatic16"
        Me.chbxMetarAutomatic16.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic16.TabIndex = 181
        Me.chbxMetarAutomatic16.Text = "16"
        Me.chbxMetarAutomatic16.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic15
        '
        Me.chbxMetarAutomatic15.AutoSize = True
        Me.chbxMetarAutomatic15.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic15.Location = New System.Drawing.Point(498, 104)
        Me.chbxMetarAutomatic15.Name = "chbxMetarAutomatic15"
        Me.chbxMetarAutomatic15.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic15.TabIndex = 180
        Me.chbxMetarAutomatic15.Text = "15"
        Me.chbxMetarAutomatic15.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic14
        '
        Me.chbxMetarAutomatic14.AutoSize = True
        Me.chbxMetarAutomatic14.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic14.Location = New System.Drawing.Point(498, 81)
        Me.chbxMetarAutomatic14.Name = "chbxMetarAutomatic14"
        Me.chbxMetarAutomatic14.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic14.TabIndex = 179
        Me.chbxMetarAutomatic14.Text = "14"
        Me.chbxMetarAutomatic14.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic13
        '
        Me.chbxMetarAutomatic13.AutoSize = True
        Me.chbxMetarAutomatic13.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic13.Location = New System.Drawing.Point(498, 58)
        Me.chbxMetarAutomatic13.Name = "chbxMetarAutomatic13"
        Me.chbxMetarAutomatic13.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic13.TabIndex = 178
        Me.chbxMetarAutomatic13.Text = "13"
        Me.chbxMetarAutomatic13.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic12
        '
        Me.chbxMetarAutomatic12.AutoSize = True
        Me.chbxMetarAutomatic12.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic12.Location = New System.Drawing.Point(498, 37)
        Me.chbxMetarAutomatic12.Name = "chbxMetarAutomatic12"
        Me.chbxMetarAutomatic12.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic12.TabIndex = 177
        Me.chbxMetarAutomatic12.Text = "12"
        Me.chbxMetarAutomatic12.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic11
        '
        Me.chbxMetarAutomatic11.AutoSize = True
        Me.chbxMetarAutomatic11.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic11.Location = New System.Drawing.Point(557, 290)
        Me.chbxMetarAutomatic11.Name = "chbxMetarAutomatic11"
        Me.chbxMetarAutomatic11.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic11.TabIndex = 176
        Me.chbxMetarAutomatic11.Text = "11"
        Me.chbxMetarAutomatic11.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic10
        '
        Me.chbxMetarAutomatic10.AutoSize = True
        Me.chbxMetarAutomatic10.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic10.Location = New System.Drawing.Point(557, 267)
        Me.chbxMetarAutomatic10.Name = "chbxMetarAutomatic10"
        Me.chbxMetarAutomatic10.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic10.TabIndex = 175
        Me.chbxMetarAutomatic10.Text = "10"
        Me.chbxMetarAutomatic10.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic09
        '
        Me.chbxMetarAutomatic09.AutoSize = True
        Me.chbxMetarAutomatic09.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic09.Location = New System.Drawing.Point(557, 244)
        Me.chbxMetarAutomatic09.Name = "chbxMetarAutomatic09"
        Me.chbxMetarAutomatic09.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic09.TabIndex = 174
        Me.chbxMetarAutomatic09.Text = "09"
        Me.chbxMetarAutomatic09.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic08
        '
        Me.chbxMetarAutomatic08.AutoSize = True
        Me.chbxMetarAutomatic08.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic08.Location = New System.Drawing.Point(557, 221)
        Me.chbxMetarAutomatic08.Name = "chbxMetarAutomatic08"
        Me.chbxMetarAutomatic08.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic08.TabIndex = 173
        Me.chbxMetarAutomatic08.Text = "08"
        Me.chbxMetarAutomatic08.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic07
        '
        Me.chbxMetarAutomatic07.AutoSize = True
        Me.chbxMetarAutomatic07.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic07.Location = New System.Drawing.Point(557, 198)
        Me.chbxMetarAutomatic07.Name = "chbxMetarAutomatic07"
        Me.chbxMetarAutomatic07.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic07.TabIndex = 172
        Me.chbxMetarAutomatic07.Text = "07"
        Me.chbxMetarAutomatic07.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic06
        '
        Me.chbxMetarAutomatic06.AutoSize = True
        Me.chbxMetarAutomatic06.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic06.Location = New System.Drawing.Point(557, 175)
        Me.chbxMetarAutomatic06.Name = "chbxMetarAutomatic06"
        Me.chbxMetarAutomatic06.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic06.TabIndex = 171
        Me.chbxMetarAutomatic06.Text = "06"
        Me.chbxMetarAutomatic06.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic05
        '
        Me.chbxMetarAutomatic05.AutoSize = True
        Me.chbxMetarAutomatic05.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic05.Location = New System.Drawing.Point(557, 152)
        Me.chbxMetarAutomatic05.Name = "chbxMetarAutomatic05"
        Me.chbxMetarAutomatic05.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic05.TabIndex = 170
        Me.chbxMetarAutomatic05.Text = "05"
        Me.chbxMetarAutomatic05.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic04
        '
        Me.chbxMetarAutomatic04.AutoSize = True
        Me.chbxMetarAutomatic04.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic04.Location = New System.Drawing.Point(557, 129)
        Me.chbxMetarAutomatic04.Name = "chbxMetarAutomatic04"
        Me.chbxMetarAutomatic04.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic04.TabIndex = 169
        Me.chbxMetarAutomatic04.Text = "04"
        Me.chbxMetarAutomatic04.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic03
        '
        Me.chbxMetarAutomatic03.AutoSize = True
        Me.chbxMetarAutomatic03.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic03.Location = New System.Drawing.Point(557, 106)
        Me.chbxMetarAutomatic03.Name = "chbxMetarAutomatic03"
        Me.chbxMetarAutomatic03.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic03.TabIndex = 168
        Me.chbxMetarAutomatic03.Text = "03"
        Me.chbxMetarAutomatic03.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic02
        '
        Me.chbxMetarAutomatic02.AutoSize = True
        Me.chbxMetarAutomatic02.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic02.Location = New System.Drawing.Point(557, 83)
        Me.chbxMetarAutomatic02.Name = "chbxMetarAutomatic02"
        Me.chbxMetarAutomatic02.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic02.TabIndex = 167
        Me.chbxMetarAutomatic02.Text = "02"
        Me.chbxMetarAutomatic02.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic01
        '
        Me.chbxMetarAutomatic01.AutoSize = True
        Me.chbxMetarAutomatic01.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic01.Location = New System.Drawing.Point(557, 60)
        Me.chbxMetarAutomatic01.Name = "chbxMetarAutomatic01"
        Me.chbxMetarAutomatic01.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic01.TabIndex = 166
        Me.chbxMetarAutomatic01.Text = "01"
        Me.chbxMetarAutomatic01.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(517, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 165
        Me.Label5.Text = "متار"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chbxMinMaxAutomatic
        '
        Me.chbxMinMaxAutomatic.AutoSize = True
        Me.chbxMinMaxAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxMinMaxAutomatic.Location = New System.Drawing.Point(52, 103)
        Me.chbxMinMaxAutomatic.Name = "chbxMinMaxAutomatic"
        Me.chbxMinMaxAutomatic.Size = New System.Drawing.Size(95, 17)
        Me.chbxMinMaxAutomatic.TabIndex = 164
        Me.chbxMinMaxAutomatic.Text = "کمینه / بیشینه"
        Me.chbxMinMaxAutomatic.UseVisualStyleBackColor = True
        '
        'chbxBufferMetarHalfAutomatic
        '
        Me.chbxBufferMetarHalfAutomatic.AutoSize = True
        Me.chbxBufferMetarHalfAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxBufferMetarHalfAutomatic.Location = New System.Drawing.Point(52, 293)
        Me.chbxBufferMetarHalfAutomatic.Name = "chbxBufferMetarHalfAutomatic"
        Me.chbxBufferMetarHalfAutomatic.Size = New System.Drawing.Size(117, 17)
        Me.chbxBufferMetarHalfAutomatic.TabIndex = 163
        Me.chbxBufferMetarHalfAutomatic.Text = " بافر متار نیم ساعته"
        Me.chbxBufferMetarHalfAutomatic.UseVisualStyleBackColor = True
        '
        'chbxBufferBuoyAutomatic
        '
        Me.chbxBufferBuoyAutomatic.AutoSize = True
        Me.chbxBufferBuoyAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxBufferBuoyAutomatic.Location = New System.Drawing.Point(52, 233)
        Me.chbxBufferBuoyAutomatic.Name = "chbxBufferBuoyAutomatic"
        Me.chbxBufferBuoyAutomatic.Size = New System.Drawing.Size(65, 17)
        Me.chbxBufferBuoyAutomatic.TabIndex = 162
        Me.chbxBufferBuoyAutomatic.Text = " بافر بویه"
        Me.chbxBufferBuoyAutomatic.UseVisualStyleBackColor = True
        '
        'chbxBufferClimateAutomatic
        '
        Me.chbxBufferClimateAutomatic.AutoSize = True
        Me.chbxBufferClimateAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxBufferClimateAutomatic.Location = New System.Drawing.Point(52, 263)
        Me.chbxBufferClimateAutomatic.Name = "chbxBufferClimateAutomatic"
        Me.chbxBufferClimateAutomatic.Size = New System.Drawing.Size(68, 17)
        Me.chbxBufferClimateAutomatic.TabIndex = 161
        Me.chbxBufferClimateAutomatic.Text = " بافرکلیما"
        Me.chbxBufferClimateAutomatic.UseVisualStyleBackColor = True
        '
        'chbxBufferMetarAutomatic
        '
        Me.chbxBufferMetarAutomatic.AutoSize = True
        Me.chbxBufferMetarAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxBufferMetarAutomatic.Location = New System.Drawing.Point(52, 173)
        Me.chbxBufferMetarAutomatic.Name = "chbxBufferMetarAutomatic"
        Me.chbxBufferMetarAutomatic.Size = New System.Drawing.Size(65, 17)
        Me.chbxBufferMetarAutomatic.TabIndex = 160
        Me.chbxBufferMetarAutomatic.Text = " بافر متار"
        Me.chbxBufferMetarAutomatic.UseVisualStyleBackColor = True
        '
        'chbxBufferSynopAutomatic
        '
        Me.chbxBufferSynopAutomatic.AutoSize = True
        Me.chbxBufferSynopAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxBufferSynopAutomatic.Location = New System.Drawing.Point(52, 203)
        Me.chbxBufferSynopAutomatic.Name = "chbxBufferSynopAutomatic"
        Me.chbxBufferSynopAutomatic.Size = New System.Drawing.Size(81, 17)
        Me.chbxBufferSynopAutomatic.TabIndex = 159
        Me.chbxBufferSynopAutomatic.Text = " بافر سینوپ"
        Me.chbxBufferSynopAutomatic.UseVisualStyleBackColor = True
        '
        'chbxClimatAutomatic
        '
        Me.chbxClimatAutomatic.AutoSize = True
        Me.chbxClimatAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxClimatAutomatic.Location = New System.Drawing.Point(52, 70)
        Me.chbxClimatAutomatic.Name = "chbxClimatAutomatic"
        Me.chbxClimatAutomatic.Size = New System.Drawing.Size(85, 17)
        Me.chbxClimatAutomatic.TabIndex = 158
        Me.chbxClimatAutomatic.Text = " گزارش کلیما"
        Me.chbxClimatAutomatic.UseVisualStyleBackColor = True
        '
        'chbxBouyAutomatic
        '
        Me.chbxBouyAutomatic.AutoSize = True
        Me.chbxBouyAutomatic.ForeColor = System.Drawing.Color.Navy
        Me.chbxBouyAutomatic.Location = New System.Drawing.Point(52, 37)
        Me.chbxBouyAutomatic.Name = "chbxBouyAutomatic"
        Me.chbxBouyAutomatic.Size = New System.Drawing.Size(79, 17)
        Me.chbxBouyAutomatic.TabIndex = 157
        Me.chbxBouyAutomatic.Text = " گزارش بویه"
        Me.chbxBouyAutomatic.UseVisualStyleBackColor = True
        '
        'chbxSynopAutomatic00
        '
        Me.chbxSynopAutomatic00.AutoSize = True
        Me.chbxSynopAutomatic00.ForeColor = System.Drawing.Color.Navy
        Me.chbxSynopAutomatic00.Location = New System.Drawing.Point(390, 37)
        Me.chbxSynopAutomatic00.Name = "chbxSynopAutomatic00"
        Me.chbxSynopAutomatic00.Size = New System.Drawing.Size(38, 17)
        Me.chbxSynopAutomatic00.TabIndex = 156
        Me.chbxSynopAutomatic00.Text = "00"
        Me.chbxSynopAutomatic00.UseVisualStyleBackColor = True
        '
        'chbxMetarAutomatic00
        '
        Me.chbxMetarAutomatic00.AutoSize = True
        Me.chbxMetarAutomatic00.ForeColor = System.Drawing.Color.Navy
        Me.chbxMetarAutomatic00.Location = New System.Drawing.Point(557, 37)
        Me.chbxMetarAutomatic00.Name = "chbxMetarAutomatic00"
        Me.chbxMetarAutomatic00.Size = New System.Drawing.Size(38, 17)
        Me.chbxMetarAutomatic00.TabIndex = 155
        Me.chbxMetarAutomatic00.Text = "00"
        Me.chbxMetarAutomatic00.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label8.Location = New System.Drawing.Point(-4, 317)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(630, 1)
        Me.Label8.TabIndex = 226
        '
        'frmsettingTolid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 346)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic23)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic22)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic21)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic20)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic19)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic18)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic17)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic16)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic15)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic14)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic13)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic12)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic11)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic10)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic09)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic08)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic07)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic06)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic05)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic04)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic03)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic02)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chbxMetarHalfAutomatic00)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chbxSynopAutomatic21)
        Me.Controls.Add(Me.chbxSynopAutomatic18)
        Me.Controls.Add(Me.chbxSynopAutomatic15)
        Me.Controls.Add(Me.chbxSynopAutomatic12)
        Me.Controls.Add(Me.chbxSynopAutomatic09)
        Me.Controls.Add(Me.chbxSynopAutomatic06)
        Me.Controls.Add(Me.chbxSynopAutomatic03)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chbxMetarAutomatic23)
        Me.Controls.Add(Me.chbxMetarAutomatic22)
        Me.Controls.Add(Me.chbxMetarAutomatic21)
        Me.Controls.Add(Me.chbxMetarAutomatic20)
        Me.Controls.Add(Me.chbxMetarAutomatic19)
        Me.Controls.Add(Me.chbxMetarAutomatic18)
        Me.Controls.Add(Me.chbxMetarAutomatic17)
        Me.Controls.Add(Me.chbxMetarAutomatic16)
        Me.Controls.Add(Me.chbxMetarAutomatic15)
        Me.Controls.Add(Me.chbxMetarAutomatic14)
        Me.Controls.Add(Me.chbxMetarAutomatic13)
        Me.Controls.Add(Me.chbxMetarAutomatic12)
        Me.Controls.Add(Me.chbxMetarAutomatic11)
        Me.Controls.Add(Me.chbxMetarAutomatic10)
        Me.Controls.Add(Me.chbxMetarAutomatic09)
        Me.Controls.Add(Me.chbxMetarAutomatic08)
        Me.Controls.Add(Me.chbxMetarAutomatic07)
        Me.Controls.Add(Me.chbxMetarAutomatic06)
        Me.Controls.Add(Me.chbxMetarAutomatic05)
        Me.Controls.Add(Me.chbxMetarAutomatic04)
        Me.Controls.Add(Me.chbxMetarAutomatic03)
        Me.Controls.Add(Me.chbxMetarAutomatic02)
        Me.Controls.Add(Me.chbxMetarAutomatic01)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chbxMinMaxAutomatic)
        Me.Controls.Add(Me.chbxBufferMetarHalfAutomatic)
        Me.Controls.Add(Me.chbxBufferBuoyAutomatic)
        Me.Controls.Add(Me.chbxBufferClimateAutomatic)
        Me.Controls.Add(Me.chbxBufferMetarAutomatic)
        Me.Controls.Add(Me.chbxBufferSynopAutomatic)
        Me.Controls.Add(Me.chbxClimatAutomatic)
        Me.Controls.Add(Me.chbxBouyAutomatic)
        Me.Controls.Add(Me.chbxSynopAutomatic00)
        Me.Controls.Add(Me.chbxMetarAutomatic00)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsettingTolid"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "تنظیمات ارسال گزارش استاندارد"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chbxMetarHalfAutomatic23 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic22 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic21 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic20 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic19 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic18 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic17 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic16 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic15 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic14 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic13 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic12 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic11 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic10 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic09 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic08 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic07 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic06 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic05 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic04 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic03 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic02 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarHalfAutomatic01 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chbxMetarHalfAutomatic00 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chbxSynopAutomatic21 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic18 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic15 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic12 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic09 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic06 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic03 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chbxMetarAutomatic23 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic22 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic21 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic20 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic19 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic18 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic17 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic16 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic15 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic14 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic13 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic12 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic11 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic10 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic09 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic08 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic07 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic06 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic05 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic04 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic03 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic02 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic01 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chbxMinMaxAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBufferMetarHalfAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBufferBuoyAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBufferClimateAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBufferMetarAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBufferSynopAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxClimatAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBouyAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSynopAutomatic00 As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMetarAutomatic00 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
