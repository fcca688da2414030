' Holds the form's shared state for eight serial channels and a GPS port: per-channel last and
' data strings, timeout counts, outgoing and history collections, and one SerialPort each. Every
' port is declared WithEvents so its events can be bound with Handles clauses. It also sizes fixed
' arrays for cell records and sound file names, runs designer setup in the constructor and frees
' designer components on dispose.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public KnownCells(25000) As CLFClassVal
    ''' <summary>
    ''' The upper bound 1000 gives 1001 slots (0 to 1000), each Nothing until assigned.
    ''' </summary>
    Public CBCells As CLFClassVal() = New CLFClassVal(1000) {}
    Public NoResize As Integer = 0

    Public Com1Last As String = ""
    Public Com2Last As String = ""
    Public Com3Last As String = ""
    Public Com4Last As String = ""
    Public Com5Last As String = ""
    Public Com6Last As String = ""
    Public Com7Last As String = ""
    Public Com8Last As String = ""

    Public Com1Data As String = ""
    Public Com2Data As String = ""
    Public Com3Data As String = ""
    Public Com4Data As String = ""
    Public Com5Data As String = ""
    Public Com6Data As String = ""
    Public Com7Data As String = ""
    Public Com8Data As String = ""

    ''' <summary>
    ''' Channels 6 to 8 start at 16 and the rest at 12, so ComDefaultTimeout (15) matches none of
    ''' the per-channel starting values.
    ''' </summary>
    Public Com1Timeout As Integer = 12
    Public Com2Timeout As Integer = 12
    Public Com3Timeout As Integer = 12
    Public Com4Timeout As Integer = 12
    Public Com5Timeout As Integer = 12
    Public Com6Timeout As Integer = 16
    Public Com7Timeout As Integer = 16
    Public Com8Timeout As Integer = 16
    Public ComDefaultTimeout As Integer = 15

    ''' <summary>
    ''' VB Collection objects are 1-based, so the first queued item is at index 1.
    ''' </summary>
    Public Com1ToSend As New Collection
    Public Com2ToSend As New Collection
    Public Com3ToSend As New Collection
    Public Com4ToSend As New Collection
    Public Com5ToSend As New Collection
    Public Com6ToSend As New Collection
    Public Com7ToSend As New Collection
    Public Com8ToSend As New Collection

    Public Com1History As New Collection
    Public Com2History As New Collection
    Public Com3History As New Collection
    Public Com4History As New Collection
    Public Com5History As New Collection
    Public Com6History As New Collection
    Public Com7History As New Collection
    Public Com8History As New Collection

    Public Com1HistoryFull As New Collection
    Public Com2HistoryFull As New Collection
    Public Com3HistoryFull As New Collection
    Public Com4HistoryFull As New Collection
    Public Com5HistoryFull As New Collection
    Public Com6HistoryFull As New Collection
    Public Com7HistoryFull As New Collection
    Public Com8HistoryFull As New Collection

    Public NCellHistory As New Collection

    ''' <summary>
    ''' Bound 8 gives nine slots per array, indexes 0 to 8.
    ''' </summary>
    Public SoundFileNewCell(8) As String
    Public SoundFileCellChange(8) As String

    ''' <summary>
    ''' Private, unlike the eight channel ports, so only code in Form1 can reach it.
    ''' </summary>
    Private WithEvents serialPortGPS As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom1 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom2 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom3 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom4 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom5 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom6 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom7 As New System.IO.Ports.SerialPort()
    Public WithEvents serialPortCom8 As New System.IO.Ports.SerialPort()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
