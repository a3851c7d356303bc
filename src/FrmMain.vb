' Shows the licence and trial state held by a sevLock object, which the caller must assign through
' oLock before the form loads, because every handler reads it. Load copies the usage counters into
' labels, builds an ID code from the C volume ID and marks the lock expired after more than five
' days of use or on a date error. The buttons read a key file, open the registration dialog or
' close the form. ShowRegStatus is called after each change so that the labels and buttons match
' the lock's state.
Option Strict Off
Option Explicit On

Imports System.IO
Imports sevSoft

Public Class FrmMain

    Private _Lock As sevSoft.sevLock
    
    ''' <summary>
    ''' Folder of the last key file chosen. It starts empty, so the first dialog opens in the
    ''' startup folder.
    ''' </summary>
    Dim _KeyPath As String

    Public Property oLock() As sevSoft.sevLock
        Get
            Return _Lock
        End Get
        Set(ByVal value As sevSoft.sevLock)
            _Lock = value
        End Set
    End Property

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim szTemp As String = ""
        Dim nRet As eErrorCode
        With oLock

            ' The error code is read before any other lock call, so the date check below tests the
            ' state the lock had when the form opened.
            nRet = .ErrCode

            lbAppid.Text = .AppId
            lbFirstcall.Text = .InstallDate
            LBNumberofViews.Text = .StartedCount
            LBNumberofDays.Text = .DaysUsed
            LBLastcall.Text = .LastRunDate

            ' Wraps the C drive volume ID in the characters 5 and 2 before CreateId turns it into
            ' the code shown to the user. A volume ID of V gives the input "5V2".
            szTemp = CreateId("5" & .VolumeID("C") & "2")

            ' The day count is read back from the label text. Six days gives 6 > 5, so the lock
            ' expires, while five days does not.
            If CInt(LBNumberofDays.Text) > 5 Then
                .Expired = True
            End If

            TBIDCode.Text = szTemp
            ' Runs before the date check, so the warning below replaces the expiry text that
            ' ShowRegStatus wrote.
            ShowRegStatus()

            If nRet = eErrorCode.ErrorCode_WrongDate Then
                LBExpired.Text = "ACHTUNG! Systemdatum wurde zurückgesetzt!"
                LBExpired.ForeColor = Color.Red
                ' Expired is set after ShowRegStatus, so it only shows in the labels at the next
                ' status refresh.
                .Expired = True
            End If

        End With

    End Sub

    Private Sub lblDoc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Opens the help page in the readme folder one level above the application's base
        ' directory.
        Process.Start(AppDomain.CurrentDomain.BaseDirectory & "\..\readme\sevlock.htm")
    End Sub

    Private Sub cmdExpired_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExpired.Click
        Me.Close()
    End Sub

    Private Sub cmdReadKeyFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadKeyFile.Click

        Dim nRet As Long
        Dim szFilename As String = ""

        If Len(_KeyPath) = 0 Then
            _KeyPath = Application.StartupPath
        End If


        With OpenFileDialog1
            .Filter = "KeyFile (*.key)|*.key"
            .Title = "KeyFile einlesen"
            .InitialDirectory = _KeyPath

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                szFilename = .FileName
            End If

        End With

        If Len(szFilename) > 0 Then
            ' Stores the chosen file's folder so the next dialog opens there.
            _KeyPath = Path.GetDirectoryName(Path.GetFullPath(szFilename))
            ' The Boolean result is stored in a Long, where True becomes nonzero and False becomes
            ' 0. The If below tests that.
            nRet = CBool(oLock.ReadKeyFile(szFilename, False))
            If nRet Then
                ShowRegStatus()

                ' Shows user data entries 0 to 4 and entry 9 read from the key file.
                MsgBox("USER-DATEN" & vbNewLine & vbNewLine & _
                    "Name:" & vbTab & oLock.UserData(0) & vbNewLine & _
                    "Firma:" & vbTab & oLock.UserData(1) & vbNewLine & _
                    "Adresse:" & vbTab & oLock.UserData(2) & vbNewLine & _
                    "PLZ Ort:" & vbTab & oLock.UserData(3) & " " & oLock.UserData(4) & vbNewLine & vbNewLine & _
                    "Key: " & vbTab & oLock.UserData(9), MsgBoxStyle.Information)
            Else
                MsgBox("Fehler beim Einlesen des KeyFiles!" & vbNewLine & "Fehlercode: " & oLock.ErrCode, MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    '--------------------------------------------------------------------------------
    '   cmdRegister_Click
    '   Öffnet den Dialog "Freischaltung"
    '--------------------------------------------------------------------------------
    Private Sub cmdRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegister.Click

        ' When the lock is registered, this button's caption is the Progver text and it only
        ' closes the form.
        If oLock.IsRegistered Then
            Me.Close()
            Return
        End If

        If oLock.IsRegistered Then
            If MsgBox("Hinweis!" & vbNewLine & "Diese Anwendung wurde bereits freigeschaltet." & _
                    vbNewLine & vbNewLine & "Freischaltung erneut durchführen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim frmRegister As New frmRegister

        ' The status is refreshed only when the registration dialog returns OK.
        If frmRegister.ShowDialog = DialogResult.OK Then
            ShowRegStatus()

        End If

    End Sub

    '--------------------------------------------------------------------------------
    '   ShowRegStatus
    '--------------------------------------------------------------------------------
    Private Sub ShowRegStatus()
        With oLock
            ' A registered lock disables the trial button and clears the expiry label. An
            ' unregistered one enables the button and shows the trial state.
            If .IsRegistered Then
                Me.LBRegistered.Text = My.Resources.ResEngl.Progreg
                Me.LBExpired.Text = "-"
                Me.cmdExpired.Enabled = False
                Me.cmdRegister.Text = My.Resources.ResEngl.Progver
            Else
                Me.LBRegistered.Text = My.Resources.ResEngl.Prognot
                Me.cmdExpired.Enabled = True
                Me.cmdRegister.Text = My.Resources.ResEngl.Progfrei
                If .Expired = True Then
                    Me.LBExpired.Text = My.Resources.ResEngl.Testab
                Else
                    Me.LBExpired.Text = My.Resources.ResEngl.Testnotab
                End If
            End If
        End With
    End Sub

    Private Sub lblURL_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblURL.LinkClicked
        Process.Start("xdg-open", lblURL.Text) ' Mono 6.8 hands no URL to xdg-open itself
    End Sub

End Class
