Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TBIMP2 As System.Windows.Forms.TextBox
    Friend WithEvents TBIMP3 As System.Windows.Forms.TextBox
    Friend WithEvents TBImp4 As System.Windows.Forms.TextBox
    Friend WithEvents CBSamp2 As System.Windows.Forms.ComboBox
    Friend WithEvents CBSamp3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBSamp4 As System.Windows.Forms.ComboBox
    Friend WithEvents TBTImp2 As System.Windows.Forms.TextBox
    Friend WithEvents TBTImp3 As System.Windows.Forms.TextBox
    Friend WithEvents TBTImp4 As System.Windows.Forms.TextBox
    Friend WithEvents CBMSBDVT2 As System.Windows.Forms.ComboBox
    Friend WithEvents CBMSBDVT3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBMSBDVT4 As System.Windows.Forms.ComboBox
    Friend WithEvents TBSVolt2 As System.Windows.Forms.TextBox
    Friend WithEvents TBSVolt3 As System.Windows.Forms.TextBox
    Friend WithEvents TBSVolt4 As System.Windows.Forms.TextBox
    Friend WithEvents TBBDVI2 As System.Windows.Forms.TextBox
    Friend WithEvents TBBDVI3 As System.Windows.Forms.TextBox
    Friend WithEvents TBBDVI4 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde1 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde2 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde3 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorEnde4 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents TBMSEImp2 As System.Windows.Forms.TextBox
    Friend WithEvents TBMSEImp3 As System.Windows.Forms.TextBox
    Friend WithEvents TBMSEImp4 As System.Windows.Forms.TextBox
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
    Friend WithEvents TBCorLim2 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorLim3 As System.Windows.Forms.TextBox
    Friend WithEvents TBCorLim4 As System.Windows.Forms.TextBox
    Friend WithEvents CBPState2 As System.Windows.Forms.ComboBox
    Friend WithEvents CBPState3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBPState4 As System.Windows.Forms.ComboBox
    Friend WithEvents TBPLim2 As System.Windows.Forms.TextBox
    Friend WithEvents TBPLim3 As System.Windows.Forms.TextBox
    Friend WithEvents TBPLim4 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label

End Class
