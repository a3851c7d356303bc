' Startup logic for the main form. On load it reads settings from an INI file, runs the license
' check, lists the serial ports and, if the serial port is open, asks the instrument for its
' winding type, identity and per-coil settings. TabRowSize sets MaxCoil from the winding type and
' resizes the layout columns and wave controls to match. Gerätabfragen parses the identification
' reply and fills the display and sample-rate lists. EinzelFragen reads one coil's comparator,
' impulse-voltage and sample-rate values into the Devices, Comperators and SIVolts arrays; the
' load loop calls it once per coil after selecting that coil on the device.
Imports ClassIniDatei
Imports sevSoft
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True. Form1_Load sets it False only in the branch that fills the controls from device
    ''' data, and sets it back to True near the end of loading.
    ''' </summary>
    Dim Ändern As Boolean = True

    ''' <summary>
    ''' Der Haupteinsprung
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inidatei = New INIDatei()
        ' The path is fixed, so all settings are read from and written to this one file under
        ' ProgramData.
        Inidatei.Pfad = "C:\Programdata\Talsavex\PT50X0.ini"
        ' On first start the folder is created if needed and a default COM port entry is written,
        ' so later reads find at least that key.
        If Not My.Computer.FileSystem.FileExists(Inidatei.Pfad) Then
            If Not My.Computer.FileSystem.DirectoryExists("C:\Programdata\Talsavex") Then
                My.Computer.FileSystem.CreateDirectory("C:\Programdata\Talsavex")
            End If
            Inidatei.WertSchreiben("COM", "ComPort", "COM1")
        End If
        ' Each read passes a section, a key, a default string and a size. The Allg section holds
        ' general test data, and some of it is copied straight into the text boxes.
        General.CsvFile = Inidatei.WertLesen("Allg", "CsvFile", "", 1024)
        General.Prüfling = Inidatei.WertLesen("Allg", "Prüfling", "", 1024)
        TBPrüfling.Text = General.Prüfling
        General.Prüfer = Inidatei.WertLesen("Allg", "Prüfer", "", 1024)
        TBPrüfer.Text = General.Prüfer
        General.Batch = Inidatei.WertLesen("Allg", "Batch", "", 1024)
        TBBatch.Text = General.Batch
        ' CBool and CInt throw InvalidCastException if the stored text can't be converted, for
        ' example a non-numeric MROption value.
        General.Fest_St = CBool(Inidatei.WertLesen("Allg", "Fest", "False", 1024))
        General.MROption = CInt(Inidatei.WertLesen("Allg", "MROption", "1", 1024))
        General.Fmessreihe = Inidatei.WertLesen("Allg", "Standard", "", 1024)
        General.CSV = Inidatei.WertLesen("Allg", "Csv", "Aus", 1024)
        General.KurveLaden = Inidatei.WertLesen("Allg", "Kurveladen", "Aus", 1024)
        General.ExcelPfad = Inidatei.WertLesen("Allg", "ExcelPfad", "C:\User\Dokument", 1024)
        Communication.ComPort = Inidatei.WertLesen("COM", "ComPort", "COM1", 20)
        ' The key is spelled "Boud", and the INI file must use this exact spelling for the value
        ' to be found.
        Communication.Boud = CInt(Inidatei.WertLesen("COM", "Boud", "38400", 20))
        Communication.DataBit = CInt(Inidatei.WertLesen("COM", "Databit", "8", 20))
        Communication.StopBit = CInt(Inidatei.WertLesen("COM", "Stopbit", "1", 20))
        Communication.TxTerm = Inidatei.WertLesen("COM", "TxTerm", "LF", 10)
        Communication.Parity = Inidatei.WertLesen("COM", "Parity", "NONE", 10)
        Communication.Anschluss = Inidatei.WertLesen("COM", "Anschluss", "RS 232 / USBCDC", 20)
        Communication.Port = CInt(Inidatei.WertLesen("LAN", "Port", "32", 10))
        Communication.TCPIP = Inidatei.WertLesen("LAN", "TCPIP", "192.168.178.49", 20)

        ' The port object is created here without settings. SP1.IsOpen is checked further down to
        ' decide whether the device is queried at all.
        SP1 = New IO.Ports.SerialPort
        ' The test is case-sensitive. Any connection text containing "TCP" selects LAN, while the
        ' default "RS 232 / USBCDC" selects the serial path.
        If Communication.Anschluss.Contains("TCP") Then
            Communication.Lan = True
        Else
            Communication.Lan = False
        End If
        ' The license check runs before any device communication. It can end the process.
        start()
        TCoil = New List(Of String)
        CCoil = New List(Of String)
        ' CSng uses the current culture. Where "." is a group separator and "," the decimal mark,
        ' "1.1" parses as 11, so the separator becomes ","; otherwise it is ".".
        If CSng("1.1") = 11 Then
            General.Trennz = ","
        Else
            General.Trennz = "."
        End If
        Ssend.Erster = " "
        Ssend.Zweiter = " "
        Ssend.Wert = "0"
        Ssend.WertHolen = False
        Dim porte() As String
        ' GetPortNames returns the ports present now, and every one of them is offered in the
        ' toolbar combo box.
        porte = IO.Ports.SerialPort.GetPortNames
        For i As Integer = 0 To porte.Count - 1
            TSCPorts.Items.Add(porte(i))
        Next
        General.Gerät = ""
        ' The configured port is preselected only if it is actually present; otherwise the combo
        ' box text is left unchanged.
        For z As Integer = 0 To porte.Count - 1
            If porte(z) = Communication.ComPort Then
                TSCPorts.Text = porte(z)
                Exit For
            End If
        Next
        ' The options dialog opens while no device name is set. The second check shows it again if
        ' the first dialog closed without setting a name.
        If General.Gerät = "" Then
            FROption.ShowDialog()
        End If
        If General.Gerät = "" Then
            FROption.ShowDialog()
        End If
        ' The splash form stays visible during the slow device queries and is hidden and closed at
        ' the end of loading.
        StartAnzeige.Show()
        If CBool(My.Settings.Commandlist) = False Then
            ToolStripButton3.Visible = False
        Else
            ToolStripButton3.Visible = True
        End If
        ' Every device query below needs the open port. Without it the form loads with empty
        ' device data.
        If SP1.IsOpen = True Then
            ' The winding-type reply decides MaxCoil through TabRowSize, and MaxCoil in turn sets
            ' how many coils are read in the loop below.
            Devices(0).Wtype = Abfragen("MWIN:WTYP?")
            TabRowSize(Devices(0).Wtype)
            ' In VB, = Nothing on a String is also true for "", so an empty device name triggers
            ' the identification query.
            If General.Gerät = Nothing Then
                Gerätabfragen()
            End If
            If General.Gerät <> Nothing Then
                Ändern = False
                AlleFragen()
                AlleEintragen()
                ' DoEvents lets the form repaint after the bulk fill before the slower per-coil
                ' loop starts.
                My.Application.DoEvents()
                ' Coils are numbered from 1, while the combo box items start at 0, hence w - 1.
                ' After each window switch the code waits 200 ms before the values are read. When
                ' MaxCoil is 0 the loop does not run.
                For w = 1 To General.MaxCoil
                    General.Coil = w
                    Schreiben("MWIN:CWIN " & CBCurcoil1.Items.Item(w - 1))
                    System.Threading.Thread.Sleep(200)
                    EinzelFragen(w)
                    MeasSetupEintragen(w)
                Next
                ' The device's own current window, read earlier, is selected again after the loop
                ' has switched through every coil.
                Schreiben("MWIN:CWIN " & Devices(0).CurWin)
            End If
            Geladen = True

        End If
        ' The line and wave displays are cleared so that no curves from a previous session remain.
        Line1.Clear()
        Line2.Clear()
        SWave1.Clear()
        SWave2.Clear()
        SWave3.Clear()
        SWave4.Clear()
        TimeWave1.Clear()
        TimeWave2.Clear()
        TimeWave3.Clear()
        TimeWave4.Clear()
        Text = Application.ProductName & " " & Application.ProductVersion
        TBPrüfgerät.Text = General.Gerät
        DeviceSerialNumberTextBox.Text = General.SerNr
        Schreiben("DISP:PAGE MEAS")
        Ändern = True
        Geladen = True
        ' The tooltip delays are in milliseconds: the tip appears after 1 s and stays for 5 s.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(CBWorkmode, "Normale = Es wird mit der Standardwelle verglichen | Compare = Die Wellen werden untereinander verglichen")
        ToolTip1.SetToolTip(CBComMode1, "Alone = Public =")
        ToolTip1.SetToolTip(CBStdMode, "One Standard = Eine Standardwelle für alle Windungen| Multi Standard = Jede Windung hat eine eigene Standardwelle")
        Me.WindowState = FormWindowState.Maximized
        StartAnzeige.Hide()
        StartAnzeige.Close()

    End Sub

#Region "Tabellen"

    ''' <summary>
    ''' Sets MaxCoil from the winding-type reply and shows only the columns and wave controls for
    ''' the coils in use. Matching ignores case because of ToUpper, so "2coil" and "TWO COIL" both
    ''' select two coils. A width of 0.1 in effect hides a column, 12.5 shows a coil column, and
    ''' column 11 gets what is left.
    ''' </summary>
    Private Sub TabRowSize(ByVal t As String)
        ' The layout is disabled while its column styles change and is enabled again after the
        ' Select.
        MainTableLayout.Enabled = False

        Select Case t.ToUpper()
            Case "1COIL", "ONE COIL"
                General.MaxCoil = 1
                MainTableLayout.ColumnStyles(2).Width = 0.1
                MainTableLayout.ColumnStyles(3).Width = 0.1
                MainTableLayout.ColumnStyles(4).Width = 0.1
                MainTableLayout.ColumnStyles(8).Width = 0.1
                MainTableLayout.ColumnStyles(9).Width = 0.1
                MainTableLayout.ColumnStyles(10).Width = 0.1
                MainTableLayout.ColumnStyles(11).Width = 72

                SWave2.Visible = False
                TimeWave2.Visible = False
                SWave3.Visible = False
                TimeWave3.Visible = False
                SWave4.Visible = False
                TimeWave4.Visible = False
                CurrentTableLayout.ColumnStyles(2).Width = 0.1
                CurrentTableLayout.ColumnStyles(3).Width = 0.1
                CurrentTableLayout.ColumnStyles(4).Width = 0.1
                TCH2.Visible = False
                TCH3.Visible = False
                TCH4.Visible = False
            Case "2COIL", "TWO COIL"
                General.MaxCoil = 2
                MainTableLayout.ColumnStyles(2).Width = 12.5
                MainTableLayout.ColumnStyles(3).Width = 0.1
                MainTableLayout.ColumnStyles(4).Width = 0.1

                MainTableLayout.ColumnStyles(8).Width = 12.5
                MainTableLayout.ColumnStyles(9).Width = 0.1
                MainTableLayout.ColumnStyles(10).Width = 0.1

                MainTableLayout.ColumnStyles(11).Width = 47
                SWave2.Visible = True
                TimeWave2.Visible = True
                SWave3.Visible = False
                TimeWave3.Visible = False
                SWave4.Visible = False
                TimeWave4.Visible = False
                CurrentTableLayout.ColumnStyles(2).Width = 120
                CurrentTableLayout.ColumnStyles(3).Width = 0.1
                CurrentTableLayout.ColumnStyles(4).Width = 0.1
                TCH2.Visible = True
                TCH3.Visible = False
                TCH4.Visible = False
            Case "3COIL", "THREE COIL"
                General.MaxCoil = 3
                MainTableLayout.ColumnStyles(2).Width = 12.5
                MainTableLayout.ColumnStyles(3).Width = 12.5
                MainTableLayout.ColumnStyles(4).Width = 0.1

                MainTableLayout.ColumnStyles(8).Width = 12.5
                MainTableLayout.ColumnStyles(9).Width = 12.5
                MainTableLayout.ColumnStyles(10).Width = 0.1

                MainTableLayout.ColumnStyles(11).Width = 22
                SWave2.Visible = True
                TimeWave2.Visible = True
                SWave3.Visible = True
                TimeWave3.Visible = True
                SWave4.Visible = False
                TimeWave4.Visible = False
                CurrentTableLayout.ColumnStyles(2).Width = 120
                CurrentTableLayout.ColumnStyles(3).Width = 120
                CurrentTableLayout.ColumnStyles(4).Width = 0.1
                TCH2.Visible = True
                TCH3.Visible = True
                TCH4.Visible = False
            Case "4COIL", "FOUR COIL"
                General.MaxCoil = 4
                MainTableLayout.ColumnStyles(2).Width = 12.5
                MainTableLayout.ColumnStyles(3).Width = 12.5
                MainTableLayout.ColumnStyles(4).Width = 12.5

                MainTableLayout.ColumnStyles(8).Width = 12.5
                MainTableLayout.ColumnStyles(9).Width = 12.5
                MainTableLayout.ColumnStyles(10).Width = 12.5

                MainTableLayout.ColumnStyles(11).Width = 5
                SWave2.Visible = True
                TimeWave2.Visible = True
                SWave3.Visible = True
                TimeWave3.Visible = True
                SWave4.Visible = True
                TimeWave4.Visible = True
                CurrentTableLayout.ColumnStyles(2).Width = 120
                CurrentTableLayout.ColumnStyles(3).Width = 120
                CurrentTableLayout.ColumnStyles(4).Width = 120
                TCH2.Visible = True
                TCH3.Visible = True
                TCH4.Visible = True
            ' Three-phase three-wire uses exactly the three-coil layout.
            Case "3P3W", "3 PHASE 3 WIRE"
                General.MaxCoil = 3
                MainTableLayout.ColumnStyles(2).Width = 12.5
                MainTableLayout.ColumnStyles(3).Width = 12.5
                MainTableLayout.ColumnStyles(4).Width = 0.1

                MainTableLayout.ColumnStyles(8).Width = 12.5
                MainTableLayout.ColumnStyles(9).Width = 12.5
                MainTableLayout.ColumnStyles(10).Width = 0.1

                MainTableLayout.ColumnStyles(11).Width = 22
                SWave2.Visible = True
                TimeWave2.Visible = True
                SWave3.Visible = True
                TimeWave3.Visible = True
                SWave4.Visible = False
                TimeWave4.Visible = False
                CurrentTableLayout.ColumnStyles(2).Width = 120
                CurrentTableLayout.ColumnStyles(3).Width = 120
                CurrentTableLayout.ColumnStyles(4).Width = 0.1
                TCH2.Visible = True
                TCH3.Visible = True
                TCH4.Visible = False
            ' Three-phase four-wire sets MaxCoil to 3 and leaves column 4 narrow. It still shows
            ' the fourth pair of wave controls and gives column 11 the four-coil width of 5.
            Case "3P4W", "3 PHASE 4 WIRE"
                General.MaxCoil = 3
                MainTableLayout.ColumnStyles(2).Width = 12.5
                MainTableLayout.ColumnStyles(3).Width = 12.5
                MainTableLayout.ColumnStyles(4).Width = 0.1

                MainTableLayout.ColumnStyles(8).Width = 12.5
                MainTableLayout.ColumnStyles(9).Width = 12.5
                MainTableLayout.ColumnStyles(10).Width = 0.1

                MainTableLayout.ColumnStyles(11).Width = 5
                SWave2.Visible = True
                TimeWave2.Visible = True
                SWave3.Visible = True
                TimeWave3.Visible = True
                SWave4.Visible = True
                TimeWave4.Visible = True
                CurrentTableLayout.ColumnStyles(2).Width = 120
                CurrentTableLayout.ColumnStyles(3).Width = 120
                CurrentTableLayout.ColumnStyles(4).Width = 0.1
                TCH2.Visible = True
                TCH3.Visible = True
                TCH4.Visible = False
            ' An unknown or empty type sets MaxCoil to 0 and leaves the layout as it was, so the
            ' per-coil loop in Form1_Load is skipped.
            Case Else
                General.MaxCoil = 0

        End Select
        MainTableLayout.Enabled = True
    End Sub
#End Region

#Region "Weiterbehandlung"
    ''' <summary>
    ''' Starten des Software-Locks
    ''' </summary>
    Private Sub start()
        ' The lock object is built from the key returned by GetLicKey and kept in Olock for the
        ' rest of the program.
        Olock = New sevLock(GetLicKey())

        Dim xApp = My.Application.Info.AssemblyName
        With Olock
            ' Als welchen Benutzer-Typ soll die Komponente vorgehen?
            ' Default ist normal
            .UserMode = sevLock.sevLockUserMode.Normal

            ' Für den Lizenz-Wiederherstellungs-Server wird die AppId benötigt.
            ' Per Default wird hier der Name.Ext der ausführenden Exe verwendet
            .AppId = xApp

            ' Fehler durch das überfliegen der Funktionsaufrufe vermeiden
            Select Case .ErrCode

                ' An expired lock period shows the message, and End stops the process at once
                ' without closing the forms.
                Case sevLock.sevLockErrCode.LockPeriodExpiredError
                    .Expired = True

                    MsgBox(My.Resources.ResEngl.Testbeendet)

                    End

            End Select

            ' The registration form gets the same lock object, so a registration made there shows
            ' up in IsRegistered here.
            Dim form2 As FrmMain
            form2 = New FrmMain()
            form2.oLock = Olock

            ' An unregistered user who has used the program for more than 10 days is marked
            ' expired and gets the registration form; if still unregistered, the process ends. The
            ' later Expired check follows the same path. Otherwise the form is shown once more,
            ' for example on day 3 only there, and loading continues. Registered users skip this
            ' whole block.
            If .IsRegistered = False Then
                If .DaysUsed > 10 Then
                    .Expired = True
                    MsgBox(My.Resources.ResEngl.Testbeendet)
                    form2.ShowDialog()
                    If .IsRegistered = False Then End
                End If


                If .Expired Then
                    MsgBox(My.Resources.ResEngl.Testbeendet)
                    form2.ShowDialog()
                    If .IsRegistered = False Then End
                End If
                form2.ShowDialog()
                If .IsRegistered = False Then
                    If .Expired Then
                        ' After the trial has run out, Yes opens the registration form again and
                        ' ends the process if it is still unregistered; No lets loading continue.
                        If MsgBox(My.Resources.ResEngl.Tesatab & vbNewLine &
                            My.Resources.ResEngl.Jetzvoll, vbYesNo) = MsgBoxResult.Yes Then
                            form2.ShowDialog()
                            If .IsRegistered = False Then End
                        End If
                    End If

                End If
            End If
        End With

    End Sub
#End Region

    ''' <summary>
    ''' Runs only while CBSamp is empty, so the identification and the list filling happen once. The
    ''' *IDN? reply is split on commas, or on spaces if no comma is found. A 28-character reply with
    ''' no separator is cut at fixed positions: name 0-5, serial 6-17, version 18-26. A reply of
    ''' five parts gives name, serial and "part 2.part 3". Three or four parts give name and version
    ''' from parts 1 and 2.
    ''' </summary>
    Private Sub Gerätabfragen()
        Dim Tstr As String
        If CBSamp.Items.Count = 0 Then
            Tstr = Abfragen("*IDN?")
            ' A missing reply or the text "Timeout" leaves all device fields and lists unchanged.
            If IsNothing(Tstr) Then
                Exit Sub
            End If
            If Tstr = "Timeout" Then
                Exit Sub
            End If
            Dim Teile() As String = Tstr.Split(","c)
            If Teile.Length = 1 Then
                Teile = Tstr.Split(" "c)
            End If
            If Teile.Length = 1 And Tstr.Length = 28 Then
                General.Gerät = Tstr.Substring(0, 6)
                General.SerNr = Tstr.Substring(6, 12)
                General.VersNr = Tstr.Substring(18, 9)
            ElseIf Teile.Length = 5 Then
                General.Gerät = Teile(0)
                General.SerNr = Teile(1)
                General.VersNr = Teile(2) & "." & Teile(3)
            ElseIf Teile.Length > 2 Then
                General.Gerät = Teile(1)
                General.VersNr = Teile(2)
            End If
            ' Any reply containing "PT" takes its first six characters as the device name,
            ' replacing the name found above.
            If Tstr.Contains("PT") Then
                General.Gerät = Tstr.Substring(0, 6)
            End If
            DeviceInfoLabel.Text = Tstr
            Dim Antw As String
            Dim Samp As String = ""
            Dim Teile1 As String
            Dim Teile4 As String
            ' The model is found by substring. PT5030 and PT5040 share the display, frequency and
            ' sample resources and a 5000 limit, and PT5020 uses the same resources with a 3000
            ' limit.
            If Tstr.Contains("PT5030") Then
                Antw = My.Resources.PT5030Disp
                Teile4 = My.Resources.PT5030Freq
                Teile1 = ""
                Samp = My.Resources.PT5030Samp
                Devices(General.Coil).maxIVolt = 5000
            ElseIf Tstr.Contains("PT5040") Then
                Antw = My.Resources.PT5030Disp
                Teile4 = My.Resources.PT5030Freq
                Teile1 = ""
                Samp = My.Resources.PT5030Samp
                Devices(General.Coil).maxIVolt = 5000
            ElseIf Tstr.Contains("PT5020") Then
                Antw = My.Resources.PT5030Disp
                Teile4 = My.Resources.PT5030Freq
                Samp = My.Resources.PT5030Samp
                Teile1 = ""

                Devices(General.Coil).maxIVolt = 3000
            Else
                MsgBox(My.Resources.ResEngl.Gerätnicht)
                Antw = ""
                Teile1 = ""
                Teile4 = ""
            End If

            ' The display resource is a semicolon-separated list, and each part becomes one list
            ' entry.
            Dim Teile2() As String = Antw.Split(";"c)
            For i As Integer = 0 To Teile2.Length - 1
                LBDisp.Items.Add(Teile2(i))
            Next

            ' The same sample-rate list goes into all nine combo boxes, so an index means the same
            ' rate in each of them.
            Dim Teile3() As String = Samp.Split(";"c)
            For z As Integer = 0 To Teile3.Length - 1
                CBSamp.Items.Add(Teile3(z))
                CBSamp1.Items.Add(Teile3(z))
                CBSamp2.Items.Add(Teile3(z))
                CBSamp3.Items.Add(Teile3(z))
                CBSamp4.Items.Add(Teile3(z))
                CBSamp11.Items.Add(Teile3(z))
                CBSamp12.Items.Add(Teile3(z))
                CBSamp13.Items.Add(Teile3(z))
                CBSamp14.Items.Add(Teile3(z))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the settings of coil Akt into the arrays at index Akt. It asks whatever window is
    ''' active on the device, so the caller must select that window first, as the Form1_Load loop
    ''' does. Most replies have ";" removed and "." turned into ",", so "12.5;" is stored as "12,5".
    ''' AreaRange only has ";" removed.
    ''' </summary>
    Private Sub EinzelFragen(ByVal Akt As Integer)
        ' Short pauses between groups of queries give the device time between requests.
        System.Threading.Thread.Sleep(50)
        Devices(Akt).BDVTest = Abfragen("MFUNC?")
        Devices(Akt).Statistic = Abfragen("STAT:STAT?")
        Devices(Akt).Volt = MLMSerie.IVolt(Akt.ToString)
        Comperators(Akt).State = Abfragen("COMP:STAT?")
        System.Threading.Thread.Sleep(50)
        Comperators(Akt).AreaState = Abfragen("COMP:AREA:STAT?")
        Comperators(Akt).AreaRange = Abfragen("COMP:AREA:RANG?").Replace(";", "")
        Comperators(Akt).AreaDiff = Abfragen("COMP:AREA:DIFF?").Replace(";", "").Replace(".", ",")
        Comperators(Akt).ZoneState = Abfragen("COMP:DIFF:STAT?")
        Comperators(Akt).ZoneRange = Abfragen("COMP:DIFF:RANG?").Replace(";", "").Replace(".", ",")
        Comperators(Akt).ZoneDiff = Abfragen("COMP:DIFF:DIFF?").Replace(";", "").Replace(".", ",")
        Comperators(Akt).CorState = Abfragen("COMP:COR:STAT?")
        Comperators(Akt).CorRange = Abfragen("COMP:COR:RANG?").Replace(";", "").Replace(".", ",")
        Comperators(Akt).CorDiff = Abfragen("COMP:COR:DIFF?").Replace(";", "").Replace(".", ",")
        System.Threading.Thread.Sleep(10)

        Comperators(Akt).PhaState = Abfragen("COMP:PHAS:STAT?")

        Comperators(Akt).PhaPos = Abfragen("COMP:PHAS:POS?").Replace(";", "").Replace(".", ",")
        Comperators(Akt).PhaDiff = Abfragen("COMP:PHAS:DIFF?").Replace(";", "").Replace(".", ",")
        SIVolts(Akt).Volt = Abfragen("IVOLT:VOLT?").Replace(";", "").Replace(".", ",")
        SIVolts(Akt).TImp = Abfragen("IVOLT:TIMP?").Replace(";", "").Replace(".", ",")
        SIVolts(Akt).EImp = Abfragen("IVOLT:EIMP?").Replace(";", "").Replace(".", ",")
        ' The sample rate is read through SampleRate for this coil and stored as text.
        Dim Tstr As String = SampleRate(Akt.ToString)
        Devices(Akt).SRateT = Tstr
        ' Each call overwrites the text box, so after the load loop it shows the voltage of the
        ' last coil read.
        TBIVolt.Text = Devices(Akt).Volt
    End Sub
End Class
