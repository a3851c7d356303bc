''' <summary>
''' The child process for the licence paths that end the program with End: it writes the trial's
''' data file as the case asks, runs Form1.start, prints every box it sees and prints "weiter"
''' when the start goes on.
''' </summary>
Public Module Kind
    Public Function Main(ByVal Args() As String) As Integer
        Dim Heute As String = Date.Today.ToString("yyyy-MM-dd")
        Dim Daten As String
        Select Case Args(0)
            Case "abgelaufen"
                Daten = "InstallDate=" & Date.Today.AddDays(-11).ToString("yyyy-MM-dd") & vbLf & "LastRunDate=" & Heute
            Case "gesperrt"
                Daten = "InstallDate=" & Heute & vbLf & "LastRunDate=" & Heute & vbLf & "Expired=1"
            Case Else ' zurückgestellt: the last run lies after today
                Daten = "InstallDate=" & Heute & vbLf & "LastRunDate=" & Date.Today.AddDays(2).ToString("yyyy-MM-dd")
        End Select
        Console.OutputEncoding = Text.Encoding.UTF8
        Mitschrift = Sub(s) Console.WriteLine("Box: " & s)
        Antwort(Of DorleNex.FrmMain)(Sub(f)
                                         Console.WriteLine("Dialog: " & f.LBNumberofDays.Text & " Tage, " & f.LBExpired.Text)
                                         f.cmdExpired.PerformClick()
                                     End Sub)
        BoxAntwort(DialogResult.OK)
        BoxAntwort(DialogResult.No)
        Dim Fertig As New Threading.ManualResetEventSlim()
        UiStarten(Sub()
                      Dim f As New DorleNex.Form1()
                      Dim Datei As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sevLock", DorleNex.My.MyProject.Application.Info.AssemblyName & ".dat")
                      IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Datei))
                      IO.File.WriteAllText(Datei, Daten)
                      Aufruf(f, "start")
                      Console.WriteLine("weiter")
                      Fertig.Set()
                  End Sub)
        Fertig.Wait(TimeSpan.FromMinutes(2))
        Return 0
    End Function
End Module
