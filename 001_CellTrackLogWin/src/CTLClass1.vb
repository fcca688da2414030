''' <summary>
''' Holds one record with an id, LAC, RNC, carrier, signal values, a name and two coordinates.
''' Setting CID through any of its three forms also derives a sector number and a cell text with one
''' digit masked as "x", read back through Cell and Sector. Records sort by CID, then by LAC. Shared
''' helpers scan an array of records for the first match by CID, or by CID, LAC and Carrier, and
''' return its name or a coordinate, or "" or 0 when nothing matches or an element throws. Two
''' further helpers turn a percentage into a hex opacity and a value into a scale string.
''' </summary>
Public Class CTLClass1
    Implements IComparable
    Public CoordN As Single
    Public CoordE As Single
    ''' <summary>
    ''' myCell and mySector are written only in the CID setters, so they stay consistent with myCID
    ''' only when the id is set through CID.
    ''' </summary>
    Private myCID As Integer
    Private myCell As String
    Private mySector As Integer
    Public LAC As Integer
    Public RNC As Integer
    Public Carrier As Integer
    Public SigQual As Integer
    Public SigLvl As Integer
    Public Name As String

    Property CID() As Integer
        Get
            Return Me.myCID
        End Get
        Set(ByVal Value As Integer)
            Me.myCID = Value
            ' Right yields the last digit as text, which is converted to Integer. For example
            ' 12343 gives sector 3, while 12345 gives 5 and is then reset to 1.
            Me.mySector = Microsoft.VisualBasic.Right(Value.ToString, 1)
            If Me.mySector < 1 Or Me.mySector > 3 Then
                Me.mySector = 1
            End If
            ' The value is zero-padded to four digits and the first four are kept, so 12343
            ' becomes "1234x" and 45 becomes "0045x"; any digits past the fourth are lost.
            Me.myCell = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Format(Value, "0000"), 4) & "x"
        End Set
    End Property
    Property CID(ByVal s As Integer) As String
        Get
            Return Me.myCID.ToString
        End Get
        Set(ByVal Value As String)
            Me.myCID = CInt(Value)
            Me.mySector = Microsoft.VisualBasic.Right(Value, 1)
            If Me.mySector < 1 Or Me.mySector > 3 Then
                Me.mySector = 1
            End If
            ' The cell text drops the last character of the given text, so "12343" becomes
            ' "1234x".
            Me.myCell = Microsoft.VisualBasic.Format(Integer.Parse(Value.Substring(0, Microsoft.VisualBasic.Len(Value) - 1)), "0000") & "x"
        End Set
    End Property
    ''' <summary>
    ''' SectPos is the 1-based position of the sector digit within the five-digit padded id, and
    ''' that digit is replaced by "x" in Cell. For example "12343" with SectPos 3 gives sector 3 and
    ''' cell "12x43". Unlike the other setters, the sector here is not limited to 1 to 3.
    ''' </summary>
    Property CID(Optional ByVal s As Integer = 0, Optional ByVal SectPos As Integer = 5) As String
        Get
            Return Me.myCID.ToString
        End Get
        Set(ByVal Value As String)
            ' A position outside 1 to 5 falls back to the fifth digit.
            If SectPos < 1 Or SectPos > 5 Then
                SectPos = 5
            End If
            Try
                ' Text that cannot be parsed becomes 00000 (id 0), so the digit lookup below still
                ' finds five characters.
                Value = Microsoft.VisualBasic.Format(Integer.Parse(Value), "00000")
            Catch ex As Exception
                Value = "00000"
            End Try
            Me.myCID = CInt(Value)
            Me.mySector = CInt(Value.Substring(SectPos - 1, 1))
            Me.myCell = Microsoft.VisualBasic.Left(Value, SectPos - 1) & "x"
            ' With SectPos 5 on a five-digit value there is nothing after the "x", so nothing is
            ' appended.
            If SectPos < Microsoft.VisualBasic.Len(Value) Then
                Me.myCell = Me.myCell & Value.Substring(SectPos)
            End If
        End Set
    End Property
    ReadOnly Property Cell() As String
        Get
            Return Me.myCell
        End Get
    End Property
    ReadOnly Property Sector() As Integer
        Get
            Return Me.mySector
        End Get
    End Property

    ''' <summary>
    ''' Carrier and all other fields are ignored, so records that differ only in carrier compare as
    ''' equal.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim i As Integer
        If Not TypeOf obj Is CTLClass1 Then
            Throw New ArgumentException( _
            "Objekte vom Typ CTLClass1 können nur mit anderen Objekten vom Typ CTLClass1 verglichen werden")
        End If
        Dim NodeA As CTLClass1 = Me
        Dim NodeB As CTLClass1 = CType(obj, CTLClass1)

        i = NodeA.CID.CompareTo(NodeB.CID)
        If i = 0 Then
            Return NodeA.LAC.CompareTo(NodeB.LAC)
        Else
            Return i
        End If
    End Function

    Public Shared Function Opac(ByVal wert As Integer) As String
        ' For example 50 gives 127.5, which CInt rounds to even as 128, giving "80". The output is
        ' lowercase and unpadded, so 5 gives 13 and then "d".
        Return Convert.ToString(CInt(wert / 100 * 255), 16)
    End Function
    Public Shared Function CScale(ByVal wert As Integer, ByVal ScaleFact As Single) As String
        ' For example wert 50 with ScaleFact 1 gives "2". The / operator is floating-point
        ' division, so a wert of 0 gives an infinite value rather than an exception.
        Return Convert.ToString((100 / wert) ^ ScaleFact)
    End Function


    ''' <summary>
    ''' The first match wins, and an empty array gives "". An element that throws, such as Nothing,
    ''' ends the search with "" even if a later element would match.
    ''' </summary>
    Public Shared Function CellName(ByVal CID As Integer, ByRef Cells As CTLClass1()) As String
        Dim i As Integer
        For i = LBound(Cells) To UBound(Cells)
            Try
                If Cells(i).CID = CID Then
                    Return Cells(i).Name
                End If
            Catch ex As Exception
                Return ""
            End Try
        Next
        Return ""
    End Function
    ''' <summary>
    ''' All three fields must match; And evaluates every comparison.
    ''' </summary>
    Public Shared Function CellName(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells As CTLClass1()) As String
        Dim i As Integer
        For i = LBound(Cells) To UBound(Cells)
            Try
                If Cells(i).CID = CID And Cells(i).Carrier = Carrier And Cells(i).LAC = LAC Then
                    Return Cells(i).Name
                End If
            Catch ex As Exception
                Return ""
            End Try
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Returning 0 for no match cannot be told apart from a stored coordinate of 0.
    ''' </summary>
    Public Shared Function CellPosN(ByVal CID As Integer, ByRef Cells As CTLClass1()) As Single
        Dim i As Integer
        For i = LBound(Cells) To UBound(Cells)
            Try
                If Cells(i).CID = CID Then
                    Return Cells(i).CoordN
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next
        Return 0
    End Function
    Public Shared Function CellPosN(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells As CTLClass1()) As Single
        Dim i As Integer
        For i = LBound(Cells) To UBound(Cells)
            Try
                If Cells(i).CID = CID And Cells(i).Carrier = Carrier And Cells(i).LAC = LAC Then
                    Return Cells(i).CoordN
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The search is the same as in CellPosN, but CoordE is returned.
    ''' </summary>
    Public Shared Function CellPosE(ByVal CID As Integer, ByRef Cells As CTLClass1()) As Single
        Dim i As Integer
        For i = LBound(Cells) To UBound(Cells)
            Try
                If Cells(i).CID = CID Then
                    Return Cells(i).CoordE
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next
        Return 0
    End Function
    Public Shared Function CellPosE(ByVal CID As Integer, ByVal LAC As Integer, ByVal Carrier As Integer, ByRef Cells As CTLClass1()) As Single
        Dim i As Integer
        For i = LBound(Cells) To UBound(Cells)
            Try
                If Cells(i).CID = CID And Cells(i).Carrier = Carrier And Cells(i).LAC = LAC Then
                    Return Cells(i).CoordE
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next
        Return 0
    End Function

End Class
