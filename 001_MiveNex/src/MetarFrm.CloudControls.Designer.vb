Partial Class MetarFrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtLowCloudHeight3 As System.Windows.Forms.TextBox
    Friend WithEvents comboLowCloudType3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLowCloudAmount3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLowCloudHeight2 As System.Windows.Forms.TextBox
    Friend WithEvents comboLowCloudType2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLowCloudAmount2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLowCloudHeight1 As System.Windows.Forms.TextBox
    Friend WithEvents comboLowCloudType1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLowCloudAmount1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMidCloudHeight As System.Windows.Forms.TextBox
    Friend WithEvents comboMidCloudType As System.Windows.Forms.ComboBox
    Friend WithEvents txtMidCloudAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtHighCloudHeight As System.Windows.Forms.TextBox
    Friend WithEvents comboHighCloudType As System.Windows.Forms.ComboBox
    Friend WithEvents txtHighCloudAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents chkCOR As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
