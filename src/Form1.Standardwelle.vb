' Event handlers that link the form's controls to a measuring instrument. Commands go out through
' Schreiben and replies come back through Abfragen or straight from the serial port SP1.
' Comparator and limit handlers first select a coil window, pause, then send a COMP command and
' return the display to MSETUP. The standard-wave capture is split across two steps: the start
' button triggers the capture, and the fetch button reads hex samples into ZArray/WArray through
' SWaveAusw, which SWaveAnzeigen then plots. General.Coil, Comperators, Devices and the Geladen
' flag are shared by all handlers.
Imports Steema.TeeChart
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "events"

#Region "events Area state, Cor state, Phase state, Zone state"
    ''' <summary>
    ''' Handles sixteen boxes. The last character of the box name is the coil number and the rest
    ''' chooses the comparator area; for example, CBZState3 gives coil 3 and "cbzstate", which maps
    ''' to DIFF.
    ''' </summary>
    Private Sub CBAstate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAstate1.SelectedIndexChanged, _
         CBZState1.SelectedIndexChanged, _
         CBCorState1.SelectedIndexChanged, _
         CBPState1.SelectedIndexChanged, _
         CBAstate2.SelectedIndexChanged, _
         CBAstate3.SelectedIndexChanged, _
         CBAstate4.SelectedIndexChanged, _
         CBZState2.SelectedIndexChanged, _
         CBZState3.SelectedIndexChanged, _
         CBZState4.SelectedIndexChanged, _
         CBCorState2.SelectedIndexChanged, _
         CBCorState3.SelectedIndexChanged, _
         CBCorState4.SelectedIndexChanged, _
         CBPState2.SelectedIndexChanged, _
         CBPState3.SelectedIndexChanged, _
         CBPState4.SelectedIndexChanged

        ' Only runs while Geladen is True; BtStCho clears it while it fills controls, so those
        ' changes send nothing.
        If Geladen = True Then

            Dim KunrStr As String = sender.name

            ' The single digit character is converted implicitly when assigned to General.Coil,
            ' for example "3" becomes 3.
            General.Coil = KunrStr.Substring(KunrStr.Length - 1, 1)


            ' Selects the coil's window from list entry Coil - 1 of CBCurcoil1, so that list needs
            ' at least Coil entries. The pause gives the instrument time before the COMP command.
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))

            Threading.Thread.Sleep(100)

            Dim Text As String = sender.name
            Text = Text.Substring(0, Text.Length - 1)
            Dim bereich As String

            Select Case Text.ToLower
                Case "cbastate"
                    bereich = "AREA"
                    Comperators(General.Coil).AreaState = sender.text

                Case "cbcorstate"
                    bereich = "COR"
                    Comperators(General.Coil).CorState = sender.text

                Case "cbpstate"
                    bereich = "PHAS"
                    Comperators(General.Coil).PhaState = sender.text

                Case "cbzstate"
                    bereich = "DIFF"
                    Comperators(General.Coil).ZoneState = sender.text

                ' Any other name prefix shows an empty message and returns without colouring the
                ' box or sending a command.
                Case Else
                    MsgBox("")
                    Exit Sub
            End Select
            FarbeSetzen(sender)

            ' The box text is sent unchanged after STAT, and the display is then set back to the
            ' setup page.
            Schreiben("COMP:" & bereich & ":STAT " & sender.text)
            Schreiben("DISP:PAGE MSETUP")

        End If
    End Sub
#End Region

#Region "events Phase position"
    ''' <summary>
    ''' Uses the single TBPos box, so the phase position applies to the coil currently held in
    ''' General.Coil. Non-numeric text is ignored.
    ''' </summary>
    Private Sub TBPos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBPos.KeyDown


        If e.KeyCode = Keys.Enter Then

            If IsNumeric(TBPos.Text) Then

                Dim txt As Single = TBPos.Text

                ' Only a lower bound applies; for example, 0.5 becomes 1 and 250 stays 250.
                txt = Math.Max(txt, 1)

                Schreiben("MWIND:CWIN " & CBCurcoil1.Items(General.Coil - 1))

                Threading.Thread.Sleep(200)

                Schreiben("COMP:PHAS:POS " & txt)
                Schreiben("DISP:PAGE MSETUP")
                ' The stored value is updated only after the commands have been sent.
                Comperators(General.Coil).PhaPos = txt
            End If

        End If
    End Sub
#End Region

#Region "events Limits"


    Private Sub TBPLim1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBPLim1.TextChanged

    End Sub

    ''' <summary>
    ''' Handles sixteen limit boxes and acts only when Enter is pressed on numeric text.
    ''' </summary>
    Private Sub TBALim_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBALim1.KeyDown, _
         TBZLim1.KeyDown, _
         TBCorLim1.KeyDown, _
         TBPLim1.KeyDown, _
         TBALim2.KeyDown, _
         TBALim3.KeyDown, _
         TBALim4.KeyDown, _
         TBZLim2.KeyDown, _
         TBZLim3.KeyDown, _
         TBZLim4.KeyDown, _
         TBCorLim2.KeyDown, _
         TBCorLim3.KeyDown, _
         TBCorLim4.KeyDown, _
         TBPLim2.KeyDown, _
         TBPLim3.KeyDown, _
         TBPLim4.KeyDown


        If e.KeyCode = Keys.Enter Then
            If IsNumeric(sender.Text) Then

                Dim txt As Single = sender.Text
                Dim bereich As String = ""
                ' The limit is stored for the coil in the box's name.
                General.Coil = sender.name.Substring(sender.name.Length - 1, 1)

                ' Clamps the value to 1..99; for example, 150 becomes 99 and 0 becomes 1.
                txt = Math.Max(txt, 1)
                txt = Math.Min(99, txt)


                ' The whole lowercased name is matched, so each area has one case covering its
                ' four coil boxes.
                Select Case sender.name.tolower
                    Case "tbalim1", "tbalim2", "tbalim3", "tbalim4"
                        bereich = "AREA"
                        Comperators(General.Coil).AreaDiff = txt

                    Case "tbplim1", "tbplim2", "tbplim3", "tbplim4"
                        bereich = "PHAS"
                        Comperators(General.Coil).PhaDiff = txt

                    Case "tbcorlim1", "tbcorlim2", "tbcorlim3", "tbcorlim4"
                        bereich = "COR"
                        Comperators(General.Coil).CorDiff = txt

                    Case "tbzlim1", "tbzlim2", "tbzlim3", "tbzlim4"
                        bereich = "DIFF"
                        Comperators(General.Coil).ZoneDiff = txt
                End Select


                Dim KunrStr As String = sender.name
                ' The window selected below uses the digit from the sender's name too.
                Dim Kunr As String = KunrStr.Substring(KunrStr.Length - 1, 1)

                ' Kunr is a digit string converted implicitly; for example, TBZLim3 selects item
                ' index 2.
                Schreiben("MWIND:CWIN " & CBCurcoil1.Items(Kunr - 1))

                Threading.Thread.Sleep(100)

                ' For example, a phase limit of 15 sends "COMP:PHAS:DIFF 15".
                Schreiben("COMP:" & bereich & ":DIFF " & txt)

                Schreiben("DISP:PAGE MSETUP")
            End If

        End If
    End Sub

#End Region

#Region "Click SWaveMode"
    ''' <summary>
    ''' The three mode buttons share this handler. Each button's Tag holds the mode keyword, which
    ''' is sent and also stored for the current coil.
    ''' </summary>
    Private Sub BTStOcY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTStOcY.Click, _
        BTStOsam.Click, _
        BTSTSeq.Click


        Schreiben("SWAVE:SMODE " & sender.tag)
        Devices(General.Coil).SWaveMode = sender.tag


        ' Only the clicked mode shows the "Ein" image and the other two show "Aus". A Tag outside
        ' the three cases leaves the images unchanged.
        Select Case sender.tag

            Case "OCYCL"
                BTStOcY.ImageKey = "Ein"
                BTSTSeq.ImageKey = "Aus"
                BTStOsam.ImageKey = "Aus"

            Case "OSAMP"
                BTStOsam.ImageKey = "Ein"
                BTSTSeq.ImageKey = "Aus"
                BTStOcY.ImageKey = "Aus"

            Case "SCYCL"
                BTSTSeq.ImageKey = "Ein"
                BTStOcY.ImageKey = "Aus"
                BTStOsam.ImageKey = "Aus"
        End Select

    End Sub
#End Region

#Region "Click Start"
    ''' <summary>
    ''' Clears all four time-wave series, then sets the measurement page and bus triggering before
    ''' triggering the standard wave. The sleeps give the instrument time between commands.
    ''' </summary>
    Private Sub Btststart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTStStart.Click



        TimeWave1.Clear()
        TimeWave2.Clear()
        TimeWave3.Clear()
        TimeWave4.Clear()

        Schreiben("DISP:PAGE Meas")

        Threading.Thread.Sleep(800)

        Schreiben("TRIG:SOUR BUS")

        Threading.Thread.Sleep(500)

        ' Coil 2 at 10 MSa/s gives "SRATE:RATE2 10000000".
        Schreiben("SRATE:RATE" & General.Coil & " " & Devices(General.Coil).SRate)
        Schreiben("SWAVE:TRIG")


    End Sub
#End Region

#Region "Click Choice FIFO"
    ''' <summary>
    ''' Reads the captured standard wave for General.Coil and shows it together with its peak.
    ''' </summary>
    Private Sub BtStCho_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTSTCho.Click

        Me.Cursor = Cursors.WaitCursor


        Dim P1VS As String
        Dim P1V As Single

        P1VS = Abfragen("Fetch:Peak?").Replace("V;", "")
        If IsNumeric(P1VS) Then
            P1V = CSng(P1VS)
        End If


        Schreiben("SWAVE:CHO")

        Threading.Thread.Sleep(500)

        ' Drops stale input so the characters counted below belong only to the FETCH:SWAVE? reply.
        SP1.DiscardInBuffer()
        Schreiben("FETCH:SWAVE?")
        Threading.Thread.Sleep(500)

        Dim rr As String
        Dim kk() As Char
        ReDim kk(13002)

        ' Busy-waits for up to 8 seconds for 13001 characters. On timeout it restores the cursor,
        ' reports "No data" and leaves before Geladen is touched.
        Dim TimeSw As Date = DateTime.Now.AddSeconds(8)

        Dim Anzahl As Integer = 13001

        While SP1.BytesToRead < Anzahl
            If DateTime.Compare(DateTime.Now, TimeSw) > 0 Then
                Me.Cursor = Cursors.Default
                MsgBox("No data")
                Exit Sub
            End If
        End While

        ' kk has room for 13003 characters, and SWaveAusw decodes the first 13000 of them as 6500
        ' hex pairs.
        SP1.Read(kk, 0, Anzahl)

        Threading.Thread.Sleep(100)

        ' The stored voltage is used below, divided by the decoded peak, to derive the scale
        ' factor fak.
        Devices(General.Coil).Volt = IVolt(General.Coil)

        ' The sample rate suffix selects the scale, in microseconds per sample as SampleRate sets
        ' it. For "2.5kSa/s" this gives 1/2.5*1000 = 400, for "10MSa/s" 1/10 = 0.1.
        rr = SampleRate(General.Coil)

        rr = rr.Replace("Sa/s", "")

        If rr.Contains("k") Then
            Devices(General.Coil).Zeit_MW = 1 / CDbl(rr.Replace("k", "")) * 1000
        ElseIf rr.Contains("M") Then
            Devices(General.Coil).Zeit_MW = 1 / CDbl(rr.Replace("M", ""))
        Else
            Devices(General.Coil).Zeit_MW = 1 / CDbl(rr)
        End If

        ' Read 1 Points of measured value
        SP1.Write("Fetch:Peak? " & Chr(10))
        Dim P1VM2 As Single
        ' Any read or conversion error is swallowed, leaving P1VM2 at 0. The point is replaced by
        ' a comma before the implicit conversion.
        Try
            Dim Spitze As String = SP1.ReadLine()
            Spitze = Spitze.Replace("V;", "")

            P1VM2 = Spitze.Replace(".", ",")
        Catch ex As Exception
        End Try

        ' Cleared while controls are filled so that handlers guarded by Geladen send nothing; it
        ' is set back to True at the end.
        Geladen = False

        ' In "One Std" mode the wave is drawn into all four series, and only the current coil's
        ' peak box is filled, with the peak times 10.2. Otherwise only the coil's own series and
        ' box are used, with the raw peak.
        If CBStdMode.Text = "One Std" Then
            P1V = SWaveAusw(kk, General.Coil + 4)

            ' fak is computed once per coil, only while it is still 0. For example, a Volt of 100
            ' and a peak of 50 give a fak of 2, which SWaveAnzeigen multiplies into every plotted
            ' value.
            If Devices(General.Coil).fak = 0 Then
                Devices(General.Coil).fak = Devices(General.Coil).Volt / P1V
            End If
            SWaveAnzeigen(TCH2, SWave1, General.Coil + 4)
            SWaveAnzeigen(TCH2, SWave2, General.Coil + 4)
            SWaveAnzeigen(TCH2, SWave3, General.Coil + 4)
            SWaveAnzeigen(TCH2, SWave4, General.Coil + 4)

            TB1Voltpeak.Text = ""

            TB2Voltpeak.Text = ""

            TB3Voltpeak.Text = ""

            TB4VoltPeak.Text = ""

            Select Case General.Coil

                Case 1

                    TB1Voltpeak.Text = P1V * 10.2

                Case 2

                    TB2Voltpeak.Text = P1V * 10.2

                Case 3

                    TB3Voltpeak.Text = P1V * 10.2

                Case 4

                    TB4VoltPeak.Text = P1V * 10.2

            End Select
        Else
            ' Indices 5 to 8 here equal General.Coil + 4, so both branches decode into the same
            ' array row.
            Select Case General.Coil
                Case 1
                    ' rr still carries its unit letter here, for example "2.5k".
                    CBSamp1.Text = rr
                    P1V = SWaveAusw(kk, 5)

                    If Devices(General.Coil).fak = 0 Then
                        Devices(General.Coil).fak = Devices(General.Coil).Volt / P1V
                    End If
                    SWaveAnzeigen(TCH2, SWave1, 5)
                    TB1Voltpeak.Text = P1V

                Case 2
                    CBSamp2.Text = rr
                    P1V = SWaveAusw(kk, 6)
                    If Devices(General.Coil).fak = 0 Then
                        Devices(General.Coil).fak = Devices(General.Coil).Volt / P1V
                    End If
                    SWaveAnzeigen(TCH2, SWave2, 6)
                    TB2Voltpeak.Text = P1V

                Case 3
                    CBSamp3.Text = rr
                    P1V = SWaveAusw(kk, 7)
                    If Devices(General.Coil).fak = 0 Then
                        Devices(General.Coil).fak = Devices(General.Coil).Volt / P1V
                    End If
                    SWaveAnzeigen(TCH2, SWave3, 7)
                    TB3Voltpeak.Text = P1V

                Case 4
                    CBSamp4.Text = rr
                    P1V = SWaveAusw(kk, 8)
                    If Devices(General.Coil).fak = 0 Then
                        Devices(General.Coil).fak = Devices(General.Coil).Volt / P1V
                    End If
                    SWaveAnzeigen(TCH2, SWave4, 8)
                    TB4VoltPeak.Text = P1V

            End Select
        End If


        Geladen = True

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Decodes 6500 samples from pairs of hex characters. Each pair becomes a byte, minus 128,
    ''' times 112/100; for example, "A0" gives (160 - 128) * 1.12 = 35.84 and "80" gives 0. A
    ''' non-hex character throws a FormatException, which is not caught here.
    ''' </summary>
    Private Function SWaveAusw(ByVal B() As Char, ByVal Kunr As Integer) As Single
        Dim AnzM1, Zaehler As Integer
        AnzM1 = 0 : Zaehler = 0
        Dim i1 As Single = 0.0

        Dim ii As Integer
        Dim Wert, Zei As Single

        If Kunr > 4 Then
            ' Rows 5 to 8 take the timing of coils 1 to 4.
            Zei = Devices(Kunr - 4).Zeit_MW
        Else
            Zei = Devices(Kunr).Zeit_MW
        End If
        ' Sample n is placed at time n * Zeit_MW * 1024 / 1300; for example, a Zeit_MW of 400 puts
        ' sample 10 at about 3150.8.
        Zei = Zei / 1300 * 1024


        Zaehler = 0
        ' AnzM1 is an Integer, so each maximum is rounded when stored and the returned peak is a
        ' whole number; for example, 35.84 becomes 36. The start value lies below any decodable
        ' sample.
        AnzM1 = -9999999
        Dim I = 0
        Do
            ii = Convert.ToInt32(Convert.ToString(B(I)) & Convert.ToString(B(I + 1)), 16) - 128
            Wert = ii / 100 * 112

            AnzM1 = Max(AnzM1, Wert)
            ZArray(Kunr, Zaehler) = Zaehler * Zei
            WArray(Kunr, Zaehler) = Wert

            Zaehler = Zaehler + 1
            I = I + 2
        Loop Until I > 13000 - 1


        TBPstan.Text = AnzM1

        Return AnzM1

    End Function

    ''' <summary>
    ''' Plots the 6500 points of row Kunr, multiplying each value by the fak of coil Kunr mod 4,
    ''' where 0 is read as 4; for example, row 5 uses coil 1 and row 8 uses coil 4. Nothing is drawn
    ''' when General.KurveLaden is "Aus".
    ''' </summary>
    Private Sub SWaveAnzeigen(ByRef tchx As TChart, ByVal Kurve As Steema.TeeChart.Styles.Line, ByVal Kunr As Integer)
        Dim Punktzeiger As Integer

        If General.KurveLaden <> "Aus" Then
            Dim Kuco As Integer = ((Kunr) Mod 4)
            If Kuco = 0 Then
                Kuco = 4
            End If
            Kurve.Clear()
            For I = 0 To 6499
                Kurve.Add(ZArray(Kunr, Punktzeiger), WArray(Kunr, Punktzeiger) * Devices(Kuco).fak)
                Punktzeiger = Punktzeiger + 1
            Next

        End If

    End Sub
#End Region

#Region "events Toolstrip"

    ''' <summary>
    ''' Loads a stored record from the instrument, then re-reads all settings and sets the coil-type
    ''' box from the loaded type. The display returns to MEAS even if the input is cancelled or out
    ''' of range.
    ''' </summary>
    Private Sub TSBfromUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBfromUnit.Click, TSMfromUnit.Click

        Dim Ant As String

        Schreiben("DISP:PAGE IFILE")

        Ant = InputBox(My.Resources.ResEngl.loadfromunit, My.Resources.ResEngl.Enterrecordn, General.RecNr)

        If IsNumeric(Ant) Then
            ' CInt rounds to the nearest whole number, so "2.6" becomes record 3. Only records 1
            ' to 100 are sent.
            General.RecNr = CInt(Ant)
            If IsNumeric(General.RecNr) = True Then
                If General.RecNr > 0 And General.RecNr <= 100 Then
                    Schreiben("MMEM:LOAD:STAT " & General.RecNr.ToString)
                    Threading.Thread.Sleep(500)
                    AlleFragen()

                    Select Case DeviceLink.Coiltyp(Devices(0).Wtype)

                        Case "1Coil"
                            CBCoityp.Text = "One Coil"

                        Case "2Coil"
                            CBCoityp.Text = "Two Coil"

                        Case "3Coil"
                            CBCoityp.Text = "Three Coil"
                        Case "4Coil"
                            CBCoityp.Text = "Four Coil"
                        Case "3P3W"
                            CBCoityp.Text = "3 phase 3 wire"

                        Case "3P4W"
                            CBCoityp.Text = "3 phase 4 wire"

                        ' An empty type, or any type not listed, leaves the coil-type box as it
                        ' was.
                        Case ""


                    End Select

                End If
            End If
        End If

        Schreiben("DISP:PAGE MEAS")

    End Sub

    Private Sub TSMFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMFromFile.Click
        MsgBox(My.Resources.ResEngl.demnaechst)
    End Sub

    Private Sub TSBtoUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtoUnit.Click, TSMtoUnit.Click

        FrSave.ShowDialog()

    End Sub

    Private Sub TSMtofile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMtofile.Click
        MsgBox(My.Resources.ResEngl.demnaechst)
    End Sub

    Private Sub TSMOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMOptions.Click

        FROption.ShowDialog()


        ' After the options dialog closes, ToolStripButton3 is shown or hidden according to the
        ' Commandlist setting.
        If My.Settings.Commandlist = False Then

            ToolStripButton3.Visible = False
        Else
            ToolStripButton3.Visible = True
        End If

    End Sub

#End Region


#Region "MessFreq"

    ''' <summary>
    ''' Double-clicking any of the three boxes refreshes them all. Fewer than two comma-separated
    ''' fields in a reply throws an IndexOutOfRangeException.
    ''' </summary>
    Private Sub TBMFE_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TBMFS.MouseDoubleClick, _
        TBMFE.MouseDoubleClick, TBMTE.MouseDoubleClick
        Dim AS0 As String

        AS0 = Abfragen("MEAS:FREQ?")
        AS0 = AS0.Replace(";", "")

        Dim OD() As String = AS0.Split(","c)

        ' Frequency values are scaled by TBWTime / 650; for example, 325 with a TBWTime of 20
        ' shows 10.00. The time values below are shown unchanged.
        TBMFS.Text = (OD(0) / 650 * TBWTime.Text).ToString("F2")
        TBMFE.Text = (OD(1) / 650 * TBWTime.Text).ToString("F2")

        AS0 = Abfragen("MEAS:TIME?").Replace(";", "")
        OD = AS0.Split(","c)
        TBMTS.Text = OD(0)
        TBMTE.Text = OD(1)

    End Sub


    Private Sub WaveWerteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveWerteToolStripMenuItem.Click
        WaveWerteAnzeigen()
    End Sub

    ''' <summary>
    ''' Switches the coil type, rebinds the coil lists and then reloads the settings of every coil
    ''' from the instrument.
    ''' </summary>
    Private Sub CBCoityp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCoityp.SelectedIndexChanged


        Dim Type As String = sender.text

        ' This is cleared before the Ändern check, so the test-coil list stays unbound when Ändern
        ' is False.
        CBtestCoil.DataSource = Nothing

        If Ändern Then

            Me.Cursor = Cursors.WaitCursor

            CBCurcoil1.DataSource = Nothing

            Type = DeviceLink.Wire(Type)
            TabRowSize(Type)
            ' Keeps the current coil within 1..MaxCoil; for example, coil 4 with a MaxCoil of 2
            ' becomes coil 2.
            If General.Coil = 0 Then General.Coil = 1
            If General.Coil > General.MaxCoil Then General.Coil = General.MaxCoil
            Schreiben("MWIN:WTYP " & DeviceLink.Coiltyp(Type))

            ' For Mono: its list position survives a shorter list and would throw on the next selection.
            CType(BindingContext(DeviceLink.TCoil), CurrencyManager).Refresh()
            CBtestCoil.DataSource = DeviceLink.TCoil
            CBCurcoil1.DataSource = DeviceLink.CCoil


            Devices(0).Wtype = Type.ToUpper
            Devices(0).TestWin = Abfragen("MWIN:TWIN?")
            TabRowSize(Devices(0).Wtype)
            Schreiben("MWIN:CWIN " & Devices(0).CurWin)


            CBCurcoil1.Text = Devices(0).CurWin

            AlleFragen()
            AlleEintragen()

            ' Each coil's window is selected, with a 100 ms pause, before that coil's setup is
            ' queried and entered.
            For Kun As Integer = 1 To General.MaxCoil

                Schreiben("MWIN:CWIN " & Devices(Kun).WinText)
                Threading.Thread.Sleep(100)

                EinzelFragen(Kun)

                MeasSetupEintragen(Kun)
            Next
            Me.Cursor = Cursors.Default


        End If
    End Sub
#End Region

#End Region

End Class
