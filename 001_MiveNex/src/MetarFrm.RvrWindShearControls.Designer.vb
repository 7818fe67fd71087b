Partial Class MetarFrm
	Inherits System.Windows.Forms.Form

	Friend WithEvents txtRVR4maxVis As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR4changeVis2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents txtRVR3band As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR3parallel As System.Windows.Forms.ComboBox
	Friend WithEvents txtRVR3meanVis As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR3changeVis As System.Windows.Forms.ComboBox
	Friend WithEvents comboRVR3minVis As System.Windows.Forms.ComboBox
	Friend WithEvents txtRVR3minVis As System.Windows.Forms.TextBox
	Friend WithEvents txtRVR3maxVis As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR3changeVis2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label37 As System.Windows.Forms.Label
	Friend WithEvents txtRVR2band As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR2parallel As System.Windows.Forms.ComboBox
	Friend WithEvents txtRVR2meanVis As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR2changeVis As System.Windows.Forms.ComboBox
	Friend WithEvents comboRVR2minVis As System.Windows.Forms.ComboBox
	Friend WithEvents txtRVR2minVis As System.Windows.Forms.TextBox
	Friend WithEvents txtRVR2maxVis As System.Windows.Forms.TextBox
	Friend WithEvents comboRVR2changeVis2 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents txtBandCoefficient As System.Windows.Forms.TextBox
	Friend WithEvents txtBandPolution As System.Windows.Forms.TextBox
	Friend WithEvents comboWSparallel3 As System.Windows.Forms.ComboBox
	Friend WithEvents txtWSband3 As System.Windows.Forms.TextBox
	Friend WithEvents comboWSparallel2 As System.Windows.Forms.ComboBox
	Friend WithEvents txtWSband2 As System.Windows.Forms.TextBox
	Friend WithEvents comboWSparallel1 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents txtRMK As System.Windows.Forms.TextBox
	Friend WithEvents Label50 As System.Windows.Forms.Label
	Friend WithEvents Label49 As System.Windows.Forms.Label
	Friend WithEvents Label52 As System.Windows.Forms.Label
End Class
