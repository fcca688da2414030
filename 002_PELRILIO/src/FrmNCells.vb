''' <summary>
''' Shows a table of up to 23 neighbour-cell rows, one label per entry of Form1.MeasNCells, and
''' refreshes it from a timer roughly once a second. Each tick rewrites the row texts as fixed-width
''' columns, colors each row by its IsKnown value, and blanks rows whose CID or LAC is zero. The
''' number of visible rows and the font size come from My.Settings.NCellFormLines and the form
''' height, and they are recalculated on every resize and on the plus and minus keys. Other keys
''' bring Form1 or FrmMap to the front or set Form1's NFilterNum and NFilterTime. Window state, size
''' and position are loaded from My.Settings on Load and saved on ResizeEnd and on closing.
''' </summary>
Public Class FrmNCells
#Region "CellsTimer"
    ''' <summary>
    ''' Reads Form1.MeasNCells and Form1.StatusFreeze, and writes only this form's labels. The steps
    ''' run in a fixed order: row texts, then row colors, then the CID/LAC check. Because the check
    ''' runs last, it overrides both the text and the color of an empty row.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Whatever interval the timer starts with, the first tick with an interval below 1000 ms
        ' raises it to 1013 ms. For example, 100 becomes 1013, while 1500 is left as it is, so
        ' later ticks run about once a second or slower.
        If Timer1.Interval < 1000 Then Timer1.Interval = 1013
        ' While Form1 reports StatusFreeze as True, the whole refresh is skipped and DoEvents is
        ' not called, so every label keeps its last text and color.
        If Form1.StatusFreeze = True Then Exit Sub
        ' Rows 0 to 2 are rewritten only when Carrier is positive. Otherwise they keep their
        ' previous text until the CID/LAC check below. Row layout: Carrier is zero-padded to five
        ' digits, LAC and CID are right-aligned in 7 characters, Channel in 6, Band in 14 and
        ' SigRSSI in 6, then a space and Name follow. For example, Carrier 42 and LAC 1234 start
        ' the row with "00042   1234".
        If Form1.MeasNCells(0).Carrier > 0 Then lblNCell0.Text = Form1.MeasNCells(0).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(0).LAC, Form1.MeasNCells(0).CID, Form1.MeasNCells(0).Channel, Form1.MeasNCells(0).Band, Form1.MeasNCells(0).SigRSSI) & Form1.MeasNCells(0).Name
        If Form1.MeasNCells(1).Carrier > 0 Then lblNCell1.Text = Form1.MeasNCells(1).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(1).LAC, Form1.MeasNCells(1).CID, Form1.MeasNCells(1).Channel, Form1.MeasNCells(1).Band, Form1.MeasNCells(1).SigRSSI) & Form1.MeasNCells(1).Name
        If Form1.MeasNCells(2).Carrier > 0 Then lblNCell2.Text = Form1.MeasNCells(2).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(2).LAC, Form1.MeasNCells(2).CID, Form1.MeasNCells(2).Channel, Form1.MeasNCells(2).Band, Form1.MeasNCells(2).SigRSSI) & Form1.MeasNCells(2).Name
        ' From row 3 on there is no Carrier guard, so these rows are rewritten on every tick even
        ' when Carrier is 0, which shows "00000". The CID/LAC check below then blanks any row that
        ' is empty.
        lblNCell3.Text = Form1.MeasNCells(3).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(3).LAC, Form1.MeasNCells(3).CID, Form1.MeasNCells(3).Channel, Form1.MeasNCells(3).Band, Form1.MeasNCells(3).SigRSSI) & Form1.MeasNCells(3).Name
        lblNCell4.Text = Form1.MeasNCells(4).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(4).LAC, Form1.MeasNCells(4).CID, Form1.MeasNCells(4).Channel, Form1.MeasNCells(4).Band, Form1.MeasNCells(4).SigRSSI) & Form1.MeasNCells(4).Name
        lblNCell5.Text = Form1.MeasNCells(5).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(5).LAC, Form1.MeasNCells(5).CID, Form1.MeasNCells(5).Channel, Form1.MeasNCells(5).Band, Form1.MeasNCells(5).SigRSSI) & Form1.MeasNCells(5).Name
        lblNCell6.Text = Form1.MeasNCells(6).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(6).LAC, Form1.MeasNCells(6).CID, Form1.MeasNCells(6).Channel, Form1.MeasNCells(6).Band, Form1.MeasNCells(6).SigRSSI) & Form1.MeasNCells(6).Name
        lblNCell7.Text = Form1.MeasNCells(7).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(7).LAC, Form1.MeasNCells(7).CID, Form1.MeasNCells(7).Channel, Form1.MeasNCells(7).Band, Form1.MeasNCells(7).SigRSSI) & Form1.MeasNCells(7).Name
        lblNCell8.Text = Form1.MeasNCells(8).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(8).LAC, Form1.MeasNCells(8).CID, Form1.MeasNCells(8).Channel, Form1.MeasNCells(8).Band, Form1.MeasNCells(8).SigRSSI) & Form1.MeasNCells(8).Name
        lblNCell9.Text = Form1.MeasNCells(9).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(9).LAC, Form1.MeasNCells(9).CID, Form1.MeasNCells(9).Channel, Form1.MeasNCells(9).Band, Form1.MeasNCells(9).SigRSSI) & Form1.MeasNCells(9).Name
        lblNCell10.Text = Form1.MeasNCells(10).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(10).LAC, Form1.MeasNCells(10).CID, Form1.MeasNCells(10).Channel, Form1.MeasNCells(10).Band, Form1.MeasNCells(10).SigRSSI) & Form1.MeasNCells(10).Name
        lblNCell11.Text = Form1.MeasNCells(11).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(11).LAC, Form1.MeasNCells(11).CID, Form1.MeasNCells(11).Channel, Form1.MeasNCells(11).Band, Form1.MeasNCells(11).SigRSSI) & Form1.MeasNCells(11).Name
        lblNCell12.Text = Form1.MeasNCells(12).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(12).LAC, Form1.MeasNCells(12).CID, Form1.MeasNCells(12).Channel, Form1.MeasNCells(12).Band, Form1.MeasNCells(12).SigRSSI) & Form1.MeasNCells(12).Name
        lblNCell13.Text = Form1.MeasNCells(13).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(13).LAC, Form1.MeasNCells(13).CID, Form1.MeasNCells(13).Channel, Form1.MeasNCells(13).Band, Form1.MeasNCells(13).SigRSSI) & Form1.MeasNCells(13).Name
        lblNCell14.Text = Form1.MeasNCells(14).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(14).LAC, Form1.MeasNCells(14).CID, Form1.MeasNCells(14).Channel, Form1.MeasNCells(14).Band, Form1.MeasNCells(14).SigRSSI) & Form1.MeasNCells(14).Name
        lblNCell15.Text = Form1.MeasNCells(15).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(15).LAC, Form1.MeasNCells(15).CID, Form1.MeasNCells(15).Channel, Form1.MeasNCells(15).Band, Form1.MeasNCells(15).SigRSSI) & Form1.MeasNCells(15).Name
        lblNCell16.Text = Form1.MeasNCells(16).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(16).LAC, Form1.MeasNCells(16).CID, Form1.MeasNCells(16).Channel, Form1.MeasNCells(16).Band, Form1.MeasNCells(16).SigRSSI) & Form1.MeasNCells(16).Name
        lblNCell17.Text = Form1.MeasNCells(17).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(17).LAC, Form1.MeasNCells(17).CID, Form1.MeasNCells(17).Channel, Form1.MeasNCells(17).Band, Form1.MeasNCells(17).SigRSSI) & Form1.MeasNCells(17).Name
        lblNCell18.Text = Form1.MeasNCells(18).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(18).LAC, Form1.MeasNCells(18).CID, Form1.MeasNCells(18).Channel, Form1.MeasNCells(18).Band, Form1.MeasNCells(18).SigRSSI) & Form1.MeasNCells(18).Name
        lblNCell19.Text = Form1.MeasNCells(19).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(19).LAC, Form1.MeasNCells(19).CID, Form1.MeasNCells(19).Channel, Form1.MeasNCells(19).Band, Form1.MeasNCells(19).SigRSSI) & Form1.MeasNCells(19).Name
        lblNCell20.Text = Form1.MeasNCells(20).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(20).LAC, Form1.MeasNCells(20).CID, Form1.MeasNCells(20).Channel, Form1.MeasNCells(20).Band, Form1.MeasNCells(20).SigRSSI) & Form1.MeasNCells(20).Name
        lblNCell21.Text = Form1.MeasNCells(21).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(21).LAC, Form1.MeasNCells(21).CID, Form1.MeasNCells(21).Channel, Form1.MeasNCells(21).Band, Form1.MeasNCells(21).SigRSSI) & Form1.MeasNCells(21).Name
        lblNCell22.Text = Form1.MeasNCells(22).Carrier.ToString("00000") & String.Format("{0,7}{1,7}{2,6}{3,14}{4,6} ", Form1.MeasNCells(22).LAC, Form1.MeasNCells(22).CID, Form1.MeasNCells(22).Channel, Form1.MeasNCells(22).Band, Form1.MeasNCells(22).SigRSSI) & Form1.MeasNCells(22).Name

        'Farben aller Zeilen bestimmen anhand der IsKnown property
        If Form1.MeasNCells(0).IsKnown = 2 Then lblNCell0.BackColor = Color.FromArgb(63, 255, 63)
        ' At most one of the four tests per row can match. An IsKnown value other than 2, 1, 0 or
        ' -1 matches none of them, so the label keeps the color it had after an earlier tick. 2
        ' gives a light green made from RGB 63, 255, 63.
        If Form1.MeasNCells(0).IsKnown = 1 Then lblNCell0.BackColor = Color.Yellow
        If Form1.MeasNCells(0).IsKnown = 0 Then lblNCell0.BackColor = Color.Red
        If Form1.MeasNCells(0).IsKnown = -1 Then lblNCell0.BackColor = Color.Orange

        ' Every row from 1 to 22 repeats the same four-way IsKnown color mapping as row 0, using
        ' its own MeasNCells index.
        If Form1.MeasNCells(1).IsKnown = 2 Then lblNCell1.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(1).IsKnown = 1 Then lblNCell1.BackColor = Color.Yellow
        If Form1.MeasNCells(1).IsKnown = 0 Then lblNCell1.BackColor = Color.Red
        If Form1.MeasNCells(1).IsKnown = -1 Then lblNCell1.BackColor = Color.Orange

        If Form1.MeasNCells(2).IsKnown = 2 Then lblNCell2.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(2).IsKnown = 1 Then lblNCell2.BackColor = Color.Yellow
        If Form1.MeasNCells(2).IsKnown = 0 Then lblNCell2.BackColor = Color.Red
        If Form1.MeasNCells(2).IsKnown = -1 Then lblNCell2.BackColor = Color.Orange

        If Form1.MeasNCells(3).IsKnown = 2 Then lblNCell3.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(3).IsKnown = 1 Then lblNCell3.BackColor = Color.Yellow
        If Form1.MeasNCells(3).IsKnown = 0 Then lblNCell3.BackColor = Color.Red
        If Form1.MeasNCells(3).IsKnown = -1 Then lblNCell3.BackColor = Color.Orange

        If Form1.MeasNCells(4).IsKnown = 2 Then lblNCell4.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(4).IsKnown = 1 Then lblNCell4.BackColor = Color.Yellow
        If Form1.MeasNCells(4).IsKnown = 0 Then lblNCell4.BackColor = Color.Red
        If Form1.MeasNCells(4).IsKnown = -1 Then lblNCell4.BackColor = Color.Orange

        If Form1.MeasNCells(5).IsKnown = 2 Then lblNCell5.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(5).IsKnown = 1 Then lblNCell5.BackColor = Color.Yellow
        If Form1.MeasNCells(5).IsKnown = 0 Then lblNCell5.BackColor = Color.Red
        If Form1.MeasNCells(5).IsKnown = -1 Then lblNCell5.BackColor = Color.Orange

        If Form1.MeasNCells(6).IsKnown = 2 Then lblNCell6.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(6).IsKnown = 1 Then lblNCell6.BackColor = Color.Yellow
        If Form1.MeasNCells(6).IsKnown = 0 Then lblNCell6.BackColor = Color.Red
        If Form1.MeasNCells(6).IsKnown = -1 Then lblNCell6.BackColor = Color.Orange

        If Form1.MeasNCells(7).IsKnown = 2 Then lblNCell7.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(7).IsKnown = 1 Then lblNCell7.BackColor = Color.Yellow
        If Form1.MeasNCells(7).IsKnown = 0 Then lblNCell7.BackColor = Color.Red
        If Form1.MeasNCells(7).IsKnown = -1 Then lblNCell7.BackColor = Color.Orange

        If Form1.MeasNCells(8).IsKnown = 2 Then lblNCell8.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(8).IsKnown = 1 Then lblNCell8.BackColor = Color.Yellow
        If Form1.MeasNCells(8).IsKnown = 0 Then lblNCell8.BackColor = Color.Red
        If Form1.MeasNCells(8).IsKnown = -1 Then lblNCell8.BackColor = Color.Orange

        If Form1.MeasNCells(9).IsKnown = 2 Then lblNCell9.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(9).IsKnown = 1 Then lblNCell9.BackColor = Color.Yellow
        If Form1.MeasNCells(9).IsKnown = 0 Then lblNCell9.BackColor = Color.Red
        If Form1.MeasNCells(9).IsKnown = -1 Then lblNCell9.BackColor = Color.Orange

        If Form1.MeasNCells(10).IsKnown = 2 Then lblNCell10.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(10).IsKnown = 1 Then lblNCell10.BackColor = Color.Yellow
        If Form1.MeasNCells(10).IsKnown = 0 Then lblNCell10.BackColor = Color.Red
        If Form1.MeasNCells(10).IsKnown = -1 Then lblNCell10.BackColor = Color.Orange

        If Form1.MeasNCells(11).IsKnown = 2 Then lblNCell11.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(11).IsKnown = 1 Then lblNCell11.BackColor = Color.Yellow
        If Form1.MeasNCells(11).IsKnown = 0 Then lblNCell11.BackColor = Color.Red
        If Form1.MeasNCells(11).IsKnown = -1 Then lblNCell11.BackColor = Color.Orange

        If Form1.MeasNCells(12).IsKnown = 2 Then lblNCell12.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(12).IsKnown = 1 Then lblNCell12.BackColor = Color.Yellow
        If Form1.MeasNCells(12).IsKnown = 0 Then lblNCell12.BackColor = Color.Red
        If Form1.MeasNCells(12).IsKnown = -1 Then lblNCell12.BackColor = Color.Orange

        If Form1.MeasNCells(13).IsKnown = 2 Then lblNCell13.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(13).IsKnown = 1 Then lblNCell13.BackColor = Color.Yellow
        If Form1.MeasNCells(13).IsKnown = 0 Then lblNCell13.BackColor = Color.Red
        If Form1.MeasNCells(13).IsKnown = -1 Then lblNCell13.BackColor = Color.Orange

        If Form1.MeasNCells(14).IsKnown = 2 Then lblNCell14.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(14).IsKnown = 1 Then lblNCell14.BackColor = Color.Yellow
        If Form1.MeasNCells(14).IsKnown = 0 Then lblNCell14.BackColor = Color.Red
        If Form1.MeasNCells(14).IsKnown = -1 Then lblNCell14.BackColor = Color.Orange

        If Form1.MeasNCells(15).IsKnown = 2 Then lblNCell15.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(15).IsKnown = 1 Then lblNCell15.BackColor = Color.Yellow
        If Form1.MeasNCells(15).IsKnown = 0 Then lblNCell15.BackColor = Color.Red
        If Form1.MeasNCells(15).IsKnown = -1 Then lblNCell15.BackColor = Color.Orange

        If Form1.MeasNCells(16).IsKnown = 2 Then lblNCell16.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(16).IsKnown = 1 Then lblNCell16.BackColor = Color.Yellow
        If Form1.MeasNCells(16).IsKnown = 0 Then lblNCell16.BackColor = Color.Red
        If Form1.MeasNCells(16).IsKnown = -1 Then lblNCell16.BackColor = Color.Orange

        If Form1.MeasNCells(17).IsKnown = 2 Then lblNCell17.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(17).IsKnown = 1 Then lblNCell17.BackColor = Color.Yellow
        If Form1.MeasNCells(17).IsKnown = 0 Then lblNCell17.BackColor = Color.Red
        If Form1.MeasNCells(17).IsKnown = -1 Then lblNCell17.BackColor = Color.Orange

        If Form1.MeasNCells(18).IsKnown = 2 Then lblNCell18.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(18).IsKnown = 1 Then lblNCell18.BackColor = Color.Yellow
        If Form1.MeasNCells(18).IsKnown = 0 Then lblNCell18.BackColor = Color.Red
        If Form1.MeasNCells(18).IsKnown = -1 Then lblNCell18.BackColor = Color.Orange

        If Form1.MeasNCells(19).IsKnown = 2 Then lblNCell19.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(19).IsKnown = 1 Then lblNCell19.BackColor = Color.Yellow
        If Form1.MeasNCells(19).IsKnown = 0 Then lblNCell19.BackColor = Color.Red
        If Form1.MeasNCells(19).IsKnown = -1 Then lblNCell19.BackColor = Color.Orange

        If Form1.MeasNCells(20).IsKnown = 2 Then lblNCell20.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(20).IsKnown = 1 Then lblNCell20.BackColor = Color.Yellow
        If Form1.MeasNCells(20).IsKnown = 0 Then lblNCell20.BackColor = Color.Red
        If Form1.MeasNCells(20).IsKnown = -1 Then lblNCell20.BackColor = Color.Orange

        If Form1.MeasNCells(21).IsKnown = 2 Then lblNCell21.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(21).IsKnown = 1 Then lblNCell21.BackColor = Color.Yellow
        If Form1.MeasNCells(21).IsKnown = 0 Then lblNCell21.BackColor = Color.Red
        If Form1.MeasNCells(21).IsKnown = -1 Then lblNCell21.BackColor = Color.Orange

        If Form1.MeasNCells(22).IsKnown = 2 Then lblNCell22.BackColor = Color.FromArgb(63, 255, 63)
        If Form1.MeasNCells(22).IsKnown = 1 Then lblNCell22.BackColor = Color.Yellow
        If Form1.MeasNCells(22).IsKnown = 0 Then lblNCell22.BackColor = Color.Red
        If Form1.MeasNCells(22).IsKnown = -1 Then lblNCell22.BackColor = Color.Orange

        ' A CID or a LAC of zero marks the entry as empty. Both conditions are evaluated, and
        ' either one is enough. Row 0 then shows the modem hint in place of any data and goes back
        ' to the default control color, so when no neighbour data arrives the user sees the
        ' message in the first row.
        If Form1.MeasNCells(0).CID = 0 Or Form1.MeasNCells(0).LAC = 0 Then
            lblNCell0.Text = "This feature requires a Siemens MC35i/TC35/TC35i oder Wavecom GS64 GSM Modem"
            lblNCell0.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        ' For rows 1 to 22 an empty entry is cleared to an empty string with the default control
        ' color. This also removes the "N Lines" text that the plus and minus keys write into
        ' lblNCell1.
        If Form1.MeasNCells(1).CID = 0 Or Form1.MeasNCells(1).LAC = 0 Then
            lblNCell1.Text = ""
            lblNCell1.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(2).CID = 0 Or Form1.MeasNCells(2).LAC = 0 Then
            lblNCell2.Text = ""
            lblNCell2.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(3).CID = 0 Or Form1.MeasNCells(3).LAC = 0 Then
            lblNCell3.Text = ""
            lblNCell3.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(4).CID = 0 Or Form1.MeasNCells(4).LAC = 0 Then
            lblNCell4.Text = ""
            lblNCell4.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(5).CID = 0 Or Form1.MeasNCells(5).LAC = 0 Then
            lblNCell5.Text = ""
            lblNCell5.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(6).CID = 0 Or Form1.MeasNCells(6).LAC = 0 Then
            lblNCell6.Text = ""
            lblNCell6.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(7).CID = 0 Or Form1.MeasNCells(7).LAC = 0 Then
            lblNCell7.Text = ""
            lblNCell7.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(8).CID = 0 Or Form1.MeasNCells(8).LAC = 0 Then
            lblNCell8.Text = ""
            lblNCell8.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(9).CID = 0 Or Form1.MeasNCells(9).LAC = 0 Then
            lblNCell9.Text = ""
            lblNCell9.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(10).CID = 0 Or Form1.MeasNCells(10).LAC = 0 Then
            lblNCell10.Text = ""
            lblNCell10.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(11).CID = 0 Or Form1.MeasNCells(11).LAC = 0 Then
            lblNCell11.Text = ""
            lblNCell11.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(12).CID = 0 Or Form1.MeasNCells(12).LAC = 0 Then
            lblNCell12.Text = ""
            lblNCell12.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(13).CID = 0 Or Form1.MeasNCells(13).LAC = 0 Then
            lblNCell13.Text = ""
            lblNCell13.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(14).CID = 0 Or Form1.MeasNCells(14).LAC = 0 Then
            lblNCell14.Text = ""
            lblNCell14.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(15).CID = 0 Or Form1.MeasNCells(15).LAC = 0 Then
            lblNCell15.Text = ""
            lblNCell15.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(16).CID = 0 Or Form1.MeasNCells(16).LAC = 0 Then
            lblNCell16.Text = ""
            lblNCell16.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(17).CID = 0 Or Form1.MeasNCells(17).LAC = 0 Then
            lblNCell17.Text = ""
            lblNCell17.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(18).CID = 0 Or Form1.MeasNCells(18).LAC = 0 Then
            lblNCell18.Text = ""
            lblNCell18.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(19).CID = 0 Or Form1.MeasNCells(19).LAC = 0 Then
            lblNCell19.Text = ""
            lblNCell19.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(20).CID = 0 Or Form1.MeasNCells(20).LAC = 0 Then
            lblNCell20.Text = ""
            lblNCell20.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(21).CID = 0 Or Form1.MeasNCells(21).LAC = 0 Then
            lblNCell21.Text = ""
            lblNCell21.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If Form1.MeasNCells(22).CID = 0 Or Form1.MeasNCells(22).LAC = 0 Then
            lblNCell22.Text = ""
            lblNCell22.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' Lets pending window messages, including repaints of the labels just changed, be
        ' processed before the tick handler returns.
        My.Application.DoEvents()
    End Sub
#End Region
    ''' <summary>
    ''' Clears the check mark on Form1's NCells menu item so the menu matches the closed window,
    ''' then stores the window geometry one last time.
    ''' </summary>
    Private Sub FrmNCells_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.NCellsToolStripMenuItem.Checked = False
        SettingsSaveNCells()
    End Sub

    ''' <summary>
    ''' Called from Resize and from the plus and minus keys. It sets one font size for every control
    ''' in TableLayoutPanel1, then shares the panel height among the rows selected by NCellFormLines
    ''' and collapses the rest.
    ''' </summary>
    Private Sub LabelSize()
        For Each lbl As Control In TableLayoutPanel1.Controls
            Dim s As Single = lbl.Font.Size
            ' 15 / NCellFormLines is rounded by CInt to a factor of 2 for 6 to 10 lines (15/6 =
            ' 2.5 rounds to 2) and to 1 for 11 to 23 lines. The integer division then gives, for
            ' example, a height of 300 with 10 lines = 300 * 2 \ 30 = 20, and with 20 lines = 300
            ' * 1 \ 30 = 10.
            Dim N As Single = (Me.Height * CInt(15 / My.Settings.NCellFormLines)) \ 30
            ' The result is clamped to 8 to 16 points, so the 20 from the example above becomes
            ' 16, and a small form never goes below 8.
            If N < 8 Then N = 8
            If N > 16 Then N = 16
            ' A new Font is built from the control's existing name and style, so only the size
            ' changes and always in points.
            lbl.Font = New Font(lbl.Font.Name, N, lbl.Font.Style, GraphicsUnit.Point)
        Next

        ' Rows 0 through NCellFormLines inclusive get an equal percentage of the height: with 10
        ' lines, each gets 100 / 10 = 10 percent. Percent rows share the space the absolute rows
        ' leave, and since those are set to 0, the percent rows get all of it.
        For i As Integer = 0 To TableLayoutPanel1.RowCount - 1
            If i <= My.Settings.NCellFormLines Then
                TableLayoutPanel1.RowStyles(i).SizeType = SizeType.Percent
                TableLayoutPanel1.RowStyles(i).Height = 100 / My.Settings.NCellFormLines
            Else
                ' Rows above NCellFormLines get an absolute height of 0, so their labels take no
                ' space and are not visible.
                TableLayoutPanel1.RowStyles(i).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(i).Height = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Receives keys even when a label or other child has focus, because Load sets KeyPreview.
    ''' Backspace switches windows, plus and minus change the line count, and the digit and bracket
    ''' keys set Form1's neighbour filter.
    ''' </summary>
    Private Sub FrmNCells_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Backspace alone brings Form1 to the front, and Shift+Backspace brings FrmMap. KeyValue
        ' and KeyCode both hold the same key value here, so the two tests compare alike.
        If e.KeyValue = Keys.Back And e.Shift = False Then Form1.BringToFront()
        If e.KeyCode = Keys.Back And e.Shift = True Then FrmMap.BringToFront()
        ' The plus key adds one visible line, up to a maximum of 23. The new count is written into
        ' My.Settings right away, but it is only persisted when Settings.Save runs on ResizeEnd or
        ' on closing.
        If e.KeyValue = Keys.Oemplus Then
            My.Settings.NCellFormLines += 1
            If My.Settings.NCellFormLines > 23 Then My.Settings.NCellFormLines = 23
            ' The "N Lines" feedback is shown in lblNCell1 and stays until the next timer tick
            ' rewrites or clears that row.
            lblNCell1.Text = My.Settings.NCellFormLines.ToString & " Lines"
            LabelSize()
            lblNCell1.Text = My.Settings.NCellFormLines.ToString & " Lines"
        End If
        ' The minus key removes one visible line, down to a minimum of 6. The feedback and the
        ' layout update work as for the plus key.
        If e.KeyValue = Keys.OemMinus Then
            My.Settings.NCellFormLines -= 1
            If My.Settings.NCellFormLines < 6 Then My.Settings.NCellFormLines = 6
            lblNCell1.Text = My.Settings.NCellFormLines.ToString & " Lines"
            LabelSize()
            lblNCell1.Text = My.Settings.NCellFormLines.ToString & " Lines"
        End If

        ' Each unshifted digit key 0 to 9 stores that digit as a one-character string in
        ' Form1.NFilterNum and stamps Form1.NFilterTime with the current time. Shifted digits
        ' leave both unchanged.
        If e.KeyValue = Keys.D0 And e.Shift = False Then Form1.NFilterNum = "0" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D1 And e.Shift = False Then Form1.NFilterNum = "1" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D2 And e.Shift = False Then Form1.NFilterNum = "2" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D3 And e.Shift = False Then Form1.NFilterNum = "3" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D4 And e.Shift = False Then Form1.NFilterNum = "4" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D5 And e.Shift = False Then Form1.NFilterNum = "5" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D6 And e.Shift = False Then Form1.NFilterNum = "6" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D7 And e.Shift = False Then Form1.NFilterNum = "7" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D8 And e.Shift = False Then Form1.NFilterNum = "8" : Form1.NFilterTime = Now
        If e.KeyValue = Keys.D9 And e.Shift = False Then Form1.NFilterNum = "9" : Form1.NFilterTime = Now

        ' The key sets NFilterNum to an empty string and restamps NFilterTime, just as a digit key
        ' does.
        If e.KeyValue = Keys.OemOpenBrackets And e.Shift = False Then ''löschen
            Form1.NFilterNum = ""
            Form1.NFilterTime = Now
        End If

    End Sub

    ''' <summary>
    ''' Settings are applied before the form is first shown. KeyPreview makes the form's KeyDown
    ''' handler run ahead of the focused control, which the keyboard shortcuts rely on.
    ''' </summary>
    Private Sub FrmNCells_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        SettingsLoadNCells()
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Font and row sizes are recalculated on every size change, including the changes
    ''' SettingsLoadNCells makes during Load, so the layout follows the window height.
    ''' </summary>
    Private Sub FrmNCells_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        LabelSize()
    End Sub

    ''' <summary>
    ''' Geometry is saved once, after the user finishes dragging or resizing, instead of on every
    ''' intermediate Resize event.
    ''' </summary>
    Private Sub FrmNCells_ResizeEnd(sender As System.Object, e As System.EventArgs) Handles Me.ResizeEnd
        SettingsSaveNCells()
    End Sub

    ''' <summary>
    ''' Writes the state, size and position into My.Settings and persists them with Save. Used by
    ''' ResizeEnd and FormClosing.
    ''' </summary>
    Private Sub SettingsSaveNCells()
        My.Settings.NCellFormWindow = Me.WindowState
        ' Height and width are stored only in the Normal state, so a maximized or minimized window
        ' does not overwrite the stored restore size. The window state itself is always stored.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.NCellFormHeight = Me.Height
            My.Settings.NCellFormWidth = Me.Width
        End If
        ' Location is stored in every window state.
        My.Settings.NCellFormLastPosition = Me.Location
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Reads back what SettingsSaveNCells stored. It applies the window state first, then height
    ''' and width.
    ''' </summary>
    Private Sub SettingsLoadNCells()
        Me.WindowState = My.Settings.NCellFormWindow
        Me.Height = My.Settings.NCellFormHeight
        Me.Width = My.Settings.NCellFormWidth
        ' A stored X of -1 is treated as "no position saved yet". The form then keeps the location
        ' it already has, and that location is written into the settings, so the next save and
        ' load have a real position.
        If My.Settings.NCellFormLastPosition.X = -1 Then
            My.Settings.NCellFormLastPosition = Me.Location
        Else
            Me.Location = My.Settings.NCellFormLastPosition
        End If
    End Sub

End Class
