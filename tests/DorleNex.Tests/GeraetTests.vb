Imports System.Reflection

''' <summary>
''' What the tester's stand-in received: the lines of its log (PT5040_STATE/pt5040.log).
''' </summary>
Public Module Empfang
    ''' <summary>
    ''' Resolved once, when the module is first used, so changing PT5040_STATE later in the run has
    ''' no effect on which log is read.
    ''' </summary>
    Private ReadOnly Datei As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("PT5040_STATE"), "/tmp/pt5040"), "pt5040.log")

    Private Function Zeilen() As List(Of String)
        ' FileShare.ReadWrite lets the log be read while another process still holds it open for
        ' writing; a missing file throws here instead of giving an empty list.
        Using s As New IO.FileStream(Datei, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), r As New IO.StreamReader(s)
            ' Splits on LF only and drops empty entries, so blank lines and a trailing newline are
            ' never counted, while a CR before an LF would stay part of its line.
            Return r.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
        End Using
    End Function

    Public Function Marke() As Integer
        Return Zeilen().Count
    End Function

    ''' <summary>
    ''' The lines since the mark, once the last one expected has arrived (at most 3 s).
    ''' </summary>
    Public Function Empfangen(ByVal Ab As Integer, ByVal Letzte As String) As List(Of String)
        ' The 3 s are counted from this call, not from when the mark was taken.
        Dim Ende As Date = Date.Now.AddSeconds(3)
        Do
            ' Each pass re-reads the whole file and drops the lines that existed at the mark.
            Dim l As List(Of String) = Zeilen().Skip(Ab).ToList()
            ' Letzte must match a whole line exactly; lines after it are returned too, and on
            ' timeout whatever arrived is returned, so the caller's assertion shows the actual
            ' lines.
            If l.Contains(Letzte) OrElse Date.Now > Ende Then Return l
            Threading.Thread.Sleep(50)
        Loop
    End Function
End Module

''' <summary>
''' xUnit runs the tests of one collection one after another, so these tests share the running
''' program, its ini file and the device log in sequence.
''' </summary>
<Collection("Programm")>
Public Class GeraetTests
    Private ReadOnly P As ProgrammStart

    Public Sub New(ByVal p As ProgrammStart)
        Me.P = p
    End Sub

    ''' <summary>
    ''' The handler for the next FROption is handed to Antwort before the menu click, so it is in
    ''' place when the Options dialog opens; the handler itself must fill in and close the dialog.
    ''' </summary>
    Private Sub Optionen(ByVal a As Action(Of DorleNex.FROption))
        Antwort(Of DorleNex.FROption)(a)
        Ui(Sub() P.Form.TSMOptions.PerformClick())
    End Sub

    ''' <summary>
    ''' Every result is compared as text below, e.g. Allg/Fest as "True" or "False" and Allg/Csv as
    ''' "Ein" or "Aus".
    ''' </summary>
    Private Shared Function Ini(ByVal Sektion As String, ByVal Schlüssel As String) As String
        Return DorleNex.Inidatei.WertLesen(Sektion, Schlüssel, "", 1024)
    End Function

    <Fact>
    Public Sub OptionenSpeichernSchreibtDieIniDatei()
        Dim Serie As String = IO.Path.Combine(IO.Path.GetTempPath(), "dorlenex-serie.csv")
        ' The series file must not exist before the test; its path is what DateiAntwort hands to
        ' the dialog.
        IO.File.Delete(Serie)
        ' Keeps the export path the dialog showed at the start, so the second round can restore
        ' it.
        Dim Export As String = Nothing
        ' The result is discarded, so the final Assert.Empty judges only boxes raised after this
        ' point.
        NeueBoxen()
        DateiAntwort(Serie)
        Optionen(Sub(f)
                     Export = f.TBExcelPfad.Text
                     f.CBBoud.Text = "19200"
                     f.CBAnschluss.SelectedIndex = 1
                     f.TBTCPIP.Text = "10.0.0.7"
                     f.TBPort.Text = "5025"
                     f.TabControl1.SelectedTab = f.TabPage1
                     f.BTBenutzer.PerformClick()
                     ' Per the assertion below, this pair of clicks leaves Allg/Fest "True" and
                     ' Allg/Standard holding the Serie path given to DateiAntwort.
                     f.BTFest.PerformClick()
                     f.CBKurveladen.Checked = True
                     f.RBAlle.Checked = True
                     f.CBCSV.Checked = True
                     f.TBExcelPfad.Text = "/tmp/dorlenex-export"
                     f.TSBSpeichern.PerformClick()
                 End Sub)
        ' Shows how controls map to stored text: CBAnschluss index 1 becomes "TCP/IP", RBAlle
        ' becomes "Alle", a checked CBCSV becomes "Ein".
        Assert.Equal({"19200", "TCP/IP", "10.0.0.7", "5025", "True", Serie, "Alle", "Ein", "/tmp/dorlenex-export"},
                     {Ini("COM", "Boud"), Ini("COM", "Anschluss"), Ini("LAN", "TCPIP"), Ini("LAN", "Port"), Ini("Allg", "Fest"),
                      Ini("Allg", "Standard"), Ini("Allg", "Kurveladen"), Ini("Allg", "Csv"), Ini("Allg", "ExcelPfad")})
        ' Choosing index 1 and saving also switches Communication.Lan on.
        Assert.True(DorleNex.Communication.Lan)
        ' Back to the start's settings: standard series file, no curves, no CSV.
        Optionen(Sub(f)
                     ' The second opening must show the values stored by the first save.
                     Assert.True(f.RBAlle.Checked AndAlso f.CBCSV.Checked)
                     f.CBBoud.Text = "38400"
                     f.CBAnschluss.SelectedIndex = 0
                     f.TabControl1.SelectedTab = f.TabPage1
                     ' BTStandard with an empty TBFest is what yields Fest "False" and an empty
                     ' Standard below.
                     f.BTStandard.PerformClick()
                     f.TBFest.Text = ""
                     f.CBKurveladen.Checked = False
                     f.CBCSV.Checked = False
                     f.TBExcelPfad.Text = Export
                     f.TSBSpeichern.PerformClick()
                 End Sub)
        ' Index 0 is stored as "RS 232 / USBCDC"; unchecked boxes are stored as "Aus".
        Assert.Equal({"38400", "RS 232 / USBCDC", "False", "", "Aus", "Aus"},
                     {Ini("COM", "Boud"), Ini("COM", "Anschluss"), Ini("Allg", "Fest"), Ini("Allg", "Standard"), Ini("Allg", "Kurveladen"), Ini("Allg", "Csv")})
        ' Neither save may have raised a message box.
        Assert.Empty(NeueBoxen())
    End Sub

    <Fact>
    Public Sub OptionenTestFragtDieKennungUndListetDiePortsNeu()
        ' Saved here because the dialog's Test clears the device name.
        Dim Gerät As String = DorleNex.General.Gerät
        Dim Kennung As New List(Of String), Ports As String() = Nothing
        ' Marked before the dialog opens, so the *IDN? sent by its Test lies after the mark.
        Dim m As Integer = Marke()
        NeueBoxen()
        Optionen(Sub(f)
                     f.CBComport.Items.Add("/dev/ttyDN9") ' listed, then unplugged
                     ' The order fixes the indices: Kennung(0) is the result for the missing port,
                     ' Kennung(1) the one for the answering port.
                     For Each Port In {"/dev/ttyDN9", ProgrammStart.Port}
                         f.CBComport.Text = Port
                         f.TSBTest.PerformClick()
                         ' Label text plus colour name, e.g. an answer ending in "LightGreen", a
                         ' failed test ending in "Transparent".
                         Kennung.Add(f.TSLgerät.Text & " " & f.TSLgerät.BackColor.Name)
                     Next
                     f.ToolStripButton3.PerformClick()
                     ' The listed items come first and the selected text last, so the assertions
                     ' can check the rescanned list and the kept selection separately.
                     Ports = f.CBComport.Items.Cast(Of String).Concat({f.CBComport.Text}).ToArray()
                     ' ToolStripButton1 closes the dialog, as it does in the command-list test.
                     f.ToolStripButton1.PerformClick()
                 End Sub)
        ' The dialog's Test empties the device name, as the first start relies on; put it back.
        DorleNex.General.Gerät = Gerät
        ' Exactly one message box comes out of the two tests.
        Assert.Single(NeueBoxen())
        Assert.Equal("PT5040,SN2024000417,V2.01.007 LightGreen", Kennung(1))
        Assert.EndsWith("Transparent", Kennung(0))
        Assert.Equal(ProgrammStart.Port, Ports.Last())
        ' Assert.Equal also compares the order, so the list must match GetPortNames element by
        ' element.
        Assert.Equal(IO.Ports.SerialPort.GetPortNames(), Ports.Take(Ports.Length - 1))
        Assert.Contains("*IDN?", Empfangen(m, "*IDN?"))
        Assert.True(DorleNex.DeviceLink.SP1.IsOpen)
    End Sub

    <Fact>
    Public Sub PortwahlÖffnetSpeichertUndLiestDasGerät()
        Dim f = P.Form
        ' Points ComPort at COM1 first, so the assertion further down proves that choosing the
        ' port wrote it back.
        IO.File.WriteAllText(ProgrammStart.IniPfad, IO.File.ReadAllText(ProgrammStart.IniPfad).Replace("ComPort=" & ProgrammStart.Port, "ComPort=COM1"))
        ' Geladen is private to Form1 and is reached by reflection.
        Dim Geladen As FieldInfo = GetType(DorleNex.Form1).GetField("Geladen", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim m As Integer = Marke()
        Ui(Sub()
               ' As before the device was first read: the lists empty, the port closed.
               Geladen.SetValue(f, False)
               For Each c In {f.CBSamp, f.CBSamp1, f.CBSamp2, f.CBSamp3, f.CBSamp4, f.CBSamp11, f.CBSamp12, f.CBSamp13, f.CBSamp14}
                   c.Items.Clear()
               Next
               f.LBDisp.Items.Clear()
               f.DeviceInfoLabel.Text = ""
               ' The lists are cleared while Geladen is False; it is True again before the port is
               ' changed.
               Geladen.SetValue(f, True)
               DorleNex.DeviceLink.SP1.Close()
               ' Blanking the text first makes the next assignment a real change even if the box
               ' already showed this port.
               f.TSCPorts.Text = ""
               f.TSCPorts.Text = ProgrammStart.Port
           End Sub)
        Assert.Contains("*IDN?", Empfangen(m, "*IDN?"))
        Assert.True(DorleNex.DeviceLink.SP1.IsOpen)
        Assert.Equal(ProgrammStart.Port, Ini("COM", "ComPort"))
        ' The label joins the identification fields without their commas and ends with ";".
        Assert.Equal("PT5040SN2024000417V2.01.007;", Ui(Function() f.DeviceInfoLabel.Text))
        Assert.Equal({"MEAS", "MSETup", "IFILE", "EFILE", "SSETup", "ISETup", "ABOUT"}, Ui(Function() f.LBDisp.Items.Cast(Of String).ToArray()))
        ' The sample lists refilled from the device: CBSamp1 holds 10 entries and CBSamp14 starts
        ' with "100k".
        Assert.Equal(10, Ui(Function() f.CBSamp1.Items.Count))
        Assert.Equal("100k", Ui(Function() f.CBSamp14.Items(0)))
    End Sub

    <Fact>
    Public Sub BefehlsfensterSendetFragtUndLöschtDieListe()
        Dim f = P.Form
        Dim m As Integer = Marke()
        Ui(Sub()
               f.TC1.SelectedTab = f.TPFunction
               f.TBSenden.Text = "IVOLT:DTIME 7"
               ' Button3 only sends; Button4 sends and shows the answer, here "7;", in TBAntwort.
               f.Button3.PerformClick()
               f.TBSenden.Text = "IVOLT:DTIME?"
               f.Button4.PerformClick()
           End Sub)
        Assert.Equal("7;", Ui(Function() f.TBAntwort.Text))
        Assert.Equal({"IVOLT:DTIME 7", "IVOLT:DTIME?"}, Empfangen(m, "IVOLT:DTIME?"))
        ' The last two log entries: a plain send appears as typed, a query as "-> command
        ' <-answer".
        Assert.Equal({"IVOLT:DTIME 7", "-> IVOLT:DTIME? <-7;"}, Ui(Function() f.ListBox1.Items.Cast(Of String).Reverse().Take(2).Reverse().ToArray()))
        ' The setting Commandlist shows the button that clears the log once the options close.
        Dim Sichtbar As Boolean
        ' Finally resets Commandlist even if a step throws, so later tests run with it off.
        Try
            DorleNex.My.Settings.Commandlist = True
            Optionen(Sub(o) o.ToolStripButton1.PerformClick())
            Sichtbar = Ui(Function() f.ToolStripButton3.Visible)
            Ui(Sub() f.ToolStripButton3.PerformClick())
        Finally
            DorleNex.My.Settings.Commandlist = False
        End Try
        Assert.True(Sichtbar)
        ' ToolStripButton3 emptied the command log.
        Assert.Equal(0, Ui(Function() f.ListBox1.Items.Count))
    End Sub

    <Fact>
    Public Sub DisplaySeiteAusListeUndMenü()
        Dim f = P.Form
        Dim m As Integer = Marke()
        Ui(Sub() f.LBDisp.SelectedItem = "EFILE")
        Assert.Equal("EFILE", Ui(Function() f.Abfragen("DISP:PAGE?")))
        Ui(Sub() f.MDSystem.PerformClick())
        ' The menu sends "DISP:PAGE Ssetup" while the device reports the page as "SSET".
        Assert.Equal("SSET", Ui(Function() f.Abfragen("DISP:PAGE?")))
        Ui(Sub() f.MDMeas.PerformClick())
        Assert.Equal({"DISP:PAGE EFILE", "DISP:PAGE?", "DISP:PAGE Ssetup", "DISP:PAGE?", "DISP:PAGE MEAS"}, Empfangen(m, "DISP:PAGE MEAS"))
    End Sub

    <Fact>
    Public Sub LocalSchaltetDasGerätAufLokal()
        Dim m As Integer = Marke()
        Ui(Sub() P.Form.TSBLocal.PerformClick())
        Assert.Equal("On", Ui(Function() P.Form.Abfragen("LCON?")))
        ' LCON is the first line sent after the mark.
        Assert.Equal("LCON", Empfangen(m, "LCON").First())
    End Sub

    ''' <summary>
    ''' A setup saved on the unit, the winding type changed, the setup loaded again: the device and
    ''' the window have the saved type back.
    ''' </summary>
    <Fact>
    Public Sub SetupVomGerätBringtDieEinstellungenZurück()
        Dim f = P.Form
        Dim Vorher As String = Ui(Function() f.CBCoityp.Text)
        Ui(Sub()
               f.Schreiben("MMEM:SAVE:STAT 7 , ""Vorher""")
               ' Switches to the other winding type, so the reload has something to undo.
               f.CBCoityp.Text = If(Vorher = "Two Coil", "One Coil", "Two Coil")
           End Sub)
        Assert.NotEqual(Vorher, Ui(Function() f.CBCoityp.Text))
        Dim m As Integer = Marke()
        ' "7" answers the prompt for the record number, the slot saved to above.
        EingabeAntwort("7")
        Ui(Sub() f.TSBfromUnit.PerformClick())
        ' DISP:PAGE MEAS closes the sequence; only its first three lines are checked.
        Dim l As List(Of String) = Empfangen(m, "DISP:PAGE MEAS")
        Assert.Equal({"DISP:PAGE IFILE", "MMEM:LOAD:STAT 7", "DISP:PAGE?"}, l.Take(3))
        Assert.Equal(Vorher, Ui(Function() f.CBCoityp.Text))
        ' Coiltyp maps the window's text to the value the device reports for MWIN:WTYP?.
        Assert.Equal(DorleNex.DeviceLink.Coiltyp(Vorher), Ui(Function() f.Abfragen("MWIN:WTYP?")))
    End Sub

    ''' <summary>
    ''' Cancel and a record out of 1 to 100 load nothing; the display goes back to MEAS.
    ''' </summary>
    <Theory>
    <InlineData(Nothing)>
    <InlineData("101")>
    Public Sub SetupVomGerätOhneGültigeNummerLädtNichts(ByVal Eingabe As String)
        Dim m As Integer = Marke()
        ' Nothing stands for a cancelled prompt, "101" for a number above 100; either way no
        ' MMEM:LOAD may be sent.
        EingabeAntwort(Eingabe)
        Ui(Sub() P.Form.TSMfromUnit.PerformClick())
        Assert.Equal({"DISP:PAGE IFILE", "DISP:PAGE MEAS"}, Empfangen(m, "DISP:PAGE MEAS"))
    End Sub

    <Fact>
    Public Sub SetupInsGerätSpeichertPlatzUndName()
        Dim m As Integer = Marke()
        NeueBoxen()
        Antwort(Of DorleNex.FrSave)(Sub(s)
                                        s.TBNr.Text = "5"
                                        s.TBName.Text = "Test"
                                        s.TSBSave.PerformClick()
                                    End Sub)
        Ui(Sub() P.Form.TSBtoUnit.PerformClick())
        ' A one-element array means the save is the only line sent after the mark.
        Assert.Equal({"MMEM:SAVE:STAT 5 , ""Test"""}, Empfangen(m, "MMEM:SAVE:STAT 5 , ""Test"""))
        Assert.Equal({"The settings have been stored in position 5 with the name Test"}, NeueBoxen())
    End Sub

    ''' <summary>
    ''' A slot that is no number or not above 0 keeps the dialog open with a hint; cancel stores nothing.
    ''' </summary>
    <Theory>
    <InlineData("fünf")>
    <InlineData("0")>
    Public Sub SetupSpeichernVerlangtEineNummerOderBrichtAb(ByVal Nr As String)
        Dim Offen As Boolean
        Dim m As Integer = Marke()
        NeueBoxen()
        Antwort(Of DorleNex.FrSave)(Sub(s)
                                        s.TBNr.Text = Nr
                                        s.TSBSave.PerformClick()
                                        ' Read right after Save with a bad number: the dialog must
                                        ' still be showing.
                                        Offen = s.Visible
                                        s.TSBAbbruch.PerformClick()
                                    End Sub)
        Ui(Sub() P.Form.TSMtoUnit.PerformClick())
        Assert.True(Offen)
        ' Both boxes, in order: the hint for the bad number, then the notice after cancelling.
        Assert.Equal({"Please enter a record number between 1 and 100", "It has not been saved"}, NeueBoxen())
        ' This query serves as an end marker: the log holding nothing but LCON? after the mark
        ' proves no save command went out.
        Ui(Function() P.Form.Abfragen("LCON?"))
        Assert.Equal({"LCON?"}, Empfangen(m, "LCON?"))
    End Sub
End Class
