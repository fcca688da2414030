Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#Region "Com Buffers"


#End Region


#End Region

#Region "Com ports"

    ''' <summary>
    ''' Lays out the table rows from the visibility settings: row 0 for GPS and rows 1 to 8 for the
    ''' eight ports.
    ''' </summary>
    Private Sub TableSize()
        ' NoResize is 1 only while the row styles are being rewritten, and goes back to 0 before
        ' LabelSize runs.
        NoResize = 1
        ' SuspendLayout holds back layout while up to ten row styles are rewritten. The panel is
        ' then laid out once, at ResumeLayout, instead of after every SizeType or Height change.
        tblForm.SuspendLayout()
        Dim NoOfRows As Single
        ' NoOfRows adds 3 for GPS and 4 for each visible port. With GPS and ports 1 and 2 shown it
        ' ends at 3 + 4 + 4 = 11. With all nine rows shown it ends at 3 + 8 × 4 = 35.
        NoOfRows = 0
        ' Each panel is tied to its row by index. Row 0 is always the GPS area and row n is always
        ' port n, whichever of them are shown.
        If My.Settings.GPSVisible = True Then
            tblForm.RowStyles(0).SizeType = SizeType.Percent
            NoOfRows += 3.0
        Else
            ' A hidden panel's row becomes Absolute with height 0, so it takes no space. Only
            ' Percent rows get a height in the loop below.
            tblForm.RowStyles(0).SizeType = SizeType.Absolute
            tblForm.RowStyles(0).Height = 0
        End If
        ' Each of the eight port blocks below repeats the GPS pattern with its own visibility
        ' setting. A change to how one row is shown or hidden has to be made to all of them.
        If My.Settings.Com1Visible = True Then
            tblForm.RowStyles(1).SizeType = SizeType.Percent
            NoOfRows += 4.0
        Else
            tblForm.RowStyles(1).SizeType = SizeType.Absolute
            tblForm.RowStyles(1).Height = 0
        End If
        If My.Settings.Com2Visible = True Then
            tblForm.RowStyles(2).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(2).SizeType = SizeType.Absolute
            tblForm.RowStyles(2).Height = 0
        End If
        If My.Settings.Com3Visible = True Then
            tblForm.RowStyles(3).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(3).SizeType = SizeType.Absolute
            tblForm.RowStyles(3).Height = 0
        End If
        If My.Settings.Com4Visible = True Then
            tblForm.RowStyles(4).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(4).SizeType = SizeType.Absolute
            tblForm.RowStyles(4).Height = 0
        End If
        If My.Settings.Com5Visible = True Then
            tblForm.RowStyles(5).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(5).SizeType = SizeType.Absolute
            tblForm.RowStyles(5).Height = 0
        End If
        If My.Settings.Com6Visible = True Then
            tblForm.RowStyles(6).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(6).SizeType = SizeType.Absolute
            tblForm.RowStyles(6).Height = 0
        End If
        If My.Settings.Com7Visible = True Then
            tblForm.RowStyles(7).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(7).SizeType = SizeType.Absolute
            tblForm.RowStyles(7).Height = 0
        End If
        If My.Settings.Com8Visible = True Then
            tblForm.RowStyles(8).SizeType = SizeType.Percent
            NoOfRows += 4.0

        Else
            tblForm.RowStyles(8).SizeType = SizeType.Absolute
            tblForm.RowStyles(8).Height = 0
        End If
        ' Row 9's SizeType is not touched here. Only its height comes from the HeightOffset
        ' setting.
        tblForm.RowStyles(9).Height = My.Settings.HeightOffset
        ' Visible rows get fixed percentages with a 3:4 ratio, the same weights added to NoOfRows.
        ' With all nine rows shown, 8.572064 + 8 × 11.42942 ≈ 100.
        If tblForm.RowStyles(0).SizeType = SizeType.Percent Then tblForm.RowStyles(0).Height = 8.572064F
        ' The loop covers rows 1 to 8 only. Row 0 got the smaller GPS share on the line above, and
        ' row 9 keeps the HeightOffset height set earlier.
        For count = 1 To 8
            If tblForm.RowStyles(count).SizeType = SizeType.Percent Then tblForm.RowStyles(count).Height = 11.42942F
        Next
        ' ResumeLayout with no argument performs the held-back layout at once. The new heights are
        ' therefore in place before NoResize is cleared and LabelSize runs.
        tblForm.ResumeLayout()
        NoResize = 0

        ' LabelSize is called only after the layout has been applied, so it works with the row
        ' heights just set.
        LabelSize(-1)

    End Sub


    ''' <summary>
    ''' Toggles one port. If the button's Tag is "1", the port is only closed. Otherwise the port is
    ''' opened at 38400 8N1 and the setup commands are queued into ComColl.
    ''' </summary>
    Private Sub ConnectCom(ByRef serPort As IO.Ports.SerialPort, ByRef btnConnect As Button, ByVal cmbPort As ComboBox, ByRef ComColl As Collection, ByVal Portname As String, ByVal Idx As Integer)
        ' The port is closed in both branches, so a new open always starts from a closed port.
        If serPort.IsOpen = True Then
            ' Closing first also matters for the connect branch. PortName and the other settings
            ' below are applied to this same SerialPort object, and SerialPort throws
            ' InvalidOperationException if PortName is changed while the port is open.
            serPort.Close()
        End If
        ' Set to False before either branch. A failed open therefore leaves the phone marked as
        ' not connected.
        Phone(Idx).Connected = False
        ' Tag holds the toggle state. It is "1" only after a successful Open and "0" after a
        ' disconnect.
        If btnConnect.Tag Is "1" Then

            ' The Is test above compares object references, not text. It matches because Tag is
            ' assigned the same "1" literal further down, and string literals are interned. A "1"
            ' built at run time and stored in Tag would send the click to the connect branch
            ' instead.
            btnConnect.Tag = "0"
            btnConnect.Text = "Connect"
            ' Re-enabling the combo lets another port be chosen before the next connect. The port
            ' itself was already closed at the top of the method.
            cmbPort.Enabled = True
        Else
            ' The Try covers configuration, Open, the first Write and all the queueing. An
            ' exception from any of them ends up in the single catch below.
            Try
                With serPort
                    .PortName = Portname
                    ' The framing is fixed at 38400 baud, no parity, 8 data bits and 1 stop bit.
                    ' Nothing here checks that the device on the port uses the same settings.
                    .BaudRate = 38400
                    .Parity = IO.Ports.Parity.None
                    .DataBits = 8
                    .StopBits = IO.Ports.StopBits.One
                    .RtsEnable = True
                    .DtrEnable = True
                    ' ReadTimeout (900 ms) bounds every ReadLine in this port's DataReceived
                    ' handler. WriteTimeout (8000 ms) bounds Write calls such as the combined
                    ' command below.
                    .ReadTimeout = 900
                    .WriteTimeout = 8000
                End With
                ' PortName is the combo's text exactly as passed in, so a typed or stale name
                ' reaches Open unchecked. Whatever Open throws is reported by the catch.
                serPort.Open()
                ' These run only if Open did not throw. On failure, the button still reads
                ' "Connect" and the port can still be chosen.
                btnConnect.Tag = "1"
                btnConnect.Text = "Disconnect"
                Phone(Idx).Connected = True
                Phone(Idx).LastGoodData = Now
                ' This command is written straight to the port at once. The commands below are
                ' only queued in ComColl, in this order; this method does not send them.
                serPort.Write("AT+CREG=2;+CSQ;+COPS=3,2" & vbCrLf)
                ' If the Write above throws, for example on WriteTimeout, the catch runs with the
                ' port already open. At that point Tag is "1", the button reads "Disconnect" and
                ' Connected is True, but the combo stays enabled and nothing has been queued.
                ComColl.Add("AT+CPIN?")
                ' ComColl is filled without keys, so repeats are kept as separate entries in
                ' insertion order. AT+CGMI is queued three times and AT+CBC twice.
                ComColl.Add("AT+CGMI")
                ComColl.Add("AT+CBC")
                ComColl.Add("AT+CGMI")
                ComColl.Add("AT+CGMR")
                ComColl.Add("AT+CGMM")
                ComColl.Add("AT+GMM")
                ' AT+CREG=2 and AT+COPS=3,2 were already part of the combined command written
                ' above. Here they are queued again as separate commands.
                ComColl.Add("AT+CREG=2")
                ComColl.Add("AT+COPS=3,2")
                ComColl.Add("AT+CGMI")
                ' Both branches add the same CNMI string. Only the CSCB setting differs with
                ' LogCellBroadcast.
                If My.Settings.LogCellBroadcast = True Then
                    ComColl.Add("AT+CNMI=1,0,2,0,1") 'use 2,2, to capture CB on ACS modules
                    ' Each doubled quote in the literal is one quote in the string. The queued
                    ' command is AT+CSCB=1,"","" here and AT+CSCB=0,"","" in the other branch.
                    ComColl.Add("AT+CSCB=1,"""",""""")
                Else
                    ComColl.Add("AT+CNMI=1,0,2,0,1") '+CMTI:"SM",x')message to sim memory
                    ComColl.Add("AT+CSCB=0,"""",""""")
                End If
                ComColl.Add("AT+CBC")
                ' The combo is locked only after the whole queue has been built, so an exception
                ' anywhere above leaves it enabled.
                cmbPort.Enabled = False
            Catch ex As Exception
                ' With Idx 3 the status text starts "Com3OP:", with no space before OP, followed
                ' by the exception message. The label stays red, since nothing in this method sets
                ' the colour back.
                StatusLabel2.Text = "Com" & Idx.ToString & "OP:" + ex.Message
                StatusLabel2.BackColor = Color.Red
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each click handler passes its own port object, button, combo, send queue and index together.
    ''' ConnectCom pairs Phone(Idx) with whatever port it is given, so a mismatched index would
    ''' update the wrong phone entry.
    ''' </summary>
    Private Sub btnConnectCom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom1.Click
        ' The last argument indexes Phone directly, so Phone must hold index 8. Element 0 is never
        ' used by these handlers.
        ConnectCom(serialPortCom1, btnConnectCom1, cmbCom1, Com1ToSend, cmbCom1.Text, 1)
        ' SettingsSave runs after every click, whether the port was connected, disconnected or
        ' failed to open.
        SettingsSave()
    End Sub


    Private Sub btnConnectCom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom2.Click
        ' The name is read from cmbCom2.Text at the moment of the click, before ConnectCom
        ' disables that combo on a successful open.
        ConnectCom(serialPortCom2, btnConnectCom2, cmbCom2, Com2ToSend, cmbCom2.Text, 2)
        SettingsSave()
    End Sub

    Private Sub btnConnectCom3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom3.Click
        ConnectCom(serialPortCom3, btnConnectCom3, cmbCom3, Com3ToSend, cmbCom3.Text, 3)
        SettingsSave()
    End Sub

    Private Sub btnConnectCom4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom4.Click
        ConnectCom(serialPortCom4, btnConnectCom4, cmbCom4, Com4ToSend, cmbCom4.Text, 4)
        SettingsSave()
    End Sub

    Private Sub btnConnectCom5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom5.Click
        ConnectCom(serialPortCom5, btnConnectCom5, cmbCom5, Com5ToSend, cmbCom5.Text, 5)
        SettingsSave()
    End Sub

    Private Sub btnConnectCom6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom6.Click
        ConnectCom(serialPortCom6, btnConnectCom6, cmbCom6, Com6ToSend, cmbCom6.Text, 6)
        SettingsSave()
    End Sub

    Private Sub btnConnectCom7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom7.Click
        ConnectCom(serialPortCom7, btnConnectCom7, cmbCom7, Com7ToSend, cmbCom7.Text, 7)
        SettingsSave()
    End Sub

    Private Sub btnConnectCom8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectCom8.Click
        ConnectCom(serialPortCom8, btnConnectCom8, cmbCom8, Com8ToSend, cmbCom8.Text, 8)
        SettingsSave()
    End Sub

    ''' <summary>
    ''' Runs for every DataReceived event on port 1, on the UI thread: an event raised on the
    ''' port's worker thread is handed on to it. State is kept in Com1Data and Com1Last across
    ''' calls, because one report can arrive over several events.
    ''' </summary>
    Private Sub Com1DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom1.DataReceived
        ' BeginInvoke queues the call on the UI thread and returns at once, so the port's worker
        ' thread is not held. Several events can queue up. A later one may find BytesToRead
        ' already 0 because an earlier run drained the buffer, and then the reading loops below do
        ' not run.
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com1DataReceived), sender, e) : Exit Sub
        ' ComData holds one line per pass of the main loop. The +CBM: branch replaces it with the
        ' line that follows.
        Dim ComData As String
        ' The whole read sequence sits in one Try. An exception in any branch ends the call and
        ' leaves Com1Data and Com1Last as they were at that point.
        Try
            ' Any incoming data resets this port's countdown to ComDefaultTimeout.
            Com1Timeout = ComDefaultTimeout
            ' Com1Data lives on between DataReceived events. A non-empty value means a multi-line
            ' *E2EMM: report was started in an earlier event and is still waiting for its end
            ' marker.
            If Com1Data <> "" Then
                ' If an echoed "AT+" command has got into the pending report, the report is
                ' dropped. The bytes still waiting in the port are not read in this call.
                If Com1Data.Contains("AT+") Then
                    ' Once the buffer is cleared, the next event skips this block and starts at
                    ' the main loop.
                    Com1Data = ""
                    Exit Sub
                Else
                    ' Each ReadLine here waits up to ReadTimeout for a line end. If only part of a
                    ' line has arrived it throws, the catch reports it, and the text appended
                    ' before that stays in Com1Data.
                    Do While serialPortCom1.BytesToRead > 0
                        ' Lines are appended with no separator added. Whatever characters ReadLine
                        ' leaves at the end of each line are all that divide them in the string
                        ' ProcNCells receives.
                        Com1Data += serialPortCom1.ReadLine
                    Loop
                    ' The report counts as complete on an "OK" line or a blank line. Until then
                    ' the partial text stays in Com1Data for the next event.
                    If (Com1Data.Contains("OK") Or Com1Data.Contains(vbCrLf + vbCrLf)) Then
                        ' After ProcNCells the buffer is emptied and the call ends, so any lines
                        ' behind the report wait for another call to read them.
                        ProcNCells(Com1Data)
                        Com1Data = ""
                        Exit Sub
                    End If
                End If
            End If
            ' Each pass reads one line and routes it by its prefix. Neighbour-cell reports go to
            ' ProcNCells. Command echoes with their replies, and cell broadcasts, go to
            ' ProcComData with port number 1.
            Do While serialPortCom1.BytesToRead > 0
                ' ReadLine strips only the NewLine sequence. Later branches therefore Trim or
                ' Replace before passing text on, except the final Else branch.
                ComData = serialPortCom1.ReadLine
                ' An *E2EMM: report spans several lines. Every line already received is appended
                ' to it. If the end marker has not arrived, the outer loop ends with the partial
                ' report kept in Com1Data.
                If ComData.StartsWith("*E2EMM:") Then
                    ' This is an assignment, not an append, so a report still pending from an
                    ' earlier event is replaced by the new one.
                    Com1Data = ComData
                    Do While serialPortCom1.BytesToRead > 0
                        Com1Data += serialPortCom1.ReadLine
                    Loop
                    If (Com1Data.Contains("OK") Or Com1Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com1Data)
                        Com1Data = ""
                        Exit Sub
                    End If
                End If
                ' For ^SMONC the ^SMONC: line starts Com1Data and the lines after it are appended.
                If ComData.StartsWith("^SMONC:") Then
                    Com1Data = ComData
                    Do While serialPortCom1.BytesToRead > 0
                        Com1Data += serialPortCom1.ReadLine
                    Loop
                    ' With the default NewLine of LF, ReadLine keeps each line's trailing CR. So
                    ' this test passes on the ^SMONC: line itself, which holds the whole report.
                    If (Com1Data.Contains(vbCr) Or Com1Data.Contains(vbLf)) Then
                        ' ProcNCells receives the ^SMONC: line plus any lines that were already
                        ' waiting behind it, joined as read.
                        ProcNCells(Com1Data)
                        Com1Data = ""
                        Exit Sub
                    End If

                End If

                ' A line starting with "AT" is taken as the modem echoing a command. The next line
                ' is read as its reply and passed with it, so command and reply stay paired.
                If ComData.StartsWith("AT") AndAlso serialPortCom1.BytesToRead > 0 Then
                    ' This branch needs reply bytes already waiting. An echo that arrives alone
                    ' fails it and fails the next branch too. It reaches the Else branch, which
                    ' passes it to ProcComData with an empty first argument.
                    Dim ComResponse As String
                    ComResponse = serialPortCom1.ReadLine
                    ' Trim already strips CR and LF at both ends. The two Replace calls therefore
                    ' only remove CR or LF left inside the line.
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")

                    ' Strings.Replace returns Nothing when its input is empty. A blank reply line,
                    ' such as a lone CR, trims to "" and then becomes Nothing here. In that case
                    ' the ElseIf below reads the next line as the reply.
                    If ComResponse IsNot Nothing Then
                        ' A neighbour-cell report can follow the echo directly. Its first line is
                        ' stored, and the rest is collected by the pending-buffer path on the next
                        ' event.
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com1Data = ComResponse
                            ' Exiting here leaves the echoed command in ComData unprocessed. Only
                            ' the report's first line is kept.
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ' A ^SMONC reply goes to ProcNCells as a single trimmed line. The
                            ' echoed command in ComData is not passed to ProcComData at all.
                            ProcNCells(ComResponse)
                            Com1Data = ""
                            Exit Sub
                        End If
                        ProcComData(ComData.Trim, ComResponse.Trim, 1)

                        ' Clearing Com1Last after an echo pairing also drops any command text
                        ' still held there. The Com1Last branch below then cannot pair that text
                        ' with a later line.
                        Com1Last = ""
                    ElseIf serialPortCom1.BytesToRead > 0 Then
                        ' This fallback takes the next line whatever it is, without the *E2EMM:
                        ' and ^SMONC checks made above. If no bytes are waiting, the echo is
                        ' passed nowhere and Com1Last is left as it was.
                        ComResponse = serialPortCom1.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ' The Trim function, unlike the .Trim method used above, returns an empty
                        ' string for Nothing. A second blank line therefore reaches ProcComData as
                        ' an empty reply instead of throwing.
                        ProcComData(ComData.Trim, Trim(ComResponse), 1)
                        Com1Last = ""
                    End If

                ElseIf Not ComData.StartsWith("+") And serialPortCom1.BytesToRead > 0 AndAlso Com1Last.Length > 2 Then
                    ' Here ComData is neither an echo nor a "+" line, and Com1Last holds more than
                    ' two characters. ComData itself is not passed on; the line after it is read
                    ' as the candidate reply to the stored command.
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom1.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    ' Lines starting with "+" or "^" are not taken as the reply to Com1Last.
                    ' Com1Last is cleared after one pairing, so it never takes a second reply.
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ' The stored command text takes the place of an echo as the first
                        ' argument. ProcComData gets the same command-and-reply shape it gets from
                        ' the echo branch.
                        ProcComData(Com1Last, DataToProcess.Trim, 1)
                        Com1Last = ""
                    End If

                    ' A ^SMONC line skipped the pairing test above because of its "^", so Com1Last
                    ' is still set when the line goes to ProcNCells. Any other line starting with
                    ' "+" or "^", and a blank line, is read here and then passed nowhere.
                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com1Data = ""
                        Exit Sub
                    End If


                Else
                    ' A +CBM: header is followed by the broadcast text on the next line, so both
                    ' go to ProcComData together. Every other line goes with an empty first
                    ' argument.
                    Dim OldData As String = ""
                    ' This second ReadLine waits up to ReadTimeout for the broadcast text. If it
                    ' times out, the catch runs and the header already read is passed nowhere.
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom1.ReadLine
                    End If

                    ' Here both arguments go exactly as ReadLine returned them, untrimmed, while
                    ' the paired calls above pass trimmed text.
                    ProcComData(OldData, ComData, 1)
                End If

            Loop
        Catch ex As Exception
            ' ReadLine throws TimeoutException if a line's terminator does not arrive within
            ' ReadTimeout, which is 900 ms. Any exception ends reading for this event and is only
            ' shown in the status bar, prefixed "DR1:".
            StatusLabel2.Text = "DR1:" + ex.Message
            ' Nothing in this handler sets the red background back, even after a later successful
            ' read.
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 2. Any change to the four handlers must be made to
    ''' all of them.
    ''' </summary>
    Private Sub Com2DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom2.DataReceived
        ' Port 2 keeps its own Com2Data, Com2Last and Com2Timeout, so a report pending on one port
        ' never mixes with lines from another. StatusLabel2 is shared, and the latest error from
        ' any port overwrites it.
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com2DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            Com2Timeout = ComDefaultTimeout
            If Com2Data <> "" Then
                If Com2Data.Contains("AT+") Then
                    Com2Data = ""
                    Exit Sub
                Else
                    ' The drain loop stops as soon as BytesToRead reaches 0. Bytes that arrive
                    ' after that check stay in the buffer for a later call.
                    Do While serialPortCom2.BytesToRead > 0
                        Com2Data += serialPortCom2.ReadLine
                    Loop
                    If (Com2Data.Contains("OK") Or Com2Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com2Data)
                        Com2Data = ""
                        Exit Sub
                    End If
                End If
            End If
            Do While serialPortCom2.BytesToRead > 0
                ComData = serialPortCom2.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    Com2Data = ComData
                    Do While serialPortCom2.BytesToRead > 0
                        Com2Data += serialPortCom2.ReadLine
                    Loop
                    If (Com2Data.Contains("OK") Or Com2Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com2Data)
                        Com2Data = ""
                        Exit Sub
                    End If
                End If
                If ComData.StartsWith("^SMONC:") Then
                    Com2Data = ComData
                    Do While serialPortCom2.BytesToRead > 0
                        Com2Data += serialPortCom2.ReadLine
                    Loop
                    If (Com2Data.Contains(vbCr) Or Com2Data.Contains(vbLf)) Then
                        ProcNCells(Com2Data)
                        Com2Data = ""
                        Exit Sub
                    End If

                End If
                ' Example: with an "AT+CBC" line followed by a reply line waiting, ProcComData
                ' receives "AT+CBC", the trimmed reply and 2.
                If ComData.StartsWith("AT") AndAlso serialPortCom2.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom2.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com2Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com2Data = ""
                            Exit Sub
                        End If
                        ' The third argument, 2, is how ProcComData learns the source port. In a
                        ' copy of this handler every call and every field name must change
                        ' together.
                        ProcComData(ComData.Trim, ComResponse.Trim, 2)

                        Com2Last = ""
                    ElseIf serialPortCom2.BytesToRead > 0 Then
                        ComResponse = serialPortCom2.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 2)
                        Com2Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom2.BytesToRead > 0 AndAlso Com2Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom2.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com2Last, DataToProcess.Trim, 2)

                        Com2Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then

                        ProcNCells(DataToProcess)
                        Com2Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom2.ReadLine
                    End If

                    ProcComData(OldData, ComData, 2)
                End If

            Loop
        Catch ex As Exception
            ' The DR2: prefix is what tells the shared status label that the failure came from
            ' port 2.
            StatusLabel2.Text = "DR2:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try

    End Sub


    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 3, with the error prefix "DR3:".
    ''' </summary>
    Private Sub Com3DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom3.DataReceived
        ' The e argument is only forwarded through BeginInvoke. The body never reads it and
        ' decides everything from BytesToRead and the line text.
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com3DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            Com3Timeout = ComDefaultTimeout
            If Com3Data <> "" Then
                If Com3Data.Contains("AT+") Then
                    Com3Data = ""
                    Exit Sub
                Else
                    Do While serialPortCom3.BytesToRead > 0
                        Com3Data += serialPortCom3.ReadLine
                    Loop
                    If (Com3Data.Contains("OK") Or Com3Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com3Data)
                        Com3Data = ""
                        Exit Sub
                    End If
                End If
            End If
            Do While serialPortCom3.BytesToRead > 0
                ComData = serialPortCom3.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    ' A new *E2EMM: line replaces whatever Com3Data held, so at most one report
                    ' per port is pending at any time.
                    Com3Data = ComData
                    Do While serialPortCom3.BytesToRead > 0
                        Com3Data += serialPortCom3.ReadLine
                    Loop
                    If (Com3Data.Contains("OK") Or Com3Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com3Data)
                        Com3Data = ""
                        Exit Sub
                    End If
                End If
                If ComData.StartsWith("^SMONC:") Then
                    Com3Data = ComData
                    Do While serialPortCom3.BytesToRead > 0
                        Com3Data += serialPortCom3.ReadLine
                    Loop
                    If (Com3Data.Contains(vbCr) Or Com3Data.Contains(vbLf)) Then
                        ProcNCells(Com3Data)
                        Com3Data = ""
                        Exit Sub
                    End If

                End If
                If ComData.StartsWith("AT") AndAlso serialPortCom3.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom3.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com3Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com3Data = ""
                            Exit Sub
                        End If
                        ' An echoed AT+CGMR line and the line after it reach ProcComData as
                        ' "AT+CGMR", the trimmed next line and 3.
                        ProcComData(ComData.Trim, ComResponse.Trim, 3)

                        Com3Last = ""
                    ElseIf serialPortCom3.BytesToRead > 0 Then
                        ComResponse = serialPortCom3.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 3)
                        Com3Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom3.BytesToRead > 0 AndAlso Com3Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom3.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com3Last, DataToProcess.Trim, 3)

                        Com3Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com3Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    ' On port 3, as on the other ports, a +CBM: header and its text reach
                    ' ProcComData in one call, with the header first.
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom3.ReadLine
                    End If

                    ProcComData(OldData, ComData, 3)
                End If

            Loop
        Catch ex As Exception
            StatusLabel2.Text = "DR3:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub


    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 4, with the error prefix "DR4:".
    ''' </summary>
    Private Sub Com4DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom4.DataReceived
        ' The body runs on the UI thread. Each ReadLine that waits for a line end, up to 900 ms,
        ' holds the form for that time.
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com4DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            Com4Timeout = ComDefaultTimeout
            If Com4Data <> "" Then
                If Com4Data.Contains("AT+") Then
                    Com4Data = ""
                    Exit Sub
                Else
                    Do While serialPortCom4.BytesToRead > 0
                        Com4Data += serialPortCom4.ReadLine
                    Loop
                    If (Com4Data.Contains("OK") Or Com4Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com4Data)
                        Com4Data = ""
                        Exit Sub
                    End If
                End If
            End If
            ' Lines are handled in arrival order within one call. An Exit Sub in any branch leaves
            ' later lines in the buffer until another call reads them.
            Do While serialPortCom4.BytesToRead > 0
                ComData = serialPortCom4.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    Com4Data = ComData
                    Do While serialPortCom4.BytesToRead > 0
                        Com4Data += serialPortCom4.ReadLine
                    Loop
                    If (Com4Data.Contains("OK") Or Com4Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com4Data)
                        Com4Data = ""
                        Exit Sub
                    End If
                End If

                If ComData.StartsWith("^SMONC:") Then
                    Com4Data = ComData
                    Do While serialPortCom4.BytesToRead > 0
                        Com4Data += serialPortCom4.ReadLine
                    Loop
                    If (Com4Data.Contains(vbCr) Or Com4Data.Contains(vbLf)) Then
                        ProcNCells(Com4Data)
                        Com4Data = ""
                        Exit Sub
                    End If

                End If
                If ComData.StartsWith("AT") AndAlso serialPortCom4.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom4.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com4Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com4Data = ""
                            Exit Sub
                        End If
                        ProcComData(ComData.Trim, ComResponse.Trim, 4)

                        Com4Last = ""
                    ElseIf serialPortCom4.BytesToRead > 0 Then
                        ComResponse = serialPortCom4.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 4)
                        Com4Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom4.BytesToRead > 0 AndAlso Com4Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom4.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com4Last, DataToProcess.Trim, 4)

                        Com4Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com4Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom4.ReadLine
                    End If

                    ProcComData(OldData, ComData, 4)
                End If

            Loop
        Catch ex As Exception
            StatusLabel2.Text = "DR4:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 5, with the error prefix "DR5:".
    ''' </summary>
    Private Sub Com5DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom5.DataReceived
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com5DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            Com5Timeout = ComDefaultTimeout
            If Com5Data <> "" Then
                If Com5Data.Contains("AT+") Then
                    Com5Data = ""
                    Exit Sub
                Else
                    Do While serialPortCom5.BytesToRead > 0
                        Com5Data += serialPortCom5.ReadLine
                    Loop
                    If (Com5Data.Contains("OK") Or Com5Data.Contains(vbCrLf + vbCrLf)) Then
                        ' A completed report is handed to ProcNCells and Com5Data is emptied
                        ' before exiting, so the next event takes the normal path through the main
                        ' loop.
                        ProcNCells(Com5Data)
                        Com5Data = ""
                        Exit Sub
                    End If
                End If
            End If
            Do While serialPortCom5.BytesToRead > 0
                ComData = serialPortCom5.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    Com5Data = ComData
                    Do While serialPortCom5.BytesToRead > 0
                        Com5Data += serialPortCom5.ReadLine
                    Loop
                    If (Com5Data.Contains("OK") Or Com5Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com5Data)
                        Com5Data = ""
                        Exit Sub
                    End If
                End If

                If ComData.StartsWith("^SMONC:") Then
                    Com5Data = ComData
                    Do While serialPortCom5.BytesToRead > 0
                        Com5Data += serialPortCom5.ReadLine
                    Loop
                    If (Com5Data.Contains(vbCr) Or Com5Data.Contains(vbLf)) Then
                        ProcNCells(Com5Data)
                        Com5Data = ""
                        Exit Sub
                    End If

                End If
                ' The echo test is a plain prefix check on "AT", so any line beginning with those
                ' two letters is treated as an echo on port 5.
                If ComData.StartsWith("AT") AndAlso serialPortCom5.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom5.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com5Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com5Data = ""
                            Exit Sub
                        End If
                        ProcComData(ComData.Trim, ComResponse.Trim, 5)

                        Com5Last = ""
                    ElseIf serialPortCom5.BytesToRead > 0 Then
                        ComResponse = serialPortCom5.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 5)
                        Com5Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom5.BytesToRead > 0 AndAlso Com5Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom5.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com5Last, DataToProcess.Trim, 5)

                        Com5Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com5Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom5.ReadLine
                    End If

                    ProcComData(OldData, ComData, 5)
                End If

            Loop
        Catch ex As Exception
            StatusLabel2.Text = "DR5:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 6, with the error prefix "DR6:".
    ''' </summary>
    Private Sub Com6DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom6.DataReceived
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com6DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            ' Every call resets Com6Timeout first, including one that finds the buffer empty or
            ' ends in the catch.
            Com6Timeout = ComDefaultTimeout
            If Com6Data <> "" Then
                If Com6Data.Contains("AT+") Then
                    Com6Data = ""
                    Exit Sub
                Else
                    Do While serialPortCom6.BytesToRead > 0
                        Com6Data += serialPortCom6.ReadLine
                    Loop
                    If (Com6Data.Contains("OK") Or Com6Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com6Data)
                        Com6Data = ""
                        Exit Sub
                    End If
                End If
            End If
            Do While serialPortCom6.BytesToRead > 0
                ComData = serialPortCom6.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    Com6Data = ComData
                    Do While serialPortCom6.BytesToRead > 0
                        Com6Data += serialPortCom6.ReadLine
                    Loop
                    If (Com6Data.Contains("OK") Or Com6Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com6Data)
                        Com6Data = ""
                        Exit Sub
                    End If
                End If

                If ComData.StartsWith("^SMONC:") Then
                    Com6Data = ComData
                    Do While serialPortCom6.BytesToRead > 0
                        Com6Data += serialPortCom6.ReadLine
                    Loop
                    If (Com6Data.Contains(vbCr) Or Com6Data.Contains(vbLf)) Then
                        ProcNCells(Com6Data)
                        Com6Data = ""
                        Exit Sub
                    End If

                End If
                If ComData.StartsWith("AT") AndAlso serialPortCom6.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom6.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com6Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com6Data = ""
                            Exit Sub
                        End If
                        ProcComData(ComData.Trim, ComResponse.Trim, 6)

                        Com6Last = ""
                    ElseIf serialPortCom6.BytesToRead > 0 Then
                        ComResponse = serialPortCom6.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 6)
                        Com6Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom6.BytesToRead > 0 AndAlso Com6Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom6.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com6Last, DataToProcess.Trim, 6)

                        Com6Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com6Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom6.ReadLine
                    End If

                    ProcComData(OldData, ComData, 6)
                End If

            Loop
        Catch ex As Exception
            StatusLabel2.Text = "DR6:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 7, with the error prefix "DR7:".
    ''' </summary>
    Private Sub Com7DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom7.DataReceived
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com7DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            Com7Timeout = ComDefaultTimeout
            If Com7Data <> "" Then
                If Com7Data.Contains("AT+") Then
                    Com7Data = ""
                    Exit Sub
                Else
                    Do While serialPortCom7.BytesToRead > 0
                        Com7Data += serialPortCom7.ReadLine
                    Loop
                    ' Contains("OK") matches those two letters anywhere in the gathered text, not
                    ' only as a line of their own.
                    If (Com7Data.Contains("OK") Or Com7Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com7Data)
                        Com7Data = ""
                        Exit Sub
                    End If
                End If
            End If
            Do While serialPortCom7.BytesToRead > 0
                ComData = serialPortCom7.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    Com7Data = ComData
                    Do While serialPortCom7.BytesToRead > 0
                        Com7Data += serialPortCom7.ReadLine
                    Loop
                    If (Com7Data.Contains("OK") Or Com7Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com7Data)
                        Com7Data = ""
                        Exit Sub
                    End If
                End If

                If ComData.StartsWith("^SMONC:") Then
                    Com7Data = ComData
                    Do While serialPortCom7.BytesToRead > 0
                        Com7Data += serialPortCom7.ReadLine
                    Loop
                    If (Com7Data.Contains(vbCr) Or Com7Data.Contains(vbLf)) Then
                        ProcNCells(Com7Data)
                        Com7Data = ""
                        Exit Sub
                    End If

                End If
                If ComData.StartsWith("AT") AndAlso serialPortCom7.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom7.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com7Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com7Data = ""
                            Exit Sub
                        End If
                        ProcComData(ComData.Trim, ComResponse.Trim, 7)

                        Com7Last = ""
                    ElseIf serialPortCom7.BytesToRead > 0 Then
                        ComResponse = serialPortCom7.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 7)
                        Com7Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom7.BytesToRead > 0 AndAlso Com7Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom7.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com7Last, DataToProcess.Trim, 7)

                        Com7Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com7Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ' If the header is the last complete line, this ReadLine blocks until the
                        ' text line ends or the 900 ms timeout is reached.
                        ComData = serialPortCom7.ReadLine
                    End If

                    ProcComData(OldData, ComData, 7)
                End If

            Loop
        Catch ex As Exception
            StatusLabel2.Text = "DR7:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as Com1DataReceived, for port 8, with the error prefix "DR8:".
    ''' </summary>
    Private Sub Com8DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPortCom8.DataReceived
        ' Each of the eight handlers is tied to its port by its Handles clause, not by its name.
        If InvokeRequired Then BeginInvoke(New IO.Ports.SerialDataReceivedEventHandler(AddressOf Com8DataReceived), sender, e) : Exit Sub
        Dim ComData As String
        Try
            Com8Timeout = ComDefaultTimeout
            If Com8Data <> "" Then
                If Com8Data.Contains("AT+") Then
                    Com8Data = ""
                    Exit Sub
                Else
                    Do While serialPortCom8.BytesToRead > 0
                        Com8Data += serialPortCom8.ReadLine
                    Loop
                    If (Com8Data.Contains("OK") Or Com8Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com8Data)
                        Com8Data = ""
                        Exit Sub
                    End If
                End If
            End If
            Do While serialPortCom8.BytesToRead > 0
                ComData = serialPortCom8.ReadLine
                If ComData.StartsWith("*E2EMM:") Then
                    Com8Data = ComData
                    Do While serialPortCom8.BytesToRead > 0
                        Com8Data += serialPortCom8.ReadLine
                    Loop
                    If (Com8Data.Contains("OK") Or Com8Data.Contains(vbCrLf + vbCrLf)) Then
                        ProcNCells(Com8Data)
                        Com8Data = ""
                        Exit Sub
                    End If
                End If

                If ComData.StartsWith("^SMONC:") Then
                    Com8Data = ComData
                    Do While serialPortCom8.BytesToRead > 0
                        Com8Data += serialPortCom8.ReadLine
                    Loop
                    If (Com8Data.Contains(vbCr) Or Com8Data.Contains(vbLf)) Then
                        ProcNCells(Com8Data)
                        Com8Data = ""
                        Exit Sub
                    End If

                End If
                If ComData.StartsWith("AT") AndAlso serialPortCom8.BytesToRead > 0 Then
                    Dim ComResponse As String
                    ComResponse = serialPortCom8.ReadLine
                    ComResponse = Replace(ComResponse.Trim, vbCr, "")
                    ComResponse = Replace(ComResponse, vbLf, "")
                    If ComResponse IsNot Nothing Then
                        If ComResponse.StartsWith("*E2EMM:") Then
                            Com8Data = ComResponse
                            Exit Sub
                        End If
                        If ComResponse.StartsWith("^SMONC") Then
                            ProcNCells(ComResponse)
                            Com8Data = ""
                            Exit Sub
                        End If
                        ProcComData(ComData.Trim, ComResponse.Trim, 8)

                        Com8Last = ""
                    ElseIf serialPortCom8.BytesToRead > 0 Then
                        ComResponse = serialPortCom8.ReadLine
                        ComResponse = Replace(ComResponse.Trim, vbCr, "")
                        ComResponse = Replace(ComResponse, vbLf, "")
                        ProcComData(ComData.Trim, Trim(ComResponse), 8)
                        Com8Last = ""
                    End If
                ElseIf Not ComData.StartsWith("+") And serialPortCom8.BytesToRead > 0 AndAlso Com8Last.Length > 2 Then
                    Dim DataToProcess As String
                    DataToProcess = serialPortCom8.ReadLine
                    DataToProcess = Replace(DataToProcess.Trim, vbCr, "")
                    DataToProcess = Replace(DataToProcess, vbLf, "")
                    If DataToProcess IsNot Nothing AndAlso Not DataToProcess.StartsWith("+") AndAlso Not DataToProcess.StartsWith("^") Then
                        ProcComData(Com8Last, DataToProcess.Trim, 8)

                        Com8Last = ""
                    End If

                    If DataToProcess IsNot Nothing AndAlso DataToProcess.StartsWith("^SMONC") Then
                        ProcNCells(DataToProcess)
                        Com8Data = ""
                        Exit Sub
                    End If
                Else
                    Dim OldData As String = ""
                    If ComData.StartsWith("+CBM:") Then
                        OldData = ComData
                        ComData = serialPortCom8.ReadLine
                    End If

                    ' Port number 8 goes with every ProcComData call in this handler, matching
                    ' index 8 passed to ConnectCom for this port.
                    ProcComData(OldData, ComData, 8)
                End If

            Loop
        Catch ex As Exception
            ' The prefixes run from DR1: to DR8:, so read errors from each port can be told apart
            ' in the one status label.
            StatusLabel2.Text = "DR8:" + ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub

#End Region


End Class
