' Polls the phone attached as number 2 on its serial port once per timer tick and refreshes that
' phone's part of the form. On Mono the tick first drains pending replies. It closes the port when
' a connected phone has sent no good data for longer than Com2Timeout seconds. Otherwise it writes
' the oldest command from Com2ToSend, or, when that queue is empty, queues periodic and
' model-specific commands and writes the registration, operator and signal poll directly. It then
' draws Phone(2) and MeasCurr(2) on the form, looks the cell up in KnownCells, and logs and
' records it in the history collections when CheckLogging reports a change against MeasLogged(2).
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Timer to periodically update cellular conditions
    Private Sub tmrCom2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom2.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom2.IsOpen Then Com2DataReceived(serialPortCom2, Nothing)
        If OnMono AndAlso serialPortCom2.IsOpen AndAlso Com2Data <> "" Then Com2DataReceived(serialPortCom2, Nothing)
        'this is just to SPEED UP the update
        Dim i As Integer
        ' Fixed index of this port's phone; every Phone, MeasCurr and MeasLogged access below uses
        ' slot 2.
        i = 2
        Dim f As Single
        Dim s As String
        Dim CL As CLFClassVal
        Dim k As String
        Dim hc As Integer

        ' With no Phone(2) object the whole tick is a no-op, including the timeout check and the
        ' send queue.
        If Not Phone(i) Is Nothing Then
            ' Lets pending window messages run before the tick reads the shared phone and
            ' measurement state.
            Application.DoEvents()

            ' While frozen, only the box turns red; the queue is neither sent nor refilled, and
            ' the display is not updated.
            If StatusFreeze = True Then
                box2.BackColor = Color.Red
                Exit Sub
            End If

            Dim tmp As Boolean
            Dim EndTime As DateTime
            Dim CallDuration As TimeSpan
            ' Watchdog: with Com2Timeout at 30, for example, a connected phone whose LastGoodData
            ' is 31 s old has its port closed. LastGoodData is reset first so the check does not
            ' fire again right after a reconnect. The 5000 ms interval stays in force until the
            ' port is open again. On the next tick the closed-port branch reconnects the phone
            ' while Connected is still True.
            tmp = Phone(i).Connected
            EndTime = Now()
            CallDuration = EndTime.Subtract(Phone(i).LastGoodData)
            If tmp = True And CallDuration.TotalSeconds > Com2Timeout And serialPortCom2.IsOpen Then
                Phone(i).LastGoodData = Now
                lblCellInfo2.BackColor = Color.Blue
                lblCellInfo2.Refresh()

                tmrCom2.Interval = 5000
                Console.Beep(1000, 100)
                Console.Beep(250, 400)
                serialPortCom2.Close()
                Exit Sub
            End If

            If serialPortCom2.IsOpen = True Then
                btnConnectCom2.BackColor = Color.FromArgb(63, 255, 63)
                ' Com2ToSend is a 1-based Collection, so item 1 is the oldest entry. Exactly one
                ' entry is taken per tick at a 311 ms pace. Entries not starting with AT are
                ' dropped unsent. A failed write still removes the entry, and Com2Last changes
                ' only after a successful write.
                If Com2ToSend.Count > 0 Then
                    tmrCom2.Interval = 311
                    s = CStr(Com2ToSend(1))
                    If s.StartsWith("AT") Then
                        Try
                            serialPortCom2.Write(s & vbCrLf)
                            Com2Last = s
                        Catch ex As Exception
                            StatusLabel2.Text = "TC2:" & ex.Message
                            StatusLabel2.BackColor = Color.Red
                        End Try
                    End If
                    Com2ToSend.Remove(1)
                Else
                    ' Empty queue means a poll tick. The commands queued here go out one per tick
                    ' on the following 311 ms ticks.
                    tmrCom2.Interval = 1211
                    ' maintenance information
                    If Now().Second < 2 Then Com2ToSend.Add("AT+CBC")
                    ' True at seconds 0, 1, 20, 21, 40 and 41. Both branches queue the same
                    ' AT+CNMI; the LogCellBroadcast setting only selects the first AT+CSCB
                    ' parameter, 1 or 0.
                    If Now().Second Mod 20 < 2 Then
                        If My.Settings.LogCellBroadcast = True Then
                            Com2ToSend.Add("AT+CNMI=1,0,2,0,1")
                            Com2ToSend.Add("AT+CSCB=1,""""," & Chr(34) & Chr(34))
                        Else
                            Com2ToSend.Add("AT+CNMI=1,0,2,0,1")
                            Com2ToSend.Add("AT+CSCB=0,""""," & Chr(34) & Chr(34))
                        End If
                    End If
                    ' only one command to be sent to reall speed up things
                    If Phone(i).Model.Contains("GS64") Or Phone(i).ModelC.Contains("GS64") Then
                        ' Serial monitoring phone            
                        Com2ToSend.Add("AT*E2EMM=1")
                        tmrCom2.Interval += 1000
                    End If

                    ' Contains is case-sensitive, and the tests below are independent, so a model
                    ' string matching several of them queues AT^SMONC once per match.
                    If Phone(i).Model.Contains("TC35") Then
                        ' Serial monitoring phone            
                        Com2ToSend.Add("AT^SMONC")
                        tmrCom2.Interval += 1000
                    End If

                    If Phone(i).Model.Contains("MC35i") Then
                        ' Serial monitoring phone            
                        Com2ToSend.Add("AT^SMONC")
                        tmrCom2.Interval += 1000
                    End If

                    If Phone(i).Model.Contains("MC75") Then
                        ' Serial monitoring phone            
                        Com2ToSend.Add("AT^SMONC")
                        tmrCom2.Interval += 1000
                    End If

                    If Phone(i).Model.Contains("MC45") Then
                        ' Serial monitoring phone            
                        Com2ToSend.Add("AT^SMONC")
                        tmrCom2.Interval += 1000
                    End If

                    If Phone(i).Model.Contains("XT55") Then
                        ' Serial monitoring phone            
                        Com2ToSend.Add("AT^SMONC")
                        tmrCom2.Interval += 1000
                    End If

                    ' AT+CIND? is added on every poll tick until Phone(2).RSSIOK becomes True.
                    If Phone(i).RSSIOK = False Then
                        Com2ToSend.Add("AT+CIND?")
                    End If
                    Try
                        ' Written straight to the port rather than queued, so this poll goes out
                        ' on every poll tick before the commands queued just above. Com2Last is
                        ' cleared whether or not the write succeeded.
                        serialPortCom2.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & vbCrLf)
                    Catch ex As Exception
                        StatusLabel2.Text = "TC2:" & ex.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try
                    Com2Last = ""
                End If
            Else
                ' The closed-port branch runs on every tick while the port stays closed. A phone
                ' not marked connected gets its identity, battery, registration and measurement
                ' values reset, and both histories cleared, so the display below shows zeros.
                If Phone(i).Connected = False Then 'Not connected
                    btnConnectCom2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Phone(i).Connected = False
                    btnConnectCom2.Tag = "0"
                    btnConnectCom2.Text = "Connect"
                    Phone(i).Model = ""
                    Phone(i).ModelC = ""
                    Phone(i).Vendor = ""
                    Phone(i).Battery = 0
                    Phone(i).RegInt = -1
                    MeasCurr(i).Carrier = 0
                    MeasCurr(i).CID = 0
                    MeasCurr(i).LAC = 0
                    MeasCurr(i).RNC = 0
                    MeasCurr(i).Lat = 0
                    MeasCurr(i).Lon = 0
                    MeasCurr(i).SigRSSI = 0
                    box2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    lblCID1_2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    lblCID2_2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    lblCID3_2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    lblCID4_2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    lblCID5_2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    lblLAC2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    Com2History.Clear()
                    Com2HistoryFull.Clear()
                Else ' Connected
                    ' A phone still marked connected with a closed port, as after the watchdog, is
                    ' reopened. The button is put back into its Connect state before ConnectCom is
                    ' given it.
                    btnConnectCom2.Tag = "0"
                    btnConnectCom2.Text = "Connect"
                    ConnectCom(serialPortCom2, btnConnectCom2, cmbCom2, Com2ToSend, cmbCom2.Text, 2)
                End If
            End If

            ' Re-checked after ConnectCom, which receives index 2, before the display code below
            ' dereferences Phone(2).
            If Phone(i) Is Nothing Then Exit Sub
            'besides the connect/disconnect information listed above you can list evrything else here
            lblCellInfo2.Text = Phone(i).Vendor + "/" + Phone(i).Model + "/" + Phone(i).Version + "/" + Phone(i).Battery.ToString & "% " + _
                MeasCurr(i).SigRSSI.ToString


            s = "Phone " + i.ToString + ": " & Phone(i).Vendor
            If Phone(i).Model <> "" Then s = s & "-" & Phone(i).Model
            If Phone(i).ModelC <> "" Then s = s & "-" & Phone(i).ModelC

            If Phone(i).RegStr <> "" Then s = s & " (" & Phone(i).RegStr & ")"
            ' The battery is shown only for values 1 to 179, so the 0 set on disconnect hides it.
            If Phone(i).Battery > 0 And Phone(i).Battery < 180 Then s = s & " Batt: " & Phone(i).Battery.ToString & "%"
            If box2.Text <> s Then box2.Text = s

            If Phone(i).RegInt = 0 Or Phone(i).RegInt = 3 Then 'not registered, show information
                lblCellInfo2.Text = Phone(i).RegStr
                lblCellInfo2.BackColor = Color.Orange
            End If

            ' The network selection buttons are hidden only for RegInt 1; any other value,
            ' including the -1 set on disconnect, shows them.
            If Phone(i).RegInt = 1 Then
                cmdNetSel1Com2.Visible = False
                cmdNetSel2Com2.Visible = False
                cmdNetSel3Com2.Visible = False
                cmdNetSel4Com2.Visible = False
            Else
                cmdNetSel1Com2.Visible = True
                cmdNetSel2Com2.Visible = True
                cmdNetSel3Com2.Visible = True
                cmdNetSel4Com2.Visible = True
            End If

            'end of adding further lines ====================================================================

IDLE_TC2:
            ' Maps dBm linearly to a percentage: -113 gives 0, -51 gives 100, and -80 gives 33 *
            ' 100 / 62, about 53.2.
            f = ((MeasCurr(i).SigRSSI + 113) * 100) / 62
            ' Only readings below -10 dBm are drawn with their number; the 0 left after a reset
            ' draws an empty bar.
            If MeasCurr(i).SigRSSI < -10 Then
                DrawRSSI(Pic2, CStr(MeasCurr(i).SigRSSI) & "", f, Nothing)
            Else
                DrawRSSI(Pic2, "", -10, Nothing)
            End If
            ' Zero-padded to five digits, so LAC 1234 shows as 01234.
            lblLAC2.Text = MeasCurr(i).LAC.ToString("00000")
            lblOper2.Text = MeasCurr(i).Carrier.ToString
            ' A positive RNC marks the cell as 3G. Otherwise the short band name is appended only
            ' when a channel is known.
            If MeasCurr(i).RNC > 0 Then
                lblOper2.Text = lblOper2.Text & " 3G"
                lblOper2.BackColor = Color.LightSeaGreen
            Else
                lblOper2.BackColor = box2.BackColor
                If MeasCurr(i).Channel > 0 Then lblOper2.Text = lblOper2.Text & " [" & MeasCurr(i).BandShort & "]"
            End If
            ' Each label shows one digit of the padded CID: 4711 becomes 04711, giving 0, 4, 7, 1,
            ' 1. A CID above 99999 shows only its first five digits.
            lblCID1_2.Text = MeasCurr(i).CID.ToString("00000").Substring(0, 1)
            lblCID2_2.Text = MeasCurr(i).CID.ToString("00000").Substring(1, 1)
            lblCID3_2.Text = MeasCurr(i).CID.ToString("00000").Substring(2, 1)
            lblCID4_2.Text = MeasCurr(i).CID.ToString("00000").Substring(3, 1)
            lblCID5_2.Text = MeasCurr(i).CID.ToString("00000").Substring(4, 1)

            'Finding the human readable cellname can be slow
            Dim KnownCellFound As Boolean = False
            ' The lookup runs only when carrier, LAC and CID are all positive. Every branch here
            ' reassigns lblCellInfo2.Text, so each tick starts that label afresh.
            If MeasCurr(i).Carrier > 0 And MeasCurr(i).LAC > 0 And MeasCurr(i).CID > 0 Then
                CL = CLFClassVal.GetKnownCell(MeasCurr(i).CID, MeasCurr(i).LAC, MeasCurr(i).Carrier, KnownCells)
                If Not IsNothing(CL) Then
                    lblCellInfo2.Text = CL.Name
                    ' A known cell is green only when both coordinates are nonzero, and only then
                    ' does it count as found for DontLogKnownCells. The distance from the current
                    ' position is appended only when a latitude is present.
                    If CL.CoordE <> 0 And CL.CoordN <> 0 Then
                        KnownCellFound = True
                        lblCellInfo2.BackColor = Color.FromArgb(63, 255, 63)
                        If MeasCurr(i).Lat <> 0 Then
                            lblCellInfo2.Text &= " =>" & GISClass.Entfernung(MeasCurr(i).Lat, MeasCurr(i).Lon, CL.CoordN, CL.CoordE).ToString("00") & "m"
                        End If
                    Else
                        lblCellInfo2.BackColor = Color.Yellow
                    End If
                    MeasCurr(i).Name = CL.Name
                Else
                    lblCellInfo2.Text = "UNKNOWN CELL"
                    lblCellInfo2.BackColor = Color.Red
                    MeasCurr(i).Name = "unknown cell"
                    ' Fallback search on the carrier code concatenated with CIDstr. A nonempty
                    ' result replaces the red UNKNOWN CELL with an orange guess prefixed by ?:.
                    k = CLFClassVal.FindXCIDname(MeasCurr(i).Carrier.ToString & MeasCurr(i).CIDstr, KnownCells, KCl, KCu)
                    If k <> "" Then
                        lblCellInfo2.Text = "?: " & k
                        lblCellInfo2.BackColor = Color.Orange
                        MeasCurr(i).Name = "?: " & k
                    End If
                End If
            Else
                lblCellInfo2.Text = ""
                lblCellInfo2.BackColor = box2.BackColor
            End If

            ' hc holds change flags against the last logged measurement, and zero means nothing
            ' changed. MeasLogged(2) is updated even when DontLogKnownCells skips the write, so an
            ' unchanged known cell is not reconsidered on every tick.
            hc = CheckLogging(MeasCurr(i), MeasLogged(i))
            If hc > 0 Then

                If My.Settings.DontLogKnownCells = True And KnownCellFound = True Then
                    'do not log known cells
                Else
                    DoLogging(MeasCurr(i), Nothing, "")
                End If

                MeasLogged(i) = MeasCurr(i) ' make log data = actual data
                ' Add with Before:=1 inserts at the front, keeping the newest entry at index 1.
                Com2HistoryFull.Add(MeasCurr(i), , 1)


                ' If RNC code or CID 4+5 (identify LAC) or CID 5 (identify RNC) change, ALWAYS make log entry BUT DONT include # of entries into history Box
                If hc > 1 Then
                    ' An unknown cell gets the new-cell sound only when BeepOnUnkownCells is set.
                    ' Otherwise, like any other change, it gets the cell-change sound if
                    ' BeepOnCellChange is set. A ?: guess does not count as unknown.
                    Com2History.Add(MeasCurr(i), , 1)
                    If MeasCurr(i).Name = "unknown cell" And My.Settings.BeepOnUnkownCells = True Then
                        SoundNewCell(i)
                    Else
                        If My.Settings.BeepOnCellChange = True Then
                            SoundCellChange(i)
                        End If
                    End If
                    LastChangeID = i
                    LastChangeTime = Now()
                    LastChangeText = i.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(i).Carrier)

                    ' Bit 2 (value 4) flags the LAC and bits 5 to 9 flag CID digits 1 to 5. For
                    ' example, hc = 32 + 256 = 288 highlights the first and fourth digit and
                    ' resets the others to the box colour.
                    If (hc And 4) > 0 Then lblLAC2.BackColor = Color.LightSteelBlue Else lblLAC2.BackColor = box2.BackColor
                    If (hc And (2 ^ 5)) > 0 Then lblCID1_2.BackColor = Color.LightSteelBlue Else lblCID1_2.BackColor = box2.BackColor
                    If (hc And (2 ^ 6)) > 0 Then lblCID2_2.BackColor = Color.LightSteelBlue Else lblCID2_2.BackColor = box2.BackColor
                    If (hc And (2 ^ 7)) > 0 Then lblCID3_2.BackColor = Color.LightSteelBlue Else lblCID3_2.BackColor = box2.BackColor
                    If (hc And (2 ^ 8)) > 0 Then lblCID4_2.BackColor = Color.LightSteelBlue Else lblCID4_2.BackColor = box2.BackColor
                    If (hc And (2 ^ 9)) > 0 Then lblCID5_2.BackColor = Color.LightSteelBlue Else lblCID5_2.BackColor = box2.BackColor
                    ' Digits are reset to black first, so a DarkRed digit from an earlier carrier
                    ' does not linger. Carriers not listed below keep all five black.
                    lblCID1_2.ForeColor = Color.Black
                    lblCID2_2.ForeColor = Color.Black
                    lblCID3_2.ForeColor = Color.Black
                    lblCID4_2.ForeColor = Color.Black
                    lblCID5_2.ForeColor = Color.Black
                    'Color digits of a mobile cellular cell/BTS grey
                    'but keep serial #s (and thus mobile flag) black for when changing
                    Select Case MeasCurr(i).Carrier '      current cellular carrier
                        Case 26201
                            'DTAG/T-Mobile/T-Mobil        D1
                            lblCID5_2.ForeColor = Color.DarkRed
                        Case 26202
                            'Vodafone/Arcor               D2
                            lblCID5_2.ForeColor = Color.DarkRed
                        Case 26203
                            'E-Plus/KPN/VIAG Interkom/BASE    E+
                            lblCID4_2.ForeColor = Color.DarkRed
                        Case 26207
                            'O2
                            lblCID1_2.ForeColor = Color.DarkRed
                    End Select

                    LabelSize(i)
                End If

            End If

            ' hc is reused here as the loop counter, so the change flags from CheckLogging are
            ' gone after this loop. Index 1 holds the newest entry, the current cell, so this lists
            ' the earlier cells from the oldest at index Count on.
            For hc = Com2History.Count To 2 Step -1
                Dim wert2 As GSMMeasClass
                wert2 = Com2History(hc)
                ' Appends one line per earlier cell, as padded CID, a colon and unpadded LAC. CID
                ' 4711 in LAC 1234 gives 04711:1234. The label text was reassigned above, so these
                ' lines do not pile up across ticks.
                lblCellInfo2.Text &= vbCrLf & wert2.CID.ToString("00000") & ":" & wert2.LAC.ToString
            Next hc
        End If

    End Sub


End Class
