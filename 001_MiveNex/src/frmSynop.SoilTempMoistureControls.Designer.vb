Partial Class frmSynop
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtEvaporation As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxTempE As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtST100 As System.Windows.Forms.TextBox
    Friend WithEvents txtST50 As System.Windows.Forms.TextBox
    Friend WithEvents txtST30 As System.Windows.Forms.TextBox
    Friend WithEvents txtST20 As System.Windows.Forms.TextBox
    Friend WithEvents txtST10 As System.Windows.Forms.TextBox
    Friend WithEvents txtST5 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSM70 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtSM100 As System.Windows.Forms.TextBox
    Friend WithEvents txtSM50 As System.Windows.Forms.TextBox
    Friend WithEvents txtSM30 As System.Windows.Forms.TextBox
    Friend WithEvents txtSM20 As System.Windows.Forms.TextBox
    Friend WithEvents txtSM10 As System.Windows.Forms.TextBox
    Friend WithEvents txtSM5 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNetShortwave As System.Windows.Forms.TextBox
    Friend WithEvents txtShortwave As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
End Class
