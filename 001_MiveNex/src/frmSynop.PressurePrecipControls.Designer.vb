Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPresentWeather As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHeightOf850 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPressureChangeValue As System.Windows.Forms.TextBox
    Friend WithEvents txtPressureChange As System.Windows.Forms.TextBox
    Friend WithEvents txtAg As System.Windows.Forms.TextBox
    Friend WithEvents txtQNH As System.Windows.Forms.TextBox
    Friend WithEvents txtQFF As System.Windows.Forms.TextBox
    Friend WithEvents txtAirPressure As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtPrecipitation_6 As System.Windows.Forms.TextBox
    Friend WithEvents comboPrecipitation_6 As System.Windows.Forms.ComboBox
    Friend WithEvents txtPrecipitation_3 As System.Windows.Forms.TextBox
    Friend WithEvents comboPrecipitation_3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtPrecipitation_24 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lbl6mm As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents grboxCL As System.Windows.Forms.GroupBox
    Friend WithEvents comboCL3 As System.Windows.Forms.ComboBox
    Friend WithEvents comboCL2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtCL2 As System.Windows.Forms.TextBox
End Class
