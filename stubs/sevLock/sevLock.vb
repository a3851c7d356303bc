' Stand-in for the commercial .NET licence component sevSoft.sevLock, written from its callers
' (Form1.start, FrmMain). It keeps a trial's data in a file of its own and never registers a copy.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Namespace sevSoft

    Public Class sevLock

        Public Enum sevLockUserMode
            Normal
        End Enum

        ' Numbers as in modLock.eErrorCode where the names overlap.
        Public Enum sevLockErrCode
            None = 0
            WrongDateError = 7
            InvalidFileError = 9
            FileNotFoundError = 20
            LockPeriodExpiredError = 21
        End Enum

        Private Const Datum As String = "yyyy-MM-dd"
        Private _AppId As String = ""
        Private _Daten As New Dictionary(Of String, String)

        Public Property UserMode As sevLockUserMode = sevLockUserMode.Normal
        Public Property ErrCode As sevLockErrCode = sevLockErrCode.None

        Public Sub New(licenceKey As String)
        End Sub

        Private ReadOnly Property DateiPfad As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "sevLock", _AppId & ".dat")
            End Get
        End Property

        ''' <summary>Setting the app id is the start: reads the data file, counts the start, checks the date.</summary>
        Public Property AppId As String
            Get
                Return _AppId
            End Get
            Set(value As String)
                _AppId = value
                _Daten.Clear()
                If File.Exists(DateiPfad) Then
                    For Each Zeile In File.ReadAllLines(DateiPfad)
                        Dim i = Zeile.IndexOf("="c)
                        If i > 0 Then _Daten(Zeile.Substring(0, i)) = Zeile.Substring(i + 1)
                    Next
                End If
                Dim Heute = DateTime.Today
                If Not _Daten.ContainsKey("InstallDate") Then _Daten("InstallDate") = Heute.ToString(Datum, CultureInfo.InvariantCulture)
                _Daten("StartedCount") = CStr(Wert("StartedCount", 0) + 1)
                ' A clock set back before the last run keeps that last run.
                Dim Zurueck = _Daten.ContainsKey("LastRunDate") AndAlso Heute < Datumswert("LastRunDate")
                If Not Zurueck Then _Daten("LastRunDate") = Heute.ToString(Datum, CultureInfo.InvariantCulture)
                ErrCode = If(Expired, sevLockErrCode.LockPeriodExpiredError, If(Zurueck, sevLockErrCode.WrongDateError, sevLockErrCode.None))
                Speichern()
            End Set
        End Property

        Public Property Expired As Boolean
            Get
                Return Wert("Expired", 0) <> 0
            End Get
            Set(value As Boolean)
                If value AndAlso Not Expired Then
                    _Daten("Expired") = "1"
                    Speichern()
                End If
            End Set
        End Property

        ' No key is ever accepted, so no copy is registered.
        Public ReadOnly Property IsRegistered As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property DaysUsed As Integer
            Get
                Return CInt((DateTime.Today - Datumswert("InstallDate")).TotalDays)
            End Get
        End Property

        Public ReadOnly Property InstallDate As String
            Get
                Return Datumswert("InstallDate").ToShortDateString()
            End Get
        End Property

        Public ReadOnly Property StartedCount As Integer
            Get
                Return Wert("StartedCount", 0)
            End Get
        End Property

        Public ReadOnly Property LastRunDate As String
            Get
                Return Datumswert("LastRunDate").ToShortDateString()
            End Get
        End Property

        Public ReadOnly Property UserData(index As Integer) As String
            Get
                Dim s As String = Nothing
                _Daten.TryGetValue("UserData" & index, s)
                Return If(s, "")
            End Get
        End Property

        ''' <summary>Refuses every key file: says whether it is missing or not a valid key file.</summary>
        Public Function ReadKeyFile(file As String, delete As Boolean) As Boolean
            ErrCode = If(IO.File.Exists(file), sevLockErrCode.InvalidFileError, sevLockErrCode.FileNotFoundError)
            Return False
        End Function

        ''' <summary>The id of the root file system as a decimal number, else one from /etc/machine-id.</summary>
        Public Function VolumeID(drive As String) As String
            Try
                Dim Puffer(255) As Byte
                If statvfs("/", Puffer) = 0 Then
                    Dim Id = BitConverter.ToUInt64(Puffer, 64)  ' f_fsid of struct statvfs (64 bit)
                    If Id <> 0 Then Return Id.ToString(CultureInfo.InvariantCulture)
                End If
            Catch ex As Exception
            End Try
            Try
                Return Convert.ToUInt64(File.ReadAllText("/etc/machine-id").Trim().Substring(0, 15), 16).ToString(CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return "0"
            End Try
        End Function

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statvfs(pfad As String, puffer As Byte()) As Integer
        End Function

        Private Function Wert(name As String, vorgabe As Integer) As Integer
            Dim s As String = Nothing
            Dim n As Integer
            If _Daten.TryGetValue(name, s) AndAlso Integer.TryParse(s, n) Then Return n
            Return vorgabe
        End Function

        Private Function Datumswert(name As String) As DateTime
            Return DateTime.ParseExact(_Daten(name), Datum, CultureInfo.InvariantCulture)
        End Function

        Private Sub Speichern()
            Directory.CreateDirectory(Path.GetDirectoryName(DateiPfad))
            File.WriteAllLines(DateiPfad, _Daten.Select(Function(p) p.Key & "=" & p.Value))
        End Sub

    End Class

End Namespace
