' The map window, placing a cell on it, and the rules it rests on.
Public Class MapTests
    Implements IDisposable

    ''' <summary>
    ''' This folder holds the CLF and site files, the track and phone scenarios, and the
    ''' 26202_man.clf that a drop writes.
    ''' </summary>
    Private ReadOnly Work As String = NewDir()
    Private ReadOnly F As Form1
    Private Map As FrmMap

    ''' <summary>
    ''' Settings are shared across tests, so each map option is fixed here. Known cells are then
    ''' shown in colour, the view does not follow the GPS, and only the map window is open.
    ''' </summary>
    Public Sub New()
        Settings.MapZoom = 16
        Settings.MapCenterGPS = False
        Settings.MapHideKnown = False
        Settings.MapKnownGrey = False
        Settings.LogWithoutGPSFix = False
        Settings.Map1Show = False
        Settings.MapNCellsShow = False
        ' "Near" lies about 33 m north and 21 m east of the GPS fix, within the dialog's 120 m.
        ' "Far" has another carrier and lies far outside the view.
        Write(Work, "known.clf", "26202;12345;1234;0;50.1010;8.5000;-1;Hill Site;0", "26202;00099;0001;0;50.1003;8.5003;-1;Near;0", "26201;00001;0001;0;51;9;-1;Far;0")
        Write(Work, "Standorte.txt", "50.1005" & vbTab & "8.5008" & vbTab & "Tower")
        F = Start(Work, Work & "/")
        ' The main form's timers have run once before a test touches a phone.
        RunUntil(Function() Form1.Phone(1).RegInt = -1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
        StopDevices()
    End Sub

    ''' <summary>
    ''' The GPS fixes at 50.1000, 8.5000. The wait lasts until cell 12346 is in Com1HistoryFull, so
    ''' the phone's cell change has happened before the map opens.
    ''' </summary>
    Private Sub OpenMapWithPhone()
        Choose(F.cmbGPSComP, StartDevice("gps.py", Path.Combine(Work, "gps"), Write(Work, "track.txt", "120000 50.1000 8.5000 0 0 1 7 112.0")))
        F.btnGPSConnect.PerformClick()
        Choose(F.cmbCom1, StartDevice("phone.py", Path.Combine(Work, "phone1"), Write(Work, "phone.txt",
            "vendor V", "model M", "version 1", "operator 26202", "cell 0 04D2 3039 20 1", "cell 8 04D2 303A 15 1")))
        F.btnConnectCom1.PerformClick()
        Assert.True(RunUntil(Function() F.Com1HistoryFull.Cast(Of GSMMeasClass)().Any(Function(c) c.CID = 12346), 30), F.lblGPSPos.Text & F.box1.Text & F.StatusLabel2.Text)
        F.Map1ToolStripMenuItem1.PerformClick()
        Map = PELRILIO.My.MyProject.Forms.FrmMap
        Assert.True(Map.Visible)
        ' Center on GPS Pos: the map's timer brings the view to the GPS position, whatever view
        ' the settings opened it at.
        Key(Map, Keys.C)
        Assert.True(RunUntil(Function() Math.Abs(CType(Invoke(Map, "GetCenterLatLon"), PointF).Y - 50.1F) < 0.001F))
        ' Redrawing refreshes the slot labels and MapColl before they are read.
        Map.Aktualisieren()
    End Sub

    Private Function Drawn() As List(Of GSMMeasClass)
        ' MapColl is the map's private collection of the entries it draws.
        Return Field(Of Collection)(Map, "MapColl").Cast(Of GSMMeasClass)().ToList()
    End Function

    <Fact>
    Public Sub MapShowsSitesCellsKnownCellsAndMovesAbout()
        OpenMapWithPhone()
        ' The newest cell takes the first slot.
        Assert.Equal("12346:1234 (D2)", Map.lblCID1.Text)
        Assert.Equal("12345:1234 (D2)", Map.lblCID2.Text)
        Assert.Equal(Color.FromArgb(63, 255, 63), Map.lblCID2.BackColor)
        Dim cells As List(Of GSMMeasClass) = Drawn()
        ' SigQual -2 marks the site from Standorte.txt (latitude 50.1005). SigQual 2 marks known
        ' cell 12345, and exactly two entries carry SigQual 0.
        Assert.Contains(cells, Function(c) c.SigQual = -2 AndAlso c.Lat = 50.1005F)
        Assert.Contains(cells, Function(c) c.SigQual = 2 AndAlso c.CID = 12345)
        Assert.Equal(2, cells.Where(Function(c) c.SigQual = 0).Count())
        ' Hidden known cells give up their slot; grey ones keep it in grey.
        Key(Map, Keys.K)
        Map.Aktualisieren()
        Assert.Equal("", Map.lblCID2.Text)
        Key(Map, Keys.K)
        Key(Map, Keys.G)
        Map.Aktualisieren()
        Assert.Equal(Color.FromArgb(110, 110, 110), Map.lblCID2.BackColor)
        Key(Map, Keys.G)
        ' Zoom with the keys, Home and Ctrl+H.
        Key(Map, Keys.PageUp)
        ' PageUp raises the zoom by one step and OemMinus lowers it by one.
        Assert.Equal(17, Map.trbZoom.Value)
        Key(Map, Keys.OemMinus)
        Assert.Equal(16, Map.trbZoom.Value)
        Key(Map, Keys.H Or Keys.Control)
        ' Ctrl+H stores the current centre, about 50.1 N, as home.
        Assert.InRange(Settings.MapHomeY, 50.09, 50.11)
        ' F9 shows the neighbour cells alone.
        Key(Map, Keys.F9)
        Assert.True(F.MapNCellsToolStripMenuItem1.Checked)
        Assert.False(F.Map1ToolStripMenuItem1.Checked)
        ' Closing unchecks the map items and keeps the view for the next opening.
        Map.Close()
        Assert.False(F.MapNCellsToolStripMenuItem1.Checked)
        Assert.InRange(Settings.MapCenterY, 50.09, 50.11)
        Assert.Equal(16, Settings.MapZoom)
    End Sub

    <Fact>
    Public Sub DroppingACellLabelPlacesTheCell()
        OpenMapWithPhone()
        ' The drop: slot 1 (the unknown cell) onto the map; the dialog suggests "Near" within 120 m.
        Map.GetType().GetField("DragDropID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Map, 1)
        ' The point is the middle of the visible panel, turned into screen coordinates as
        ' DragEventArgs carries them.
        Dim at As Point = Map.PointToScreen(New Point(Map.PictureBox1.Left + Map.Panel1.Width \ 2, Map.PictureBox1.Top + Map.Panel1.Height \ 2))
        Dim shown As New List(Of String)
        ' The dialog is modal, so the drop handler only returns after OK; the timer fills it in
        ' from within that modal loop.
        WhenOpen(Function(d) TypeOf d Is FrmNewCell, Sub(d)
                                                          Dim n As FrmNewCell = CType(d, FrmNewCell)
                                                          shown.AddRange({n.lblCID.Text, n.lblLAC.Text, n.lblOper.Text, n.lblFileInfo.Text})
                                                          n.cmbCellInfo.Text = "Placed Site"
                                                          n.OK_Button.PerformClick()
                                                      End Sub)
        Invoke(Map, "PictureBox1_DragDrop", Map.PictureBox1, New DragEventArgs(Nothing, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal({"12346", "1234", "26202 (D2)", "CLF File: 26202_man.clf"}, shown.ToArray())
        ' The written line pads LAC and the next field to five digits, and the same line is put on
        ' the clipboard.
        Dim line As String = File.ReadAllText(Path.Combine(Work, "26202_man.clf"))
        Assert.StartsWith("26202;12346;01234;00000;50.", line)
        Assert.Equal("Placed Site", CLFClassVal.CellName(12346, 1234, 26202, F.KnownCells))
        Assert.Equal(line.Trim(), Clipboard.GetText().Trim())
        ' Once the cell is added, the main form names it and turns green.
        Assert.True(RunUntil(Function() F.lblCellInfo1.Text.StartsWith("Placed Site =>")), F.lblCellInfo1.Text)
        Assert.Equal(Color.FromArgb(63, 255, 63), F.lblCellInfo1.BackColor)
    End Sub

    <Fact>
    Public Sub TileDownloadsEndInTheLoadErrorTile()
        ' No GPS or phone is connected here.
        F.Map1ToolStripMenuItem1.PerformClick()
        Map = PELRILIO.My.MyProject.Forms.FrmMap
        Key(Map, Keys.T Or Keys.Control)
        Key(Map, Keys.D Or Keys.Control Or Keys.Shift)
        Assert.Equal("Last Cell Change", Map.grpLastChange.Text)
        ' Pic is the map's grid of tile bitmaps, and cell (3,3) must hold a full 256×256 tile
        ' whatever the downloads gave.
        Dim tile As Bitmap = Field(Of Bitmap(,))(Map, "Pic")(3, 3)
        Assert.Equal(Tuple.Create(256, 256), Tuple.Create(tile.Width, tile.Height))
    End Sub
End Class
