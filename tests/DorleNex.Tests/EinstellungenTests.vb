''' <summary>
''' The settings of the function and setup tabs through Form1's handlers with SP1 on the device
''' stand-in: the commands each sends (ListBox1 logs them), what the device then answers and what
''' the window shows; then the rules these handlers share. Each test puts the device back as it
''' found it.
''' </summary>
<Collection("Programm")>
Public Class EinstellungenTests
    ''' <summary>
    ''' The form comes from the shared ProgrammStart fixture, so every test works on the same window
    ''' and the same device state that the other tests of the "Programm" collection leave behind.
    ''' </summary>
    Private ReadOnly F As DorleNex.Form1

    Public Sub New(ByVal p As ProgrammStart)
        F = p.Form
    End Sub

    ''' <summary>The lines ListBox1 gains while a runs on the UI thread.</summary>
    Private Function Gesendet(ByVal a As Action) As List(Of String)
        ' The result is whatever lies past the count taken before a runs, so lines logged before
        ' the action are left out; a step that logs several lines yields them all in order.
        Return Ui(Function()
                      Dim n As Integer = F.ListBox1.Items.Count
                      a()
                      Return F.ListBox1.Items.Cast(Of Object).Skip(n).Select(Function(x) CStr(x)).ToList()
                  End Function)
    End Function

    ''' <summary>A text box of Form1 by name.</summary>
    Private Function Feld(ByVal Name As String) As TextBox
        ' Designer controls are non-public instance properties of Form1, hence the binding flags;
        ' IgnoreCase lets a name such as "TBRende" match however the property is cased. A name
        ' that matches no property makes GetProperty return Nothing, and GetValue then throws.
        Return CType(F.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase).GetValue(F), TextBox)
    End Function

    ''' <summary>Types a text into a box of Form1 and presses Enter there.</summary>
    Private Sub Tippen(ByVal Box As String, ByVal Text As String)
        ' The text is set before Enter, so a handler that reads the box when Enter is pressed sees
        ' the new value.
        Feld(Box).Text = Text
        Enter(Feld(Box))
    End Sub

    Private Sub Klick(ByVal c As Object)
        Ereignis(c, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>The device's answer in the window of coil n (0: the current window).</summary>
    Private Function Frage(ByVal Befehl As String, Optional ByVal Kunr As Integer = 0) As String
        ' With Kunr > 0 the window of that coil is selected first and stays selected afterwards,
        ' so later calls without Kunr are answered in that coil's window too.
        Return Ui(Function()
                      If Kunr > 0 Then F.Schreiben("MWIN:CWIN " & Fenster(Kunr))
                      Return F.Abfragen(Befehl)
                  End Function)
    End Function

    Private Function Fenster(ByVal Kunr As Integer) As String
        ' Kunr is 1-based into CBCurcoil1's items, which change with the coil type: after "Two
        ' Coil" they are "AB" and "CD", so Fenster(2) gives "CD".
        Return Ui(Function() CStr(F.CBCurcoil1.Items(Kunr - 1)))
    End Function

    <Fact>
    Public Sub LesenHoltJedeSpuleAusIhremFenster()
        ' Coil 2 gets a range that no other coil has, and the device is left in coil 1's window,
        ' so reading must select coil 2's window itself to fetch 123,4567.
        Senden("MWIN:CWIN " & Fenster(2), "COMP:AREA:RANGE 123,4567", "MWIN:CWIN " & Fenster(1))
        Try
            ' Wahl > 0 means something was logged before coil 2's window was selected, and the
            ' query answer must come after that selection to belong to coil 2.
            Dim l = Gesendet(Sub() Klick(F.TSBLesen))
            Dim Wahl As Integer = l.IndexOf("MWIN:CWIN " & Fenster(2))
            Assert.True(l.IndexOf("MWIN:CWIN " & Fenster(1)) >= 0 AndAlso Wahl > 0)
            Assert.True(l.IndexOf("-> COMP:AREA:RANG? <-123,4567;") > Wahl)
            ' The answer "123,4567;" is split at the comma into the start and end boxes of coil 2.
            Assert.Equal({"123", "4567"}, Ui(Function() {F.TBAStart2.Text, F.TBAEnde2.Text}))
            ' Coil 1's box must not show coil 2's start, which would happen if the answer landed
            ' in the wrong coil's boxes.
            Assert.NotEqual("123", Ui(Function() F.TBAStart1.Text))
        Finally
            Senden("MWIN:CWIN " & Fenster(2), "COMP:AREA:RANGE 10,6000", "MWIN:CWIN " & Fenster(1))
        End Try
    End Sub

    <Fact>
    Public Sub WellenanzeigeRasterCoronaMessfunktionStatistik()
        ' The grid and corona answers are kept so that they can be sent back as they came
        ' ("DISP:GRID " plus the answer).
        Dim Vorher = {Frage("DISP:GRID?"), Frage("DISP:COR?")}
        Dim l = Gesendet(Sub()
                             F.RBStd.Checked = True
                             F.RBAon.Checked = True
                             F.CBGrid.Checked = True
                             F.CBGrid.Checked = False
                             F.CBCor.Checked = True
                             F.CBCor.Checked = False
                             F.RBBTEST.Checked = True
                             F.CBSON.Checked = True
                             Klick(F.BTSClear)
                         End Sub)
        ' Take(2) checks that each radio button sends its command as soon as it is checked and
        ' that nothing is logged before these two.
        Assert.Equal({"DISP:WAVE STD", "DISP:WAVE AON"}, l.Take(2))
        Assert.Contains("MFUNC BTEST", l)
        ' The statistics switch and the clear button are the last two actions, so their lines must
        ' close the log in that order.
        Assert.Equal({"STAT:STAT ON", "STAT:CLEar"}, l.Skip(l.Count - 2))
        ' A count of "0;" after STAT:CLEar shows the clear reached the device.
        Assert.Equal({"AON", "BTEST", "On", "0;"}, {Frage("DISP:WAVE?"), Frage("MFUNC?"), Frage("STAT:STAT?"), Frage("STAT:COUN?")})
        Assert.Equal({"Off", "Off"}, {Frage("DISP:GRID?"), Frage("DISP:COR?")})
        ' The wave display goes back to RBIW and statistics off, and the grid and corona are
        ' restored from their earlier answers.
        Ui(Sub()
               F.RBIW.Checked = True
               F.CBSON.Checked = False
           End Sub)
        Senden("DISP:GRID " & Vorher(0), "DISP:COR " & Vorher(1))
    End Sub

    <Fact>
    Public Sub KomparatorSchalterBereicheUndPhasenposition()
        ' Coil 1 is made current so that the phase position, which selects the current window,
        ' goes to coil 1.
        Ui(Sub() Klick(F.BTCur1))
        Try
            Dim l = Gesendet(Sub()
                                 F.CBCOMP.Checked = True
                                 F.CBAreaS.Checked = True
                                 F.CBPhase.Checked = True
                                 F.CBPhase.Checked = False
                                 ' The start box gets no Enter; only Enter in the end box sends
                                 ' the range, with start and end read together, written as "100,
                                 ' 5000" and followed by DISP:PAGE MSETUP.
                                 F.TBRStart.Text = "100"
                                 Tippen("TBRende", "5000")
                                 F.TBDStart.Text = "200"
                                 Tippen("TBDEnde", "3000")
                                 F.TBCStart.Text = "300"
                                 Tippen("TBCEnde", "4000")
                                 ' The phase position is the only step here that selects a window
                                 ' first, and its select line is spelt "MWIND:CWIN".
                                 Tippen("TBPos", "7")
                             End Sub)
            Assert.Equal({"COMP:STAT ON", "COMP:AREA:STAT ON", "COMP:PHAS:STAT ON", "COMP:PHAS:STAT OFF",
                          "COMP:AREA:RANGE 100, 5000", "DISP:PAGE MSETUP", "COMP:DIFF:RANGE 200, 3000", "DISP:PAGE MSETUP",
                          "COMP:COR:RANGE 300, 4000", "DISP:PAGE MSETUP", "MWIND:CWIN " & Fenster(1), "COMP:PHAS:POS 7", "DISP:PAGE MSETUP"}, l)
            ' The device answers a range without the space and with a trailing semicolon: "100,
            ' 5000" comes back as "100,5000;".
            Assert.Equal({"Off", "100,5000;", "200,3000;", "300,4000;", "7;"},
                         {Frage("COMP:PHAS:STAT?"), Frage("COMP:AREA:RANG?"), Frage("COMP:DIFF:RANG?"), Frage("COMP:COR:RANG?"), Frage("COMP:PHAS:POS?")})
            ' Kept in the device's spelling, which the test evaluation reads.
            Dim c = DorleNex.MLMSerie.Comperators(1)
            ' Comperators is indexed by coil number, so entry 1 holds coil 1's comparator, area
            ' and phase switches as the checkboxes left them.
            Assert.Equal({"On", "On", "Off"}, {c.State, c.AreaState, c.PhaState})
        Finally
            Senden("COMP:PHAS:STAT ON", "COMP:AREA:RANGE 10,6000", "COMP:DIFF:RANGE 10,6000", "COMP:COR:RANGE 10,6000", "COMP:PHAS:POS 3")
        End Try
    End Sub

    <Fact>
    Public Sub ImpulsspannungSweepImpulseVerzögerung()
        Ui(Sub() Klick(F.BTCur1))
        Try
            Dim l = Gesendet(Sub()
                                 ' KeyDown with D0 instead of Enter must send nothing: the first
                                 ' expected line comes from the Enter after "1500".
                                 F.TBSpannung.Text = "150"
                                 Ereignis(F.TBSpannung, "KeyDown", New KeyEventArgs(Keys.D0))
                                 Tippen("TBSpannung", "1500")
                                 ' BtVolt queries "VOLT ?" and shows the answer 1500 as "1500V" in
                                 ' TBSpannung.
                                 Klick(F.BtVolt)
                                 Klick(F.BTIMin)
                                 Klick(F.BTIMax)
                                 ' End and step get no Enter; Enter in the start box sends the
                                 ' sweep as start,end,step and then logs its query answer.
                                 F.TBIEVolt.Text = "1500"
                                 F.TBIStep.Text = "100"
                                 Tippen("TBISVolt", "500")
                                 ' Each impulse count selects coil 1's window before its command;
                                 ' the delay after them is sent without a window select.
                                 Tippen("TBIImp", "5")
                                 Tippen("TBIEImp", "2")
                                 Tippen("TBIdelay", "4")
                             End Sub)
            Assert.Equal({"IVOLT:VOLT 1500", "-> VOLT ? <-1500", "IVOLT:VOLT MIN", "IVOLT:VOLT MAX", "IVOLT:BVOLT 500,1500,100", "-> IVOLT:BVOLT? <-500,1500,100;",
                          "MWIN:CWIN " & Fenster(1), "IVOLT:TIMP 5", "MWIN:CWIN " & Fenster(1), "IVOLT:EIMP 2", "IVOLT:DTIME 4"}, l)
            Assert.Equal({"1500V", "5000"}, Ui(Function() {F.TBSpannung.Text, F.TBIVolt.Text}))
            ' After BTIMax the voltage query answers 5000, so the MAX command overrode the 1500
            ' set before it.
            Assert.Equal({"5000;", "5;", "2;", "4;"}, {Frage("IVOLT:VOLT?"), Frage("IVOLT:TIMP?"), Frage("IVOLT:EIMP?"), Frage("IVOLT:DTIME?")})
        Finally
            Senden("IVOLT:VOLT 1000", "IVOLT:BVOLT 500,1000,100", "IVOLT:TIMP 3", "IVOLT:EIMP 1", "IVOLT:DTIME 1")
        End Try
    End Sub

    <Fact>
    Public Sub TriggerquelleVerzögerungUndAuslösen()
        Dim l = Gesendet(Sub()
                             F.RBEXT.Checked = True
                             F.RBTDMin.Checked = True
                             ' The value is set while RBTDMin is checked; checking RBTDWert
                             ' afterwards sends "TRIG:DELay 12", so the value is read when that
                             ' button is checked.
                             F.TBTDWert.Text = "12"
                             F.RBTDWert.Checked = True
                         End Sub)
        Assert.Contains("TRIG:SOUR EXT", l)
        Assert.Contains("TRIG:DELay 12", l)
        Assert.Equal({"EXT", "12;"}, {Frage("TRIG:SOUR?"), Frage("TRIG:DEL?")})
        ' BTTrigger switches the source to BUS and then triggers; RBTDMin and RBINT then put the
        ' delay back to 0 and the source back to INT, as the following queries check.
        l = Gesendet(Sub()
                         Klick(F.BTTrigger)
                         F.RBTDMin.Checked = True
                         F.RBINT.Checked = True
                     End Sub)
        Assert.Equal({"TRIG:SOUR BUS", "TRIG"}, l.Take(2))
        Assert.Equal({"INT", "0;"}, {Frage("TRIG:SOUR?"), Frage("TRIG:DEL?")})
    End Sub

    <Fact>
    Public Sub AbtastrateAbfragenStufenUndListe()
        Ui(Sub() Klick(F.BTCur1))
        Dim l = Gesendet(Sub()
                             ' BTSMax and BTSamplFrage both query the rate; the second query is
                             ' logged with two spaces before the answer, and the expected list
                             ' keeps them.
                             Klick(F.BTSMax)
                             Klick(F.BTSamplFrage)
                             ' Choosing "500k" in CBSamp sends RATE1 with "Sa/s" appended.
                             F.CBSamp.SelectedIndex = F.CBSamp.Items.IndexOf("500k")
                         End Sub)
        Assert.Equal({"SRATE:EXTend MAX", "-> SRATE:RATE? <-100MSa/s", "-> SRATE:RATE?  <-100MSa/s", "SRATE:RATE1 500kSa/s"}, l)
        Assert.Equal("100MSa/s", Ui(Function() F.TBSampl.Text))
        Assert.Equal("500kSa/s", Frage("SRATE:RATE1?"))
        ' BTSMed is the medium step: 10MSa/s where BTSMax gave 100MSa/s.
        l = Gesendet(Sub() Klick(F.BTSMed))
        Assert.Equal({"SRATE:EXTend MED", "-> SRATE:RATE? <-10MSa/s"}, l)
    End Sub

    <Fact>
    Public Sub StandardwellenModusUndWellenanpassung()
        Dim l = Gesendet(Sub()
                             ' Each mode button sends its mode and the query button logs the
                             ' answer; TBSWAVE keeps the last answer, OCYCL.
                             F.RBscycl.Checked = True
                             Klick(F.BTSTWFrage)
                             F.RBOCYCL.Checked = True
                             Klick(F.BTSTWFrage)
                             Klick(F.BTSTWTrigger)
                             Klick(F.BTSTWChose)
                             Klick(F.BTEXt2)
                             Klick(F.BTEXt8)
                             Klick(F.BTMovel)
                             Klick(F.BTEXt1)
                         End Sub)
        Assert.Equal({"SWAVE:SMODE SCYCL", "-> SWAVE:SMODE? <-SCYCL", "SWAVE:SMODE OCYCL", "-> SWAVE:SMODE? <-OCYCL", "SWAVE:TRIG", "SWAVE:CHO",
                      "WADJ:EXT 2", "WADJ:EXT 8", "WADJ:MOVE LEFT", "WADJ:EXT 1"}, l)
        Assert.Equal("OCYCL", Ui(Function() F.TBSWAVE.Text))
        Assert.Equal({"1", "LEFT"}, {Frage("WADJ:EXT?"), Frage("WADJ:MOVE?")})
        ' Only the move is put back; the extension is already 1 from the last click.
        Senden("WADJ:MOVE 0")
    End Sub

    <Fact>
    Public Sub WicklungstypPrüffensterUndModi()
        ' The coil type and the test window are kept to be chosen again in Finally.
        Dim Typ As String = Ui(Function() F.CBCoityp.Text), Prüf As String = Frage("MWIN:TWIN?")
        ' Selects by item text; a text not in the list gives IndexOf -1 and so clears the
        ' selection.
        Dim Wählen = Sub(c As ComboBox, t As String) c.SelectedIndex = c.Items.IndexOf(t)
        Try
            Dim l = Gesendet(Sub() Wählen(F.CBCoityp, "Four Coil"))
            Assert.Contains("MWIN:WTYP 4Coil", l)
            ' With four coils columns 4 and 10 of MainTableLayout are 12.5 wide and the fourth
            ' coil button reads "DG".
            Assert.Equal({12.5F, 12.5F, "DG"}, Ui(Function() New Object() {F.MainTableLayout.ColumnStyles(4).Width, F.MainTableLayout.ColumnStyles(10).Width, F.BTCur4.Text}))
            l = Gesendet(Sub()
                             ' Coil 4 is current when the type changes to two coils; the coil 2
                             ' range entered afterwards must select window "CD", the third line
                             ' from the end, before its range and page lines.
                             Klick(F.BTCur4)
                             Wählen(F.CBCoityp, "Two Coil")
                             Wählen(F.CBtestCoil, "AB-CD")
                             F.TBAEnde2.Text = "6000"
                             Tippen("TBAStart2", "10")
                         End Sub)
            Assert.Contains("MWIN:WTYP 2Coil", l)
            Assert.Contains("MWIN:TWIN AB-CD", l)
            Assert.Equal("MWIN:CWIN CD", l(l.Count - 3))
            ' With two coils column 3 shrinks to 0.1 while column 2 keeps 12.5, and the coil combo
            ' lists only the two windows of the test window "AB-CD".
            Assert.Equal({0.1F, 12.5F, "AB", "CD"}, Ui(Function() New Object() {F.MainTableLayout.ColumnStyles(3).Width, F.MainTableLayout.ColumnStyles(2).Width, F.CBCurcoil1.Items(0), F.CBCurcoil1.Items(1)}))
            ' Four wires test each phase against the fourth, three wires phase against phase.
            For Each Fall In {({"3 phase 4 wire", "AG-BG-CG"}), ({"3 phase 3 wire", "AB-BC-AC"})}
                ' Each three-phase type sets the device's test window and fills CBCurcoil1 with
                ' its parts; joined with "-" the items must equal the device's answer.
                Ui(Sub() Wählen(F.CBCoityp, Fall(0)))
                Assert.Equal({Fall(1), Fall(1)}, {Frage("MWIN:TWIN?"), Ui(Function() String.Join("-", F.CBCurcoil1.Items.Cast(Of Object)))})
            Next
            l = Gesendet(Sub()
                             Wählen(F.CBWorkmode, "Compare")
                             Wählen(F.CBStdMode, "Multi Std")
                             Wählen(F.CBComMode1, "Alone")
                         End Sub)
            ' Distinct drops repeated lines, so only the last three different lines are compared:
            ' "Compare" is sent as BAL, "Multi Std" as MSTD and "Alone" as ALON.
            Assert.Equal({"MWIN:WMOD BAL", "MWIN:SMode MSTD", "MWIN:CMODE ALON"}, l.Distinct().Skip(l.Distinct().Count - 3))
            Assert.Equal({"BAL", "MSTD", "ALON"}, {Frage("MWIN:WMOD?"), Frage("MWIN:SMODE?"), Frage("MWIN:CMOD?")})
        Finally
            ' The modes go back to NORM, SSTD and PUBL, the coil type and test window are chosen
            ' again, and coil 1 is made current.
            Senden("MWIN:WMOD NORM", "MWIN:SMODE SSTD", "MWIN:CMODE PUBL")
            Ui(Sub()
                   Wählen(F.CBCoityp, Typ)
                   Wählen(F.CBtestCoil, Prüf)
                   Klick(F.BTCur1)
               End Sub)
        End Try
        ' Checked after Finally, so choosing the old test window again must also have sent it to
        ' the device.
        Assert.Equal(Prüf, Frage("MWIN:TWIN?"))
    End Sub

    <Fact>
    Public Sub SpulenKomparatorBisInDieAuswertung()
        Ui(Sub()
               ' Both combos start at 0, so every later change raises SelectedIndexChanged;
               ' setting an index it already has raises no event in WinForms.
               F.CBAstate1.SelectedIndex = 0
               F.CBComp2.SelectedIndex = 0
           End Sub)
        Try
            Dim l = Gesendet(Sub()
                                 ' Index 1 of CBAstate1 sends Off and index 0 sends On, each in
                                 ' coil 1's window and followed by DISP:PAGE MSETUP.
                                 F.CBAstate1.SelectedIndex = 1
                                 F.CBAstate1.SelectedIndex = 0
                                 F.CBComp2.SelectedIndex = 1
                                 Tippen("TBPPos2", "7")
                                 Tippen("TBALim2", "12")
                                 ' The end box gets no Enter; Enter in the start box sends the
                                 ' whole range for coil 2.
                                 F.TBZEnde2.Text = "3000"
                                 Tippen("TBZStart2", "100")
                             End Sub)
            Dim w1 As String = "MWIN:CWIN " & Fenster(1), w2 As String = "MWIN:CWIN " & Fenster(2)
            ' Every coil 2 setting selects window 2 first; the area limit's select line is spelt
            ' "MWIND:CWIN" and the phase position is sent as POSI.
            Assert.Equal({w1, "COMP:AREA:STAT Off", "DISP:PAGE MSETUP", w1, "COMP:AREA:STAT On", "DISP:PAGE MSETUP", w2, "COMP:STAT Off",
                          w2, "COMP:PHAS:POSI 7", "DISP:PAGE MSETUP", "MWIND:CWIN " & Fenster(2), "COMP:AREA:DIFF 12", "DISP:PAGE MSETUP",
                          w2, "COMP:DIFF:RANGE 100, 3000", "DISP:PAGE MSETUP"}, l)
            ' Only the first question selects coil 2's window; the other three are then answered
            ' in that same window, so they read coil 2's values.
            Assert.Equal({"Off", "7;", "12;", "100,3000;"}, {Frage("COMP:STAT?", 2), Frage("COMP:PHAS:POS?"), Frage("COMP:AREA:DIFF?"), Frage("COMP:DIFF:RANG?")})
            ' The state the combo set is the one the test evaluation reads.
            Ui(Sub() Klick(F.TSBTrigger))
            ' The area box of coil 1 ends in "%" once TSBTrigger has run the test evaluation.
            Assert.EndsWith("%", Ui(Function() F.TB1Area.Text))
        Finally
            ' CBComp2 goes back to index 0 (On); the device list ends with TRIG:SOUR INT, which
            ' restores the trigger source.
            Ui(Sub() F.CBComp2.SelectedIndex = 0)
            Senden("MWIN:CWIN " & Fenster(2), "COMP:PHAS:POS 3", "COMP:AREA:DIFF 10", "COMP:DIFF:RANGE 10,6000", "MWIN:CWIN " & Fenster(1), "TRIG:SOUR INT")
        End Try
    End Sub

    <Fact>
    Public Sub SpulenImpulsEinstellungen()
        Dim w2 As String = "MWIN:CWIN " & Fenster(2)
        Try
            Dim l = Gesendet(Sub()
                                 ' The voltage of coil 2 goes out as VOLT2 without a window
                                 ' select, while the two impulse counts each select window 2
                                 ' first.
                                 Tippen("TBIMP2", "1500")
                                 Tippen("TBTImp2", "5")
                                 Tippen("TBMSEImp2", "2")
                                 ' Start and end get no Enter; Enter in the step box sends the
                                 ' setup-tab sweep in coil 1's window, followed by "DISP:PAGE
                                 ' MSetup" in this spelling.
                                 F.TBSVolt1.Text = "500" : F.TBSEnd1.Text = "1500"
                                 Tippen("TBMSStep1", "100")
                                 Tippen("TBMSDelay", "4")
                                 ' Index 1 or 2 of the three setup combos sends VADJ Off, source
                                 ' EXT and wave STD; "500k" in CBSamp2 sends RATE2.
                                 F.CBMSVadj.SelectedIndex = 1
                                 F.CBMSTrig.SelectedIndex = 1
                                 F.CBMSWave.SelectedIndex = 2
                                 F.CBSamp2.SelectedIndex = F.CBSamp2.Items.IndexOf("500k")
                             End Sub)
            Assert.Equal({"IVOLT:VOLT2 1500", w2, "IVOLT:TIMP 5", w2, "IVOLT:EIMP 2", "MWIN:CWIN " & Fenster(1), "IVOLT:BVOLT 500,1500,100", "DISP:PAGE MSetup",
                          "IVOLT:DTIME 4", "IVOLT:VADJ Off", "TRIG:SOUR EXT", "DISP:WAVE STD", "SRATE:RATE2 500kSa/s"}, l)
            ' The sweep is asked in coil 1's window, still selected from the sweep; the voltage
            ' question then selects window 2, where the counts and the rate 500kSa/s from RATE2
            ' are answered.
            Assert.Equal({"500,1500,100;", "1500;", "5;", "2;", "500kSa/s"}, {Frage("IVOLT:BVOLT?"), Frage("IVOLT:VOLT?", 2), Frage("IVOLT:TIMP?"), Frage("IVOLT:EIMP?"), Frage("SRATE:RATE?")})
            Assert.Equal({"4;", "Off", "EXT", "STD"}, {Frage("IVOLT:DTIME?"), Frage("IVOLT:VADJ?"), Frage("TRIG:SOUR?"), Frage("DISP:WAVE?")})
        Finally
            ' Coil 2's values are restored in window 2 before coil 1's window and its sweep.
            Senden(w2, "IVOLT:VOLT 1000", "IVOLT:TIMP 3", "IVOLT:EIMP 1", "SRATE:RATE 10MSa/s", "MWIN:CWIN " & Fenster(1), "IVOLT:BVOLT 500,1000,100")
            Ui(Sub()
                   F.CBMSVadj.SelectedIndex = 0
                   F.CBMSTrig.SelectedIndex = 0
                   F.CBMSWave.SelectedIndex = 0
                   Tippen("TBMSDelay", "1")
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub SpulenknöpfeUndBeschriftungenWählenDasFenster()
        ' A coil button sends exactly one line, the select of its window, and turns red.
        Dim l = Gesendet(Sub() Klick(F.BTCur2))
        Assert.Equal({"MWIN:CWIN " & Fenster(2)}, l)
        Assert.Equal({Fenster(2), Drawing.Color.Red.Name}, {Frage("MWIN:CWIN?"), Ui(Function() F.BTCur2.BackColor.Name)})
        ' The coil label works like the button and also sets CBCurcoil1 to that coil's index, 0
        ' for coil 1.
        l = Gesendet(Sub() Klick(F.LBC1))
        Assert.Equal({"MWIN:CWIN " & Fenster(1)}, l)
        Assert.Equal({Fenster(1), Drawing.Color.Red.Name, "0"}, {Frage("MWIN:CWIN?"), Ui(Function() F.LBC1.BackColor.Name), Ui(Function() CStr(F.CBCurcoil1.SelectedIndex))})
        Ui(Sub() Klick(F.BTCur1))
    End Sub

    ''' <summary>
    ''' Every range handler clamps the end to 1..6500 and the start to 0..6499, reads a non-numeric
    ''' box as 0 and sends nothing when the start lies after the end; the last case puts the
    ''' device's range back.
    ''' </summary>
    <Theory>
    <InlineData("TBAStart1", "TBAEnde1", "COMP:AREA:RANG")>
    <InlineData("TBZStart2", "TBZEnde2", "COMP:DIFF:RANG")>
    <InlineData("TBCorstart1", "TBCorEnde1", "COMP:COR:RANG")>
    <InlineData("TBRStart", "TBRende", "COMP:AREA:RANG")>
    <InlineData("TBDStart", "TBDEnde", "COMP:DIFF:RANG")>
    <InlineData("TBCStart", "TBCEnde", "COMP:COR:RANG")>
    Public Sub BereicheWerdenBegrenztUndVerkehrteAbgelehnt(ByVal Start As String, ByVal Ende As String, ByVal Befehl As String)
        ' Boxes ending in a digit belong to that coil ("TBZStart2" gives 2); the setup boxes
        ' without one ("TBRStart") act on the current window, which BTCur1 makes coil 1.
        Dim Kunr As Integer = If(Char.IsDigit(Start.Last()), CInt(Start.Substring(Start.Length - 1)), 1)
        Ui(Sub() Klick(F.BTCur1))
        ' Worked cases: "-5"/"9000" clamp to 0 and 6500; "abc" reads as 0; "7000"/"50" clamps the
        ' start to 6499, after the end 50, so nothing goes out; "300"/"" reads the end as 0,
        ' clamps it to 1, below 300, so nothing goes out; the last case restores 10, 6000.
        For Each Fall In {({"100", "5000", "100, 5000"}), ({"-5", "9000", "0, 6500"}), ({"abc", "500", "0, 500"}),
                          ({"7000", "50", Nothing}), ({"300", "", Nothing}), ({"10", "6000", "10, 6000"})}
            Dim l = Gesendet(Sub()
                                 ' Only the start box gets Enter, so its handler reads both boxes,
                                 ' the end as set here.
                                 Feld(Ende).Text = Fall(1)
                                 Tippen(Start, Fall(0))
                             End Sub)
            If Fall(2) Is Nothing Then
                ' Only COMP lines are excluded; a window select may still be logged for a refused
                ' range.
                Assert.DoesNotContain(l, Function(z) z.StartsWith("COMP:"))
            Else
                ' Befehl ends in "RANG", so adding "E " gives e.g. "COMP:AREA:RANGE 100, 5000";
                ' the answer is that without the space and with ";".
                Assert.Contains(Befehl & "E " & Fall(2), l)
                Assert.Equal(Fall(2).Replace(" ", "") & ";", Frage(Befehl & "?", Kunr))
            End If
        Next
        ' The question with a coil number may have left window 2 selected, so coil 1 is made
        ' current again.
        Ui(Sub() Klick(F.BTCur1))
    End Sub

    ''' <summary>The limit boxes send their value clamped to 1..99 and nothing when it is no number.</summary>
    <Theory>
    <InlineData("TBALim1", "0,5", "COMP:AREA:DIFF 1")>
    <InlineData("TBZLim2", "150", "COMP:DIFF:DIFF 99")>
    <InlineData("TBCorLim1", "20", "COMP:COR:DIFF 20")>
    <InlineData("TBPLim2", "x", Nothing)>
    Public Sub GrenzenLiegenZwischen1Und99(ByVal Box As String, ByVal Wert As String, ByVal Erwartet As String)
        ' Coil 1 is made current so that selecting the box's own coil (coil 2 for "TBZLim2") shows
        ' up in the log.
        Ui(Sub() Klick(F.BTCur1))
        Dim l = Gesendet(Sub() Tippen(Box, Wert))
        If Erwartet Is Nothing Then
            ' A non-numeric limit sends nothing at all, not even the window select.
            Assert.Empty(l)
        Else
            ' The window comes from the box name's last digit, so "TBZLim2" selects coil 2's
            ' window even though coil 1 is current; "0,5" goes out clamped up to 1 and "150"
            ' clamped down to 99.
            Assert.Equal({"MWIND:CWIN " & Fenster(CInt(Box.Substring(Box.Length - 1))), Erwartet, "DISP:PAGE MSETUP"}, l)
            ' Asked without a coil number, so it is answered in the window just selected by the
            ' box.
            Assert.Equal(Erwartet.Split(" "c)(1) & ";", Frage(Erwartet.Split(" "c)(0) & "?"))
            ' The limit is kept for the coil in the box's name, whichever coil was current.
            Dim c = DorleNex.MLMSerie.Comperators(CInt(Box.Substring(Box.Length - 1)))
            ' The prefix picks the field: TBA the area, TBZ the zone, TBCor the corona, anything
            ' else the phase.
            Assert.Equal(Erwartet.Split(" "c)(1), If(Box.StartsWith("TBA"), c.AreaDiff, If(Box.StartsWith("TBZ"), c.ZoneDiff, If(Box.StartsWith("TBCor"), c.CorDiff, c.PhaDiff))))
            ' Corona limits go back to 20 and the others to 10; the device is then left in coil
            ' 1's window.
            Senden(Erwartet.Split(" "c)(0) & If(Box.StartsWith("TBCor"), " 20", " 10"), "MWIN:CWIN " & Fenster(1))
        End If
    End Sub

    ''' <summary>
    ''' Both sweeps (function tab, setup tab) send start, end and step only when start and end lie
    ''' in 100..maxIVolt (5000 on a PT5040) and the end is not below the start.
    ''' </summary>
    <Theory>
    <InlineData("100", "5000", "50", True)>
    <InlineData("99", "1500", "100", False)>
    <InlineData("500", "5001", "100", False)>
    <InlineData("2000", "1500", "100", False)>
    <InlineData("500", "x", "100", False)>
    Public Sub SweepspannungenZwischen100UndMaxIVolt(ByVal Start As String, ByVal Ende As String, ByVal Schritt As String, ByVal Gilt As Boolean)
        Ui(Sub() Klick(F.BTCur1))
        ' The function-tab set and the setup-tab set are both checked; in each, only Enter in the
        ' step box sends, reading start and end as set here.
        For Each Satz As String() In {({"TBISVolt", "TBIEVolt", "TBIStep"}), ({"TBSVolt1", "TBSEnd1", "TBMSStep1"})}
            Dim l = Gesendet(Sub()
                                 Feld(Satz(0)).Text = Start
                                 Feld(Satz(1)).Text = Ende
                                 Tippen(Satz(2), Schritt)
                             End Sub)
            ' Both bounds are inclusive: 100 and 5000 pass, 99 and 5001 do not; 2000 to 1500 fails
            ' because the end is below the start, and "x" is no number.
            Assert.Equal(Gilt, l.Contains("IVOLT:BVOLT " & Start & "," & Ende & "," & Schritt))
            ' A refused sweep logs nothing at all, not even the window select the setup tab
            ' otherwise sends first.
            If Not Gilt Then Assert.Empty(l)
        Next
        Senden("IVOLT:BVOLT 500,1000,100")
    End Sub

    ''' <summary>The impulse count boxes send 1..10 and refuse other numbers; the window is chosen first.</summary>
    <Theory>
    <InlineData("TBIImp", "10", "IVOLT:TIMP 10")>
    <InlineData("TBIImp", "0", Nothing)>
    <InlineData("TBIEImp", "11", Nothing)>
    <InlineData("TBMSEImp2", "1", "IVOLT:EIMP 1")>
    <InlineData("TBMSEImp2", "-1", Nothing)>
    Public Sub ImpulszahlenZwischen1Und10(ByVal Box As String, ByVal Wert As String, ByVal Erwartet As String)
        Ui(Sub() Klick(F.BTCur1))
        Dim l = Gesendet(Sub() Tippen(Box, Wert))
        ' Boxes ending in "2" belong to coil 2; "TBIImp" and "TBIEImp" act on coil 1, made current
        ' above.
        Dim Wahl As String = "MWIN:CWIN " & Fenster(If(Box.EndsWith("2"), 2, 1))
        ' The window is selected even when the count is refused, so a refused value leaves only
        ' the select line.
        Assert.Equal(If(Erwartet Is Nothing, {Wahl}, {Wahl, Erwartet}), l)
        Senden("IVOLT:TIMP 3", "IVOLT:EIMP 1", "MWIN:CWIN " & Fenster(1))
    End Sub

    ''' <summary>The trigger delay value goes out clamped to 0..99.9 with a decimal point; a non-numeric value is refused with a box.</summary>
    <Theory>
    <InlineData("150", "TRIG:DELay 99.9")>
    <InlineData("-3", "TRIG:DELay 0")>
    <InlineData("abc", Nothing)>
    Public Sub TriggerverzögerungZwischen0Und99Komma9(ByVal Wert As String, ByVal Erwartet As String)
        ' RBTDMin is checked first so that checking RBTDWert changes its state and runs its
        ' handler.
        Ui(Sub() F.RBTDMin.Checked = True)
        ' Its result is dropped; only the call after the change is compared.
        NeueBoxen()
        Dim l = Gesendet(Sub()
                             F.TBTDWert.Text = Wert
                             F.RBTDWert.Checked = True
                         End Sub)
        ' Besides the expected line only "TRIG:DELay MIN" may appear: "150" must go out as 99.9
        ' and "-3" as 0, with a point, never the raw value.
        Assert.DoesNotContain(l, Function(z) z.StartsWith("TRIG:DELay") AndAlso z <> "TRIG:DELay MIN" AndAlso z <> Erwartet)
        If Erwartet Is Nothing Then
            Assert.Equal({"No numeric Value"}, NeueBoxen())
        Else
            Assert.Contains(Erwartet, l)
        End If
        ' The value box goes back to "0" and the delay to its minimum.
        Ui(Sub()
               F.TBTDWert.Text = "0"
               F.RBTDMin.Checked = True
           End Sub)
    End Sub
End Class
