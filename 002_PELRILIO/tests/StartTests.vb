' The start, the menus and the windows they open.
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Work holds RNC.txt, Standorte.txt and Update.txt. Clf holds the cell files and is passed to
    ''' Start with a trailing slash.
    ''' </summary>
    Private ReadOnly Work As String = NewDir()
    Private ReadOnly Clf As String = NewDir()

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    Private Function StartWithFiles() As Form1
        ' Covers the CLF line forms: plain decimals with N/E prefixes; 0x hex with S/W prefixes
        ' giving negative coordinates; a line commented out with "/"; a non-numeric CID; a line
        ' with too few fields; and the old format of hex digits, carrier, a tab and the name.
        Write(Clf, "a.clf",
              "26202;12342;1234;0;N 50.5;E 8.25;-1;Hill Site;0",
              "26202;0x3039;0x04D2;0x10;S 1.5;W 2.5;-1;Hex Site;0",
              "/26202;11111;1234;0;50;8;-1;Comment;0",
              "26202;abc;1234;0;50;8;-1;Bad Number;0",
              "26201;22222;1;0;50;8;-1;Too few",
              "04D2004226201" & vbTab & "Old Format Cell")
        Write(Clf, "b.clf", "26203;00100;00200;00000;52.00000;13.00000;-1;Other;0")
        ' Only .clf files are read, so this cell stays unknown.
        Write(Clf, "ignored.txt", "26203;00101;00200;00000;52.00000;13.00000;-1;Not Read;0")
        ' The "/" line is a comment, so LAC 1 has no RNC and GetRNC returns 0.
        Write(Work, "RNC.txt", "26202;1234;17", "26202;99;5", "26201;1234;0", "/26202;1;1")
        ' The duplicate Tower line, the latitude 95 line and the commented line all leave StC at
        ' 1.
        Write(Work, "Standorte.txt", "50.1" & vbTab & "8.2" & vbTab & "Tower", "50.1" & vbTab & "8.2" & vbTab & "Tower", "95" & vbTab & "8", "/50" & vbTab & "8")
        Return Start(Work, Clf & "/")
    End Function

    <Fact>
    Public Sub StartLoadsCellsRncsAndSites()
        Dim f As Form1 = StartWithFiles()
        ' Four good lines; the one with a bad number is not counted.
        Assert.Equal("4 cells loaded", f.StatusLabel1.Text)
        Assert.Equal("Hill Site", CLFClassVal.CellName(12342, 1234, 26202, f.KnownCells))
        Dim hex As CLFClassVal = CLFClassVal.GetKnownCell(12345, 1234, 26202, f.KnownCells)
        ' 0x3039 = 12345 and 0x04D2 = 1234 find the cell. 0x10 gives RNC 16, and the S and W
        ' prefixes make the coordinates negative.
        Assert.Equal(Tuple.Create(16, -1.5F, -2.5F), Tuple.Create(hex.RNC, hex.CoordN, hex.CoordE))
        ' In the old format the first four hex digits are the CID (04D2) and the next four the LAC
        ' (0042), followed by the carrier. This line has no coordinates, so they are 0.
        Dim old As CLFClassVal = CLFClassVal.GetKnownCell(&H4D2, &H42, 26201, f.KnownCells)
        Assert.Equal(Tuple.Create("Old Format Cell", 0.0F), Tuple.Create(old.Name, old.CoordN))
        Assert.Equal("", CLFClassVal.CellName(101, 200, 26203, f.KnownCells))
        ' The guess by carrier and CID reaches the first and the last loaded entry.
        Assert.Equal("Old Format Cell", CLFClassVal.FindXCIDname("2620101234", f.KnownCells, f.KCl, f.KCu))
        Assert.Equal("Other", CLFClassVal.FindXCIDname("2620300100", f.KnownCells, f.KCl, f.KCu))
        Assert.Equal("", CLFClassVal.FindXCIDname("2620300101", f.KnownCells, f.KCl, f.KCu))
        Assert.Equal(17, RNCClass.GetRNC(1234, 26202, Form1.RNCs))
        Assert.Equal(0, RNCClass.GetRNC(1, 26202, Form1.RNCs))
        Assert.Equal(1, Form1.StC)
        Assert.Equal("Tower", Form1.Standorte(1).Comment)
        Assert.Equal("PELRILIO 1.0.0(0)", f.Text)
    End Sub

    <Fact>
    Public Sub StartWithoutFilesStillOpens()
        ' Nothing has been written to Clf, so the list is empty and KCu is -1.
        Dim f As Form1 = Start(Work, Clf & "/")
        Assert.Equal("0 cells loaded", f.StatusLabel1.Text)
        Assert.True(f.Visible)
        Assert.Equal(-1, f.KCu)
        Assert.Equal("", CLFClassVal.FindXCIDname("2620212342", f.KnownCells, f.KCl, f.KCu))
    End Sub

    <Fact>
    Public Sub LoadCellInfoReplacesTheKnownCells()
        Dim f As Form1 = StartWithFiles()
        Dim other As String = NewDir()
        Write(other, "c.clf", "26207;00777;00001;00000;48.00000;11.00000;-1;Other Folder;0")
        ' The dialog handler below confirms this folder. The load replaces the list rather than
        ' adding to it, leaving one entry, so KCl equals KCu.
        Settings.CLFDir = other
        WhenOpen(Function(d) d.Text.Contains("Folder"), Sub(d) AllControls(d).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        f.LoadCellInfoToolStripMenuItem.PerformClick()
        Assert.Equal("1 cells loaded", f.StatusLabel1.Text)
        Assert.Equal("Other Folder", CLFClassVal.CellName(777, 1, 26207, f.KnownCells))
        Assert.Equal("", CLFClassVal.CellName(12342, 1234, 26202, f.KnownCells))
        Assert.Equal(f.KCl, f.KCu)
    End Sub

    <Fact>
    Public Sub ViewRowsKeysAndOffset()
        Dim f As Form1 = StartWithFiles()
        Dim shown As Boolean = Settings.Com5Visible
        Key(f, Keys.F5)
        Assert.Equal(Not shown, f.Phone5ToolStripMenuItem.Checked)
        ' F5 toggles the phone 5 row. A row that was shown becomes Absolute-sized, which hides it,
        ' and the second F5 restores the setting.
        Assert.Equal(If(shown, SizeType.Absolute, SizeType.Percent), f.tblForm.RowStyles(5).SizeType)
        Key(f, Keys.F5)
        f.GPSToolStripMenuItem.PerformClick()
        Assert.Equal(f.GPSToolStripMenuItem.Checked, Settings.GPSVisible)
        ' Clicking twice leaves the GPS setting as it was.
        f.GPSToolStripMenuItem.PerformClick()
        Dim offset As Integer = Settings.HeightOffset
        Key(f, Keys.Oemplus Or Keys.Shift)
        ' Shift+Plus adds 5 to HeightOffset, and row 9 takes that height.
        Assert.Equal(offset + 5, CInt(f.tblForm.RowStyles(9).Height))
        Settings.HeightOffset = 2
        Key(f, Keys.OemMinus Or Keys.Shift)
        ' Minus takes 5 off, but 2 - 5 stops at 0.
        Assert.Equal(0, Settings.HeightOffset)
    End Sub

    <Fact>
    Public Sub PortListsHoldTheSystemPorts()
        Dim f As Form1 = StartWithFiles()
        Dim ports() As String = IO.Ports.SerialPort.GetPortNames()
        f.cmbCom1.Items.Clear()
        f.ReScanMenuItem1.PerformClick()
        ' The rescan fills every port list with the system's serial port names.
        Assert.Equal(ports, f.cmbCom1.Items.Cast(Of String)().ToArray())
        Assert.Equal(ports, f.cmbGPSComP.Items.Cast(Of String)().ToArray())
        f.cmbCom8.Items.Clear()
        ' Ctrl+P rescans as well.
        Key(f, Keys.P Or Keys.Control)
        Assert.Equal(ports.Length, f.cmbCom8.Items.Count)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsVersionAndUpdate()
        Dim f As Form1 = StartWithFiles()
        ' Written after start, so it is read when the About box opens. The first line is shown as
        ' the latest version and the rest as the description.
        Write(Work, "Update.txt", "9.9.9.9", "News line")
        Dim texts As New List(Of String)
        WhenOpen(Function(d) TypeOf d Is FrmXAboutBox, Sub(d)
                                                           Dim a As FrmXAboutBox = CType(d, FrmXAboutBox)
                                                           texts.AddRange({a.Text, a.LabelVersion.Text, a.LabelLatestVersion.Text, a.TextBoxDescription.Text})
                                                           a.OKButton.PerformClick()
                                                       End Sub)
        f.AboutToolStripMenuItem.PerformClick()
        Assert.Equal({"About PELRILIO", "Version 1.0.0.0", "Latest Version: 9.9.9.9", "News line" & vbNewLine}, texts.ToArray())
    End Sub

    <Fact>
    Public Sub MenusAndKeysOpenTheOtherWindows()
        Dim f As Form1 = StartWithFiles()
        f.SendATMenuItem1.PerformClick()
        Assert.True(PELRILIO.My.MyProject.Forms.FrmSendAT.Visible)
        Key(f, Keys.N)
        Assert.True(PELRILIO.My.MyProject.Forms.FrmNCells.Visible)
        Key(f, Keys.Back)
        Assert.True(PELRILIO.My.MyProject.Forms.FrmMap.Visible)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSettingsForTheNextStart()
        ' Settings that were never saved: the first start.
        For Each config As FileInfo In Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).GetFiles("user.config", SearchOption.AllDirectories)
            If config.FullName.Contains("PELRILIO.Tests_") Then config.Delete()
        Next
        Settings.Reload()
        Dim f As Form1 = StartWithFiles()
        f.Map1ToolStripMenuItem1.Checked = True
        f.cmbCom2.Items.Add("COMTEST")
        f.cmbCom2.Text = "COMTEST"
        ' Closing the form saves the menu state and the chosen port into the settings.
        f.Close()
        ' The next start reads what the close saved, the defaults left untouched among it.
        Settings.Reload()
        Assert.True(Settings.Map1Show)
        Assert.Equal("COMTEST", Settings.Com2Port)
        Dim again As Form1 = Start(Work, Clf & "/")
        ' Values not changed before the close keep their defaults.
        Assert.Equal(Tuple.Create("CLF_PELRILIO\", "h"), Tuple.Create(Settings.SaveCLFDir, Settings.MapType))
        Assert.True(again.Map1ToolStripMenuItem1.Checked)
        Assert.True(PELRILIO.My.MyProject.Forms.FrmMap.Visible)
        ' Map1Show is cleared so that later starts in other tests do not open the map window.
        Settings.Map1Show = False
    End Sub
End Class
