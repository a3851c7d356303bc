' Connects the coil and winding controls of the main form to a measuring device over the serial
' port SP1: combo boxes and buttons send "MWIN:" command strings through Schreiben, read answers
' through Abfragen and keep the choices in Devices and General. Device commands go out only while
' Geladen is set, and the winding handlers also need Ändern. General.Coil is the shared coil
' number (1 to 4), and its entry in CBCurcoil1 names the winding sent with "MWIN:CWIN" before each
' per-coil query or waveform fetch. Waveforms arrive as 13002-character blocks that SWaveAusw
' evaluates and SWaveAnzeigen draws. TChart1 compares a standard and a test wave or a column
' loaded from a CSV file, and Start and Stop begin and end a measurement series.
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Steema.TeeChart.Tools
Imports Steema.TeeChart.Styles

Imports System.Threading
Imports DorleNex.MLMSerie
Imports DorleNex.DeviceLink
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only once Geladen is set; the case-sensitive text "One Std" sends SSTD, and any other
    ''' text, empty included, sends MSTD.
    ''' </summary>
    Private Sub CBstdmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBStdMode.SelectedIndexChanged
        If Geladen Then
            If sender.text = "One Std" Then
                Schreiben("MWIN:SMode SSTD")

            Else
                Schreiben("MWIN:SMode MSTD")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The text is upper-cased first, so "Normal" or "normal" both send NORM; every other text
    ''' sends BAL.
    ''' </summary>
    Private Sub CBWorkmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBWorkmode.SelectedIndexChanged
        If Geladen Then
            If sender.text.toupper = "NORMAL" Then

                Schreiben("MWIN:WMOD NORM")
            Else
                Schreiben("MWIN:WMOD BAL")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless Ändern is set, but only the MWIN:TWIN command also needs Geladen;
    ''' TestWin, the labels and the two queries run either way.
    ''' </summary>
    Private Sub CBtestcoil_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBtestCoil.SelectedIndexChanged

        If Ändern Then


            Dim win As String = CBtestCoil.Text
            ' An empty winding leaves at once, so nothing is tested or sent.
            If sender.Text = "" Then

                Exit Sub
            End If
            WireTest(win)
            ' Setting the source to Nothing and back forces the combo to rebind and reload CCoil,
            ' which WireTest has just filled with the coils of this test window.
            CBCurcoil1.DataSource = Nothing
            ' For Mono: its list position survives a shorter list and would throw on the next selection.
            CType(BindingContext(CCoil), CurrencyManager).Refresh()
            CBCurcoil1.DataSource = CCoil


            ' Labelsetzen then runs with the chosen text as TestWin, and only afterwards are
            ' TestWin and CurWin replaced by what the device answers.
            If Geladen Then
                Schreiben("MWIN:TWIN " & sender.text)
            End If
            Devices(0).TestWin = sender.text
            Labelsetzen()
            Devices(0).TestWin = Abfragen("MWIN:TWIN?")
            Devices(0).CurWin = Abfragen("MWIN:CWIN?")
            CBCurcoil1.Text = Devices(0).CurWin
        End If
    End Sub
    ''' <summary>
    ''' Marks the current winding's button red and writes the winding names from Devices(1) to
    ''' Devices(4) onto buttons and labels; Devices must therefore hold entries up to index 4
    ''' whatever MaxCoil is.
    ''' </summary>
    Private Sub Labelsetzen()

        ' All four buttons are cleared first, so a winding that matches no case below leaves no
        ' button marked.
        BTCur1.BackColor = Color.Transparent
        BTCur2.BackColor = Color.Transparent
        BTCur3.BackColor = Color.Transparent
        BTCur4.BackColor = Color.Transparent
        ' For example, Wtype "Two Coil" with CurWin "DG" turns BTCur2 red; "One Coil" always marks
        ' BTCur1 and copies TestWin into CurWin.
        Select Case Devices(0).Wtype
            Case "One Coil"
                BTCur1.BackColor = Color.Red
                Devices(0).CurWin = Devices(0).TestWin
                BTCur1.Text = Devices(1).WinText
            Case "Two Coil"
                Select Case Devices(0).CurWin
                    Case "AG", "CG", "AB"
                        BTCur1.BackColor = Color.Red
                    Case "BG", "DG", "CD"
                        BTCur2.BackColor = Color.Red
                    Case Else

                End Select

                BTCur1.Text = Devices(1).WinText
                BTCur2.Text = Devices(2).WinText
            Case Else
                Select Case Devices(0).CurWin
                    Case "AG", "AB", "CG"

                        BTCur1.BackColor = Color.Red

                    Case "BG", "CD", "DG"
                        BTCur2.BackColor = Color.Red
                    Case Else
                End Select
        End Select
        ' Button texts come from WinText and are written straight back; a MaxCoil outside 1 to 4
        ' leaves the texts set above untouched.
        Select Case General.MaxCoil
            Case 1
                ' With one coil the button shows the winding name itself, and Devices(1).WinText
                ' takes it, so LBC1 and LBC11 show it as well.
                BTCur1.Text = Devices(0).CurWin
                Devices(1).WinText = BTCur1.Text
            Case 2
                BTCur1.Text = Devices(1).WinText
                BTCur2.Text = Devices(2).WinText
                Devices(1).WinText = BTCur1.Text
                Devices(2).WinText = BTCur2.Text
            Case 3
                BTCur1.Text = Devices(1).WinText
                BTCur2.Text = Devices(2).WinText
                BTCur3.Text = Devices(3).WinText
                Devices(1).WinText = BTCur1.Text
                Devices(2).WinText = BTCur2.Text
                Devices(3).WinText = BTCur3.Text
            Case 4
                BTCur1.Text = Devices(1).WinText
                BTCur2.Text = Devices(2).WinText
                BTCur3.Text = Devices(3).WinText
                BTCur4.Text = Devices(4).WinText
                Devices(1).WinText = BTCur1.Text
                Devices(2).WinText = BTCur2.Text
                Devices(3).WinText = BTCur3.Text
                Devices(4).WinText = BTCur4.Text
        End Select
        LBC1.Text = Devices(1).WinText
        LBC2.Text = Devices(2).WinText
        LBC3.Text = Devices(3).WinText
        LBC4.Text = Devices(4).WinText
        LBC11.Text = Devices(1).WinText
        LBC22.Text = Devices(2).WinText
        LBC33.Text = Devices(3).WinText
        LBC44.Text = Devices(4).WinText
    End Sub
    ''' <summary>
    ''' ComMode is stored as "PUBLIC" or "ALONE" only when the command was sent, that is only while
    ''' Geladen is set.
    ''' </summary>
    Private Sub CBCompmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBComMode1.SelectedIndexChanged
        If Geladen Then
            If sender.text.toupper = "PUBLIC" Then

                Schreiben("MWIN:CMODE PUBL")
                Devices(0).ComMode = "PUBLIC"

            Else
                Schreiben("MWIN:CMODE ALON")
                Devices(0).ComMode = "ALONE"
            End If
        End If
    End Sub
    ''' <summary>
    ''' The button's own text is the winding name sent; command and colours need both flags, while
    ''' General.Coil and the list selection change on every click.
    ''' </summary>
    Private Sub BTCur1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCur1.Click
        If Geladen Then
            If Ändern Then

                Schreiben("MWIN:CWIN " & sender.text)
                BTCur1.BackColor = Color.Red
                BTCur2.BackColor = Color.LightGray
                BTCur3.BackColor = Color.LightGray
                BTCur4.BackColor = Color.LightGray
            End If
        End If
        General.Coil = 1
        If CBCurcoil1.Items.Count > 0 Then
            CBCurcoil1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same as BTCur1_Click for coil 2; the list needs at least two entries before row 1 is
    ''' selected.
    ''' </summary>
    Private Sub BTCur2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCur2.Click
        If Geladen Then
            If Ändern Then
                Schreiben("MWIN:CWIN " & sender.text)
                BTCur1.BackColor = Color.LightGray
                BTCur2.BackColor = Color.Red
                BTCur3.BackColor = Color.LightGray
                BTCur4.BackColor = Color.LightGray
            End If
        End If
        General.Coil = 2
        If CBCurcoil1.Items.Count > 1 Then
            CBCurcoil1.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for coil 3, selecting row 2 only if it exists.
    ''' </summary>
    Private Sub BTCur3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCur3.Click
        If Geladen Then
            If Ändern Then
                Schreiben("MWIN:CWIN " & sender.text)
                BTCur1.BackColor = Color.LightGray
                BTCur2.BackColor = Color.LightGray
                BTCur3.BackColor = Color.Red
                BTCur4.BackColor = Color.LightGray
            End If
        End If
        General.Coil = 3
        If CBCurcoil1.Items.Count > 2 Then
            CBCurcoil1.SelectedIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for coil 4, selecting row 3 only if it exists.
    ''' </summary>
    Private Sub BTCur4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTCur4.Click
        If Geladen Then
            If Ändern Then
                Schreiben("MWIN:CWIN " & sender.text)
                BTCur1.BackColor = Color.LightGray
                BTCur2.BackColor = Color.LightGray
                BTCur3.BackColor = Color.LightGray
                BTCur4.BackColor = Color.Red
            End If
        End If
        General.Coil = 4
        If CBCurcoil1.Items.Count > 3 Then
            CBCurcoil1.SelectedIndex = 3
        End If
    End Sub

    ''' <summary>
    ''' Runs the general queries once, then per coil selects the winding and runs the coil's queries
    ''' and setup entry; CBCurcoil1 must hold at least MaxCoil entries or Items(x - 1) throws.
    ''' </summary>
    Private Sub TSBLesen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBLesen.Click
        Dim ll As Integer = CBCurcoil1.SelectedIndex
        AlleFragen()
        For x = 1 To General.MaxCoil
            General.Coil = x
            CBCurcoil1.SelectedIndex = x - 1
            ' The coil's window is selected on the device so that the queries read that coil.
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(x - 1))
            EinzelFragen(x)
            MeasSetupEintragen(x)
        Next
        ' Restores the row selected before the loop; a previous index of -1 clears the selection.
        CBCurcoil1.SelectedIndex = ll
    End Sub

    ''' <summary>
    ''' For each coil in turn selects its winding, waits 20 ms, reads its voltage, then requests the
    ''' test wave and waits up to 8 seconds for the whole block.
    ''' </summary>
    Private Sub TSBGetTestwave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBGetTestWave.Click
        If Not (DeviceLink.SP1.IsOpen) Then
            Exit Sub
        End If
        TimeWave1.Clear()
        TimeWave2.Clear()
        TimeWave3.Clear()
        TimeWave4.Clear()
        For ii = 0 To General.MaxCoil - 1       '1 - Coil 1: Primärwindung  2 - Coil 2,  3 -Coil 3,4 - Coil 4: Koppelleiter aufgetrennt
            General.Coil = ii + 1
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
            Thread.Sleep(20)
            Devices(General.Coil).Volt = IVolt(General.Coil.ToString)
            CBCurcoil1.SelectedIndex = ii
            ' Old bytes are discarded before the request, so the count compared below holds only
            ' the new answer.
            SP1.DiscardInBuffer()
            Schreiben("FETC:TWAVE?")

            ' The array has 13003 elements (0 to 13002); the read fills the first 13002.
            Dim w(13002) As Char
            Dim time As DateTime = DateTime.Now.AddSeconds(8)
            Dim len As Integer = 13002
            ' Polls without pausing until exactly 13002 characters are waiting.
            Do Until SP1.BytesToRead = len
                If DateTime.Now > time Then
                    MsgBox("No data")
                    ' Leaves the coil loop, so the remaining coils are neither fetched nor drawn.
                    Exit For
                End If
            Loop

            SP1.Read(w, 0, len)
            Dim ua As Single
            ' ii 0 to 3 picks coil 1 to 4's chart, series and peak box; 1 to 4 are also the
            ' numbers the menu handler uses for test waves.
            Select Case ii

                Case 0
                    ua = SWaveAusw(w, 1)
                    SWaveAnzeigen(TCH1, TimeWave1, 1)

                    TB1Testpeak.text = ua.ToString("###0.0")
                Case 1
                    ua = SWaveAusw(w, 2)
                    SWaveAnzeigen(TCH2, TimeWave2, 2)

                    TB2Testpeak.text = ua.ToString("###0.0")
                Case 2
                    ua = SWaveAusw(w, 3)
                    SWaveAnzeigen(TCH3, TimeWave3, 3)

                    TB3Testpeak.text = ua.ToString("###0.0")
                Case 3
                    ua = SWaveAusw(w, 4)
                    SWaveAnzeigen(TCH4, TimeWave4, 4)

                    TB4Testpeak.text = ua.ToString("###0.0")
            End Select
            Me.Refresh()

        Next


    End Sub

    ''' <summary>
    ''' All four waveform charts share this handler; the late-bound sender opens the editor of the
    ''' chart that was double-clicked.
    ''' </summary>
    Private Sub TCH_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCH1.DoubleClick, TCH2.DoubleClick, TCH3.DoubleClick, TCH4.DoubleClick
        sender.ShowEditor()
    End Sub

    ''' <summary>
    ''' Index 0 to 3 copies coil n's standard wave into Line1 and its test wave into Line2; index 4
    ''' loads a CSV column into Line1 instead.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Line1.Clear()
        Line2.Clear()

        Select Case ComboBox1.SelectedIndex
            Case 0
                For i = 0 To (SWave1.Count - 1)
                    Line1.Add(SWave1.XValues(i), SWave1.YValues(i))
                Next
                For i = 0 To TimeWave1.Count - 1
                    Line2.Add(TimeWave1.XValues(i), TimeWave1.YValues(i))
                Next
            Case 1
                For i = 0 To (SWave2.Count - 1)
                    Line1.Add(SWave2.XValues(i), SWave2.YValues(i))
                Next
                For i = 0 To TimeWave2.Count - 1
                    Line2.Add(TimeWave2.XValues(i), TimeWave2.YValues(i))
                Next
            Case 2
                For i = 0 To (SWave3.Count - 1)
                    Line1.Add(SWave3.XValues(i), SWave3.YValues(i))
                Next
                For i = 0 To TimeWave3.Count - 1
                    Line2.Add(TimeWave3.XValues(i), TimeWave3.YValues(i))
                Next
            Case 3
                For i = 0 To (SWave4.Count - 1)
                    Line1.Add(SWave4.XValues(i), SWave4.YValues(i))

                Next
                For i = 0 To TimeWave4.Count - 1
                    Line2.Add(TimeWave4.XValues(i), TimeWave4.YValues(i))
                Next
            Case 4
                Dim OpenFileDialog1 As New OpenFileDialog() ' Erstellen eines neuen OpenFileDialog-Objekts
                Dim i11, i12 As Single
                Dim strData, s(), gg() As String
                OpenFileDialog1.Filter = "(*.csv)|*.csv|(*.*)|*.*"  ' Dateityp-Filter für den Dialog. Es werden nur Dateien mit der Endung .csv im Auswahlfeld angezeigt.
                OpenFileDialog1.FilterIndex = 1
                OpenFileDialog1.RestoreDirectory = True  ' Öffnen des Dialogs im zuletzt geöffneten Verzeichnis.
                Dim Ergebnis As DialogResult = OpenFileDialog1.ShowDialog() ' Bereitstellen des OpenFileDialog im modalen Modus
                If Ergebnis = Windows.Forms.DialogResult.OK Then  ' Auswerten des Dialog-Ergebnisses
                    strData = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName)
                    ' Splits on the whole line break, so no line keeps a line feed.
                    gg = strData.Split({vbCrLf}, StringSplitOptions.None)
                    ' As read here, row 0 holds the date, row 1 the time, row 10 the header, and
                    ' data rows run from 11 to the second-to-last row.
                    General.Datum = gg(0)
                    General.Uhrzeit = gg(1)
                    s = gg(10).Split(";")
                    ' Two fields are not counted as coils; for example the header "t;U1;U2;U3;"
                    ' splits into 5 fields, so l is 3.
                    Dim l As Integer = s.Length - 2
                    Dim nr As Integer
                    ' With l of 1 or less no prompt appears and nr stays 0, so column 1 is drawn.
                    If l > 1 Then
                        ' An empty or non-numeric answer, Cancel included, leaves with both lines
                        ' already cleared and the peak boxes unchanged.
                        If Not Integer.TryParse(InputBox("Coil Nr. wählen 1- " & l), nr) Then Exit Sub
                        If nr > l Then Exit Sub
                        ' Only 1 to 4 go on; 0 or a negative number leaves through Case Else.
                        Select Case nr
                            Case 1

                            Case 2

                            Case 3

                            Case 4

                            Case Else
                                Exit Sub
                        End Select
                    End If

                    ' Field 0 is the x value and field nr + 1 the y value, so coil 2 reads field
                    ' 3.
                    For j As Integer = 11 To gg.Length - 2
                        ' Any bare line feed left in the row is removed before splitting.
                        gg(j) = gg(j).Replace(vbLf, "")
                        s = gg(j).Split(";")
                        ' The conversion follows the current culture's number format; a field that
                        ' will not convert raises an exception that this handler does not catch.
                        i11 = CType(s(0), Single)
                        i12 = CType(s(nr + 1), Single)
                        Line1.Add(i11, i12)
                    Next
                Else
                    ' A cancelled dialog shows coil 4's waves, each with its own points.
                    For i = 0 To (SWave4.Count - 1)
                        Line1.Add(SWave4.XValues(i), SWave4.YValues(i))
                        If i < TimeWave4.Count Then Line2.Add(TimeWave4.XValues(i), TimeWave4.YValues(i))

                    Next
                End If

        End Select

        ' Both peaks are shown with one decimal, so 12.345 becomes "12.3".
        TBPTest.text = Line2.MaxYValue.ToString("#0.0")
        TBPstan.text = Line1.MaxYValue.ToString("#0.0")
    End Sub


    Private Sub TChart1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TChart1.Click

    End Sub

    Private Sub TChart1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TChart1.DoubleClick
        TChart1.showeditor()
    End Sub

    ''' <summary>
    ''' Turns the mouse pixel position into axis values: x through the bottom axis and y through the
    ''' left axis.
    ''' </summary>
    Private Sub TChart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseMove
        Dim x As Integer = e.X
        Dim y As Integer = e.Y
        Dim cx As Single = CSng(TChart1.Axes.Bottom.CalcPosPoint(x))
        Dim cy As Single = CSng(TChart1.Axes.Left.CalcPosPoint(y))

        TBCx.text = cx
        TBCy.text = cy
    End Sub

    Private Sub TBBDVI1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBBDVI1.KeyDown
        Dim nam As String = sender.name
        ' The coil number is the control name's last character, so "TBBDVI1" gives coil 1 and the
        ' first winding in CBCurcoil1.
        General.Coil = nam.Substring(nam.Length - 1, 1)
        ' Runs on every key press in the box, so the winding is reselected before each edit.
        Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
        Thread.Sleep(10)
    End Sub

    ''' <summary>
    ''' The menu item's name picks the coil, the query and the series; i is 1 to 4 for test waves
    ''' and 5 to 8 for standard waves, passed to both SWaveAusw and SWaveAnzeigen.
    ''' </summary>
    Private Sub TSMTW1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMSTW1.Click, TSMSTW2.Click, TSMSTW3.Click, TSMTW1.Click, TSMTW2.Click, TSMTW3.Click
        If Not SP1.IsOpen Then Exit Sub
        ' TimeWave2 is only the starting value; each case below replaces it.
        Dim ch As Line = TimeWave2
        Dim s As String
        Dim i As Integer
        Select Case sender.name
            Case "TSMTW1"
                TimeWave1.Clear()
                General.Coil = 1
                s = "FETC:TWAVE?"
                ch = TimeWave1
                i = 1

            Case "TSMTW2"
                TimeWave2.Clear()
                General.Coil = 2
                s = "FETC:TWAVE?"
                ch = TimeWave2
                i = 2
            Case "TSMTW3"
                TimeWave3.Clear()
                General.Coil = 3
                s = "FETC:TWAVE?"
                ch = TimeWave3
                i = 3
            Case "TSMTW4"
                TimeWave4.Clear()
                General.Coil = 4
                s = "FETC:TWAVE?"
                ch = TimeWave4
                i = 4
            Case "TSMSTW1"
                SWave1.Clear()
                General.Coil = 1
                s = "FETC:SWAVE?"
                ch = SWave1
                i = 5
            Case "TSMSTW2"
                SWave2.Clear()
                General.Coil = 2
                s = "FETC:SWAVE?"
                ch = SWave2
                i = 6
            Case "TSMSTW3"
                SWave3.Clear()
                General.Coil = 3
                s = "FETC:SWAVE?"
                ch = SWave3
                i = 7
            Case "TSMSTW4"
                SWave4.Clear()
                General.Coil = 4
                s = "FETC:SWAVE?"
                ch = SWave4
                i = 8
        End Select

        CBCurcoil1.SelectedIndex = General.Coil - 1 '1 - Coil 1: Primärwindung  2 - Coil 2,  3 -Coil 3,4 - Coil 4: Koppelleiter aufgetrennt
        Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
        ' Gives the winding switch time to settle before the buffer is cleared.
        Thread.Sleep(200)
        SP1.DiscardInBuffer()
        Schreiben(s)
        Dim w(13002) As Char              'Erwartete Daten
        ' The single fetch here waits up to 2 seconds, against 8 in TSBGetTestwave_Click.
        Dim time As DateTime = DateTime.Now.AddSeconds(2)
        Dim len As Integer = 13002
        Do Until SP1.BytesToRead = len
            If DateTime.Now > time Then
                MsgBox("No data")
                ' On a timeout the series is already cleared and the cursor is not reset.
                Exit Sub
            End If
        Loop
        SP1.Read(w, 0, len)

        Me.Refresh()
        Dim ua As Single
        ' Here the coil's voltage is read after the wave block, while TSBGetTestwave_Click reads
        ' it before the request.
        Select Case General.Coil
            Case 1
                Devices(1).Volt = IVolt("1")
                ua = SWaveAusw(w, i)
                SWaveAnzeigen(TCH1, ch, i)
                TB1Voltpeak.Text = ua.ToString("###0.0")
            Case 2
                Devices(2).Volt = IVolt("2")
                ua = SWaveAusw(w, i)
                SWaveAnzeigen(TCH2, ch, i)
                TB2Voltpeak.Text = ua.ToString("###0.0")
            Case 3
                Devices(3).Volt = IVolt("3")
                ua = SWaveAusw(w, i)
                SWaveAnzeigen(TCH3, ch, i)
                TB3Voltpeak.Text = ua.ToString("###0.0")
            Case 4
                Devices(4).Volt = IVolt("4")
                ua = SWaveAusw(w, i)
                SWaveAnzeigen(TCH4, ch, i)
                TB4Testpeak.Text = ua.ToString("###0.0")
        End Select
        Cursor = Cursors.Default
    End Sub

    Private Sub STBStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles STBStart.Click
        Dim xop As New SaveFileDialog

        ' The file name is asked for only when Fest_St is set, prefilled with the last one; Cancel
        ' or an empty name cancels the start.
        If General.Fest_St = True Then
            xop.FileName = General.Fmessreihe

            xop.Filter = "Excel files (*.CSV)|*.csv|txt files (*.txt)|*.txt|All files (*.*)|*.*"
            If xop.ShowDialog() <> DialogResult.OK Then Exit Sub

            If xop.FileName = "" Then Exit Sub

            General.Fmessreihe = xop.FileName
        End If

        ' The counter is reset before KopfSchreiben, and Start and Stop are toggled so that only
        ' one of them can be clicked.
        General.Zähler = 0
        STBStop.Enabled = True
        STBStart.Enabled = False
        STBStatus.Image = My.Resources.TRFFC10A
        KopfSchreiben()
    End Sub

    ''' <summary>
    ''' Stop only swaps the buttons and the status image; the counter and Fmessreihe stay, so the
    ''' next Start offers the last file name again.
    ''' </summary>
    Private Sub STBStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles STBStop.Click
        STBStop.Enabled = False
        STBStart.Enabled = True
        STBStatus.Image = My.Resources.TRFFC10C
    End Sub
End Class
