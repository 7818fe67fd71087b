Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtUpward As System.Windows.Forms.TextBox
    Friend WithEvents txtDownward As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtDirect As System.Windows.Forms.TextBox
    Friend WithEvents txtDiffused As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtNegativeNet As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalRadiation As System.Windows.Forms.TextBox
    Friend WithEvents txtPositiveNet As System.Windows.Forms.TextBox
    Friend WithEvents txtSunshine As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinTemperature As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtWSgust24 As System.Windows.Forms.TextBox
    Friend WithEvents txtWDgust24 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblWSpeed As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtWSmax24 As System.Windows.Forms.TextBox
    Friend WithEvents txtWDmax24 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents txtPastWeather2 As System.Windows.Forms.TextBox
End Class
