' Neighbour cells, cell broadcast and Save CLF, through the stand-ins.
Public Class NeighbourTests
    Implements IDisposable

    Private ReadOnly Work As String = NewDir()
    ''' <summary>
    ''' The form is started in Work after known.clf has been written there.
    ''' </summary>
    Private F As Form1

    Public Sub New()
        Settings.LogWithoutGPSFix = True
        ' The tests switch these settings through the menus, so they start from off and Dispose
        ' turns them off again.
        Settings.NCellLogSeparate = False
        Settings.LogCellBroadcast = False
        ' Known cell: carrier 26203, CID 512, LAC 256. The GS64 neighbour "0100 0200" below is
        ' that cell, since 0100 hex = 256 and 0200 hex = 512.
        Write(Work, "known.clf", "26203;00512;00256;0;50.2;8.7;-1;Known Neighbour;0")
        F = Start(Work, Work & "/")
        ' MeasNCells is shared between forms and tests, so it is emptied before each test.
        Array.Clear(Form1.MeasNCells, 0, Form1.MeasNCells.Length)
        ' Phone 2's RegInt is awaited at -1 before the test body runs.
        RunUntil(Function() Form1.Phone(2).RegInt = -1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
        StopDevices()
        Settings.LogWithoutGPSFix = False
        Settings.NCellLogSeparate = False
        Settings.LogCellBroadcast = False
    End Sub

    Private Function Phone(ByVal n As Integer, ByVal ParamArray scenario() As String) As String
        ' Writes the scenario to phoneN.txt in Work, runs phone.py on it with device path
        ' Work/phoneN, and returns the port name for Choose.
        Return StartDevice("phone.py", Path.Combine(Work, "phone" & n), Write(Work, "phone" & n & ".txt", scenario))
    End Function

    Private Function NCells() As IEnumerable(Of GSMMeasClass)
        ' Slots whose CID is 0 are empty.
        Return Form1.MeasNCells.Where(Function(c) c.CID > 0)
    End Function

    <Fact>
    Public Sub Tc35AndGs64FillTheNCellsWindowAndLog()
        F.LogNCellMin3.PerformClick()
        Assert.Equal(-90, Settings.NCellLogMin)
        ' Only the third of the seven items in the minimum-level menu ends up checked.
        Assert.Equal({False, False, True, False, False, False, False}, F.MenuLogNCellMinMain.DropDownItems.Cast(Of ToolStripMenuItem)().Select(Function(i) i.Checked).ToArray())
        ' The TC35 neighbours are CIDs 12345, 12346 and 12347 (hex 3039, 303A and 303B) in LAC
        ' 1234, at -70, -85 and -99 dBm. The serving cell 3039 is also the first neighbour.
        Choose(F.cmbCom1, Phone(1, "vendor SIEMENS", "model TC35", "version 1", "operator 26202", "cell 0 04D2 3039 20 1",
                                 "neighbour 262 02 04D2 3039 62 -70", "neighbour 262 02 04D2 303A 60 -85", "neighbour 262 02 04D2 303B 61 -99"))
        ' The GS64 neighbours are CID 512 of 26203 at -60, CID 768 of 26207 at -80, and a cell
        ' with the three-digit code 010 at -50.
        Choose(F.cmbCom2, Phone(2, "vendor Sony Ericsson", "model GS64", "version 1", "operator 26203", "cell 0 0001 0002 20 1",
                                 "neighbour 262 03 0100 0200 800 -60", "neighbour 262 07 0100 0300 700 -80", "neighbour 262 010 0100 0400 700 -50"))
        F.btnConnectCom1.PerformClick()
        F.btnConnectCom2.PerformClick()
        F.NCellsToolStripMenuItem.PerformClick()
        ' Five is three TC35 neighbours plus two GS64 ones. The 010 cell is not taken, even though
        ' it is the strongest.
        Assert.True(RunUntil(Function() NCells().Count() = 5, 30), String.Join("|", NCells().Select(Function(c) c.CID)))
        ' Sorted by level; the known one green, the others red; the 3-digit operator is left out.
        Dim window As FrmNCells = PELRILIO.My.MyProject.Forms.FrmNCells
        ' Without the 010 cell, the known 512 at -60 is the strongest, so it fills the first row.
        Assert.True(RunUntil(Function() window.lblNCell0.Text.StartsWith("26203    256    512   800")))
        Assert.EndsWith(" -60 Known Neighbour", window.lblNCell0.Text)
        Assert.Equal(Color.FromArgb(63, 255, 63), window.lblNCell0.BackColor)
        ' The second row is CID 12345 at -70, which is not in known.clf.
        Assert.Equal(Color.Red, window.lblNCell1.BackColor)
        ' The serving cell takes its channel from the matching neighbour.
        Assert.True(RunUntil(Function() F.lblOper1.Text = "26202 [G9]"), F.lblOper1.Text)
        ' Logged above -90 dBm, the known one not (Do Not Log Known Cells).
        Dim log As String = File.ReadAllText(Path.Combine(Work, "26202_" & Now.ToString("yyyyMMdd") & ".log"))
        ' CID 12346 at -85 dBm is above the -90 minimum, and 12347 at -99 dBm is below it.
        Assert.Contains(vbTab & "12346" & vbTab & "1234" & vbTab, log)
        Assert.DoesNotContain(vbTab & "12347" & vbTab, log)
        Dim log3 As String = File.ReadAllText(Path.Combine(Work, "26203_" & Now.ToString("yyyyMMdd") & ".log"))
        Assert.DoesNotContain(vbTab & "512" & vbTab, log3)
        ' Log NCells to own file.
        F.LogNCellsSeparateMenu.PerformClick()
        Assert.True(Settings.NCellLogSeparate)
        ' Emptying the list lets the next reports fill it again, so they are written to the
        ' separate N.log file. The 26207 file comes from the GS64 neighbour 768.
        Array.Clear(Form1.MeasNCells, 0, Form1.MeasNCells.Length)
        Assert.True(RunUntil(Function() File.Exists(Path.Combine(Work, "26207_" & Now.ToString("yyyyMMdd") & "N.log")), 20))
        ' A digit key keeps the operators ending in it.
        Key(window, Keys.D7)
        Assert.True(RunUntil(Function() NCells().All(Function(c) c.Carrier = 26207) AndAlso NCells().Any()))
    End Sub

    <Fact>
    Public Sub SmoncReportReadOnItsOwnGivesNeighbours()
        ' A modem line of its own (not right after a command's echo) on a bare pseudo-terminal.
        Dim modem As String = Write(Work, "modem.py", "import os, sys, time, tty", "c, d = os.openpty()", "tty.setraw(d)",
                                    "os.symlink(os.ttyname(d), sys.argv[1])", "time.sleep(2)", "os.write(c, open(sys.argv[2], 'rb').read())", "time.sleep(60)")
        ' One filled block plus six empty ones makes the seven blocks of a report, ended by CR.
        ' The filled block gives CID 0203 hex = 515 in LAC 0100 hex = 256.
        Choose(F.cmbCom1, StartDevice(modem, Path.Combine(Work, "modem"), Write(Work, "smonc.txt",
            "^SMONC: 262,02,0100,0203,32,60,30,20,20" & String.Concat(Enumerable.Repeat(",000,00,0000,0000,00,0,0,-,-", 6)) & vbCr)))
        ' NFilterNum is shared, and a digit filter left by the D7 key in another test would drop
        ' carrier 26202.
        Form1.NFilterNum = ""
        F.btnConnectCom1.PerformClick()
        Assert.True(RunUntil(Function() NCells().Any(Function(c) c.CID = 515 AndAlso c.LAC = 256)))
    End Sub

    <Fact>
    Public Sub CellBroadcastLocatesTheCellAndSaveClfWritesIt()
        ' Save CLF writes into Work/saved, and the file name starts with the carrier.
        Settings.SaveCLFDir = Path.Combine(Work, "saved")
        ' Every cell line carries the same two numbers after the cell fields. They come back
        ' joined as CBM.
        Choose(F.cmbCom1, Phone(1, "vendor SIEMENS", "model MC35i", "version 1", "operator 26202", "cell 0 04D2 3039 20 1 347521 554203",
                                 "cell 20 04D2 3039 21 1 347521 554203", "cell 30 04D2 3039 20 1 347521 554203", "cell 40 04D2 3039 21 1 347521 554203",
                                 "cell 50 04D2 3039 20 1 347521 554203", "cell 60 04D2 3039 21 1 347521 554203"))
        ' On before Connect, so the setup commands switch the broadcast on (the timers repeat it
        ' only in the seconds 0-1, 20-21 and 40-41, which a poll round can pass over).
        F.LogCellBroadcastMenu.PerformClick()
        Assert.True(Settings.LogCellBroadcast AndAlso F.LogCellBroadcastMenu.Checked)
        F.btnConnectCom1.PerformClick()
        ' Waits up to 40 seconds, since the broadcast is only read in certain seconds of the
        ' minute.
        Assert.True(RunUntil(Function() F.CBCells(0) IsNot Nothing, 40))
        Assert.Equal("347521554203", Form1.MeasCurr(1).CBM)
        Dim cell As CLFClassVal = F.CBCells(0)
        ' Hex 3039 = 12345 and hex 04D2 = 1234.
        Assert.Equal(Tuple.Create(26202, 12345, 1234), Tuple.Create(cell.Carrier, cell.CID, cell.LAC))
        Assert.InRange(cell.CoordN, 50.01F, 50.03F)
        Assert.InRange(cell.CoordE, 8.63F, 8.67F)
        Assert.True(RunUntil(Function() File.ReadAllText(Path.Combine(Work, "26202_" & Now.ToString("yyyyMMdd") & ".log")).Contains("[CB: 347521554203]"), 30))
        F.SaveCLFMenuItem1.PerformClick()
        Dim saved As String = Path.Combine(Work, "saved", "26202_cb.clf")
        ' The saved line pads LAC and RNC to five digits: 01234 and 00000.
        Assert.StartsWith("26202;12345;01234;00000;50.0", File.ReadAllText(saved))
        ' Load Cell Info... on that folder: the cell is known, green, with its distance.
        WhenOpen(Function(d) d.Text.Contains("Folder"), Sub(d) AllControls(d).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        Settings.CLFDir = Path.Combine(Work, "saved")
        F.LoadCellInfoToolStripMenuItem.PerformClick()
        Assert.Equal("1 cells loaded", F.StatusLabel1.Text)
        ' Green marks a cell that is found among the loaded known cells.
        Assert.True(RunUntil(Function() F.lblCellInfo1.BackColor = Color.FromArgb(63, 255, 63)), F.lblCellInfo1.Text)
    End Sub
End Class
