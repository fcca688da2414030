''' <summary>
''' Names a cell dropped on the map and can snap its coordinates to a nearby known cell. On load,
''' FindClosest scans Form1.KnownCells from KCl to KCu for the nearest cell whose distance is above
''' 0 and below 120, and highlights both labels if one is found. Clicking either label copies that
''' cell's coordinates into FrmMap.DragDropCell. OK sets the name from the combo text and lists it
''' if new.
''' </summary>
Public Class FrmNewCell
    ''' <summary>
    ''' Index of the nearest qualifying known cell, or -1 if none; reset on each load so an earlier
    ''' match is not reused.
    ''' </summary>
    Private EntfFound As Integer = -1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim NewC As Boolean = False

        FrmMap.DragDropCell.Name = cmbCellInfo.Text
        ' NewC becomes True when the text is already listed, so despite its name it prevents a
        ' duplicate entry.
        For n As Integer = 0 To cmbCellInfo.Items.Count - 1
            If cmbCellInfo.Items(n).ToString = cmbCellInfo.Text Then NewC = True
        Next
        If NewC = False Then cmbCellInfo.Items.Add(cmbCellInfo.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub FindClosest()
        Dim EntfTemp As Single = 0.0F
        Dim MinEntfTemp As Single = 999999.0F


        For n As Integer = Form1.KCl To Form1.KCu
            EntfTemp = GISClass.Entfernung(Form1.KnownCells(n).CoordN, Form1.KnownCells(n).CoordE, FrmMap.DragDropCell.CoordN, FrmMap.DragDropCell.CoordE)
            ' A distance of exactly 0 is excluded, so a known cell at the same position is never
            ' picked; on equal distances the lower index wins because the comparison is strict.
            If EntfTemp > 0 And EntfTemp < 120.0F And EntfTemp < MinEntfTemp Then
                MinEntfTemp = EntfTemp
                EntfFound = n
            End If
        Next

        If EntfFound >= 0 Then
            Label1.BackColor = Color.GreenYellow
            lblCoordNew.BackColor = Color.GreenYellow
        Else
            Label1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCoordNew.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

    End Sub

    Private Sub FrmNewCell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        EntfFound = -1
        FindClosest()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click, lblCoordNew.Click

        If EntfFound >= 0 Then
            FrmMap.DragDropCell.CoordN = Form1.KnownCells(EntfFound).CoordN
            FrmMap.DragDropCell.CoordE = Form1.KnownCells(EntfFound).CoordE
            lblCoordNew.Text = FrmMap.DragDropCell.CoordN.ToString("0.0000") & "°, " & FrmMap.DragDropCell.CoordE.ToString("0.0000") & "°"
            ' Clearing the highlight shows the snap has been applied.
            Label1.BackColor = Color.FromKnownColor(KnownColor.Control)
            lblCoordNew.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

    End Sub
End Class
