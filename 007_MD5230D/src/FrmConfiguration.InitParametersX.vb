' Copies stored configuration values into the configuration form's controls. Combo boxes get the
' values as item indexes, text boxes get the numbers as text, and the unit labels get the form's
' position unit. SetInitParameters fills the X-axis controls and, when gExecMode is TwoAxes, the
' matching Y-axis controls. SetInitParametersX runs the same X-axis steps and nothing else. Each
' method creates its own ComPort, uses it only to turn stored positions into display values, and
' disposes it in Finally; a failure stops the fill and is shown in a message box.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO.Ports
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every X-axis control, then the Y-axis set only in two-axes mode. Values are only
    ''' written to the form here, never read back or checked, so the controls show whatever the
    ''' stored values hold at the moment of the call.
    ''' </summary>
    Public Sub SetInitParameters()
        ' Created for each call and used in this method only by the three GetPositionDispValue
        ' calls for each axis; the Finally block below disposes it.
        Dim ComPort As New ComPort
        ' Any exception ends the fill at the field that raised it. The Catch shows the error;
        ' later fields keep their previous contents.
        Try
            ''Mechanism Parameters
            Me.LblPrmSoftwareLimitPlusUnit.Text = Me.PositionUnit
            Me.LblPrmSoftwareLimitMinusUnit.Text = Me.PositionUnit
            Me.LblPrmHomeSearchOffsetUnit.Text = Me.PositionUnit
            Me.TextBoxUnitName.Text = MD5130D_UnitName
            ' Stored values are used directly as zero-based indexes, so 0 selects the first item.
            ' A value of -1 clears the selection. Any value below -1 or not less than the item
            ' count makes the ComboBox throw ArgumentOutOfRangeException, which ends the fill in
            ' the Catch. With Option Strict Off, a non-Integer value is converted implicitly
            ' first.
            Me.CmbModRunCurrentX.SelectedIndex = ModRunCurrentX
            Me.CmbModRestCurrentX.SelectedIndex = ModRestCurrentX
            ' Step resolution is the only mechanism setting here that does not go straight into
            ' SelectedIndex; the value returned by ConvertStepResolutionFirmToForm becomes the
            ' index.
            Me.CmbModStepResolutionX.SelectedIndex = ConvertStepResolutionFirmToForm(ModStepResolutionX)
            Me.CmbModAutoCurrentReductionX.SelectedIndex = ModAutoCurrentReductionX
            Me.CmbModHardwareLimitStopModeX.SelectedIndex = ModHardwareLimitStopModeX
            Me.CmbModHardwareLimitActiveLevelX.SelectedIndex = ModHardwareLimitActiveLevelX
            Me.CmbModSoftwareLimitEnableX.SelectedIndex = ModSoftwareLimitEnableX
            Me.CmbModSoftwareLimitStopModeX.SelectedIndex = ModSoftwareLimitStopModeX
            Me.CmbModEndPulseX.SelectedIndex = ModEndPulseX
            Me.CmbModStepOutDetectionX.SelectedIndex = ModStepOutDetectionX
            Me.CmbModStepOutDetectingTimingX.SelectedIndex = ModStepOutDetectingTimingX
            Me.CmbModPowerOnHomeSearchStartX.SelectedIndex = ModPowerOnHomeSearchStartX
            Me.CmbModPowerOnProgramStartX.SelectedIndex = ModPowerOnProgramStartX

            ''Data Setter1
            Me.CmbDsd1ModeX.SelectedIndex = Dsd1ModeX - 1
            Me.TxtDsd1StartSpeedX.Text = Dsd1StartSpeedX.ToString
            Me.TxtDsd1DriveSpeedX.Text = Dsd1DriveSpeedX.ToString
            Me.TxtDsd1AccelerationTimeX.Text = Dsd1AccelerationTimeX.ToString
            Me.TxtDsd1DecelerationTimeX.Text = Dsd1DecelerationTimeX.ToString
            ' Called only after this setter's mode combo and its four text boxes are filled, so
            ' the routine runs against the values just loaded rather than the earlier ones.
            Call SetSpeed1XEnable()

            ''Data Setter2
            Me.CmbDsd2ModeX.SelectedIndex = Dsd2ModeX - 1
            Me.TxtDsd2StartSpeedX.Text = Dsd2StartSpeedX.ToString
            Me.TxtDsd2DriveSpeedX.Text = Dsd2DriveSpeedX.ToString
            Me.TxtDsd2AccelerationTimeX.Text = Dsd2AccelerationTimeX.ToString
            Me.TxtDsd2DecelerationTimeX.Text = Dsd2DecelerationTimeX.ToString
            Call SetSpeed2XEnable()

            ''Data Setter3
            Me.CmbDsd3ModeX.SelectedIndex = Dsd3ModeX - 1
            Me.TxtDsd3StartSpeedX.Text = Dsd3StartSpeedX.ToString
            Me.TxtDsd3DriveSpeedX.Text = Dsd3DriveSpeedX.ToString
            Me.TxtDsd3AccelerationTimeX.Text = Dsd3AccelerationTimeX.ToString
            Me.TxtDsd3DecelerationTimeX.Text = Dsd3DecelerationTimeX.ToString
            Call SetSpeed3XEnable()

            ''Data Setter4
            Me.CmbDsd4ModeX.SelectedIndex = Dsd4ModeX - 1
            Me.TxtDsd4StartSpeedX.Text = Dsd4StartSpeedX.ToString
            Me.TxtDsd4DriveSpeedX.Text = Dsd4DriveSpeedX.ToString
            Me.TxtDsd4AccelerationTimeX.Text = Dsd4AccelerationTimeX.ToString
            Me.TxtDsd4DecelerationTimeX.Text = Dsd4DecelerationTimeX.ToString
            Call SetSpeed4XEnable()

            ''Data Setter5
            Me.TxtPrmPostTimer1X.Text = PrmPostTimer1X.ToString
            Me.TxtPrmPostTimer2X.Text = PrmPostTimer2X.ToString
            Me.TxtPrmPostTimer3X.Text = PrmPostTimer3X.ToString
            ' These three fields are converted through GetPositionDispValue with the axis letter
            ' "X", unlike the other numeric fields, which show the stored number as is. ToString
            ' is applied to the converted result, not to the stored value.
            Me.TxtPrmHomeSearchOffsetX.Text = ComPort.GetPositionDispValue("X", PrmHomeSearchOffsetX).ToString
            Me.TxtPrmSoftwareLimitPlusX.Text = ComPort.GetPositionDispValue("X", PrmSoftwareLimitPlusX).ToString
            Me.TxtPrmSoftwareLimitMinusX.Text = ComPort.GetPositionDispValue("X", PrmSoftwareLimitMinusX).ToString
            Me.TxtPrmEndPulseWidthX.Text = PrmEndPulseWidthX.ToString
            ' The numerator and denominator of each scale pair go into separate text boxes; no
            ' ratio is formed here, so a zero denominator is simply shown as "0".
            Me.TxtPrmPulseScaleNumerationX.Text = PrmPulseScaleNumerationX.ToString
            Me.TxtPrmPulseScaleDenominationX.Text = PrmPulseScaleDenominationX.ToString
            Me.TxtPrmEncoderScaleNumerationX.Text = PrmEncoderScaleNumerationX.ToString
            Me.TxtPrmEncoderScaleDenominationX.Text = PrmEncoderScaleDenominationX.ToString
            Me.TxtPrmStepOutDifferentialX.Text = PrmStepOutDifferentialX.ToString
            Me.TxtPrmHomeSearchLowSpeedX.Text = PrmHomeSearchLowSpeedX.ToString

            ''Data Setter6
            Me.CmbHomSenserSignalX.SelectedIndex = HomSenserSignalX
            Me.CmbHomHomeSignalLevelX.SelectedIndex = HomHomeSignalLevelX
            Me.CmbHomZSignalLevelX.SelectedIndex = HomZSignalLevelX
            Me.CmbHomStep1EnableX.SelectedIndex = HomStep1EnableX
            Me.CmbHomStep1DirectionX.SelectedIndex = HomStep1DirectionX
            Me.CmbHomStep2EnableX.SelectedIndex = HomStep2EnableX
            Me.CmbHomStep2DirectionX.SelectedIndex = HomStep2DirectionX
            Me.CmbHomStep3EnableX.SelectedIndex = HomStep3EnableX
            Me.CmbHomStep3DirectionX.SelectedIndex = HomStep3DirectionX
            Me.CmbHomStep4EnableX.SelectedIndex = HomStep4EnableX
            Me.CmbHomPositionClearX.SelectedIndex = HomPositionClearX


            ' Each of the four Spd groups fills split length, pulse width and pulse count as plain
            ' text, in the same order for every group.
            Me.TxtSpd1SplitLengthX.Text = Spd1SplitLengthX.ToString
            Me.TxtSpd1PulseWidthX.Text = Spd1PulseWidthX.ToString
            Me.TxtSpd1PulseCountX.Text = Spd1PulseCountX.ToString


            Me.TxtSpd2SplitLengthX.Text = Spd2SplitLengthX.ToString
            Me.TxtSpd2PulseWidthX.Text = Spd2PulseWidthX.ToString
            Me.TxtSpd2PulseCountX.Text = Spd2PulseCountX.ToString


            Me.TxtSpd3SplitLengthX.Text = Spd3SplitLengthX.ToString
            Me.TxtSpd3PulseWidthX.Text = Spd3PulseWidthX.ToString
            Me.TxtSpd3PulseCountX.Text = Spd3PulseCountX.ToString


            Me.TxtSpd4SplitLengthX.Text = Spd4SplitLengthX.ToString
            Me.TxtSpd4PulseWidthX.Text = Spd4PulseWidthX.ToString
            Me.TxtSpd4PulseCountX.Text = Spd4PulseCountX.ToString


            ' In any other mode the Y controls are not touched and keep whatever they showed
            ' before this call.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then

                ''Mechanism Parameters
                Me.LblPrmSoftwareLimitPlusUnitY.Text = Me.PositionUnitY
                Me.LblPrmSoftwareLimitMinusUnitY.Text = Me.PositionUnitY
                Me.LblPrmHomeSearchOffsetUnitY.Text = Me.PositionUnitY


                ' The unit name text box is filled once, in the X section; the Y section has no
                ' counterpart. The Y mechanism combos follow the same index rules as X.
                Me.CmbModRunCurrentY.SelectedIndex = ModRunCurrentY
                Me.CmbModRestCurrentY.SelectedIndex = ModRestCurrentY
                ' This uses the same conversion as the X axis before the result becomes the index.
                Me.CmbModStepResolutionY.SelectedIndex = ConvertStepResolutionFirmToForm(ModStepResolutionY)
                Me.CmbModAutoCurrentReductionY.SelectedIndex = ModAutoCurrentReductionY
                Me.CmbModHardwareLimitStopModeY.SelectedIndex = ModHardwareLimitStopModeY
                Me.CmbModHardwareLimitActiveLevelY.SelectedIndex = ModHardwareLimitActiveLevelY
                Me.CmbModSoftwareLimitEnableY.SelectedIndex = ModSoftwareLimitEnableY
                Me.CmbModSoftwareLimitStopModeY.SelectedIndex = ModSoftwareLimitStopModeY
                Me.CmbModEndPulseY.SelectedIndex = ModEndPulseY
                Me.CmbModStepOutDetectionY.SelectedIndex = ModStepOutDetectionY
                Me.CmbModStepOutDetectingTimingY.SelectedIndex = ModStepOutDetectingTimingY
                Me.CmbModPowerOnHomeSearchStartY.SelectedIndex = ModPowerOnHomeSearchStartY
                Me.CmbModPowerOnProgramStartY.SelectedIndex = ModPowerOnProgramStartY

                ''Data Setter1
                Me.CmbDsd1ModeY.SelectedIndex = Dsd1ModeY - 1
                Me.TxtDsd1StartSpeedY.Text = Dsd1StartSpeedY.ToString
                Me.TxtDsd1DriveSpeedY.Text = Dsd1DriveSpeedY.ToString
                Me.TxtDsd1AccelerationTimeY.Text = Dsd1AccelerationTimeY.ToString
                Me.TxtDsd1DecelerationTimeY.Text = Dsd1DecelerationTimeY.ToString
                ' The order matches the X side: mode and speeds are filled first, then the enable
                ' routine runs.
                Call SetSpeed1YEnable()

                ''Data Setter2
                Me.CmbDsd2ModeY.SelectedIndex = Dsd2ModeY - 1
                Me.TxtDsd2StartSpeedY.Text = Dsd2StartSpeedY.ToString
                Me.TxtDsd2DriveSpeedY.Text = Dsd2DriveSpeedY.ToString
                Me.TxtDsd2AccelerationTimeY.Text = Dsd2AccelerationTimeY.ToString
                Me.TxtDsd2DecelerationTimeY.Text = Dsd2DecelerationTimeY.ToString
                Call SetSpeed2YEnable()

                ''Data Setter3
                Me.CmbDsd3ModeY.SelectedIndex = Dsd3ModeY - 1
                Me.TxtDsd3StartSpeedY.Text = Dsd3StartSpeedY.ToString
                Me.TxtDsd3DriveSpeedY.Text = Dsd3DriveSpeedY.ToString
                Me.TxtDsd3AccelerationTimeY.Text = Dsd3AccelerationTimeY.ToString
                Me.TxtDsd3DecelerationTimeY.Text = Dsd3DecelerationTimeY.ToString
                Call SetSpeed3YEnable()

                ''Data Setter4
                Me.CmbDsd4ModeY.SelectedIndex = Dsd4ModeY - 1
                Me.TxtDsd4StartSpeedY.Text = Dsd4StartSpeedY.ToString
                Me.TxtDsd4DriveSpeedY.Text = Dsd4DriveSpeedY.ToString
                Me.TxtDsd4AccelerationTimeY.Text = Dsd4AccelerationTimeY.ToString
                Me.TxtDsd4DecelerationTimeY.Text = Dsd4DecelerationTimeY.ToString
                Call SetSpeed4YEnable()

                ''Data Setter5
                Me.TxtPrmPostTimer1Y.Text = PrmPostTimer1Y.ToString
                Me.TxtPrmPostTimer2Y.Text = PrmPostTimer2Y.ToString
                Me.TxtPrmPostTimer3Y.Text = PrmPostTimer3Y.ToString
                ' The axis letter "Y" is passed so the conversion uses the Y axis, matching the
                ' PositionUnitY labels set above.
                Me.TxtPrmHomeSearchOffsetY.Text = ComPort.GetPositionDispValue("Y", PrmHomeSearchOffsetY).ToString
                Me.TxtPrmSoftwareLimitPlusY.Text = ComPort.GetPositionDispValue("Y", PrmSoftwareLimitPlusY).ToString
                Me.TxtPrmSoftwareLimitMinusY.Text = ComPort.GetPositionDispValue("Y", PrmSoftwareLimitMinusY).ToString
                Me.TxtPrmEndPulseWidthY.Text = PrmEndPulseWidthY.ToString
                Me.TxtPrmPulseScaleNumerationY.Text = PrmPulseScaleNumerationY.ToString
                Me.TxtPrmPulseScaleDenominationY.Text = PrmPulseScaleDenominationY.ToString
                Me.TxtPrmEncoderScaleNumerationY.Text = PrmEncoderScaleNumerationY.ToString
                Me.TxtPrmEncoderScaleDenominationY.Text = PrmEncoderScaleDenominationY.ToString
                Me.TxtPrmStepOutDifferentialY.Text = PrmStepOutDifferentialY.ToString
                Me.TxtPrmHomeSearchLowSpeedY.Text = PrmHomeSearchLowSpeedY.ToString

                ''Data Setter6
                Me.CmbHomSenserSignalY.SelectedIndex = HomSenserSignalY
                Me.CmbHomHomeSignalLevelY.SelectedIndex = HomHomeSignalLevelY
                Me.CmbHomZSignalLevelY.SelectedIndex = HomZSignalLevelY
                Me.CmbHomStep1EnableY.SelectedIndex = HomStep1EnableY
                Me.CmbHomStep1DirectionY.SelectedIndex = HomStep1DirectionY
                Me.CmbHomStep2EnableY.SelectedIndex = HomStep2EnableY
                Me.CmbHomStep2DirectionY.SelectedIndex = HomStep2DirectionY
                Me.CmbHomStep3EnableY.SelectedIndex = HomStep3EnableY
                Me.CmbHomStep3DirectionY.SelectedIndex = HomStep3DirectionY
                Me.CmbHomStep4EnableY.SelectedIndex = HomStep4EnableY
                Me.CmbHomPositionClearY.SelectedIndex = HomPositionClearY


                ' The Y Spd groups mirror the X ones field for field.
                Me.TxtSpd1SplitLengthY.Text = Spd1SplitLengthY.ToString
                Me.TxtSpd1PulseWidthY.Text = Spd1PulseWidthY.ToString
                Me.TxtSpd1PulseCountY.Text = Spd1PulseCountY.ToString


                Me.TxtSpd2SplitLengthY.Text = Spd2SplitLengthY.ToString
                Me.TxtSpd2PulseWidthY.Text = Spd2PulseWidthY.ToString
                Me.TxtSpd2PulseCountY.Text = Spd2PulseCountY.ToString


                Me.TxtSpd3SplitLengthY.Text = Spd3SplitLengthY.ToString
                Me.TxtSpd3PulseWidthY.Text = Spd3PulseWidthY.ToString
                Me.TxtSpd3PulseCountY.Text = Spd3PulseCountY.ToString


                Me.TxtSpd4SplitLengthY.Text = Spd4SplitLengthY.ToString
                Me.TxtSpd4PulseWidthY.Text = Spd4PulseWidthY.ToString
                Me.TxtSpd4PulseCountY.Text = Spd4PulseCountY.ToString


            End If

        Catch ex As Exception
            ' Only the message text is shown. The exception is not rethrown, so the caller returns
            ' normally whether the fill finished or stopped partway.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            ' Runs on success and after a caught exception alike, so the ComPort never outlives
            ' this call.
            ComPort.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Runs the same X-axis steps as the first part of SetInitParameters, in the same order, but
    ''' ignores gExecMode and never touches the Y controls. A change to how the X controls are
    ''' filled has to be made in both methods to keep them alike.
    ''' </summary>
    Public Sub SetInitParametersX()
        ' A separate ComPort from the one in SetInitParameters, used only for the three X position
        ' conversions and disposed in Finally.
        Dim ComPort As New ComPort
        Try
            ''Mechanism Parameters
            Me.LblPrmSoftwareLimitPlusUnit.Text = Me.PositionUnit
            Me.LblPrmSoftwareLimitMinusUnit.Text = Me.PositionUnit
            Me.LblPrmHomeSearchOffsetUnit.Text = Me.PositionUnit
            Me.TextBoxUnitName.Text = MD5130D_UnitName
            ' Uses the same direct zero-based index rule; an out-of-range value throws and ends
            ' the fill here.
            Me.CmbModRunCurrentX.SelectedIndex = ModRunCurrentX
            Me.CmbModRestCurrentX.SelectedIndex = ModRestCurrentX
            ' The step resolution goes through the same conversion as in SetInitParameters.
            Me.CmbModStepResolutionX.SelectedIndex = ConvertStepResolutionFirmToForm(ModStepResolutionX)
            Me.CmbModAutoCurrentReductionX.SelectedIndex = ModAutoCurrentReductionX
            Me.CmbModHardwareLimitStopModeX.SelectedIndex = ModHardwareLimitStopModeX
            Me.CmbModHardwareLimitActiveLevelX.SelectedIndex = ModHardwareLimitActiveLevelX
            Me.CmbModSoftwareLimitEnableX.SelectedIndex = ModSoftwareLimitEnableX
            Me.CmbModSoftwareLimitStopModeX.SelectedIndex = ModSoftwareLimitStopModeX
            Me.CmbModEndPulseX.SelectedIndex = ModEndPulseX
            Me.CmbModStepOutDetectionX.SelectedIndex = ModStepOutDetectionX
            Me.CmbModStepOutDetectingTimingX.SelectedIndex = ModStepOutDetectingTimingX
            Me.CmbModPowerOnHomeSearchStartX.SelectedIndex = ModPowerOnHomeSearchStartX
            Me.CmbModPowerOnProgramStartX.SelectedIndex = ModPowerOnProgramStartX

            ''Data Setter1
            Me.CmbDsd1ModeX.SelectedIndex = Dsd1ModeX - 1
            Me.TxtDsd1StartSpeedX.Text = Dsd1StartSpeedX.ToString
            Me.TxtDsd1DriveSpeedX.Text = Dsd1DriveSpeedX.ToString
            Me.TxtDsd1AccelerationTimeX.Text = Dsd1AccelerationTimeX.ToString
            Me.TxtDsd1DecelerationTimeX.Text = Dsd1DecelerationTimeX.ToString
            ' This enable routine runs after its mode combo and speed text boxes, as in
            ' SetInitParameters.
            Call SetSpeed1XEnable()

            ''Data Setter2
            Me.CmbDsd2ModeX.SelectedIndex = Dsd2ModeX - 1
            Me.TxtDsd2StartSpeedX.Text = Dsd2StartSpeedX.ToString
            Me.TxtDsd2DriveSpeedX.Text = Dsd2DriveSpeedX.ToString
            Me.TxtDsd2AccelerationTimeX.Text = Dsd2AccelerationTimeX.ToString
            Me.TxtDsd2DecelerationTimeX.Text = Dsd2DecelerationTimeX.ToString
            Call SetSpeed2XEnable()

            ''Data Setter3
            Me.CmbDsd3ModeX.SelectedIndex = Dsd3ModeX - 1
            Me.TxtDsd3StartSpeedX.Text = Dsd3StartSpeedX.ToString
            Me.TxtDsd3DriveSpeedX.Text = Dsd3DriveSpeedX.ToString
            Me.TxtDsd3AccelerationTimeX.Text = Dsd3AccelerationTimeX.ToString
            Me.TxtDsd3DecelerationTimeX.Text = Dsd3DecelerationTimeX.ToString
            Call SetSpeed3XEnable()

            ''Data Setter4
            Me.CmbDsd4ModeX.SelectedIndex = Dsd4ModeX - 1
            Me.TxtDsd4StartSpeedX.Text = Dsd4StartSpeedX.ToString
            Me.TxtDsd4DriveSpeedX.Text = Dsd4DriveSpeedX.ToString
            Me.TxtDsd4AccelerationTimeX.Text = Dsd4AccelerationTimeX.ToString
            Me.TxtDsd4DecelerationTimeX.Text = Dsd4DecelerationTimeX.ToString
            Call SetSpeed4XEnable()

            ''Data Setter5
            Me.TxtPrmPostTimer1X.Text = PrmPostTimer1X.ToString
            Me.TxtPrmPostTimer2X.Text = PrmPostTimer2X.ToString
            Me.TxtPrmPostTimer3X.Text = PrmPostTimer3X.ToString
            ' The position fields are converted with axis "X", as in SetInitParameters.
            Me.TxtPrmHomeSearchOffsetX.Text = ComPort.GetPositionDispValue("X", PrmHomeSearchOffsetX).ToString
            Me.TxtPrmSoftwareLimitPlusX.Text = ComPort.GetPositionDispValue("X", PrmSoftwareLimitPlusX).ToString
            Me.TxtPrmSoftwareLimitMinusX.Text = ComPort.GetPositionDispValue("X", PrmSoftwareLimitMinusX).ToString
            Me.TxtPrmEndPulseWidthX.Text = PrmEndPulseWidthX.ToString
            Me.TxtPrmPulseScaleNumerationX.Text = PrmPulseScaleNumerationX.ToString
            Me.TxtPrmPulseScaleDenominationX.Text = PrmPulseScaleDenominationX.ToString
            Me.TxtPrmEncoderScaleNumerationX.Text = PrmEncoderScaleNumerationX.ToString
            Me.TxtPrmEncoderScaleDenominationX.Text = PrmEncoderScaleDenominationX.ToString
            Me.TxtPrmStepOutDifferentialX.Text = PrmStepOutDifferentialX.ToString
            Me.TxtPrmHomeSearchLowSpeedX.Text = PrmHomeSearchLowSpeedX.ToString

            ''Data Setter6
            Me.CmbHomSenserSignalX.SelectedIndex = HomSenserSignalX
            Me.CmbHomHomeSignalLevelX.SelectedIndex = HomHomeSignalLevelX
            Me.CmbHomZSignalLevelX.SelectedIndex = HomZSignalLevelX
            Me.CmbHomStep1EnableX.SelectedIndex = HomStep1EnableX
            Me.CmbHomStep1DirectionX.SelectedIndex = HomStep1DirectionX
            Me.CmbHomStep2EnableX.SelectedIndex = HomStep2EnableX
            Me.CmbHomStep2DirectionX.SelectedIndex = HomStep2DirectionX
            Me.CmbHomStep3EnableX.SelectedIndex = HomStep3EnableX
            Me.CmbHomStep3DirectionX.SelectedIndex = HomStep3DirectionX
            Me.CmbHomStep4EnableX.SelectedIndex = HomStep4EnableX
            Me.CmbHomPositionClearX.SelectedIndex = HomPositionClearX


            ' The Spd groups are filled in the same field order as in SetInitParameters.
            Me.TxtSpd1SplitLengthX.Text = Spd1SplitLengthX.ToString
            Me.TxtSpd1PulseWidthX.Text = Spd1PulseWidthX.ToString
            Me.TxtSpd1PulseCountX.Text = Spd1PulseCountX.ToString


            Me.TxtSpd2SplitLengthX.Text = Spd2SplitLengthX.ToString
            Me.TxtSpd2PulseWidthX.Text = Spd2PulseWidthX.ToString
            Me.TxtSpd2PulseCountX.Text = Spd2PulseCountX.ToString


            Me.TxtSpd3SplitLengthX.Text = Spd3SplitLengthX.ToString
            Me.TxtSpd3PulseWidthX.Text = Spd3PulseWidthX.ToString
            Me.TxtSpd3PulseCountX.Text = Spd3PulseCountX.ToString


            Me.TxtSpd4SplitLengthX.Text = Spd4SplitLengthX.ToString
            Me.TxtSpd4PulseWidthX.Text = Spd4PulseWidthX.ToString
            Me.TxtSpd4PulseCountX.Text = Spd4PulseCountX.ToString

        Catch ex As Exception
            ' A failure shows its message and ends the fill. Controls after the failing one keep
            ' their old contents, and the caller is not told.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            ' Runs whether the fill succeeds or fails, so the ComPort created for this call is
            ' disposed before the method returns.
            ComPort.Dispose()
        End Try
    End Sub

End Class
