' Converts a tab-separated cell tracking log into a KML file that groups signal readings by cell
' and sector, and can compare them with a semicolon-separated list of known cell sites. The form's
' handlers put the chosen file names into shared fields and keep the options in My.Settings. The
' start button reads the option controls and calls Log2KML synchronously. Log2KML loads the known
' cells into one array and the log readings into another, sorts the readings, then writes one
' folder per cell of a single carrier, with a placemark per reading nested in sector folders. A
' log file must be picked through its dialog first, because that is the only place the output name
' is set, and the start button does nothing while that name is empty.
Imports System.IO
Imports System.Globalization

Public Class Form1

    ''' <summary>
    ''' Set only by the log file dialog; Log2KML receives it as the file to read.
    ''' </summary>
    Public Shared DateinameIN As String
    ''' <summary>
    ''' Derived from DateinameIN in btnLogfile_Click; an empty or missing value makes btnStart_Click
    ''' return at once.
    ''' </summary>
    Public Shared DateinameOUT As String
    ''' <summary>
    ''' Restored from My.Settings at load and replaced by the known-cells dialog, so the choice
    ''' carries over between runs.
    ''' </summary>
    Public Shared DateinameZellen As String
    ''' <summary>
    ''' btnStart_Click declares a local with the same name, so the value it passes to Log2KML comes
    ''' from that local and not from this field.
    ''' </summary>
    Public Shared SegPos As Int32
    Public Shared MinCells As Integer
    ''' <summary>
    ''' A tenth of the trackbar value, kept in step by Form1_Load, trbScale_Scroll and
    ''' btnStart_Click.
    ''' </summary>
    Public Shared IconScale As Single

    ''' <summary>
    ''' Only the label text changes here; the shared file name fields stay as they were, and they
    ''' are what a run uses.
    ''' </summary>
    Private Sub lblDateiNameIn_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblDateiNameIn.DragDrop
        Dim a As Object

        'ondragdrop, check the drag item data / type
        'and then set this item's text to that string
        If e.Data.GetDataPresent(GetType(System.String)) Then
            a = e.Data.GetData(GetType(System.String))
            'If data type is compatible with the CONTROL Label.            
            If e.Effect = DragDropEffects.Copy Or e.Effect = DragDropEffects.Move Then
                lblDateiNameIn.Text = a.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any string payload is accepted as a copy, and the label already shows it while the drag is
    ''' still over the control.
    ''' </summary>
    Private Sub lblDateiNameIn_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblDateiNameIn.DragEnter

        'ondragenter, check the data type

        Dim a As Object

        If e.Data.GetDataPresent(GetType(System.String)) Then
            e.Effect = DragDropEffects.Copy
            a = e.Data.GetData(GetType(System.String))
            lblDateiNameIn.Text = a.ToString
            'If data type is compatible with the CONTROL Label.            
            If e.Effect = DragDropEffects.Copy Or e.Effect = DragDropEffects.Move Then
                lblDateiNameIn.Text = a.ToString
            End If
        End If

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' Without a derived output name there is nothing to write, so no run starts.
        If DateinameOUT Is Nothing OrElse DateinameOUT.Trim = "" Then Exit Sub
        Dim SegPos As Int32 = 5

        ' The combo box text is converted implicitly to an integer and replaces the initial 5.
        SegPos = cmbSegPos.Text

        ' Val takes only the leading number: "12abc" gives 12, and text with no leading digits
        ' gives 0.
        MinCells = Val(txtMinCells.Text)
        My.Settings.MinCells = MinCells
        ' A trackbar value of 15 gives a scale of 1.5.
        IconScale = trbScale.Value / 10

        ' Log2KML runs on the UI thread, so the button stays disabled until it returns; progress
        ' shows only through the explicit Refresh calls inside it.
        btnStart.Text = "Please Wait..."
        btnStart.Enabled = False

        Log2KML(DateinameIN, DateinameOUT, DateinameZellen, IconScale, MinCells, SegPos, chkIgnoreKnown.Checked)

        btnStart.Text = "Generate KML"
        btnStart.Enabled = True

    End Sub

    Private Sub btnLogfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogfile.Click

        Dim Datei As New OpenFileDialog
        With Datei
            .CheckFileExists = True
            .DefaultExt = "*.log"
            .Filter = "CellTrack (*.log)|*.log|PyNetMony (*.txt)|*.txt|All Files (*.*)|*.*"

            Dim response As DialogResult = Datei.ShowDialog()
            If response = DialogResult.Cancel Then
                Exit Sub
            End If

            'Dateiname anzeigen und IN Datei festlegen
            DateinameIN = Datei.FileName
            ' A ".log" or ".txt" ending, in any case, has its last three characters swapped:
            ' "track.LOG" becomes "track.kml".
            If Strings.Right(Strings.LCase(DateinameIN), 4) = ".log" Or Strings.Right(Strings.LCase(DateinameIN), 4) = ".txt" Then
                DateinameOUT = Strings.Left(DateinameIN, Strings.Len(DateinameIN) - 3) & "kml"
            Else
                ' Any other name gets the suffix added: "data.csv" becomes "data.csv.kml".
                DateinameOUT = DateinameIN & ".kml"
            End If

            lblDateiNameIn.Text = DateinameIN
            lblDateiNameOut.Text = DateinameOUT

        End With


    End Sub

    Private Sub lblDateiNameIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDateiNameIn.Click

    End Sub

    Private Sub btnKMLfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKMLfile.Click


    End Sub

    Private Sub btnKnownCells_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKnownCells.Click
        Dim Datei As New OpenFileDialog
        With Datei
            .CheckFileExists = True
            .DefaultExt = "*.log"
            .Filter = "Cell LOg (*.clf)|*.clf|All Files (*.*)|*.*"

            Dim response As DialogResult = Datei.ShowDialog()
            If response = DialogResult.Cancel Then
                Exit Sub
            End If

            DateinameZellen = Datei.FileName

            lblKnownCells.Text = DateinameZellen
            ' Stored in the settings so that Form1_Load can restore it; it is written to disk by
            ' the Save call in btnEnd_Click.
            My.Settings.KnownCellsFile = DateinameZellen



        End With

    End Sub

    Private Sub trbScale_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbScale.MouseHover
        ToolTip1.SetToolTip(trbScale, "Change Scale/Size of Google Earth Icon")
    End Sub

    Private Sub trbScale_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbScale.Scroll
        ' The label shows the scale with one decimal, while the settings keep the raw trackbar
        ' value, which Form1_Load divides by ten again.
        lblScale.Text = CSng(trbScale.Value / 10).ToString("0.0")
        IconScale = trbScale.Value / 10
        My.Settings.PlacemarkScale = trbScale.Value

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        ' End stops the process at once, so the settings are saved first.
        My.Settings.Save()
        End
    End Sub

    Private Sub txtMinCells_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinCells.MouseHover

        ToolTip1.SetToolTip(txtMinCells, "Mininum amount of data points for cell to be shown")

    End Sub

    ''' <summary>
    ''' Runs three passes: load known cells, load and sort the log readings, then write the KML.
    ''' Every failure while reading is swallowed, so a bad file gives fewer readings instead of an
    ''' error. Status labels are refreshed by hand because the method blocks the UI thread.
    ''' </summary>
    Public Sub Log2KML(ByVal DateiNameIN As String, ByVal DateiNameOut As String, ByVal DateiNameZellen As String, ByVal IconScale As Single, ByVal MinCells As Integer, ByVal SegPos As Integer, ByVal IgnoreKnown As Boolean)

        Dim i As Integer
        ' AktCell holds up to 150001 readings, with no growth. BekZellen starts with 5001 slots
        ' and doubles as the known-cells file needs.
        Dim AktCell(150000) As CTLClass1
        Dim BekZellen(5000) As CTLClass1



        i = 0
        Dim n As Integer = 0

        ' Carrier code that the output is filtered on; each reading whose carrier is above 10
        ' overwrites it, so the carrier of the last such reading wins.
        Dim Netz As Integer = 26202
        ' Counters for the status line: points written, cells written, and cells found or not
        ' found in the known list.
        Dim Ausgabepunkte As Long = 0
        Dim AusgabeZellen As Long = 0
        Dim gekannt As Long = 0
        Dim ungekannt As Long = 0

        'Bekannte Zellen laden
        Try
            lblStatus.Text = "Loading Known Cells..."
            lblStatus.Refresh()

            ' If this file is missing, the run goes on without known cells; a line that fails to
            ' parse is skipped, and the array grows as the file needs.
            Dim DateiZellen As New StreamReader(DateiNameZellen)
            Dim strl3 As String
            Dim strs() As String
            Do While DateiZellen.EndOfStream = False
                strl3 = DateiZellen.ReadLine()
                Try
                    If strl3.Contains(";") Then
                        strs = strl3.Split(";")
                        ' Only lines with exactly nine fields are used: carrier, CID, LAC, RNC,
                        ' latitude, longitude, then the name in the eighth field.
                        If UBound(strs) = 8 Then
                            ' Doubling on overflow: at n = 5001 the array is resized to index
                            ' 10002.
                            If n > UBound(BekZellen) Then ReDim Preserve BekZellen(2 * n)
                            BekZellen(n) = New CTLClass1
                            BekZellen(n).Carrier = CInt(strs(0))
                            BekZellen(n).CID = strs(1)
                            BekZellen(n).LAC = CInt(strs(2))
                            BekZellen(n).RNC = CInt(strs(3))
                            ' Hemisphere letters become signs: "N 52.5" gives "52.5", and "S 33.9"
                            ' gives "- 33.9" and then, once spaces are removed, "-33.9".
                            If strs(4).Contains("N") Then
                                strs(4) = Replace(strs(4), "N", "")
                                strs(4) = Replace(strs(4), " ", "")
                            End If
                            If strs(4).Contains("S") Then
                                strs(4) = "-" & Replace(strs(4), "S", "")
                                strs(4) = Replace(strs(4), " ", "")
                            End If
                            If strs(5).Contains("E") Then
                                strs(5) = Replace(strs(5), "E", "")
                                strs(5) = Replace(strs(5), " ", "")
                            End If
                            If strs(5).Contains("W") Then
                                strs(5) = "-" & Replace(strs(5), "W", "")
                                strs(5) = Replace(strs(5), " ", "")
                            End If

                            ' The en-US culture fixes "." as the decimal separator whatever the
                            ' system locale is.
                            BekZellen(n).CoordN = Convert.ToSingle(strs(4), New CultureInfo("en-US"))
                            BekZellen(n).CoordE = Convert.ToSingle(strs(5), New CultureInfo("en-US"))
                            BekZellen(n).Name = strs(7)

                            n += 1


                        End If
                    End If
                Catch ex As Exception
                    ' A line that fails to parse is skipped.
                    BekZellen(n) = Nothing
                End Try


            Loop

            ' n now indexes the last known cell loaded, or is -1 if none loaded.
            n -= 1
            DateiZellen.Close()


        Catch ex As Exception

        End Try


        ' Logfile einlesen
        lblStatus.Text = "Loading Logfile..."
        lblStatus.Refresh()
        ' A line that fails to parse is skipped; a file that cannot be read leaves the readings
        ' already stored, which are still sorted and written.
        Try
            'Log einlesen
            Dim DateiLogFile As New StreamReader(DateiNameIN)
            Dim strl As String
            Dim strs() As String


            Do While DateiLogFile.EndOfStream = False
                strl = DateiLogFile.ReadLine()
                Try
                    ' When a line has a tab as its ninth character, no "/" in its first eight
                    ' characters and more than 17 fields, and its length is even, only its first
                    ' half is kept: a 120-character line is cut to 60.
                    If strl.Substring(8, 1) = vbTab AndAlso strl.Substring(0, 8).Contains("/") = False Then
                        Dim Fields As String() = strl.Split(vbTab)
                        If UBound(Fields) > 16 And Len(strl) / 2 = Len(strl) \ 2 Then
                            strl = strl.Substring(0, Len(strl) \ 2)
                        End If
                        '16 10 87 1 2602 12 73 4256 48 10
                    End If

                    If strl.Contains(vbTab) Then

                        strs = strl.Split(vbTab)

                        ' First log layout: at least 14 tab fields, with a tab as the ninth
                        ' character.
                        If UBound(strs) > 12 And strl.Substring(8, 1) = vbTab Then
                            ' Readings with a latitude of 0 are not stored.
                            If Not Convert.ToSingle(strs(8), New CultureInfo("en-US")) = 0 Then
                                AktCell(i) = New CTLClass1
                                ' The two fields are joined as text before conversion: "262" and
                                ' "02" give 26202.
                                AktCell(i).Carrier = CInt(strs(5) + strs(6))
                                If AktCell(i).Carrier > 10 Then Netz = AktCell(i).Carrier

                                ' The CID is stored with the SegPos argument, which the run took
                                ' from the combo box.
                                AktCell(i).CID(, SegPos) = strs(2)
                                AktCell(i).CoordE = Convert.ToSingle(strs(9), New CultureInfo("en-US"))
                                AktCell(i).CoordN = Convert.ToSingle(strs(8), New CultureInfo("en-US"))
                                AktCell(i).LAC = CInt(strs(3))
                                If Not strs(13).Contains("no info") Then AktCell(i).Name = strs(13)
                                AktCell(i).RNC = CInt(strs(4))
                                AktCell(i).SigQual = CInt(strs(10).Replace("%", ""))
                                ' The level field is stored negated: "73" gives -73.
                                AktCell(i).SigLvl = CInt(strs(11)) * -1

                                If IgnoreKnown = True Then
                                    ' When the cell already has a known position, i is stepped
                                    ' back so the next reading overwrites this slot.
                                    If CTLClass1.CellPosN(AktCell(i).CID, AktCell(i).LAC, AktCell(i).Carrier, BekZellen) <> 0 Then i -= 1
                                End If

                                i += 1
                                ' Once the array is full, i stays on the last index, so each
                                ' further reading overwrites that last slot.
                                If i > UBound(AktCell) Then i = UBound(AktCell)

                            End If
                        End If
                        ' Second log layout: exactly 13 fields, with "/" as the fifth character of
                        ' the line.
                        If UBound(strs) = 12 And strl.Substring(4, 1) = "/" Then
                            ' Requires a "-" in the level field, a "." in the longitude and a
                            ' positive country field.
                            If strs(8).Contains("-") AndAlso strs(9).Contains(".") AndAlso Val(strs(5)) > 0 Then
                                AktCell(i) = New CTLClass1
                                ' A "0" is put between the parts: "262" and "2" give 26202.
                                AktCell(i).Carrier = Integer.Parse(strs(5) & "0" & strs(6))
                                If AktCell(i).Carrier > 10 Then Netz = AktCell(i).Carrier
                                AktCell(i).CID(, SegPos) = strs(2)
                                AktCell(i).CoordE = Convert.ToSingle(strs(9), New CultureInfo("en-US"))
                                AktCell(i).CoordN = Convert.ToSingle(strs(10), New CultureInfo("en-US"))
                                AktCell(i).LAC = CInt(strs(4))

                                Try
                                    AktCell(i).RNC = CInt(strs(7))
                                Catch ex As Exception
                                    AktCell(i).RNC = 0
                                End Try

                                AktCell(i).SigQual = 100
                                ' The level field holds a minus sign, so negating it gives a
                                ' positive value: "-85" gives 85.
                                AktCell(i).SigLvl = CInt(strs(8)) * -1

                                i += 1
                                If i > UBound(AktCell) Then i = UBound(AktCell)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' A line that fails to parse is skipped, with its half-filled reading.
                    AktCell(i) = Nothing
                End Try

            Loop
            ' i becomes the index of the last stored reading: three readings leave i = 2.
            i -= 1
            DateiLogFile.Close()


        Catch ex As Exception

        End Try

        'Sortieren

        lblStatus.Text = "Sorting (" & i.ToString & ") ..."
        lblStatus.Refresh()

        ' Sorts all 150001 slots by CTLClass1's own comparison; with the default comparer, Nothing
        ' slots sort ahead of the filled ones.
        Array.Sort(AktCell)

        Dim LastCID As String = "/"
        ' StreamWriter writes UTF-8 by default, which matches the encoding named in the XML
        ' header.
        Dim DateiKML As New StreamWriter(DateiNameOut)
        Dim IsKnown As String

        lblStatus.Text = "Writing KML..."
        lblStatus.Refresh()
        'Daten ausgeben
        DateiKML.WriteLine("<?xml version='1.0' encoding='UTF-8'?>")
        DateiKML.WriteLine("<kml xmlns='http://earth.google.com/kml/2.0'>")
        DateiKML.WriteLine("<Document>")

        Dim z As Integer
        Dim Lc As Single = 0
        For z = LBound(AktCell) To UBound(AktCell)
            ' The outer loop picks one representative reading per cell; only filled slots whose
            ' carrier equals Netz start a cell folder.
            If AktCell(z) IsNot Nothing Then
                ' LastCID collects "LAC:Cell/" keys after a leading "/" so each cell is written once,
                ' e.g. LAC 123 and cell 4567 give "/0123:4567/"; a key is only found whole.
                If AktCell(z).Carrier = Netz AndAlso (LastCID.Contains("/" & AktCell(z).LAC.ToString("0000") & ":" & AktCell(z).Cell & "/") = False) Then
                    LastCID &= AktCell(z).LAC.ToString("0000") & ":" & AktCell(z).Cell & "/"
                    ' Column is the sector (0 to 9), row is the count within that sector, up to
                    ' every reading read (i + 1 covers the last slot reused when the array is full).
                    Dim AnzZelle(i + 1, 9) As Integer
                    Dim AnzSect(9) As Integer
                    Dim Farbe(9) As String
                    Dim Gesamt As Int64 = 0
                    Dim Sect As Integer = 0
                    Dim x As Integer

                    ' Each entry gives the six hex digits that follow the two-digit alpha from
                    ' Opac in a KML color, one per sector 0 to 9.
                    Farbe(0) = "00aaff"
                    Farbe(1) = "0000ff"
                    Farbe(2) = "00ff00"
                    Farbe(3) = "ff0000"
                    Farbe(4) = "ff00ff"
                    Farbe(5) = "00ffff"
                    Farbe(6) = "ffff00"
                    Farbe(7) = "7f00ff"
                    Farbe(8) = "00aa00"
                    Farbe(9) = "ff5555"

                    AnzSect(0) = 0
                    AnzSect(1) = 0
                    AnzSect(2) = 0
                    AnzSect(3) = 0
                    AnzSect(4) = 0
                    AnzSect(5) = 0
                    AnzSect(6) = 0
                    AnzSect(7) = 0
                    AnzSect(8) = 0
                    AnzSect(9) = 0

                    ' Collects every reading with the same Cell and LAC, whatever its carrier. For
                    ' example, sector-1 readings at indexes 40, 41 and 57 fill AnzZelle(0,1)=40,
                    ' AnzZelle(1,1)=41 and AnzZelle(2,1)=57, and set AnzSect(1)=3.
                    For x = LBound(AktCell) To UBound(AktCell)
                        If AktCell(x) IsNot Nothing Then
                            If AktCell(x).Cell = AktCell(z).Cell And AktCell(x).LAC = AktCell(z).LAC Then
                                AnzZelle(AnzSect(AktCell(x).Sector), AktCell(x).Sector) = x
                                AnzSect(AktCell(x).Sector) += 1
                            End If
                        End If

                    Next

                    Gesamt = 0
                    ' n is reused here as a sector index, so its count from the known-cells pass
                    ' is gone.
                    For n = 0 To 9
                        Gesamt += AnzSect(n)
                        If AnzSect(n) > 0 Then Sect += 1
                    Next



                    ' The test is strictly greater: with MinCells 5, a cell needs at least 6
                    ' readings, and with 0 a single reading is enough.
                    If Gesamt > MinCells Then

                        ' A nonzero result means the cell was found in the known list, and the
                        ' value is then used as the latitude of the site marker.
                        Lc = CTLClass1.CellPosN(AktCell(z).CID, AktCell(z).LAC, AktCell(z).Carrier, BekZellen)

                        ' Known cells are left out entirely when they are to be ignored; the empty
                        ' branch does that.
                        If Lc <> 0 And IgnoreKnown = True Then
                        Else

                            If Lc <> 0 Then
                                IsKnown = "*"
                            Else
                                IsKnown = " "
                            End If
                            lblLog.Text = "KML-> " & AktCell(z).Cell.ToString & ":" & AktCell(z).LAC.ToString
                            lblLog.Refresh()
                            ' The folder name lists cell, LAC, the number of used sectors, the
                            ' total, and the shares of sectors 1 to 3 only. With AnzSect(1)=3,
                            ' AnzSect(2)=1 and a total of 4, the shares read "75/25/0%". The
                            ' folder stays open until the sector folders are written.
                            DateiKML.WriteLine("<Folder><name>" & AktCell(z).Cell.ToString & ":" & AktCell(z).LAC.ToString & "(" & Sect.ToString & "/" & Convert.ToString(Gesamt) & ": " & Convert.ToString(CInt(100 * AnzSect(1) / Gesamt)) & "/" & CInt(100 * AnzSect(2) / Gesamt).ToString & "/" & CInt(100 * AnzSect(3) / Gesamt).ToString & "%)" & IsKnown & Security.SecurityElement.Escape(CTLClass1.CellName(AktCell(z).CID, AktCell(z).LAC, AktCell(z).Carrier, BekZellen)) & "</name>")
                            AusgabeZellen += 1

                            If Lc <> 0 Then

                                Dim lo As Single = CTLClass1.CellPosE(AktCell(z).CID, AktCell(z).LAC, AktCell(z).Carrier, BekZellen)
                                ' The site name is escaped, so XML special characters in the
                                ' known-cells file cannot break the document.
                                DateiKML.WriteLine("<Placemark><Style><IconStyle><color>FFFFFFFF</color><scale>1.5</scale><Icon><href>http://maps.google.com/mapfiles/kml/shapes/polygon.png</href></Icon></IconStyle></Style><name>" & Security.SecurityElement.Escape(CTLClass1.CellName(AktCell(z).CID, AktCell(z).LAC, AktCell(z).Carrier, BekZellen)) & "</name>")
                                ' KML expects longitude before latitude, hence CellPosE first and
                                ' Lc second.
                                DateiKML.WriteLine("<Point><coordinates>" & lo.ToString(New CultureInfo("en-US")) & "," & Lc.ToString(New CultureInfo("en-US")) & "</coordinates></Point></Placemark>")
                                gekannt += 1
                            Else
                                ungekannt += 1
                            End If

                            For n = 0 To 9
                                If AnzSect(n) > 0 Then
                                    DateiKML.WriteLine("<Folder><name>Sect" & n.ToString & "(" & AnzSect(n).ToString & ")</name>")
                                    For x = 0 To AnzSect(n) - 1
                                        ' The alpha comes from the signal quality and the size
                                        ' from the signal level times IconScale, so stronger
                                        ' readings can be told apart on the map.
                                        DateiKML.WriteLine("<Placemark><Style><IconStyle><color>" & CTLClass1.Opac(AktCell(AnzZelle(x, n)).SigQual) & Farbe(n) & "</color>" & "<scale>" & CTLClass1.CScale(AktCell(AnzZelle(x, n)).SigLvl, IconScale) & "</scale>" & "<Icon><href>http://maps.google.com/mapfiles/kml/shapes/shaded_dot.png</href></Icon></IconStyle></Style><name>" & AktCell(AnzZelle(x, n)).SigQual.ToString & "% -" & AktCell(AnzZelle(x, n)).SigLvl & "</name>")
                                        ' The CDATA section lets the log's cell name pass through
                                        ' unescaped; the CID is padded to five digits.
                                        DateiKML.WriteLine("<Snippet></Snippet><description><![CDATA[" & AktCell(AnzZelle(x, n)).CID.ToString("00000") & ":" & AktCell(AnzZelle(x, n)).LAC.ToString & "<BR>" & AktCell(AnzZelle(x, n)).Name & "]]></description>")
                                        DateiKML.WriteLine("<Point><coordinates>" & AktCell(AnzZelle(x, n)).CoordE.ToString(New CultureInfo("en-US")) & "," & AktCell(AnzZelle(x, n)).CoordN.ToString(New CultureInfo("en-US")) & "</coordinates></Point></Placemark>")
                                        Ausgabepunkte += 1
                                    Next
                                    DateiKML.WriteLine("</Folder>")
                                End If
                            Next

                            ' The count in brackets is i, the index of the last stored reading,
                            ' not the number of points written.
                            lblLog.Text = "Points: " & Ausgabepunkte.ToString & " (" & i.ToString & "), Cells: " & AusgabeZellen.ToString & ", Known: " & gekannt.ToString & ", Unknown: " & ungekannt.ToString
                            lblLog.Refresh()


                            ' Closes the cell folder opened when its name was written.
                            DateiKML.WriteLine("</Folder>")

                        End If

                    End If
                End If
            End If
        Next
        ' Written even when no cell passed the filters, so the output is always a complete empty
        ' document at least.
        DateiKML.WriteLine("</Document></kml>")
        DateiKML.Close()

        ' Four carrier codes get a display name; any other carrier is shown as its number.
        Dim NetzName As String = Netz.ToString
        If Netz = 26201 Then
            NetzName = "T-Mobile D1"
        End If
        If Netz = 26202 Then
            NetzName = "Vodafone D2"
        End If
        If Netz = 26203 Then
            NetzName = "E-Plus"
        End If
        If Netz = 26207 Then
            NetzName = "O2"
        End If

        lblStatus.Text = "Done! (" & NetzName & ")"

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Gespeicherte Einstellungen laden...

        cmbSegPos.SelectedIndex = My.Settings.SegPosIndex

        ' Setting SelectedIndex above raises cmbSegPos_SelectedIndexChanged, which writes the same
        ' index back to the settings.
        trbScale.Value = My.Settings.PlacemarkScale
        lblScale.Text = CSng(trbScale.Value / 10).ToString("0.0")
        IconScale = trbScale.Value / 10

        chkIgnoreKnown.Checked = My.Settings.SkipKnownCells

        ' The known-cells path comes only from the settings until the dialog replaces it.
        DateinameZellen = My.Settings.KnownCellsFile
        lblKnownCells.Text = DateinameZellen

        txtMinCells.Text = My.Settings.MinCells.ToString

    End Sub

    Private Sub chkIgnoreKnown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIgnoreKnown.CheckedChanged
        ' Changed options are kept in memory and written to disk by the Save call in btnEnd_Click.
        My.Settings.SkipKnownCells = chkIgnoreKnown.Checked
    End Sub

    Private Sub cmbSegPos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSegPos.SelectedIndexChanged
        My.Settings.SegPosIndex = cmbSegPos.SelectedIndex
    End Sub
End Class
