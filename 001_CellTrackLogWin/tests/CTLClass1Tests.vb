Imports CellTrackLogWin

''' <summary>
''' CTLClass1Tests
''' </summary>
Public Class CTLClass1Tests

    <Fact>
    Public Sub TheThreeCidFormsSplitSectorAndCell()
        Dim c As New CTLClass1
        ' Assigned as a number, the CID is kept and split: 12342 gives cell 1234x and sector 2, a
        ' last digit 0 gives sector 1, and 7 is padded to 0007x.
        c.CID = 12342
        Assert.Equal(Tuple.Create(12342, "1234x", 2), Tuple.Create(c.CID, c.Cell, c.Sector))
        c.CID = 12340
        Assert.Equal(1, c.Sector)
        c.CID = 7
        Assert.Equal("0007x", c.Cell)
        c.CID(0) = "12343"
        Assert.Equal(Tuple.Create("1234x", 3), Tuple.Create(c.Cell, c.Sector))
        ' As with a final 0, a final 9 gives sector 1.
        c.CID(0) = "12349"
        Assert.Equal(1, c.Sector)
        ' The second argument picks which padded digit becomes the sector and the x: position 3 of
        ' 12345 gives 12x45 and 3, position 1 of 98765 gives x8765 and 9.
        c.CID(, 3) = "12345"
        Assert.Equal(Tuple.Create(12345, "12x45", 3), Tuple.Create(c.CID, c.Cell, c.Sector))
        c.CID(, 9) = "456"
        Assert.Equal(Tuple.Create("0045x", 6), Tuple.Create(c.Cell, c.Sector))
        c.CID(, 1) = "98765"
        Assert.Equal(Tuple.Create("x8765", 9), Tuple.Create(c.Cell, c.Sector))
        c.CID(, 5) = "abc"
        Assert.Equal(Tuple.Create(0, "0000x", 0), Tuple.Create(c.CID, c.Cell, c.Sector))
    End Sub

    <Fact>
    Public Sub OpacityAndScaleFollowQualityAndLevel()
        ' Opacity comes back as two hex digits: 50 % gives 80 and 100 % gives ff.
        Assert.Equal("80", CTLClass1.Opac(50))
        Assert.Equal("ff", CTLClass1.Opac(100))
        Assert.Equal("2", CTLClass1.CScale(50, 1))
        Assert.Equal("4", CTLClass1.CScale(50, 2))
        Assert.Equal("1", CTLClass1.CScale(100, 3))
    End Sub

    <Fact>
    Public Sub LookupsTakeTheFirstMatchAndStopAtAnEmptySlot()
        Dim a As New CTLClass1 With {.CID = 100, .LAC = 1, .Carrier = 26201, .Name = "A", .CoordN = 50, .CoordE = 8}
        Dim b As New CTLClass1 With {.CID = 100, .LAC = 2, .Carrier = 26201, .Name = "B", .CoordN = 51, .CoordE = 9}
        Dim late As New CTLClass1 With {.CID = 300, .LAC = 1, .Carrier = 26201, .Name = "C"}
        Dim cells() As CTLClass1 = {a, b, Nothing, late}
        ' Without LAC and carrier the first CID match wins, so A shadows B.
        Assert.Equal("A", CTLClass1.CellName(100, cells))
        Assert.Equal("B", CTLClass1.CellName(100, 2, 26201, cells))
        Assert.Equal(51.0F, CTLClass1.CellPosN(100, 2, 26201, cells))
        Assert.Equal(9.0F, CTLClass1.CellPosE(100, 2, 26201, cells))
        Assert.Equal(8.0F, CTLClass1.CellPosE(100, cells))
        Assert.Equal(50.0F, CTLClass1.CellPosN(100, cells))
        ' A miss gives an empty name or 0; the empty third slot ends the search before the CID-300
        ' entry is reached.
        Assert.Equal("", CTLClass1.CellName(100, 2, 26202, cells))
        Assert.Equal("", CTLClass1.CellName(300, cells))
        Assert.Equal(0.0F, CTLClass1.CellPosN(300, 1, 26201, cells))
    End Sub
End Class
