' Holds shared state for talking to a measuring instrument and helpers that query it. Query
' helpers send a command through Form1.Abfragen and copy the reply into Devices(General.Coil) or
' General. SampleRate instead writes with Form1.Schreiben and reads DeviceLink.SP1 directly.
' Devices, Comperators and SIVolts have entries 0 to 4, so General.Coil and any channel passed as
' an index must stay in that range before a query is made. Wandle and CreateId are pure string
' helpers, though Wandle depends on General.Trennz.
Imports System.Net.Sockets
Imports System.IO.Ports
Module MLMSerie
    Public Ssend As Befehle
    Public Structure Befehle
        Dim Erster As String
        Dim Zweiter As String
        Dim WertHolen As Boolean
        Dim Wert As String
    End Structure
    ''' <summary>
    ''' One shared instance: Coil selects the Devices entry that Freq, IVolt and ReadDisplayPage
    ''' write into, and Trennz decides which decimal separator Wandle produces.
    ''' </summary>
    Public General As Allgemein
    Public Structure Allgemein
        Public RecNr As Integer
        Public FName As String
        Public Datum As String
        Public Uhrzeit As String
        Public CsvFile As String
        Public Fmessreihe As String
        Public MROption As Integer
        Public Gerät As String
        Public VersNr As String
        Public SerNr As String
        Public Batch As String
        Public Prüfer As String
        Public Prüfling As String
        Public PrSerNo As String

        Public Schreiben As Boolean
        Public Mzähler As Integer
        Public FM1 As String
        Public FM2 As String
        Public FN3 As String
        Public Eh1 As String
        Public Eh2 As String
        Public Eh3 As String
        Public Eh4 As String
        Public Trennz As String


        Public Coil As Integer
        Public MaxCoil As Integer
        Public PassAll As Boolean
        Public Zähler As Integer
        Public Fest_St As Boolean
        Public CSV As String
        Public KurveLaden As String
        Public ExcelPfad As String
    End Structure
    Public Communication As Communikation
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds five entries, indexed 0 to 4.
    ''' </summary>
    Public Devices(4) As PT50xx
    Public Structure PT50xx
        Dim Frequenz As String
        Dim EHFreq As String
        Dim Volt As String
        Dim Funktion As String
        Dim maxIVolt As Integer
        Dim Time As String
        Dim EHTime As String
        Dim SRateT As String
        Dim SRate As Long
        Dim SWaveMode As String
        Dim EHSRate As String
        Dim Zeit_MW As Single
        Dim Grid As String
        Dim Corona As String
        Dim Wave As String
        Dim Page As String
        Dim MFunc As String
        Dim Statistic As String
        Dim Trigger As String
        Dim TDelay As String
        Dim Extend As String
        Dim BDVTest As String
        Dim Wtype As String
        Dim WorkingMode As String
        Dim StdMode As String
        Dim TestWin As String
        Dim CurWin As String
        Dim WinText As String
        Dim ComMode As String
        Dim Peak As Single
        Dim fak As Single
        Dim MaxVolt As Single
        Dim Pass As Boolean

    End Structure

    Public Comperators(4) As Comperator
    Public Structure Comperator
        Dim State As String
        Dim AreaState As String
        Dim AreaRange As String
        Dim AreaDiff As String
        Dim AreaVal As Double
        Dim AreaText As String
        Dim ZoneState As String
        Dim ZoneRange As String
        Dim ZoneDiff As String
        Dim ZoneVal As Double
        Dim Zonetext As String
        Dim CorState As String
        Dim CorRange As String
        Dim CorDiff As String
        Dim CorVal As Double
        Dim Cortext As String
        Dim PhaState As String

        Dim PhaPos As String
        Dim PhaDiff As String
        Dim PhaVal As Double
        Dim PhaText As String


    End Structure
    Public SIVolts(4) As SIVolt

    Public Structure SIVolt
        Dim Volt As String
        Dim BVolt As String
        Dim TImp As String
        Dim EImp As String
        Dim VAdj As String
        Dim DLTime As String

    End Structure
    ''' <summary>
    ''' Both buffers are 9 rows by 6501 columns, because the upper bounds are inclusive.
    ''' </summary>
    Public WArray(8, 6500) As Single
    Public ZArray(8, 6500) As Single
    Public Factors(30) As Single
    ''' <summary>
    ''' Eleven values in ascending order.
    ''' </summary>
    Public Bereich() As Single = {65, 90, 120, 150, 200, 280, 360, 500, 650, 900, 1200}

    ''' <summary>
    ''' Builds Skey into the shared module field as a side effect; the returned string does not
    ''' depend on Skey.
    ''' </summary>
    Public Function GetLicKey() As String
        Skey = "APPID1"
        Skey = Skey & "-APPID2"
        Skey = Skey & "-APPID3"
        Skey = Skey & "-APPID4"

        Return "<LICENSE-KEY>"
    End Function
    Public Function GetVerifyKey() As String
        Dim Key As String

        Key = "VERIFY"
        Key = Key & "-KEY"
        Return Key
    End Function
    Public Function CreateId(t As String) As String
        Dim a, L As Integer
        Dim z As String = ""
        Dim Zeichen As String
        Dim Ascii As Integer
        t = Trim(t)
        Dim neun As Integer = 90
        Dim nummer As Boolean
        ' For all-digit input, every character except the first is mapped, alternating between
        ' Chr(90 - digit) and Chr(65 + digit), with "-" inserted before index 7. For example,
        ' "12345678" gives X, D, V, F, T, H, then "-", then R, which is "XDVFTH-R".
        If IsNumeric(t) Then
            For a = 1 To t.Length - 1

                If a = 7 Then
                    z = z & "-"
                End If

                If nummer = True Then
                    nummer = False
                    z = z & Chr(65 + Val(t.Substring(a, 1)))
                Else
                    nummer = True
                    z = z & Chr(neun - Val(t.Substring(a, 1)))
                End If
            Next
        Else
            ' Other input is processed one character at a time with 1-based Mid, alternating
            ' between the decimal text of 90 - code and code - 65. For example, "ABCD" gives 25,
            ' 1, 23, 3, which is "251233".
            L = Len(t)
            For a = 1 To L
                Zeichen = Mid(t, a, 1)
                Ascii = Asc(Zeichen)
                If a = 7 Then
                    ' Skipping to ne also skips the toggle, so the seventh character is dropped
                    ' and the alternation carries on as if it were absent.
                    GoTo ne
                End If
                If nummer = True Then
                    nummer = False
                    z = z & Format((Ascii - 65), "")
                Else
                    nummer = True
                    z = z & Format((neun - Ascii), "")
                End If
ne:
            Next
            ' Drops the first and last character, so "251233" becomes "5123", and a result of five
            ' or fewer characters becomes "".
            If Len(z) > 5 Then z = Mid(z, 2, Len(z) - 2) Else z = ""
        End If
        Return z

    End Function
    Public Function Wandle(T As String, F As String) As String

        ' Semicolons are removed, and both separators are normalised to General.Trennz before the
        ' numeric check, so "3.14;" is read as "3,14" when Trennz is ",".
        T = T.Replace(";", "")
        If General.Trennz = "," Then
            T = T.Replace(".", ",")
        Else
            T = T.Replace(",", ".")
        End If
        If IsNumeric(T) Then
            ' The value passes through Single, so only about seven significant digits survive
            ' before it is formatted with F. Text that is not numeric returns "".
            Return CDbl(CSng(T)).ToString(F)
        Else
            Return ""
        End If

    End Function

    Public Function Func() As String
        Dim S As String
        S = Form1.Abfragen("FUNC:IMP?")
        ' The reply is split by length into FM1 and FM2 as 1+1, 2+1 or 2+2 characters. Any other
        ' length leaves both fields unchanged, while the raw reply is still returned.
        Select Case S.Length
            Case 2
                General.FM1 = S.Substring(0, 1)
                General.FM2 = S.Substring(1, 1)

            Case 3
                General.FM1 = S.Substring(0, 2)
                General.FM2 = S.Substring(2, 1)
            Case 4
                General.FM1 = S.Substring(0, 2)
                General.FM2 = S.Substring(2, 2)
        End Select
        Return S
    End Function

    Public Function Freq() As String
        Dim f As String
        f = Form1.Abfragen("FREQ?")
        Devices(General.Coil).Frequenz = f
        Return f
    End Function
    Public Function Volt(tc As String) As String
        Dim U As String

        U = Form1.Abfragen("FETCH:VOLT?")

        Return U.Replace(";", "")
    End Function
    Public Function IVolt(TC As String) As String
        Dim U As String
        ' An empty TC queries without a channel and stores nothing. Otherwise the channel is
        ' appended to the command, and the reply is kept in Devices(General.Coil).Volt.
        If TC = "" Then
            U = Form1.Abfragen("IVOLT:VOLT?").Replace(";", "")
        Else
            Devices(General.Coil).Volt = Form1.Abfragen("IVOLT:VOLT" & TC & "?").Replace(";", "")
            U = Devices(General.Coil).Volt
        End If

        Return U
    End Function
    Public Function ReadDisplayPage() As String
        Dim p As String
        p = Form1.Abfragen("DISP:PAGE?")
        Devices(General.Coil).Page = p
        Return p
    End Function
    Public Function SampleRate(kn As String) As String

        Dim r, R1 As String

        ' Input that is not numeric returns Nothing without contacting the device. kn is also used
        ' directly as the Devices index.
        If IsNumeric(kn) = False Then Exit Function
        ' Old bytes are cleared first, so leftover data cannot satisfy the BytesToRead check meant
        ' for this reply.
        DeviceLink.SP1.DiscardInBuffer()
        Form1.Schreiben("SRATE:RATE" & kn & "?")
        ' SerialPort.ReadLine is used after the wait, so the reply must end in the port's NewLine
        ' string, or the read blocks until it arrives. Without a reply within 1500 ms nothing is
        ' returned and Devices(kn) keeps its rate.
        Dim WertEmpfangen As Date = DateTime.Now.AddMilliseconds(1500)
        Do Until DeviceLink.SP1.BytesToRead > 5
            If DateTime.Now > WertEmpfangen Then Exit Function
        Loop
        r = DeviceLink.SP1.ReadLine()
        SampleRate = r

        Devices(kn).SRateT = r
        ' Removes the five-character unit suffix, for example "10MSa/s" becomes "10". The reply
        ' must be at least five characters long, and the rest must convert with CLng.
        R1 = r.Substring(0, r.Length - 5)
        If r.Contains("MS") Then
            Devices(kn).SRate = 1000000
            Devices(kn).EHSRate = "MSa/s"
        Else
            Devices(kn).SRate = 1000
            Devices(kn).EHSRate = "kSa/s"
        End If
        ' Multiplies the unit factor by the count, so "10MSa/s" gives 10,000,000 and "500kSa/s"
        ' gives 500,000.
        Devices(kn).SRate = Devices(kn).SRate * CLng(R1)
        ' Sample interval in microseconds: 1/10,000,000 × 1,000,000 = 0.1, or 2 for 500,000
        ' samples per second.
        Devices(kn).Zeit_MW = 1 / Devices(kn).SRate * 1000000
    End Function
    Public Skey As String
    Public Olock As sevSoft.sevLock
    Public Inidatei As ClassIniDatei.INIDatei


    ''' <summary>
    ''' Keeps serial port settings next to the TCP client, writer, reader and stream, with Lan as a
    ''' flag alongside them.
    ''' </summary>
    Public Structure Communikation
        Public ComPort As String
        Public Boud As Integer
        Public DataBit As Integer
        Public StopBit As Integer
        Public Parity As String

        Public TxTerm As String
        Public Anschluss As String
        Public Lan As Boolean
        Public TCPIP As String
        Public Port As Integer
        Public TCPClient As TcpClient
        Public Writer As System.IO.StreamWriter
        Public Reader As System.IO.StreamReader
        Public Stream As NetworkStream


    End Structure
End Module
