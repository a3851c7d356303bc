Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TBPrüfer As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents TBPrüfling As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents DeviceSerialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TBPrüfgerät As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents STBStart As ToolStripButton
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents STBStatus As ToolStripButton
    Friend WithEvents STBStop As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Label126 As Label
    Friend WithEvents TestPieceSerialNoTextBox As TextBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents TSSFile As ToolStripStatusLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TCH1 As Steema.TeeChart.TChart
    Friend WithEvents TCH2 As Steema.TeeChart.TChart
    Friend WithEvents TCH3 As Steema.TeeChart.TChart
    Friend WithEvents TCH4 As Steema.TeeChart.TChart
    Friend WithEvents TimeWave2 As Steema.TeeChart.Styles.Line
    Friend WithEvents SWave2 As Steema.TeeChart.Styles.Line
    Friend WithEvents SWave3 As Steema.TeeChart.Styles.Line
    Friend WithEvents TimeWave3 As Steema.TeeChart.Styles.Line
    Friend WithEvents SWave4 As Steema.TeeChart.Styles.Line
    Friend WithEvents TimeWave4 As Steema.TeeChart.Styles.Line
    Friend WithEvents SWave1 As Steema.TeeChart.Styles.Line
    Friend WithEvents TimeWave1 As Steema.TeeChart.Styles.Line
    Friend WithEvents HilfeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TSAnleitung As ToolStripMenuItem
End Class
