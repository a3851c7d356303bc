' These handlers turn input from the form's text boxes, buttons and radio buttons into command
' strings passed to Schreiben, and copy each accepted value into the per-coil arrays Comperators,
' SIVolts and Devices. Most per-coil handlers read the coil number from the last character of the
' sender's name and store it in the shared General.Coil, which later handlers and queries also
' read. They then select that coil's window with "MWIN:CWIN" and the matching CBCurcoil1 item,
' wait briefly, and send the setting. The comparator range handlers clamp start and end to 0..6499
' and 1..6500, drop pairs whose start exceeds end, and finish with "DISP:PAGE MSETUP". Handlers
' that test Geladen do nothing while it is False.
Option Explicit On
Option Strict Off

Imports System.Threading
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Eingaben"
    ''' <summary>
    ''' Pressing Enter in any of the eight area boxes resends the start and end pair of that box's
    ''' coil, reading both boxes of the pair whichever one was edited. Text that is not numeric
    ''' leaves its value at 0 before clamping. For start "100" and end "200" in TBAStart3/TBAEnde3,
    ''' coil 3 is selected, "COMP:AREA:RANGE 100, 200" is sent, and Comperators(3).AreaRange becomes
    ''' "100, 200".
    ''' </summary>
    Private Sub TBAStart_Ende_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBAStart1.KeyDown, TBAEnde1.KeyDown, TBAStart2.KeyDown, TBAStart3.KeyDown, TBAStart4.KeyDown, TBAEnde2.KeyDown, TBAEnde3.KeyDown, TBAEnde4.KeyDown
        Dim Istart, IEnde As Integer

        Istart = 0
        IEnde = 0
        If Geladen = False Then Exit Sub
        If Not e.KeyCode = Keys.Enter Then Exit Sub
        ' Option Strict Off lets sender.name bind late, and the one-character substring is
        ' converted implicitly when it is assigned to General.Coil, so "TBAEnde3" yields coil 3.
        Dim s As String = CStr(sender.name)
        General.Coil = s.Substring((s.Length - 1), 1)

        'select Coil
        Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
        ' The 10 ms pause runs on the UI thread between the window selection and the range
        ' command.
        Call Thread.Sleep(10)
        Select Case General.Coil
            Case 1
                If IsNumeric(TBAStart1.Text) Then Istart = TBAStart1.Text
                If IsNumeric(TBAEnde1.Text) Then IEnde = TBAEnde1.Text
            Case 2
                If IsNumeric(TBAStart2.Text) Then Istart = TBAStart2.Text
                If IsNumeric(TBAEnde2.Text) Then IEnde = TBAEnde2.Text
            Case 3
                If IsNumeric(TBAStart3.Text) Then Istart = TBAStart3.Text
                If IsNumeric(TBAEnde3.Text) Then IEnde = TBAEnde3.Text
            Case 4
                If IsNumeric(TBAStart4.Text) Then Istart = TBAStart4.Text
                If IsNumeric(TBAEnde4.Text) Then IEnde = TBAEnde4.Text
        End Select
        ' Clamping first makes empty or out-of-range input usable: start "7000" with end ""
        ' becomes start 6499 and end 1, which then fails the order check and sends nothing.
        IEnde = Min(6500, Max(1, IEnde))
        Istart = Min(6499, Max(0, Istart))
        ' Equal start and end pass; only a start above the end ends the handler before anything is
        ' sent or stored.
        If Istart > IEnde Then
            Exit Sub
        ElseIf IEnde < Istart Then
            Exit Sub
        End If

        ' The range is sent first, then the same "start, end" text is kept in the coil's
        ' Comperators entry, and the display returns to the measurement setup page.
        Schreiben("COMP:AREA:RANGE " & Istart.ToString & ", " & IEnde.ToString)
        Comperators(General.Coil).AreaRange = Istart.ToString & ", " & IEnde.ToString
        Schreiben("DISP:PAGE MSETUP")
    End Sub

    ''' <summary>
    ''' Works like the area handler above, but for the zone boxes: it sends "COMP:DIFF:RANGE" and
    ''' stores the pair in ZoneRange.
    ''' </summary>
    Private Sub TBZStartENde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBZStart1.KeyDown, TBZEnde1.KeyDown, TBZStart2.KeyDown, TBZStart3.KeyDown, TBZStart4.KeyDown, TBZEnde2.KeyDown, TBZEnde3.KeyDown, TBZEnde4.KeyDown
        Dim Istart, IEnde As Integer

        Istart = 0
        IEnde = 0
        If Geladen = False Then Exit Sub
        If Not e.KeyCode = Keys.Enter Then Exit Sub

        Dim s As String = CStr(sender.name)
        General.Coil = s.Substring((s.Length - 1), 1)

        'select Coil
        Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
        Call Thread.Sleep(10)
        Select Case General.Coil
            Case 1
                If IsNumeric(TBZStart1.Text) Then Istart = TBZStart1.Text
                If IsNumeric(TBZEnde1.Text) Then IEnde = TBZEnde1.Text
            Case 2
                If IsNumeric(TBZStart2.Text) Then Istart = TBZStart2.Text
                If IsNumeric(TBZEnde2.Text) Then IEnde = TBZEnde2.Text
            Case 3
                If IsNumeric(TBZStart3.Text) Then Istart = TBZStart3.Text
                If IsNumeric(TBZEnde3.Text) Then IEnde = TBZEnde3.Text
            Case 4
                If IsNumeric(TBZStart4.Text) Then Istart = TBZStart4.Text
                If IsNumeric(TBZEnde4.Text) Then IEnde = TBZEnde4.Text
        End Select
        IEnde = Min(6500, Max(1, IEnde))
        Istart = Min(6499, Max(0, Istart))
        If Istart > IEnde Then
            Exit Sub
        ElseIf IEnde < Istart Then
            Exit Sub
        End If

        Schreiben("COMP:DIFF:RANGE " & Istart.ToString & ", " & IEnde.ToString)
        Comperators(General.Coil).ZoneRange = Istart.ToString & ", " & IEnde.ToString
        Schreiben("DISP:PAGE MSETUP")
    End Sub

    ''' <summary>
    ''' These two boxes have no coil digit, so the range is stored for whatever General.Coil was
    ''' last set to, and no window is selected before sending.
    ''' </summary>
    Private Sub TBCStartEnde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBCEnde.KeyDown, TBCStart.KeyDown
        Dim Istart, IEnde As Integer

        Istart = 0
        IEnde = 0
        If e.KeyCode = Keys.Enter Then
            If Not (IsNumeric(TBCStart.Text)) Then
            Else
                Istart = CInt(TBCStart.Text)
            End If
            If Not (IsNumeric(TBCEnde.Text)) Then
            Else
                IEnde = CInt(TBCEnde.Text)
            End If
            IEnde = Min(6500, Max(1, IEnde))
            Istart = Min(6499, Max(0, Istart))
            If Istart > IEnde Then
                Exit Sub
            ElseIf IEnde < Istart Then
                Exit Sub
            End If
            Schreiben("COMP:COR:RANGE " & Istart.ToString & ", " & IEnde.ToString)
            Comperators(General.Coil).CorRange = Istart.ToString & ", " & IEnde.ToString
            Schreiben("DISP:PAGE MSETUP")
        End If
    End Sub

    ''' <summary>
    ''' Per-coil version of the correlation range: same coil selection, clamping and order check as
    ''' the area handler, storing the pair in CorRange.
    ''' </summary>
    Private Sub TBCorStartEnde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBCorstart1.KeyDown, TBCorstart2.KeyDown, TBCorstart3.KeyDown, TBCorstart4.KeyDown, TBCorEnde1.KeyDown, TBCorEnde2.KeyDown, TBCorEnde3.KeyDown, TBCorEnde4.KeyDown
        If Geladen = False Then Exit Sub
        Dim Istart, IEnde As Integer
        Istart = 0
        IEnde = 0
        If e.KeyCode = Keys.Enter Then

            Dim s As String = CStr(sender.name)
            General.Coil = s.Substring((s.Length - 1), 1)

            'select Coil
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
            Call Thread.Sleep(10)
            Select Case General.Coil
                Case 1
                    If IsNumeric(TBCorstart1.Text) Then Istart = TBCorstart1.Text
                    If IsNumeric(TBCorEnde1.Text) Then IEnde = TBCorEnde1.Text
                Case 2
                    If IsNumeric(TBCorstart2.Text) Then Istart = TBCorstart2.Text
                    If IsNumeric(TBCorEnde2.Text) Then IEnde = TBCorEnde2.Text
                Case 3
                    If IsNumeric(TBCorstart3.Text) Then Istart = TBCorstart3.Text
                    If IsNumeric(TBCorEnde3.Text) Then IEnde = TBCorEnde3.Text
                Case 4
                    If IsNumeric(TBCorstart4.Text) Then Istart = TBCorstart4.Text
                    If IsNumeric(TBCorEnde4.Text) Then IEnde = TBCorEnde4.Text
            End Select
            IEnde = Min(6500, Max(1, IEnde))
            Istart = Min(6499, Max(0, Istart))
            If Istart > IEnde Then
                Exit Sub
            ElseIf IEnde < Istart Then
                Exit Sub
            End If
            Schreiben("COMP:COR:RANGE " & Istart.ToString & ", " & IEnde.ToString)
            Comperators(General.Coil).CorRange = CStr(Istart) & ", " & CStr(IEnde)
            Schreiben("DISP:PAGE MSETUP")
        End If
    End Sub


    Private Sub TBPPos1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TBPPos1.TextChanged, TBPPos2.TextChanged, TBPPos3.TextChanged, TBPPos4.TextChanged

    End Sub

    ''' <summary>
    ''' Enter or NumPad3 sends a phase position for the coil in the box's name. The position is
    ''' clamped to 1..10: "15" sends 10, and empty or non-numeric text sends 1.
    ''' </summary>
    Private Sub TBPpos1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBPPos1.KeyDown, TBPPos2.KeyDown, TBPPos3.KeyDown, TBPPos4.KeyDown
        If Geladen = False Then Exit Sub

        Dim pos As Integer = 0

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.NumPad3 Then
            If IsNumeric(sender.Text) Then
                pos = sender.Text
            End If
            pos = Min(10, Max(1, pos))
            ' The coil digit here only chooses the window item; General.Coil is left unchanged,
            ' unlike in the range handlers.
            Dim s2 As String = sender.name.substring(sender.name.length - 1, 1)

            ' The coil comes from the last character of the sender's name.
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(s2 - 1))
            ' This handler waits 50 ms after the window selection, longer than the 10 ms of the
            ' range handlers.
            Call Thread.Sleep(50)
            Schreiben("COMP:PHAS:POSI " & pos)
            Schreiben("DISP:PAGE MSETUP")
        End If
    End Sub

    ''' <summary>
    ''' Like TBCStartEnde, but for the zone range: there is no coil digit, so ZoneRange is stored
    ''' under the current General.Coil.
    ''' </summary>
    Private Sub TBDXX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBDEnde.KeyDown, TBDStart.KeyDown
        Dim Istart, IEnde As Integer

        Istart = 0
        IEnde = 0

        If e.KeyCode = Keys.Enter Then
            If Not (IsNumeric(TBDStart.Text)) Then
            Else
                Istart = CInt(TBDStart.Text)
            End If
            If Not (IsNumeric(TBDEnde.Text)) Then
            Else
                IEnde = CInt(TBDEnde.Text)
            End If
            IEnde = Min(6500, Max(1, IEnde))
            Istart = Min(6499, Max(0, Istart))
            If Istart > IEnde Then
                Exit Sub
            ElseIf IEnde < Istart Then
                Exit Sub
            End If
            ' This sends the same clamped "start, end" pair as the other range handlers, for the
            ' zone (COMP:DIFF).
            Schreiben("COMP:DIFF:RANGE " & Istart & ", " & IEnde)
            Comperators(General.Coil).ZoneRange = Istart.ToString & ", " & IEnde.ToString
            Schreiben("DISP:PAGE MSETUP")
        End If
    End Sub

    ''' <summary>
    ''' The displayed and stored value "100" is the same lower bound that TBISVolt_KeyDown enforces
    ''' for start and end.
    ''' </summary>
    Private Sub BTIMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTIMin.Click
        Schreiben("IVOLT:VOLT MIN")
        TBIVolt.Text = "100"
        SIVolts(General.Coil).Volt = "100"
    End Sub

    Private Sub BTIMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTIMax.Click
        Schreiben("IVOLT:VOLT MAX")
        ' The text box and the stored value both take the device's maxIVolt, kept in Devices(0).
        TBIVolt.Text = Devices(0).maxIVolt
        SIVolts(General.Coil).Volt = Devices(0).maxIVolt
    End Sub

    ''' <summary>
    ''' The coil digit from the box name is appended straight to the command, so "300" typed in
    ''' TBVolt2 sends "IVOLT:VOLT2 300". The TBIMP boxes trigger the same command. Non-numeric text
    ''' sends and stores nothing.
    ''' </summary>
    Private Sub TBIVolt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBIMP1.KeyDown, TBVolt1.KeyDown, TBIMP2.KeyDown, TBIMP3.KeyDown, TBImp4.KeyDown, TBVolt2.KeyDown, TBVolt3.KeyDown, TBVolt4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim s As String = CStr(sender.name)
            General.Coil = s.Substring((s.Length - 1), 1)

            If IsNumeric(sender.Text) Then
                Schreiben("IVOLT:VOLT" & General.Coil & " " & sender.Text)
                SIVolts(General.Coil).Volt = sender.text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any of the three boxes triggers a resend of the whole start, end and step triple, and all
    ''' three must be numeric or the handler ends. CInt rounds fractional text, so "150.6" becomes
    ''' 151.
    ''' </summary>
    Private Sub TBISVolt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBISVolt.KeyDown, TBIEVolt.KeyDown, TBIStep.KeyDown
        Dim Istart, IEnde, Istep As Integer
        Istart = 0
        IEnde = 0
        Istep = 0
        If e.KeyCode = Keys.Enter Then

            If Not (IsNumeric(TBISVolt.Text)) Then
                Exit Sub
            ElseIf Not (IsNumeric(TBIEVolt.Text)) Then
                Exit Sub
            ElseIf Not (IsNumeric(TBIStep.Text)) Then
                Exit Sub
            Else
                Istart = CInt(TBISVolt.Text)
                IEnde = CInt(TBIEVolt.Text)
                Istep = CInt(TBIStep.Text)
            End If
            ' Start and end must both lie in 100..maxIVolt of the device, and end must not be
            ' below start. The step value is not range-checked. For 100, 500 and 50, the
            ' command sent is "IVOLT:BVOLT 100,500,50".
            If Istart < 100 Or Istart > Devices(0).maxIVolt Then
                Exit Sub
            ElseIf IEnde < 100 Or IEnde > Devices(0).maxIVolt Then
                Exit Sub
            ElseIf IEnde < Istart Then
                Exit Sub
            End If
            Schreiben("IVOLT:BVOLT " & Istart & "," & IEnde & "," & Istep)
            ' The stored value is the reply to the "IVOLT:BVOLT?" query rather than the string
            ' just sent.
            SIVolts(General.Coil).BVolt = Abfragen("IVOLT:BVOLT?")
        End If
    End Sub

    ''' <summary>
    ''' The value must lie in 1..10 when numeric; a numeric value outside that range ends the
    ''' handler before the window selection is followed by any setting.
    ''' </summary>
    Private Sub TBIImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBIImp.KeyDown
        If Geladen = False Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' The box has no coil number in its name; the window of General.Coil is selected.
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))
            Call Thread.Sleep(10)
            If (IsNumeric(TBIImp.Text)) Then
                Dim UWert As Integer = CInt(TBIImp.Text)
                If UWert < 1 Or UWert > 10 Then
                    Exit Sub
                End If
            End If
            Schreiben("IVOLT:TIMP " & TBIImp.Text)
            ' sender is always TBIImp here, so the stored text is the same text that was sent.
            SIVolts(General.Coil).TImp = sender.text
        End If
    End Sub

    ''' <summary>
    ''' Serves the function-tab box and the four per-coil boxes. The 1..10 rule, the sent text and
    ''' the storage in SIVolts(General.Coil).EImp match TBIImp_KeyDown.
    ''' </summary>
    Private Sub TBIEImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBIEImp.KeyDown, TBMSEImp1.KeyDown, TBMSEImp2.KeyDown, TBMSEImp3.KeyDown, TBMSEImp4.KeyDown
        If Geladen = False Then Exit Sub
        If e.KeyCode = Keys.Enter Then

            Dim s As String = CStr(sender.name)
            ' TBIEImp on the function tab has no coil digit and keeps General.Coil.
            If IsNumeric(s.Substring(s.Length - 1)) Then General.Coil = s.Substring((s.Length - 1), 1)

            'select Coil
            Schreiben("MWIN:CWIN " & CBCurcoil1.Items(General.Coil - 1))

            ' The pause after the window selection is 100 ms here.
            Call Thread.Sleep(100)
            If (IsNumeric(sender.Text)) Then
                Dim UWert As Integer = CInt(sender.Text)
                If UWert < 1 Or UWert > 10 Then
                    Exit Sub
                End If
            End If
            Schreiben("IVOLT:EIMP " & sender.Text)
            SIVolts(General.Coil).EImp = sender.text
        End If
    End Sub

    Private Sub TSBLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBLocal.Click
        Schreiben("LCON")
    End Sub

    ''' <summary>
    ''' Both boxes share one delay setting. The 1..10 rule matches the impulse handlers, and the
    ''' value is kept in SIVolts(0) whatever General.Coil is.
    ''' </summary>
    Private Sub TBIdelay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBIdelay.KeyDown, TBMSDelay.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (IsNumeric(sender.Text)) Then
                Dim UWert As Integer = CInt(sender.Text)
                If UWert < 1 Or UWert > 10 Then
                    Exit Sub
                End If
            End If
            Schreiben("IVOLT:DTIME " & sender.Text)
            SIVolts(0).DLTime = sender.text
        End If
    End Sub

    ''' <summary>
    ''' The clicked button's caption becomes the argument of "SRATE:EXTend". The resulting rate is
    ''' then read back with "SRATE:RATE?" and stored for the current coil.
    ''' </summary>
    Private Sub Btsxxx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSMax.Click, BTSMed.Click, BTSmin.Click
        Schreiben("SRATE:EXTend " & sender.text)
        Devices(General.Coil).SRateT = Abfragen("SRATE:RATE?")
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared and for the one being checked; only the
    ''' checked one sends, so each switch between modes sends a single command.
    ''' </summary>
    Private Sub RBscycl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBscycl.CheckedChanged, RBOCYCL.CheckedChanged, RBOSAMP.CheckedChanged

        If sender.checked Then
            Schreiben("SWAVE:SMODE " & sender.text)
            Devices(General.Coil).SWaveMode = sender.text
        End If
    End Sub

    ''' <summary>
    ''' The button's caption "MAX" is sent as it is; otherwise the character at index 5 of the name
    ''' is the factor, so BTEXt2 sends "WADJ:EXT 2" and BTEXt8 sends "WADJ:EXT 8".
    ''' </summary>
    Private Sub BTEXt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTEXt1.Click, BTEXt2.Click, BTEXt4.Click, BTEXt8.Click
        If sender.text = "MAX" Then
            Schreiben("WADJ:EXT MAX")
        Else
            Schreiben("WADJ:EXT " & sender.name.substring(5, 1))
        End If

    End Sub

    ''' <summary>
    ''' Both buttons send their own caption as the move argument.
    ''' </summary>
    Private Sub BTMovel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTMovel.Click, BTMover.Click
        Schreiben("WADJ:MOVE " & sender.text)
    End Sub

    ''' <summary>
    ''' The checkbox state is mirrored as the text "ON" or "OFF", the same word that is sent.
    ''' </summary>
    Private Sub CBSON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSON.CheckedChanged
        If sender.checked = True Then
            Schreiben("STAT:STAT ON")
            Devices(General.Coil).Statistic = "ON"
        Else
            Schreiben("STAT:STAT OFF")
            Devices(General.Coil).Statistic = "OFF"
        End If
    End Sub

    ''' <summary>
    ''' The button caption supplies the command after "STAT:".
    ''' </summary>
    Private Sub BTSClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSClear.Click
        Schreiben("STAT:" & sender.text)
    End Sub

    Private Sub TSB3TWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB3TWave.Click
        Dim Antwort As String = Abfragen("FETC:TWAVE?")
        ' A "Timeout" or "ERROR" (port closed) reply or a two-character reply ends the handler
        ' without touching the text box.
        If Antwort = "Timeout" Or Antwort = "ERROR" Then Exit Sub
        If Antwort.Length = 2 Then
            Exit Sub
        End If
        ' SWaveAusw evaluates the reply characters under index General.Coil, and the result is
        ' shown in TBPTest through implicit conversion to text.
        Dim wert As Single = SWaveAusw(Antwort.ToCharArray(), General.Coil)
        TBPTest.Text = wert

    End Sub

    Private Sub TSB3SWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB3SWave.Click
        Dim Antwort As String = Abfragen("FETC:SWAVE?")
        If Antwort = "Timeout" Or Antwort = "ERROR" Then Exit Sub
        If Antwort.Length = 2 Then
            Exit Sub
        End If
        ' The standard wave uses index General.Coil + 4, offset by 4 from the index the test wave
        ' uses for the same coil. The result goes to TBPstan.
        Dim wert As Single = SWaveAusw(Antwort.ToCharArray(), General.Coil + 4)
        TBPstan.Text = wert

    End Sub
#End Region

End Class
