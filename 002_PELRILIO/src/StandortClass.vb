''' <summary>
''' Plain holder pairing a Lat/Lon position with a free-text Comment.
''' </summary>
Public Class StandortClass
    Public Lat As Single
    Public Lon As Single
    Public Comment As String
End Class
