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
        Settings.AutoConnect = False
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
    Public Sub GpsPortSpeedClockAndWatchdog()
        F.PortSpeedGPS9600.PerformClick()
        Assert.Equal(9600, Settings.PortSpeedGPS)
        Assert.Equal({False, False, False, True, False, False}, F.PortSpeedGPSMenu1.DropDownItems.Cast(Of ToolStripMenuItem)().Select(Function(i) i.Checked).ToArray())
        ConnectGps(Track({"120000 50.1000 8.5000 0 0 1 7 112.0"}.Concat(Enumerable.Repeat("silent", 8)).ToArray()))
        Dim port = CType(GetType(Form1).GetProperty("serialPortGPS", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F), IO.Ports.SerialPort)
        Assert.Equal(9600, port.BaudRate)
        Settings.PortSpeedGPS = 4800
        ' Set Time from GPS: with a fix the minute timer sets the clock; Mono refuses, the status says so.
        F.SetTimeGPSMenu1.PerformClick()
        Assert.True(Settings.SetTimeFromGPS)
        Assert.True(RunUntil(Function() Form1.GPSInfo.Fix > 1))
        Handle(F, "tmrMinute_Tick")
        Assert.StartsWith("SetTime:", F.StatusLabel2.Text)
        Assert.Equal(2008, Form1.LastGPSTimeSync.Year)
        F.SetTimeGPSMenu1.PerformClick()
        Assert.False(Settings.SetTimeFromGPS)
        ' The receiver goes silent: the port is closed and opened again.
        F.ComDefaultTimeout = 4
        Assert.True(RunUntil(Function() Not port.IsOpen))
        Assert.True(RunUntil(Function() port.IsOpen AndAlso F.btnGPSConnect.Text = "Disconnect", 30))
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

    <Fact>
    Public Sub PhoneTwoAutoconnectsCopiesSendsFreezesAndReconnects()
        ' A port the system lists: root links the stand-in as /dev/ttyUSB91.
        Dim port As String = StartDevice("phone.py", "/dev/ttyUSB91", Scenario(
            "vendor Sony Ericsson", "model K750", "version R1", "battery 60", "operator 26203", "cell 0 D204 0042 25 1"))
        Quit()
        Settings.Com2Port = port
        Settings.AutoConnect = True
        F = Start(Work, Work & "/")
        Assert.Equal(port, F.cmbCom2.Text)
        Assert.True(RunUntil(Function() F.lblLAC2.Text = "01234"), F.box2.Text & F.StatusLabel2.Text)
        Assert.Equal("00066", F.lblCID1_2.Text & F.lblCID2_2.Text & F.lblCID3_2.Text & F.lblCID4_2.Text & F.lblCID5_2.Text)
        Assert.Equal("Phone 2: Sony Ericsson-K750-K750 (Home Network) Batt: 60%", F.box2.Text)
        ' A click on the cell text copies its CLF line.
        Handle(F, "lblCellInfo2_Click")
        Assert.Equal("26203;00066;01234;00000;", Clipboard.GetText().Substring(0, 24))
        ' Send AT Commands: the phone answers, the answer is read.
        Form1.Phone(2).Version = ""
        F.SendATMenuItem1.PerformClick()
        Dim send As FrmSendAT = PELRILIO.My.MyProject.Forms.FrmSendAT
        send.cmbCommand.Text = "AT+CGMR"
        send.btnATCom2.PerformClick()
        Assert.True(RunUntil(Function() Form1.Phone(2).Version = "R1"))
        ' Scroll Lock freezes the display (red frame) until pressed again.
        Key(F, Keys.Scroll)
        Assert.True(RunUntil(Function() F.box2.BackColor = Color.Red))
        Key(F, Keys.Scroll)
        Assert.False(Form1.StatusFreeze)
        ' A silent phone is closed by the watchdog and connected again.
        F.ComDefaultTimeout = 2
        PauseDevices(True)
        Assert.True(RunUntil(Function() Not F.serialPortCom2.IsOpen))
        Assert.Equal(Color.Blue, F.lblCellInfo2.BackColor)
        PauseDevices(False)
        Assert.True(RunUntil(Function() F.serialPortCom2.IsOpen AndAlso F.lblCellInfo2.BackColor <> Color.Blue, 40), F.StatusLabel2.Text)
        Assert.True(Form1.Phone(2).Connected)
        File.Delete(port)
    End Sub

    <Fact>
    Public Sub FileConnectConnectsTheShownRows()
        F.cmbGPSComP.SelectedIndex = -1
        ' The window has run its timers once before the user gets to the menu.
        Assert.True(RunUntil(Function() Form1.Phone(3).RegInt = -1))
        Choose(F.cmbCom3, StartDevice("phone.py", Path.Combine(Work, "phone3"), Scenario("vendor X", "model Y", "operator 26201", "cell 0 0001 0002 10 1")))
        F.ConnectToolStripMenuItem1.PerformClick()
        Assert.Equal("Disconnect", F.btnConnectCom3.Text)
        Assert.True(RunUntil(Function() F.lblOper3.Text = "26201"))
        ' The phone is gone: a queued command that cannot be written is shown, not thrown.
        StopDevices()
        F.Com3ToSend.Add("AT+CBC")
        Assert.True(RunUntil(Function() F.StatusLabel2.Text.StartsWith("TC3:")), F.StatusLabel2.Text)
    End Sub
End Class
