Imports Steema.TeeChart.Styles

''' <summary>
''' The charts of the tab "Wellenform analysieren": the compare of a coil's waves and the CSV load
''' in TChart1 (ComboBox1), the cursor lines, and the editor on a double-click.
''' </summary>
<Collection("Programm")>
Public Class DiagrammTests
    Private ReadOnly P As ProgrammStart

    Public Sub New(ByVal p As ProgrammStart)
        Me.P = p
    End Sub

    Private Shared Function Punkte(ByVal s As Line) As String
        Return String.Join(" ", Enumerable.Range(0, s.Count).Select(Function(i) s.XValues(i) & "|" & s.YValues(i)))
    End Function

    ''' <summary>
    ''' Each coil entry copies that coil's standard wave into Line1 and its test wave into Line2 and
    ''' shows their peaks.
    ''' </summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub VergleichZeigtDieWellenDerGewähltenSpule(ByVal Eintrag As Integer)
        Dim f = P.Form
        Dim r = Ui(Function()
                       Dim Standard = {f.SWave1, f.SWave2, f.SWave3, f.SWave4}
                       Dim Test = {f.TimeWave1, f.TimeWave2, f.TimeWave3, f.TimeWave4}
                       For k As Integer = 0 To 3
                           Standard(k).Clear()
                           Test(k).Clear()
                           For i As Integer = 0 To 4
                               Standard(k).Add(i, (k + 1) * 10 + i)
                               Test(k).Add(i * 2, (k + 1) * 100 - i)
                           Next
                       Next
                       f.ComboBox1.SelectedIndex = -1
                       f.ComboBox1.SelectedIndex = Eintrag
                       Return {Punkte(Standard(Eintrag)), Punkte(f.Line1), Punkte(Test(Eintrag)), Punkte(f.Line2), f.TBPstan.Text, f.TBPTest.Text}
                   End Function)
        Assert.Equal(r(0), r(1))
        Assert.Equal(r(2), r(3))
        Assert.Equal({((Eintrag + 1) * 10 + 4).ToString("#0.0"), ((Eintrag + 1) * 100).ToString("#0.0")}, {r(4), r(5)})
    End Sub

    ''' <summary>
    ''' The last entry asks for a CSV file as the export writes it for three coils and for a coil
    ''' number, and draws that coil's test wave column in Line1. A non-numeric answer or a coil
    ''' outside 1..4 leaves both lines empty and the peak boxes as they were.
    ''' </summary>
    <Theory>
    <InlineData("3", 4)>
    <InlineData("x", -1)>
    <InlineData("5", -1)>
    Public Sub CsvDateiZeichnetDieSpalteDerGewähltenSpule(ByVal Spule As String, ByVal Spalte As Integer)
        Dim f = P.Form
        Dim Datei As String = IO.Path.GetFullPath("diagramm.csv")
        Dim Zeilen As New List(Of String) From {"Dienstag, 15. Dezember 2026", "10:11:12", "SN7", ";; test wave 1;test wave 2;test wave 3",
            "Pass/Fail;; True;False;True", "Area:;;1,00 %;2,00 %;3,00 %", "Zone_D:;;1,00 %;2,00 %;3,00 %", "Corona:;;0,00 ;0,00 ;0,00 ",
            "Phase_D:;;1,00 %;2,00 %;3,00 %", "", "Time [µs];standard wave; test wave 1;test wave 2;test wave 3"}
        Dim Werte As New List(Of Double())
        For i As Integer = 0 To 20
            Werte.Add({i * 0.25, i, 100 + i, 200 - i, 300 + i * 1.5})
            Zeilen.Add(Werte(i)(0) & " ;" & String.Join(";", Werte(i).Skip(1)))
        Next
        IO.File.WriteAllText(Datei, String.Join(vbCrLf, Zeilen) & vbCrLf)
        DateiAntwort(Datei)
        EingabeAntwort(Spule)
        Dim r = Ui(Function()
                       ' A standard wave of coil 4 that the file's curve leaves out.
                       f.SWave4.Clear()
                       f.SWave4.Add(0, 999)
                       f.TimeWave4.Clear()
                       f.ComboBox1.SelectedIndex = -1
                       f.TBPstan.Text = "vorher"
                       f.ComboBox1.SelectedIndex = 4
                       f.SWave4.Clear()
                       Return {Punkte(f.Line1), f.Line2.Count.ToString(), f.TBPstan.Text}
                   End Function)
        Assert.Empty(NeueBoxen().Where(Function(b) b.StartsWith("unerwartet") OrElse b.StartsWith("Fehler")))
        If Spalte < 0 Then
            Assert.Equal({"", "0", "vorher"}, r)
        Else
            Assert.Equal(String.Join(" ", Werte.Select(Function(w) w(0) & "|" & CSng(w(Spalte)))), r(0))
            Assert.Equal("330,0", r(2))
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse on TChart1 shows the cursor lines' values, their time difference, the
    ''' frequency with its unit (below 1 shown times 1000 with the next smaller prefix) and the
    ''' amplitudes.
    ''' </summary>
    <Theory>
    <InlineData(30.0, 10.0, "kSa/s", "20,0000", "50,00", "Hz")>
    <InlineData(10.5, 10.0, "MSa/s", "0,5000", "2,0000", "MHz")>
    Public Sub LoslassenBerechnetZeitFrequenzUndAmplitude(ByVal Ende As Double, ByVal Start As Double, ByVal Rate As String,
                                                          ByVal Zeit As String, ByVal Frequenz As String, ByVal Einheit As String)
        Dim f = P.Form
        Dim r = Ui(Function()
                       f.TBEHsam.Text = Rate
                       f.TBEHzeit.Text = "µs"
                       f.ColorLine1.Value = Ende
                       f.ColorLine2.Value = Start
                       f.ColorLine3.Value = 7.5
                       f.ColorLine4.Value = -2.5
                       Ereignis(f.TChart1, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Return {f.TBEx.Text, f.TBSx.Text, f.TBCursorTime.Text, f.TBCursorTimeEh.Text, f.TBCursorFreq.Text, f.TBCursorFreqEh.Text,
                               f.TBSWSy.Text, f.TBSWEy.Text, f.TextBox3.Text, f.Label42.Text}
                   End Function)
        Assert.Equal({Ende.ToString("f1"), Start.ToString("f1"), Zeit, "µs", Frequenz, Einheit, "7,5", "-2,5", "-10,0", "Start: [µs]"}, r)
    End Sub

    ''' <summary>
    ''' The cursor lines as the user moves them: pressed on a time line, moved and released, the
    ''' line takes the time under the mouse and the boxes show it; the mouse position shows the
    ''' values under the mouse.
    ''' </summary>
    <Fact>
    Public Sub GezogeneZeitlinienZeigenAbstandUndMausposition()
        Dim f = P.Form
        Assert.InRange(Ui(Function() f.TChart1.ClientSize.Width), 300, 5000)
        Dim r = Ui(Function()
                       Dim c = f.TChart1
                       Dim x = c.Axes.Bottom, y = c.Axes.Left
                       Dim w As Integer = c.ClientSize.Width, h As Integer = c.ClientSize.Height
                       f.TBEHsam.Text = "MSa/s"
                       f.ColorLine1.Value = x.CalcPosPoint(w \ 4)
                       f.ColorLine2.Value = f.ColorLine1.Value
                       f.ColorLine3.Value = y.CalcPosPoint(20)
                       f.ColorLine4.Value = y.CalcPosPoint(20)
                       For Each Ziel In {w * 3 \ 4, w \ 2}
                           Ereignis(c, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, w \ 4, h \ 2, 0))
                           Ereignis(c, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, w \ 3, h \ 2, 0))
                           Ereignis(c, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, Ziel, h \ 2, 0))
                       Next
                       Ereignis(c, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, w \ 3, h \ 3, 0))
                       Dim t As Double = x.CalcPosPoint(w * 3 \ 4) - x.CalcPosPoint(w \ 2)
                       Return {f.TBEx.Text, x.CalcPosPoint(w * 3 \ 4).ToString("f1"), f.TBSx.Text, x.CalcPosPoint(w \ 2).ToString("f1"),
                               f.TBCursorTime.Text, t.ToString("F4"),
                               f.TBCx.Text, CStr(CSng(x.CalcPosPoint(w \ 3))), f.TBCy.Text, CStr(CSng(y.CalcPosPoint(h \ 3)))}
                   End Function)
        For i As Integer = 0 To r.Length - 1 Step 2
            Assert.Equal(r(i + 1), r(i))
        Next
    End Sub

    ''' <summary>
    ''' A double-click on a chart of the measure tab or on TChart1 opens the editor of that chart.
    ''' </summary>
    <Theory>
    <InlineData("TCH1")>
    <InlineData("TChart1")>
    Public Sub DoppelklickÖffnetDenEditorDesDiagramms(ByVal Name As String)
        Dim Gezeigt As Object = Nothing
        Antwort(Of Form)(Sub(e)
                             Gezeigt = e.Controls.OfType(Of PropertyGrid).Single().SelectedObject
                             e.Close()
                         End Sub)
        Dim c As Control = Ui(Function() P.Form.Controls.Find(Name, True).Single())
        Ui(Sub() Ereignis(c, "DoubleClick", EventArgs.Empty))
        Assert.Same(c, Gezeigt)
    End Sub
End Class
