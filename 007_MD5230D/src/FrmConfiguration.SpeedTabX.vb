' Manages the acceleration and deceleration pattern part of the configuration form: it disables
' Y-axis inputs in one execution mode and wires the mode combo boxes and their speed and time text
' boxes for each axis. Each focus or selection event reads the Id of the mode chosen in its
' group's combo box, shows the matching pattern image through ShowSpeedModeImage and re-runs that
' group's SetSpeed…Enable routine, so which fields are available follows the chosen mode. Focus
' events also show an input guide keyed by a four-character code. Text boxes filter keystrokes
' through CheckKeyPress and switch format through SetTextBoxFormat, so one edit cycle runs
' GotFocus, then KeyPress for each character, then Validated. The handlers keep no state of their
' own; everything passes through the combo box's current selection and the form's shared helpers.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Imaging
Imports System.ComponentModel

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when gExecMode equals SharedEnum.ExecMode.AnAxis. In any other mode it returns
    ''' without touching a control, and the Y-axis fields keep whatever enabled state they already
    ''' had. Every control named here has the Y suffix; no X-axis control is disabled.
    ''' </summary>
    Private Sub SetInitDisable()

        With Me
            If gExecMode = SharedEnum.ExecMode.AnAxis Then

                ''-------------------------------------------------------------------------------
                ''軸パラメータ[設定、位置決め]タブ
                ''-------------------------------------------------------------------------------
                '----- Y軸 -----
                SetComboBoxDisable(CmbModRunCurrentY)
                ' Combo boxes go through SetComboBoxDisable and text boxes through
                ' SetTextBoxDisable, so each control must be passed to the helper that matches its
                ' type. A new Y field added to this tab must also be listed here, or this method
                ' leaves it untouched in this mode.
                SetComboBoxDisable(CmbModRestCurrentY)
                SetComboBoxDisable(CmbModStepResolutionY)
                SetComboBoxDisable(CmbModAutoCurrentReductionY)
                SetComboBoxDisable(CmbModHardwareLimitStopModeY)
                SetComboBoxDisable(CmbModHardwareLimitActiveLevelY)
                SetComboBoxDisable(CmbModSoftwareLimitEnableY)
                SetComboBoxDisable(CmbModSoftwareLimitStopModeY)
                SetComboBoxDisable(CmbModEndPulseY)
                SetComboBoxDisable(CmbModStepOutDetectionY)
                SetComboBoxDisable(CmbModStepOutDetectingTimingY)
                SetComboBoxDisable(CmbModPowerOnHomeSearchStartY)
                SetComboBoxDisable(CmbModPowerOnProgramStartY)
                ' Each of the four speed-pattern groups is disabled as a unit: first its mode
                ' combo box, then start speed, drive speed, acceleration time and deceleration
                ' time, the same four fields the X-axis text box handlers below serve.
                SetComboBoxDisable(CmbDsd1ModeY)
                SetTextBoxDisable(TxtDsd1StartSpeedY)
                SetTextBoxDisable(TxtDsd1DriveSpeedY)
                SetTextBoxDisable(TxtDsd1AccelerationTimeY)
                SetTextBoxDisable(TxtDsd1DecelerationTimeY)
                SetComboBoxDisable(CmbDsd2ModeY)
                SetTextBoxDisable(TxtDsd2StartSpeedY)
                SetTextBoxDisable(TxtDsd2DriveSpeedY)
                SetTextBoxDisable(TxtDsd2AccelerationTimeY)
                SetTextBoxDisable(TxtDsd2DecelerationTimeY)
                SetComboBoxDisable(CmbDsd3ModeY)
                SetTextBoxDisable(TxtDsd3StartSpeedY)
                SetTextBoxDisable(TxtDsd3DriveSpeedY)
                SetTextBoxDisable(TxtDsd3AccelerationTimeY)
                SetTextBoxDisable(TxtDsd3DecelerationTimeY)
                SetComboBoxDisable(CmbDsd4ModeY)
                SetTextBoxDisable(TxtDsd4StartSpeedY)
                SetTextBoxDisable(TxtDsd4DriveSpeedY)
                SetTextBoxDisable(TxtDsd4AccelerationTimeY)
                SetTextBoxDisable(TxtDsd4DecelerationTimeY)

                ' These are the remaining numeric inputs of the same tab: three post timers, the
                ' home-search offset and the plus and minus software limits.
                SetTextBoxDisable(TxtPrmPostTimer1Y)
                SetTextBoxDisable(TxtPrmPostTimer2Y)
                SetTextBoxDisable(TxtPrmPostTimer3Y)
                SetTextBoxDisable(TxtPrmHomeSearchOffsetY)
                SetTextBoxDisable(TxtPrmSoftwareLimitPlusY)
                SetTextBoxDisable(TxtPrmSoftwareLimitMinusY)

                ' These are the end-pulse, pulse-scale and encoder-scale ratio (numerator and
                ' denominator), step-out differential and home-search low-speed boxes.
                SetTextBoxDisable(TxtPrmEndPulseWidthY)
                SetTextBoxDisable(TxtPrmPulseScaleNumerationY)
                SetTextBoxDisable(TxtPrmPulseScaleDenominationY)
                SetTextBoxDisable(TxtPrmEncoderScaleNumerationY)
                SetTextBoxDisable(TxtPrmEncoderScaleDenominationY)
                SetTextBoxDisable(TxtPrmStepOutDifferentialY)
                SetTextBoxDisable(TxtPrmHomeSearchLowSpeedY)

                'ラベル
                LabelParPostTimer1_UnitY.Visible = False
                ' Unit labels are hidden rather than disabled, because labels take no input; the
                ' text boxes they stand beside were disabled above. Nothing in this method sets
                ' Visible back to True, so the hiding lasts until other code restores it.
                LabelParPostTimer2_UnitY.Visible = False
                LabelParPostTimer3_UnitY.Visible = False
                LblPrmSoftwareLimitPlusUnitY.Visible = False
                LblPrmSoftwareLimitMinusUnitY.Visible = False
                LabelParEndPulseWidth_UnitY.Visible = False
                LabelHomeSearchLowSpeedUnitY.Visible = False
                LblPrmHomeSearchOffsetUnitY.Visible = False

                ''-------------------------------------------------------------------------------
                ''軸パラメータ[原点復帰]タブ
                ''-------------------------------------------------------------------------------
                SetComboBoxDisable(CmbHomSenserSignalY)
                ' Steps 1 to 3 each contribute an enable and a direction combo box. Step 4
                ' contributes only its enable combo box here, followed by the position-clear
                ' choice.
                SetComboBoxDisable(CmbHomHomeSignalLevelY)
                SetComboBoxDisable(CmbHomZSignalLevelY)
                SetComboBoxDisable(CmbHomStep1EnableY)
                SetComboBoxDisable(CmbHomStep1DirectionY)
                SetComboBoxDisable(CmbHomStep2EnableY)
                SetComboBoxDisable(CmbHomStep2DirectionY)
                SetComboBoxDisable(CmbHomStep3EnableY)
                SetComboBoxDisable(CmbHomStep3DirectionY)
                SetComboBoxDisable(CmbHomStep4EnableY)
                SetComboBoxDisable(CmbHomPositionClearY)

                ''-------------------------------------------------------------------------------
                ''軸パラメータ[連続動作データ]タブ
                ''-------------------------------------------------------------------------------
                SetTextBoxDisable(TxtSpd1SplitLengthY)
                ' The continuous-operation data tab has four groups of split length, pulse width
                ' and pulse count, twelve text boxes in all, disabled in group order.
                SetTextBoxDisable(TxtSpd1PulseWidthY)
                SetTextBoxDisable(TxtSpd1PulseCountY)
                SetTextBoxDisable(TxtSpd2SplitLengthY)
                SetTextBoxDisable(TxtSpd2PulseWidthY)
                SetTextBoxDisable(TxtSpd2PulseCountY)
                SetTextBoxDisable(TxtSpd3SplitLengthY)
                SetTextBoxDisable(TxtSpd3PulseWidthY)
                SetTextBoxDisable(TxtSpd3PulseCountY)
                SetTextBoxDisable(TxtSpd4SplitLengthY)
                SetTextBoxDisable(TxtSpd4PulseWidthY)
                SetTextBoxDisable(TxtSpd4PulseCountY)
            End If
        End With

    End Sub

    '-------------------------------------------------------------------------------
    'パラメータ[設定、位置決め]タブ
    ' 加減速パターン
    '-------------------------------------------------------------------------------

    '----------------------------- X軸 -----------------------------
    Private Sub CmbDsd1ModeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd1ModeX.GotFocus
        ' SelectedIndex is -1 when nothing is chosen. Skipping then avoids casting and reading a
        ' Nothing item, but it also means the image, guide and field states are not refreshed at
        ' all.
        If (CmbDsd1ModeX.SelectedIndex <> -1) Then
            ' Items are expected to be MyComboBoxItem. CType throws InvalidCastException for any
            ' other item type, and no Try block in this handler catches it.
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            ' Short.Parse needs Id to be a plain integer string in the Short range of -32768 to
            ' 32767. For example, "1.0" raises FormatException and "40000" raises
            ' OverflowException, and either one leaves this handler uncaught.
            ShowSpeedModeImage(Short.Parse(item.Id))
            ' The guide code is built the same way everywhere: DS, then the group digit, then the
            ' field digit. Field 0 is the mode combo box and 1 to 4 are start speed, drive speed,
            ' acceleration time and deceleration time, so DS23 is the group-2 acceleration time.
            SetInputGuide("DS10", "")
            ' Re-evaluates which group-1 X fields suit the current mode. Each group-1 text box's
            ' GotFocus calls it as well, so the state is refreshed whichever control of the group
            ' the user enters first.
            SetSpeed1XEnable()
        End If
    End Sub
    ''' <summary>
    ''' Does the same refresh as the GotFocus handler minus the input guide, so a mode change by
    ''' mouse or keyboard updates the image and field states at once while the guide keeps the text
    ''' the focus handler last set. The event also fires when the selection is changed from code,
    ''' and the -1 guard covers a selection reset to none.
    ''' </summary>
    Private Sub CmbDsd1ModeX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd1ModeX.SelectedIndexChanged
        If (CmbDsd1ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed1XEnable()
        End If
    End Sub

    ''' <summary>
    ''' Group 2 mirrors group 1 with guide DS20 and SetSpeed2XEnable. The groups differ only in the
    ''' combo box read, the guide code and the enable routine, so a change to one group's logic must
    ''' be repeated for the other groups and for the Y axis.
    ''' </summary>
    Private Sub CmbDsd2ModeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd2ModeX.GotFocus
        If (CmbDsd2ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS20", "")
            SetSpeed2XEnable()
        End If
    End Sub
    ''' <summary>
    ''' Here no guide is set, for the same reason as group 1: the selection handler refreshes only
    ''' the image and the field states.
    ''' </summary>
    Private Sub CmbDsd2ModeX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd2ModeX.SelectedIndexChanged
        If (CmbDsd2ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed2XEnable()
        End If
    End Sub

    ''' <summary>
    ''' If the selected item's Id were "2", ShowSpeedModeImage would receive the Short value 2 and
    ''' SetSpeed3XEnable would then run for the group-3 X fields; the guide becomes DS30.
    ''' </summary>
    Private Sub CmbDsd3ModeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd3ModeX.GotFocus
        If (CmbDsd3ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS30", "")
            SetSpeed3XEnable()
        End If
    End Sub
    ''' <summary>
    ''' The parse here has the same Short range and integer format rule as every combo handler, and
    ''' nothing catches a failure.
    ''' </summary>
    Private Sub CmbDsd3ModeX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd3ModeX.SelectedIndexChanged
        If (CmbDsd3ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed3XEnable()
        End If
    End Sub

    ''' <summary>
    ''' Group 4 uses guide DS40 and SetSpeed4XEnable; otherwise it matches the other X groups.
    ''' </summary>
    Private Sub CmbDsd4ModeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd4ModeX.GotFocus
        If (CmbDsd4ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS40", "")
            SetSpeed4XEnable()
        End If
    End Sub
    ''' <summary>
    ''' The group-4 selection refresh has the same order: image first, then field states.
    ''' </summary>
    Private Sub CmbDsd4ModeX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd4ModeX.SelectedIndexChanged
        If (CmbDsd4ModeX.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed4XEnable()
        End If
    End Sub

    '----------------------------- Y軸 -----------------------------
    Private Sub CmbDsd1ModeY_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd1ModeY.GotFocus
        ' The Y-axis handlers pass the same guide codes as X (DS10 here), so the guide cannot tell
        ' the axes apart; only the combo box read and the SetSpeed…YEnable routine differ.
        If (CmbDsd1ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS10", "")
            SetSpeed1YEnable()
        End If
    End Sub
    ''' <summary>
    ''' The Y selection handler repeats the X pattern with the Y-axis enable routine.
    ''' </summary>
    Private Sub CmbDsd1ModeY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd1ModeY.SelectedIndexChanged
        If (CmbDsd1ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed1YEnable()
        End If
    End Sub

    ''' <summary>
    ''' Group 2 of the Y axis uses guide DS20 and SetSpeed2YEnable.
    ''' </summary>
    Private Sub CmbDsd2ModeY_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd2ModeY.GotFocus
        If (CmbDsd2ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS20", "")
            SetSpeed2YEnable()
        End If
    End Sub
    ''' <summary>
    ''' Only the image and the group-2 Y field states are refreshed; the guide stays unchanged.
    ''' </summary>
    Private Sub CmbDsd2ModeY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd2ModeY.SelectedIndexChanged
        If (CmbDsd2ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed2YEnable()
        End If
    End Sub

    ''' <summary>
    ''' Group 3 of the Y axis uses guide DS30 and SetSpeed3YEnable.
    ''' </summary>
    Private Sub CmbDsd3ModeY_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd3ModeY.GotFocus
        If (CmbDsd3ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS30", "")
            SetSpeed3YEnable()
        End If
    End Sub
    ''' <summary>
    ''' The same -1 guard and uncaught Short.Parse apply as in the X handlers.
    ''' </summary>
    Private Sub CmbDsd3ModeY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd3ModeY.SelectedIndexChanged
        If (CmbDsd3ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed3YEnable()
        End If
    End Sub

    ''' <summary>
    ''' Group 4 of the Y axis uses guide DS40 and SetSpeed4YEnable.
    ''' </summary>
    Private Sub CmbDsd4ModeY_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd4ModeY.GotFocus
        If (CmbDsd4ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd4ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetInputGuide("DS40", "")
            SetSpeed4YEnable()
        End If
    End Sub
    ''' <summary>
    ''' This completes the eight mode combo boxes, each with one focus handler and one selection
    ''' handler.
    ''' </summary>
    Private Sub CmbDsd4ModeY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDsd4ModeY.SelectedIndexChanged
        If (CmbDsd4ModeY.SelectedIndex <> -1) Then
            Dim item As MyComboBoxItem = CType(CmbDsd4ModeY.SelectedItem, MyComboBoxItem)
            ShowSpeedModeImage(Short.Parse(item.Id))
            SetSpeed4YEnable()
        End If
    End Sub

    '----------------------------- X軸 -----------------------------
    Private Sub TxtDsd1StartSpeedX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1StartSpeedX.GotFocus
        ' The whole body sits inside Try, so a failure at any step is only written to the console
        ' and the steps after it are skipped.
        Try
            ' With no selection in CmbDsd1ModeX, item is Nothing and item.Id three lines down
            ' throws NullReferenceException. SetTextBoxGotFocus and SetInputGuide run before that
            ' line, so the focus handling and the DS11 guide still apply while the image, the
            ' enable refresh and the got-focus format are skipped.
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1StartSpeedX)
            SetInputGuide("DS11", "")
            ' Unlike the combo handlers, this uses CType, which with Option Strict Off applies
            ' Visual Basic's string-to-Short conversion instead of Short.Parse. A string it cannot
            ' convert raises InvalidCastException, which lands in the Catch.
            ShowSpeedModeImage(CType(item.Id, Short))
            ' Re-running the group enable here means that entering any group-1 field checks the
            ' field states again against the mode currently selected.
            SetSpeed1XEnable()
            ' The FocusMode.Gotfocus call pairs with the FocusMode.Lostfocus call in the Validated
            ' handler, so the two calls bracket each edit of this box. It runs last, so it is
            ' skipped whenever an earlier step throws.
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1StartSpeedX)
        Catch ex As Exception
            ' Logs the exception message with the running method's name, found by reflection, for
            ' example "Object reference not set to an instance of an
            ' object.::TxtDsd1StartSpeedX_GotFocus". Nothing is shown to the user.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for each typed character before the TextBox inserts it.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1StartSpeedX.KeyPress
        Try
            ' Setting Handled to True makes the TextBox discard the character, so a True result
            ' from CheckKeyPress means reject and False lets the character through unchanged.
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Empty: the text is neither checked nor reformatted while typing. Only keystroke filtering
    ''' and the focus-time format calls act on the value.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1StartSpeedX.TextChanged
    End Sub
    ''' <summary>
    ''' Validated fires only after Validating ends without Cancel, when focus moves to a control
    ''' whose CausesValidation is True. The lost-focus format is therefore applied once when the
    ''' user leaves the box, not on each keystroke.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1StartSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1StartSpeedX)
    End Sub
    ''' <summary>
    ''' This handler never sets eventArgs.Cancel, so validation always succeeds here and focus is
    ''' never held in this box.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd1StartSpeedX.Validating
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the start-speed box, with guide DS12. Every group-1 text box
    ''' reads CmbDsd1ModeX rather than its own value, so the image shown depends only on the group's
    ''' mode.
    ''' </summary>
    Private Sub TxtDsd1DriveSpeedX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1DriveSpeedX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1DriveSpeedX)
            SetInputGuide("DS12", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed1XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1DriveSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' CheckKeyPress receives only the event args, not the text box, so the same key rule is
    ''' applied whichever speed or time field is being typed into.
    ''' </summary>
    Private Sub TxtDsd1DriveSpeedX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1DriveSpeedX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd1DriveSpeedX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1DriveSpeedX.TextChanged
    End Sub
    ''' <summary>
    ''' The lost-focus format is applied to the drive-speed box as it is to the start-speed box.
    ''' </summary>
    Private Sub TxtDsd1DriveSpeedX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1DriveSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DriveSpeedX)
    End Sub
    Private Sub TxtDsd1DriveSpeedX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd1DriveSpeedX.Validating
    End Sub

    ''' <summary>
    ''' Acceleration time uses guide DS13. If the CType conversion fails, only the steps before it
    ''' (focus handling and guide) take effect.
    ''' </summary>
    Private Sub TxtDsd1AccelerationTimeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1AccelerationTimeX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1AccelerationTimeX)
            SetInputGuide("DS13", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed1XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1AccelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' The filter is identical for time fields and speed fields, so time fields accept the same
    ''' characters as speed fields.
    ''' </summary>
    Private Sub TxtDsd1AccelerationTimeX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1AccelerationTimeX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd1AccelerationTimeX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1AccelerationTimeX.TextChanged
    End Sub
    ''' <summary>
    ''' Reformats on leaving the acceleration-time box; TextChanged and Validating do nothing here
    ''' either.
    ''' </summary>
    Private Sub TxtDsd1AccelerationTimeX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1AccelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1AccelerationTimeX)
    End Sub
    Private Sub TxtDsd1AccelerationTimeX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd1AccelerationTimeX.Validating
    End Sub

    ''' <summary>
    ''' Deceleration time uses guide DS14 and completes the four group-1 X text boxes.
    ''' </summary>
    Private Sub TxtDsd1DecelerationTimeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1DecelerationTimeX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1DecelerationTimeX)
            SetInputGuide("DS14", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed1XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1DecelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Characters are filtered through the same rule as the other group-1 boxes.
    ''' </summary>
    Private Sub TxtDsd1DecelerationTimeX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1DecelerationTimeX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd1DecelerationTimeX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1DecelerationTimeX.TextChanged
    End Sub
    ''' <summary>
    ''' Validated is the only place the lost-focus format is applied to this box.
    ''' </summary>
    Private Sub TxtDsd1DecelerationTimeX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd1DecelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DecelerationTimeX)
    End Sub
    Private Sub TxtDsd1DecelerationTimeX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd1DecelerationTimeX.Validating
    End Sub

    ''' <summary>
    ''' Group 2 starts here: these boxes read CmbDsd2ModeX and call SetSpeed2XEnable, with guides
    ''' DS21 to DS24.
    ''' </summary>
    Private Sub TxtDsd2StartSpeedX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2StartSpeedX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2StartSpeedX)
            SetInputGuide("DS21", "")
            ' A missing or unconvertible group-2 selection is caught and logged in the same way as
            ' for group 1.
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed2XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2StartSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same per-character filter as above.
    ''' </summary>
    Private Sub TxtDsd2StartSpeedX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2StartSpeedX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2StartSpeedX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2StartSpeedX.TextChanged
    End Sub
    ''' <summary>
    ''' Same lost-focus formatting as the group-1 boxes.
    ''' </summary>
    Private Sub TxtDsd2StartSpeedX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2StartSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2StartSpeedX)
    End Sub
    Private Sub TxtDsd2StartSpeedX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd2StartSpeedX.Validating
    End Sub

    ''' <summary>
    ''' The drive-speed box of group 2 uses guide DS22; the image reflects CmbDsd2ModeX.
    ''' </summary>
    Private Sub TxtDsd2DriveSpeedX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2DriveSpeedX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2DriveSpeedX)
            SetInputGuide("DS22", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed2XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2DriveSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same keystroke rule; the box's content is not inspected here.
    ''' </summary>
    Private Sub TxtDsd2DriveSpeedX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2DriveSpeedX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2DriveSpeedX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2DriveSpeedX.TextChanged
    End Sub
    ''' <summary>
    ''' The formatting again runs only after focus leaves and validation passes.
    ''' </summary>
    Private Sub TxtDsd2DriveSpeedX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2DriveSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DriveSpeedX)
    End Sub
    Private Sub TxtDsd2DriveSpeedX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd2DriveSpeedX.Validating
    End Sub

    ''' <summary>
    ''' Group-2 acceleration time uses guide DS23, which matches the example of the code scheme
    ''' given at the mode combo box handler.
    ''' </summary>
    Private Sub TxtDsd2AccelerationTimeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2AccelerationTimeX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2AccelerationTimeX)
            SetInputGuide("DS23", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed2XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2AccelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' The same character filter applies to this time field.
    ''' </summary>
    Private Sub TxtDsd2AccelerationTimeX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2AccelerationTimeX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2AccelerationTimeX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2AccelerationTimeX.TextChanged
    End Sub
    ''' <summary>
    ''' Reformats the group-2 acceleration time on leaving.
    ''' </summary>
    Private Sub TxtDsd2AccelerationTimeX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2AccelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2AccelerationTimeX)
    End Sub
    Private Sub TxtDsd2AccelerationTimeX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd2AccelerationTimeX.Validating
    End Sub

    ''' <summary>
    ''' Group-2 deceleration time uses guide DS24, the last field of group 2.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2DecelerationTimeX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2DecelerationTimeX)
            SetInputGuide("DS24", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed2XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2DecelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same keystroke rule as the other group-2 fields.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2DecelerationTimeX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2DecelerationTimeX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2DecelerationTimeX.TextChanged
    End Sub
    ''' <summary>
    ''' Same lost-focus formatting as the other group-2 fields.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd2DecelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DecelerationTimeX)
    End Sub
    Private Sub TxtDsd2DecelerationTimeX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd2DecelerationTimeX.Validating
    End Sub

    ''' <summary>
    ''' Group 3 starts here, reading CmbDsd3ModeX and calling SetSpeed3XEnable, with guide DS31 for
    ''' start speed.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3StartSpeedX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd3StartSpeedX)
            SetInputGuide("DS31", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed3XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3StartSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same per-character filter.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3StartSpeedX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd3StartSpeedX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3StartSpeedX.TextChanged
    End Sub
    ''' <summary>
    ''' Lost-focus formatting for the group-3 start speed.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3StartSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3StartSpeedX)
    End Sub
    Private Sub TxtDsd3StartSpeedX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd3StartSpeedX.Validating
    End Sub

    ''' <summary>
    ''' The group-3 drive speed uses guide DS32 and follows the same ordered steps as the other
    ''' GotFocus handlers.
    ''' </summary>
    Private Sub TxtDsd3DriveSpeedX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3DriveSpeedX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd3DriveSpeedX)
            SetInputGuide("DS32", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed3XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3DriveSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same keystroke rule.
    ''' </summary>
    Private Sub TxtDsd3DriveSpeedX_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3DriveSpeedX.KeyPress
        Try
            If (CheckKeyPress(eventArgs)) Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd3DriveSpeedX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3DriveSpeedX.TextChanged
    End Sub
    ''' <summary>
    ''' Lost-focus formatting for the group-3 drive speed.
    ''' </summary>
    Private Sub TxtDsd3DriveSpeedX_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3DriveSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DriveSpeedX)
    End Sub
    Private Sub TxtDsd3DriveSpeedX_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtDsd3DriveSpeedX.Validating
    End Sub

    ''' <summary>
    ''' The group-3 acceleration time uses guide DS33. Focus handling and the guide happen before
    ''' the mode is read, so they survive a missing selection.
    ''' </summary>
    Private Sub TxtDsd3AccelerationTimeX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDsd3AccelerationTimeX.GotFocus
        Try
            Dim item As MyComboBoxItem = CType(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd3AccelerationTimeX)
            SetInputGuide("DS33", "")
            ShowSpeedModeImage(CType(item.Id, Short))
            SetSpeed3XEnable()
            ' The got-focus format is applied last, only when every step above has succeeded.
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3AccelerationTimeX)
        Catch ex As Exception
            ' Failures are logged with this handler's own name, which identifies which box raised
            ' the error.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

End Class
