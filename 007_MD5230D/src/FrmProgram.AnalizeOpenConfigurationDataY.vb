' Applies one key/value entry from an opened configuration to the Y-axis settings held as fields
' of the form. Each call gets a string array whose first element names a setting and whose second
' element holds its value as integer text, and overwrites only the field matched by that key. The
' fields fall into groups by prefix: Mod, Prm and Hom, then Dsd and Spd, each numbered 1 to 4.
' Each key writes exactly one field and reads no other state, so entries can arrive in any order,
' and a key seen twice keeps its last successfully parsed value. Any failure is absorbed inside
' the method, so the caller never sees an exception and cannot tell whether a value was applied.
Imports System.Management
Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "Analize Open Configuration Data"
    ''' <summary>
    ''' Data(0) is the key and Data(1) the value text; elements past index 1 are ignored. Example:
    ''' {"RunCurrentY", "12"} sets ModRunCurrentY to 12, and {"Mode1Y", "-2"} sets Dsd1ModeY to -2
    ''' because the default integer parse accepts a leading sign. Keys that match no Case fall
    ''' through the Select and change nothing.
    ''' </summary>
    Private Sub AnalizeOpenConfigurationDataY(ByVal Data() As String)
        ' The Catch below is empty, so every exception ends the call silently and leaves the
        ' targeted field at whatever value it held before. This covers a Nothing or empty array, a
        ' missing value element, non-numeric text and out-of-range numbers alike.
        Try
            ' Data(0) is read before any length test, so an empty array raises
            ' IndexOutOfRangeException here and lands in the Catch without touching any field. The
            ' key must match one of the strings below character for character, including its
            ' trailing Y.
            Select Case Data(0)
                Case "RunCurrentY"
                    ' Reaching this line means Data(0) was already read, so Data.Length is at
                    ' least 1 here. A one-element array such as {"RunCurrentY"} takes this branch,
                    ' and Data(1) then throws IndexOutOfRangeException, which the Catch absorbs
                    ' with ModRunCurrentY unchanged.
                    If Data.Length > 0 Then
                        ' Int16.Parse accepts only -32768 through 32767 with optional surrounding
                        ' whitespace and sign. " 7 " gives 7, "40000" raises OverflowException,
                        ' and "7.5" or "" raise FormatException; in each failing case the Catch
                        ' leaves ModRunCurrentY at its previous value.
                        ModRunCurrentY = Int16.Parse(Data(1))
                    Else
                        ModRunCurrentY = 0
                    End If
                ' Like every Mod key in this run, the rest value is parsed as Int16, so it shares
                ' the -32768 to 32767 limit shown for RunCurrentY.
                Case "RestCurrentY"
                    If Data.Length > 0 Then
                        ModRestCurrentY = Int16.Parse(Data(1))
                    Else
                        ModRestCurrentY = 0
                    End If
                Case "StepResolutionY"
                    If Data.Length > 0 Then
                        ModStepResolutionY = Int16.Parse(Data(1))
                    Else
                        ModStepResolutionY = 0
                    End If
                ' A flag-like setting is still stored as a plain number; any Int16 value, not just
                ' 0 or 1, is accepted here without a range check.
                Case "AutoCurrentReductionY"
                    If Data.Length > 0 Then
                        ModAutoCurrentReductionY = Int16.Parse(Data(1))
                    Else
                        ModAutoCurrentReductionY = 0
                    End If
                Case "HardwareLimitStopModeY"
                    If Data.Length > 0 Then
                        ModHardwareLimitStopModeY = Int16.Parse(Data(1))
                    Else
                        ModHardwareLimitStopModeY = 0
                    End If
                Case "HardwareLimitActiveLevelY"
                    If Data.Length > 0 Then
                        ModHardwareLimitActiveLevelY = Int16.Parse(Data(1))
                    Else
                        ModHardwareLimitActiveLevelY = 0
                    End If
                Case "SoftwareLimitEnableY"
                    If Data.Length > 0 Then
                        ModSoftwareLimitEnableY = Int16.Parse(Data(1))
                    Else
                        ModSoftwareLimitEnableY = 0
                    End If
                ' Each Case is independent; a failed parse of SoftwareLimitStopModeY does not
                ' affect SoftwareLimitEnableY or any other field set by an earlier call.
                Case "SoftwareLimitStopModeY"
                    If Data.Length > 0 Then
                        ModSoftwareLimitStopModeY = Int16.Parse(Data(1))
                    Else
                        ModSoftwareLimitStopModeY = 0
                    End If
                ' The key text must be matched exactly as spelled here, "EndPulseEanbleY", and it
                ' writes ModEndPulseY; a file entry spelled any other way falls through the Select
                ' and is ignored.
                Case "EndPulseEanbleY"
                    If Data.Length > 0 Then
                        ModEndPulseY = Int16.Parse(Data(1))
                    Else
                        ModEndPulseY = 0
                    End If
                Case "PowerOnHomeSearchStartY"
                    If Data.Length > 0 Then
                        ModPowerOnHomeSearchStartY = Int16.Parse(Data(1))
                    Else
                        ModPowerOnHomeSearchStartY = 0
                    End If
                Case "PowerOnProgramStartY"
                    If Data.Length > 0 Then
                        ModPowerOnProgramStartY = Int16.Parse(Data(1))
                    Else
                        ModPowerOnProgramStartY = 0
                    End If
                Case "StepOutDetectionY"
                    If Data.Length > 0 Then
                        ModStepOutDetectionY = Int16.Parse(Data(1))
                    Else
                        ModStepOutDetectionY = 0
                    End If
                ' This is the last Mod key; its value is parsed as Int16 like the twelve before
                ' it.
                Case "StepOutDetectingTimingY"
                    If Data.Length > 0 Then
                        ModStepOutDetectingTimingY = Int16.Parse(Data(1))
                    Else
                        ModStepOutDetectingTimingY = 0
                    End If
                ' From here the Prm keys parse with Int32.Parse, so the accepted range widens to
                ' -2147483648 through 2147483647. For example "40000" is stored as 40000 here,
                ' while the same text under an Int16 key above would be rejected.
                Case "PostTimer1Y"
                    If Data.Length > 0 Then
                        PrmPostTimer1Y = Int32.Parse(Data(1))
                    Else
                        PrmPostTimer1Y = 0
                    End If
                Case "PostTimer2Y"
                    If Data.Length > 0 Then
                        PrmPostTimer2Y = Int32.Parse(Data(1))
                    Else
                        PrmPostTimer2Y = 0
                    End If
                Case "PostTimer3Y"
                    If Data.Length > 0 Then
                        PrmPostTimer3Y = Int32.Parse(Data(1))
                    Else
                        PrmPostTimer3Y = 0
                    End If
                ' The offset is parsed as a signed integer, so a negative text such as "-250" is
                ' stored as -250 without any adjustment.
                Case "HomeSearchOffsetY"
                    If Data.Length > 0 Then
                        PrmHomeSearchOffsetY = Int32.Parse(Data(1))
                    Else
                        PrmHomeSearchOffsetY = 0
                    End If
                Case "HomeSearchLowSpeedY"
                    If Data.Length > 0 Then
                        PrmHomeSearchLowSpeedY = Int32.Parse(Data(1))
                    Else
                        PrmHomeSearchLowSpeedY = 0
                    End If
                ' The plus and minus software limits are parsed by separate calls, and nothing
                ' here checks one against the other; a plus limit below the minus limit is stored
                ' as given.
                Case "SoftwareLimitPlusY"
                    If Data.Length > 0 Then
                        PrmSoftwareLimitPlusY = Int32.Parse(Data(1))
                    Else
                        PrmSoftwareLimitPlusY = 0
                    End If
                Case "SoftwareLimitMinusY"
                    If Data.Length > 0 Then
                        PrmSoftwareLimitMinusY = Int32.Parse(Data(1))
                    Else
                        PrmSoftwareLimitMinusY = 0
                    End If
                Case "EndPulseWidthY"
                    If Data.Length > 0 Then
                        PrmEndPulseWidthY = Int32.Parse(Data(1))
                    Else
                        PrmEndPulseWidthY = 0
                    End If
                ' Numerator and denominator arrive as separate keys and are stored independently.
                ' A denominator entry of "0" is stored as 0, and nothing here reads the pair back
                ' or divides one by the other.
                Case "PulseScaleNumerationY"
                    If Data.Length > 0 Then
                        PrmPulseScaleNumerationY = Int32.Parse(Data(1))
                    Else
                        PrmPulseScaleNumerationY = 0
                    End If
                Case "PulseScaleDenominationY"
                    If Data.Length > 0 Then
                        PrmPulseScaleDenominationY = Int32.Parse(Data(1))
                    Else
                        PrmPulseScaleDenominationY = 0
                    End If
                ' The encoder scale pair follows the same rule as the pulse scale pair: two
                ' separate Int32 fields, each updated only when its own key arrives.
                Case "EncoderScaleNumerationY"
                    If Data.Length > 0 Then
                        PrmEncoderScaleNumerationY = Int32.Parse(Data(1))
                    Else
                        PrmEncoderScaleNumerationY = 0
                    End If
                Case "EncoderScaleDenominationY"
                    If Data.Length > 0 Then
                        PrmEncoderScaleDenominationY = Int32.Parse(Data(1))
                    Else
                        PrmEncoderScaleDenominationY = 0
                    End If
                ' This is the last Prm key and, like the rest of that run, is parsed as Int32.
                Case "StepOutDifferentialY"
                    If Data.Length > 0 Then
                        PrmStepOutDifferentialY = Int32.Parse(Data(1))
                    Else
                        PrmStepOutDifferentialY = 0
                    End If
                ' The Hom keys return to Int16.Parse, so values above 32767 or below -32768 are
                ' rejected by the Catch. The key here is "SensorSignalY", while the field it fills
                ' is HomSenserSignalY.
                Case "SensorSignalY"
                    If Data.Length > 0 Then
                        HomSenserSignalY = Int16.Parse(Data(1))
                    Else
                        HomSenserSignalY = 0
                    End If
                Case "HomeSignalLevelY"
                    If Data.Length > 0 Then
                        HomHomeSignalLevelY = Int16.Parse(Data(1))
                    Else
                        HomHomeSignalLevelY = 0
                    End If
                Case "ZSignalLevelY"
                    If Data.Length > 0 Then
                        HomZSignalLevelY = Int16.Parse(Data(1))
                    Else
                        HomZSignalLevelY = 0
                    End If
                ' The home-search step keys come in Enable and Direction pairs for steps 1 to 3,
                ' but step 4 has only an Enable key. A Direction entry for step 4 matches no Case
                ' and is ignored.
                Case "Step1EnableY"
                    If Data.Length > 0 Then
                        HomStep1EnableY = Int16.Parse(Data(1))
                    Else
                        HomStep1EnableY = 0
                    End If
                Case "Step1DirectionY"
                    If Data.Length > 0 Then
                        HomStep1DirectionY = Int16.Parse(Data(1))
                    Else
                        HomStep1DirectionY = 0
                    End If
                Case "Step2EnableY"
                    If Data.Length > 0 Then
                        HomStep2EnableY = Int16.Parse(Data(1))
                    Else
                        HomStep2EnableY = 0
                    End If
                Case "Step2DirectionY"
                    If Data.Length > 0 Then
                        HomStep2DirectionY = Int16.Parse(Data(1))
                    Else
                        HomStep2DirectionY = 0
                    End If
                Case "Step3EnableY"
                    If Data.Length > 0 Then
                        HomStep3EnableY = Int16.Parse(Data(1))
                    Else
                        HomStep3EnableY = 0
                    End If
                Case "Step3DirectionY"
                    If Data.Length > 0 Then
                        HomStep3DirectionY = Int16.Parse(Data(1))
                    Else
                        HomStep3DirectionY = 0
                    End If
                Case "Step4EnableY"
                    If Data.Length > 0 Then
                        HomStep4EnableY = Int16.Parse(Data(1))
                    Else
                        HomStep4EnableY = 0
                    End If
                ' This is the last Hom key; it is parsed as Int16 like the rest of that run.
                Case "PositionClearY"
                    If Data.Length > 0 Then
                        HomPositionClearY = Int16.Parse(Data(1))
                    Else
                        HomPositionClearY = 0
                    End If
                ' The Dsd keys form four numbered groups of eight keys each: the Mode key is
                ' parsed as Int16, while the seven speed, time, rate and increase keys are parsed
                ' as Int32. The digit before the trailing Y picks the group, so "Mode1Y" fills
                ' Dsd1ModeY and "Mode3Y" fills Dsd3ModeY.
                Case "Mode1Y"
                    If Data.Length > 0 Then
                        Dsd1ModeY = Int16.Parse(Data(1))
                    Else
                        Dsd1ModeY = 0
                    End If
                ' Start and drive speeds are stored independently, and nothing here requires the
                ' start speed to be at or below the drive speed.
                Case "StartSpeed1Y"
                    If Data.Length > 0 Then
                        Dsd1StartSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd1StartSpeedY = 0
                    End If
                Case "DriveSpeed1Y"
                    If Data.Length > 0 Then
                        Dsd1DriveSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd1DriveSpeedY = 0
                    End If
                ' Acceleration time, deceleration time, acceleration rate and deceleration rate
                ' each have their own key and field. Setting one does not derive or clear another.
                Case "AccelerationTime1Y"
                    If Data.Length > 0 Then
                        Dsd1AccelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd1AccelerationTimeY = 0
                    End If
                Case "DecelerationTime1Y"
                    If Data.Length > 0 Then
                        Dsd1DecelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd1DecelerationTimeY = 0
                    End If
                Case "AccelerationRate1Y"
                    If Data.Length > 0 Then
                        Dsd1AccelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd1AccelerationRateY = 0
                    End If
                Case "DecelerationRate1Y"
                    If Data.Length > 0 Then
                        Dsd1DecelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd1DecelerationRateY = 0
                    End If
                ' This is the last key of Dsd group 1; group 2 repeats the same eight keys with 2
                ' before the Y.
                Case "AccelerationIncrease1Y"
                    If Data.Length > 0 Then
                        Dsd1AccelerationIncreaseY = Int32.Parse(Data(1))
                    Else
                        Dsd1AccelerationIncreaseY = 0
                    End If
                ' Group 2 starts with its Mode key, parsed as Int16 like Mode1Y.
                Case "Mode2Y"
                    If Data.Length > 0 Then
                        Dsd2ModeY = Int16.Parse(Data(1))
                    Else
                        Dsd2ModeY = 0
                    End If
                Case "StartSpeed2Y"
                    If Data.Length > 0 Then
                        Dsd2StartSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd2StartSpeedY = 0
                    End If
                Case "DriveSpeed2Y"
                    If Data.Length > 0 Then
                        Dsd2DriveSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd2DriveSpeedY = 0
                    End If
                Case "AccelerationTime2Y"
                    If Data.Length > 0 Then
                        Dsd2AccelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd2AccelerationTimeY = 0
                    End If
                Case "DecelerationTime2Y"
                    If Data.Length > 0 Then
                        Dsd2DecelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd2DecelerationTimeY = 0
                    End If
                Case "AccelerationRate2Y"
                    If Data.Length > 0 Then
                        Dsd2AccelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd2AccelerationRateY = 0
                    End If
                Case "DecelerationRate2Y"
                    If Data.Length > 0 Then
                        Dsd2DecelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd2DecelerationRateY = 0
                    End If
                ' This is the last key of Dsd group 2.
                Case "AccelerationIncrease2Y"
                    If Data.Length > 0 Then
                        Dsd2AccelerationIncreaseY = Int32.Parse(Data(1))
                    Else
                        Dsd2AccelerationIncreaseY = 0
                    End If
                ' Group 3 mirrors groups 1 and 2: Mode is parsed as Int16, and the other seven
                ' keys as Int32.
                Case "Mode3Y"
                    If Data.Length > 0 Then
                        Dsd3ModeY = Int16.Parse(Data(1))
                    Else
                        Dsd3ModeY = 0
                    End If
                Case "StartSpeed3Y"
                    If Data.Length > 0 Then
                        Dsd3StartSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd3StartSpeedY = 0
                    End If
                Case "DriveSpeed3Y"
                    If Data.Length > 0 Then
                        Dsd3DriveSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd3DriveSpeedY = 0
                    End If
                Case "AccelerationTime3Y"
                    If Data.Length > 0 Then
                        Dsd3AccelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd3AccelerationTimeY = 0
                    End If
                Case "DecelerationTime3Y"
                    If Data.Length > 0 Then
                        Dsd3DecelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd3DecelerationTimeY = 0
                    End If
                Case "AccelerationRate3Y"
                    If Data.Length > 0 Then
                        Dsd3AccelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd3AccelerationRateY = 0
                    End If
                Case "DecelerationRate3Y"
                    If Data.Length > 0 Then
                        Dsd3DecelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd3DecelerationRateY = 0
                    End If
                ' This is the last key of Dsd group 3.
                Case "AccelerationIncrease3Y"
                    If Data.Length > 0 Then
                        Dsd3AccelerationIncreaseY = Int32.Parse(Data(1))
                    Else
                        Dsd3AccelerationIncreaseY = 0
                    End If
                ' Group 4 is the final Dsd group, with the same Int16 Mode and seven Int32 keys.
                Case "Mode4Y"
                    If Data.Length > 0 Then
                        Dsd4ModeY = Int16.Parse(Data(1))
                    Else
                        Dsd4ModeY = 0
                    End If
                Case "StartSpeed4Y"
                    If Data.Length > 0 Then
                        Dsd4StartSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd4StartSpeedY = 0
                    End If
                Case "DriveSpeed4Y"
                    If Data.Length > 0 Then
                        Dsd4DriveSpeedY = Int32.Parse(Data(1))
                    Else
                        Dsd4DriveSpeedY = 0
                    End If
                Case "AccelerationTime4Y"
                    If Data.Length > 0 Then
                        Dsd4AccelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd4AccelerationTimeY = 0
                    End If
                Case "DecelerationTime4Y"
                    If Data.Length > 0 Then
                        Dsd4DecelerationTimeY = Int32.Parse(Data(1))
                    Else
                        Dsd4DecelerationTimeY = 0
                    End If
                Case "AccelerationRate4Y"
                    If Data.Length > 0 Then
                        Dsd4AccelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd4AccelerationRateY = 0
                    End If
                Case "DecelerationRate4Y"
                    If Data.Length > 0 Then
                        Dsd4DecelerationRateY = Int32.Parse(Data(1))
                    Else
                        Dsd4DecelerationRateY = 0
                    End If
                ' This is the last Dsd key; any other Dsd-style name, such as one numbered 5,
                ' falls through the Select unchanged.
                Case "AccelerationIncrease4Y"
                    If Data.Length > 0 Then
                        Dsd4AccelerationIncreaseY = Int32.Parse(Data(1))
                    Else
                        Dsd4AccelerationIncreaseY = 0
                    End If
                ' The Spd keys form four numbered groups of three: SplitLength, PulseWidth and
                ' PulseCount, all parsed as Int32. As with Dsd, the digit before the Y picks the
                ' group, so "SplitLength2Y" fills Spd2SplitLengthY.
                Case "SplitLength1Y"
                    If Data.Length > 0 Then
                        Spd1SplitLengthY = Int32.Parse(Data(1))
                    Else
                        Spd1SplitLengthY = 0
                    End If
                Case "PulseWidth1Y"
                    If Data.Length > 0 Then
                        Spd1PulseWidthY = Int32.Parse(Data(1))
                    Else
                        Spd1PulseWidthY = 0
                    End If
                ' A pulse count of "0" or a negative text is stored as given; only non-integer or
                ' out-of-range text is rejected through the Catch.
                Case "PulseCount1Y"
                    If Data.Length > 0 Then
                        Spd1PulseCountY = Int32.Parse(Data(1))
                    Else
                        Spd1PulseCountY = 0
                    End If
                ' Group 2 of the Spd keys repeats the three keys of group 1 with 2 before the Y.
                Case "SplitLength2Y"
                    If Data.Length > 0 Then
                        Spd2SplitLengthY = Int32.Parse(Data(1))
                    Else
                        Spd2SplitLengthY = 0
                    End If
                Case "PulseWidth2Y"
                    If Data.Length > 0 Then
                        Spd2PulseWidthY = Int32.Parse(Data(1))
                    Else
                        Spd2PulseWidthY = 0
                    End If
                Case "PulseCount2Y"
                    If Data.Length > 0 Then
                        Spd2PulseCountY = Int32.Parse(Data(1))
                    Else
                        Spd2PulseCountY = 0
                    End If
                ' Group 3 of the Spd keys, same three keys and Int32 parsing.
                Case "SplitLength3Y"
                    If Data.Length > 0 Then
                        Spd3SplitLengthY = Int32.Parse(Data(1))
                    Else
                        Spd3SplitLengthY = 0
                    End If
                Case "PulseWidth3Y"
                    If Data.Length > 0 Then
                        Spd3PulseWidthY = Int32.Parse(Data(1))
                    Else
                        Spd3PulseWidthY = 0
                    End If
                Case "PulseCount3Y"
                    If Data.Length > 0 Then
                        Spd3PulseCountY = Int32.Parse(Data(1))
                    Else
                        Spd3PulseCountY = 0
                    End If
                ' Group 4 of the Spd keys is the last group handled by this method.
                Case "SplitLength4Y"
                    If Data.Length > 0 Then
                        Spd4SplitLengthY = Int32.Parse(Data(1))
                    Else
                        Spd4SplitLengthY = 0
                    End If
                Case "PulseWidth4Y"
                    If Data.Length > 0 Then
                        Spd4PulseWidthY = Int32.Parse(Data(1))
                    Else
                        Spd4PulseWidthY = 0
                    End If
                ' This is the final Case. After it, the Select ends, and an unmatched key returns
                ' from the method with every field left as it was.
                Case "PulseCount4Y"
                    If Data.Length > 0 Then
                        Spd4PulseCountY = Int32.Parse(Data(1))
                    Else
                        Spd4PulseCountY = 0
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
