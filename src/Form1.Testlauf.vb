' Reads a measuring device's setup over the serial port SP1, copies it into the form's controls,
' runs a triggered test and logs the results. AlleFragen fills the shared records Devices(0) and
' SIVolts(0) by query, and AlleEintragen shows those records, so it needs AlleFragen to have run
' first. MeasSetupEintragen and MeasureEintragen show the per-coil records Comperators, SIVolts
' and Devices by index. The trigger handlers send a command and copy the new value into the same
' records. TSBTrigger_Click triggers once, reads each coil from the highest down to 1 and fetches
' its peak and comparator results through KLadenundAuswerten, then appends one line per test to
' the log file.
Imports DorleNex.DeviceLink
Imports System.IO.Ports
Imports System.Threading
Imports ClassIniDatei
Imports Steema.TeeChart


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub AlleFragen()
        ' Without an open port nothing is queried and all records keep their values; in the code
        ' below the answer "Timeout" stands for a missing reply.
        If Not SP1.IsOpen Then Exit Sub

        Devices(0).Page = Abfragen("DISP:PAGE?")
        Thread.Sleep(200)
        ' The wire type is asked once more after 100 ms if the first answer is "Timeout"; a second
        ' timeout is passed on to DeviceLink.Wire as it is.
        Devices(0).Wtype = Abfragen("MWIN:WTYP?")
        If Devices(0).Wtype = "Timeout" Then
            Thread.Sleep(100)
            Devices(0).Wtype = Abfragen("MWIN:WTYP?")
        End If
        ' The raw wire-type answer is replaced by the result of DeviceLink.Wire, and the coil
        ' mapping below compares that result with "Two Coil".
        Devices(0).Wtype = DeviceLink.Wire(Devices(0).Wtype)
        Thread.Sleep(50)
        Devices(0).Trigger = Abfragen("TRIG:SOUR?")

        SIVolts(0).VAdj = Abfragen("IVOLT:VADJ?")
        ' The delay time is stored with a decimal comma, e.g. "1.5" becomes "1,5"; AlleEintragen
        ' removes any ";" before showing it.
        SIVolts(0).DLTime = Abfragen("IVOLT:DTIME?").Replace(".", ",")
        Devices(0).Wave = Abfragen("DISP:WAVE?")
        Devices(0).Grid = Abfragen("DISP:GRID?")
        Devices(0).Corona = Abfragen("DISP:COR?")


        ' The mode, window and coil queries run only for the one device model named here; for any
        ' other model those fields keep earlier values and General.Coil is not changed.
        If MLMSerie.General.Gerät = "PT5040" Then
            Devices(0).WorkingMode = Abfragen("MWIN:WMOD?")
            ' The reply "BAL" is shown as "COMPARE"; the two modes after it map exactly one reply
            ' to their first label and every other reply, "Timeout" included, to the second.
            Devices(0).WorkingMode = Devices(0).WorkingMode.Replace("BAL", "COMPARE")
            Devices(0).StdMode = Abfragen("MWIN:SMODE?")
            If Devices(0).StdMode = "MSTD" Then Devices(0).StdMode = "Multi Std" Else Devices(0).StdMode = "One Std"
            Devices(0).ComMode = Abfragen("MWIN:CMOD?")
            If Devices(0).ComMode = "PUB" Then Devices(0).ComMode = "Public" Else Devices(0).ComMode = "Alone"
            Devices(0).TestWin = Abfragen("MWIN:TWIN?")

            Devices(0).CurWin = Abfragen("MWIN:CWIN?")

            ' The current window picks the coil number: with two coils CG counts as coil 1 and BG,
            ' CD and DG as coil 2, otherwise CG is 3 and DG is 4, e.g. "DG" gives 2 on a two-coil
            ' device and 4 on any other. A window that is not listed, such as a "Timeout" reply,
            ' leaves General.Coil unchanged.
            Select Case Devices(0).Wtype
                Case "Two Coil"
                    Select Case Devices(0).CurWin
                        Case "AG", "AB", "CG"
                            MLMSerie.General.Coil = 1
                        Case "BG", "CD", "DG"
                            MLMSerie.General.Coil = 2
                    End Select
                Case Else
                    Select Case Devices(0).CurWin
                        Case "AG", "AB"
                            MLMSerie.General.Coil = 1
                        Case "BG", "CD"
                            MLMSerie.General.Coil = 2
                        Case "CG"
                            MLMSerie.General.Coil = 3
                        Case "DG"
                            MLMSerie.General.Coil = 4
                    End Select

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Shows the records read by AlleFragen in the setup controls and takes the current-coil list
    ''' from the test window: "AB-CD" sets the first two CCoil entries to AB and CD, "CG-DG" to CG
    ''' and DG, and any other window leaves CCoil as it was.
    ''' </summary>
    Private Sub AlleEintragen()
        CBMSVadj.Text = SIVolts(0).VAdj
        TBMSDelay.Text = SIVolts(0).DLTime.Replace(";", "")
        CBCoityp.Text = Devices(0).Wtype
        CBStdMode.Text = Devices(0).StdMode
        CBWorkmode.Text = Devices(0).WorkingMode
        CBtestCoil.Text = Devices(0).TestWin
        If Devices(0).TestWin = "AB-CD" Then
            CCoil(0) = "AB"
            CCoil(1) = "CD"
        End If
        If Devices(0).TestWin = "CG-DG" Then
            CCoil(0) = "CG"
            CCoil(1) = "DG"
        End If

        CBCurcoil1.Text = Devices(0).CurWin

        CBComMode1.Text = Devices(0).ComMode

        CBtestCoil.DataSource = TCoil
        CBCurcoil1.DataSource = CCoil

        ' The current-coil buttons take their captions from CCoil, which must hold at least one
        ' entry; buttons past CCoil's length keep their old text.
        BTCur1.Text = CCoil(0)
        If CCoil.Count > 1 Then BTCur2.Text = CCoil(1)
        If CCoil.Count > 2 Then BTCur3.Text = CCoil(2)
        If CCoil.Count > 3 Then BTCur4.Text = CCoil(3)

        CBCurcoil1.DataSource = CCoil
        CBComMode1.Text = Devices(0).ComMode
        CBMSWave.Text = Devices(0).Wave
        DeviceLink.WireTest(Devices(0).TestWin)
        Labelsetzen()
    End Sub

    ''' <summary>
    ''' Shows the comparator, voltage and sample-rate setup of coil akt in controls found by name,
    ''' each name being a base name followed by the index, e.g. akt = 2 uses "CBComp2" and
    ''' "TBAStart2". The controls are used late-bound through Object, so a name that matches no
    ''' control fails only at run time.
    ''' </summary>
    Private Sub MeasSetupEintragen(akt As Integer)
        If Not SP1.IsOpen Then Exit Sub
        ' An empty device name skips the whole setup display.
        If MLMSerie.General.Gerät = "" Then Exit Sub

        CBMSTrig.Text = Devices(0).Trigger
        Dim pp() As String, c As Object

        c = MainTableLayout.Controls("CBComp" & akt)
        c.Text = Comperators(akt).State
        FarbeSetzen(c)
        c = MainTableLayout.Controls("CBAstate" & akt)
        c.Text = Comperators(akt).AreaState
        FarbeSetzen(c)
        ' A range arrives as "start,end" with an optional trailing ";", e.g. "10,200;" puts "10"
        ' in start and "200" in end. If the area range is missing or cannot be split, the method
        ' stops here and the zone, corona, phase, voltage and sample-rate controls keep their old
        ' values.
        Try
            If IsNothing(Comperators(akt).AreaRange) Then Exit Sub
            pp = Comperators(akt).AreaRange.Split(","c)
        Catch ex As Exception
            Exit Sub
        End Try
        MainTableLayout.Controls("TBAStart" & akt).Text = pp(0)
        MainTableLayout.Controls("TBAEnde" & akt).Text = pp(1).Replace(";", "")
        MainTableLayout.Controls("TBALim" & akt).Text = Wandle(Comperators(akt).AreaDiff, "F2")
        c = MainTableLayout.Controls("CBZState" & akt)
        c.Text = Comperators(akt).ZoneState
        FarbeSetzen(c)

        ' The zone and corona ranges are split without a guard, so each must contain a comma,
        ' otherwise pp(1) throws.
        pp = Comperators(akt).ZoneRange.Split(","c)
        MainTableLayout.Controls("TBZStart" & akt).Text = pp(0)
        MainTableLayout.Controls("TBZEnde" & akt).Text = pp(1).Replace(";", "")
        MainTableLayout.Controls("TBZLim" & akt).Text = Wandle(Comperators(akt).ZoneDiff, "F")

        c = MainTableLayout.Controls("CBCorState" & akt)
        c.Text = Comperators(akt).CorState
        FarbeSetzen(c)

        pp = Comperators(akt).CorRange.Split(","c)
        MainTableLayout.Controls("TBCorstart" & akt).Text = pp(0)
        MainTableLayout.Controls("TBCorEnde" & akt).Text = pp(1).Replace(";", "")
        MainTableLayout.Controls("TBCorLim" & akt).Text = Wandle(Comperators(akt).CorDiff, "F0")
        c = MainTableLayout.Controls("CBPState" & akt)
        c.Text = Comperators(akt).PhaState
        FarbeSetzen(c)

        MainTableLayout.Controls("TBPPos" & akt).Text = Comperators(akt).PhaPos.Replace(";", "")
        MainTableLayout.Controls("TBPLim" & akt).Text = Wandle(Comperators(akt).PhaDiff, "F2")

        ' The voltage goes into both the main and the current table, so both views show the same
        ' value for coil akt.
        MainTableLayout.Controls("TBIMP" & akt).Text = SIVolts(akt).Volt.Replace(";", "")
        CurrentTableLayout.Controls("TBVolt" & akt).Text = SIVolts(akt).Volt.Replace(";", "")
        MainTableLayout.Controls("TBIMP" & akt).Text = SIVolts(akt).Volt.Replace(";", "")
        MainTableLayout.Controls("TBTImp" & akt).Text = SIVolts(akt).TImp.Replace(";", "")
        MainTableLayout.Controls("TBMSEImp" & akt).Text = SIVolts(akt).EImp.Replace(";", "")

        MainTableLayout.Controls("CBSamp" & akt).Text = Devices(akt).SRateT
        ' The current-table combo box name has an extra 1 before the index, e.g. akt = 2 gives
        ' "CBSamp12".
        CurrentTableLayout.Controls("CBSamp1" & akt).Text = Devices(akt).SRateT
    End Sub

    ''' <summary>
    ''' Colours a comparator switch: only the exact, case-sensitive text "On" gives light green, and
    ''' any other text, empty included, gives white. The argument is used late-bound and needs Text
    ''' and BackColor members.
    ''' </summary>
    Private Sub FarbeSetzen(O As Object)
        If O.text = "On" Then
            O.BackColor = System.Drawing.Color.LightGreen
        Else
            O.BackColor = System.Drawing.Color.White
        End If

    End Sub

    ''' <summary>
    ''' Shows the voltage and sample rate of coil akt in the current table, first filling a missing
    ''' value from Volt("") or from SampleRate with the index as text, so later calls find the
    ''' record already set.
    ''' </summary>
    Private Sub MeasureEintragen(akt As Integer)
        If IsNothing(SIVolts(akt).Volt) Then SIVolts(akt).Volt = Volt("")
        CurrentTableLayout.Controls("TBVolt" & akt).Text = SIVolts(akt).Volt.Replace(";", "")
        If IsNothing(Devices(akt).SRateT) Then Devices(akt).SRateT = SampleRate(akt.ToString)

        CurrentTableLayout.Controls("CBSamp1" & akt).Text = Devices(akt).SRateT
    End Sub


    ''' <summary>
    ''' Each trigger-source handler sends the command and copies the short source name into
    ''' Devices(0).Trigger, which MeasSetupEintragen shows without asking the device again.
    ''' </summary>
    Private Sub RBINT_CheckedChanged(sender As Object, e As EventArgs) Handles RBINT.CheckedChanged
        Schreiben("TRIG:SOUR INT")
        Devices(0).Trigger = "INT"
    End Sub

    Private Sub RBEXT_CheckedChanged(sender As Object, e As EventArgs) Handles RBEXT.CheckedChanged
        Schreiben("TRIG:SOUR EXT")
        Devices(0).Trigger = "EXT"
    End Sub

    Private Sub RBBUS_CheckedChanged(sender As Object, e As EventArgs) Handles RBBUS.CheckedChanged
        Schreiben("TRIG:SOUR BUS")
        Devices(0).Trigger = "BUS"
    End Sub

    Private Sub RBMANUAL_CheckedChanged(sender As Object, e As EventArgs) Handles RBMANUAL.CheckedChanged
        Schreiben("TRIG:SOUR MAN")
        Devices(0).Trigger = "MAN"
    End Sub

    ''' <summary>
    ''' The delay is stored for the coil in General.Coil, which is coil 1 after a test run in
    ''' TSBTrigger_Click with two to four coils. MIN and MAX are stored as the bounds 0 and 99.9
    ''' that RBTDWert also uses.
    ''' </summary>
    Private Sub RBTDMin_CheckedChanged(sender As Object, e As EventArgs) Handles RBTDMin.CheckedChanged
        Schreiben("TRIG:DELay MIN")
        Devices(General.Coil).TDelay = "0"
    End Sub

    Private Sub RBTDMax_CheckedChanged(sender As Object, e As EventArgs) Handles RBTDMax.CheckedChanged
        Schreiben("TRIG:DELay MAX")
        Devices(General.Coil).TDelay = "99.9"
    End Sub

    Private Sub RBTDWert_CheckedChanged(sender As Object, e As EventArgs) Handles RBTDWert.CheckedChanged
        Dim w As Single

        ' The entry is converted with the current culture and clamped to 0..99.9, e.g. 120 becomes
        ' 99.9 and -5 becomes 0. It is sent with a decimal point even where the culture writes
        ' "12,5".
        If IsNumeric(TBTDWert.Text) Then
            w = TBTDWert.Text
            w = Math.Min(99.9, w)
            w = Math.Max(0, w)
            Schreiben("TRIG:DELay " & w.ToString.Replace(",", "."))
            Devices(General.Coil).TDelay = TBTDWert.Text
        Else
            MsgBox("No numeric Value")
        End If
    End Sub

    ''' <summary>
    ''' Selects the bus source before sending TRIG; the source stays on bus afterwards, and
    ''' Devices(0).Trigger is not updated here.
    ''' </summary>
    Private Sub BTTrigger_Click(sender As Object, e As EventArgs) Handles BTTrigger.Click
        Cursor = Cursors.WaitCursor
        Schreiben("TRIG:SOUR BUS")
        Schreiben("TRIG")
    End Sub

    ''' <summary>
    ''' Runs one full test: clears the results, triggers once and reads every coil. While STBStart
    ''' is disabled it also writes the CSV export and a log line.
    ''' </summary>
    Private Sub TSBTrigger_Click(sender As Object, e As EventArgs) Handles TSBTrigger.Click
        Dim pp As String
        Dim arr1() As Char = New Char(13002) {}
        Dim arr2() As Char = New Char(13002) {}
        Dim arr3() As Char = New Char(13002) {}
        Dim arr4() As Char = New Char(13002) {}


        TimeWave1.Clear()
        TimeWave2.Clear()
        TimeWave3.Clear()
        TimeWave4.Clear()
        TB1Area.Text = ""
        TB2Area.Text = ""
        TB3Area.Text = ""
        TB4Area.Text = ""

        TB1Corona.Text = ""
        TB2Corona.Text = ""
        TB3Corona.Text = ""
        TB4Corona.Text = ""

        TB1Zone.Text = ""
        TB2Zone.Text = ""
        TB3Zone.Text = ""
        TB4Zone.Text = ""

        TB1Phase.Text = ""
        TB2Phase.Text = ""
        TB3Phase.Text = ""
        TB4Phase.Text = ""
        ' Refresh paints the cleared display right away, because the serial work below blocks the
        ' UI thread until the handler ends.
        Me.Refresh()

        Cursor = Cursors.WaitCursor

        Thread.Sleep(50)
        Schreiben("TRIG:SOUR BUS")
        Thread.Sleep(50)
        Schreiben("TRIG")
        ' After TRIG the code waits 800 ms and discards unread serial input, so the queries below
        ' read only their own replies.
        Thread.Sleep(800)
        SP1.DiscardInBuffer()

        ' hier muss die Kurve geladen werden
        Dim FName As String
        ' Without a serial number the file name uses the hour, minute and second without padding,
        ' e.g. 9:05:07 gives "PT-9_5_7.csv"; the name is used only by the CSV export at the end.
        If TestPieceSerialNoTextBox.Text = "" Then
            FName = General.ExcelPfad & "\PT-" & Date.Now.Hour & "_" & Date.Now.Minute & "_" & Date.Now.Second & ".csv"
        Else
            FName = General.ExcelPfad & "\PT-" & TestPieceSerialNoTextBox.Text & ".csv"
        End If
        ' Coils are read from General.MaxCoil down to 1, and before each lower coil the device's
        ' current window is switched with that coil's WinText. General.Coil ends at 1 when MaxCoil
        ' is 2 to 4 and is unchanged when it is 1; any other MaxCoil reads no coil but still logs.
        Select Case General.MaxCoil
            Case 1
                Kurvenladen(1, arr1, TCH1, TimeWave1)
                KLadenundAuswerten(1, arr1, TCH1, TimeWave1)
                TB1Testpeak.Text = Devices(1).Peak

                MesZuArea(Comperators(1), TB1Area)
                ApplyCorToTextBox(Comperators(1), TB1Corona)
                MesZuZoneD(Comperators(1), TB1Zone)
                MesZuPhaseDiff(Comperators(1), TB1Phase)
            Case 2
                Kurvenladen(2, arr1, TCH2, TimeWave2)
                KLadenundAuswerten(2, arr2, TCH2, TimeWave2)
                TB2Testpeak.Text = Devices(2).Peak
                General.Coil = 2

                MesZuArea(Comperators(2), TB2Area)
                ApplyCorToTextBox(Comperators(2), TB2Corona)
                MesZuZoneD(Comperators(2), TB2Zone)
                MesZuPhaseDiff(Comperators(2), TB2Phase)
                Me.Refresh()

                Schreiben("MWIN:CWIN " & Devices(1).WinText)
                Kurvenladen(1, arr1, TCH1, TimeWave1)
                KLadenundAuswerten(1, arr1, TCH1, TimeWave1)
                TB1Testpeak.Text = Devices(1).Peak
                General.Coil = 1

                MesZuArea(Comperators(1), TB1Area)
                ApplyCorToTextBox(Comperators(1), TB1Corona)
                MesZuZoneD(Comperators(1), TB1Zone)
                MesZuPhaseDiff(Comperators(1), TB1Phase)
                Me.Refresh()
            Case 3
                Kurvenladen(3, arr1, TCH3, TimeWave3)
                KLadenundAuswerten(3, arr3, TCH3, TimeWave3)
                General.Coil = 3
                TB3Testpeak.Text = Devices(3).Peak

                MesZuArea(Comperators(3), TB3Area)
                ApplyCorToTextBox(Comperators(3), TB3Corona)
                MesZuZoneD(Comperators(3), TB3Zone)
                MesZuPhaseDiff(Comperators(3), TB3Phase)
                Me.Refresh()

                Schreiben("MWIN:CWIN " & Devices(2).WinText)
                Kurvenladen(2, arr1, TCH2, TimeWave2)
                KLadenundAuswerten(2, arr2, TCH2, TimeWave2)
                TB2Testpeak.Text = Devices(2).Peak
                General.Coil = 2

                MesZuArea(Comperators(2), TB2Area)
                ApplyCorToTextBox(Comperators(2), TB2Corona)
                MesZuZoneD(Comperators(2), TB2Zone)
                MesZuPhaseDiff(Comperators(2), TB2Phase)
                Me.Refresh()

                Schreiben("MWIN:CWIN " & Devices(1).WinText)
                Kurvenladen(1, arr1, TCH1, TimeWave1)
                KLadenundAuswerten(1, arr1, TCH1, TimeWave1)
                TB1Testpeak.Text = Devices(1).Peak
                General.Coil = 1

                MesZuArea(Comperators(1), TB1Area)
                ApplyCorToTextBox(Comperators(1), TB1Corona)
                MesZuZoneD(Comperators(1), TB1Zone)
                MesZuPhaseDiff(Comperators(1), TB1Phase)
                Me.Refresh()
            Case 4
                Kurvenladen(4, arr1, TCH4, TimeWave4)
                KLadenundAuswerten(4, arr4, TCH4, TimeWave4)
                General.Coil = 4
                TB4Testpeak.Text = Devices(4).Peak

                MesZuArea(Comperators(4), TB4Area)
                ApplyCorToTextBox(Comperators(4), TB4Corona)
                MesZuZoneD(Comperators(4), TB4Zone)
                MesZuPhaseDiff(Comperators(4), TB4Phase)
                Me.Refresh()
                Schreiben("MWIN:CWIN " & Devices(3).WinText)
                Kurvenladen(3, arr1, TCH3, TimeWave3)
                KLadenundAuswerten(3, arr3, TCH3, TimeWave3)

                General.Coil = 3
                TB3Testpeak.Text = Devices(3).Peak

                MesZuArea(Comperators(3), TB3Area)
                ApplyCorToTextBox(Comperators(3), TB3Corona)
                MesZuZoneD(Comperators(3), TB3Zone)
                MesZuPhaseDiff(Comperators(3), TB3Phase)
                Me.Refresh()
                Schreiben("MWIN:CWIN " & Devices(2).WinText)
                Kurvenladen(2, arr1, TCH2, TimeWave2)
                KLadenundAuswerten(2, arr2, TCH2, TimeWave2)
                TB2Testpeak.Text = Devices(2).Peak
                General.Coil = 2

                MesZuArea(Comperators(2), TB2Area)
                ApplyCorToTextBox(Comperators(2), TB2Corona)
                MesZuZoneD(Comperators(2), TB2Zone)
                MesZuPhaseDiff(Comperators(2), TB2Phase)
                Me.Refresh()

                Schreiben("MWIN:CWIN " & Devices(1).WinText)
                Kurvenladen(1, arr1, TCH1, TimeWave1)
                KLadenundAuswerten(1, arr1, TCH1, TimeWave1)
                TB1Testpeak.Text = Devices(1).Peak
                General.Coil = 1

                MesZuArea(Comperators(1), TB1Area)
                ApplyCorToTextBox(Comperators(1), TB1Corona)
                MesZuZoneD(Comperators(1), TB1Zone)
                MesZuPhaseDiff(Comperators(1), TB1Phase)
                Me.Refresh()
        End Select
        Cursor = Cursors.Default
        ' Logging runs only while STBStart is disabled, and the counter goes up once per logged
        ' test.
        If Not STBStart.Enabled Then
            If General.CSV = "Ein" Then Excelschreiben(FName)
            General.Zähler += 1
            ' A log line holds time, counter and serial number, then for each coil Pass or False
            ' followed by the area, zone, corona and phase text. With two coils that makes 3 + 2 ×
            ' 5 fields, each ended by ";". The line is appended to the file named in TSSFile.Text.
            pp = Date.Now.ToShortTimeString & ";" & General.Zähler & ";" & TestPieceSerialNoTextBox.Text & ";"
            If Devices(1).Pass Then pp &= "Pass;" Else pp &= "False;"
            pp &= TB1Area.Text & ";" & TB1Zone.Text & ";" & TB1Corona.Text & ";" & TB1Phase.Text & ";"
            If General.MaxCoil > 1 Then
                If Devices(2).Pass Then pp &= "Pass;" Else pp &= "False;"
                pp &= TB2Area.Text & ";" & TB2Zone.Text & ";" & TB2Corona.Text & ";" & TB2Phase.Text & ";"
            End If
            If General.MaxCoil > 2 Then
                If Devices(3).Pass Then pp &= "Pass;" Else pp &= "False;"
                pp &= TB3Area.Text & ";" & TB3Zone.Text & ";" & TB3Corona.Text & ";" & TB3Phase.Text & ";"
            End If
            If General.MaxCoil > 3 Then
                If Devices(4).Pass Then pp &= "Pass;" Else pp &= "False;"
                pp &= TB4Area.Text & ";" & TB4Zone.Text & ";" & TB4Corona.Text & ";" & TB4Phase.Text & ";"
            End If
            pp &= vbCrLf
            My.Computer.FileSystem.WriteAllText(TSSFile.Text, pp, True)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads coil i's peak into Devices(i) and, only when that coil's comparator is on, its results
    ''' into Comperators(i).
    ''' </summary>
    Private Sub KLadenundAuswerten(i As Integer, BTX() As Char, ts As TChart, tm As Steema.TeeChart.Styles.Line)
        ' hier können die Daten aus dem Gerät geholt werden und aufbereitetet stehen.
        Dim BtxText As String
        Dim b As Integer = 13002
        Dim pp() As String
        Thread.Sleep(100)

        ' The peak is asked twice and only the second answer is kept; its "V;" is replaced by ",",
        ' e.g. "1.25V;" is stored as "1.25,".
        BtxText = Abfragen("Fetch:Peak?")
        BtxText = Abfragen("Fetch:Peak?")
        If BtxText <> "Timeout" Then Devices(i).Peak = BtxText.Replace("V;", ",")
        If Comperators(i).State = "On" Then
            BtxText = Abfragen("FETCH:CRES?")
            ' On a timeout the previous results stay, as the peak does.
            If BtxText = "Timeout" Then Exit Sub
            ' The reply, stripped of ";", is split on commas, and only the fields at indexes 1, 3,
            ' 5 and 7 are read for area, zone, corona and phase. A reply with all four parts on
            ' therefore needs at least eight fields. With a comma separator each dot becomes a
            ' comma, so CSng, which follows the current culture, reads "0.12" as "0,12".
            BtxText = BtxText.Replace(";", "")
            pp = BtxText.Split(","c)
            If General.Trennz = "," Then
                For j As Integer = 0 To pp.Length - 1
                    pp(j) = pp(j).Replace(".", ",")
                Next
            End If

            If Comperators(i).AreaState = "On" Then
                Comperators(i).AreaVal = CSng(pp(1))
                ' The percent format multiplies by 100, e.g. 0.1234 becomes "12.34 %" with the
                ' culture's decimal sign; a part that is switched off stores 0 and "--".
                Comperators(i).AreaText = Comperators(i).AreaVal.ToString("##0.00 %")
            Else
                Comperators(i).AreaVal = 0
                Comperators(i).AreaText = "--"
            End If
            If Comperators(i).ZoneState = "On" Then
                Comperators(i).ZoneVal = CSng(pp(3))
                Comperators(i).Zonetext = Comperators(i).ZoneVal.ToString("##0.00 %")
            Else
                Comperators(i).ZoneVal = 0
                Comperators(i).Zonetext = "--"
            End If

            If Comperators(i).CorState = "On" Then
                Comperators(i).CorVal = CSng(pp(5))
                ' Corona is shown without percent scaling, e.g. 5 becomes "5.00 ".
                Comperators(i).Cortext = Comperators(i).CorVal.ToString("##0.00 ")
            Else
                Comperators(i).CorVal = 0
                Comperators(i).Cortext = "--"
            End If
            If Comperators(i).PhaState = "On" Then
                Comperators(i).PhaVal = CSng(pp(7))
                Comperators(i).PhaText = Comperators(i).PhaVal.ToString("##0.00 %")
            Else
                Comperators(i).PhaVal = 0
                Comperators(i).PhaText = "--"
            End If
        End If
        Me.Refresh()
    End Sub
End Class
