' Reads measured values from the connected tester over its command link and shows them on the
' form. It also turns chart cursor positions into time, frequency and amplitude differences,
' exports the wave series to a semicolon-separated file, and sends the user's trigger, voltage,
' wave display and comparator edits to the device as text commands. Queries go through Abfragen,
' which returns the reply, while Schreiben only sends. Per-coil commands first select that coil's
' window with MWIN:CWIN and pause briefly before the setting command. The Geladen flag is cleared
' while a tab switch refills the controls, and the change handlers return early while it is False.
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading
Imports System.Threading.Thread

Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports ColorLine = Steema.TeeChart.Tools.ColorLine

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the waveform-analysis fields for the coil in General.Coil and is called when the
    ''' waveform tab is selected. It leaves without querying when the serial port is closed or no
    ''' device name is set.
    ''' </summary>
    Private Sub WaveWerteAnzeigen()
        If Not DeviceLink.SP1.IsOpen Then Exit Sub
        If General.Gerät = Nothing Then Exit Sub
        If General.Gerät = "" Then Exit Sub

        Dim A As String = Abfragen("FETC:VOLT?")
        Devices(General.Coil).Volt = A.Replace(";", "")
        TBWSP.Text = Devices(General.Coil).Volt


        ' The reply ends in a three-character unit that is split off, so a reply of 12.5kHz stores
        ' Frequenz 12.5 and EHFreq kHz. A reply shorter than three characters makes Substring
        ' throw.
        A = Abfragen("FETC:FREQ?").Replace(";", "")
        Devices(General.Coil).Frequenz = A.Substring(0, A.Length - 3)
        Devices(General.Coil).EHFreq = A.Substring(A.Length - 3, 3)

        A = SampleRate(General.Coil)
        ' Shows SRateT minus its last five characters, so SRateT must hold at least five
        ' characters.
        TBWSAmp.Text = Devices(General.Coil).SRateT.Substring(0, Devices(General.Coil).SRateT.Length - 5)
        TBEHsam.Text = Devices(General.Coil).EHSRate


        ' Zeit_MW is in microseconds; the product in seconds is scaled into the first unit band it
        ' exceeds. For example, Zeit_MW = 0.1 gives 6.5e-4, which falls in the µs band and shows
        ' 650.00 µs.
        Dim time As Double = Devices(General.Coil).Zeit_MW * 6500 / 1000000
        ' Bands are tested from largest down, so a value exactly at 1/1000 is not above it and
        ' lands in the µs band as 1000.00.
        Select Case time
            Case Is > 1 / 1000
                Devices(General.Coil).Time = time * 1000
                Devices(General.Coil).EHTime = "ms"
            Case Is > 1 / 100000
                ' The µs branch stores already formatted text, while the other branches store the
                ' raw scaled number. The later CSng turns either back into a number and formats it
                ' to two decimals.
                Devices(General.Coil).Time = (time * 1000000).ToString("F2")
                Devices(General.Coil).EHTime = "µs"
            Case Else
                Devices(General.Coil).Time = time * 1000000000
                Devices(General.Coil).EHTime = "ns"
        End Select
        TBWTime.Text = CSng(Devices(General.Coil).Time).ToString("F2")

        TBEHzeit.Text = Devices(General.Coil).EHTime


        A = Abfragen("MEAS:VOLT?")
        ' Each MEAS reply must hold two comma-separated fields; a reply without a comma makes B(1)
        ' throw IndexOutOfRangeException.
        Dim B() As String = A.Split(",")
        TBMVlow.Text = B(0)
        TBMVU.Text = B(1)

        A = Abfragen("MEAS:FREQ?")
        B = A.Split(",")
        TBMFS.Text = B(0)
        TBMFE.Text = B(1)

        A = Abfragen("MEAS:TIME?")
        B = A.Split(",")
        TBMTS.Text = B(0)
        TBMTE.Text = B(1)
    End Sub

    Private Sub BTSamplFrage_Click(sender As Object, e As EventArgs) Handles BTSamplFrage.Click
        ' The raw reply is kept in SRateT, which WaveWerteAnzeigen later trims by five characters
        ' for display.
        Dim anfr As String = Abfragen("SRATE:RATE? ")
        TBSampl.Text = anfr
        Devices(General.Coil).SRateT = anfr
    End Sub


    ''' <summary>
    ''' On mouse release the four chart cursors are read. ColorLine1 and 2 lie on the bottom axis
    ''' and ColorLine3 and 4 on the left axis, as assigned when the waveform tab opens. Their
    ''' positions give a time span, its reciprocal as a frequency, and an amplitude difference.
    ''' </summary>
    Private Sub TCHart1_OnMouseUp(sender As Object, e As MouseEventArgs) Handles TChart1.MouseUp
        Label42.Text = "Start: [" & TBEHzeit.Text & "]"
        Label43.Text = "Ende: [" & TBEHzeit.Text & "]"
        TBEx.Text = ColorLine1.Value.ToString("f1")
        TBSx.Text = ColorLine2.Value.ToString("f1")
        TBSWSy.Text = ColorLine3.Value.ToString("f1")
        TBSWEy.Text = ColorLine4.Value.ToString("f1")

        TBCursorTimeEh.Text = TBEHzeit.Text
        Dim t As Double
        ' t is negative when ColorLine1 lies left of ColorLine2, which makes the time and
        ' frequency negative as well.
        t = ColorLine1.Value - ColorLine2.Value
        TBCursorTime.Text = t.ToString("F4")
        ' This F2 text is read back by the comparison below, so its rounding decides the branch: t
        ' = 1.001 gives 0.999, shown as 1.00, which takes the not-below-1 branch.
        TBCursorFreq.Text = (1 / t).ToString("F2")

        ' The amplitude difference is taken from the one-decimal text boxes, so it uses the
        ' rounded cursor values.
        Dim s As Single = CSng(TBSWEy.Text) - CSng(TBSWSy.Text)
        TextBox3.Text = s.ToString("F1")


        ' Frequencies below 1 are multiplied by 1000 and given the next smaller unit. For example,
        ' t = 4 gives 0.25, shown as 250.00 kHz when the sample-rate unit starts with M and as
        ' 250.00 Hz otherwise. Substring(0, 1) throws if TBEHsam is empty.
        If CSng(TBCursorFreq.Text) < 1 Then
            TBCursorFreq.Text = (1000 / t).ToString("F2")
            If TBEHsam.Text.Substring(0, 1) = "M" Then
                TBCursorFreqEh.Text = "kHz"
            Else
                TBCursorFreqEh.Text = "Hz"
            End If
        Else
            TBCursorFreq.Text = (1 / t).ToString("F4")
            If TBEHsam.Text.Substring(0, 1) = "M" Then
                TBCursorFreqEh.Text = "MHz"
            Else
                TBCursorFreqEh.Text = "kHz"
            End If
        End If

    End Sub


    ''' <summary>
    ''' The chosen path is kept in General.CsvFile, so the next export proposes it as the file name.
    ''' </summary>
    Private Sub RSBExcel_Click(sender As Object, e As EventArgs) Handles RSBExcel.Click, TSB1Export.Click
        SaveFileDialog1.Filter = "(*.csv)|*.csv"
        SaveFileDialog1.InitialDirectory = My.Settings.Savedir
        SaveFileDialog1.FileName = General.CsvFile
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Filename As String = SaveFileDialog1.FileName
            General.CsvFile = Filename
            Excelschreiben(Filename)
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole CSV text in memory and writes it in one call. Rows use semicolons as
    ''' separators, and numbers are turned into text with the current culture.
    ''' </summary>
    Private Sub Excelschreiben(ByVal F As String)
        Dim A As String
        Dim w As Single
        ' Index 0 of both arrays is not used; indexes 1 to 4 hold the standard wave and the test
        ' waves.
        Dim nw(4), vw(4) As Single


        A = Date.Today.ToLongDateString & vbCrLf

        A = A & Date.Now.ToLongTimeString & vbCrLf
        A = A & TestPieceSerialNoTextBox.Text & vbCrLf

        ' The columns follow the coil type chosen in CBCoityp. A text that matches no case writes
        ' only the date, time and serial number lines.
        Select Case CBCoityp.Text
            Case "One Coil"
                A = A & "Pass/Fail; " & Devices(1).Pass & vbCrLf
                A = A & "Time [µs];standard wave; test wave" & vbCrLf
                ' Exactly 6500 points are written, so every series read here must hold at least
                ' that many. If SWave1 is empty, nw(1) keeps its initial 0.
                For i = 0 To 6499
                    w = TimeWave1.XValues(i)
                    If SWave1.YValues.Count > 0 Then nw(1) = SWave1.YValues(i)
                    vw(1) = TimeWave1.YValues(i)
                    A = A & w & " ;" & nw(1) & ";" & vw(1) & vbCrLf
                Next
            Case "Two Coil"
                A = A & "Pass/Fail; " & Devices(1).Pass & ";" & Devices(2).Pass & vbCrLf
                A = A & "Time [µs];standard wave; test wave 1;test wave 2" & vbCrLf
                ' This is the same 6500-row loop as in the one-coil case with TimeWave2 added, so
                ' TimeWave2 must also hold 6500 points.
                For i = 0 To 6499
                    w = TimeWave1.XValues(i)
                    If SWave1.YValues.Count > 0 Then nw(1) = SWave1.YValues(i)
                    vw(1) = TimeWave1.YValues(i)
                    vw(2) = TimeWave2.YValues(i)
                    A = A & w & " ;" & nw(1) & ";" & vw(1) & ";" & vw(2) & vbCrLf
                Next
            ' The three-phase types share the three-coil layout. It adds per-coil Area, Zone,
            ' Corona and Phase rows from the text boxes before the wave columns.
            Case "Three Coil", "3 phase 3 wire", "3 phase 4 wire"
                A = A & ";; test wave 1;test wave 2;test wave 3" & vbCrLf
                A = A & "Pass/Fail;; " & Devices(1).Pass & ";" & Devices(2).Pass & ";" & Devices(3).Pass & vbCrLf
                A = A & "Area:;;" & TB1Area.Text & ";" & TB2Area.Text & ";" & TB3Area.Text & vbCrLf
                A = A & "Zone_D:;;" & TB1Zone.Text & ";" & TB2Zone.Text & ";" & TB3Zone.Text & vbCrLf
                A = A & "Corona:;;" & TB1Corona.Text & ";" & TB2Corona.Text & ";" & TB3Corona.Text & vbCrLf
                A = A & "Phase_D:;;" & TB1Phase.Text & ";" & TB2Phase.Text & ";" & TB3Phase.Text & vbCrLf
                A = A & vbCrLf
                A = A & "Time [µs];standard wave; test wave 1;test wave 2;test wave 3" & vbCrLf
                For i = 0 To 6499
                    w = TimeWave1.XValues(i)
                    If SWave1.YValues.Count > 0 Then nw(1) = SWave1.YValues(i)
                    vw(1) = TimeWave1.YValues(i)
                    vw(2) = TimeWave2.YValues(i)
                    vw(3) = TimeWave3.YValues(i)
                    A = A & w & " ;" & nw(1) & ";" & vw(1) & ";" & vw(2) & ";" & vw(3) & vbCrLf
                Next
            Case "Four Coil"
                A = A & "Pass/Fail; " & Devices(1).Pass & ";" & Devices(2).Pass & ";" & Devices(3).Pass & ";" & Devices(4).Pass & vbCrLf
                A = A & "Time [µs];standard wave; test wave 1;test wave 2;test wave 3;test wave 4" & vbCrLf
                For i = 0 To 6499
                    w = TimeWave1.XValues(i)
                    If SWave1.YValues.Count > 0 Then nw(1) = SWave1.YValues(i)
                    vw(1) = TimeWave1.YValues(i)
                    vw(2) = TimeWave2.YValues(i)
                    vw(3) = TimeWave3.YValues(i)
                    vw(4) = TimeWave4.YValues(i)
                    A = A & w & " ;" & nw(1) & ";" & vw(1) & ";" & vw(2) & ";" & vw(3) & ";" & vw(4) & vbCrLf
                Next
        End Select

        ' The False argument replaces any existing file instead of appending to it.
        My.Computer.FileSystem.WriteAllText(F, A, False)

    End Sub

    ''' <summary>
    ''' Transfers the measurement setup of coil 1 only, through MeasSetupEintragen.
    ''' </summary>
    Private Sub TSBEintragen_Click(sender As Object, e As EventArgs)
        MeasSetupEintragen(1)
    End Sub


    ''' <summary>
    ''' Shared by the menu items: the clicked item's name picks the page argument of DISP:PAGE, and
    ''' an unrecognised name sends nothing.
    ''' </summary>
    Private Sub MDMeas_Click(sender As Object, e As EventArgs) Handles MDMeas.Click, MDMeasSetup.Click, MDIntern.Click, MDExtern.Click, MDSystem.Click, MDIO.Click, MDAbout.Click
        Dim Befehl As String = "DISP:PAGE "
        Select Case sender.name
            Case "MDMeas"
                Befehl = Befehl & "MEAS"
            Case "MDExtern"
                Befehl = Befehl & "EFILE"
            Case "MDMeasSetup"
                Befehl = Befehl & "MSETup"
            Case "MDIntern"
                Befehl = Befehl & "Ifile"
            Case "MDSystem"
                Befehl = Befehl & "Ssetup"
            Case "MDIO"
                Befehl = Befehl & "Isetup"
            Case "MDAbout"
                Befehl = Befehl & "About"
            Case Else
                Exit Sub
        End Select
        Schreiben(Befehl)


    End Sub

    Private Sub BTSTWFrage_Click(sender As Object, e As EventArgs) Handles BTSTWFrage.Click
        Dim anfr As String = Abfragen("SWAVE:SMODE?")
        TBSWAVE.Text = anfr
    End Sub

    Private Sub BTSTWTrigger_Click(sender As Object, e As EventArgs) Handles BTSTWTrigger.Click
        Schreiben("SWAVE:TRIG")
    End Sub

    Private Sub BTSTWChose_Click(sender As Object, e As EventArgs) Handles BTSTWChose.Click
        Schreiben("SWAVE:CHO")
    End Sub

    Private Sub TC1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TC1.SelectedIndexChanged
        Select Case TC1.SelectedTab.Text
            Case "Messung"
                AlleFragen()
                AlleEintragen()
                Schreiben("DISP:PAGE MEAS")
                ' Geladen stays False while the controls are refilled, so the change and key
                ' handlers, which return early on False, do not send the refilled values back to
                ' the device.
                Geladen = False
                For i = 1 To General.MaxCoil
                    MeasureEintragen(i)
                Next

                Geladen = True
            Case "Geräteeinstellungen"
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Geladen = False
                AlleFragen()
                AlleEintragen()
                Schreiben("DISP:PAGE MSET")
                ' Each coil window is selected on the device and given 200 ms before its settings
                ' are queried. Item coil - 1 of CBCurcoil1 names the window of that coil.
                ' Me.Refresh repaints the form while the loop holds the UI thread.
                For coil As Integer = 1 To General.MaxCoil
                    Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items.Item(coil - 1))

                    System.Threading.Thread.Sleep(200)
                    EinzelFragen(coil)
                    MeasSetupEintragen(coil)
                    Me.Refresh()
                Next
                Geladen = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            Case "Wellenform analysieren"
                ' The two cursors on the bottom axis measure along time and the two on the left
                ' axis along amplitude; the mouse-up handler relies on this split.
                ColorLine1.Axis = Me.TChart1.Axes.Bottom
                ColorLine2.Axis = Me.TChart1.Axes.Bottom

                ColorLine3.Axis = Me.TChart1.Axes.Left
                ColorLine4.Axis = Me.TChart1.Axes.Left
                WaveWerteAnzeigen()
                TB1File.Text = ""

            Case 4
                TB1File.Text = ""
            Case "TabPage1"
                TB1File.Text = ""

        End Select
    End Sub

    ''' <summary>
    ''' Sends only when Geladen and Ändern are both set. A text outside the four sources sends no
    ''' command but is still stored in Devices(0).Trigger.
    ''' </summary>
    Private Sub CBMSTrig_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBMSTrig.SelectedIndexChanged
        If Geladen = False Then Exit Sub
        If Ändern = False Then Exit Sub
        Select Case sender.text
            Case "INT"
                Schreiben("TRIG:SOUR INT")
            Case "EXT"
                Schreiben("TRIG:SOUR EXT")
            Case "BUS"
                Schreiben("TRIG:SOUR BUS")
            Case "MAN"
                Schreiben("TRIG:SOUR MAN")
        End Select
        Devices(0).Trigger = sender.text
    End Sub

    Private Sub CBMSVadj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBMSVadj.SelectedIndexChanged
        If Geladen = False Then Exit Sub
        If Ändern = False Then Exit Sub
        ' The combo box text goes to the device unchanged and is stored at index 0 of SIVolts.
        Schreiben("IVOLT:VADJ " & sender.text)
        SIVolts(0).VAdj = sender.text

    End Sub

    ''' <summary>
    ''' The coil number is the last character of the text box name, so TBTImp3 selects coil 3 and
    ''' window item 2; only single-digit suffixes work. Nothing is sent unless Enter is pressed on
    ''' numeric text.
    ''' </summary>
    Private Sub TBTImp_KeyDown(sender As Object, e As KeyEventArgs) Handles TBTImp1.KeyDown, TBTImp2.KeyDown, TBTImp3.KeyDown, TBTImp4.KeyDown
        If Not Geladen Then Exit Sub
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If IsNumeric(sender.text) Then
                Dim TbName As String = sender.name
                General.Coil = TbName.Substring(TbName.Length - 1, 1)
                Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items.Item(General.Coil - 1))
                System.Threading.Thread.Sleep(100)
                Schreiben("IVOLT:TIMP " & CStr(sender.text))
                SIVolts(General.Coil).TImp = CStr(sender.text)
            End If
        End If
    End Sub

    Private Sub CBMSWave_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBMSWave.SelectedIndexChanged
        If Geladen Then
            ' ALL ON and ALL OFF match in any letter case and map to AON and AOFF; any other text
            ' is sent as written. The value is stored for the coil already in General.Coil, which
            ' this handler does not change.
            Select Case sender.text.ToString.ToUpper
                Case "ALL ON"
                    Schreiben("DISP:WAVE AON")

                Case "ALL OFF"
                    Schreiben("DISP:WAVE AOFF")

                Case Else
                    Schreiben("DISP:WAVE " & sender.text)
            End Select
            Devices(General.Coil).Wave = sender.text
        End If
    End Sub


    Private Sub CBMSBDVT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBMSBDVT1.SelectedIndexChanged, CBMSBDVT2.SelectedIndexChanged, CBMSBDVT3.SelectedIndexChanged, CBMSBDVT4.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter in any of a coil's start, end or step boxes sends all three values for that coil. The
    ''' boxes are found by name through MainTableLayout, using the digit taken from the sender's
    ''' name.
    ''' </summary>
    Private Sub TBMSStart_KeyDown(sender As Object, e As KeyEventArgs) Handles TBSVolt1.KeyDown, TBSEnd1.KeyDown, TBMSStep1.KeyDown, TBSVolt2.KeyDown, TBSVolt3.KeyDown, TBSVolt4.KeyDown, TBSEnd2.KeyDown, TBSEnd3.KeyDown, TBSEnd4.KeyDown, TBMSStep2.KeyDown, TBMSStep3.KeyDown, TBMSStep4.KeyDown
        If Not Geladen Then Exit Sub

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then


            Dim iu As Integer = 0
            Dim io As Integer = 0
            Dim is1 As Integer = 0
            Dim SName As String = sender.name
            Dim k As String = SName.Substring(SName.Length - 1, 1)
            If Not IsNumeric(MainTableLayout.Controls("TBSVolt" & k).Text) Then Exit Sub
            If Not IsNumeric(MainTableLayout.Controls("TBSEnd" & k).Text) Then Exit Sub
            If Not IsNumeric(MainTableLayout.Controls("TBMSStep" & k).Text) Then Exit Sub

            iu = MainTableLayout.Controls("TBSVolt" & k).Text
            io = MainTableLayout.Controls("TBSEnd" & k).Text
            is1 = MainTableLayout.Controls("TBMSStep" & k).Text
            ' The start voltage must be at least 100 and not above the end voltage. The end
            ' voltage must not exceed maxIVolt of the device.
            If iu < 100 Or iu > io Then Exit Sub
            If io < 100 Or io > Devices(0).maxIVolt Then Exit Sub
            If io < iu Then Exit Sub
            General.Coil = CInt(k)

            Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items.Item(General.Coil - 1))
            System.Threading.Thread.Sleep(10)
            ' For example, start 500, end 2000 and step 100 on coil 2 select window item 1 and
            ' then send IVOLT:BVOLT 500,2000,100, and the same triple is stored as text in
            ' SIVolts(2).BVolt. The step has no check beyond IsNumeric.
            Schreiben("IVOLT:BVOLT " & iu & "," & io & "," & is1)

            System.Threading.Thread.Sleep(100)
            Schreiben("DISP:PAGE MSetup")

            SIVolts(General.Coil).BVolt = iu.ToString & "," & io.ToString & "," & is1.ToString
        End If
    End Sub

    ''' <summary>
    ''' Picks the coil from the name suffix, as the impulse handler does, but checks only Geladen,
    ''' not Ändern or the Enter key. The combo box is passed to FarbeSetzen after the command is
    ''' sent.
    ''' </summary>
    Private Sub CBMSComp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBComp1.SelectedIndexChanged, CBComp2.SelectedIndexChanged, CBComp3.SelectedIndexChanged, CBComp4.SelectedIndexChanged
        If Geladen = False Then Exit Sub
        Dim ss As String = sender.name
        General.Coil = ss.Substring(ss.Length - 1, 1)
        Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items.Item(General.Coil - 1))
        System.Threading.Thread.Sleep(100)
        Schreiben("COMP:STAT " & sender.text)
        Comperators(General.Coil).State = sender.text
        FarbeSetzen(sender)
    End Sub
End Class
