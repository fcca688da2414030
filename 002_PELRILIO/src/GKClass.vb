''' <summary>
''' Converts coordinates with two independent shared routines that keep no state and return their
''' results through ByRef outputs. One turns the grid pair hw, rw in metres into latitude and
''' longitude in degrees, using a series expansion around a central meridian chosen from the
''' millions digit of rw. The other moves a longitude and latitude from the Bessel ellipsoid to
''' WGS84, going through earth-centred cartesian coordinates and a seven-parameter similarity
''' transform with an iterative latitude solution.
''' </summary>
Public Class GKclass
    '###############################################################################################################################
    '### Classname: GKclass
    '###############################################################################################################################
    Public Shared Sub gauss_krueger_nach_geographisch(ByVal hw As Double, ByVal rw As Double, ByRef Lat As Double, ByRef Lon As Double)
        '###############################################################################################################################
        '### SubName:   gauss_krueger_nach_geographisch
        '###############################################################################################################################
        Dim dF As Double '******* Entzerrung ***************
        Dim b As Double  '******* Entzerrung ***************
        Dim b2 As Double '******* Entzerrung ***************
        Dim t2 As Double '******* Entzerrung ***************
        Dim dE2 As Double '******* Entzerrung ***************
        Dim n2 As Double '******* Entzerrung ***************
        Dim I_dR As Double '******* Entzerrung ***************
        Dim I_nue As Double '******* Entzerrung ***************
        Dim N As Double '******* Entzerrung ***************
        Dim z As Double '******* Entzerrung ***************
        Dim m As Integer '******* Entzerrung ***************
        Dim y As Double '******* Entzerrung ***************
        Dim b_quer As Double
        Dim I_Fnew As Double
        Dim I_Lnew As Double
        Dim p As PointF
        p.X = 0 : p.Y = 0

        'Verbesserung (Helmert)
        dE2 = 0.0067192188 '********  Hier kann Geoid geändert werden ! **********
        ' I_dR scales the curvature radius n2 and dE2 weights the cos² term t2. Together they are
        ' the ellipsoid inputs of the corrections below, so changing them shifts every result.
        I_dR = 6398786.849 '********  Hier kann Geoid geändert werden ! **********

        ' The millions digit of rw selects the meridian, and the rest minus 500000 gives y, the
        ' signed distance in metres from it. Example: rw = 3512345 gives m = 3 and y = 12345, a
        ' point just east of 9°.
        m = Convert.ToInt32(Math.Floor(rw / 1000000))
        y = rw - m * 1000000 - 500000
        'Entzerrung:
        b = (hw / 10000855.7646)
        ' b is hw scaled by a fixed divisor, and the polynomial in b² below is evaluated in Horner
        ' form.
        b2 = b * b
        dF = 325632.08677 * b * ((((((0.00000562025 * b2 - 0.0000436398) * b2 + 0.00022976983) * b2 - 0.00113566119) * b2 + _
                                  0.00424914906) * b2 - 0.00831729565) * b2 + 1)
        ' The series yields seconds of arc. Dividing by 3600 gives degrees and dividing by 180/π
        ' gives radians, so dF is the starting latitude in radians for the corrections.
        dF = dF / (60.0 * 60.0)
        dF = dF / (180.0 / Math.PI)
        ' N holds cos(dF), not a curvature radius. t2 is dE2·cos², and n2 divides I_dR by √(1+t2),
        ' giving the radius that turns y into the angle I_nue.
        N = Math.Cos(dF)
        t2 = dE2 * (N * N)
        n2 = I_dR / (Math.Sqrt(1 + t2))
        b_quer = Math.Tan(dF)
        I_nue = y / n2
        ' Terms in I_nue² and I_nue⁴ with tan(dF) lower the latitude as the point moves away from
        ' the central meridian. For y = 0 both terms vanish and I_Fnew equals dF.
        I_Fnew = dF - I_nue * I_nue * b_quer * (1 + t2) / 2 + I_nue * I_nue * I_nue * I_nue * b_quer * _
                 (5 + 3 * b_quer * b_quer + 6 * t2 - 6 * t2 * b_quer * b_quer) / 24
        I_Fnew = I_Fnew * (180.0 / Math.PI)  ' in grad
        ' z is the longitude offset times cos(dF), built as a series up to the fifth power of
        ' I_nue. Dividing by N undoes that cosine.
        z = I_nue - I_nue * I_nue * I_nue * (1 + 2 * b_quer * b_quer + t2) / 6 + _
            I_nue * I_nue * I_nue * I_nue * I_nue * (5 + 28 * b_quer * b_quer + 24 * b_quer * b_quer * b_quer * b_quer) / 120
        ' Adding m·3 places the result relative to Greenwich, so a point with y = 0 lies exactly
        ' at 3·m degrees.
        I_Lnew = z * (180.0 / Math.PI) / N + m * 3 ' in grad
        ' Both outputs are in degrees on the ellipsoid implied by dE2 and I_dR, and no height is
        ' produced.
        Lat = I_Fnew
        Lon = I_Lnew
    End Sub

    ''' <summary>
    ''' Takes longitude in_lg and latitude in_bg in degrees and writes WGS84 longitude lg and
    ''' latitude bg in degrees. The arguments come longitude first, the reverse of the grid
    ''' routine's Lat, Lon outputs.
    ''' </summary>
    Public Shared Sub HelmertTransformation(ByVal in_lg As Double, ByVal in_bg As Double, ByRef lg As Double, ByRef bg As Double)
        '###############################################################################################################################
        '### SubName:   HelmertTransformation
        '###############################################################################################################################
        '### Beschreibung siehe:   http://kartographie.geo.tu-dresden.de/downloadDateien/Helmert_Transformation.doc
        '### Quelle: Systems of Reference for an Helmert-Transformation
        '###############################################################################################################################
        '####################################################################################
        ' ********** Örtliches Ellipsoid **********

        ' Bessel 1841
        Const a As Double = 6377397.155
        ' a is the semi-major axis in metres and e2 the squared eccentricity of the source
        ' ellipsoid. They enter only the conversion to cartesian coordinates.
        Const e2 As Double = 0.006674372229629428

        '********** Transformationsparameter************************************************

        Const d_x As Double = 591.28
        Const d_y As Double = 81.35
        Const d_z As Double = 396.39
        ' The shifts are in metres and d_s is a scale change of 9.82 parts per million. The
        ' rotations are small angles in radians, applied through a linearised rotation matrix that
        ' relies on their small size.
        Const d_s As Double = 9.82 * 0.000001
        Const r_x As Double = -7.16069806998785 * 0.000001
        Const r_y As Double = 3.56822869296619E-07
        Const r_z As Double = 7.0685834705770399873869536843929 * 0.000001


        '********** WGS84 ************************************************
        Dim bg_1 As Double
        Dim bg_2 As Double
        Dim lg_1 As Double
        Dim bg_Iteration As Double
        Dim X_alt As Double
        Dim Y_alt As Double
        Dim Z_alt As Double
        Dim X_neu As Double
        Dim Y_neu As Double
        Dim Z_neu As Double
        Dim NN_2 As Double

        ' Seiten:

        Const a_2 As Double = 6378137
        ' These are the WGS84 semi-major axis and squared eccentricity, used only in the latitude
        ' iteration.
        Const e2_2 As Double = 0.0066943799

        'Berechnung

        bg_1 = in_bg / 180.0 * Math.PI
        lg_1 = in_lg / 180.0 * Math.PI

        ' Berechnung des Hilfswertes N

        NN_2 = e2 * Math.Sin(bg_1) * Math.Sin(bg_1)
        NN_2 = 1.0 - NN_2
        NN_2 = Math.Sqrt(NN_2)
        NN_2 = a / NN_2

        ' Umrechnung in rechtwinklige Koordinaten

        X_alt = NN_2 * Math.Cos(bg_1) * Math.Cos(lg_1)
        Y_alt = NN_2 * Math.Cos(bg_1) * Math.Sin(lg_1)
        Z_alt = NN_2 * (1.0 - e2) * Math.Sin(bg_1)

        ' Berechnung der Koordinaten im WGS84

        X_neu = ((1 + d_s) * X_alt) + (r_z * Y_alt) - (r_y * Z_alt) + d_x
        Y_neu = (-1.0 * r_z * X_alt) + ((1.0 + d_s) * Y_alt) + (r_x * Z_alt) + d_y
        Z_neu = (r_y * X_alt) - (r_x * Y_alt) + ((1 + d_s) * Z_alt) + d_z

        ' Berechnung der geozentrische Koordinaten im WGS84...

        ' Länge im WGS84

        lg_1 = Math.Atan(Y_neu / X_neu)

        ' Breite im WGS84 (iterativ!)

        bg_2 = (X_neu * X_neu) + (Y_neu * Y_neu)
        bg_2 = Math.Sqrt(bg_2)
        bg_2 = Z_neu / bg_2
        bg_2 = Math.Atan(bg_2)
        bg_Iteration = 99999999.0
        Do
            ' Each pass recomputes N at the previous latitude and solves tan φ = (Z + e2·N·sin
            ' φ)/p. The loop stops when two successive values differ by less than 1e-15 radians.
            bg_Iteration = bg_2
            NN_2 = 1.0 - (e2_2 * Math.Sin(bg_2) * Math.Sin(bg_2))
            NN_2 = Math.Sqrt(NN_2)
            NN_2 = a_2 / NN_2

            bg_2 = (X_neu * X_neu) + (Y_neu * Y_neu)
            bg_2 = Math.Sqrt(bg_2)
            bg_2 = (Z_neu + (e2_2 * NN_2 * Math.Sin(bg_Iteration))) / bg_2
            bg_2 = Math.Atan(bg_2)
        Loop Until Math.Abs(bg_2 - bg_Iteration) < 0.000000000000001

        ' Converts back from radians to degrees; no ellipsoidal height is returned.
        bg = (bg_2 / Math.PI) * 180.0
        lg = (lg_1 / Math.PI) * 180.0
    End Sub
End Class
