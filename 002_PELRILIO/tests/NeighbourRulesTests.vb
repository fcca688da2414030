' The rules neighbour cells and cell broadcast rest on.
Public Class NeighbourRulesTests
    Implements IDisposable

    ''' <summary>
    ''' A new form is started for each test, after known.clf has been written.
    ''' </summary>
    Private ReadOnly F As Form1

    Public Sub New()
        Dim work As String = NewDir()
        ' Writes two known cells for carrier 26202. CID 515 is listed in LAC 256 and CID 516 in
        ' LAC 999. A report that puts 516 in LAC 256 therefore marks it with -1 and the "?: "
        ' prefix.
        Write(work, "known.clf", "26202;00515;00256;0;0;0;-1;No Position;0", "26202;00516;00999;0;50;8;-1;Other LAC;0")
        Settings.LogWithoutGPSFix = False
        F = Start(work, work & "/")
        ' MeasNCells and NFilterNum are shared fields. Clearing them keeps neighbours and a digit
        ' filter left by another test from affecting these checks.
        Array.Clear(Form1.MeasNCells, 0, Form1.MeasNCells.Length)
        Form1.NFilterNum = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    Private Sub NCellReport(ByVal report As String)
        ' ProcNCells is not public, so it is called by reflection on F with the raw report text.
        F.GetType().GetMethod("ProcNCells", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, New Object() {report})
    End Sub

    Private Function Smonc(ByVal ParamArray blocks() As String) As String
        ' Pads the report to seven blocks with empty ones. For example, three blocks get four
        ' "000,..." blocks appended. More than seven blocks give Repeat a negative count, which
        ' throws ArgumentOutOfRangeException.
        Return "^SMONC: " & String.Join(",", blocks.Concat(Enumerable.Repeat("000,00,0000,0000,00,0,0,-,-", 7 - blocks.Length)))
    End Function

    Private Function Cell(ByVal cid As Integer) As GSMMeasClass
        ' An absent CID yields the default entry, whose fields are 0 or Nothing. The Carrier = 0
        ' and Null checks below rely on this.
        Return Form1.MeasNCells.FirstOrDefault(Function(c) c.CID = cid)
    End Function

    <Fact>
    Public Sub BothReportFormatsGiveNeighbours()
        ' Hex 0203, 0204 and 0205 are CIDs 515, 516 and 517, and 0100 is LAC 256. The third block
        ' carries the three-digit network code 010.
        NCellReport(Smonc("262,02,0100,0203,32,60,30,20,20", "262,02,0100,0204,32,61,40,20,20", "262,010,0100,0205,32,61,40,20,20"))
        Assert.Equal(Tuple.Create(26202, 256, 60, -80), Tuple.Create(Cell(515).Carrier, Cell(515).LAC, Cell(515).Channel, Cell(515).SigRSSI))
        Assert.Equal(Tuple.Create(1, "No Position"), Tuple.Create(Cell(515).IsKnown, Cell(515).Name))
        Assert.Equal(Tuple.Create(-1, "?: Other LAC"), Tuple.Create(Cell(516).IsKnown, Cell(516).Name))
        Assert.Null(Cell(517).Name)
        ' Sorted by level, strongest first.
        Assert.Equal(516, Form1.MeasNCells(0).CID)
        ' Lines are split at CR, and only lines after the "Neighbor Cells" title are read. Hex
        ' 0010 and 0011 are CIDs 16 and 17, and 17 carries the three-digit code 070. The "short,1"
        ' line has too few fields.
        NCellReport("*E2EMM: Serving Cell" & vbCr & "Neighbor Cells" & vbCr & "262,03,0001,0010,32,700,-77" & vbCr & "262,070,0001,0011,32,700,-60" & vbCr & "short,1" & vbCr & "OK")
        Assert.Equal(Tuple.Create(26203, 1, 700, -77), Tuple.Create(Cell(16).Carrier, Cell(16).LAC, Cell(16).Channel, Cell(16).SigRSSI))
        Assert.Equal(0, Cell(17).Carrier)
        ' A report without the neighbour title is not read.
        NCellReport("*E2EMM: Serving Cell" & vbCr & "262,03,0001,0012,32,700,-77" & vbCr & "262,03,0001,0013,32,700,-77" & vbCr & "OK")
        Assert.Equal(0, Cell(18).Carrier)
    End Sub

    <Fact>
    Public Sub EntriesAgeOutAndTheDigitFilterKeepsOneOperator()
        NCellReport(Smonc("262,02,0100,0203,32,60,30,20,20", "262,07,0100,0204,32,61,40,20,20"))
        Dim i As Integer = Array.FindIndex(Form1.MeasNCells, Function(c) c.CID = 515)
        ' Backdates the entry for CID 515 by 20 seconds. The next report, which lacks that cell,
        ' then clears its slot to CID 0.
        Form1.MeasNCells(i).TimeStamp = Now.AddSeconds(-20)
        NCellReport(Smonc("262,07,0100,0204,32,61,40,20,20"))
        Assert.Equal(0, Form1.MeasNCells(i).CID)
        ' With filter digit "2" set just now, only carriers ending in 2 are kept. CID 518 (hex
        ' 0206, carrier 26202) passes, and the carrier-26207 cell 516 goes.
        Form1.NFilterNum = "2"
        Form1.NFilterTime = Now
        NCellReport(Smonc("262,02,0100,0206,32,60,30,20,20"))
        Assert.Equal({518}, Form1.MeasNCells.Where(Function(c) c.CID > 0).Select(Function(c) c.CID).ToArray())
        ' A filter set 91 seconds ago has lapsed. NFilterNum is emptied, and CID 519 of carrier
        ' 26207 is taken again.
        Form1.NFilterTime = Now.AddSeconds(-91)
        NCellReport(Smonc("262,07,0100,0207,32,60,30,20,20"))
        Assert.Equal("", Form1.NFilterNum)
        Assert.Equal(519, Cell(519).CID)
    End Sub

    <Fact>
    Public Sub SevenBitTextAndGaussKruegerPosition()
        ' The second argument counts septets. Nine bytes hold ten seven-bit characters, and in the
        ' next case the two extension characters take two septets each, so 9 septets give 7
        ' characters.
        Assert.Equal("hellohello", SMS.Decoder.SMSBase.Decode7Bit("E8329BFD4697D9EC37", 10))
        ' The GSM alphabet and its extension table, not the character codes.
        Assert.Equal("1$_€ä@[", SMS.Decoder.SMSBase.Decode7Bit("31416453DE03363C", 9))
        ' On the central meridian of strip 3 the longitude is 9 degrees; the datum shift is small.
        Dim lat, lon, wgsLon, wgsLat As Double
        ' The easting 3500000 is the strip digit 3 followed by the 500000 m false easting, so the
        ' point lies on the strip's central meridian. The northing puts it near latitude 50.
        GKclass.gauss_krueger_nach_geographisch(5540000, 3500000, lat, lon)
        Assert.Equal(9.0, lon, 9)
        Assert.InRange(lat, 49.9, 50.1)
        GKclass.HelmertTransformation(lon, lat, wgsLon, wgsLat)
        ' Checks that the datum shift moved the point, by between 0.0001 and 0.005 degrees in all.
        Assert.InRange(Math.Abs(wgsLon - lon) + Math.Abs(wgsLat - lat), 0.0001, 0.005)
    End Sub

    <Fact>
    Public Sub BroadcastCellsAreUpdatedInPlaceElseAdded()
        ' Starts from an empty array, so the slot each cell takes is predictable.
        Array.Clear(F.CBCells, 0, F.CBCells.Length)
        F.AddtoCBCells(New CLFClassVal With {.Carrier = 26202, .CID = 1, .LAC = 2, .CoordN = 50})
        F.AddtoCBCells(New CLFClassVal With {.Carrier = 26203, .CID = 1, .LAC = 2, .CoordN = 51})
        ' This entry matches slot 0 on carrier, CID and LAC, so it overwrites that slot with
        ' CoordN 52. The carrier-26203 entry differs only in carrier and took slot 1.
        F.AddtoCBCells(New CLFClassVal With {.Carrier = 26202, .CID = 1, .LAC = 2, .CoordN = 52})
        Assert.Equal({52.0F, 51.0F}, {F.CBCells(0).CoordN, F.CBCells(1).CoordN})
        ' The repeated cell took no new slot, so slot 2 stays Nothing.
        Assert.Null(F.CBCells(2))
    End Sub
End Class
