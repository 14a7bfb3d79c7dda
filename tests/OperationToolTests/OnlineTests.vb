Imports System.Reflection
Imports System.Windows.Forms
Imports MD5230D
Imports Xunit

''' <summary>Part 007's jobs against the simulated controller: start, status polling, jog, I/O, encoder, speed, unit name, factory settings.</summary>
<Collection("Programs")>
Public Class OnlineTests

    ''' <summary>Starts the tool and waits until its jog panel has connected to the unit.</summary>
    Private Shared Function Connect() As OperationTool
        Dim tool As New OperationTool()
        AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblConnect.Text.StartsWith("Connected")))
        Return tool
    End Function

    Private Shared Sub Mouse(tool As OperationTool, control As Control, down As Boolean)
        Dim name = If(down, "OnMouseDown", "OnMouseUp")
        tool.Run(Sub() GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)}))
    End Sub

    Private Shared Function Shows(tool As OperationTool, control As Control, text As String) As Boolean
        Return AppHarness.WaitFor(Function() tool.Ui(Function() control.Text) = text)
    End Function

    Private Shared Sub Click(tool As OperationTool, control As Control)
        tool.Run(Sub() control.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty}))
    End Sub

    <Fact>
    Public Sub StartListsTheTwoAxisUnitAndHelpShowsItsVersion()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool = Connect()
            Dim jog = tool.Jog
            Assert.Equal("01: MD5230D", tool.Ui(Function() jog.CmbDestination.Text))
            Assert.Equal("Connected (COM5)", tool.Ui(Function() jog.LblConnect.Text))
            Assert.Equal(2S, Globals.gExecMode)
            Assert.True(tool.Ui(Function() jog.BtnJogUpper.Enabled))
            tool.Menu(tool.Main.TsmiVersion)
            Assert.Equal("1.0.00.000", tool.Ui(Function() tool.Window(Of FrmVersionInformation)().LblFirmwareVersion.Text))
        End Using
    End Sub

    <Fact>
    Public Sub OneAxisUnitLeavesTheYControlsOff()
        Using ctl As New SimulatedController(Globals.ComName, 1), tool = Connect()
            Dim jog = tool.Jog
            Assert.Equal("01: MD5130D", tool.Ui(Function() jog.CmbDestination.Text))
            Assert.Equal(1S, Globals.gExecMode)
            Assert.True(tool.Ui(Function() jog.BtnJogRight.Enabled))
            Assert.False(tool.Ui(Function() jog.BtnJogUpper.Enabled))
        End Using
    End Sub

    ''' <summary>Preset jog moves by the preset, position clear (SLP) zeroes it, absolute set (ABS) goes to the preset, home search returns to 0.</summary>
    <Fact>
    Public Sub PresetJogPositionClearAbsoluteSetAndHome()
        Using ctl As New SimulatedController(Globals.ComName, 2, "--speed 200000"), tool = Connect()
            Dim jog = tool.Jog
            tool.Menu(tool.Main.GraphicsPositionTracingToolStripMenuItem)
            Click(tool, jog.ChkJogPreset)
            tool.Run(Sub()
                         jog.TxtJogPresetX.Text = "500"
                         jog.TxtJogPresetY.Text = "300"
                     End Sub)
            Mouse(tool, jog.BtnJogUpperRight, True)
            Assert.True(Shows(tool, jog.LblPositionX, "500"))
            Assert.True(Shows(tool, jog.LblPositionY, "300"))
            Assert.True(Shows(tool, jog.LblDriveStatusY, "Stop"))
            Assert.True(tool.Ui(Function() jog.mGraphicsPositionTraceCnt) > 0)
            Click(tool, jog.BtnPositionClear)
            Assert.True(Shows(tool, jog.LblPositionX, "0"))
            Assert.True(Shows(tool, jog.LblPositionY, "0"))
            tool.Run(Sub() jog.BtnJogAbsPositionSetX.PerformClick())
            Assert.True(Shows(tool, jog.LblPositionX, "500"))
            Assert.True(Shows(tool, jog.LblDriveStatusX, "Stop"))
            tool.Run(Sub() jog.BtnHomeSearchRun.PerformClick())
            Assert.True(Shows(tool, jog.LblPositionX, "0"))
        End Using
    End Sub

    ''' <summary>Continuous jog drives until Stop XY; scan jog drives while pressed; a second move while driving shows the unit's refusal.</summary>
    <Fact>
    Public Sub ContinuousScanStopAndRefusal()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool = Connect()
            Dim jog = tool.Jog
            Click(tool, jog.ChkJogContinuous)
            Mouse(tool, jog.BtnJogLowerLeft, True)
            Mouse(tool, jog.BtnJogLowerLeft, False)
            Assert.True(Shows(tool, jog.LblDriveStatusX, "Drive -"))
            Assert.True(Shows(tool, jog.LblDriveStatusY, "Drive -"))
            Mouse(tool, jog.BtnJogLeft, True)
            Assert.True(Shows(tool, jog.LblErrorCode, "X 04"))
            Assert.Equal("Operation rejected because of motor rotation.", tool.Ui(Function() jog.LblErrorMessage.Text))
            tool.Run(Sub() jog.BtnJogStopXY.PerformClick())
            Assert.True(Shows(tool, jog.LblDriveStatusX, "Stop"))
            Assert.True(Shows(tool, jog.LblDriveStatusY, "Stop"))
            Click(tool, jog.ChkJogScan)
            Mouse(tool, jog.BtnJogRight, True)
            Assert.True(Shows(tool, jog.LblDriveStatusX, "Drive +"))
            Mouse(tool, jog.BtnJogRight, False)
            Assert.True(Shows(tool, jog.LblDriveStatusX, "Stop"))
        End Using
    End Sub

    ''' <summary>Reaching the + limit shows the event from the error table and the LMT+ lamp of the I/O monitor; an output toggle lights its lamp.</summary>
    <Fact>
    Public Sub LimitEventAndIoMonitor()
        Using ctl As New SimulatedController(Globals.ComName, 2, "--travel 3000"), tool = Connect()
            Dim jog = tool.Jog
            tool.Menu(tool.Main.TsmiInputOutput)
            Dim io = tool.Window(Of FrmIoSignalStatus)()
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() io.LblLmtpXGray.Visible AndAlso Not io.LblLmtpXRed.Visible)))
            Click(tool, jog.ChkJogContinuous)
            Mouse(tool, jog.BtnJogRight, True)
            Assert.True(Shows(tool, jog.LblErrorCode, "X 22"))
            Assert.Equal("Hardware (+) limit error.", tool.Ui(Function() jog.LblErrorMessage.Text.Trim()))
            Assert.True(Shows(tool, jog.LblPositionX, "3,000"))
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() io.LblLmtpXRed.Visible AndAlso Not io.LblLmtpXGray.Visible)))
            Assert.False(tool.Ui(Function() io.LblOut0XRed.Visible))
            tool.Run(Sub() io.BtnOut0X.PerformClick())
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() io.LblOut0XRed.Visible)))
            tool.Run(Sub() io.BtnOut0X.PerformClick())
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() io.LblOut0XGray.Visible AndAlso Not io.LblOut0XRed.Visible)))
        End Using
    End Sub

    ''' <summary>Motor free X makes the unit refuse moves (0F shown); freeing it again lets moves run.</summary>
    <Fact>
    Public Sub MotorFreeRefusesMoves()
        Using ctl As New SimulatedController(Globals.ComName, 2, "--speed 200000"), tool = Connect()
            Dim jog = tool.Jog
            Click(tool, jog.ChkJogMotorFreeX)
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() jog.ChkJogMotorFreeX.Checked)))
            Click(tool, jog.ChkJogPreset)
            tool.Run(Sub() jog.TxtJogPresetX.Text = "100")
            Mouse(tool, jog.BtnJogRight, True)
            Assert.True(Shows(tool, jog.LblErrorCode, "X 0F"))
            Click(tool, jog.ChkJogMotorFreeX)
            Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() Not jog.ChkJogMotorFreeX.Checked)))
            Mouse(tool, jog.BtnJogRight, True)
            Assert.True(Shows(tool, jog.LblPositionX, "100"))
        End Using
    End Sub

    ''' <summary>The configuration is read at connect: speed 2 sets the unit's speed to its preset (SPD) and the panel shows it; a preset jog in mm is scaled.</summary>
    <Fact>
    Public Sub SpeedSelectSendsTheConfiguredSpeed()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool = Connect()
            Dim jog = tool.Jog
            Click(tool, jog.ChkSpeedSelect2)
            Assert.True(AppHarness.WaitFor(Function() ctl.Received.Contains("SPD X 2000,Y 2000")))
            Assert.Equal("2,000", tool.Ui(Function() jog.LblSpeedDriveSpeedX.Text))
            tool.Menu(tool.Main.TsmiMmY)
            Click(tool, jog.ChkJogPreset)
            tool.Run(Sub() jog.TxtJogPresetY.Text = "3")
            Mouse(tool, jog.BtnJogUpper, True)
            Assert.True(AppHarness.WaitFor(Function() ctl.Received.Contains("INC Y 3 S2 T0 E0")))
        End Using
    End Sub

    ''' <summary>Split pulse X starts the output with the pattern chosen (SSP X n), pressed again stops it (SSP X 0).</summary>
    <Fact>
    Public Sub SplitPulseStartsAndStops()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool = Connect()
            Dim jog = tool.Jog
            tool.Run(Sub() jog.CmbSplitPulse.SelectedIndex = 2)
            Click(tool, jog.ChkJogSplutPulseX)
            Assert.True(AppHarness.WaitFor(Function() ctl.Received.Contains("SSP X 3")))
            Click(tool, jog.ChkJogSplutPulseX)
            Assert.True(AppHarness.WaitFor(Function() ctl.Received.Contains("SSP X 0")))
            Assert.Equal("", tool.Ui(Function() jog.LblErrorCode.Text))
        End Using
    End Sub

    ''' <summary>The encoder window shows the real position (RRP), its clear (SRP) zeroes it while the logical position stays, a typed position is set.</summary>
    <Fact>
    Public Sub EncoderPositionShownAndCleared()
        Using ctl As New SimulatedController(Globals.ComName, 2, "--speed 200000"), tool = Connect()
            Dim jog = tool.Jog
            Click(tool, jog.ChkJogPreset)
            tool.Run(Sub() jog.TxtJogPresetX.Text = "700")
            Mouse(tool, jog.BtnJogRight, True)
            Assert.True(Shows(tool, jog.LblPositionX, "700"))
            tool.Menu(tool.Main.TsmiEncoderScale)
            Dim enc = tool.Window(Of FrmShowEncoderScale)()
            Assert.True(Shows(tool, enc.TxtEncoderPositionX, "700"))
            tool.Run(Sub() enc.BtnPositionClear.PerformClick())
            Assert.True(Shows(tool, enc.TxtEncoderPositionX, "0"))
            Assert.Equal("700", tool.Ui(Function() jog.LblPositionX.Text))
            ' The X box made editable, a pasted position (Ctrl+V) is set (SRP X 250).
            tool.Run(Sub() enc.ChkEncoderPositionX.Checked = True)
            Mouse(tool, enc.ChkEncoderPositionX, False)
            tool.Run(Sub() Clipboard.SetText("250"))
            tool.App.Type(enc.TxtEncoderPositionX, "^v")
            tool.Run(Sub() enc.BtnEncoderPositionSetting.PerformClick())
            Assert.True(Shows(tool, enc.TxtEncoderPositionX, "250"))
        End Using
    End Sub

    ''' <summary>The unit name download (UNA) renames the unit in the destination list; factory settings (CPG 0) give the name back.</summary>
    <Fact>
    Public Sub UnitNameDownloadAndFactorySettings()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool = Connect()
            Dim jog = tool.Jog
            tool.Menu(tool.Main.TsmiUnitName)
            Dim config = tool.Window(Of FrmConfiguration)()
            tool.Run(Sub()
                         config.TextBoxUnitName.Text = "STAGE A"
                         config.BtnUnitNameDownload.PerformClick()
                     End Sub)
            Assert.True(Shows(tool, jog.CmbDestination, "01: STAGE A"))
            tool.Begin(Sub() tool.Main.TsmiShipmentState.PerformClick())
            tool.App.TakeMessageBox("OK")
            Assert.True(Shows(tool, jog.CmbDestination, "01: MD5230D"))
        End Using
    End Sub

    ''' <summary>Speed 5 opens its editor; holding Up repeats SPD, each accepted speed shown in the editor and the jog panel.</summary>
    <Fact>
    Public Sub SpeedFiveEditorRepeatsSpd()
        Using ctl As New SimulatedController(Globals.ComName, 2), tool = Connect()
            Dim jog = tool.Jog
            Click(tool, jog.ChkSpeedSelect5)
            Dim editor = tool.Window(Of FrmSpeed5Edit)()
            Dim first = CInt(tool.Ui(Function() editor.TxtDsd5DriveSpeedX.Text).Replace(",", ""))
            Mouse(tool, editor.BtnUpX, True)
            AppHarness.WaitFor(Function() tool.Ui(Function() editor.TxtDsd5DriveSpeedX.Text) <> first.ToString("#,##0"))
            Threading.Thread.Sleep(800)
            Mouse(tool, editor.BtnUpX, False)
            Dim shown = tool.Ui(Function() editor.TxtDsd5DriveSpeedX.Text)
            Assert.True(CInt(shown.Replace(",", "")) > first)
            Assert.True(Shows(tool, jog.LblSpeedDriveSpeedX, shown))
            Assert.Equal("", tool.Ui(Function() jog.LblErrorCode.Text))
            Click(tool, jog.ChkSpeedSelect1)
            Assert.True(tool.Ui(Function() editor.IsDisposed))
        End Using
    End Sub
End Class
