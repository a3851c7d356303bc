Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TBIMP2 As System.Windows.Forms.TextBox
    Friend WithEvents TBIMP3 As System.Windows.Forms.TextBox
    Friend WithEvents ImpedanceBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CBSamp2 As System.Windows.Forms.ComboBox
    Friend WithEvents CBSamp3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBSamp4 As System.Windows.Forms.ComboBox
    Friend WithEvents TargetImpedanceBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TargetImpedanceBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TargetImpedanceBox4 As System.Windows.Forms.TextBox
    Friend WithEvents BdvtSelectCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents BdvtSelectCombo3 As System.Windows.Forms.ComboBox
    Friend WithEvents BdvtSelectCombo4 As System.Windows.Forms.ComboBox
    Friend WithEvents TBSVolt2 As System.Windows.Forms.TextBox
    Friend WithEvents TBSVolt3 As System.Windows.Forms.TextBox
    Friend WithEvents TBSVolt4 As System.Windows.Forms.TextBox
    Friend WithEvents BdviInputBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BdviInputBox3 As System.Windows.Forms.TextBox
    Friend WithEvents BdviInputBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde1 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde2 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde3 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde4 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents MsEndImpedanceBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MsEndImpedanceBox3 As System.Windows.Forms.TextBox
    Friend WithEvents MsEndImpedanceBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TBSEnd2 As System.Windows.Forms.TextBox
    Friend WithEvents TBSEnd3 As System.Windows.Forms.TextBox
    Friend WithEvents TBSEnd4 As System.Windows.Forms.TextBox
    Friend WithEvents TBMSStep2 As System.Windows.Forms.TextBox
    Friend WithEvents TBMSStep3 As System.Windows.Forms.TextBox
    Friend WithEvents TBMSStep4 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents CorrectionLimitBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CorrectionLimitBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CorrectionLimitBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CBPState2 As System.Windows.Forms.ComboBox
    Friend WithEvents CBPState3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBPState4 As System.Windows.Forms.ComboBox
    Friend WithEvents PowerLimitBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PowerLimitBox3 As System.Windows.Forms.TextBox
    Friend WithEvents PowerLimitBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label

End Class
