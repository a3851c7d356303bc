' Drives a measuring instrument over the serial port SP1 and keeps the form and the per-coil data
' in step with it. Commands go out through Schreiben. Queries go through Abfragen, which waits for
' one reply line. Waveform blocks are read by polling BytesToRead until exactly 13002 bytes are
' buffered. Most handlers turn a control change into a command and mirror the setting into Devices
' or Comperators at General.Coil, so General.Coil must already name the intended coil. MesZuArea
' sets the coil's Pass flag both ways, while the phase, correlation and zone checks can only clear
' it, so the area check must run first; Kurvenladen later reads that flag to choose which waves to
' fetch.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Fetches the time wave for coil i into BTX, which must hold at least 13002 chars, then
    ''' updates MaxVolt and the scale factor fak and redraws. General.KurveLaden picks the case:
    ''' "Alle" always fetches, "Fail" and "Pass" fetch only when Devices(i).Pass matches, and "Aus"
    ''' only clears the series. If nothing arrives in time, it shows a message and returns with
    ''' device i unchanged.
    ''' </summary>
    Public Sub Kurvenladen(ByVal i As Integer, ByVal BTX() As Char, ByVal ts As Steema.TeeChart.TChart, ByVal tm As Steema.TeeChart.Styles.Line)
        Dim amax As String
        ' The wait below ends only when the buffer holds exactly this many bytes, or else at the
        ' 8-second deadline.
        Dim Wert As Integer = 13002
        Dim WertEmpfangen As Date
        Select Case General.KurveLaden
            Case "Alle"
                System.Threading.Thread.Sleep(150)
                Schreiben("FETC:TWAVE?")
                System.Threading.Thread.Sleep(150)
                WertEmpfangen = DateTime.Now.AddSeconds(8)
                ' This is a busy-wait on the UI thread with no sleep, so the form does not respond
                ' until the data or the deadline arrives.
                Do Until SP1.BytesToRead = Wert
                    If DateTime.Now > WertEmpfangen Then
                        MsgBox("No data")
                        Exit Sub
                    End If
                Loop
                SP1.Read(BTX, 0, Wert)
                ' Peak is queried only after the block has been read. A "Timeout" reply keeps the
                ' previous Peak. Otherwise "V;" becomes a comma and CSng parses the result with
                ' the current culture.
                amax = Abfragen("Fetch:Peak?")
                If Not (amax = "Timeout") Then
                    Devices(i).Peak = CSng(amax.Replace("V;", ","))
                End If
                System.Threading.Thread.Sleep(50)
                Devices(i).MaxVolt = SWaveAusw(BTX, i)
                ' fak turns raw wave units into volts. If MaxVolt is zero, this Single division
                ' gives Infinity or NaN rather than an exception.
                Devices(i).fak = Devices(i).Peak / Devices(i).MaxVolt
                SWaveAnzeigen(ts, tm, i)
                Me.Refresh()
            Case "Fail"
                ' Fetches only when coil i's last result was a fail. It reuses the stored Peak
                ' and does not query a new one.
                If Devices(i).Pass = False Then
                    Schreiben("FETC:TWAVE?")
                    WertEmpfangen = DateTime.Now.AddSeconds(8)
                    Do Until SP1.BytesToRead = Wert
                        If DateTime.Now > WertEmpfangen Then
                            MsgBox("No data")
                            Exit Sub
                        End If
                    Loop
                    SP1.Read(BTX, 0, Wert)
                    System.Threading.Thread.Sleep(50)
                    Devices(i).MaxVolt = SWaveAusw(BTX, i)
                    Devices(i).fak = Devices(i).Peak / Devices(i).MaxVolt
                    SWaveAnzeigen(ts, tm, i)
                    Me.Refresh()

                End If
            Case "Pass"
                If Devices(i).Pass = True Then
                    Schreiben("FETC:TWAVE?")
                    WertEmpfangen = DateTime.Now.AddSeconds(8)
                    Do Until SP1.BytesToRead = Wert
                        If DateTime.Now > WertEmpfangen Then
                            MsgBox("No data")
                            Exit Sub
                        End If
                    Loop
                    SP1.Read(BTX, 0, Wert)
                    System.Threading.Thread.Sleep(50)
                    Devices(i).MaxVolt = SWaveAusw(BTX, i)
                    Devices(i).fak = Devices(i).Peak / Devices(i).MaxVolt
                    SWaveAnzeigen(ts, tm, i)
                    Me.Refresh()

                End If
            ' Clears the time-wave series locally; no command is sent to the device.
            Case "Aus"
                TimeWave2.Clear()
                TimeWave2.Clear()
                TimeWave3.Clear()

                TimeWave4.Clear()
        End Select

    End Sub
#Region "Schreibanweisungen"
    ''' <summary>
    ''' Shows the area text and grades it. |AreaVal|·100 is compared with the limit AreaDiff; for
    ''' example, AreaVal −0.12 gives 12, which fails against a limit of 10 (tomato) and passes
    ''' against 15 (green). A comparator State of "Off" paints the box white and counts as a pass.
    ''' This is the only check here that can set Pass back to True.
    ''' </summary>
    Private Sub MesZuArea(ByVal Pl As Comperator, ByVal Tb As TextBox)
        Tb.Text = Pl.AreaText
        ' The cleaned limit string is written back into the comparator, and the next line parses
        ' it through an implicit culture-dependent conversion to Single.
        Pl.AreaDiff = Pl.AreaDiff.Replace("E+OO", "")
        Dim Averdiff As Single = Pl.AreaDiff
        Dim AvalM As Single = (Math.Abs(Pl.AreaVal)) * 100

        If Pl.State = "Off" Then
            Tb.BackColor = Color.White
            Devices(General.Coil).Pass = True
        Else
            If AvalM > Averdiff Then
                Tb.BackColor = Color.Tomato
                Devices(General.Coil).Pass = False
            Else
                Tb.BackColor = Color.LightGreen
                Devices(General.Coil).Pass = True
            End If
        End If


    End Sub
    ''' <summary>
    ''' Grades the phase value the same way: |PhaVal|·100 against PhaDiff, so 0.05 gives 5 and fails
    ''' a limit of 3. It can only lower Pass, and it ignores the comparator State.
    ''' </summary>
    Private Sub MesZuPhaseDiff(ByVal Pl As Comperator, ByVal Tb As TextBox)
        Pl.PhaDiff = Pl.PhaDiff.Replace(";", "")

        Tb.Text = Pl.PhaText
        Dim PhaDiff As Single = Pl.PhaDiff
        Dim PhaVal As Single = Math.Abs(Pl.PhaVal) * 100
        If PhaVal > PhaDiff Then
            Tb.BackColor = Color.Tomato
            If Devices(General.Coil).Pass = True Then Devices(General.Coil).Pass = False
        Else
            Tb.BackColor = Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Correlation is compared without the ×100 scaling the other checks use: |CorVal| of 0.8 fails
    ''' a CorDiff of 0.5. A missing Cortext shows an empty box, and otherwise dots become commas for
    ''' display.
    ''' </summary>
    Private Sub ApplyCorToTextBox(ByVal Pl As Comperator, ByVal Tb As TextBox)
        Pl.CorDiff = Pl.CorDiff.Replace(";", "")
        If IsNothing(Pl.Cortext) = True Then
            Tb.Text = ""
        Else
            Tb.Text = Pl.Cortext.Replace(".", ",")
        End If
        Dim CorDiff As Single = Pl.CorDiff
        Dim CorVal As Single = Math.Abs(Pl.CorVal)
        If CorVal > CorDiff Then
            Tb.BackColor = Color.Tomato
            If Devices(General.Coil).Pass = True Then Devices(General.Coil).Pass = False
        Else
            Tb.BackColor = Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Zone check: |ZoneVal|·100 against ZoneDiff, so 0.04 gives 4 and passes a limit of 5. Like
    ''' phase, it can only clear Pass.
    ''' </summary>
    Private Sub MesZuZoneD(ByVal Pl As Comperator, ByVal Tb As TextBox)
        Pl.ZoneDiff = Pl.ZoneDiff.Replace(";", "")
        Tb.Text = Pl.Zonetext
        Dim ZoneDiff As Single = Pl.ZoneDiff
        Dim ZoneVAl As Single = Math.Abs(Pl.ZoneVal) * 100
        If ZoneVAl > ZoneDiff Then
            Tb.BackColor = Color.Tomato
            If Devices(General.Coil).Pass = True Then Devices(General.Coil).Pass = False
        Else
            Tb.BackColor = Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Sends one line ending in LF and logs it to ListBox1; no reply is read. When the port is
    ''' closed, only the resource message appears and nothing is sent.
    ''' </summary>
    Public Sub Schreiben(ByVal T As String)
        If SP1.IsOpen Then
            ListBox1.Items.Add(T)
            SP1.Write(T & vbLf)

        Else
            MsgBox(My.Resources.ResEngl.portnot)
        End If
    End Sub
    ''' <summary>
    ''' Sends a query and returns the first reply line, "Timeout" when no line can be read, or
    ''' "ERROR" when the port is closed.
    ''' </summary>
    Public Function Abfragen(ByVal t As String) As String
        Dim Ret As String
        If SP1.IsOpen Then
            ' Discarding buffered input first keeps leftover bytes, such as the tail of a wave
            ' block, from being read as this reply.
            SP1.DiscardInBuffer()
            SP1.Write(t & vbLf)
            Dim WertEmpfangen As Date = DateTime.Now.AddMilliseconds(1500)

            ' The loop waits up to 1.5 s for more than two bytes. On the deadline Ret becomes
            ' "Timeout", but ReadLine below still runs and overwrites it: with any line that
            ' arrives, or with "Timeout" when the 500 ms ReadTimeout throws.
            Do Until SP1.BytesToRead > 2
                If DateTime.Now > WertEmpfangen Then
                    Ret = "Timeout"
                    Exit Do
                End If
            Loop
            System.Threading.Thread.Sleep(10)
            Try
                Ret = SP1.ReadLine()
            Catch ex As Exception
                Ret = "Timeout"
            End Try

            ' The log entry pairs the query with its reply, including timeout results.
            ListBox1.Items.Add("-> " & t & " <-" & Ret)
        Else
            MsgBox(My.Resources.ResEngl.portnot)
            Ret = "ERROR"
        End If
        Return Ret
    End Function
#End Region

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ListBox1.Items.Clear()
    End Sub

    Private Sub TSBEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBEnde.Click, TSMEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the voltage setting into TBSpannung. Dots become commas before IsNumeric and CSng, so
    ''' the reply parses under a comma-decimal culture. Replies that are not numeric, such as
    ''' "Timeout", are shown unchanged.
    ''' </summary>
    Private Sub BtVolt_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVolt.Click
        Dim Ret As String = Abfragen("VOLT ?")
        Ret = Ret.Replace(".", ",")
        If IsNumeric(Ret) = True Then
            TBSpannung.Text = CStr(CSng(Ret)) & "V"
        Else
            TBSpannung.Text = Ret
        End If


    End Sub

    ''' <summary>
    ''' Copies the text chosen in one of the four second-row sample-rate boxes into the matching
    ''' CBSamp1..CBSamp4 box.
    ''' </summary>
    Private Sub CBSampx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSamp11.SelectedIndexChanged, CBSamp12.SelectedIndexChanged, CBSamp13.SelectedIndexChanged, CBSamp14.SelectedIndexChanged
        Dim text As String
        text = sender.text

        Select Case sender.name
            Case "CBSamp11"
                CBSamp1.Text = text
            Case "CBSamp12"
                CBSamp2.Text = text
            Case "CBSamp13"
                CBSamp3.Text = text

            Case "CBSamp14"
                CBSamp4.Text = text

        End Select

    End Sub
    ''' <summary>
    ''' Sets the sample rate only once Geladen is True. The sender name picks the coil; CBSamp
    ''' leaves General.Coil as it was. Text without "/s" gets "Sa/s" appended for the command, while
    ''' SRateT keeps the raw text.
    ''' </summary>
    Private Sub CBSamp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSamp.SelectedIndexChanged, CBSamp1.SelectedIndexChanged, CBSamp2.SelectedIndexChanged, CBSamp3.SelectedIndexChanged, CBSamp4.SelectedIndexChanged
        Dim text As String
        text = sender.text
        If Geladen = True Then
            Select Case sender.name
                Case "CBSamp1"
                    General.Coil = 1
                Case "CBSamp2"
                    General.Coil = 2
                Case "CBSamp3"
                    General.Coil = 3
                Case "CBSamp4"
                    General.Coil = 4
            End Select
            If text.Contains("/s") = False Then
                text = text & "Sa/s"
            End If
            System.Threading.Thread.Sleep(10)
            Schreiben("SRATE:RATE" & General.Coil & " " & text)
            Devices(General.Coil).SRateT = sender.text
            ' SRate is parsed from SRateT with its last character dropped. "500k" gives 500·1000 =
            ' 500000 in kSam/s. Any other final character counts as mega, so "2M" gives 2000000.
            ' Empty text makes Substring throw.
            If Devices(General.Coil).SRateT.Substring(Devices(General.Coil).SRateT.Length - 1, 1) = "k" Then
                Devices(General.Coil).EHSRate = "kSam/s"
                Devices(General.Coil).SRate = CDbl(Devices(General.Coil).SRateT.Substring(0, Devices(General.Coil).SRateT.Length - 1)) * 1000
            Else
                Devices(General.Coil).EHSRate = "MSam/s"
                Devices(General.Coil).SRate = CDbl(Devices(General.Coil).SRateT.Substring(0, Devices(General.Coil).SRateT.Length - 1)) * 1000000
            End If
        End If

    End Sub
#Region "Display"
    Private Sub LBDisp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBDisp.SelectedIndexChanged
        ' The selected list entry is sent as the display page name.
        Schreiben("DISP:PAGE " & LBDisp.Text)

    End Sub
#End Region


    ''' <summary>
    ''' Releases the port when the form closes.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        SP1.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Sends TBSenden's text as a raw command, with no reply expected.
        Schreiben(TBSenden.Text)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Sends TBSenden's text as a query and shows the reply line in TBAntwort.
        TBAntwort.Text = Abfragen(TBSenden.Text)
    End Sub

    Private Sub TSCPorts_TextChanged(sender As Object, e As EventArgs) Handles TSCPorts.TextChanged
        Dim Par As IO.Ports.Parity
        ' Mono raises TextChanged once more before the combo holds the new text; that one is empty.
        If TSCPorts.Text = "" Then Exit Sub
        ' The port is closed first because PortName and the other settings below are applied
        ' before it is reopened.
        SP1.Close()
        SP1.PortName = TSCPorts.Text
        SP1.BaudRate = Communication.Boud
        SP1.DataBits = Communication.DataBit
        SP1.StopBits = Communication.StopBit
        ' The read buffer is set larger than the 13002-byte waveform block that the fetch loops
        ' wait for.
        SP1.ReadBufferSize = 26500
        ' This timeout bounds ReadLine in Abfragen.
        SP1.ReadTimeout = 500
        ' A parity text other than these three leaves Par at its default value, Parity.None.
        Select Case Communication.Parity.ToLower
            Case "none"
                Par = IO.Ports.Parity.None
            Case "even"
                Par = IO.Ports.Parity.Even
            Case "odd"
                Par = IO.Ports.Parity.Odd
        End Select
        SP1.Parity = Par
        SP1.Handshake = IO.Ports.Handshake.None
        Try
            ' Only a successful open stores the port in the ini file and queries the device. A
            ' failure shows the exception message and leaves the port closed.
            SP1.Open()
            Communication.ComPort = TSCPorts.Text
            Inidatei.WertSchreiben("COM", "COMPORT", Communication.ComPort)
            Gerätabfragen()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the standard wave for each selected coil in turn and shows its peak voltage. A coil
    ''' with no data is reported and skipped, and the loop goes on to the next coil.
    ''' </summary>
    Private Sub TSB1Standard_Click(sender As Object, e As EventArgs) Handles TSB1Standard.Click
        Dim wert As Integer
        Dim VoltPeak As Single
        Dim BTY() As Char
        Dim Scoil As Integer
        Dim JI As Boolean
        Me.Cursor = Cursors.WaitCursor
        If SP1.IsOpen = True Then
            SWave1.Clear()
            SWave2.Clear()
            SWave3.Clear()
            SWave4.Clear()

            ' Index 0 fetches the standard of coil 1 only. Any other index fetches coils 1 to
            ' MaxCoil.
            Select Case CBStdMode.SelectedIndex
                Case 0
                    Scoil = 1
                Case Else
                    Scoil = General.MaxCoil
            End Select
            For J As Integer = 1 To Scoil
                General.Coil = J


                ' Selecting the coil in the combo and sending its item as MWIN:CWIN switches the
                ' device to that coil. The 300 ms pause comes before the buffer is discarded.
                CBCurcoil1.SelectedIndex = J - 1
                Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
                Threading.Thread.Sleep(300)

                SP1.DiscardInBuffer()
                Schreiben("FETC:SWAVE?")
                ' ReDim with upper bound 13002 gives 13003 elements, enough for the 13002 bytes
                ' read below.
                ReDim BTY(13002)
                Dim WertEmpfangen As Date = DateTime.Now.AddSeconds(5)
                wert = 13002

                JI = False
                ' The wait is 5 seconds per coil here, instead of the 8 used in Kurvenladen, and
                ' again needs an exact byte count.
                Do Until SP1.BytesToRead = wert
                    If DateTime.Now > WertEmpfangen Then
                        MsgBox("Coil " & J & " has no data")
                        JI = True
                        Exit Do
                    End If
                Loop
                If JI = True Then

                Else

                    SP1.Read(BTY, 0, wert)
                    Select Case J
                        Case 1
                            ' A zero fak falls back to Volt/10 before the peak is scaled. The
                            ' standard waves use analysis slots 5 to 8 (J+4), separate from the
                            ' coil slots 1 to 4.
                            If Devices(1).fak = 0 Then Devices(1).fak = Devices(1).Volt / 10
                            VoltPeak = SWaveAusw(BTY, J + 4)
                            SWaveAnzeigen(TCH1, SWave1, 5)
                            ' Only coil 1 recomputes fak from Peak/MaxVolt. That happens after
                            ' VoltPeak was taken, so the text below uses the new factor.
                            Devices(J).fak = Devices(J).Peak / Devices(J).MaxVolt

                            TB1Voltpeak.Text = (VoltPeak * Devices(1).fak).ToString("###0.0")

                        Case 2
                            If Devices(2).fak = 0 Then Devices(2).fak = Devices(2).Volt / 10
                            VoltPeak = SWaveAusw(BTY, J + 4)
                            SWaveAnzeigen(TCH2, SWave2, 6)
                            TB2Voltpeak.Text = (VoltPeak * Devices(2).fak).ToString("###0.0")

                        Case 3
                            If Devices(3).fak = 0 Then Devices(3).fak = Devices(3).Volt / 10
                            VoltPeak = SWaveAusw(BTY, 7)
                            SWaveAnzeigen(TCH3, SWave3, 7)
                            TB3Voltpeak.Text = (VoltPeak * Devices(3).fak).ToString("###0.0")

                        Case 4
                            If Devices(4).fak = 0 Then Devices(4).fak = Devices(4).Volt / 10
                            VoltPeak = SWaveAusw(BTY, 8)
                            SWaveAnzeigen(TCH4, SWave4, 8)
                            TB4VoltPeak.Text = (VoltPeak * Devices(4).fak).ToString("###0.0")

                    End Select
                    Me.Refresh()
                End If
            Next
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Appends a semicolon-separated header to General.FName: function, frequency and voltage of
    ''' the current coil, then the column titles. The stored device values are refreshed first so
    ''' the header matches them.
    ''' </summary>
    Private Sub SchreibenVorbereiten()
        Devices(General.Coil).Funktion = Func()
        Devices(General.Coil).Frequenz = Freq()
        Devices(General.Coil).Volt = IVolt(General.Coil.ToString)
        Dim DA As String = "Funktion: ;" & Devices(General.Coil).Funktion & vbCrLf
        DA = DA & "Frequenz: ;" & Devices(General.Coil).Frequenz & vbCrLf
        DA = DA & "Spannung: ;" & Devices(General.Coil).Volt & vbCrLf
        DA = DA & "Nr.;Zeit;" & General.FM1 & ";" & General.FM2 & vbCrLf

        My.Computer.FileSystem.WriteAllText(General.FName, DA, True)


    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Turning the timer off and on restarts its interval; the tick does nothing else.
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub
    Private Sub TSB3Stop_Click(sender As Object, e As EventArgs)
        Timer1.Enabled = False
    End Sub
    Private Sub TBSpannung_KeyDown(sender As Object, e As KeyEventArgs) Handles TBSpannung.KeyDown
        ' Enter commits the numeric text. Values are clamped to 100..5000, so 7000 sends 5000 and
        ' 50 sends 100.
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(TBSpannung.Text) Then
            Dim Volt As Integer = TBSpannung.Text
            Volt = Math.Min(5000, Math.Max(100, Volt))
            Schreiben("IVOLT:VOLT " & Volt)
            ' The clamped value is stored in SIVolts, not in Devices.
            SIVolts(General.Coil).Volt = CStr(Volt)
        End If

    End Sub
    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being set. The check on
    ''' checked means only the newly selected mode is sent and stored.
    ''' </summary>
    Private Sub RBAon_CheckedChanged(sender As Object, e As EventArgs) Handles RBAOFF.CheckedChanged, RBTest.CheckedChanged, RBStd.CheckedChanged, RBAon.CheckedChanged
        If sender.checked = True Then
            Schreiben("DISP:WAVE " & sender.text)
            Devices(General.Coil).Wave = sender.text

        End If
    End Sub

    ''' <summary>
    ''' Sends the grid state and mirrors it as "ON"/"OFF" for the current coil.
    ''' </summary>
    Private Sub CBGrid_CheckedChanged(sender As Object, e As EventArgs) Handles CBGrid.CheckedChanged
        If sender.checked Then
            Schreiben("DISP:GRID ON")
            Devices(General.Coil).Grid = "ON"
        Else
            Schreiben("DISP:GRID OFF")
            Devices(General.Coil).Grid = "OFF"
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the corona display flag.
    ''' </summary>
    Private Sub CBCor_CheckedChanged(sender As Object, e As EventArgs) Handles CBCor.CheckedChanged
        If sender.checked Then
            Schreiben("DISP:COR ON")
            Devices(General.Coil).Corona = "ON"
        Else
            Schreiben("DISP:COR OFF")
            Devices(General.Coil).Corona = "OFF"
        End If

    End Sub

    ''' <summary>
    ''' The checked radio button's text is sent as the measurement function and stored for the coil.
    ''' </summary>
    Private Sub RBIW_CheckedChanged(sender As Object, e As EventArgs) Handles RBBTEST.CheckedChanged, RBIW.CheckedChanged
        If sender.checked = True Then
            Schreiben("MFUNC " & sender.text)
            Devices(General.Coil).MFunc = sender.text
        End If
    End Sub


    Private Sub CBAreaS_CheckedChanged(sender As System.Object, e As EventArgs) Handles CBAreaS.CheckedChanged, CBdiff.CheckedChanged, CBcoron.CheckedChanged, CBPhase.CheckedChanged
        Dim SWer As String
        ' Nothing is sent or stored until Geladen is True.
        If Geladen = True Then
            If sender.checked = True Then
                Schreiben("COMP:" & sender.text & ":STAT ON")
                SWer = "On"
            Else
                Schreiben("COMP:" & sender.text & ":STAT OFF")
                SWer = "Off"
            End If
            ' The checkbox text is both the command keyword and the key here. "DIFF" is stored as
            ' the zone state, in the device's spelling "On"/"Off" that the test evaluation reads.
            Select Case sender.text
                Case "AREA"
                    Comperators(General.Coil).AreaState = SWer
                Case "DIFF"
                    Comperators(General.Coil).ZoneState = SWer
                Case "PHAS"
                    Comperators(General.Coil).PhaState = SWer
                Case "COR"
                    Comperators(General.Coil).CorState = SWer
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Master comparator switch. The stored "On"/"Off" is the State that MesZuArea tests for "Off".
    ''' </summary>
    Private Sub CBCOMP_CheckedChanged(sender As Object, e As EventArgs) Handles CBCOMP.CheckedChanged
        If sender.checked Then
            Schreiben("COMP:STAT ON")
            Comperators(General.Coil).State = "On"
        Else
            Schreiben("COMP:STAT OFF")
            Comperators(General.Coil).State = "Off"
        End If
    End Sub

    ''' <summary>
    ''' Enter in either box sends both limits. Non-numeric text counts as 0, then end is clamped to
    ''' 1..6500 and start to 0..6499. For example, start 7000 becomes 6499 and end 0 becomes 1, so
    ''' start &gt; end and nothing is sent.
    ''' </summary>
    Private Sub TBRende_KeyDown(sender As Object, e As KeyEventArgs) Handles TBRende.KeyDown, TBRStart.KeyDown
        Dim ende As Integer = 0
        Dim startW As Integer = 0
        If e.KeyCode = Keys.Enter Then
            If IsNumeric(TBRStart.Text) Then startW = TBRStart.Text
            If IsNumeric(TBRende.Text) Then ende = TBRende.Text
            ende = Math.Min(6500, Math.Max(1, ende))
            startW = Math.Min(6499, Math.Max(0, startW))
            If startW > ende Then Exit Sub
            If ende < startW Then Exit Sub
            Schreiben("COMP:AREA:RANGE " & startW.ToString & ", " & ende.ToString)
            Comperators(General.Coil).AreaRange = startW.ToString & ", " & ende.ToString
            ' After the range is set, the device is switched to the measurement setup page.
            Schreiben("DISP:PAGE MSETUP")
        End If
    End Sub

End Class
