Imports System.Reflection
Imports System.Windows.Forms
Imports MD5230D
Imports Xunit

''' <summary>Part 007's program and configuration transfers and program runs against the simulated controller.</summary>
<Collection("Programs")>
Public Class TransferTests

    ''' <summary>Rows typed into the program editor: label, command, data, speed, timer, end point, per axis; X jumps to a label.</summary>
    Private Shared ReadOnly ProgramX As String()() = {
        New String() {"P01", "ABS", "1000", "1", "0", "0"},
        New String() {"", "JMP", "J01", "", "", ""},
        New String() {"J01", "INC", "-500", "2", "0", "0"},
        New String() {"", "END", "", "", "", ""}}
    Private Shared ReadOnly ProgramY As String()() = {
        New String() {"P02", "ABS", "300", "1", "0", "0"},
        New String() {"", "END", "", "", "", ""}}

    Private Shared Function Editor(tool As OperationTool) As FrmProgram
        tool.Menu(tool.Main.TsmiProgram)
        Return tool.Window(Of FrmProgram)()
    End Function

    Private Shared Sub TypeProgram(tool As OperationTool, f As FrmProgram, axis As String, rows As String()())
        Dim labelColumn = If(axis = "X", "Label", "LabelY")
        ' The form's own flag for cells it writes itself (Mono raises CellValueChanged also for an unchanged value).
        tool.Run(Sub()
                     f.EventCencelFlg = True
                     For i = 0 To rows.Length - 1
                         Dim r = rows(i)
                         f.DgvProgram.Item(labelColumn, i).Value = r(0)
                         f.DgvProgram.Item("Cmd" & axis, i).Value = r(1)
                         f.DgvProgram.Item("Data" & axis, i).Value = r(2)
                         f.DgvProgram.Item("Speed" & axis, i).Value = r(3)
                         f.DgvProgram.Item("Timer" & axis, i).Value = r(4)
                         f.DgvProgram.Item("End" & axis, i).Value = r(5)
                     Next
                     f.EventCencelFlg = False
                 End Sub)
    End Sub

    ''' <summary>What the editor shows for the axis: "label cmd data speed timer end" per row up to the last command.</summary>
    Private Shared Function Shown(tool As OperationTool, f As FrmProgram, axis As String, count As Integer) As String()
        Dim labelColumn = If(axis = "X", "Label", "LabelY")
        Return tool.Ui(Function() Enumerable.Range(0, count).Select(
            Function(i) String.Join(" ", {labelColumn, "Cmd" & axis, "Data" & axis, "Speed" & axis, "Timer" & axis, "End" & axis}.Select(
                Function(c) Convert.ToString(f.DgvProgram.Item(c, i).Value)))).ToArray())
    End Function

    ''' <summary>
    ''' Types the programs into a new editor and sends them with its list download; returns the editor once the panel
    ''' polls again.
    ''' </summary>
    Private Shared Function Download(tool As OperationTool, rowsX As String()(), Optional rowsY As String()() = Nothing) As FrmProgram
        Dim f = Editor(tool)
        TypeProgram(tool, f, "X", rowsX)
        If rowsY IsNot Nothing Then TypeProgram(tool, f, "Y", rowsY)
        tool.Run(Sub() f.BtnListDownload.PerformClick())
        AppHarness.WaitFor(Function() Globals.gResponseMode = 0 AndAlso Not tool.Jog.mProgramULDLFlg AndAlso tool.Ui(Function() tool.Jog.TmrMain.Enabled))
        Return f
    End Function

    Private Shared Function Typed(rows As String()()) As String()
        Return rows.Select(Function(r) String.Join(" ", r)).ToArray()
    End Function

    ''' <summary>Empties the first rows of the axis in the editor, so that only an upload can fill them.</summary>
    Private Shared Sub Empty(tool As OperationTool, f As FrmProgram, axis As String, count As Integer)
        TypeProgram(tool, f, axis, Enumerable.Range(0, count).Select(Function(i) New String() {"", "", "", "", "", ""}).ToArray())
    End Sub

    ''' <summary>True once the editor shows the rows (the upload's lines reach the grid after the transfer ends).</summary>
    Private Shared Function Uploaded(tool As OperationTool, f As FrmProgram, axis As String, rows As String()()) As Boolean
        Return AppHarness.WaitFor(Function() Shown(tool, f, axis, rows.Length).SequenceEqual(Typed(rows)))
    End Function

    ''' <summary>The editor's list download sends every line with the handshake; an upload into a new editor shows them back.</summary>
    <Fact>
    Public Sub ProgramDownloadThenUploadIntoAnEmptyEditorComesBackEqual()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool As New OperationTool()
            Dim f = Download(tool, ProgramX, ProgramY)
            Assert.Equal(1L, Globals.PrmPulseScaleDenominationY)
            Assert.Equal("", tool.Ui(Function() tool.Jog.LblErrorCode.Text))

            tool.Run(Sub() f.Close())
            Dim g = Editor(tool)
            Empty(tool, g, "X", ProgramX.Length)
            Empty(tool, g, "Y", ProgramY.Length)
            tool.Run(Sub() g.BtnListUpload.PerformClick())
            Assert.True(Uploaded(tool, g, "X", ProgramX))
            Assert.True(Uploaded(tool, g, "Y", ProgramY))
        End Using
    End Sub

    ''' <summary>Line noise changes one line: the controller refuses the COMP sum, the error is shown, polling resumes.</summary>
    <Fact>
    Public Sub WrongSumIsReportedAndThePanelPollsAgain()
        Using ctl As New SimulatedController(Globals.ComName, 1, "--garble-line 2"), tool As New OperationTool()
            Dim f = Editor(tool)
            TypeProgram(tool, f, "X", ProgramX)
            tool.Begin(Sub() tool.Main.TsmiDownloadProgramX.PerformClick())
            Assert.StartsWith(PoPUpJpnEngNameTable.GetPopUpMsg(805), tool.App.TakeMessageBox())
            Assert.Equal("X 01", tool.Ui(Function() tool.Jog.LblErrorCode.Text))
            AppHarness.WaitFor(Function() Globals.gResponseMode = 0 AndAlso tool.Ui(Function() tool.Jog.TmrMain.Enabled))
        End Using
    End Sub

    ''' <summary>Program clear (CPG 1) empties the controller's program: an upload into a new editor brings back no line.</summary>
    <Fact>
    Public Sub ProgramClearEmptiesTheController()
        Using ctl As New SimulatedController(Globals.ComName, 1), tool As New OperationTool()
            Dim f = Download(tool, ProgramX)
            tool.Run(Sub() f.Close())
            tool.Begin(Sub() tool.Main.TsmiProgramClear.PerformClick())
            tool.App.TakeMessageBox("OK")
            AppHarness.WaitFor(Function() ctl.Received.Contains("CPG X 1"))
            Dim g = Editor(tool)
            tool.Run(Sub() g.BtnListUpload.PerformClick())
            Assert.True(Uploaded(tool, g, "X", ProgramX.Select(Function(r) New String() {"", "", "", "", "", ""}).ToArray()))
        End Using
    End Sub

    ''' <summary>Uploads while the configuration window shows other values: confirms message 806, waits for the end.</summary>
    Private Shared Sub UploadOverShownConfiguration(tool As OperationTool, item As ToolStripMenuItem)
        Dim finished = False
        tool.Begin(Sub()
                       item.PerformClick()
                       finished = True
                   End Sub)
        Assert.StartsWith(PoPUpJpnEngNameTable.GetPopUpMsg(806), tool.App.TakeMessageBox())
        AppHarness.WaitFor(Function() finished AndAlso Globals.gResponseMode = 0 AndAlso Not tool.Jog.mProgramULDLFlg, 30)
    End Sub

    ''' <summary>Download > Configuration sends every PAR SET line; an upload reads the changed value back from the controller.</summary>
    <Fact>
    Public Sub ConfigurationDownloadIsStoredByTheController()
        Using ctl As New SimulatedController(Globals.ComName, 1), tool As New OperationTool()
            tool.Menu(tool.Main.TsmiMode)
            Dim conf = tool.Window(Of FrmConfiguration)()
            tool.Run(Sub() conf.TxtPrmEndPulseWidthX.Text = "25")
            tool.Begin(Sub() tool.Main.TsmiDownloadConfigurationX.PerformClick())
            ' The configuration is sent before the file is saved: a cancelled Save keeps what the controller stored.
            OperationTool.AnswerSaveDialog(Nothing)
            AppHarness.WaitFor(Function() Globals.gResponseMode = 0 AndAlso Not tool.Jog.mProgramULDLFlg AndAlso tool.Ui(Function() tool.Jog.TmrMain.Enabled))
            Globals.PrmEndPulseWidthX = 0
            UploadOverShownConfiguration(tool, tool.Main.TsmiUploadConfigurationX)
            Assert.Equal(25, Globals.PrmEndPulseWidthX)
        End Using
    End Sub

    ''' <summary>Download > All (configuration, then program) on two axes; Upload > All into a new editor brings both back equal.</summary>
    <Fact>
    Public Sub DownloadAllThenUploadAllIntoAnEmptyEditorComesBackEqual()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool As New OperationTool()
            Dim f = Editor(tool)
            TypeProgram(tool, f, "X", ProgramX)
            TypeProgram(tool, f, "Y", ProgramY)
            tool.Menu(tool.Main.TsmiMode)
            Dim conf = tool.Window(Of FrmConfiguration)()
            tool.Run(Sub()
                         conf.TxtPrmEndPulseWidthX.Text = "25"
                         conf.TxtPrmEndPulseWidthY.Text = "30"
                     End Sub)
            Dim finished = False
            tool.Begin(Sub()
                           tool.Main.TsmiDownloadAllX.PerformClick()
                           finished = True
                       End Sub)
            ' The program and configuration are kept in a file (the program's own backslash path) before the program is sent.
            OperationTool.AnswerSaveDialog(tool.ConfigHome & "\all.csv")
            AppHarness.WaitFor(Function() finished AndAlso Not tool.Jog.mProgramULDLFlg AndAlso tool.Ui(Function() tool.Jog.TmrMain.Enabled), 30)
            Assert.Equal("", tool.Ui(Function() tool.Jog.LblErrorCode.Text))

            tool.Run(Sub() f.Close())
            Globals.PrmEndPulseWidthX = 0
            Globals.PrmEndPulseWidthY = 0
            Dim g = Editor(tool)
            Empty(tool, g, "X", ProgramX.Length)
            Empty(tool, g, "Y", ProgramY.Length)
            UploadOverShownConfiguration(tool, tool.Main.TsmiUploadAllX)
            Assert.True(Uploaded(tool, g, "X", ProgramX))
            Assert.True(Uploaded(tool, g, "Y", ProgramY))
            Assert.Equal({25, 30}, {Globals.PrmEndPulseWidthX, Globals.PrmEndPulseWidthY})
        End Using
    End Sub

    ''' <summary>Downloads the programs from a new editor and puts it in run mode (test run mode: two axes, message 826 confirmed) at label P01.</summary>
    Private Shared Function RunMode(tool As OperationTool, Optional test As Boolean = False, Optional program As String()() = Nothing) As FrmProgram
        Dim f = Download(tool, If(program, ProgramX), If(test, ProgramY, Nothing))
        If test Then
            tool.Begin(Sub() OperationTool.Press(f.ChkTestModeRun))
            tool.App.TakeMessageBox("Yes")
        Else
            tool.Run(Sub() OperationTool.Press(f.ChkModeRun))
        End If
        AppHarness.WaitFor(Function() tool.Ui(Function() f.OperationMode = SharedEnum.ProgramMode.Run))
        tool.Run(Sub()
                     f.RunX_CheckBox.Checked = True
                     f.RunY_CheckBox.Checked = False
                     f.CmbXAxis.Text = "P01"
                 End Sub)
        Return f
    End Function

    Private Shared Function RunState(tool As OperationTool, f As FrmProgram, state As SharedEnum.RunMode, Optional row As Integer = -1) As Boolean
        Return AppHarness.WaitFor(Function() tool.Ui(Function() f.RunModeStatus = state AndAlso (row < 0 OrElse f.DgvProgram.CurrentCell.RowIndex = row)))
    End Function

    ''' <summary>Start runs the stored program: running with its current line shown, then the end the controller reports; Start again runs it again.</summary>
    <Fact>
    Public Sub RunShowsTheRunningStateAndTheEndOfTheProgram()
        Using ctl As New SimulatedController(Globals.ComName, 1), tool As New OperationTool()
            Dim f = RunMode(tool)
            tool.Run(Sub() f.BtnRunRun.PerformClick())
            Assert.True(RunState(tool, f, SharedEnum.RunMode.Run))
            Assert.True(Globals.gProgramExecFlg)
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblErrorCode.Text = "X 1E")))
            Assert.True(RunState(tool, f, SharedEnum.RunMode.NoRun))
            Assert.False(Globals.gProgramExecFlg)
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblPositionX.Text = "500")))
            ' The normal end is shown but is no error: Start runs the program again.
            tool.Run(Sub() f.BtnRunRun.PerformClick())
            Assert.True(RunState(tool, f, SharedEnum.RunMode.Run))
        End Using
    End Sub

    ''' <summary>Step runs the selected line alone and pauses on the next one; Start resumes to the end.</summary>
    <Fact>
    Public Sub StepPausesOnTheNextLineAndStartResumes()
        Using ctl As New SimulatedController(Globals.ComName, 1), tool As New OperationTool()
            Dim f = RunMode(tool)
            tool.Run(Sub()
                         f.DgvProgram.CurrentCell = f.DgvProgram.Item("CmdX", 0)
                         f.BtnRunStep.PerformClick()
                     End Sub)
            Assert.True(RunState(tool, f, SharedEnum.RunMode.Pause, 1))
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblPositionX.Text = "1,000")))
            tool.Run(Sub() f.BtnRunRun.PerformClick())
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblErrorCode.Text = "X 1E")))
            Assert.True(RunState(tool, f, SharedEnum.RunMode.NoRun))
        End Using
    End Sub

    ''' <summary>Pause stops after the running line, Start resumes, Stop ends the program, and a jog drive when no program runs.</summary>
    <Fact>
    Public Sub PauseResumeAndStop()
        Using ctl As New SimulatedController(Globals.ComName, 1), tool As New OperationTool()
            ' Moves of some seconds, so that the program is still running when the buttons are pressed.
            Dim f = RunMode(tool, program:={
                New String() {"P01", "INC", "3000", "1", "0", "0"},
                New String() {"", "INC", "-3000", "1", "0", "0"},
                New String() {"", "END", "", "", "", ""}})
            tool.Run(Sub() f.BtnRunRun.PerformClick())
            Assert.True(RunState(tool, f, SharedEnum.RunMode.Run))
            tool.Run(Sub() f.BtnRunPause.PerformClick())
            Assert.True(RunState(tool, f, SharedEnum.RunMode.Pause))
            tool.Run(Sub() f.BtnRunRun.PerformClick())
            Assert.True(RunState(tool, f, SharedEnum.RunMode.Run))
            tool.Run(Sub() f.BtnRunStop.PerformClick())
            Assert.True(RunState(tool, f, SharedEnum.RunMode.NoRun))
            Assert.False(Globals.gProgramExecFlg)
            Assert.Equal("", tool.Ui(Function() tool.Jog.LblErrorCode.Text))
            ' With no program running, Stop ends a jog drive (SST); a stop that can't be sent, the converter pulled out, is shown.
            tool.Run(Sub() OperationTool.Press(tool.Jog.ChkJogContinuous))
            Dim jogRight = Sub() tool.Run(Sub() GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tool.Jog.BtnJogRight, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)}))
            jogRight()
            Assert.True(AppHarness.WaitFor(Function() Globals.gDriveFlg))
            tool.Run(Sub() f.BtnRunStop.PerformClick())
            Assert.True(AppHarness.WaitFor(Function() ctl.Received.Contains("SST X") AndAlso Not Globals.gDriveFlg))
            jogRight()
            Assert.True(AppHarness.WaitFor(Function() Globals.gDriveFlg))
            Diagnostics.Process.Start("pkill", "-f " & ctl.Folder).WaitForExit()
            AppHarness.WaitFor(Function()
                                   Dim pgrep = Diagnostics.Process.Start("pgrep", "-f " & ctl.Folder)
                                   pgrep.WaitForExit()
                                   Return pgrep.ExitCode <> 0
                               End Function)
            tool.Begin(Sub() f.BtnRunStop.PerformClick())
            Assert.Contains("BtnRunStop_Click", tool.App.TakeMessageBox())
        End Using
    End Sub

    ''' <summary>Test mode (TSM ON) runs the program with the motor free, as the controller's drive status shows.</summary>
    <Fact>
    Public Sub TestModeRunsWithTheMotorFree()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool As New OperationTool()
            Dim f = RunMode(tool, True)
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblDriveStatusX.Text.Contains("Motor free"))))
            tool.Run(Sub() f.BtnRunRun.PerformClick())
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblErrorCode.Text = "X 1E")))
            Assert.True(RunState(tool, f, SharedEnum.RunMode.NoRun))
            ' Edit mode ends test mode (TSM OF): the controller excites the motor again; the panel's Motor Free buttons follow.
            tool.Run(Sub() OperationTool.Press(f.ChkModeEdit))
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() Not tool.Jog.LblDriveStatusX.Text.Contains("Motor free"))))
            tool.Run(Sub()
                         OperationTool.Press(tool.Jog.ChkJogMotorFreeX)
                         OperationTool.Press(tool.Jog.ChkJogMotorFreeY)
                     End Sub)
            AppHarness.WaitFor(Function() Not tool.Jog.mJogMotorFreeActiveX AndAlso Not tool.Jog.mJogMotorFreeActiveY)
        End Using
    End Sub

End Class
