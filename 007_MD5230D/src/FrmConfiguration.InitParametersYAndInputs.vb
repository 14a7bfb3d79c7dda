' Copies the stored Y-axis motor settings into the configuration form's combo boxes and text
' boxes, and provides the form's helpers for number formatting, enabling and disabling controls,
' digit-only key filtering and the input range guide. SetInitParametersY reads the shared Y values
' (Mod*, Dsd*, Prm*, Hom*, Spd*) and uses a ComPort instance only to convert position values into
' display units, disposing it in Finally. SetInputGuide maps a command code to a range text, and
' for position parameters it derives the bounds from the pulse scale boxes of the chosen axis.
' Both methods swallow exceptions, so a failure partway leaves every control after the failing one
' unchanged.
Imports MD5230D.FrmConfiguration
Imports System.Xml.Serialization

Partial Public Class FrmConfiguration
    Inherits Form

#Region "Set initialize Parameters Y"
    ''' <summary>
    ''' The unit name is filled in every mode, but all Y-axis controls are filled only in two-axis
    ''' mode. An exception at any control, for example an out-of-range SelectedIndex, silently ends
    ''' the fill at that control.
    ''' </summary>
    Public Sub SetInitParametersY()
        ' Used only by GetPositionDispValue below, yet created before the mode check, so it is
        ' disposed even when nothing else is filled.
        Dim mCom As New ComPort
        Try
            With Me
                .TextBoxUnitName.Text = MD5130D_UnitName

                'Ver1.0.8.0
                If gExecMode <> SharedEnum.ExecMode.TwoAxes Then
                    ' Skipping to the label leaves every Y control as it was, and Finally still
                    ' disposes mCom.
                    GoTo CloseConnection
                End If

                'Running Current         '0-6
                .LblPrmSoftwareLimitPlusUnitY.Text = PositionUnitY
                .LblPrmSoftwareLimitMinusUnitY.Text = PositionUnitY
                .LblPrmHomeSearchOffsetUnitY.Text = PositionUnitY

                ' Each stored mode value is used directly as the combo index, so it must lie
                ' within that combo's item count, or the fill stops here.
                .CmbModRunCurrentY.SelectedIndex = ModRunCurrentY
                .CmbModRestCurrentY.SelectedIndex = ModRestCurrentY
                ' Step resolution is the only mode value that is reordered before display, because
                ' the combo lists resolutions in a different order from the stored code; stored 6,
                ' for example, selects item 7.
                .CmbModStepResolutionY.SelectedIndex = ConvertStepResolutionFirmToForm(ModStepResolutionY)
                .CmbModAutoCurrentReductionY.SelectedIndex = ModAutoCurrentReductionY
                .CmbModHardwareLimitStopModeY.SelectedIndex = ModHardwareLimitStopModeY
                .CmbModHardwareLimitActiveLevelY.SelectedIndex = ModHardwareLimitActiveLevelY
                .CmbModSoftwareLimitEnableY.SelectedIndex = ModSoftwareLimitEnableY
                .CmbModSoftwareLimitStopModeY.SelectedIndex = ModSoftwareLimitStopModeY
                .CmbModEndPulseY.SelectedIndex = ModEndPulseY
                .CmbModStepOutDetectionY.SelectedIndex = ModStepOutDetectionY
                .CmbModStepOutDetectingTimingY.SelectedIndex = ModStepOutDetectingTimingY
                .CmbModPowerOnHomeSearchStartY.SelectedIndex = ModPowerOnHomeSearchStartY
                .CmbModPowerOnProgramStartY.SelectedIndex = ModPowerOnProgramStartY

                'Drive Speed Data
                .CmbDsd1ModeY.SelectedIndex = Dsd1ModeY - 1
                .TxtDsd1StartSpeedY.Text = Dsd1StartSpeedY.ToString
                .TxtDsd1DriveSpeedY.Text = Dsd1DriveSpeedY.ToString
                .TxtDsd1AccelerationTimeY.Text = Dsd1AccelerationTimeY.ToString
                .TxtDsd1DecelerationTimeY.Text = Dsd1DecelerationTimeY.ToString
                SetSpeed1YEnable()

                ' As with speed set 1, the stored mode is 1-based, so mode 1 selects index 0 and a
                ' stored 0 gives -1, which clears the selection.
                .CmbDsd2ModeY.SelectedIndex = Dsd2ModeY - 1
                .TxtDsd2StartSpeedY.Text = Dsd2StartSpeedY.ToString
                .TxtDsd2DriveSpeedY.Text = Dsd2DriveSpeedY.ToString
                .TxtDsd2AccelerationTimeY.Text = Dsd2AccelerationTimeY.ToString
                .TxtDsd2DecelerationTimeY.Text = Dsd2DecelerationTimeY.ToString
                SetSpeed2YEnable()

                .CmbDsd3ModeY.SelectedIndex = Dsd3ModeY - 1
                .TxtDsd3StartSpeedY.Text = Dsd3StartSpeedY.ToString
                .TxtDsd3DriveSpeedY.Text = Dsd3DriveSpeedY.ToString
                .TxtDsd3AccelerationTimeY.Text = Dsd3AccelerationTimeY.ToString
                .TxtDsd3DecelerationTimeY.Text = Dsd3DecelerationTimeY.ToString
                SetSpeed3YEnable()

                .CmbDsd4ModeY.SelectedIndex = Dsd4ModeY - 1
                .TxtDsd4StartSpeedY.Text = Dsd4StartSpeedY.ToString
                .TxtDsd4DriveSpeedY.Text = Dsd4DriveSpeedY.ToString
                .TxtDsd4AccelerationTimeY.Text = Dsd4AccelerationTimeY.ToString
                .TxtDsd4DecelerationTimeY.Text = Dsd4DecelerationTimeY.ToString
                SetSpeed4YEnable()

                'Correct Position Parameter
                .TxtPrmPostTimer1Y.Text = PrmPostTimer1Y.ToString
                .TxtPrmPostTimer2Y.Text = PrmPostTimer2Y.ToString
                .TxtPrmPostTimer3Y.Text = PrmPostTimer3Y.ToString

                ' Home offset and both software limits are converted to display units for axis "Y"
                ' before they are shown, while the other numeric parameters are shown as stored.
                .TxtPrmHomeSearchOffsetY.Text = mCom.GetPositionDispValue("Y", PrmHomeSearchOffsetY).ToString
                .TxtPrmSoftwareLimitPlusY.Text = mCom.GetPositionDispValue("Y", PrmSoftwareLimitPlusY).ToString
                .TxtPrmSoftwareLimitMinusY.Text = mCom.GetPositionDispValue("Y", PrmSoftwareLimitMinusY).ToString
                .TxtPrmEndPulseWidthY.Text = PrmEndPulseWidthY.ToString
                .TxtPrmPulseScaleNumerationY.Text = PrmPulseScaleNumerationY.ToString
                .TxtPrmPulseScaleDenominationY.Text = PrmPulseScaleDenominationY.ToString
                .TxtPrmEncoderScaleNumerationY.Text = PrmEncoderScaleNumerationY.ToString
                .TxtPrmEncoderScaleDenominationY.Text = PrmEncoderScaleDenominationY.ToString
                .TxtPrmStepOutDifferentialY.Text = PrmStepOutDifferentialY.ToString
                .TxtPrmHomeSearchLowSpeedY.Text = PrmHomeSearchLowSpeedY.ToString

                'Home Search Data
                .CmbHomSenserSignalY.SelectedIndex = HomSenserSignalY
                ' Home search combos take their 0-based stored values unchanged, unlike the
                ' 1-based drive speed modes.
                .CmbHomHomeSignalLevelY.SelectedIndex = HomHomeSignalLevelY
                .CmbHomZSignalLevelY.SelectedIndex = HomZSignalLevelY
                .CmbHomStep1EnableY.SelectedIndex = HomStep1EnableY
                .CmbHomStep1DirectionY.SelectedIndex = HomStep1DirectionY
                .CmbHomStep2EnableY.SelectedIndex = HomStep2EnableY
                .CmbHomStep2DirectionY.SelectedIndex = HomStep2DirectionY
                .CmbHomStep3EnableY.SelectedIndex = HomStep3EnableY
                .CmbHomStep3DirectionY.SelectedIndex = HomStep3DirectionY
                .CmbHomStep4EnableY.SelectedIndex = HomStep4EnableY
                .CmbHomPositionClearY.SelectedIndex = HomPositionClearY

                'Speed Data
                .TxtSpd1SplitLengthY.Text = Spd1SplitLengthY.ToString
                .TxtSpd1PulseWidthY.Text = Spd1PulseWidthY.ToString
                .TxtSpd1PulseCountY.Text = Spd1PulseCountY.ToString

                .TxtSpd2SplitLengthY.Text = Spd2SplitLengthY.ToString
                .TxtSpd2PulseWidthY.Text = Spd2PulseWidthY.ToString
                .TxtSpd2PulseCountY.Text = Spd2PulseCountY.ToString

                .TxtSpd3SplitLengthY.Text = Spd3SplitLengthY.ToString
                .TxtSpd3PulseWidthY.Text = Spd3PulseWidthY.ToString
                .TxtSpd3PulseCountY.Text = Spd3PulseCountY.ToString

                .TxtSpd4SplitLengthY.Text = Spd4SplitLengthY.ToString
                .TxtSpd4PulseWidthY.Text = Spd4PulseWidthY.ToString
                .TxtSpd4PulseCountY.Text = Spd4PulseCountY.ToString

' Normal filling reaches this label after the last speed box, and non-two-axis mode jumps here
' directly; both paths then run Finally.
CloseConnection:

            End With

        Catch ex As Exception

        Finally
            ' Runs on success, on the early jump and after a swallowed exception alike.
            mCom.Dispose()

        End Try


    End Sub

#End Region

#Region "Format Number"

    ''' <summary>
    ''' A new CheckItem is created for each call and does the actual formatting; a Mode that is
    ''' neither Gotfocus nor Lostfocus does nothing. Errors go both to the console and to a message
    ''' box, tagged with the method name.
    ''' </summary>
    Private Sub SetTextBoxFormat(ByVal Mode As Integer, ByVal ctl As TextBox)
        Dim check As New CheckItem

        Try
            Select Case Mode 'Set Format
                Case FocusMode.Gotfocus
                    check.SetTextBoxGotFocus(ctl)
                Case FocusMode.Lostfocus
                    check.SetTextBoxLostFocus(ctl)
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally

            check.Dispose()

        End Try
        'End of formatting number 

    End Sub

    ''' <summary>
    ''' Same dispatch as the two-argument overload, but it passes a caller-supplied format string
    ''' through to CheckItem.
    ''' </summary>
    Private Sub SetTextBoxFormat(ByVal Mode As Integer, ByVal ctl As TextBox, ByVal formatting As String)
        Dim check As New CheckItem

        Try
            Select Case Mode 'Set Format
                Case FocusMode.Gotfocus
                    check.SetTextBoxGotFocus(ctl, formatting)
                Case FocusMode.Lostfocus
                    check.SetTextBoxLostFocus(ctl, formatting)
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally

            check.Dispose()

        End Try
        'End of formatting number 

    End Sub

#End Region


#Region "Set Textbox Enable/Disable"
    ''' <summary>
    ''' Restores the normal window background that SetTextBoxDisable removed.
    ''' </summary>
    Public Sub SetTextBoxEnable(ByVal Ctl As TextBox)
        Ctl.Enabled = True
        Ctl.BackColor = SystemColors.Window

    End Sub

    ''' <summary>
    ''' Clears the text as well, so a disabled field never shows a stale value; Color.Empty makes
    ''' the box fall back to its default background.
    ''' </summary>
    Public Sub SetTextBoxDisable(ByVal Ctl As TextBox)
        Ctl.Text = ""
        Ctl.Enabled = False
        Ctl.BackColor = Color.Empty

    End Sub

    ''' <summary>
    ''' Unlike SetTextBoxDisable, this keeps the current selection.
    ''' </summary>
    Private Sub SetComboBoxDisable(ByVal Ctl As ComboBox)

        Ctl.Enabled = False
        Ctl.BackColor = Color.Empty

    End Sub
    Private Sub SetComboBoxEnable(ByVal Ctl As ComboBox)
        Ctl.Enabled = True
        Ctl.BackColor = SystemColors.Window

    End Sub

#End Region

    ''' <summary>
    ''' Maps a stored step resolution code to the combo index: 0–5 and 12–15 map to themselves,
    ''' 6/7/8 become 7/9/11 and 9/10/11 become 6/8/10, interleaving the two groups. Any code outside
    ''' 0–15 matches no case and returns 0, the default Short value.
    ''' </summary>
    Private Function ConvertStepResolutionFirmToForm(ByVal Index As Short) As Short
        Select Case Index
            Case 0
                Return 0
            Case 1
                Return 1
            Case 2
                Return 2
            Case 3
                Return 3
            Case 4
                Return 4
            Case 5
                Return 5
            Case 6
                Return 7
            Case 7
                Return 9
            Case 8
                Return 11
            Case 9
                Return 6
            Case 10
                Return 8
            Case 11
                Return 10
            Case 12
                Return 12
            Case 13
                Return 13
            Case 14
                Return 14
            Case 15
                Return 15
        End Select

    End Function

    ''' <summary>
    ''' Selects the whole text so that typing replaces the value instead of appending to it.
    ''' </summary>
    Private Sub SetTextBoxGotFocus(ByVal Control As TextBox)
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength

    End Sub

    ''' <summary>
    ''' Returns True when the key should be rejected: anything other than '0'–'9' or backspace. For
    ''' example '5' gives False, while 'a', '-' and ',' give True. It does not set e.Handled itself.
    ''' </summary>
    Public Function CheckKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim KeyAscii As Boolean = False
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) _
        And e.KeyChar <> vbBack Then
            KeyAscii = True             'Cancel event KeyPress
        End If
        Return KeyAscii
    End Function

#Region "Set InputGuide"

    ''' <summary>
    ''' All three guide boxes are made visible first and are hidden again only for an unknown
    ''' command. If parsing a scale box fails, the exception is swallowed, so the guides stay
    ''' visible with the previous range text.
    ''' </summary>
    Private Sub SetInputGuide(ByVal Command As String, Optional ByVal Axis As String = "")
        Try
            Me.GbxSpdGuide.Visible = True
            Me.GbxPrmGuide.Visible = True
            Me.GbxDsdGuide.Visible = True

            Select Case Command
                ' Plain 16-bit parameters, shown with group separators as "1 - 65,535".
                Case "PRM0", "PRM1", "PRM2", "PRM6", "PRM9", "PRMA", "PRMB"
                    Me.LblRangeParameter.Text = (1L).ToString("#,0") + " - " + (65535L).ToString("#,0")
                Case "PRM7", "PRM8"
                    Me.LblRangeParameter.Text = (1L).ToString("#,0") + " - " + (2147483647L).ToString("#,0")
                Case "PRM4", "PRM5"
                    ' Position parameters: the range is ±2147483647 pulses, converted to display
                    ' units with the selected axis's pulse scale numerator and denominator.
                    Dim mCom = New ComPort()
                    Try
                    Dim stDispValueMin As Double = 0
                    Dim stDispValueMax As Double = 0
                    ' The format comes from the Y scale only when Axis is "Y"; for "X" and for an
                    ' empty Axis it comes from the X scale. Commas are removed before parsing, so
                    ' "1,000" parses as 1000, while an empty box throws.
                    Dim stUnitDisp As String = If(Axis = "Y", mCom.GetDispPositionFormat(Double.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Double.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))), mCom.GetDispPositionFormat(Double.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Double.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", ""))))
                    If Axis = "X" Then
                        stDispValueMin = mCom.GetPositionDispValue2(-2147483647L, Long.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                        stDispValueMax = mCom.GetPositionDispValue2(2147483647L, Long.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                        Me.LblRangeParameter.Text = stDispValueMin.ToString(stUnitDisp) + " - " + stDispValueMax.ToString(stUnitDisp)
                    ElseIf Axis = "Y" Then
                        stDispValueMin = mCom.GetPositionDispValue2(-2147483647L, Long.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
                        stDispValueMax = mCom.GetPositionDispValue2(2147483647L, Long.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
                        Me.LblRangeParameter.Text = stDispValueMin.ToString(stUnitDisp) + " - " + stDispValueMax.ToString(stUnitDisp)
                    Else
                        ' With no axis given, the raw pulse limits are shown unscaled, still in
                        ' the X-derived format.
                        Me.LblRangeParameter.Text = (-2147483647L).ToString(stUnitDisp) + " - " + (2147483647L).ToString(stUnitDisp)
                    End If
                    Finally
                    mCom.Dispose()
                    End Try
                ' Same conversion as PRM4/PRM5 but with a limit one pulse narrower, ±2147483646.
                Case "PRM3"
                    Dim mCom = New ComPort()
                    Try
                    Dim stDispValueMin As Double = 0
                    Dim stDispValueMax As Double = 0
                    ' Format selection works exactly as for PRM4/PRM5, including the X fallback.
                    Dim stUnitDisp As String = If(Axis = "Y", mCom.GetDispPositionFormat(Double.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Double.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))), mCom.GetDispPositionFormat(Double.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Double.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", ""))))
                    If Axis = "X" Then
                        stDispValueMin = mCom.GetPositionDispValue2(-2147483646L, Long.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                        stDispValueMax = mCom.GetPositionDispValue2(2147483646L, Long.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                        Me.LblRangeParameter.Text = stDispValueMin.ToString(stUnitDisp) + " - " + stDispValueMax.ToString(stUnitDisp)
                    ElseIf Axis = "Y" Then
                        stDispValueMin = mCom.GetPositionDispValue2(-2147483646L, Long.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
                        stDispValueMax = mCom.GetPositionDispValue2(2147483646L, Long.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
                        Me.LblRangeParameter.Text = stDispValueMin.ToString(stUnitDisp) + " - " + stDispValueMax.ToString(stUnitDisp)
                    Else
                        ' Unscaled fallback, as for PRM4/PRM5.
                        Me.LblRangeParameter.Text = (-2147483646L).ToString(stUnitDisp) + " - " + (2147483646L).ToString(stUnitDisp)
                    End If
                    Finally
                    mCom.Dispose()
                    End Try
                Case "PRMC"
                    '移動距離リミット
                    Me.LblRangeParameter.Text = (1L).ToString("#,0") + " - " + (500000L).ToString("#,0")
                ' The same command position across all four speed sets shares one range: codes
                ' ending in 1 or 2 allow up to 500,000, and codes ending in 3 or 4 allow up to
                ' 10,000.
                Case "DS11", "DS21", "DS31", "DS41", "DS12", "DS22", "DS32", "DS42"
                    Me.LblRangeSpeed.Text = (1L).ToString("#,0") + " - " + (500000L).ToString("#,0")
                Case "DS13", "DS23", "DS33", "DS43", "DS14", "DS24", "DS34", "DS44"
                    Me.LblRangeSpeed.Text = (1L).ToString("#,0") + " - " + (10000L).ToString("#,0")
                Case "SP10", "SP20", "SP30", "SP40"
                    ' Split length starts at 2, not 1.
                    Me.LblRangeSplitPulse.Text = (2L).ToString("#,0") + " - " + (65535L).ToString("#,0")
                Case "SP11", "SP21", "SP31", "SP41"
                    ' Pulse width tops out at 65,534, one below the other 16-bit ranges.
                    Me.LblRangeSplitPulse.Text = (1L).ToString("#,0") + " - " + (65534L).ToString("#,0")
                Case "SP12", "SP22", "SP32", "SP42"
                    ' Pulse count adds a second line to the label, because 0 is also accepted
                    ' there as infinity.
                    Me.LblRangeSplitPulse.Text = (1L).ToString("#,0") + " - " + (65535L).ToString("#,0") + vbCrLf & "0 is infinity"
                ' Unknown or empty commands hide all three guides rather than leaving an old range
                ' showing.
                Case Else
                    Me.GbxSpdGuide.Visible = False
                    Me.GbxPrmGuide.Visible = False
                    Me.GbxDsdGuide.Visible = False

            End Select
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
