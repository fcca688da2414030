' Polls the first phone over its serial port on each timer tick and then redraws that phone's
' panel from Phone(1) and MeasCurr(1). A tick either sends one queued AT command, or, with an
' empty queue, queues periodic and model-specific queries and writes the registration, operator
' and signal poll directly. A link with no good data for too long is closed, a closed port is
' reopened through ConnectCom, and a disconnected phone has its fields and histories cleared.
' After the display update, CheckLogging decides whether the measurement is logged and put at the
' front of the history collections, which feed the list of earlier cells at the end.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub tmrCom1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom1.Tick
        ' On Mono (no DataReceived) this phone's replies are read before its next command goes out;
        ' a second read takes the rest of a report that the first one left pending.
        If OnMono AndAlso serialPortCom1.IsOpen Then Com1DataReceived(serialPortCom1, Nothing)
        If OnMono AndAlso serialPortCom1.IsOpen AndAlso Com1Data <> "" Then Com1DataReceived(serialPortCom1, Nothing)
        ' The slot is fixed at 1, so only the first entries of Phone, MeasCurr and MeasLogged are
        ' read or written here.
        Dim cIdx As Integer = 1
        If Phone(cIdx) Is Nothing Then Exit Sub
        Application.DoEvents()
        ' While StatusFreeze is set, the tick only paints the panel red; nothing is polled or
        ' redrawn.
        If StatusFreeze Then
            box1.BackColor = Color.Red
            Exit Sub
        End If
        ' Watchdog: a connected phone with no good data for more than Com1Timeout seconds has its
        ' port closed and the next tick delayed to 5 s. LastGoodData is reset so the check does
        ' not fire again at once; if Connected is still true later, the reconnect branch below
        ' runs.
        If Phone(cIdx).Connected And Now.Subtract(Phone(cIdx).LastGoodData).TotalSeconds > Com1Timeout And serialPortCom1.IsOpen Then
            lblCellInfo1.BackColor = Color.Blue
            lblCellInfo1.Refresh()
            tmrCom1.Interval = 5000
            Phone(cIdx).LastGoodData = Now
            serialPortCom1.Close()
            Exit Sub
        ElseIf serialPortCom1.IsOpen Then
            Try
                btnConnectCom1.BackColor = System.Drawing.Color.FromArgb(63, 255, 63)
                ' Queued commands go out one per tick at 300 ms spacing. Item 1 is the oldest
                ' entry of the 1-based collection, and it is removed whether or not it was
                ' written, so an entry not starting with "AT" is dropped unsent.
                If Com1ToSend.Count > 0 Then
                    tmrCom1.Interval = 300
                    Dim s As String = Com1ToSend.Item(1).ToString
                    If s.StartsWith("AT") Then
                        Try
                            serialPortCom1.Write(s & vbCrLf)
                            Com1Last = s
                        Catch ex As Exception
                            ' A failed write is shown like the poll's, and the entry is still removed.
                            Me.StatusLabel2.Text = "TC1:" & ex.Message
                            Me.StatusLabel2.BackColor = Color.Red
                        End Try
                    End If
                    Com1ToSend.Remove(1)
                Else
                    ' Idle path: the base interval is 1200 ms, plus 1000 ms for each
                    ' model-specific query queued below.
                    tmrCom1.Interval = 1200
                    'GAG BATTERY EVERY MINUTE
                    If Now.Second < 2 Then
                        Com1ToSend.Add("AT+CBC")
                    End If
                    ' Second Mod 20 < 2 holds at seconds 0, 1, 20, 21, 40 and 41. The two branches
                    ' differ only in the first CSCB parameter: 1 when LogCellBroadcast is on, 0
                    ' when off.
                    If Now.Second Mod 20 < 2 Then
                        If My.Settings.LogCellBroadcast Then
                            Com1ToSend.Add("AT+CNMI=1,0,2,0,1")
                            Com1ToSend.Add("AT+CSCB=1,""" & """,""" & """")
                        Else
                            Com1ToSend.Add("AT+CNMI=1,0,2,0,1")
                            Com1ToSend.Add("AT+CSCB=0,""" & """,""" & """")
                        End If
                    End If

                    ' Matching uses Contains, so any model string holding the token qualifies. The
                    ' model fields are cleared on disconnect, so none of these queries are queued
                    ' until the model is set again.
                    If Phone(cIdx).Model.Contains("GS64") Or Phone(cIdx).ModelC.Contains("GS64") Then
                        Com1ToSend.Add("AT*E2EMM=1")
                        tmrCom1.Interval += 1000
                    End If
                    If Phone(cIdx).Model.Contains("TC35") Then
                        Com1ToSend.Add("AT^SMONC")
                        tmrCom1.Interval += 1000
                    End If
                    If Phone(cIdx).Model.Contains("MC35i") Then
                        Com1ToSend.Add("AT^SMONC")
                        tmrCom1.Interval += 1000
                    End If
                    If Phone(cIdx).Model.Contains("MC75") Then
                        Com1ToSend.Add("AT^SMONC")
                        tmrCom1.Interval += 1000
                    End If
                    If Phone(cIdx).Model.Contains("MC45") Then
                        Com1ToSend.Add("AT^SMONC")
                        tmrCom1.Interval += 1000
                    End If
                    If Phone(cIdx).Model.Contains("XT55") Then
                        Com1ToSend.Add("AT^SMONC")
                        tmrCom1.Interval += 1000
                    End If

                    ' AT+CIND? is queued on every idle tick until RSSIOK becomes true.
                    If Phone(cIdx).RSSIOK = False Then
                        Com1ToSend.Add("AT+CIND?")
                    End If
                    Try
                        ' The combined poll bypasses the queue. The extras queued above go out on
                        ' the following ticks, one every 300 ms.
                        serialPortCom1.Write("AT+CREG=2;+CREG?;+COPS?;+CSQ" & vbCrLf)
                    Catch ex As Exception
                        Me.StatusLabel2.Text = "TC1:" & ex.Message
                        Me.StatusLabel2.BackColor = Color.Red
                    End Try
                    Com1Last = ""
                End If
            Catch ex As Exception
            End Try
        ElseIf Phone(cIdx).Connected = False Then
            btnConnectCom1.BackColor = Color.FromKnownColor(KnownColor.Control)
            btnConnectCom1.Tag = "0"
            btnConnectCom1.Text = "Connect"

            Phone(cIdx).Model = ""
            Phone(cIdx).ModelC = ""
            Phone(cIdx).Vendor = ""
            Phone(cIdx).Battery = 0
            Phone(cIdx).RegInt = -1
            MeasCurr(cIdx).Carrier = 0
            MeasCurr(cIdx).CID = 0
            MeasCurr(cIdx).LAC = 0
            MeasCurr(cIdx).RNC = 0
            MeasCurr(cIdx).Lat = 0
            MeasCurr(cIdx).Lon = 0
            MeasCurr(cIdx).SigRSSI = 0

            box1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCID1_1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCID2_1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCID3_1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCID4_1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCID5_1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblLAC1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Com1History.Clear()
            Com1HistoryFull.Clear()
        Else
            ' Closed port while the phone is still flagged connected, as after the watchdog:
            ' reconnect with the same combo box and queue.
            btnConnectCom1.Tag = "0"
            btnConnectCom1.Text = "Connect"
            Me.ConnectCom(Me.serialPortCom1, Me.btnConnectCom1, Me.cmbCom1, Me.Com1ToSend, cmbCom1.Text, 1)
        End If
        If Phone(cIdx) Is Nothing Then Exit Sub
        ' The title reads "Phone 1: Vendor-Model-ModelC (RegStr) Batt: n%", with empty parts
        ' skipped. Battery is shown only for values 1 through 179.
        Dim TT As String = "Phone " & cIdx.ToString & ": " & Phone(cIdx).Vendor
        If Phone(cIdx).Model <> "" Then
            TT &= "-" & Phone(cIdx).Model
        End If
        If Phone(cIdx).ModelC <> "" Then
            TT &= "-" & Phone(cIdx).ModelC
        End If

        If Phone(cIdx).RegStr <> "" Then TT &= " (" & Phone(cIdx).RegStr & ")"
        If Phone(cIdx).Battery > 0 And Phone(cIdx).Battery < 180 Then TT &= " Batt: " & Phone(cIdx).Battery.ToString & "%"

        ' Assigning only on change avoids rewriting the group box text every tick.
        If box1.Text <> TT Then
            box1.Text = TT
        End If

        If Phone(cIdx).RegInt = 0 Or Phone(cIdx).RegInt = 3 Then
            lblCellInfo1.Text = Phone(cIdx).RegStr
            lblCellInfo1.BackColor = Color.Orange
        End If
        ' RegInt 1 hides the four network selection buttons. Any other value shows them, including
        ' -1 after a disconnect.
        If Phone(cIdx).RegInt = 1 Then
            cmdNetSel1Com1.Visible = False
            cmdNetSel2Com1.Visible = False
            cmdNetSel3Com1.Visible = False
            cmdNetSel4Com1.Visible = False
        Else
            cmdNetSel1Com1.Visible = True
            cmdNetSel2Com1.Visible = True
            cmdNetSel3Com1.Visible = True
            cmdNetSel4Com1.Visible = True
        End If
        Dim pp As Single
        ' Maps -113..-51 dBm onto 0..100: -113 gives 0, -51 gives 100, and -75 gives 38 * 100 / 62
        ' ≈ 61.3. Readings of -10 or above draw an empty bar, including the 0 left after a reset.
        pp = (MeasCurr(cIdx).SigRSSI + 113) * 100 / 62
        If MeasCurr(cIdx).SigRSSI < -10 Then
            DrawRSSI(Pic1, MeasCurr(cIdx).SigRSSI.ToString & "", pp, Nothing)
        Else
            DrawRSSI(Pic1, "", -10, Nothing)
        End If


        lblLAC1.Text = MeasCurr(cIdx).LAC.ToString("00000")
        lblOper1.Text = MeasCurr(cIdx).Carrier.ToString
        ' A positive RNC marks the cell 3G. Otherwise the band is appended only when a channel is
        ' known.
        If MeasCurr(cIdx).RNC > 0 Then
            lblOper1.Text &= " 3G"
            lblOper1.BackColor = Color.LightSeaGreen
        Else
            lblOper1.BackColor = box1.BackColor
            If MeasCurr(cIdx).Channel > 0 Then
                lblOper1.Text &= " [" & MeasCurr(cIdx).BandShort & "]"
            End If
        End If
        ' The CID is padded to five digits, one digit per label. For example, 1234 becomes
        ' "01234", giving 0, 1, 2, 3 and 4.
        lblCID1_1.Text = MeasCurr(cIdx).CID.ToString("00000").Substring(0, 1)
        lblCID2_1.Text = MeasCurr(cIdx).CID.ToString("00000").Substring(1, 1)
        lblCID3_1.Text = MeasCurr(cIdx).CID.ToString("00000").Substring(2, 1)
        lblCID4_1.Text = MeasCurr(cIdx).CID.ToString("00000").Substring(3, 1)
        lblCID5_1.Text = MeasCurr(cIdx).CID.ToString("00000").Substring(4, 1)
        Dim knownCell As Boolean = False
        ' Lookup needs carrier, LAC and CID all positive. Every branch below rewrites
        ' lblCellInfo1.Text, so the history lines appended at the end do not pile up across ticks.
        If MeasCurr(cIdx).Carrier > 0 And MeasCurr(cIdx).LAC > 0 And MeasCurr(cIdx).CID > 0 Then
            Dim kC As CLFClassVal = CLFClassVal.GetKnownCell(MeasCurr(cIdx).CID, MeasCurr(cIdx).LAC, MeasCurr(cIdx).Carrier, KnownCells)

            If Not IsNothing(kC) Then
                lblCellInfo1.Text = kC.Name
                ' A named cell counts as known only with both coordinates nonzero; the label then
                ' turns green. When Lat is nonzero, the Entfernung distance is appended with
                ' format "00", so 7 shows as "07m". Yellow marks a named cell without coordinates.
                If kC.CoordE <> 0 And kC.CoordN <> 0 Then
                    knownCell = True
                    lblCellInfo1.BackColor = System.Drawing.Color.FromArgb(63, 255, 63)
                    If MeasCurr(cIdx).Lat <> 0 Then
                        lblCellInfo1.Text &= " =>" & GISClass.Entfernung(MeasCurr(cIdx).Lat, MeasCurr(cIdx).Lon, kC.CoordN, kC.CoordE).ToString("00") & "m"
                    End If
                Else : lblCellInfo1.BackColor = System.Drawing.Color.Yellow
                End If
                MeasCurr(cIdx).Name = kC.Name
            Else
                lblCellInfo1.Text = "UNKNOWN CELL"
                lblCellInfo1.BackColor = Color.Red
                MeasCurr(cIdx).Name = "unknown cell"
                ' For an unknown cell, the carrier number and CIDstr are joined into one string. A
                ' non-empty result turns the label orange and replaces "unknown cell" in the
                ' measurement name with the "?: " text.
                Dim sName As String = CLFClassVal.FindXCIDname(MeasCurr(cIdx).Carrier.ToString & MeasCurr(cIdx).CIDstr, KnownCells, KCl, KCu)
                If sName <> "" Then
                    lblCellInfo1.Text = "?: " & sName
                    lblCellInfo1.BackColor = Color.Orange
                    MeasCurr(cIdx).Name = "?: " & sName
                End If
            End If
        Else
            lblCellInfo1.Text = ""
            lblCellInfo1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCellInfo1.BackColor = box1.BackColor
        End If
        Dim logResult As Integer
        logResult = CheckLogging(MeasCurr(cIdx), MeasLogged(cIdx))
        ' Above 0, the measurement is logged unless DontLogKnownCells applies to a located cell.
        ' It is also stored as MeasLogged and added to Com1HistoryFull. Above 1, it is also
        ' handled as a cell change.
        If logResult > 0 Then
            If My.Settings.DontLogKnownCells And knownCell Then
            Else
                DoLogging(MeasCurr(cIdx), Nothing, "")
            End If
            MeasLogged(cIdx) = MeasCurr(cIdx)
            ' Adding before index 1 keeps the newest entry first in each collection, which the
            ' loop at the end relies on.
            Com1HistoryFull.Add(MeasCurr(cIdx), , 1)
            If logResult > 1 Then
                Com1History.Add(MeasCurr(cIdx), , 1)
                ' The unknown-cell sound wins over the change sound. The name only equals "unknown
                ' cell" when FindXCIDname found nothing.
                If MeasCurr(cIdx).Name = "unknown cell" And My.Settings.BeepOnUnkownCells Then
                    SoundNewCell(cIdx)
                ElseIf My.Settings.BeepOnCellChange Then

                    SoundCellChange(cIdx)
                End If

                LastChangeID = cIdx
                LastChangeTime = Now
                LastChangeText = cIdx.ToString & ": " & CLFClass.CarrierNameShort(MeasCurr(cIdx).Carrier)

                ' A set bit highlights a label and a clear bit restores the box colour. &H4 is the
                ' LAC, and &H20 through &H200 are CID digits one to five. For example, 0x46
                ' highlights the LAC and the second digit.
                If logResult And &H4 Then lblLAC1.BackColor = Color.LightSteelBlue Else lblLAC1.BackColor = box1.BackColor
                If logResult And &H20 Then lblCID1_1.BackColor = Color.LightSteelBlue Else lblCID1_1.BackColor = box1.BackColor
                If logResult And &H40 Then lblCID2_1.BackColor = Color.LightSteelBlue Else lblCID2_1.BackColor = box1.BackColor
                If logResult And &H80 Then lblCID3_1.BackColor = Color.LightSteelBlue Else lblCID3_1.BackColor = box1.BackColor
                If logResult And &H100 Then lblCID4_1.BackColor = Color.LightSteelBlue Else lblCID4_1.BackColor = box1.BackColor
                If logResult And &H200 Then lblCID5_1.BackColor = Color.LightSteelBlue Else lblCID5_1.BackColor = box1.BackColor
                lblCID1_1.ForeColor = Color.Black
                lblCID2_1.ForeColor = Color.Black
                lblCID3_1.ForeColor = Color.Black
                lblCID4_1.ForeColor = Color.Black
                lblCID5_1.ForeColor = Color.Black

                ' For carriers 26201, 26202, 26203 and 26207, the fifth, fifth, fourth and first
                ' CID digit is drawn dark red. Other carriers keep all digits black.
                Select Case MeasCurr(cIdx).Carrier

                    Case 26201
                        lblCID5_1.ForeColor = Color.DarkRed
                    Case 26202
                        lblCID5_1.ForeColor = Color.DarkRed
                    Case 26203
                        lblCID4_1.ForeColor = Color.DarkRed
                    Case 26207
                        lblCID1_1.ForeColor = Color.DarkRed


                End Select

                LabelSize(cIdx)
            End If
        End If
        ' The earlier cells run from the oldest, at index Count, to the one before the current cell
        ' at index 1.
        For I As Integer = Com1History.Count To 2 Step -1
            Dim kl1 As GSMMeasClass = Com1History.Item(I)
            ' Each earlier cell adds a "CID:LAC" line, with the CID padded to five digits.
            lblCellInfo1.Text &= vbNewLine & kl1.CID.ToString("00000") & ":" & kl1.LAC.ToString
        Next
    End Sub

End Class
