' The map's tile and position rules and the closest-cell suggestion.
Public Class MapRulesTests
    Implements IDisposable

    ''' <summary>
    ''' The main form, started in a folder of its own; the last test reads its KnownCells array and
    ''' the filled window KCl..KCu from it.
    ''' </summary>
    Private ReadOnly F As Form1
    Private ReadOnly Map As FrmMap

    ''' <summary>
    ''' The map settings are set before Start so the form and the map open at zoom 16 over 50.1 N,
    ''' 8.5 E. All three known cells share longitude 8.5000 and are named by their distance from
    ''' 50.1000: 0.0009° of latitude is about 100 m, 0.0012° about 133 m.
    ''' </summary>
    Public Sub New()
        Dim work As String = NewDir()
        Settings.MapZoom = 16
        Settings.MapCenterX = 8.5
        Settings.MapCenterY = 50.1
        Write(work, "known.clf", "26202;00001;0001;0;50.1009;8.5000;-1;At 100 m;0", "26202;00002;0001;0;50.1000;8.5000;-1;At 0 m;0", "26202;00003;0001;0;50.0988;8.5000;-1;At 133 m;0")
        F = Start(work, work & "/")
        ' The default FrmMap instance is shown so that its private methods run against a laid-out
        ' window.
        Map = PELRILIO.My.MyProject.Forms.FrmMap
        Map.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    <Fact>
    Public Sub QuadKeysMercatorAndPixels()
        ' With x = 3 (binary 011) and y = 5 (binary 101), each digit is the x bit plus twice the y
        ' bit, from the highest bit down: 0+2, 1+0, 1+2 gives 213.
        Assert.Equal("213", Invoke(Map, "TileToQuadKey", 3, 5, 3))
        Assert.Equal("", Invoke(Map, "TileToQuadKey", 3, 5, 0))
        ' The Mercator row is fractional: its integer part is the tile row and the fraction times
        ' 256 is the pixel in that tile. Truncating to a whole pixel loses up to one pixel, hence
        ' the ±0.0002° range.
        Dim row As Double = CDbl(Invoke(Map, "getMercatorLatitude", 50.1, 16))
        Dim back As Single = CSng(Invoke(Map, "Mercator2Lat", CInt(Math.Floor(row)), CInt((row - Math.Floor(row)) * 256), 16))
        Assert.InRange(back, 50.0998F, 50.1002F)
        ' The centre of the view lies at the centre pixel of the 8x8 grid's visible panel.
        Dim center As PointF = CType(Invoke(Map, "GetCenterLatLon"), PointF)
        ' GetXYfromLatLong takes latitude first, so the PointF's Y (latitude) goes before its X
        ' (longitude). A one-pixel margin absorbs rounding.
        Dim xy As Point = CType(Invoke(Map, "GetXYfromLatLong", center.Y, center.X), Point)
        Dim expected As Point = CType(Invoke(Map, "GetCenterXY"), Point)
        Assert.InRange(xy.X, expected.X - 1, expected.X + 1)
        Assert.InRange(xy.Y, expected.Y - 1, expected.Y + 1)
        ' The bounds go in as north/south first, then east/west, in either order. The second point
        ' lies exactly on a corner and counts as inside; the third is 0.1° east of the edge.
        Assert.True(CBool(Invoke(Map, "IsWithin", New PointF(8.5F, 50.1F), 51.0F, 50.0F, 9.0F, 8.0F)))
        Assert.True(CBool(Invoke(Map, "IsWithin", New PointF(9.0F, 50.0F), 50.0F, 51.0F, 8.0F, 9.0F)))
        Assert.False(CBool(Invoke(Map, "IsWithin", New PointF(9.1F, 50.1F), 50.0F, 51.0F, 8.0F, 9.0F)))
    End Sub

    <Fact>
    Public Sub NewCellSuggestsTheClosestKnownCellWithin120m()
        ' DragDropCell is shared, so the dialog reads this position when it opens. From 50.1000
        ' the 100 m cell is suggested; the cell at 0 m is not the one taken, and the one at 133 m
        ' is past 120 m.
        FrmMap.DragDropCell.CoordN = 50.1F
        FrmMap.DragDropCell.CoordE = 8.5F
        Dim dialog As FrmNewCell = PELRILIO.My.MyProject.Forms.FrmNewCell
        dialog.Show()
        Assert.Equal(Color.GreenYellow, dialog.Label1.BackColor)
        Handle(dialog, "Label1_Click")
        Assert.Equal(50.1009F, FrmMap.DragDropCell.CoordN)
        dialog.Close()
        ' The distance of a spot to itself is 0 where rounding takes the cosine past 1.
        Assert.Equal(0.0F, GISClass.Entfernung(47.21F, 8.5F, 47.21F, 8.5F))
        ' Nothing within 120 m but the cell at the very spot: no suggestion.
        FrmMap.DragDropCell.CoordN = 50.0975F
        ' A closed default form is disposed, so My.Forms hands out a new FrmNewCell. From 50.0975
        ' the nearest cell is 0.0013° away, about 145 m.
        dialog = PELRILIO.My.MyProject.Forms.FrmNewCell
        dialog.Show()
        Assert.Equal(Color.FromKnownColor(KnownColor.Control), dialog.Label1.BackColor)
        dialog.Close()
    End Sub

    <Fact>
    Public Sub AddingAKnownCellKeepsTheListSorted()
        ' The 26201 cell sorts ahead of every 26202 row. The second call has the carrier, CID and
        ' LAC of "At 0 m", so it renames that row instead of adding one.
        Map.AddtoKnownCells(New CLFClassVal With {.Carrier = 26201, .CID = 5, .LAC = 1, .Name = "Added", .CoordN = 50, .CoordE = 8})
        Map.AddtoKnownCells(New CLFClassVal With {.Carrier = 26202, .CID = 2, .LAC = 1, .Name = "Renamed", .CoordN = 50, .CoordE = 8})
        Dim filled As CLFClassVal() = F.KnownCells.Skip(F.KCl).Take(F.KCu - F.KCl + 1).ToArray()
        Assert.Equal({"Added", "At 100 m", "Renamed", "At 133 m"}, filled.Select(Function(c) c.Name).ToArray())
        Assert.Equal("Renamed", CLFClassVal.CellName(2, 1, 26202, F.KnownCells))
    End Sub
End Class
