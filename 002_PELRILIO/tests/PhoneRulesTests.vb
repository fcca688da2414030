' The rules the GPS and phone jobs rest on: NMEA parsing, the phone replies ProcComData reads,
' CheckLogging's flags and DoLogging's line.
Public Class PhoneRulesTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder, holding RNC.txt and the logs that DoLogging writes.
    ''' </summary>
    Private ReadOnly Work As String = NewDir()
    Private ReadOnly F As Form1

    Public Sub New()
        ' Maps carrier 26202, LAC 1234 to RNC 17, which the first CREG reply picks up.
        Write(Work, "RNC.txt", "26202;1234;17")
        F = Start(Work, Work & "/")
        ' Replies are fed as phone 9, outside the eight port slots. Its entries in the shared
        ' arrays start fresh, and LastCREG starts as Nothing for the repeat rule of roaming
        ' replies.
        Form1.Phone(9) = New PhoneClass
        Form1.MeasCurr(9) = New GSMMeasClass
        Form1.LastCREG(9) = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    Private Sub Reply(ByVal command As String, ByVal answer As String)
        ' ProcComData is not public, so it is called by reflection with the command echo, the
        ' reply line and phone index 9.
        F.GetType().GetMethod("ProcComData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, New Object() {command, answer, 9})
    End Sub

    Private ReadOnly Property Cell As GSMMeasClass
        Get
            ' Read anew at each use, so every assertion sees the state after the latest reply.
            Return Form1.MeasCurr(9)
        End Get
    End Property

    <Fact>
    Public Sub NmeaSentencesFillTheReceiverState()
        Dim g As New GPSClass
        ' 5030.0000 N is 50 degrees 30 minutes, which is 50.5, and 00830.0000 E is 8.5. Seven
        ' satellites give a 3D fix.
        g.NMEA = "$GPGGA,120000.00,5030.0000,N,00830.0000,E,1,07,1.20,112.0,M,47.0,M,,*56"
        Assert.Equal(Tuple.Create(50.5F, 8.5F, 3, 7, 112.0F), Tuple.Create(g.Lat, g.Lon, g.Fix, g.SatInUse, g.Alt))
        ' South and west give negative values: 33 degrees 30 minutes is -33.5 and 7 degrees 15
        ' minutes is -7.25. 10 knots × 1.852 = 18.52 km/h.
        g.NMEA = "$GPRMC,123456.00,A,3330.0000,S,00715.0000,W,10.0,270.0,151226,,,A*00"
        Assert.Equal(Tuple.Create(-33.5F, -7.25F, 18.52F, 270.0F), Tuple.Create(g.Lat, g.Lon, g.Spd, g.Hdg))
        Assert.Equal(New TimeSpan(12, 34, 56), g.TimeGPS.TimeOfDay)
        ' The fix comes from the mode field 2. HDOP is taken from the second DOP field, 1.50, not
        ' from PDOP 2.10.
        g.NMEA = "$GPGSA,A,2,01,02,03,,,,,,,,,,2.10,1.50,1.70*00"
        Assert.Equal(Tuple.Create(2, 1.5F), Tuple.Create(g.Fix, g.HDOP))
        ' The third field, 11, is the total satellites in view.
        g.NMEA = "$GPGSV,2,1,11,01,40,083,46,02,17,308,41*00"
        Assert.Equal(11, g.SatInView)
        ' No fix: GGA with empty fields is skipped, RMC "V" clears the position and time.
        g.NMEA = "$GPGGA,120001.00,,,,,0,00,99.99,,,,,,*00"
        Assert.Equal(-33.5F, g.Lat)
        g.NMEA = "$GPRMC,120001.00,V,,,,,,,151226,,,N*00"
        ' Status V sets Lat to 0 and Fix to 1, and clears the time to year 1900.
        Assert.Equal(Tuple.Create(0.0F, 1, 1900), Tuple.Create(g.Lat, g.Fix, g.TimeGPS.Year))
        ' Fix quality 0 clears the position even though coordinates are present.
        g.NMEA = "$GPGGA,120002.00,5030.0000,N,00830.0000,E,0,00,99.99,0,M,0,M,,*00"
        Assert.Equal(Tuple.Create(0.0F, 1), Tuple.Create(g.Lat, g.Fix))
        ' Four satellites or fewer give a 2D fix.
        g.Fix = 0
        g.NMEA = "$GPGGA,120003.00,5030.0000,N,00830.0000,E,1,04,1.20,112.0,M,47.0,M,,*00"
        Assert.Equal(2, g.Fix)
    End Sub

    <Fact>
    Public Sub RegistrationRepliesGiveTheServingCell()
        Reply("", "+COPS: 0,2,""26202""")
        ' LAC 04D2 = 1234 and CID 3039 = 12345. The RNC comes from RNC.txt, and the carrier from
        ' the +COPS reply just before.
        Reply("", "+CREG: 2,1,""04D2"",""3039""")
        Assert.Equal(Tuple.Create(1234, 12345, 17, 26202), Tuple.Create(Cell.LAC, Cell.CID, Cell.RNC, Cell.Carrier))
        Assert.Equal("Home Network", Form1.Phone(9).RegStr)
        ' A reply without the leading mode field is read as well. For a six-digit cell, the low
        ' four digits ABCD become the CID and the top two, 12 hex = 18, become the RNC.
        Reply("", "+CREG: 1,""04D3"",""12ABCD""")
        Assert.Equal(Tuple.Create(1235, &HABCD, &H12), Tuple.Create(Cell.LAC, Cell.CID, Cell.RNC))
        ' An LAC of FFFF leaves the cell as it was.
        Reply("", "+CREG: 2,1,""FFFF"",""0001""")
        Assert.Equal(&HABCD, Cell.CID)
        ' Roaming counts only when the same reply comes twice.
        Reply("", "+CREG: 2,5,""0001"",""0002""")
        Assert.Equal(0, Cell.CID)
        Reply("", "+CREG: 2,5,""0001"",""0002""")
        Assert.Equal(Tuple.Create(1, 2), Tuple.Create(Cell.LAC, Cell.CID))
        Reply("", "+CREG: 2,0,""0000"",""0000""")
        ' Status 0 clears the cell and the carrier and reports Offline.
        Assert.Equal(Tuple.Create(0, 0, "Offline"), Tuple.Create(Cell.CID, Cell.Carrier, Form1.Phone(9).RegStr))
        ' Sony Ericsson phones give the LAC with its bytes swapped.
        Reply("AT+CGMI", "Sony Ericsson")
        Reply("", "+CREG: 2,1,""D204"",""3039""")
        Assert.Equal(1234, Cell.LAC)
        ' Only the numeric operator form is taken.
        Reply("", "+COPS: 0,0,""E-Plus""")
        Assert.Equal(0, Cell.Carrier)
    End Sub

    <Fact>
    Public Sub SignalBatteryAndIdentityReplies()
        ' RSSI 15 maps to -113 + 2 × 15 = -83 dBm. A bit error rate of 99 shows quality 100.
        Reply("", "+CSQ: 15,99")
        Assert.Equal(Tuple.Create(-83, 100, True), Tuple.Create(Cell.SigRSSI, Cell.SigQual, Form1.Phone(9).RSSIOK))
        ' RSSI 99 means unknown. The -83 dBm stays, RSSIOK turns False, and BER 3 sets the quality
        ' to 58.
        Reply("", "+CSQ: 99,3")
        Assert.Equal(Tuple.Create(-83, 58, False), Tuple.Create(Cell.SigRSSI, Cell.SigQual, Form1.Phone(9).RSSIOK))
        Reply("", "+CBC: 0,85")
        Assert.Equal(85, Form1.Phone(9).Battery)
        Reply("AT+CGMI", "SIEMENS")
        ' The vendor prefix is removed from the +CGMM model, leaving "TC35".
        Reply("AT+CGMM", "SIEMENS TC35")
        Reply("AT+GMM", "MC35i")
        Reply("AT+CGMR", "REVISION 03.01")
        Assert.Equal({"SIEMENS", "TC35", "MC35i", "REVISION 03.01"}, {Form1.Phone(9).Vendor, Form1.Phone(9).ModelC, Form1.Phone(9).Model, Form1.Phone(9).Version})
    End Sub

    <Fact>
    Public Sub CheckLoggingFlagsWhatChanged()
        Dim last As New GSMMeasClass With {.CID = 12345, .LAC = 1234, .Carrier = 26202, .Lat = 50, .Lon = 8, .SigRSSI = -80, .TimeStamp = Now}
        ' GSMMeasClass is a value type, so this assignment and each "cur = last" make a copy, and
        ' last stays unchanged.
        Dim cur As GSMMeasClass = last
        Settings.LogWithoutGPSFix = False
        Form1.GPSInfo.Fix = 1
        cur.CID = 12395
        ' Without a GPS fix (Fix 1) and with logging without a fix switched off, nothing is
        ' flagged, even though the CID changed.
        Assert.Equal(0, F.CheckLogging(cur, last))
        Settings.LogWithoutGPSFix = True
        ' The CID change gives flags 2 and 256, and a LAC change adds 4.
        Assert.Equal(2 Or 256, F.CheckLogging(cur, last))
        cur.LAC = 1
        Assert.Equal(2 Or 4 Or 256, F.CheckLogging(cur, last))
        cur = last
        cur.Carrier = 26203
        ' A changed carrier alone gives only 2.
        Assert.Equal(2, F.CheckLogging(cur, last))
        cur = last
        Assert.Equal(0, F.CheckLogging(cur, last))
        cur.SigRSSI = -81
        ' A change of 1 dBm in RSSI gives flag 1.
        Assert.Equal(1, F.CheckLogging(cur, last))
        cur = last
        cur.TimeStamp = last.TimeStamp.AddSeconds(61)
        ' A measurement 61 seconds newer also gives flag 1.
        Assert.Equal(1, F.CheckLogging(cur, last))
        cur.CID = 0
        ' CID 0 gives 0, even with the 61-second gap.
        Assert.Equal(0, F.CheckLogging(cur, last))
        ' The setting is shared, so it is turned off again for later tests.
        Settings.LogWithoutGPSFix = False
    End Sub

    <Fact>
    Public Sub SoundsPlayTheFilesFoundAtTheStartElseBeep()
        ' The sound files are looked up when the form starts, so the constructor's form is closed
        ' and a new one starts after the files exist.
        Quit()
        Dim wav As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("RIFF"))
        ' RIFF size 36 + 8 counts everything after the size field: the "WAVE" tag, the 16-byte
        ' format chunk with its header, and the 8-byte data chunk with its header.
        wav.AddRange(BitConverter.GetBytes(36 + 8))
        wav.AddRange(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        wav.AddRange(BitConverter.GetBytes(16))
        wav.AddRange({1, 0, 1, 0, &H40, &H1F, 0, 0, &H40, &H1F, 0, 0, 1, 0, 8, 0})
        wav.AddRange(Text.Encoding.ASCII.GetBytes("data"))
        wav.AddRange(BitConverter.GetBytes(8))
        wav.AddRange(Enumerable.Repeat(CByte(128), 8))
        File.WriteAllBytes(Path.Combine(Work, "CellChange.wav"), wav.ToArray())
        File.WriteAllBytes(Path.Combine(Work, "NewCell3.wav"), wav.ToArray())
        Dim f As Form1 = Start(Work, Work & "/")
        ' The single CellChange.wav serves phone 1 and phone 8.
        Assert.Equal({"CellChange.wav", "CellChange.wav"}, {f.SoundFileCellChange(1), f.SoundFileCellChange(8)})
        ' New-cell sounds are found per phone number, so phone 1 has none and phone 3 has
        ' NewCell3.wav.
        Assert.Equal({"", "NewCell3.wav"}, {f.SoundFileNewCell(1), f.SoundFileNewCell(3)})
        f.SoundCellChange(1)
        f.SoundNewCell(3)
        ' Phone 1 has no new-cell file. Per the test name, this call falls back to a beep, and the
        ' test only requires that it runs without error.
        f.SoundNewCell(1)
    End Sub

    <Fact>
    Public Sub DoLoggingWritesTheCellTrackLine()
        Dim m As New GSMMeasClass With {.CID = 12345, .LAC = 1234, .RNC = 7, .Carrier = 26202, .Lat = 50.5, .Lon = 8.25, .SigQual = 86, .SigRSSI = -75, .Channel = 60, .CBM = "123456789012"}
        Dim file As String = Path.Combine(Work, "x.log")
        ' The first call names the file. The later calls without a file go to the carrier's daily
        ' log.
        F.DoLogging(m, file)
        m.Name = "Hill"
        m.Channel = 0
        m.CBM = ""
        F.DoLogging(m)
        ' With CID 0 nothing is written, so the daily log ends up holding the single Hill line.
        F.DoLogging(New GSMMeasClass With {.CID = 0, .Carrier = 26202})
        Dim line As String = IO.File.ReadAllLines(file)(0)
        ' Substring(16) skips the eight-digit date, a tab, the six-digit time and a tab. The
        ' carrier 26202 is split into 262 and 02, and coordinates get six decimals.
        Assert.Equal(String.Join(vbTab, "12345", "1234", "7", "262", "02", "", "50.500000", "8.250000", "86%", "-75", "-", "no info", "[Ch60]", "[CB: 123456789012]"), line.Substring(16))
        Assert.Matches("^\d{8}\t\d{6}\t", line)
        Dim daily As String = Path.Combine(Work, "26202_" & Now.ToString("yyyyMMdd") & ".log")
        ' With channel 0 and an empty CBM, the line ends at the name, with no [Ch] or [CB:]
        ' fields.
        Assert.EndsWith(vbTab & "-" & vbTab & "Hill", IO.File.ReadAllLines(daily).Single())
    End Sub
End Class
