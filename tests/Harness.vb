' Test harness: starts the program as a user does (FormMain's default instance, behind the licence
' prompt), answers its modal dialogs as a user would, and runs the module stand-in from stubs/.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Watches for the program's modal dialogs and answers them in the order the test expects.
''' A dialog nobody expects is noted in Seen and closed after a few seconds, so a test never hangs.
''' </summary>
Public Module Dialogs
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Func(Of Form, Boolean))
    Private Watcher As Timer
    Private WatcherThread As Threading.Thread
    Private ReadOnly OpenSince As New Dictionary(Of Form, Date)

    ''' <summary>Each answer presses the button with that text on the next dialog that has one.</summary>
    Public Sub Expect(ParamArray buttons() As String)
        For Each b In buttons
            Dim name = b
            ExpectWith(Function(f) Press(f, name))
        Next
    End Sub

    ''' <summary>The handler returns False while the open dialog is not the one it waits for.</summary>
    Public Sub ExpectWith(ByVal handler As Func(Of Form, Boolean))
        Answers.Enqueue(handler)
        StartWatching()
    End Sub

    ''' <summary>Watches on the calling thread, whose message loop runs the program's dialogs.</summary>
    Public Sub StartWatching()
        If Watcher Is Nothing OrElse WatcherThread IsNot Threading.Thread.CurrentThread Then
            If Watcher IsNot Nothing Then Watcher.Dispose()
            Watcher = New Timer With {.Interval = 150}
            AddHandler Watcher.Tick, AddressOf Watch
            WatcherThread = Threading.Thread.CurrentThread
            Watcher.Start()
        End If
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return Answers.Count
        End Get
    End Property

    Public Sub Clear()
        Answers.Clear()
        Seen.Clear()
    End Sub

    ''' <summary>Caption and message of a dialog, as the user reads them.</summary>
    Public Function Describe(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim msg = If(field Is Nothing, "", CStr(field.GetValue(f)))
        Return f.Text & "|" & msg
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal pred As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso pred(CType(c, T)) Then Return CType(c, T)
            Dim inner = Find(Of T)(c, pred)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Function Press(ByVal f As Form, ByVal text As String) As Boolean
        Dim b = Find(Of Button)(f, Function(x) x.Visible AndAlso x.Text.Replace("&", "") = text)
        If b Is Nothing Then Return False
        b.PerformClick()
        Return True
    End Function

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If Not OpenSince.ContainsKey(f) Then OpenSince(f) = Now : Seen.Add(Describe(f))
            If Answers.Count > 0 AndAlso Answers.Peek()(f) Then
                Answers.Dequeue()
                OpenSince.Remove(f)
                Exit Sub
            End If
            If (Now - OpenSince(f)).TotalSeconds > If(Answers.Count = 0, 4, 10) AndAlso f.GetType().Name <> "FormSplash" Then
                Seen.Add("UNEXPECTED " & Describe(f))
                OpenSince.Remove(f)
                f.Close()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Lets the program run for a while, as a user waiting in front of it.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Pumps until the condition holds or the time runs out.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim until = Now.AddMilliseconds(ms)
        Do Until cond()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function
End Module

''' <summary>
''' The module stand-in (stubs/ModuleStandIn) on its pseudo-terminal, started as one model with
''' registers preset from its command line.
''' </summary>
Public Module StandIn
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("SWC5090_TEST_PORT"), "/dev/ttyUSB90")
    Private Proc As Process

    Public Sub Start(ByVal model As Integer, ParamArray presets() As String)
        [Stop]()
        Dim exe = Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "ModuleStandIn", "bin", "Debug", "net48", "ModuleStandIn.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & model & " port=" & Port & " " & String.Join(" ", presets))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Proc = Process.Start(psi)
        Dim line = Proc.StandardOutput.ReadLine()
        If line Is Nothing OrElse Not line.StartsWith("ready") Then Throw New Exception("stand-in did not start: " & line)
    End Sub

    Public Sub [Stop]()
        If Proc Is Nothing Then Exit Sub
        ' SIGTERM lets the stand-in remove its /dev link.
        If Not Proc.HasExited Then Process.Start("kill", "-TERM " & Proc.Id).WaitForExit() : Proc.WaitForExit(5000)
        Proc = Nothing
    End Sub
End Module

''' <summary>
''' Starts the program once per test run. SWC5090_TEST_RUN names the run: "first" (no
''' SWC5090.ini: the licence is shown and accepted), "decline" (the licence is declined), or a later
''' start; SWC5090_TEST_ARGS is the program's command line (pwd=Debug, pwd=Coll).
''' </summary>
Public Class AppFixture
    Implements IDisposable

    Public Shared ReadOnly Property Main As FormMain
        Get
            Return Global.SWC5090.My.MyProject.Forms.FormMain
        End Get
    End Property

    Public Shared ReadOnly Property Run As String
        Get
            Return If(Environment.GetEnvironmentVariable("SWC5090_TEST_RUN"), "first")
        End Get
    End Property

    Public Sub New()
        Dim args = Environment.GetEnvironmentVariable("SWC5090_TEST_ARGS")
        If Not String.IsNullOrEmpty(args) Then
            Dim prop = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            prop.SetValue(Global.SWC5090.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args.Split(" "c)))
        End If
        If Run = "first" Then File.Delete(Ini)
        ' The declined start sees no ini; the first run's ini is put back for the later start.
        If Run = "decline" And File.Exists(Ini) Then File.Move(Ini, Ini & ".keep")
        If Run = "first" Then Dialogs.Expect("Accept")
        If Run = "decline" Then Dialogs.Expect("Decline")
        ' A later start finds the module on the port the first run saved and reads it.
        If Run = "later" Then StandIn.Start(4) : Dialogs.Expect("Yes", "OK")
        Dialogs.StartWatching()
        Main.Show()
        Dialogs.Pump(300)
        StartDialogs = Dialogs.Seen.ToArray()
    End Sub

    ''' <summary>The dialogs of the program's start (licence, detection), whatever tests clear later.</summary>
    Public Shared StartDialogs As String()

    Private Shared ReadOnly Ini As String = IniFilePath.Replace("\", "/")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The user quits with File > Exit, which stores SWC5090.ini.
        If Application.OpenForms.OfType(Of FormMain).Any(Function(f) f.Visible) Then Dialogs.Expect("Yes") : Main.MN_FileExit.PerformClick()
        If Run = "decline" And File.Exists(Ini & ".keep") Then File.Move(Ini & ".keep", Ini)
        StandIn.Stop()
    End Sub
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
