' Loads reference data from text files into fixed-size arrays: site locations, carrier/LAC/RNC
' triples, and known cells in two line formats. It also draws a coloured signal bar into a
' PictureBox, decides whether a new measurement differs enough from the last to be logged, appends
' it to a per-carrier log file and saves window and port state to application settings. Each
' loader reads line by line, skips short lines and lines starting with "/", and advances a shared
' counter (StC, RNCc, KC) before filling a slot. Reading stops once the array is full, and
' per-line errors go to StatusLabel2 without ending the load. The counters are not reset here, so
' calling a loader again appends after the entries already loaded.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bubble sort that puts the strongest signal first by comparing SigRSSI of neighbours, for
    ''' example -80, -60, -70 becomes -60, -70, -80. It always runs all passes without an early exit
    ''' and reads every slot from LBound to UBound, so no slot may be Nothing.
    ''' </summary>
    Public Sub NCellsSort()
        For i As Integer = LBound(MeasNCells) To UBound(MeasNCells) - 1
            For j As Integer = LBound(MeasNCells) To UBound(MeasNCells) - 1
                If MeasNCells(j).SigRSSI < MeasNCells(j + 1).SigRSSI Then
                    Dim tmpCell As GSMMeasClass = MeasNCells(j)
                    MeasNCells(j) = MeasNCells(j + 1)
                    MeasNCells(j + 1) = tmpCell
                End If
            Next
        Next
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' One handler serves all eight group boxes; each box's Tag carries the index handed to
    ''' LabelSize, so a Tag that CInt cannot convert throws here.
    ''' </summary>
    Private Sub box1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles box1.Resize, box2.Resize, box3.Resize, box4.Resize, box5.Resize, box6.Resize, box7.Resize, box8.Resize
        Dim Box As GroupBox = DirectCast(sender, System.Windows.Forms.GroupBox)
        LabelSize(CInt(Box.Tag))
    End Sub
    ''' <summary>
    ''' Paints straight onto the control through CreateGraphics, so the picture is not kept and is
    ''' lost when the control repaints itself. A negative Percentage is the error case: the whole
    ''' box turns red and no text is drawn.
    ''' </summary>
    Private Sub DrawRSSI(ByVal PB1 As PictureBox, ByVal sInputString As String, ByVal Percentage As Single, Optional ByVal oFont As Font = Nothing)
        Dim Graph As Graphics = PB1.CreateGraphics
        Dim MyBrush As New SolidBrush(Color.FromArgb(63, 255, 63))
        Dim x, y As Integer
        If Percentage < 0 Then
            Graph.FillRectangle(Brushes.Red, 0, 0, PB1.Width, PB1.Height)
            Graph.Dispose()
            Exit Sub
        End If
        Graph.Clear(PB1.BackColor)
        ' The default text font is 70% of the box height in pixels, and the "dBm" label font is
        ' 20% of the height, capped at 26 px.
        If IsNothing(oFont) Then oFont = New Font("Arial", PB1.Height * 0.7, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim Fontsm As Font
        Dim fsmh As Single = PB1.Height * 0.2
        If fsmh > 26 Then fsmh = 26
        Fontsm = New Font("Arial", fsmh, FontStyle.Regular, GraphicsUnit.Pixel)
        Dim sInputText As String = sInputString

        ' Shrinks the font one pixel at a time until the text fits the width, stopping at about 1
        ' px so the size never reaches zero or below; the width is measured with the form's
        ' Graphics through StringWidth.
        While PB1.Width < StringWidth(sInputText, oFont)
            If oFont.Size > 1.1 Then
                oFont = New Font(oFont.Name, oFont.Size - 1, oFont.Style, GraphicsUnit.Pixel)
            Else
                Exit While
            End If
        End While
        ' Centres the text with integer division of the leftover space.
        x = (PB1.Width - Graph.MeasureString(sInputText, oFont).Width) \ 2
        y = (PB1.Height - Graph.MeasureString(sInputText, oFont).Height) \ 2

        ' Later fills paint over earlier ones, so the bar shows orange up to 20%, yellow up to 40%
        ' and green beyond. For example, at 55% on a 200 px box, green is filled to 110 px, then
        ' yellow to 80 px and orange to 40 px.
        If Percentage > 40 Then
            Graph.FillRectangle(MyBrush, 0, 0, CInt(PB1.Width * Percentage / 100), PB1.Height)
            Graph.FillRectangle(Brushes.Yellow, 0, 0, CInt(PB1.Width * 40 / 100), PB1.Height)
            Graph.FillRectangle(Brushes.Orange, 0, 0, CInt(PB1.Width * 20 / 100), PB1.Height)
        ElseIf Percentage > 20 Then
            Graph.FillRectangle(Brushes.Yellow, 0, 0, CInt(PB1.Width * Percentage / 100), PB1.Height)
            Graph.FillRectangle(Brushes.Orange, 0, 0, CInt(PB1.Width * 20 / 100), PB1.Height)
        Else
            Graph.FillRectangle(Brushes.Orange, 0, 0, CInt(PB1.Width * Percentage / 100), PB1.Height)

        End If
        ' Nine light-gray lines mark each 10% step of the bar.
        For i As Integer = 1 To 9
            Graph.DrawLine(Pens.LightGray, CInt(PB1.Width * i / 10), 0, CInt(PB1.Width * i / 10), PB1.Height)
        Next
        Graph.DrawString("dBm", Fontsm, New SolidBrush(Color.Black), CInt(PB1.Width - Graph.MeasureString("dBm", Fontsm).Width) - 2, 0)
        ' A light-gray copy offset by one pixel gives the black text a shadow, so it stays
        ' readable over any fill colour.
        Graph.DrawString(sInputText, oFont, New SolidBrush(Color.LightGray), x + 1, y + 1)
        Graph.DrawString(sInputText, oFont, New SolidBrush(Color.Black), x, y)
        Graph.Dispose()

    End Sub
    ''' <summary>
    ''' Measures with a fresh Graphics of the form and disposes it at once, so each call costs one
    ''' Graphics object.
    ''' </summary>
    Function StringWidth(ByVal sStr As String, ByVal fFont As Font) As Single
        Dim g As Graphics = Me.CreateGraphics
        Dim w As Single = g.MeasureString(sStr, fFont).Width
        g.Dispose()
        g = Nothing
        Return w
    End Function
    ''' <summary>
    ''' Expects tab-separated lines of latitude, longitude and an optional comment. Val returns 0
    ''' for text that does not start with a number, so such lines fail the range test. Only
    ''' coordinates strictly between 0 and 90 and between 0 and 180 are accepted. Example:
    ''' "48.1&lt;tab&gt;11.5&lt;tab&gt;Tower" gives Lat 48.1, Lon 11.5 and Comment "Tower".
    ''' </summary>
    Public Sub LoadStandorte(ByVal filename As String)
        Dim stschreader As StreamReader 'sonstiger text
        Dim LastStandort As String = "/"
        Try
            stschreader = New StreamReader(filename)
            Dim strStation As String
            Do While stschreader.EndOfStream = False
                strStation = stschreader.ReadLine
                If strStation.Length > 5 AndAlso strStation.Contains(vbTab) And Not strStation.StartsWith("/") Then
                    Try
                        Dim tfield() As String = strStation.Split(vbTab.ToCharArray)
                        If UBound(tfield) >= 1 AndAlso Val(tfield(0)) > 0 AndAlso Val(tfield(1)) > 0 AndAlso Val(tfield(0)) < 90 And Val(tfield(1)) < 180 Then
                            ' Each accepted line is appended to LastStandort between line feeds,
                            ' and a line found whole in that text is skipped. This drops exact
                            ' duplicates.
                            If Not LastStandort.Contains(vbLf & strStation & vbLf) Then
                                StC = StC + 1
                                ' StC is raised before the write. When it passes the array end it
                                ' is clamped back to UBound and the loop stops, leaving the last
                                ' slot as it was.
                                If StC > UBound(Standorte) Then
                                    StC = UBound(Standorte)
                                    Exit Do
                                Else
                                    Standorte(StC) = New StandortClass
                                    Standorte(StC).Lat = Val(tfield(0))
                                    Standorte(StC).Lon = Val(tfield(1))
                                    LastStandort = LastStandort & vbLf & strStation & vbLf
                                    If UBound(tfield) > 1 Then Standorte(StC).Comment = tfield(2)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        StatusLabel2.Text = "LSt:" & ex.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try
                End If
            Loop
            stschreader.Close()
        Catch ex As IO.FileNotFoundException
            StatusLabel2.Text = "(Standorte.txt nicht geladen)"
        Catch ex As Exception
            StatusLabel2.Text = "LStO:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub
    ''' <summary>
    ''' Accepts semicolon-separated lines with exactly three positive numbers: carrier, LAC and RNC.
    ''' </summary>
    Public Sub LoadRNCs(ByVal Filename As String)
        Try
            Dim stschreader As New StreamReader(Filename) 'sonstiger text
            Dim strStation As String
            Do While stschreader.EndOfStream = False
                strStation = stschreader.ReadLine
                If strStation.Length > 10 AndAlso strStation.Contains(";") And Not strStation.StartsWith("/") Then
                    Try
                        Dim tfield() As String = strStation.Split(";".ToCharArray)
                        If UBound(tfield) = 2 AndAlso Val(tfield(0)) > 0 AndAlso Val(tfield(1)) > 0 AndAlso Val(tfield(2)) > 0 Then
                            RNCc = RNCc + 1
                            ' Same pattern as the other loaders: the counter is clamped to UBound
                            ' and reading stops once the array is full.
                            If RNCc > UBound(RNCs) Then
                                RNCc = UBound(RNCs)
                                Exit Do
                            Else
                                RNCs(RNCc) = New RNCClass
                                RNCs(RNCc).Carrier = Val(tfield(0))
                                RNCs(RNCc).LAC = Val(tfield(1))
                                RNCs(RNCc).RNC = Val(tfield(2))
                            End If
                        End If
                    Catch ex As Exception
                        StatusLabel2.Text = "LRNC:" & ex.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try
                End If
            Loop
            stschreader.Close()
            ' Sorts the whole RNCs array, not just the filled part, using RNCClass's own
            ' comparison; if RNCClass cannot be compared, Sort throws and the general handler
            ' below reports it.
            Array.Sort(RNCs)
        Catch ex As IO.FileNotFoundException
            StatusLabel2.Text = "(RNC.txt nicht geladen)"
        Catch ex As Exception
            StatusLabel2.Text = "LRNC:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try
    End Sub
    ''' <summary>
    ''' Reads the file as UTF-7 and accepts two line layouts. The first is semicolon-separated with
    ''' the first ";" at position 5 and exactly nine fields: carrier, CID, LAC, RNC, latitude,
    ''' longitude, an unused field, name and another unused field. The second is a 13-character
    ''' hex-checked prefix followed by a tab or space and the name.
    ''' </summary>
    Public Sub LoadKnownCells(ByVal FileName As String)
        Try
            Dim stschreader As New StreamReader(FileName, System.Text.Encoding.UTF7) 'sonstiger text
            Dim strStation As String
            Do While stschreader.EndOfStream = False
                strStation = stschreader.ReadLine
                If strStation.Length > 25 AndAlso strStation.Substring(5, 1) = ";" And Not strStation.StartsWith("/") Then
                    Try
                        Dim tfield() As String = strStation.Split(";".ToCharArray)
                        If UBound(tfield) = 8 Then
                            ' The counter is raised before writing, so it always holds the index
                            ' of the last filled slot; a line that fails to parse gives its slot
                            ' back. When the array is full, it is clamped to UBound and the rest of
                            ' the file is ignored.
                            KC = KC + 1
                            If KC > UBound(KnownCells) Then
                                KC = UBound(KnownCells)
                                Exit Do
                            Else
                                KnownCells(KC) = New CLFClassVal
                                KnownCells(KC).Carrier = CInt(tfield(0))

                                ' CID, LAC and RNC may be written in decimal or with a "0x" prefix
                                ' in hex, for example "0x1A2B" gives 6699.
                                If tfield(1).StartsWith("0x") Then
                                    KnownCells(KC).CID = Convert.ToInt32(tfield(1).Substring(2), 16)
                                Else
                                    KnownCells(KC).CID = CInt(tfield(1))
                                End If
                                If tfield(2).StartsWith("0x") Then
                                    KnownCells(KC).LAC = Convert.ToInt32(tfield(2).Substring(2), 16)
                                Else
                                    KnownCells(KC).LAC = CInt(tfield(2))
                                End If
                                If tfield(3).StartsWith("0x") Then
                                    KnownCells(KC).RNC = Convert.ToInt32(tfield(3).Substring(2), 16)
                                Else
                                    KnownCells(KC).RNC = CInt(tfield(3))
                                End If
                                ' Compass letters become signs: "48.1 N" becomes "48.1" and "11.5
                                ' W" becomes "-11.5"; spaces are removed only when a letter was
                                ' found.
                                If tfield(4).Contains("N") Then
                                    tfield(4) = Replace(tfield(4), "N", "")
                                    tfield(4) = Replace(tfield(4), " ", "")
                                End If
                                If tfield(4).Contains("S") Then
                                    tfield(4) = "-" & Replace(tfield(4), "S", "")
                                    tfield(4) = Replace(tfield(4), " ", "")
                                End If
                                If tfield(5).Contains("E") Then
                                    tfield(5) = Replace(tfield(5), "E", "")
                                    tfield(5) = Replace(tfield(5), " ", "")
                                End If
                                If tfield(5).Contains("W") Then
                                    tfield(5) = "-" & Replace(tfield(5), "W", "")
                                    tfield(5) = Replace(tfield(5), " ", "")
                                End If
                                ' Parsed with en-US rules so the decimal separator is a dot
                                ' whatever the system culture is. If parsing fails, TryParse
                                ' stores 0 and the line is still kept.
                                Single.TryParse(tfield(4), NumberStyles.Any, New CultureInfo("en-US"), KnownCells(KC).CoordN)
                                Single.TryParse(tfield(5), NumberStyles.Any, New CultureInfo("en-US"), KnownCells(KC).CoordE)
                                KnownCells(KC).Name = tfield(7)
                            End If
                        End If
                    Catch ex As Exception
                        KnownCells(KC) = Nothing : KC = KC - 1
                        StatusLabel2.Text = "LKC3.0:" & ex.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try
                ElseIf strStation.Length > 13 AndAlso Ishex(strStation.Substring(0, 13)) AndAlso (strStation.Substring(13, 1) = vbTab Or strStation.Substring(13, 1) = " ") Then
                    Try
                        KC = KC + 1
                        If KC > UBound(KnownCells) Then
                            KC = UBound(KnownCells)
                            Exit Do
                        Else
                            KnownCells(KC) = New CLFClassVal
                            KnownCells(KC).Carrier = CInt(strStation.Substring(8, 5))
                            KnownCells(KC).CID = Convert.ToInt32(strStation.Substring(0, 4), 16)
                            KnownCells(KC).LAC = Convert.ToInt32(strStation.Substring(4, 4), 16)
                            ' This layout has no RNC or position, so these are set to zero.
                            KnownCells(KC).RNC = 0
                            KnownCells(KC).CoordN = 0
                            KnownCells(KC).CoordE = 0
                            KnownCells(KC).Name = strStation.Substring(14)
                        End If
                    Catch ex As Exception
                        KnownCells(KC) = Nothing : KC = KC - 1
                        StatusLabel2.Text = "LKC2.0:" & ex.Message
                        StatusLabel2.BackColor = Color.Red
                    End Try

                End If
            Loop
            stschreader.Close()
        Catch ex As Exception
            StatusLabel2.Text = "LKCO:" & ex.Message
            StatusLabel2.BackColor = Color.Red
        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 when the measurement need not be logged, otherwise a bit mask. Bit 1 means the
    ''' same cell after more than 60 s, after moving too far, or with a changed RSSI. Bit 2 means
    ''' the cell or carrier changed and bit 4 that the LAC changed. Bits 32 to 512 mark which of the
    ''' first five digits of the zero-padded CID differ. Example: last CID 12345 and current CID
    ''' 12395 differ at digit 3, giving 2 or 256 = 258, or 262 if the LAC also changed.
    ''' </summary>
    Public Function CheckLogging(ByVal Mcur As GSMMeasClass, ByVal Mlast As GSMMeasClass) As Integer
        Dim j As Integer = 0
        ' Unless logging without a fix is allowed, a fix value of at least 2 and a non-zero
        ' position are required.
        If Not My.Settings.LogWithoutGPSFix And (GPSInfo.Fix < 2 Or Mcur.Lat = 0 Or Mcur.Lon = 0) Then Return 0
        ' A measurement missing its CID, carrier or LAC is never logged.
        If Mcur.CID = 0 Or Mcur.Carrier = 0 Or Mcur.LAC = 0 Then Return 0
        If Mcur.CID <> Mlast.CID Then
            j = 2
            For i As Integer = 0 To 4
                If Mcur.CID.ToString("00000").Substring(i, 1) <> Mlast.CID.ToString("00000").Substring(i, 1) Then
                    j = j Or CInt(2 ^ (i + 5))
                End If
            Next
        End If
        If Mcur.LAC <> Mlast.LAC Then j = j Or 4
        ' A carrier change always sets bit 2, even when the CID is the same. A change of LAC alone
        ' returns just bit 4 plus any digit bits.
        If Mcur.Carrier <> Mlast.Carrier Then Return j Or 2
        If Mcur.CID <> Mlast.CID Then Return j
        If Mcur.LAC <> Mlast.LAC Then Return j
        ' After all identity checks pass, a measurement more than 60 s after the last one is
        ' logged as a refresh.
        If Mcur.TimeStamp.Subtract(Mlast.TimeStamp).TotalSeconds > 60 Then Return 1
        Dim maxDist As Single
        If GPSInfo.Fix > 1 And GPSInfo.Lat <> 0 Then
            ' The allowed distance grows with speed: Spd 10 gives 2*10+20 = 40, compared with
            ' GISClass.Entfernung in its own units.
            maxDist = GPSInfo.Spd * 2 + 20
            If GISClass.Entfernung(Mcur.Lat, Mcur.Lon, Mlast.Lat, Mlast.Lon) > maxDist Then Return 1
        End If
        If Mcur.SigRSSI <> Mlast.SigRSSI Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Appends one tab-separated line for a measurement with a positive CID and carrier. Without a
    ''' file name it writes to "&lt;carrier&gt;_yyyyMMdd&lt;Suffix&gt;.log" in the current
    ''' directory, for example "26201_yyyyMMdd.log" with the date filled in.
    ''' </summary>
    Public Sub DoLogging(ByVal Mcur As GSMMeasClass, Optional ByVal FileName As String = Nothing, Optional ByVal Suffix As String = "")
        If Mcur.CID > 0 And Mcur.Carrier > 0 Then
            Dim LogFile As StreamWriter
            Dim OpInfo, Datum As String
            OpInfo = Mcur.Name
            Datum = "_" & Now.ToString("yyyyMMdd") & Suffix
            If OpInfo Is "" Or IsNothing(OpInfo) Then OpInfo = "no info"
            ' The channel and cell-broadcast text are added as extra tab-separated fields after
            ' the name, so lines can have different field counts.
            If Mcur.Channel <> 0 Then OpInfo = OpInfo & vbTab & "[Ch" & Mcur.Channel.ToString & "]"
            If Trim(Mcur.CBM) <> "" Then OpInfo = OpInfo & vbTab & "[CB: " & Mcur.CBM & "]"
            If IsNothing(FileName) Then FileName = Mcur.Carrier.ToString & Datum & ".log"
            Try
                LogFile = New StreamWriter(FileName, True)
                Try
                    ' Field order: date, time, CID, LAC, RNC, country, operator, an empty field,
                    ' latitude and longitude with six en-US decimals, quality with "%", RSSI, "-",
                    ' then OpInfo.
                    LogFile.WriteLine(Now.ToString("yyyyMMdd") & vbTab & Now.ToString("HHmmss") & vbTab & Mcur.CID.ToString _
                                      & vbTab & Mcur.LAC.ToString & vbTab & Mcur.RNC.ToString & vbTab & Mcur.sCountry & vbTab & Mcur.sOperator _
                                      & vbTab & vbTab & Mcur.Lat.ToString("0.000000", New CultureInfo("en-US")) & vbTab _
                                      & Mcur.Lon.ToString("0.000000", New CultureInfo("en-US")) & vbTab & Mcur.SigQual.ToString _
                                      & "%" & vbTab & Mcur.SigRSSI.ToString & vbTab & "-" & vbTab & OpInfo)
                    LogFile.Close()
                Catch ex As Exception
                    StatusLabel2.Text = "DoLog write:" & ex.Message
                    StatusLabel2.BackColor = Color.Red
                Finally
                    LogFile.Dispose()
                End Try
            Catch ex As Exception
                StatusLabel2.Text = "DoLog Open:" & ex.Message
                StatusLabel2.BackColor = Color.Red
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Empty port boxes keep the stored port instead of overwriting it with an empty string.
    ''' </summary>
    Public Sub SettingsSave()
        If cmbGPSComP.Text <> "" Then My.Settings.GPSPort = cmbGPSComP.Text
        If cmbCom1.Text <> "" Then My.Settings.Com1Port = cmbCom1.Text
        If cmbCom2.Text <> "" Then My.Settings.Com2Port = cmbCom2.Text
        If cmbCom3.Text <> "" Then My.Settings.Com3Port = cmbCom3.Text
        If cmbCom4.Text <> "" Then My.Settings.Com4Port = cmbCom4.Text
        If cmbCom5.Text <> "" Then My.Settings.Com5Port = cmbCom5.Text
        If cmbCom6.Text <> "" Then My.Settings.Com6Port = cmbCom6.Text
        If cmbCom7.Text <> "" Then My.Settings.Com7Port = cmbCom7.Text
        If cmbCom8.Text <> "" Then My.Settings.Com8Port = cmbCom8.Text

        My.Settings.Form1Window = Me.WindowState
        ' Size is stored only in the normal window state, so a maximized or minimized size does
        ' not replace the restore size.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Form1Height = Me.Height
            My.Settings.Form1Width = Me.Width
        End If
        My.Settings.Form1LastPositon = Me.Location
        My.Settings.Map1Show = Map1ToolStripMenuItem1.Checked
        My.Settings.Map2Show = Map2ToolStripMenuItem1.Checked
        My.Settings.Map3Show = Map3ToolStripMenuItem1.Checked
        My.Settings.Map4Show = Map4ToolStripMenuItem1.Checked
        My.Settings.Map5Show = Map5ToolStripMenuItem1.Checked
        My.Settings.Map6Show = Map6ToolStripMenuItem1.Checked
        My.Settings.Map7Show = Map7ToolStripMenuItem1.Checked
        My.Settings.Map8Show = Map8ToolStripMenuItem1.Checked
        My.Settings.CellMonShow = NCellsToolStripMenuItem.Checked
        My.Settings.MapNCellsShow = MapNCellsToolStripMenuItem1.Checked

        My.Settings.Pin1 = PinTextBox1.Text
        ' The last GPS position is kept only when both its parts are non-zero, so an unset value
        ' does not overwrite a stored one.
        If LastGPSpos.Width <> 0 And LastGPSpos.Height <> 0 Then My.Settings.LastGPSpos = LastGPSpos
        ' Nothing above is written to disk until Save is called.
        My.Settings.Save()

    End Sub

End Class
