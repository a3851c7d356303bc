Namespace Global.ClassIniDatei
    ''' <summary>
    ''' Reads and writes an INI file the way the Windows profile functions do: sections and keys
    ''' are found whatever their case, a missing section or key gives the default, and a write
    ''' creates the file, the section and the key as needed.
    ''' </summary>
    Public Class INIDatei
        Public Property Pfad As String

        Public Function WertLesen(ByVal Sektion As String, ByVal Schlüssel As String, ByVal Standard As String, ByVal Größe As Integer) As String
            Dim Wert As String = Standard
            Dim Zeilen As List(Of String) = Lesen()
            Dim Stelle As Integer = Suchen(Zeilen, Sektion, Schlüssel)
            If Stelle >= 0 Then
                Wert = Zeilen(Stelle).Substring(Zeilen(Stelle).IndexOf("="c) + 1).Trim()
            End If
            ' Like the profile functions the value is cut to the buffer size less its terminator.
            If Wert.Length > Größe - 1 Then Wert = Wert.Substring(0, Math.Max(0, Größe - 1))
            Return Wert
        End Function

        Public Sub WertSchreiben(ByVal Sektion As String, ByVal Schlüssel As String, ByVal Wert As String)
            Dim Zeilen As List(Of String) = Lesen()
            Dim Stelle As Integer = Suchen(Zeilen, Sektion, Schlüssel)
            If Stelle >= 0 Then
                Zeilen(Stelle) = Zeilen(Stelle).Substring(0, Zeilen(Stelle).IndexOf("="c)).Trim() & "=" & Wert
            Else
                Dim Kopf As Integer = Zeilen.FindIndex(Function(z) IstSektion(z, Sektion))
                If Kopf < 0 Then
                    Zeilen.Add("[" & Sektion & "]")
                    Zeilen.Add(Schlüssel & "=" & Wert)
                Else
                    ' The key goes after the last non-empty line of its section.
                    Dim Ende As Integer = Kopf
                    For i As Integer = Kopf + 1 To Zeilen.Count - 1
                        If Zeilen(i).Trim().StartsWith("[") Then Exit For
                        If Zeilen(i).Trim() <> "" Then Ende = i
                    Next
                    Zeilen.Insert(Ende + 1, Schlüssel & "=" & Wert)
                End If
            End If
            IO.File.WriteAllLines(Pfad, Zeilen)
        End Sub

        Private Function Lesen() As List(Of String)
            If IO.File.Exists(Pfad) Then Return New List(Of String)(IO.File.ReadAllLines(Pfad))
            Return New List(Of String)
        End Function

        Private Shared Function IstSektion(ByVal Zeile As String, ByVal Sektion As String) As Boolean
            Return String.Equals(Zeile.Trim(), "[" & Sektion & "]", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>
        ''' Index of the line that holds the key in the section, or -1.
        ''' </summary>
        Private Shared Function Suchen(ByVal Zeilen As List(Of String), ByVal Sektion As String, ByVal Schlüssel As String) As Integer
            Dim InSektion As Boolean = False
            For i As Integer = 0 To Zeilen.Count - 1
                Dim Zeile As String = Zeilen(i).Trim()
                If Zeile.StartsWith("[") Then
                    InSektion = IstSektion(Zeile, Sektion)
                ElseIf InSektion AndAlso Zeile.Contains("=") AndAlso
                    String.Equals(Zeile.Substring(0, Zeile.IndexOf("="c)).Trim(), Schlüssel, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            Next
            Return -1
        End Function
    End Class
End Namespace
