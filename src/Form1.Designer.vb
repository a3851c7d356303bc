Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New MenuStrip()
        Me.FileToolStripMenuItem = New ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New ToolStripMenuItem()
        Me.TSMfromUnit = New ToolStripMenuItem()
        Me.TSMFromFile = New ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New ToolStripMenuItem()
        Me.TSMtoUnit = New ToolStripMenuItem()
        Me.TSMtofile = New ToolStripMenuItem()
        Me.TSMEnd = New ToolStripMenuItem()
        Me.MDisp = New ToolStripMenuItem()
        Me.MDMeas = New ToolStripMenuItem()
        Me.MDMeasSetup = New ToolStripMenuItem()
        Me.MDIntern = New ToolStripMenuItem()
        Me.MDExtern = New ToolStripMenuItem()
        Me.MDSystem = New ToolStripMenuItem()
        Me.MDIO = New ToolStripMenuItem()
        Me.MDAbout = New ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New ToolStripMenuItem()
        Me.TSMOptions = New ToolStripMenuItem()
        Me.WaveWerteToolStripMenuItem = New ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New ToolStripMenuItem()
        Me.TSAnleitung = New ToolStripMenuItem()
        Me.ToolStrip1 = New ToolStrip()
        Me.TSBEnde = New ToolStripButton()
        Me.TSBLaden = New ToolStripSplitButton()
        Me.TSBfromUnit = New ToolStripMenuItem()
        Me.TSBSpeichern = New ToolStripSplitButton()
        Me.TSBtoUnit = New ToolStripMenuItem()
        Me.TSBLocal = New ToolStripButton()
        Me.TSCPorts = New ToolStripComboBox()
        Me.TSBLesen = New ToolStripButton()
        Me.ToolStripButton3 = New ToolStripButton()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.TC1 = New TabControl()
        Me.TBMEAS = New TabPage()
        Me.TSBTabelle = New ToolStrip()
        Me.TSBTrigger = New ToolStripButton()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.TSB1Standard = New ToolStripButton()
        Me.TSBGetTestWave = New ToolStripButton()
        Me.ToolStripButton2 = New ToolStripDropDownButton()
        Me.TSMSTW1 = New ToolStripMenuItem()
        Me.TSMSTW2 = New ToolStripMenuItem()
        Me.TSMSTW3 = New ToolStripMenuItem()
        Me.TSMTW1 = New ToolStripMenuItem()
        Me.TSMTW2 = New ToolStripMenuItem()
        Me.TSMTW3 = New ToolStripMenuItem()
        Me.TSB1Export = New ToolStripButton()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ToolStripLabel1 = New ToolStripLabel()
        Me.STBStart = New ToolStripButton()
        Me.STBStatus = New ToolStripButton()
        Me.STBStop = New ToolStripButton()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.TSLfilename = New ToolStripLabel()
        Me.CurrentTableLayout = New TableLayoutPanel()
        Me.Label6 = New Label()
        Me.Label114 = New Label()
        Me.Label115 = New Label()
        Me.Label116 = New Label()
        Me.Label117 = New Label()
        Me.Label45 = New Label()
        Me.TBVolt1 = New TextBox()
        Me.TBVolt2 = New TextBox()
        Me.TBVolt3 = New TextBox()
        Me.TBVolt4 = New TextBox()
        Me.Label47 = New Label()
        Me.CBSamp11 = New ComboBox()
        Me.CBSamp12 = New ComboBox()
        Me.CBSamp13 = New ComboBox()
        Me.CBSamp14 = New ComboBox()
        Me.Label23 = New Label()
        Me.TB1Testpeak = New TextBox()
        Me.TB2Testpeak = New TextBox()
        Me.TB3Testpeak = New TextBox()
        Me.TB4Testpeak = New TextBox()
        Me.Label24 = New Label()
        Me.TB1Voltpeak = New TextBox()
        Me.TB2Voltpeak = New TextBox()
        Me.TB3Voltpeak = New TextBox()
        Me.TB4VoltPeak = New TextBox()
        Me.Label26 = New Label()
        Me.TB1Area = New TextBox()
        Me.TB2Area = New TextBox()
        Me.TB3Area = New TextBox()
        Me.TB4Area = New TextBox()
        Me.Label27 = New Label()
        Me.TB1Zone = New TextBox()
        Me.TB2Zone = New TextBox()
        Me.TB3Zone = New TextBox()
        Me.TB4Zone = New TextBox()
        Me.Label28 = New Label()
        Me.TB1Corona = New TextBox()
        Me.TB2Corona = New TextBox()
        Me.TB3Corona = New TextBox()
        Me.TB4Corona = New TextBox()
        Me.Label29 = New Label()
        Me.TB1Phase = New TextBox()
        Me.TB2Phase = New TextBox()
        Me.TB3Phase = New TextBox()
        Me.TB4Phase = New TextBox()
        Me.Label25 = New Label()
        Me.TB1File = New TextBox()
        Me.Label37 = New Label()
        Me.MBox = New TextBox()
        Me.BTStOcY = New Button()
        Me.BTStOsam = New Button()
        Me.BTSTSeq = New Button()
        Me.BTStStart = New Button()
        Me.BTSTCho = New Button()
        Me.Button1 = New Button()
        Me.TableLayoutPanel6 = New TableLayoutPanel()
        Me.TCH1 = New Steema.TeeChart.TChart()
        Me.SWave1 = New Steema.TeeChart.Styles.Line()
        Me.TimeWave1 = New Steema.TeeChart.Styles.Line()
        Me.TCH2 = New Steema.TeeChart.TChart()
        Me.SWave2 = New Steema.TeeChart.Styles.Line()
        Me.TimeWave2 = New Steema.TeeChart.Styles.Line()
        Me.TCH3 = New Steema.TeeChart.TChart()
        Me.SWave3 = New Steema.TeeChart.Styles.Line()
        Me.TimeWave3 = New Steema.TeeChart.Styles.Line()
        Me.TCH4 = New Steema.TeeChart.TChart()
        Me.SWave4 = New Steema.TeeChart.Styles.Line()
        Me.TimeWave4 = New Steema.TeeChart.Styles.Line()
        Me.TBMSetup = New TabPage()
        Me.MainTableLayout = New TableLayoutPanel()
        Me.LBC1 = New Label()
        Me.LBC2 = New Label()
        Me.LBC3 = New Label()
        Me.LBC4 = New Label()
        Me.Label55 = New Label()
        Me.CBComp1 = New ComboBox()
        Me.CBComp2 = New ComboBox()
        Me.CBComp3 = New ComboBox()
        Me.CBComp4 = New ComboBox()
        Me.Label56 = New Label()
        Me.CBAstate1 = New ComboBox()
        Me.CBAstate2 = New ComboBox()
        Me.CBAstate3 = New ComboBox()
        Me.CBAstate4 = New ComboBox()
        Me.Label59 = New Label()
        Me.TBAStart1 = New TextBox()
        Me.TBAStart2 = New TextBox()
        Me.TBAStart3 = New TextBox()
        Me.TBAStart4 = New TextBox()
        Me.Label66 = New Label()
        Me.TBAEnde1 = New TextBox()
        Me.TBAEnde2 = New TextBox()
        Me.TBAEnde3 = New TextBox()
        Me.TBAEnde4 = New TextBox()
        Me.Label83 = New Label()
        Me.TBALim1 = New TextBox()
        Me.TBALim2 = New TextBox()
        Me.TBALim3 = New TextBox()
        Me.TBALim4 = New TextBox()
        Me.Label89 = New Label()
        Me.CBZState1 = New ComboBox()
        Me.CBZState2 = New ComboBox()
        Me.CBZState3 = New ComboBox()
        Me.CBZState4 = New ComboBox()
        Me.Label90 = New Label()
        Me.TBZStart1 = New TextBox()
        Me.TBZStart2 = New TextBox()
        Me.TBZStart3 = New TextBox()
        Me.TBZStart4 = New TextBox()
        Me.Label91 = New Label()
        Me.TBZEnde1 = New TextBox()
        Me.TBZEnde2 = New TextBox()
        Me.TBZEnde3 = New TextBox()
        Me.TBZEnde4 = New TextBox()
        Me.Label85 = New Label()
        Me.TBZLim1 = New TextBox()
        Me.TBZLim2 = New TextBox()
        Me.TBZLim3 = New TextBox()
        Me.TBZLim4 = New TextBox()
        Me.Label60 = New Label()
        Me.CBCorState1 = New ComboBox()
        Me.CBCorState2 = New ComboBox()
        Me.CBCorState3 = New ComboBox()
        Me.CBCorState4 = New ComboBox()
        Me.Label61 = New Label()
        Me.TBCorstart1 = New TextBox()
        Me.TBCorstart2 = New TextBox()
        Me.TBCorstart3 = New TextBox()
        Me.TBCorstart4 = New TextBox()
        Me.Label62 = New Label()
        Me.TBCorEnde1 = New TextBox()
        Me.TBCorEnde2 = New TextBox()
        Me.TBCorEnde3 = New TextBox()
        Me.TBCorEnde4 = New TextBox()
        Me.Label86 = New Label()
        Me.TBCorLim1 = New TextBox()
        Me.TBCorLim2 = New TextBox()
        Me.TBCorLim3 = New TextBox()
        Me.TBCorLim4 = New TextBox()
        Me.Label87 = New Label()
        Me.CBPState1 = New ComboBox()
        Me.CBPState2 = New ComboBox()
        Me.CBPState3 = New ComboBox()
        Me.CBPState4 = New ComboBox()
        Me.Label94 = New Label()
        Me.TBPPos1 = New TextBox()
        Me.TBPPos2 = New TextBox()
        Me.TBPPos3 = New TextBox()
        Me.TBPPos4 = New TextBox()
        Me.Label95 = New Label()
        Me.TBPLim1 = New TextBox()
        Me.TBPLim2 = New TextBox()
        Me.TBPLim3 = New TextBox()
        Me.TBPLim4 = New TextBox()
        Me.Label48 = New Label()
        Me.CBCoityp = New ComboBox()
        Me.Label103 = New Label()
        Me.CBtestCoil = New ComboBox()
        Me.Label120 = New Label()
        Me.CBCurcoil1 = New ComboBox()
        Me.Label119 = New Label()
        Me.BTCur1 = New Button()
        Me.BTCur2 = New Button()
        Me.BTCur3 = New Button()
        Me.BTCur4 = New Button()
        Me.Label50 = New Label()
        Me.CBWorkmode = New ComboBox()
        Me.Label49 = New Label()
        Me.CBStdMode = New ComboBox()
        Me.Label104 = New Label()
        Me.CBComMode1 = New ComboBox()
        Me.Label93 = New Label()
        Me.CBMSTrig = New ComboBox()
        Me.Label92 = New Label()
        Me.TBMSDelay = New TextBox()
        Me.Label105 = New Label()
        Me.CBMSVadj = New ComboBox()
        Me.Label106 = New Label()
        Me.CBMSWave = New ComboBox()
        Me.Label84 = New Label()
        Me.CBCorM1 = New ComboBox()
        Me.LBC11 = New Label()
        Me.LBC22 = New Label()
        Me.LBC33 = New Label()
        Me.LBC44 = New Label()
        Me.Label107 = New Label()
        Me.TBIMP1 = New TextBox()
        Me.TBIMP2 = New TextBox()
        Me.TBIMP3 = New TextBox()
        Me.TBImp4 = New TextBox()
        Me.Label108 = New Label()
        Me.TBTImp1 = New TextBox()
        Me.TBTImp2 = New TextBox()
        Me.TBTImp3 = New TextBox()
        Me.TBTImp4 = New TextBox()
        Me.Label109 = New Label()
        Me.TBMSEImp1 = New TextBox()
        Me.TBMSEImp2 = New TextBox()
        Me.TBMSEImp3 = New TextBox()
        Me.TBMSEImp4 = New TextBox()
        Me.Label110 = New Label()
        Me.CBSamp1 = New ComboBox()
        Me.CBSamp2 = New ComboBox()
        Me.CBSamp3 = New ComboBox()
        Me.CBSamp4 = New ComboBox()
        Me.Label111 = New Label()
        Me.CBMSBDVT1 = New ComboBox()
        Me.CBMSBDVT2 = New ComboBox()
        Me.CBMSBDVT3 = New ComboBox()
        Me.CBMSBDVT4 = New ComboBox()
        Me.Label112 = New Label()
        Me.TBSVolt1 = New TextBox()
        Me.TBSVolt2 = New TextBox()
        Me.TBSVolt3 = New TextBox()
        Me.TBSVolt4 = New TextBox()
        Me.Label88 = New Label()
        Me.TBSEnd1 = New TextBox()
        Me.TBSEnd2 = New TextBox()
        Me.TBSEnd3 = New TextBox()
        Me.TBSEnd4 = New TextBox()
        Me.Label46 = New Label()
        Me.TBMSStep1 = New TextBox()
        Me.TBMSStep2 = New TextBox()
        Me.TBMSStep3 = New TextBox()
        Me.TBMSStep4 = New TextBox()
        Me.Label54 = New Label()
        Me.TBBDVI1 = New TextBox()
        Me.TBBDVI2 = New TextBox()
        Me.TBBDVI3 = New TextBox()
        Me.TBBDVI4 = New TextBox()
        Me.TPFunction = New TabPage()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.GroupBox12 = New GroupBox()
        Me.LBDisp = New ListBox()
        Me.GroupBox1 = New GroupBox()
        Me.RBAon = New RadioButton()
        Me.RBAOFF = New RadioButton()
        Me.RBStd = New RadioButton()
        Me.RBTest = New RadioButton()
        Me.CBGrid = New CheckBox()
        Me.CBCor = New CheckBox()
        Me.GroupBox2 = New GroupBox()
        Me.RBIW = New RadioButton()
        Me.RBBTEST = New RadioButton()
        Me.GroupBox18 = New GroupBox()
        Me.CBSON = New CheckBox()
        Me.BTSClear = New Button()
        Me.BTSSave = New Button()
        Me.GroupBox4 = New GroupBox()
        Me.CBCOMP = New CheckBox()
        Me.GroupBox5 = New GroupBox()
        Me.CBAreaS = New CheckBox()
        Me.Label2 = New Label()
        Me.TBRStart = New TextBox()
        Me.Label3 = New Label()
        Me.TBRende = New TextBox()
        Me.Label4 = New Label()
        Me.TextBox1 = New TextBox()
        Me.GroupBox10 = New GroupBox()
        Me.CBdiff = New CheckBox()
        Me.Label5 = New Label()
        Me.TBDStart = New TextBox()
        Me.Label67 = New Label()
        Me.TBDEnde = New TextBox()
        Me.Label68 = New Label()
        Me.TBDDiff = New TextBox()
        Me.GroupBox11 = New GroupBox()
        Me.CBcoron = New CheckBox()
        Me.Label69 = New Label()
        Me.TBCStart = New TextBox()
        Me.Label70 = New Label()
        Me.TBCEnde = New TextBox()
        Me.Label71 = New Label()
        Me.TBCdiff = New TextBox()
        Me.GroupBox14 = New GroupBox()
        Me.CBPhase = New CheckBox()
        Me.Label72 = New Label()
        Me.TBPos = New TextBox()
        Me.Label74 = New Label()
        Me.TBPDiff = New TextBox()
        Me.GroupBox7 = New GroupBox()
        Me.TBSpannung = New TextBox()
        Me.BtVolt = New Button()
        Me.TBVoltantwort = New TextBox()
        Me.GroupBox6 = New GroupBox()
        Me.CBSamp = New ComboBox()
        Me.BTSamplFrage = New Button()
        Me.TBSampl = New TextBox()
        Me.BTSMax = New Button()
        Me.BTSMed = New Button()
        Me.BTSmin = New Button()
        Me.GroupBox16 = New GroupBox()
        Me.TableLayoutPanel7 = New TableLayoutPanel()
        Me.Label73 = New Label()
        Me.TBIVolt = New TextBox()
        Me.BTIMin = New Button()
        Me.BTIMax = New Button()
        Me.Label75 = New Label()
        Me.Label76 = New Label()
        Me.TBISVolt = New TextBox()
        Me.Label77 = New Label()
        Me.TBIEVolt = New TextBox()
        Me.Label78 = New Label()
        Me.TBIStep = New TextBox()
        Me.Label82 = New Label()
        Me.TBIdelay = New TextBox()
        Me.Label79 = New Label()
        Me.TBIImp = New TextBox()
        Me.Label80 = New Label()
        Me.TBIEImp = New TextBox()
        Me.Label81 = New Label()
        Me.CBIadj = New CheckBox()
        Me.GroupBox3 = New GroupBox()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.Label1 = New Label()
        Me.RBscycl = New RadioButton()
        Me.RBOCYCL = New RadioButton()
        Me.RBOSAMP = New RadioButton()
        Me.BTSTWFrage = New Button()
        Me.TBSWAVE = New TextBox()
        Me.BTSTWTrigger = New Button()
        Me.BTSTWChose = New Button()
        Me.GroupBox17 = New GroupBox()
        Me.TableLayoutPanel8 = New TableLayoutPanel()
        Me.Label7 = New Label()
        Me.BTMovel = New Button()
        Me.BTMover = New Button()
        Me.Label8 = New Label()
        Me.BTEXt1 = New Button()
        Me.BTEXt2 = New Button()
        Me.BTEXt4 = New Button()
        Me.BTEXt8 = New Button()
        Me.GroupBox8 = New GroupBox()
        Me.RBINT = New RadioButton()
        Me.RBEXT = New RadioButton()
        Me.RBBUS = New RadioButton()
        Me.RBMANUAL = New RadioButton()
        Me.BTTrigger = New Button()
        Me.GroupBox9 = New GroupBox()
        Me.RBTDMin = New RadioButton()
        Me.RBTDMax = New RadioButton()
        Me.RBTDWert = New RadioButton()
        Me.TBTDWert = New TextBox()
        Me.GroupBox13 = New GroupBox()
        Me.ListBox1 = New ListBox()
        Me.Button4 = New Button()
        Me.TBAntwort = New TextBox()
        Me.Button3 = New Button()
        Me.TBSenden = New TextBox()
        Me.TPWave = New TabPage()
        Me.ToolStrip2 = New ToolStrip()
        Me.TSB3SWave = New ToolStripButton()
        Me.TSB3TWave = New ToolStripButton()
        Me.TSTBFak = New ToolStripTextBox()
        Me.TSTBnull = New ToolStripTextBox()
        Me.RSBExcel = New ToolStripButton()
        Me.TChart1 = New Steema.TeeChart.TChart()
        Me.Line1 = New Steema.TeeChart.Styles.Line()
        Me.Line2 = New Steema.TeeChart.Styles.Line()
        Me.ColorLine1 = New Steema.TeeChart.Tools.ColorLine()
        Me.ColorLine2 = New Steema.TeeChart.Tools.ColorLine()
        Me.ColorLine3 = New Steema.TeeChart.Tools.ColorLine()
        Me.ColorLine4 = New Steema.TeeChart.Tools.ColorLine()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.Label9 = New Label()
        Me.Label20 = New Label()
        Me.TBWSP = New TextBox()
        Me.Label34 = New Label()
        Me.Label12 = New Label()
        Me.TBWTime = New TextBox()
        Me.TBEHzeit = New TextBox()
        Me.Label13 = New Label()
        Me.TBWSAmp = New TextBox()
        Me.TBEHsam = New TextBox()
        Me.Label18 = New Label()
        Me.TBMVlow = New TextBox()
        Me.TBMVU = New TextBox()
        Me.Label35 = New Label()
        Me.Label17 = New Label()
        Me.TBMFS = New TextBox()
        Me.TBMFE = New TextBox()
        Me.Label19 = New Label()
        Me.TBMTS = New TextBox()
        Me.TBMTE = New TextBox()
        Me.Label21 = New Label()
        Me.TextBox2 = New TextBox()
        Me.Label22 = New Label()
        Me.Label118 = New Label()
        Me.ComboBox1 = New ComboBox()
        Me.Label51 = New Label()
        Me.TBPstan = New TextBox()
        Me.TBPTest = New TextBox()
        Me.Label36 = New Label()
        Me.Label38 = New Label()
        Me.Label42 = New Label()
        Me.TBSx = New TextBox()
        Me.Label43 = New Label()
        Me.TBEx = New TextBox()
        Me.Label14 = New Label()
        Me.TBCursorTime = New TextBox()
        Me.TBCursorTimeEh = New TextBox()
        Me.Label31 = New Label()
        Me.TBCursorFreq = New TextBox()
        Me.TBCursorFreqEh = New TextBox()
        Me.Label10 = New Label()
        Me.TBSWSy = New TextBox()
        Me.Label39 = New Label()
        Me.Label15 = New Label()
        Me.TBSWEy = New TextBox()
        Me.Label40 = New Label()
        Me.Label16 = New Label()
        Me.TextBox3 = New TextBox()
        Me.Label11 = New Label()
        Me.Label41 = New Label()
        Me.Label30 = New Label()
        Me.TBCx = New TextBox()
        Me.TBCy = New TextBox()
        Me.Label44 = New Label()
        Me.TPMessreihe = New TabPage()
        Me.TableLayoutPanel4 = New TableLayoutPanel()
        Me.Label121 = New Label()
        Me.TBPrüfling = New TextBox()
        Me.Label122 = New Label()
        Me.TBPrüfer = New TextBox()
        Me.Label123 = New Label()
        Me.TBBatch = New TextBox()
        Me.Label53 = New Label()
        Me.TBPLSerNr = New TextBox()
        Me.Label126 = New Label()
        Me.TestPieceSerialNoTextBox = New TextBox()
        Me.Label124 = New Label()
        Me.TBPrüfgerät = New TextBox()
        Me.Label125 = New Label()
        Me.DeviceSerialNumberTextBox = New TextBox()
        Me.StatusStrip1 = New StatusStrip()
        Me.DeviceInfoLabel = New ToolStripStatusLabel()
        Me.TSPB = New ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New ToolStripStatusLabel()
        Me.TSSFile = New ToolStripStatusLabel()
        Me.ImageList1 = New ImageList(Me.components)
        Me.Timer1 = New Timer(Me.components)
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TC1.SuspendLayout()
        Me.TBMEAS.SuspendLayout()
        Me.TSBTabelle.SuspendLayout()
        Me.CurrentTableLayout.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TBMSetup.SuspendLayout()
        Me.MainTableLayout.SuspendLayout()
        Me.TPFunction.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TPWave.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TPMessreihe.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.MDisp, Me.ExtrasToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.TSMEnd})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "Datei"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.TSMfromUnit, Me.TSMFromFile})
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "Laden"
        '
        'TSMfromUnit
        '
        Me.TSMfromUnit.Name = "TSMfromUnit"
        Me.TSMfromUnit.Text = "Vom Gerät"
        '
        'TSMFromFile
        '
        Me.TSMFromFile.Name = "TSMFromFile"
        Me.TSMFromFile.Text = "Aus Datei"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.TSMtoUnit, Me.TSMtofile})
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "Speichern"
        '
        'TSMtoUnit
        '
        Me.TSMtoUnit.Name = "TSMtoUnit"
        Me.TSMtoUnit.Text = "Ins Gerät"
        '
        'TSMtofile
        '
        Me.TSMtofile.Name = "TSMtofile"
        Me.TSMtofile.Text = "In Datei"
        '
        'TSMEnd
        '
        Me.TSMEnd.Name = "TSMEnd"
        Me.TSMEnd.Text = "Beenden"
        '
        'MDisp
        '
        Me.MDisp.DropDownItems.AddRange(New ToolStripItem() {Me.MDMeas, Me.MDMeasSetup, Me.MDIntern, Me.MDExtern, Me.MDSystem, Me.MDIO, Me.MDAbout})
        Me.MDisp.Name = "MDisp"
        Me.MDisp.Text = "Display"
        '
        'MDMeas
        '
        Me.MDMeas.Name = "MDMeas"
        Me.MDMeas.Text = "Messung"
        '
        'MDMeasSetup
        '
        Me.MDMeasSetup.Name = "MDMeasSetup"
        Me.MDMeasSetup.Text = "Messeinstellung"
        '
        'MDIntern
        '
        Me.MDIntern.Name = "MDIntern"
        Me.MDIntern.Text = "Interne Dateien"
        '
        'MDExtern
        '
        Me.MDExtern.Name = "MDExtern"
        Me.MDExtern.Text = "Externe Dateien"
        '
        'MDSystem
        '
        Me.MDSystem.Name = "MDSystem"
        Me.MDSystem.Text = "Systemeinstellung"
        '
        'MDIO
        '
        Me.MDIO.Name = "MDIO"
        Me.MDIO.Text = "E/A-Einstellung"
        '
        'MDAbout
        '
        Me.MDAbout.Name = "MDAbout"
        Me.MDAbout.Text = "Info"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.TSMOptions, Me.WaveWerteToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'TSMOptions
        '
        Me.TSMOptions.Name = "TSMOptions"
        Me.TSMOptions.Text = "Optionen"
        '
        'WaveWerteToolStripMenuItem
        '
        Me.WaveWerteToolStripMenuItem.Name = "WaveWerteToolStripMenuItem"
        Me.WaveWerteToolStripMenuItem.Text = "Wellenwerte"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.TSAnleitung})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'TSAnleitung
        '
        Me.TSAnleitung.Name = "TSAnleitung"
        Me.TSAnleitung.Text = "Bedienungsanleitung"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.TSBEnde, Me.TSBLaden, Me.TSBSpeichern, Me.TSBLocal, Me.TSCPorts, Me.TSBLesen, Me.ToolStripButton3, Me.ToolStripButton1})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'TSBEnde
        '
        Me.TSBEnde.Name = "TSBEnde"
        Me.TSBEnde.Text = "Beenden"
        '
        'TSBLaden
        '
        Me.TSBLaden.DropDownItems.AddRange(New ToolStripItem() {Me.TSBfromUnit})
        Me.TSBLaden.Name = "TSBLaden"
        Me.TSBLaden.Text = "Laden"
        '
        'TSBfromUnit
        '
        Me.TSBfromUnit.Name = "TSBfromUnit"
        Me.TSBfromUnit.Text = "Vom Gerät"
        '
        'TSBSpeichern
        '
        Me.TSBSpeichern.DropDownItems.AddRange(New ToolStripItem() {Me.TSBtoUnit})
        Me.TSBSpeichern.Name = "TSBSpeichern"
        Me.TSBSpeichern.Text = "Speichern"
        '
        'TSBtoUnit
        '
        Me.TSBtoUnit.Name = "TSBtoUnit"
        Me.TSBtoUnit.Text = "Ins Gerät"
        '
        'TSBLocal
        '
        Me.TSBLocal.Name = "TSBLocal"
        Me.TSBLocal.Text = "Local"
        '
        'TSCPorts
        '
        Me.TSCPorts.Name = "TSCPorts"
        Me.TSCPorts.ToolTipText = "Schnittstelle"
        '
        'TSBLesen
        '
        Me.TSBLesen.Name = "TSBLesen"
        Me.TSBLesen.Text = "Lesen"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Liste löschen"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Reserve"
        '
        'TC1
        '
        Me.TC1.Controls.Add(Me.TBMEAS)
        Me.TC1.Controls.Add(Me.TBMSetup)
        Me.TC1.Controls.Add(Me.TPFunction)
        Me.TC1.Controls.Add(Me.TPWave)
        Me.TC1.Controls.Add(Me.TPMessreihe)
        Me.TC1.Dock = DockStyle.Fill
        Me.TC1.Name = "TC1"
        '
        'TBMEAS
        '
        Me.TBMEAS.Controls.Add(Me.TableLayoutPanel6)
        Me.TBMEAS.Controls.Add(Me.CurrentTableLayout)
        Me.TBMEAS.Controls.Add(Me.TSBTabelle)
        Me.TBMEAS.Name = "TBMEAS"
        Me.TBMEAS.Text = "Messung"
        '
        'TSBTabelle
        '
        Me.TSBTabelle.Items.AddRange(New ToolStripItem() {Me.TSBTrigger, Me.ToolStripSeparator1, Me.TSB1Standard, Me.TSBGetTestWave, Me.ToolStripButton2, Me.TSB1Export, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.STBStart, Me.STBStatus, Me.STBStop, Me.ToolStripSeparator3, Me.TSLfilename})
        Me.TSBTabelle.Name = "TSBTabelle"
        '
        'TSBTrigger
        '
        Me.TSBTrigger.Name = "TSBTrigger"
        Me.TSBTrigger.Text = "Test"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TSB1Standard
        '
        Me.TSB1Standard.Name = "TSB1Standard"
        Me.TSB1Standard.Text = "Standardwellen"
        '
        'TSBGetTestWave
        '
        Me.TSBGetTestWave.Name = "TSBGetTestWave"
        Me.TSBGetTestWave.Text = "Testwellen"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New ToolStripItem() {Me.TSMSTW1, Me.TSMSTW2, Me.TSMSTW3, Me.TSMTW1, Me.TSMTW2, Me.TSMTW3})
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Einzelwelle"
        '
        'TSMSTW1
        '
        Me.TSMSTW1.Name = "TSMSTW1"
        Me.TSMSTW1.Text = "Standardwelle Coil 1"
        '
        'TSMSTW2
        '
        Me.TSMSTW2.Name = "TSMSTW2"
        Me.TSMSTW2.Text = "Standardwelle Coil 2"
        '
        'TSMSTW3
        '
        Me.TSMSTW3.Name = "TSMSTW3"
        Me.TSMSTW3.Text = "Standardwelle Coil 3"
        '
        'TSMTW1
        '
        Me.TSMTW1.Name = "TSMTW1"
        Me.TSMTW1.Text = "Testwelle Coil 1"
        '
        'TSMTW2
        '
        Me.TSMTW2.Name = "TSMTW2"
        Me.TSMTW2.Text = "Testwelle Coil 2"
        '
        'TSMTW3
        '
        Me.TSMTW3.Name = "TSMTW3"
        Me.TSMTW3.Text = "Testwelle Coil 3"
        '
        'TSB1Export
        '
        Me.TSB1Export.Name = "TSB1Export"
        Me.TSB1Export.Text = "Export"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Messreihe:"
        '
        'STBStart
        '
        Me.STBStart.Name = "STBStart"
        Me.STBStart.Text = "Start"
        '
        'STBStatus
        '
        Me.STBStatus.Image = My.Resources.Resources.TRFFC10C
        Me.STBStatus.Name = "STBStatus"
        '
        'STBStop
        '
        Me.STBStop.Enabled = False
        Me.STBStop.Name = "STBStop"
        Me.STBStop.Text = "Stop"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'TSLfilename
        '
        Me.TSLfilename.Name = "TSLfilename"
        '
        'CurrentTableLayout
        '
        Me.CurrentTableLayout.ColumnCount = 5
        Me.CurrentTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 140.0!))
        Me.CurrentTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120.0!))
        Me.CurrentTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120.0!))
        Me.CurrentTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120.0!))
        Me.CurrentTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120.0!))
        Me.CurrentTableLayout.Controls.Add(Me.Label6, 0, 0)
        Me.CurrentTableLayout.Controls.Add(Me.Label114, 1, 0)
        Me.CurrentTableLayout.Controls.Add(Me.Label115, 2, 0)
        Me.CurrentTableLayout.Controls.Add(Me.Label116, 3, 0)
        Me.CurrentTableLayout.Controls.Add(Me.Label117, 4, 0)
        Me.CurrentTableLayout.Controls.Add(Me.Label45, 0, 1)
        Me.CurrentTableLayout.Controls.Add(Me.TBVolt1, 1, 1)
        Me.CurrentTableLayout.Controls.Add(Me.TBVolt2, 2, 1)
        Me.CurrentTableLayout.Controls.Add(Me.TBVolt3, 3, 1)
        Me.CurrentTableLayout.Controls.Add(Me.TBVolt4, 4, 1)
        Me.CurrentTableLayout.Controls.Add(Me.Label47, 0, 2)
        Me.CurrentTableLayout.Controls.Add(Me.CBSamp11, 1, 2)
        Me.CurrentTableLayout.Controls.Add(Me.CBSamp12, 2, 2)
        Me.CurrentTableLayout.Controls.Add(Me.CBSamp13, 3, 2)
        Me.CurrentTableLayout.Controls.Add(Me.CBSamp14, 4, 2)
        Me.CurrentTableLayout.Controls.Add(Me.Label23, 0, 3)
        Me.CurrentTableLayout.Controls.Add(Me.TB1Testpeak, 1, 3)
        Me.CurrentTableLayout.Controls.Add(Me.TB2Testpeak, 2, 3)
        Me.CurrentTableLayout.Controls.Add(Me.TB3Testpeak, 3, 3)
        Me.CurrentTableLayout.Controls.Add(Me.TB4Testpeak, 4, 3)
        Me.CurrentTableLayout.Controls.Add(Me.Label24, 0, 4)
        Me.CurrentTableLayout.Controls.Add(Me.TB1Voltpeak, 1, 4)
        Me.CurrentTableLayout.Controls.Add(Me.TB2Voltpeak, 2, 4)
        Me.CurrentTableLayout.Controls.Add(Me.TB3Voltpeak, 3, 4)
        Me.CurrentTableLayout.Controls.Add(Me.TB4VoltPeak, 4, 4)
        Me.CurrentTableLayout.Controls.Add(Me.Label26, 0, 5)
        Me.CurrentTableLayout.Controls.Add(Me.TB1Area, 1, 5)
        Me.CurrentTableLayout.Controls.Add(Me.TB2Area, 2, 5)
        Me.CurrentTableLayout.Controls.Add(Me.TB3Area, 3, 5)
        Me.CurrentTableLayout.Controls.Add(Me.TB4Area, 4, 5)
        Me.CurrentTableLayout.Controls.Add(Me.Label27, 0, 6)
        Me.CurrentTableLayout.Controls.Add(Me.TB1Zone, 1, 6)
        Me.CurrentTableLayout.Controls.Add(Me.TB2Zone, 2, 6)
        Me.CurrentTableLayout.Controls.Add(Me.TB3Zone, 3, 6)
        Me.CurrentTableLayout.Controls.Add(Me.TB4Zone, 4, 6)
        Me.CurrentTableLayout.Controls.Add(Me.Label28, 0, 7)
        Me.CurrentTableLayout.Controls.Add(Me.TB1Corona, 1, 7)
        Me.CurrentTableLayout.Controls.Add(Me.TB2Corona, 2, 7)
        Me.CurrentTableLayout.Controls.Add(Me.TB3Corona, 3, 7)
        Me.CurrentTableLayout.Controls.Add(Me.TB4Corona, 4, 7)
        Me.CurrentTableLayout.Controls.Add(Me.Label29, 0, 8)
        Me.CurrentTableLayout.Controls.Add(Me.TB1Phase, 1, 8)
        Me.CurrentTableLayout.Controls.Add(Me.TB2Phase, 2, 8)
        Me.CurrentTableLayout.Controls.Add(Me.TB3Phase, 3, 8)
        Me.CurrentTableLayout.Controls.Add(Me.TB4Phase, 4, 8)
        Me.CurrentTableLayout.Controls.Add(Me.Label25, 0, 9)
        Me.CurrentTableLayout.Controls.Add(Me.TB1File, 1, 9)
        Me.CurrentTableLayout.Controls.Add(Me.Label37, 0, 10)
        Me.CurrentTableLayout.Controls.Add(Me.MBox, 1, 10)
        Me.CurrentTableLayout.Controls.Add(Me.BTStOcY, 0, 11)
        Me.CurrentTableLayout.Controls.Add(Me.BTStOsam, 1, 11)
        Me.CurrentTableLayout.Controls.Add(Me.BTSTSeq, 0, 12)
        Me.CurrentTableLayout.Controls.Add(Me.BTStStart, 1, 12)
        Me.CurrentTableLayout.Controls.Add(Me.BTSTCho, 0, 13)
        Me.CurrentTableLayout.Controls.Add(Me.Button1, 1, 13)
        Me.CurrentTableLayout.AutoSize = True
        Me.CurrentTableLayout.Dock = DockStyle.Left
        Me.CurrentTableLayout.Name = "CurrentTableLayout"
        Me.CurrentTableLayout.RowCount = 15
        '
        'Label6
        '
        Me.Label6.Anchor = AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Wicklung"
        '
        'Label114
        '
        Me.Label114.Name = "Label114"
        Me.Label114.Text = "Coil 1"
        '
        'Label115
        '
        Me.Label115.Name = "Label115"
        Me.Label115.Text = "Coil 2"
        '
        'Label116
        '
        Me.Label116.Name = "Label116"
        Me.Label116.Text = "Coil 3"
        '
        'Label117
        '
        Me.Label117.Name = "Label117"
        Me.Label117.Text = "Coil 4"
        '
        'Label45
        '
        Me.Label45.Anchor = AnchorStyles.Left
        Me.Label45.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Spannung [V]"
        '
        'TBVolt1
        '
        Me.TBVolt1.Name = "TBVolt1"
        '
        'TBVolt2
        '
        Me.TBVolt2.Name = "TBVolt2"
        '
        'TBVolt3
        '
        Me.TBVolt3.Name = "TBVolt3"
        '
        'TBVolt4
        '
        Me.TBVolt4.Name = "TBVolt4"
        '
        'Label47
        '
        Me.Label47.Anchor = AnchorStyles.Left
        Me.Label47.AutoSize = True
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "Abtastrate"
        '
        'CBSamp11
        '
        Me.CBSamp11.Name = "CBSamp11"
        '
        'CBSamp12
        '
        Me.CBSamp12.Name = "CBSamp12"
        '
        'CBSamp13
        '
        Me.CBSamp13.Name = "CBSamp13"
        '
        'CBSamp14
        '
        Me.CBSamp14.Name = "CBSamp14"
        '
        'Label23
        '
        Me.Label23.Anchor = AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Peak Testwelle [V]"
        '
        'TB1Testpeak
        '
        Me.TB1Testpeak.Name = "TB1Testpeak"
        '
        'TB2Testpeak
        '
        Me.TB2Testpeak.Name = "TB2Testpeak"
        '
        'TB3Testpeak
        '
        Me.TB3Testpeak.Name = "TB3Testpeak"
        '
        'TB4Testpeak
        '
        Me.TB4Testpeak.Name = "TB4Testpeak"
        '
        'Label24
        '
        Me.Label24.Anchor = AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Peak Standardwelle [V]"
        '
        'TB1Voltpeak
        '
        Me.TB1Voltpeak.Name = "TB1Voltpeak"
        '
        'TB2Voltpeak
        '
        Me.TB2Voltpeak.Name = "TB2Voltpeak"
        '
        'TB3Voltpeak
        '
        Me.TB3Voltpeak.Name = "TB3Voltpeak"
        '
        'TB4VoltPeak
        '
        Me.TB4VoltPeak.Name = "TB4VoltPeak"
        '
        'Label26
        '
        Me.Label26.Anchor = AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Area"
        '
        'TB1Area
        '
        Me.TB1Area.Name = "TB1Area"
        '
        'TB2Area
        '
        Me.TB2Area.Name = "TB2Area"
        '
        'TB3Area
        '
        Me.TB3Area.Name = "TB3Area"
        '
        'TB4Area
        '
        Me.TB4Area.Name = "TB4Area"
        '
        'Label27
        '
        Me.Label27.Anchor = AnchorStyles.Left
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Zone"
        '
        'TB1Zone
        '
        Me.TB1Zone.Name = "TB1Zone"
        '
        'TB2Zone
        '
        Me.TB2Zone.Name = "TB2Zone"
        '
        'TB3Zone
        '
        Me.TB3Zone.Name = "TB3Zone"
        '
        'TB4Zone
        '
        Me.TB4Zone.Name = "TB4Zone"
        '
        'Label28
        '
        Me.Label28.Anchor = AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Corona"
        '
        'TB1Corona
        '
        Me.TB1Corona.Name = "TB1Corona"
        '
        'TB2Corona
        '
        Me.TB2Corona.Name = "TB2Corona"
        '
        'TB3Corona
        '
        Me.TB3Corona.Name = "TB3Corona"
        '
        'TB4Corona
        '
        Me.TB4Corona.Name = "TB4Corona"
        '
        'Label29
        '
        Me.Label29.Anchor = AnchorStyles.Left
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Phase"
        '
        'TB1Phase
        '
        Me.TB1Phase.Name = "TB1Phase"
        '
        'TB2Phase
        '
        Me.TB2Phase.Name = "TB2Phase"
        '
        'TB3Phase
        '
        Me.TB3Phase.Name = "TB3Phase"
        '
        'TB4Phase
        '
        Me.TB4Phase.Name = "TB4Phase"
        '
        'Label25
        '
        Me.Label25.Anchor = AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Datei"
        '
        'TB1File
        '
        Me.CurrentTableLayout.SetColumnSpan(Me.TB1File, 4)
        Me.TB1File.Dock = DockStyle.Fill
        Me.TB1File.Name = "TB1File"
        '
        'Label37
        '
        Me.Label37.Anchor = AnchorStyles.Left
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Meldung"
        '
        'MBox
        '
        Me.CurrentTableLayout.SetColumnSpan(Me.MBox, 4)
        Me.MBox.Dock = DockStyle.Fill
        Me.MBox.Name = "MBox"
        '
        'BTStOcY
        '
        Me.BTStOcY.Dock = DockStyle.Fill
        Me.BTStOcY.ImageKey = "Aus"
        Me.BTStOcY.ImageList = Me.ImageList1
        Me.BTStOcY.Name = "BTStOcY"
        Me.BTStOcY.Tag = "OCYCL"
        Me.BTStOcY.Text = "OCYCL"
        Me.BTStOcY.TextImageRelation = TextImageRelation.ImageBeforeText
        '
        'BTStOsam
        '
        Me.BTStOsam.Dock = DockStyle.Fill
        Me.BTStOsam.ImageKey = "Aus"
        Me.BTStOsam.ImageList = Me.ImageList1
        Me.BTStOsam.Name = "BTStOsam"
        Me.BTStOsam.Tag = "OSAMP"
        Me.BTStOsam.Text = "OSAMP"
        Me.BTStOsam.TextImageRelation = TextImageRelation.ImageBeforeText
        '
        'BTSTSeq
        '
        Me.BTSTSeq.Dock = DockStyle.Fill
        Me.BTSTSeq.ImageKey = "Aus"
        Me.BTSTSeq.ImageList = Me.ImageList1
        Me.BTSTSeq.Name = "BTSTSeq"
        Me.BTSTSeq.Tag = "SCYCL"
        Me.BTSTSeq.Text = "SCYCL"
        Me.BTSTSeq.TextImageRelation = TextImageRelation.ImageBeforeText
        '
        'BTStStart
        '
        Me.BTStStart.Dock = DockStyle.Fill
        Me.BTStStart.Name = "BTStStart"
        Me.BTStStart.Text = "Std.-Welle nehmen"
        '
        'BTSTCho
        '
        Me.BTSTCho.Dock = DockStyle.Fill
        Me.BTSTCho.Name = "BTSTCho"
        Me.BTSTCho.Text = "Std.-Welle wählen"
        '
        'Button1
        '
        Me.Button1.Dock = DockStyle.Fill
        Me.Button1.Enabled = False
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Reserve"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.TCH1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TCH2, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TCH3, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TCH4, 0, 3)
        Me.TableLayoutPanel6.Dock = DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        '
        'TCH1
        '
        Me.TCH1.Series.Add(Me.SWave1)
        Me.TCH1.Series.Add(Me.TimeWave1)
        Me.TCH1.Dock = DockStyle.Fill
        Me.TCH1.Name = "TCH1"
        '
        'SWave1
        '
        Me.SWave1.Color = Color.Blue
        '
        'TimeWave1
        '
        Me.TimeWave1.Color = Color.Red
        '
        'TCH2
        '
        Me.TCH2.Series.Add(Me.SWave2)
        Me.TCH2.Series.Add(Me.TimeWave2)
        Me.TCH2.Dock = DockStyle.Fill
        Me.TCH2.Name = "TCH2"
        '
        'SWave2
        '
        Me.SWave2.Color = Color.Blue
        '
        'TimeWave2
        '
        Me.TimeWave2.Color = Color.Red
        '
        'TCH3
        '
        Me.TCH3.Series.Add(Me.SWave3)
        Me.TCH3.Series.Add(Me.TimeWave3)
        Me.TCH3.Dock = DockStyle.Fill
        Me.TCH3.Name = "TCH3"
        '
        'SWave3
        '
        Me.SWave3.Color = Color.Blue
        '
        'TimeWave3
        '
        Me.TimeWave3.Color = Color.Red
        '
        'TCH4
        '
        Me.TCH4.Series.Add(Me.SWave4)
        Me.TCH4.Series.Add(Me.TimeWave4)
        Me.TCH4.Dock = DockStyle.Fill
        Me.TCH4.Name = "TCH4"
        '
        'SWave4
        '
        Me.SWave4.Color = Color.Blue
        '
        'TimeWave4
        '
        Me.TimeWave4.Color = Color.Red
        '
        'TBMSetup
        '
        Me.TBMSetup.Controls.Add(Me.MainTableLayout)
        Me.TBMSetup.Name = "TBMSetup"
        Me.TBMSetup.Text = "Geräteeinstellungen"
        '
        'MainTableLayout
        '
        Me.MainTableLayout.ColumnCount = 12
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 130.0!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 10.0!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 130.0!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.MainTableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 5.0!))
        Me.MainTableLayout.Controls.Add(Me.LBC1, 1, 0)
        Me.MainTableLayout.Controls.Add(Me.LBC2, 2, 0)
        Me.MainTableLayout.Controls.Add(Me.LBC3, 3, 0)
        Me.MainTableLayout.Controls.Add(Me.LBC4, 4, 0)
        Me.MainTableLayout.Controls.Add(Me.Label55, 0, 1)
        Me.MainTableLayout.Controls.Add(Me.CBComp1, 1, 1)
        Me.MainTableLayout.Controls.Add(Me.CBComp2, 2, 1)
        Me.MainTableLayout.Controls.Add(Me.CBComp3, 3, 1)
        Me.MainTableLayout.Controls.Add(Me.CBComp4, 4, 1)
        Me.MainTableLayout.Controls.Add(Me.Label56, 0, 2)
        Me.MainTableLayout.Controls.Add(Me.CBAstate1, 1, 2)
        Me.MainTableLayout.Controls.Add(Me.CBAstate2, 2, 2)
        Me.MainTableLayout.Controls.Add(Me.CBAstate3, 3, 2)
        Me.MainTableLayout.Controls.Add(Me.CBAstate4, 4, 2)
        Me.MainTableLayout.Controls.Add(Me.Label59, 0, 3)
        Me.MainTableLayout.Controls.Add(Me.TBAStart1, 1, 3)
        Me.MainTableLayout.Controls.Add(Me.TBAStart2, 2, 3)
        Me.MainTableLayout.Controls.Add(Me.TBAStart3, 3, 3)
        Me.MainTableLayout.Controls.Add(Me.TBAStart4, 4, 3)
        Me.MainTableLayout.Controls.Add(Me.Label66, 0, 4)
        Me.MainTableLayout.Controls.Add(Me.TBAEnde1, 1, 4)
        Me.MainTableLayout.Controls.Add(Me.TBAEnde2, 2, 4)
        Me.MainTableLayout.Controls.Add(Me.TBAEnde3, 3, 4)
        Me.MainTableLayout.Controls.Add(Me.TBAEnde4, 4, 4)
        Me.MainTableLayout.Controls.Add(Me.Label83, 0, 5)
        Me.MainTableLayout.Controls.Add(Me.TBALim1, 1, 5)
        Me.MainTableLayout.Controls.Add(Me.TBALim2, 2, 5)
        Me.MainTableLayout.Controls.Add(Me.TBALim3, 3, 5)
        Me.MainTableLayout.Controls.Add(Me.TBALim4, 4, 5)
        Me.MainTableLayout.Controls.Add(Me.Label89, 0, 6)
        Me.MainTableLayout.Controls.Add(Me.CBZState1, 1, 6)
        Me.MainTableLayout.Controls.Add(Me.CBZState2, 2, 6)
        Me.MainTableLayout.Controls.Add(Me.CBZState3, 3, 6)
        Me.MainTableLayout.Controls.Add(Me.CBZState4, 4, 6)
        Me.MainTableLayout.Controls.Add(Me.Label90, 0, 7)
        Me.MainTableLayout.Controls.Add(Me.TBZStart1, 1, 7)
        Me.MainTableLayout.Controls.Add(Me.TBZStart2, 2, 7)
        Me.MainTableLayout.Controls.Add(Me.TBZStart3, 3, 7)
        Me.MainTableLayout.Controls.Add(Me.TBZStart4, 4, 7)
        Me.MainTableLayout.Controls.Add(Me.Label91, 0, 8)
        Me.MainTableLayout.Controls.Add(Me.TBZEnde1, 1, 8)
        Me.MainTableLayout.Controls.Add(Me.TBZEnde2, 2, 8)
        Me.MainTableLayout.Controls.Add(Me.TBZEnde3, 3, 8)
        Me.MainTableLayout.Controls.Add(Me.TBZEnde4, 4, 8)
        Me.MainTableLayout.Controls.Add(Me.Label85, 0, 9)
        Me.MainTableLayout.Controls.Add(Me.TBZLim1, 1, 9)
        Me.MainTableLayout.Controls.Add(Me.TBZLim2, 2, 9)
        Me.MainTableLayout.Controls.Add(Me.TBZLim3, 3, 9)
        Me.MainTableLayout.Controls.Add(Me.TBZLim4, 4, 9)
        Me.MainTableLayout.Controls.Add(Me.Label60, 0, 10)
        Me.MainTableLayout.Controls.Add(Me.CBCorState1, 1, 10)
        Me.MainTableLayout.Controls.Add(Me.CBCorState2, 2, 10)
        Me.MainTableLayout.Controls.Add(Me.CBCorState3, 3, 10)
        Me.MainTableLayout.Controls.Add(Me.CBCorState4, 4, 10)
        Me.MainTableLayout.Controls.Add(Me.Label61, 0, 11)
        Me.MainTableLayout.Controls.Add(Me.TBCorstart1, 1, 11)
        Me.MainTableLayout.Controls.Add(Me.TBCorstart2, 2, 11)
        Me.MainTableLayout.Controls.Add(Me.TBCorstart3, 3, 11)
        Me.MainTableLayout.Controls.Add(Me.TBCorstart4, 4, 11)
        Me.MainTableLayout.Controls.Add(Me.Label62, 0, 12)
        Me.MainTableLayout.Controls.Add(Me.TBCorEnde1, 1, 12)
        Me.MainTableLayout.Controls.Add(Me.TBCorEnde2, 2, 12)
        Me.MainTableLayout.Controls.Add(Me.TBCorEnde3, 3, 12)
        Me.MainTableLayout.Controls.Add(Me.TBCorEnde4, 4, 12)
        Me.MainTableLayout.Controls.Add(Me.Label86, 0, 13)
        Me.MainTableLayout.Controls.Add(Me.TBCorLim1, 1, 13)
        Me.MainTableLayout.Controls.Add(Me.TBCorLim2, 2, 13)
        Me.MainTableLayout.Controls.Add(Me.TBCorLim3, 3, 13)
        Me.MainTableLayout.Controls.Add(Me.TBCorLim4, 4, 13)
        Me.MainTableLayout.Controls.Add(Me.Label87, 0, 14)
        Me.MainTableLayout.Controls.Add(Me.CBPState1, 1, 14)
        Me.MainTableLayout.Controls.Add(Me.CBPState2, 2, 14)
        Me.MainTableLayout.Controls.Add(Me.CBPState3, 3, 14)
        Me.MainTableLayout.Controls.Add(Me.CBPState4, 4, 14)
        Me.MainTableLayout.Controls.Add(Me.Label94, 0, 15)
        Me.MainTableLayout.Controls.Add(Me.TBPPos1, 1, 15)
        Me.MainTableLayout.Controls.Add(Me.TBPPos2, 2, 15)
        Me.MainTableLayout.Controls.Add(Me.TBPPos3, 3, 15)
        Me.MainTableLayout.Controls.Add(Me.TBPPos4, 4, 15)
        Me.MainTableLayout.Controls.Add(Me.Label95, 0, 16)
        Me.MainTableLayout.Controls.Add(Me.TBPLim1, 1, 16)
        Me.MainTableLayout.Controls.Add(Me.TBPLim2, 2, 16)
        Me.MainTableLayout.Controls.Add(Me.TBPLim3, 3, 16)
        Me.MainTableLayout.Controls.Add(Me.TBPLim4, 4, 16)
        Me.MainTableLayout.Controls.Add(Me.Label48, 6, 0)
        Me.MainTableLayout.Controls.Add(Me.CBCoityp, 7, 0)
        Me.MainTableLayout.Controls.Add(Me.Label103, 6, 1)
        Me.MainTableLayout.Controls.Add(Me.CBtestCoil, 7, 1)
        Me.MainTableLayout.Controls.Add(Me.Label120, 6, 2)
        Me.MainTableLayout.Controls.Add(Me.CBCurcoil1, 7, 2)
        Me.MainTableLayout.Controls.Add(Me.Label119, 6, 3)
        Me.MainTableLayout.Controls.Add(Me.BTCur1, 7, 3)
        Me.MainTableLayout.Controls.Add(Me.BTCur2, 8, 3)
        Me.MainTableLayout.Controls.Add(Me.BTCur3, 9, 3)
        Me.MainTableLayout.Controls.Add(Me.BTCur4, 10, 3)
        Me.MainTableLayout.Controls.Add(Me.Label50, 6, 4)
        Me.MainTableLayout.Controls.Add(Me.CBWorkmode, 7, 4)
        Me.MainTableLayout.Controls.Add(Me.Label49, 6, 5)
        Me.MainTableLayout.Controls.Add(Me.CBStdMode, 7, 5)
        Me.MainTableLayout.Controls.Add(Me.Label104, 6, 6)
        Me.MainTableLayout.Controls.Add(Me.CBComMode1, 7, 6)
        Me.MainTableLayout.Controls.Add(Me.Label93, 6, 7)
        Me.MainTableLayout.Controls.Add(Me.CBMSTrig, 7, 7)
        Me.MainTableLayout.Controls.Add(Me.Label92, 6, 8)
        Me.MainTableLayout.Controls.Add(Me.TBMSDelay, 7, 8)
        Me.MainTableLayout.Controls.Add(Me.Label105, 6, 9)
        Me.MainTableLayout.Controls.Add(Me.CBMSVadj, 7, 9)
        Me.MainTableLayout.Controls.Add(Me.Label106, 6, 10)
        Me.MainTableLayout.Controls.Add(Me.CBMSWave, 7, 10)
        Me.MainTableLayout.Controls.Add(Me.Label84, 6, 11)
        Me.MainTableLayout.Controls.Add(Me.CBCorM1, 7, 11)
        Me.MainTableLayout.Controls.Add(Me.LBC11, 7, 12)
        Me.MainTableLayout.Controls.Add(Me.LBC22, 8, 12)
        Me.MainTableLayout.Controls.Add(Me.LBC33, 9, 12)
        Me.MainTableLayout.Controls.Add(Me.LBC44, 10, 12)
        Me.MainTableLayout.Controls.Add(Me.Label107, 6, 13)
        Me.MainTableLayout.Controls.Add(Me.TBIMP1, 7, 13)
        Me.MainTableLayout.Controls.Add(Me.TBIMP2, 8, 13)
        Me.MainTableLayout.Controls.Add(Me.TBIMP3, 9, 13)
        Me.MainTableLayout.Controls.Add(Me.TBImp4, 10, 13)
        Me.MainTableLayout.Controls.Add(Me.Label108, 6, 14)
        Me.MainTableLayout.Controls.Add(Me.TBTImp1, 7, 14)
        Me.MainTableLayout.Controls.Add(Me.TBTImp2, 8, 14)
        Me.MainTableLayout.Controls.Add(Me.TBTImp3, 9, 14)
        Me.MainTableLayout.Controls.Add(Me.TBTImp4, 10, 14)
        Me.MainTableLayout.Controls.Add(Me.Label109, 6, 15)
        Me.MainTableLayout.Controls.Add(Me.TBMSEImp1, 7, 15)
        Me.MainTableLayout.Controls.Add(Me.TBMSEImp2, 8, 15)
        Me.MainTableLayout.Controls.Add(Me.TBMSEImp3, 9, 15)
        Me.MainTableLayout.Controls.Add(Me.TBMSEImp4, 10, 15)
        Me.MainTableLayout.Controls.Add(Me.Label110, 6, 16)
        Me.MainTableLayout.Controls.Add(Me.CBSamp1, 7, 16)
        Me.MainTableLayout.Controls.Add(Me.CBSamp2, 8, 16)
        Me.MainTableLayout.Controls.Add(Me.CBSamp3, 9, 16)
        Me.MainTableLayout.Controls.Add(Me.CBSamp4, 10, 16)
        Me.MainTableLayout.Controls.Add(Me.Label111, 6, 17)
        Me.MainTableLayout.Controls.Add(Me.CBMSBDVT1, 7, 17)
        Me.MainTableLayout.Controls.Add(Me.CBMSBDVT2, 8, 17)
        Me.MainTableLayout.Controls.Add(Me.CBMSBDVT3, 9, 17)
        Me.MainTableLayout.Controls.Add(Me.CBMSBDVT4, 10, 17)
        Me.MainTableLayout.Controls.Add(Me.Label112, 6, 18)
        Me.MainTableLayout.Controls.Add(Me.TBSVolt1, 7, 18)
        Me.MainTableLayout.Controls.Add(Me.TBSVolt2, 8, 18)
        Me.MainTableLayout.Controls.Add(Me.TBSVolt3, 9, 18)
        Me.MainTableLayout.Controls.Add(Me.TBSVolt4, 10, 18)
        Me.MainTableLayout.Controls.Add(Me.Label88, 6, 19)
        Me.MainTableLayout.Controls.Add(Me.TBSEnd1, 7, 19)
        Me.MainTableLayout.Controls.Add(Me.TBSEnd2, 8, 19)
        Me.MainTableLayout.Controls.Add(Me.TBSEnd3, 9, 19)
        Me.MainTableLayout.Controls.Add(Me.TBSEnd4, 10, 19)
        Me.MainTableLayout.Controls.Add(Me.Label46, 6, 20)
        Me.MainTableLayout.Controls.Add(Me.TBMSStep1, 7, 20)
        Me.MainTableLayout.Controls.Add(Me.TBMSStep2, 8, 20)
        Me.MainTableLayout.Controls.Add(Me.TBMSStep3, 9, 20)
        Me.MainTableLayout.Controls.Add(Me.TBMSStep4, 10, 20)
        Me.MainTableLayout.Controls.Add(Me.Label54, 6, 21)
        Me.MainTableLayout.Controls.Add(Me.TBBDVI1, 7, 21)
        Me.MainTableLayout.Controls.Add(Me.TBBDVI2, 8, 21)
        Me.MainTableLayout.Controls.Add(Me.TBBDVI3, 9, 21)
        Me.MainTableLayout.Controls.Add(Me.TBBDVI4, 10, 21)
        Me.MainTableLayout.Dock = DockStyle.Fill
        Me.MainTableLayout.Name = "MainTableLayout"
        Me.MainTableLayout.RowCount = 23
        '
        'LBC1
        '
        Me.LBC1.Name = "LBC1"
        Me.LBC1.Text = "Coil 1"
        '
        'LBC2
        '
        Me.LBC2.Name = "LBC2"
        Me.LBC2.Text = "Coil 2"
        '
        'LBC3
        '
        Me.LBC3.Name = "LBC3"
        Me.LBC3.Text = "Coil 3"
        '
        'LBC4
        '
        Me.LBC4.Name = "LBC4"
        Me.LBC4.Text = "Coil 4"
        '
        'Label55
        '
        Me.Label55.Anchor = AnchorStyles.Left
        Me.Label55.AutoSize = True
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "Komparator"
        '
        'CBComp1
        '
        Me.CBComp1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBComp1.Name = "CBComp1"
        '
        'CBComp2
        '
        Me.CBComp2.Items.AddRange(New Object() {"On", "Off"})
        Me.CBComp2.Name = "CBComp2"
        '
        'CBComp3
        '
        Me.CBComp3.Items.AddRange(New Object() {"On", "Off"})
        Me.CBComp3.Name = "CBComp3"
        '
        'CBComp4
        '
        Me.CBComp4.Items.AddRange(New Object() {"On", "Off"})
        Me.CBComp4.Name = "CBComp4"
        '
        'Label56
        '
        Me.Label56.Anchor = AnchorStyles.Left
        Me.Label56.AutoSize = True
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "Area"
        '
        'CBAstate1
        '
        Me.CBAstate1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBAstate1.Name = "CBAstate1"
        '
        'CBAstate2
        '
        Me.CBAstate2.Items.AddRange(New Object() {"On", "Off"})
        Me.CBAstate2.Name = "CBAstate2"
        '
        'CBAstate3
        '
        Me.CBAstate3.Items.AddRange(New Object() {"On", "Off"})
        Me.CBAstate3.Name = "CBAstate3"
        '
        'CBAstate4
        '
        Me.CBAstate4.Items.AddRange(New Object() {"On", "Off"})
        Me.CBAstate4.Name = "CBAstate4"
        '
        'Label59
        '
        Me.Label59.Anchor = AnchorStyles.Left
        Me.Label59.AutoSize = True
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Area Start"
        '
        'TBAStart1
        '
        Me.TBAStart1.Name = "TBAStart1"
        '
        'TBAStart2
        '
        Me.TBAStart2.Name = "TBAStart2"
        '
        'TBAStart3
        '
        Me.TBAStart3.Name = "TBAStart3"
        '
        'TBAStart4
        '
        Me.TBAStart4.Name = "TBAStart4"
        '
        'Label66
        '
        Me.Label66.Anchor = AnchorStyles.Left
        Me.Label66.AutoSize = True
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "Area Ende"
        '
        'TBAEnde1
        '
        Me.TBAEnde1.Name = "TBAEnde1"
        '
        'TBAEnde2
        '
        Me.TBAEnde2.Name = "TBAEnde2"
        '
        'TBAEnde3
        '
        Me.TBAEnde3.Name = "TBAEnde3"
        '
        'TBAEnde4
        '
        Me.TBAEnde4.Name = "TBAEnde4"
        '
        'Label83
        '
        Me.Label83.Anchor = AnchorStyles.Left
        Me.Label83.AutoSize = True
        Me.Label83.Name = "Label83"
        Me.Label83.Text = "Area Grenze [%]"
        '
        'TBALim1
        '
        Me.TBALim1.Name = "TBALim1"
        '
        'TBALim2
        '
        Me.TBALim2.Name = "TBALim2"
        '
        'TBALim3
        '
        Me.TBALim3.Name = "TBALim3"
        '
        'TBALim4
        '
        Me.TBALim4.Name = "TBALim4"
        '
        'Label89
        '
        Me.Label89.Anchor = AnchorStyles.Left
        Me.Label89.AutoSize = True
        Me.Label89.Name = "Label89"
        Me.Label89.Text = "Zone"
        '
        'CBZState1
        '
        Me.CBZState1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBZState1.Name = "CBZState1"
        '
        'CBZState2
        '
        Me.CBZState2.Items.AddRange(New Object() {"On", "Off"})
        Me.CBZState2.Name = "CBZState2"
        '
        'CBZState3
        '
        Me.CBZState3.Items.AddRange(New Object() {"On", "Off"})
        Me.CBZState3.Name = "CBZState3"
        '
        'CBZState4
        '
        Me.CBZState4.Items.AddRange(New Object() {"On", "Off"})
        Me.CBZState4.Name = "CBZState4"
        '
        'Label90
        '
        Me.Label90.Anchor = AnchorStyles.Left
        Me.Label90.AutoSize = True
        Me.Label90.Name = "Label90"
        Me.Label90.Text = "Zone Start"
        '
        'TBZStart1
        '
        Me.TBZStart1.Name = "TBZStart1"
        '
        'TBZStart2
        '
        Me.TBZStart2.Name = "TBZStart2"
        '
        'TBZStart3
        '
        Me.TBZStart3.Name = "TBZStart3"
        '
        'TBZStart4
        '
        Me.TBZStart4.Name = "TBZStart4"
        '
        'Label91
        '
        Me.Label91.Anchor = AnchorStyles.Left
        Me.Label91.AutoSize = True
        Me.Label91.Name = "Label91"
        Me.Label91.Text = "Zone Ende"
        '
        'TBZEnde1
        '
        Me.TBZEnde1.Name = "TBZEnde1"
        '
        'TBZEnde2
        '
        Me.TBZEnde2.Name = "TBZEnde2"
        '
        'TBZEnde3
        '
        Me.TBZEnde3.Name = "TBZEnde3"
        '
        'TBZEnde4
        '
        Me.TBZEnde4.Name = "TBZEnde4"
        '
        'Label85
        '
        Me.Label85.Anchor = AnchorStyles.Left
        Me.Label85.AutoSize = True
        Me.Label85.Name = "Label85"
        Me.Label85.Text = "Zone Grenze [%]"
        '
        'TBZLim1
        '
        Me.TBZLim1.Name = "TBZLim1"
        '
        'TBZLim2
        '
        Me.TBZLim2.Name = "TBZLim2"
        '
        'TBZLim3
        '
        Me.TBZLim3.Name = "TBZLim3"
        '
        'TBZLim4
        '
        Me.TBZLim4.Name = "TBZLim4"
        '
        'Label60
        '
        Me.Label60.Anchor = AnchorStyles.Left
        Me.Label60.AutoSize = True
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Corona"
        '
        'CBCorState1
        '
        Me.CBCorState1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBCorState1.Name = "CBCorState1"
        '
        'CBCorState2
        '
        Me.CBCorState2.Items.AddRange(New Object() {"On", "Off"})
        Me.CBCorState2.Name = "CBCorState2"
        '
        'CBCorState3
        '
        Me.CBCorState3.Items.AddRange(New Object() {"On", "Off"})
        Me.CBCorState3.Name = "CBCorState3"
        '
        'CBCorState4
        '
        Me.CBCorState4.Items.AddRange(New Object() {"On", "Off"})
        Me.CBCorState4.Name = "CBCorState4"
        '
        'Label61
        '
        Me.Label61.Anchor = AnchorStyles.Left
        Me.Label61.AutoSize = True
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "Corona Start"
        '
        'TBCorstart1
        '
        Me.TBCorstart1.Name = "TBCorstart1"
        '
        'TBCorstart2
        '
        Me.TBCorstart2.Name = "TBCorstart2"
        '
        'TBCorstart3
        '
        Me.TBCorstart3.Name = "TBCorstart3"
        '
        'TBCorstart4
        '
        Me.TBCorstart4.Name = "TBCorstart4"
        '
        'Label62
        '
        Me.Label62.Anchor = AnchorStyles.Left
        Me.Label62.AutoSize = True
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Corona Ende"
        '
        'TBCorEnde1
        '
        Me.TBCorEnde1.Name = "TBCorEnde1"
        '
        'TBCorEnde2
        '
        Me.TBCorEnde2.Name = "TBCorEnde2"
        '
        'TBCorEnde3
        '
        Me.TBCorEnde3.Name = "TBCorEnde3"
        '
        'TBCorEnde4
        '
        Me.TBCorEnde4.Name = "TBCorEnde4"
        '
        'Label86
        '
        Me.Label86.Anchor = AnchorStyles.Left
        Me.Label86.AutoSize = True
        Me.Label86.Name = "Label86"
        Me.Label86.Text = "Corona Grenze"
        '
        'TBCorLim1
        '
        Me.TBCorLim1.Name = "TBCorLim1"
        '
        'TBCorLim2
        '
        Me.TBCorLim2.Name = "TBCorLim2"
        '
        'TBCorLim3
        '
        Me.TBCorLim3.Name = "TBCorLim3"
        '
        'TBCorLim4
        '
        Me.TBCorLim4.Name = "TBCorLim4"
        '
        'Label87
        '
        Me.Label87.Anchor = AnchorStyles.Left
        Me.Label87.AutoSize = True
        Me.Label87.Name = "Label87"
        Me.Label87.Text = "Phase"
        '
        'CBPState1
        '
        Me.CBPState1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBPState1.Name = "CBPState1"
        '
        'CBPState2
        '
        Me.CBPState2.Items.AddRange(New Object() {"On", "Off"})
        Me.CBPState2.Name = "CBPState2"
        '
        'CBPState3
        '
        Me.CBPState3.Items.AddRange(New Object() {"On", "Off"})
        Me.CBPState3.Name = "CBPState3"
        '
        'CBPState4
        '
        Me.CBPState4.Items.AddRange(New Object() {"On", "Off"})
        Me.CBPState4.Name = "CBPState4"
        '
        'Label94
        '
        Me.Label94.Anchor = AnchorStyles.Left
        Me.Label94.AutoSize = True
        Me.Label94.Name = "Label94"
        Me.Label94.Text = "Phase Position"
        '
        'TBPPos1
        '
        Me.TBPPos1.Name = "TBPPos1"
        '
        'TBPPos2
        '
        Me.TBPPos2.Name = "TBPPos2"
        '
        'TBPPos3
        '
        Me.TBPPos3.Name = "TBPPos3"
        '
        'TBPPos4
        '
        Me.TBPPos4.Name = "TBPPos4"
        '
        'Label95
        '
        Me.Label95.Anchor = AnchorStyles.Left
        Me.Label95.AutoSize = True
        Me.Label95.Name = "Label95"
        Me.Label95.Text = "Phase Grenze [%]"
        '
        'TBPLim1
        '
        Me.TBPLim1.Name = "TBPLim1"
        '
        'TBPLim2
        '
        Me.TBPLim2.Name = "TBPLim2"
        '
        'TBPLim3
        '
        Me.TBPLim3.Name = "TBPLim3"
        '
        'TBPLim4
        '
        Me.TBPLim4.Name = "TBPLim4"
        '
        'Label48
        '
        Me.Label48.Anchor = AnchorStyles.Left
        Me.Label48.AutoSize = True
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Wicklungstyp"
        '
        'CBCoityp
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBCoityp, 4)
        Me.CBCoityp.Items.AddRange(New Object() {"One Coil", "Two Coil", "Three Coil", "Four Coil", "3 phase 3 wire", "3 phase 4 wire"})
        Me.CBCoityp.Name = "CBCoityp"
        '
        'Label103
        '
        Me.Label103.Anchor = AnchorStyles.Left
        Me.Label103.AutoSize = True
        Me.Label103.Name = "Label103"
        Me.Label103.Text = "Prüffenster"
        '
        'CBtestCoil
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBtestCoil, 4)
        Me.CBtestCoil.Name = "CBtestCoil"
        '
        'Label120
        '
        Me.Label120.Anchor = AnchorStyles.Left
        Me.Label120.AutoSize = True
        Me.Label120.Name = "Label120"
        Me.Label120.Text = "Aktuelles Fenster"
        '
        'CBCurcoil1
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBCurcoil1, 4)
        Me.CBCurcoil1.Name = "CBCurcoil1"
        '
        'Label119
        '
        Me.Label119.Anchor = AnchorStyles.Left
        Me.Label119.AutoSize = True
        Me.Label119.Name = "Label119"
        Me.Label119.Text = "Fenster wählen"
        '
        'BTCur1
        '
        Me.BTCur1.Name = "BTCur1"
        Me.BTCur1.Text = "Coil 1"
        '
        'BTCur2
        '
        Me.BTCur2.Name = "BTCur2"
        Me.BTCur2.Text = "Coil 2"
        '
        'BTCur3
        '
        Me.BTCur3.Name = "BTCur3"
        Me.BTCur3.Text = "Coil 3"
        '
        'BTCur4
        '
        Me.BTCur4.Name = "BTCur4"
        Me.BTCur4.Text = "Coil 4"
        '
        'Label50
        '
        Me.Label50.Anchor = AnchorStyles.Left
        Me.Label50.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Arbeitsmodus"
        '
        'CBWorkmode
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBWorkmode, 4)
        Me.CBWorkmode.Items.AddRange(New Object() {"Normal", "Compare"})
        Me.CBWorkmode.Name = "CBWorkmode"
        '
        'Label49
        '
        Me.Label49.Anchor = AnchorStyles.Left
        Me.Label49.AutoSize = True
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Standardmodus"
        '
        'CBStdMode
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBStdMode, 4)
        Me.CBStdMode.Items.AddRange(New Object() {"One Std", "Multi Std"})
        Me.CBStdMode.Name = "CBStdMode"
        '
        'Label104
        '
        Me.Label104.Anchor = AnchorStyles.Left
        Me.Label104.AutoSize = True
        Me.Label104.Name = "Label104"
        Me.Label104.Text = "Common Mode"
        '
        'CBComMode1
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBComMode1, 4)
        Me.CBComMode1.Items.AddRange(New Object() {"Public", "Alone"})
        Me.CBComMode1.Name = "CBComMode1"
        '
        'Label93
        '
        Me.Label93.Anchor = AnchorStyles.Left
        Me.Label93.AutoSize = True
        Me.Label93.Name = "Label93"
        Me.Label93.Text = "Trigger"
        '
        'CBMSTrig
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBMSTrig, 4)
        Me.CBMSTrig.Items.AddRange(New Object() {"INT", "EXT", "BUS", "MAN"})
        Me.CBMSTrig.Name = "CBMSTrig"
        '
        'Label92
        '
        Me.Label92.Anchor = AnchorStyles.Left
        Me.Label92.AutoSize = True
        Me.Label92.Name = "Label92"
        Me.Label92.Text = "Verzögerung"
        '
        'TBMSDelay
        '
        Me.MainTableLayout.SetColumnSpan(Me.TBMSDelay, 4)
        Me.TBMSDelay.Name = "TBMSDelay"
        '
        'Label105
        '
        Me.Label105.Anchor = AnchorStyles.Left
        Me.Label105.AutoSize = True
        Me.Label105.Name = "Label105"
        Me.Label105.Text = "Spannungsanpassung"
        '
        'CBMSVadj
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBMSVadj, 4)
        Me.CBMSVadj.Items.AddRange(New Object() {"On", "Off"})
        Me.CBMSVadj.Name = "CBMSVadj"
        '
        'Label106
        '
        Me.Label106.Anchor = AnchorStyles.Left
        Me.Label106.AutoSize = True
        Me.Label106.Name = "Label106"
        Me.Label106.Text = "Wellenanzeige"
        '
        'CBMSWave
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBMSWave, 4)
        Me.CBMSWave.Items.AddRange(New Object() {"All On", "All Off", "STD", "TEST"})
        Me.CBMSWave.Name = "CBMSWave"
        '
        'Label84
        '
        Me.Label84.Anchor = AnchorStyles.Left
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.Label84.Text = "Korridor-Modus"
        '
        'CBCorM1
        '
        Me.MainTableLayout.SetColumnSpan(Me.CBCorM1, 4)
        Me.CBCorM1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBCorM1.Name = "CBCorM1"
        '
        'LBC11
        '
        Me.LBC11.Name = "LBC11"
        Me.LBC11.Text = "Coil 1"
        '
        'LBC22
        '
        Me.LBC22.Name = "LBC22"
        Me.LBC22.Text = "Coil 2"
        '
        'LBC33
        '
        Me.LBC33.Name = "LBC33"
        Me.LBC33.Text = "Coil 3"
        '
        'LBC44
        '
        Me.LBC44.Name = "LBC44"
        Me.LBC44.Text = "Coil 4"
        '
        'Label107
        '
        Me.Label107.Anchor = AnchorStyles.Left
        Me.Label107.AutoSize = True
        Me.Label107.Name = "Label107"
        Me.Label107.Text = "Spannung [V]"
        '
        'TBIMP1
        '
        Me.TBIMP1.Name = "TBIMP1"
        '
        'TBIMP2
        '
        Me.TBIMP2.Name = "TBIMP2"
        '
        'TBIMP3
        '
        Me.TBIMP3.Name = "TBIMP3"
        '
        'TBImp4
        '
        Me.TBImp4.Name = "TBImp4"
        '
        'Label108
        '
        Me.Label108.Anchor = AnchorStyles.Left
        Me.Label108.AutoSize = True
        Me.Label108.Name = "Label108"
        Me.Label108.Text = "Impulse"
        '
        'TBTImp1
        '
        Me.TBTImp1.Name = "TBTImp1"
        '
        'TBTImp2
        '
        Me.TBTImp2.Name = "TBTImp2"
        '
        'TBTImp3
        '
        Me.TBTImp3.Name = "TBTImp3"
        '
        'TBTImp4
        '
        Me.TBTImp4.Name = "TBTImp4"
        '
        'Label109
        '
        Me.Label109.Anchor = AnchorStyles.Left
        Me.Label109.AutoSize = True
        Me.Label109.Name = "Label109"
        Me.Label109.Text = "Auswerteimpulse"
        '
        'TBMSEImp1
        '
        Me.TBMSEImp1.Name = "TBMSEImp1"
        '
        'TBMSEImp2
        '
        Me.TBMSEImp2.Name = "TBMSEImp2"
        '
        'TBMSEImp3
        '
        Me.TBMSEImp3.Name = "TBMSEImp3"
        '
        'TBMSEImp4
        '
        Me.TBMSEImp4.Name = "TBMSEImp4"
        '
        'Label110
        '
        Me.Label110.Anchor = AnchorStyles.Left
        Me.Label110.AutoSize = True
        Me.Label110.Name = "Label110"
        Me.Label110.Text = "Abtastrate"
        '
        'CBSamp1
        '
        Me.CBSamp1.Name = "CBSamp1"
        '
        'CBSamp2
        '
        Me.CBSamp2.Name = "CBSamp2"
        '
        'CBSamp3
        '
        Me.CBSamp3.Name = "CBSamp3"
        '
        'CBSamp4
        '
        Me.CBSamp4.Name = "CBSamp4"
        '
        'Label111
        '
        Me.Label111.Anchor = AnchorStyles.Left
        Me.Label111.AutoSize = True
        Me.Label111.Name = "Label111"
        Me.Label111.Text = "Durchschlagtest"
        '
        'CBMSBDVT1
        '
        Me.CBMSBDVT1.Items.AddRange(New Object() {"On", "Off"})
        Me.CBMSBDVT1.Name = "CBMSBDVT1"
        '
        'CBMSBDVT2
        '
        Me.CBMSBDVT2.Items.AddRange(New Object() {"On", "Off"})
        Me.CBMSBDVT2.Name = "CBMSBDVT2"
        '
        'CBMSBDVT3
        '
        Me.CBMSBDVT3.Items.AddRange(New Object() {"On", "Off"})
        Me.CBMSBDVT3.Name = "CBMSBDVT3"
        '
        'CBMSBDVT4
        '
        Me.CBMSBDVT4.Items.AddRange(New Object() {"On", "Off"})
        Me.CBMSBDVT4.Name = "CBMSBDVT4"
        '
        'Label112
        '
        Me.Label112.Anchor = AnchorStyles.Left
        Me.Label112.AutoSize = True
        Me.Label112.Name = "Label112"
        Me.Label112.Text = "Sweep Start [V]"
        '
        'TBSVolt1
        '
        Me.TBSVolt1.Name = "TBSVolt1"
        '
        'TBSVolt2
        '
        Me.TBSVolt2.Name = "TBSVolt2"
        '
        'TBSVolt3
        '
        Me.TBSVolt3.Name = "TBSVolt3"
        '
        'TBSVolt4
        '
        Me.TBSVolt4.Name = "TBSVolt4"
        '
        'Label88
        '
        Me.Label88.Anchor = AnchorStyles.Left
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.Label88.Text = "Sweep Ende [V]"
        '
        'TBSEnd1
        '
        Me.TBSEnd1.Name = "TBSEnd1"
        '
        'TBSEnd2
        '
        Me.TBSEnd2.Name = "TBSEnd2"
        '
        'TBSEnd3
        '
        Me.TBSEnd3.Name = "TBSEnd3"
        '
        'TBSEnd4
        '
        Me.TBSEnd4.Name = "TBSEnd4"
        '
        'Label46
        '
        Me.Label46.Anchor = AnchorStyles.Left
        Me.Label46.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Sweep Schritt [V]"
        '
        'TBMSStep1
        '
        Me.TBMSStep1.Name = "TBMSStep1"
        '
        'TBMSStep2
        '
        Me.TBMSStep2.Name = "TBMSStep2"
        '
        'TBMSStep3
        '
        Me.TBMSStep3.Name = "TBMSStep3"
        '
        'TBMSStep4
        '
        Me.TBMSStep4.Name = "TBMSStep4"
        '
        'Label54
        '
        Me.Label54.Anchor = AnchorStyles.Left
        Me.Label54.AutoSize = True
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Durchschlag-Impulse"
        '
        'TBBDVI1
        '
        Me.TBBDVI1.Name = "TBBDVI1"
        '
        'TBBDVI2
        '
        Me.TBBDVI2.Name = "TBBDVI2"
        '
        'TBBDVI3
        '
        Me.TBBDVI3.Name = "TBBDVI3"
        '
        'TBBDVI4
        '
        Me.TBBDVI4.Name = "TBBDVI4"
        '
        'TPFunction
        '
        Me.TPFunction.Controls.Add(Me.TableLayoutPanel1)
        Me.TPFunction.Name = "TPFunction"
        Me.TPFunction.Text = "Funktionen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox12, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox18, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox7, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox16, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox17, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox8, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox9, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox13, 3, 1)
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.LBDisp)
        Me.GroupBox12.Dock = DockStyle.Fill
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "Display-Seite"
        '
        'LBDisp
        '
        Me.LBDisp.Dock = DockStyle.Fill
        Me.LBDisp.IntegralHeight = False
        Me.LBDisp.Name = "LBDisp"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBAon)
        Me.GroupBox1.Controls.Add(Me.RBAOFF)
        Me.GroupBox1.Controls.Add(Me.RBStd)
        Me.GroupBox1.Controls.Add(Me.RBTest)
        Me.GroupBox1.Controls.Add(Me.CBGrid)
        Me.GroupBox1.Controls.Add(Me.CBCor)
        Me.GroupBox1.Dock = DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Wellenanzeige"
        '
        'RBAon
        '
        Me.RBAon.Location = New Point(10, 20)
        Me.RBAon.Name = "RBAon"
        Me.RBAon.Text = "AON"
        '
        'RBAOFF
        '
        Me.RBAOFF.Location = New Point(10, 45)
        Me.RBAOFF.Name = "RBAOFF"
        Me.RBAOFF.Text = "AOFF"
        '
        'RBStd
        '
        Me.RBStd.Location = New Point(10, 70)
        Me.RBStd.Name = "RBStd"
        Me.RBStd.Text = "STD"
        '
        'RBTest
        '
        Me.RBTest.Location = New Point(10, 95)
        Me.RBTest.Name = "RBTest"
        Me.RBTest.Text = "TEST"
        '
        'CBGrid
        '
        Me.CBGrid.Location = New Point(150, 20)
        Me.CBGrid.Name = "CBGrid"
        Me.CBGrid.Text = "Raster"
        '
        'CBCor
        '
        Me.CBCor.Location = New Point(150, 45)
        Me.CBCor.Name = "CBCor"
        Me.CBCor.Text = "Corona"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBIW)
        Me.GroupBox2.Controls.Add(Me.RBBTEST)
        Me.GroupBox2.Dock = DockStyle.Fill
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Messfunktion"
        '
        'RBIW
        '
        Me.RBIW.Location = New Point(10, 20)
        Me.RBIW.Name = "RBIW"
        Me.RBIW.Text = "IW"
        '
        'RBBTEST
        '
        Me.RBBTEST.Location = New Point(10, 45)
        Me.RBBTEST.Name = "RBBTEST"
        Me.RBBTEST.Text = "BTEST"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.CBSON)
        Me.GroupBox18.Controls.Add(Me.BTSClear)
        Me.GroupBox18.Controls.Add(Me.BTSSave)
        Me.GroupBox18.Dock = DockStyle.Fill
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Text = "Statistik"
        '
        'CBSON
        '
        Me.CBSON.Location = New Point(10, 20)
        Me.CBSON.Name = "CBSON"
        Me.CBSON.Text = "Statistik ein"
        '
        'BTSClear
        '
        Me.BTSClear.Location = New Point(10, 50)
        Me.BTSClear.Name = "BTSClear"
        Me.BTSClear.Text = "CLEar"
        '
        'BTSSave
        '
        Me.BTSSave.Enabled = False
        Me.BTSSave.Location = New Point(95, 50)
        Me.BTSSave.Name = "BTSSave"
        Me.BTSSave.Text = "Speichern"
        '
        'GroupBox4
        '
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox4, 2)
        Me.GroupBox4.Controls.Add(Me.CBCOMP)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        Me.GroupBox4.Controls.Add(Me.GroupBox11)
        Me.GroupBox4.Controls.Add(Me.GroupBox14)
        Me.GroupBox4.Dock = DockStyle.Fill
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Komparator"
        '
        'CBCOMP
        '
        Me.CBCOMP.AutoSize = True
        Me.CBCOMP.Location = New Point(10, 20)
        Me.CBCOMP.Name = "CBCOMP"
        Me.CBCOMP.Text = "Komparator ein"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CBAreaS)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.TBRStart)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.TBRende)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Location = New Point(6, 48)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New Size(290, 74)
        Me.GroupBox5.Text = "Area"
        '
        'CBAreaS
        '
        Me.CBAreaS.Location = New Point(10, 18)
        Me.CBAreaS.Name = "CBAreaS"
        Me.CBAreaS.Text = "AREA"
        '
        'Label2
        '
        Me.Label2.Location = New Point(10, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(55, 15)
        Me.Label2.Text = "Start"
        '
        'TBRStart
        '
        Me.TBRStart.Location = New Point(70, 45)
        Me.TBRStart.Name = "TBRStart"
        Me.TBRStart.Size = New Size(70, 20)
        '
        'Label3
        '
        Me.Label3.Location = New Point(150, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(55, 15)
        Me.Label3.Text = "Ende"
        '
        'TBRende
        '
        Me.TBRende.Location = New Point(210, 45)
        Me.TBRende.Name = "TBRende"
        Me.TBRende.Size = New Size(70, 20)
        '
        'Label4
        '
        Me.Label4.Location = New Point(150, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(55, 15)
        Me.Label4.Text = "Grenze"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Point(210, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Size(70, 20)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.CBdiff)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.TBDStart)
        Me.GroupBox10.Controls.Add(Me.Label67)
        Me.GroupBox10.Controls.Add(Me.TBDEnde)
        Me.GroupBox10.Controls.Add(Me.Label68)
        Me.GroupBox10.Controls.Add(Me.TBDDiff)
        Me.GroupBox10.Location = New Point(6, 128)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New Size(290, 74)
        Me.GroupBox10.Text = "Zone (Differenz)"
        '
        'CBdiff
        '
        Me.CBdiff.Location = New Point(10, 18)
        Me.CBdiff.Name = "CBdiff"
        Me.CBdiff.Text = "DIFF"
        '
        'Label5
        '
        Me.Label5.Location = New Point(10, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(55, 15)
        Me.Label5.Text = "Start"
        '
        'TBDStart
        '
        Me.TBDStart.Location = New Point(70, 45)
        Me.TBDStart.Name = "TBDStart"
        Me.TBDStart.Size = New Size(70, 20)
        '
        'Label67
        '
        Me.Label67.Location = New Point(150, 48)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New Size(55, 15)
        Me.Label67.Text = "Ende"
        '
        'TBDEnde
        '
        Me.TBDEnde.Location = New Point(210, 45)
        Me.TBDEnde.Name = "TBDEnde"
        Me.TBDEnde.Size = New Size(70, 20)
        '
        'Label68
        '
        Me.Label68.Location = New Point(150, 21)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New Size(55, 15)
        Me.Label68.Text = "Grenze"
        '
        'TBDDiff
        '
        Me.TBDDiff.Location = New Point(210, 18)
        Me.TBDDiff.Name = "TBDDiff"
        Me.TBDDiff.Size = New Size(70, 20)
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CBcoron)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.TBCStart)
        Me.GroupBox11.Controls.Add(Me.Label70)
        Me.GroupBox11.Controls.Add(Me.TBCEnde)
        Me.GroupBox11.Controls.Add(Me.Label71)
        Me.GroupBox11.Controls.Add(Me.TBCdiff)
        Me.GroupBox11.Location = New Point(6, 208)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New Size(290, 74)
        Me.GroupBox11.Text = "Corona"
        '
        'CBcoron
        '
        Me.CBcoron.Location = New Point(10, 18)
        Me.CBcoron.Name = "CBcoron"
        Me.CBcoron.Text = "COR"
        '
        'Label69
        '
        Me.Label69.Location = New Point(10, 48)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New Size(55, 15)
        Me.Label69.Text = "Start"
        '
        'TBCStart
        '
        Me.TBCStart.Location = New Point(70, 45)
        Me.TBCStart.Name = "TBCStart"
        Me.TBCStart.Size = New Size(70, 20)
        '
        'Label70
        '
        Me.Label70.Location = New Point(150, 48)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New Size(55, 15)
        Me.Label70.Text = "Ende"
        '
        'TBCEnde
        '
        Me.TBCEnde.Location = New Point(210, 45)
        Me.TBCEnde.Name = "TBCEnde"
        Me.TBCEnde.Size = New Size(70, 20)
        '
        'Label71
        '
        Me.Label71.Location = New Point(150, 21)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New Size(55, 15)
        Me.Label71.Text = "Grenze"
        '
        'TBCdiff
        '
        Me.TBCdiff.Location = New Point(210, 18)
        Me.TBCdiff.Name = "TBCdiff"
        Me.TBCdiff.Size = New Size(70, 20)
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CBPhase)
        Me.GroupBox14.Controls.Add(Me.Label72)
        Me.GroupBox14.Controls.Add(Me.TBPos)
        Me.GroupBox14.Controls.Add(Me.Label74)
        Me.GroupBox14.Controls.Add(Me.TBPDiff)
        Me.GroupBox14.Location = New Point(6, 288)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New Size(290, 74)
        Me.GroupBox14.Text = "Phase"
        '
        'CBPhase
        '
        Me.CBPhase.Location = New Point(10, 18)
        Me.CBPhase.Name = "CBPhase"
        Me.CBPhase.Text = "PHAS"
        '
        'Label72
        '
        Me.Label72.Location = New Point(10, 48)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New Size(55, 15)
        Me.Label72.Text = "Position"
        '
        'TBPos
        '
        Me.TBPos.Location = New Point(70, 45)
        Me.TBPos.Name = "TBPos"
        Me.TBPos.Size = New Size(70, 20)
        '
        'Label74
        '
        Me.Label74.Location = New Point(150, 48)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New Size(55, 15)
        Me.Label74.Text = "Grenze"
        '
        'TBPDiff
        '
        Me.TBPDiff.Location = New Point(210, 45)
        Me.TBPDiff.Name = "TBPDiff"
        Me.TBPDiff.Size = New Size(70, 20)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TBSpannung)
        Me.GroupBox7.Controls.Add(Me.BtVolt)
        Me.GroupBox7.Controls.Add(Me.TBVoltantwort)
        Me.GroupBox7.Dock = DockStyle.Fill
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "Spannung [V]"
        '
        'TBSpannung
        '
        Me.TBSpannung.Location = New Point(10, 22)
        Me.TBSpannung.Name = "TBSpannung"
        Me.TBSpannung.Size = New Size(100, 20)
        '
        'BtVolt
        '
        Me.BtVolt.Location = New Point(120, 20)
        Me.BtVolt.Name = "BtVolt"
        Me.BtVolt.Text = "Abfragen"
        '
        'TBVoltantwort
        '
        Me.TBVoltantwort.Location = New Point(10, 52)
        Me.TBVoltantwort.Name = "TBVoltantwort"
        Me.TBVoltantwort.Size = New Size(100, 20)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CBSamp)
        Me.GroupBox6.Controls.Add(Me.BTSamplFrage)
        Me.GroupBox6.Controls.Add(Me.TBSampl)
        Me.GroupBox6.Controls.Add(Me.BTSMax)
        Me.GroupBox6.Controls.Add(Me.BTSMed)
        Me.GroupBox6.Controls.Add(Me.BTSmin)
        Me.GroupBox6.Dock = DockStyle.Fill
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Abtastrate"
        '
        'CBSamp
        '
        Me.CBSamp.Location = New Point(10, 22)
        Me.CBSamp.Name = "CBSamp"
        Me.CBSamp.Size = New Size(121, 20)
        '
        'BTSamplFrage
        '
        Me.BTSamplFrage.Location = New Point(140, 20)
        Me.BTSamplFrage.Name = "BTSamplFrage"
        Me.BTSamplFrage.Text = "Abfragen"
        '
        'TBSampl
        '
        Me.TBSampl.Location = New Point(10, 52)
        Me.TBSampl.Name = "TBSampl"
        Me.TBSampl.Size = New Size(121, 20)
        '
        'BTSMax
        '
        Me.BTSMax.Location = New Point(10, 82)
        Me.BTSMax.Name = "BTSMax"
        Me.BTSMax.Size = New Size(60, 23)
        Me.BTSMax.Text = "MAX"
        '
        'BTSMed
        '
        Me.BTSMed.Location = New Point(75, 82)
        Me.BTSMed.Name = "BTSMed"
        Me.BTSMed.Size = New Size(60, 23)
        Me.BTSMed.Text = "MED"
        '
        'BTSmin
        '
        Me.BTSmin.Location = New Point(140, 82)
        Me.BTSmin.Name = "BTSmin"
        Me.BTSmin.Size = New Size(60, 23)
        Me.BTSmin.Text = "MIN"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox16.Dock = DockStyle.Fill
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Text = "Impulsspannung"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label73, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TBIVolt, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.BTIMin, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.BTIMax, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label75, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label76, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TBISVolt, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label77, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TBIEVolt, 3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label78, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.TBIStep, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label82, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.TBIdelay, 3, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label79, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.TBIImp, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label80, 2, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.TBIEImp, 3, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label81, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.CBIadj, 1, 5)
        Me.TableLayoutPanel7.Dock = DockStyle.Fill
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 7
        '
        'Label73
        '
        Me.Label73.Anchor = AnchorStyles.Left
        Me.Label73.AutoSize = True
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "Spannung [V]"
        '
        'TBIVolt
        '
        Me.TBIVolt.Name = "TBIVolt"
        '
        'BTIMin
        '
        Me.BTIMin.Name = "BTIMin"
        Me.BTIMin.Text = "MIN"
        '
        'BTIMax
        '
        Me.BTIMax.Name = "BTIMax"
        Me.BTIMax.Text = "MAX"
        '
        'Label75
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.Label75, 4)
        Me.Label75.Anchor = AnchorStyles.Left
        Me.Label75.AutoSize = True
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "Durchschlag-Sweep"
        '
        'Label76
        '
        Me.Label76.Anchor = AnchorStyles.Left
        Me.Label76.AutoSize = True
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Start [V]"
        '
        'TBISVolt
        '
        Me.TBISVolt.Name = "TBISVolt"
        '
        'Label77
        '
        Me.Label77.Anchor = AnchorStyles.Left
        Me.Label77.AutoSize = True
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "Ende [V]"
        '
        'TBIEVolt
        '
        Me.TBIEVolt.Name = "TBIEVolt"
        '
        'Label78
        '
        Me.Label78.Anchor = AnchorStyles.Left
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "Schritt [V]"
        '
        'TBIStep
        '
        Me.TBIStep.Name = "TBIStep"
        '
        'Label82
        '
        Me.Label82.Anchor = AnchorStyles.Left
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.Label82.Text = "Verzögerung"
        '
        'TBIdelay
        '
        Me.TBIdelay.Name = "TBIdelay"
        '
        'Label79
        '
        Me.Label79.Anchor = AnchorStyles.Left
        Me.Label79.AutoSize = True
        Me.Label79.Name = "Label79"
        Me.Label79.Text = "Impulse"
        '
        'TBIImp
        '
        Me.TBIImp.Name = "TBIImp"
        '
        'Label80
        '
        Me.Label80.Anchor = AnchorStyles.Left
        Me.Label80.AutoSize = True
        Me.Label80.Name = "Label80"
        Me.Label80.Text = "Auswerte-Imp."
        '
        'TBIEImp
        '
        Me.TBIEImp.Name = "TBIEImp"
        '
        'Label81
        '
        Me.Label81.Anchor = AnchorStyles.Left
        Me.Label81.AutoSize = True
        Me.Label81.Name = "Label81"
        Me.Label81.Text = "Anpassung"
        '
        'CBIadj
        '
        Me.CBIadj.Name = "CBIadj"
        Me.CBIadj.Text = "Ein"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox3.Dock = DockStyle.Fill
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Standardwelle"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.RBscycl, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.RBOCYCL, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.RBOSAMP, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BTSTWFrage, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TBSWAVE, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.BTSTWTrigger, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.BTSTWChose, 1, 2)
        Me.TableLayoutPanel3.Dock = DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        '
        'Label1
        '
        Me.Label1.Anchor = AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Modus"
        '
        'RBscycl
        '
        Me.RBscycl.Name = "RBscycl"
        Me.RBscycl.Text = "SCYCL"
        '
        'RBOCYCL
        '
        Me.RBOCYCL.Name = "RBOCYCL"
        Me.RBOCYCL.Text = "OCYCL"
        '
        'RBOSAMP
        '
        Me.RBOSAMP.Name = "RBOSAMP"
        Me.RBOSAMP.Text = "OSAMP"
        '
        'BTSTWFrage
        '
        Me.BTSTWFrage.Name = "BTSTWFrage"
        Me.BTSTWFrage.Text = "Abfragen"
        '
        'TBSWAVE
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.TBSWAVE, 3)
        Me.TBSWAVE.Name = "TBSWAVE"
        '
        'BTSTWTrigger
        '
        Me.BTSTWTrigger.Name = "BTSTWTrigger"
        Me.BTSTWTrigger.Text = "Trigger"
        '
        'BTSTWChose
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.BTSTWChose, 2)
        Me.BTSTWChose.Name = "BTSTWChose"
        Me.BTSTWChose.Text = "Auswählen"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupBox17.Dock = DockStyle.Fill
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Text = "Wellenanpassung"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 5
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 32.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 17.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 17.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 17.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 17.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.BTMovel, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.BTMover, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.BTEXt1, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.BTEXt2, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.BTEXt4, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.BTEXt8, 4, 1)
        Me.TableLayoutPanel8.Dock = DockStyle.Fill
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        '
        'Label7
        '
        Me.Label7.Anchor = AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Verschieben"
        '
        'BTMovel
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.BTMovel, 2)
        Me.BTMovel.Name = "BTMovel"
        Me.BTMovel.Text = "LEFT"
        '
        'BTMover
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.BTMover, 2)
        Me.BTMover.Name = "BTMover"
        Me.BTMover.Text = "RIGHT"
        '
        'Label8
        '
        Me.Label8.Anchor = AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Dehnen (EXT)"
        '
        'BTEXt1
        '
        Me.BTEXt1.Name = "BTEXt1"
        Me.BTEXt1.Text = "1"
        '
        'BTEXt2
        '
        Me.BTEXt2.Name = "BTEXt2"
        Me.BTEXt2.Text = "2"
        '
        'BTEXt4
        '
        Me.BTEXt4.Name = "BTEXt4"
        Me.BTEXt4.Text = "4"
        '
        'BTEXt8
        '
        Me.BTEXt8.Name = "BTEXt8"
        Me.BTEXt8.Text = "8"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RBINT)
        Me.GroupBox8.Controls.Add(Me.RBEXT)
        Me.GroupBox8.Controls.Add(Me.RBBUS)
        Me.GroupBox8.Controls.Add(Me.RBMANUAL)
        Me.GroupBox8.Controls.Add(Me.BTTrigger)
        Me.GroupBox8.Dock = DockStyle.Fill
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "Trigger"
        '
        'RBINT
        '
        Me.RBINT.Location = New Point(10, 20)
        Me.RBINT.Name = "RBINT"
        Me.RBINT.Text = "INT"
        '
        'RBEXT
        '
        Me.RBEXT.Location = New Point(10, 45)
        Me.RBEXT.Name = "RBEXT"
        Me.RBEXT.Text = "EXT"
        '
        'RBBUS
        '
        Me.RBBUS.Location = New Point(10, 70)
        Me.RBBUS.Name = "RBBUS"
        Me.RBBUS.Text = "BUS"
        '
        'RBMANUAL
        '
        Me.RBMANUAL.Location = New Point(10, 95)
        Me.RBMANUAL.Name = "RBMANUAL"
        Me.RBMANUAL.Text = "MAN"
        '
        'BTTrigger
        '
        Me.BTTrigger.Location = New Point(150, 20)
        Me.BTTrigger.Name = "BTTrigger"
        Me.BTTrigger.Text = "Auslösen"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RBTDMin)
        Me.GroupBox9.Controls.Add(Me.RBTDMax)
        Me.GroupBox9.Controls.Add(Me.RBTDWert)
        Me.GroupBox9.Controls.Add(Me.TBTDWert)
        Me.GroupBox9.Dock = DockStyle.Fill
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Text = "Triggerverzögerung"
        '
        'RBTDMin
        '
        Me.RBTDMin.Location = New Point(10, 20)
        Me.RBTDMin.Name = "RBTDMin"
        Me.RBTDMin.Text = "MIN"
        '
        'RBTDMax
        '
        Me.RBTDMax.Location = New Point(10, 45)
        Me.RBTDMax.Name = "RBTDMax"
        Me.RBTDMax.Text = "MAX"
        '
        'RBTDWert
        '
        Me.RBTDWert.Location = New Point(10, 70)
        Me.RBTDWert.Name = "RBTDWert"
        Me.RBTDWert.Text = "Wert"
        '
        'TBTDWert
        '
        Me.TBTDWert.Location = New Point(120, 70)
        Me.TBTDWert.Name = "TBTDWert"
        '
        'GroupBox13
        '
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox13, 3)
        Me.GroupBox13.Controls.Add(Me.ListBox1)
        Me.GroupBox13.Controls.Add(Me.Button4)
        Me.GroupBox13.Controls.Add(Me.TBAntwort)
        Me.GroupBox13.Controls.Add(Me.Button3)
        Me.GroupBox13.Controls.Add(Me.TBSenden)
        Me.GroupBox13.Dock = DockStyle.Fill
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Text = "Befehle"
        '
        'ListBox1
        '
        Me.ListBox1.Dock = DockStyle.Fill
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Name = "ListBox1"
        '
        'Button4
        '
        Me.Button4.Dock = DockStyle.Top
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Abfragen"
        '
        'TBAntwort
        '
        Me.TBAntwort.Dock = DockStyle.Top
        Me.TBAntwort.Name = "TBAntwort"
        '
        'Button3
        '
        Me.Button3.Dock = DockStyle.Top
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Senden"
        '
        'TBSenden
        '
        Me.TBSenden.Dock = DockStyle.Top
        Me.TBSenden.Name = "TBSenden"
        '
        'TPWave
        '
        Me.TPWave.Controls.Add(Me.TChart1)
        Me.TPWave.Controls.Add(Me.TableLayoutPanel2)
        Me.TPWave.Controls.Add(Me.ToolStrip2)
        Me.TPWave.Name = "TPWave"
        Me.TPWave.Text = "Wellenform analysieren"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New ToolStripItem() {Me.TSB3SWave, Me.TSB3TWave, Me.TSTBFak, Me.TSTBnull, Me.RSBExcel})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'TSB3SWave
        '
        Me.TSB3SWave.Name = "TSB3SWave"
        Me.TSB3SWave.Text = "Standardwelle"
        '
        'TSB3TWave
        '
        Me.TSB3TWave.Name = "TSB3TWave"
        Me.TSB3TWave.Text = "Testwelle"
        '
        'TSTBFak
        '
        Me.TSTBFak.Name = "TSTBFak"
        Me.TSTBFak.TextBox.MinimumSize = New Size(60, 0)
        Me.TSTBFak.ToolTipText = "Faktor"
        '
        'TSTBnull
        '
        Me.TSTBnull.Name = "TSTBnull"
        Me.TSTBnull.TextBox.MinimumSize = New Size(60, 0)
        Me.TSTBnull.ToolTipText = "Nullpunkt"
        '
        'RSBExcel
        '
        Me.RSBExcel.Name = "RSBExcel"
        Me.RSBExcel.Text = "Export"
        '
        'TChart1
        '
        Me.TChart1.Series.Add(Me.Line1)
        Me.TChart1.Series.Add(Me.Line2)
        Me.TChart1.Tools.Add(Me.ColorLine1)
        Me.TChart1.Tools.Add(Me.ColorLine2)
        Me.TChart1.Tools.Add(Me.ColorLine3)
        Me.TChart1.Tools.Add(Me.ColorLine4)
        Me.TChart1.Dock = DockStyle.Fill
        Me.TChart1.Name = "TChart1"
        '
        'Line1
        '
        Me.Line1.Color = Color.Blue
        '
        'Line2
        '
        Me.Line2.Color = Color.Red
        '
        'ColorLine1
        '
        Me.ColorLine1.Axis = Me.TChart1.Axes.Bottom
        Me.ColorLine1.Color = Color.Green
        '
        'ColorLine2
        '
        Me.ColorLine2.Axis = Me.TChart1.Axes.Bottom
        Me.ColorLine2.Color = Color.DarkOrange
        '
        'ColorLine3
        '
        Me.ColorLine3.Axis = Me.TChart1.Axes.Left
        Me.ColorLine3.Color = Color.Green
        '
        'ColorLine4
        '
        Me.ColorLine4.Axis = Me.TChart1.Axes.Left
        Me.ColorLine4.Color = Color.DarkOrange
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TBWSP, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label34, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TBWTime, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TBEHzeit, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TBWSAmp, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TBEHsam, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TBMVlow, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TBMVU, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TBMFS, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TBMFE, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TBMTS, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TBMTE, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label118, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox1, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label51, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.TBPstan, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.TBPTest, 2, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label36, 3, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label38, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.Label42, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.TBSx, 1, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Label43, 0, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.TBEx, 1, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.TBCursorTime, 1, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.TBCursorTimeEh, 2, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.Label31, 0, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.TBCursorFreq, 1, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.TBCursorFreqEh, 2, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.TBSWSy, 1, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.Label39, 3, 16)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.TBSWEy, 1, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.Label40, 3, 17)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 18)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox3, 1, 18)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 3, 18)
        Me.TableLayoutPanel2.Controls.Add(Me.Label41, 0, 19)
        Me.TableLayoutPanel2.Controls.Add(Me.Label30, 0, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.TBCx, 1, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.TBCy, 2, 20)
        Me.TableLayoutPanel2.Controls.Add(Me.Label44, 0, 21)
        Me.TableLayoutPanel2.Dock = DockStyle.Right
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 23
        Me.TableLayoutPanel2.Size = New Size(370, 800)
        '
        'Label9
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label9, 4)
        Me.Label9.Anchor = AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Wellenwerte"
        '
        'Label20
        '
        Me.Label20.Anchor = AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Spitzenspannung"
        '
        'TBWSP
        '
        Me.TBWSP.Name = "TBWSP"
        '
        'Label34
        '
        Me.Label34.Anchor = AnchorStyles.Left
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "V"
        '
        'Label12
        '
        Me.Label12.Anchor = AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Messzeit"
        '
        'TBWTime
        '
        Me.TBWTime.Name = "TBWTime"
        '
        'TBEHzeit
        '
        Me.TBEHzeit.Name = "TBEHzeit"
        '
        'Label13
        '
        Me.Label13.Anchor = AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Abtastrate"
        '
        'TBWSAmp
        '
        Me.TBWSAmp.Name = "TBWSAmp"
        '
        'TBEHsam
        '
        Me.TBEHsam.Name = "TBEHsam"
        '
        'Label18
        '
        Me.Label18.Anchor = AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Spannung unten / oben"
        '
        'TBMVlow
        '
        Me.TBMVlow.Name = "TBMVlow"
        '
        'TBMVU
        '
        Me.TBMVU.Name = "TBMVU"
        '
        'Label35
        '
        Me.Label35.Anchor = AnchorStyles.Left
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "V"
        '
        'Label17
        '
        Me.Label17.Anchor = AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Frequenz Start / Ende"
        '
        'TBMFS
        '
        Me.TBMFS.Name = "TBMFS"
        '
        'TBMFE
        '
        Me.TBMFE.Name = "TBMFE"
        '
        'Label19
        '
        Me.Label19.Anchor = AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Zeit Start / Ende"
        '
        'TBMTS
        '
        Me.TBMTS.Name = "TBMTS"
        '
        'TBMTE
        '
        Me.TBMTE.Name = "TBMTE"
        '
        'Label21
        '
        Me.Label21.Anchor = AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Bemerkung"
        '
        'TextBox2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox2, 2)
        Me.TextBox2.Name = "TextBox2"
        '
        'Label22
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label22, 4)
        Me.Label22.Anchor = AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Vergleich"
        '
        'Label118
        '
        Me.Label118.Anchor = AnchorStyles.Left
        Me.Label118.AutoSize = True
        Me.Label118.Name = "Label118"
        Me.Label118.Text = "Kurve"
        '
        'ComboBox1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.ComboBox1, 2)
        Me.ComboBox1.Items.AddRange(New Object() {"Coil 1", "Coil 2", "Coil 3", "Coil 4", "CSV-Datei laden…"})
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label51
        '
        Me.Label51.Anchor = AnchorStyles.Left
        Me.Label51.AutoSize = True
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Peak Standard / Test"
        '
        'TBPstan
        '
        Me.TBPstan.Name = "TBPstan"
        '
        'TBPTest
        '
        Me.TBPTest.Name = "TBPTest"
        '
        'Label36
        '
        Me.Label36.Anchor = AnchorStyles.Left
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "V"
        '
        'Label38
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label38, 4)
        Me.Label38.Anchor = AnchorStyles.Left
        Me.Label38.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Cursorlinien"
        '
        'Label42
        '
        Me.Label42.Anchor = AnchorStyles.Left
        Me.Label42.AutoSize = True
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Start:"
        '
        'TBSx
        '
        Me.TBSx.Name = "TBSx"
        '
        'Label43
        '
        Me.Label43.Anchor = AnchorStyles.Left
        Me.Label43.AutoSize = True
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Ende:"
        '
        'TBEx
        '
        Me.TBEx.Name = "TBEx"
        '
        'Label14
        '
        Me.Label14.Anchor = AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Zeitdifferenz"
        '
        'TBCursorTime
        '
        Me.TBCursorTime.Name = "TBCursorTime"
        '
        'TBCursorTimeEh
        '
        Me.TBCursorTimeEh.Name = "TBCursorTimeEh"
        '
        'Label31
        '
        Me.Label31.Anchor = AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Frequenz"
        '
        'TBCursorFreq
        '
        Me.TBCursorFreq.Name = "TBCursorFreq"
        '
        'TBCursorFreqEh
        '
        Me.TBCursorFreqEh.Name = "TBCursorFreqEh"
        '
        'Label10
        '
        Me.Label10.Anchor = AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Amplitude Start"
        '
        'TBSWSy
        '
        Me.TBSWSy.Name = "TBSWSy"
        '
        'Label39
        '
        Me.Label39.Anchor = AnchorStyles.Left
        Me.Label39.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "V"
        '
        'Label15
        '
        Me.Label15.Anchor = AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Amplitude Ende"
        '
        'TBSWEy
        '
        Me.TBSWEy.Name = "TBSWEy"
        '
        'Label40
        '
        Me.Label40.Anchor = AnchorStyles.Left
        Me.Label40.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "V"
        '
        'Label16
        '
        Me.Label16.Anchor = AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Amplitudendifferenz"
        '
        'TextBox3
        '
        Me.TextBox3.Name = "TextBox3"
        '
        'Label11
        '
        Me.Label11.Anchor = AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "V"
        '
        'Label41
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label41, 4)
        Me.Label41.Anchor = AnchorStyles.Left
        Me.Label41.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Mausposition"
        '
        'Label30
        '
        Me.Label30.Anchor = AnchorStyles.Left
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "X / Y"
        '
        'TBCx
        '
        Me.TBCx.Name = "TBCx"
        '
        'TBCy
        '
        Me.TBCy.Name = "TBCy"
        '
        'Label44
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label44, 4)
        Me.Label44.Anchor = AnchorStyles.Left
        Me.Label44.AutoSize = True
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Cursorlinien mit der Maus im Diagramm ziehen"
        '
        'TPMessreihe
        '
        Me.TPMessreihe.Controls.Add(Me.TableLayoutPanel4)
        Me.TPMessreihe.Name = "TPMessreihe"
        Me.TPMessreihe.Text = "Messreihe"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label121, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TBPrüfling, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label122, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TBPrüfer, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label123, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TBBatch, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label53, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.TBPLSerNr, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label126, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.TestPieceSerialNoTextBox, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label124, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.TBPrüfgerät, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label125, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.DeviceSerialNumberTextBox, 1, 6)
        Me.TableLayoutPanel4.Dock = DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 8
        '
        'Label121
        '
        Me.Label121.Anchor = AnchorStyles.Left
        Me.Label121.AutoSize = True
        Me.Label121.Name = "Label121"
        Me.Label121.Text = "Prüfling"
        '
        'TBPrüfling
        '
        Me.TBPrüfling.Dock = DockStyle.Fill
        Me.TBPrüfling.Name = "TBPrüfling"
        '
        'Label122
        '
        Me.Label122.Anchor = AnchorStyles.Left
        Me.Label122.AutoSize = True
        Me.Label122.Name = "Label122"
        Me.Label122.Text = "Prüfer"
        '
        'TBPrüfer
        '
        Me.TBPrüfer.Dock = DockStyle.Fill
        Me.TBPrüfer.Name = "TBPrüfer"
        '
        'Label123
        '
        Me.Label123.Anchor = AnchorStyles.Left
        Me.Label123.AutoSize = True
        Me.Label123.Name = "Label123"
        Me.Label123.Text = "Auftrag (Batch)"
        '
        'TBBatch
        '
        Me.TBBatch.Dock = DockStyle.Fill
        Me.TBBatch.Name = "TBBatch"
        '
        'Label53
        '
        Me.Label53.Anchor = AnchorStyles.Left
        Me.Label53.AutoSize = True
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "Serien-Nr. Los"
        '
        'TBPLSerNr
        '
        Me.TBPLSerNr.Dock = DockStyle.Fill
        Me.TBPLSerNr.Name = "TBPLSerNr"
        '
        'Label126
        '
        Me.Label126.Anchor = AnchorStyles.Left
        Me.Label126.AutoSize = True
        Me.Label126.Name = "Label126"
        Me.Label126.Text = "Serien-Nr. Prüfstück"
        '
        'TestPieceSerialNoTextBox
        '
        Me.TestPieceSerialNoTextBox.Dock = DockStyle.Fill
        Me.TestPieceSerialNoTextBox.Name = "TestPieceSerialNoTextBox"
        '
        'Label124
        '
        Me.Label124.Anchor = AnchorStyles.Left
        Me.Label124.AutoSize = True
        Me.Label124.Name = "Label124"
        Me.Label124.Text = "Prüfgerät"
        '
        'TBPrüfgerät
        '
        Me.TBPrüfgerät.Dock = DockStyle.Fill
        Me.TBPrüfgerät.Name = "TBPrüfgerät"
        '
        'Label125
        '
        Me.Label125.Anchor = AnchorStyles.Left
        Me.Label125.AutoSize = True
        Me.Label125.Name = "Label125"
        Me.Label125.Text = "Serien-Nr. Prüfgerät"
        '
        'DeviceSerialNumberTextBox
        '
        Me.DeviceSerialNumberTextBox.Dock = DockStyle.Fill
        Me.DeviceSerialNumberTextBox.Name = "DeviceSerialNumberTextBox"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.DeviceInfoLabel, Me.TSPB, Me.ToolStripStatusLabel2, Me.TSSFile})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'DeviceInfoLabel
        '
        Me.DeviceInfoLabel.Name = "DeviceInfoLabel"
        Me.DeviceInfoLabel.Text = "Kein Gerät"
        '
        'TSPB
        '
        Me.TSPB.Name = "TSPB"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "Messreihe:"
        '
        'TSSFile
        '
        Me.TSSFile.Name = "TSSFile"
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add("Ein", My.Resources.Resources.TRFFC10A)
        Me.ImageList1.Images.Add("Aus", My.Resources.Resources.TRFFC10C)
        '
        'Timer1
        '
        '
        'SaveFileDialog1
        '
        '
        'ToolTip1
        '
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(1264, 985)
        Me.Controls.Add(Me.TC1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "DorleNex"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TC1.ResumeLayout(False)
        Me.TBMEAS.ResumeLayout(False)
        Me.TBMEAS.PerformLayout()
        Me.TSBTabelle.ResumeLayout(False)
        Me.TSBTabelle.PerformLayout()
        Me.CurrentTableLayout.ResumeLayout(False)
        Me.CurrentTableLayout.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TBMSetup.ResumeLayout(False)
        Me.MainTableLayout.ResumeLayout(False)
        Me.MainTableLayout.PerformLayout()
        Me.TPFunction.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.TPWave.ResumeLayout(False)
        Me.TPWave.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TPMessreihe.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents TSBEnde As ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeviceInfoLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TSBLaden As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TSBfromUnit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBSpeichern As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TSBtoUnit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TSBLocal As ToolStripButton
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TSMEnd As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MDisp As ToolStripMenuItem
    Friend WithEvents MDMeas As ToolStripMenuItem
    Friend WithEvents MDMeasSetup As ToolStripMenuItem
    Friend WithEvents MDIntern As ToolStripMenuItem
    Friend WithEvents MDExtern As ToolStripMenuItem
    Friend WithEvents MDSystem As ToolStripMenuItem
    Friend WithEvents MDIO As ToolStripMenuItem
    Friend WithEvents MDAbout As ToolStripMenuItem
    Friend WithEvents TPFunction As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents LBDisp As ListBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CBCor As CheckBox
    Friend WithEvents CBGrid As CheckBox
    Friend WithEvents RBAOFF As RadioButton
    Friend WithEvents RBTest As RadioButton
    Friend WithEvents RBStd As RadioButton
    Friend WithEvents RBAon As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RBBTEST As RadioButton
    Friend WithEvents RBIW As RadioButton
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents CBCOMP As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TBRende As TextBox
    Friend WithEvents TBRStart As TextBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents TBVoltantwort As TextBox
    Friend WithEvents BtVolt As Button
    Friend WithEvents TBSpannung As TextBox
    Friend WithEvents CBAreaS As CheckBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents TBDDiff As TextBox
End Class
