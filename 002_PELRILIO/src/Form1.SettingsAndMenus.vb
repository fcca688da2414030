' Restores saved window, port, menu and sound choices into Form1's controls at startup, and keeps
' My.Settings in step as the user toggles menu items. Other handlers close every serial port on
' exit, reload the known-cell list from a folder, connect the visible ports, copy a phone's
' current cell to the clipboard and paint each phone's signal bar from the MeasCurr array. Shared
' state flows through My.Settings, MeasCurr, KnownCells with its count KC, and the two sound-file
' arrays. SettingsLoad only selects port names already present in the combo boxes, so those lists
' must be filled before it runs. Table row heights set by TableSize decide which ports the Connect
' menu opens.
Imports System.IO.Ports
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies saved values to the form, menus and sound tables, then calls TableSize so row
    ''' heights match the restored visibility flags.
    ''' </summary>
    Sub SettingsLoad()
        'Restore window size, position and state
        WindowState = My.Settings.Form1Window
        Height = My.Settings.Form1Height
        Width = My.Settings.Form1Width
        ' Each counter drives exactly one loop below and is not read afterwards.
        Dim a, b, c, d, e, f, g, h, i, j, k, l As Integer
        ' An X of -1 marks a position that was never stored: the form keeps its current location
        ' and that location is written back, so the next start restores it.
        If My.Settings.Form1LastPositon.X = -1 Then
            My.Settings.Form1LastPositon = Me.Location
        Else
            Me.Location = My.Settings.Form1LastPositon
        End If

        ' Selects the entry whose text equals the saved port name. With no match SelectedIndex is
        ' left as it was, and if two entries match, the later one wins because the loop does not
        ' stop early.
        For a = 0 To cmbGPSComP.Items.Count - 1
            If cmbGPSComP.Items(a).ToString = My.Settings.GPSPort Then cmbGPSComP.SelectedIndex = a
        Next
        For b = 0 To cmbCom1.Items.Count - 1
            If cmbCom1.Items(b).ToString = My.Settings.Com1Port Then cmbCom1.SelectedIndex = b
        Next
        For c = 0 To cmbCom2.Items.Count - 1
            If cmbCom2.Items(c).ToString = My.Settings.Com2Port Then cmbCom2.SelectedIndex = c
        Next
        For d = 0 To cmbCom3.Items.Count - 1
            If cmbCom3.Items(d).ToString = My.Settings.Com3Port Then cmbCom3.SelectedIndex = d
        Next
        For e = 0 To cmbCom4.Items.Count - 1
            If cmbCom4.Items(e).ToString = My.Settings.Com4Port Then cmbCom4.SelectedIndex = e
        Next
        For f = 0 To cmbCom5.Items.Count - 1
            If cmbCom5.Items(f).ToString = My.Settings.Com5Port Then cmbCom5.SelectedIndex = f
        Next
        For g = 0 To cmbCom6.Items.Count - 1
            If cmbCom6.Items(g).ToString = My.Settings.Com6Port Then cmbCom6.SelectedIndex = g
        Next
        For h = 0 To cmbCom7.Items.Count - 1
            If cmbCom7.Items(h).ToString = My.Settings.Com7Port Then cmbCom7.SelectedIndex = h
        Next
        For i = 0 To cmbCom8.Items.Count - 1
            If cmbCom8.Items(i).ToString = My.Settings.Com8Port Then cmbCom8.SelectedIndex = i
        Next
        ' Setting Checked does not raise Click, so these lines do not run the toggle handlers
        ' below or write the settings back.
        GPSToolStripMenuItem.Checked = My.Settings.GPSVisible
        Phone1ToolStripMenuItem.Checked = My.Settings.Com1Visible
        Phone2ToolStripMenuItem.Checked = My.Settings.Com2Visible
        Phone3ToolStripMenuItem.Checked = My.Settings.Com3Visible
        Phone4ToolStripMenuItem.Checked = My.Settings.Com4Visible
        Phone5ToolStripMenuItem.Checked = My.Settings.Com5Visible
        Phone6ToolStripMenuItem.Checked = My.Settings.Com6Visible
        Phone7ToolStripMenuItem.Checked = My.Settings.Com7Visible
        Phone8ToolStripMenuItem.Checked = My.Settings.Com8Visible
        NCellsToolStripMenuItem.Checked = My.Settings.CellMonShow
        Map1ToolStripMenuItem1.Checked = My.Settings.Map1Show
        Map2ToolStripMenuItem1.Checked = My.Settings.Map2Show
        Map3ToolStripMenuItem1.Checked = My.Settings.Map3Show
        Map4ToolStripMenuItem1.Checked = My.Settings.Map4Show
        Map5ToolStripMenuItem1.Checked = My.Settings.Map5Show
        Map6ToolStripMenuItem1.Checked = My.Settings.Map6Show
        Map7ToolStripMenuItem1.Checked = My.Settings.Map7Show
        Map8ToolStripMenuItem1.Checked = My.Settings.Map8Show
        MapNCellsToolStripMenuItem1.Checked = My.Settings.MapNCellsShow
        BeepOnCellChangeToolStripMenuItem.Checked = My.Settings.BeepOnCellChange
        BeepOnUnknownCellsToolStripMenuItem.Checked = My.Settings.BeepOnUnkownCells
        AutoconnectOnStartupMenu.Checked = My.Settings.AutoConnect
        DoNotLogKnownCellsToolStripMenuItem.Checked = My.Settings.DontLogKnownCells
        LogWithoutGPSFixToolStripMenuItem.Checked = My.Settings.LogWithoutGPSFix
        LogNCellsSeparateMenu.Checked = My.Settings.NCellLogSeparate
        LogCellBroadcastMenu.Checked = My.Settings.LogCellBroadcast
        PinTextBox1.Text = My.Settings.Pin1
        SetTimeGPSMenu1.Checked = My.Settings.SetTimeFromGPS
        ' LastGPSpos starts from the stored value and so has a position before any GPS fix
        ' arrives.
        LastGPSpos = My.Settings.LastGPSpos
        ' A directory shorter than two characters counts as unset and becomes the program
        ' directory with a trailing backslash, for example "C:\Tools" becomes "C:\Tools\"; a
        ' longer saved value is kept exactly as stored.
        If My.Settings.CLFDir.Length < 2 Then
            My.Settings.CLFDir = My.Application.Info.DirectoryPath
            If Strings.Right(My.Settings.CLFDir, 1) <> "\" Then My.Settings.CLFDir &= "\"
        End If
        ' Maps the stored neighbour-cell log threshold onto one of seven menu items; any value not
        ' listed, including 0 from a menu Tag that does not parse, checks LogNCellMin1. Only one
        ' item is set to True here and the others are not cleared.
        Select Case My.Settings.NCellLogMin
            Case -100
                LogNCellMin2.Checked = True
            Case -90
                LogNCellMin3.Checked = True
            Case -80
                LogNCellMin4.Checked = True
            Case -70
                LogNCellMin5.Checked = True
            Case -60
                LogNCellMin6.Checked = True
            Case -56
                LogNCellMin7.Checked = True
            Case Else
                LogNCellMin1.Checked = True
        End Select
        ' Same mapping as above for the map threshold, falling back to MapNCellMin1.
        Select Case My.Settings.NCellMapMin
            Case -100
                MapNCellMin2.Checked = True
            Case -90
                MapNCellMin3.Checked = True
            Case -80
                MapNCellMin4.Checked = True
            Case -70
                MapNCellMin5.Checked = True
            Case -60
                MapNCellMin6.Checked = True
            Case -56
                MapNCellMin7.Checked = True
            Case Else
                MapNCellMin1.Checked = True
        End Select
        PortSpeedMenuSet()

        ' Empties slots 0 to 8 first so a slot without a matching file holds "" rather than a name
        ' left from earlier; both arrays need at least nine elements.
        For j = 0 To 8
            SoundFileCellChange(j) = ""
            SoundFileNewCell(j) = ""
        Next

        ' Relative names are looked up in the process's current directory. When the shared
        ' CellChange.wav exists it fills every slot from 0 to 8, and the numbered files below then
        ' override single slots. Example: with CellChange.wav and CellChange3.wav present, slot 3
        ' gets CellChange3.wav and slots 0 to 2 and 4 to 8 get CellChange.wav.
        If My.Computer.FileSystem.FileExists("CellChange.wav") = True Then
            SoundFileCellChange(0) = "CellChange.wav"
            For k = 1 To 8
                SoundFileCellChange(k) = SoundFileCellChange(0)
            Next
        End If
        ' A numbered file is used for its slot even when the shared file is absent; the other
        ' slots stay "".
        If My.Computer.FileSystem.FileExists("CellChange1.wav") = True Then
            SoundFileCellChange(1) = "CellChange1.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange2.wav") = True Then
            SoundFileCellChange(2) = "CellChange2.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange3.wav") = True Then
            SoundFileCellChange(3) = "CellChange3.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange4.wav") = True Then
            SoundFileCellChange(4) = "CellChange4.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange5.wav") = True Then
            SoundFileCellChange(5) = "CellChange5.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange6.wav") = True Then
            SoundFileCellChange(6) = "CellChange6.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange7.wav") = True Then
            SoundFileCellChange(7) = "CellChange7.wav"
        End If
        If My.Computer.FileSystem.FileExists("CellChange8.wav") = True Then
            SoundFileCellChange(8) = "CellChange8.wav"
        End If

        ' Same layering as the cell-change sounds: the shared NewCell.wav fills all slots, then
        ' NewCell1 to NewCell8 override their own slot.
        If My.Computer.FileSystem.FileExists("NewCell.wav") = True Then
            SoundFileNewCell(0) = "NewCell.wav"
            For l = 1 To 8
                SoundFileNewCell(l) = SoundFileNewCell(0)
            Next
        End If
        If My.Computer.FileSystem.FileExists("NewCell1.wav") = True Then
            SoundFileNewCell(1) = "NewCell1.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell2.wav") = True Then
            SoundFileNewCell(2) = "NewCell2.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell3.wav") = True Then
            SoundFileNewCell(3) = "NewCell3.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell4.wav") = True Then
            SoundFileNewCell(4) = "NewCell4.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell5.wav") = True Then
            SoundFileNewCell(5) = "NewCell5.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell6.wav") = True Then
            SoundFileNewCell(6) = "NewCell6.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell7.wav") = True Then
            SoundFileNewCell(7) = "NewCell7.wav"
        End If
        If My.Computer.FileSystem.FileExists("NewCell8.wav") = True Then
            SoundFileNewCell(8) = "NewCell8.wav"
        End If

        TableSize()
    End Sub

    ''' <summary>
    ''' Settings are saved before anything else because End stops the application at once and
    ''' nothing after it runs. Each port is closed only if open, since closing a closed SerialPort
    ''' is not needed here.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        SettingsSave()
        If serialPortGPS.IsOpen Then serialPortGPS.Close()
        If serialPortCom1.IsOpen Then serialPortCom1.Close()
        If serialPortCom2.IsOpen Then serialPortCom2.Close()
        If serialPortCom3.IsOpen Then serialPortCom3.Close()
        If serialPortCom4.IsOpen Then serialPortCom4.Close()
        If serialPortCom5.IsOpen Then serialPortCom5.Close()
        If serialPortCom6.IsOpen Then serialPortCom6.Close()
        If serialPortCom7.IsOpen Then serialPortCom7.Close()
        If serialPortCom8.IsOpen Then serialPortCom8.Close()

        End
    End Sub

    ''' <summary>
    ''' One handler serves all nine view items and copies every item's Checked state, not just the
    ''' sender's, so the settings always mirror the whole menu. TableSize then resizes the rows to
    ''' match.
    ''' </summary>
    Private Sub AllViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Phone1ToolStripMenuItem.Click, Phone2ToolStripMenuItem.Click, Phone3ToolStripMenuItem.Click, Phone4ToolStripMenuItem.Click, Phone5ToolStripMenuItem.Click, Phone6ToolStripMenuItem.Click, Phone7ToolStripMenuItem.Click, Phone8ToolStripMenuItem.Click, GPSToolStripMenuItem.Click
        My.Settings.GPSVisible = GPSToolStripMenuItem.Checked
        My.Settings.Com1Visible = Phone1ToolStripMenuItem.Checked
        My.Settings.Com2Visible = Phone2ToolStripMenuItem.Checked
        My.Settings.Com3Visible = Phone3ToolStripMenuItem.Checked
        My.Settings.Com4Visible = Phone4ToolStripMenuItem.Checked
        My.Settings.Com5Visible = Phone5ToolStripMenuItem.Checked
        My.Settings.Com6Visible = Phone6ToolStripMenuItem.Checked
        My.Settings.Com7Visible = Phone7ToolStripMenuItem.Checked
        My.Settings.Com8Visible = Phone8ToolStripMenuItem.Checked
        TableSize()
    End Sub

    ''' <summary>
    ''' Replaces the known-cell list with the contents of a chosen folder. Cancel returns before
    ''' anything changes, so the current list and CLFDir stay intact.
    ''' </summary>
    Private Sub LoadCellInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadCellInfoToolStripMenuItem.Click
        Dim myPath As FolderBrowserDialog = New FolderBrowserDialog
        Dim response As DialogResult
        myPath.ShowNewFolderButton = False
        myPath.SelectedPath = My.Settings.CLFDir
        response = myPath.ShowDialog
        If response = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' The chosen folder is stored first so the dialog opens there next time.
        My.Settings.CLFDir = myPath.SelectedPath
        ' The count and every array element are reset before loading, so cells from the previous
        ' folder do not survive.
        KC = 0
        Array.Clear(KnownCells, 0, KnownCells.Length)
        ' Only .clf files directly in the folder are read, each through LoadKnownCells; subfolders
        ' are ignored.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Settings.CLFDir, FileIO.SearchOption.SearchTopLevelOnly, "*.clf")
            LoadKnownCells(foundFile)
        Next
        ' The sort covers the whole array, including elements still at their cleared default. The
        ' lower and upper values are taken after sorting and stored in KCl and KCu.
        Array.Sort(KnownCells)
        KCl = GetLower(KnownCells)
        KCu = GetUpper(KnownCells)
        StatusLabel1.Text = KC.ToString & " cells loaded"
        ' A visible map gets a 100 ms timer interval here; opening the map through its menu items
        ' sets 1000 ms instead.
        If FrmMap.Visible = True Then FrmMap.Timer1.Interval = 100
    End Sub

    ''' <summary>
    ''' Opens a port only when its table row is shown and its combo box text is not blank. Row 0
    ''' belongs to the GPS and needs a height above 2; rows 1 to 8 belong to Com1 to Com8 and need
    ''' more than 5. Example: if row 3 has height 0, Com3 is skipped even when cmbCom3 names a port.
    ''' </summary>
    Private Sub ConnectToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem1.Click
        If tblForm.RowStyles(0).Height > 2 AndAlso cmbGPSComP.Text.Trim <> "" Then
            ConnectGPS()
        End If

        If tblForm.RowStyles(1).Height > 5 AndAlso cmbCom1.Text.Trim <> "" Then
            ' The arguments are the port, its button, its combo box, its send buffer, the port
            ' name and the slot number, in that order.
            ConnectCom(serialPortCom1, btnConnectCom1, cmbCom1, Com1ToSend, cmbCom1.Text, 1)
        End If
        If tblForm.RowStyles(2).Height > 5 AndAlso cmbCom2.Text.Trim <> "" Then
            ConnectCom(serialPortCom2, btnConnectCom2, cmbCom2, Com2ToSend, cmbCom2.Text, 2)
        End If
        If tblForm.RowStyles(3).Height > 5 AndAlso cmbCom3.Text.Trim <> "" Then
            ConnectCom(serialPortCom3, btnConnectCom3, cmbCom3, Com3ToSend, cmbCom3.Text, 3)
        End If
        If tblForm.RowStyles(4).Height > 5 AndAlso cmbCom4.Text.Trim <> "" Then
            ConnectCom(serialPortCom4, btnConnectCom4, cmbCom4, Com4ToSend, cmbCom4.Text, 4)
        End If
        If tblForm.RowStyles(5).Height > 5 AndAlso cmbCom5.Text.Trim <> "" Then
            ConnectCom(serialPortCom5, btnConnectCom5, cmbCom5, Com5ToSend, cmbCom5.Text, 5)
        End If
        If tblForm.RowStyles(6).Height > 5 AndAlso cmbCom6.Text.Trim <> "" Then
            ConnectCom(serialPortCom6, btnConnectCom6, cmbCom6, Com6ToSend, cmbCom6.Text, 6)
        End If
        If tblForm.RowStyles(7).Height > 5 AndAlso cmbCom7.Text.Trim <> "" Then
            ConnectCom(serialPortCom7, btnConnectCom7, cmbCom7, Com7ToSend, cmbCom7.Text, 7)
        End If
        If tblForm.RowStyles(8).Height > 5 AndAlso cmbCom8.Text.Trim <> "" Then
            ConnectCom(serialPortCom8, btnConnectCom8, cmbCom8, Com8ToSend, cmbCom8.Text, 8)
        End If

    End Sub

    ''' <summary>
    ''' Clicking the status label clears its message and returns its background to the system
    ''' control colour.
    ''' </summary>
    Private Sub StatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLabel2.Click
        StatusLabel2.Text = ""
        StatusLabel2.BackColor = Color.FromKnownColor(KnownColor.Control)
    End Sub

    ''' <summary>
    ''' Copies slot 1's current cell as a CLF3 line. A CID of 0 or less means there is no cell to
    ''' copy, and the clipboard is left unchanged.
    ''' </summary>
    Private Sub lblCellInfo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo1.Click
        If MeasCurr(1).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(1)))
    End Sub

    Private Sub lblCellInfo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo2.Click
        If MeasCurr(2).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(2)))
    End Sub

    Private Sub lblCellInfo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo3.Click
        If MeasCurr(3).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(3)))
    End Sub

    Private Sub lblCellInfo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo4.Click
        If MeasCurr(4).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(4)))
    End Sub

    Private Sub lblCellInfo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo5.Click
        If MeasCurr(5).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(5)))
    End Sub

    Private Sub lblCellInfo6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo6.Click
        If MeasCurr(6).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(6)))
    End Sub

    Private Sub lblCellInfo7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo7.Click
        If MeasCurr(7).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(7)))
    End Sub

    Private Sub lblCellInfo8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCellInfo8.Click
        If MeasCurr(8).CID > 0 Then Clipboard.SetText(GSMMeasClass.CLF3(MeasCurr(8)))
    End Sub

    ''' <summary>
    ''' Flips the setting and then sets Checked from the new value, so the menu always ends up
    ''' matching the setting, whatever Checked was before the click.
    ''' </summary>
    Private Sub BeepOnCellChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeepOnCellChangeToolStripMenuItem.Click
        If My.Settings.BeepOnCellChange = True Then
            My.Settings.BeepOnCellChange = False
            BeepOnCellChangeToolStripMenuItem.Checked = False
        Else
            My.Settings.BeepOnCellChange = True
            BeepOnCellChangeToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same flip-and-mirror pattern for the option not to log known cells.
    ''' </summary>
    Private Sub DoNotLogKnownCellsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoNotLogKnownCellsToolStripMenuItem.Click
        If My.Settings.DontLogKnownCells = True Then
            My.Settings.DontLogKnownCells = False
            DoNotLogKnownCellsToolStripMenuItem.Checked = False
        Else
            My.Settings.DontLogKnownCells = True
            DoNotLogKnownCellsToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for logging while there is no GPS fix.
    ''' </summary>
    Private Sub LogWithoutGPSFixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogWithoutGPSFixToolStripMenuItem.Click
        If My.Settings.LogWithoutGPSFix = True Then
            My.Settings.LogWithoutGPSFix = False
            LogWithoutGPSFixToolStripMenuItem.Checked = False
        Else
            My.Settings.LogWithoutGPSFix = True
            LogWithoutGPSFixToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Paints phone 1's signal bar from MeasCurr(1).
    ''' </summary>
    Private Sub Pic1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic1.Paint
        ' Scales RSSI to a percentage over a 62 dB span starting at -113: -113 gives 0, -51 gives
        ' 100, and -82 gives (31 * 100) / 62 = 50.
        Dim fraction As Single = CSng(((MeasCurr(1).SigRSSI + 113) * 100) / 62)
        ' A reading of -10 or higher is treated as no signal and draws an empty label with -10 as
        ' the fraction; the fraction computed above is used only in this first branch.
        If MeasCurr(1).SigRSSI < -10 Then
            DrawRSSI(Pic1, MeasCurr(1).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic1, "", -10, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing for phone 2 from MeasCurr(2).
    ''' </summary>
    Private Sub Pic2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic2.Paint
        Dim fraction As Single = CSng(((MeasCurr(2).SigRSSI + 113) * 100) / 62)
        If MeasCurr(2).SigRSSI < -10 Then
            DrawRSSI(Pic2, MeasCurr(2).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic2, "", -10, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing for phone 3.
    ''' </summary>
    Private Sub Pic3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic3.Paint
        Dim fraction As Single = CSng(((MeasCurr(3).SigRSSI + 113) * 100) / 62)

        If MeasCurr(3).SigRSSI < -10 Then
            DrawRSSI(Pic3, MeasCurr(3).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic3, "", -10, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Same drawing for phone 4.
    ''' </summary>
    Private Sub Pic4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic4.Paint
        Dim fraction As Single = CSng(((MeasCurr(4).SigRSSI + 113) * 100) / 62)
        If MeasCurr(4).SigRSSI < -10 Then
            DrawRSSI(Pic4, MeasCurr(4).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic4, "", -10, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing for phone 5.
    ''' </summary>
    Private Sub Pic5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic5.Paint
        Dim fraction As Single = CSng(((MeasCurr(5).SigRSSI + 113) * 100) / 62)
        If MeasCurr(5).SigRSSI < -10 Then
            DrawRSSI(Pic5, MeasCurr(5).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic5, "", -10, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Same drawing for phone 6.
    ''' </summary>
    Private Sub Pic6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic6.Paint
        Dim fraction As Single = CSng(((MeasCurr(6).SigRSSI + 113) * 100) / 62)
        If MeasCurr(6).SigRSSI < -10 Then
            DrawRSSI(Pic6, MeasCurr(6).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic6, "", -10, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing for phone 7.
    ''' </summary>
    Private Sub Pic7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic7.Paint
        Dim fraction As Single = CSng(((MeasCurr(7).SigRSSI + 113) * 100) / 62)
        If MeasCurr(7).SigRSSI < -10 Then
            DrawRSSI(Pic7, MeasCurr(7).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic7, "", -10, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing for phone 8.
    ''' </summary>
    Private Sub Pic8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic8.Paint
        Dim fraction As Single = CSng(((MeasCurr(8).SigRSSI + 113) * 100) / 62)
        If MeasCurr(8).SigRSSI < -10 Then
            DrawRSSI(Pic8, MeasCurr(8).SigRSSI.ToString & "", fraction, Nothing)
        Else
            DrawRSSI(Pic8, "", -10, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all nine map items. The map form is shown while at least one item is
    ''' checked and hidden only when none are. This handler does not write the Map*Show settings.
    ''' </summary>
    Private Sub MapPhoneToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Map1ToolStripMenuItem1.Click, Map2ToolStripMenuItem1.Click, Map3ToolStripMenuItem1.Click, Map4ToolStripMenuItem1.Click, Map5ToolStripMenuItem1.Click, Map6ToolStripMenuItem1.Click, Map7ToolStripMenuItem1.Click, Map8ToolStripMenuItem1.Click, MapNCellsToolStripMenuItem1.Click
        If Map1ToolStripMenuItem1.Checked Or Map2ToolStripMenuItem1.Checked Or Map3ToolStripMenuItem1.Checked Or Map4ToolStripMenuItem1.Checked Or Map5ToolStripMenuItem1.Checked Or Map6ToolStripMenuItem1.Checked Or Map7ToolStripMenuItem1.Checked Or Map8ToolStripMenuItem1.Checked Or MapNCellsToolStripMenuItem1.Checked Then
            FrmMap.Show()
            ' Each time the form is shown here its timer is set to 1000 ms, replacing the 100 ms
            ' that a cell reload may have set.
            FrmMap.Timer1.Interval = 1000
        Else
            FrmMap.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if every character is a hex digit in either case. An empty string returns
    ''' True because the loop never runs, and Nothing throws when S.Length is read.
    ''' </summary>
    Function Ishex(ByVal S As String) As Boolean
        Dim t As Integer
        For t = 1 To S.Length
            If "0123456789abcdefABCDEF".Contains(S.Substring(t - 1, 1)) = False Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same flip-and-mirror pattern for beeping on unknown cells.
    ''' </summary>
    Private Sub BeepOnUnknownCellsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeepOnUnknownCellsToolStripMenuItem.Click
        If My.Settings.BeepOnUnkownCells = True Then
            My.Settings.BeepOnUnkownCells = False
            BeepOnUnknownCellsToolStripMenuItem.Checked = False

        Else
            My.Settings.BeepOnUnkownCells = True
            BeepOnUnknownCellsToolStripMenuItem.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Same pattern for connecting automatically at startup.
    ''' </summary>
    Private Sub AutoconnectOnStartupMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoconnectOnStartupMenu.Click
        If My.Settings.AutoConnect = True Then
            My.Settings.AutoConnect = False
            AutoconnectOnStartupMenu.Checked = False
        Else
            My.Settings.AutoConnect = True
            AutoconnectOnStartupMenu.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Showing the neighbour-cell form also enables its timer; the hide branch leaves the timer as
    ''' it is. The setting is saved in both cases.
    ''' </summary>
    Private Sub NCellsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NCellsToolStripMenuItem.Click
        If NCellsToolStripMenuItem.Checked = True Then
            FrmNCells.Show()
            FrmNCells.Timer1.Enabled = True
        Else
            FrmNCells.Hide()
        End If
        My.Settings.CellMonShow = NCellsToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Acts like a radio group: this item is checked and the other six are cleared.
    ''' </summary>
    Private Sub LogNCellMin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogNCellMin1.Click
        LogNCellMin1.Checked = True
        LogNCellMin2.Checked = False
        LogNCellMin3.Checked = False
        LogNCellMin4.Checked = False
        LogNCellMin5.Checked = False
        LogNCellMin6.Checked = False
        LogNCellMin7.Checked = False
        ' Val reads the leading number of the Tag, so a Tag of "-90" stores -90. A Tag with no
        ' number gives 0, which SettingsLoad maps back to LogNCellMin1.
        My.Settings.NCellLogMin = CInt(Val(LogNCellMin1.Tag))
    End Sub
End Class
