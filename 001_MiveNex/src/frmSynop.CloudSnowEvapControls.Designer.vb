Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCL3 As System.Windows.Forms.TextBox
    Friend WithEvents comboCL1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtCHh As System.Windows.Forms.TextBox
    Friend WithEvents txtCH As System.Windows.Forms.TextBox
    Friend WithEvents grboxCH As System.Windows.Forms.GroupBox
    Friend WithEvents comboCM As System.Windows.Forms.ComboBox
    Friend WithEvents txtCM As System.Windows.Forms.TextBox
    Friend WithEvents txtCMh As System.Windows.Forms.TextBox
    Friend WithEvents grboxCM As System.Windows.Forms.GroupBox
    Friend WithEvents txtIx As System.Windows.Forms.TextBox
    Friend WithEvents txtIR As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtGroundStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtSnowHFresh As System.Windows.Forms.TextBox
    Friend WithEvents txtSnowHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtSurfaceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents grboxEvaporation As System.Windows.Forms.GroupBox
    Friend WithEvents txtWindFlow As System.Windows.Forms.TextBox
    Friend WithEvents txtEvpInst As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents comboEvpInst As System.Windows.Forms.Button
    Friend WithEvents txtMinTempE As System.Windows.Forms.TextBox
    Friend WithEvents txtChangedWater As System.Windows.Forms.TextBox
End Class
