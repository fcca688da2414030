Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True on Mono, whose SerialPort never raises DataReceived: the timers read the ports then.
    ''' Its menus and settings differ too (PinMenu1_Click, My.MySettings).
    ''' </summary>
    Friend Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' First index of a filled entry of the sorted KnownCells; empty slots sort before the filled
    ''' ones. With no cell loaded it lies past the array, so the scans from KCl to KCu read nothing.
    ''' </summary>
    Public Function GetLower(ByVal Cells() As CLFClassVal) As Integer
        Dim i As Integer = LBound(Cells)
        Do While i <= UBound(Cells) AndAlso Cells(i) Is Nothing
            i += 1
        Loop
        Return i
    End Function

    ''' <summary>
    ''' Last index of a filled entry of the sorted KnownCells, -1 when none is filled.
    ''' </summary>
    Public Function GetUpper(ByVal Cells() As CLFClassVal) As Integer
        Dim i As Integer = UBound(Cells)
        Do While i >= LBound(Cells) AndAlso Cells(i) Is Nothing
            i -= 1
        Loop
        Return i
    End Function

    ''' <summary>
    ''' Fills the nine port lists with the system's ports; a list keeps its chosen port while the
    ''' system still reports it.
    ''' </summary>
    Public Sub ReScanComPorts()
        For Each cmb As ComboBox In New ComboBox() {cmbGPSComP, cmbCom1, cmbCom2, cmbCom3, cmbCom4, cmbCom5, cmbCom6, cmbCom7, cmbCom8}
            ReScanComPort(cmb)
        Next
    End Sub

    ''' <summary>
    ''' The same as ReScanComPorts for the lists whose port is not connected.
    ''' </summary>
    Public Sub ReScanComPortsActive()
        If Not serialPortGPS.IsOpen Then ReScanComPort(cmbGPSComP)
        If Not serialPortCom1.IsOpen Then ReScanComPort(cmbCom1)
        If Not serialPortCom2.IsOpen Then ReScanComPort(cmbCom2)
        If Not serialPortCom3.IsOpen Then ReScanComPort(cmbCom3)
        If Not serialPortCom4.IsOpen Then ReScanComPort(cmbCom4)
        If Not serialPortCom5.IsOpen Then ReScanComPort(cmbCom5)
        If Not serialPortCom6.IsOpen Then ReScanComPort(cmbCom6)
        If Not serialPortCom7.IsOpen Then ReScanComPort(cmbCom7)
        If Not serialPortCom8.IsOpen Then ReScanComPort(cmbCom8)
    End Sub

    Private Sub ReScanComPort(ByVal cmb As ComboBox)
        Dim chosen As String = cmb.Text
        cmb.Items.Clear()
        cmb.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        cmb.SelectedIndex = cmb.Items.IndexOf(chosen)
    End Sub

    Private Sub ReScanMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReScanMenuItem1.Click
        ReScanComPorts()
    End Sub

    ''' <summary>
    ''' Checks the Port Speed GPS item whose Tag is the stored speed and unchecks the others.
    ''' </summary>
    Public Sub PortSpeedMenuSet()
        For Each item As ToolStripMenuItem In PortSpeedGPSMenu1.DropDownItems
            item.Checked = (item.Tag.ToString = My.Settings.PortSpeedGPS.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Plays the phone's NewCell sound that SettingsLoad found, else beeps.
    ''' </summary>
    Public Sub SoundNewCell(ByVal i As Integer)
        If SoundFileNewCell(i) <> "" Then
            My.Computer.Audio.Play(SoundFileNewCell(i))
        Else
            Beep()
        End If
    End Sub

    Public Sub SoundCellChange(ByVal i As Integer)
        If SoundFileCellChange(i) <> "" Then
            My.Computer.Audio.Play(SoundFileCellChange(i))
        Else
            Beep()
        End If
    End Sub

    Public Sub GarbageCleanUp()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' Keeps a cell located by cell broadcast: the entry with the same carrier, CID and LAC is
    ''' updated, else the first empty slot is taken.
    ''' </summary>
    Public Sub AddtoCBCells(ByVal cell As CLFClassVal)
        Dim free As Integer = -1
        For i As Integer = LBound(CBCells) To UBound(CBCells)
            If CBCells(i) Is Nothing Then
                If free < 0 Then free = i
            ElseIf CBCells(i).Carrier = cell.Carrier And CBCells(i).CID = cell.CID And CBCells(i).LAC = cell.LAC Then
                CBCells(i) = cell
                Exit Sub
            End If
        Next
        If free >= 0 Then CBCells(free) = cell
    End Sub

    Private Sub SendATMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendATMenuItem1.Click
        FrmSendAT.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        FrmXAboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' A click on D1, D2, E+ or O2 asks the phone to register on the operator in the label's Tag.
    ''' </summary>
    Private Sub cmdNetSelCom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com1.Click, cmdNetSel2Com1.Click, cmdNetSel3Com1.Click, cmdNetSel4Com1.Click
        Com1ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com2.Click, cmdNetSel2Com2.Click, cmdNetSel3Com2.Click, cmdNetSel4Com2.Click
        Com2ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com3.Click, cmdNetSel2Com3.Click, cmdNetSel3Com3.Click, cmdNetSel4Com3.Click
        Com3ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com4.Click, cmdNetSel2Com4.Click, cmdNetSel3Com4.Click, cmdNetSel4Com4.Click
        Com4ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com5.Click, cmdNetSel2Com5.Click, cmdNetSel3Com5.Click, cmdNetSel4Com5.Click
        Com5ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com6.Click, cmdNetSel2Com6.Click, cmdNetSel3Com6.Click, cmdNetSel4Com6.Click
        Com6ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com7.Click, cmdNetSel2Com7.Click, cmdNetSel3Com7.Click, cmdNetSel4Com7.Click
        Com7ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    Private Sub cmdNetSelCom8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNetSel1Com8.Click, cmdNetSel2Com8.Click, cmdNetSel3Com8.Click, cmdNetSel4Com8.Click
        Com8ToSend.Add("AT+COPS=1,2,""" & CType(sender, Label).Tag.ToString & """")
    End Sub

    ''' <summary>
    ''' Mono applies no CheckOnClick to an item with drop-down items, as PIN with its box: the click
    ''' checks it there.
    ''' </summary>
    Private Sub PinMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinMenu1.Click
        If OnMono Then PinMenu1.Checked = Not PinMenu1.Checked
    End Sub

    Private Sub PinTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinTextBox1.TextChanged
        My.Settings.Pin1 = PinTextBox1.Text
    End Sub

    ''' <summary>
    ''' Like LogNCellMin1_Click: the clicked threshold alone is checked, its Tag is the setting.
    ''' </summary>
    Private Sub LogNCellMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogNCellMin2.Click, LogNCellMin3.Click, LogNCellMin4.Click, LogNCellMin5.Click, LogNCellMin6.Click, LogNCellMin7.Click
        For Each Item As ToolStripMenuItem In MenuLogNCellMinMain.DropDownItems
            Item.Checked = Item Is sender
        Next
        My.Settings.NCellLogMin = CInt(Val(CType(sender, ToolStripMenuItem).Tag))
    End Sub

    Private Sub MapNCellMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapNCellMin1.Click, MapNCellMin2.Click, MapNCellMin3.Click, MapNCellMin4.Click, MapNCellMin5.Click, MapNCellMin6.Click, MapNCellMin7.Click
        For Each Item As ToolStripMenuItem In MenuMapNCellMinMain.DropDownItems
            Item.Checked = Item Is sender
        Next
        My.Settings.NCellMapMin = CInt(Val(CType(sender, ToolStripMenuItem).Tag))
    End Sub

    Private Sub LogNCellsSeparateMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogNCellsSeparateMenu.Click
        My.Settings.NCellLogSeparate = LogNCellsSeparateMenu.Checked
    End Sub

    Private Sub LogCellBroadcastMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogCellBroadcastMenu.Click
        My.Settings.LogCellBroadcast = Not My.Settings.LogCellBroadcast
        LogCellBroadcastMenu.Checked = My.Settings.LogCellBroadcast
    End Sub

    ''' <summary>
    ''' Writes the cells located by cell broadcast as CLF 3.0, one &lt;carrier&gt;_cb.clf per carrier,
    ''' into SaveCLFDir; a relative folder lies under the program folder.
    ''' </summary>
    Private Sub SaveCLFMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCLFMenuItem1.Click
        Dim CLFDir As String = My.Settings.SaveCLFDir
        If Not IO.Path.IsPathRooted(CLFDir) Then CLFDir = My.Application.Info.DirectoryPath & "\" & CLFDir
        If Strings.Right(CLFDir, 1) <> "\" Then CLFDir &= "\"
        Try
            My.Computer.FileSystem.CreateDirectory(CLFDir)
            Dim Carriers As New List(Of Integer)
            For Each Cell As CLFClassVal In CBCells
                If Cell IsNot Nothing AndAlso Not Carriers.Contains(Cell.Carrier) Then Carriers.Add(Cell.Carrier)
            Next
            For Each Carrier As Integer In Carriers
                Using CLFFile As New IO.StreamWriter(CLFDir & Carrier.ToString & "_cb.clf", False)
                    For Each Cell As CLFClassVal In CBCells
                        If Cell IsNot Nothing AndAlso Cell.Carrier = Carrier Then CLFFile.WriteLine(CLFClassVal.CLF3CLF(Cell))
                    Next
                End Using
            Next
        Catch ex As Exception
            StatusLabel2.Text = "SaveCLF:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    Private Sub SaveCLFtoMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCLFtoMenuItem1.Click
        Dim myPath As New FolderBrowserDialog
        myPath.SelectedPath = My.Settings.SaveCLFDir
        If myPath.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        My.Settings.SaveCLFDir = myPath.SelectedPath
        SaveCLFMenuItem1_Click(sender, e)
    End Sub
End Class
