Imports System.Drawing
Imports DorleNex.MLMSerie
Imports Steema.TeeChart.Styles

''' <summary>
''' The measure jobs (tests, waves, series, export, wave values) on the tester's stand-in, and the
''' rules their results rest on.
''' </summary>
<Collection("Programm")>
Public Class MessungTests
    Private ReadOnly P As ProgrammStart
    ''' <summary>
    ''' f is the program's one main form, shared with every test of the collection, so each test
    ''' puts back what it changes.
    ''' </summary>
    Private ReadOnly f As DorleNex.Form1

    Public Sub New(ByVal p As ProgrammStart)
        Me.P = p
        f = p.Form
    End Sub

    ''' <summary>
    ''' Chooses the winding type in the setup table as a user does; returns the one before.
    ''' </summary>
    Private Function Wicklung(ByVal Typ As String) As String
        ' This runs on the UI thread. The text is set only when it differs, so restoring with the
        ' returned value does nothing when the type was already right.
        Return Ui(Function()
                      Dim Alt As String = f.CBCoityp.Text
                      If Alt <> Typ Then f.CBCoityp.Text = Typ
                      Return Alt
                  End Function)
    End Function

    ''' <summary>
    ''' Index of the lowest point: the first trough, which tells the coil windows apart.
    ''' </summary>
    Private Shared Function Tal(ByVal l As Line) As Integer
        ' Strict less-than keeps the first of equal minima. An empty or one-point line gives 0,
        ' since the loop never runs.
        Dim k As Integer = 0
        For i As Integer = 1 To l.Count - 1
            If l.YValues(i) < l.YValues(k) Then k = i
        Next
        Return k
    End Function

    Private Shared Function Wellenzeilen(ByVal Datei As String) As Integer
        ' SkipWhile keeps the header line that starts with Time [µs] itself, so subtracting one
        ' counts only the data lines after it. A file without that header gives -1.
        Return IO.File.ReadAllLines(Datei).SkipWhile(Function(z) Not z.StartsWith("Time [µs]")).Count() - 1
    End Function

    <Fact>
    Public Sub TestAufDreiSpulenZeigtErgebnisseFarbenUndKurven()
        ' Three coils give coils 2 and 3 windows of their own. Alt holds the previous type for
        ' Finally.
        Dim Alt = Wicklung("Three Coil")
        Dim AltK = General.KurveLaden
        Try
            ' Alle loads every curve whatever the result, so the wave counts below are filled.
            General.KurveLaden = "Alle"
            ' Zone limit of coil 2 at 2 %, area limit of coil 3 at 1 %; the setup tab reads them back.
            Senden("MWIN:CWIN BG", "COMP:DIFF:DIFF 2", "MWIN:CWIN CG", "COMP:AREA:DIFF 1")
            ' The round trip through the setup tab reads the limits just sent back into the form.
            ' Two trigger presses then run two tests, and the checks see the state after the
            ' second.
            Ui(Sub()
                   f.TC1.SelectedTab = f.TBMEAS
                   f.TC1.SelectedTab = f.TBMSetup
                   f.TC1.SelectedTab = f.TBMEAS
                   f.TSBTrigger.PerformClick()
                   f.TSBTrigger.PerformClick()
               End Sub)
            Ui(Sub()
                   ' With zone 2 at 2 % and area 3 at 1 %, only those two boxes turn red; every
                   ' other result box stays green.
                   For Each t In {f.TB1Area, f.TB1Zone, f.TB1Corona, f.TB1Phase, f.TB2Area, f.TB2Corona, f.TB2Phase, f.TB3Zone, f.TB3Corona, f.TB3Phase}
                       Assert.Equal(Color.LightGreen, t.BackColor)
                   Next
                   Assert.Equal(Color.Tomato, f.TB2Zone.BackColor)
                   Assert.Equal(Color.Tomato, f.TB3Area.BackColor)
                   ' The area is a signed number with two decimals after a comma, followed by a
                   ' space and a percent sign.
                   Assert.Matches("^-?\d+,\d\d %$", f.TB3Area.Text)
                   ' Coil 3 is read first, from the window the test ends on, also after a test.
                   Assert.NotEqual(f.TB1Area.Text, f.TB3Area.Text)
                   ' Pass is kept per coil in Devices, indexed from 1. A failing check on coils 2
                   ' and 3 clears their Pass, while coil 1 keeps it.
                   Assert.Equal({True, False, False}, {Devices(1).Pass, Devices(2).Pass, Devices(3).Pass})
                   ' Each of the three test curves holds 6500 points.
                   Assert.Equal({6500, 6500, 6500}, {f.TimeWave1.Count, f.TimeWave2.Count, f.TimeWave3.Count})
                   Assert.NotEqual("", f.TB3Testpeak.Text)
               End Sub)
            ' No message box may appear during the whole run.
            Assert.Empty(NeueBoxen())
        Finally
            General.KurveLaden = AltK
            ' The limits go back to 10 %, and the tab round trip below reads them into the form
            ' again.
            Senden("MWIN:CWIN BG", "COMP:DIFF:DIFF 10", "MWIN:CWIN CG", "COMP:AREA:DIFF 10")
            Ui(Sub()
                   f.TC1.SelectedTab = f.TBMSetup
                   f.TC1.SelectedTab = f.TBMEAS
               End Sub)
            Wicklung(Alt)
        End Try
    End Sub

    ''' <summary>
    ''' A two-coil test evaluates coil 1 as coil 1: its failing zone clears its own Pass.
    ''' </summary>
    <Fact>
    Public Sub TestAufZweiSpulenBewertetSpule1FürSich()
        Dim Alt = Wicklung("Two Coil")
        ' The limit is sent for the first window offered for coil 1, so only that coil's zone
        ' check is tightened.
        Dim Fenster1 As String = Ui(Function() CStr(f.CBCurcoil1.Items(0)))
        Try
            Senden("MWIN:CWIN " & Fenster1, "COMP:DIFF:DIFF 1")
            Ui(Sub()
                   f.TC1.SelectedTab = f.TBMEAS
                   f.TC1.SelectedTab = f.TBMSetup
                   f.TC1.SelectedTab = f.TBMEAS
                   f.TSBTrigger.PerformClick()
               End Sub)
            ' At 1 % only coil 1's zone fails; coil 2's zone stays green.
            Assert.Equal({Color.Tomato, Color.LightGreen}, Ui(Function() {f.TB1Zone.BackColor, f.TB2Zone.BackColor}))
            ' Coil 1's Pass is cleared on its own, and coil 2 keeps its Pass.
            Assert.Equal({False, True}, {Devices(1).Pass, Devices(2).Pass})
        Finally
            Senden("MWIN:CWIN " & Fenster1, "COMP:DIFF:DIFF 10")
            Ui(Sub()
                   f.TC1.SelectedTab = f.TBMSetup
                   f.TC1.SelectedTab = f.TBMEAS
               End Sub)
            Wicklung(Alt)
        End Try
    End Sub

    <Fact>
    Public Sub StandardUndTestwellenKommenInDieKurvenIhrerSpule()
        Dim Alt = Wicklung("Three Coil")
        Dim AltK = General.KurveLaden
        Dim AltM = Ui(Function() f.CBStdMode.SelectedIndex)
        Try
            General.KurveLaden = "Alle"
            Ui(Sub()
                   ' A test runs first, then the standard is taken with standard mode index 1.
                   f.CBStdMode.SelectedIndex = 1
                   f.TSBTrigger.PerformClick()
                   f.TSB1Standard.PerformClick()
               End Sub)
            Dim Std = Ui(Function() {f.SWave1, f.SWave2, f.SWave3}.Select(AddressOf Tal).ToArray())
            ' Three different trough positions show that each coil's standard went into its own
            ' curve.
            Assert.Equal(3, Std.Distinct().Count())
            Ui(Sub() f.TSBGetTestWave.PerformClick())
            Dim Test = Ui(Function() {f.TimeWave1, f.TimeWave2, f.TimeWave3}.Select(AddressOf Tal).ToArray())
            For k As Integer = 0 To 2
                ' Each test trough must lie within two points of its own coil's standard trough. A
                ' standard trough at 1200, for example, allows 1198 to 1202.
                Assert.InRange(Test(k), Std(k) - 2, Std(k) + 2)
            Next
            ' Fetching the test waves leaves the standard curves as they were.
            Assert.Equal(Std, Ui(Function() {f.SWave1, f.SWave2, f.SWave3}.Select(AddressOf Tal).ToArray()))
            ' Single waves of coil 1, while the device is still on coil 3.
            Ui(Sub()
                   ' Both curves are cleared first, so the two single-wave items must refill them
                   ' on their own.
                   f.TimeWave1.Clear()
                   f.SWave1.Clear()
                   f.TSMTW1.PerformClick()
                   f.TSMSTW1.PerformClick()
               End Sub)
            ' The single waves match the troughs found before for coil 1, although coil 3 is
            ' current on the device.
            Assert.Equal(Test(0), Ui(Function() Tal(f.TimeWave1)))
            Assert.Equal(Std(0), Ui(Function() Tal(f.SWave1)))
            Assert.Equal(6500, Ui(Function() f.SWave1.Count))
            ' Every peak box of all three coils has a value.
            Assert.DoesNotContain("", Ui(Function() {f.TB1Voltpeak.Text, f.TB2Voltpeak.Text, f.TB3Voltpeak.Text, f.TB1Testpeak.Text, f.TB2Testpeak.Text, f.TB3Testpeak.Text}))
            Assert.Empty(NeueBoxen())
        Finally
            General.KurveLaden = AltK
            Ui(Sub() f.CBStdMode.SelectedIndex = AltM)
            Wicklung(Alt)
        End Try
    End Sub

    <Fact>
    Public Sub StandardwelleNehmenUndWählenMitIhrerAbtastrate()
        ' Each button's Tag holds the standard mode that the device must report after that button
        ' is clicked.
        Dim Knöpfe = Ui(Function()
                            f.TC1.SelectedTab = f.TBMEAS
                            Return {f.BTStOcY, f.BTStOsam, f.BTSTSeq}
                        End Function)
        For Each b In Knöpfe
            Ui(Sub() b.PerformClick())
            Assert.Equal(CStr(b.Tag), Ui(Function() f.Abfragen("SWAVE:SMODE?")))
            ' Only the clicked button shows the Ein image; the others show Aus.
            Assert.Equal(Knöpfe.Select(Function(k) If(k Is b, "Ein", "Aus")), Ui(Function() Knöpfe.Select(Function(k) k.ImageKey).ToList()))
        Next
        Dim AltK = General.KurveLaden
        Try
            General.KurveLaden = "Alle"
            Ui(Sub()
                   ' 100k is set as the standard's rate. The list box is cleared so that the log
                   ' holds only the commands of these two clicks.
                   f.CBSamp11.Text = "100k"
                   f.ListBox1.Items.Clear()
                   f.BTStStart.PerformClick()
                   f.BTSTCho.PerformClick()
               End Sub)
            Dim Log = Ui(Function() f.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToList())
            Assert.Contains("SRATE:RATE1 100000", Log)
            Assert.Contains("SWAVE:TRIG", Log)
            Assert.Contains("SWAVE:CHO", Log)
            ' 10 µs a sample, as at every other place that reads the rate.
            Assert.Equal(10.0, CDbl(Devices(1).Zeit_MW), 3)
            ' The last point, index 6499, must lie within one of 51192 on the x axis.
            Assert.InRange(Ui(Function() f.SWave1.XValues(6499)), 51191.0, 51193.0)
            ' With a standard a coil, the coil's rate box keeps the rate.
            Ui(Sub()
                   f.CBStdMode.Text = "Multi Std"
                   f.BTSTCho.PerformClick()
               End Sub)
            Assert.Equal("100k", Ui(Function() f.CBSamp1.Text))
            Assert.Empty(NeueBoxen())
        Finally
            ' This goes back to one standard and the 10M rate and takes a standard again, so that
            ' the device and the curves suit the other tests.
            Ui(Sub()
                   f.CBStdMode.Text = "One Std"
                   f.CBSamp11.Text = "10M"
                   f.BTStStart.PerformClick()
                   f.BTSTCho.PerformClick()
               End Sub)
            General.KurveLaden = AltK
        End Try
    End Sub

    <Fact>
    Public Sub MessreiheMitStandarddateiSchreibtKopfUndJeTestEineZeile()
        ' The options are kept as strings: Fest_St goes through CStr here and CBool in Finally.
        Dim Alt = {General.KurveLaden, General.CSV, CStr(General.Fest_St), General.Fmessreihe}
        Dim AltT = Ui(Function() {f.TBPrüfer.Text, f.TBPrüfling.Text, f.TBBatch.Text})
        Dim Datei As String = Nothing
        Try
            ' With curves and CSV off, a run writes only the series file. Fest_St False lets the
            ' program choose that file's name itself.
            General.KurveLaden = "Aus"
            General.CSV = "Aus"
            General.Fest_St = False
            Datei = Ui(Function()
                           f.TBPrüfer.Text = "Meier"
                           f.TBPrüfling.Text = "Spule 7"
                           f.TBBatch.Text = "A-4711"
                           f.STBStart.PerformClick()
                           f.TSBTrigger.PerformClick()
                           ' Two trigger presses give two result lines, numbered 1 and 2.
                           f.TSBTrigger.PerformClick()
                           f.STBStop.PerformClick()
                           Return f.TSSFile.Text
                       End Function)
            ' The file name carries the short date with its dots removed.
            Assert.StartsWith("C:\programdata\talsavex\PT" & Date.Today.ToShortDateString().Replace(".", ""), Datei)
            Dim Z = IO.File.ReadAllLines(Datei)
            Assert.Equal({"Prüfling :;Spule 7", "Prüfer :;Meier", "Auftrag :;A-4711"}, Z.Skip(2).Take(3))
            ' Three characters from the first semicolon give each line's test number between
            ' semicolons, which is ;1; and ;2; here.
            Assert.Equal({";1;", ";2;"}, Z.Skip(Z.Length - 2).Select(Function(s) s.Substring(s.IndexOf(";"c), 3)))
            ' The tester's name is also stored in the ini file.
            Assert.Contains("Prüfer=Meier", IO.File.ReadAllText(ProgrammStart.IniPfad))
            ' A short date with slashes leaves them out of the file name.
            Dim Us = Ui(Function()
                            ' The culture is changed only on the UI thread and restored in
                            ' Finally, so that later tests keep their date format.
                            Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture
                            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                            Try
                                f.STBStart.PerformClick()
                                f.STBStop.PerformClick()
                                Return f.TSSFile.Text
                            Finally
                                Threading.Thread.CurrentThread.CurrentCulture = Kultur
                            End Try
                        End Function)
            Assert.True(IO.File.Exists(Us))
            ' The file from the en-US run is removed at once; it is not tracked by Datei.
            IO.File.Delete(Us)
            ' With the fixed file, Cancel in its dialog starts nothing.
            General.Fest_St = True
            General.Fmessreihe = IO.Path.GetFullPath("reihe-alt.csv")
            ' Cancel is pressed in the next plain Form that appears, which is the dialog for the
            ' fixed file.
            Antwort(Of Form)(Sub(d) d.Controls.OfType(Of Button).First(Function(c) c.Text = "Cancel").PerformClick())
            Assert.False(Ui(Function()
                                f.STBStart.PerformClick()
                                ' Stop stays disabled because no series was started.
                                Return f.STBStop.Enabled
                            End Function))
            ' The fixed file is not created either.
            Assert.False(IO.File.Exists(General.Fmessreihe))
            Assert.Empty(NeueBoxen())
        Finally
            General.KurveLaden = Alt(0)
            General.CSV = Alt(1)
            General.Fest_St = CBool(Alt(2))
            General.Fmessreihe = Alt(3)
            Ui(Sub()
                   f.TBPrüfer.Text = AltT(0)
                   f.TBPrüfling.Text = AltT(1)
                   f.TBBatch.Text = AltT(2)
               End Sub)
            ' Datei stays Nothing when the run failed before its name was read.
            If Datei IsNot Nothing Then IO.File.Delete(Datei)
        End Try
    End Sub

    <Fact>
    Public Sub ExportSchreibtDieWellenPerKnopfUndJeTest()
        Dim Alt = Wicklung("Three Coil")
        Dim AltO = {General.KurveLaden, General.CSV, CStr(General.Fest_St), General.ExcelPfad}
        Dim Datei As String = IO.Path.GetFullPath("export.csv")
        ' CSV Ein writes one file per test, named from ExcelPfad, PT- and the serial number, which
        ' gives PT-T27.csv for T27.
        Dim JeTest As String = "C:\User\Dokument\PT-T27.csv"
        Dim Reihe As String = Nothing
        Try
            IO.File.Delete(Datei)
            General.KurveLaden = "Alle"
            General.CSV = "Aus"
            Ui(Sub()
                   f.SWave2.Clear()    ' no standard waves fetched
                   f.TSBTrigger.PerformClick()
               End Sub)
            ' The export's save dialog is answered with Datei.
            DateiAntwort(Datei)
            Ui(Sub() f.TSB1Export.PerformClick())
            ' All 6500 points of the wave are written below the header line.
            Assert.Equal(6500, Wellenzeilen(Datei))
            General.CSV = "Ein"
            General.Fest_St = False
            General.ExcelPfad = "C:\User\Dokument"
            ' Reihe is the series file of this second run, which is deleted in Finally.
            Reihe = Ui(Function()
                           f.TestPieceSerialNoTextBox.Text = "T27"
                           f.STBStart.PerformClick()
                           f.TSBTrigger.PerformClick()
                           f.STBStop.PerformClick()
                           Return f.TSSFile.Text
                       End Function)
            Assert.Equal(6500, Wellenzeilen(JeTest))
            Assert.Contains("Pass/Fail;; ", IO.File.ReadAllText(JeTest))
            Assert.Empty(NeueBoxen())
        Finally
            General.KurveLaden = AltO(0)
            General.CSV = AltO(1)
            General.Fest_St = CBool(AltO(2))
            General.ExcelPfad = AltO(3)
            Ui(Sub() f.TestPieceSerialNoTextBox.Text = "")
            ' Only the paths that were actually set are deleted.
            For Each d In {Datei, JeTest, Reihe}
                If d IsNot Nothing Then IO.File.Delete(d)
            Next
            Wicklung(Alt)
        End Try
    End Sub

    <Fact>
    Public Sub WellenwerteZeigenDieWerteDesGeräts()
        Ui(Sub()
               ' The current coil's rate is set to 10MSa/s on the device, and SampleRate reads it
               ' back before the wave values are shown.
               f.Schreiben("SRATE:RATE" & General.Coil & " 10MSa/s")
               SampleRate(CStr(General.Coil))
               f.WaveWerteToolStripMenuItem.PerformClick()
           End Sub)
        ' At 10 MSa/s a sample takes 0.1 µs, so 6500 samples span 650 µs, shown as 650,00. The
        ' voltage is the device's answer without its semicolons.
        Dim Erwartet = Ui(Function() {f.Abfragen("FETC:VOLT?").Replace(";", ""), "650,00", "µs", "10", "MSa/s"})
        Dim Felder = Function() Ui(Function() {f.TBWSP.Text, f.TBWTime.Text, f.TBEHzeit.Text, f.TBWSAmp.Text, f.TBEHsam.Text})
        Assert.Equal(Erwartet, Felder())
        Ui(Sub()
               ' With the time box cleared, leaving the wave tab and coming back must fill all
               ' five fields again from the device.
               f.TBWTime.Text = ""
               f.TC1.SelectedTab = f.TPMessreihe
               f.TC1.SelectedTab = f.TPWave
           End Sub)
        Assert.Equal(Erwartet, Felder())
        ' A double-click turns the marker columns (650 across the wave) into times.
        Dim Marken = Ui(Function() f.Abfragen("MEAS:FREQ?")).Split(","c)
        Ui(Sub() Ereignis(f.TBMFS, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
        ' Both markers are shown with two decimals.
        Assert.Equal({CDbl(Marken(0)).ToString("F2"), CDbl(Marken(1)).ToString("F2")}, Ui(Function() {f.TBMFS.Text, f.TBMFE.Text}))
        Assert.Empty(NeueBoxen())
    End Sub

    ''' <summary>
    ''' A rate chosen from the list is kept as the list shows it ("1M"); the wave values read the
    ''' current coil's rate from the device.
    ''' </summary>
    <Fact>
    Public Sub WellenwerteNachAbtastrateAusDerListe()
        Try
            Ui(Sub()
                   ' IndexOf finds the list entry, and the chosen text stays 1M, so the value box
                   ' shows 1 and the unit box shows MSa/s.
                   f.CBSamp.SelectedIndex = f.CBSamp.Items.IndexOf("1M")
                   f.WaveWerteToolStripMenuItem.PerformClick()
               End Sub)
            Assert.Equal({"1", "MSa/s"}, Ui(Function() {f.TBWSAmp.Text, f.TBEHsam.Text}))
            ' A test window of three coils: the device does not answer the rate of a fourth.
            Dim Frage = Task.Run(Function() Ui(Function() SampleRate("4")))
            Assert.True(Frage.Wait(5000))
            Assert.Null(Frage.Result)
        Finally
            Ui(Sub()
                   ' The current coil goes back to 10MSa/s, and the rate is read again.
                   f.Schreiben("SRATE:RATE" & General.Coil & " 10MSa/s")
                   SampleRate(CStr(General.Coil))
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub EinzelwertVonTestUndStandardwelle()
        ' The test voltage and the window are saved, so that Finally can set them back and take a
        ' new test and standard.
        Dim AltU = Ui(Function() f.Abfragen("IVOLT:VOLT?").Replace(";", ""))
        Dim Fenster = Ui(Function() f.Abfragen("MWIN:CWIN?"))
        Try
            ' 1500 V lie at 90 of 120 steps of the 2000 V range: 90 * 1.12 = 100.8.
            Senden("IVOLT:VOLT 1500", "TRIG", "MWIN:CWIN " & Fenster, "SWAVE:TRIG", "SWAVE:CHO")
            Ui(Sub()
                   f.TBPTest.Text = ""
                   f.TSB3TWave.PerformClick()
               End Sub)
            ' The test wave's single value is 100.8, which is shown rounded to 101.
            Assert.Equal("101", Ui(Function() f.TBPTest.Text))
            Ui(Sub()
                   f.TBPstan.Text = ""
                   f.TSB3SWave.PerformClick()
               End Sub)
            ' The standard wave, taken at the same voltage, gives the same 101.
            Assert.Equal("101", Ui(Function() f.TBPstan.Text))
        Finally
            Senden("IVOLT:VOLT " & AltU, "TRIG", "MWIN:CWIN " & Fenster, "SWAVE:TRIG", "SWAVE:CHO")
        End Try
    End Sub

    ''' <summary>
    ''' Area, zone and phase compare the value x 100 with the limit, corona the value itself; equal
    ''' passes. Only the area check sets Pass again, the others can only clear it.
    ''' </summary>
    <Theory>
    <InlineData("MesZuArea", "On", 0.1, False, "LightGreen", True)>
    <InlineData("MesZuArea", "On", -0.11, True, "Tomato", False)>
    <InlineData("MesZuArea", "Off", 0.5, False, "White", True)>
    <InlineData("MesZuZoneD", "On", -0.1, False, "LightGreen", False)>
    <InlineData("MesZuZoneD", "On", 0.11, True, "Tomato", False)>
    <InlineData("ApplyCorToTextBox", "On", 20.0, True, "LightGreen", True)>
    <InlineData("ApplyCorToTextBox", "On", -21.0, True, "Tomato", False)>
    <InlineData("MesZuPhaseDiff", "On", 0.05, True, "LightGreen", True)>
    <InlineData("MesZuPhaseDiff", "On", -0.051, True, "Tomato", False)>
    Public Sub VergleicherFärbenUndEntscheidenAnDerGrenze(ByVal Regel As String, ByVal Zustand As String, ByVal Wert As Double, ByVal PassVorher As Boolean, ByVal Farbe As String, ByVal PassNachher As Boolean)
        ' The limits are strings, some ending in a semicolon. With an area limit of 10, a value of
        ' 0.1 gives 10, equal to the limit, and passes; -0.11 gives -11 and fails. Phase 0.05
        ' gives 5 against a limit of 5.
        Dim c As New Comperator With {.State = Zustand, .AreaVal = Wert, .AreaDiff = "10", .ZoneVal = Wert, .ZoneDiff = "10;",
            .CorVal = Wert, .CorDiff = "20;", .Cortext = "21.00", .PhaVal = Wert, .PhaDiff = "5;"}
        ' Devices is shared with the other tests, so the current coil's Pass is saved and put
        ' back.
        Dim Alt As Boolean = Devices(General.Coil).Pass
        Try
            ' PassVorher sets the starting value, showing whether a check sets Pass, clears it or
            ' leaves it.
            Devices(General.Coil).Pass = PassVorher
            Dim Farbe2 = Ui(Function()
                                Dim Tb As New TextBox()
                                ' Aufruf calls the form method named by Regel with the comparator
                                ' and a fresh box, whose colour is then read.
                                Aufruf(f, Regel, c, Tb)
                                Return Tb.BackColor
                            End Function)
            ' Off leaves the box White and does not touch Pass.
            Assert.Equal(Color.FromName(Farbe), Farbe2)
            Assert.Equal(PassNachher, Devices(General.Coil).Pass)
        Finally
            Devices(General.Coil).Pass = Alt
        End Try
    End Sub

    <Fact>
    Public Sub SWaveAuswDekodiertZweiHexZiffernJeWert()
        ' The buffer holds 6500 values of two hex digits each, all 80, and four of them are then
        ' changed.
        Dim B As Char() = String.Concat(Enumerable.Repeat("80", 6500)).ToCharArray()
        For Each w In {New With {.Nr = 0, .Hex = "FF"}, New With {.Nr = 1, .Hex = "00"}, New With {.Nr = 2, .Hex = "8a"}, New With {.Nr = 6499, .Hex = "FF"}}
            B(2 * w.Nr) = w.Hex(0)
            B(2 * w.Nr + 1) = w.Hex(1)
        Next
        ' SWaveAusw is called for index 5, so its values land in row 5 of WArray and ZArray.
        Dim Spitze = Ui(Function() CSng(Aufruf(f, "SWaveAusw", B, 5)))
        Assert.Equal(142.0F, Spitze)
        ' Each pair is read as a byte less 128, times 1.12. FF gives 127 × 1.12 = 142.24, 00 gives
        ' -143.36, 8a gives 11.2, and 80 gives 0.
        Assert.Equal({142.24F, -143.36F, 11.2F, 0.0F, 142.24F}, {WArray(5, 0), WArray(5, 1), WArray(5, 2), WArray(5, 3), WArray(5, 6499)})
        ' The time of sample 2 is 2 × Zeit_MW / 1300 × 1024, compared to four places.
        Assert.Equal(2 * Devices(1).Zeit_MW / 1300 * 1024, ZArray(5, 2), 4)
        ' The returned peak of 142 is also shown in TBPstan.
        Assert.Equal("142", Ui(Function() f.TBPstan.Text))
    End Sub

    ''' <summary>
    ''' The series file of each coil count: one limit group and five columns a coil in the header,
    ''' and a line a test with a Pass/False and four results a coil.
    ''' </summary>
    <Theory>
    <InlineData("One Coil", 1)>
    <InlineData("Two Coil", 2)>
    <InlineData("Three Coil", 3)>
    <InlineData("Four Coil", 4)>
    Public Sub MessreiheKopfUndZeileJeSpulenzahl(ByVal Typ As String, ByVal n As Integer)
        Dim Alt = Wicklung(Typ)
        Dim AltO = {General.KurveLaden, General.CSV, CStr(General.Fest_St), General.Fmessreihe}
        ' Each coil count gets its own file, which is deleted first and answered through the file
        ' dialog.
        Dim Datei As String = IO.Path.GetFullPath("reihe" & n & ".csv")
        Try
            General.KurveLaden = "Aus"
            General.CSV = "Aus"
            General.Fest_St = True
            IO.File.Delete(Datei)
            DateiAntwort(Datei)
            Ui(Sub()
                   f.STBStart.PerformClick()
                   f.TSBTrigger.PerformClick()
                   f.STBStop.PerformClick()
               End Sub)
            Dim Z = IO.File.ReadAllLines(Datei)
            Assert.Equal(10, Z.Length)
            Assert.Equal(n, Z(7).Split(";"c).Count(Function(s) s.StartsWith("Grenzwert")))
            ' The column line has three leading columns plus five per coil, for example 3 + 5 × 2
            ' = 13 for two coils.
            Assert.Equal(3 + 5 * n, Z(8).Split(";"c).Length)
            For k As Integer = 1 To n
                ' Each coil's Pass/Fail column sits at the same position as its Grenzwert group on
                ' the line above.
                Assert.Equal(Array.IndexOf(Z(8).Split(";"c), "Pass/Fail" & k), Array.IndexOf(Z(7).Split(";"c), "Grenzwert" & k))
            Next
            Dim Zeile = Z(9).Split(";"c)
            ' The data line has one field more than the column line, so 14 for two coils.
            Assert.Equal(3 + 5 * n + 1, Zeile.Length)
            For k As Integer = 0 To n - 1
                ' The first field of each coil's block, at 3 + 5k, holds Pass or False.
                Assert.Contains(Zeile(3 + 5 * k), {"Pass", "False"})
            Next
            Assert.Empty(NeueBoxen())
        Finally
            General.KurveLaden = AltO(0)
            General.CSV = AltO(1)
            General.Fest_St = CBool(AltO(2))
            General.Fmessreihe = AltO(3)
            IO.File.Delete(Datei)
            Wicklung(Alt)
        End Try
    End Sub

    ''' <summary>
    ''' Curves are loaded as the option says, judged by the coil's own last result.
    ''' </summary>
    <Theory>
    <InlineData("Alle", False, True)>
    <InlineData("Pass", True, True)>
    <InlineData("Pass", False, False)>
    <InlineData("Fail", False, True)>
    <InlineData("Fail", True, False)>
    Public Sub KurvenWerdenNachDerOptionGeladen(ByVal Wahl As String, ByVal Pass As Boolean, ByVal Geladen As Boolean)
        Dim AltK = General.KurveLaden
        Dim Alt = {Devices(1).Pass, Devices(2).Pass}
        Dim AltC = General.Coil
        Try
            General.KurveLaden = Wahl
            ' Coil 1 is current while coil 2's curve is loaded. Its opposite Pass value shows that
            ' the decision uses coil 2's own result.
            General.Coil = 1
            Devices(1).Pass = Not Pass
            Devices(2).Pass = Pass
            Dim Anzahl = Ui(Function()
                                f.TimeWave2.Clear()
                                ' The empty buffer of 13003 characters is two per point for 6500
                                ' points, plus three.
                                f.Kurvenladen(2, New Char(13002) {}, f.TCH2, f.TimeWave2)
                                Return f.TimeWave2.Count
                            End Function)
            ' A loaded curve has 6500 points and a skipped one has none. Pass loads only coils
            ' that passed, Fail only coils that failed, and Alle loads all of them.
            Assert.Equal(If(Geladen, 6500, 0), Anzahl)
        Finally
            General.KurveLaden = AltK
            Devices(1).Pass = Alt(0)
            Devices(2).Pass = Alt(1)
            General.Coil = AltC
        End Try
    End Sub
End Class
