Imports System.Windows.Forms
Imports MD5230D
Imports Xunit

Public Class ConfigurationTests

    ''' <summary>Opens the configuration editor on its parameter page from the menu.</summary>
    Private Shared Function OpenParameters(tool As OperationTool) As FrmConfiguration
        tool.Menu(tool.Main.TsmiParameter)
        Return tool.Window(Of FrmConfiguration)()
    End Function

    ''' <summary>Both calculators compute a scale from the mechanics typed in, and Set writes it into the parameter page.</summary>
    <Fact>
    Public Sub ScaleCalculatorsComputeAndSetWritesTheConfiguration()
        Using tool As New OperationTool()
            Dim c = OpenParameters(tool)
            tool.Run(Sub() c.Btn_PulseScaleCalculation.PerformClick())
            Dim pulse = tool.Window(Of FrmPulseScaleCalculation)()
            tool.Run(Sub()
                         pulse.Txt_PulseScale_PitchX.Text = "8"
                         pulse.Btn_X_PulseScaleCalculation.PerformClick()
                     End Sub)
            ' 500 steps a turn at resolution 1 over an 8 mm pitch: 62.5 pulses a mm.
            Assert.Equal("625/10", tool.Ui(Function() pulse.Txt_PulseScaleNumerationX.Text & "/" & pulse.Txt_PulseScaleDenominationX.Text))
            tool.Run(Sub() pulse.Btn_X_PulseScaleSet.PerformClick())
            Assert.Equal("625/10", tool.Ui(Function() c.TxtPrmPulseScaleNumerationX.Text & "/" & c.TxtPrmPulseScaleDenominationX.Text))
            ' A pitch typed with two points cannot be read: message 503, and Set stays off.
            tool.Begin(Sub()
                           pulse.Txt_PulseScale_PitchX.Text = "8..5"
                           pulse.Btn_X_PulseScaleCalculation.PerformClick()
                       End Sub)
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(503), tool.App.TakeMessageBox())
            Assert.False(tool.Ui(Function() pulse.Btn_X_PulseScaleSet.Enabled))

            tool.Run(Sub() c.Btn_EncoderScaleCalculation.PerformClick())
            Dim encoder = tool.Window(Of FrmEncoderScaleCalculation)()
            tool.Run(Sub()
                         encoder.Txt_EncoderScale_CountX.Text = "8"
                         encoder.Btn_X_EncoderScaleCalculation.PerformClick()
                     End Sub)
            ' 500 steps a turn over 8 encoder lines counted four times: 15.625.
            Assert.Equal("15625/1000", tool.Ui(Function() encoder.Txt_EncoderScaleNumerationX.Text & "/" & encoder.Txt_EncoderScaleDenominationX.Text))
            tool.Run(Sub() encoder.Btn_X_EncoderScaleSet.PerformClick())
            Assert.Equal("15625/1000", tool.Ui(Function() c.TxtPrmEncoderScaleNumerationX.Text & "/" & c.TxtPrmEncoderScaleDenominationX.Text))
            tool.Begin(Sub()
                           encoder.Txt_EncoderScale_CountX.Text = "8..5"
                           encoder.Btn_X_EncoderScaleCalculation.PerformClick()
                       End Sub)
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(503), tool.App.TakeMessageBox())
            Assert.False(tool.Ui(Function() encoder.Btn_X_EncoderScaleSet.Enabled))

            ' The Y home offset takes the Y pulse scale: at X 1/1 and Y 62.5 pulses a unit it keeps its decimals
            ' when left, and at Y 1/10 it accepts an offset beyond the X range.
            tool.Run(Sub()
                         c.TxtPrmPulseScaleNumerationX.Text = "1" : c.TxtPrmPulseScaleDenominationX.Text = "1"
                         c.TxtPrmPulseScaleNumerationY.Text = "625" : c.TxtPrmPulseScaleDenominationY.Text = "10"
                         c.TxtPrmHomeSearchOffsetY.Text = ""
                     End Sub)
            tool.App.Type(c.TxtPrmHomeSearchOffsetY, "12.5")
            tool.Run(Sub() c.TxtPrmSoftwareLimitPlusY.Focus())
            AppHarness.WaitFor(Function() Not tool.Ui(Function() c.TxtPrmHomeSearchOffsetY.Focused))
            Assert.Equal("12.5", tool.Ui(Function() c.TxtPrmHomeSearchOffsetY.Text))
            tool.Run(Sub()
                         c.TxtPrmPulseScaleNumerationY.Text = "1" : c.TxtPrmPulseScaleDenominationY.Text = "10"
                         c.TxtPrmHomeSearchOffsetY.Text = ""
                     End Sub)
            tool.App.Type(c.TxtPrmHomeSearchOffsetY, "3000000000")
            tool.Run(Sub() c.TxtPrmSoftwareLimitPlusY.Focus())
            AppHarness.WaitFor(Function() Not tool.Ui(Function() c.TxtPrmHomeSearchOffsetY.Focused))
            Assert.Equal("3,000,000,000", tool.Ui(Function() c.TxtPrmHomeSearchOffsetY.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ApplyRefusesAnOutOfRangeDriveSpeed()
        Using tool As New OperationTool()
            tool.Menu(tool.Main.TsmiSpeed)
            Dim c = tool.Window(Of FrmConfiguration)()
            ' Without a controller no speed pattern is chosen yet: the user picks one, then types the speed.
            tool.Run(Sub()
                         c.CmbDsd1ModeX.SelectedIndex = 0
                         c.TxtDsd1DriveSpeedX.Text = "600,000"
                     End Sub)
            tool.Begin(Sub() c.BtnApply.PerformClick())
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(523), tool.App.TakeMessageBox())
            Assert.NotEqual(600000, Globals.Dsd1DriveSpeedX)

            ' Saving with the refused speed still in the open configuration, from the editor's Save and from the main
            ' File > Save: the same message, no file dialog, and the configuration stays open with the speed typed.
            tool.Menu(tool.Main.TsmiProgram)
            Dim p = tool.Main.mFrmProgram
            tool.Run(Sub() OperationTool.Press(p.ChkModeEdit))
            Dim refused = Sub()
                              Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(523), tool.App.TakeMessageBox())
                              Assert.Throws(Of TimeoutException)(Function() AppHarness.WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(
                                  Function(f) f.Visible AndAlso f.GetType().FullName.EndsWith("CommonDialog+DialogForm")), 2))
                              Assert.Equal("600000", tool.Ui(Function() If(c.Visible, c.TxtDsd1DriveSpeedX.Text.Replace(",", ""), "closed")))
                          End Sub
            tool.Begin(Sub() p.BtnFileSave.PerformClick())
            refused()
            tool.Begin(Sub() tool.Main.TsmiSave.PerformClick())
            refused()
            Assert.NotEqual(600000, Globals.Dsd1DriveSpeedX)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyComputesTheSpeedValues()
        Using tool As New OperationTool()
            tool.Menu(tool.Main.TsmiSpeed)
            Dim c = tool.Window(Of FrmConfiguration)()
            ' Preset 1: trapezoid, 10,000 in 200 ms. Preset 2: trapezoid, 1 in 2,000 ms (rate 0.5, below the least of 1).
            ' Preset 3: S-curve 2, 400,000 to 500,000 in 1 ms: the jerk 4 x 100,000 / t^2 stays over the most of
            ' 1,073,741,823 until t = 20 ms.
            tool.Run(Sub()
                         c.CmbDsd1ModeX.SelectedIndex = 1
                         c.TxtDsd1DriveSpeedX.Text = "10,000"
                         c.TxtDsd1AccelerationTimeX.Text = "200"
                         c.CmbDsd2ModeX.SelectedIndex = 1
                         c.TxtDsd2DriveSpeedX.Text = "1"
                         c.TxtDsd2AccelerationTimeX.Text = "2,000"
                         c.CmbDsd3ModeX.SelectedIndex = 5
                         c.TxtDsd3StartSpeedX.Text = "400,000"
                         c.TxtDsd3DriveSpeedX.Text = "500,000"
                         c.TxtDsd3AccelerationTimeX.Text = "1"
                         c.CmbDsd4ModeX.SelectedIndex = 0
                         c.TxtDsd4DriveSpeedX.Text = "1,000"
                         ' With no controller both axes are shown: Y's presets are constant speeds.
                         For Each preset In {c.CmbDsd1ModeY, c.CmbDsd2ModeY, c.CmbDsd3ModeY, c.CmbDsd4ModeY}
                             preset.SelectedIndex = 0
                         Next
                         For Each speed In {c.TxtDsd1DriveSpeedY, c.TxtDsd2DriveSpeedY, c.TxtDsd3DriveSpeedY, c.TxtDsd4DriveSpeedY}
                             speed.Text = "1,000"
                         Next
                         ' Split length 1 is 500; its pulse width is left empty.
                         c.TxtSpd1SplitLengthX.Text = "500"
                         c.TxtSpd1PulseWidthX.Text = ""
                         ' Apply also wants the software limits and home offset that a controller would have filled.
                         For Each box In {c.TxtPrmSoftwareLimitPlusX, c.TxtPrmSoftwareLimitMinusX, c.TxtPrmHomeSearchOffsetX, c.TxtPrmSoftwareLimitPlusY, c.TxtPrmSoftwareLimitMinusY, c.TxtPrmHomeSearchOffsetY}
                             box.Text = "0"
                         Next
                     End Sub)
            tool.Begin(Sub() c.BtnApply.PerformClick())
            ' Preset 2's rise time is cut to the longest one giving a rate of 1: 1 / 1.000 s.
            Assert.Contains("1000ms", tool.App.TakeMessageBox())
            Assert.Contains("20ms", tool.App.TakeMessageBox())
            ' Without a controller nothing is sent; the computed values are kept all the same.
            Assert.Equal(PoPUpJpnEngNameTable.GetPopUpMsg(807), tool.App.TakeMessageBox())
            ' Then the configuration is offered for saving to a file: cancelled.
            OperationTool.AnswerSaveDialog(Nothing)
            tool.Run(Sub() Application.DoEvents())
            Assert.Equal("1,000", tool.Ui(Function() c.TxtDsd2AccelerationTimeX.Text))
            Assert.Equal("20", tool.Ui(Function() c.TxtDsd3AccelerationTimeX.Text))
            ' Preset 1: rate 10,000 / 0.2 s = 50,000; start speed √50,000 = 223.6, rounded to 224.
            Assert.Equal("50000 224", Globals.Dsd1AccelerationRateX & " " & Globals.Dsd1StartSpeedX)
            ' The empty width is stored as 0, as a file without the value reads it, not as the length before it.
            Assert.Equal("500 0", Globals.Spd1SplitLengthX & " " & Globals.Spd1PulseWidthX)
        End Using
    End Sub
End Class
