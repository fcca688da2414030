''' <summary>
''' Keeps the latest receiver state in public fields and updates it one NMEA sentence at a time
''' through the write-only NMEA property. Each assignment splits the sentence at commas and branches
''' on the tag in field 0. GPGGA supplies position, altitude and satellites in use, GPRMC supplies
''' position, speed, course and UTC time, GPGSA supplies the Fix mode and HDOP, and GPGSV supplies
''' satellites in view. Fields a sentence does not touch keep their earlier values, so the state
''' reflects every sentence fed so far. Fix uses 1 for none, 2 for 2D and 3 for 3D.
''' </summary>
Public Class GPSClass
    '###############################################################################################################################
    '### Classname   GPSClass
    '###############################################################################################################################
    '########################################### Variablen
    Public Lat As Single
    ''' <summary>
    ''' Lat and Lon hold signed decimal degrees with south and west negative. Both are set to 0
    ''' whenever Fix drops to 1.
    ''' </summary>
    Public Lon As Single
    Public Alt As Single
    ''' <summary>
    ''' Spd is in km/h, converted from the knots that GPRMC sends.
    ''' </summary>
    Public Spd As Single
    Public Hdg As Single
    Public Fix As Integer
    Public HDOP As Single
    Public SatInUse As Integer
    Public SatInView As Integer
    ''' <summary>
    ''' TimeStamp is the local clock at the last accepted position, while TimeGPS is the receiver's
    ''' time of day from GPRMC.
    ''' </summary>
    Public TimeStamp As Date
    Public TimeGPS As Date
    '########################################### Property'
    Public WriteOnly Property NMEA() As String
        Set(ByVal Value As String)
            Dim GPS() As String   'String von GPS in Felder aufteilen
            Dim x, y, z As Single

            ' Fields are read by position, so each tag's UBound test below guards the highest
            ' index its block reads.
            GPS = Split(Value, ",")

            ' GPGGA  allgemeine fixdaten
            If GPS(0) = "$GPGGA" And UBound(CType(GPS, Array)) > 5 Then
                ' Four empty fields in a row mean the receiver left the position blank, so the
                ' whole GPGGA update is skipped.
                If Not Value.Contains(",,,,") Then
                    ' Field 6 is the fix quality, and any value above 0 counts as a position.
                    If Val(GPS(6)) > 0 Then
                        Lat = 0 : Lon = 0
                        ' Raises Fix to 2 but keeps a 3 set earlier. More than four satellites in
                        ' use then promotes it to 3.
                        If Fix < 3 Then Fix = 2
                        SatInUse = Val(GPS(7))
                        If SatInUse > 4 Then Fix = 3
                        Single.TryParse(GPS(8), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), HDOP)
                        Single.TryParse(GPS(2), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), z)
                        ' Converts ddmm.mmmm to degrees. Example: 4807.038 / 100 = 48.07038, whole
                        ' degrees 48, and 0.07038 / 0.6 = 0.1173, giving 48.1173.
                        z = z / 100
                        x = Math.Floor(z)
                        x = x + ((z - x) / 0.6)
                        If GPS(3) = "N" Then Lat = x
                        If GPS(3) = "S" Then Lat = -1 * x
                        Single.TryParse(GPS(4), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), z)
                        z = z / 100
                        y = Math.Floor(z)
                        y = y + ((z - y) / 0.6)
                        If GPS(5) = "E" Then Lon = y
                        If GPS(5) = "W" Then Lon = -1 * y
                        Single.TryParse(GPS(9), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), Alt)
                        ' An unparsed coordinate or an unknown hemisphere letter leaves 0, which
                        ' sets Fix to 1 even though the fix quality was positive.
                        If Lat = 0 Or Lon = 0 Then Fix = 1
                        TimeStamp = Now
                    Else
                        Fix = 1
                        Lat = 0 : Lon = 0
                        ' With no position, TimeGPS is reset to the start of 1900, so it no longer
                        ' shows the time of the last position.
                        TimeGPS = Convert.ToDateTime("01.01.1900 00:00:00")
                    End If
                End If
            End If
            ' This runs even when the empty-field check skipped the block above. Val gives 0 for
            ' an empty field.
            If GPS(0) = "$GPGGA" And UBound(CType(GPS, Array)) > 6 Then SatInUse = Val(GPS(7))

            ' GPRMC  geschwindigkeit & richtungsweiser daten
            If GPS(0) = "$GPRMC" And UBound(CType(GPS, Array)) > 7 Then
                ' Status A in field 2 marks valid data. The coordinate conversion matches GPGGA,
                ' with every field shifted by one position.
                If Not Value.Contains(",,,,,") Then
                    If GPS(2) = "A" Then
                        Lat = 0 : Lon = 0
                        If Fix < 3 Then Fix = 2
                        Single.TryParse(GPS(3), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), z)
                        z = z / 100
                        x = Math.Floor(z)
                        x = x + ((z - x) / 0.6)
                        If GPS(4) = "N" Then Lat = x
                        If GPS(4) = "S" Then Lat = -1 * x
                        Single.TryParse(GPS(5), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), z)
                        z = z / 100
                        y = Math.Floor(z)
                        y = y + ((z - y) / 0.6)
                        If GPS(6) = "E" Then Lon = y
                        If GPS(6) = "W" Then Lon = -1 * y
                        Single.TryParse(GPS(7), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), Spd)
                        ' Multiplying knots by 1.852 gives km/h, so 10 knots become 18.52.
                        Spd = Spd * 1.852F
                        Single.TryParse(GPS(8), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), Hdg)
                        If GPS(2) <> "A" Then Fix = 1
                        If Lat = 0 Or Lon = 0 Then Fix = 1
                        TimeStamp = Now
                        ' Field 1 in hhmmss form becomes a time string, e.g. 123519.00 becomes
                        ' 12:35:19.00. Since the string has no date, the parsed value carries the
                        ' current date.
                        TimeGPS = Convert.ToDateTime(GPS(1).Substring(0, 2) & ":" & GPS(1).Substring(2, 2) & ":" & GPS(1).Substring(4))
                    End If
                End If
            End If
            If GPS(0) = "$GPRMC" And UBound(CType(GPS, Array)) > 2 Then
                ' Any GPRMC not marked A, even one too short for the block above, clears the
                ' position and sets Fix to 1.
                If Not GPS(2) = "A" Then
                    Fix = 1
                    Lat = 0 : Lon = 0
                    TimeGPS = Convert.ToDateTime("01.01.1900 00:00:00")
                End If
            End If

            '  GPGSA  fixdaten
            If GPS(0) = "$GPGSA" Then
                ' Field 2 of GPGSA is the mode 1, 2 or 3 and overwrites Fix directly. Field 16
                ' holds HDOP.
                Fix = CInt(GPS(2))
                If UBound(CType(GPS, Array)) > 15 Then Single.TryParse(GPS(16), Globalization.NumberStyles.Any, New Globalization.CultureInfo("en-US"), HDOP)
            End If

            '  GPGSV  view satelites
            If GPS(0) = "$GPGSV" And UBound(CType(GPS, Array)) > 4 Then SatInView = Val(GPS(3))

        End Set
    End Property
End Class
