' Options form for the device connection (serial port or LAN), the curve-loading mode, CSV output,
' the measurement-series file and the Excel folder. On load it copies the shared Communication and
' General values into the controls. The checkbox, radio and mode-button handlers write General
' immediately. The save button copies the remaining fields back, then persists everything to
' My.Settings and to the INI sections COM/Com, LAN and Allg. The test button applies the serial
' fields to DeviceLink.SP1 and sends an identification query to check that a device answers.
Imports System.IO.Ports
Imports ClassIniDatei


Public Class FROption


    ''' <summary>
    ''' Fills the port list before setting CBComport.Text, so a stored port that is present appears
    ''' among the items. A KurveLaden value outside the four cases leaves the curve controls as they
    ''' are.
    ''' </summary>
    Private Sub FROption_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim serialPorts() As String = IO.Ports.SerialPort.GetPortNames() ' Array bekommt alle COM-Ports übergeben
        Dim i As Integer

        For i = 0 To serialPorts.Count - 1
            CBComport.Items.Add(serialPorts(i))
        Next

        CBBoud.Text = CStr(Communication.Boud)
        CBDatabit.Text = CStr(Communication.DataBit)
        CBStopbit.Text = CStr(Communication.StopBit)
        CBComport.Text = Communication.ComPort
        CBParity.Text = Communication.Parity
        CBLXT.Text = Communication.TxTerm
        CBAnschluss.Text = Communication.Anschluss
        TBPort.Text = CStr(Communication.Port)
        TBTCPIP.Text = Communication.TCPIP
        TBFest.Text = General.Fmessreihe
        TBExcelPfad.Text = General.ExcelPfad


        Select Case General.KurveLaden
            Case "Pass"
                ' Setting the checkbox first fires CBKurveladen_CheckedChanged, which may pick up
                ' a different radio. Setting the radio afterwards fires its own handler, which
                ' restores the stored mode.
                CBKurveladen.Checked = True
                RBPass.Checked = True
            Case "Fail"
                CBKurveladen.Checked = True
                RBFAil.Checked = True
            Case "Alle"
                CBKurveladen.Checked = True
                RBAlle.Checked = True
            Case "Aus"
                CBKurveladen.Checked = False
        End Select

        ' Any value other than "Ein", including an empty one, leaves CSV off.
        If General.CSV = "Ein" Then
            CBCSV.Checked = True
        Else
            CBCSV.Checked = False
        End If

        ' Reuses the click handlers so the matching button is highlighted. Fest_St is set again to
        ' the value it already has.
        If General.Fest_St = False Then
            BTStandard_Click(sender, e)
        Else
            BTBenutzer_Click(sender, e)
        End If

        If Communication.Lan = True Then

        Else

        End If
    End Sub

    ''' <summary>
    ''' Only the plain text and combo fields are copied here. KurveLaden, CSV and Fest_St are
    ''' already current in General through their handlers.
    ''' </summary>
    Private Sub TSBSpeichern_Click(sender As Object, e As EventArgs) Handles TSBSpeichern.Click
        Communication.Boud = CInt(CBBoud.Text)
        Communication.DataBit = CInt(CBDatabit.Text)
        Communication.StopBit = CInt(CBStopbit.Text)
        Communication.Parity = CBParity.Text
        Communication.TxTerm = CBLXT.Text
        Communication.Anschluss = CBAnschluss.Text
        ' Index 0 counts as serial. Any other index, including -1 when nothing is selected, counts
        ' as LAN.
        If CBAnschluss.SelectedIndex = 0 Then
            Communication.Lan = False
        Else
            Communication.Lan = True
        End If
        ' An empty or non-numeric port text gives 0.
        Communication.Port = Val(TBPort.Text)
        Communication.TCPIP = TBTCPIP.Text
        Communication.ComPort = CBComport.Text
        General.Fmessreihe = TBFest.Text
        General.ExcelPfad = TBExcelPfad.Text


        ' My.Settings is saved separately from the INI values written below.
        My.Settings.Save()

        Inidatei.WertSchreiben("COM", "ComPort", Communication.ComPort)
        Inidatei.WertSchreiben("COM", "Boud", CStr(Communication.Boud))
        Inidatei.WertSchreiben("COM", "Databit", CStr(Communication.DataBit))
        Inidatei.WertSchreiben("COM", "Stopbit", CStr(Communication.StopBit))
        Inidatei.WertSchreiben("COM", "TxTerm", Communication.TxTerm)
        Inidatei.WertSchreiben("Com", "Parity", Communication.Parity)
        Inidatei.WertSchreiben("Com", "Anschluss", Communication.Anschluss)
        Inidatei.WertSchreiben("LAN", "Port", CStr(Communication.Port))
        Inidatei.WertSchreiben("LAN", "TCPIP", Communication.TCPIP)
        ' MROption is persisted although this form does not edit it.
        Inidatei.WertSchreiben("Allg", "MROption", CStr(General.MROption))
        ' The series file is stored under the key "Standard", which Form1_Load reads.
        Inidatei.WertSchreiben("Allg", "Standard", TBFest.Text)
        Inidatei.WertSchreiben("Allg", "Kurveladen", General.KurveLaden)
        Inidatei.WertSchreiben("Allg", "Csv", General.CSV)
        Inidatei.WertSchreiben("Allg", "Fest", CStr(General.Fest_St))
        Inidatei.WertSchreiben("Allg", "ExcelPfad", General.ExcelPfad)


        ' The form closes only when every conversion above succeeded, because an error in CInt
        ' stops before this line.
        Close()

    End Sub

    ''' <summary>
    ''' Closes without saving the text fields. Changes already made through the checkbox, radio and
    ''' mode-button handlers stay in General. The series file and Excel folder may already be in the
    ''' INI.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Close()

    End Sub

    ''' <summary>
    ''' Applies the current fields to Communication and the port for a trial only. Nothing is
    ''' written to the INI or My.Settings.
    ''' </summary>
    Private Sub TSBTest_Click(sender As Object, e As EventArgs) Handles TSBTest.Click
        Dim paritya As Integer

        Communication.Boud = CInt(CBBoud.Text)
        Communication.DataBit = CInt(CBDatabit.Text)
        Communication.StopBit = CInt(CBStopbit.Text)
        Communication.Parity = CBParity.Text
        Communication.TxTerm = CBLXT.Text
        Communication.Anschluss = CBAnschluss.Text
        Communication.Lan = CBAnschluss.SelectedIndex
        Communication.Port = CInt(TBPort.Text)
        Communication.TCPIP = TBTCPIP.Text
        Communication.ComPort = CBComport.Text

        Try
            ' Closing first allows properties such as PortName to be reassigned. Any exception
            ' from Close is discarded.
            DeviceLink.SP1.Close()
        Catch ex As Exception

        End Try

        With DeviceLink.SP1
            .PortName = Communication.ComPort
            .BaudRate = Communication.Boud
            .DataBits = Communication.DataBit
            ' Maps the number directly to the StopBits enum, so 1 gives One and 2 gives Two.
            .StopBits = CType(Communication.StopBit, StopBits)

            .ReadBufferSize = 13500
            ' ReadLine below gives up after 500 ms without a line end. The resulting exception
            ' lands in the Catch.
            .ReadTimeout = 500

            ' Maps to the Parity enum values (None 0, Odd 1, Even 2). For example, "Even" becomes
            ' 2, which is Parity.Even. Any other text leaves 0, which is None.
            Select Case Communication.Parity.ToLower()
                Case "none"
                    paritya = 0
                Case "even"
                    paritya = 2
                Case "odd"
                    paritya = 1
            End Select

            .Parity = CType(paritya, Parity)
            .Handshake = Handshake.None

        End With
        Try
            DeviceLink.SP1.Open()
            General.Gerät = ""
            ' Sends the identification query terminated with a line feed. ReadLine then waits for
            ' the port's NewLine sequence.
            DeviceLink.SP1.Write("*IDN?" & vbLf)
            Dim ewert As String
            ewert = DeviceLink.SP1.ReadLine
            ' Cuts the reply into fixed slices (characters 0–5, 6–17 and 18–26) joined by commas.
            ' A reply shorter than 27 characters makes Substring throw, which is reported below.
            TSLgerät.Text = ewert.Substring(0, 6) + "," + ewert.Substring(6, 12) + "," + ewert.Substring(18, 9)
            TSLgerät.BackColor = Color.LightGreen

        Catch ex As Exception
            ' Any failure when opening, timing out or slicing shows the message and clears the
            ' green status.
            MsgBox(ex.Message)
            TSLgerät.BackColor = Color.Transparent
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the port list after devices are plugged in or removed. The current text is saved
    ''' before Clear and restored afterwards.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim serialPorts() As String = IO.Ports.SerialPort.GetPortNames()
        Dim spalte As String
        Dim i As Integer

        spalte = CBComport.Text
        CBComport.Items.Clear()

        For i = 0 To serialPorts.Count - 1
            CBComport.Items.Add(serialPorts(i))
        Next
        CBComport.Text = spalte
    End Sub

    ''' <summary>
    ''' The dialog only picks a file name and creates nothing. The name goes to the INI at once,
    ''' independent of the save button. If the dialog is cancelled, FileName stays empty and nothing
    ''' changes.
    ''' </summary>
    Private Sub BTFest_Click(sender As Object, e As EventArgs) Handles BTFest.Click
        Dim s1 As New SaveFileDialog()


        s1.ShowDialog()
        If s1.FileName <> "" Then

            TBFest.Text = s1.FileName
            Inidatei.WertSchreiben("Allg", "Standard", TBFest.Text)
            General.Fmessreihe = TBFest.Text

        End If

    End Sub

    ''' <summary>
    ''' CSV is kept as the strings "Ein" or "Aus", which Load compares against.
    ''' </summary>
    Private Sub CBCSV_CheckedChanged(sender As Object, e As EventArgs) Handles CBCSV.CheckedChanged
        If CBCSV.Checked Then
            General.CSV = "Ein"
        Else
            General.CSV = "Aus"
        End If

    End Sub

    ''' <summary>
    ''' When checked, the mode comes from the checked radio, with Alle taking priority over Fail and
    ''' Fail over Pass. If no radio is checked, KurveLaden keeps its previous value. Unchecking
    ''' disables the radios and stores "Aus".
    ''' </summary>
    Private Sub CBKurveladen_CheckedChanged(sender As Object, e As EventArgs) Handles CBKurveladen.CheckedChanged
        If CBKurveladen.Checked = True Then
            RBPass.Enabled = True
            RBFAil.Enabled = True
            RBAlle.Enabled = True
            If RBAlle.Checked = True Then
                General.KurveLaden = "Alle"
            Else
                If RBFAil.Checked = True Then
                    General.KurveLaden = "Fail"
                Else
                    If RBPass.Checked = True Then
                        General.KurveLaden = "Pass"
                    End If
                End If

            End If

        Else
            RBPass.Enabled = False
            RBFAil.Enabled = False
            RBAlle.Enabled = False
            General.KurveLaden = "Aus"
        End If
    End Sub

    ''' <summary>
    ''' Fires both when this radio is unchecked and when it is checked. Only the newly checked radio
    ''' writes the mode.
    ''' </summary>
    Private Sub RBPass_CheckedChanged(sender As Object, e As EventArgs) Handles RBPass.CheckedChanged
        If RBPass.Checked = True Then
            General.KurveLaden = "Pass"
        Else

        End If
    End Sub

    Private Sub RBFAil_CheckedChanged(sender As Object, e As EventArgs) Handles RBFAil.CheckedChanged
        If RBFAil.Checked = True Then
            General.KurveLaden = "Fail"
        Else

        End If
    End Sub

    Private Sub RBAlle_CheckedChanged(sender As Object, e As EventArgs) Handles RBAlle.CheckedChanged
        If RBAlle.Checked = True Then
            General.KurveLaden = "Alle"
        Else

        End If
    End Sub

    ''' <summary>
    ''' Standard and Benutzer are the two states of one flag. The green highlight marks the active
    ''' one.
    ''' </summary>
    Private Sub BTStandard_Click(sender As Object, e As EventArgs) Handles BTStandard.Click
        General.Fest_St = False
        BTStandard.BackColor = Color.LightGreen
        BTBenutzer.BackColor = Color.Transparent
    End Sub

    Private Sub BTBenutzer_Click(sender As Object, e As EventArgs) Handles BTBenutzer.Click
        General.Fest_St = True
        BTBenutzer.BackColor = Color.LightGreen
        BTStandard.BackColor = Color.Transparent


    End Sub

    ''' <summary>
    ''' The browser starts at the current folder. If it is cancelled, SelectedPath keeps that
    ''' preset, so a non-empty preset passes the check and is written again unchanged.
    ''' </summary>
    Private Sub BTExcelPfad_Click(sender As Object, e As EventArgs) Handles BTExcelPfad.Click
        Dim fb As New FolderBrowserDialog

        fb.SelectedPath = General.ExcelPfad
        fb.ShowDialog()

        If fb.SelectedPath <> "" Then
            TBExcelPfad.Text = fb.SelectedPath
            Inidatei.WertSchreiben("Allg", "Excelpfad", TBExcelPfad.Text)
            General.ExcelPfad = TBExcelPfad.Text
        End If


    End Sub
End Class
