' Parses modem responses for several phones, each addressed by idx, into per-phone state, and
' gathers neighbour-cell reports into a shared table. ProcComData takes a command echo (i1) and
' its response text (i2). It updates Phone(idx) identity and status fields and MeasCurr(idx)
' serving-cell values, passes decoded broadcast coordinates to AddtoCBCells, and stamps
' LastGoodData when a branch counts as new data. ProcNCells turns two formats of neighbour report
' into GSMMeasClass records, tags them against KnownCells, passes each to AddToNCells, and sorts
' once per report. AddToNCells keeps MeasNCells current by expiring stale slots, logging new or
' changed cells and applying a time-limited carrier filter. The serving-cell channel is looked up
' in MeasNCells, and the RNC lookup uses the carrier stored by an earlier +COPS response, so both
' depend on what earlier calls left behind.
Imports System.Threading
Imports System.Math
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each prefix test is a separate If, so one call can run several branches. Only the identity,
    ''' +CBC, +CSQ, registration and +COPS branches set GotNewData. The cell-broadcast and "+  :"
    ''' branches update MeasCurr without refreshing LastGoodData.
    ''' </summary>
    Private Sub ProcComData(ByVal i1 As String, ByVal i2 As String, ByVal idx As Integer)

        ' Creates the phone record on first use and gives Vendor and Model a one-space value, so
        ' the later Replace and Contains calls on them always receive a string.
        If Phone(idx) Is Nothing Then Phone(idx) = New PhoneClass
        If Phone(idx).Vendor Is Nothing Then Phone(idx).Vendor = " "
        If Phone(idx).Model Is Nothing Then Phone(idx).Model = " "

        ' FoundNewLAC only records whether the serving cell was matched in MeasNCells during the
        ' channel lookups below. It starts False, so an unmatched cell gets Channel 0.
        Dim GotNewData, FoundNewLAC As Boolean
        GotNewData = False
        FoundNewLAC = False

        ' Line ends are removed before any prefix or length test, so the StartsWith checks and the
        ' equality test against "+CPIN: SIM PIN" see the bare text.
        i2 = Replace(i2, vbCr, "")
        i2 = Replace(i2, vbLf, "")

        If i1.StartsWith("AT+CGMI") Or i1.StartsWith("AT+GMI") Then
            If Not (i2 Is Nothing) Then
                Phone(idx).Vendor = i2.Trim
                GotNewData = True
            End If
        End If
        If i1.StartsWith("AT+CGMM") Then
            If Not (i2 Is Nothing) Then
                ' ModelC and Model come from different commands (+CGMM versus +GMM). Both remove
                ' any occurrence of the stored vendor text, so the result depends on whether the
                ' vendor response has already been stored.
                Phone(idx).ModelC = Replace(i2, Phone(idx).Vendor, "").Trim
                GotNewData = True
            End If
        End If
        If i1.StartsWith("AT+GMM") Then
            If Not (i2 Is Nothing) Then
                Phone(idx).Model = Replace(i2, Phone(idx).Vendor, "").Trim
                GotNewData = True
            End If
        End If
        ' The hex PDU is accepted only when it is longer than 50 characters, starts with "00", has
        ' "00" at zero-based positions 8–9 and has a hex byte above 16 at positions 6–7. Positions
        ' 10–11 give the character count for the 7-bit decoder, and the packed text starts at
        ' position 12.
        If (i1.StartsWith("+CBM:")) Then
            If Not (i2 Is Nothing) Then
                If i2.Length > 50 Then
                    If (i2.StartsWith("00") And i2.Substring(8, 2) = "00") AndAlso Convert.ToInt32(i2.Substring(6, 2), 16) > 16 Then
                        Dim smscc As String
                        Dim CBMLen As Integer
                        Dim tx, ty As Double
                        smscc = Trim(i2.Substring(12))
                        CBMLen = Convert.ToInt32(i2.Substring(10, 2), 16)
                        MeasCurr(idx).CBM = Trim(Replace(Replace(SMS.Decoder.SMSBase.Decode7Bit(smscc, CBMLen), vbCr, ""), vbLf, ""))

                        ' A 17-character message ending in "0000" is cut to its first 12
                        ' characters, so it takes the same coordinate path as a plain 12-character
                        ' one.
                        If MeasCurr(idx).CBM.Length = 17 And MeasCurr(idx).CBM.EndsWith("0000") Then
                            MeasCurr(idx).CBM = MeasCurr(idx).CBM.Substring(0, 12)
                        End If

                        ' The 12 characters split into two 6-digit halves, and appending "0"
                        ' multiplies each by ten: for "123456654321" the first argument is 6543210
                        ' and the second 1234560. The two results go into HelmertTransformation in
                        ' swapped order, and its outputs become CoordE and CoordN.
                        If MeasCurr(idx).CBM.Length = 12 Then
                            GKclass.gauss_krueger_nach_geographisch(Val(MeasCurr(idx).CBM.Substring(6, 6) & "0"), Val(MeasCurr(idx).CBM.Substring(0, 6) & "0"), tx, ty)
                            Dim coorlath, coorlanh As Double
                            GKclass.HelmertTransformation(ty, tx, coorlanh, coorlath)

                            ' A broadcast cell is recorded only when the serving carrier, CID and
                            ' LAC are all positive; otherwise the decoded text stays in
                            ' MeasCurr(idx).CBM alone.
                            If (MeasCurr(idx).Carrier > 0 And MeasCurr(idx).CID > 0 And MeasCurr(idx).LAC > 0) Then
                                Dim CCC As New CLFClassVal
                                CCC.Carrier = MeasCurr(idx).Carrier
                                CCC.CID = MeasCurr(idx).CID
                                CCC.CoordE = coorlanh
                                CCC.CoordN = coorlath
                                CCC.LAC = MeasCurr(idx).LAC
                                CCC.Name = MeasCurr(idx).Name
                                CCC.RNC = MeasCurr(idx).RNC
                                AddtoCBCells(CCC)
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If (i1.StartsWith("AT+CGMR") Or i1.StartsWith("AT+GMR")) Then
            If Not (i2 Is Nothing) Then
                Phone(idx).Version = i2.Trim
                GotNewData = True
            End If
        End If

        If (Not (i2 Is Nothing)) Then

            ' InStr is 1-based, so Substring at that position returns the text after the first
            ' comma: for "+CBC: 0,80" the comma is at 8, and Battery becomes "80".
            If (i2.StartsWith("+CBC:") And (InStr(i2, ",") > 5)) Then
                Phone(idx).Battery = i2.Substring(InStr(i2, ","))
                GotNewData = True
            End If
            ' For "+CSQ: 15,2" the split gives 15 and 2. The first field sets SigRSSI to -113 +
            ' 2*15 = -83, and the second sets SigQual to 100 - 2*14 = 72. A second field of 99
            ' counts as 0, giving 100. A first field of 99 clears RSSIOK and leaves SigRSSI
            ' unchanged, while values 33 to 98 change neither.
            If (i2.StartsWith("+CSQ:") And (InStr(i2, ",") > 6)) Then
                Dim tempArray() As String = i2.Substring(5).Split(",")
                Dim SigStrC, SigQualC As Integer
                SigStrC = CInt(tempArray(1))
                If (SigStrC = 99) Then SigStrC = 0
                SigQualC = CInt(tempArray(0))
                If (SigQualC = 99) Then Phone(idx).RSSIOK = False
                If (SigQualC < 33) Then
                    MeasCurr(idx).SigRSSI = -113 + (2 * SigQualC)
                    Phone(idx).RSSIOK = True
                End If
                MeasCurr(idx).SigQual = 100 - (SigStrC * 14)
                MeasCurr(idx).TimeStamp = Now
                GotNewData = True

                ' Position is copied only when GPSInfo.Fix is above 1; otherwise Lat and Lon keep
                ' their earlier values.
                If GPSInfo.Fix > 1 Then
                    MeasCurr(idx).Lat = GPSInfo.Lat
                    MeasCurr(idx).Lon = GPSInfo.Lon
                End If

            End If

            ' The second field is scaled by 6 before the same -113 + 2*x conversion, so 3 gives 18
            ' and then -77. This applies only when the value is positive, an RNC is already known,
            ' at least five fields exist and field 4 is positive.
            If (i2.StartsWith("+  :") And (InStr(i2, ",") > 6)) Then
                Dim tempArray() As String = i2.Substring(5).Split(",")
                Dim SigStrC As Integer
                SigStrC = CInt(tempArray(1))
                If (SigStrC > 0 And MeasCurr(idx).RNC > 0 And (UBound(tempArray) > 3)) Then
                    If (CInt(tempArray(4)) > 0) Then
                        SigStrC = (SigStrC * 6)
                        MeasCurr(idx).SigRSSI = -113 + (2 * SigStrC)
                        MeasCurr(idx).TimeStamp = Now
                        If GPSInfo.Fix > 1 Then
                            MeasCurr(idx).Lat = GPSInfo.Lat
                            MeasCurr(idx).Lon = GPSInfo.Lon
                        End If
                    End If
                End If
            End If

            ' t1 keeps the whole trimmed report for comparison with LastCREG(idx). Four fields
            ' mean the form with a leading mode (mode, status, LAC, cell id), and three fields
            ' mean the form without it, so the status and hex fields shift down by one index.
            If (i2.StartsWith("+CREG:") And (InStr(i2, ",") > 7)) Then

                Dim t1 As String
                t1 = i2.Substring(6).Trim
                Dim tempArray() As String = i2.Substring(6).Split(",")

                If UBound(tempArray) = 3 Then
                    Phone(idx).RegInt = Val(tempArray(1))
                    tempArray(2) = tempArray(2).Replace("""", "").Trim
                    ' A LAC of FFFF (65535) leaves the method at once, so LastCREG, all later
                    ' checks and LastGoodData are skipped for this line.
                    If Convert.ToInt32(tempArray(2), 16) = 65535 Then Exit Sub
                    ' And binds tighter than Or, so status 1 is always accepted, while status 5 is
                    ' accepted only when this report text equals the previous one in
                    ' LastCREG(idx). Any other status clears the serving-cell fields, carrier
                    ' included, in the Else branch.
                    If (Phone(idx).RegInt = 1 Or Phone(idx).RegInt = 5 And t1 = LastCREG(idx)) Then
                        ' When the vendor matches this text, a 4-digit LAC is byte-swapped before
                        ' conversion: "2B1A" becomes "1A2B".
                        If ((Phone(idx).Vendor.Contains("Sony Ericsson")) And (Len(tempArray(2)) = 4)) Then
                            MeasCurr(idx).LAC = Convert.ToInt32((Strings.Right(tempArray(2), 2) & Strings.Left(tempArray(2), 2)), 16)
                        Else
                            MeasCurr(idx).LAC = Convert.ToInt32(tempArray(2), 16)
                        End If

                        tempArray(3) = Replace(tempArray(3), """", "")
                        tempArray(3) = Trim(tempArray(3))
                        ' A cell id longer than four hex digits holds the RNC and CID together:
                        ' "1234ABCD" gives CID 0xABCD = 43981 and RNC 0x1234 = 4660. A shorter id
                        ' is the CID alone, and the RNC is then looked up from the LAC and the
                        ' carrier stored earlier.
                        If tempArray(3).Length > 4 Then
                            MeasCurr(idx).CID = Convert.ToInt32(tempArray(3), 16) Mod 65536
                            MeasCurr(idx).RNC = Convert.ToInt32(tempArray(3), 16) \ 65536
                        Else
                            MeasCurr(idx).CID = Convert.ToInt32(tempArray(3), 16)
                            MeasCurr(idx).RNC = RNCClass.GetRNC(MeasCurr(idx).LAC, MeasCurr(idx).Carrier, RNCs)
                        End If

                        ' Takes the channel from a neighbour entry with the same carrier, LAC and
                        ' CID. The last match wins, and with no match the channel is set to 0.
                        For i3 As Integer = LBound(MeasNCells) To UBound(MeasNCells)
                            If Not IsNothing(MeasNCells(i3)) Then
                                If (MeasNCells(i3).Carrier = MeasCurr(idx).Carrier And MeasNCells(i3).LAC = MeasCurr(idx).LAC And MeasNCells(i3).CID = MeasCurr(idx).CID) Then
                                    MeasCurr(idx).Channel = MeasNCells(i3).Channel
                                    FoundNewLAC = True
                                End If
                            End If
                        Next

                        If Not FoundNewLAC Then
                            MeasCurr(idx).Channel = 0
                        End If

                    Else
                        MeasCurr(idx).CID = 0
                        MeasCurr(idx).RNC = 0
                        MeasCurr(idx).LAC = 0
                        MeasCurr(idx).Carrier = 0
                        MeasCurr(idx).CBM = ""
                        MeasCurr(idx).Channel = 0
                    End If

                    GotNewData = True
                    ' Stored even when the status is rejected, so a repeated status-5 report on
                    ' the next call can pass the comparison.
                    LastCREG(idx) = t1
                End If

                ' The three-field form gets the same handling as the four-field one, with every
                ' index one lower.
                If UBound(tempArray) = 2 Then
                    Phone(idx).RegInt = Val(tempArray(0))
                    tempArray(1) = tempArray(1).Replace("""", "").Trim
                    If Convert.ToInt32(tempArray(1), 16) = 65535 Then Exit Sub
                    If (Phone(idx).RegInt = 1 Or Phone(idx).RegInt = 5 And t1 = LastCREG(idx)) Then
                        If ((Phone(idx).Vendor.Contains("Sony Ericsson")) And (Len(tempArray(1)) = 4)) Then
                            MeasCurr(idx).LAC = Convert.ToInt32((Strings.Right(tempArray(1), 2) & Strings.Left(tempArray(1), 2)), 16)
                        Else
                            MeasCurr(idx).LAC = Convert.ToInt32(tempArray(1), 16)
                        End If

                        tempArray(2) = Replace(tempArray(2), """", "")
                        tempArray(2) = Trim(tempArray(2))
                        If tempArray(2).Length > 4 Then
                            MeasCurr(idx).CID = Convert.ToInt32(tempArray(2), 16) Mod 65536
                            MeasCurr(idx).RNC = Convert.ToInt32(tempArray(2), 16) \ 65536
                        Else
                            MeasCurr(idx).CID = Convert.ToInt32(tempArray(2), 16)
                            MeasCurr(idx).RNC = RNCClass.GetRNC(MeasCurr(idx).LAC, MeasCurr(idx).Carrier, RNCs)
                        End If

                        For i3 As Integer = LBound(MeasNCells) To UBound(MeasNCells)
                            If Not IsNothing(MeasNCells(i3)) Then
                                If (MeasNCells(i3).Carrier = MeasCurr(idx).Carrier And MeasNCells(i3).LAC = MeasCurr(idx).LAC And MeasNCells(i3).CID = MeasCurr(idx).CID) Then
                                    MeasCurr(idx).Channel = MeasNCells(i3).Channel
                                    FoundNewLAC = True
                                End If
                            End If
                        Next

                        If Not FoundNewLAC Then
                            MeasCurr(idx).Channel = 0
                        End If

                    Else
                        MeasCurr(idx).CID = 0
                        MeasCurr(idx).RNC = 0
                        MeasCurr(idx).LAC = 0
                        MeasCurr(idx).Carrier = 0
                        MeasCurr(idx).CBM = ""
                        MeasCurr(idx).Channel = 0
                    End If

                    GotNewData = True
                    LastCREG(idx) = t1
                End If
            End If

            ' Packet registration follows the three-field +CREG rules but without the vendor byte
            ' swap. It shares LastCREG(idx) with +CREG, so alternating reports of the two kinds
            ' are compared against each other.
            If (i2.StartsWith("+CGREG:") And (InStr(i2, ",") > 8)) Then

                Dim t1 As String
                Dim tempArray() As String
                t1 = i2.Substring(7).Trim
                tempArray = i2.Substring(7).Split(",")

                If UBound(tempArray) = 2 Then

                    Phone(idx).RegInt = Val(tempArray(0))
                    tempArray(1) = tempArray(1).Replace("""", "").Trim
                    If Convert.ToInt32(tempArray(1), 16) = 65535 Then Exit Sub
                    If (Phone(idx).RegInt = 1 Or Phone(idx).RegInt = 5 And t1 = LastCREG(idx)) Then
                        MeasCurr(idx).LAC = Convert.ToInt32(tempArray(1), 16)

                        tempArray(2) = Replace(tempArray(2), """", "")
                        tempArray(2) = Trim(tempArray(2))
                        If tempArray(2).Length > 4 Then
                            MeasCurr(idx).CID = Convert.ToInt32(tempArray(2), 16) Mod 65536
                            MeasCurr(idx).RNC = Convert.ToInt32(tempArray(2), 16) \ 65536
                        Else
                            MeasCurr(idx).CID = Convert.ToInt32(tempArray(2), 16)
                            MeasCurr(idx).RNC = RNCClass.GetRNC(MeasCurr(idx).LAC, MeasCurr(idx).Carrier, RNCs)
                        End If

                        For i3 As Integer = LBound(MeasNCells) To UBound(MeasNCells)
                            If Not IsNothing(MeasNCells(i3)) Then
                                If (MeasNCells(i3).Carrier = MeasCurr(idx).Carrier And MeasNCells(i3).LAC = MeasCurr(idx).LAC And MeasNCells(i3).CID = MeasCurr(idx).CID) Then
                                    MeasCurr(idx).Channel = MeasNCells(i3).Channel
                                    FoundNewLAC = True
                                End If
                            End If
                        Next

                        If Not FoundNewLAC Then
                            MeasCurr(idx).Channel = 0
                        End If

                    Else
                        MeasCurr(idx).CID = 0
                        MeasCurr(idx).RNC = 0
                        MeasCurr(idx).LAC = 0
                        MeasCurr(idx).Carrier = 0
                        MeasCurr(idx).CBM = ""
                        MeasCurr(idx).Channel = 0
                    End If

                    GotNewData = True
                    LastCREG(idx) = t1
                End If
            End If

            ' For "+COPS: 0,2,"12345"" the second field 2 marks the numeric format, and Carrier
            ' becomes 12345; any other format leaves Carrier unchanged.
            If (i2.StartsWith("+COPS:") And (InStr(i2, ",") > 7)) Then
                Dim tempArray() As String = i2.Substring(6).Split(",")
                If Not (UBound(tempArray) < 2) Then
                    If (Val(tempArray(1)) = 2) Then
                        tempArray(2) = Trim(Replace(tempArray(2), """", ""))
                        MeasCurr(idx).Carrier = Val(tempArray(2))
                        GotNewData = True
                    End If
                End If
            End If

            ' When the SIM asks for its PIN and the menu option is checked, a stored PIN longer
            ' than two characters is sent to the port for idx 1 to 8. That port's timer interval
            ' grows by 5000 ms on each prompt, and other idx values send nothing.
            If ((i2 = "+CPIN: SIM PIN") And PinMenu1.Checked) Then
                If Len(Trim(My.Settings.Pin1)) > 2 Then
                    If idx = 1 Then
                        tmrCom1.Interval += 5000
                        serialPortCom1.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 2 Then
                        tmrCom2.Interval += 5000
                        serialPortCom2.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 3 Then
                        tmrCom3.Interval += 5000
                        serialPortCom3.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 4 Then
                        tmrCom4.Interval += 5000
                        serialPortCom4.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 5 Then
                        tmrCom5.Interval += 5000
                        serialPortCom5.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 6 Then
                        tmrCom6.Interval += 5000
                        serialPortCom6.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 7 Then
                        tmrCom7.Interval += 5000
                        serialPortCom7.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                    If idx = 8 Then
                        tmrCom8.Interval += 5000
                        serialPortCom8.Write("AT+CPIN=" + Chr(34) + Trim(My.Settings.Pin1) + Chr(34) + vbCrLf)
                    End If
                End If
            End If

        End If

        ' LastGoodData moves only when some branch above flagged new data.
        If GotNewData Then Phone(idx).LastGoodData = Now

    End Sub

    ''' <summary>
    ''' Builds one GSMMeasClass per neighbour from either report format and hands each to
    ''' AddToNCells. NCellsSort runs once after each report rather than per cell.
    ''' </summary>
    Private Sub ProcNCells(ByVal s As String)
        Dim i1 As Integer
        If (s.StartsWith("*E2EMM:")) Then
            If (s.Contains("Neighbor Cells")) Then
                ' The report is split into lines at CR and needs more than three of them. A data
                ' line must be longer than 18 characters, have a comma as its fourth character,
                ' and yield at least seven fields with a positive first field, so header and text
                ' lines are skipped.
                Dim tempArray() As String = Split(s, vbCr)
                If UBound(tempArray) > 2 Then
                    For i1 = LBound(tempArray) To UBound(tempArray)
                        If Len(tempArray(i1)) > 18 AndAlso tempArray(i1).Substring(3, 1) = "," Then
                            Dim s2 As String() = Split(tempArray(i1), ",")
                            If (UBound(s2) > 5 AndAlso s2(0).Length > 0 AndAlso Val(s2(0)) > 0) Then
                                Dim NC As New GSMMeasClass

                                ' Carrier joins the first two fields as text after removing "f"
                                ' padding: "123" and "45f" give 12345.
                                NC.Carrier = CInt(s2(0) + s2(1).Replace("f", ""))

                                ' These four carrier codes are skipped and never reach the table.
                                If NC.Carrier = 262010 Or NC.Carrier = 262020 Or NC.Carrier = 262030 Or NC.Carrier = 262070 Then
                                    Continue For
                                End If

                                ' LAC and CID are read as hex. Channel and RSSI are decimal fields
                                ' 5 and 6, with RSSI used as given, and SigQual is fixed at 100.
                                NC.LAC = Convert.ToInt32(s2(2), 16)
                                NC.CID = Convert.ToInt32(s2(3), 16)
                                NC.Channel = CInt(s2(5))
                                NC.SigRSSI = CInt(s2(6))
                                NC.SigQual = 100
                                NC.TimeStamp = Now
                                NC.IsKnown = 0

                                ' IsKnown becomes 1 when a known-cell entry with a nonzero CID
                                ' exists, and 2 when that entry has both coordinates nonzero. It
                                ' becomes -1, with a "?: " name, when only FindXCIDname returns a
                                ' name, and stays 0 otherwise.
                                Dim tx As CLFClassVal = CLFClassVal.GetKnownCell(NC.CID, NC.LAC, NC.Carrier, KnownCells)
                                If Not IsNothing(tx) Then
                                    NC.Name = tx.Name
                                    If tx.CID <> 0 Then
                                        NC.IsKnown = 1
                                    End If
                                    If tx.CoordE <> 0 And tx.CoordN <> 0 Then
                                        NC.IsKnown = 2
                                    End If
                                Else
                                    Dim ty As String = CLFClassVal.FindXCIDname(NC.Carrier.ToString & NC.CIDstr, KnownCells, KCl, KCu)
                                    If (ty <> "") Then
                                        NC.IsKnown = -1
                                        NC.Name = "?: " & ty
                                    End If
                                End If

                                ' Without a GPS fix the position is set to 0,0.
                                If (GPSInfo.Fix > 1) Then
                                    NC.Lat = GPSInfo.Lat
                                    NC.Lon = GPSInfo.Lon
                                Else
                                    NC.Lat = 0.0
                                    NC.Lon = 0.0
                                End If

                                AddToNCells(NC)

                            End If
                        End If
                    Next
                    NCellsSort()
                End If
            End If
        End If
        ' Skips the 8-character prefix, including its space. The rest holds seven neighbours of
        ' nine fields each, so record i1 starts at field i1*9. More than 61 fields are required so
        ' that index 60 of the last record exists.
        If (s.StartsWith("^SMONC:") AndAlso s.Contains(",")) Then
            Dim tempArray() As String = Split(s.Substring(8), ",")
            If UBound(tempArray) > 60 Then
                For i1 = 0 To 6
                    Dim NC As New GSMMeasClass
                    NC.Carrier = CInt(tempArray(i1 * 9 + 0) + tempArray(i1 * 9 + 1).Replace("f", ""))

                    If NC.Carrier = 262010 Or NC.Carrier = 262020 Or NC.Carrier = 262030 Or NC.Carrier = 262070 Then
                        Continue For
                    End If

                    NC.LAC = Convert.ToInt32(tempArray(i1 * 9 + 2), 16)
                    NC.CID = Convert.ToInt32(tempArray(i1 * 9 + 3), 16)
                    NC.Channel = CInt(tempArray(i1 * 9 + 5))
                    ' This format gives the level as an offset from -110: a value of 25 gives -85.
                    NC.SigRSSI = -110 + CInt(tempArray(i1 * 9 + 6))
                    NC.SigQual = 100
                    NC.TimeStamp = Now
                    NC.IsKnown = 0

                    Dim tx As CLFClassVal = CLFClassVal.GetKnownCell(NC.CID, NC.LAC, NC.Carrier, KnownCells)
                    If Not IsNothing(tx) Then
                        NC.Name = tx.Name
                        If tx.CID <> 0 Then
                            NC.IsKnown = 1
                        End If
                        If tx.CoordE <> 0 And tx.CoordN <> 0 Then
                            NC.IsKnown = 2
                        End If
                    Else
                        Dim ty As String = CLFClassVal.FindXCIDname(NC.Carrier.ToString & NC.CIDstr, KnownCells, KCl, KCu)
                        If (ty <> "") Then
                            NC.IsKnown = -1
                            NC.Name = "?: " & ty
                        End If
                    End If

                    ' Unlike the first format there is no Else here, so without a fix Lat and Lon
                    ' keep whatever a new GSMMeasClass holds.
                    If (GPSInfo.Fix > 1) Then
                        NC.Lat = GPSInfo.Lat
                        NC.Lon = GPSInfo.Lon
                    End If

                    AddToNCells(NC)

                Next
                NCellsSort()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates one neighbour in MeasNCells and clears stale slots in the same pass. The
    ''' cell is logged and added to NCellHistory only when it is new or CheckLogging reports a
    ''' change.
    ''' </summary>
    Private Sub AddToNCells(ByVal NC As GSMMeasClass)
        Dim i1 As Integer
        Dim i2 As Integer = -1
        Dim futureslot As Integer = -1

        For i1 = LBound(MeasNCells, 1) To UBound(MeasNCells, 1)
            If Not IsNothing(MeasNCells(i1)) Then
                ' An entry older than 15 seconds, or with CID 0, is blanked and becomes a free
                ' slot, and futureslot keeps the last free index. Blanking runs before the match
                ' test, so a cell last seen more than 15 seconds ago no longer matches and is
                ' handled as new, which logs it again.
                If Now.Subtract(MeasNCells(i1).TimeStamp).TotalSeconds > 15 Or MeasNCells(i1).CID = 0 Then
                    MeasNCells(i1).CID = 0
                    MeasNCells(i1).LAC = 0
                    MeasNCells(i1).Carrier = 0
                    MeasNCells(i1).SigRSSI = -999
                    futureslot = i1
                End If
                If NC.Carrier = MeasNCells(i1).Carrier And NC.LAC = MeasNCells(i1).LAC And NC.CID = MeasNCells(i1).CID Then
                    i2 = i1
                End If
            Else
                ' Empty array slots are filled with blank entries, so later passes and the channel
                ' lookup in ProcComData can read them.
                MeasNCells(i1) = New GSMMeasClass
                MeasNCells(i1).Carrier = 0
                MeasNCells(i1).CID = 0
                MeasNCells(i1).LAC = 0
                MeasNCells(i1).SigRSSI = -999
                futureslot = i1
            End If
        Next

        If i2 < 0 Then
            ' A new cell is dropped when no slot is free or when any of its CID, LAC and carrier
            ' is not positive.
            If (futureslot > -1) And NC.CID > 0 And NC.LAC > 0 And NC.Carrier > 0 Then
                MeasNCells(futureslot) = NC
                Dim TmpType As String = ""
                If My.Settings.NCellLogSeparate Then TmpType = "N"
                ' The cell is logged only if known cells may be logged or it lacks coordinates
                ' (IsKnown below 2), its level is above NCellLogMin, and there is a GPS fix or
                ' logging without one is allowed. TmpType "N" marks separate neighbour logging.
                ' NCellHistory receives the cell whether or not it is logged.
                If (((Not My.Settings.DontLogKnownCells) Or (NC.IsKnown < 2)) _
                And (NC.SigRSSI > My.Settings.NCellLogMin)) _
                And ((GPSInfo.Fix > 1) Or My.Settings.LogWithoutGPSFix) Then
                    DoLogging(NC, Nothing, TmpType)
                End If
                NCellHistory.Add(NC, Nothing, 1)
            End If
        Else
            ' An existing entry is replaced only when CheckLogging returns a positive value.
            ' Otherwise the old entry keeps its timestamp, so it expires after 15 seconds unless a
            ' later report changes it.
            If (CheckLogging(NC, MeasNCells(i2)) > 0) And (NC.CID > 0) Then
                MeasNCells(i2) = NC
                Dim TmpType As String = ""
                If My.Settings.NCellLogSeparate Then TmpType = "N"
                If (((Not My.Settings.DontLogKnownCells) Or (NC.IsKnown < 2)) _
                And (NC.SigRSSI > My.Settings.NCellLogMin)) _
                And ((GPSInfo.Fix > 1) Or My.Settings.LogWithoutGPSFix) Then
                    DoLogging(NC, Nothing, TmpType)
                End If
                NCellHistory.Add(NC, Nothing, 1)
            End If
        End If
        ' While NFilterNum is set and less than 90 seconds have passed since NFilterTime, entries
        ' whose carrier's decimal text does not end with NFilterNum are blanked and become free
        ' slots on the next call. After that window NFilterNum is cleared, which ends the filter.
        If Now.Subtract(NFilterTime).TotalSeconds < 90 And NFilterNum <> "" Then
            For i1 = LBound(MeasNCells, 1) To UBound(MeasNCells, 1)
                If Not IsNothing(MeasNCells(i1)) Then
                    If Not MeasNCells(i1).Carrier.ToString.EndsWith(NFilterNum) Then
                        MeasNCells(i1).Carrier = 0
                        MeasNCells(i1).CID = 0
                        MeasNCells(i1).LAC = 0
                        MeasNCells(i1).SigRSSI = -999
                    End If
                End If
            Next
        Else
            NFilterNum = ""
        End If
    End Sub

End Class
