' The GPS and the phones, through the stand-ins in stubs/ on pseudo-terminals.
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly Work As String = NewDir()
    Private F As Form1

    Public Sub New()
        Settings.LogWithoutGPSFix = False
        Settings.GPSView1 = 1
        Write(Work, "known.clf", "26202;12345;1234;0;50.1010;8.5000;-1;Hill Site;0", "26202;12347;9999;0;50.2;8.7;-1;Elsewhere;0")
        F = Start(Work, Work & "/")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
        StopDevices()
    End Sub

    Private Function Track(ByVal ParamArray points() As String) As String
        Return Write(Work, "track.txt", points)
    End Function

    Private Sub ConnectGps(ByVal track As String)
        Choose(F.cmbGPSComP, StartDevice("gps.py", Path.Combine(Work, "gps"), track))
        F.btnGPSConnect.PerformClick()
    End Sub

    <Fact>
    Public Sub GpsShowsPositionSpeedAndFix()
        ConnectGps(Track("120000 50.1000 8.6000 21.6 60.0 1 7 112.0"))
        Assert.True(RunUntil(Function() F.lblGPSPos.Text.StartsWith("50.1000")), F.lblGPSPos.Text & F.StatusLabel2.Text)
        Assert.Equal(CSng(8.6).ToString("0.0000"), F.lblGPSPos.Text.Split(","c)(1).Trim().TrimEnd("°"c))
        Assert.True(RunUntil(Function() F.lblGPSSpd.Text = CSng(40.0).ToString("0.0") & "km/h"), F.lblGPSSpd.Text & F.StatusLabel2.Text)
        Assert.Equal(CSng(60).ToString("000.0") & "°", F.lblGPShead.Text)
        Assert.Equal(Color.FromArgb(63, 255, 63), F.lblGPSPos.BackColor)
        ' The other view: GPS time, satellites and DOP.
        Handle(F, "lblGPSAlt_Click")
        Assert.True(RunUntil(Function() F.lblGPSSpd.Text = "Sat 7/7"), F.lblGPSSpd.Text)
        Assert.Equal("DOP " & CSng(1.2).ToString("0.00"), F.lblGPShead.Text)
        F.btnGPSConnect.PerformClick()
        Assert.Equal("Connect", F.btnGPSConnect.Text)
    End Sub

    <Fact>
    Public Sub GpsWithoutFixIsRed()
        ConnectGps(Track("120000 0 0 0 0 0 0 0"))
        Assert.True(RunUntil(Function() F.lblGPSPos.BackColor = Color.Red AndAlso F.lblGPSSpd.Text = "---"))
    End Sub

    Private Function Scenario(ByVal ParamArray lines() As String) As String
        Return Write(Work, "phone.txt", lines)
    End Function

    <Fact>
    Public Sub PhoneShowsItsCellLogsAndFollowsChanges()
        ConnectGps(Track("120000 50.1000 8.5000 0 0 1 7 112.0"))
        Choose(F.cmbCom1, StartDevice("phone.py", Path.Combine(Work, "phone1"), Scenario(
            "vendor SIEMENS", "model TC35", "version REVISION 03.01", "battery 85", "operator 26202",
            "cell 0 04D2 3039 20 1", "cell 12 04D2 303A 15 1", "cell 18 04D2 303B 15 1")))
        F.btnConnectCom1.PerformClick()
        Assert.True(RunUntil(Function() F.box1.Text = "Phone 1: SIEMENS-TC35-TC35 (Home Network) Batt: 85%"), F.box1.Text & F.StatusLabel2.Text)
        Assert.True(RunUntil(Function() F.lblCellInfo1.Text.StartsWith("Hill Site =>")), F.lblCellInfo1.Text)
        Assert.Equal("Hill Site =>111m", F.lblCellInfo1.Text)
        Assert.Equal(Color.FromArgb(63, 255, 63), F.lblCellInfo1.BackColor)
        Assert.Equal(Tuple.Create("01234", "26202"), Tuple.Create(F.lblLAC1.Text, F.lblOper1.Text))
        Assert.Equal("12345", F.lblCID1_1.Text & F.lblCID2_1.Text & F.lblCID3_1.Text & F.lblCID4_1.Text & F.lblCID5_1.Text)
        Assert.Equal(-73, Form1.MeasCurr(1).SigRSSI)
        ' The next cell is not in the CLF files: red, logged (known cells are not, by default), and
        ' the change goes to the history.
        Assert.True(RunUntil(Function() F.lblCellInfo1.Text.StartsWith("UNKNOWN CELL")), F.lblCellInfo1.Text)
        Assert.Equal(Color.Red, F.lblCellInfo1.BackColor)
        Assert.Equal(Color.LightSteelBlue, F.lblCID5_1.BackColor)
        Dim log As String = Path.Combine(Work, "26202_" & Now.ToString("yyyyMMdd") & ".log")
        Assert.True(RunUntil(Function() File.Exists(log)))
        Assert.Contains(vbTab & "12346" & vbTab & "1234" & vbTab & "0" & vbTab & "262" & vbTab & "02" & vbTab & vbTab & "50.100000" & vbTab & "8.500000" & vbTab & "100%" & vbTab & "-83" & vbTab & "-" & vbTab & "unknown cell", File.ReadAllText(log))
        Assert.DoesNotContain(vbTab & "12345" & vbTab, File.ReadAllText(log))
        ' A cell known under another LAC is shown as a guess; the history names the earlier cells.
        Assert.True(RunUntil(Function() F.lblCellInfo1.Text.StartsWith("?: Elsewhere")), F.lblCellInfo1.Text)
        Assert.Equal(Color.Orange, F.lblCellInfo1.BackColor)
        Assert.Contains(vbNewLine & "12346:1234", F.lblCellInfo1.Text)
    End Sub
End Class
