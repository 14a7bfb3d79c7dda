' Validates and formats the motion-parameter text boxes of the configuration form, and keeps its
' connection status display current. The two CheckApplyInputItem functions go through four
' speed-data groups per axis and pick which fields to check from each group's selected speed mode.
' They return 1 at the first bad field, after moving focus to it, and 0 when every check passes.
' SetInitTextBoxFormat and UpdatePositionFormat get a display format per axis from a ComPort
' object and apply it to the position-type boxes. Y-axis work is done only when gExecMode is
' TwoAxes.
Imports System.Reflection
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the X-axis speed-data groups 1 to 4 in order and stops at the first field InputCheck
    ''' rejects, putting focus on that box. Because the result is preset to 1, every Exit Function
    ''' reports failure. Only the final assignment gives 0. The keys passed to InputCheck ("DS11" to
    ''' "DS44") encode the group and the field, so each group has its own key range.
    ''' </summary>
    Private Function CheckApplyInputItemX() As Integer
        Dim modeItem As MyComboBoxItem
        Dim resulet As String
        ' Assume failure up front so that each early Exit Function returns 1 with no further
        ' assignment.
        CheckApplyInputItemX = 1

        With Me
            'Apply Data check
            '*************************************************************************
            modeItem = CType(.CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            ' A start speed is validated only for Trapezoid2, Trapezoid3 and SCurve2. In any other
            ' mode the start-speed box is ignored, whatever it holds.
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS11", .TxtDsd1StartSpeedX.Text, "X") <> 0 Then .TxtDsd1StartSpeedX.Focus() : Exit Function
            End If
            ' The drive speed is validated in every mode.
            If InputCheck("DS12", .TxtDsd1DriveSpeedX.Text, "X") <> 0 Then .TxtDsd1DriveSpeedX.Focus() : Exit Function
            'DSD1の運転パターン確認
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                ' The boxes may show thousands separators after formatting, so commas are removed
                ' before CInt. Start speed must be strictly below drive speed. For example,
                ' "1,000" and "1,000" give 1000 >= 1000, so popup message 821 is shown. This runs
                ' only after both fields have passed InputCheck.
                If CInt(TxtDsd1StartSpeedX.Text.Replace(",", "")) >= CInt(TxtDsd1DriveSpeedX.Text.Replace(",", "")) Then
                    resulet = PoPUpJpnEngNameTable.GetPopUpMsg(821)
                    MessageBox.Show(resulet, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    .TxtDsd1StartSpeedX.Focus()
                    Exit Function
                End If
            End If
            ' Every mode except Constant needs an acceleration time.
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS13", .TxtDsd1AccelerationTimeX.Text, "X") <> 0 Then .TxtDsd1AccelerationTimeX.Focus() : Exit Function
            End If
            ' A separate deceleration time is checked only in Trapezoid3.
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS14", .TxtDsd1DecelerationTimeX.Text, "X") <> 0 Then .TxtDsd1DecelerationTimeX.Focus() : Exit Function
            End If

            ' Group 2 follows the same rules as group 1 with keys DS21 to DS24. modeItem is
            ' reused, so it now refers to the group 2 combo.
            modeItem = CType(.CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS21", .TxtDsd2StartSpeedX.Text, "X") <> 0 Then .TxtDsd2StartSpeedX.Focus() : Exit Function
            End If
            If InputCheck("DS22", .TxtDsd2DriveSpeedX.Text, "X") <> 0 Then .TxtDsd2DriveSpeedX.Focus() : Exit Function
            'DSD2の運転パターン確認
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If CInt(TxtDsd2StartSpeedX.Text.Replace(",", "")) >= CInt(TxtDsd2DriveSpeedX.Text.Replace(",", "")) Then
                    resulet = PoPUpJpnEngNameTable.GetPopUpMsg(821)
                    MessageBox.Show(resulet, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    .TxtDsd2StartSpeedX.Focus()
                    Exit Function
                End If
            End If
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS23", .TxtDsd2AccelerationTimeX.Text, "X") <> 0 Then .TxtDsd2AccelerationTimeX.Focus() : Exit Function
            End If
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS24", .TxtDsd2DecelerationTimeX.Text, "X") <> 0 Then .TxtDsd2DecelerationTimeX.Focus() : Exit Function
            End If

            ' Group 3 follows the same rules with keys DS31 to DS34.
            modeItem = CType(.CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS31", .TxtDsd3StartSpeedX.Text, "X") <> 0 Then .TxtDsd3StartSpeedX.Focus() : Exit Function
            End If
            If InputCheck("DS32", .TxtDsd3DriveSpeedX.Text, "X") <> 0 Then .TxtDsd3DriveSpeedX.Focus() : Exit Function
            'DSD3の運転パターン確認
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If CInt(TxtDsd3StartSpeedX.Text.Replace(",", "")) >= CInt(TxtDsd3DriveSpeedX.Text.Replace(",", "")) Then
                    resulet = PoPUpJpnEngNameTable.GetPopUpMsg(821)
                    MessageBox.Show(resulet, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    .TxtDsd3StartSpeedX.Focus()
                    Exit Function
                End If
            End If
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS33", .TxtDsd3AccelerationTimeX.Text, "X") <> 0 Then .TxtDsd3AccelerationTimeX.Focus() : Exit Function
            End If
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS34", .TxtDsd3DecelerationTimeX.Text, "X") <> 0 Then .TxtDsd3DecelerationTimeX.Focus() : Exit Function
            End If

            ' Group 4 follows the same rules with keys DS41 to DS44.
            modeItem = CType(.CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS41", .TxtDsd4StartSpeedX.Text, "X") <> 0 Then .TxtDsd4StartSpeedX.Focus() : Exit Function
            End If
            If InputCheck("DS42", .TxtDsd4DriveSpeedX.Text, "X") <> 0 Then .TxtDsd4DriveSpeedX.Focus() : Exit Function
            'DSD4の運転パターン確認
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If CInt(TxtDsd4StartSpeedX.Text.Replace(",", "")) >= CInt(TxtDsd4DriveSpeedX.Text.Replace(",", "")) Then
                    resulet = PoPUpJpnEngNameTable.GetPopUpMsg(821)
                    MessageBox.Show(resulet, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    .TxtDsd4StartSpeedX.Focus()
                    Exit Function
                End If
            End If
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS43", .TxtDsd4AccelerationTimeX.Text, "X") <> 0 Then .TxtDsd4AccelerationTimeX.Focus() : Exit Function
            End If
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS44", .TxtDsd4DecelerationTimeX.Text, "X") <> 0 Then .TxtDsd4DecelerationTimeX.Focus() : Exit Function
            End If

            ' Every group passed, so report success.
            CheckApplyInputItemX = 0
        End With
    End Function

    ''' <summary>
    ''' Checks the Y-axis speed-data groups 1 to 4 with the same mode rules and the same InputCheck
    ''' keys as the X version. It returns 1 at the first rejected field, with focus moved there, and
    ''' 0 when all pass. In this version no start-speed versus drive-speed comparison follows the
    ''' drive-speed check.
    ''' </summary>
    Private Function CheckApplyInputItemY() As Integer
        Dim modeItem As MyComboBoxItem
        ' Preset to failure so every early exit returns 1.
        CheckApplyInputItemY = 1

        With Me
            'Apply Data check
            '*************************************************************************
            modeItem = CType(.CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            ' The start speed is checked only in Trapezoid2, Trapezoid3 and SCurve2.
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS11", .TxtDsd1StartSpeedY.Text, "X") <> 0 Then .TxtDsd1StartSpeedY.Focus() : Exit Function
            End If
            If InputCheck("DS12", .TxtDsd1DriveSpeedY.Text, "X") <> 0 Then .TxtDsd1DriveSpeedY.Focus() : Exit Function
            ' The acceleration time is skipped only for Constant mode.
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS13", .TxtDsd1AccelerationTimeY.Text, "X") <> 0 Then .TxtDsd1AccelerationTimeY.Focus() : Exit Function
            End If
            ' The deceleration time is checked only in Trapezoid3.
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS14", .TxtDsd1DecelerationTimeY.Text, "X") <> 0 Then .TxtDsd1DecelerationTimeY.Focus() : Exit Function
            End If

            modeItem = CType(.CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS21", .TxtDsd2StartSpeedY.Text, "X") <> 0 Then .TxtDsd2StartSpeedY.Focus() : Exit Function
            End If
            If InputCheck("DS22", .TxtDsd2DriveSpeedY.Text, "X") <> 0 Then .TxtDsd2DriveSpeedY.Focus() : Exit Function
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS23", .TxtDsd2AccelerationTimeY.Text, "X") <> 0 Then .TxtDsd2AccelerationTimeY.Focus() : Exit Function
            End If
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS24", .TxtDsd2DecelerationTimeY.Text, "X") <> 0 Then .TxtDsd2DecelerationTimeY.Focus() : Exit Function
            End If

            modeItem = CType(.CmbDsd3ModeY.SelectedItem, MyComboBoxItem)
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS31", .TxtDsd3StartSpeedY.Text, "X") <> 0 Then .TxtDsd3StartSpeedY.Focus() : Exit Function
            End If
            If InputCheck("DS32", .TxtDsd3DriveSpeedY.Text, "X") <> 0 Then .TxtDsd3DriveSpeedY.Focus() : Exit Function
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS33", .TxtDsd3AccelerationTimeY.Text, "X") <> 0 Then .TxtDsd3AccelerationTimeY.Focus() : Exit Function
            End If
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS34", .TxtDsd3DecelerationTimeY.Text, "X") <> 0 Then .TxtDsd3DecelerationTimeY.Focus() : Exit Function
            End If

            modeItem = CType(.CmbDsd4ModeY.SelectedItem, MyComboBoxItem)
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid2 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 OrElse CShort(modeItem.Id) = SharedEnum.SpeedMode.SCurve2 Then
                If InputCheck("DS41", .TxtDsd4StartSpeedY.Text, "X") <> 0 Then .TxtDsd4StartSpeedY.Focus() : Exit Function
            End If
            If InputCheck("DS42", .TxtDsd4DriveSpeedY.Text, "X") <> 0 Then .TxtDsd4DriveSpeedY.Focus() : Exit Function
            If CShort(modeItem.Id) <> SharedEnum.SpeedMode.Constant Then
                If InputCheck("DS43", .TxtDsd4AccelerationTimeY.Text, "X") <> 0 Then .TxtDsd4AccelerationTimeY.Focus() : Exit Function
            End If
            If CShort(modeItem.Id) = SharedEnum.SpeedMode.Trapezoid3 Then
                If InputCheck("DS44", .TxtDsd4DecelerationTimeY.Text, "X") <> 0 Then .TxtDsd4DecelerationTimeY.Focus() : Exit Function
            End If

            ' All four Y groups passed.
            CheckApplyInputItemY = 0
        End With
    End Function

    ''' <summary>
    ''' Updates the status pictures, the unit-name labels and the apply button to match gConnectFlg.
    ''' When connected, the button is labelled for download and the blue "on" indicator is lit. When
    ''' disconnected, the button is labelled for saving, the red "off" indicator is lit and the
    ''' unit-name label is cleared.
    ''' </summary>
    Public Sub ConfigSetConditionStatus()
        If gConnectFlg Then
            PicConditionOn.Image = My.Resources.ConditionBule
            PicConditionOff.Image = My.Resources.ConditionGray

            '最新の表示に更新する（ユニット名表示）
            ConfigurationLabelUnitName.Text = UnitName
            ' Substring(4) keeps everything after the first four characters of UnitName. For
            ' example, a 10-character name leaves 6 characters. A name shorter than four
            ' characters, or Nothing, throws here. MD5130D_UnitName is assigned here, so it is
            ' refreshed each time this runs while connected.
            MD5130D_UnitName = UnitName.Substring(4)
            TextBoxUnitName.Text = MD5130D_UnitName

            If (0) Then
                BtnApply.Font = New Font("Verdana", 9, FontStyle.Regular)
                BtnApply.Text = "書込み"
            Else
                BtnApply.Font = New Font("Verdana", 8.25, FontStyle.Regular)
                BtnApply.Text = "Download"
            End If

        Else
            PicConditionOn.Image = My.Resources.ConditionGray
            PicConditionOff.Image = My.Resources.ConditionRed

            ' TextBoxUnitName and MD5130D_UnitName are left as they were; only the label is
            ' cleared.
            ConfigurationLabelUnitName.Text = ""

            If (0) Then
                BtnApply.Font = New Font("Verdana", 9, FontStyle.Regular)
                BtnApply.Text = "保存"
            Else
                BtnApply.Font = New Font("Verdana", 8.25, FontStyle.Regular)
                BtnApply.Text = "Save"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies the lost-focus display format to every numeric box of the X axis, and to the Y axis
    ''' in TwoAxes mode. Only the home-search offset and software-limit boxes get the axis position
    ''' format from ComPort. All other boxes use SetTextBoxFormat's own default. Errors are written
    ''' to the console and rethrown, and the ComPort is disposed in every case.
    ''' </summary>
    Public Sub SetInitTextBoxFormat()
        Dim objComPort As New ComPort
        Dim strFormat As String

        Try
            ' The X position format is read once and reused for the three position boxes below.
            strFormat = objComPort.GetDispPositionFormat("X")
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1StartSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DriveSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1AccelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DecelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2StartSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DriveSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2AccelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DecelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3StartSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DriveSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3AccelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DecelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4StartSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DriveSpeedX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4AccelerationTimeX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DecelerationTimeX)

            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer1X)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer2X)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer3X)
            ' Home-search offset and both software limits hold positions, so they take the
            ' axis-specific format instead of the default.
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchOffsetX, strFormat)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmSoftwareLimitPlusX, strFormat)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmSoftwareLimitMinusX, strFormat)

            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEndPulseWidthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPulseScaleNumerationX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPulseScaleDenominationX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEncoderScaleNumerationX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEncoderScaleDenominationX)

            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmStepOutDifferentialX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchLowSpeedX)

            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1SplitLengthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseWidthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseCountX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2SplitLengthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseWidthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseCountX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3SplitLengthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseWidthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseCountX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4SplitLengthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseWidthX)
            SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseCountX)

            ' The Y boxes are formatted only for two-axis operation. In single-axis mode they keep
            ' whatever format they already had.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' strFormat is overwritten with the Y format here. Any X box formatted after this
                ' line would get the Y format.
                strFormat = objComPort.GetDispPositionFormat("Y")
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1StartSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DriveSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1AccelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DecelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2StartSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DriveSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2AccelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DecelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3StartSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DriveSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3AccelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DecelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4StartSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DriveSpeedY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4AccelerationTimeY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DecelerationTimeY)

                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer1Y)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer2Y)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer3Y)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchOffsetY, strFormat)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmSoftwareLimitPlusY, strFormat)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmSoftwareLimitMinusY, strFormat)

                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEndPulseWidthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPulseScaleNumerationY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPulseScaleDenominationY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEncoderScaleNumerationY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEncoderScaleDenominationY)

                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmStepOutDifferentialY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchLowSpeedY)

                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1SplitLengthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseWidthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseCountY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2SplitLengthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseWidthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseCountY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3SplitLengthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseWidthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseCountY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4SplitLengthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseWidthY)
                SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseCountY)
            End If

        Catch ex As Exception
            ' The error is logged with the class and method name and then rethrown, so the caller
            ' still sees the failure.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & _
                              MethodBase.GetCurrentMethod.Name)
            Throw
        Finally
            ' The ComPort is disposed on both the success and the exception path.
            objComPort.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Validates the position values in the fixed order software limit plus (PRM4), software limit
    ''' minus (PRM5), then home-search offset (PRM3), first for X and then, in TwoAxes mode, for Y.
    ''' It returns the first nonzero InputCheck result, with focus on the box that produced it, or 0
    ''' when all pass. An exception is logged and shown in a message box rather than rethrown.
    ''' </summary>
    Public Function CheckPulseValue() As Integer
        Try
            CheckPulseValue = InputCheck("PRM4", TxtPrmSoftwareLimitPlusX.Text, "X")
            ' Each step runs only if the previous one returned 0. The Else branch focuses the box
            ' that just failed, so focus always lands on the field whose check produced the
            ' returned code.
            If CheckPulseValue = 0 Then
                CheckPulseValue = InputCheck("PRM5", TxtPrmSoftwareLimitMinusX.Text, "X")
            Else
                TxtPrmSoftwareLimitPlusX.Focus()
                Exit Function
            End If
            If CheckPulseValue = 0 Then
                CheckPulseValue = InputCheck("PRM3", TxtPrmHomeSearchOffsetX.Text, "X")
            Else
                TxtPrmSoftwareLimitMinusX.Focus()
                Exit Function
            End If
            ' The offset check has no following step, so its failure is handled separately here.
            If CheckPulseValue <> 0 Then
                TxtPrmHomeSearchOffsetX.Focus()
                Exit Function
            End If
            ' The Y checks run only for two axes, with axis "Y" passed to InputCheck, in the same
            ' PRM4, PRM5, PRM3 order.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                CheckPulseValue = InputCheck("PRM4", TxtPrmSoftwareLimitPlusY.Text, "Y")
                If CheckPulseValue = 0 Then
                    CheckPulseValue = InputCheck("PRM5", TxtPrmSoftwareLimitMinusY.Text, "Y")
                Else
                    TxtPrmSoftwareLimitPlusY.Focus()
                    Exit Function
                End If
                If CheckPulseValue = 0 Then
                    CheckPulseValue = InputCheck("PRM3", TxtPrmHomeSearchOffsetY.Text, "Y")
                Else
                    TxtPrmSoftwareLimitMinusY.Focus()
                    Exit Function
                End If
                If CheckPulseValue <> 0 Then
                    TxtPrmHomeSearchOffsetY.Focus()
                    Exit Function
                End If

            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & _
                              MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & _
                            MethodBase.GetCurrentMethod.Name)

        End Try
    End Function

    '*******************************************************************************************
    'Procedure:
    'Overview:
    '*******************************************************************************************
    Private Sub SetCalculateInformation(ByVal Value As String)
        ' Shows the given text in a plain OK message box titled "Speed". Any exception is logged
        ' and shown in a second message box instead of being propagated.
        Try
            MessageBox.Show(Value, "Speed", MessageBoxButtons.OK, MessageBoxIcon.None)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & _
                              MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & _
                            MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    '*******************************************************************************************
    'Procedure:ProgramScreenの矢印コントロールの座標が変わるため
    'Overview:
    '*******************************************************************************************
    Public Sub UpdatePositionFormat()
        Dim objComPort As New ComPort
        Dim strFormat As String
        Dim objProgramGrid As New ProgramGrid
        Try
            strFormat = objComPort.GetDispPositionFormat("X")
            TxtPrmSoftwareLimitPlusX.Text = CType(TxtPrmSoftwareLimitPlusX.Text.Replace(",", ""), Double).ToString(strFormat)
            TxtPrmSoftwareLimitMinusX.Text = CType(TxtPrmSoftwareLimitMinusX.Text.Replace(",", ""), Double).ToString(strFormat)
            ' The jog preset on mfrmJogStatus shares the X position format, so it is reformatted
            ' together with the X limits.
            mfrmJogStatus.TxtJogPresetX.Text = CType(mfrmJogStatus.TxtJogPresetX.Text.Replace(",", ""), Double).ToString(strFormat)
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' The Y format replaces strFormat before the Y boxes are reformatted, which keeps
                ' each axis on its own format.
                strFormat = objComPort.GetDispPositionFormat("Y")
                TxtPrmSoftwareLimitPlusY.Text = CType(TxtPrmSoftwareLimitPlusY.Text.Replace(",", ""), Double).ToString(strFormat)
                TxtPrmSoftwareLimitMinusY.Text = CType(TxtPrmSoftwareLimitMinusY.Text.Replace(",", ""), Double).ToString(strFormat)
                mfrmJogStatus.TxtJogPresetY.Text = CType(mfrmJogStatus.TxtJogPresetY.Text.Replace(",", ""), Double).ToString(strFormat)
            End If
            ' Position data is rebuilt only while the program form is visible and only for an axis
            ' whose pulse-scale edit flag is set. The undo history is reset after each rebuild
            ' because the regenerated data replaces what undo would restore.
            If mfrmJogStatus.PFrmProgram.Visible Then
                If gConfigurationPulseScaleEditFlg Then
                    mfrmJogStatus.RegenerationPositionDataX()
                    mfrmJogStatus.PFrmProgram.InitializeUndo()
                End If
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    If gConfigurationPulseScaleEditFlgY Then
                        mfrmJogStatus.RegenerationPositionDataY()
                        mfrmJogStatus.PFrmProgram.InitializeUndo()
                    End If
                End If
                ' The program form's EventCencelFlg is cleared whenever that form is visible,
                ' whether or not any data was regenerated.
                mfrmJogStatus.PFrmProgram.EventCencelFlg = False
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & _
                              MethodBase.GetCurrentMethod.Name)
            ' The error is logged and rethrown, so a caller sees a format failure even though the
            ' Finally block still disposes both objects.
            Throw
        Finally
            ' Both objects created at the top are disposed here on every path.
            objProgramGrid.Dispose()
            objComPort.Dispose()
        End Try
    End Sub
End Class
