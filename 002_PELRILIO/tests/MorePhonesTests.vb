' Phones 5 to 8, manual network selection and the PIN, through the stand-ins.
Public Class MorePhonesTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder. The form starts in it, the phone scenario files and
    ''' device paths are written to it, and the daily cell logs are read back from it.
    ''' </summary>
    Private ReadOnly Work As String = NewDir()
    Private ReadOnly F As Form1

    Public Sub New()
        ' These settings are set before Start so that the form reads them as it starts. They are
        ' shared settings that outlive the form, so Dispose turns them off again.
        Settings.LogWithoutGPSFix = True
        Settings.Com5Visible = True
        Settings.Com6Visible = True
        Settings.Com7Visible = True
        Settings.Com8Visible = True
        F = Start(Work, Work & "/")
        ' Phone 8's RegInt is awaited at -1 before any test body runs, so each test begins from
        ' that state.
        RunUntil(Function() Form1.Phone(8).RegInt = -1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
        StopDevices()
        Settings.LogWithoutGPSFix = False
        Settings.Com5Visible = False
        Settings.Com6Visible = False
        Settings.Com7Visible = False
        Settings.Com8Visible = False
        ' Unchecks the PIN menu that PinIsSentOnlyWithTheMenuChecked checks.
        F.PinMenu1.Checked = False
    End Sub

    Private Function Phone(ByVal n As Integer, ByVal ParamArray scenario() As String) As String
        ' Writes the scenario lines to phoneN.txt in Work and runs phone.py on it with the device
        ' path Work/phoneN. The returned string is what Choose selects in a port list.
        Return StartDevice("phone.py", Path.Combine(Work, "phone" & n), Write(Work, "phone" & n & ".txt", scenario))
    End Function

    <Fact>
    Public Sub PhonesFiveToEightShowAndLogTheirCells()
        Dim lists() As ComboBox = {F.cmbCom5, F.cmbCom6, F.cmbCom7, F.cmbCom8}
        Dim buttons() As Button = {F.btnConnectCom5, F.btnConnectCom6, F.btnConnectCom7, F.btnConnectCom8}
        For n As Integer = 5 To 8
            ' For n = 7 the lines read "battery 57", "operator 26207", "cell 0 0007 1007 20 1" and
            ' "cell 10 0007 2007 22 1". The LAC is therefore 7, the first CID is 1007 hex = 4103,
            ' and the second CID is 2007 hex = 8199.
            Choose(lists(n - 5), Phone(n, "vendor V" & n, "model M", "battery 5" & n, "operator 2620" & n, "cell 0 000" & n & " 100" & n & " 20 1", "cell 10 000" & n & " 200" & n & " 22 1"))
            buttons(n - 5).PerformClick()
        Next
        ' The battery line "battery 58" gives 58% for phone 8. The failure message appends the
        ' status bar text.
        Assert.True(RunUntil(Function() F.box8.Text = "Phone 8: V8-M-M (Home Network) Batt: 58%"), F.box8.Text & F.StatusLabel2.Text)
        Assert.True(RunUntil(Function() F.lblLAC5.Text = "00005" AndAlso F.lblLAC6.Text = "00006" AndAlso F.lblLAC7.Text = "00007" AndAlso F.lblLAC8.Text = "00008"))
        ' The first CID of phone 7 is 1007 hex, which is 4103 decimal, spread one digit per label.
        Assert.Equal("04103", F.lblCID1_7.Text & F.lblCID2_7.Text & F.lblCID3_7.Text & F.lblCID4_7.Text & F.lblCID5_7.Text)
        ' Work holds no known.clf, so the cell has no name.
        Assert.Equal(Tuple.Create("26207", "UNKNOWN CELL"), Tuple.Create(F.lblOper7.Text, F.lblCellInfo7.Text))
        ' After the next cells of phones 7 and 8 the history lists the earlier ones, and the carrier's log both (each timer in its own time).
        Assert.True(RunUntil(Function() F.lblCellInfo8.Text.EndsWith(vbNewLine & "04104:8") AndAlso F.lblCellInfo7.Text.EndsWith(vbNewLine & "04103:7")), F.lblCellInfo8.Text & F.lblCellInfo7.Text)
        ' The daily log is named after the operator and today's date, so phone 7 writes to
        ' 26207_yyyyMMdd.log.
        Dim log7 As String = File.ReadAllText(Path.Combine(Work, "26207_" & Now.ToString("yyyyMMdd") & ".log"))
        Assert.Contains(vbTab & "4103" & vbTab & "7" & vbTab & "0" & vbTab & "262" & vbTab & "07" & vbTab, log7)
        ' 8199 is the second CID of phone 7, 2007 hex, and is logged once the scenario reaches it.
        Assert.Contains(vbTab & "8199" & vbTab & "7" & vbTab, log7)
    End Sub

    <Fact>
    Public Sub NetworkLabelsRegisterAnUnregisteredPhone()
        ' The last cell field is 0 here, and the box then reads Offline. With no battery line in
        ' the scenario, the box shows 80%.
        Choose(F.cmbCom8, Phone(8, "vendor V", "model M", "version 1", "operator 26202", "cell 0 04D2 3039 20 0"))
        F.btnConnectCom8.PerformClick()
        Assert.True(RunUntil(Function() F.box8.Text = "Phone 8: V-M-M (Offline) Batt: 80%"), F.box8.Text)
        Assert.True(F.cmdNetSel3Com8.Visible)
        ' Calls the shared click handler directly, with the third network label as sender.
        Handle(F, "cmdNetSelCom8_Click", sender:=F.cmdNetSel3Com8)
        Assert.True(RunUntil(Function() F.lblOper8.Text = "26203"), F.box8.Text)
        Assert.False(F.cmdNetSel1Com8.Visible)
        Assert.Equal("Phone 8: V-M-M (Home Network) Batt: 80%", F.box8.Text)
    End Sub

    <Fact>
    Public Sub PinIsSentOnlyWithTheMenuChecked()
        ' The scenario expects PIN 4321 from the form.
        Choose(F.cmbCom6, Phone(6, "vendor V", "model M", "version 1", "pin 4321", "operator 26201", "cell 0 0001 0002 20 1"))
        F.PinTextBox1.Text = "4321"
        ' Typing into the PIN box stores the text in Settings.Pin1 at once.
        Assert.Equal("4321", Settings.Pin1)
        F.btnConnectCom6.PerformClick()
        Assert.True(RunUntil(Function() F.box6.Text = "Phone 6: V-M-M (Offline) Batt: 80%"), F.box6.Text)
        ' With the PIN menu still unchecked, the phone stays Offline and its operator label shows
        ' 0.
        Assert.Equal("0", F.lblOper6.Text)
        ' This second press comes before the menu is checked. The press after the menu then starts
        ' the connection in which the PIN is sent.
        F.btnConnectCom6.PerformClick()
        ' Options > PIN clicked: it opens the PIN box and is checked.
        F.PinMenu1.PerformClick()
        F.btnConnectCom6.PerformClick()
        Assert.True(RunUntil(Function() F.lblOper6.Text = "26201" AndAlso Form1.Phone(6).RegStr = "Home Network"), F.box6.Text)
    End Sub
End Class
