<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FROption
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FROption))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TSBSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.TSBTest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSLgerät = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBBoud = New System.Windows.Forms.ComboBox()
        Me.CBDatabit = New System.Windows.Forms.ComboBox()
        Me.CBStopbit = New System.Windows.Forms.ComboBox()
        Me.CBParity = New System.Windows.Forms.ComboBox()
        Me.CBLXT = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBAnschluss = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CBComport = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TBTCPIP = New System.Windows.Forms.TextBox()
        Me.TBPort = New System.Windows.Forms.TextBox()
        Me.LBCom = New System.Windows.Forms.Label()
        Me.LBTCP = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TBFest = New System.Windows.Forms.TextBox()
        Me.BTFest = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TBStandard = New System.Windows.Forms.TextBox()
        Me.BTStandard = New System.Windows.Forms.Button()
        Me.BTBenutzer = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CBKurveladen = New System.Windows.Forms.CheckBox()
        Me.RBPass = New System.Windows.Forms.RadioButton()
        Me.RBFAil = New System.Windows.Forms.RadioButton()
        Me.RBAlle = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CBCSV = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BTExcelPfad = New System.Windows.Forms.Button()
        Me.TBExcelPfad = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.TSBSpeichern, Me.TSBTest, Me.ToolStripButton3})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.TUER
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'TSBSpeichern
        '
        Me.TSBSpeichern.Image = My.Resources.Resources.DISK
        resources.ApplyResources(Me.TSBSpeichern, "TSBSpeichern")
        Me.TSBSpeichern.Name = "TSBSpeichern"
        '
        'TSBTest
        '
        Me.TSBTest.Image = My.Resources.Resources.LCR
        resources.ApplyResources(Me.TSBTest, "TSBTest")
        Me.TSBTest.Name = "TSBTest"
        '
        'ToolStripButton3
        '
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSLgerät})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'TSLgerät
        '
        Me.TSLgerät.Name = "TSLgerät"
        resources.ApplyResources(Me.TSLgerät, "TSLgerät")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CBBoud, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CBDatabit, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CBStopbit, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CBParity, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CBLXT, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CBAnschluss, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CBComport, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TBTCPIP, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TBPort, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LBCom, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LBTCP, 3, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CBBoud
        '
        resources.ApplyResources(Me.CBBoud, "CBBoud")
        Me.TableLayoutPanel1.SetColumnSpan(Me.CBBoud, 2)
        Me.CBBoud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBBoud.FormattingEnabled = True
        Me.CBBoud.Items.AddRange(New Object() {resources.GetString("CBBoud.Items"), resources.GetString("CBBoud.Items1"), resources.GetString("CBBoud.Items2"), resources.GetString("CBBoud.Items3"), resources.GetString("CBBoud.Items4")})
        Me.CBBoud.Name = "CBBoud"
        '
        'CBDatabit
        '
        resources.ApplyResources(Me.CBDatabit, "CBDatabit")
        Me.CBDatabit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBDatabit.FormattingEnabled = True
        Me.CBDatabit.Items.AddRange(New Object() {resources.GetString("CBDatabit.Items"), resources.GetString("CBDatabit.Items1"), resources.GetString("CBDatabit.Items2")})
        Me.CBDatabit.Name = "CBDatabit"
        '
        'CBStopbit
        '
        resources.ApplyResources(Me.CBStopbit, "CBStopbit")
        Me.CBStopbit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBStopbit.FormattingEnabled = True
        Me.CBStopbit.Items.AddRange(New Object() {resources.GetString("CBStopbit.Items"), resources.GetString("CBStopbit.Items1"), resources.GetString("CBStopbit.Items2")})
        Me.CBStopbit.Name = "CBStopbit"
        '
        'CBParity
        '
        resources.ApplyResources(Me.CBParity, "CBParity")
        Me.CBParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBParity.FormattingEnabled = True
        Me.CBParity.Items.AddRange(New Object() {resources.GetString("CBParity.Items"), resources.GetString("CBParity.Items1"), resources.GetString("CBParity.Items2")})
        Me.CBParity.Name = "CBParity"
        '
        'CBLXT
        '
        resources.ApplyResources(Me.CBLXT, "CBLXT")
        Me.CBLXT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBLXT.FormattingEnabled = True
        Me.CBLXT.Items.AddRange(New Object() {resources.GetString("CBLXT.Items"), resources.GetString("CBLXT.Items1"), resources.GetString("CBLXT.Items2")})
        Me.CBLXT.Name = "CBLXT"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'CBAnschluss
        '
        resources.ApplyResources(Me.CBAnschluss, "CBAnschluss")
        Me.TableLayoutPanel1.SetColumnSpan(Me.CBAnschluss, 2)
        Me.CBAnschluss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBAnschluss.FormattingEnabled = True
        Me.CBAnschluss.Items.AddRange(New Object() {resources.GetString("CBAnschluss.Items"), resources.GetString("CBAnschluss.Items1")})
        Me.CBAnschluss.Name = "CBAnschluss"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'CBComport
        '
        resources.ApplyResources(Me.CBComport, "CBComport")
        Me.TableLayoutPanel1.SetColumnSpan(Me.CBComport, 2)
        Me.CBComport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBComport.FormattingEnabled = True
        Me.CBComport.Name = "CBComport"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TBTCPIP
        '
        resources.ApplyResources(Me.TBTCPIP, "TBTCPIP")
        Me.TBTCPIP.Name = "TBTCPIP"
        '
        'TBPort
        '
        resources.ApplyResources(Me.TBPort, "TBPort")
        Me.TBPort.Name = "TBPort"
        '
        'LBCom
        '
        resources.ApplyResources(Me.LBCom, "LBCom")
        Me.LBCom.BackColor = System.Drawing.Color.PapayaWhip
        Me.TableLayoutPanel1.SetColumnSpan(Me.LBCom, 3)
        Me.LBCom.Name = "LBCom"
        '
        'LBTCP
        '
        resources.ApplyResources(Me.LBTCP, "LBTCP")
        Me.LBTCP.BackColor = System.Drawing.Color.PapayaWhip
        Me.TableLayoutPanel1.SetColumnSpan(Me.LBTCP, 2)
        Me.LBTCP.Name = "LBTCP"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TBFest, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.BTFest, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TBStandard, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.BTStandard, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BTBenutzer, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.CBKurveladen, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.RBPass, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.RBFAil, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.RBAlle, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.CBCSV, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.BTExcelPfad, 3, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.TBExcelPfad, 1, 11)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label10, 3)
        Me.Label10.Name = "Label10"
        '
        'TBFest
        '
        resources.ApplyResources(Me.TBFest, "TBFest")
        Me.TableLayoutPanel2.SetColumnSpan(Me.TBFest, 2)
        Me.TBFest.Name = "TBFest"
        Me.TableLayoutPanel2.SetRowSpan(Me.TBFest, 2)
        '
        'BTFest
        '
        resources.ApplyResources(Me.BTFest, "BTFest")
        Me.BTFest.BackColor = System.Drawing.Color.LightGray
        Me.BTFest.Name = "BTFest"
        Me.TableLayoutPanel2.SetRowSpan(Me.BTFest, 2)
        Me.BTFest.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox1, 2)
        Me.TextBox1.Name = "TextBox1"
        '
        'TBStandard
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TBStandard, 2)
        resources.ApplyResources(Me.TBStandard, "TBStandard")
        Me.TBStandard.Name = "TBStandard"
        '
        'BTStandard
        '
        resources.ApplyResources(Me.BTStandard, "BTStandard")
        Me.BTStandard.Name = "BTStandard"
        Me.BTStandard.UseVisualStyleBackColor = True
        '
        'BTBenutzer
        '
        resources.ApplyResources(Me.BTBenutzer, "BTBenutzer")
        Me.BTBenutzer.Name = "BTBenutzer"
        Me.BTBenutzer.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'CBKurveladen
        '
        resources.ApplyResources(Me.CBKurveladen, "CBKurveladen")
        Me.CBKurveladen.BackColor = System.Drawing.Color.White
        Me.CBKurveladen.Name = "CBKurveladen"
        Me.CBKurveladen.UseVisualStyleBackColor = False
        '
        'RBPass
        '
        resources.ApplyResources(Me.RBPass, "RBPass")
        Me.RBPass.BackColor = System.Drawing.Color.White
        Me.RBPass.Name = "RBPass"
        Me.RBPass.UseVisualStyleBackColor = False
        '
        'RBFAil
        '
        resources.ApplyResources(Me.RBFAil, "RBFAil")
        Me.RBFAil.BackColor = System.Drawing.Color.White
        Me.RBFAil.Name = "RBFAil"
        Me.RBFAil.UseVisualStyleBackColor = False
        '
        'RBAlle
        '
        resources.ApplyResources(Me.RBAlle, "RBAlle")
        Me.RBAlle.BackColor = System.Drawing.Color.White
        Me.RBAlle.Name = "RBAlle"
        Me.RBAlle.UseVisualStyleBackColor = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        Me.TableLayoutPanel2.SetRowSpan(Me.Label11, 2)
        '
        'CBCSV
        '
        resources.ApplyResources(Me.CBCSV, "CBCSV")
        Me.CBCSV.BackColor = System.Drawing.Color.White
        Me.CBCSV.Name = "CBCSV"
        Me.CBCSV.UseVisualStyleBackColor = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'BTExcelPfad
        '
        resources.ApplyResources(Me.BTExcelPfad, "BTExcelPfad")
        Me.BTExcelPfad.BackColor = System.Drawing.Color.LightGray
        Me.BTExcelPfad.Name = "BTExcelPfad"
        Me.BTExcelPfad.UseVisualStyleBackColor = False
        '
        'TBExcelPfad
        '
        resources.ApplyResources(Me.TBExcelPfad, "TBExcelPfad")
        Me.TableLayoutPanel2.SetColumnSpan(Me.TBExcelPfad, 2)
        Me.TBExcelPfad.Name = "TBExcelPfad"
        '
        'FROption
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FROption"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents CBBoud As ComboBox
    Friend WithEvents CBDatabit As ComboBox
    Friend WithEvents CBStopbit As ComboBox
    Friend WithEvents CBParity As ComboBox
    Friend WithEvents CBLXT As ComboBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents TSBSpeichern As ToolStripButton
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label6 As Label
    Friend WithEvents CBAnschluss As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents CBComport As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TBTCPIP As TextBox
    Friend WithEvents TBPort As TextBox
    Friend WithEvents LBCom As Label
    Friend WithEvents LBTCP As Label
    Friend WithEvents TSBTest As ToolStripButton
    Friend WithEvents TSLgerät As ToolStripStatusLabel
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents TBFest As TextBox
    Friend WithEvents TBStandard As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents BTFest As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label11 As Label
    Friend WithEvents RBPass As RadioButton
    Friend WithEvents RBFAil As RadioButton
    Friend WithEvents RBAlle As RadioButton
    Friend WithEvents CBCSV As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents CBKurveladen As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BTStandard As Button
    Friend WithEvents BTBenutzer As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents BTExcelPfad As Button
    Friend WithEvents TBExcelPfad As TextBox
End Class
