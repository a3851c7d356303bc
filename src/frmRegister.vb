' Registration form that hands the entered name, postal code and city to the modLock routines and
' then checks the typed licence key with sevLock_CheckKey. A nonzero result stores the key, saves
' the user data, shows a success message and closes the form. A zero result calls
' sevLock_ReadUserData instead and shows an error message. Each GotFocus handler puts a hint for
' its field into lblInfo and shows or hides Text2.
Imports System.Windows.Forms
Imports DorleNex.modLock   '  Sicherheits Lock
Public Class frmRegister


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim returnCode As Integer


        ' The user data is set before the key is checked. Company and contact are written as empty
        ' strings, and txtUserAddress is never passed on, so those fields' entries are not stored.
        sevLock_SetUserData(eUserData.UserName, txtUserName.Text)
        sevLock_SetUserData(eUserData.UserCompany, "")
        sevLock_SetUserData(eUserData.UserContact, "")
        sevLock_SetUserData(eUserData.UserPostalcode, txtUserPostalcode.Text)
        sevLock_SetUserData(eUserData.UserCity, txtUserCity.Text)
        ' Only zero counts as rejection; any other return value, positive or negative, takes the
        ' success branch.
        returnCode = sevLock_CheckKey(txtUserKey.Text)
        If returnCode <> 0 Then
            ' Schreibe Key
            sevLock_SetUserData(eUserData.UserKey, txtUserKey.Text)
            ' Speichere die Daten
            sevLock_SaveUserData()
            MsgBox(My.Resources.ResEngl.Herzlichen, MsgBoxStyle.Information)
            Me.Close()

        Else
            ' Lese die Registrierungsdaten
            sevLock_ReadUserData()
            MsgBox(My.Resources.ResEngl.Sorry, MsgBoxStyle.Critical)

        End If

    End Sub

    Private Sub txtUserKey_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserKey.GotFocus
        lblInfo.Text = My.Resources.ResEngl.Lizenzein
        ' Fields with a required hint make Text2 visible, while the optional address and company
        ' fields clear and hide it.
        Text2.Visible = True
    End Sub

    Private Sub txtUserAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserAddress.GotFocus
        lblInfo.Text = My.Resources.ResEngl.EingabeOptional
        Text2.Text = ""
        Text2.Visible = False
    End Sub

    Private Sub txtUserCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserCity.GotFocus
        lblInfo.Text = My.Resources.ResEngl.ortein
        Text2.Visible = True
    End Sub

    Private Sub txtUserCompany_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserCompany.GotFocus
        lblInfo.Text = My.Resources.ResEngl.EingabeOptional
        Text2.Text = ""
        Text2.Visible = False
    End Sub

    Private Sub txtUserName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.GotFocus
        lblInfo.Text = My.Resources.ResEngl.Nameein
        Text2.Visible = True
    End Sub

    Private Sub txtUserPostalcode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserPostalcode.GotFocus
        ' This hint is a literal German string rather than a resource entry.
        lblInfo.Text = "Tragen Sie hier Ihre 'PLZ' ein:"
        Text2.Visible = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub TxtID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtID.GotFocus
        ' Text2 is left untouched here, so it keeps whatever state the previously focused field
        ' gave it.
        lblInfo.Text = "Tragen Sie hier Ihren ID-Code ein:"
    End Sub

    Private Sub txtUserCity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserCity.TextChanged

    End Sub
End Class
