Imports System.IO
Imports MD5230D
Imports Xunit

''' <summary>
''' Each test checks the main window at start-up with no controller attached.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowOpensWithTheJogPanel()
        Using tool As New OperationTool()
            Assert.True(tool.Ui(Function() tool.Main.IsMdiContainer))
            ' The jog panel is an MDI child of the main window.
            Assert.Same(tool.Main, tool.Ui(Function() tool.Jog.MdiParent))
            Assert.Equal("Not connected", tool.Ui(Function() tool.Jog.LblConnect.Text))
            ' Without a connection the jog buttons stay disabled.
            Assert.False(tool.Ui(Function() tool.Jog.BtnJogLeft.Enabled))
        End Using
    End Sub
End Class

Public Class MenuTests

    <Fact>
    Public Sub EveryMenuOpensItsWindow()
        Using tool As New OperationTool()
            Dim m = tool.Main
            tool.Menu(m.TsmiProgram)
            Assert.True(tool.Ui(Function() m.mFrmProgram.Visible))
            ' Each of these six menu items opens the same FrmConfiguration, on the tab whose index
            ' equals the item's place in this array: TsmiMode gives tab 0 and TsmiUnitName gives
            ' tab 5.
            Dim pages = {m.TsmiMode, m.TsmiSpeed, m.TsmiParameter, m.TsmiHomeSearchMode, m.TsmiSplitPulse, m.TsmiUnitName}
            For i = 0 To pages.Length - 1
                tool.Menu(pages(i))
                Dim config = tool.Window(Of FrmConfiguration)()
                Assert.Equal(i, tool.Ui(Function() config.TabConfig.SelectedIndex))
            Next
            tool.Menu(m.TsmiInputOutput)
            tool.Window(Of FrmIoSignalStatus)()
            tool.Menu(m.TsmiEncoderScale)
            tool.Window(Of FrmShowEncoderScale)()
            tool.Menu(m.TsmiVersion)
            Dim version = tool.Window(Of FrmVersionInformation)()
            ' With no unit connected, the firmware version shows only placeholder dashes.
            Assert.Equal("-.-.--.---", tool.Ui(Function() version.LblFirmwareVersion.Text))
        End Using
    End Sub
End Class

Public Class OperationSettingsTests

    <Fact>
    Public Sub PositionUnitsMenuChangesTheShownUnits()
        Using tool As New OperationTool()
            ' X is set to mm and Y to inch, and each axis's labels follow its own unit.
            tool.Menu(tool.Main.TsmiMm)
            tool.Menu(tool.Main.TsmiInchY)
            Assert.Equal("[mm]", tool.Ui(Function() tool.Jog.LblAxisScaleDriveStatus.Text))
            Assert.Equal("[mm]", tool.Ui(Function() tool.Jog.LblAxisScaleJog.Text))
            Assert.Equal("[inch]", tool.Ui(Function() tool.Jog.LblAxisScaleDriveStatusY.Text))
            ' Choosing mm clears the check from the pulse item.
            Assert.True(tool.Ui(Function() tool.Main.TsmiMm.Checked AndAlso Not tool.Main.TsmiPulse.Checked))
            ' A configuration window that is gone is made anew for the next unit, and gets that unit.
            tool.Menu(tool.Main.TsmiMode)
            ' Disposing the window tests that the next unit choice builds
            ' FrmJogStatus.mFrmConfiguration anew and gives it that unit, for X here and for Y
            ' after the second disposal.
            tool.Run(Sub() tool.Window(Of FrmConfiguration)().Dispose())
            tool.Menu(tool.Main.TsmiUm)
            Assert.Equal("[um]", tool.Ui(Function() FrmJogStatus.mFrmConfiguration.PositionUnit))
            tool.Run(Sub() FrmJogStatus.mFrmConfiguration.Dispose())
            tool.Menu(tool.Main.TsmiDegY)
            Assert.Equal("[deg]", tool.Ui(Function() FrmJogStatus.mFrmConfiguration.PositionUnitY))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedOnExitAndReadAtTheNextStart()
        ' A fresh folder serves as home, so the settings file starts absent. It is deleted
        ' recursively in the Finally block.
        Dim home = OperationTool.NewFolder()
        Try
            Using tool As New OperationTool(home)
                Assert.Equal("[pulse]", tool.Ui(Function() tool.Jog.LblAxisScaleDriveStatus.Text))
                tool.Menu(tool.Main.TsmiUm)
                ' A folder name with characters that XML escapes comes back as it was saved.
                tool.Run(Sub() Globals.gOperationManagement.FileOpenFolder = Path.Combine(home, "R&D <1>"))
                ' Settings are written when the main window closes, and Ends asserts that closing
                ' it ends the application.
                Assert.True(tool.App.Ends(Sub() tool.Main.Close()))
            End Using
            ' Without a unit the file is named after the "no unit" id.
            Assert.Single(Directory.GetFiles(Path.Combine(home, "Sample Devices", "OperationMD52"), "id*.xml"))
            Using tool As New OperationTool(home)
                ' The second start reads the saved unit back. WaitFor polls because the label and
                ' the check are applied after start-up.
                Assert.True(AppHarness.WaitFor(Function() tool.Ui(Function() tool.Jog.LblAxisScaleDriveStatus.Text = "[um]" AndAlso tool.Main.TsmiUm.Checked)))
                ' The "&" and "<" in the folder name survive the XML save and load unchanged.
                Assert.Equal(Path.Combine(home, "R&D <1>"), Globals.gOperationManagement.FileOpenFolder)
            End Using
        Finally
            Directory.Delete(home, True)
        End Try
    End Sub
End Class
