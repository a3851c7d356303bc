' Translates a wiring-type name into coil lists for the test and connection windows, and updates
' General.MaxCoil and the device window labels to match. Wire takes a type, accepting either a
' short code or a long name. It returns the long name, refills TCoil with that type's test
' combinations and appends single coil names to CCoil. WireTest takes one TCoil entry, rebuilds
' CCoil from it and writes one coil label into each of Devices(1) to Devices(MaxCoil). TCoil and
' CCoil are declared without New, so they must be assigned before either routine runs.
Imports System.IO.Ports
Public Module DeviceLink
    Public TCoil As List(Of String)  ' Testwindow nach Coil
    Public CCoil As List(Of String)  ' Verbindungswindow nach Coil
    Public SP1 As SerialPort
    ''' <summary>
    ''' Only TCoil is reset here; CCoil entries are appended to what it already holds, and WireTest
    ''' is what clears CCoil. For example, "3P3W" returns "3 phase 3 wire", sets TCoil to
    ''' "AB-BC-AC", appends AB, BC and AC to CCoil, and sets MaxCoil to 3.
    ''' </summary>
    Public Function Wire(ByVal t As String) As String
        TCoil.Clear()
        Dim NewType As String = ""
        Select Case t
            Case "1Coil", "One Coil"
                NewType = "One Coil"
                TCoil.Add("AG")
                TCoil.Add("BG")
                TCoil.Add("CG")
                TCoil.Add("DG")
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                CCoil.Add("DG")
                ' The four single coils are alternatives tested one at a time, so MaxCoil stays 1
                ' even though four names are listed.
                General.MaxCoil = 1
            Case "3P4W", "3 phase 4 wire"
                NewType = "3 phase 4 wire"
                TCoil.Add("AG-BG-CG")
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                General.MaxCoil = 3
            Case "3P3W", "3 phase 3 wire"
                NewType = "3 phase 3 wire"
                TCoil.Add("AB-BC-AC")
                CCoil.Add("AB")
                CCoil.Add("BC")
                CCoil.Add("AC")
                General.MaxCoil = 3
            Case "2Coil", "Two Coil"
                NewType = "Two Coil"
                ' Each Two Coil combination pairs two coils, and WireTest later splits it into
                ' Devices(1) and Devices(2).
                TCoil.Add("AG-BG")
                TCoil.Add("CG-DG")
                TCoil.Add("AB-CD")
                CCoil.Add("AG")
                CCoil.Add("BG")
                General.MaxCoil = 2
            Case "3Coil", "Three Coil"
                NewType = "Three Coil"
                TCoil.Add("AG-BG-CG")
                TCoil.Add("AB-BC-AC")
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                General.MaxCoil = 3
            Case "4Coil", "Four Coil"
                NewType = "Four Coil"
                TCoil.Add("AG-BG-CG-DG")
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                CCoil.Add("DG")
                General.MaxCoil = 4
            ' An unknown type returns "", leaves TCoil empty and does not change MaxCoil.
            Case Else
                NewType = ""
        End Select
        Return NewType
    End Function
    ''' <summary>
    ''' Performs the inverse of Wire for long names only. A short code such as "3P4W", or any other
    ''' text, leaves NewType unassigned, so the function returns Nothing.
    ''' </summary>
    Public Function Coiltyp(ByVal t As String) As String
        Dim NewType As String
        Select Case t
            Case "One Coil"
                NewType = "1Coil"
            Case "Two Coil"
                NewType = "2Coil"
            Case "Three Coil"
                NewType = "3Coil"
            Case "Four Coil"
                NewType = "4Coil"
            Case "3 phase 4 wire"
                NewType = "3P4W"
            Case "3 phase 3 wire"
                NewType = "3P3W"
        End Select
        Return NewType
    End Function
    ''' <summary>
    ''' Expects t to be one of the strings Wire puts in TCoil. Any other value leaves CCoil empty
    ''' and keeps the previous MaxCoil and window labels.
    ''' </summary>
    Public Sub WireTest(ByVal t As String)
        CCoil.Clear()
        Select Case t
            Case "AG", "BG", "CG", "DG"
                ' Devices(0) holds the selected type and test window; the label is copied to
                ' Devices(1) only for the One Coil type.
                If Devices(0).Wtype = "One Coil" Then Devices(1).WinText = Devices(0).TestWin
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                CCoil.Add("DG")
                General.MaxCoil = 1
            Case "AG-BG"
                CCoil.Add("AG")
                CCoil.Add("BG")
                Devices(1).WinText = "AG"
                Devices(2).WinText = "BG"
                General.MaxCoil = 2
            Case "CG-DG"
                CCoil.Add("CG")
                CCoil.Add("DG")
                Devices(1).WinText = "CG"
                Devices(2).WinText = "DG"
                General.MaxCoil = 2
            Case "AB-CD"
                CCoil.Add("AB")
                CCoil.Add("CD")
                Devices(1).WinText = "AB"
                Devices(2).WinText = "CD"
                General.MaxCoil = 2
            Case "AG-BG-CG"
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                Devices(1).WinText = "AG"
                Devices(2).WinText = "BG"
                Devices(3).WinText = "CG"
                General.MaxCoil = 3
            Case "AB-BC-AC"
                CCoil.Add("AB")
                CCoil.Add("BC")
                CCoil.Add("AC")
                Devices(1).WinText = "AB"
                Devices(2).WinText = "BC"
                Devices(3).WinText = "AC"
                General.MaxCoil = 3
            ' The only case that labels Devices(4), so Devices must have at least five entries
            ' when the Four Coil type is tested.
            Case "AG-BG-CG-DG"
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                CCoil.Add("DG")
                Devices(1).WinText = "AG"
                Devices(2).WinText = "BG"
                Devices(3).WinText = "CG"
                Devices(4).WinText = "DG"
                General.MaxCoil = 4
            Case "AB-BG-CG"
                CCoil.Add("AG")
                CCoil.Add("BG")
                CCoil.Add("CG")
                Devices(1).WinText = "AG"
                Devices(2).WinText = "BG"
                Devices(3).WinText = "CG"
                General.MaxCoil = 3
        End Select
    End Sub

End Module
