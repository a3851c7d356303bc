Public Class FrSave
    ''' <summary>
    ''' Shared by toolbar button and menu item; the form stays open until a slot number above 0 is
    ''' entered.
    ''' </summary>
    Private Sub TSBSpeichern_Click(sender As Object, e As EventArgs) Handles TSBSave.Click, TSMSave.Click
        If IsNumeric(TBNr.Text) AndAlso TBNr.Text > 0 Then
            General.RecNr = TBNr.Text
            General.FName = TBName.Text
            If General.RecNr > 0 Then
                ' Slot 5 named Test sends MMEM:SAVE:STAT 5 , "Test".
                Form1.Schreiben("MMEM:SAVE:STAT " & General.RecNr.ToString & " , """ & General.FName & """")
            End If
            MsgBox("The settings have been stored in position " & General.RecNr & " with the name " & General.FName)
        Else
            General.RecNr = 0
            General.FName = ""
            MsgBox("Please enter a record number between 1 and 100")
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub TSBAbbruch_Click(sender As Object, e As EventArgs) Handles TSBAbbruch.Click, TSMAbbruch.Click
        MsgBox("It has not been saved")
        Me.Close()
    End Sub
End Class
