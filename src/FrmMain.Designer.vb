<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3_0 As System.Windows.Forms.Label
    Friend WithEvents lbAppid As System.Windows.Forms.Label
    Friend WithEvents lbFirstcall As System.Windows.Forms.Label
    Friend WithEvents Label3_1 As System.Windows.Forms.Label
    Friend WithEvents LBNumberofViews As System.Windows.Forms.Label
    Friend WithEvents Label3_2 As System.Windows.Forms.Label
    Friend WithEvents LBNumberofDays As System.Windows.Forms.Label
    Friend WithEvents Label3_3 As System.Windows.Forms.Label
    Friend WithEvents LBLastcall As System.Windows.Forms.Label
    Friend WithEvents Label3_4 As System.Windows.Forms.Label
    Friend WithEvents LBRegistered As System.Windows.Forms.Label
    Friend WithEvents Label3_5 As System.Windows.Forms.Label
    Friend WithEvents LBExpired As System.Windows.Forms.Label
    Friend WithEvents Label3_6 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageLine1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7_0 As System.Windows.Forms.Label
    Friend WithEvents Label8_2 As System.Windows.Forms.Label
    Friend WithEvents Label7_1 As System.Windows.Forms.Label
    Friend WithEvents ImageLine2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents cmdReadKeyFile As System.Windows.Forms.Button
    Friend WithEvents cmdExpired As System.Windows.Forms.Button
    Friend WithEvents TBIDCode As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblURL = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LBExpired = New System.Windows.Forms.Label()
        Me.Label3_6 = New System.Windows.Forms.Label()
        Me.LBRegistered = New System.Windows.Forms.Label()
        Me.Label3_5 = New System.Windows.Forms.Label()
        Me.LBLastcall = New System.Windows.Forms.Label()
        Me.Label3_4 = New System.Windows.Forms.Label()
        Me.LBNumberofDays = New System.Windows.Forms.Label()
        Me.Label3_3 = New System.Windows.Forms.Label()
        Me.LBNumberofViews = New System.Windows.Forms.Label()
        Me.Label3_2 = New System.Windows.Forms.Label()
        Me.lbFirstcall = New System.Windows.Forms.Label()
        Me.Label3_1 = New System.Windows.Forms.Label()
        Me.lbAppid = New System.Windows.Forms.Label()
        Me.Label3_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ImageLine1 = New System.Windows.Forms.PictureBox()
        Me.Label7_0 = New System.Windows.Forms.Label()
        Me.Label8_2 = New System.Windows.Forms.Label()
        Me.Label7_1 = New System.Windows.Forms.Label()
        Me.ImageLine2 = New System.Windows.Forms.PictureBox()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.cmdReadKeyFile = New System.Windows.Forms.Button()
        Me.cmdExpired = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TBIDCode = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLine1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLine2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblURL)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.LBExpired)
        Me.Panel1.Controls.Add(Me.Label3_6)
        Me.Panel1.Controls.Add(Me.LBRegistered)
        Me.Panel1.Controls.Add(Me.Label3_5)
        Me.Panel1.Controls.Add(Me.LBLastcall)
        Me.Panel1.Controls.Add(Me.Label3_4)
        Me.Panel1.Controls.Add(Me.LBNumberofDays)
        Me.Panel1.Controls.Add(Me.Label3_3)
        Me.Panel1.Controls.Add(Me.LBNumberofViews)
        Me.Panel1.Controls.Add(Me.Label3_2)
        Me.Panel1.Controls.Add(Me.lbFirstcall)
        Me.Panel1.Controls.Add(Me.Label3_1)
        Me.Panel1.Controls.Add(Me.lbAppid)
        Me.Panel1.Controls.Add(Me.Label3_0)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Image1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblURL
        '
        Me.lblURL.LinkColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(209, Byte), Integer))
        resources.ApplyResources(Me.lblURL, "lblURL")
        Me.lblURL.Name = "lblURL"
        Me.lblURL.TabStop = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.Label6.UseMnemonic = False
        '
        'LBExpired
        '
        resources.ApplyResources(Me.LBExpired, "LBExpired")
        Me.LBExpired.Name = "LBExpired"
        '
        'Label3_6
        '
        resources.ApplyResources(Me.Label3_6, "Label3_6")
        Me.Label3_6.Name = "Label3_6"
        '
        'LBRegistered
        '
        resources.ApplyResources(Me.LBRegistered, "LBRegistered")
        Me.LBRegistered.Name = "LBRegistered"
        '
        'Label3_5
        '
        resources.ApplyResources(Me.Label3_5, "Label3_5")
        Me.Label3_5.Name = "Label3_5"
        '
        'LBLastcall
        '
        resources.ApplyResources(Me.LBLastcall, "LBLastcall")
        Me.LBLastcall.Name = "LBLastcall"
        '
        'Label3_4
        '
        resources.ApplyResources(Me.Label3_4, "Label3_4")
        Me.Label3_4.Name = "Label3_4"
        '
        'LBNumberofDays
        '
        resources.ApplyResources(Me.LBNumberofDays, "LBNumberofDays")
        Me.LBNumberofDays.Name = "LBNumberofDays"
        '
        'Label3_3
        '
        resources.ApplyResources(Me.Label3_3, "Label3_3")
        Me.Label3_3.Name = "Label3_3"
        '
        'LBNumberofViews
        '
        resources.ApplyResources(Me.LBNumberofViews, "LBNumberofViews")
        Me.LBNumberofViews.Name = "LBNumberofViews"
        '
        'Label3_2
        '
        resources.ApplyResources(Me.Label3_2, "Label3_2")
        Me.Label3_2.Name = "Label3_2"
        '
        'lbFirstcall
        '
        resources.ApplyResources(Me.lbFirstcall, "lbFirstcall")
        Me.lbFirstcall.Name = "lbFirstcall"
        '
        'Label3_1
        '
        resources.ApplyResources(Me.Label3_1, "Label3_1")
        Me.Label3_1.Name = "Label3_1"
        '
        'lbAppid
        '
        resources.ApplyResources(Me.lbAppid, "lbAppid")
        Me.lbAppid.Name = "lbAppid"
        '
        'Label3_0
        '
        resources.ApplyResources(Me.Label3_0, "Label3_0")
        Me.Label3_0.Name = "Label3_0"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'Image1
        '
        Me.Image1.Image = Global.DorleNex.My.Resources.Resources.PT5020
        resources.ApplyResources(Me.Image1, "Image1")
        Me.Image1.Name = "Image1"
        Me.Image1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ImageLine1
        '
        resources.ApplyResources(Me.ImageLine1, "ImageLine1")
        Me.ImageLine1.Name = "ImageLine1"
        Me.ImageLine1.TabStop = False
        '
        'Label7_0
        '
        resources.ApplyResources(Me.Label7_0, "Label7_0")
        Me.Label7_0.Name = "Label7_0"
        '
        'Label8_2
        '
        resources.ApplyResources(Me.Label8_2, "Label8_2")
        Me.Label8_2.Name = "Label8_2"
        '
        'Label7_1
        '
        resources.ApplyResources(Me.Label7_1, "Label7_1")
        Me.Label7_1.Name = "Label7_1"
        '
        'ImageLine2
        '
        resources.ApplyResources(Me.ImageLine2, "ImageLine2")
        Me.ImageLine2.Name = "ImageLine2"
        Me.ImageLine2.TabStop = False
        '
        'cmdRegister
        '
        Me.cmdRegister.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.cmdRegister, "cmdRegister")
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.UseVisualStyleBackColor = False
        '
        'cmdReadKeyFile
        '
        Me.cmdReadKeyFile.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.cmdReadKeyFile, "cmdReadKeyFile")
        Me.cmdReadKeyFile.Name = "cmdReadKeyFile"
        Me.cmdReadKeyFile.UseVisualStyleBackColor = False
        '
        'cmdExpired
        '
        Me.cmdExpired.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.cmdExpired, "cmdExpired")
        Me.cmdExpired.Name = "cmdExpired"
        Me.cmdExpired.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        '
        'TBIDCode
        '
        resources.ApplyResources(Me.TBIDCode, "TBIDCode")
        Me.TBIDCode.Name = "TBIDCode"
        '
        'FrmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TBIDCode)
        Me.Controls.Add(Me.cmdExpired)
        Me.Controls.Add(Me.cmdReadKeyFile)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.ImageLine2)
        Me.Controls.Add(Me.Label8_2)
        Me.Controls.Add(Me.Label7_1)
        Me.Controls.Add(Me.Label7_0)
        Me.Controls.Add(Me.ImageLine1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.Panel1.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLine1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLine2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
