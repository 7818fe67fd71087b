Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboTime As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents comboCloudBaseHeight As System.Windows.Forms.ComboBox
    Friend WithEvents comboCloudAmount As System.Windows.Forms.ComboBox
    Friend WithEvents txtTemp12h As System.Windows.Forms.TextBox
    Friend WithEvents txtRelativeHumidity As System.Windows.Forms.TextBox
    Friend WithEvents txtSP As System.Windows.Forms.TextBox
    Friend WithEvents txtDewPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtWetTemperature As System.Windows.Forms.TextBox
    Friend WithEvents txtAirTemperature As System.Windows.Forms.TextBox
    Friend WithEvents txtVerticalVisibility As System.Windows.Forms.TextBox
    Friend WithEvents txtHorizontalVisibility As System.Windows.Forms.TextBox
    Friend WithEvents txtWindSpeed As System.Windows.Forms.TextBox
    Friend WithEvents txtWindDirection As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
