' Copies the X and Y split-pulse text boxes into Globals, and decides whether the form's controls
' still match the values held in Globals. Text input is read by removing commas and parsing as an
' integer; when storing, an empty box stands for 0. CheckInputModified drives the comparison: it
' walks the Mod, Dsd, Prm, Hom and Spd groups in that order. Each group checks the X axis, and the
' Y axis only when Globals.gExecMode is TwoAxes. Inside a group the first control that differs
' from Globals returns 0, and the first group result other than AllInputSuccessful ends the walk.
' Errors in the inner methods are written to the console with the method name and rethrown, and
' CheckInputModified catches them.
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drive-setting controls for the X axis, read by CheckInputModifiedDsdX. The combo boxes are
    ''' compared by the Id of their selected MyComboBoxItem, and the text boxes as integers that may
    ''' carry comma separators.
    ''' </summary>
    Public WithEvents CmbDsd1ModeX As System.Windows.Forms.ComboBox
    Public WithEvents TxtDsd1StartSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd1DriveSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd1AccelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd1DecelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents CmbDsd2ModeX As System.Windows.Forms.ComboBox
    Public WithEvents TxtDsd2StartSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd2DriveSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd2AccelerationTimeX As System.Windows.Forms.TextBox

#Region "メソッド"
#Region "設定値切替"
    ''' <summary>
    ''' 各軸の設定値を切替 分割パルスパス設定項目
    ''' </summary>
    Private Sub KeepConfigurationValueSplitPulseX()
        ' A parse failure stops the method part way through. Globals fields assigned before the
        ' failing box keep their new values and the later ones keep their old values; then the
        ' exception is logged and rethrown.
        Try
            ' refNumber is reused for every field but set in both branches of each If, so a value
            ' never carries over from one box to the next.
            Dim refNumber As Integer = 0

            ' Commas are removed wherever they appear, so "1,200" and "1,2,0,0" both store 1200,
            ' and an empty box stores 0. Integer.Parse still throws on decimal text, letters, or
            ' values beyond the Integer range such as "3000000000".
            If TxtSpd1SplitLengthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd1SplitLengthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd1SplitLengthX = refNumber
            If TxtSpd1PulseWidthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd1PulseWidthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd1PulseWidthX = refNumber
            If TxtSpd1PulseCountX.Text <> "" Then refNumber = Integer.Parse(TxtSpd1PulseCountX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd1PulseCountX = refNumber
            If TxtSpd2SplitLengthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd2SplitLengthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd2SplitLengthX = refNumber
            If TxtSpd2PulseWidthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd2PulseWidthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd2PulseWidthX = refNumber
            If TxtSpd2PulseCountX.Text <> "" Then refNumber = Integer.Parse(TxtSpd2PulseCountX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd2PulseCountX = refNumber
            If TxtSpd3SplitLengthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd3SplitLengthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd3SplitLengthX = refNumber
            If TxtSpd3PulseWidthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd3PulseWidthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd3PulseWidthX = refNumber
            If TxtSpd3PulseCountX.Text <> "" Then refNumber = Integer.Parse(TxtSpd3PulseCountX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd3PulseCountX = refNumber
            If TxtSpd4SplitLengthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd4SplitLengthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd4SplitLengthX = refNumber
            If TxtSpd4PulseWidthX.Text <> "" Then refNumber = Integer.Parse(TxtSpd4PulseWidthX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd4PulseWidthX = refNumber
            If TxtSpd4PulseCountX.Text <> "" Then refNumber = Integer.Parse(TxtSpd4PulseCountX.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd4PulseCountX = refNumber
        Catch ex As Exception
            ' Writes the message with this method's name, found by reflection; Throw then rethrows
            ' the same exception so the caller still sees the failure.
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 各軸の設定値を切替 分割パルスパス設定項目
    ''' </summary>
    Private Sub KeepConfigurationValueSplitPulseY()
        ' Mirrors the X method for the Y text boxes. Nothing here tests Globals.gExecMode, so Y
        ' values are stored whenever this runs, whatever the mode.
        Try
            Dim refNumber As Integer = 0

            ' As on X, an empty box writes 0 to the matching Globals field, so clearing a box and
            ' keeping the values resets that setting to 0 rather than leaving the old value.
            If TxtSpd1SplitLengthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd1SplitLengthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd1SplitLengthY = refNumber
            If TxtSpd1PulseWidthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd1PulseWidthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd1PulseWidthY = refNumber
            If TxtSpd1PulseCountY.Text <> "" Then refNumber = Integer.Parse(TxtSpd1PulseCountY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd1PulseCountY = refNumber
            If TxtSpd2SplitLengthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd2SplitLengthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd2SplitLengthY = refNumber
            If TxtSpd2PulseWidthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd2PulseWidthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd2PulseWidthY = refNumber
            If TxtSpd2PulseCountY.Text <> "" Then refNumber = Integer.Parse(TxtSpd2PulseCountY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd2PulseCountY = refNumber
            If TxtSpd3SplitLengthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd3SplitLengthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd3SplitLengthY = refNumber
            If TxtSpd3PulseWidthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd3PulseWidthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd3PulseWidthY = refNumber
            If TxtSpd3PulseCountY.Text <> "" Then refNumber = Integer.Parse(TxtSpd3PulseCountY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd3PulseCountY = refNumber
            If TxtSpd4SplitLengthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd4SplitLengthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd4SplitLengthY = refNumber
            If TxtSpd4PulseWidthY.Text <> "" Then refNumber = Integer.Parse(TxtSpd4PulseWidthY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd4PulseWidthY = refNumber
            If TxtSpd4PulseCountY.Text <> "" Then refNumber = Integer.Parse(TxtSpd4PulseCountY.Text.Replace(",", "")) Else refNumber = 0
            Globals.Spd4PulseCountY = refNumber

        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            ' Rethrown so the caller can stop; the Y fields already assigned before the failing
            ' box stay changed.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Converts display text to an Integer leniently. Empty text gives 0, and commas are removed
    ''' first. CInt is used instead of Integer.Parse, so decimal text is rounded half to even: "2.5"
    ''' gives 2 and "3.5" gives 4.
    ''' </summary>
    Private Function SetNullToZero(ByVal Values As String) As Integer
        Dim retValue As Integer = 0
        Try
            ' In VB a Nothing string compares equal to "", so a null argument also takes this
            ' branch and gives 0.
            If Values = "" Then
                retValue = 0
            Else
                retValue = CInt(Values.Replace(",", ""))
            End If
        Catch ex As Exception

        End Try
        ' When CInt throws, for example on "abc", the empty Catch swallows the error and retValue
        ' still holds 0, so bad text and empty text give the same result.
        Return retValue
    End Function
#End Region

#Region "入力項目の変更チェック"
    ''' <summary>
    ''' The result is AllInputSuccessful when nothing differs, or the code from the first group that
    ''' reported something else. This Catch does not rethrow. An exception from any group check,
    ''' such as an unselected combo or a box holding "12a", therefore ends with ret still
    ''' AllInputSuccessful, the same result as no change.
    ''' </summary>
    Public Function CheckInputModified() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim retMod As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            ' Only this one combo is tested for a selection. When it has none, no group is
            ' compared at all. Any other combo left without a selection raises an exception inside
            ' the group checks instead.
            If CmbModRunCurrentX.SelectedItem Is Nothing Then
                ''中断処理
                Return retMod
            Else
                ' Each group runs only if every earlier group returned AllInputSuccessful. The
                ' result therefore comes from the first group, in Mod, Dsd, Prm, Hom, Spd order,
                ' that reports anything else.
                retMod = CheckInputModifiedMod() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod

                retMod = CheckInputModifiedDsd() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
                retMod = CheckInputModifiedPrm() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
                retMod = CheckInputModifiedHom() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
                retMod = CheckInputModifiedSpd() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
                ' ret takes a value only after all five groups pass; an early Return or an
                ' exception leaves it at its initial AllInputSuccessful.
                ret = retMod
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        Return ret
    End Function

    Private Function CheckInputModifiedMod() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim retMod As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            retMod = CheckInputModifiedModX() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
            ' The Y combos are compared only in TwoAxes mode. In any other mode a change made only
            ' on the Y axis goes unreported.
            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                retMod = CheckInputModifiedModY() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
            End If
            ret = retMod
        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Each line casts the selected item to MyComboBoxItem, parses its Id as Short, and compares it
    ''' with the Globals field of the same setting. The first mismatch returns 0 and later combos
    ''' are not read. Example: Globals.ModRunCurrentX = 3 with a selected Id of "5" returns 0 at the
    ''' first line.
    ''' </summary>
    Private Function CheckInputModifiedModX() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim itm As MyComboBoxItem

        Try
            ' An Id that is not a whole number between -32768 and 32767 makes Short.Parse throw.
            ' An unselected combo leaves itm without a value, so reading Id fails as well.
            itm = CType(CmbModRunCurrentX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModRunCurrentX Then Return 0
            itm = CType(CmbModRestCurrentX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModRestCurrentX Then Return 0
            itm = CType(CmbModStepResolutionX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModStepResolutionX Then Return 0
            itm = CType(CmbModAutoCurrentReductionX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModAutoCurrentReductionX Then Return 0
            itm = CType(CmbModHardwareLimitStopModeX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModHardwareLimitStopModeX Then Return 0
            itm = CType(CmbModHardwareLimitActiveLevelX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModHardwareLimitActiveLevelX Then Return 0
            itm = CType(CmbModSoftwareLimitEnableX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModSoftwareLimitEnableX Then Return 0
            itm = CType(CmbModSoftwareLimitStopModeX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModSoftwareLimitStopModeX Then Return 0
            itm = CType(CmbModEndPulseX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModEndPulseX Then Return 0
            itm = CType(CmbModStepOutDetectionX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModStepOutDetectionX Then Return 0
            itm = CType(CmbModStepOutDetectingTimingX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModStepOutDetectingTimingX Then Return 0
            itm = CType(CmbModPowerOnHomeSearchStartX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModPowerOnHomeSearchStartX Then Return 0
            itm = CType(CmbModPowerOnProgramStartX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModPowerOnProgramStartX Then Return 0
        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            ' The rethrow passes through CheckInputModifiedMod, which rethrows again, so the error
            ' finally ends in CheckInputModified's Catch.
            Throw
        End Try
        ' Reaching this line means all 13 X combos matched Globals.
        Return ret
    End Function

    ''' <summary>
    ''' Y-axis copy of CheckInputModifiedModX, comparing the same 13 settings against the Y fields.
    ''' CheckInputModifiedMod calls it only when gExecMode is TwoAxes, and only after the X check
    ''' passed.
    ''' </summary>
    Private Function CheckInputModifiedModY() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim itm As MyComboBoxItem

        Try
            itm = CType(CmbModRunCurrentY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModRunCurrentY Then Return 0
            itm = CType(CmbModRestCurrentY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModRestCurrentY Then Return 0
            itm = CType(CmbModStepResolutionY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModStepResolutionY Then Return 0
            itm = CType(CmbModAutoCurrentReductionY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModAutoCurrentReductionY Then Return 0
            itm = CType(CmbModHardwareLimitStopModeY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModHardwareLimitStopModeY Then Return 0
            itm = CType(CmbModHardwareLimitActiveLevelY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModHardwareLimitActiveLevelY Then Return 0
            itm = CType(CmbModSoftwareLimitEnableY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModSoftwareLimitEnableY Then Return 0
            itm = CType(CmbModSoftwareLimitStopModeY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModSoftwareLimitStopModeY Then Return 0
            itm = CType(CmbModEndPulseY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModEndPulseY Then Return 0
            itm = CType(CmbModStepOutDetectionY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModStepOutDetectionY Then Return 0
            itm = CType(CmbModStepOutDetectingTimingY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModStepOutDetectingTimingY Then Return 0
            itm = CType(CmbModPowerOnHomeSearchStartY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModPowerOnHomeSearchStartY Then Return 0
            itm = CType(CmbModPowerOnProgramStartY.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.ModPowerOnProgramStartY Then Return 0
        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        ' Reaching this line means all 13 Y combos matched Globals.
        Return ret
    End Function


    ''' <summary>
    ''' Same X-then-Y order as CheckInputModifiedMod. Any code other than AllInputSuccessful from
    ''' the X check is returned before Y is looked at.
    ''' </summary>
    Private Function CheckInputModifiedDsd() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim retMod As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            retMod = CheckInputModifiedDsdX() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                retMod = CheckInputModifiedDsdY() : If retMod <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then Return retMod
            End If
            ret = retMod
        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Checks drive groups 1 to 4 in order. Each group compares a mode combo, then start speed,
    ''' drive speed, acceleration time and deceleration time, and the first difference returns 0.
    ''' </summary>
    Private Function CheckInputModifiedDsdX() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim itm As MyComboBoxItem

        Try
            itm = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.Dsd1ModeX Then Return 0
            ' A text box is compared only when it holds text, so an empty box counts as unchanged
            ' whatever Globals holds. Example: with Globals.Dsd1StartSpeedX = 500, an empty box
            ' passes, while "1,000" parses to 1000 and returns 0. This differs from the keep
            ' methods, which store 0 for an empty box.
            If TxtDsd1StartSpeedX.Text <> "" Then If Integer.Parse(TxtDsd1StartSpeedX.Text.Replace(",", "")) <> Globals.Dsd1StartSpeedX Then Return 0
            If TxtDsd1DriveSpeedX.Text <> "" Then If Integer.Parse(TxtDsd1DriveSpeedX.Text.Replace(",", "")) <> Globals.Dsd1DriveSpeedX Then Return 0
            If TxtDsd1AccelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd1AccelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd1AccelerationTimeX Then Return 0
            If TxtDsd1DecelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd1DecelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd1DecelerationTimeX Then Return 0
            ' Group 2 repeats the group 1 pattern, reading the Dsd2 controls against the Dsd2
            ' fields.
            itm = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.Dsd2ModeX Then Return 0
            If TxtDsd2StartSpeedX.Text <> "" Then If Integer.Parse(TxtDsd2StartSpeedX.Text.Replace(",", "")) <> Globals.Dsd2StartSpeedX Then Return 0
            If TxtDsd2DriveSpeedX.Text <> "" Then If Integer.Parse(TxtDsd2DriveSpeedX.Text.Replace(",", "")) <> Globals.Dsd2DriveSpeedX Then Return 0
            If TxtDsd2AccelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd2AccelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd2AccelerationTimeX Then Return 0
            If TxtDsd2DecelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd2DecelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd2DecelerationTimeX Then Return 0
            ' Group 3 again checks the mode combo first, so a changed mode returns 0 before any of
            ' its speed or time boxes is parsed.
            itm = CType(CmbDsd3ModeX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.Dsd3ModeX Then Return 0
            If TxtDsd3StartSpeedX.Text <> "" Then If Integer.Parse(TxtDsd3StartSpeedX.Text.Replace(",", "")) <> Globals.Dsd3StartSpeedX Then Return 0
            If TxtDsd3DriveSpeedX.Text <> "" Then If Integer.Parse(TxtDsd3DriveSpeedX.Text.Replace(",", "")) <> Globals.Dsd3DriveSpeedX Then Return 0
            If TxtDsd3AccelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd3AccelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd3AccelerationTimeX Then Return 0
            If TxtDsd3DecelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd3DecelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd3DecelerationTimeX Then Return 0
            ' Group 4 is the last group; a parse error here still rethrows, even though groups 1
            ' to 3 already matched.
            itm = CType(CmbDsd4ModeX.SelectedItem, MyComboBoxItem) : If Short.Parse(itm.Id) <> Globals.Dsd4ModeX Then Return 0
            If TxtDsd4StartSpeedX.Text <> "" Then If Integer.Parse(TxtDsd4StartSpeedX.Text.Replace(",", "")) <> Globals.Dsd4StartSpeedX Then Return 0
            If TxtDsd4DriveSpeedX.Text <> "" Then If Integer.Parse(TxtDsd4DriveSpeedX.Text.Replace(",", "")) <> Globals.Dsd4DriveSpeedX Then Return 0
            If TxtDsd4AccelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd4AccelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd4AccelerationTimeX Then Return 0
            If TxtDsd4DecelerationTimeX.Text <> "" Then If Integer.Parse(TxtDsd4DecelerationTimeX.Text.Replace(",", "")) <> Globals.Dsd4DecelerationTimeX Then Return 0
        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        ' Reaching this line means all 20 X drive controls matched Globals, or were empty text
        ' boxes.
        Return ret
    End Function

#End Region

#End Region

End Class
