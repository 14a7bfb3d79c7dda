Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Starts the simulated controller (stubs/controller/controller.py) in a new folder, as the start script does, and
''' makes that folder the current one so that the program under test finds its port there (COM5 and
''' pnp-devices.txt). Mono's serial members are patched once for the test process (stubs/Launcher).
''' </summary>
Public NotInheritable Class SimulatedController
    Implements IDisposable

    Private ReadOnly process As Process
    ''' <summary>The commands the controller received, in order (from its --verbose trace).</summary>
    Public ReadOnly Received As New System.Collections.Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly previousFolder As String
    Public ReadOnly Folder As String

    ''' <summary>converter: the Plug and Play name the program looks for (its ComName); options: more controller options.</summary>
    Public Sub New(converter As String, axes As Integer, ParamArray options As String())
        Launcher.SerialPatches.Apply()
        Folder = Path.Combine(Path.GetTempPath(), "simctl-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim script = Path.Combine(RepoRoot(), "stubs", "controller", "controller.py")
        Dim info As New ProcessStartInfo("python3", String.Format("""{0}"" --axes {1} --dir ""{2}"" --name ""{3}"" --stdin --verbose {4}", script, axes, Folder, converter, String.Join(" ", options)))
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardError = True
        process = New Process With {.StartInfo = info}
        AddHandler process.ErrorDataReceived, Sub(sender, e)
                                                  Dim at = If(e.Data, "").IndexOf(": -> ")
                                                  If at >= 0 Then Received.Enqueue(e.Data.Substring(at + 5)) Else If e.Data IsNot Nothing AndAlso Not e.Data.Contains(": <- ") Then Console.Error.WriteLine(e.Data)
                                              End Sub
        process.Start()
        process.BeginErrorReadLine()
        AppHarness.WaitFor(Function() File.Exists(Path.Combine(Folder, "COM5")))
        previousFolder = Environment.CurrentDirectory
        Environment.CurrentDirectory = Folder
    End Sub

    Private Function RepoRoot() As String
        Dim dir = Path.GetDirectoryName(GetType(SimulatedController).Assembly.Location)
        Do Until File.Exists(Path.Combine(dir, "MotorControl.sln"))
            dir = Path.GetDirectoryName(dir)
        Loop
        Return dir
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        process.StandardInput.Close()
        If Not process.WaitForExit(5000) Then process.Kill()
        Environment.CurrentDirectory = previousFolder
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>Reaches a program's controls by their designer names (the six parts name the same jobs alike).</summary>
Public Module FormControls
    Public Function Ctl(form As Form, name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    ''' <summary>Waits until the control shows the text (read on the UI thread).</summary>
    Public Function Shows(app As AppHarness, name As String, text As String, Optional seconds As Integer = 10) As Boolean
        Dim c = Ctl(app.MainForm, name)
        Return AppHarness.WaitFor(Function() app.Ui(Function() c.Text) = text, seconds)
    End Function

    ''' <summary>Waits until the red lamp of the pair is shown (or hidden) and its gray one the other way.</summary>
    Public Function Lit(app As AppHarness, red As String, gray As String, lamp As Boolean) As Boolean
        Dim r = Ctl(app.MainForm, red), g = Ctl(app.MainForm, gray)
        Return AppHarness.WaitFor(Function() app.Ui(Function() r.Visible = lamp AndAlso g.Visible = Not lamp))
    End Function

    Public Sub Click(app As AppHarness, ParamArray names As String())
        app.Ui(Sub()
                   For Each n In names
                       DirectCast(Ctl(app.MainForm, n), Button).PerformClick()
                   Next
               End Sub)
    End Sub

    ''' <summary>Runs a job against the program started with the simulated controller (its converter name, axes, options).</summary>
    Public Sub WithProgram(program As Type, axes As Integer, options As String, job As Action(Of AppHarness))
        Using sim As New SimulatedController(CStr(program.GetField("ComName").GetValue(Nothing)), axes, options), app As New AppHarness(program)
            job(app)
        End Using
    End Sub

    ''' <summary>A menu item of the main form by its designer name.</summary>
    Public Function Menu(app As AppHarness, name As String) As ToolStripMenuItem
        Return DirectCast(app.MainForm.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(app.MainForm), ToolStripMenuItem)
    End Function

    Public Sub Type(app As AppHarness, name As String, text As String)
        Dim c = Ctl(app.MainForm, name)
        app.Ui(Sub() c.Text = text)
    End Sub
End Module
