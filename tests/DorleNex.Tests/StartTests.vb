<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every class marked Collection("Programm") shares one ProgrammStart, so the program starts once,
''' and with parallelization off the tests run one after another on its single UI thread.
''' </summary>
<CollectionDefinition("Programm")>
Public Class ProgrammSammlung
    Implements ICollectionFixture(Of ProgrammStart)
End Class

''' <summary>
''' A first start as a new user makes it: no INI file, a fresh trial, the device stand-in on
''' /dev/ttyUSB0 chosen in the options dialog that the start opens.
''' </summary>
Public Class ProgrammStart
    ''' <summary>
    ''' PT5040_PORT overrides the port; if it is unset, /dev/ttyUSB0 is used.
    ''' </summary>
    Public Shared ReadOnly Port As String = If(Environment.GetEnvironmentVariable("PT5040_PORT"), "/dev/ttyUSB0")
    Public Const IniPfad As String = "C:\Programdata\Talsavex\PT50X0.ini"
    Public ReadOnly Form As DorleNex.Form1
    Public ReadOnly Lizenz As New Dictionary(Of String, String)

    Public Sub New()
        ' Both the INI file and the sevLock folder are removed before any answer is queued, so the
        ' start finds neither.
        If IO.File.Exists(IniPfad) Then IO.File.Delete(IniPfad)
        Dim Daten As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sevLock")
        If IO.Directory.Exists(Daten) Then IO.Directory.Delete(Daten, True)
        ' Answers are taken in queue order by form type: the first FROption answer goes to the
        ' first options dialog and the second to the next one.
        Antwort(Of DorleNex.FrmMain)(Sub(f)
                                         For Each l In {f.LBNumberofViews, f.LBNumberofDays, f.lbFirstcall, f.LBRegistered, f.LBExpired, f.TBIDCode}
                                             Lizenz(l.Name) = l.Text
                                         Next
                                         f.cmdExpired.PerformClick()
                                     End Sub)
        Antwort(Of DorleNex.FROption)(Sub(f)
                                          f.CBComport.Text = Port
                                          f.TSBTest.PerformClick()
                                          Lizenz("Test") = f.TSLgerät.Text
                                          f.TSBSpeichern.PerformClick()
                                      End Sub)
        ' If a second options dialog never opens, this answer simply stays queued.
        Antwort(Of DorleNex.FROption)(Sub(f) f.ToolStripButton1.PerformClick())
        ' All answers must be queued before this call, because a modal form with no matching
        ' answer gets OK and an "unerwartet" entry.
        Form = ProgrammStarten()
    End Sub
End Class

<Collection("Programm")>
Public Class StartTests
    Private ReadOnly P As ProgrammStart

    Public Sub New(ByVal p As ProgrammStart)
        Me.P = p
    End Sub

    <Fact>
    Public Sub ErsterStartErreichtDasHauptfensterMitDemGerät()
        Dim f = P.Form
        Assert.True(Ui(Function() f.Visible))
        Assert.Equal("PT5040", Ui(Function() f.TBPrüfgerät.Text))
        Assert.Empty(Ui(Function() Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()))
        ' NeueBoxen also empties the list, so later tests see only their own boxes.
        Assert.DoesNotContain(NeueBoxen(), Function(b) b.StartsWith("unerwartet") OrElse b.StartsWith("Fehler"))
        ' The INI file must hold the chosen port and Fest=False.
        Dim Ini As String = IO.File.ReadAllText(ProgrammStart.IniPfad)
        Assert.Contains("ComPort=" & ProgrammStart.Port, Ini)
        Assert.Contains("Fest=False", Ini)
    End Sub
End Class
