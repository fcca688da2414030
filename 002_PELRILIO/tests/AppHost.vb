Imports System.Reflection
Imports System.Diagnostics

' Starts the program's own main form (My.Forms.Form1, the instance the other windows read) in a
' working folder of its own, as a fresh process would, and drives it through its menus and keys.
Friend Module AppHost
    Public Settings As PELRILIO.My.MySettings = PELRILIO.My.MySettings.Default

    ' Every test starts as a later start does, whatever HOME holds: the first start's Upgrade
    ' (Form1_Load) reloads the settings and drops what the test set. Settings.Reload() with no
    ' saved settings brings the first start back, for a test that means it.
    Sub New()
        Settings.CallSettingsUpgrade = False
    End Sub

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
        ' The windows' many fonts are finalized now, not at the runner's exit, where Mono's GDI+
        ' may already be shut down and abort the process.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Public Sub Key(ByVal f As Form, ByVal k As Keys)
        Handle(f, f.GetType().Name & "_KeyDown", New KeyEventArgs(k))
    End Sub

    ' Runs one of the form's own event handlers, as the event would.
    Public Sub Handle(ByVal f As Form, ByVal handler As String, Optional ByVal e As EventArgs = Nothing, Optional ByVal sender As Object = Nothing)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {If(sender, f), If(e, EventArgs.Empty)})
    End Sub

    ' Calls one of a window's own private members.
    Public Function Invoke(ByVal o As Object, ByVal member As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).First(Function(m) m.Name = member AndAlso m.GetParameters().Length = args.Length).Invoke(o, args)
    End Function

    Public Function Field(Of T)(ByVal o As Object, ByVal name As String) As T
        Return CType(o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o), T)
    End Function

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

    Private ReadOnly Devices As New List(Of Process)

    ' Starts a device stand-in from stubs/ on a pty linked as `link` (the program's port name).
    Public Function StartDevice(ByVal script As String, ByVal link As String, ByVal data As String) As String
        Dim stubs As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(stubs, "stubs"))
            stubs = Path.GetDirectoryName(stubs.TrimEnd("/"c))
        Loop
        Devices.Add(Process.Start(New ProcessStartInfo("python3", String.Join(" ", Path.Combine(stubs, "stubs", script), link, data)) With {.UseShellExecute = False}))
        Dim until As Date = Now.AddSeconds(5)
        Do Until File.Exists(link) OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        Return link
    End Function

    ' A paused stand-in keeps its line but answers nothing, as a phone that went silent.
    Public Sub PauseDevices(ByVal paused As Boolean)
        For Each p As Process In Devices
            Process.Start("kill", If(paused, "-STOP ", "-CONT ") & p.Id).WaitForExit()
        Next
    End Sub

    Public Sub StopDevices()
        For Each p As Process In Devices
            If Not p.HasExited Then p.Kill()
        Next
        Devices.Clear()
    End Sub

    ' Lets the program run (its timers and the serial hand-over) until the condition holds.
    Public Function RunUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ' Picks a port in a list as the user does (the stand-in's link is added as the system would list it).
    Public Sub Choose(ByVal list As ComboBox, ByVal port As String)
        If Not list.Items.Contains(port) Then list.Items.Add(port)
        list.SelectedItem = port
    End Sub

    Public Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function
End Module
