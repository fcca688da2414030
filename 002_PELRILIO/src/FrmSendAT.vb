''' <summary>
''' Sends the text typed in the combo box to one of eight serial ports owned by Form1, with one
''' button per port. Button n is tied to Form1.Phone(n) and serialPortComN, and a send happens only
''' when that phone is marked connected and its port is open. SetButtonStatus re-reads those eight
''' pairs and enables or disables each button to match whenever the mouse enters the form or a
''' button, or a button gets focus. The click handlers repeat the same check, since a port may close
''' between that refresh and the click.
''' </summary>
Public Class FrmSendAT


    Private Sub btnATCom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom1.Click

        ' VB's And evaluates both sides, so IsOpen is read even when Phone(1) is not connected,
        ' and the send runs only when both are True.
        If Form1.Phone(1).Connected And Form1.serialPortCom1.IsOpen Then
            ' The text goes out exactly as typed, with CR and LF appended. WriteLine then adds the
            ' port's own NewLine string, so typing ATI sends ATI, CR, LF and that terminator.
            Form1.serialPortCom1.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as port 1, using index 2 and serialPortCom2.
    ''' </summary>
    Private Sub btnATCom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom2.Click
        If Form1.Phone(2).Connected And Form1.serialPortCom2.IsOpen Then
            Form1.serialPortCom2.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    Private Sub btnATCom3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom3.Click
        If Form1.Phone(3).Connected And Form1.serialPortCom3.IsOpen Then
            Form1.serialPortCom3.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    Private Sub btnATCom4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom4.Click
        If Form1.Phone(4).Connected And Form1.serialPortCom4.IsOpen Then
            Form1.serialPortCom4.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    Private Sub btnATCom5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom5.Click
        If Form1.Phone(5).Connected And Form1.serialPortCom5.IsOpen Then
            Form1.serialPortCom5.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    Private Sub btnATCom6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom6.Click
        If Form1.Phone(6).Connected And Form1.serialPortCom6.IsOpen Then
            Form1.serialPortCom6.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    Private Sub btnATCom7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom7.Click
        If Form1.Phone(7).Connected And Form1.serialPortCom7.IsOpen Then
            Form1.serialPortCom7.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    Private Sub btnATCom8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATCom8.Click
        If Form1.Phone(8).Connected And Form1.serialPortCom8.IsOpen Then
            Form1.serialPortCom8.WriteLine(cmbCommand.Text + Chr(13) + Chr(10))
        End If

    End Sub

    ''' <summary>
    ''' Hovering over the form is enough to refresh the buttons, so their state follows changes made
    ''' on Form1 while this form stays open.
    ''' </summary>
    Private Sub FrmSendAT_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter

        SetButtonStatus()
    End Sub

    ''' <summary>
    ''' Each button's Enabled flag is set both ways on every call, so a button disabled earlier
    ''' becomes clickable again once its phone reconnects and its port reopens.
    ''' </summary>
    Private Sub SetButtonStatus()
        If Form1.Phone(1).Connected And Form1.serialPortCom1.IsOpen Then
            btnATCom1.Enabled = True
        Else
            btnATCom1.Enabled = False
        End If

        If Form1.Phone(2).Connected And Form1.serialPortCom2.IsOpen Then
            btnATCom2.Enabled = True
        Else
            btnATCom2.Enabled = False
        End If
        If Form1.Phone(3).Connected And Form1.serialPortCom3.IsOpen Then
            btnATCom3.Enabled = True
        Else
            btnATCom3.Enabled = False
        End If
        If Form1.Phone(4).Connected And Form1.serialPortCom4.IsOpen Then
            btnATCom4.Enabled = True
        Else
            btnATCom4.Enabled = False
        End If
        If Form1.Phone(5).Connected And Form1.serialPortCom5.IsOpen Then
            btnATCom5.Enabled = True
        Else
            btnATCom5.Enabled = False
        End If
        If Form1.Phone(6).Connected And Form1.serialPortCom6.IsOpen Then
            btnATCom6.Enabled = True
        Else
            btnATCom6.Enabled = False
        End If
        If Form1.Phone(7).Connected And Form1.serialPortCom7.IsOpen Then
            btnATCom7.Enabled = True
        Else
            btnATCom7.Enabled = False
        End If
        If Form1.Phone(8).Connected And Form1.serialPortCom8.IsOpen Then
            btnATCom8.Enabled = True
        Else
            btnATCom8.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all eight buttons and ignores sender, because every button is refreshed,
    ''' not only the one that got focus.
    ''' </summary>
    Private Sub btnATCom1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnATCom1.GotFocus, btnATCom2.GotFocus, btnATCom3.GotFocus, btnATCom4.GotFocus, btnATCom5.GotFocus, btnATCom6.GotFocus, btnATCom7.GotFocus, btnATCom8.GotFocus

        SetButtonStatus()
    End Sub

    ''' <summary>
    ''' A mouse-over on any button likewise refreshes all eight, covering a pointer that lands on a
    ''' button rather than on the form's bare surface.
    ''' </summary>
    Private Sub btnATCom1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnATCom1.MouseEnter, btnATCom2.MouseEnter, btnATCom3.MouseEnter, btnATCom4.MouseEnter, btnATCom5.MouseEnter, btnATCom6.MouseEnter, btnATCom7.MouseEnter, btnATCom8.MouseEnter

        SetButtonStatus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing ends only this form; nothing here closes or changes Form1's ports.
        Me.Close()

    End Sub
End Class
