' Holds part of the main window: the control fields, a set of shared GPS and timing values, and
' the code that copies the GPS clock onto the PC clock. Checking the set-time menu item stores the
' choice in My.Settings.SetTimeFromGPS. On each tick of tmrMinute, that setting and GPSInfo.Fix
' together decide whether Today and TimeOfDay are assigned from GPSInfo.TimeGPS. A failure while
' setting the clock is shown in StatusLabel2 and is not raised further.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing.Imaging
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that handlers in this class can attach to it with a
    ''' Handles clause, as the two handlers below do.
    ''' </summary>
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbCom8 As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnectCom8 As System.Windows.Forms.Button
    Friend WithEvents lblCellInfo8 As System.Windows.Forms.Label
    Friend WithEvents tlpCID8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCID1_8 As System.Windows.Forms.Label
    Friend WithEvents lblCID2_8 As System.Windows.Forms.Label
    Friend WithEvents lblCID5_8 As System.Windows.Forms.Label
    Friend WithEvents lblCID4_8 As System.Windows.Forms.Label
    Friend WithEvents lblCID3_8 As System.Windows.Forms.Label
    Friend WithEvents tlpLAC8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOper8 As System.Windows.Forms.Label
    Friend WithEvents lblLAC8 As System.Windows.Forms.Label
    Friend WithEvents tmrCom7 As System.Windows.Forms.Timer
    Friend WithEvents tmrCom8 As System.Windows.Forms.Timer
    Friend WithEvents BeepOnUnknownCellsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NCellsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLogNCellMinMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellMin7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PinMenu1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PinTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MenuMapNCellMinMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapNCellMin7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogNCellsSeparateMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConnectCom1 As System.Windows.Forms.Button
    Friend WithEvents cmbCom1 As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdNetSel1Com1 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel4Com1 As System.Windows.Forms.Label
    Friend WithEvents cmdNetSel2Com1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdNetSel3Com1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveCLFtoMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetTimeGPSMenu1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This timer's Tick event drives the GPS-to-PC clock sync in tmrMinute_Tick.
    ''' </summary>
    Friend WithEvents tmrMinute As System.Windows.Forms.Timer
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPSMenu1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPS1200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPS2400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPS4800 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPS9600 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPS38400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortSpeedGPS115200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogCellBroadcastMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoconnectOnStartupMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Shared, so every Form1 instance reads the same GPS state; tmrMinute_Tick reads its Fix and
    ''' TimeGPS, so it must be assigned before that timer ticks.
    ''' </summary>
    Public Shared GPSInfo As GPSClass
    Public KCl, KCu As Integer
    ''' <summary>
    ''' These Shared dates hold one value for the whole application rather than one per form
    ''' instance.
    ''' </summary>
    Public Shared LastChangeTime As Date
    Public Shared LastGPSpos As SizeF
    Public Shared LastUpdateCheck As Date
    Public Shared NFilterTime As Date
    Public LastGC As Date

    Private Sub SetTimeGPSMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetTimeGPSMenu1.Click
        ' Stores the item's Checked state in My.Settings, which is the only flag tmrMinute_Tick
        ' consults, so the menu and the timer never talk to each other directly.
        My.Settings.SetTimeFromGPS = SetTimeGPSMenu1.Checked
    End Sub

    ''' <summary>
    ''' Once a minute, with the option on and a GPS fix, the PC clock is set from the GPS time
    ''' (UTC) in local time.
    ''' </summary>
    Private Sub tmrMinute_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMinute.Tick
        ' VB's And does not short-circuit, so GPSInfo.Fix is read even when the setting is off.
        ' This check sits outside the Try, so an error here is not caught below. Only a Fix above
        ' 1 allows a sync: 2 passes, while 0 or 1 skips it.
        If My.Settings.SetTimeFromGPS And GPSInfo.Fix > 1 Then
            Try
                ' Marking the value as UTC makes ToLocalTime shift it by the local offset whatever
                ' Kind TimeGPS carried; for example, 10:00 UTC becomes 12:00 in a zone two hours
                ' ahead.
                Dim GPSTime As Date = Date.SpecifyKind(GPSInfo.TimeGPS, DateTimeKind.Utc).ToLocalTime
                ' The date is set first and then the time, each from the same converted value. The
                ' time-only assignment keeps the new date and replaces only the clock part.
                Today = GPSTime.Date
                TimeOfDay = GPSTime
                ' Now is read after the clock was changed, so this records the sync in the newly
                ' set local time.
                LastGPSTimeSync = Now
            Catch ex As Exception
                ' Setting the system clock can throw, for example without the right to change the
                ' time. The message is shown here with a prefix and a red background, and the next
                ' tick simply tries again.
                StatusLabel2.Text = "SetTime:" & ex.Message
                StatusLabel2.BackColor = Color.Red
            End Try
        End If
    End Sub

End Class
