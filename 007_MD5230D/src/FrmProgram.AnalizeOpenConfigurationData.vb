' Turns one parsed record of a saved configuration into a value stored in one of the form's
' fields. The record is a string array whose first element is a key and whose second element is
' its value. A single Select Case sends each recognised key to exactly one field, parsing the text
' as a Short or an Integer according to that field's group, and assigns zero when the record has a
' key but no value. Unrecognised keys fall through with no effect, and any exception during lookup
' or parsing is caught inside the method, so a bad record leaves the field's earlier value in
' place. Because each call fills at most one field, loading a whole configuration means calling
' this once per record, and a later record with the same key overwrites an earlier one.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiTouch
Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Data(0) must hold the key text exactly as written in the cases below, and Data(1), when
    ''' present, holds the number as text. Elements after index 1 are never read, so a record such
    ''' as {"StartSpeed1X", "500", "extra"} loads 500 and ignores the rest.
    ''' </summary>
    Private Sub AnalizeOpenConfigurationData(ByVal Data() As String)

        ' The Try covers the whole dispatch. An empty array makes Data(0) throw
        ' IndexOutOfRangeException, a Nothing array throws NullReferenceException, and a
        ' non-numeric or out-of-range value makes Parse throw. Each of these ends in the empty
        ' Catch below, so the method returns normally and never reports failure to its caller.
        Try


            ' Select Case runs only the first case whose string equals the key. Every key below is
            ' distinct, so their order does not change the result, and a key that matches no case
            ' assigns nothing and raises no error.
            Select Case Data(0)
                ' Every case follows the same pattern: if a value element is present it is parsed
                ' into the field, otherwise the field is reset to zero. For {"RunCurrentX", "3"}
                ' the field becomes 3, and for {"RunCurrentX"} it becomes 0.
                Case "RunCurrentX"
                    ' A Length greater than 1 is the only check made on the value element. An
                    ' empty string in Data(1) still reaches Parse, which throws FormatException,
                    ' so {"RunCurrentX", ""} leaves the field unchanged instead of setting it to
                    ' zero.
                    If Data.Length > 1 Then
                        ' Short.Parse with default styles accepts surrounding whitespace and a
                        ' leading sign, so " -5 " gives -5. It rejects decimals such as "2.5" and
                        ' values outside -32768 to 32767, such as "40000"; both throw and leave
                        ' the field as it was.
                        ModRunCurrentX = Short.Parse(Data(1))
                    Else
                        ' Zero is the fallback only for a key with no value element at all. A
                        ' failed parse takes the Catch path instead and never reaches this
                        ' assignment.
                        ModRunCurrentX = 0
                    End If
                ' Every Mod field, from RunCurrentX through StepOutDetectingTimingX, is read with
                ' Short.Parse, so each one accepts only whole numbers within the Short range.
                Case "RestCurrentX"
                    If Data.Length > 1 Then
                        ModRestCurrentX = Short.Parse(Data(1))
                    Else
                        ModRestCurrentX = 0
                    End If
                Case "StepResolutionX"
                    If Data.Length > 1 Then
                        ModStepResolutionX = Short.Parse(Data(1))
                    Else
                        ModStepResolutionX = 0
                    End If
                Case "AutoCurrentReductionX"
                    If Data.Length > 1 Then
                        ModAutoCurrentReductionX = Short.Parse(Data(1))
                    Else
                        ModAutoCurrentReductionX = 0
                    End If
                Case "HardwareLimitStopModeX"
                    If Data.Length > 1 Then
                        ModHardwareLimitStopModeX = Short.Parse(Data(1))
                    Else
                        ModHardwareLimitStopModeX = 0
                    End If
                Case "HardwareLimitActiveLevelX"
                    If Data.Length > 1 Then
                        ModHardwareLimitActiveLevelX = Short.Parse(Data(1))
                    Else
                        ModHardwareLimitActiveLevelX = 0
                    End If
                Case "SoftwareLimitEnableX"
                    If Data.Length > 1 Then
                        ModSoftwareLimitEnableX = Short.Parse(Data(1))
                    Else
                        ModSoftwareLimitEnableX = 0
                    End If
                Case "SoftwareLimitStopModeX"
                    If Data.Length > 1 Then
                        ModSoftwareLimitStopModeX = Short.Parse(Data(1))
                    Else
                        ModSoftwareLimitStopModeX = 0
                    End If
                ' The key text "EndPulseEanbleX" is matched exactly as spelled and loads
                ' ModEndPulseX, whose name differs from the key. A record written with any other
                ' spelling of this key matches no case and is ignored.
                Case "EndPulseEanbleX"
                    If Data.Length > 1 Then
                        ModEndPulseX = Short.Parse(Data(1))
                    Else
                        ModEndPulseX = 0
                    End If
                Case "PowerOnHomeSearchStartX"
                    If Data.Length > 1 Then
                        ModPowerOnHomeSearchStartX = Short.Parse(Data(1))
                    Else
                        ModPowerOnHomeSearchStartX = 0
                    End If
                Case "PowerOnProgramStartX"
                    If Data.Length > 1 Then
                        ModPowerOnProgramStartX = Short.Parse(Data(1))
                    Else
                        ModPowerOnProgramStartX = 0
                    End If
                Case "StepOutDetectionX"
                    If Data.Length > 1 Then
                        ModStepOutDetectionX = Short.Parse(Data(1))
                    Else
                        ModStepOutDetectionX = 0
                    End If
                Case "StepOutDetectingTimingX"
                    If Data.Length > 1 Then
                        ModStepOutDetectingTimingX = Short.Parse(Data(1))
                    Else
                        ModStepOutDetectingTimingX = 0
                    End If
                ' The Prm fields, from here through StepOutDifferentialX, use Integer.Parse, which
                ' accepts whole numbers from -2147483648 to 2147483647. A value such as "100000"
                ' loads here but would overflow in the Short cases above.
                Case "PostTimer1X"
                    If Data.Length > 1 Then
                        PrmPostTimer1X = Integer.Parse(Data(1))
                    Else
                        PrmPostTimer1X = 0
                    End If
                Case "PostTimer2X"
                    If Data.Length > 1 Then
                        PrmPostTimer2X = Integer.Parse(Data(1))
                    Else
                        PrmPostTimer2X = 0
                    End If
                Case "PostTimer3X"
                    If Data.Length > 1 Then
                        PrmPostTimer3X = Integer.Parse(Data(1))
                    Else
                        PrmPostTimer3X = 0
                    End If
                ' HomeSearchOffsetX and the two SoftwareLimit keys are parsed as signed Integers,
                ' so a leading minus, as in "-2000", loads as -2000.
                Case "HomeSearchOffsetX"
                    If Data.Length > 1 Then
                        PrmHomeSearchOffsetX = Integer.Parse(Data(1))
                    Else
                        PrmHomeSearchOffsetX = 0
                    End If
                Case "HomeSearchLowSpeedX"
                    If Data.Length > 1 Then
                        PrmHomeSearchLowSpeedX = Integer.Parse(Data(1))
                    Else
                        PrmHomeSearchLowSpeedX = 0
                    End If
                Case "SoftwareLimitPlusX"
                    If Data.Length > 1 Then
                        PrmSoftwareLimitPlusX = Integer.Parse(Data(1))
                    Else
                        PrmSoftwareLimitPlusX = 0
                    End If
                Case "SoftwareLimitMinusX"
                    If Data.Length > 1 Then
                        PrmSoftwareLimitMinusX = Integer.Parse(Data(1))
                    Else
                        PrmSoftwareLimitMinusX = 0
                    End If
                Case "EndPulseWidthX"
                    If Data.Length > 1 Then
                        PrmEndPulseWidthX = Integer.Parse(Data(1))
                    Else
                        PrmEndPulseWidthX = 0
                    End If
                ' The pulse scale numerator and denominator arrive as two separate records and are
                ' stored independently. Each is kept exactly as given, with no check made against
                ' the other here.
                Case "PulseScaleNumerationX"
                    If Data.Length > 1 Then
                        PrmPulseScaleNumerationX = Integer.Parse(Data(1))
                    Else
                        PrmPulseScaleNumerationX = 0
                    End If
                Case "PulseScaleDenominationX"
                    If Data.Length > 1 Then
                        PrmPulseScaleDenominationX = Integer.Parse(Data(1))
                    Else
                        PrmPulseScaleDenominationX = 0
                    End If
                ' The encoder scale values use the same two-record layout as the pulse scale pair
                ' above, and each takes the full Integer range.
                Case "EncoderScaleNumerationX"
                    If Data.Length > 1 Then
                        PrmEncoderScaleNumerationX = Integer.Parse(Data(1))
                    Else
                        PrmEncoderScaleNumerationX = 0
                    End If
                Case "EncoderScaleDenominationX"
                    If Data.Length > 1 Then
                        PrmEncoderScaleDenominationX = Integer.Parse(Data(1))
                    Else
                        PrmEncoderScaleDenominationX = 0
                    End If
                Case "StepOutDifferentialX"
                    If Data.Length > 1 Then
                        PrmStepOutDifferentialX = Integer.Parse(Data(1))
                    Else
                        PrmStepOutDifferentialX = 0
                    End If
                ' From SensorSignalX to PositionClearX, the Hom fields are read with Short.Parse.
                ' The key "SensorSignalX" loads the field HomSenserSignalX; a record must carry
                ' the key text, not the field name.
                Case "SensorSignalX"
                    If Data.Length > 1 Then
                        HomSenserSignalX = Short.Parse(Data(1))
                    Else
                        HomSenserSignalX = 0
                    End If
                Case "HomeSignalLevelX"
                    If Data.Length > 1 Then
                        HomHomeSignalLevelX = Short.Parse(Data(1))
                    Else
                        HomHomeSignalLevelX = 0
                    End If
                Case "ZSignalLevelX"
                    If Data.Length > 1 Then
                        HomZSignalLevelX = Short.Parse(Data(1))
                    Else
                        HomZSignalLevelX = 0
                    End If
                ' Step1 through Step3 each have an enable key and a direction key, but Step4 has
                ' only an enable key here. A record such as {"Step4DirectionX", "1"} therefore
                ' matches no case and is ignored.
                Case "Step1EnableX"
                    If Data.Length > 1 Then
                        HomStep1EnableX = Short.Parse(Data(1))
                    Else
                        HomStep1EnableX = 0
                    End If
                Case "Step1DirectionX"
                    If Data.Length > 1 Then
                        HomStep1DirectionX = Short.Parse(Data(1))
                    Else
                        HomStep1DirectionX = 0
                    End If
                Case "Step2EnableX"
                    If Data.Length > 1 Then
                        HomStep2EnableX = Short.Parse(Data(1))
                    Else
                        HomStep2EnableX = 0
                    End If
                Case "Step2DirectionX"
                    If Data.Length > 1 Then
                        HomStep2DirectionX = Short.Parse(Data(1))
                    Else
                        HomStep2DirectionX = 0
                    End If
                Case "Step3EnableX"
                    If Data.Length > 1 Then
                        HomStep3EnableX = Short.Parse(Data(1))
                    Else
                        HomStep3EnableX = 0
                    End If
                Case "Step3DirectionX"
                    If Data.Length > 1 Then
                        HomStep3DirectionX = Short.Parse(Data(1))
                    Else
                        HomStep3DirectionX = 0
                    End If
                Case "Step4EnableX"
                    If Data.Length > 1 Then
                        HomStep4EnableX = Short.Parse(Data(1))
                    Else
                        HomStep4EnableX = 0
                    End If
                ' PositionClearX is the last Hom key and, like the rest of that group, accepts
                ' only Short values.
                Case "PositionClearX"
                    If Data.Length > 1 Then
                        HomPositionClearX = Short.Parse(Data(1))
                    Else
                        HomPositionClearX = 0
                    End If
                ' The Dsd fields come in four numbered sets, each with the same eight keys. The
                ' digit before the trailing X in the key picks the set, so "DriveSpeed2X" fills
                ' Dsd2DriveSpeedX and never touches sets 1, 3 or 4.
                Case "Mode1X"
                    If Data.Length > 1 Then
                        ' Within each Dsd set, only the Mode key uses Short.Parse; the other seven
                        ' keys use Integer.Parse. So "Mode1X" with "70000" fails and leaves
                        ' Dsd1ModeX unchanged, while "StartSpeed1X" with "70000" loads.
                        Dsd1ModeX = Short.Parse(Data(1))
                    Else
                        Dsd1ModeX = 0
                    End If
                Case "StartSpeed1X"
                    If Data.Length > 1 Then
                        Dsd1StartSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd1StartSpeedX = 0
                    End If
                Case "DriveSpeed1X"
                    If Data.Length > 1 Then
                        Dsd1DriveSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd1DriveSpeedX = 0
                    End If
                ' The time, rate and increase values for acceleration and deceleration are each
                ' separate keys, and only the ones that appear are stored. A configuration holding
                ' only AccelerationTime1X leaves the other Dsd1 fields at their previous values.
                Case "AccelerationTime1X"
                    If Data.Length > 1 Then
                        Dsd1AccelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd1AccelerationTimeX = 0
                    End If
                Case "DecelerationTime1X"
                    If Data.Length > 1 Then
                        Dsd1DecelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd1DecelerationTimeX = 0
                    End If
                Case "AccelerationRate1X"
                    If Data.Length > 1 Then
                        Dsd1AccelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd1AccelerationRateX = 0
                    End If
                Case "DecelerationRate1X"
                    If Data.Length > 1 Then
                        Dsd1DecelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd1DecelerationRateX = 0
                    End If
                Case "AccelerationIncrease1X"
                    If Data.Length > 1 Then
                        Dsd1AccelerationIncreaseX = Integer.Parse(Data(1))
                    Else
                        Dsd1AccelerationIncreaseX = 0
                    End If
                ' Set 2 repeats the set 1 keys with the digit 2 and fills the Dsd2 fields, again
                ' with a Short parse for Mode and an Integer parse for the others.
                Case "Mode2X"
                    If Data.Length > 1 Then
                        Dsd2ModeX = Short.Parse(Data(1))
                    Else
                        Dsd2ModeX = 0
                    End If
                Case "StartSpeed2X"
                    If Data.Length > 1 Then
                        Dsd2StartSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd2StartSpeedX = 0
                    End If
                Case "DriveSpeed2X"
                    If Data.Length > 1 Then
                        Dsd2DriveSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd2DriveSpeedX = 0
                    End If
                Case "AccelerationTime2X"
                    If Data.Length > 1 Then
                        Dsd2AccelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd2AccelerationTimeX = 0
                    End If
                Case "DecelerationTime2X"
                    If Data.Length > 1 Then
                        Dsd2DecelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd2DecelerationTimeX = 0
                    End If
                Case "AccelerationRate2X"
                    If Data.Length > 1 Then
                        Dsd2AccelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd2AccelerationRateX = 0
                    End If
                Case "DecelerationRate2X"
                    If Data.Length > 1 Then
                        Dsd2DecelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd2DecelerationRateX = 0
                    End If
                Case "AccelerationIncrease2X"
                    If Data.Length > 1 Then
                        Dsd2AccelerationIncreaseX = Integer.Parse(Data(1))
                    Else
                        Dsd2AccelerationIncreaseX = 0
                    End If
                ' The set 3 keys fill the Dsd3 fields by the same rule, so a value that overflows
                ' a Short is accepted for every key here except Mode3X.
                Case "Mode3X"
                    If Data.Length > 1 Then
                        Dsd3ModeX = Short.Parse(Data(1))
                    Else
                        Dsd3ModeX = 0
                    End If
                Case "StartSpeed3X"
                    If Data.Length > 1 Then
                        Dsd3StartSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd3StartSpeedX = 0
                    End If
                Case "DriveSpeed3X"
                    If Data.Length > 1 Then
                        Dsd3DriveSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd3DriveSpeedX = 0
                    End If
                Case "AccelerationTime3X"
                    If Data.Length > 1 Then
                        Dsd3AccelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd3AccelerationTimeX = 0
                    End If
                Case "DecelerationTime3X"
                    If Data.Length > 1 Then
                        Dsd3DecelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd3DecelerationTimeX = 0
                    End If
                Case "AccelerationRate3X"
                    If Data.Length > 1 Then
                        Dsd3AccelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd3AccelerationRateX = 0
                    End If
                Case "DecelerationRate3X"
                    If Data.Length > 1 Then
                        Dsd3DecelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd3DecelerationRateX = 0
                    End If
                Case "AccelerationIncrease3X"
                    If Data.Length > 1 Then
                        Dsd3AccelerationIncreaseX = Integer.Parse(Data(1))
                    Else
                        Dsd3AccelerationIncreaseX = 0
                    End If
                ' Set 4 is the last Dsd set. A key with a digit outside 1 to 4, such as "Mode5X",
                ' has no case and is ignored.
                Case "Mode4X"
                    If Data.Length > 1 Then
                        Dsd4ModeX = Short.Parse(Data(1))
                    Else
                        Dsd4ModeX = 0
                    End If
                Case "StartSpeed4X"
                    If Data.Length > 1 Then
                        Dsd4StartSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd4StartSpeedX = 0
                    End If
                Case "DriveSpeed4X"
                    If Data.Length > 1 Then
                        Dsd4DriveSpeedX = Integer.Parse(Data(1))
                    Else
                        Dsd4DriveSpeedX = 0
                    End If
                Case "AccelerationTime4X"
                    If Data.Length > 1 Then
                        Dsd4AccelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd4AccelerationTimeX = 0
                    End If
                Case "DecelerationTime4X"
                    If Data.Length > 1 Then
                        Dsd4DecelerationTimeX = Integer.Parse(Data(1))
                    Else
                        Dsd4DecelerationTimeX = 0
                    End If
                Case "AccelerationRate4X"
                    If Data.Length > 1 Then
                        Dsd4AccelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd4AccelerationRateX = 0
                    End If
                Case "DecelerationRate4X"
                    If Data.Length > 1 Then
                        Dsd4DecelerationRateX = Integer.Parse(Data(1))
                    Else
                        Dsd4DecelerationRateX = 0
                    End If
                Case "AccelerationIncrease4X"
                    If Data.Length > 1 Then
                        Dsd4AccelerationIncreaseX = Integer.Parse(Data(1))
                    Else
                        Dsd4AccelerationIncreaseX = 0
                    End If
                ' The Spd fields form four numbered sets of three keys each: SplitLength,
                ' PulseWidth and PulseCount. All of them are read with Integer.Parse, and the
                ' digit selects the set just as it does for the Dsd keys.
                Case "SplitLength1X"
                    If Data.Length > 1 Then
                        Spd1SplitLengthX = Integer.Parse(Data(1))
                    Else
                        Spd1SplitLengthX = 0
                    End If
                Case "PulseWidth1X"
                    If Data.Length > 1 Then
                        Spd1PulseWidthX = Integer.Parse(Data(1))
                    Else
                        Spd1PulseWidthX = 0
                    End If
                Case "PulseCount1X"
                    If Data.Length > 1 Then
                        Spd1PulseCountX = Integer.Parse(Data(1))
                    Else
                        Spd1PulseCountX = 0
                    End If
                ' The set 2 Spd keys fill only the Spd2 fields, so loading them leaves sets 1, 3
                ' and 4 as they were.
                Case "SplitLength2X"
                    If Data.Length > 1 Then
                        Spd2SplitLengthX = Integer.Parse(Data(1))
                    Else
                        Spd2SplitLengthX = 0
                    End If
                Case "PulseWidth2X"
                    If Data.Length > 1 Then
                        Spd2PulseWidthX = Integer.Parse(Data(1))
                    Else
                        Spd2PulseWidthX = 0
                    End If
                Case "PulseCount2X"
                    If Data.Length > 1 Then
                        Spd2PulseCountX = Integer.Parse(Data(1))
                    Else
                        Spd2PulseCountX = 0
                    End If
                Case "SplitLength3X"
                    If Data.Length > 1 Then
                        Spd3SplitLengthX = Integer.Parse(Data(1))
                    Else
                        Spd3SplitLengthX = 0
                    End If
                Case "PulseWidth3X"
                    If Data.Length > 1 Then
                        Spd3PulseWidthX = Integer.Parse(Data(1))
                    Else
                        Spd3PulseWidthX = 0
                    End If
                Case "PulseCount3X"
                    If Data.Length > 1 Then
                        Spd3PulseCountX = Integer.Parse(Data(1))
                    Else
                        Spd3PulseCountX = 0
                    End If
                ' Set 4 closes the Spd group. A record for any of its three keys without a value
                ' element resets that one field to zero.
                Case "SplitLength4X"
                    If Data.Length > 1 Then
                        Spd4SplitLengthX = Integer.Parse(Data(1))
                    Else
                        Spd4SplitLengthX = 0
                    End If
                Case "PulseWidth4X"
                    If Data.Length > 1 Then
                        Spd4PulseWidthX = Integer.Parse(Data(1))
                    Else
                        Spd4PulseWidthX = 0
                    End If
                ' PulseCount4X is the last recognised key. Any key not listed in this Select Case,
                ' including a listed key with extra spaces around it, falls out of the Select with
                ' nothing assigned.
                Case "PulseCount4X"
                    If Data.Length > 1 Then
                        Spd4PulseCountX = Integer.Parse(Data(1))
                    Else
                        Spd4PulseCountX = 0
                    End If
            End Select
        Catch ex As Exception

        End Try


    End Sub

End Class
