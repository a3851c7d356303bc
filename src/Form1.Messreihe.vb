' Handles the measurement-series part of the main form. KopfSchreiben stores the tester, specimen
' and batch fields in the series INI file through MLMSerie.Inidatei and picks the CSV file name,
' either the fixed one from MLMSerie.General or one built from the current date and time. It then
' shows that name in the status strip and writes a header whose limit and column lines depend on
' MLMSerie.General.MaxCoil. The four coil labels pick the active coil only while Geladen and
' Ändern are both true: they store it in General.Coil, mirror it in CBCurcoil1, send it through
' Schreiben and mark the chosen label in red. Further handlers open the user manual and release
' the designer components.
Imports ClassIniDatei

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Private Sub KopfSchreiben()
        '===========================================================================
        'Schreibt die Daten im Kopf  der Messreihe in die INI-Datei und legt den Namen der Messreihe fest
        'Die Mitteilungsebene wird NICHT mitgeschrieben        
        '*******************************Änderung 4.2.2022****************************
        ' Schreibt einen Kopf in die csv-Datei
        '===========================================================================
        MLMSerie.Inidatei.WertSchreiben("Allg", "Prüfer", Me.TBPrüfer.Text)
        MLMSerie.Inidatei.WertSchreiben("Allg", "Prüfling", Me.TBPrüfling.Text)
        MLMSerie.Inidatei.WertSchreiben("Allg", "Batch", Me.TBBatch.Text)
        MLMSerie.Inidatei.WertSchreiben("Allg", "Prüfer", Me.TBPrüfer.Text)

        Dim Dateiname As String
        Dim Teil As String
        '+++++++++++++++++++++++++++++++Änderung 16.2.2022++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If MLMSerie.General.Fest_St Then
            Dateiname = MLMSerie.General.Fmessreihe
        Else
            ' Only ".", "/" and ":" are removed from the current culture's short date and time. A
            ' dd.MM.yyyy date becomes ddMMyyyy and hh:mm becomes hhmm, so the name changes once
            ' per minute. A second start within the same minute reuses the name, and the file is
            ' overwritten.
            Dateiname = "C:\programdata\talsavex\PT"
            ' Only the three listed characters are stripped, so a culture whose short time reads
            ' like "2:05 PM" leaves its space and AM/PM marker in the file name.
            Teil = DateTime.Now.ToShortDateString()
            Teil = Teil.Replace(".", "").Replace("/", "")
            Dateiname = Dateiname & Teil
            Teil = DateTime.Now.ToShortTimeString()
            Teil = Teil.Replace(":", "")
            Dateiname = Dateiname & Teil & ".csv"
        End If
        ' The status strip shows the path before the file is written, so it shows the path even if
        ' the write below throws.
        TSSFile.Text = Dateiname       '  Im Status  schreiben
        '++++++++++++++++++++++++++++++Eind der Änderung 16.2.2022++++++++++++++++++++++++++++++++++++++++++++++ 
        ' Kopf  CSV-Datei schreiben
        Dim Schreib As String = "Datum :;" & DateTime.Now.ToLongDateString() & vbCrLf
        Schreib = Schreib & "StartZeit :;" & DateTime.Now.ToShortTimeString() & vbCrLf
        Schreib = Schreib & "Prüfling :;" & Me.TBPrüfling.Text & vbCrLf
        Schreib = Schreib & "Prüfer :;" & Me.TBPrüfer.Text & vbCrLf
        Schreib = Schreib & "Auftrag :;" & Me.TBBatch.Text & vbCrLf
        Schreib = Schreib & "Prüfgerät :;" & TBPrüfgerät.Text & vbCrLf
        Schreib = Schreib & "Ser. Nr :;" & DeviceSerialNumberTextBox.Text & vbCrLf

        ' Each coil adds one "Grenzwert" block of four limits and five data columns. The three
        ' leading empty fields line up each block with its columns: "Grenzwert1" sits under
        ' Pass/Fail1, ALim1 under Area1, ZLim1 under Zone_D1, CorLim1 under Corona1 and PLim1
        ' under Phase_D1. Any MaxCoil other than 1 to 4 matches no case, leaving only the seven
        ' general lines.
        Select Case MLMSerie.General.MaxCoil
            Case 1
                Schreib = Schreib & ";;;Grenzwert1;" & TBALim1.Text & "%;" & TBZLim1.Text & "%;" & TBCorLim1.Text & ";" & TBPLim1.Text & "%" & vbCrLf
                Schreib = Schreib & "Zeit;Lnr;SerNo;Pass/Fail1;Area1;Zone_D1;Corona1;Phase_D1" & vbCrLf
            Case 2
                ' With two or more coils the limit line is not ended after block 1; the next block
                ' follows on the same line, so "Grenzwert2" falls under Pass/Fail2.
                Schreib = Schreib & ";;;Grenzwert1;" & TBALim1.Text & "%;" & TBZLim1.Text & "%;" & TBCorLim1.Text & ";" & TBPLim1.Text & "%;"
                Schreib = Schreib & "Grenzwert2;" & TBALim2.Text & "%;" & TBZLim2.Text & "%;" & TBCorLim2.Text & ";" & TBPLim2.Text & "%;" & vbCrLf
                Schreib = Schreib & "Zeit;Lnr;SerNo;Pass/Fail1;Area1;Zone_D1;Corona1;Phase_D1;"
                Schreib = Schreib & "Pass/Fail2;Area2;Zone_D2;Corona2;Phase_D2" & vbCrLf

            Case 3
                Schreib = Schreib & ";;;Grenzwert1;" & TBALim1.Text & "%;" & TBZLim1.Text & "%;" & TBCorLim1.Text & ";" & TBPLim1.Text & "%;"
                Schreib = Schreib & "Grenzwert2;" & TBALim2.Text & "%;" & TBZLim2.Text & "%;" & TBCorLim2.Text & ";" & TBPLim2.Text & "%;"
                Schreib = Schreib & "Grenzwert3;" & TBALim3.Text & "%;" & TBZLim3.Text & "%;" & TBCorLim3.Text & ";" & TBPLim3.Text & "%" & vbCrLf
                Schreib = Schreib & "Zeit;Lnr;SerNo;Pass/Fail1;Area1;Zone_D1;Corona1;Phase_D1;"
                Schreib = Schreib & "Pass/Fail2;Area2;Zone_D2;Corona2;Phase_D2;"
                Schreib = Schreib & "Pass/Fail3;Area3;Zone_D3;Corona3;Phase_D3" & vbCrLf

            Case 4
                Schreib = Schreib & ";;;Grenzwert1;" & TBALim1.Text & "%;" & TBZLim1.Text & "%;" & TBCorLim1.Text & ";" & TBPLim1.Text & "%;"
                Schreib = Schreib & "Grenzwert2;" & TBALim2.Text & "%;" & TBZLim2.Text & "%;" & TBCorLim2.Text & ";" & TBPLim2.Text & "%;"
                Schreib = Schreib & "Grenzwert3;" & TBALim3.Text & "%;" & TBZLim3.Text & "%;" & TBCorLim3.Text & ";" & TBPLim3.Text & "%;"
                Schreib = Schreib & "Grenzwert4;" & TBALim4.Text & "%;" & TBZLim4.Text & "%;" & TBCorLim4.Text & ";" & TBPLim4.Text & "%" & vbCrLf
                Schreib = Schreib & "Zeit;Lnr;SerNo;Pass/Fail1;Area1;Zone_D1;Corona1;Phase_D1;"
                Schreib = Schreib & "Pass/Fail2;Area2;Zone_D2;Corona2;Phase_D2;"
                Schreib = Schreib & "Pass/Fail3;Area3;Zone_D3;Corona3;Phase_D3;"
                Schreib = Schreib & "Pass/Fail4;Area4;Zone_D4;Corona4;Phase_D4" & vbCrLf
        End Select

        ' Append is False, so an existing file of the same name is replaced by this header alone.
        My.Computer.FileSystem.WriteAllText(Dateiname, Schreib, False)
    End Sub


    Private Sub TBVolt1_TextChanged(sender As Object, e As EventArgs) Handles TBVolt1.TextChanged

    End Sub

    Private Sub TPMessreihe_Click(sender As Object, e As EventArgs) Handles TPMessreihe.Click
        Debug.Print("")
    End Sub


    Private Sub TBALim1_TextChanged(sender As Object, e As EventArgs) Handles TBALim1.TextChanged

    End Sub

    Private Sub CBCorM1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBCorM1.SelectedIndexChanged

    End Sub

    Private Sub TCH1_Click(sender As Object, e As EventArgs) Handles TCH1.Click

    End Sub

    Private Sub TBMSEImp1_TextChanged(sender As Object, e As EventArgs) Handles TBMSEImp1.TextChanged

    End Sub

    Private Sub TBMSEImp4_TextChanged(sender As Object, e As EventArgs) Handles TBMSEImp4.TextChanged

    End Sub

    Private Sub TBTImp4_TextChanged(sender As Object, e As EventArgs) Handles TBTImp4.TextChanged

    End Sub

    ''' <summary>
    ''' A click is ignored unless Geladen and then Ändern are true. The coil number is 1-based,
    ''' while the combo index and Items lookup use Coil - 1.
    ''' </summary>
    Private Sub LBC1_Click(sender As Object, e As EventArgs) Handles LBC1.Click
        If Geladen Then
            If Ändern Then
                MLMSerie.General.Coil = 1
                ' Setting SelectedIndex throws ArgumentOutOfRangeException if CBCurcoil1 holds
                ' fewer items than this index needs.
                Me.CBCurcoil1.SelectedIndex = 0
                ' The combo item at the coil's index is appended as text to the command; for coil
                ' 1 that is the first item.
                Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items(MLMSerie.General.Coil - 1))
                ' Only the clicked label turns red and the other three light gray, so the colour
                ' always marks the last coil chosen here.
                LBC1.BackColor = Color.Red
                LBC2.BackColor = Color.LightGray
                LBC3.BackColor = Color.LightGray
                LBC4.BackColor = Color.LightGray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as LBC1_Click for coil 2: index 1, the second combo item is sent, and LBC2 turns
    ''' red.
    ''' </summary>
    Private Sub LBC2_Click(sender As Object, e As EventArgs) Handles LBC2.Click
        If Geladen Then
            If Ändern Then
                MLMSerie.General.Coil = 2
                Me.CBCurcoil1.SelectedIndex = 1
                Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items(MLMSerie.General.Coil - 1))
                LBC1.BackColor = Color.LightGray
                LBC2.BackColor = Color.Red
                LBC3.BackColor = Color.LightGray
                LBC4.BackColor = Color.LightGray

            End If
        End If
    End Sub

    ''' <summary>
    ''' Coil 3 maps to index 2, so the third combo item is sent and LBC3 is marked.
    ''' </summary>
    Private Sub LBC3_Click(sender As Object, e As EventArgs) Handles LBC3.Click
        If Geladen Then
            If Ändern Then
                MLMSerie.General.Coil = 3
                Me.CBCurcoil1.SelectedIndex = 2
                Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items(MLMSerie.General.Coil - 1))
                LBC1.BackColor = Color.LightGray
                LBC2.BackColor = Color.LightGray
                LBC3.BackColor = Color.Red
                LBC4.BackColor = Color.LightGray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Coil 4 maps to index 3, so CBCurcoil1 needs at least four items.
    ''' </summary>
    Private Sub LBC4_Click(sender As Object, e As EventArgs) Handles LBC4.Click
        If Geladen Then
            If Ändern = True Then
                MLMSerie.General.Coil = 4
                Me.CBCurcoil1.SelectedIndex = 3
                Schreiben("MWIN:CWIN " & Me.CBCurcoil1.Items(MLMSerie.General.Coil - 1))
                LBC1.BackColor = Color.LightGray
                LBC2.BackColor = Color.LightGray
                LBC3.BackColor = Color.LightGray
                LBC4.BackColor = Color.Red
            End If
        End If
    End Sub

    Private Sub TBZLim1_TextChanged(sender As Object, e As EventArgs) Handles TBZLim1.TextChanged
    End Sub


    Private Sub TBZLim1_MouseDown(sender As Object, e As MouseEventArgs) Handles TBZLim1.MouseDown

    End Sub

    Private Sub TBCorLim1_TextChanged(sender As Object, e As EventArgs) Handles TBCorLim1.TextChanged
    End Sub

    Private Sub TSAnleitung_Click(sender As Object, e As EventArgs) Handles TSAnleitung.Click
        ' StartupPath is the folder of the running executable, so the manual must lie beside it.
        Dim Pfad As String = Application.StartupPath
        Dim Adresse As String = IO.Path.Combine(Pfad, "Bedienungsanleitung.pdf") ' Mono: "\" is no path separator there
        ' If the PDF is missing, the click does nothing and shows no message.
        If My.Computer.FileSystem.FileExists(Adresse) Then
            ' The path is wrapped in double quotes so that spaces in it reach xdg-open as one
            ' argument; xdg-open itself must be found on the PATH.
            Process.Start("xdg-open", """" & Adresse & """") ' Mono 6.8 hands no document to xdg-open itself
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer's components container is disposed only on an explicit Dispose, not
            ' when called with disposing False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
