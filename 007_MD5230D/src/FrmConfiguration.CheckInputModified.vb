' Compares what the configuration form's controls currently show with the values held in the
' form's fields, so callers can tell whether the user has edited anything. Each per-axis checker
' walks its controls in a fixed order. It parses the text with commas stripped, or a combo item's
' Id, and stops at the first value that differs, returning 0. If nothing differs, it returns
' AllInputSuccessful. The section wrappers run the X checker first, then run the Y checker only in
' two-axis mode and only when X reported no change. Parse failures and other exceptions are
' written to the console with the method name and then rethrown, so callers must handle them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmConfiguration
    Inherits Form
#Region "[y^[őVǂݍ݃e"
    ''' <summary>
    ''' Checks the four Dsd stages for the Y axis: each stage's mode combo, then its start speed,
    ''' drive speed, acceleration time and deceleration time. Unlike the other checkers, a blank
    ''' text box is skipped and so counts as unchanged. For example, clearing TxtDsd2DriveSpeedY
    ''' while everything else matches still returns AllInputSuccessful.
    ''' </summary>
    Private Function CheckInputModifiedDsdY() As Integer
        ' Starts as unchanged; only a detected difference overwrites it with 0.
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        ' Reused for every stage's mode combo.
        Dim cmbitem As MyComboBoxItem
        Try
            ' Under Option Strict Off, SelectedItem is converted implicitly to MyComboBoxItem.
            ' With no selection, cmbitem is Nothing and reading Id throws NullReferenceException,
            ' which the Catch logs and rethrows.
            cmbitem = CmbDsd1ModeY.SelectedItem
            ' The item's Id is parsed as a Short and compared with the stored mode. Exit Try skips
            ' every remaining check and falls through to Return ret.
            If ((Short.Parse(cmbitem.Id) <> Dsd1ModeY)) Then
                ret = 0
                Exit Try
            End If
            ' Only non-blank text is parsed, so a blank box never throws here and is treated as
            ' matching.
            If ((TxtDsd1StartSpeedY.Text <> "")) Then
                ' Thousands separators are removed before parsing, so "1,500" becomes 1500 and
                ' equals a stored 1500. Any other non-numeric text throws FormatException.
                If ((Integer.Parse(TxtDsd1StartSpeedY.Text.Replace(",", "")) <> Dsd1StartSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd1DriveSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd1DriveSpeedY.Text.Replace(",", "")) <> Dsd1DriveSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd1AccelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd1AccelerationTimeY.Text.Replace(",", "")) <> Dsd1AccelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd1DecelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd1DecelerationTimeY.Text.Replace(",", "")) <> Dsd1DecelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            ' Stage 2 repeats the stage 1 pattern against its own combo, text boxes and fields.
            cmbitem = CmbDsd2ModeY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> Dsd2ModeY)) Then
                ret = 0
                Exit Try
            End If
            If ((TxtDsd2StartSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd2StartSpeedY.Text.Replace(",", "")) <> Dsd2StartSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd2DriveSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd2DriveSpeedY.Text.Replace(",", "")) <> Dsd2DriveSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd2AccelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd2AccelerationTimeY.Text.Replace(",", "")) <> Dsd2AccelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd2DecelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd2DecelerationTimeY.Text.Replace(",", "")) <> Dsd2DecelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            cmbitem = CmbDsd3ModeY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> Dsd3ModeY)) Then
                ret = 0
                Exit Try
            End If
            If ((TxtDsd3StartSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd3StartSpeedY.Text.Replace(",", "")) <> Dsd3StartSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd3DriveSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd3DriveSpeedY.Text.Replace(",", "")) <> Dsd3DriveSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd3AccelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd3AccelerationTimeY.Text.Replace(",", "")) <> Dsd3AccelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd3DecelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd3DecelerationTimeY.Text.Replace(",", "")) <> Dsd3DecelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            ' Stage 4 is the last; reaching its end without a mismatch leaves ret at
            ' AllInputSuccessful.
            cmbitem = CmbDsd4ModeY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> Dsd4ModeY)) Then
                ret = 0
                Exit Try
            End If
            If ((TxtDsd4StartSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd4StartSpeedY.Text.Replace(",", "")) <> Dsd4StartSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd4DriveSpeedY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd4DriveSpeedY.Text.Replace(",", "")) <> Dsd4DriveSpeedY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd4AccelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd4AccelerationTimeY.Text.Replace(",", "")) <> Dsd4AccelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
            If ((TxtDsd4DecelerationTimeY.Text <> "")) Then
                If ((Integer.Parse(TxtDsd4DecelerationTimeY.Text.Replace(",", "")) <> Dsd4DecelerationTimeY)) Then
                    ret = 0
                    Exit Try
                End If
            End If
        Catch e As Exception
            ' GetCurrentMethod is evaluated inside this method, so the logged name identifies
            ' which checker failed.
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            ' Rethrows the original exception with its stack intact, so a parse failure reaches
            ' the caller instead of being read as unchanged.
            Throw
        End Try
        Return ret
    End Function
#End Region
#Region "WbtpϐeԋStpV l`FbN"
    ''' <summary>
    ''' Combines the X and Y parameter checks into one result. X always runs; Y runs only in
    ''' two-axis mode when X found nothing changed. Example: in two-axis mode, X unchanged and Y
    ''' changed gives 0, while X changed gives 0 without Y being examined.
    ''' </summary>
    Private Function CheckInputModifiedPrm() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        ' X_ret holds the X result and is overwritten by Y's when Y runs, so this one variable
        ' carries the final answer.
        Dim X_ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            X_ret = CheckInputModifiedPrmX()
            ' VB's And evaluates both sides, which costs nothing here since both are plain
            ' comparisons. The Y call itself happens only inside the If.
            If (gExecMode = SharedEnum.ExecMode.TwoAxes) And (X_ret = SharedEnum.CheckNumericValueCode.AllInputSuccessful) Then
                X_ret = CheckInputModifiedPrmY()
            End If
            ' Whichever checker ran last decides the section's result.
            ret = X_ret
            Exit Try
        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Checks the X-axis parameter page in a fixed order: three post timers, three position values,
    ''' end pulse width, the pulse and encoder scale pairs, step-out differential and home-search
    ''' low speed. There is no blank-text guard here, so an empty box raises FormatException from
    ''' Parse rather than counting as unchanged.
    ''' </summary>
    Private Function CheckInputModifiedPrmX() As Integer
        Dim ret As Integer
        ' A new ComPort supplies both the display format and the conversion of stored position
        ' values into display units for the X axis.
        Dim clComPort As New ComPort()
        ' Fetched once and reused for all three position comparisons below.
        Dim strDispFormat As String = clComPort.GetDispPositionFormat("X")
        ret = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            ' Checks stop at the first difference, so when an earlier value already differs, a
            ' later box holding malformed text is never parsed and does not throw.
            If ((Integer.Parse(TxtPrmPostTimer1X.Text.Replace(",", "")) <> PrmPostTimer1X)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmPostTimer2X.Text.Replace(",", "")) <> PrmPostTimer2X)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmPostTimer3X.Text.Replace(",", "")) <> PrmPostTimer3X)) Then
                ret = 0
                Exit Try
            End If

            ' Positions are compared in display form: the stored value is converted by
            ' GetPositionDispValue, formatted with strDispFormat and parsed back, so only the
            ' precision the user sees matters. If the format keeps two decimals and the converted
            ' value is 1.234, it becomes 1.23 and matches a box showing 1.23.
            If ((Double.Parse(TxtPrmHomeSearchOffsetX.Text.Replace(",", "")) <> Double.Parse(clComPort.GetPositionDispValue("X", PrmHomeSearchOffsetX).ToString(strDispFormat)))) Then
                ret = 0
                Exit Try
            End If
            If ((Double.Parse(TxtPrmSoftwareLimitPlusX.Text.Replace(",", "")) <> Double.Parse(clComPort.GetPositionDispValue("X", PrmSoftwareLimitPlusX).ToString(strDispFormat)))) Then
                ret = 0
                Exit Try
            End If
            If ((Double.Parse(TxtPrmSoftwareLimitMinusX.Text.Replace(",", "")) <> Double.Parse(clComPort.GetPositionDispValue("X", PrmSoftwareLimitMinusX).ToString(strDispFormat)))) Then
                ret = 0
                Exit Try
            End If

            If ((Integer.Parse(TxtPrmEndPulseWidthX.Text.Replace(",", "")) <> PrmEndPulseWidthX)) Then
                ret = 0
                Exit Try
            End If

            ' The pulse scale pair is parsed as Long rather than Integer, so text beyond the
            ' Integer range is accepted here and compared with the stored value. The encoder scale
            ' pair below uses Integer.
            If ((Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")) <> PrmPulseScaleNumerationX)) Then
                ret = 0
                Exit Try
            End If
            If ((Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")) <> PrmPulseScaleDenominationX)) Then
                ret = 0
                Exit Try
            End If

            If ((Integer.Parse(TxtPrmEncoderScaleNumerationX.Text.Replace(",", "")) <> PrmEncoderScaleNumerationX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmEncoderScaleDenominationX.Text.Replace(",", "")) <> PrmEncoderScaleDenominationX)) Then
                ret = 0
                Exit Try
            End If

            If ((Integer.Parse(TxtPrmStepOutDifferentialX.Text.Replace(",", "")) <> PrmStepOutDifferentialX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmHomeSearchLowSpeedX.Text.Replace(",", "")) <> PrmHomeSearchLowSpeedX)) Then
                ret = 0
                Exit Try
            End If

        Catch e As Exception
            ' Logs with this method's name and rethrows, like every other checker in the class.
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Y-axis mirror of the X parameter check, with the same order and no blank guard. The three
    ''' position values use the Y display format and Y conversion.
    ''' </summary>
    Private Function CheckInputModifiedPrmY() As Integer
        Dim ret As Integer
        Dim clComPort As New ComPort()
        Dim strDispFormat As String = clComPort.GetDispPositionFormat("Y")
        ret = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            If ((Integer.Parse(TxtPrmPostTimer1Y.Text.Replace(",", "")) <> PrmPostTimer1Y)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmPostTimer2Y.Text.Replace(",", "")) <> PrmPostTimer2Y)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmPostTimer3Y.Text.Replace(",", "")) <> PrmPostTimer3Y)) Then
                ret = 0
                Exit Try
            End If

            ' Same round trip through the display format as on X, here using the Y-axis
            ' conversion.
            If ((Double.Parse(TxtPrmHomeSearchOffsetY.Text.Replace(",", "")) <> Double.Parse(clComPort.GetPositionDispValue("Y", PrmHomeSearchOffsetY).ToString(strDispFormat)))) Then
                ret = 0
                Exit Try
            End If
            If ((Double.Parse(TxtPrmSoftwareLimitPlusY.Text.Replace(",", "")) <> Double.Parse(clComPort.GetPositionDispValue("Y", PrmSoftwareLimitPlusY).ToString(strDispFormat)))) Then
                ret = 0
                Exit Try
            End If
            If ((Double.Parse(TxtPrmSoftwareLimitMinusY.Text.Replace(",", "")) <> Double.Parse(clComPort.GetPositionDispValue("Y", PrmSoftwareLimitMinusY).ToString(strDispFormat)))) Then
                ret = 0
                Exit Try
            End If

            If ((Integer.Parse(TxtPrmEndPulseWidthY.Text.Replace(",", "")) <> PrmEndPulseWidthY)) Then
                ret = 0
                Exit Try
            End If

            If ((Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")) <> PrmPulseScaleNumerationY)) Then
                ret = 0
                Exit Try
            End If
            If ((Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")) <> PrmPulseScaleDenominationY)) Then
                ret = 0
                Exit Try
            End If

            If ((Integer.Parse(TxtPrmEncoderScaleNumerationY.Text.Replace(",", "")) <> PrmEncoderScaleNumerationY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmEncoderScaleDenominationY.Text.Replace(",", "")) <> PrmEncoderScaleDenominationY)) Then
                ret = 0
                Exit Try
            End If

            If ((Integer.Parse(TxtPrmStepOutDifferentialY.Text.Replace(",", "")) <> PrmStepOutDifferentialY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtPrmHomeSearchLowSpeedY.Text.Replace(",", "")) <> PrmHomeSearchLowSpeedY)) Then
                ret = 0
                Exit Try
            End If

        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
#End Region
#Region "Z󋵉ϐeԋ[HV l`FbN"
    ''' <summary>
    ''' Same X-then-Y combination as the parameter wrapper. Here the Y result goes straight to ret,
    ''' and otherwise ret falls back to X_ret, with the same outcome.
    ''' </summary>
    Private Function CheckInputModifiedHom() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim X_ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            X_ret = CheckInputModifiedHomX()
            ' Y is consulted only when X is unchanged. If X already differs, 0 is returned without
            ' reading the Y combos.
            If (gExecMode = SharedEnum.ExecMode.TwoAxes) And (X_ret = SharedEnum.CheckNumericValueCode.AllInputSuccessful) Then
                ret = CheckInputModifiedHomY()
            Else
                ret = X_ret
            End If
            Exit Try
        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Checks the X-axis homing combos only: sensor signal, home and Z signal levels, enable and
    ''' direction for steps 1 to 3, enable for step 4, and position clear. Every value is a selected
    ''' item's Id parsed as Short, so an unselected combo throws rather than counting as unchanged.
    ''' </summary>
    Private Function CheckInputModifiedHomX() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim cmbitem As MyComboBoxItem
        Try
            cmbitem = CmbHomSenserSignalX.SelectedItem
            ' A mismatch on the first combo exits at once with 0; the order below matches the
            ' order the fields are listed in the summary above.
            If ((Short.Parse(cmbitem.Id) <> HomSenserSignalX)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomHomeSignalLevelX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomHomeSignalLevelX)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomZSignalLevelX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomZSignalLevelX)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep1EnableX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep1EnableX)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomStep1DirectionX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep1DirectionX)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep2EnableX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep2EnableX)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomStep2DirectionX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep2DirectionX)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep3EnableX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep3EnableX)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomStep3DirectionX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep3DirectionX)) Then
                ret = 0
                Exit Try
            End If

            ' Step 4 is compared on its enable setting only; no direction combo is checked for it.
            cmbitem = CmbHomStep4EnableX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep4EnableX)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomPositionClearX.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomPositionClearX)) Then
                ret = 0
                Exit Try
            End If

        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Y-axis counterpart of the homing check, with the same order and the same enable-only
    ''' comparison for step 4.
    ''' </summary>
    Private Function CheckInputModifiedHomY() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim cmbitem As MyComboBoxItem
        Try
            cmbitem = CmbHomSenserSignalY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomSenserSignalY)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomHomeSignalLevelY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomHomeSignalLevelY)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomZSignalLevelY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomZSignalLevelY)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep1EnableY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep1EnableY)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomStep1DirectionY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep1DirectionY)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep2EnableY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep2EnableY)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomStep2DirectionY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep2DirectionY)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep3EnableY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep3EnableY)) Then
                ret = 0
                Exit Try
            End If
            cmbitem = CmbHomStep3DirectionY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep3DirectionY)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomStep4EnableY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomStep4EnableY)) Then
                ret = 0
                Exit Try
            End If

            cmbitem = CmbHomPositionClearY.SelectedItem
            If ((Short.Parse(cmbitem.Id) <> HomPositionClearY)) Then
                ret = 0
                Exit Try
            End If

        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
#End Region
#Region "ĩϐeԋ×[ꗗxuTbgϊe[uXV l`FbN"
    ''' <summary>
    ''' Combines the speed-table checks the same way as the homing wrapper: X first, then Y only in
    ''' two-axis mode when X is unchanged.
    ''' </summary>
    Private Function CheckInputModifiedSpd() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Dim X_ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            X_ret = CheckInputModifiedSpdX()
            If (gExecMode = SharedEnum.ExecMode.TwoAxes) And (X_ret = SharedEnum.CheckNumericValueCode.AllInputSuccessful) Then
                ret = CheckInputModifiedSpdY()
            Else
                ret = X_ret
            End If
            Exit Try
        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Checks four speed-table rows for X, each by split length, then pulse width, then pulse
    ''' count, in row order. All values are parsed as Integer without a blank guard.
    ''' </summary>
    Private Function CheckInputModifiedSpdX() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            ' Commas are stripped first, so "2,000" compares equal to a stored 2000.
            If ((Integer.Parse(TxtSpd1SplitLengthX.Text.Replace(",", "")) <> Spd1SplitLengthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd1PulseWidthX.Text.Replace(",", "")) <> Spd1PulseWidthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd1PulseCountX.Text.Replace(",", "")) <> Spd1PulseCountX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd2SplitLengthX.Text.Replace(",", "")) <> Spd2SplitLengthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd2PulseWidthX.Text.Replace(",", "")) <> Spd2PulseWidthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd2PulseCountX.Text.Replace(",", "")) <> Spd2PulseCountX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd3SplitLengthX.Text.Replace(",", "")) <> Spd3SplitLengthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd3PulseWidthX.Text.Replace(",", "")) <> Spd3PulseWidthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd3PulseCountX.Text.Replace(",", "")) <> Spd3PulseCountX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd4SplitLengthX.Text.Replace(",", "")) <> Spd4SplitLengthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd4PulseWidthX.Text.Replace(",", "")) <> Spd4PulseWidthX)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd4PulseCountX.Text.Replace(",", "")) <> Spd4PulseCountX)) Then
                ret = 0
                Exit Try
            End If
        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Y-axis counterpart of the speed-table check, with identical order and parsing.
    ''' </summary>
    Private Function CheckInputModifiedSpdY() As Integer
        Dim ret As Integer = SharedEnum.CheckNumericValueCode.AllInputSuccessful
        Try
            If ((Integer.Parse(TxtSpd1SplitLengthY.Text.Replace(",", "")) <> Spd1SplitLengthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd1PulseWidthY.Text.Replace(",", "")) <> Spd1PulseWidthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd1PulseCountY.Text.Replace(",", "")) <> Spd1PulseCountY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd2SplitLengthY.Text.Replace(",", "")) <> Spd2SplitLengthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd2PulseWidthY.Text.Replace(",", "")) <> Spd2PulseWidthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd2PulseCountY.Text.Replace(",", "")) <> Spd2PulseCountY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd3SplitLengthY.Text.Replace(",", "")) <> Spd3SplitLengthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd3PulseWidthY.Text.Replace(",", "")) <> Spd3PulseWidthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd3PulseCountY.Text.Replace(",", "")) <> Spd3PulseCountY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd4SplitLengthY.Text.Replace(",", "")) <> Spd4SplitLengthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd4PulseWidthY.Text.Replace(",", "")) <> Spd4PulseWidthY)) Then
                ret = 0
                Exit Try
            End If
            If ((Integer.Parse(TxtSpd4PulseCountY.Text.Replace(",", "")) <> Spd4PulseCountY)) Then
                ret = 0
                Exit Try
            End If

        Catch e As Exception
            Console.WriteLine(e.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ret
    End Function
#End Region
    ''' <summary>
    ''' Public entry that combines CheckApplyInputItemX and CheckApplyInputItemY using literal codes
    ''' rather than the enum. Y runs only in two-axis mode when X returns 0; otherwise X's result is
    ''' returned. There is no Try block, so exceptions from either call pass straight to the caller
    ''' without the console logging used above.
    ''' </summary>
    Public Function CheckApplyInputItem() As Integer
        ' Both starting values of 1 are always overwritten before the return.
        Dim ret As Integer = 1
        Dim X_ret As Integer = 1
        X_ret = CheckApplyInputItemX()
        ' Here an X result of 0 is what lets Y decide the outcome; any other X result is returned
        ' unchanged.
        If (gExecMode = SharedEnum.ExecMode.TwoAxes) And (X_ret = 0) Then
            ret = CheckApplyInputItemY()
        Else
            ret = X_ret
        End If
        Return ret
    End Function
End Class
