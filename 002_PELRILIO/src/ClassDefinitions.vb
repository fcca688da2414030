' Defines record types for radio cells, per-cell network controller entries, live measurements and
' the connected phone, plus helpers that look these records up, label them and turn them into
' text. Cells are identified by carrier, CID and LAC. Each comparable type orders itself by some
' of those keys through CompareTo, and the binary-search lookups only work on arrays already
' sorted in that same order. The CLF3 family writes one semicolon-separated line per cell.
' GISClass gives great-circle distances between coordinate pairs.
Option Explicit On 
Option Strict On
Imports System.IO.Ports

''' <summary>
''' Maps a carrier and LAC pair to a controller number. RNC is only a payload and takes no part in
''' ordering, so a probe with just Carrier and LAC set can find an entry.
''' </summary>
Public Class RNCClass
    Implements IComparable
    Public Carrier As Integer
    Public LAC As Integer
    Public RNC As Integer
  


    ''' <summary>
    ''' Orders by Carrier and then by LAC. For example, (Carrier 1, LAC 9) sorts before (Carrier 2,
    ''' LAC 1). Arrays passed to GetRNC must be sorted with this order first.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If (Not TypeOf obj Is RNCClass) Then
            Throw New ArgumentException("Objekte vom Typ RNClass können nur mit anderen Objekten vom Typ RNCClass verglichen werden")
        End If
        Dim C1 As RNCClass, C2 As RNCClass
        C1 = CType(Me, RNCClass)
        C2 = CType(obj, RNCClass)
        Dim E As Integer
        E = C1.Carrier.CompareTo(C2.Carrier)
        If E = 0 Then
            Return C1.LAC.CompareTo(C2.LAC)
        Else
            Return E
        End If
    End Function
    ''' <summary>
    ''' Builds a probe record and binary-searches RN, which must be sorted by CompareTo.
    ''' Array.BinarySearch returns a negative number on a miss, and that case returns 0.
    ''' </summary>
    Public Shared Function GetRNC(ByVal LAC As Integer, ByVal Carrier As Integer, ByRef RN() As RNCClass) As Integer
        Dim A As New RNCClass
        A.LAC = LAC
        A.Carrier = Carrier
        Dim B As Integer
        B = Array.BinarySearch(RN, A)
        If B > 0 Then
            Return RN(B).RNC
        Else
            Return 0
        End If
    End Function
End Class
''' <summary>
''' Known cell record with coordinates and a display name. Its sort key is CID then LAC, and Carrier
''' is left out of the ordering.
''' </summary>
Public Class CLFClass
    Implements IComparable
    Public CoordN As Single
    Public CoordE As Single
    Public CID As Integer
    Public LAC As Integer
    Public RNC As Integer
    Public Carrier As Integer
    Public Name As String


    ''' <summary>
    ''' Orders by CID and then LAC, so cells of different carriers that share CID and LAC compare as
    ''' equal.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If (Not TypeOf obj Is CLFClass) Then
            Throw New ArgumentException("Objekte vom Typ CTLClass1 können nur mit anderen Objekten vom Typ CTLClass1 verglichen werden")
        End If
        Dim C1 As CLFClass, C2 As CLFClass
        C1 = CType(Me, CLFClass)
        C2 = CType(obj, CLFClass)
        Dim E As Integer
        E = C1.CID.CompareTo(C2.CID)
        If E = 0 Then
            Return C1.LAC.CompareTo(C2.LAC)
        Else
            Return E
        End If
    End Function
    ''' <summary>
    ''' Linear scan, so Cells needs no sorting. The loop starts one past the lower bound, so the
    ''' first element is never examined. And evaluates all three tests, so an element that is
    ''' Nothing throws inside the Try, and the scan stops there with "".
    ''' </summary>
    Public Shared Function CellName(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClass) As String
        For û As Integer = LBound(Cells) + 1 To UBound(Cells)
            Try

                If Cells(û).CID = CID And Cells(û).Carrier = Carrier And Cells(û).LAC = LAC Then
                    Return Cells(û).Name
                End If
            Catch e As Exception
                Return ""
            End Try
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Same scan and match rule as CellName, but returns the record itself. Nothing means either no
    ''' match or that the scan reached an element that is Nothing.
    ''' </summary>
    Public Shared Function GetKnownCell(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClass) As CLFClass
        For û As Integer = LBound(Cells) + 1 To UBound(Cells)
            Try

                If Cells(û).CID = CID And Cells(û).Carrier = Carrier And Cells(û).LAC = LAC Then
                    Return Cells(û)
                End If
            Catch e As Exception
                Return Nothing
            End Try
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The four listed carrier codes get fixed labels. Any other code is padded to five digits and
    ''' its last two digits are returned; for example, 1234 becomes "01234" and returns "34".
    ''' </summary>
    Public Shared Function CarrierNameShort(ByVal Carrier As Integer) As String
        Select Case Carrier
            Case 26201
                Return "D1"
            Case 26202
                Return "D2"
            Case 26203
                Return "E+"
            Case 26207
                Return "O2"
            Case Else
                Return Carrier.ToString("00000").Substring(3, 2)
        End Select
    End Function
    ''' <summary>
    ''' Same four carrier codes as CarrierNameShort; every other code is drawn in light gray.
    ''' </summary>
    Public Shared Function CarrierColor(ByVal Carrier As Integer) As Color
        Select Case Carrier
            Case 26201
                Return Color.Magenta
            Case 26202
                Return Color.Red
            Case 26203
                Return Color.Green
            Case 26207
                Return Color.Blue
            Case Else
                Return Color.LightGray
        End Select
    End Function
    ''' <summary>
    ''' Writes carrier, CID, LAC and RNC zero-padded to five digits, then the coordinates with five
    ''' decimals and ";-1;", the name and a trailing ";0". The en-US culture forces a decimal point,
    ''' so a comma from the system culture cannot clash with the field layout. For example, Carrier
    ''' 1234, CID 56, LAC 7, RNC 0, N 48.1, E 11.5 and name X give
    ''' "01234;00056;00007;00000;48.10000;11.50000;-1;X;0".
    ''' </summary>
    Public Shared Function CLF3CLF(ByVal Meas As CLFClass) As String
        Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";" & Meas.CoordN.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";" & Meas.CoordE.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";-1;" & Meas.Name & ";0"
    End Function
    ''' <summary>
    ''' Same layout for a CLFClassVal. Unlike CLFClassVal.CLF3CLF, this overload has no special case
    ''' for zero coordinates.
    ''' </summary>
    Public Shared Function CLF3CLF(ByVal Meas As CLFClassVal) As String
        Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";" & Meas.CoordN.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";" & Meas.CoordE.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";-1;" & Meas.Name & ";0"
    End Function
End Class
''' <summary>
''' Holds the state of the attached handset. The numeric registration state is kept together with a
''' text form that is derived from it.
''' </summary>
Public Class PhoneClass
    Public Vendor As String
    Public Model As String
    Public ModelC As String
    Public Version As String
    Public Connected As Boolean
    Public Idx As Integer
    Public Battery As Integer
    Public CurrCommand As String
    Public RSSIOK As Boolean = True
    Public LastGoodData As DateTime

    Private myReg As Integer
    ''' <summary>
    ''' The setter stores the code and also refreshes the text behind RegStr. For example, 5 gives
    ''' "Roaming", any negative value gives "", and 6 or above gives "Unknown?".
    ''' </summary>
    Public Property RegInt() As Integer
        Get
            Return myReg
        End Get
        Set(ByVal value As Integer)
            myReg = value
            Select Case value
                Case Is < 0
                    myRegText = ""
                Case 0
                    myRegText = "Offline"
                Case 1
                    myRegText = "Home Network"
                Case 2
                    myRegText = "Searching"
                Case 3
                    myRegText = "Denied"
                Case 4
                    myRegText = "Unknown"
                Case 5
                    myRegText = "Roaming"
                Case Else
                    myRegText = "Unknown?"
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing until RegInt is first assigned, so RegStr returns Nothing before then.
    ''' </summary>
    Private myRegText As String
    Public ReadOnly Property RegStr() As String
        Get
            Return myRegText
        End Get
    End Property

End Class
''' <summary>
''' One measured cell sample. Because this is a Structure, assignments and array reads copy it, and
''' changing a copy leaves the original unchanged.
''' </summary>
Public Structure GSMMeasClass
    Implements IComparable
    Public Lat As Single
    Public Lon As Single
    Private myCID As Integer
    Public Property CID() As Integer
        Set(ByVal value As Integer)
            myCID = value
        End Set
        Get
            Return myCID
        End Get

    End Property
    ''' <summary>
    ''' Text view of the same CID backing field. Reading pads to five digits, so 42 reads as
    ''' "00042". Writing goes through CInt, which throws on text that is not numeric.
    ''' </summary>
    Public Property CIDstr() As String
        Set(ByVal value As String)
            myCID = CInt(value)
        End Set
        Get
            Return myCID.ToString("00000")
        End Get
    End Property
    ''' <summary>
    ''' Pads Carrier to five digits and takes the first three, so 12345 gives "123". sOperator below
    ''' takes the last two, which gives "45".
    ''' </summary>
    Public ReadOnly Property sCountry() As String
        Get
            Return Carrier.ToString("00000").Substring(0, 3)
        End Get
    End Property
    Public ReadOnly Property sOperator() As String
        Get
            Return Carrier.ToString("00000").Substring(3, 2)
        End Get
    End Property
    Public LAC As Integer
    Public RNC As Integer
    Public Carrier As Integer
    Public SigRSSI As Integer
    Public SigQual As Integer
    Public Name As String
    Public TimeStamp As Date
    Public Channel As Integer
    ''' <summary>
    ''' The band ranges do not overlap, and the label ranges below do not overlap either, so each
    ''' channel matches at most one rule of each kind. Channels that fall in no band range, such as
    ''' 126 or 900, keep the plain "GSM". Any channel under 125, including 0 and negative values,
    ''' counts as "GSM900".
    ''' </summary>
    Public ReadOnly Property Band() As String
        Get
            Dim B As String = "GSM"
            Dim Z As String = ""
            If Channel < 125 Then B = "GSM900"
            If Channel > 127 And Channel < 252 Then B = "GSM850"
            If Channel > 974 And Channel < 1024 Then B = "EGSM900"
            If Channel > 511 And Channel < 886 Then B = "GSM1800"

            If Channel > 12 And Channel < 50 Then Z = " (D1)"
            If Channel > 80 And Channel < 103 Then Z = " (D1)"
            If Channel > 121 And Channel < 125 Then Z = " (D1)"
            If Channel > 586 And Channel < 612 Then Z = " (D1)"

            If Channel > 0 And Channel < 13 Then Z = " (D2)"
            If Channel > 49 And Channel < 81 Then Z = " (D2)"
            If Channel > 102 And Channel < 122 Then Z = " (D2)"
            If Channel > 724 And Channel < 752 Then Z = " (D2)"

            If Channel > 974 And Channel < 1000 Then Z = " (E+)"
            If Channel > 776 And Channel < 864 Then Z = " (E+)"

            If Channel > 999 And Channel < 1024 Then Z = " (O2)"
            If Channel > 636 And Channel < 724 Then Z = " (O2)"
            Return B & Z
        End Get
    End Property

    ''' <summary>
    ''' Shorter band code, using the same ranges as Band except that only channels 1 to 124 count
    ''' for the first band. Channel 0, negative channels and channels in no range give "".
    ''' </summary>
    Public ReadOnly Property BandShort() As String
        Get
            Dim Z As String = ""
            If Channel > 0 And Channel < 125 Then Z = "G9"
            If Channel > 127 And Channel < 252 Then Z = "G85"
            If Channel > 974 And Channel < 1024 Then Z = "E9"
            If Channel > 511 And Channel < 886 Then Z = "18"
            If Channel = 0 Then Z = ""
            Return Z
        End Get
    End Property

    ''' <summary>
    ''' Same CID-then-LAC order as CLFClass, which leaves Carrier out.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If (Not TypeOf obj Is GSMMeasClass) Then
            Throw New ArgumentException("Objekte vom Typ GSMMeasClass können nur mit anderen Objekten vom Typ GSMMeasClass verglichen werden")
        End If
        Dim C1 As GSMMeasClass, C2 As GSMMeasClass
        C1 = CType(Me, GSMMeasClass)
        C2 = CType(obj, GSMMeasClass)
        Dim E As Integer
        E = C1.CID.CompareTo(C2.CID)
        If E = 0 Then
            Return C1.LAC.CompareTo(C2.LAC)
        Else
            Return E
        End If
    End Function
    ''' <summary>
    ''' Same field layout as CLFClass.CLF3CLF, filled from Lat and Lon. This variant alone ends the
    ''' line with CR LF, so its results can be appended to a file text directly.
    ''' </summary>
    Public Shared Function CLF3(ByVal Meas As GSMMeasClass) As String
        Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";" & Meas.Lat.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";" & Meas.Lon.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";-1;" & Meas.Name & ";0" & vbCrLf
    End Function
    ''' <summary>
    ''' Identical text to CLFClass.CLF3CLF for the same record. It carries no line ending.
    ''' </summary>
    Public Shared Function CLF3Text(ByVal Meas As CLFClass) As String
        Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";" & Meas.CoordN.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";" & Meas.CoordE.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";-1;" & Meas.Name & ";0"
    End Function
    Public Shared Function CLF3Text(ByVal Meas As CLFClassVal) As String
        Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";" & Meas.CoordN.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";" & Meas.CoordE.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";-1;" & Meas.Name & ";0"
    End Function
    Public IsKnown As Integer
    Public CBM As String
End Structure

''' <summary>
''' Shared math helpers that take and return plain numbers.
''' </summary>
Public Class GISClass
    Public Shared Function ArcCos(ByVal x As Double) As Double
        'Ermittelt den Arcuscosinus von x
        If x >= 1 Then
            ArcCos = 0
        ElseIf x <= -1 Then
            ArcCos = 3.14159265358979
        Else
            ' Uses acos(x) = atan(-x / sqrt(1 - x²)) + π/2, where 2·atan(1) is π/2. For example, x
            ' = 0 gives π/2. The guards above keep the square root argument positive, because at
            ' ±1 it would divide by zero.
            ArcCos = Math.Atan(-x / Math.Sqrt(-x * x + 1)) + 2 * Math.Atan(1)
        End If
    End Function
    Public Shared Function Entfernung(ByVal B1 As Single, ByVal L1 As Single, ByVal B2 As Single, ByVal L2 As Single) As Single
        ' Spherical law of cosines, with degrees converted to radians; the result is in the unit
        ' of the constant. ArcCos takes an argument that rounding pushed past 1, as for identical
        ' or very close points, as 0.
        Entfernung = CSng(6366707.019493707# * ArcCos(Math.Sin(B1 * Math.PI / 180) * Math.Sin(B2 * Math.PI / 180) + Math.Cos(B1 * Math.PI / 180) * Math.Cos(B2 * Math.PI / 180) * Math.Cos((L2 - L1) * Math.PI / 180)))
    End Function
End Class

''' <summary>
''' Cell record used for the sorted lookups. Its order covers Carrier, CID and LAC, so unlike
''' CLFClass all three parts of a cell identity take part in the binary search.
''' </summary>
Public Class CLFClassVal
    Implements IComparable
    Public CoordN As Single
    Public CoordE As Single
    Public CID As Integer
    Public LAC As Integer
    Public RNC As Integer
    Public Carrier As Integer
    Public Name As String
    Public Channel As Integer
    Public ReadOnly Property Band() As String
        Get
            Dim B As String = "GSM"
            Dim Z As String = ""
            If Channel < 125 Then B = "GSM900"
            If Channel > 127 And Channel < 252 Then B = "GSM850"
            If Channel > 974 And Channel < 1024 Then B = "EGSM900"
            If Channel > 511 And Channel < 886 Then B = "GSM1800"

            If Channel > 12 And Channel < 50 Then Z = " (D1)"
            If Channel > 80 And Channel < 103 Then Z = " (D1)"
            If Channel > 121 And Channel < 125 Then Z = " (D1)"
            If Channel > 586 And Channel < 612 Then Z = " (D1)"

            If Channel > 0 And Channel < 13 Then Z = " (D2)"
            If Channel > 49 And Channel < 81 Then Z = " (D2)"
            If Channel > 102 And Channel < 122 Then Z = " (D2)"
            If Channel > 724 And Channel < 752 Then Z = " (D2)"

            If Channel > 974 And Channel < 1000 Then Z = " (E+)"
            If Channel > 776 And Channel < 864 Then Z = " (E+)"

            If Channel > 999 And Channel < 1024 Then Z = " (O2)"
            If Channel > 636 And Channel < 724 Then Z = " (O2)"
            Return B & Z
        End Get
    End Property
    Public IsKnown As Integer
    ''' <summary>
    ''' Carrier without padding followed by CID padded to five digits. For example, Carrier 12345
    ''' and CID 42 give "1234500042".
    ''' </summary>
    Public ReadOnly Property XCID() As String
        Get
            Return Carrier.ToString & CID.ToString("00000")
        End Get
    End Property


    ''' <summary>
    ''' Carrier first, then CID, then LAC. GetKnownCellIndex and the lookups built on it depend on
    ''' the array being sorted by exactly this order.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If (Not TypeOf obj Is CLFClassVal) Then
            Throw New ArgumentException("Objekte vom Typ CTLClass1 können nur mit anderen Objekten vom Typ CTLClass1 verglichen werden")
        End If
        Dim C1 As CLFClassVal, C2 As CLFClassVal
        C1 = CType(Me, CLFClassVal)
        C2 = CType(obj, CLFClassVal)
        Dim E As Integer

        E = C1.Carrier.CompareTo(C2.Carrier)
        If E = 0 Then
            Dim F As Integer
            F = C1.CID.CompareTo(C2.CID)
            If F = 0 Then
                Return C1.LAC.CompareTo(C2.LAC)
            Else
                Return F
            End If
        Else
            Return E
        End If
    End Function
    ''' <summary>
    ''' Returns "" when the index is negative, because Array.BinarySearch signals a miss that way.
    ''' </summary>
    Public Shared Function CellName(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClassVal) As String
        Dim Z As Integer = GetKnownCellIndex(CID, LAC, Carrier, Cells)
        If Z < 0 Then Return ""
        Return Cells(Z).Name
    End Function

    ''' <summary>
    ''' Linear scan kept beside the binary-search version. It starts one past the lower bound and
    ''' returns "" as soon as an element throws, for example one that is Nothing.
    ''' </summary>
    <Obsolete()> _
    Public Shared Function CellNameOLD(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClassVal) As String
        For û As Integer = LBound(Cells) + 1 To UBound(Cells)
            Try

                If Cells(û).CID = CID And Cells(û).Carrier = Carrier And Cells(û).LAC = LAC Then
                    Return Cells(û).Name
                End If
            Catch e As Exception
                Return ""
            End Try
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Returns Nothing on a miss. Cells must be sorted by CompareTo for this to find anything.
    ''' </summary>
    Public Shared Function GetKnownCell(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClassVal) As CLFClassVal
        Dim Z As Integer = GetKnownCellIndex(CID, LAC, Carrier, Cells)
        If Z < 0 Then Return Nothing
        Return Cells(Z)
    End Function
    ''' <summary>
    ''' Linear-scan predecessor of GetKnownCell, with the same stop-on-exception behavior as
    ''' CellNameOLD.
    ''' </summary>
    <Obsolete()> _
    Public Shared Function GetKnownCellOld(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClassVal) As CLFClassVal
        For û As Integer = LBound(Cells) + 1 To UBound(Cells)
            Try

                If Cells(û).CID = CID And Cells(û).Carrier = Carrier And Cells(û).LAC = LAC Then
                    Return Cells(û)
                End If
            Catch e As Exception
                Return Nothing
            End Try
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The probe sets only the three compared fields. The result is the element's index, or a
    ''' negative number when no element compares equal.
    ''' </summary>
    Public Shared Function GetKnownCellIndex(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells() As CLFClassVal) As Integer
        Dim A As New CLFClassVal
        A.CID = CID
        A.LAC = LAC
        A.Carrier = Carrier
        Return Array.BinarySearch(Cells, A)

    End Function
    ''' <summary>
    ''' Same mapping as CLFClass.CarrierNameShort. Codes not listed yield the last two of five
    ''' padded digits.
    ''' </summary>
    Public Shared Function CarrierNameShort(ByVal Carrier As Integer) As String
        Select Case Carrier
            Case 26201
                Return "D1"
            Case 26202
                Return "D2"
            Case 26203
                Return "E+"
            Case 26207
                Return "O2"
            Case Else
                Return Carrier.ToString("00000").Substring(3, 2)
        End Select
    End Function
    Public Shared Function CarrierColor(ByVal Carrier As Integer) As Color
        Select Case Carrier
            Case 26201
                Return Color.Magenta
            Case 26202
                Return Color.Red
            Case 26203
                Return Color.Green
            Case 26207
                Return Color.Blue
            Case Else
                Return Color.LightGray
        End Select
    End Function
    Public Shared Function CLF3CLF(ByVal Meas As CLFClassVal) As String
        ' A cell with both coordinates at zero is written with "0;0;0" in place of the coordinates
        ' and the -1 field. Every other cell uses the same layout as CLFClass.CLF3CLF.
        If Meas.CoordN = 0 And Meas.CoordE = 0 Then
            Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";0;0;0;" & Meas.Name & ";0"
        Else
            Return Meas.Carrier.ToString("00000") & ";" & Meas.CID.ToString("00000") & ";" & Meas.LAC.ToString("00000") & ";" & Meas.RNC.ToString("00000") & ";" & Meas.CoordN.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";" & Meas.CoordE.ToString("0.00000", New System.Globalization.CultureInfo("en-US")) & ";-1;" & Meas.Name & ";0"
        End If
    End Function
    ''' <summary>
    ''' Recursive binary search over C(l) to C(u), comparing Cell with XCID as strings. It therefore
    ''' needs the array to ascend by XCID text, which is a different order from CompareTo. Slots
    ''' that are Nothing are treated as smaller than Cell, so the search moves right past them. For
    ''' example, with l = 0 and u = 4, PP is 2; if Cell is larger, the next range is (2,4), then
    ''' (3,4), where C(4) is checked last.
    ''' </summary>
    Public Shared Function FindXCIDname(ByVal Cell As String, ByRef C() As CLFClassVal, ByVal l As Integer, ByVal u As Integer) As String
        Dim PP As Integer = (l + u) \ 2
        If Not (C(PP) Is Nothing) AndAlso Cell = C(PP).XCID Then Return C(PP).Name
        ' Both halves keep PP as a bound, so the recursion stops once u - l is 1 or less; then
        ' PP is l, and u is the one entry left to compare.
        If PP > l And PP < u Then
            If C(PP) Is Nothing OrElse Cell > C(PP).XCID Then
                Return FindXCIDname(Cell, C, PP, u)
            Else
                Return FindXCIDname(Cell, C, l, PP)
            End If
        Else
            If u > l AndAlso Not (C(u) Is Nothing) AndAlso Cell = C(u).XCID Then Return C(u).Name
            Return ""
        End If
    End Function

End Class
