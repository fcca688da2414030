' Polls four GSM phones on serial ports 5 to 8, one timer tick per phone, and every tick follows
' the same sequence. A tick first pulls pending replies when running on Mono. It then either sends
' one queued AT command or, once that phone's queue is empty, queues periodic and model-specific
' commands and writes the registration and signal poll straight to the port. Next it redraws the
' phone's panel from Phone(n) and MeasCurr(n), looks the current cell up in KnownCells and asks
' CheckLogging whether anything changed. On a change it logs the measurement, stores it as
' MeasLogged(n), pushes it onto the front of the history collections and highlights the changed
' fields; LastChangeID, LastChangeTime, LastChangeText and StatusLabel2 are shared by all four
' phones. A stalled phone is closed by a timeout watchdog and handed to ConnectCom on a later
' tick.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Net.Mail


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timer handler for phone 5, index 5 into Phone, MeasCurr and MeasLogged. Each tick takes
    ''' exactly one path: stop on StatusFreeze, close a stalled port, send one queued command, run
    ''' the idle poll, reset a disconnected phone, or call ConnectCom for one still marked
    ''' Connected. It then redraws the panel and handles logging. The interval it sets decides when
    ''' the next tick comes: 343 ms while the queue drains, 1242 ms plus 1000 ms per matching model
    ''' when idle, and 5000 ms after a watchdog close.
    ''' </summary>
    Private Sub tmrCom5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom5.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom5.IsOpen Then Com5DataReceived(serialPortCom5, Nothing)
        If OnMono AndAlso serialPortCom5.IsOpen AndAlso Com5Data <> "" Then Com5DataReceived(serialPortCom5, Nothing)
        Dim IntTmp As Integer, meas As GSMMeasClass
        Dim LogType As Integer
        Dim PhoneNr As Integer

        PhoneNr = 5

        ' A phone slot that was never created ends the tick before any port or display work. The
        ' timer keeps firing and checks the slot again on the next tick.
        If Phone(PhoneNr) Is Nothing Then Exit Sub

        ' Only phone 5's tick pumps the message loop here, so pending UI events run before its
        ' serial work; the ticks for phones 6 to 8 do not.
        Application.DoEvents()
        ' While StatusFreeze is set, the group box turns red and nothing is sent or redrawn beyond
        ' the Mono reads above. The queue and the histories stay as they are until the freeze
        ' clears.
        If (StatusFreeze) Then
            box5.BackColor = Color.Red
            Exit Sub
        End If

        ' Watchdog. An open port on a phone marked Connected that has produced no good data for
        ' more than Com5Timeout seconds is closed. LastGoodData is reset first, the cell label
        ' turns blue and repaints at once, and the 5 s interval delays the next tick. If Connected
        ' is still set when that tick runs, it finds the port closed and takes the ConnectCom
        ' branch.
        If ((Phone(PhoneNr).Connected And Now.Subtract(Phone(PhoneNr).LastGoodData).TotalSeconds > Com5Timeout) And serialPortCom5.IsOpen) Then
            Phone(PhoneNr).LastGoodData = Now
            Me.lblCellInfo5.BackColor = Color.Blue
            Me.lblCellInfo5.Refresh()
            Me.tmrCom5.Interval = 5000
            Console.Beep(1000, 100)
            Console.Beep(250, 400)
            serialPortCom5.Close()
            Exit Sub
        End If

        ' With the port open, each tick makes at most one write, so consecutive commands are
        ' spaced by the tick interval.
        If (serialPortCom5.IsOpen) Then
            Me.btnConnectCom5.BackColor = Color.FromArgb(63, 255, 63)
            If (Com5ToSend.Count > 0) Then
                ' Queued commands go out 343 ms apart. Add without a position appends, so item 1
                ' of this 1-based Collection is the oldest entry queued here.
                Me.tmrCom5.Interval = 343
                Dim CmdToSend As String
                CmdToSend = Com5ToSend(1).ToString
                ' Only entries starting with AT are written, each ending in CR LF. Any other entry
                ' is dropped by the Remove below without being sent.
                If (CmdToSend.StartsWith("AT")) Then
                    Try
                        serialPortCom5.Write(CmdToSend & "" & Chr(13) & Chr(10))
                        ' Com5Last is set only after Write returns, so a failed write leaves the
                        ' previous value in place.
                        Com5Last = CmdToSend
                    Catch expErrSer As Exception
                        ' A write failure shows in the shared status label with the TC5 prefix.
                        ' The command is still removed below, so it is not retried.
                        Me.StatusLabel2.Text = "TC5:" & expErrSer.Message
                        Me.StatusLabel2.BackColor = Color.Red
                    End Try
                End If
                Com5ToSend.Remove(1)
            Else
                ' The queue is empty, so this is the idle poll. The base interval is 1242 ms and
                ' each model match below adds 1000 ms; for example, a Model containing MC75 gives
                ' 2242 ms before the next tick.
                Me.tmrCom5.Interval = 1242
                ' AT+CBC, the battery charge query, is queued only when the clock second is 0 or
                ' 1, which is about once a minute.
                If (Now.Second < 2) Then
                    Com5ToSend.Add("AT+CBC")
                End If
                ' Second Mod 20 < 2 is true at seconds 0, 1, 20, 21, 40 and 41, so the message
                ' indication and cell broadcast settings are re-sent about every 20 seconds. The
                ' first CSCB parameter is 1 or 0 according to LogCellBroadcast, so a change of
                ' that setting reaches the phone at the next such window.
                If (Now.Second Mod 20 < 2) Then
                    If My.Settings.LogCellBroadcast Then
                        Com5ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com5ToSend.Add("AT+CSCB=1,""" & "" & """,""" & "" & """")
                    Else
                        Com5ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com5ToSend.Add("AT+CSCB=0,""" & "" & """,""" & "" & """")
                    End If
                End If

                ' GS64 is matched in Model or in ModelC, while the checks below look at Model
                ' only. Each match queues one command and lengthens the wait before the next tick
                ' by one second.
                If (Phone(PhoneNr).Model.Contains("GS64") Or Phone(PhoneNr).ModelC.Contains("GS64")) Then
                    Com5ToSend.Add("AT*E2EMM=1")
                    Me.tmrCom5.Interval += 1000
                End If
                ' The TC35, MC35i, MC75, MC45 and XT55 checks are independent of each other. A
                ' Model string containing two of these names would queue AT^SMONC twice and add
                ' 2000 ms.
                If (Phone(PhoneNr).Model.Contains("TC35")) Then
                    Com5ToSend.Add("AT^SMONC")
                    Me.tmrCom5.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC35i")) Then
                    Com5ToSend.Add("AT^SMONC")
                    Me.tmrCom5.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC75")) Then
                    Com5ToSend.Add("AT^SMONC")
                    Me.tmrCom5.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC45")) Then
                    Com5ToSend.Add("AT^SMONC")
                    Me.tmrCom5.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("XT55")) Then
                    Com5ToSend.Add("AT^SMONC")
                    Me.tmrCom5.Interval += 1000
                End If

                ' AT+CIND? is queued on every idle tick until RSSIOK becomes true.
                If (Not (Phone(PhoneNr).RSSIOK)) Then
                    Com5ToSend.Add("AT+CIND?")
                End If

                ' This poll is written straight to the port rather than queued, so it goes out on
                ' every idle tick ahead of the commands just queued; those follow one per tick at
                ' 343 ms. AT+CREG=2 turns on registration reports that carry location area and
                ' cell id before +CREG? asks for the current one.
                Try
                    serialPortCom5.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & Chr(13) & Chr(10))
                Catch expErrSer As Exception
                    Me.StatusLabel2.Text = "TC5:" & expErrSer.Message
                    Me.StatusLabel2.BackColor = Color.Red
                End Try
                ' Cleared because the last write was the direct poll, not a command from the
                ' queue.
                Com5Last = ""
            End If
        ElseIf (Not (Phone(PhoneNr).Connected)) Then
            ' Port closed and phone not Connected. This runs on every tick in that state: it
            ' clears identity, battery and registration and zeroes the current measurement. The
            ' panel below then shows zeros and a blank cell label, and the cell history list
            ' disappears.
            Me.btnConnectCom5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Phone(PhoneNr).Connected = False
            Me.btnConnectCom5.Tag = "0"
            Me.btnConnectCom5.Text = "Connect"

            Phone(PhoneNr).Model = ""
            Phone(PhoneNr).ModelC = ""
            Phone(PhoneNr).Vendor = ""
            Phone(PhoneNr).Battery = 0
            Phone(PhoneNr).RegInt = -1

            MeasCurr(PhoneNr).Carrier = 0
            MeasCurr(PhoneNr).CID = 0
            MeasCurr(PhoneNr).LAC = 0
            MeasCurr(PhoneNr).RNC = 0
            MeasCurr(PhoneNr).Lat = 0
            MeasCurr(PhoneNr).Lon = 0
            MeasCurr(PhoneNr).SigRSSI = 0
            Me.box5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID1_5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID2_5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID3_5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID4_5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID5_5.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblLAC5.BackColor = Color.FromKnownColor(KnownColor.Control)

            Com5History.Clear()
            Com5HistoryFull.Clear()
        Else
            ' Port closed while Connected is still set, as after a watchdog close. The button is
            ' reset to Connect, then ConnectCom receives this phone's port, button, combo box and
            ' its text, queue and number.
            Me.btnConnectCom5.Tag = "0"
            Me.btnConnectCom5.Text = "Connect"
            ConnectCom(serialPortCom5, Me.btnConnectCom5, Me.cmbCom5, Com5ToSend, Me.cmbCom5.Text, PhoneNr)
        End If

        ' Checked again after the branches, because every line below reads Phone(PhoneNr).
        If (Phone(PhoneNr) Is Nothing) Then
            Exit Sub
        End If


        Dim strName As String
        ' Caption example: Vendor V, Model M, an empty ModelC, RegStr R and Battery 80 give Phone
        ' 5: V-M (R) Batt: 80%. Battery shows only from 1 to 179, so the 0 set on disconnect hides
        ' it.
        strName = "Phone " & PhoneNr.ToString & ": " & Phone(PhoneNr).Vendor
        If (Phone(PhoneNr).Model <> "") Then
            strName = strName & "-" & Phone(PhoneNr).Model
        End If
        If (Phone(PhoneNr).ModelC <> "") Then
            strName = strName & "-" & Phone(PhoneNr).ModelC
        End If
        If (Phone(PhoneNr).RegStr <> "") Then
            strName = strName & " (" & Phone(PhoneNr).RegStr & ")"
        End If
        If (Phone(PhoneNr).Battery > 0 And Phone(PhoneNr).Battery < 180) Then
            strName = strName & " Batt: " & Phone(PhoneNr).Battery.ToString & "%"
        End If
        ' The caption is assigned only when it differs, so an unchanged title is not rewritten on
        ' every tick.
        If (Me.box5.Text <> strName) Then
            Me.box5.Text = strName
        End If

        If (Phone(PhoneNr).RegInt = 0 Or Phone(PhoneNr).RegInt = 3) Then
            Me.lblCellInfo5.Text = Phone(PhoneNr).RegStr
            Me.lblCellInfo5.BackColor = Color.Orange
        End If

        ' RegInt 1 hides the four network selection buttons. Every other value, including the -1
        ' set on disconnect, shows them.
        If (Phone(PhoneNr).RegInt = 1) Then
            Me.cmdNetSel1Com5.Visible = False
            Me.cmdNetSel2Com5.Visible = False
            Me.cmdNetSel3Com5.Visible = False
            Me.cmdNetSel4Com5.Visible = False
        Else
            Me.cmdNetSel1Com5.Visible = True
            Me.cmdNetSel2Com5.Visible = True
            Me.cmdNetSel3Com5.Visible = True
            Me.cmdNetSel4Com5.Visible = True
        End If

        Dim SigPerc As Single
        ' Maps RSSI in dBm linearly onto 0 to 100: -113 gives 0, -51 gives 100, and -80 gives (33
        ' * 100) / 62, about 53.2.
        SigPerc = ((MeasCurr(PhoneNr).SigRSSI + 113) * 100) / 62
        ' Only readings below -10 are drawn with their value. The 0 left by a reset falls to the
        ' else branch, which passes no text.
        If (MeasCurr(PhoneNr).SigRSSI < -10) Then
            DrawRSSI(Pic5, MeasCurr(PhoneNr).SigRSSI.ToString & "", SigPerc, Nothing)
        Else
            DrawRSSI(Pic5, "", -10, Nothing) 'SigPerc=-10 to suppress data loading in DrawRSSI
        End If


        ' LAC is padded to five digits; for example, 812 shows as 00812.
        Me.lblLAC5.Text = MeasCurr(PhoneNr).LAC.ToString("00000")
        Me.lblOper5.Text = MeasCurr(PhoneNr).Carrier.ToString
        ' RNC > 0 marks the measurement as 3G and colours the operator label. Otherwise the label
        ' takes the group box colour and, when a channel is known, BandShort is appended in
        ' brackets.
        If (MeasCurr(PhoneNr).RNC > 0) Then
            Me.lblOper5.Text = Me.lblOper5.Text & " 3G"
            Me.lblOper5.BackColor = Color.LightSeaGreen
        Else
            Me.lblOper5.BackColor = Me.box5.BackColor
            If (MeasCurr(PhoneNr).Channel > 0) Then
                Me.lblOper5.Text = Me.lblOper5.Text & " [" & MeasCurr(PhoneNr).BandShort & "]"
            End If
        End If

        ' The cell id is padded to five digits and spread one digit per label; for example, CID
        ' 4321 becomes 0, 4, 3, 2, 1. An id above 99999 formats longer, and only its first five
        ' digits are shown.
        Me.lblCID1_5.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(0, 1)
        Me.lblCID2_5.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(1, 1)
        Me.lblCID3_5.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(2, 1)
        Me.lblCID4_5.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(3, 1)
        Me.lblCID5_5.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(4, 1)
        ' Set only for a known cell that has coordinates. It lets DontLogKnownCells skip DoLogging
        ' for such cells further down.
        Dim showingKnownCellInLowerSquare As Boolean
        showingKnownCellInLowerSquare = False
        ' The lookup runs only when carrier, LAC and CID are all positive. Otherwise the cell
        ' label is blanked, which is also what happens after a disconnect reset.
        If ((MeasCurr(PhoneNr).Carrier > 0) And (MeasCurr(PhoneNr).LAC > 0) And MeasCurr(PhoneNr).CID > 0) Then
            Dim kz As CLFClassVal
            kz = CLFClassVal.GetKnownCell(MeasCurr(PhoneNr).CID, MeasCurr(PhoneNr).LAC, MeasCurr(PhoneNr).Carrier, KnownCells)
            If Not IsNothing(kz) Then
                Me.lblCellInfo5.Text = kz.Name
                ' A known cell counts as located only when both coordinates are nonzero. It then
                ' turns green and, if this measurement has a latitude, the Entfernung distance is
                ' appended with at least two digits and the suffix m; for example, 7 gives =>07m.
                If kz.CoordE <> 0 And kz.CoordN <> 0 Then
                    showingKnownCellInLowerSquare = True
                    Me.lblCellInfo5.BackColor = Color.FromArgb(63, 255, 63)
                    If MeasCurr(PhoneNr).Lat <> 0 Then
                        Me.lblCellInfo5.Text = Me.lblCellInfo5.Text & " =>" & GISClass.Entfernung(MeasCurr(PhoneNr).Lat, MeasCurr(PhoneNr).Lon, kz.CoordN, kz.CoordE).ToString("00") & "m"
                    End If
                Else
                    Me.lblCellInfo5.BackColor = Color.Yellow
                End If
                ' The name is stored on the measurement, so the log and the history entries made
                ' below carry it.
                MeasCurr(PhoneNr).Name = kz.Name
            Else
                Me.lblCellInfo5.Text = "UNKNOWN CELL"
                Me.lblCellInfo5.BackColor = Color.Red
                ' This exact text is what selects SoundNewCell further down. The ?: name set below
                ' does not match it, so a cell found only by the fallback gets the cell-change
                ' sound instead.
                MeasCurr(PhoneNr).Name = "unknown cell"
                Dim strS As String
                ' Fallback lookup keyed by the carrier digits followed by CIDstr, searched with
                ' KnownCells, KCl and KCu. A nonempty result is shown in orange with a ?: prefix.
                strS = CLFClassVal.FindXCIDname(MeasCurr(PhoneNr).Carrier.ToString & MeasCurr(PhoneNr).CIDstr, KnownCells, KCl, KCu)
                If (strS <> "") Then
                    Me.lblCellInfo5.Text = "?: " & strS
                    Me.lblCellInfo5.BackColor = Color.Orange
                    MeasCurr(PhoneNr).Name = "?: " & strS
                End If
            End If
        Else
            Me.lblCellInfo5.Text = ""
            Me.lblCellInfo5.BackColor = Me.box5.BackColor
        End If

        ' A result of 0 skips all logging below. Of the bits read further down, 4 colours the LAC
        ' label and 32, 64, 128, 256 and 512 colour CID digit labels 1 to 5. For example, 518 = 2
        ' + 4 + 512 highlights the LAC and the last digit.
        LogType = CheckLogging(MeasCurr(PhoneNr), MeasLogged(PhoneNr))
        'logtype=2: change in band
        'logtype=3: change in cellname
        If (LogType > 0) Then
            ' With DontLogKnownCells on, a located known cell is not written by DoLogging, but it
            ' still becomes MeasLogged and enters the histories.
            If (My.Settings.DontLogKnownCells And showingKnownCellInLowerSquare) Then
            Else
                DoLogging(MeasCurr(PhoneNr), Nothing, "")
            End If
            ' MeasLogged is updated whenever LogType > 0, so the next CheckLogging compares
            ' against this measurement whether or not it was written out.
            MeasLogged(PhoneNr) = MeasCurr(PhoneNr)
            ' Add with Before 1 inserts at the front, so index 1 holds the newest entry added
            ' here. HistoryFull takes every logged change; History takes only those with LogType
            ' above 1.
            Com5HistoryFull.Add(MeasCurr(PhoneNr), , 1)
            If LogType > 1 Then
                Com5History.Add(MeasCurr(PhoneNr), , 1)
                ' SoundNewCell needs both the exact unknown-cell name and BeepOnUnkownCells. Any
                ' other case plays SoundCellChange, and only when BeepOnCellChange is set.
                If (MeasCurr(PhoneNr).Name = "unknown cell" And My.Settings.BeepOnUnkownCells) Then
                    SoundNewCell(PhoneNr)
                Else
                    If (My.Settings.BeepOnCellChange) Then
                        SoundCellChange(PhoneNr)
                    End If
                End If
                ' These three fields are shared by all phones, so they hold whichever phone
                ' changed cell last, for example 5: followed by the short carrier name.
                LastChangeID = PhoneNr
                LastChangeTime = Now
                LastChangeText = PhoneNr.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(PhoneNr).Carrier)
                ' Highlights are recomputed only when LogType is above 1. After a LogType of 1,
                ' the colours from the previous change stay.
                If (LogType And 4) > 0 Then
                    Me.lblLAC5.BackColor = Color.LightSteelBlue
                Else
                    Me.lblLAC5.BackColor = Me.box5.BackColor
                End If
                If (LogType And 2 ^ 5) > 0 Then
                    Me.lblCID1_5.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID1_5.BackColor = Me.box5.BackColor
                End If
                If (LogType And 2 ^ 6) > 0 Then
                    Me.lblCID2_5.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID2_5.BackColor = Me.box5.BackColor
                End If
                If (LogType And 2 ^ 7) > 0 Then
                    Me.lblCID3_5.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID3_5.BackColor = Me.box5.BackColor
                End If
                If (LogType And 2 ^ 8) > 0 Then
                    Me.lblCID4_5.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID4_5.BackColor = Me.box5.BackColor
                End If
                If (LogType And 2 ^ 9) > 0 Then
                    Me.lblCID5_5.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID5_5.BackColor = Me.box5.BackColor
                End If
                ' Digit colours are reset to black, then one digit is marked dark red by carrier
                ' code: 26201 and 26202 mark digit 5, 26203 marks digit 4, and 26207 marks digit
                ' 1. Any other carrier leaves all five black.
                Me.lblCID1_5.ForeColor = Color.Black
                Me.lblCID2_5.ForeColor = Color.Black
                Me.lblCID3_5.ForeColor = Color.Black
                Me.lblCID4_5.ForeColor = Color.Black
                Me.lblCID5_5.ForeColor = Color.Black
                Select Case MeasCurr(PhoneNr).Carrier
                    Case 26201
                        Me.lblCID5_5.ForeColor = Color.DarkRed
                    Case 26202
                        Me.lblCID5_5.ForeColor = Color.DarkRed
                    Case 26203
                        Me.lblCID4_5.ForeColor = Color.DarkRed
                    Case 26207
                        Me.lblCID1_5.ForeColor = Color.DarkRed
                End Select
                LabelSize(PhoneNr)
            End If
        End If

        ' Collection indexes start at 1. Walking Count down to 2 lists the earlier cells, oldest
        ' first, and leaves out the current cell at index 1.
        For IntTmp = Com5History.Count To 2 Step -1
            ' The cell label text was rewritten earlier on this tick in every branch of the
            ' lookup, so these lines are appended afresh and do not pile up across ticks.
            meas = Com5History(IntTmp)
            Me.lblCellInfo5.Text = Me.lblCellInfo5.Text & vbCrLf & meas.CID.ToString("00000") & ":" & meas.LAC.ToString
        Next
    End Sub

    ''' <summary>
    ''' Timer handler for phone 6. It runs the same sequence as phone 5, without the DoEvents call,
    ''' using 351 ms while the queue drains and a 1251 ms base when idle.
    ''' </summary>
    Private Sub tmrCom6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom6.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom6.IsOpen Then Com6DataReceived(serialPortCom6, Nothing)
        If OnMono AndAlso serialPortCom6.IsOpen AndAlso Com6Data <> "" Then Com6DataReceived(serialPortCom6, Nothing)
        Dim IntTmp As Integer, meas As GSMMeasClass
        Dim LogType As Integer
        Dim PhoneNr As Integer

        PhoneNr = 6

        ' Nothing in Phone(6) ends the tick before any port access.
        If Phone(PhoneNr) Is Nothing Then Exit Sub

        ' StatusFreeze only recolours box6 here; the port stays open and the queue untouched.
        If (StatusFreeze) Then
            box6.BackColor = Color.Red
            Exit Sub
        End If
        ' Watchdog for phone 6. The conditions use non-short-circuit And, so all are evaluated,
        ' and it fires only when the phone is Connected, the port is open and more than
        ' Com6Timeout seconds have passed since LastGoodData. Both beeps play synchronously before
        ' the port is closed.
        If ((Phone(PhoneNr).Connected And Now.Subtract(Phone(PhoneNr).LastGoodData).TotalSeconds > Com6Timeout) And serialPortCom6.IsOpen) Then
            Phone(PhoneNr).LastGoodData = Now
            Me.lblCellInfo6.BackColor = Color.Blue
            Me.lblCellInfo6.Refresh()
            Me.tmrCom6.Interval = 5000
            Console.Beep(1000, 100)
            Console.Beep(250, 400)
            serialPortCom6.Close()
            Exit Sub
        End If
        If (serialPortCom6.IsOpen) Then
            Me.btnConnectCom6.BackColor = Color.FromArgb(63, 255, 63)
            ' For example, with three commands queued they go out on three successive ticks about
            ' 351 ms apart, and the idle poll resumes on the fourth tick.
            If (Com6ToSend.Count > 0) Then
                Me.tmrCom6.Interval = 351
                Dim CmdToSend As String
                CmdToSend = Com6ToSend(1).ToString
                ' Entries are written exactly as stored plus CR LF, and the AT prefix test is
                ' case-sensitive.
                If (CmdToSend.StartsWith("AT")) Then
                    Try
                        serialPortCom6.Write(CmdToSend & "" & Chr(13) & Chr(10))
                        Com6Last = CmdToSend
                    Catch expErrSer As Exception
                        Me.StatusLabel2.Text = "TC6:" & expErrSer.Message
                        Me.StatusLabel2.BackColor = Color.Red
                    End Try
                End If
                ' Removal happens whether or not the write succeeded, so the queue shrinks by one
                ' on every tick that takes this branch.
                Com6ToSend.Remove(1)
            Else
                Me.tmrCom6.Interval = 1251
                If (Now.Second < 2) Then
                    Com6ToSend.Add("AT+CBC")
                End If
                ' Example: with LogCellBroadcast off, a tick at second 40 queues AT+CNMI=1,0,2,0,1
                ' and then AT+CSCB=0,"","". They go out in that order on the following ticks,
                ' after any AT+CBC queued before them.
                If (Now.Second Mod 20 < 2) Then
                    If My.Settings.LogCellBroadcast Then
                        Com6ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com6ToSend.Add("AT+CSCB=1,""" & "" & """,""" & "" & """")
                    Else
                        Com6ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com6ToSend.Add("AT+CSCB=0,""" & "" & """,""" & "" & """")
                    End If
                End If
                ' The GS64 command goes into the queue, so the poll written below reaches the port
                ' before it.
                If (Phone(PhoneNr).Model.Contains("GS64") Or Phone(PhoneNr).ModelC.Contains("GS64")) Then
                    Com6ToSend.Add("AT*E2EMM=1")
                    Me.tmrCom6.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("TC35")) Then
                    Com6ToSend.Add("AT^SMONC")
                    Me.tmrCom6.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC35i")) Then
                    Com6ToSend.Add("AT^SMONC")
                    Me.tmrCom6.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC75")) Then
                    Com6ToSend.Add("AT^SMONC")
                    Me.tmrCom6.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC45")) Then
                    Com6ToSend.Add("AT^SMONC")
                    Me.tmrCom6.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("XT55")) Then
                    Com6ToSend.Add("AT^SMONC")
                    Me.tmrCom6.Interval += 1000
                End If
                If (Not (Phone(PhoneNr).RSSIOK)) Then
                    Com6ToSend.Add("AT+CIND?")
                End If
                ' Example: an idle tick for a phone whose Model contains XT55 and whose RSSIOK is
                ' false writes this poll now and queues AT^SMONC and AT+CIND?. Those go out on the
                ' next two ticks, and the next tick comes after 2251 ms.
                Try
                    serialPortCom6.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & Chr(13) & Chr(10))
                Catch expErrSer As Exception
                    Me.StatusLabel2.Text = "TC6:" & expErrSer.Message
                    Me.StatusLabel2.BackColor = Color.Red
                End Try
                Com6Last = ""
            End If
        ElseIf (Not (Phone(PhoneNr).Connected)) Then
            ' This reset repeats on every tick while phone 6 stays disconnected, so the panel
            ' stays at zero values and the caption shows only Phone 6: until data arrives.
            Me.btnConnectCom6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Phone(PhoneNr).Connected = False
            Me.btnConnectCom6.Tag = "0"
            Me.btnConnectCom6.Text = "Connect"

            Phone(PhoneNr).Model = ""
            Phone(PhoneNr).ModelC = ""
            Phone(PhoneNr).Vendor = ""
            Phone(PhoneNr).Battery = 0
            Phone(PhoneNr).RegInt = -1

            MeasCurr(PhoneNr).Carrier = 0
            MeasCurr(PhoneNr).CID = 0
            MeasCurr(PhoneNr).LAC = 0
            MeasCurr(PhoneNr).RNC = 0
            MeasCurr(PhoneNr).Lat = 0
            MeasCurr(PhoneNr).Lon = 0
            MeasCurr(PhoneNr).SigRSSI = 0
            Me.box6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID1_6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID2_6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID3_6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID4_6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID5_6.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblLAC6.BackColor = Color.FromKnownColor(KnownColor.Control)

            Com6History.Clear()
            Com6HistoryFull.Clear()
        Else
            ' Tag and caption are set before ConnectCom runs, so the button reads Connect while
            ' the port is closed.
            Me.btnConnectCom6.Tag = "0"
            Me.btnConnectCom6.Text = "Connect"
            ConnectCom(serialPortCom6, Me.btnConnectCom6, Me.cmbCom6, Com6ToSend, Me.cmbCom6.Text, PhoneNr)
        End If

        If (Phone(PhoneNr) Is Nothing) Then
            Exit Sub
        End If

        Dim strName As String
        ' With no Model, no ModelC, no RegStr and a battery of 0 or at least 180, the caption is
        ' just Phone 6: followed by the vendor.
        strName = "Phone " & PhoneNr.ToString & ": " & Phone(PhoneNr).Vendor
        If (Phone(PhoneNr).Model <> "") Then
            strName = strName & "-" & Phone(PhoneNr).Model
        End If
        If (Phone(PhoneNr).ModelC <> "") Then
            strName = strName & "-" & Phone(PhoneNr).ModelC
        End If
        If (Phone(PhoneNr).RegStr <> "") Then
            strName = strName & " (" & Phone(PhoneNr).RegStr & ")"
        End If
        If (Phone(PhoneNr).Battery > 0 And Phone(PhoneNr).Battery < 180) Then
            strName = strName & " Batt: " & Phone(PhoneNr).Battery.ToString & "%"
        End If
        If (Me.box6.Text <> strName) Then
            Me.box6.Text = strName
        End If

        If (Phone(PhoneNr).RegInt = 0 Or Phone(PhoneNr).RegInt = 3) Then
            Me.lblCellInfo6.Text = Phone(PhoneNr).RegStr
            Me.lblCellInfo6.BackColor = Color.Orange
        End If

        If (Phone(PhoneNr).RegInt = 1) Then
            Me.cmdNetSel1Com6.Visible = False
            Me.cmdNetSel2Com6.Visible = False
            Me.cmdNetSel3Com6.Visible = False
            Me.cmdNetSel4Com6.Visible = False
        Else
            Me.cmdNetSel1Com6.Visible = True
            Me.cmdNetSel2Com6.Visible = True
            Me.cmdNetSel3Com6.Visible = True
            Me.cmdNetSel4Com6.Visible = True
        End If

        Dim SigPerc As Single
        ' Example: a reading of -97 dBm gives (16 * 100) / 62, about 25.8 percent.
        SigPerc = ((MeasCurr(PhoneNr).SigRSSI + 113) * 100) / 62
        If (MeasCurr(PhoneNr).SigRSSI < -10) Then
            DrawRSSI(Pic6, MeasCurr(PhoneNr).SigRSSI.ToString & "", SigPerc, Nothing)
        Else
            DrawRSSI(Pic6, "", -10, Nothing) 'SigPerc=-10 to suppress data loading in DrawRSSI
        End If


        ' A LAC above 99999 is printed in full, because the 00000 format only pads.
        Me.lblLAC6.Text = MeasCurr(PhoneNr).LAC.ToString("00000")
        Me.lblOper6.Text = MeasCurr(PhoneNr).Carrier.ToString
        ' A measurement with Channel 0 and no RNC shows the bare carrier code. With RNC above
        ' zero, the band is not appended even if Channel is set.
        If (MeasCurr(PhoneNr).RNC > 0) Then
            Me.lblOper6.Text = Me.lblOper6.Text & " 3G"
            Me.lblOper6.BackColor = Color.LightSeaGreen
        Else
            Me.lblOper6.BackColor = Me.box6.BackColor
            If (MeasCurr(PhoneNr).Channel > 0) Then
                Me.lblOper6.Text = Me.lblOper6.Text & " [" & MeasCurr(PhoneNr).BandShort & "]"
            End If
        End If

        ' Example: CID 507 formats as 00507, so the five labels read 0, 0, 5, 0, 7.
        Me.lblCID1_6.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(0, 1)
        Me.lblCID2_6.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(1, 1)
        Me.lblCID3_6.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(2, 1)
        Me.lblCID4_6.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(3, 1)
        Me.lblCID5_6.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(4, 1)
        Dim showingKnownCellInLowerSquare As Boolean
        showingKnownCellInLowerSquare = False
        If ((MeasCurr(PhoneNr).Carrier > 0) And (MeasCurr(PhoneNr).LAC > 0) And MeasCurr(PhoneNr).CID > 0) Then
            Dim kz As CLFClassVal
            ' GetKnownCell looks the cell up by CID, LAC and carrier. Nothing leads to the
            ' unknown-cell path below.
            kz = CLFClassVal.GetKnownCell(MeasCurr(PhoneNr).CID, MeasCurr(PhoneNr).LAC, MeasCurr(PhoneNr).Carrier, KnownCells)
            If Not IsNothing(kz) Then
                Me.lblCellInfo6.Text = kz.Name
                ' A listed cell without both coordinates is shown yellow and does not set the
                ' flag, so DontLogKnownCells does not stop its logging.
                If kz.CoordE <> 0 And kz.CoordN <> 0 Then
                    showingKnownCellInLowerSquare = True
                    Me.lblCellInfo6.BackColor = Color.FromArgb(63, 255, 63)
                    ' The distance is added only when Lat is nonzero; Lon is not checked.
                    If MeasCurr(PhoneNr).Lat <> 0 Then
                        Me.lblCellInfo6.Text = Me.lblCellInfo6.Text & " =>" & GISClass.Entfernung(MeasCurr(PhoneNr).Lat, MeasCurr(PhoneNr).Lon, kz.CoordN, kz.CoordE).ToString("00") & "m"
                    End If
                Else
                    Me.lblCellInfo6.BackColor = Color.Yellow
                End If
                MeasCurr(PhoneNr).Name = kz.Name
            Else
                ' Red marks a cell that is not in KnownCells. It turns orange below if the
                ' fallback finds a name.
                Me.lblCellInfo6.Text = "UNKNOWN CELL"
                Me.lblCellInfo6.BackColor = Color.Red
                MeasCurr(PhoneNr).Name = "unknown cell"
                Dim strS As String
                strS = CLFClassVal.FindXCIDname(MeasCurr(PhoneNr).Carrier.ToString & MeasCurr(PhoneNr).CIDstr, KnownCells, KCl, KCu)
                If (strS <> "") Then
                    Me.lblCellInfo6.Text = "?: " & strS
                    Me.lblCellInfo6.BackColor = Color.Orange
                    MeasCurr(PhoneNr).Name = "?: " & strS
                End If
            End If
        Else
            Me.lblCellInfo6.Text = ""
            Me.lblCellInfo6.BackColor = Me.box6.BackColor
        End If

        ' A result of 1 only logs and updates HistoryFull. A result of 2 or more also updates
        ' History, plays a sound, records the last change and refreshes the highlights.
        LogType = CheckLogging(MeasCurr(PhoneNr), MeasLogged(PhoneNr))
        'logtype=2: change in band
        'logtype=3: change in cellname
        If (LogType > 0) Then
            If (My.Settings.DontLogKnownCells And showingKnownCellInLowerSquare) Then
            Else
                DoLogging(MeasCurr(PhoneNr), Nothing, "")
            End If
            ' Example: a LogType of 1 with DontLogKnownCells on and a located known cell writes
            ' nothing through DoLogging, yet MeasLogged and Com6HistoryFull still take the
            ' measurement.
            MeasLogged(PhoneNr) = MeasCurr(PhoneNr)
            Com6HistoryFull.Add(MeasCurr(PhoneNr), , 1)
            If LogType > 1 Then
                ' Com6History feeds the cell list appended to lblCellInfo6 at the end of the tick.
                Com6History.Add(MeasCurr(PhoneNr), , 1)
                If (MeasCurr(PhoneNr).Name = "unknown cell" And My.Settings.BeepOnUnkownCells) Then
                    SoundNewCell(PhoneNr)
                Else
                    If (My.Settings.BeepOnCellChange) Then
                        SoundCellChange(PhoneNr)
                    End If
                End If
                LastChangeID = PhoneNr
                LastChangeTime = Now
                LastChangeText = PhoneNr.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(PhoneNr).Carrier)
                ' Example: LogType 2 + 64 = 66 highlights only CID digit 2 and returns the LAC and
                ' the other digits to the box colour.
                If (LogType And 4) > 0 Then
                    Me.lblLAC6.BackColor = Color.LightSteelBlue
                Else
                    Me.lblLAC6.BackColor = Me.box6.BackColor
                End If
                If (LogType And 2 ^ 5) > 0 Then
                    Me.lblCID1_6.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID1_6.BackColor = Me.box6.BackColor
                End If
                If (LogType And 2 ^ 6) > 0 Then
                    Me.lblCID2_6.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID2_6.BackColor = Me.box6.BackColor
                End If
                If (LogType And 2 ^ 7) > 0 Then
                    Me.lblCID3_6.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID3_6.BackColor = Me.box6.BackColor
                End If
                If (LogType And 2 ^ 8) > 0 Then
                    Me.lblCID4_6.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID4_6.BackColor = Me.box6.BackColor
                End If
                If (LogType And 2 ^ 9) > 0 Then
                    Me.lblCID5_6.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID5_6.BackColor = Me.box6.BackColor
                End If
                Me.lblCID1_6.ForeColor = Color.Black
                Me.lblCID2_6.ForeColor = Color.Black
                Me.lblCID3_6.ForeColor = Color.Black
                Me.lblCID4_6.ForeColor = Color.Black
                Me.lblCID5_6.ForeColor = Color.Black
                ' The dark red mark depends only on the carrier, not on which digits changed.
                Select Case MeasCurr(PhoneNr).Carrier
                    Case 26201
                        Me.lblCID5_6.ForeColor = Color.DarkRed
                    Case 26202
                        Me.lblCID5_6.ForeColor = Color.DarkRed
                    Case 26203
                        Me.lblCID4_6.ForeColor = Color.DarkRed
                    Case 26207
                        Me.lblCID1_6.ForeColor = Color.DarkRed
                End Select
                LabelSize(PhoneNr)
            End If
        End If


        ' Walks Count down to 2, so the earlier cells show oldest first, without the current cell.
        For IntTmp = Com6History.Count To 2 Step -1
            ' Each entry shows the CID padded to five digits, a colon and the unpadded LAC, for
            ' example 04321:812.
            meas = Com6History(IntTmp)
            Me.lblCellInfo6.Text = Me.lblCellInfo6.Text & vbCrLf & meas.CID.ToString("00000") & ":" & meas.LAC.ToString

        Next
    End Sub

    ''' <summary>
    ''' Poll tick for phone 7, as tmrCom6_Tick for phone 6.
    ''' </summary>
    Private Sub tmrCom7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom7.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom7.IsOpen Then Com7DataReceived(serialPortCom7, Nothing)
        If OnMono AndAlso serialPortCom7.IsOpen AndAlso Com7Data <> "" Then Com7DataReceived(serialPortCom7, Nothing)
        Dim IntTmp As Integer, meas As GSMMeasClass
        Dim LogType As Integer
        Dim PhoneNr As Integer

        PhoneNr = 7

        If Phone(PhoneNr) Is Nothing Then Exit Sub

        ' Unlike phone 5, this tick does not pump the message loop before the freeze check.
        If (StatusFreeze) Then
            box7.BackColor = Color.Red
            Exit Sub
        End If
        ' Watchdog: closes the port after Com7Timeout seconds without good data. The reset of
        ' LastGoodData keeps it from firing again at once.
        If ((Phone(PhoneNr).Connected And Now.Subtract(Phone(PhoneNr).LastGoodData).TotalSeconds > Com7Timeout) And serialPortCom7.IsOpen) Then
            Phone(PhoneNr).LastGoodData = Now
            Me.lblCellInfo7.BackColor = Color.Blue
            Me.lblCellInfo7.Refresh()
            ' The 5000 ms interval sets the pause before the next tick. That tick finds the port
            ' closed and either resets the panel or calls ConnectCom, depending on Connected.
            Me.tmrCom7.Interval = 5000
            Console.Beep(1000, 100)
            Console.Beep(250, 400)
            serialPortCom7.Close()
            Exit Sub
        End If
        If (serialPortCom7.IsOpen) Then
            ' Green on the connect button marks an open port; the disconnected branch below sets
            ' it back to the control colour.
            Me.btnConnectCom7.BackColor = Color.FromArgb(63, 255, 63)
            If (Com7ToSend.Count > 0) Then
                ' This interval lasts only while entries remain; the first idle tick sets 1251 ms
                ' again.
                Me.tmrCom7.Interval = 351
                Dim CmdToSend As String
                CmdToSend = Com7ToSend(1).ToString
                If (CmdToSend.StartsWith("AT")) Then
                    Try
                        serialPortCom7.Write(CmdToSend & "" & Chr(13) & Chr(10))
                        Com7Last = CmdToSend
                    Catch expErrSer As Exception
                        Me.StatusLabel2.Text = "TC7:" & expErrSer.Message
                        Me.StatusLabel2.BackColor = Color.Red
                    End Try
                End If
                Com7ToSend.Remove(1)
            Else
                Me.tmrCom7.Interval = 1251
                If (Now.Second < 2) Then
                    Com7ToSend.Add("AT+CBC")
                End If
                If (Now.Second Mod 20 < 2) Then
                    If My.Settings.LogCellBroadcast Then
                        Com7ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com7ToSend.Add("AT+CSCB=1,""" & "" & """,""" & "" & """")
                    Else
                        Com7ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com7ToSend.Add("AT+CSCB=0,""" & "" & """,""" & "" & """")
                    End If
                End If
                ' Because both strings are checked, an empty Model with a ModelC containing GS64
                ' still queues AT*E2EMM=1, and the interval becomes 2251 ms.
                If (Phone(PhoneNr).Model.Contains("GS64") Or Phone(PhoneNr).ModelC.Contains("GS64")) Then
                    Com7ToSend.Add("AT*E2EMM=1")
                    Me.tmrCom7.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("TC35")) Then
                    Com7ToSend.Add("AT^SMONC")
                    Me.tmrCom7.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC35i")) Then
                    Com7ToSend.Add("AT^SMONC")
                    Me.tmrCom7.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC75")) Then
                    Com7ToSend.Add("AT^SMONC")
                    Me.tmrCom7.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC45")) Then
                    Com7ToSend.Add("AT^SMONC")
                    Me.tmrCom7.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("XT55")) Then
                    Com7ToSend.Add("AT^SMONC")
                    Me.tmrCom7.Interval += 1000
                End If
                If (Not (Phone(PhoneNr).RSSIOK)) Then
                    Com7ToSend.Add("AT+CIND?")
                End If
                ' Each idle tick makes exactly this one write, even when it has just queued other
                ' commands.
                Try
                    serialPortCom7.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & Chr(13) & Chr(10))
                Catch expErrSer As Exception
                    Me.StatusLabel2.Text = "TC7:" & expErrSer.Message
                    Me.StatusLabel2.BackColor = Color.Red
                End Try
                Com7Last = ""
            End If
        ElseIf (Not (Phone(PhoneNr).Connected)) Then
            ' Disconnected phone 7: the connect button returns to the control colour and reads
            ' Connect, with Tag 0.
            Me.btnConnectCom7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Phone(PhoneNr).Connected = False
            Me.btnConnectCom7.Tag = "0"
            Me.btnConnectCom7.Text = "Connect"

            Phone(PhoneNr).Model = ""
            Phone(PhoneNr).ModelC = ""
            Phone(PhoneNr).Vendor = ""
            Phone(PhoneNr).Battery = 0
            Phone(PhoneNr).RegInt = -1

            ' Zeroing Carrier, LAC and CID makes the lookup below skip and blank the cell label.
            ' SigRSSI 0 selects the -10 call to DrawRSSI.
            MeasCurr(PhoneNr).Carrier = 0
            MeasCurr(PhoneNr).CID = 0
            MeasCurr(PhoneNr).LAC = 0
            MeasCurr(PhoneNr).RNC = 0
            MeasCurr(PhoneNr).Lat = 0
            MeasCurr(PhoneNr).Lon = 0
            MeasCurr(PhoneNr).SigRSSI = 0
            Me.box7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID1_7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID2_7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID3_7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID4_7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID5_7.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblLAC7.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Clearing the histories also removes the cell list shown under lblCellInfo7.
            Com7History.Clear()
            Com7HistoryFull.Clear()
        Else
            Me.btnConnectCom7.Tag = "0"
            Me.btnConnectCom7.Text = "Connect"
            ' ConnectCom receives the current text of cmbCom7 alongside the combo box itself.
            ConnectCom(serialPortCom7, Me.btnConnectCom7, Me.cmbCom7, Com7ToSend, Me.cmbCom7.Text, PhoneNr)
        End If

        If (Phone(PhoneNr) Is Nothing) Then
            Exit Sub
        End If

        Dim strName As String
        ' Parts are joined with a hyphen; for example, Vendor V, Model M and ModelC C give Phone
        ' 7: V-M-C. An empty Model drops its hyphen as well.
        strName = "Phone " & PhoneNr.ToString & ": " & Phone(PhoneNr).Vendor
        If (Phone(PhoneNr).Model <> "") Then
            strName = strName & "-" & Phone(PhoneNr).Model
        End If
        If (Phone(PhoneNr).ModelC <> "") Then
            strName = strName & "-" & Phone(PhoneNr).ModelC
        End If
        If (Phone(PhoneNr).RegStr <> "") Then
            strName = strName & " (" & Phone(PhoneNr).RegStr & ")"
        End If
        ' A battery value of 180 or more is left out of the caption, as is 0.
        If (Phone(PhoneNr).Battery > 0 And Phone(PhoneNr).Battery < 180) Then
            strName = strName & " Batt: " & Phone(PhoneNr).Battery.ToString & "%"
        End If
        If (Me.box7.Text <> strName) Then
            Me.box7.Text = strName
        End If

        If (Phone(PhoneNr).RegInt = 0 Or Phone(PhoneNr).RegInt = 3) Then
            Me.lblCellInfo7.Text = Phone(PhoneNr).RegStr
            Me.lblCellInfo7.BackColor = Color.Orange
        End If

        If (Phone(PhoneNr).RegInt = 1) Then
            Me.cmdNetSel1Com7.Visible = False
            Me.cmdNetSel2Com7.Visible = False
            Me.cmdNetSel3Com7.Visible = False
            Me.cmdNetSel4Com7.Visible = False
        Else
            Me.cmdNetSel1Com7.Visible = True
            Me.cmdNetSel2Com7.Visible = True
            Me.cmdNetSel3Com7.Visible = True
            Me.cmdNetSel4Com7.Visible = True
        End If

        Dim SigPerc As Single
        ' Example: -60 dBm gives (53 * 100) / 62, about 85.5 percent; readings at or below -113
        ' give 0 or less.
        SigPerc = ((MeasCurr(PhoneNr).SigRSSI + 113) * 100) / 62
        ' A reading of exactly -10 or higher, including the reset value 0, is not drawn as a
        ' number.
        If (MeasCurr(PhoneNr).SigRSSI < -10) Then
            DrawRSSI(Pic7, MeasCurr(PhoneNr).SigRSSI.ToString & "", SigPerc, Nothing)
        Else
            DrawRSSI(Pic7, "", -10, Nothing) 'SigPerc=-10 to suppress data loading in DrawRSSI
        End If


        Me.lblLAC7.Text = MeasCurr(PhoneNr).LAC.ToString("00000")
        Me.lblOper7.Text = MeasCurr(PhoneNr).Carrier.ToString
        If (MeasCurr(PhoneNr).RNC > 0) Then
            Me.lblOper7.Text = Me.lblOper7.Text & " 3G"
            Me.lblOper7.BackColor = Color.LightSeaGreen
        Else
            Me.lblOper7.BackColor = Me.box7.BackColor
            If (MeasCurr(PhoneNr).Channel > 0) Then
                Me.lblOper7.Text = Me.lblOper7.Text & " [" & MeasCurr(PhoneNr).BandShort & "]"
            End If
        End If

        ' Digits are taken from the formatted string, so label 1 holds the ten-thousands digit.
        Me.lblCID1_7.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(0, 1)
        Me.lblCID2_7.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(1, 1)
        Me.lblCID3_7.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(2, 1)
        Me.lblCID4_7.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(3, 1)
        Me.lblCID5_7.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(4, 1)
        Dim showingKnownCellInLowerSquare As Boolean
        showingKnownCellInLowerSquare = False
        If ((MeasCurr(PhoneNr).Carrier > 0) And (MeasCurr(PhoneNr).LAC > 0) And MeasCurr(PhoneNr).CID > 0) Then
            Dim kz As CLFClassVal
            kz = CLFClassVal.GetKnownCell(MeasCurr(PhoneNr).CID, MeasCurr(PhoneNr).LAC, MeasCurr(PhoneNr).Carrier, KnownCells)
            If Not IsNothing(kz) Then
                Me.lblCellInfo7.Text = kz.Name
                If kz.CoordE <> 0 And kz.CoordN <> 0 Then
                    showingKnownCellInLowerSquare = True
                    Me.lblCellInfo7.BackColor = Color.FromArgb(63, 255, 63)
                    If MeasCurr(PhoneNr).Lat <> 0 Then
                        Me.lblCellInfo7.Text = Me.lblCellInfo7.Text & " =>" & GISClass.Entfernung(MeasCurr(PhoneNr).Lat, MeasCurr(PhoneNr).Lon, kz.CoordN, kz.CoordE).ToString("00") & "m"
                    End If
                Else
                    Me.lblCellInfo7.BackColor = Color.Yellow
                End If
                MeasCurr(PhoneNr).Name = kz.Name
            Else
                Me.lblCellInfo7.Text = "UNKNOWN CELL"
                Me.lblCellInfo7.BackColor = Color.Red
                MeasCurr(PhoneNr).Name = "unknown cell"
                Dim strS As String
                ' FindXCIDname receives KCl and KCu alongside KnownCells; only a nonempty result
                ' changes the label.
                strS = CLFClassVal.FindXCIDname(MeasCurr(PhoneNr).Carrier.ToString & MeasCurr(PhoneNr).CIDstr, KnownCells, KCl, KCu)
                If (strS <> "") Then
                    Me.lblCellInfo7.Text = "?: " & strS
                    Me.lblCellInfo7.BackColor = Color.Orange
                    MeasCurr(PhoneNr).Name = "?: " & strS
                End If
            End If
        Else
            Me.lblCellInfo7.Text = ""
            Me.lblCellInfo7.BackColor = Me.box7.BackColor
        End If

        LogType = CheckLogging(MeasCurr(PhoneNr), MeasLogged(PhoneNr))
        'logtype=2: change in band
        'logtype=3: change in cellname
        If (LogType > 0) Then
            ' The Then branch is empty: the settings test decides only whether DoLogging runs, and
            ' the steps after End If run either way.
            If (My.Settings.DontLogKnownCells And showingKnownCellInLowerSquare) Then
            Else
                DoLogging(MeasCurr(PhoneNr), Nothing, "")
            End If
            MeasLogged(PhoneNr) = MeasCurr(PhoneNr)
            ' Com7HistoryFull grows on every logged change, and in this tick it is cleared only by
            ' the disconnect reset.
            Com7HistoryFull.Add(MeasCurr(PhoneNr), , 1)
            If LogType > 1 Then
                Com7History.Add(MeasCurr(PhoneNr), , 1)
                If (MeasCurr(PhoneNr).Name = "unknown cell" And My.Settings.BeepOnUnkownCells) Then
                    SoundNewCell(PhoneNr)
                Else
                    If (My.Settings.BeepOnCellChange) Then
                        SoundCellChange(PhoneNr)
                    End If
                End If
                LastChangeID = PhoneNr
                LastChangeTime = Now
                LastChangeText = PhoneNr.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(PhoneNr).Carrier)
                ' Example: LogType 2 + 32 + 64 = 98 highlights CID digits 1 and 2. Bit 4 is clear,
                ' so the LAC label returns to the box colour.
                If (LogType And 4) > 0 Then
                    Me.lblLAC7.BackColor = Color.LightSteelBlue
                Else
                    Me.lblLAC7.BackColor = Me.box7.BackColor
                End If
                If (LogType And 2 ^ 5) > 0 Then
                    Me.lblCID1_7.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID1_7.BackColor = Me.box7.BackColor
                End If
                If (LogType And 2 ^ 6) > 0 Then
                    Me.lblCID2_7.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID2_7.BackColor = Me.box7.BackColor
                End If
                If (LogType And 2 ^ 7) > 0 Then
                    Me.lblCID3_7.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID3_7.BackColor = Me.box7.BackColor
                End If
                If (LogType And 2 ^ 8) > 0 Then
                    Me.lblCID4_7.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID4_7.BackColor = Me.box7.BackColor
                End If
                If (LogType And 2 ^ 9) > 0 Then
                    Me.lblCID5_7.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID5_7.BackColor = Me.box7.BackColor
                End If
                Me.lblCID1_7.ForeColor = Color.Black
                Me.lblCID2_7.ForeColor = Color.Black
                Me.lblCID3_7.ForeColor = Color.Black
                Me.lblCID4_7.ForeColor = Color.Black
                Me.lblCID5_7.ForeColor = Color.Black
                ' Only 26201, 26202, 26203 and 26207 are listed; other carriers get no dark red
                ' digit.
                Select Case MeasCurr(PhoneNr).Carrier
                    Case 26201
                        Me.lblCID5_7.ForeColor = Color.DarkRed
                    Case 26202
                        Me.lblCID5_7.ForeColor = Color.DarkRed
                    Case 26203
                        Me.lblCID4_7.ForeColor = Color.DarkRed
                    Case 26207
                        Me.lblCID1_7.ForeColor = Color.DarkRed
                End Select
                ' LabelSize(7) runs only on a change with LogType above 1.
                LabelSize(PhoneNr)
            End If
        End If


        ' Walks Count down to 2, so the earlier cells show oldest first, without the current cell.
        For IntTmp = Com7History.Count To 2 Step -1
            ' Each appended line holds one earlier cell, so three earlier cells add three lines
            ' under the cell name.
            meas = Com7History(IntTmp)
            Me.lblCellInfo7.Text = Me.lblCellInfo7.Text & vbCrLf & meas.CID.ToString("00000") & ":" & meas.LAC.ToString

        Next
    End Sub

    ''' <summary>
    ''' Poll tick for phone 8, as tmrCom6_Tick for phone 6.
    ''' </summary>
    Private Sub tmrCom8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom8.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom8.IsOpen Then Com8DataReceived(serialPortCom8, Nothing)
        If OnMono AndAlso serialPortCom8.IsOpen AndAlso Com8Data <> "" Then Com8DataReceived(serialPortCom8, Nothing)
        Dim IntTmp As Integer, meas As GSMMeasClass
        Dim LogType As Integer
        Dim PhoneNr As Integer

        PhoneNr = 8

        If Phone(PhoneNr) Is Nothing Then Exit Sub

        If (StatusFreeze) Then
            box8.BackColor = Color.Red
            Exit Sub
        End If
        ' Watchdog: closes the port after Com8Timeout seconds without good data. The reset of
        ' LastGoodData keeps it from firing again at once.
        If ((Phone(PhoneNr).Connected And Now.Subtract(Phone(PhoneNr).LastGoodData).TotalSeconds > Com8Timeout) And serialPortCom8.IsOpen) Then
            Phone(PhoneNr).LastGoodData = Now
            Me.lblCellInfo8.BackColor = Color.Blue
            Me.lblCellInfo8.Refresh()
            Me.tmrCom8.Interval = 5000
            Console.Beep(1000, 100)
            Console.Beep(250, 400)
            serialPortCom8.Close()
            Exit Sub
        End If
        ' The open-port test comes first, so Connected is consulted only when the port is closed.
        If (serialPortCom8.IsOpen) Then
            Me.btnConnectCom8.BackColor = Color.FromArgb(63, 255, 63)
            If (Com8ToSend.Count > 0) Then
                Me.tmrCom8.Interval = 351
                Dim CmdToSend As String
                CmdToSend = Com8ToSend(1).ToString
                ' An entry without the AT prefix is discarded by the Remove below, and the
                ' interval still drops to 351 ms for that tick.
                If (CmdToSend.StartsWith("AT")) Then
                    Try
                        serialPortCom8.Write(CmdToSend & "" & Chr(13) & Chr(10))
                        Com8Last = CmdToSend
                    Catch expErrSer As Exception
                        ' The TC8 prefix tells which phone's write failed, since StatusLabel2 is
                        ' shared by all four ticks.
                        Me.StatusLabel2.Text = "TC8:" & expErrSer.Message
                        Me.StatusLabel2.BackColor = Color.Red
                    End Try
                End If
                Com8ToSend.Remove(1)
            Else
                ' Example: with Model containing TC35 and RSSIOK true, an idle tick at second 21
                ' queues CNMI, CSCB and AT^SMONC, writes the poll and sets 2251 ms.
                Me.tmrCom8.Interval = 1251
                If (Now.Second < 2) Then
                    Com8ToSend.Add("AT+CBC")
                End If
                If (Now.Second Mod 20 < 2) Then
                    If My.Settings.LogCellBroadcast Then
                        Com8ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com8ToSend.Add("AT+CSCB=1,""" & "" & """,""" & "" & """")
                    Else
                        Com8ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com8ToSend.Add("AT+CSCB=0,""" & "" & """,""" & "" & """")
                    End If
                End If
                If (Phone(PhoneNr).Model.Contains("GS64") Or Phone(PhoneNr).ModelC.Contains("GS64")) Then
                    Com8ToSend.Add("AT*E2EMM=1")
                    Me.tmrCom8.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("TC35")) Then
                    Com8ToSend.Add("AT^SMONC")
                    Me.tmrCom8.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC35i")) Then
                    Com8ToSend.Add("AT^SMONC")
                    Me.tmrCom8.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC75")) Then
                    Com8ToSend.Add("AT^SMONC")
                    Me.tmrCom8.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("MC45")) Then
                    Com8ToSend.Add("AT^SMONC")
                    Me.tmrCom8.Interval += 1000
                End If
                If (Phone(PhoneNr).Model.Contains("XT55")) Then
                    Com8ToSend.Add("AT^SMONC")
                    Me.tmrCom8.Interval += 1000
                End If
                If (Not (Phone(PhoneNr).RSSIOK)) Then
                    Com8ToSend.Add("AT+CIND?")
                End If
                Try
                    ' If Write throws, the error is reported in this tick and the poll is not
                    ' queued for a retry; the next idle tick writes it again.
                    serialPortCom8.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & Chr(13) & Chr(10))
                Catch expErrSer As Exception
                    Me.StatusLabel2.Text = "TC8:" & expErrSer.Message
                    Me.StatusLabel2.BackColor = Color.Red
                End Try
                Com8Last = ""
            End If
        ElseIf (Not (Phone(PhoneNr).Connected)) Then
            Me.btnConnectCom8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Phone(PhoneNr).Connected = False
            Me.btnConnectCom8.Tag = "0"
            Me.btnConnectCom8.Text = "Connect"

            Phone(PhoneNr).Model = ""
            Phone(PhoneNr).ModelC = ""
            Phone(PhoneNr).Vendor = ""
            Phone(PhoneNr).Battery = 0
            ' RegInt -1 is not 1, so the four network selection buttons become visible while the
            ' phone is disconnected.
            Phone(PhoneNr).RegInt = -1

            MeasCurr(PhoneNr).Carrier = 0
            MeasCurr(PhoneNr).CID = 0
            MeasCurr(PhoneNr).LAC = 0
            MeasCurr(PhoneNr).RNC = 0
            MeasCurr(PhoneNr).Lat = 0
            MeasCurr(PhoneNr).Lon = 0
            MeasCurr(PhoneNr).SigRSSI = 0
            Me.box8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID1_8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID2_8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID3_8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID4_8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblCID5_8.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.lblLAC8.BackColor = Color.FromKnownColor(KnownColor.Control)

            Com8History.Clear()
            Com8HistoryFull.Clear()
        Else
            Me.btnConnectCom8.Tag = "0"
            Me.btnConnectCom8.Text = "Connect"
            ConnectCom(serialPortCom8, Me.btnConnectCom8, Me.cmbCom8, Com8ToSend, Me.cmbCom8.Text, PhoneNr)
        End If

        If (Phone(PhoneNr) Is Nothing) Then
            Exit Sub
        End If

        Dim strName As String
        strName = "Phone " & PhoneNr.ToString & ": " & Phone(PhoneNr).Vendor
        If (Phone(PhoneNr).Model <> "") Then
            strName = strName & "-" & Phone(PhoneNr).Model
        End If
        If (Phone(PhoneNr).ModelC <> "") Then
            strName = strName & "-" & Phone(PhoneNr).ModelC
        End If
        If (Phone(PhoneNr).RegStr <> "") Then
            strName = strName & " (" & Phone(PhoneNr).RegStr & ")"
        End If
        If (Phone(PhoneNr).Battery > 0 And Phone(PhoneNr).Battery < 180) Then
            strName = strName & " Batt: " & Phone(PhoneNr).Battery.ToString & "%"
        End If
        If (Me.box8.Text <> strName) Then
            Me.box8.Text = strName
        End If

        If (Phone(PhoneNr).RegInt = 0 Or Phone(PhoneNr).RegInt = 3) Then
            Me.lblCellInfo8.Text = Phone(PhoneNr).RegStr
            Me.lblCellInfo8.BackColor = Color.Orange
        End If

        If (Phone(PhoneNr).RegInt = 1) Then
            Me.cmdNetSel1Com8.Visible = False
            Me.cmdNetSel2Com8.Visible = False
            Me.cmdNetSel3Com8.Visible = False
            Me.cmdNetSel4Com8.Visible = False
        Else
            Me.cmdNetSel1Com8.Visible = True
            Me.cmdNetSel2Com8.Visible = True
            Me.cmdNetSel3Com8.Visible = True
            Me.cmdNetSel4Com8.Visible = True
        End If

        Dim SigPerc As Single
        ' VB's / gives a fractional result, so -100 dBm gives 1300 / 62, about 20.97, rather than
        ' 20.
        SigPerc = ((MeasCurr(PhoneNr).SigRSSI + 113) * 100) / 62
        If (MeasCurr(PhoneNr).SigRSSI < -10) Then
            DrawRSSI(Pic8, MeasCurr(PhoneNr).SigRSSI.ToString & "", SigPerc, Nothing)
        Else
            DrawRSSI(Pic8, "", -10, Nothing) 'SigPerc=-10 to suppress data loading in DrawRSSI
        End If


        Me.lblLAC8.Text = MeasCurr(PhoneNr).LAC.ToString("00000")
        Me.lblOper8.Text = MeasCurr(PhoneNr).Carrier.ToString
        If (MeasCurr(PhoneNr).RNC > 0) Then
            Me.lblOper8.Text = Me.lblOper8.Text & " 3G"
            Me.lblOper8.BackColor = Color.LightSeaGreen
        Else
            Me.lblOper8.BackColor = Me.box8.BackColor
            If (MeasCurr(PhoneNr).Channel > 0) Then
                Me.lblOper8.Text = Me.lblOper8.Text & " [" & MeasCurr(PhoneNr).BandShort & "]"
            End If
        End If

        Me.lblCID1_8.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(0, 1)
        Me.lblCID2_8.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(1, 1)
        Me.lblCID3_8.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(2, 1)
        Me.lblCID4_8.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(3, 1)
        Me.lblCID5_8.Text = MeasCurr(PhoneNr).CID.ToString("00000").Substring(4, 1)
        Dim showingKnownCellInLowerSquare As Boolean
        showingKnownCellInLowerSquare = False
        If ((MeasCurr(PhoneNr).Carrier > 0) And (MeasCurr(PhoneNr).LAC > 0) And MeasCurr(PhoneNr).CID > 0) Then
            Dim kz As CLFClassVal
            kz = CLFClassVal.GetKnownCell(MeasCurr(PhoneNr).CID, MeasCurr(PhoneNr).LAC, MeasCurr(PhoneNr).Carrier, KnownCells)
            If Not IsNothing(kz) Then
                Me.lblCellInfo8.Text = kz.Name
                ' Example: a cell listed with CoordN set but CoordE 0 is shown yellow and is still
                ' logged when DontLogKnownCells is on.
                If kz.CoordE <> 0 And kz.CoordN <> 0 Then
                    showingKnownCellInLowerSquare = True
                    Me.lblCellInfo8.BackColor = Color.FromArgb(63, 255, 63)
                    If MeasCurr(PhoneNr).Lat <> 0 Then
                        Me.lblCellInfo8.Text = Me.lblCellInfo8.Text & " =>" & GISClass.Entfernung(MeasCurr(PhoneNr).Lat, MeasCurr(PhoneNr).Lon, kz.CoordN, kz.CoordE).ToString("00") & "m"
                    End If
                Else
                    Me.lblCellInfo8.BackColor = Color.Yellow
                End If
                MeasCurr(PhoneNr).Name = kz.Name
            Else
                Me.lblCellInfo8.Text = "UNKNOWN CELL"
                Me.lblCellInfo8.BackColor = Color.Red
                MeasCurr(PhoneNr).Name = "unknown cell"
                Dim strS As String
                strS = CLFClassVal.FindXCIDname(MeasCurr(PhoneNr).Carrier.ToString & MeasCurr(PhoneNr).CIDstr, KnownCells, KCl, KCu)
                If (strS <> "") Then
                    Me.lblCellInfo8.Text = "?: " & strS
                    Me.lblCellInfo8.BackColor = Color.Orange
                    MeasCurr(PhoneNr).Name = "?: " & strS
                End If
            End If
        Else
            Me.lblCellInfo8.Text = ""
            Me.lblCellInfo8.BackColor = Me.box8.BackColor
        End If

        ' The block below is the only place this tick writes MeasLogged(8), the measurement
        ' CheckLogging compares against on the next tick.
        LogType = CheckLogging(MeasCurr(PhoneNr), MeasLogged(PhoneNr))
        'logtype=2: change in band
        'logtype=3: change in cellname
        If (LogType > 0) Then
            If (My.Settings.DontLogKnownCells And showingKnownCellInLowerSquare) Then
            Else
                DoLogging(MeasCurr(PhoneNr), Nothing, "")
            End If
            MeasLogged(PhoneNr) = MeasCurr(PhoneNr)
            Com8HistoryFull.Add(MeasCurr(PhoneNr), , 1)
            If LogType > 1 Then
                Com8History.Add(MeasCurr(PhoneNr), , 1)
                If (MeasCurr(PhoneNr).Name = "unknown cell" And My.Settings.BeepOnUnkownCells) Then
                    SoundNewCell(PhoneNr)
                Else
                    If (My.Settings.BeepOnCellChange) Then
                        SoundCellChange(PhoneNr)
                    End If
                End If
                LastChangeID = PhoneNr
                LastChangeTime = Now
                LastChangeText = PhoneNr.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(PhoneNr).Carrier)
                If (LogType And 4) > 0 Then
                    Me.lblLAC8.BackColor = Color.LightSteelBlue
                Else
                    Me.lblLAC8.BackColor = Me.box8.BackColor
                End If
                If (LogType And 2 ^ 5) > 0 Then
                    Me.lblCID1_8.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID1_8.BackColor = Me.box8.BackColor
                End If
                If (LogType And 2 ^ 6) > 0 Then
                    Me.lblCID2_8.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID2_8.BackColor = Me.box8.BackColor
                End If
                If (LogType And 2 ^ 7) > 0 Then
                    Me.lblCID3_8.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID3_8.BackColor = Me.box8.BackColor
                End If
                If (LogType And 2 ^ 8) > 0 Then
                    Me.lblCID4_8.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID4_8.BackColor = Me.box8.BackColor
                End If
                If (LogType And 2 ^ 9) > 0 Then
                    Me.lblCID5_8.BackColor = Color.LightSteelBlue
                Else
                    Me.lblCID5_8.BackColor = Me.box8.BackColor
                End If
                Me.lblCID1_8.ForeColor = Color.Black
                Me.lblCID2_8.ForeColor = Color.Black
                Me.lblCID3_8.ForeColor = Color.Black
                Me.lblCID4_8.ForeColor = Color.Black
                Me.lblCID5_8.ForeColor = Color.Black
                Select Case MeasCurr(PhoneNr).Carrier
                    Case 26201
                        Me.lblCID5_8.ForeColor = Color.DarkRed
                    Case 26202
                        Me.lblCID5_8.ForeColor = Color.DarkRed
                    Case 26203
                        Me.lblCID4_8.ForeColor = Color.DarkRed
                    Case 26207
                        Me.lblCID1_8.ForeColor = Color.DarkRed
                End Select
                LabelSize(PhoneNr)
            End If
        End If


        ' Walks Count down to 2, so the earlier cells show oldest first, without the current cell.
        For IntTmp = Com8History.Count To 2 Step -1
            ' Example: with Com8History holding four entries, indexes 4, 3 and 2 are appended in
            ' that order, oldest first.
            meas = Com8History(IntTmp)
            Me.lblCellInfo8.Text = Me.lblCellInfo8.Text & vbCrLf & meas.CID.ToString("00000") & ":" & meas.LAC.ToString

        Next
    End Sub

End Class
