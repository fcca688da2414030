' Runs the GPS serial receiver and the form's periodic refresh. ConnectGPS opens or closes the
' port, using the button's Tag ("1" or "0") as the connect state. GPSDataReceived, raised by the
' port or called from the timer on Mono, stores each accepted sentence in GPSInfo.NMEA and stamps
' GPSStatus.LastGoodData. tmrUpdate_Tick reads GPSInfo and GPSStatus every tick: it closes a
' silent port, reopens it through ConnectGPS, paints the GPS labels, blanks stale neighbour cells
' and highlights the phone boxes. LabelSize and LabelSizeGPS fit label fonts to their cells by
' shrinking one pixel at a time against StringWidth.
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'GPS vars

    'Phone connection status variables

#Region "GPS Connectivity and routines"
    ''' <summary>
    ''' Works as a toggle. It always closes the port and zeroes Lat, Lon and Fix, then either only
    ''' marks the button disconnected (Tag "1") or opens the port (Tag "0"). LastGoodData is set to
    ''' Now so the timer's silence timeout counts from this call. If Open fails, the error goes to
    ''' the status bar and Tag stays "0", so the next click tries again.
    ''' </summary>
    Private Sub ConnectGPS()
        Dim data As String
        If serialPortGPS.IsOpen Then
            serialPortGPS.Close()
        End If
        GPSInfo.Lat = 0
        GPSInfo.Lon = 0
        GPSInfo.Fix = 0
        GPSStatus.LastGoodData = Now
        btnGPSConnect.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
        If btnGPSConnect.Tag Is "1" Then
            btnGPSConnect.Tag = "0"
            btnGPSConnect.Text = "Connect"
            cmbGPSComP.Enabled = True
            Exit Sub
        End If

        Try
            With serialPortGPS
                .PortName = cmbGPSComP.Text
                .BaudRate = My.Settings.PortSpeedGPS
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
            End With
            ' ReadExisting discards whatever was buffered before the handler starts, so the first
            ' line read afterwards starts on fresh input.
            serialPortGPS.Open()
            data = serialPortGPS.ReadExisting()
            btnGPSConnect.Tag = "1"
            btnGPSConnect.Text = "Disconnect"
            btnGPSConnect.BackColor = Drawing.Color.FromArgb(63, 255, 63)
            cmbGPSComP.Enabled = False
            ' Setting Connected only after a successful Open is what lets tmrUpdate_Tick treat a
            ' closed port with Connected = True as a lost link to reopen.
            GPSStatus.Connected = True
        Catch ex As Exception
            StatusLabel2.Text = "GPScon:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Connected is cleared before the toggle. Otherwise, after a user disconnect, the next timer
    ''' tick would see a closed port still marked connected and reopen it. On a connect, ConnectGPS
    ''' sets it back to True once the port opens.
    ''' </summary>
    Private Sub btnGPSConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGPSConnect.Click
        If GPSStatus.Connected Then
            GPSStatus.Connected = False
        End If
        ConnectGPS()
    End Sub

    ''' <summary>
    ''' Switches the three GPS values between speed, heading and altitude (view 1) and GPS time,
    ''' satellites and DOP (view 2); tmrUpdate draws them.
    ''' </summary>
    Private Sub lblGPSAlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGPSAlt.Click, lblGPSSpd.Click, lblGPShead.Click
        If My.Settings.GPSView1 = 1 Then
            My.Settings.GPSView1 = 2
        Else
            My.Settings.GPSView1 = 1
        End If
    End Sub

    ''' <summary>
    ''' The speed comes from the item's Tag and is used at the next Connect.
    ''' </summary>
    Private Sub PortSpeedGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortSpeedGPS1200.Click, PortSpeedGPS2400.Click, PortSpeedGPS4800.Click, PortSpeedGPS9600.Click, PortSpeedGPS38400.Click, PortSpeedGPS115200.Click
        ' The menu item's Tag must hold a number; a non-numeric Tag makes CInt throw.
        My.Settings.PortSpeedGPS = CInt(CType(sender, ToolStripMenuItem).Tag)
        PortSpeedMenuSet()
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a worker thread, not the UI thread; it is handed on to the UI
    ''' thread, where the status bar and DoEvents belong.
    ''' </summary>
    Private Sub GPSDataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortGPS.DataReceived
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf GPSDataReceived), sender, e) : Exit Sub
        ' BeginInvoke queues the call, so the port may already have been closed by the timer or
        ' the button when it runs.
        If Not serialPortGPS.IsOpen Then Exit Sub

        Try
            ' Reading stops when fewer than 10 bytes are buffered; that remainder waits for the
            ' next event or tick. ReadLine waits for the line terminator, so a partial line can
            ' hold the loop until the port's read timeout, which lands in the Catch.
            While serialPortGPS.BytesToRead >= 10
                Dim coor As String = serialPortGPS.ReadLine()
                ' Only lines longer than 8 characters that start with "$GP" are kept. Other input
                ' does not refresh LastGoodData, so a port that sends only noise still counts as
                ' silent for the timeout in tmrUpdate_Tick.
                If coor.Length > 8 AndAlso coor.Substring(0, 3) = "$GP" Then
                    GPSInfo.NMEA = coor
                    GPSStatus.LastGoodData = Now
                End If
                ' Lets the UI repaint and handle input while a long burst is drained on the UI
                ' thread.
                System.Windows.Forms.Application.DoEvents()
            End While
        Catch ex As Exception
            ' Any read error, including a timeout, is shown with the "GPSDR:" prefix and ends this
            ' pass; the loop is entered again on the next event or tick.
            StatusLabel2.Text = "GPSDR:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Drives GPS supervision and display, then, unless StatusFreeze is set, the neighbour-cell
    ''' ageing, phone-box highlighting and periodic clean-up. Any exception is shown in the status
    ''' bar, and the timer simply runs again on its next tick.
    ''' </summary>
    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick

        Dim I As Integer

        Try
            ' Mono never raises DataReceived, so there the GPS input goes to its handler here (each
            ' phone's timer reads its own port before it sends).
            If OnMono AndAlso serialPortGPS.IsOpen AndAlso serialPortGPS.BytesToRead > 0 Then GPSDataReceived(serialPortGPS, Nothing)

            ' A position whose TimeStamp is more than 10 seconds old is zeroed. With Fix 0 the
            ' labels turn red and show dashes, and LastGPSpos keeps its last good value.
            If Now.Subtract(GPSInfo.TimeStamp).TotalSeconds > 10 Then
                GPSInfo.Lat = 0
                GPSInfo.Lon = 0
                GPSInfo.Fix = 0
            End If

            ' Recovery takes several ticks. This branch closes the port and slows the timer to 5
            ' s. On the next tick the closed port with Connected still True calls ConnectGPS,
            ' which, with Tag still "1", only resets the button. The tick after that calls
            ' ConnectGPS again, now with Tag "0", and it reopens the port.
            If (GPSStatus.Connected And Now.Subtract(GPSStatus.LastGoodData).TotalSeconds > ComDefaultTimeout And serialPortGPS.IsOpen) Then
                'No data in the last Timeout number of seconds but the phone is still connected
                GPSStatus.LastGoodData = Now
                ' The buffer is cleared and LastGoodData refreshed before closing, so the timeout
                ' starts again from zero once the port is reopened.
                serialPortGPS.ReadExisting()
                tmrUpdate.Interval = 5000
                serialPortGPS.Close()
                Exit Sub
            ElseIf Not serialPortGPS.IsOpen And GPSStatus.Connected Then
                'ok, at this point the connection to the GPS was lost and the timeout has expired.
                'So let's try to close the port and re-open it. In a way this is the same as cycling the power of the GPS unit.
                ConnectGPS()
            End If

            ' Always shows four decimals, e.g. 52.123456 shows as 52.1235; with no fix it shows
            ' 0.0000°, 0.0000°.
            lblGPSPos.Text = GPSInfo.Lat.ToString("0.0000") & "°, " & GPSInfo.Lon.ToString("0.0000") & "°"

            If My.Settings.GPSView1 = 1 Then
                lblGPSSpd.Text = CSng(GPSInfo.Spd).ToString("0.0") & "km/h"
                ' Below 3 km/h the heading shows "---" instead of a number.
                If GPSInfo.Spd > 3.0F Then
                    lblGPShead.Text = GPSInfo.Hdg.ToString("000.0") & "°"
                Else
                    lblGPShead.Text = "---"
                End If
                lblGPSAlt.Text = GPSInfo.Alt.ToString("0.0") & "m"
                ' With no 2D or 3D fix (Fix 0 or 1), view 1 shows dashes instead of the speed,
                ' heading and altitude values.
                If GPSInfo.Fix < 2 Then
                    lblGPSPos.BackColor = Color.Red
                    lblGPSAlt.Text = "---"
                    lblGPSSpd.Text = "---"
                    lblGPShead.Text = "---"
                End If
            Else
                ' View 2 shows the GPS time, satellites used out of satellites in view, and
                ' horizontal DOP, whether or not there is a fix.
                lblGPSAlt.Text = GPSInfo.TimeGPS.ToLongTimeString
                lblGPSSpd.Text = "Sat " & GPSInfo.SatInUse.ToString & "/" & GPSInfo.SatInView.ToString
                lblGPShead.Text = "DOP " & GPSInfo.HDOP.ToString("0.00")
            End If


            ' Colour by fix: above 2 is green, exactly 2 is yellow, below 2 is red. A closed port
            ' then overrides this with the default control colour and dashes in all three value
            ' labels.
            If GPSInfo.Fix > 2 Then lblGPSPos.BackColor = Color.FromArgb(63, 255, 63)
            If GPSInfo.Fix = 2 Then lblGPSPos.BackColor = Color.Yellow
            If GPSInfo.Fix < 2 Then lblGPSPos.BackColor = Color.Red
            If Not serialPortGPS.IsOpen Then
                lblGPSPos.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
                lblGPSAlt.Text = "---"
                lblGPSSpd.Text = "---"
                lblGPShead.Text = "---"
            End If

            ' Width holds longitude and Height holds latitude, and both are written only with Fix
            ' 2 or more. So LastGPSpos keeps the last good position through a fix loss or the 10 s
            ' zeroing.
            If GPSInfo.Fix > 1 Then
                LastGPSpos.Width = GPSInfo.Lon
                LastGPSpos.Height = GPSInfo.Lat
            End If

            ' The three value labels copy the position label's final colour, so all four change
            ' together.
            lblGPSAlt.BackColor = lblGPSPos.BackColor
            lblGPShead.BackColor = lblGPSPos.BackColor
            lblGPSSpd.BackColor = lblGPSPos.BackColor

            ' The label texts change every tick, so their fonts are fitted again each time.
            LabelSizeGPS()

            ' A frozen status skips everything below, including putting the interval back to 500
            ' ms; a 5 s interval set by the timeout branch then stays in force.
            If StatusFreeze Then Exit Sub

            ' Puts the normal 500 ms rate back after a 5000 ms timeout pass.
            tmrUpdate.Interval = 500

            ' At 500 ms per tick this sweep runs about twice during second 1 of each minute. A
            ' second run changes nothing, since blanked entries are just blanked again.
            If Now.Second = 1 Then
                For I = LBound(MeasNCells) To UBound(MeasNCells)
                    If Not IsNothing(MeasNCells(I)) Then
                        ' An entry older than 25 seconds, or with CID 0, is blanked to CID, LAC
                        ' and Carrier 0 with RSSI -999. Slots holding Nothing are skipped.
                        If Now.Subtract(MeasNCells(I).TimeStamp).TotalSeconds > 25 Or MeasNCells(I).CID = 0 Then
                            MeasNCells(I).CID = 0
                            MeasNCells(I).LAC = 0
                            MeasNCells(I).Carrier = 0
                            MeasNCells(I).SigRSSI = -999
                        End If
                    End If
                Next I

            End If
            ' Box N turns light grey only when LastChangeID equals N and phone N is connected;
            ' every other box returns to the default control colour, so at most one box is
            ' highlighted.
            If LastChangeID = 1 And Phone(1).Connected Then box1.BackColor = Color.LightGray Else box1.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 2 And Phone(2).Connected Then box2.BackColor = Color.LightGray Else box2.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 3 And Phone(3).Connected Then box3.BackColor = Color.LightGray Else box3.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 4 And Phone(4).Connected Then box4.BackColor = Color.LightGray Else box4.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 5 And Phone(5).Connected Then box5.BackColor = Color.LightGray Else box5.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 6 And Phone(6).Connected Then box6.BackColor = Color.LightGray Else box6.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 7 And Phone(7).Connected Then box7.BackColor = Color.LightGray Else box7.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)
            If LastChangeID = 8 And Phone(8).Connected Then box8.BackColor = Color.LightGray Else box8.BackColor = Color.FromKnownColor(Drawing.KnownColor.Control)

            ' Calls GarbageCleanUp at most once every 600 seconds, counted from LastGC.
            If Now.Subtract(LastGC).TotalSeconds > 600 Then
                LastGC = Now
                GarbageCleanUp()
            End If
        Catch ex As Exception
            StatusLabel2.Text = "TmrUpdate:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    Private Sub lblGPSPos_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGPSPos.Resize
    End Sub


    ''' <summary>
    ''' A LabelID of -1 (the default) refits all eight tower tables; a value from 1 to 8 refits only
    ''' that tower. The GPS labels are refitted at the end in either case.
    ''' </summary>
    Private Sub LabelSize(Optional ByVal LabelID As Integer = -1)

        ' NoResize = 1 turns all fitting off, including the GPS labels at the end.
        If NoResize = 1 Then Exit Sub

        Dim CTL As Windows.Forms.Control
        Dim MaxWidth As Single = 0
        Dim tempsize As Single

        ' Tower 1
        If LabelID < 0 Or LabelID = 1 Then
            For Each CTL In tlpCID1.Controls
                ' Each cell is forced to at least 15 px high and 8 px wide, so the font size set
                ' below is always at least 15 × 0.85 ≈ 12.75 px.
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                ' MaxWidth is taken from the first control in the table, and every label in that
                ' table is shrunk against that width.
                If MaxWidth = 0 Then MaxWidth = CTL.Width

                ' The font starts at 85% of the height, e.g. 40 px high gives 34 px: a taller line is
                ' not drawn at all on Mono.
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)

                ' Shrinks 1 px at a time until 0.75 × StringWidth is no more than MaxWidth. For
                ' example, MaxWidth 60 stops once the measure is 80 or less, so text up to a third
                ' wider than MaxWidth is accepted. The Font.Size > 1.1 bound ends the loop near 1
                ' to 2 px.
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop

            Next

            ' LAC labels are fitted each against its own width, not against a shared MaxWidth.
            For Each CTL In tlpLAC1.Controls
                ' Starts at 90% of the height (20 px gives 18 px), at least 1 px since a hidden row
                ' leaves the label 0 px high, and shrinks until the text plus one dot fits with 1%
                ' to spare.
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 2
        If LabelID < 0 Or LabelID = 2 Then
            ' MaxWidth is reset so this table measures against its own first control, not tower
            ' 1's.
            MaxWidth = 0
            For Each CTL In tlpCID2.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                ' The start size is capped at twice the width, e.g. height 60 and width 20 give
                ' 40, so the font starts at 34 px rather than 51 px.
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC2.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 3
        If LabelID < 0 Or LabelID = 3 Then
            MaxWidth = 0
            For Each CTL In tlpCID3.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC3.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 4
        If LabelID < 0 Or LabelID = 4 Then
            MaxWidth = 0
            For Each CTL In tlpCID4.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC4.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 5
        If LabelID < 0 Or LabelID = 5 Then
            MaxWidth = 0
            For Each CTL In tlpCID5.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC5.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 6
        If LabelID < 0 Or LabelID = 6 Then
            MaxWidth = 0
            For Each CTL In tlpCID6.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC6.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 7
        If LabelID < 0 Or LabelID = 7 Then
            MaxWidth = 0
            For Each CTL In tlpCID7.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC7.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Tower 8
        If LabelID < 0 Or LabelID = 8 Then
            MaxWidth = 0
            For Each CTL In tlpCID8.Controls
                If CTL.Height < 15 Then CTL.Height = 15
                If CTL.Width < 8 Then CTL.Width = 8
                tempsize = CTL.Height
                If MaxWidth = 0 Then MaxWidth = CTL.Width
                If tempsize > 2 * CTL.Width Then tempsize = 2 * CTL.Width
                If tempsize > 14 Then CTL.Font = New Font(CTL.Font.Name, tempsize * 0.85, CTL.Font.Style, GraphicsUnit.Pixel)
                Do While MaxWidth < StringWidth(CTL.Text, CTL.Font) * 0.75 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
            For Each CTL In tlpLAC8.Controls
                CTL.Font = New Font(CTL.Font.Name, Math.Max(CTL.Height * 0.9, 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Do While CTL.Width < StringWidth(CTL.Text & ".", CTL.Font) * 1.01 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, Math.Abs(CTL.Font.Size - 1), CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            Next
        End If

        ' Refits the GPS labels together with the tower tables.
        LabelSizeGPS()
    End Sub

    ''' <summary>
    ''' Only controls tagged "S" in tlpGPS are fitted; all others keep their fonts.
    ''' </summary>
    Private Sub LabelSizeGPS()
        Dim CTL As Windows.Forms.Control

        For Each CTL In tlpGPS.Controls
            If CTL.Tag Is "S" Then
                ' Starts at 80% of the height when the height is over 12 px, e.g. 30 px gives 24
                ' px. A label 12 px or less keeps its current size as the starting point.
                If CTL.Height > 12 Then CTL.Font = New Font(CTL.Font.Name, CTL.Height * 0.8, CTL.Font.Style, GraphicsUnit.Pixel)
                ' Shrinks 1 px at a time until StringWidth plus 10% fits the width. For example, a
                ' 100 px label stops once the measure is about 90.9 or less.
                Do While CTL.Width < StringWidth(CTL.Text, CTL.Font) * 1.1 And CTL.Font.Size > 1.1
                    CTL.Font = New Font(CTL.Font.Name, CTL.Font.Size - 1, CTL.Font.Style, GraphicsUnit.Pixel)
                Loop
            End If
        Next
    End Sub

End Class
