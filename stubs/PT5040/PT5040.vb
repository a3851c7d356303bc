' Stand-in for the PT5040 impulse winding tester, written from the commands and reply formats that
' the program in src/ uses. It answers line by line on the device end of a socat pty pair:
'   mono PT5040.exe <pty path>
' Every received line is logged to stderr, or appended to the file that PT5040_LOG names.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Module PT5040

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    ' The settings it keeps: header (the upper-case part of a keyword is its short form, the whole
    ' word its long form), scope (G the device, W each coil window), kind (T text, C choice,
    ' N numbers, R sample rate), default, and the choices or the MIN|MAX bounds.
    Private ReadOnly Tabelle As String()() = {
        New String() {"DISPlay:PAGE", "G", "C", "MEAS", "MEAS|MSETup|IFILE|EFILE|SSETup|ISETup|ABOUT"},
        New String() {"DISPlay:WAVE", "G", "T", "AON", ""},
        New String() {"DISPlay:GRID", "G", "C", "On", "ON|OFF"},
        New String() {"DISPlay:CORona", "G", "C", "On", "ON|OFF"},
        New String() {"TRIGger:SOURce", "G", "C", "INT", "INTernal|EXTernal|BUS|MANual"},
        New String() {"TRIGger:DELay", "G", "N", "0", "0|1000"},
        New String() {"IVOLTage:VADJust", "G", "T", "ON", ""},
        New String() {"IVOLTage:DTIMe", "G", "N", "1", "1|10"},
        New String() {"MWINdow:WMODe", "G", "C", "NORM", "NORMal|BALance"},
        New String() {"MWINdow:SMODe", "G", "C", "SSTD", "SSTD|MSTD"},
        New String() {"MWINdow:CMODe", "G", "C", "PUB", "PUBlic|ALONe"},
        New String() {"SWAVe:SMODe", "G", "T", "OCYCL", ""},
        New String() {"SRATe:EXTend", "G", "C", "MED", "MAXimum|MEDium|MINimum"},
        New String() {"WADJust:EXTend", "G", "T", "1", ""},
        New String() {"WADJust:MOVE", "G", "T", "0", ""},
        New String() {"STATistic:STATe", "G", "C", "Off", "ON|OFF"},
        New String() {"MFUNCtion", "G", "T", "IW", ""},
        New String() {"FUNCtion:IMPedance", "G", "T", "LSQ", ""},
        New String() {"COMParator:STATe", "W", "C", "On", "ON|OFF"},
        New String() {"COMParator:AREA:STATe", "W", "C", "On", "ON|OFF"},
        New String() {"COMParator:AREA:RANGe", "W", "N", "10,6000", ""},
        New String() {"COMParator:AREA:DIFFerence", "W", "N", "10", ""},
        New String() {"COMParator:DIFFerence:STATe", "W", "C", "On", "ON|OFF"},
        New String() {"COMParator:DIFFerence:RANGe", "W", "N", "10,6000", ""},
        New String() {"COMParator:DIFFerence:DIFFerence", "W", "N", "10", ""},
        New String() {"COMParator:CORona:STATe", "W", "C", "On", "ON|OFF"},
        New String() {"COMParator:CORona:RANGe", "W", "N", "10,6000", ""},
        New String() {"COMParator:CORona:DIFFerence", "W", "N", "20", ""},
        New String() {"COMParator:PHASe:STATe", "W", "C", "On", "ON|OFF"},
        New String() {"COMParator:PHASe:POSition", "W", "N", "3", "1|10"},
        New String() {"COMParator:PHASe:DIFFerence", "W", "N", "5", ""},
        New String() {"IVOLTage:VOLTage", "W", "N", "1000", "100|5000"},
        New String() {"IVOLTage:BVOLTage", "W", "N", "500,1000,100", ""},
        New String() {"IVOLTage:TIMPulse", "W", "N", "3", "1|10"},
        New String() {"IVOLTage:EIMPulse", "W", "N", "1", "1|10"},
        New String() {"SRATe:RATE", "W", "R", "10MSa/s", ""}}

    ' Commands with their own handling (the winding and its windows, triggers, measurements).
    Private ReadOnly Befehle As String() = {"*IDN", "MWINdow:WTYPe", "MWINdow:TWINdow", "MWINdow:CWINdow",
        "TRIGger", "SWAVe:TRIGger", "SWAVe:CHOose", "FETCh:TWAVe", "FETCh:SWAVe", "FETCh:PEAK",
        "FETCh:VOLTage", "FETCh:FREQuency", "FETCh:CRESult", "MEASure:VOLTage", "MEASure:FREQuency",
        "MEASure:TIME", "VOLTage", "FREQuency", "MMEMory:SAVE:STATe", "MMEMory:LOAD:STATe", "LCON",
        "STATistic:CLEar", "STATistic:COUNt"}

    ' Test windows of each winding type as src/DeviceLink.vb's Wire lists them; the first is the
    ' default. The coil windows of a test window are its parts between the dashes.
    Private ReadOnly Typen As String()() = {
        New String() {"1Coil", "AG", "BG", "CG", "DG"},
        New String() {"2Coil", "AG-BG", "CG-DG", "AB-CD"},
        New String() {"3Coil", "AG-BG-CG", "AB-BC-AC"},
        New String() {"4Coil", "AG-BG-CG-DG"},
        New String() {"3P3W", "AB-BC-AC"},
        New String() {"3P4W", "AG-BG-CG"}}
    Private ReadOnly Fensternamen As String() = {"AG", "BG", "CG", "DG", "AB", "BC", "AC", "CD"}
    Private ReadOnly Raten As Double() = {100000.0, 200000.0, 500000.0, 1000000.0, 2000000.0,
        5000000.0, 10000000.0, 20000000.0, 50000000.0, 100000000.0}

    Private Class Welle
        Public Werte(6499) As Double    ' volts
        Public Skala As Double          ' volts at 120 steps of the two hex digits
        Public Rate As Double           ' samples per second
    End Class

    Private Class Fenster
        Public Werte As Dictionary(Of String, String)
        Public Standard, Genommen, Test As Welle
    End Class

    Private Class Satz
        Public Name As String
        Public Geraet As Dictionary(Of String, String)
        Public Fenster As Dictionary(Of String, Dictionary(Of String, String))
    End Class

    Private Geraet As New Dictionary(Of String, String)
    Private ReadOnly Fensterliste As New Dictionary(Of String, Fenster)
    Private ReadOnly Saetze As New Dictionary(Of Integer, Satz)
    Private Lokal As Boolean
    Private Zaehler As Integer
    Private Aus As Stream
    Private Log As TextWriter = Console.Error

    Sub Main(args As String())
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: mono PT5040.exe <pty path>")
            Environment.Exit(2)
        End If
        Dim logDatei As String = Environment.GetEnvironmentVariable("PT5040_LOG")
        If Not String.IsNullOrEmpty(logDatei) Then Log = New StreamWriter(logDatei, True) With {.AutoFlush = True}
        Geraet = Vorgaben("G")
        Geraet("MWINdow:WTYPe") = "3Coil"
        TestfensterSetzen("AG-BG-CG")
        Dim ein As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Aus = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim zeile As New List(Of Byte)
        Dim puffer(4095) As Byte
        Do
            Dim n As Integer
            Try
                n = ein.Read(puffer, 0, puffer.Length)
            Catch ex As IOException
                Exit Do                 ' socat has closed the other end
            End Try
            If n <= 0 Then Exit Do
            For i As Integer = 0 To n - 1
                If puffer(i) = 10 Then
                    Dim text As String = Latin1.GetString(zeile.ToArray()).Trim()
                    zeile.Clear()
                    Log.WriteLine(text)
                    If text <> "" Then Verarbeiten(text)
                Else
                    zeile.Add(puffer(i))
                End If
            Next
        Loop
    End Sub

    Private Sub Senden(text As String)
        Dim b As Byte() = Latin1.GetBytes(text & vbLf)
        Aus.Write(b, 0, b.Length)
        Aus.Flush()
    End Sub

    Private Sub Verarbeiten(zeile As String)
        Dim kopf As String = zeile, arg As String = ""
        Dim p As Integer = zeile.IndexOf(" "c)
        If p > 0 Then
            kopf = zeile.Substring(0, p)
            arg = zeile.Substring(p + 1).Trim()
        End If
        If arg = "?" Then
            kopf &= "?"
            arg = ""
        End If
        Dim frage As Boolean = kopf.EndsWith("?")
        If frage Then kopf = kopf.Substring(0, kopf.Length - 1)
        Dim teile As String() = kopf.TrimStart(":"c).Split(":"c)
        ' A number at the end of the last keyword (VOLT2, RATE3) is the n-th coil window of the
        ' test window.
        Dim letzt As String = teile(teile.Length - 1)
        Dim z As Integer = letzt.Length
        While z > 1 AndAlso Char.IsDigit(letzt(z - 1))
            z -= 1
        End While
        Dim index As Integer = 0
        If z < letzt.Length Then
            If Not Integer.TryParse(letzt.Substring(z), index) Then Return
            teile(teile.Length - 1) = letzt.Substring(0, z)
        End If

        For Each e As String() In Tabelle
            If Not Passt(teile, e(0)) Then Continue For
            If index > 0 AndAlso e(0) <> "IVOLTage:VOLTage" AndAlso e(0) <> "SRATe:RATE" Then Return
            Dim werte As Dictionary(Of String, String) = Geraet
            If e(1) = "W" Then
                Dim name As String = Fenstername(index)
                If name Is Nothing Then Return
                werte = Fen(name).Werte
            End If
            If frage Then
                Senden(If(e(2) = "N", werte(e(0)) & ";", werte(e(0))))
                Return
            End If
            Dim wert As String = Umwandeln(e, arg)
            If wert Is Nothing Then Return
            werte(e(0)) = wert
            Lokal = False
            If e(0) = "SRATe:EXTend" Then
                Fen(Geraet("MWINdow:CWINdow")).Werte("SRATe:RATE") = If(wert = "MAX", "100MSa/s", If(wert = "MIN", "100kSa/s", "10MSa/s"))
            End If
            Return
        Next

        Dim befehl As String = Befehle.FirstOrDefault(Function(b) Passt(teile, b))
        If befehl Is Nothing OrElse index > 0 Then Return
        If Not frage Then Lokal = (befehl = "LCON")
        Dim akt As Fenster = Fen(Geraet("MWINdow:CWINdow"))
        Dim nr As Integer
        Select Case If(frage, befehl & "?", befehl)
            Case "*IDN?"
                ' The identity reply here is one fixed string whatever setup it runs in, while an
                ' instrument that follows IEEE 488.2 answers *IDN? with its own maker, model,
                ' serial number and firmware fields.
                Senden("PT5040" & "SN2024000417" & "V2.01.007" & ";")
            Case "MWINdow:WTYPe?", "MWINdow:TWINdow?", "MWINdow:CWINdow?"
                Senden(Geraet(befehl))
            Case "MWINdow:WTYPe"
                For Each t As String() In Typen
                    If t(0).Equals(arg, StringComparison.OrdinalIgnoreCase) Then
                        Geraet(befehl) = t(0)
                        TestfensterSetzen(t(1))
                    End If
                Next
            Case "MWINdow:TWINdow"
                For Each t As String() In Typen
                    If t(0) = Geraet("MWINdow:WTYPe") AndAlso Array.IndexOf(t, arg.ToUpperInvariant(), 1) > 0 Then
                        TestfensterSetzen(arg.ToUpperInvariant())
                    End If
                Next
            Case "MWINdow:CWINdow"
                If Fensternamen.Contains(arg.ToUpperInvariant()) Then Geraet(befehl) = arg.ToUpperInvariant()
            Case "TRIGger"
                ' The test runs through the coil windows of the test window and stays on the last.
                For Each name As String In Geraet("MWINdow:TWINdow").Split("-"c)
                    Fen(name)
                    Geraet("MWINdow:CWINdow") = name
                Next
                For Each kv As KeyValuePair(Of String, Fenster) In Fensterliste
                    kv.Value.Test = Aufnehmen(kv.Key, kv.Value, True)
                Next
                If Geraet("STATistic:STATe") = "On" Then Zaehler += 1
            Case "SWAVe:TRIGger"
                ' Taking a standard here repeats the same formula with test set to False. Unless
                ' the window's voltage or rate setting has changed, it gives the same wave the
                ' window already started with, not a new recording from a winding.
                akt.Genommen = Aufnehmen(Geraet("MWINdow:CWINdow"), akt, False)
            Case "SWAVe:CHOose"
                If akt.Genommen IsNot Nothing Then akt.Standard = akt.Genommen
            Case "FETCh:TWAVe?"
                Senden(Kodieren(akt.Test))
            Case "FETCh:SWAVe?"
                Senden(Kodieren(akt.Standard))
            Case "FETCh:PEAK?"
                Senden(Math.Round(Spitze(akt.Test)).ToString(Inv) & "V;")
            Case "FETCh:VOLTage?"
                Senden(Spitze(akt.Test).ToString("0.0", Inv) & ";")
            Case "FETCh:FREQuency?"
                Senden(FrequenzText(akt.Test) & ";")
            Case "FREQuency?"
                Senden(FrequenzText(akt.Test))
            Case "VOLTage?"
                Senden(akt.Werte("IVOLTage:VOLTage"))
            Case "FETCh:CRESult?"
                Senden(Ergebnis(akt))
            Case "MEASure:VOLTage?"
                Senden(akt.Test.Werte.Min().ToString("0.0", Inv) & "," & akt.Test.Werte.Max().ToString("0.0", Inv))
            Case "MEASure:FREQuency?", "MEASure:TIME?"
                ' Markers on the first and the third zero crossing, one period apart: as display
                ' columns (a tenth of the samples) or as microseconds.
                Dim n As List(Of Double) = Nullstellen(akt.Test)
                Dim x As Double() = If(n.Count < 3, New Double() {0, 0}, New Double() {n(0), n(2)})
                If befehl = "MEASure:TIME" Then
                    Senden((x(0) / akt.Test.Rate * 1000000.0).ToString("0.00", Inv) & "," & (x(1) / akt.Test.Rate * 1000000.0).ToString("0.00", Inv))
                Else
                    Senden(Math.Round(x(0) / 10).ToString(Inv) & "," & Math.Round(x(1) / 10).ToString(Inv))
                End If
            Case "MMEMory:SAVE:STATe"
                ' n , "name"
                Dim k As Integer = arg.IndexOf(","c)
                If Not Integer.TryParse(If(k < 0, arg, arg.Substring(0, k)).Trim(), nr) OrElse nr < 1 OrElse nr > 100 Then Return
                Dim s As New Satz With {.Name = If(k < 0, "", arg.Substring(k + 1).Trim().Trim(""""c)),
                    .Geraet = New Dictionary(Of String, String)(Geraet),
                    .Fenster = New Dictionary(Of String, Dictionary(Of String, String))}
                For Each kv As KeyValuePair(Of String, Fenster) In Fensterliste
                    s.Fenster(kv.Key) = New Dictionary(Of String, String)(kv.Value.Werte)
                Next
                Saetze(nr) = s
            Case "MMEMory:LOAD:STATe"
                Dim s As Satz = Nothing
                If Not Integer.TryParse(arg, nr) OrElse Not Saetze.TryGetValue(nr, s) Then Return
                Geraet = New Dictionary(Of String, String)(s.Geraet)
                For Each kv As KeyValuePair(Of String, Fenster) In Fensterliste
                    kv.Value.Werte = If(s.Fenster.ContainsKey(kv.Key), New Dictionary(Of String, String)(s.Fenster(kv.Key)), Vorgaben("W"))
                Next
            Case "LCON?"
                Senden(If(Lokal, "On", "Off"))
            Case "STATistic:CLEar"
                Zaehler = 0
            Case "STATistic:COUNt?"
                Senden(Zaehler & ";")
        End Select
    End Sub

    ' A received keyword fits a known one when it is a prefix of the long form and at least as
    ' long as the short form, in any case.
    Private Function Wort(w As String, bekannt As String) As Boolean
        Return w.Length >= Kurz(bekannt).Length AndAlso bekannt.StartsWith(w, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function Kurz(bekannt As String) As String
        Dim n As Integer = 0
        While n < bekannt.Length AndAlso Not Char.IsLower(bekannt(n))
            n += 1
        End While
        Return bekannt.Substring(0, n)
    End Function

    Private Function Passt(teile As String(), muster As String) As Boolean
        Dim m As String() = muster.Split(":"c)
        If m.Length <> teile.Length Then Return False
        For i As Integer = 0 To m.Length - 1
            If Not Wort(teile(i), m(i)) Then Return False
        Next
        Return True
    End Function

    ' The value to keep for a setting, or Nothing when the argument does not fit it.
    Private Function Umwandeln(e As String(), arg As String) As String
        If arg = "" Then Return Nothing
        Select Case e(2)
            Case "T"
                Return arg
            Case "C"
                For Each c As String In e(4).Split("|"c)
                    If Wort(arg, c) Then
                        Dim k As String = Kurz(c)
                        Return If(k = "ON", "On", If(k = "OFF", "Off", k))
                    End If
                Next
                Return Nothing
            Case "R"
                Dim r As Double = Ratenwert(arg)
                If r = 0 Then Return Nothing
                Return If(r < 1000000.0, (r / 1000).ToString(Inv) & "kSa/s", (r / 1000000.0).ToString(Inv) & "MSa/s")
            Case Else
                Dim grenzen As String() = e(4).Split("|"c)
                Dim zahlen As String() = arg.Split(","c)
                For i As Integer = 0 To zahlen.Length - 1
                    Dim t As String = zahlen(i).Trim().ToUpperInvariant()
                    If e(4) <> "" AndAlso t = "MIN" Then t = grenzen(0)
                    If e(4) <> "" AndAlso t = "MAX" Then t = grenzen(1)
                    Dim x As Double
                    If Not Double.TryParse(t, NumberStyles.Float, Inv, x) Then Return Nothing
                    If e(4) <> "" Then x = Math.Min(Double.Parse(grenzen(1), Inv), Math.Max(Double.Parse(grenzen(0), Inv), x))
                    zahlen(i) = x.ToString(Inv)
                Next
                Return String.Join(",", zahlen)
        End Select
    End Function

    ' 100kSa/s, 10M, 2MSa/s or samples per second; only the rates the tester has.
    Private Function Ratenwert(arg As String) As Double
        Dim t As String = arg.Trim()
        If t.EndsWith("Sa/s", StringComparison.OrdinalIgnoreCase) Then t = t.Substring(0, t.Length - 4)
        Dim faktor As Double = 1
        If t.EndsWith("k", StringComparison.OrdinalIgnoreCase) Then faktor = 1000.0
        If t.EndsWith("M", StringComparison.OrdinalIgnoreCase) Then faktor = 1000000.0
        If faktor > 1 Then t = t.Substring(0, t.Length - 1)
        Dim x As Double
        If Not Double.TryParse(t, NumberStyles.Float, Inv, x) Then Return 0
        Return Raten.FirstOrDefault(Function(r) Math.Abs(r - x * faktor) < 1)
    End Function

    Private Function Vorgaben(bereich As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each e As String() In Tabelle
            If e(1) = bereich Then d(e(0)) = e(3)
        Next
        Return d
    End Function

    Private Sub TestfensterSetzen(tw As String)
        Geraet("MWINdow:TWINdow") = tw
        Geraet("MWINdow:CWINdow") = tw.Split("-"c)(0)
    End Sub

    ' The current coil window, or the n-th one of the test window.
    Private Function Fenstername(index As Integer) As String
        If index = 0 Then Return Geraet("MWINdow:CWINdow")
        Dim namen As String() = Geraet("MWINdow:TWINdow").Split("-"c)
        Return If(index <= namen.Length, namen(index - 1), Nothing)
    End Function

    Private Function Fen(name As String) As Fenster
        Dim f As Fenster = Nothing
        If Not Fensterliste.TryGetValue(name, f) Then
            f = New Fenster With {.Werte = Vorgaben("W")}
            f.Standard = Aufnehmen(name, f, False)
            f.Test = Aufnehmen(name, f, True)
            Fensterliste(name) = f
        End If
        Return f
    End Function

    ' A damped oscillation at the window's set voltage, sampled at its set rate. Each coil window
    ' rings at its own frequency; its test wave rings a little faster and dies a little sooner
    ' than its standard, by steps from AG to DG (and AB to CD).
    Private Function Aufnehmen(name As String, f As Fenster, test As Boolean) As Welle
        ' The tester records a winding's real response to an impulse, but this stub computes every
        ' wave from one damped cosine. Frequency is 20 kHz × (1 + 0.05k), where k is the window's
        ' place in Fensternamen plus one, and decay time is 0.2 ms. For AG (k = 1) that gives
        ' 21000 Hz, and its test wave rings at 21000 × 1.0005 = 21010.5 Hz with a decay time of
        ' 0.2 ms × 0.995. So standard and test differ only by these built-in steps and are the
        ' same on every trigger.
        Dim w As New Welle()
        Dim u As Double = Double.Parse(f.Werte("IVOLTage:VOLTage").Split(","c)(0), Inv)
        w.Rate = Ratenwert(f.Werte("SRATe:RATE"))
        w.Skala = New Double() {500, 1000, 2000, 5000}.First(Function(s) u <= s)
        Dim k As Integer = Array.IndexOf(Fensternamen, name) + 1
        Dim freq As Double = 20000.0 * (1 + 0.05 * k), tau As Double = 0.0002
        If test Then
            freq *= 1 + 0.0005 * ((k - 1) Mod 4 + 1)
            tau *= 1 - 0.005 * ((k - 1) Mod 4 + 1)
        End If
        For i As Integer = 0 To 6499
            Dim t As Double = i / w.Rate
            w.Werte(i) = u * Math.Exp(-t / tau) * Math.Cos(2 * Math.PI * freq * t)
        Next
        Return w
    End Function

    ' 6500 samples as two hex digits each, 80 for zero, then ";".
    Private Function Kodieren(w As Welle) As String
        Dim sb As New StringBuilder(13001)
        For Each v As Double In w.Werte
            sb.Append(Math.Max(0, Math.Min(255, CInt(Math.Round(v / w.Skala * 120)) + 128)).ToString("X2"))
        Next
        Return sb.Append(";"c).ToString()
    End Function

    Private Function Spitze(w As Welle) As Double
        Return w.Werte.Max(Function(v) Math.Abs(v))
    End Function

    ' Sample positions (interpolated) where the wave changes sign.
    Private Function Nullstellen(w As Welle) As List(Of Double)
        Dim z As New List(Of Double)
        For i As Integer = 1 To 6499
            Dim a As Double = w.Werte(i - 1), b As Double = w.Werte(i)
            If (a > 0 AndAlso b <= 0) OrElse (a < 0 AndAlso b >= 0) Then z.Add(i - 1 + a / (a - b))
        Next
        Return z
    End Function

    Private Function FrequenzText(w As Welle) As String
        Dim z As List(Of Double) = Nullstellen(w)
        Dim f As Double = 0
        If z.Count >= 3 Then
            Dim m As Integer = Math.Min(z.Count, 21)
            f = w.Rate / (2 * (z(m - 1) - z(0)) / (m - 1))
        End If
        Return If(f >= 1000000.0, (f / 1000000.0).ToString("0.00", Inv) & "MHz", (f / 1000).ToString("0.00", Inv) & "kHz")
    End Function

    Private Function Bereich(f As Fenster, schluessel As String) As Integer()
        Dim t As String() = f.Werte(schluessel).Split(","c)
        Dim von As Double = Double.Parse(t(0), Inv)
        Dim bis As Double = If(t.Length > 1, Double.Parse(t(1), Inv), 6499)
        Return {CInt(Math.Max(1, Math.Min(6498, von))), CInt(Math.Max(1, Math.Min(6498, bis)))}
    End Function

    ' Area, zone (differential area) and phase as fractions of the standard, corona as the count
    ' of samples whose curvature departs from the standard's by more than 2 % of its peak; each
    ' after PASS or FAIL against its limit (the program compares area, zone and phase x 100 with
    ' limits in percent), or OFF.
    Private Function Ergebnis(f As Fenster) As String
        Dim s As Double() = f.Standard.Werte, t As Double() = f.Test.Werte
        Dim r As Integer() = Bereich(f, "COMParator:AREA:RANGe")
        Dim sa As Double = 0, ta As Double = 0
        For i As Integer = r(0) To r(1)
            sa += Math.Abs(s(i))
            ta += Math.Abs(t(i))
        Next
        Dim area As Double = If(sa > 0, (ta - sa) / sa, 0)
        r = Bereich(f, "COMParator:DIFFerence:RANGe")
        sa = 0
        Dim d As Double = 0
        For i As Integer = r(0) To r(1)
            sa += Math.Abs(s(i))
            d += Math.Abs(t(i) - s(i))
        Next
        Dim zone As Double = If(sa > 0, d / sa, 0)
        r = Bereich(f, "COMParator:CORona:RANGe")
        Dim grenze As Double = 0.02 * Spitze(f.Standard)
        Dim corona As Integer = 0
        For i As Integer = r(0) To r(1)
            If Math.Abs(t(i + 1) - 2 * t(i) + t(i - 1) - (s(i + 1) - 2 * s(i) + s(i - 1))) > grenze Then corona += 1
        Next
        Dim pos As Integer = CInt(Double.Parse(f.Werte("COMParator:PHASe:POSition").Split(","c)(0), Inv))
        Dim zs As List(Of Double) = Nullstellen(f.Standard), zt As List(Of Double) = Nullstellen(f.Test)
        Dim phase As Double = If(zs.Count >= pos AndAlso zt.Count >= pos, (zt(pos - 1) - zs(pos - 1)) / zs(pos - 1), 0)
        Return Urteil(f, "AREA", area * 100) & "," & area.ToString("0.00000", Inv) & "," &
            Urteil(f, "DIFFerence", zone * 100) & "," & zone.ToString("0.00000", Inv) & "," &
            Urteil(f, "CORona", corona) & "," & corona.ToString(Inv) & "," &
            Urteil(f, "PHASe", phase * 100) & "," & phase.ToString("0.00000", Inv) & ";"
    End Function

    Private Function Urteil(f As Fenster, vergleich As String, wert As Double) As String
        If f.Werte("COMParator:STATe") = "Off" OrElse f.Werte("COMParator:" & vergleich & ":STATe") = "Off" Then Return "OFF"
        Dim limit As Double = Double.Parse(f.Werte("COMParator:" & vergleich & ":DIFFerence").Split(","c)(0), Inv)
        Return If(Math.Abs(wert) > limit, "FAIL", "PASS")
    End Function
End Module
