<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMOCode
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
        Dim Label7 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMOCode))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.UC_Details2 = New MiveNex.UC_Details
        Me.UC_Details1 = New MiveNex.UC_Details
        Me.lblProvinceCode = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblLat = New System.Windows.Forms.Label
        Me.lblLong = New System.Windows.Forms.Label
        Me.lbllStationType = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lbllICAOCode = New System.Windows.Forms.Label
        Me.lblstationname = New System.Windows.Forms.Label
        Me.llblRegion = New System.Windows.Forms.Label
        Me.lblProvince = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboWMOCOde = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnImageBrowse = New System.Windows.Forms.Button
        Me.txtImgPath = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chbxDasti = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtHeightJive = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtAboveHeight = New System.Windows.Forms.TextBox
        Me.txtGMT = New System.Windows.Forms.TextBox
        Me.txtWind = New System.Windows.Forms.TextBox
        Me.txtTasht = New System.Windows.Forms.TextBox
        Me.btnTasht = New System.Windows.Forms.Button
        Me.btnWind = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbActiveTime = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.CD = New System.Windows.Forms.OpenFileDialog
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbostationtype = New System.Windows.Forms.ComboBox
        Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        resources.ApplyResources(Label7, "Label7")
        Label7.ForeColor = System.Drawing.SystemColors.Highlight
        Label7.Name = "Label7"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox1.Controls.Add(Me.UC_Details2)
        Me.GroupBox1.Controls.Add(Me.UC_Details1)
        Me.GroupBox1.Controls.Add(Me.lblProvinceCode)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblHeight)
        Me.GroupBox1.Controls.Add(Me.lblLat)
        Me.GroupBox1.Controls.Add(Me.lblLong)
        Me.GroupBox1.Controls.Add(Me.lbllStationType)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.lbllICAOCode)
        Me.GroupBox1.Controls.Add(Me.lblstationname)
        Me.GroupBox1.Controls.Add(Me.llblRegion)
        Me.GroupBox1.Controls.Add(Me.lblProvince)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboWMOCOde)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblID)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'UC_Details2
        '
        Me.UC_Details2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Details2.Gap = 4.0!
        resources.ApplyResources(Me.UC_Details2, "UC_Details2")
        Me.UC_Details2.Name = "UC_Details2"
        Me.UC_Details2.RTL = True
        '
        'UC_Details1
        '
        Me.UC_Details1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Details1.Gap = 4.0!
        resources.ApplyResources(Me.UC_Details1, "UC_Details1")
        Me.UC_Details1.Name = "UC_Details1"
        Me.UC_Details1.RTL = True
        '
        'lblProvinceCode
        '
        resources.ApplyResources(Me.lblProvinceCode, "lblProvinceCode")
        Me.lblProvinceCode.ForeColor = System.Drawing.Color.Navy
        Me.lblProvinceCode.Name = "lblProvinceCode"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'lblHeight
        '
        resources.ApplyResources(Me.lblHeight, "lblHeight")
        Me.lblHeight.ForeColor = System.Drawing.Color.Navy
        Me.lblHeight.Name = "lblHeight"
        '
        'lblLat
        '
        resources.ApplyResources(Me.lblLat, "lblLat")
        Me.lblLat.ForeColor = System.Drawing.Color.Navy
        Me.lblLat.Name = "lblLat"
        '
        'lblLong
        '
        resources.ApplyResources(Me.lblLong, "lblLong")
        Me.lblLong.ForeColor = System.Drawing.Color.Navy
        Me.lblLong.Name = "lblLong"
        '
        'lbllStationType
        '
        resources.ApplyResources(Me.lbllStationType, "lbllStationType")
        Me.lbllStationType.ForeColor = System.Drawing.Color.Navy
        Me.lbllStationType.Name = "lbllStationType"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Name = "Label23"
        '
        'lbllICAOCode
        '
        resources.ApplyResources(Me.lbllICAOCode, "lbllICAOCode")
        Me.lbllICAOCode.ForeColor = System.Drawing.Color.Navy
        Me.lbllICAOCode.Name = "lbllICAOCode"
        '
        'lblstationname
        '
        resources.ApplyResources(Me.lblstationname, "lblstationname")
        Me.lblstationname.ForeColor = System.Drawing.Color.Navy
        Me.lblstationname.Name = "lblstationname"
        '
        'llblRegion
        '
        resources.ApplyResources(Me.llblRegion, "llblRegion")
        Me.llblRegion.ForeColor = System.Drawing.Color.Navy
        Me.llblRegion.Name = "llblRegion"
        '
        'lblProvince
        '
        resources.ApplyResources(Me.lblProvince, "lblProvince")
        Me.lblProvince.ForeColor = System.Drawing.Color.Navy
        Me.lblProvince.Name = "lblProvince"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Name = "Label9"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'cboWMOCOde
        '
        Me.cboWMOCOde.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWMOCOde.FormattingEnabled = True
        resources.ApplyResources(Me.cboWMOCOde, "cboWMOCOde")
        Me.cboWMOCOde.Name = "cboWMOCOde"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'lblID
        '
        resources.ApplyResources(Me.lblID, "lblID")
        Me.lblID.ForeColor = System.Drawing.Color.Red
        Me.lblID.Name = "lblID"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cmbostationtype)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.btnImageBrowse)
        Me.GroupBox2.Controls.Add(Me.txtImgPath)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.chbxDasti)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtHeightJive)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtAboveHeight)
        Me.GroupBox2.Controls.Add(Me.txtGMT)
        Me.GroupBox2.Controls.Add(Me.txtWind)
        Me.GroupBox2.Controls.Add(Me.txtTasht)
        Me.GroupBox2.Controls.Add(Me.btnTasht)
        Me.GroupBox2.Controls.Add(Me.btnWind)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Label7)
        Me.GroupBox2.Controls.Add(Me.cmbActiveTime)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        '
        'btnImageBrowse
        '
        resources.ApplyResources(Me.btnImageBrowse, "btnImageBrowse")
        Me.btnImageBrowse.Name = "btnImageBrowse"
        Me.btnImageBrowse.UseVisualStyleBackColor = True
        '
        'txtImgPath
        '
        resources.ApplyResources(Me.txtImgPath, "txtImgPath")
        Me.txtImgPath.Name = "txtImgPath"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'chbxDasti
        '
        resources.ApplyResources(Me.chbxDasti, "chbxDasti")
        Me.chbxDasti.Name = "chbxDasti"
        Me.chbxDasti.UseVisualStyleBackColor = True
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Name = "Label28"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Name = "Label16"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtHeightJive
        '
        resources.ApplyResources(Me.txtHeightJive, "txtHeightJive")
        Me.txtHeightJive.Name = "txtHeightJive"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'txtAboveHeight
        '
        Me.txtAboveHeight.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtAboveHeight, "txtAboveHeight")
        Me.txtAboveHeight.Name = "txtAboveHeight"
        Me.txtAboveHeight.TabStop = False
        '
        'txtGMT
        '
        resources.ApplyResources(Me.txtGMT, "txtGMT")
        Me.txtGMT.Name = "txtGMT"
        '
        'txtWind
        '
        resources.ApplyResources(Me.txtWind, "txtWind")
        Me.txtWind.Name = "txtWind"
        '
        'txtTasht
        '
        resources.ApplyResources(Me.txtTasht, "txtTasht")
        Me.txtTasht.Name = "txtTasht"
        '
        'btnTasht
        '
        resources.ApplyResources(Me.btnTasht, "btnTasht")
        Me.btnTasht.Name = "btnTasht"
        Me.btnTasht.UseVisualStyleBackColor = True
        '
        'btnWind
        '
        resources.ApplyResources(Me.btnWind, "btnWind")
        Me.btnWind.Name = "btnWind"
        Me.btnWind.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbActiveTime
        '
        Me.cmbActiveTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbActiveTime.FormattingEnabled = True
        resources.ApplyResources(Me.cmbActiveTime, "cmbActiveTime")
        Me.cmbActiveTime.Items.AddRange(New Object() {resources.GetString("cmbActiveTime.Items"), resources.GetString("cmbActiveTime.Items1"), resources.GetString("cmbActiveTime.Items2")})
        Me.cmbActiveTime.Name = "cmbActiveTime"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        '
        'cmbostationtype
        '
        Me.cmbostationtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbostationtype.FormattingEnabled = True
        resources.ApplyResources(Me.cmbostationtype, "cmbostationtype")
        Me.cmbostationtype.Name = "cmbostationtype"
        '
        'frmWMOCode
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "frmWMOCode"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboWMOCOde As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblLat As System.Windows.Forms.Label
    Friend WithEvents lblLong As System.Windows.Forms.Label
    Friend WithEvents lbllStationType As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lbllICAOCode As System.Windows.Forms.Label
    Friend WithEvents lblstationname As System.Windows.Forms.Label
    Friend WithEvents llblRegion As System.Windows.Forms.Label
    Friend WithEvents lblProvince As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtAboveHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtGMT As System.Windows.Forms.TextBox
    Friend WithEvents txtWind As System.Windows.Forms.TextBox
    Friend WithEvents txtTasht As System.Windows.Forms.TextBox
    Friend WithEvents btnTasht As System.Windows.Forms.Button
    Friend WithEvents btnWind As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbActiveTime As System.Windows.Forms.ComboBox
    Friend WithEvents lblProvinceCode As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UC_Details2 As MiveNex.UC_Details
    Friend WithEvents UC_Details1 As MiveNex.UC_Details
    Friend WithEvents chbxDasti As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtHeightJive As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnImageBrowse As System.Windows.Forms.Button
    Friend WithEvents txtImgPath As System.Windows.Forms.TextBox
    Friend WithEvents CD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbostationtype As System.Windows.Forms.ComboBox
End Class
