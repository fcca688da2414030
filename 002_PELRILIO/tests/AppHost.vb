Imports System.Reflection

' Starts the program's own main form (My.Forms.Form1, the instance the other windows read) in a
' working folder of its own, as a fresh process would, and drives it through its menus and keys.
Friend Module AppHost
    Public Settings As PELRILIO.My.MySettings = PELRILIO.My.MySettings.Default

    Public Function NewDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "pel_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Public Function Write(ByVal dir As String, ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Path.Combine(dir, name)
        File.WriteAllLines(p, lines)
        Return p
    End Function

    Public Function Start(ByVal workDir As String, ByVal clfDir As String) As Form1
        Environment.CurrentDirectory = workDir
        Settings.CLFDir = clfDir
        Form1.KC = 0
        Form1.StC = 0
        Form1.RNCc = 0
        Array.Clear(Form1.RNCs, 0, Form1.RNCs.Length)
        Array.Clear(Form1.Standorte, 0, Form1.Standorte.Length)
        Dim f As Form1 = PELRILIO.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub Quit()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    Public Sub Key(ByVal f As Form, ByVal k As Keys)
        f.GetType().GetMethod(f.GetType().Name & "_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, New KeyEventArgs(k)})
    End Sub

    ' Runs an action on the first open window that matches, once it shows (for modal dialogs).
    Public Sub WhenOpen(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If Not match(f) Then Continue For
                                   t.Stop()
                                   action(f)
                                   t.Dispose()
                                   Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    Public Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function
End Module
