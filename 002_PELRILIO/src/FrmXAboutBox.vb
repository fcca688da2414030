' Fills the about dialog from the assembly's metadata when the form loads, then lets an optional
' Update.txt override part of it. The first line of Update.txt is read as a version and shown in
' the link label, and the remaining lines replace the description text. The two link labels hand
' fixed web addresses to the shell, and the OK button closes the form. Errors while reading or
' opening links are swallowed, so the dialog keeps whatever was set before the failure.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Diagnostics
Public NotInheritable Class FrmXAboutBox

    Private Sub FrmXAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '###############################################################################################################################
        '### SubName:   FrmXAboutBox_Load
        '###############################################################################################################################
        Dim ApplicationTitle As String
        ' An empty Title attribute falls back to the assembly name cut at its last dot, e.g. an
        ' assembly named Tool.Client gives the title Tool.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        ' The description appears here in parentheses and again in the text box, unless Update.txt
        ' later replaces the text box content.
        Me.LabelProductName.Text = My.Application.Info.ProductName & " (" & My.Application.Info.Description & ")"
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description

        ' The relative name is resolved against the process's current working directory, which
        ' need not be the executable's folder.
        If My.Computer.FileSystem.FileExists("Update.txt") Then
            Dim file As StreamReader = Nothing
            Dim line As String
            Try
                ' The file is decoded as UTF-7. The first ReadLine takes the version line and
                ' leaves the reader on the description lines.
                file = New StreamReader("Update.txt", System.Text.Encoding.UTF7)
                line = file.ReadLine
                ' Without a dot in the first line, the link label keeps its designer text. The
                ' version is compared by its numbers, so 1.10 is newer than 1.9.
                If line.Contains(".") Then
                    ' Version needs two to four dot-separated integers. Text such as "2.1 beta"
                    ' throws, which jumps to the empty Catch and leaves the assembly description
                    ' in the text box.
                    If New Version(line.Trim) > My.Application.Info.Version Then
                        Me.LabelLatestVersion.Text = "Latest Version: " & line
                    Else
                        ' When the file's version is not newer, the label shows the running
                        ' version instead.
                        Me.LabelLatestVersion.Text = "Latest Version: " & My.Application.Info.Version.ToString
                    End If
                End If
                ' This is reached only after the version line was handled. A file with a single
                ' line therefore ends with an empty description, and each later line is appended
                ' with vbNewLine, so the text ends in a line break.
                Me.TextBoxDescription.Text = ""
                While Not file.EndOfStream
                    line = file.ReadLine
                    Me.TextBoxDescription.Text = Me.TextBoxDescription.Text & line & vbNewLine
                End While
                file.Close() : file.Dispose()
            Catch ex As Exception
            Finally
                ' Releases the reader when an exception skipped the explicit close above.
                If file IsNot Nothing Then file.Dispose()
            End Try
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        '###############################################################################################################################
        '### SubName:   OKButton_Click
        '###############################################################################################################################
        Me.Close()
    End Sub

    Private Sub LabelLatestVersion_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelLatestVersion.LinkClicked
        '###############################################################################################################################
        '### SubName:   LabelLatestVersion_LinkClicked
        '###############################################################################################################################
        Try
            ' Hands the address to the shell's default handler. If no handler can open it, the
            ' exception is ignored and the click does nothing.
            Process.Start("http://download.pelrilio.example/PELRILIO-Setup.zip")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LabelCopyright_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelCopyright.LinkClicked
        '###############################################################################################################################
        '### SubName:   LabelCopyright_LinkClicked
        '###############################################################################################################################
        Try
            ' Uses the same pattern as the version link: the shell opens a fixed address and any
            ' failure is ignored.
            Process.Start("http://www.amazon.de/exec/obidos/registry/WISHLIST_ID/ref=wl_em_to")
        Catch ex As Exception
        End Try
    End Sub
End Class
