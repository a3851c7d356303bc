''' <summary>
''' Checks the licence dialog FrmMain and its registration against the program shared by the
''' "Programm" collection through the ProgrammStart fixture. The actions given to Antwort are
''' applied to the dialog of that type that the test then shows. DateiAntwort supplies a path for a
''' file dialog. NeueBoxen returns the message boxes shown since its last call, and Geöffnet returns
''' what the program passed on to be opened. The start paths that end the program are run in a child
''' process built from the Kind module. Their standard output is split into lines and matched
''' against the expected box and dialog texts.
''' </summary>
<Collection("Programm")>
Public Class LizenzTests
    Private ReadOnly P As ProgrammStart

    Public Sub New(ByVal p As ProgrammStart)
        Me.P = p
    End Sub

    <Fact>
    Public Sub NeueProbezeitZeigtDenDialogMitIhrenZahlen()
        ' P.Lizenz reads a label of the licence dialog from the program's start. A fresh trial
        ' shows one view, zero days used and today as the first call.
        Assert.Equal("1", P.Lizenz("LBNumberofViews"))
        Assert.Equal("0", P.Lizenz("LBNumberofDays"))
        Assert.Equal(Date.Today.ToShortDateString(), P.Lizenz("lbFirstcall"))
        Assert.Equal(DorleNex.My.Resources.ResEngl.Prognot, P.Lizenz("LBRegistered"))
        Assert.Equal(DorleNex.My.Resources.ResEngl.Testnotab, P.Lizenz("LBExpired"))
        ' The ID code is two runs of capital letters joined by one hyphen.
        Assert.Matches("^[A-Z]+-[A-Z]+$", P.Lizenz("TBIDCode"))
        Antwort(Of DorleNex.FrmMain)(Sub(f)
                                         ' The link is clicked through its LinkClicked event with
                                         ' its first link. cmdExpired then ends the dialog so that
                                         ' ShowDialog returns.
                                         Ereignis(f.lblURL, "LinkClicked", New LinkLabelLinkClickedEventArgs(f.lblURL.Links(0)))
                                         f.cmdExpired.PerformClick()
                                     End Sub)
        ' The link's target is the only thing handed on to be opened while the dialog runs.
        Assert.Equal({"https://example.com"}, Geöffnet(Sub() Ui(Sub() Call New DorleNex.FrmMain() With {.oLock = DorleNex.Olock}.ShowDialog())))
    End Sub

    ''' <summary>
    ''' The paths that end the program run in a child process: past the trial days and with the
    ''' lock period expired the start says so and ends; with the clock set back it warns and goes on.
    ''' </summary>
    <Theory>
    <InlineData("abgelaufen", "Dialog: 11 Tage", False)>
    <InlineData("gesperrt", Nothing, False)>
    <InlineData("zurückgestellt", "Dialog: 0 Tage, ACHTUNG! Systemdatum wurde zurückgesetzt!", True)>
    Public Sub StartNachDemDatum(ByVal Fall As String, ByVal Dialog As String, ByVal Weiter As Boolean)
        ' The test assembly itself is started under mono with the case name as its argument.
        ' Kind.Main runs there, so an End in the program stops only that child.
        Dim Aufruf As New Diagnostics.ProcessStartInfo("mono", """" & GetType(Kind).Assembly.Location & """ " & Fall) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Dim Ausgabe As String
        Using Prozess = Diagnostics.Process.Start(Aufruf)
            ' All output is read before WaitForExit, so a full output pipe cannot block the child.
            Ausgabe = Prozess.StandardOutput.ReadToEnd()
            Prozess.WaitForExit()
            ' Exit code 0 is expected on the ending paths as well as on the path that goes on.
            Assert.Equal(0, Prozess.ExitCode)
        End Using
        ' Splitting on LF and trimming drops any CR and the empty lines, so the line checks
        ' compare bare text.
        Dim Zeilen = Ausgabe.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(z) z.Trim()).ToList()
        If Weiter Then
            ' On the set-back clock the warning box carries two resource texts on two lines, and
            ' the start must go on and print weiter last.
            Assert.Contains("Box: " & DorleNex.My.Resources.ResEngl.Tesatab & vbNewLine & DorleNex.My.Resources.ResEngl.Jetzvoll, Ausgabe.Replace(vbCrLf, vbNewLine))
            Assert.Equal("weiter", Zeilen.Last())
        Else
            ' On the ending paths the trial-ended box is the first line and weiter never appears.
            Assert.Equal("Box: " & DorleNex.My.Resources.ResEngl.Testbeendet, Zeilen.First())
            Assert.DoesNotContain("weiter", Zeilen)
        End If
        ' The locked case shows no day dialog at all. The other cases need a line starting with
        ' the expected text: an install date 11 days back gives 11 days.
        If Dialog Is Nothing Then
            Assert.DoesNotContain(Zeilen, Function(z) z.StartsWith("Dialog"))
        Else
            Assert.Contains(Zeilen, Function(z) z.StartsWith(Dialog))
        End If
    End Sub

    <Fact>
    Public Sub SchlüsseldateiWirdMitFehlercodeAbgelehnt()
        ' The file holds no key; DateiAntwort hands its full path to the file dialog that the read
        ' button opens.
        Dim Datei As String = IO.Path.GetFullPath("erfunden.key")
        IO.File.WriteAllText(Datei, "kein Schlüssel")
        Antwort(Of DorleNex.FrmMain)(Sub(f)
                                         ' The key file is read and the dialog closed, so
                                         ' ShowDialog returns and the boxes can be compared.
                                         f.cmdReadKeyFile.PerformClick()
                                         f.Close()
                                     End Sub)
        DateiAntwort(Datei)
        ' This call empties the earlier boxes, so only this dialog's boxes are compared below.
        NeueBoxen()
        Ui(Sub() Call New DorleNex.FrmMain() With {.oLock = DorleNex.Olock}.ShowDialog())
        ' Exactly one box appears, with error code 9 on a second line.
        Assert.Equal({"Fehler beim Einlesen des KeyFiles!" & vbNewLine & "Fehlercode: 9"}, NeueBoxen())
    End Sub

    <Fact>
    Public Sub RegistrierungLehntJedenSchlüsselAbUndZeigtDieHinweise()
        Dim Hinweise As New List(Of String)
        Antwort(Of DorleNex.FrmMain)(Sub(f)
                                         f.cmdRegister.PerformClick()
                                         Hinweise.Add(f.LBRegistered.Text)
                                         f.Close()
                                     End Sub)
        Antwort(Of DorleNex.frmRegister)(Sub(f)
                                             ' Each field shows its own hint in lblInfo when it
                                             ' gets focus. DoEvents lets the focus handling run
                                             ' before the hint is read.
                                             For Each t In {f.txtUserName, f.txtUserPostalcode, f.txtUserCity, f.txtUserKey}
                                                 t.Focus()
                                                 Application.DoEvents()
                                                 Hinweise.Add(f.lblInfo.Text)
                                                 ' Every field gets 12345, so the key is made up and
                                                 ' must be refused.
                                                 t.Text = "12345"
                                             Next
                                             f.cmdOK.PerformClick()
                                         End Sub)
        NeueBoxen()
        Ui(Sub() Call New DorleNex.FrmMain() With {.oLock = DorleNex.Olock}.ShowDialog())
        Assert.Equal({DorleNex.My.Resources.ResEngl.Sorry}, NeueBoxen())
        ' The four field hints come in the loop's order. The last entry is the licence label read
        ' after frmRegister closed, which still shows the not-registered text.
        Assert.Equal({DorleNex.My.Resources.ResEngl.Nameein, "Tragen Sie hier Ihre 'PLZ' ein:", DorleNex.My.Resources.ResEngl.ortein,
                      DorleNex.My.Resources.ResEngl.Lizenzein, DorleNex.My.Resources.ResEngl.Prognot}, Hinweise)
    End Sub
End Class
