<Collection("Programm")>
Public Class HauptfensterTests
    Private ReadOnly P As ProgrammStart

    Public Sub New(ByVal p As ProgrammStart)
        Me.P = p
    End Sub

    <Fact>
    Public Sub DateiMenüsMeldenBaldVerfügbar()
        NeueBoxen()
        Ui(Sub()
               P.Form.TSMFromFile.PerformClick()
               P.Form.TSMtofile.PerformClick()
           End Sub)
        Dim Bald As String = DorleNex.My.Resources.ResEngl.demnaechst
        Assert.Equal({Bald, Bald}, NeueBoxen())
    End Sub

    ''' <summary>
    ''' The manual beside the program goes to xdg-open (here a script first on PATH that records
    ''' its argument); without the file nothing is opened.
    ''' </summary>
    <Fact>
    Public Sub AnleitungÖffnetDiePdfNebenDemProgramm()
        Dim Pdf As String = IO.Path.Combine(Application.StartupPath, "Bedienungsanleitung.pdf")
        Try
            IO.File.Delete(Pdf)
            Assert.Empty(Geöffnet(Sub() Ui(Sub() P.Form.TSAnleitung.PerformClick())))
            IO.File.WriteAllText(Pdf, "%PDF-1.4")
            Assert.Equal({Pdf}, Geöffnet(Sub() Ui(Sub() P.Form.TSAnleitung.PerformClick())))
        Finally
            IO.File.Delete(Pdf)
        End Try
    End Sub

    ''' <summary>
    ''' Both end items close the window and the port. A handler after the program's cancels the
    ''' close so that the run keeps its window; the port is opened again the program's own way.
    ''' </summary>
    <Fact>
    Public Sub BeendenSchließtFensterUndPort()
        Dim f = P.Form
        Dim Gefragt As Integer
        Dim Halt As FormClosingEventHandler = Sub(s, e)
                                                  Gefragt += 1
                                                  e.Cancel = True
                                              End Sub
        Ui(Sub() AddHandler f.FormClosing, Halt)
        Try
            For Each Ende As ToolStripItem In {f.TSBEnde, f.TSMEnd}
                Ui(Sub() Ende.PerformClick())
                Assert.False(DorleNex.DeviceLink.SP1.IsOpen, Ende.Name)
                Ui(Sub()
                       f.TSCPorts.Text = ""
                       f.TSCPorts.Text = ProgrammStart.Port
                   End Sub)
            Next
        Finally
            Ui(Sub() RemoveHandler f.FormClosing, Halt)
        End Try
        Assert.Equal(2, Gefragt)
        Assert.True(DorleNex.DeviceLink.SP1.IsOpen)
        Assert.True(Ui(Function() f.Visible))
    End Sub
End Class
