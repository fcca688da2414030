' Shows an 8×8 grid of 256-pixel map tiles in a 2048-pixel picture box and draws site,
' cell-measurement and known-cell points from the main form on top of it. The grid is fixed by
' Tile(0,0) and Zoom. Each tile becomes a quadkey, and GetImage reads it from the disk cache under
' the Images folder or downloads it there. SetTiles refills all 64 tiles whenever origin, zoom or
' map type changes. Aktualisieren rebuilds MapColl, the twelve colour slots and their labels, and
' the Paint handler draws MapColl at pixel positions from GetXYfromLatLong. The keyboard, mouse
' dragging, label drag-and-drop and two timers drive these calls; settings are loaded before the
' first tile fetch and saved after every key and on close.
Imports System.Threading
Imports System.IO
Imports System.Math
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Collections.ObjectModel
Imports System.IO.Ports

Public Class FrmMap
    ''' <summary>
    ''' Tile bitmaps indexed by grid column and row; Paint draws Pic(X, Y) at (X*256, Y*256) inside
    ''' PictureBox1.
    ''' </summary>
    Dim Pic(7, 7) As Bitmap
    ''' <summary>
    ''' Current zoom level. TileToQuadKey produces a key of exactly this length, so the two-digit
    ''' cache subfolder name equals the zoom.
    ''' </summary>
    Dim Zoom As Integer
    ''' <summary>
    ''' Absolute tile coordinates of each grid cell. SetTiles keeps Tile(x, y) = Tile(0,0) + (x, y),
    ''' so Tile(0,0) alone fixes the view and most conversions read only that cell.
    ''' </summary>
    Dim Tile(7, 7) As Point
    ''' <summary>
    ''' Highest grid indices, inclusive: 7 means 8 tiles per side and 8 × 256 = 2048 pixels.
    ''' </summary>
    Dim TileMax As New Point(7, 7)
    Dim ImageDir As String = My.Application.Info.DirectoryPath & "\Images\"
    ''' <summary>
    ''' Map type letter set by the radio buttons. It is part of the cache folder, the file name and
    ''' the download host, and "r" selects .png while the other letters use .jpeg.
    ''' </summary>
    Dim MapTypeStr As String
    ''' <summary>
    ''' Points Paint draws, rebuilt from scratch by Aktualisieren. Each entry's SigQual picks its
    ''' style: 1–12 is a colour slot, 0 a known cell, -2 a site and -4 an entry from Form1.CBCells.
    ''' </summary>
    Dim MapColl As New Collection
    ''' <summary>
    ''' The twelve slot labels, keyed "1" to "12" in slot order; Aktualisieren reads them by
    ''' position, so label i shows CellsDone(i) in CellColors(i).
    ''' </summary>
    Dim CellIDColl As New Collection
    ''' <summary>
    ''' Fixed base palette. Index 0 (black) is never handed out as a slot because FindFreesSlot
    ''' starts at 1, but known cells with SigQual 0 index it in Paint.
    ''' </summary>
    Dim CellColorsB(12) As Color
    ''' <summary>
    ''' Working palette: reset from CellColorsB on every Aktualisieren, then FindFreesSlot may
    ''' replace a slot's colour with grey.
    ''' </summary>
    Dim CellColors(12) As Color
    ''' <summary>
    ''' Slot table: entry i holds the carrier, CID, LAC, RNC, name and channel of the cell shown in
    ''' colour i. CID = 0 and LAC = 0 together mark a free slot.
    ''' </summary>
    Dim CellsDone(12) As GSMMeasClass
    ''' <summary>
    ''' Map centre with X = longitude and Y = latitude, captured before zoom changes so the same
    ''' place is centred again at the new level.
    ''' </summary>
    Dim CenterPos As PointF
    ''' <summary>
    ''' Slot number read from the dragged label's Tag; DragDrop uses it as the index into CellsDone.
    ''' </summary>
    Dim DragDropID As Integer
    ''' <summary>
    ''' True around a label drag. Timer1_Tick skips one tick and clears it, and the drop and
    ''' DragLeave handlers also clear it.
    ''' </summary>
    Dim DragDropActive As Boolean
    ''' <summary>
    ''' Becomes 1 at the end of SettingsLoadMap; until then Paint returns at once, before Zoom and
    ''' the grid hold values.
    ''' </summary>
    Dim Geladen As Integer
    ''' <summary>
    ''' Shared, so one instance serves all FrmMap objects. DragDrop fills it before showing
    ''' FrmNewCell, then logs it, stores it and copies it to the clipboard.
    ''' </summary>
    Public Shared DragDropCell As New CLFClassVal
    ''' <summary>
    ''' Mouse position inside PictureBox1 when the left button went down; MouseMove shifts the box
    ''' by the distance from this point.
    ''' </summary>
    Public Orig As Point
    ''' <summary>
    ''' Saves the view first, then unchecks all nine source menu items on Form1 so no history stays
    ''' selected for the map after it closes.
    ''' </summary>
    Private Sub FrmMap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SettingsSaveMap()
        Form1.Map1ToolStripMenuItem1.Checked = False
        Form1.Map2ToolStripMenuItem1.Checked = False
        Form1.Map3ToolStripMenuItem1.Checked = False
        Form1.Map4ToolStripMenuItem1.Checked = False
        Form1.Map5ToolStripMenuItem1.Checked = False
        Form1.Map6ToolStripMenuItem1.Checked = False
        Form1.Map7ToolStripMenuItem1.Checked = False
        Form1.Map8ToolStripMenuItem1.Checked = False
        Form1.MapNCellsToolStripMenuItem1.Checked = False
    End Sub
    ''' <summary>
    ''' Keyboard commands for the map. KeyPreview, set in Load, routes keys here before the child
    ''' controls. Several branches can run for one key, and every key ends with e.Handled and a
    ''' settings save.
    ''' </summary>
    Private Sub FrmMap_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim t As Integer = 0
        Application.DoEvents()

        ' Backspace brings the main form forward; Shift+Backspace or N brings the neighbour-cell
        ' window forward.
        If e.KeyValue = Keys.Back And e.Shift = False Then
            Form1.BringToFront()
        End If
        If e.KeyCode = Keys.Back And e.Shift = True Then
            FrmNCells.BringToFront()
        End If
        If e.KeyValue = Keys.N Then
            FrmNCells.BringToFront()
        End If
        'Download All Tiles aktuelles Ausschnitt
        If e.KeyCode = Keys.D And e.Control = True And e.Shift = True Then

            Dim X As Integer
            Dim Y As Integer
            Dim X1 As Integer
            Dim Y1 As Integer
            Dim X2 As Integer
            Dim Y2 As Integer

            ' Ctrl+Shift+D: every tile first shows the LoadError image and the box is repainted,
            ' so the grid visibly empties before the refetch.
            For X = 0 To 7
                For Y = 0 To 7
                    Pic(X, Y) = My.Resources.LoadError
                Next
            Next

            PictureBox1.Refresh()
            Application.DoEvents()

            ' Removes the cached files of all 64 tiles for the current zoom and map type, so
            ' GetImage below has to download each one again.
            For X1 = 0 To 7
                For Y1 = 0 To 7
                    DeleteImage(TileToQuadKey(Tile(X1, Y1).X, Tile(X1, Y1).Y, Zoom), MapTypeStr)
                Next
            Next
            Application.DoEvents()

            For X2 = 0 To 7
                For Y2 = 0 To 7
                    DeleteImage(TileToQuadKey(Tile(X2, Y2).X, Tile(X2, Y2).Y, Zoom), MapTypeStr)
                Next
            Next

            ' Refetches each tile and draws it directly with CreateGraphics, so tiles appear one
            ' by one while this loop holds the UI thread. Paint later redraws the same bitmaps
            ' from Pic.
            For X = 0 To 7
                For Y = 0 To 7
                    Pic(X, Y) = GetImage(TileToQuadKey(Tile(X, Y).X, Tile(X, Y).Y, Zoom), MapTypeStr)
                    If Pic(X, Y) IsNot Nothing Then
                        Using G As Graphics = PictureBox1.CreateGraphics
                            G.DrawImage(Pic(X, Y), X * 256, Y * 256)
                        End Using
                    End If
                Next
            Next

        End If
        'Download Tiles akt. Ausschnitt Zoom+1 bis Zoom+3
        If e.KeyCode = Keys.T And e.Control = True Then
            Dim LatS As PointF
            Dim LatE As PointF

            Me.Cursor = Cursors.WaitCursor
            grpLastChange.Text = "Downloading..."

            ' LatS is the grid's top-left corner and LatE the corner 8 tiles right and down, its
            ' bottom-right; both hold X = longitude and Y = latitude.
            LatS = LatLonFromTile(Tile(0, 0).X, Tile(0, 0).Y)
            LatE = LatLonFromTile(Tile(0, 0).X + 8, Tile(0, 0).Y + 8)

            ' Bounds are pulled 0.0001° inside the grid so no edge lies exactly on a tile border.
            ' One level deeper the view spans 16 tiles per side, and DownloadTiles adds one more
            ' column and row, so 17 × 17 = 289 fetches. The Zoom guards cap the deepest level at
            ' 17, and Shift adds a third level.
            If Zoom < 17 Then DownloadTiles((LatS.Y - 0.0001), (LatE.Y + 0.0001), (LatS.X + 0.0001), (LatE.X - 0.0001), Zoom + 1)
            If Zoom < 16 Then DownloadTiles((LatS.Y - 0.0001), (LatE.Y + 0.0001), (LatS.X + 0.0001), (LatE.X - 0.0001), Zoom + 2)
            If e.Shift AndAlso Zoom < 15 Then DownloadTiles((LatS.Y - 0.0001), (LatE.Y + 0.0001), (LatS.X + 0.0001), (LatE.X - 0.0001), Zoom + 3)

            Me.Cursor = Cursors.Default
            grpLastChange.Text = "Last Cell Change"

        End If
        'Grey known cells
        If e.KeyValue = Keys.G Then
            chkKnownAsGrey.Checked = Not chkKnownAsGrey.Checked
        End If
        'Center previously set Home Position
        If e.KeyCode = Keys.H Then
            ' Plain H recentres on the stored home position. Ctrl+H stores the current centre as
            ' home instead, longitude in MapHomeX and latitude in MapHomeY.
            If e.Control = False Then
                CenterMapLatLon(My.Settings.MapHomeY, My.Settings.MapHomeX)
            Else
                My.Settings.MapHomeX = GetCenterLatLon.X
                My.Settings.MapHomeY = GetCenterLatLon.Y
                My.Settings.Save()
            End If
        End If

        'Hide known cells
        If e.KeyValue = Keys.K Then
            chkHideKnown.Checked = Not chkHideKnown.Checked
        End If

        'Center on GPS pos
        If e.KeyValue = Keys.C Then
            chkCenterGPS.Checked = Not chkCenterGPS.Checked
        End If
        'Center on GPS pos
        If e.KeyValue = Keys.Space And Form1.GPSInfo.Fix > 1 Then
            Dim GPSLat As Single
            Dim GPSLon As Single
            Dim GPSPosX As Single
            Dim GPSPosY As Single
            Dim PosX As Integer
            Dim PosY As Integer
            GPSLat = Form1.GPSInfo.Lat
            GPSLon = Form1.GPSInfo.Lon
            ' Web Mercator row: 0.5 - ln((1+sin φ)/(1-sin φ))/(4π), scaled by 256 × 2^Zoom.
            ' Latitude 0 gives the same 131072 px as longitude 0 in the example above.
            Dim y As Double = System.Math.Sin(GPSLat * Math.PI / 180)

            GPSPosX = ((GPSLon + 180) / 360 * 256 * System.Math.Pow(2, Zoom))
            GPSPosY = ((0.5 - System.Math.Log((1 + y) / (1 - y)) / (4 * System.Math.PI)) * 256 * System.Math.Pow(2, Zoom))
            PosX = Floor((GPSPosX) / 256) - 4
            PosY = Floor((GPSPosY) / 256) - 4

            ' The origin is set first so SetCenterLatLon can convert the position with the new
            ' grid, then the box is moved to put it in the panel centre.
            SetTiles(PosX, PosY)
            SetCenterLatLon(GPSLat, GPSLon)
            Aktualisieren()
            PictureBox1.Refresh()
        End If
        'Center on Current Position
        If e.KeyValue = Keys.Enter Then
            Aktualisieren()
            PictureBox1.Refresh()
        End If
        'Zoom In
        If e.KeyValue = Keys.PageUp Or e.KeyValue = Keys.Oemplus Then
            Dim Lat As Single
            Dim Lon As Single
            Dim GPSPosX As Single
            Dim GPSPosY As Single
            Dim PosX As Integer
            Dim PosY As Integer

            ' The centre is read before Zoom changes because GetCenterLatLon converts through the
            ' current grid and zoom. Zoom is then clamped to the trackbar range, and the grid is
            ' rebuilt around that same point.
            CenterPos = GetCenterLatLon()
            Zoom = Zoom + 1
            If Zoom > trbZoom.Maximum Then Zoom = trbZoom.Maximum
            trbZoom.Value = Zoom

            Lat = CenterPos.Y
            Lon = CenterPos.X
            Dim y As Double = System.Math.Sin(Lat * Math.PI / 180)

            GPSPosX = ((Lon + 180) / 360 * 256 * System.Math.Pow(2, Zoom))
            GPSPosY = ((0.5 - System.Math.Log((1 + y) / (1 - y)) / (4 * System.Math.PI)) * 256 * System.Math.Pow(2, Zoom))
            PosX = Floor((GPSPosX) / 256) - 4
            PosY = Floor((GPSPosY) / 256) - 4

            SetTiles(PosX, PosY)
            SetCenterLatLon(Lat, Lon)
            PictureBox1.Refresh()
            ' A 1 s interval makes Timer1 fire soon; Timer1_Tick raises it back to 10 s on that
            ' tick.
            Timer1.Interval = 1000
        End If
        'Zoom Out
        If e.KeyValue = Keys.PageDown Or e.KeyValue = Keys.OemMinus Then
            Dim Lat As Single
            Dim Lon As Single
            Dim GPSPosX As Single
            Dim GPSPosY As Single
            Dim PosX As Integer
            Dim PosY As Integer


            ' Same steps as zoom in, one level out and clamped to trbZoom.Minimum.
            CenterPos = GetCenterLatLon()
            Zoom = Zoom - 1
            If Zoom < trbZoom.Minimum Then Zoom = trbZoom.Minimum
            trbZoom.Value = Zoom

            Lat = CenterPos.Y
            Lon = CenterPos.X
            Dim y As Double = System.Math.Sin(Lat * Math.PI / 180)

            GPSPosX = ((Lon + 180) / 360 * 256 * System.Math.Pow(2, Zoom))
            GPSPosY = ((0.5 - System.Math.Log((1 + y) / (1 - y)) / (4 * System.Math.PI)) * 256 * System.Math.Pow(2, Zoom))
            PosX = Floor((GPSPosX) / 256) - 4
            PosY = Floor((GPSPosY) / 256) - 4

            SetTiles(PosX, PosY)
            SetCenterLatLon(Lat, Lon)
            PictureBox1.Refresh()
            Timer1.Interval = 1000
        End If

        'CellInfoBox1
        If e.KeyValue = Keys.F1 Then
            ' F1–F8 select one of Form1's eight measurement histories and F9 the neighbour-cell
            ' history. Exactly one source item ends up checked and the others are cleared before
            ' the overlay is rebuilt.
            t = 1
        End If
        If e.KeyValue = Keys.F2 Then
            t = 2
        End If
        If e.KeyValue = Keys.F3 Then
            t = 3
        End If
        If e.KeyValue = Keys.F4 Then
            t = 4
        End If
        If e.KeyValue = Keys.F5 Then
            t = 5
        End If
        If e.KeyValue = Keys.F6 Then
            t = 6
        End If
        If e.KeyValue = Keys.F7 Then
            t = 7
        End If
        If e.KeyValue = Keys.F8 Then
            t = 8
        End If
        If e.KeyValue = Keys.F9 Then
            t = 9
        End If

        If t > 0 Then
            If t = 1 Then Form1.Map1ToolStripMenuItem1.Checked = True
            If t = 2 Then Form1.Map2ToolStripMenuItem1.Checked = True
            If t = 3 Then Form1.Map3ToolStripMenuItem1.Checked = True
            If t = 4 Then Form1.Map4ToolStripMenuItem1.Checked = True
            If t = 5 Then Form1.Map5ToolStripMenuItem1.Checked = True
            If t = 6 Then Form1.Map6ToolStripMenuItem1.Checked = True
            If t = 7 Then Form1.Map7ToolStripMenuItem1.Checked = True
            If t = 8 Then Form1.Map8ToolStripMenuItem1.Checked = True
            If t = 9 Then Form1.MapNCellsToolStripMenuItem1.Checked = True

            If t <> 1 Then Form1.Map1ToolStripMenuItem1.Checked = False
            If t <> 2 Then Form1.Map2ToolStripMenuItem1.Checked = False
            If t <> 3 Then Form1.Map3ToolStripMenuItem1.Checked = False
            If t <> 4 Then Form1.Map4ToolStripMenuItem1.Checked = False
            If t <> 5 Then Form1.Map5ToolStripMenuItem1.Checked = False
            If t <> 6 Then Form1.Map6ToolStripMenuItem1.Checked = False
            If t <> 7 Then Form1.Map7ToolStripMenuItem1.Checked = False
            If t <> 8 Then Form1.Map8ToolStripMenuItem1.Checked = False
            If t <> 9 Then Form1.MapNCellsToolStripMenuItem1.Checked = False

            Aktualisieren()
            PictureBox1.Refresh()
        End If

        ' Scroll Lock or Pause toggles Form1.StatusFreeze. On unfreeze the map and Form1's eight
        ' boxes go back to the control colour; while frozen, Timer1_Tick paints the map red and
        ' skips updates.
        If e.KeyValue = Keys.Scroll Or e.KeyValue = Keys.Pause Then
            Form1.StatusFreeze = Not Form1.StatusFreeze
            If Form1.StatusFreeze = False Then
                Me.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box3.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box4.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box5.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box6.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box7.BackColor = Color.FromKnownColor(KnownColor.Control)
                Form1.box8.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        End If

        e.Handled = True

        ' Runs after every key, so view, zoom and toggles are stored at once.
        SettingsSaveMap()
    End Sub

    ''' <summary>
    ''' Marks every typed character as handled, so no keystroke reaches a child control as text.
    ''' </summary>
    Private Sub FrmMap_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Prepares the box, the cache folder, the palette and the slot labels, then restores the saved
    ''' view and starts the refresh timer.
    ''' </summary>
    Private Sub FrmMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()

        ' 2048 = 8 tiles × 256 px, the area Paint fills with the tile grid.
        PictureBox1.Width = 2048
        PictureBox1.Height = 2048

        If My.Computer.FileSystem.DirectoryExists(ImageDir) = False Then
            My.Computer.FileSystem.CreateDirectory(ImageDir)
        End If

        ' Settings load first so Zoom and MapTypeStr are set before any tile is fetched. Checking
        ' a map-type button here fires its handler, but that SetTiles call returns at once because
        ' Tile(0,0) is still (0,0). The real fetch happens in CenterMapLatLon below.
        SettingsLoadMap()

        CellColorsB(0) = Color.FromArgb(0, 0, 0)
        CellColorsB(1) = Color.FromArgb(255, 0, 0) 'Red
        CellColorsB(2) = Color.FromArgb(63, 255, 63) 'Green
        CellColorsB(3) = Color.FromArgb(20, 20, 255) 'Blue
        CellColorsB(4) = Color.FromArgb(255, 0, 255) 'Purple
        CellColorsB(5) = Color.FromArgb(255, 255, 0) 'Yellow
        CellColorsB(6) = Color.FromArgb(0, 255, 255) 'Cyan
        CellColorsB(7) = Color.FromArgb(255, 0, 127) 'Rosa
        CellColorsB(8) = Color.FromArgb(0, 200, 0) 'Green2
        CellColorsB(9) = Color.FromArgb(142, 255, 212) 'Jade
        CellColorsB(10) = Color.FromArgb(255, 184, 0) 'Orange
        CellColorsB(11) = Color.FromArgb(200, 200, 255) 'hellblau
        CellColorsB(12) = Color.FromArgb(255, 158, 158) 'hellrot


        ' The drag handlers use each label's Tag as its slot number, and Aktualisieren pairs label
        ' i with CellsDone(i), so Tags and this order must match.
        CellIDColl.Add(lblCID1, "1")
        CellIDColl.Add(lblCID2, "2")
        CellIDColl.Add(lblCID3, "3")
        CellIDColl.Add(lblCID4, "4")
        CellIDColl.Add(lblCID5, "5")
        CellIDColl.Add(lblCID6, "6")
        CellIDColl.Add(lblCID7, "7")
        CellIDColl.Add(lblCID8, "8")
        CellIDColl.Add(lblCID9, "9")
        CellIDColl.Add(lblCID10, "10")
        CellIDColl.Add(lblCID11, "11")
        CellIDColl.Add(lblCID12, "12")

        lblCID1.Text = ""
        lblCID2.Text = ""
        lblCID3.Text = ""
        lblCID4.Text = ""
        lblCID5.Text = ""
        lblCID6.Text = ""
        lblCID7.Text = ""
        lblCID8.Text = ""
        lblCID9.Text = ""
        lblCID10.Text = ""
        lblCID11.Text = ""
        lblCID12.Text = ""
        ' Centres on the position saved at the last close. CenterMapLatLon ignores (0,0), so a
        ' configuration without a saved centre leaves the grid unset.
        CenterMapLatLon(My.Settings.MapCenterY, My.Settings.MapCenterX)
        Timer1.Enabled = True
        PictureBox1.AllowDrop = True

        Me.ResumeLayout()
        Me.Cursor = Cursors.Default
        Me.KeyPreview = True

    End Sub
    ''' <summary>
    ''' Both toggles only change how FindFreesSlot colours or filters known cells, so the overlay is
    ''' rebuilt.
    ''' </summary>
    Private Sub chkKnownAsGrey_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKnownAsGrey.CheckedChanged
        Aktualisieren()
    End Sub
    Private Sub chkHideKnown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideKnown.CheckedChanged
        Aktualisieren()
    End Sub
    ''' <summary>
    ''' A left-button move over a slot label starts a copy/move drag carrying the label. DoDragDrop
    ''' returns only when the drag ends, so the flag set afterwards makes Timer1 skip its next tick.
    ''' </summary>
    Private Sub lblCID_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCID1.MouseMove, lblCID2.MouseMove, lblCID3.MouseMove, lblCID4.MouseMove, lblCID5.MouseMove, lblCID6.MouseMove, lblCID7.MouseMove, lblCID8.MouseMove, lblCID9.MouseMove, lblCID10.MouseMove, lblCID11.MouseMove, lblCID12.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim l As Label = CType(sender, Label)
            DragDropID = CInt(l.Tag)

            'Set the DoDragDrop to allow both copy and move operations
            l.DoDragDrop(l, DragDropEffects.Copy Or DragDropEffects.Move)
            DragDropActive = True
        End If
    End Sub
    ''' <summary>
    ''' Shows a cross cursor while the target accepts a copy and the default cursor otherwise, and
    ''' keeps DragDropActive in step with that.
    ''' </summary>
    Private Sub lblCID_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles lblCID1.GiveFeedback, lblCID2.GiveFeedback, lblCID3.GiveFeedback, lblCID4.GiveFeedback, lblCID5.GiveFeedback, lblCID6.GiveFeedback, lblCID7.GiveFeedback, lblCID8.GiveFeedback, lblCID9.GiveFeedback, lblCID10.GiveFeedback, lblCID11.GiveFeedback, lblCID12.GiveFeedback
        e.UseDefaultCursors = False

        If (e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy Then
            Cursor.Current = Cursors.Cross
            DragDropActive = True
        Else
            Cursor.Current = Cursors.Default
            DragDropActive = False
        End If
    End Sub
    ''' <summary>
    ''' Captures the centre and rebuilds the overlay; the tile grid itself stays the same.
    ''' </summary>
    Private Sub PictureBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDoubleClick

        CenterPos = GetCenterLatLon()
        Aktualisieren()
        PictureBox1.Refresh()
    End Sub
    ''' <summary>
    ''' Starts a map drag: stores the press point and shows the hand cursor.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Orig = e.Location
            Me.Cursor = Cursors.Hand
        End If
    End Sub   'DragMap
    ''' <summary>
    ''' Left-drag moves the box inside Panel1. Because e is relative to the moving box, its offset
    ''' from Orig is the distance moved since the last event. Timer1 stays off until MouseUp so no
    ''' refresh lands mid-drag.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer1.Enabled = False
            PictureBox1.Left += (e.X - Orig.X)
            PictureBox1.Top += (e.Y - Orig.Y)
        End If
    End Sub
    ''' <summary>
    ''' After a drag, shifts the tile origin so the 2048-px box covers Panel1 again. It then moves
    ''' the box back by the same number of tiles, so the map does not jump on screen.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim T As Point = New Point(Tile(0, 0).X, Tile(0, 0).Y)
            Dim YMove As Integer
            Dim XMove As Integer
            XMove = 0
            YMove = 0
            ' Left = 300 leaves 300 px uncovered on the left: XMove = -(300\256 + 1) = -2, the
            ' origin moves two tiles west, and Left becomes 300 - 512 = -212.
            If PictureBox1.Left > 0 Then
                XMove = -(PictureBox1.Left \ 256 + 1)
                T.X += XMove
            End If
            If PictureBox1.Top > 0 Then
                YMove = -(PictureBox1.Top \ 256 + 1)
                T.Y += YMove
            End If
            ' Right edge short of the panel: with Panel1.Width 1000 and Left -1200 the edge is at
            ' 848, so XMove = 152\256 + 1 = 1, Left becomes -944, and the edge moves to 1104.
            If (PictureBox1.Left + PictureBox1.Width) < Panel1.Width Then
                XMove = (Panel1.Width - (PictureBox1.Left + PictureBox1.Width)) \ 256 + 1
                T.X += XMove
            End If
            If (PictureBox1.Top + PictureBox1.Height) < Panel1.Height Then
                YMove = (Panel1.Height - (PictureBox1.Top + PictureBox1.Height)) \ 256 + 1
                T.Y += YMove
            End If
            If XMove <> 0 Or YMove <> 0 Then
                SetTiles(T.X, T.Y)
                PictureBox1.Left += XMove * 256
                PictureBox1.Top += YMove * 256

                Aktualisieren()
                PictureBox1.Refresh()
            End If
            Me.Cursor = Cursors.Default
            Timer1.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Draws the 64 tiles, then each MapColl entry at its pixel position, then the GPS marker. It
    ''' only reads state that SetTiles and Aktualisieren prepared.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If Geladen = 0 Then Exit Sub

        Dim X, Y As Integer
        For X = 0 To TileMax.X
            For Y = 0 To TileMax.Y
                If Pic(X, Y) IsNot Nothing Then
                    e.Graphics.DrawImage(Pic(X, Y), X * 256, Y * 256)
                End If
            Next
        Next

        Dim LcPunktRadius As Integer = 0
        For i As Integer = 1 To MapColl.Count Step 1
            Dim Cell As GSMMeasClass
            Cell = MapColl(i)

            ' Dot diameter grows with signal: RSSI -75 gives CInt(38/2 + 3) = 22 px. At 40 or more
            ' (RSSI -40 or stronger; -41 gives 39) the base circle is skipped, but the SigQual 0,
            ' -2 and -4 parts below are still drawn.
            LcPunktRadius = CInt(((Cell.SigRSSI + 113) / 2) + 3)
            Dim br As SolidBrush
            ' SigQual 0 or above indexes the working palette: 1–12 are slot colours, and 0 (known
            ' cells) gives black. Negative kinds start from light grey.
            If Cell.SigQual >= 0 Then
                br = New SolidBrush(CellColors(Cell.SigQual))
            Else
                br = New SolidBrush(Color.LightGray)
            End If
            If LcPunktRadius < 40 And Cell.SigQual <> -4 Then
                e.Graphics.FillEllipse(br, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 2), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 2), LcPunktRadius, LcPunktRadius)
                e.Graphics.DrawEllipse(Pens.Gray, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 2), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 2), LcPunktRadius, LcPunktRadius)
            End If
            ' Known cells get a half-size centre dot in their carrier's colour.
            If Cell.SigQual = 0 Then
                br.Dispose() : br = New SolidBrush(CLFClass.CarrierColor(Cell.Carrier))
                e.Graphics.FillEllipse(br, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 4), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 4), LcPunktRadius \ 2, LcPunktRadius \ 2)
            End If
            ' Sites (RSSI -89, diameter 15) get a black ring and an orange centre.
            If Cell.SigQual = -2 Then
                e.Graphics.DrawEllipse(Pens.Black, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 2), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 2), LcPunktRadius, LcPunktRadius)
                e.Graphics.FillEllipse(Brushes.Orange, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 4), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 4), LcPunktRadius \ 2, LcPunktRadius \ 2)
            End If
            ' CBCells entries get a white-smoke dot with a black ring and a centre in the carrier
            ' colour. If the same carrier, CID and LAC currently hold a slot, the centre uses that
            ' slot's base colour instead, and a CID:LAC caption is added.
            If Cell.SigQual = -4 Then
                Dim PointX As Integer = GetXYfromLatLong(Cell.Lat, Cell.Lon).X
                Dim PointY As Integer = GetXYfromLatLong(Cell.Lat, Cell.Lon).Y

                br.Dispose() : br = New SolidBrush(Color.WhiteSmoke)
                e.Graphics.FillEllipse(br, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 2), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 2), LcPunktRadius, LcPunktRadius)
                e.Graphics.DrawEllipse(Pens.Black, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 2), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 2), LcPunktRadius, LcPunktRadius)

                Dim col As Color = CLFClass.CarrierColor(Cell.Carrier)
                For y = 1 To UBound(CellsDone)
                    If ((Cell.Carrier = CellsDone(y).Carrier) And (Cell.CID = CellsDone(y).CID) And (Cell.LAC = CellsDone(y).LAC)) Then col = CellColorsB(y)
                Next
                br.Dispose() : br = New SolidBrush(col)
                e.Graphics.FillEllipse(br, GetXYfromLatLong(Cell.Lat, Cell.Lon).X - (LcPunktRadius \ 4), GetXYfromLatLong(Cell.Lat, Cell.Lon).Y - (LcPunktRadius \ 4), LcPunktRadius \ 2, LcPunktRadius \ 2)

                Dim MapFont As New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
                Dim TextX, TextY As Integer
                TextX = PointX + 6
                TextY = PointY + 6
                Dim sz As SizeF = New SizeF(6, 6)
                Dim MapFontSize As SizeF = e.Graphics.MeasureString(Cell.CID.ToString + ":" + Cell.LAC.ToString, MapFont)
                ' The caption goes in one of four places around the dot by CID range: below 20000
                ' above-right, 20000–39999 below-right, 40000–59999 below-left, 60000 and up
                ' above-left. Left placements shift by the measured text width.
                If Cell.CID < 20000 Then
                    sz.Height = -21
                End If
                If Cell.CID >= 40000 Then
                    sz.Width = -MapFontSize.Width - 7
                End If
                If Cell.CID >= 60000 Then
                    sz.Height = -21
                    sz.Width = -MapFontSize.Width - 7
                End If
                ' Drawn twice, first in black one pixel right and up, then in red, giving a
                ' shadow.
                e.Graphics.DrawString(Cell.CID.ToString + ":" + Cell.LAC.ToString, MapFont, Brushes.Black, PointX + sz.Width + 1, PointY + sz.Height - 1)
                e.Graphics.DrawString(Cell.CID.ToString + ":" + Cell.LAC.ToString, MapFont, Brushes.Red, PointX + sz.Width, PointY + sz.Height)
                MapFont.Dispose()

            End If
            br.Dispose()

        Next
        ' GPS marker, only with Fix above 1: a 16-px yellow circle with an 8-px red centre.
        If Form1.GPSInfo.Fix > 1 Then
            e.Graphics.FillEllipse(Brushes.Yellow, GetXYfromLatLong(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon).X - 8, GetXYfromLatLong(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon).Y - 8, 16, 16)
            e.Graphics.DrawEllipse(Pens.Gray, GetXYfromLatLong(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon).X - 8, GetXYfromLatLong(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon).Y - 8, 16, 16)
            e.Graphics.FillEllipse(Brushes.Red, GetXYfromLatLong(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon).X - 4, GetXYfromLatLong(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon).Y - 4, 8, 8)
        End If

    End Sub

    ''' <summary>
    ''' Only a cell label of this window is accepted; the drop then reads DragDropID rather than
    ''' the data.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        If e.Data.GetDataPresent(GetType(Label)) Then e.Effect = DragDropEffects.All
    End Sub

    Private Sub PictureBox1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragOver

    End Sub

    ''' <summary>
    ''' A drag leaving the map ends the flag, so Timer1 no longer skips a tick.
    ''' </summary>
    Private Sub PictureBox1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DragLeave
        DragDropActive = False
    End Sub

    ''' <summary>
    ''' Turns a dropped slot label into a new or moved known-cell position. The slot's cell is
    ''' looked up in Form1.KnownCells, the drop point becomes the new coordinate, and FrmNewCell
    ''' confirms. On OK the cell is logged, stored and copied to the clipboard.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop

        Dim ID As Integer = DragDropID
        Dim PosBox As Point
        Dim PosMouse As Point
        Dim PosMouseF As PointF = Nothing
        If Form1.KnownCells(1) IsNot Nothing Then

        End If
        Dim CLFC As CLFClassVal = New CLFClassVal
        ' A non-negative index means the cell is already known: its stored identity and
        ' coordinates are used, and those coordinates show as the old position. Otherwise the
        ' measured data is used and the old position reads 0.0000°, 0.0000°. The channel always
        ' comes from the measurement.
        Dim CLFI As Integer = CLFClassVal.GetKnownCellIndex(CellsDone(ID).CID, CellsDone(ID).LAC, CellsDone(ID).Carrier, Form1.KnownCells)

        If CLFI >= 0 Then CLFC = Form1.KnownCells(CLFI)
        If Form1.KnownCells(1) IsNot Nothing Then

        End If
        If CLFI < 0 Then
            DragDropCell.CID = CellsDone(ID).CID
            DragDropCell.LAC = CellsDone(ID).LAC
            DragDropCell.RNC = CellsDone(ID).RNC
            DragDropCell.Carrier = CellsDone(ID).Carrier
            DragDropCell.Name = CellsDone(ID).Name
            DragDropCell.Channel = CellsDone(ID).Channel
            PosMouseF.X = 0
            PosMouseF.Y = 0
        Else
            DragDropCell.CID = CLFC.CID
            DragDropCell.LAC = CLFC.LAC
            DragDropCell.RNC = CLFC.RNC
            DragDropCell.Carrier = CLFC.Carrier
            DragDropCell.Name = CLFC.Name
            DragDropCell.Channel = CellsDone(ID).Channel
            PosMouseF.X = CLFC.CoordE
            PosMouseF.Y = CLFC.CoordN
        End If
        If Form1.KnownCells(1) IsNot Nothing Then

        End If

        ' The screen drop point becomes form client coordinates; subtracting the box offset gives
        ' a pixel in the tile grid. LatLonFromTile turns Tile(0,0) plus that pixel offset into the
        ' new coordinate, with a fixed 14-pixel shift on both axes.
        PosBox = Me.PointToClient(New Point(e.X, e.Y))
        Dim CC As PointF
        CC = LatLonFromTile(Tile(0, 0).X, Tile(0, 0).Y)
        PosMouse = GetCenterXY()

        DragDropCell.CoordN = LatLonFromTile(Tile(0, 0).X, PosBox.X - PictureBox1.Left - 14, Tile(0, 0).Y, PosBox.Y - PictureBox1.Top - 14).Y
        DragDropCell.CoordE = LatLonFromTile(Tile(0, 0).X, PosBox.X - PictureBox1.Left - 14, Tile(0, 0).Y, PosBox.Y - PictureBox1.Top - 14).X

        ' CID and carrier are shown zero-padded to five digits, and a channel of 0 or less shows
        ' blank.
        FrmNewCell.lblCID.Text = DragDropCell.CID.ToString("00000")
        FrmNewCell.lblLAC.Text = DragDropCell.LAC.ToString
        FrmNewCell.lblRNC.Text = DragDropCell.RNC.ToString
        If DragDropCell.Channel > 0 Then
            FrmNewCell.lblChan.Text = DragDropCell.Channel.ToString
        Else
            FrmNewCell.lblChan.Text = ""
        End If

        FrmNewCell.lblOper.Text = DragDropCell.Carrier.ToString("00000") + " (" + CLFClass.CarrierNameShort(DragDropCell.Carrier) + ")"
        FrmNewCell.lblCoordOld.Text = PosMouseF.Y.ToString("0.0000") + "°, " + PosMouseF.X.ToString("0.0000") + "°"
        FrmNewCell.lblCoordNew.Text = DragDropCell.CoordN.ToString("0.0000") + "°, " + DragDropCell.CoordE.ToString("0.0000") + "°"
        FrmNewCell.lblFileInfo.Text = "CLF File: " + DragDropCell.Carrier.ToString + "_man.clf"
        ' A missing name, or one starting with "unknown cell", is not copied into the dialog's
        ' name box.
        If IsNothing(DragDropCell.Name) = False AndAlso DragDropCell.Name.StartsWith("unknown cell") = False Then
            FrmNewCell.cmbCellInfo.Text = DragDropCell.Name
        End If

        DragDropActive = False
        Dim res As Windows.Forms.DialogResult
        ' Cancel stops here with only DragDropCell changed. OK appends the cell to
        ' "<carrier>_man.clf", merges it into KnownCells and redraws.
        res = FrmNewCell.ShowDialog()
        If res = Windows.Forms.DialogResult.Cancel Then Exit Sub

        LogToCLF(DragDropCell)
        AddtoKnownCells(DragDropCell)

        Aktualisieren()
        PictureBox1.Refresh()

        ' Puts the cell's CLF text on the clipboard as plain text.
        Clipboard.SetText(GSMMeasClass.CLF3Text(DragDropCell), TextDataFormat.Text)

    End Sub

    ''' <summary>
    ''' Captures the centre before the thumb moves, while Zoom still matches the grid; MouseUp
    ''' rebuilds around this point.
    ''' </summary>
    Private Sub trbZoom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trbZoom.MouseDown
        CenterPos = GetCenterLatLon()
    End Sub
    ''' <summary>
    ''' Applies the trackbar value only on release, so dragging the thumb fetches tiles once. It
    ''' uses the same tile math as the zoom keys.
    ''' </summary>
    Private Sub trbZoom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trbZoom.MouseUp
        If Zoom <> trbZoom.Value Then
            Dim Lat As Single
            Dim Lon As Single
            Dim GPSPosX As Single
            Dim GPSPosY As Single
            Dim PosX As Integer
            Dim PosY As Integer

            Zoom = trbZoom.Value

            Lat = CenterPos.Y
            Lon = CenterPos.X
            Dim y As Double = System.Math.Sin(Lat * Math.PI / 180)

            GPSPosX = ((Lon + 180) / 360 * 256 * System.Math.Pow(2, Zoom))
            GPSPosY = ((0.5 - System.Math.Log((1 + y) / (1 - y)) / (4 * System.Math.PI)) * 256 * System.Math.Pow(2, Zoom))
            PosX = Floor((GPSPosX) / 256) - 4
            PosY = Floor((GPSPosY) / 256) - 4

            SetTiles(PosX, PosY)
            SetCenterLatLon(Lat, Lon)
            PictureBox1.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Only updates the caption; a value changed without a mouse release does not reach Zoom.
    ''' </summary>
    Private Sub trbZoom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbZoom.ValueChanged
        boxZoom.Text = "Zoom: " + trbZoom.Value.ToString
    End Sub

    ''' <summary>
    ''' Each map-type button refetches the current grid for its letter. Work happens only for the
    ''' button becoming checked, not the one being cleared.
    ''' </summary>
    Private Sub rbnSat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnSat.CheckedChanged
        If rbnSat.Checked = True Then
            MapTypeStr = "a"
            SetTiles(Tile(0, 0).X, Tile(0, 0).Y)
            PictureBox1.Refresh()
        End If
    End Sub
    Private Sub rbnStreet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnStreet.CheckedChanged
        If rbnStreet.Checked = True Then
            MapTypeStr = "r"
            SetTiles(Tile(0, 0).X, Tile(0, 0).Y)
            PictureBox1.Refresh()
        End If
    End Sub
    Private Sub rbnHybrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnHybrid.CheckedChanged
        If rbnHybrid.Checked = True Then
            MapTypeStr = "h"
            SetTiles(Tile(0, 0).X, Tile(0, 0).Y)
            PictureBox1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Periodic redraw. The interval is forced to at least 10 s, so the 1 s set by the zoom keys
    ''' lasts one tick. The tick is skipped right after a drag or while Form1's status is frozen.
    ''' Otherwise the overlay is rebuilt and, with chkCenterGPS checked and a fix, the map
    ''' recentres, refetching all tiles. Errors are swallowed so the timer keeps running.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If Timer1.Interval < 10000 Then Timer1.Interval = 10000

            If DragDropActive = True Then
                DragDropActive = False
                Exit Sub
            End If

            If Form1.StatusFreeze = True Then
                Me.BackColor = Color.Red
                Exit Sub
            End If

            CenterPos = GetCenterLatLon()
            Aktualisieren()
            If chkCenterGPS.Checked And Form1.GPSInfo.Fix > 1 Then
                CenterMapLatLon(Form1.GPSInfo.Lat, Form1.GPSInfo.Lon)
            End If
            PictureBox1.Refresh()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows Form1's latest cell-change text and redraws the map when that change belongs to a
    ''' selected source.
    ''' </summary>
    Private Sub TimerFast_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFast.Tick
        Try
            If Form1.LastChangeID > 0 Then
                ' Only a change newer than one interval is handled: with a 500 ms interval, a
                ' change 300 ms old is shown and one 700 ms old is ignored. LastChangeID 1–8
                ' redraws only if that source's menu item is checked; any other ID just updates
                ' the label.
                If Now.Subtract(Form1.LastChangeTime).TotalMilliseconds < TimerFast.Interval Then
                    Dim Refresh As Boolean
                    Refresh = False
                    lblLastChange.Text = Form1.LastChangeText

                    If Form1.LastChangeID = 1 And Form1.Map1ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 2 And Form1.Map2ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 3 And Form1.Map3ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 4 And Form1.Map4ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 5 And Form1.Map5ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 6 And Form1.Map6ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 7 And Form1.Map7ToolStripMenuItem1.Checked = True Then Refresh = True
                    If Form1.LastChangeID = 8 And Form1.Map8ToolStripMenuItem1.Checked = True Then Refresh = True

                    If Refresh = True Then
                        Aktualisieren()
                        PictureBox1.Refresh()
                    End If

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

#Region "Functions"
    ''' <summary>
    ''' Inverse Mercator for a tile row plus pixel offset: yy = TileY + y/256 and x = (1 -
    ''' 2yy/2^zoom)π. The steps below form tanh(x) and then sinh(x), and atan(sinh(x)) is the
    ''' latitude in degrees. At zoom 10, yy = 512 gives x = 0 and latitude 0; row 0 gives x = π and
    ''' about 85.05°.
    ''' </summary>
    Function Mercator2Lat(ByVal TileY As Integer, ByVal y As Integer, ByVal zoom As Integer) As Single
        'z Sinus(x) = (e^x - 1) / (e^x + 1) und
        'z e^x = y
        Dim s As Single
        Dim ee As Integer = System.Math.Pow(2, zoom)
        Dim yy As Single = TileY + y / 256
        Dim x As Single = (1 - (2 * (yy) / (ee))) * Math.PI
        s = Exp(2 * x)

        s = (s - 1) / (s + 1)
        s = s / Math.Sqrt(1 - (s * s))

        Return (Math.Atan(s) / Math.PI) * 180

    End Function
    ''' <summary>
    ''' Forward Mercator to a fractional tile row at zoom Z: (1 - ψ/π)/2 × 2^Z with ψ =
    ''' 0.5·ln((1+sin φ)/(1-sin φ)). Latitude 0 at Z = 10 gives 0.5 × 1024 = 512. Inputs beyond ±90
    ''' are folded by 180 first, so 100 becomes -80.
    ''' </summary>
    Private Function getMercatorLatitude(ByVal lati As Double, ByVal Z As Integer) As Single
        Dim vR As Double
        Dim la As Double
        Dim pi As Double
        pi = Math.PI
        la = lati
        If (la > 90) Then
            la = la - 180
        End If
        If (la < -90) Then
            la = la + 180
        End If
        Dim d As Double = (pi * la / 180)
        vR = 0.5 * Math.Log((1 + Math.Sin(d)) / (1 - Math.Sin(d)))
        Dim rr As Double
        rr = Math.Pow(2, Z)
        Dim r As Single = ((1 - (vR / pi)) / 2 * rr)

        Return r

    End Function
    ''' <summary>
    ''' Builds the quadkey one digit per level, from the highest bit down: the digit is 1 for a set
    ''' X bit plus 2 for a set Y bit. For tx = 3, ty = 1, zl = 2: level 2 gives 1 and level 1 gives
    ''' 1 + 2 = 3, so the key is "13". Zoom 0 gives an empty key.
    ''' </summary>
    Private Function TileToQuadKey(ByVal tx As Integer, ByVal ty As Integer, ByVal zl As Integer) As String
        Dim sRet As String = ""
        For i As Integer = zl To 1 Step -1
            Dim digit As Integer
            digit = 0
            Dim mask As Integer = 1 << (i - 1)
            If (tx And mask) = mask Then
                digit += 1
            End If
            If (ty And mask) = mask Then
                digit += 2
            End If
            sRet += digit.ToString

        Next
        Return sRet
    End Function
    ''' <summary>
    ''' Deletes one cached tile at the path GetImage uses: Images\&lt;key length as two
    ''' digits&gt;\&lt;type&gt;\&lt;type&gt;&lt;quadkey&gt;&lt;ext&gt;. A missing file or a failed
    ''' delete is ignored.
    ''' </summary>
    Private Sub DeleteImage(ByVal quadkey As String, ByVal maptype As String)
        Dim imageFileName As String
        Dim imagedirA As String
        Dim Ext As String

        imagedirA = ImageDir + quadkey.Length.ToString("00") + "\" + maptype + "\"

        Ext = ".jpeg"
        If maptype.ToLower = "r" Then
            Ext = ".png"
        End If

        imageFileName = imagedirA + maptype + quadkey + Ext

        If System.IO.File.Exists(imageFileName) Then
            Try
                System.IO.File.Delete(imageFileName)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns a tile from the cache, or downloads it into the cache and returns it. It creates the
    ''' zoom and type folders on demand, and on any read or download failure returns the LoadError
    ''' resource instead of throwing.
    ''' </summary>
    Private Function GetImage(ByVal quadKey As String, ByVal maptype As String) As Bitmap
        Dim imageFileName As String
        Dim imagedirA As String
        Dim imagedirB As String
        Dim url As String
        Dim Ext As String

        imagedirB = ImageDir + quadKey.Length.ToString("00") + "\"
        imagedirA = ImageDir + quadKey.Length.ToString("00") + "\" + maptype + "\"

        If My.Computer.FileSystem.DirectoryExists(ImageDir) = False Then
            My.Computer.FileSystem.CreateDirectory(ImageDir)
        End If
        If My.Computer.FileSystem.DirectoryExists(imagedirB) = False Then
            My.Computer.FileSystem.CreateDirectory(imagedirB)
        End If
        If My.Computer.FileSystem.DirectoryExists(imagedirA) = False Then
            My.Computer.FileSystem.CreateDirectory(imagedirA)
        End If

        Ext = ".jpeg"

        If maptype.ToLower = "r" Then
            Ext = ".png"
        End If

        imageFileName = imagedirA + maptype + quadKey + Ext
        ' The host name starts with the map type letter and the quadkey's last digit, and the path
        ' repeats the cache file name.
        url = "http://" + maptype + Microsoft.VisualBasic.Right(quadKey, 1) + ".ortho.tiles.virtualearth.net/tiles/" + maptype + quadKey + Ext + "?g=45"

        Dim Bild As Bitmap
        Bild = New Bitmap(256, 256)

        Try
            ' The tile is read into memory, so its cache file stays free to be deleted
            ' (Ctrl+Shift+D) while the bitmap lives.
            Bild = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(imageFileName)))
        Catch ex As Exception
            Try
                ' A 3 s timeout bounds each download; the file is then read back from disk the
                ' same way as a cached one.
                Dim webClient As New CGWebClient()
                webClient.Timeout = 3000
                webClient.DownloadFile(url, imageFileName)
                Bild = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(imageFileName)))
            Catch ex2 As Exception
                Bild = My.Resources.LoadError
            End Try

        End Try
        Application.DoEvents()
        Return Bild
    End Function
    ''' <summary>
    ''' Moves the grid origin to (TileX, TileY) and synchronously fetches all 64 tiles at the
    ''' current Zoom and map type; the caller repaints afterwards.
    ''' </summary>
    Private Sub SetTiles(ByVal TileX As Integer, ByVal TileY As Integer)
        ' Leaves the grid untouched when either coordinate is -1, 0 or 1; this makes the
        ' radio-button calls during Load, with Tile(0,0) still (0,0), do nothing.
        If Math.Abs(TileX) < 2 Or Math.Abs(TileY) < 2 Then Exit Sub
        ' Timer1 stays off during the 64 fetches, so no tick rebuilds or repaints a half-filled
        ' grid.
        Timer1.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim X, Y As Integer
        For X = 0 To 7
            For Y = 0 To 7
                Tile(X, Y).X = X + TileX
                Tile(X, Y).Y = Y + TileY
                Pic(X, Y) = GetImage(TileToQuadKey(Tile(X, Y).X, Tile(X, Y).Y, Zoom), MapTypeStr)

            Next
        Next
        Me.Cursor = Cursors.Default
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Converts the position to a grid pixel with the current origin and zoom, then scrolls the box
    ''' so that pixel sits in the panel centre.
    ''' </summary>
    Private Sub SetCenterLatLon(ByVal Lat As Single, ByVal Lon As Single)
        Dim P As Point
        Dim PX As Integer

        PX = GetXYfromLatLong(Lat, Lon).X
        P = New Point(PX, GetXYfromLatLong(Lat, Lon).Y)
        SetCenterXY(P.X, P.Y)

    End Sub
    ''' <summary>
    ''' Scrolls the box so picture pixel (X, Y) lands in the middle of Panel1. With Panel1.Width 800
    ''' and X = 1100, Left = 400 - 1100 = -700.
    ''' </summary>
    Private Sub SetCenterXY(ByVal X As Integer, ByVal Y As Integer)
        Dim nX As Integer = 0
        Dim nY As Integer = 0
        ' A point outside the box falls back to its middle, 1024 for a 2048-px box.
        If (X < 1) Or (X > PictureBox1.Width) Then X = PictureBox1.Width / 2
        If (Y < 1) Or (Y > PictureBox1.Height) Then Y = PictureBox1.Height / 2

        nX = (Panel1.Width / 2) - X
        nY = (Panel1.Height / 2) - Y
        ' Offsets are clamped to 0 or less, so the box never starts right of or below the panel's
        ' top-left corner; near that edge the point ends up off-centre.
        If nX > 0 Then nX = 0
        If nY > 0 Then nY = 0
        PictureBox1.Left = nX
        PictureBox1.Top = nY
    End Sub
    ''' <summary>
    ''' Inverse of SetCenterXY: the picture pixel under the panel centre. With Left = -700 and width
    ''' 800 it gives 400 + 700 = 1100.
    ''' </summary>
    Private Function GetCenterXY() As Point
        Dim B As New Point
        B.X = (Panel1.Width / 2) - PictureBox1.Left
        B.Y = (Panel1.Height / 2) - PictureBox1.Top
        Return B
    End Function
    ''' <summary>
    ''' Converts the panel centre to longitude/latitude through Tile(0,0). At zoom 10 with origin
    ''' 508 and centre pixel 1024, longitude = 360 × (508 + 4)/1024 - 180 = 0.
    ''' </summary>
    Private Function GetCenterLatLon() As PointF
        Dim P As PointF
        P = LatLonFromTile(Tile(0, 0).X, Tile(0, 0).Y)
        Dim CC As Point = GetCenterXY()
        Return LatLonFromTile(Tile(0, 0).X, CC.X, Tile(0, 0).Y, CC.Y)

    End Function
    ''' <summary>
    ''' Average longitude per pixel across the grid. At zoom 10 one tile spans 360/1024 =
    ''' 0.3515625°, so 8 tiles span 2.8125°, which is about 0.001373° per pixel. Longitude is linear
    ''' in Mercator, so this is exact for every column.
    ''' </summary>
    Private Function DegPerPixelX() As Double
        Dim TilesXZoom As Double
        TilesXZoom = 360 * (Tile(TileMax.X, TileMax.Y).X + 1) / System.Math.Pow(2, Zoom) - 180
        Dim TilesXZoomb As Double
        TilesXZoomb = 360 * Tile(0, 0).X / System.Math.Pow(2, Zoom) - 180
        Dim DegPerTileX As Double = TilesXZoom - TilesXZoomb
        Return DegPerTileX / ((TileMax.X + 1) * 256)
    End Function
    ''' <summary>
    ''' Average latitude per pixel over the grid height. Mercator spacing is not uniform in
    ''' latitude, so this is only a mean over the 8 rows.
    ''' </summary>
    Private Function DegPerPixelY() As Double
        Dim MercatorLatTop, MercatorLatBottom As Double
        MercatorLatTop = Mercator2Lat(Tile(0, 0).Y, 0, Zoom)
        MercatorLatBottom = Mercator2Lat(Tile(TileMax.X, TileMax.Y).Y + 1, 0, Zoom)
        Dim MercatorLatDeg As Double = MercatorLatTop - MercatorLatBottom
        Return MercatorLatDeg / ((TileMax.Y + 1) * 256)
    End Function
    ''' <summary>
    ''' Longitude and latitude of a tile's top-left corner at the current Zoom, returned as X =
    ''' longitude, Y = latitude.
    ''' </summary>
    Private Function LatLonFromTile(ByVal TX As Integer, ByVal TY As Integer) As PointF
        Dim LonDeg As Single = (360 * TX) / System.Math.Pow(2, Zoom) - 180
        Return New PointF(LonDeg, Mercator2Lat(TY, 0, Zoom))
    End Function
    ''' <summary>
    ''' Same, with a pixel offset inside the tile grid: longitude = 360 × (TX + OffsetX/256)/2^Zoom
    ''' - 180. The offset may exceed 256, so a whole-grid pixel works with Tile(0,0).
    ''' </summary>
    Private Function LatLonFromTile(ByVal TX As Integer, ByVal OffsetX As Integer, ByVal TY As Integer, ByVal OffsetY As Integer) As PointF
        Dim TileSize As Integer = 256
        Dim LonDeg As Single = ((360 * (TX + OffsetX / TileSize)) / System.Math.Pow(2, Zoom)) - 180
        Return New PointF(LonDeg, Mercator2Lat(TY, OffsetY, Zoom))
    End Function
    ''' <summary>
    ''' Maps a position to a pixel in the tile grid. X is (lon - grid left edge)/DegPerPixelX, and Y
    ''' is (Mercator row - Tile(0,0).Y) × 256. At zoom 10 with origin 508, longitude 0 gives
    ''' 1.40625/0.001373 ≈ 1024, and latitude 0 gives row 512, so (512 - 508) × 256 = 1024.
    ''' </summary>
    Private Function GetXYfromLatLong(ByVal lat As Single, ByVal lon As Single) As Point
        Dim PointX As Integer = 0
        Dim PointY As Integer = 0

        Dim StartTileXYLonLat As PointF = LatLonFromTile(Tile(0, 0).X, Tile(0, 0).Y)
        Dim DegPerPixXRaw As Double = DegPerPixelX()
        ' When the degree step is zero, every position maps to (1, 1) instead of dividing by zero.
        If DegPerPixXRaw = 0 Then
            Return New Point(1, 1)
        End If

        PointX = (lon - StartTileXYLonLat.X) / DegPerPixelX()
        PointY = (getMercatorLatitude(lat, Zoom) - Tile(0, 0).Y) * 256

        Return New Point(PointX, PointY)
    End Function
    ''' <summary>
    ''' Returns the colour slot for a cell: the slot already holding the same carrier, CID and LAC,
    ''' else the first free slot, which is filled with the cell's data. It returns -1 when
    ''' chkHideKnown hides a known cell or when all 12 slots hold other cells.
    ''' </summary>
    Private Function FindFreesSlot(ByVal Cell As GSMMeasClass) As Integer
        If chkHideKnown.Checked = True AndAlso CLFClassVal.GetKnownCell(Cell.CID, Cell.LAC, Cell.Carrier, Form1.KnownCells) IsNot Nothing Then
            Return -1
        End If
        For i As Integer = 1 To UBound(CellsDone)
            If ((Cell.Carrier = CellsDone(i).Carrier) And (Cell.CID = CellsDone(i).CID) And (Cell.LAC = CellsDone(i).LAC)) Then
                Return i
            End If
            ' Slots fill in order, and the first match or free slot ends the scan; a cell later in
            ' the table is never reached past a free slot.
            If CellsDone(i).CID = 0 And CellsDone(i).LAC = 0 Then
                CellsDone(i).Carrier = Cell.Carrier
                CellsDone(i).CID = Cell.CID
                CellsDone(i).LAC = Cell.LAC
                CellsDone(i).RNC = Cell.RNC
                CellsDone(i).Name = Cell.Name
                CellsDone(i).Channel = Cell.Channel
                ' With chkKnownAsGrey checked, a known cell with a positive stored latitude gets a
                ' grey whose level grows with the slot: slot 3 gives 120, 120, 120.
                If chkKnownAsGrey.Checked = True AndAlso CLFClassVal.GetKnownCell(Cell.CID, Cell.LAC, Cell.Carrier, Form1.KnownCells) IsNot Nothing Then
                    If CLFClassVal.GetKnownCell(Cell.CID, Cell.LAC, Cell.Carrier, Form1.KnownCells).CoordN > 0 Then
                        CellColors(i) = Color.FromArgb(i * 10 + 90, i * 10 + 90, i * 10 + 90)
                    End If
                End If

                Return i
            End If
        Next
        Return -1

    End Function

    ''' <summary>
    ''' Rebuilds the grid so the given position falls in tile column and row 4, then scrolls it to
    ''' the panel centre. (0, 0) is treated as "no position" and ignored.
    ''' </summary>
    Public Sub CenterMapLatLon(ByVal Latitude As Single, ByVal Longitude As Single)
        Dim X As Single
        Dim Y As Single
        If Latitude = 0 And Longitude = 0 Then Exit Sub

        Dim lat As Double = Math.Sin((Latitude * Math.PI) / 180.0)

        X = (((Longitude + 180.0) / 360.0) * 256 * (2 ^ Zoom))
        Y = ((0.5 - Math.Log((1 + lat) / (1 - lat)) / (4 * Math.PI)) * 256 * 2 ^ Zoom)
        Dim PosX As Integer = Floor(X / 256) - 4
        Dim PosY As Integer = Floor(Y / 256) - 4

        SetTiles(PosX, PosY)
        SetCenterLatLon(Latitude, Longitude)
        PictureBox1.Refresh()

    End Sub
    ''' <summary>
    ''' Fills the cache for a latitude/longitude box at the given zoom, which shadows the field,
    ''' without touching the visible grid. It shows "n/total" progress in lblLastChange and lets the
    ''' UI process messages once per column.
    ''' </summary>
    Public Sub DownloadTiles(ByVal LatStart As Single, ByVal LatEnd As Single, ByVal LonStart As Single, ByVal LonEnd As Single, ByVal Zoom As Integer)

        Dim lat As Double = Math.Sin((LatStart * Math.PI) / 180.0)
        Dim lat1 As Double = Math.Sin((LatEnd * Math.PI) / 180.0)

        Dim xMin As Single = (((LonStart + 180.0) / 360.0) * 256 * (2 ^ Zoom))
        Dim xMax As Single = (((LonEnd + 180.0) / 360.0) * 256 * (2 ^ Zoom))
        Dim yMin As Single
        Dim yMax As Single
        yMin = ((0.5 - Math.Log((1 + lat) / (1 - lat)) / (4 * Math.PI)) * 256 * 2 ^ Zoom)
        yMax = ((0.5 - Math.Log((1 + lat1) / (1 - lat1)) / (4 * Math.PI)) * 256 * 2 ^ Zoom)
        Dim xTMin As Integer = Floor((xMin) / 256)
        Dim xTMax As Integer
        Dim yTMin As Integer = Floor((yMin) / 256)
        Dim yTMax As Integer
        ' The +1 adds one extra column and row past the last tile that contains the box's far
        ' edge.
        xTMax = Floor((xMax) / 256) + 1
        yTMax = Floor((yMax) / 256) + 1

        Dim Anzahl As Integer
        Dim CC As Integer

        ' Total fetch count for the progress label; both ranges are inclusive.
        Anzahl = (xTMax - xTMin + 1) * (yTMax - yTMin + 1)
        CC = 0
        grpLastChange.Text = "Downloading Z=" + Zoom.ToString + "..."

        For X1 As Integer = xTMin To xTMax

            grpLastChange.Refresh()
            Application.DoEvents()
            For Y1 As Integer = yTMin To yTMax
                CC = CC + 1
                lblLastChange.Text = CC.ToString + "/" + Anzahl.ToString
                lblLastChange.Refresh()
                Dim quad1 As String = TileToQuadKey(X1, Y1, Zoom)
                ' Only caches the tile; the grid on screen keeps its own.
                GetImage(quad1, MapTypeStr)

            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the overlay from Form1's data. It clears MapColl, the slots and the palette, then
    ''' adds sites, the selected measurement histories, CBCells and known cells that fall inside the
    ''' grid, then updates the twelve slot labels and repaints. Any exception leaves whatever was
    ''' built so far.
    ''' </summary>
    Public Sub Aktualisieren()
        Try
            Dim CellQual As GSMMeasClass
            Dim LcPunktStelle As Integer
            Dim LcTextstelle As PointF
            Dim LcKonstBox1Point As PointF

            MapColl.Clear()

            ' Bottom-left (column 0, row 8) and top-right (column 8, row 0) corners of the grid,
            ' the bounds IsWithin checks against.
            LcTextstelle = LatLonFromTile(Tile(0, 0).X, Tile(0, 0).Y + 8)
            LcKonstBox1Point = LatLonFromTile(Tile(0, 0).X + 8, Tile(0, 0).Y)
            For i As Integer = 1 To UBound(CellsDone)
                CellsDone(i).CID = 0
                CellsDone(i).LAC = 0
                CellsDone(i).Carrier = 0
            Next
            For x As Integer = 0 To UBound(CellColors)
                CellColors(x) = CellColorsB(x)
            Next

            Me.BackColor = Color.FromKnownColor(KnownColor.Control)
            Application.DoEvents()
            'Standorte
            For i As Integer = 1 To Form1.StC
                If Form1.Standorte(i) IsNot Nothing Then
                    If (Form1.Standorte(i).Lat <> 0 And Form1.Standorte(i).Lon <> 0) Then
                        CellQual = New GSMMeasClass
                        CellQual.Lat = Form1.Standorte(i).Lat
                        CellQual.Lon = Form1.Standorte(i).Lon
                        CellQual.SigRSSI = -89
                        CellQual.SigQual = -2
                        MapColl.Add(CellQual)
                    End If
                End If
            Next

            Dim ZielCnt As Integer
            If Form1.Map1ToolStripMenuItem1.Checked Then

                ' FindFreesSlot runs before the view check, so a cell outside the grid still takes
                ' a slot and a label; only its dot is limited to the view. Every measurement of
                ' one cell gets the same slot and colour, and SigQual carries that slot number to
                ' Paint.
                For ZielCnt = 1 To Form1.Com1HistoryFull.Count()
                    CellQual = Form1.Com1HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)

                    If LcPunktStelle > 0 Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map2ToolStripMenuItem1.Checked Then

                For ZielCnt = 1 To Form1.Com2HistoryFull.Count()
                    CellQual = Form1.Com2HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map3ToolStripMenuItem1.Checked Then

                For ZielCnt = 1 To Form1.Com3HistoryFull.Count()
                    CellQual = Form1.Com3HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map4ToolStripMenuItem1.Checked Then

                For ZielCnt = 1 To Form1.Com4HistoryFull.Count()
                    CellQual = Form1.Com4HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map5ToolStripMenuItem1.Checked Then
                For ZielCnt = 1 To Form1.Com5HistoryFull.Count()
                    CellQual = Form1.Com5HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map6ToolStripMenuItem1.Checked Then
                For ZielCnt = 1 To Form1.Com6HistoryFull.Count()
                    CellQual = Form1.Com6HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map7ToolStripMenuItem1.Checked Then

                For ZielCnt = 1 To Form1.Com7HistoryFull.Count()
                    CellQual = Form1.Com7HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.Map8ToolStripMenuItem1.Checked Then

                For ZielCnt = 1 To Form1.Com8HistoryFull.Count()
                    CellQual = Form1.Com8HistoryFull(ZielCnt)
                    LcPunktStelle = FindFreesSlot(CellQual)
                    If (LcPunktStelle > 0) Then
                        If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            CellQual.SigQual = LcPunktStelle
                            MapColl.Add(CellQual)
                        End If
                    End If
                Next ZielCnt
            End If
            If Form1.MapNCellsToolStripMenuItem1.Checked Then

                ' Neighbour-cell entries are used only with RSSI above the NCellMapMin setting,
                ' before they can claim a slot.
                For ZielCnt = 1 To Form1.NCellHistory.Count()
                    CellQual = Form1.NCellHistory(ZielCnt)
                    If CellQual.SigRSSI > My.Settings.NCellMapMin Then
                        LcPunktStelle = FindFreesSlot(CellQual)
                        If (LcPunktStelle > 0) Then
                            If IsWithin(New PointF(CellQual.Lon, CellQual.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                                CellQual.SigQual = LcPunktStelle
                                MapColl.Add(CellQual)
                            End If
                        End If
                    End If

                Next ZielCnt
            End If
            Application.DoEvents()

            ' CBCells entries with both coordinates set become SigQual -4 points (RSSI -70, 24 px)
            ' with CID, LAC and name for the caption; they take no slot.
            For i As Integer = LBound(Form1.CBCells) To UBound(Form1.CBCells)
                If Form1.CBCells(i) IsNot Nothing Then
                    If (Form1.CBCells(i).CoordN <> 0 And Form1.CBCells(i).CoordE <> 0) Then

                        Dim p As GSMMeasClass
                        p = New GSMMeasClass

                        p.Lat = Form1.CBCells(i).CoordN
                        p.Lon = Form1.CBCells(i).CoordE
                        p.LAC = Form1.CBCells(i).LAC
                        p.CID = Form1.CBCells(i).CID
                        p.Name = Form1.CBCells(i).Name
                        p.SigRSSI = -70
                        p.SigQual = -4
                        p.Carrier = Form1.CBCells(i).Carrier

                        If IsWithin(New PointF(p.Lon, p.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            MapColl.Add(p)
                        End If
                    End If
                End If
            Next

            ' Known cells with both coordinates set become SigQual 0 points (RSSI -60, 30 px)
            ' coloured by carrier; they take no slot.
            For i As Integer = LBound(Form1.KnownCells) To UBound(Form1.KnownCells)
                If Form1.KnownCells(i) IsNot Nothing Then
                    If (Form1.KnownCells(i).CoordN <> 0 And Form1.KnownCells(i).CoordE <> 0) Then

                        Dim p As GSMMeasClass
                        p = New GSMMeasClass

                        p.Lat = Form1.KnownCells(i).CoordN
                        p.Lon = Form1.KnownCells(i).CoordE
                        p.SigRSSI = -60
                        p.SigQual = 0
                        p.Carrier = Form1.KnownCells(i).Carrier

                        If IsWithin(New PointF(p.Lon, p.Lat), LcTextstelle.Y, LcKonstBox1Point.Y, LcTextstelle.X, LcKonstBox1Point.X) Then
                            MapColl.Add(p)
                        End If


                    End If
                End If
            Next

            ' Label i shows slot i as "CID:LAC (carrier)" on its colour, or is blanked when the
            ' slot is empty.
            For i As Integer = 1 To CellIDColl.Count
                Dim LabelX As Label

                LabelX = CellIDColl(i)

                If ((CellsDone(i).CID > 0) And (CellsDone(i).LAC > 0)) Then

                    LabelX.Text = CellsDone(i).CID.ToString("00000") + ":" + CellsDone(i).LAC.ToString + " (" + CLFClass.CarrierNameShort(CellsDone(i).Carrier) + ")"
                    LabelX.BackColor = CellColors(i)
                    ' ToWin32 packs colours as 0x00BBGGRR, so the masks read red, green and blue.
                    ' The text turns white when R+G+B is below 255 or all three channels are below
                    ' 111. Slot grey 100, 100, 100 sums to 300 but passes the second test, so it
                    ' gets white text; the blue slot (20, 20, 255) keeps black.
                    If (((ColorTranslator.ToWin32(LabelX.BackColor) And 255) + ((ColorTranslator.ToWin32(LabelX.BackColor) >> 8) And 255) + ((ColorTranslator.ToWin32(LabelX.BackColor) >> 16) And 255)) < 255) Then
                        LabelX.ForeColor = Color.White
                    Else
                        LabelX.ForeColor = Color.Black

                    End If
                    If ((((ColorTranslator.ToWin32(LabelX.BackColor) And 255) < 111) And ((ColorTranslator.ToWin32(LabelX.BackColor) >> 8 And 255) < 111) And ((ColorTranslator.ToWin32(LabelX.BackColor) >> 16 And 255) < 111))) Then
                        LabelX.ForeColor = Color.White

                    End If
                Else
                    LabelX.Text = ""
                    LabelX.ForeColor = Color.Black
                    LabelX.BackColor = Color.FromKnownColor(KnownColor.Control)
                End If


            Next
            PictureBox1.Refresh()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Stores window state, position, centre, toggles, zoom and map type. Size is stored only in
    ''' the normal state, so a maximized window does not overwrite the restored size.
    ''' </summary>
    Private Sub SettingsSaveMap()
        My.Settings.MapFormWindow = Me.WindowState
        If WindowState = FormWindowState.Normal Then
            My.Settings.MapFormHeight = Me.Height
            My.Settings.MapFormWidth = Me.Width
        End If
        My.Settings.MapFormLastPosition = Me.Location
        My.Settings.MapCenterX = GetCenterLatLon.X
        My.Settings.MapCenterY = GetCenterLatLon.Y
        My.Settings.MapCenterGPS = chkCenterGPS.Checked
        My.Settings.MapKnownGrey = chkKnownAsGrey.Checked
        My.Settings.MapHideKnown = chkHideKnown.Checked
        My.Settings.MapZoom = Zoom
        My.Settings.MapType = MapTypeStr

        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Restores window and view settings. Setting the checkboxes and radio buttons fires their
    ''' handlers, so those handlers run here before Load fetches the real grid.
    ''' </summary>
    Private Sub SettingsLoadMap()

        WindowState = My.Settings.MapFormWindow
        Me.Height = My.Settings.MapFormHeight
        Me.Width = My.Settings.MapFormWidth

        ' X = -1 means no saved position: the default location is kept and stored.
        If My.Settings.MapFormLastPosition.X = -1 Then
            My.Settings.MapFormLastPosition = Me.Location
        Else
            Me.Location = My.Settings.MapFormLastPosition
        End If
        Zoom = My.Settings.MapZoom
        trbZoom.Value = Zoom
        boxZoom.Text = "Zoom: " + trbZoom.Value.ToString
        chkCenterGPS.Checked = My.Settings.MapCenterGPS
        chkKnownAsGrey.Checked = My.Settings.MapKnownGrey
        chkHideKnown.Checked = My.Settings.MapHideKnown

        MapTypeStr = My.Settings.MapType
        If MapTypeStr = "h" Then rbnHybrid.Checked = True
        If MapTypeStr = "a" Then rbnSat.Checked = True
        If MapTypeStr = "r" Then rbnStreet.Checked = True

        CenterPos.X = My.Settings.MapCenterX
        CenterPos.Y = My.Settings.MapCenterY

        ' From here on Paint draws; the grid is filled by Load's CenterMapLatLon call.
        Geladen = 1
    End Sub

    ''' <summary>
    ''' Appends one CLF line for the cell, only when CID and Carrier are positive. The default file
    ''' "&lt;carrier&gt;_man.clf" is a relative path, so it lands in the process's current
    ''' directory. Write errors go to Form1's status label in red instead of throwing.
    ''' </summary>
    Private Sub LogToCLF(ByVal CLF As CLFClassVal, Optional ByVal FileName As String = Nothing)
        If (CLF.CID > 0 And CLF.Carrier > 0) Then
            Dim Extension As String = "_man"

            If IsNothing(FileName) Then
                FileName = CLF.Carrier.ToString + Extension + ".clf"
            End If

            Dim CLFLogStream As StreamWriter
            Try
                CLFLogStream = New StreamWriter(FileName, True)

                CLFLogStream.WriteLine(CLFClassVal.CLF3CLF(CLF))
                CLFLogStream.Close()
            Catch ex As Exception
                Form1.StatusLabel2.Text = "MapLogCLF:" + ex.Message
                Form1.StatusLabel2.BackColor = Color.Red
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Linear merge into Form1.KnownCells over indices 1 to KC: a match on CID, LAC, RNC and
    ''' carrier updates the name and coordinates; otherwise the cell is appended at KC + 1 and KC
    ''' grows.
    ''' </summary>
    Public Sub AddtoKnownCellsOLD(ByVal Cell As CLFClass)
        Dim FoundC As Boolean = False

        'Doppelte vermeiden
        For i As Integer = 1 To Form1.KC
            If Form1.KnownCells(i) IsNot Nothing Then
                If Form1.KnownCells(i).CID = Cell.CID And Form1.KnownCells(i).LAC = Cell.LAC And Form1.KnownCells(i).RNC = Cell.RNC And Form1.KnownCells(i).Carrier = Cell.Carrier Then
                    FoundC = True
                    Form1.KnownCells(i).Name = Cell.Name
                    Form1.KnownCells(i).CoordN = Cell.CoordN
                    Form1.KnownCells(i).CoordE = Cell.CoordE
                    Exit For
                End If
            End If

        Next

        If FoundC = False Then
            Form1.KC = Form1.KC + 1
            Form1.KnownCells(Form1.KC) = New CLFClassVal
            Form1.KnownCells(Form1.KC).CID = Cell.CID
            Form1.KnownCells(Form1.KC).LAC = Cell.LAC
            Form1.KnownCells(Form1.KC).RNC = Cell.RNC
            Form1.KnownCells(Form1.KC).Carrier = Cell.Carrier
            Form1.KnownCells(Form1.KC).Name = Cell.Name
            Form1.KnownCells(Form1.KC).CoordN = Cell.CoordN
            Form1.KnownCells(Form1.KC).CoordE = Cell.CoordE


        End If
    End Sub

    ''' <summary>
    ''' Sorted merge into Form1.KnownCells. It relies on the array already being sorted by
    ''' CLFClassVal's own ordering, since BinarySearch and Sort both use it.
    ''' </summary>
    Public Sub AddtoKnownCells(ByVal Cell As CLFClassVal)

        Dim FoundC As Boolean = False
        Dim Pos As Integer

        ' A negative result means no equal entry: the new cell is written into index 0, the whole
        ' array is re-sorted so it moves into order, and Form1's lower and upper bounds are
        ' recomputed. A found entry only gets new name and coordinates; RNC and channel stay.
        Pos = Array.BinarySearch(Form1.KnownCells, Cell)
        If Pos < 0 Then
            Form1.KnownCells(0) = New CLFClassVal
            Form1.KnownCells(0).CID = Cell.CID
            Form1.KnownCells(0).LAC = Cell.LAC
            Form1.KnownCells(0).RNC = Cell.RNC
            Form1.KnownCells(0).Carrier = Cell.Carrier
            Form1.KnownCells(0).Name = Cell.Name
            Form1.KnownCells(0).Channel = Cell.Channel
            Form1.KnownCells(0).CoordN = Cell.CoordN
            Form1.KnownCells(0).CoordE = Cell.CoordE
            Array.Sort(Form1.KnownCells)
            Form1.KCl = Form1.GetLower(Form1.KnownCells)
            Form1.KCu = Form1.GetUpper(Form1.KnownCells)

        Else
            Form1.KnownCells(Pos).Name = Cell.Name
            Form1.KnownCells(Pos).CoordN = Cell.CoordN
            Form1.KnownCells(Pos).CoordE = Cell.CoordE

        End If

    End Sub
    ''' <summary>
    ''' Linear search from the second index on, matching CID, carrier and LAC, that returns the
    ''' first index found. Both "not found" and an exception (Nothing, which is 0 for an Integer)
    ''' yield 0, and index 0 is never searched, so 0 always means no match.
    ''' </summary>
    Public Shared Function GetKnownCellID(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClassVal) As Integer
        For n = LBound(Cells) + 1 To UBound(Cells)
            Try
                If Cells(n).CID = CID And Cells(n).Carrier = Carrier And Cells(n).LAC = LAC Then Return n
            Catch ex As Exception
                Return Nothing
            End Try

        Next
        Return 0
    End Function

    ''' <summary>
    ''' True when P (X = longitude, Y = latitude) lies between the two longitudes and between the
    ''' two latitudes, edges included. Each bound pair may come in either order, since a point is
    ''' rejected only when it is beyond both values on one axis.
    ''' </summary>
    Private Function IsWithin(ByVal P As PointF, ByVal Lat1 As Single, ByVal Lat2 As Single, ByVal Lon1 As Single, ByVal Lon2 As Single) As Boolean

        If P.X > Lon1 And P.X > Lon2 Then Return (False)
        If P.X < Lon1 And P.X < Lon2 Then Return (False)
        If P.Y > Lat1 And P.Y > Lat2 Then Return (False)
        If P.Y < Lat1 And P.Y < Lat2 Then Return (False)
        Return (True)
    End Function


#End Region

    ''' <summary>
    ''' Only the first slot label restores the default cursor on left-button release.
    ''' </summary>
    Private Sub lblCID1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCID1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
