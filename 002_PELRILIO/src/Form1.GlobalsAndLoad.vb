' Holds the form's shared state and its lifecycle handlers. On load it rescans COM ports and
' creates the per-phone objects. It then reads the known-cell, RNC and site files, restores
' settings, reopens the auxiliary windows and, if enabled, connects the GPS and up to eight phone
' ports. Load turns on KeyPreview, which lets Form1_KeyDown act on shortcuts for windows, port
' rescans, a status freeze, row visibility and row height. On closing, settings are saved before
' each open port is closed.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Globals / Signal-Info"
    'Global Classes

    Public Shared GPSStatus As New PhoneClass
    ''' <summary>
    ''' Upper bound 10 gives indices 0 to 10; Form1_Load creates objects only for 1 to 10, one per
    ''' phone slot, so index 0 stays Nothing in Phone, MeasCurr and MeasLogged.
    ''' </summary>
    Public Shared Phone(10) As PhoneClass
    Public Shared MeasCurr(10) As GSMMeasClass
    Public Shared MeasLogged(10) As GSMMeasClass
    ''' <summary>
    ''' Upper bound 23 gives 24 slots; nothing in this file fills them.
    ''' </summary>
    Public Shared MeasNCells(23) As GSMMeasClass

    Public Shared LastCREG(10) As String

    ''' <summary>
    ''' Flipped by Scroll Lock or Pause in Form1_KeyDown.
    ''' </summary>
    Public Shared StatusFreeze As Boolean = False

    'Bekannte Zellen Einlesen aus CLFs
    Public Shared KC As Integer = 0
    'Bekannte Standorte aus Standorte.txt
    Public Shared StC As Integer = 0
    ''' <summary>
    ''' Upper bound 1000 gives 1001 slots; Form1_Load fills it through LoadStandorte with
    ''' Standorte.txt.
    ''' </summary>
    Public Shared Standorte(1000) As StandortClass
    Public Shared RNCc As Integer = 0

    ''' <summary>
    ''' Upper bound 500 gives 501 slots; Form1_Load fills it through LoadRNCs with RNC.txt.
    ''' </summary>
    Public Shared RNCs(500) As RNCClass
    'Debug Details
    Public Shared DebugLevel As Integer = 0

    Public Shared LastChangeID As Integer = 0
    Public Shared LastChangeText As String = ""
    Public Shared LastGPSTimeSync As Date = "01.01.2008"
#End Region

#Region " Ports"

    'Global Com Ports

    Public Shared NFilterNum As String = ""
#End Region

#Region "Form Routines, used in the other subs"
    ''' <summary>
    ''' SettingsSave runs before any port is touched, so settings are already written if a Close
    ''' call throws. The GPS port and the eight phone ports are each closed only if IsOpen reports
    ''' them open.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SettingsSave()
        If (serialPortGPS.IsOpen = True) Then
            serialPortGPS.Close()
        End If
        If (serialPortCom1.IsOpen = True) Then
            serialPortCom1.Close()
        End If
        If (serialPortCom2.IsOpen = True) Then
            serialPortCom2.Close()
        End If
        If (serialPortCom3.IsOpen = True) Then
            serialPortCom3.Close()
        End If
        If (serialPortCom4.IsOpen = True) Then
            serialPortCom4.Close()
        End If
        If (serialPortCom5.IsOpen = True) Then
            serialPortCom5.Close()
        End If
        If (serialPortCom6.IsOpen = True) Then
            serialPortCom6.Close()
        End If
        If (serialPortCom7.IsOpen = True) Then
            serialPortCom7.Close()
        End If
        If (serialPortCom8.IsOpen = True) Then
            serialPortCom8.Close()
        End If
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim tB As Double
        Dim tL As Double
        Dim rL As Double
        Dim rB As Double
        GKclass.gauss_krueger_nach_geographisch(5649580, 3370410, rB, rL)
        GKclass.HelmertTransformation(rL, rB, tL, tB)

        If e.KeyValue = Keys.T Then

        End If

        ' Backspace shows the map window if it is hidden and always raises it; Handled stops the
        ' focused control from also acting on the key.
        If e.KeyValue = Keys.Back Then
            If (Not FrmMap.Visible) Then
                FrmMap.Show()
            End If
            FrmMap.BringToFront()
            e.Handled = True
        End If

        If e.KeyValue = Keys.N Then
            If (Not FrmNCells.Visible) Then
                FrmNCells.Show()
            End If
            FrmNCells.BringToFront()
            e.Handled = True
        End If

        ' Ctrl+R and Ctrl+P do not set Handled, so the focused control still receives these keys.
        ' KeyCode, not KeyValue, for keys read with a modifier: Mono's KeyValue keeps the modifier bits.
        If e.KeyCode = Keys.R And e.Control Then
            ReScanComPorts()
        End If

        If e.KeyCode = Keys.P And e.Control Then
            ReScanComPortsActive()
        End If

        ' Scroll Lock or Pause toggles the freeze; on leaving it, box1 to box8 get the default
        ' Control background back.
        If e.KeyValue = Keys.Scroll Or e.KeyValue = Keys.Pause Then
            StatusFreeze = Not StatusFreeze
            If Not StatusFreeze Then
                box1.BackColor = Color.FromKnownColor(KnownColor.Control)
                box2.BackColor = Color.FromKnownColor(KnownColor.Control)
                box3.BackColor = Color.FromKnownColor(KnownColor.Control)
                box4.BackColor = Color.FromKnownColor(KnownColor.Control)
                box5.BackColor = Color.FromKnownColor(KnownColor.Control)
                box6.BackColor = Color.FromKnownColor(KnownColor.Control)
                box7.BackColor = Color.FromKnownColor(KnownColor.Control)
                box8.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        End If

        ' F1 to F8 each flip the matching phone menu item, store its state in the ComNVisible
        ' setting and call TableSize so the table layout follows.
        If e.KeyValue = Keys.F1 Then
            Phone1ToolStripMenuItem.Checked = Not Phone1ToolStripMenuItem.Checked
            My.Settings.Com1Visible = Phone1ToolStripMenuItem.Checked
            TableSize()
        End If


        If e.KeyValue = Keys.F2 Then
            Phone2ToolStripMenuItem.Checked = Not Phone2ToolStripMenuItem.Checked
            My.Settings.Com2Visible = Phone2ToolStripMenuItem.Checked
            TableSize()
        End If
        If e.KeyValue = Keys.F3 Then
            Phone3ToolStripMenuItem.Checked = Not Phone3ToolStripMenuItem.Checked
            My.Settings.Com3Visible = Phone3ToolStripMenuItem.Checked
            TableSize()
        End If
        If e.KeyValue = Keys.F4 Then
            Phone4ToolStripMenuItem.Checked = Not Phone4ToolStripMenuItem.Checked
            My.Settings.Com4Visible = Phone4ToolStripMenuItem.Checked
            TableSize()
        End If
        If e.KeyValue = Keys.F5 Then
            Phone5ToolStripMenuItem.Checked = Not Phone5ToolStripMenuItem.Checked
            My.Settings.Com5Visible = Phone5ToolStripMenuItem.Checked
            TableSize()
        End If
        If e.KeyValue = Keys.F6 Then
            Phone6ToolStripMenuItem.Checked = Not Phone6ToolStripMenuItem.Checked
            My.Settings.Com6Visible = Phone6ToolStripMenuItem.Checked
            TableSize()
        End If
        If e.KeyValue = Keys.F7 Then
            Phone7ToolStripMenuItem.Checked = Not Phone7ToolStripMenuItem.Checked
            My.Settings.Com7Visible = Phone7ToolStripMenuItem.Checked
            TableSize()
        End If
        If e.KeyValue = Keys.F8 Then
            Phone8ToolStripMenuItem.Checked = Not Phone8ToolStripMenuItem.Checked
            My.Settings.Com8Visible = Phone8ToolStripMenuItem.Checked
            TableSize()
        End If
        ' Shift with plus or minus moves HeightOffset in steps of 5, clamped at 0: from 3,
        ' Shift+minus gives -2, which is reset to 0 before TableSize runs.
        If e.KeyCode = Keys.Oemplus And e.Shift Then
            My.Settings.HeightOffset = My.Settings.HeightOffset + 5
            TableSize()
        End If
        If e.KeyCode = Keys.OemMinus And e.Shift Then
            My.Settings.HeightOffset = My.Settings.HeightOffset - 5
            If My.Settings.HeightOffset < 0 Then
                My.Settings.HeightOffset = 0
            End If
            TableSize()
        End If

    End Sub

    ''' <summary>
    ''' Layout is suspended for the whole load so the many control changes cause one relayout at
    ''' ResumeLayout.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        ReScanComPorts()

        LastGC = Now
        GPSInfo = New GPSClass

        ' Slots 1 to 10 are created here before any port is connected further down, so handlers
        ' for phone N find its objects already present.
        Dim i As Integer = 1
        Do While (i <= 10)
            Phone(i) = New PhoneClass
            MeasCurr(i) = New GSMMeasClass
            MeasLogged(i) = New GSMMeasClass
            i = i + 1
        Loop

        ' When the flag is set, settings from an earlier install are carried over once, and
        ' clearing the flag keeps this from running again on later starts.
        If My.Settings.CallSettingsUpgrade Then
            My.Settings.Upgrade()
            My.Settings.CallSettingsUpgrade = False
        End If

        'Lade CLF-Datein
        Dim Files As String
        ' Only .clf files directly inside CLFDir are read, not subfolders; each one is passed to
        ' LoadKnownCells in turn.
        For Each Files In My.Computer.FileSystem.GetFiles _
                     (My.Settings.CLFDir, FileIO.SearchOption.SearchTopLevelOnly, "*.clf")
            LoadKnownCells(Files)
        Next
        ' The sort runs after every file is loaded, and KCl and KCu are taken from the sorted
        ' array, so any new loading step must come before these lines.
        Array.Sort(KnownCells)
        KCl = GetLower(KnownCells)
        KCu = GetUpper(KnownCells)
        LoadRNCs("RNC.txt")
        LoadStandorte("Standorte.txt")
        ' KC is shown here after all CLF files are read.
        StatusLabel1.Text = KC.ToString & " cells loaded"

        ' Runs after the data files, and the window and auto-connect checks below read control
        ' states only after it.
        SettingsLoad()

        ' The map window opens if any one of the eight phone map items or the neighbour-cell map
        ' item is checked.
        If Map1ToolStripMenuItem1.Checked Or
            Map2ToolStripMenuItem1.Checked Or
            Map3ToolStripMenuItem1.Checked Or
            Map4ToolStripMenuItem1.Checked Or
            Map5ToolStripMenuItem1.Checked Or
            Map6ToolStripMenuItem1.Checked Or
            Map7ToolStripMenuItem1.Checked Or
            Map8ToolStripMenuItem1.Checked Or
            MapNCellsToolStripMenuItem1.Checked Then
            FrmMap.Show()
        End If
        If NCellsToolStripMenuItem.Checked Then
            FrmNCells.Show()
        End If
        Me.ResumeLayout()
        ' Lets the form see key presses before the focused control, which Form1_KeyDown depends
        ' on.
        Me.KeyPreview = True
        Me.Text = "PELRILIO " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "(" & My.Application.Info.Version.Revision & ")"
        tmrMinute.Enabled = True

        ' Auto-connect treats a table row as hidden when its height is at or below a threshold (2
        ' for the GPS row 0, 5 for phone rows 1 to 8) and skips a blank port name, e.g. row 3 at
        ' height 5 leaves Com3 unconnected.
        If My.Settings.AutoConnect Then
            If tblForm.RowStyles(0).Height > 2 AndAlso cmbGPSComP.Text.Trim() <> "" Then
                ConnectGPS()
            End If
            If tblForm.RowStyles(1).Height > 5 AndAlso cmbCom1.Text.Trim() <> "" Then
                ConnectCom(serialPortCom1, btnConnectCom1, cmbCom1, Com1ToSend, cmbCom1.Text, 1)
            End If
            If tblForm.RowStyles(2).Height > 5 AndAlso cmbCom2.Text.Trim() <> "" Then
                ConnectCom(serialPortCom2, btnConnectCom2, cmbCom2, Com2ToSend, cmbCom2.Text, 2)
            End If
            If tblForm.RowStyles(3).Height > 5 AndAlso cmbCom3.Text.Trim() <> "" Then
                ConnectCom(serialPortCom3, btnConnectCom3, cmbCom3, Com3ToSend, cmbCom3.Text, 3)
            End If
            If tblForm.RowStyles(4).Height > 5 AndAlso cmbCom4.Text.Trim() <> "" Then
                ConnectCom(serialPortCom4, btnConnectCom4, cmbCom4, Com4ToSend, cmbCom4.Text, 4)
            End If
            If tblForm.RowStyles(5).Height > 5 AndAlso cmbCom5.Text.Trim() <> "" Then
                ConnectCom(serialPortCom5, btnConnectCom5, cmbCom5, Com5ToSend, cmbCom5.Text, 5)
            End If
            If tblForm.RowStyles(6).Height > 5 AndAlso cmbCom6.Text.Trim() <> "" Then
                ConnectCom(serialPortCom6, btnConnectCom6, cmbCom6, Com6ToSend, cmbCom6.Text, 6)
            End If
            If tblForm.RowStyles(7).Height > 5 AndAlso cmbCom7.Text.Trim() <> "" Then
                ConnectCom(serialPortCom7, btnConnectCom7, cmbCom7, Com7ToSend, cmbCom7.Text, 7)
            End If
            If tblForm.RowStyles(8).Height > 5 AndAlso cmbCom8.Text.Trim() <> "" Then
                ConnectCom(serialPortCom8, btnConnectCom8, cmbCom8, Com8ToSend, cmbCom8.Text, 8)
            End If
        End If

    End Sub
#End Region
End Class
