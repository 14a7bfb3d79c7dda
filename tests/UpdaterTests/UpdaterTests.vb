Imports System.IO
Imports MDFWUpdate.Properties
Imports Xunit

' One test per job of the firmware updater, run through its start (MDFWUpdate.Program.Main). Each test starts
' the simulated controller in bootloader mode (board BOARD1) in a new temporary folder, which it makes the
' current folder (the COMn link and pnp-devices.txt are there), with the launcher's serial patches applied.
Public Class UpdaterTests

    Private Shared ReadOnly ControllerScript As String = Path.GetFullPath(Path.Combine(GetType(UpdaterTests).Assembly.Location, "..", "..", "..", "..", "..", "..", "stubs", "controller", "controller.py"))
    ' The converter name the updater looks for (its own constant).
    Private Shared ReadOnly ConverterName As String = CStr(GetType(MDFWUpdate.MDUpdaterIF).GetField("novaName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
    Private ExitCode As Integer

    Public Sub New()
        Launcher.SerialPatches.Apply()
    End Sub

    ' An S-record file: header, 16 data lines (several chunks), end record.
    Private Shared Function MotLines() As IEnumerable(Of String)
        Dim lines As New List(Of String) From {"S00600004844521B"}
        For address = &H1000 To &H10F0 Step 16
            Dim bytes = {19, address >> 8, address And 255}.Concat(Enumerable.Repeat(address >> 4 And 255, 16))
            lines.Add("S1" & String.Concat(bytes.Select(Function(b) b.ToString("X2"))) & ((Not bytes.Sum()) And 255).ToString("X2"))
        Next
        lines.Add("S9031000EC")
        Return lines
    End Function

    ' Runs the updater's start on motFile; options Nothing means no controller (no converter present).
    Private Function Update(motFile As String, options As String) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.WriteAllLines(Path.Combine(folder, "BOARD1.mot"), MotLines())
        File.WriteAllLines(Path.Combine(folder, "OTHER.mot"), MotLines())
        Dim board As Process = Nothing
        If options IsNot Nothing Then
            board = Process.Start(New ProcessStartInfo("python3", $"""{ControllerScript}"" --port COM7 --name ""{ConverterName}"" --board BOARD1 {options}") With {.WorkingDirectory = folder, .UseShellExecute = False})
            Dim started = Stopwatch.StartNew()
            Do Until File.Exists(Path.Combine(folder, "pnp-devices.txt")) OrElse started.ElapsedMilliseconds > 10000
                Threading.Thread.Sleep(50)
            Loop
        End If
        Dim output As New StringWriter(), console0 = Console.Out, folder0 = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = folder
            Console.SetOut(output)
            ExitCode = MDFWUpdate.Program.Main({motFile})
        Finally
            Console.SetOut(console0)
            Environment.CurrentDirectory = folder0
            If board IsNot Nothing Then board.Kill() : board.WaitForExit()
            Directory.Delete(folder, True)
        End Try
        Return output.ToString()
    End Function

    <Fact>
    Public Sub FullUpdateRestartsIntoTheBootloaderAndCompletes()
        Assert.Contains(LogMessage.Complete, Update("BOARD1.mot", ""))
        Assert.Equal(0, ExitCode)
        ' Replies that arrive in two pieces are joined before they are read.
        Assert.Contains(LogMessage.Complete, Update("BOARD1.mot", "--split-replies"))
        Assert.Equal(0, ExitCode)
    End Sub

    <Fact>
    Public Sub FileNamedForAnotherBoardIsRefused()
        Dim output = Update("OTHER.mot", "")
        Assert.Contains(LogMessage.InvalidFile, output)
        Assert.DoesNotContain(LogMessage.Erasing, output)
        Assert.Equal(1, ExitCode)
    End Sub

    <Fact>
    Public Sub MissingFileIsReported()
        Assert.Contains(String.Format(LogMessage.MotNotExist, "NONE.mot"), Update("NONE.mot", ""))
        Assert.Equal(1, ExitCode)
    End Sub

    <Fact>
    Public Sub NoConverterIsReported()
        Assert.Contains(LogMessage.LostConnection, Update("BOARD1.mot", Nothing))
        Assert.Equal(1, ExitCode)
    End Sub

    <Fact>
    Public Sub VerifyMismatchIsReported()
        Assert.Contains(LogMessage.VerifyError, Update("BOARD1.mot", "--corrupt"))
        Assert.Equal(1, ExitCode)
    End Sub

    <Fact>
    Public Sub SilentBoardTimesOut()
        Dim output = Update("BOARD1.mot", "--silent")
        Assert.Contains(LogMessage.Timeout, output)
        Assert.Contains(LogMessage.FWUNoResponse, output)
        Assert.Equal(1, ExitCode)
    End Sub
End Class
