<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowse))
        Me.txtMain = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtReport = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtWatch = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtDaily = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtStandard = New System.Windows.Forms.TextBox()
        Me.lblaws = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.txtaws = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtDial = New System.Windows.Forms.TextBox()
        Me.txtexe = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtother = New System.Windows.Forms.TextBox()
        Me.txtOther2 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.txtEXE2 = New System.Windows.Forms.TextBox()
        Me.txtOther3 = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.txtEXE3 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtMain
        '
        Me.txtMain.Location = New System.Drawing.Point(198, 13)
        Me.txtMain.Name = "txtMain"
        Me.txtMain.Size = New System.Drawing.Size(241, 20)
        Me.txtMain.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(445, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "AWS_Main_Service"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "AWS_Sender_Service"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(445, 37)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtSender
        '
        Me.txtSender.Location = New System.Drawing.Point(198, 39)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(241, 20)
        Me.txtSender.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "AWS_Report_Sender_Service"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(445, 63)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(48, 23)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtReport
        '
        Me.txtReport.Location = New System.Drawing.Point(198, 65)
        Me.txtReport.Name = "txtReport"
        Me.txtReport.Size = New System.Drawing.Size(241, 20)
        Me.txtReport.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "WatchDogService"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(445, 141)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(48, 23)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtWatch
        '
        Me.txtWatch.Location = New System.Drawing.Point(198, 143)
        Me.txtWatch.Name = "txtWatch"
        Me.txtWatch.Size = New System.Drawing.Size(241, 20)
        Me.txtWatch.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "GenerateDailyParameter"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(445, 115)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(48, 23)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtDaily
        '
        Me.txtDaily.Location = New System.Drawing.Point(198, 117)
        Me.txtDaily.Name = "txtDaily"
        Me.txtDaily.Size = New System.Drawing.Size(241, 20)
        Me.txtDaily.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "AWS_StandardReportService"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(445, 89)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(48, 23)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtStandard
        '
        Me.txtStandard.Location = New System.Drawing.Point(198, 91)
        Me.txtStandard.Name = "txtStandard"
        Me.txtStandard.Size = New System.Drawing.Size(241, 20)
        Me.txtStandard.TabIndex = 10
        '
        'lblaws
        '
        Me.lblaws.AutoSize = True
        Me.lblaws.Location = New System.Drawing.Point(12, 200)
        Me.lblaws.Name = "lblaws"
        Me.lblaws.Size = New System.Drawing.Size(55, 13)
        Me.lblaws.TabIndex = 24
        Me.lblaws.Text = "AWS Plus"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(445, 193)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(48, 23)
        Me.Button8.TabIndex = 23
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'txtaws
        '
        Me.txtaws.Location = New System.Drawing.Point(198, 195)
        Me.txtaws.Name = "txtaws"
        Me.txtaws.Size = New System.Drawing.Size(241, 20)
        Me.txtaws.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 174)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "AWS_DialUp_Service"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(445, 167)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(48, 23)
        Me.Button9.TabIndex = 20
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtDial
        '
        Me.txtDial.Location = New System.Drawing.Point(198, 169)
        Me.txtDial.Name = "txtDial"
        Me.txtDial.Size = New System.Drawing.Size(241, 20)
        Me.txtDial.TabIndex = 19
        '
        'txtexe
        '
        Me.txtexe.Location = New System.Drawing.Point(198, 221)
        Me.txtexe.Name = "txtexe"
        Me.txtexe.Size = New System.Drawing.Size(241, 20)
        Me.txtexe.TabIndex = 25
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(445, 219)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(48, 23)
        Me.Button7.TabIndex = 26
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(339, 324)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 29
        Me.Button10.Text = "Save"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(420, 323)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 30
        Me.Button11.Text = "Cancel"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(-13, 315)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(523, 1)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Label12"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(-7, 310)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(523, 2)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Label11"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(-7, 304)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(523, 3)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Label10"
        '
        'txtother
        '
        Me.txtother.Location = New System.Drawing.Point(12, 222)
        Me.txtother.Name = "txtother"
        Me.txtother.Size = New System.Drawing.Size(149, 20)
        Me.txtother.TabIndex = 37
        Me.txtother.Text = "Other App Or Service Name"
        '
        'txtOther2
        '
        Me.txtOther2.Location = New System.Drawing.Point(12, 248)
        Me.txtOther2.Name = "txtOther2"
        Me.txtOther2.Size = New System.Drawing.Size(149, 20)
        Me.txtOther2.TabIndex = 40
        Me.txtOther2.Text = "Other App Or Service Name"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(445, 245)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(48, 23)
        Me.Button12.TabIndex = 39
        Me.Button12.Text = "..."
        Me.Button12.UseVisualStyleBackColor = True
        '
        'txtEXE2
        '
        Me.txtEXE2.Location = New System.Drawing.Point(198, 247)
        Me.txtEXE2.Name = "txtEXE2"
        Me.txtEXE2.Size = New System.Drawing.Size(241, 20)
        Me.txtEXE2.TabIndex = 38
        '
        'txtOther3
        '
        Me.txtOther3.Location = New System.Drawing.Point(12, 274)
        Me.txtOther3.Name = "txtOther3"
        Me.txtOther3.Size = New System.Drawing.Size(149, 20)
        Me.txtOther3.TabIndex = 43
        Me.txtOther3.Text = "Other App Or Service Name"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(445, 271)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(48, 23)
        Me.Button13.TabIndex = 42
        Me.Button13.Text = "..."
        Me.Button13.UseVisualStyleBackColor = True
        '
        'txtEXE3
        '
        Me.txtEXE3.Location = New System.Drawing.Point(198, 273)
        Me.txtEXE3.Name = "txtEXE3"
        Me.txtEXE3.Size = New System.Drawing.Size(241, 20)
        Me.txtEXE3.TabIndex = 41
        '
        'frmBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(507, 352)
        Me.Controls.Add(Me.txtOther3)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.txtEXE3)
        Me.Controls.Add(Me.txtOther2)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.txtEXE2)
        Me.Controls.Add(Me.txtother)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.txtexe)
        Me.Controls.Add(Me.lblaws)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.txtaws)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.txtDial)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txtWatch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txtDaily)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.txtStandard)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtReport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtSender)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBrowse"
        Me.Text = "Browser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMain As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtReport As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtWatch As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtDaily As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtStandard As System.Windows.Forms.TextBox
    Friend WithEvents lblaws As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents txtaws As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtDial As System.Windows.Forms.TextBox
    Friend WithEvents txtexe As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtother As System.Windows.Forms.TextBox
    Friend WithEvents txtOther2 As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents txtEXE2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOther3 As System.Windows.Forms.TextBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents txtEXE3 As System.Windows.Forms.TextBox
End Class
