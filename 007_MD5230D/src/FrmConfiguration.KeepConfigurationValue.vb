' Copies the values chosen on the configuration form into per-axis settings fields. Combo box
' selections become Short codes, and text boxes become Integer, Long or pulse values. A few stored
' m-prefixed values are carried over unchanged. KeepConfigurationValue is the single entry point:
' it runs the X-axis groups in a fixed order, then the Y-axis groups only when gExecMode is
' TwoAxes. Each group reads its controls top to bottom, logs any exception to the console under
' its own method name and rethrows it, so a failure stops the whole chain and leaves fields
' assigned before the failing control already updated.
Imports System.Environment
Imports System.Text
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the groups in sequence. Every group rethrows, so an exception in an X group skips the
    ''' remaining X groups and all Y groups, and the caller receives the original exception.
    ''' </summary>
    Public Sub KeepConfigurationValue()

        Try

            ' The X groups run in every exec mode. Their order matters only because a failure in
            ' one prevents the later ones from running.
            Call KeepConfigurationValueModX()
            Call KeepConfigurationValueSpeedX()
            Call KeepConfigurationValueParameterX()
            Call KeepConfigurationValueHomeSearchModeX()
            Call KeepConfigurationValueSplitPulseX()

            ' Only TwoAxes loads the Y-axis values. In any other mode the Y fields keep whatever
            ' they held before this call.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                Call KeepConfigurationValueModY()
                Call KeepConfigurationValueSpeedY()
                Call KeepConfigurationValueParameterY()
                Call KeepConfigurationValueHomeSearchModeY()
                Call KeepConfigurationValueSplitPulseY()
            End If

        Catch ex As Exception

            ' A failure inside a group is printed twice: first by the group under its own name,
            ' then here under the name KeepConfigurationValue.
            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            ' Throw without an argument rethrows the same exception with its original stack trace,
            ' so callers still see which group and control failed.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Turns each module combo box selection into a Short by parsing the selected item's Id. The
    ''' text the item displays plays no part in the stored value.
    ''' </summary>
    Private Sub KeepConfigurationValueModX()

        Try
            Dim selectedItem As MyComboBoxItem

            ' If no item is selected, reading Id fails with a NullReferenceException. An Id that
            ' is not a whole number within Short range makes Short.Parse throw. Either way control
            ' ends in the catch below.
            selectedItem = CmbModRunCurrentX.SelectedItem
            ModRunCurrentX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModRestCurrentX.SelectedItem
            ModRestCurrentX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModStepResolutionX.SelectedItem
            ModStepResolutionX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModAutoCurrentReductionX.SelectedItem
            ModAutoCurrentReductionX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModHardwareLimitStopModeX.SelectedItem
            ModHardwareLimitStopModeX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModHardwareLimitActiveLevelX.SelectedItem
            ModHardwareLimitActiveLevelX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModSoftwareLimitEnableX.SelectedItem
            ModSoftwareLimitEnableX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModSoftwareLimitStopModeX.SelectedItem
            ModSoftwareLimitStopModeX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModEndPulseX.SelectedItem
            ModEndPulseX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModStepOutDetectionX.SelectedItem
            ModStepOutDetectionX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModStepOutDetectingTimingX.SelectedItem
            ModStepOutDetectingTimingX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModPowerOnHomeSearchStartX.SelectedItem
            ModPowerOnHomeSearchStartX = Short.Parse(selectedItem.Id)

            selectedItem = CmbModPowerOnProgramStartX.SelectedItem
            ModPowerOnProgramStartX = Short.Parse(selectedItem.Id)


        Catch ex As Exception

            ' By the time this catch runs, every field assigned before the failing combo box
            ' already holds its new value. Nothing is rolled back.
            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors KeepConfigurationValueModX, reading the Y-axis combo boxes into the Y fields.
    ''' </summary>
    Private Sub KeepConfigurationValueModY()

        Try

            ' Returns before any Y field is touched when the mode is AnAxis, even if the method is
            ' reached outside the TwoAxes branch of KeepConfigurationValue. Exit Sub inside Try
            ' bypasses the catch, so nothing is logged for this early return.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then Exit Sub

            Dim selectedItem As MyComboBoxItem

            selectedItem = CmbModRunCurrentY.SelectedItem
            ModRunCurrentY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModRestCurrentY.SelectedItem
            ModRestCurrentY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModStepResolutionY.SelectedItem
            ModStepResolutionY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModAutoCurrentReductionY.SelectedItem
            ModAutoCurrentReductionY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModHardwareLimitStopModeY.SelectedItem
            ModHardwareLimitStopModeY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModHardwareLimitActiveLevelY.SelectedItem
            ModHardwareLimitActiveLevelY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModSoftwareLimitEnableY.SelectedItem
            ModSoftwareLimitEnableY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModSoftwareLimitStopModeY.SelectedItem
            ModSoftwareLimitStopModeY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModEndPulseY.SelectedItem
            ModEndPulseY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModStepOutDetectionY.SelectedItem
            ModStepOutDetectionY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModStepOutDetectingTimingY.SelectedItem
            ModStepOutDetectingTimingY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModPowerOnHomeSearchStartY.SelectedItem
            ModPowerOnHomeSearchStartY = Short.Parse(selectedItem.Id)

            selectedItem = CmbModPowerOnProgramStartY.SelectedItem
            ModPowerOnProgramStartY = Short.Parse(selectedItem.Id)

        Catch ex As Exception

            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Loads the four X speed profiles, DSD1 to DSD4. For each profile the mode comes from its
    ''' combo box. Start speed, acceleration rate, deceleration rate and acceleration increase are
    ''' copied from stored m-prefixed fields. Drive speed, acceleration time and deceleration time
    ''' come from text boxes, with defaults chosen by the mode.
    ''' </summary>
    Private Sub KeepConfigurationValueSpeedX()

        ' All four profile blocks reuse these three locals. Only IntDriveSpeed needs resetting
        ' between blocks, because the two time values are assigned on every branch.
        Dim IntDriveSpeed As Integer = 0
        Dim IntAccelerationTime As Integer = 0
        Dim IntDecelerationTime As Integer = 0

        Try

            '[ DSD1 Mode X ]
            IntDriveSpeed = 0
            Dim selectedItem As MyComboBoxItem
            selectedItem = CmbDsd1ModeX.SelectedItem
            ' The mode code parsed here is parsed again below to choose the time defaults, so the
            ' stored Dsd1ModeX and those decisions come from the same Id.
            Dsd1ModeX = Short.Parse(selectedItem.Id)

            ' Start speed is taken from mDsd1StartSpeedX rather than from any control, so this
            ' method passes on whatever value that field already holds.
            Dsd1StartSpeedX = mDsd1StartSpeedX
            ' An empty drive speed box leaves IntDriveSpeed at the 0 set above, so the profile is
            ' stored with speed 0 instead of throwing. Non-empty text that is not a whole number
            ' still throws FormatException. For example, "12,500" is read as 12500.
            If TxtDsd1DriveSpeedX.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd1DriveSpeedX.Text.Replace(",", ""))
            End If
            Dsd1DriveSpeedX = IntDriveSpeed

            ' Constant mode always gets acceleration time 1 and ignores the text box. Other modes
            ' use the box and fall back to 1 when it is empty. For example, Constant with "250"
            ' stores 1, and another mode with "1,250" stores 1250.
            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd1AccelerationTimeX.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd1AccelerationTimeX.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd1AccelerationTimeX = IntAccelerationTime

            ' Only Trapezoid3 reads a separate deceleration time; every other mode, Constant
            ' included, stores 1. For example, Trapezoid3 with "300" stores 300, Trapezoid3 with
            ' an empty box stores 1, and any other mode with "300" stores 1.
            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd1DecelerationTimeX.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd1DecelerationTimeX.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd1DecelerationTimeX = IntDecelerationTime

            ' These three values are carried over from stored fields, not read from the form.
            Dsd1AccelerationRateX = mDsd1AccelerationRateX
            Dsd1DecelerationRateX = mDsd1DecelerationRateX
            Dsd1AccelerationIncreaseX = mDsd1AccelerationIncreaseX

            '[ X DSD2 Mode ]
            IntDriveSpeed = 0
            ' The IntDriveSpeed reset just above this block matters: without it, an empty DSD2
            ' drive speed box would store the DSD1 speed instead of 0.
            selectedItem = CmbDsd2ModeX.SelectedItem
            Dsd2ModeX = Short.Parse(selectedItem.Id)

            Dsd2StartSpeedX = mDsd2StartSpeedX
            If TxtDsd2DriveSpeedX.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd2DriveSpeedX.Text.Replace(",", ""))
            End If
            Dsd2DriveSpeedX = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd2AccelerationTimeX.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd2AccelerationTimeX.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd2AccelerationTimeX = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd2DecelerationTimeX.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd2DecelerationTimeX.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd2DecelerationTimeX = IntDecelerationTime

            Dsd2AccelerationRateX = mDsd2AccelerationRateX
            Dsd2DecelerationRateX = mDsd2DecelerationRateX
            Dsd2AccelerationIncreaseX = mDsd2AccelerationIncreaseX


            '[ X DSD3 Mode ]
            IntDriveSpeed = 0
            ' DSD3 follows the DSD1 rules. Drive speed is 0 when empty, acceleration time is 1 for
            ' Constant or an empty box, and deceleration time is read from its box only for
            ' Trapezoid3.
            selectedItem = CmbDsd3ModeX.SelectedItem
            Dsd3ModeX = Short.Parse(selectedItem.Id)

            Dsd3StartSpeedX = mDsd3StartSpeedX
            If TxtDsd3DriveSpeedX.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd3DriveSpeedX.Text.Replace(",", ""))
            End If
            Dsd3DriveSpeedX = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd3AccelerationTimeX.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd3AccelerationTimeX.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd3AccelerationTimeX = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd3DecelerationTimeX.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd3DecelerationTimeX.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd3DecelerationTimeX = IntDecelerationTime

            Dsd3AccelerationRateX = mDsd3AccelerationRateX
            Dsd3DecelerationRateX = mDsd3DecelerationRateX
            Dsd3AccelerationIncreaseX = mDsd3AccelerationIncreaseX

            '[ X DSD4 Mode ]
            IntDriveSpeed = 0
            ' DSD4 repeats those rules. It is the last X profile, so a parse failure here leaves
            ' DSD1 to DSD3 already stored.
            selectedItem = CmbDsd4ModeX.SelectedItem
            Dsd4ModeX = Short.Parse(selectedItem.Id)

            Dsd4StartSpeedX = mDsd4StartSpeedX
            If TxtDsd4DriveSpeedX.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd4DriveSpeedX.Text.Replace(",", ""))
            End If
            Dsd4DriveSpeedX = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd4AccelerationTimeX.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd4AccelerationTimeX.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd4AccelerationTimeX = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd4DecelerationTimeX.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd4DecelerationTimeX.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd4DecelerationTimeX = IntDecelerationTime

            Dsd4AccelerationRateX = mDsd4AccelerationRateX
            Dsd4DecelerationRateX = mDsd4DecelerationRateX
            Dsd4AccelerationIncreaseX = mDsd4AccelerationIncreaseX

        Catch ex As Exception

            ' A parse failure in any profile lands here, and every profile after the failing one
            ' keeps its previous values.
            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Y-axis copy of KeepConfigurationValueSpeedX with the same defaults. An empty drive speed
    ''' gives 0, Constant or an empty box gives acceleration time 1, and only Trapezoid3 reads a
    ''' deceleration time.
    ''' </summary>
    Private Sub KeepConfigurationValueSpeedY()

        Dim IntDriveSpeed As Integer = 0
        Dim IntAccelerationTime As Integer = 0
        Dim IntDecelerationTime As Integer = 0

        Try

            '[ Y DSD1 Mode ]
            IntDriveSpeed = 0
            Dim selectedItem As MyComboBoxItem
            selectedItem = CmbDsd1ModeY.SelectedItem
            Dsd1ModeY = Short.Parse(selectedItem.Id)

            Dsd1StartSpeedY = mDsd1StartSpeedY
            If TxtDsd1DriveSpeedY.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd1DriveSpeedY.Text.Replace(",", ""))
            End If
            Dsd1DriveSpeedY = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd1AccelerationTimeY.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd1AccelerationTimeY.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd1AccelerationTimeY = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd1DecelerationTimeY.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd1DecelerationTimeY.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd1DecelerationTimeY = IntDecelerationTime

            Dsd1AccelerationRateY = mDsd1AccelerationRateY
            Dsd1DecelerationRateY = mDsd1DecelerationRateY
            Dsd1AccelerationIncreaseY = mDsd1AccelerationIncreaseY

            '[ Y DSD2 Mode ]
            IntDriveSpeed = 0
            ' As on X, the reset above this block keeps an empty DSD2 drive speed box from
            ' inheriting the DSD1 Y speed.
            selectedItem = CmbDsd2ModeY.SelectedItem
            Dsd2ModeY = Short.Parse(selectedItem.Id)

            Dsd2StartSpeedY = mDsd2StartSpeedY
            If TxtDsd2DriveSpeedY.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd2DriveSpeedY.Text.Replace(",", ""))
            End If
            Dsd2DriveSpeedY = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd2AccelerationTimeY.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd2AccelerationTimeY.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd2AccelerationTimeY = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd2DecelerationTimeY.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd2DecelerationTimeY.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd2DecelerationTimeY = IntDecelerationTime

            Dsd2AccelerationRateY = mDsd2AccelerationRateY
            Dsd2DecelerationRateY = mDsd2DecelerationRateY
            Dsd2AccelerationIncreaseY = mDsd2AccelerationIncreaseY

            '[ Y DSD3 Mode ]
            IntDriveSpeed = 0
            selectedItem = CmbDsd3ModeY.SelectedItem
            Dsd3ModeY = Short.Parse(selectedItem.Id)

            Dsd3StartSpeedY = mDsd3StartSpeedY
            If TxtDsd3DriveSpeedY.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd3DriveSpeedY.Text.Replace(",", ""))
            End If
            Dsd3DriveSpeedY = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd3AccelerationTimeY.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd3AccelerationTimeY.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd3AccelerationTimeY = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd3DecelerationTimeY.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd3DecelerationTimeY.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd3DecelerationTimeY = IntDecelerationTime

            Dsd3AccelerationRateY = mDsd3AccelerationRateY
            Dsd3DecelerationRateY = mDsd3DecelerationRateY
            Dsd3AccelerationIncreaseY = mDsd3AccelerationIncreaseY

            '[ Y DSD4 Mode ]
            IntDriveSpeed = 0
            ' Last Y profile. A failure here leaves the earlier Y profiles already stored.
            selectedItem = CmbDsd4ModeY.SelectedItem
            Dsd4ModeY = Short.Parse(selectedItem.Id)

            Dsd4StartSpeedY = mDsd4StartSpeedY
            If TxtDsd4DriveSpeedY.Text <> "" Then
                IntDriveSpeed = Integer.Parse(TxtDsd4DriveSpeedY.Text.Replace(",", ""))
            End If
            Dsd4DriveSpeedY = IntDriveSpeed

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Constant Then
                IntAccelerationTime = 1
            Else
                If TxtDsd4AccelerationTimeY.Text <> "" Then
                    IntAccelerationTime = Integer.Parse(TxtDsd4AccelerationTimeY.Text.Replace(",", ""))
                Else
                    IntAccelerationTime = 1
                End If
            End If
            Dsd4AccelerationTimeY = IntAccelerationTime

            If Short.Parse(selectedItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If TxtDsd4DecelerationTimeY.Text <> "" Then
                    IntDecelerationTime = Integer.Parse(TxtDsd4DecelerationTimeY.Text.Replace(",", ""))
                Else
                    IntDecelerationTime = 1
                End If
            Else
                IntDecelerationTime = 1
            End If
            Dsd4DecelerationTimeY = IntDecelerationTime

            Dsd4AccelerationRateY = mDsd4AccelerationRateY
            Dsd4DecelerationRateY = mDsd4DecelerationRateY
            Dsd4AccelerationIncreaseY = mDsd4AccelerationIncreaseY

        Catch ex As Exception

            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Reads the numeric X parameters. Unlike the speed group, no text box here is checked for
    ''' empty text, so a blank field makes Integer.Parse, Long.Parse or Double.Parse throw
    ''' FormatException and stops the whole load.
    ''' </summary>
    Private Sub KeepConfigurationValueParameterX()

        Dim IntBuf As Integer = 0
        ' The ComPort is created before Try so that the Finally block can dispose it on every path
        ' through the Try. If the constructor itself throws, the Finally block is not reached.
        Dim ObjComPort = New ComPort()

        Try

            '[ Post Timer 1 X ]
            IntBuf = Integer.Parse(TxtPrmPostTimer1X.Text.Replace(",", ""))
            ' Integer.Parse accepts an optional sign and surrounding whitespace, so " -5 " is
            ' stored as -5. A value beyond Integer range throws OverflowException.
            PrmPostTimer1X = IntBuf

            '[ Post Timer 2 X ]
            IntBuf = Integer.Parse(TxtPrmPostTimer2X.Text.Replace(",", ""))
            PrmPostTimer2X = IntBuf

            '[ Post Timer 3 X ]
            IntBuf = Integer.Parse(TxtPrmPostTimer3X.Text.Replace(",", ""))
            PrmPostTimer3X = IntBuf

            '[ Home Search Offset X ]
            IntBuf = ObjComPort.GetPositionPulseValue(
                     Double.Parse(TxtPrmHomeSearchOffsetX.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
            ' Home search offset is entered as a decimal number and converted to an Integer by
            ' GetPositionPulseValue. The conversion uses the X pulse scale numerator and
            ' denominator text from the form, not the stored PrmPulseScale fields, which are only
            ' updated further down.
            PrmHomeSearchOffsetX = IntBuf

            '[ Software Limit Plus X ]
            IntBuf = ObjComPort.GetPositionPulseValue(
                     Double.Parse(TxtPrmSoftwareLimitPlusX.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
            ' The scale boxes are parsed again for each conversion. Invalid scale text already
            ' fails at the home search offset, so neither the three converted values nor the scale
            ' fields are stored in that case.
            PrmSoftwareLimitPlusX = IntBuf

            '[ Software Limit Minus X ]
            IntBuf = ObjComPort.GetPositionPulseValue(
                     Double.Parse(TxtPrmSoftwareLimitMinusX.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
            PrmSoftwareLimitMinusX = IntBuf

            '[ End Pulse Width X ]
            IntBuf = Integer.Parse(TxtPrmEndPulseWidthX.Text.Replace(",", ""))
            PrmEndPulseWidthX = IntBuf

            '[ Pulse Scale Numeration X ]
            Dim LongBufX As Long = Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", ""))
            ' The pulse scale is stored as Long, while the other values in this group are Integer.
            ' It is read after the three conversions, so the stored scale and the scale used by
            ' them come from the same text.
            PrmPulseScaleNumerationX = LongBufX

            '[ Pulse Scale Denomination X ]
            LongBufX = Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", ""))
            PrmPulseScaleDenominationX = LongBufX

            '[ Encoder Scale Numeration X ]
            IntBuf = Integer.Parse(TxtPrmEncoderScaleNumerationX.Text.Replace(",", ""))
            ' Encoder scale uses Integer parsing, so a value outside Integer range throws
            ' OverflowException here, even though the pulse scale accepts Long values.
            PrmEncoderScaleNumerationX = IntBuf

            '[ Encoder Scale Denomination X ]
            IntBuf = Integer.Parse(TxtPrmEncoderScaleDenominationX.Text.Replace(",", ""))
            PrmEncoderScaleDenominationX = IntBuf

            '[ Step Out Differential X ]
            IntBuf = Integer.Parse(TxtPrmStepOutDifferentialX.Text.Replace(",", ""))
            PrmStepOutDifferentialX = IntBuf

            '[ Home Search Low Speed X ]
            IntBuf = Integer.Parse(TxtPrmHomeSearchLowSpeedX.Text.Replace(",", ""))
            PrmHomeSearchLowSpeedX = IntBuf

        Catch ex As Exception

            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        Finally
            ' Disposal runs on success and on failure, after the catch has logged and rethrown.
            ObjComPort.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Y-axis copy of KeepConfigurationValueParameterX with its own ComPort. The steps run in the
    ''' same order, and the Y offset and limits are converted with the Y pulse scale text, not the X
    ''' one.
    ''' </summary>
    Private Sub KeepConfigurationValueParameterY()

        Dim IntBuf As Integer = 0
        Dim ObjComPort = New ComPort()

        Try

            '[ Post Timer 1 Y ]
            IntBuf = Integer.Parse(TxtPrmPostTimer1Y.Text.Replace(",", ""))
            PrmPostTimer1Y = IntBuf

            '[ Post Timer 2 Y ]
            IntBuf = Integer.Parse(TxtPrmPostTimer2Y.Text.Replace(",", ""))
            PrmPostTimer2Y = IntBuf

            '[ Post Timer 3 Y ]
            IntBuf = Integer.Parse(TxtPrmPostTimer3Y.Text.Replace(",", ""))
            PrmPostTimer3Y = IntBuf

            '[ Home Search Offset Y ]
            IntBuf = ObjComPort.GetPositionPulseValue(
                     Double.Parse(TxtPrmHomeSearchOffsetY.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
            ' As on X, this conversion reads the Y scale boxes directly, before
            ' PrmPulseScaleNumerationY and PrmPulseScaleDenominationY are assigned below.
            PrmHomeSearchOffsetY = IntBuf

            '[ Software Limit Plus Y ]
            IntBuf = ObjComPort.GetPositionPulseValue(
                     Double.Parse(TxtPrmSoftwareLimitPlusY.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
            PrmSoftwareLimitPlusY = IntBuf

            '[ Software Limit Minus Y ]
            IntBuf = ObjComPort.GetPositionPulseValue(
                     Double.Parse(TxtPrmSoftwareLimitMinusY.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")),
                     Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
            PrmSoftwareLimitMinusY = IntBuf

            '[ End Pulse Width Y ]
            IntBuf = Integer.Parse(TxtPrmEndPulseWidthY.Text.Replace(",", ""))
            PrmEndPulseWidthY = IntBuf

            '[ Pulse Scale Numeration Y ]
            Dim LongBufY As Long = Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", ""))
            ' Storing the Y scale after the conversions keeps it consistent with the text those
            ' conversions used.
            PrmPulseScaleNumerationY = LongBufY

            '[ Pulse Scale Denomination Y ]
            LongBufY = Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))
            PrmPulseScaleDenominationY = LongBufY

            '[ Encoder Scale Numeration Y ]
            IntBuf = Integer.Parse(TxtPrmEncoderScaleNumerationY.Text.Replace(",", ""))
            PrmEncoderScaleNumerationY = IntBuf

            '[ Encoder Scale Denomination Y ]
            IntBuf = Integer.Parse(TxtPrmEncoderScaleDenominationY.Text.Replace(",", ""))
            PrmEncoderScaleDenominationY = IntBuf

            '[ Step Out Differential Y ]
            IntBuf = Integer.Parse(TxtPrmStepOutDifferentialY.Text.Replace(",", ""))
            PrmStepOutDifferentialY = IntBuf

            '[ Home Search Low Speed Y ]
            IntBuf = Integer.Parse(TxtPrmHomeSearchLowSpeedY.Text.Replace(",", ""))
            PrmHomeSearchLowSpeedY = IntBuf

        Catch ex As Exception

            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        Finally
            ' Runs after the catch has rethrown as well as on success, so the Y ComPort is
            ' disposed on both paths.
            ObjComPort.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the X home search settings, each a Short parsed from the selected item's Id. Each
    ''' field is set independently: enable and direction values are not compared with each other
    ''' here. Step 4 has only an enable setting in this group.
    ''' </summary>
    Private Sub KeepConfigurationValueHomeSearchModeX()

        Try
            Dim selectedItem As MyComboBoxItem

            selectedItem = CmbHomSenserSignalX.SelectedItem
            ' As in the module group, a missing selection or an Id that is not a Short stops the
            ' method at the first such combo box.
            HomSenserSignalX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomHomeSignalLevelX.SelectedItem
            HomHomeSignalLevelX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomZSignalLevelX.SelectedItem
            HomZSignalLevelX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep1EnableX.SelectedItem
            HomStep1EnableX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep1DirectionX.SelectedItem
            HomStep1DirectionX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep2EnableX.SelectedItem
            HomStep2EnableX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep2DirectionX.SelectedItem
            HomStep2DirectionX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep3EnableX.SelectedItem
            HomStep3EnableX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep3DirectionX.SelectedItem
            HomStep3DirectionX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep4EnableX.SelectedItem
            HomStep4EnableX = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomPositionClearX.SelectedItem
            ' Position clear is the last value read, so a failure on any earlier combo box leaves
            ' it unchanged.
            HomPositionClearX = Short.Parse(selectedItem.Id)

        Catch ex As Exception

            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Y counterpart of the X home search group. Unlike KeepConfigurationValueModY it has no AnAxis
    ''' guard of its own, so it relies on the TwoAxes check in KeepConfigurationValue.
    ''' </summary>
    Private Sub KeepConfigurationValueHomeSearchModeY()

        Try
            Dim selectedItem As MyComboBoxItem

            selectedItem = CmbHomSenserSignalY.SelectedItem
            HomSenserSignalY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomHomeSignalLevelY.SelectedItem
            HomHomeSignalLevelY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomZSignalLevelY.SelectedItem
            HomZSignalLevelY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep1EnableY.SelectedItem
            HomStep1EnableY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep1DirectionY.SelectedItem
            HomStep1DirectionY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep2EnableY.SelectedItem
            HomStep2EnableY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep2DirectionY.SelectedItem
            HomStep2DirectionY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep3EnableY.SelectedItem
            HomStep3EnableY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep3DirectionY.SelectedItem
            HomStep3DirectionY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomStep4EnableY.SelectedItem
            HomStep4EnableY = Short.Parse(selectedItem.Id)

            selectedItem = CmbHomPositionClearY.SelectedItem
            ' Every Y home search field before this one is already stored if this last selection
            ' fails to parse.
            HomPositionClearY = Short.Parse(selectedItem.Id)

        Catch ex As Exception

            Call Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

End Class
