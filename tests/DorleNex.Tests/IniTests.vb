Imports ClassIniDatei

''' <summary>
''' Deleting the temp file first means the asserted layout comes only from the four writes below.
''' </summary>
Public Class IniTests
    <Fact>
    Public Sub SchreibenLegtDateiSektionUndSchlüsselAnLesenFindetSieInJederSchreibweise()
        Dim Ini As New INIDatei With {.Pfad = IO.Path.Combine(IO.Path.GetTempPath(), "dorlenex-ini-test.ini")}
        IO.File.Delete(Ini.Pfad)
        Ini.WertSchreiben("COM", "ComPort", "COM1")
        Ini.WertSchreiben("Allg", "Csv", "Aus")
        Ini.WertSchreiben("com", "BOUD", "9600")
        Ini.WertSchreiben("Com", "comport", "/dev/ttyUSB0")
        ' Sections and keys match in any case. The later lowercase writes reuse [COM] and ComPort
        ' with their first spelling, and BOUD is added under that section rather than at the end
        ' of the file.
        Assert.Equal({"[COM]", "ComPort=/dev/ttyUSB0", "BOUD=9600", "[Allg]", "Csv=Aus"}, IO.File.ReadAllLines(Ini.Pfad))
        Assert.Equal("9600", Ini.WertLesen("Com", "Boud", "38400", 20))
        ' A missing key, or a key asked for in a missing section, returns the given default
        ' unchanged.
        Assert.Equal("38400", Ini.WertLesen("COM", "Parity", "38400", 20))
        Assert.Equal("NONE", Ini.WertLesen("LAN", "ComPort", "NONE", 20))
        ' The value is cut to the buffer size less one, as the profile functions do.
        Assert.Equal("/dev/tty", Ini.WertLesen("COM", "ComPort", "", 9))
    End Sub
End Class
