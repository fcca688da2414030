Imports System.Reflection

' Drives Form1 the way a user does: its own buttons, handlers and dialogs.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh directory for each test class instance, so files of one test never meet another's;
    ''' Dispose deletes it with everything written into it.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "ctl_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Form As New CellTrackLogWin.Form1

    Public Sub New()
        Directory.CreateDirectory(Dir)
        ' Shown so the form is fully loaded before any of its buttons or handlers are used.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.Delete(Dir, True)
    End Sub

    Private Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        ' Nested controls are searched too; a name with no match throws on the (0) index instead
        ' of giving Nothing.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Sub Raise(ByVal handler As String, ByVal e As EventArgs)
        ' Calls a private handler by name with the form as sender, as the event itself would; an
        ' exception inside it arrives wrapped by Invoke.
        GetType(CellTrackLogWin.Form1).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, New Object() {Form, e})
    End Sub

    ' Answers the next file dialog with a path, as a user types it and presses Open.
    Private Sub ClickWithFile(ByVal button As String, ByVal file As String)
        ' PerformClick below does not return while the dialog is open, so a WinForms timer,
        ' ticking on the same thread inside the dialog's message loop, has to answer it.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   Dim open As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open")
                                   If open Is Nothing Then Continue For
                                   ' Stopped before clicking, so a later tick cannot type into
                                   ' another dialog.
                                   t.Stop()
                                   ' The file-name box is the first combo box the user can type
                                   ' in; drop-down-list combos are passed over.
                                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                                   open.PerformClick()
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Ctl(Of Button)(Form, button).PerformClick()
        t.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the lines into this test's directory and returns the full path, ready for a file
    ''' dialog or a shared file name.
    ''' </summary>
    Private Function Write(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Path.Combine(Dir, name)
        File.WriteAllLines(p, lines)
        Return p
    End Function

    ''' <summary>
    ''' One known cell: carrier 26202, CID 12341, LAC 1234, north 50.5, east 8.25, and a name with
    ''' an ampersand that the KML has to escape.
    ''' </summary>
    Private Const KnownClf As String = "26202;12341;1234;0;N 50.5;E 8.25;-1;Hill & Site;0"

    <Fact>
    Public Sub LogfilePicksTheLogAndNamesTheKml()
        Dim log As String = Write("trip.LOG", "x")
        ClickWithFile("btnLogfile", log)
        ' A .LOG input, even in capitals, has its extension swapped for .kml; the .csv input below
        ' keeps its whole name and gets .kml appended.
        Assert.Equal(Path.Combine(Dir, "trip.kml"), Ctl(Of Label)(Form, "lblDateiNameOut").Text)
        Assert.Equal(log, Ctl(Of Label)(Form, "lblDateiNameIn").Text)
        Dim other As String = Write("trip.csv", "x")
        ClickWithFile("btnLogfile", other)
        Assert.Equal(other & ".kml", CellTrackLogWin.Form1.DateinameOUT)
    End Sub

    <Fact>
    Public Sub KnownCellsFileIsKeptForTheNextStart()
        Dim clf As String = Write("known.clf", KnownClf)
        ClickWithFile("btnKnownCells", clf)
        Assert.Equal(clf, Ctl(Of Label)(Form, "lblKnownCells").Text)
        ' A second form, opened while the first is still alive, already shows the chosen file, so
        ' the choice is stored beyond the form that made it.
        Using second As New CellTrackLogWin.Form1
            second.Show()
            Assert.Equal(clf, Ctl(Of Label)(second, "lblKnownCells").Text)
        End Using
    End Sub

    <Fact>
    Public Sub WindowSettingsAreRestoredAndTooltipsShow()
        Dim bar = Ctl(Of TrackBar)(Form, "trbScale")
        bar.Value = 37
        Raise("trbScale_Scroll", EventArgs.Empty)
        ' The bar counts tenths, so 37 shows as 3.7; the expected text uses the current culture's
        ' decimal sign.
        Assert.Equal(CSng(3.7).ToString("0.0"), Ctl(Of Label)(Form, "lblScale").Text)
        Ctl(Of ComboBox)(Form, "cmbSegPos").SelectedIndex = 2
        Ctl(Of CheckBox)(Form, "chkIgnoreKnown").Checked = True
        Ctl(Of TextBox)(Form, "txtMinCells").Text = "3"
        ' Both shared names are set only so Start has a log to read; every setting above is in
        ' place before the click.
        CellTrackLogWin.Form1.DateinameIN = Write("s.log", "x")
        CellTrackLogWin.Form1.DateinameOUT = CellTrackLogWin.Form1.DateinameIN & ".kml"
        Ctl(Of Button)(Form, "btnStart").PerformClick()
        Raise("trbScale_MouseHover", EventArgs.Empty)
        Raise("txtMinCells_MouseHover", EventArgs.Empty)
        ' ToolTip1 is not public, so it is read by reflection once the hover handlers have set the
        ' texts.
        Dim tips = CType(GetType(CellTrackLogWin.Form1).GetProperty("ToolTip1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), ToolTip)
        Assert.Contains("Scale", tips.GetToolTip(bar))
        Assert.Contains("data points", tips.GetToolTip(Ctl(Of TextBox)(Form, "txtMinCells")))
        Using second As New CellTrackLogWin.Form1
            second.Show()
            Assert.Equal(37, Ctl(Of TrackBar)(second, "trbScale").Value)
            Assert.Equal("3", Ctl(Of ComboBox)(second, "cmbSegPos").Text)
            Assert.True(Ctl(Of CheckBox)(second, "chkIgnoreKnown").Checked)
            Assert.Equal("3", Ctl(Of TextBox)(second, "txtMinCells").Text)
        End Using
        ' These settings carry into later forms, so they are put back to unchecked and the first
        ' position.
        Ctl(Of CheckBox)(Form, "chkIgnoreKnown").Checked = False
        Ctl(Of ComboBox)(Form, "cmbSegPos").SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub DroppedTextLandsInTheLogfileLabel()
        Dim data As New DataObject(DataFormats.Text, "dropped.log")
        ' A real drag enters with no effect; the drop gets the one DragEnter set.
        Dim enter As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        Raise("lblDateiNameIn_DragEnter", enter)
        ' Text is accepted as Copy, not Move, although both are allowed.
        Assert.Equal(DragDropEffects.Copy, enter.Effect)
        Raise("lblDateiNameIn_DragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, enter.Effect))
        Assert.Equal("dropped.log", Ctl(Of Label)(Form, "lblDateiNameIn").Text)
    End Sub

    ' A CellTrack line as 002_PELRILIO's DoLogging writes it.
    Private Function CellTrack(ByVal cid As String, ByVal lac As String, ByVal mnc As String, ByVal lat As String, ByVal qual As Integer, ByVal lvl As Integer) As String
        ' Fourteen tab-separated fields: date, time, CID, LAC, a 0, 262, the MNC, an empty field,
        ' latitude, longitude 8.6, quality with a % sign, level, and two fixed texts.
        Return String.Join(vbTab, "20081231", "120000", cid, lac, "0", "262", mnc, "", lat, "8.600000", qual & "%", lvl.ToString(), "-", "no info")
    End Function

    Private Function Generate(ByVal log As String, ByVal minCells As String, ByVal skipKnown As Boolean) As String
        CellTrackLogWin.Form1.DateinameIN = log
        CellTrackLogWin.Form1.DateinameOUT = log & ".kml"
        ' Rewritten on every call: the known cell, a malformed line, and a second cell given with
        ' S and W coordinates.
        CellTrackLogWin.Form1.DateinameZellen = Write("known.clf", KnownClf, "bad;line", "26202;55551;1234;0;S 1.0;W 2.0;-1;South;0")
        Ctl(Of TextBox)(Form, "txtMinCells").Text = minCells
        Ctl(Of CheckBox)(Form, "chkIgnoreKnown").Checked = skipKnown
        Ctl(Of ComboBox)(Form, "cmbSegPos").SelectedIndex = 0
        Ctl(Of TrackBar)(Form, "trbScale").Value = 10
        Ctl(Of Button)(Form, "btnStart").PerformClick()
        ' Unchecked again at once, so a skip-known run does not leak into the next run or form.
        Ctl(Of CheckBox)(Form, "chkIgnoreKnown").Checked = False
        Return File.ReadAllText(log & ".kml")
    End Function

    <Fact>
    Public Sub GenerateKmlFromCellTrackLogWritesFoldersSectorsAndKnownCells()
        Dim log As String = Write("ct.log",
            CellTrack("12342", "1234", "02", "50.100000", 50, -50),
            CellTrack("12341", "1234", "02", "50.200000", 100, -25),
            CellTrack("12342", "1234", "02", "50.300000", 5, -50),
            CellTrack("77771", "4321", "02", "50.400000", 100, -50),
            CellTrack("77771", "4321", "02", "0", 100, -50),
            CellTrack("33331", "1111", "01", "50.500000", 100, -50),
            CellTrack("88881", "4321", "02", "50.600000", 100, -50))
        ' With Min. Cells 1 a cell needs more than one reading; 1234x has 12342 twice and 12341
        ' once, giving 2 sectors over 3 readings, 33 % in sector 1 and 67 % in sector 2.
        Dim kml As String = Generate(log, "1", False)
        Assert.Equal("Done! (Vodafone D2)", Ctl(Of Label)(Form, "lblStatus").Text)
        Assert.Contains("<Folder><name>1234x:1234(2/3: 33/67/0%)*Hill &amp; Site</name>", kml)
        Assert.Contains("<name>Hill &amp; Site</name>", kml)
        ' KML puts longitude first; the known cell's own placemark uses the coordinates from the
        ' cells file.
        Assert.Contains("<Point><coordinates>8.25,50.5</coordinates></Point></Placemark>", kml)
        Assert.Contains("<Folder><name>Sect2(2)</name>", kml)
        ' The colour's first byte is the alpha, 80 here, which is what Opac gives for 50 %.
        Assert.Contains("<color>8000ff00</color><scale>2</scale>", kml)
        Assert.Contains("<color>ff0000ff</color><scale>4</scale>", kml)
        Assert.Contains("<description><![CDATA[12342:1234<BR>]]>", kml)
        ' Trailing zeros are dropped: 8.600000 and 50.100000 become 8.6 and 50.1.
        Assert.Contains("<coordinates>8.6,50.1</coordinates>", kml)
        ' Two readings (one at latitude 0 is dropped) are not above Min. Cells 1; the other network is not written.
        Assert.DoesNotContain("7777x", kml)
        Assert.DoesNotContain("3333x", kml)
        Assert.DoesNotContain("8888x", kml)
        Assert.StartsWith("Points: 3 (5), Cells: 1, Known: 1, Unknown: 0", Ctl(Of Label)(Form, "lblLog").Text)

        ' With Min. Cells 0 every cell is written, and skipping known cells drops the 12341
        ' reading, so 1234x keeps two readings, both in sector 2, and loses its name.
        kml = Generate(log, "0", True)
        Assert.Contains("<Folder><name>1234x:1234(1/2: 0/100/0%) </name>", kml)
        Assert.DoesNotContain("Hill Site", kml)
        Assert.Contains("<Folder><name>7777x:4321(1/1: 100/0/0%) </name>", kml)

        ' Blank, short and unreadable lines are skipped; a key inside an earlier one is its own cell.
        kml = Generate(Write("more.log",
            CellTrack("56781", "11234", "02", "50.1", 100, -50), CellTrack("56781", "11234", "02", "50.1", 100, -50), "", "short",
            CellTrack("99991", "zz", "02", "50.1", 100, -50), CellTrack("56782", "1234", "02", "50.1", 100, -50), CellTrack("56782", "1234", "02", "50.1", 100, -50)), "1", False)
        ' Each cell holds two readings: 56781 in sector 1 under LAC 11234, and 56782 in sector 2
        ' under LAC 1234.
        Assert.Contains("<Folder><name>5678x:11234(1/2: 100/0/0%) </name>", kml)
        Assert.Contains("<Folder><name>5678x:1234(1/2: 0/100/0%) </name>", kml)
        ' A sector may hold more than 8001 readings.
        kml = Generate(Write("long.log", Enumerable.Repeat(CellTrack("12342", "1234", "02", "50.1", 100, -50), 8002).ToArray()), "1", False)
        Assert.Contains("<Folder><name>Sect2(8002)</name>", kml)
    End Sub

    <Fact>
    Public Sub GenerateKmlFromPyNetMonyLog()
        Dim row As Func(Of String, String, String, String) =
            Function(cid, lvl, rnc) String.Join(vbTab, "2008/12/31", "12:00:00", cid, "x", "1234", "262", "3", rnc, lvl, "8.700000", "50.700000", "", "")
        Dim log As String = Write("pnm.txt", row("12342", "-85", "7"), row("12343", "-40", ""), row("12343", "40", ""))
        ' Only two of the three rows count, one in sector 2 and one in sector 3, so the folder
        ' shows 2/2 and 0/50/50 %.
        Dim kml As String = Generate(log, "1", False)
        Assert.Equal("Done! (E-Plus)", Ctl(Of Label)(Form, "lblStatus").Text)
        Assert.Contains("<Folder><name>1234x:1234(2/2: 0/50/50%) </name>", kml)
        ' The placemark name joins a quality of 100 % with the level -85.
        Assert.Contains("<name>100% -85</name>", kml)
        Assert.Contains("<coordinates>8.7,50.7</coordinates>", kml)
    End Sub
End Class
