' Polls the phones on the third and fourth serial ports from two form timers and shows what they
' report. Each tick either closes a port whose phone stopped delivering good data, sends one
' queued AT command, or, when the queue is empty, queues the periodic and model-specific queries
' and writes the combined registration, operator and signal poll directly. When the port is
' closed, the tick either resets the phone and its display to the disconnected state or calls
' ConnectCom. The second half of each tick reads that port's Phone and MeasCurr entries, looks the
' cell up in KnownCells and updates the labels. When CheckLogging reports a change, it logs
' through DoLogging, pushes the measurement onto the port's history collections and highlights the
' changed LAC and CID digits. The two handlers differ only in their port, controls, queue and
' timer values, so a change to one normally belongs in both.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every tmrCom3 tick, and the interval it sets for itself paces the port: 322 ms while
    ''' queued commands drain, 1227 ms plus 1000 ms per matching model check when it polls, and 5000
    ''' ms after a timeout reset. It exits early when there is no phone object or while StatusFreeze
    ''' is set, and then neither the port nor the display is touched.
    ''' </summary>
    Private Sub tmrCom3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom3.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom3.IsOpen Then Com3DataReceived(serialPortCom3, Nothing)
        If OnMono AndAlso serialPortCom3.IsOpen AndAlso Com3Data <> "" Then Com3DataReceived(serialPortCom3, Nothing)
        ' V1.2.0.49: Com port changes 
        Dim PhoneID As Integer = 3

        Dim Com3Cmd As String
        Dim Temp1 As Single
        Dim TempString As String

        If IsNothing(Phone(PhoneID)) Then Exit Sub ' no phone on this com port
        ' Lets pending window messages be handled before the port work, so the form keeps
        ' responding between ticks.
        Application.DoEvents()

        ' While StatusFreeze is set, the tick only marks the group box red and leaves the port,
        ' the queue and the labels as they are.
        If StatusFreeze Then
            box3.BackColor = Color.Red
            Exit Sub
        End If

        ' The timeout applies only to a phone marked Connected with an open port, once more than
        ' Com3Timeout seconds have passed since LastGoodData. Example: with Com3Timeout at 30 and
        ' the last good data 31 s old, the port is closed. Connected stays True, so the next tick
        ' takes the closed-port path into ConnectCom, and that turns the reset into a reconnect.
        If Phone(PhoneID).Connected And Now.Subtract(Phone(PhoneID).LastGoodData).TotalSeconds > Com3Timeout And serialPortCom3.IsOpen Then
            ' something went wrong with this com port, reset it
            Phone(PhoneID).LastGoodData = Now
            lblCellInfo3.BackColor = Color.Blue
            ' Forces the blue colour to paint now, because the two synchronous beeps that follow
            ' hold the UI thread for about half a second.
            lblCellInfo3.Refresh()
            ' The longer interval gives the closed port five seconds before the reconnect attempt.
            tmrCom3.Interval = 5000
            Console.Beep(1000, 100)
            Console.Beep(250, 400)
            serialPortCom3.Close()
            Exit Sub

        ElseIf serialPortCom3.IsOpen Then
            ' Connected 
            btnConnectCom3.BackColor = Color.FromArgb(63, 255, 63)
            ' Queued commands take priority. While Com3ToSend has entries, each tick writes
            ' exactly one of them, and the cell poll waits until the queue is empty.
            If Com3ToSend.Count > 0 Then

                ' send the next string from the Queue: 
                ' This increases probability of success in case of COM port errors. 
                tmrCom3.Interval = 322

                ' The queue is read from the front at index 1 and filled with Add at the end, so
                ' commands go out in the order they were queued.
                Com3Cmd = Com3ToSend.Item(1).ToString
                ' Entries that do not start with AT are not sent, but they are still removed
                ' below.
                If Com3Cmd.StartsWith("AT") Then
                    Try
                        serialPortCom3.Write(Com3Cmd & Chr(13) & Chr(10))
                        ' Com3Last keeps the command just written; it is set only when Write did
                        ' not throw.
                        Com3Last = Com3Cmd
                    Catch e1 As Exception
                        StatusLabel2.Text = "TC3:" & e1.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try
                End If

                ' The entry is removed even after a failed write, so a command that keeps failing
                ' cannot hold up the queue; it is simply dropped.
                Com3ToSend.Remove(1)
            Else
                ' On an idle tick the queue is refilled for the following ticks and the cell poll
                ' is written directly.
                tmrCom3.Interval = 1227
                ' The battery query is queued in the first two seconds of each minute. Whether an
                ' idle tick lands in that window depends on the interval, so in a given minute it
                ' can be missed or queued twice.
                If Now.Second < 2 Then Com3ToSend.Add("AT+CBC")
                ' read GSM-Cell broadcast every 20 secs
                If Now.Second Mod 20 < 2 Then
                    If My.Settings.LogCellBroadcast Then
                        Com3ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com3ToSend.Add("AT+CSCB=1," & Chr(34) & Chr(34) & "," & Chr(34) & Chr(34))
                    Else
                        Com3ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com3ToSend.Add("AT+CSCB=0," & Chr(34) & Chr(34) & "," & Chr(34) & Chr(34))
                    End If
                End If
                ' V1.0.3.1: read extended measurements every loop : E2EMM
                If Phone(PhoneID).Model.Contains("GS64") Or Phone(PhoneID).ModelC.Contains("GS64") Then
                    ' Each model match adds one command and one second to this tick's interval;
                    ' e.g. a model containing MC35i yields 1227 + 1000 = 2227 ms. The checks are
                    ' independent, so a model string that matches several of them adds a command
                    ' and a second for each.
                    Com3ToSend.Add("AT*E2EMM=1")
                    tmrCom3.Interval += 1000
                End If
                ' V1.2.0.3 extended measurements for TC35
                If Phone(PhoneID).Model.Contains("TC35") Then
                    Com3ToSend.Add("AT^SMONC")
                    tmrCom3.Interval += 1000
                End If
                ' V1.2.0.12 extended measurements for MC35 
                If Phone(PhoneID).Model.Contains("MC35i") Then
                    Com3ToSend.Add("AT^SMONC")
                    tmrCom3.Interval += 1000
                End If
                ' V1.2.0.34 extended measurements for MC75* 
                If Phone(PhoneID).Model.Contains("MC75") Then
                    Com3ToSend.Add("AT^SMONC")
                    tmrCom3.Interval += 1000
                End If
                ' V1.2.0.49 SM modem for phone with just one modem: 
                If Phone(PhoneID).Model.Contains("MC45") Then
                    Com3ToSend.Add("AT^SMONC")
                    tmrCom3.Interval += 1000
                End If

                If Phone(PhoneID).Model.Contains("XT55") Then
                    Com3ToSend.Add("AT^SMONC")
                    tmrCom3.Interval += 1000
                End If

                ' get RSSI only when not provided automatically
                If Not Phone(PhoneID).RSSIOK Then Com3ToSend.Add("AT+CIND?")

                ' The combined poll is written straight to the port instead of being queued.
                ' AT+CREG=2 switches on registration reports with location data, then +CREG?,
                ' +COPS? and +CSQ ask for registration, operator and signal quality in one line,
                ' ended with CR LF like the queued commands.
                Try
                    ' get cell info command
                    ' V1.1.0.7 added ;+CSQ
                    serialPortCom3.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & Chr(13) & Chr(10))
                Catch e1 As Exception
                    StatusLabel2.Text = "TC3:" & e1.Message
                    StatusLabel2.BackColor = Color.Red
                End Try
                ' Clearing Com3Last marks that the latest write was the poll rather than a queued
                ' command.
                Com3Last = ""
            End If
        Else
            ' ComPort not open 
            If Not Phone(PhoneID).Connected Then
                ' not connected: setup GUI 
                btnConnectCom3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Phone(PhoneID).Connected = False
                btnConnectCom3.Tag = "0"
                btnConnectCom3.Text = "Connect"

                ' This reset runs on every tick while the port stays closed and the phone is not
                ' connected. Empty Model and ModelC stop the model-specific queries, and RegInt -1
                ' is neither 1 nor 0 or 3, so the network-selection buttons show and no
                ' registration colour is applied.
                Phone(PhoneID).Model = ""
                Phone(PhoneID).ModelC = ""
                Phone(PhoneID).Vendor = ""
                Phone(PhoneID).Battery = 0
                Phone(PhoneID).RegInt = -1

                ' Zeroing Carrier, LAC and CID makes the display part below skip the cell lookup
                ' and clear lblCellInfo3; SigRSSI 0 draws the empty signal bar.
                MeasCurr(PhoneID).Carrier = 0
                MeasCurr(PhoneID).CID = 0
                MeasCurr(PhoneID).LAC = 0
                MeasCurr(PhoneID).RNC = 0
                MeasCurr(PhoneID).Lat = 0.0F
                MeasCurr(PhoneID).Lon = 0.0F
                MeasCurr(PhoneID).SigRSSI = 0

                box3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID1_3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID2_3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID3_3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID4_3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID5_3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblLAC3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                ' Both histories are cleared, so the list under the cell name starts over after a
                ' reconnect.
                Com3History.Clear()
                Com3HistoryFull.Clear()
            Else
                ' connected: try to initialize: 
                btnConnectCom3.Tag = "0"
                btnConnectCom3.Text = "Connect"
                ' This branch covers a port that is closed while the phone is still Connected,
                ' e.g. after the timeout reset above. ConnectCom gets this port's serial port,
                ' button, combo box, queue and port name, with 3 as the phone number.
                Call ConnectCom(serialPortCom3, btnConnectCom3, cmbCom3, Com3ToSend, cmbCom3.Text, 3)
            End If
        End If


        ' ----------------------------
        ' decode serial data 
        '----------------------------

        If IsNothing(Phone(PhoneID)) Then Exit Sub ' no phone on this com port

        ' Update the phone info GUI labels: 
        TempString = "Phone " & PhoneID.ToString & ": " & Phone(PhoneID).Vendor
        ' The heading reads Phone 3: Vendor-Model-ModelC (RegStr), leaving out empty parts; e.g.
        ' vendor V, model M and empty ModelC and RegStr give Phone 3: V-M.
        If Phone(PhoneID).Model <> "" Then TempString = TempString & "-" & Phone(PhoneID).Model
        If Phone(PhoneID).ModelC <> "" Then TempString = TempString & "-" & Phone(PhoneID).ModelC
        If Phone(PhoneID).RegStr <> "" Then TempString = TempString & " (" & Phone(PhoneID).RegStr & ")"

        ' The battery is shown only for values 1 to 179, so the 0 set on disconnect hides it.
        ' Example: 75 appends Batt: 75%.
        If Phone(PhoneID).Battery > 0 And Phone(PhoneID).Battery < 180 Then TempString = TempString & " " & "Batt: " & Phone(PhoneID).Battery.ToString & "%"
        ' Text is assigned only when it differs, so an unchanged heading is not repainted every
        ' tick.
        If box3.Text <> TempString Then box3.Text = TempString

        If Phone(PhoneID).RegInt = 0 Or Phone(PhoneID).RegInt = 3 Then
            lblCellInfo3.Text = Phone(PhoneID).RegStr
            lblCellInfo3.BackColor = Color.Orange
        End If
        ' Only RegInt 1 hides the four network-selection buttons; every other value, including -1
        ' after a disconnect, shows them.
        If Phone(PhoneID).RegInt = 1 Then
            cmdNetSel1Com3.Visible = False
            cmdNetSel2Com3.Visible = False
            cmdNetSel3Com3.Visible = False
            cmdNetSel4Com3.Visible = False
        Else
            cmdNetSel1Com3.Visible = True
            cmdNetSel2Com3.Visible = True
            cmdNetSel3Com3.Visible = True
            cmdNetSel4Com3.Visible = True
        End If

        ' Maps SigRSSI onto a 0 to 100 scale, where -113 gives 0 and -51 gives 100; e.g. -80 gives
        ' 33 * 100 / 62, about 53.2.
        Temp1 = ((MeasCurr(PhoneID).SigRSSI + 113) * 100) / 62
        ' Only values below -10 count as a reading. 0 after a disconnect, or any value from -10
        ' up, draws an empty bar with -10 as its value.
        If MeasCurr(PhoneID).SigRSSI < -10 Then
            DrawRSSI(Pic3, MeasCurr(PhoneID).SigRSSI.ToString & "", Temp1, Nothing)
        Else
            DrawRSSI(Pic3, "", -10, Nothing)
        End If

        ' Padded to five digits, so LAC 1234 shows as 01234 and 0 as 00000.
        lblLAC3.Text = MeasCurr(PhoneID).LAC.ToString("00000")

        lblOper3.Text = MeasCurr(PhoneID).Carrier.ToString
        ' A non-zero RNC marks the cell as 3G: " 3G" is appended and the label turns sea green.
        ' Otherwise the label takes the group box colour and, if a channel is known, BandShort is
        ' added in brackets.
        If MeasCurr(PhoneID).RNC > 0 Then lblOper3.Text = lblOper3.Text & " 3G"
        If MeasCurr(PhoneID).RNC > 0 Then lblOper3.BackColor = Color.LightSeaGreen Else lblOper3.BackColor = box3.BackColor
        If MeasCurr(PhoneID).RNC = 0 Then
            If MeasCurr(PhoneID).Channel > 0 Then lblOper3.Text = lblOper3.Text & " " & "[" & MeasCurr(PhoneID).BandShort & "]"
        End If

        ' The CID is padded to five digits and spread one digit per label; CID 123 shows as 0 0 1
        ' 2 3. A CID of six or more digits has only its first five characters shown.
        lblCID1_3.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(0, 1)
        lblCID2_3.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(1, 1)
        lblCID3_3.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(2, 1)
        lblCID4_3.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(3, 1)
        lblCID5_3.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(4, 1)
        ' WasKnownCell is set only for a known cell that has both coordinates; it later decides
        ' whether DontLogKnownCells may skip the log entry.
        Dim WasKnownCell As Boolean = False
        ' The lookup needs Carrier, LAC and CID all above zero. Otherwise the cell label is
        ' emptied and no name is set, so MeasCurr keeps the Name from an earlier tick.
        If MeasCurr(PhoneID).Carrier > 0 And MeasCurr(PhoneID).LAC > 0 And MeasCurr(PhoneID).CID > 0 Then
            ' we have a valid CID to search for : 
            Dim tempcellclass As CLFClassVal
            ' GetKnownCell searches KnownCells by CID, LAC and carrier; Nothing means no entry
            ' matched.
            tempcellclass = CLFClassVal.GetKnownCell(MeasCurr(PhoneID).CID, MeasCurr(PhoneID).LAC, MeasCurr(PhoneID).Carrier, KnownCells)
            If Not IsNothing(tempcellclass) Then
                lblCellInfo3.Text = tempcellclass.Name
                ' Green needs both CoordE and CoordN to be non-zero. A known cell with a zero
                ' coordinate shows yellow and is not treated as known for logging.
                If (tempcellclass.CoordE <> 0.0F) And (tempcellclass.CoordN <> 0.0F) Then
                    WasKnownCell = True
                    lblCellInfo3.BackColor = Color.FromArgb(63, 255, 63)
                    ' The distance is added only when the phone has a latitude. ToString("00")
                    ' rounds to whole units with at least two digits, e.g. 7.4 gives 07m and 123.6
                    ' gives 124m.
                    If (MeasCurr(PhoneID).Lat <> 0) Then
                        lblCellInfo3.Text = lblCellInfo3.Text & " =>" & GISClass.Entfernung(MeasCurr(PhoneID).Lat, MeasCurr(PhoneID).Lon, tempcellclass.CoordN, tempcellclass.CoordE).ToString("00") & "m"
                    End If
                Else
                    lblCellInfo3.BackColor = Color.Yellow
                End If
                ' Storing the name on MeasCurr lets the sound choice below tell known, fuzzy and
                ' unknown cells apart.
                MeasCurr(PhoneID).Name = tempcellclass.Name
            Else
                lblCellInfo3.Text = "UNKNOWN CELL"
                lblCellInfo3.BackColor = Color.Red
                ' The sound choice below compares against this exact text, so a change here needs
                ' the same change there.
                MeasCurr(PhoneID).Name = "unknown cell"
                ' look for a fuzzy match: 
                Dim tempString1 As String
                ' The fuzzy search gets the carrier number followed by CIDstr, together with KCl
                ' and KCu; an empty result leaves the red UNKNOWN CELL display.
                tempString1 = CLFClassVal.FindXCIDname(MeasCurr(PhoneID).Carrier.ToString & MeasCurr(PhoneID).CIDstr, KnownCells, KCl, KCu)
                If tempString1 <> "" Then
                    lblCellInfo3.Text = "?: " & tempString1
                    lblCellInfo3.BackColor = Color.Orange
                    ' A fuzzy match replaces the name with a ?: prefix. The name then no longer
                    ' equals "unknown cell", so it triggers the cell-change sound instead of the
                    ' new-cell sound.
                    MeasCurr(PhoneID).Name = "?: " & tempString1
                End If
            End If
        Else
            ' no carrier > 0: 
            lblCellInfo3.Text = ""
            lblCellInfo3.BackColor = box3.BackColor
        End If

        Dim LogThis As Integer
        ' CheckLogging compares the current measurement with the last logged one: 0 means nothing
        ' to do, 1 only logs, and any higher value also counts as a cell change. Bit 4 is read as
        ' a LAC change, and bits 32, 64, 128, 256 and 512 as changes in the first to fifth CID
        ' digit.
        LogThis = CheckLogging(MeasCurr(PhoneID), MeasLogged(PhoneID))
        If LogThis > 0 Then
            ' V1.2.0.50 don't log if it's a known cell: 
            If My.Settings.DontLogKnownCells And WasKnownCell Then
                ' nop
            Else
                Call DoLogging(MeasCurr(PhoneID), Nothing, "")
            End If
            ' MeasLogged becomes the baseline for the next CheckLogging comparison, even when the
            ' log entry was skipped.
            MeasLogged(PhoneID) = MeasCurr(PhoneID)
            ' Inserting before index 1 keeps the newest measurement first. HistoryFull takes every
            ' logged measurement; History takes only cell changes.
            Com3HistoryFull.Add(MeasCurr(PhoneID), , 1)

            If LogThis > 1 Then
                Com3History.Add(MeasCurr(PhoneID), , 1)

                ' V1.2.0.45 add sound:
                If MeasCurr(PhoneID).Name = "unknown cell" And My.Settings.BeepOnUnkownCells Then
                    SoundNewCell(PhoneID)
                ElseIf My.Settings.BeepOnCellChange Then
                    SoundCellChange(PhoneID)
                End If
                ' LastChangeID, LastChangeTime and LastChangeText record which port saw the latest
                ' cell change, when it happened and the short carrier name.
                LastChangeID = PhoneID
                LastChangeTime = Now
                LastChangeText = PhoneID.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(PhoneID).Carrier)


                ' V 1.2.0.6: LAC highlighted if LAC changed: dark red digits for operator 26201 and 26202
                If (LogThis And 4) > 0 Then
                    lblLAC3.BackColor = Color.LightSteelBlue
                Else
                    lblLAC3.BackColor = box3.BackColor
                End If

                ' V1.0.1: CID boxes highlighted if CID changed :
                If (LogThis And CInt(2 ^ 5)) > 0 Then lblCID1_3.BackColor = Color.LightSteelBlue Else lblCID1_3.BackColor = box3.BackColor
                If (LogThis And CInt(2 ^ 6)) > 0 Then lblCID2_3.BackColor = Color.LightSteelBlue Else lblCID2_3.BackColor = box3.BackColor
                If (LogThis And CInt(2 ^ 7)) > 0 Then lblCID3_3.BackColor = Color.LightSteelBlue Else lblCID3_3.BackColor = box3.BackColor
                If (LogThis And CInt(2 ^ 8)) > 0 Then lblCID4_3.BackColor = Color.LightSteelBlue Else lblCID4_3.BackColor = box3.BackColor
                If (LogThis And CInt(2 ^ 9)) > 0 Then lblCID5_3.BackColor = Color.LightSteelBlue Else lblCID5_3.BackColor = box3.BackColor
                ' All digits go back to black before the carrier-specific digit is coloured, so a
                ' colour left over from the previous carrier does not stay.
                lblCID1_3.ForeColor = Color.Black
                lblCID2_3.ForeColor = Color.Black
                lblCID3_3.ForeColor = Color.Black
                lblCID4_3.ForeColor = Color.Black
                lblCID5_3.ForeColor = Color.Black
                ' Carriers not listed keep all five digits black.
                Select Case MeasCurr(PhoneID).Carrier
                    ' V1.2.0.6 operator specific CID digit coloring...
                    Case 26201 'TMob
                        lblCID5_3.ForeColor = Color.DarkRed
                    Case 26202
                        lblCID5_3.ForeColor = Color.DarkRed
                    Case 26203 ' E-Plus
                        lblCID4_3.ForeColor = Color.DarkRed
                    Case 26207
                        lblCID1_3.ForeColor = Color.DarkRed
                End Select
                ' LabelSize is called only after a cell change, not on every tick.
                LabelSize(PhoneID)
            End If
        End If
        Dim yy As Integer
        ' V1.2.0.1 correct ordering of CIDs in History
        For yy = Com3History.Count To 2 Step -1
            ' lblCellInfo3.Text was set fresh by the lookup above, so the list does not build up
            ' across ticks. Counting down to index 2 appends the earlier cells, oldest first, each as
            ' CID:LAC; index 1 is the current cell. With one entry or none, nothing is appended.
            lblCellInfo3.Text = lblCellInfo3.Text & vbCrLf & CType(Com3History(yy), GSMMeasClass).CID.ToString("00000") & ":" & CType(Com3History(yy), GSMMeasClass).LAC.ToString
        Next


    End Sub

    ''' <summary>
    ''' Follows the same sequence as tmrCom3_Tick for the fourth port, using serialPortCom4,
    ''' Com4ToSend, Com4Last, Com4Timeout and the *4 controls. Only the intervals differ: 330 ms
    ''' while draining and 1235 ms before the model additions.
    ''' </summary>
    Private Sub tmrCom4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom4.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom4.IsOpen Then Com4DataReceived(serialPortCom4, Nothing)
        If OnMono AndAlso serialPortCom4.IsOpen AndAlso Com4Data <> "" Then Com4DataReceived(serialPortCom4, Nothing)

        ' V1.2.0.49: Com port changes 
        Dim PhoneID As Integer = 4
        ' Com3Cmd here holds the next Com4ToSend entry.
        Dim Com3Cmd As String
        Dim Temp1 As Single
        Dim TempString As String

        If IsNothing(Phone(PhoneID)) Then Exit Sub ' no phone on this com port
        Application.DoEvents()

        If StatusFreeze Then
            box4.BackColor = Color.Red
            Exit Sub
        End If

        ' The timeout closes the port but leaves Connected True, so the following tick calls
        ' ConnectCom for port 4 after the 5000 ms interval.
        If Phone(PhoneID).Connected And Now.Subtract(Phone(PhoneID).LastGoodData).TotalSeconds > Com4Timeout And serialPortCom4.IsOpen Then
            ' something went wrong with this com port, reset it
            Phone(PhoneID).LastGoodData = Now
            lblCellInfo4.BackColor = Color.Blue
            ' Refresh paints the blue colour before the blocking beeps.
            lblCellInfo4.Refresh()
            tmrCom4.Interval = 5000
            Console.Beep(1000, 100)
            Console.Beep(250, 400)
            serialPortCom4.Close()
            Exit Sub

        ElseIf serialPortCom4.IsOpen Then
            ' Connected 
            btnConnectCom4.BackColor = Color.FromArgb(63, 255, 63)

            ' One queued command goes out per tick; the poll waits until Com4ToSend is empty.
            If Com4ToSend.Count > 0 Then

                ' send the next string from the Queue: 
                ' This increases probability of success in case of COM port errors. 
                tmrCom4.Interval = 330

                Com3Cmd = Com4ToSend.Item(1).ToString
                If Com3Cmd.StartsWith("AT") Then
                    Try
                        serialPortCom4.Write(Com3Cmd & Chr(13) & Chr(10))
                        Com4Last = Com3Cmd
                    Catch e1 As Exception
                        StatusLabel2.Text = "TC4:" & e1.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try
                End If

                ' The entry is removed whether or not the write succeeded.
                Com4ToSend.Remove(1)

            Else
                ' On an idle tick, a model containing TC35 and nothing else gives 1235 + 1000 =
                ' 2235 ms.
                tmrCom4.Interval = 1235
                If Now.Second < 2 Then Com4ToSend.Add("AT+CBC")
                ' read GSM-Cell broadcast every 20 secs
                If Now.Second Mod 20 < 2 Then
                    If My.Settings.LogCellBroadcast Then
                        Com4ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com4ToSend.Add("AT+CSCB=1," & Chr(34) & Chr(34) & "," & Chr(34) & Chr(34))
                    Else
                        Com4ToSend.Add("AT+CNMI=1,0,2,0,1")
                        Com4ToSend.Add("AT+CSCB=0," & Chr(34) & Chr(34) & "," & Chr(34) & Chr(34))

                    End If
                End If
                ' V1.0.3.1: read extended measurements every loop : E2EMM
                If Phone(PhoneID).Model.Contains("GS64") Or Phone(PhoneID).ModelC.Contains("GS64") Then
                    Com4ToSend.Add("AT*E2EMM=1")
                    tmrCom4.Interval += 1000
                End If
                ' V1.2.0.3 extended measurements for TC35
                If Phone(PhoneID).Model.Contains("TC35") Then
                    Com4ToSend.Add("AT^SMONC")
                    tmrCom4.Interval += 1000
                End If
                ' V1.2.0.12 extended measurements for MC35 
                If Phone(PhoneID).Model.Contains("MC35i") Then
                    Com4ToSend.Add("AT^SMONC")
                    tmrCom4.Interval += 1000
                End If
                ' V1.2.0.34 extended measurements for MC75* 
                If Phone(PhoneID).Model.Contains("MC75") Then
                    Com4ToSend.Add("AT^SMONC")
                    tmrCom4.Interval += 1000
                End If
                ' V1.2.0.49 SM modem for phone with just one modem: 
                If Phone(PhoneID).Model.Contains("MC45") Then
                    Com4ToSend.Add("AT^SMONC")
                    tmrCom4.Interval += 1000
                End If

                ' Xt55 M2M
                If Phone(PhoneID).Model.Contains("XT55") Then
                    Com4ToSend.Add("AT^SMONC")
                    tmrCom4.Interval += 1000
                End If


                ' get RSSI only when not provided automatically
                If Not Phone(PhoneID).RSSIOK Then Com4ToSend.Add("AT+CIND?")

                ' The poll is written directly, not queued, and Com4Last is then cleared to show
                ' that the last write was the poll.
                Try
                    ' get cell info command
                    ' V1.1.0.7 added ;+CSQ
                    serialPortCom4.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & Chr(13) & Chr(10))
                Catch e1 As Exception
                    StatusLabel2.Text = "TC4:" & e1.Message
                    StatusLabel2.BackColor = Color.Red
                End Try
                Com4Last = ""
            End If
        Else
            ' ComPort not open 
            If Not Phone(PhoneID).Connected Then
                ' not connected: setup GUI 
                btnConnectCom4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Phone(PhoneID).Connected = False
                btnConnectCom4.Tag = "0"
                btnConnectCom4.Text = "Connect"

                ' As on port 3, this reset runs on every tick while the port is closed and the
                ' phone is not connected; RegInt -1 keeps the network-selection buttons visible.
                Phone(PhoneID).Model = ""
                Phone(PhoneID).ModelC = ""
                Phone(PhoneID).Vendor = ""
                Phone(PhoneID).Battery = 0
                Phone(PhoneID).RegInt = -1

                MeasCurr(PhoneID).Carrier = 0
                MeasCurr(PhoneID).CID = 0
                MeasCurr(PhoneID).LAC = 0
                MeasCurr(PhoneID).RNC = 0
                MeasCurr(PhoneID).Lat = 0.0F
                MeasCurr(PhoneID).Lon = 0.0F
                MeasCurr(PhoneID).SigRSSI = 0

                box4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID1_4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID2_4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID3_4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID4_4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblCID5_4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                lblLAC4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Com4History.Clear()
                Com4HistoryFull.Clear()
            Else
                ' connected: try to initialize: 
                btnConnectCom4.Tag = "0"
                btnConnectCom4.Text = "Connect"
                ' The port is closed but the phone is still Connected, as after a timeout, so it
                ' reconnects with this port's controls and 4 as the phone number.
                Call ConnectCom(serialPortCom4, btnConnectCom4, cmbCom4, Com4ToSend, cmbCom4.Text, 4)
            End If
        End If


        ' ----------------------------
        ' decode serial data 
        '----------------------------

        If IsNothing(Phone(PhoneID)) Then Exit Sub ' no phone on this com port

        ' Update the phone info GUI labels: 
        TempString = "Phone " & PhoneID.ToString & ": " & Phone(PhoneID).Vendor
        If Phone(PhoneID).Model <> "" Then TempString = TempString & "-" & Phone(PhoneID).Model
        If Phone(PhoneID).ModelC <> "" Then TempString = TempString & "-" & Phone(PhoneID).ModelC
        If Phone(PhoneID).RegStr <> "" Then TempString = TempString & " (" & Phone(PhoneID).RegStr & ")"

        ' A battery value of 1 to 179 is appended as a percentage; 0 hides it.
        If Phone(PhoneID).Battery > 0 And Phone(PhoneID).Battery < 180 Then TempString = TempString & " " & "Batt: " & Phone(PhoneID).Battery.ToString & "%"
        If box4.Text <> TempString Then box4.Text = TempString

        If Phone(PhoneID).RegInt = 0 Or Phone(PhoneID).RegInt = 3 Then
            lblCellInfo4.Text = Phone(PhoneID).RegStr
            lblCellInfo4.BackColor = Color.Orange
        End If
        If Phone(PhoneID).RegInt = 1 Then
            cmdNetSel1Com4.Visible = False
            cmdNetSel2Com4.Visible = False
            cmdNetSel3Com4.Visible = False
            cmdNetSel4Com4.Visible = False
        Else
            cmdNetSel1Com4.Visible = True
            cmdNetSel2Com4.Visible = True
            cmdNetSel3Com4.Visible = True
            cmdNetSel4Com4.Visible = True
        End If

        ' Same scale as on port 3: -113 maps to 0 and -51 to 100.
        Temp1 = ((MeasCurr(PhoneID).SigRSSI + 113) * 100) / 62
        If MeasCurr(PhoneID).SigRSSI < -10 Then
            DrawRSSI(Pic4, MeasCurr(PhoneID).SigRSSI.ToString & "", Temp1, Nothing)
        Else
            DrawRSSI(Pic4, "", -10, Nothing)
        End If

        lblLAC4.Text = MeasCurr(PhoneID).LAC.ToString("00000")

        lblOper4.Text = MeasCurr(PhoneID).Carrier.ToString
        If MeasCurr(PhoneID).RNC > 0 Then lblOper4.Text = lblOper4.Text & " 3G"
        If MeasCurr(PhoneID).RNC > 0 Then lblOper4.BackColor = Color.LightSeaGreen Else lblOper4.BackColor = box4.BackColor
        If MeasCurr(PhoneID).RNC = 0 Then
            If MeasCurr(PhoneID).Channel > 0 Then lblOper4.Text = lblOper4.Text & " " & "[" & MeasCurr(PhoneID).BandShort & "]"
        End If

        ' The CID is padded to five digits and shown one digit per label.
        lblCID1_4.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(0, 1)
        lblCID2_4.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(1, 1)
        lblCID3_4.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(2, 1)
        lblCID4_4.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(3, 1)
        lblCID5_4.Text = MeasCurr(PhoneID).CID.ToString("00000").Substring(4, 1)
        Dim WasKnownCell As Boolean = False
        ' The lookup runs only when Carrier, LAC and CID are all above zero.
        If MeasCurr(PhoneID).Carrier > 0 And MeasCurr(PhoneID).LAC > 0 And MeasCurr(PhoneID).CID > 0 Then
            ' we have a valid CID to search for : 
            Dim tempcellclass As CLFClassVal
            tempcellclass = CLFClassVal.GetKnownCell(MeasCurr(PhoneID).CID, MeasCurr(PhoneID).LAC, MeasCurr(PhoneID).Carrier, KnownCells)
            If Not IsNothing(tempcellclass) Then
                lblCellInfo4.Text = tempcellclass.Name
                ' A known cell with both coordinates turns green and sets WasKnownCell; a known
                ' cell without them turns yellow.
                If (tempcellclass.CoordE <> 0.0F) And (tempcellclass.CoordN <> 0.0F) Then
                    WasKnownCell = True
                    lblCellInfo4.BackColor = Color.FromArgb(63, 255, 63)
                    If (MeasCurr(PhoneID).Lat <> 0) Then
                        lblCellInfo4.Text = lblCellInfo4.Text & " =>" & GISClass.Entfernung(MeasCurr(PhoneID).Lat, MeasCurr(PhoneID).Lon, tempcellclass.CoordN, tempcellclass.CoordE).ToString("00") & "m"
                    End If
                Else
                    lblCellInfo4.BackColor = Color.Yellow
                End If
                MeasCurr(PhoneID).Name = tempcellclass.Name
            Else
                lblCellInfo4.Text = "UNKNOWN CELL"
                lblCellInfo4.BackColor = Color.Red
                ' The sound choice below compares against this exact name.
                MeasCurr(PhoneID).Name = "unknown cell"
                ' look for a fuzzy match: 
                Dim tempString1 As String
                tempString1 = CLFClassVal.FindXCIDname(MeasCurr(PhoneID).Carrier.ToString & MeasCurr(PhoneID).CIDstr, KnownCells, KCl, KCu)
                If tempString1 <> "" Then
                    lblCellInfo4.Text = "?: " & tempString1
                    lblCellInfo4.BackColor = Color.Orange
                    MeasCurr(PhoneID).Name = "?: " & tempString1
                End If
            End If
        Else
            ' no carrier > 0: 
            lblCellInfo4.Text = ""
            lblCellInfo4.BackColor = box4.BackColor
        End If

        Dim LogThis As Integer
        LogThis = CheckLogging(MeasCurr(PhoneID), MeasLogged(PhoneID))
        ' LogThis means the same as on port 3: above 0 logs, above 1 is a cell change, with bit 4
        ' for the LAC and bits 32 to 512 for the five CID digits.
        If LogThis > 0 Then
            ' V1.2.0.50 don't log if it's a known cell: 
            If My.Settings.DontLogKnownCells And WasKnownCell Then
                ' nop
            Else
                Call DoLogging(MeasCurr(PhoneID), Nothing, "")
            End If
            ' This is the baseline for the next comparison, kept even when DoLogging was skipped.
            MeasLogged(PhoneID) = MeasCurr(PhoneID)
            ' Both histories keep the newest measurement first.
            Com4HistoryFull.Add(MeasCurr(PhoneID), , 1)

            If LogThis > 1 Then
                Com4History.Add(MeasCurr(PhoneID), , 1)

                ' V1.2.0.45 add sound:
                If MeasCurr(PhoneID).Name = "unknown cell" And My.Settings.BeepOnUnkownCells Then
                    SoundNewCell(PhoneID)
                ElseIf My.Settings.BeepOnCellChange Then
                    SoundCellChange(PhoneID)
                End If
                LastChangeID = PhoneID
                LastChangeTime = Now
                LastChangeText = PhoneID.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(PhoneID).Carrier)


                ' V 1.2.0.6: LAC highlighted if LAC changed: dark red digits for operator 26201 and 26202
                If (LogThis And 4) > 0 Then
                    lblLAC4.BackColor = Color.LightSteelBlue
                Else
                    lblLAC4.BackColor = box4.BackColor
                End If

                ' V1.0.1: CID boxes highlighted if CID changed :
                If (LogThis And CInt(2 ^ 5)) > 0 Then lblCID1_4.BackColor = Color.LightSteelBlue Else lblCID1_4.BackColor = box4.BackColor
                If (LogThis And CInt(2 ^ 6)) > 0 Then lblCID2_4.BackColor = Color.LightSteelBlue Else lblCID2_4.BackColor = box4.BackColor
                If (LogThis And CInt(2 ^ 7)) > 0 Then lblCID3_4.BackColor = Color.LightSteelBlue Else lblCID3_4.BackColor = box4.BackColor
                If (LogThis And CInt(2 ^ 8)) > 0 Then lblCID4_4.BackColor = Color.LightSteelBlue Else lblCID4_4.BackColor = box4.BackColor
                If (LogThis And CInt(2 ^ 9)) > 0 Then lblCID5_4.BackColor = Color.LightSteelBlue Else lblCID5_4.BackColor = box4.BackColor
                lblCID1_4.ForeColor = Color.Black
                lblCID2_4.ForeColor = Color.Black
                lblCID3_4.ForeColor = Color.Black
                lblCID4_4.ForeColor = Color.Black
                lblCID5_4.ForeColor = Color.Black
                ' Carrier-specific digit colouring, as on port 3.
                Select Case MeasCurr(PhoneID).Carrier
                    ' V1.2.0.6 operator specific CID digit coloring...
                    Case 26201 'TMob
                        lblCID5_4.ForeColor = Color.DarkRed
                    Case 26202
                        lblCID5_4.ForeColor = Color.DarkRed
                    Case 26203 ' E-Plus
                        lblCID4_4.ForeColor = Color.DarkRed
                    Case 26207
                        lblCID1_4.ForeColor = Color.DarkRed
                End Select
                LabelSize(PhoneID)
            End If
        End If
        Dim yy As Integer
        ' V1.2.0.1 correct ordering of CIDs in History
        For yy = Com4History.Count To 2 Step -1
            ' Same order as for port 3: the earlier cells, oldest first.
            lblCellInfo4.Text = lblCellInfo4.Text & vbCrLf & CType(Com4History(yy), GSMMeasClass).CID.ToString("00000") & ":" & CType(Com4History(yy), GSMMeasClass).LAC.ToString
        Next
    End Sub

End Class
