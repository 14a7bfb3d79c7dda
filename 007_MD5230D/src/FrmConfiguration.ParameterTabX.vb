' Handles focus, keystroke and validation events for the axis parameter text boxes of the
' configuration form. Most boxes follow the same cycle. GotFocus shows an input guide for the
' box's parameter code and switches the box to its editing format. KeyPress discards characters
' that a helper rejects. Validating runs InputCheck with the same parameter code and keeps focus
' in the box when the result is nonzero, and Validated then restores the display format. The
' position boxes (home search offset and software limits) take their format string from the pulse
' scale boxes of the same axis, so those two boxes must hold parseable numbers before position
' formatting can happen.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports MD5230D.Communication

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only after TxtPrmHomeSearchOffsetX_Validating has accepted the value, so the display
    ''' format is applied to accepted input only. If either X pulse scale box is empty or not a
    ''' number, Double.Parse throws, the exception is logged, and the offset box keeps its text
    ''' unformatted.
    ''' </summary>
    Private Sub TxtPrmHomeSearchOffsetX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmHomeSearchOffsetX.Validated
        ' ComPort is created here only to compute the format string, and the Finally block
        ' disposes it whether or not parsing succeeds.
        Dim objComPort As New ComPort
        Try
            ' Commas are stripped because the pulse scale boxes can hold comma-separated text, as
            ' their own GotFocus handlers show. For example, "1,000" and "10" become 1000.0 and
            ' 10.0 before they reach GetDispPositionFormat.
            Dim DsipFormat As String = objComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationX.Text, ",", "")) _
                                                                        , Double.Parse(Replace(TxtPrmPulseScaleDenominationX.Text, ",", "")))

            ' The same derived format string is passed in both Gotfocus and Lostfocus modes, so
            ' both the editing form and the display form of a position follow the current X pulse
            ' scale values.
            SetTextBoxFormat(FocusMode.Lostfocus, _
                             TxtPrmHomeSearchOffsetX, _
                             DsipFormat)
        Catch ex As Exception
            ' Errors are only written to the console with the handler name. Nothing is shown to
            ' the user, and the event completes normally.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            If Not (objComPort Is Nothing) Then
                objComPort.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns without checking when the form's active control has CausesValidation set to False,
    ''' so the entry is left as typed in that case.
    ''' </summary>
    Private Sub TxtPrmHomeSearchOffsetX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmHomeSearchOffsetX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            ' InputCheck returns 0 for accepted text. The code PRM3 is also passed to
            ' SetInputGuide for the Y offset, and the axis argument tells the two axes apart.
            checkResult = InputCheck("PRM3", _
                               TxtPrmHomeSearchOffsetX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                ' Cancelling keeps focus in the box and stops Validated from being raised, so the
                ' Lostfocus formatting never runs on rejected text.
                e.Cancel = True
            End If
        Catch ex As Exception
            ' If InputCheck throws, e.Cancel stays False and the text is accepted as typed.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: the format string is computed first. If the X pulse scale text cannot be
    ''' parsed, the exception skips SetTextBoxGotFocus, the input guide and the Gotfocus formatting
    ''' all together.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitPlusX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmSoftwareLimitPlusX.GotFocus
        Dim objComPort As New ComPort
        Try
            Dim DsipFormat As String = objComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationX.Text, ",", "")) _
                                                                      , Double.Parse(Replace(TxtPrmPulseScaleDenominationX.Text, ",", "")))

            SetTextBoxGotFocus(TxtPrmSoftwareLimitPlusX)
            ' PRM4 matches the code used by TxtPrmSoftwareLimitPlusX_Validating, so the guide
            ' shown while editing and the check made on leaving refer to the same parameter.
            SetInputGuide("PRM4", _
                          "X")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmSoftwareLimitPlusX, _
                             DsipFormat)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' Disposed in Finally, so the ComPort instance is released even when parsing the pulse
            ' scale text fails.
            objComPort.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves the six position boxes of both axes, so changing which characters
    ''' positions accept happens here for all of them at once. These boxes use
    ''' CheckKeyPressSignDecimalPoint, while the other parameter boxes use the form's CheckKeyPress.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitPlusX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                Handles TxtPrmHomeSearchOffsetX.KeyPress, _
                                        TxtPrmHomeSearchOffsetY.KeyPress, _
                                        TxtPrmSoftwareLimitPlusX.KeyPress, _
                                        TxtPrmSoftwareLimitPlusY.KeyPress, _
                                        TxtPrmSoftwareLimitMinusX.KeyPress, _
                                        TxtPrmSoftwareLimitMinusY.KeyPress

        ' A new CheckItem is created for each keystroke and disposed in Finally.
        Dim CheckItem As New CheckItem
        Try
            ' A True result marks the key as handled, which stops the TextBox from inserting the
            ' character. False lets the character through.
            If CheckItem.CheckKeyPressSignDecimalPoint(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            CheckItem.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same Lostfocus formatting as the home search offset. The format again comes from
    ''' the X pulse scale pair rather than from this box's own value.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitPlusX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmSoftwareLimitPlusX.Validated
        Dim objComPort As New ComPort
        Try
            Dim DsipFormat As String = objComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationX.Text, ",", "")) _
                                                                        , Double.Parse(Replace(TxtPrmPulseScaleDenominationX.Text, ",", "")))

            SetTextBoxFormat(FocusMode.Lostfocus, _
                             TxtPrmSoftwareLimitPlusX, _
                             DsipFormat)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            If Not (objComPort Is Nothing) Then
                objComPort.Dispose()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Skips the check when the active control does not cause validation. Otherwise, a nonzero
    ''' InputCheck result for PRM4 on axis X keeps the user in the box.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitPlusX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmSoftwareLimitPlusX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM4", _
                               TxtPrmSoftwareLimitPlusX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the plus limit's GotFocus, using code PRM5. Because the format string depends on the
    ''' X pulse scale boxes, editing those changes how both limits are formatted the next time they
    ''' gain or lose focus.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitMinusX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmSoftwareLimitMinusX.GotFocus
        Dim objComPort As New ComPort
        Try
            Dim DsipFormat As String = objComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationX.Text, ",", "")) _
                                                                        , Double.Parse(Replace(TxtPrmPulseScaleDenominationX.Text, ",", "")))

            SetTextBoxGotFocus(TxtPrmSoftwareLimitMinusX)
            SetInputGuide("PRM5", _
                          "X")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmSoftwareLimitMinusX, _
                             DsipFormat)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' Released in Finally, as in the other position GotFocus handlers, even when the
            ' format string could not be built.
            objComPort.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reformats the minus limit for display once its value has passed
    ''' TxtPrmSoftwareLimitMinusX_Validating.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitMinusX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmSoftwareLimitMinusX.Validated
        Dim objComPort As New ComPort
        Try
            Dim DsipFormat As String = objComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationX.Text, ",", "")) _
                                                                        , Double.Parse(Replace(TxtPrmPulseScaleDenominationX.Text, ",", "")))

            SetTextBoxFormat(FocusMode.Lostfocus, _
                             TxtPrmSoftwareLimitMinusX, _
                             DsipFormat)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            If Not (objComPort Is Nothing) Then
                objComPort.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Guarded by the same CausesValidation test. PRM5 is the code also given to SetInputGuide when
    ''' this box gains focus, so guide and check describe one parameter.
    ''' </summary>
    Private Sub TxtPrmSoftwareLimitMinusX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmSoftwareLimitMinusX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM5", _
                               TxtPrmSoftwareLimitMinusX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Non-position parameters are formatted without a format string and pass an empty axis
    ''' argument to SetInputGuide, so they do not depend on the pulse scale boxes.
    ''' </summary>
    Private Sub TxtPrmEndPulseWidthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmEndPulseWidthX.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmEndPulseWidthX)
            SetInputGuide("PRM6", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmEndPulseWidthX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the position boxes, this box filters keys with the form's CheckKeyPress. A True
    ''' result discards the character.
    ''' </summary>
    Private Sub TxtPrmEndPulseWidthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmEndPulseWidthX.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try block here, so an exception from SetTextBoxFormat leaves this Validated
    ''' handler unhandled, unlike the guarded handlers around it.
    ''' </summary>
    Private Sub TxtPrmEndPulseWidthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmEndPulseWidthX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                        TxtPrmEndPulseWidthX)
    End Sub

    ''' <summary>
    ''' A nonzero InputCheck result for PRM6 cancels the focus change, which also prevents
    ''' TxtPrmEndPulseWidthX_Validated from running.
    ''' </summary>
    Private Sub TxtPrmEndPulseWidthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmEndPulseWidthX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM6", _
                               TxtPrmEndPulseWidthX.Text, _
                               "X")

            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Raised on every click, including clicks while the box already has focus. On the first click,
    ''' GotFocus has already removed the commas before this prompt appears.
    ''' </summary>
    Private Sub TxtPrmPulseScaleNumerationX_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtPrmPulseScaleNumerationX.MouseClick
        Dim objDialogResult As DialogResult
        ' The prompt text is looked up by number 822 in PoPUpJpnEngNameTable. The same number is
        ' used for the denominator box, so both pulse scale boxes show one shared prompt.
        Dim ItemMSG As String = PoPUpJpnEngNameTable.GetPopUpMsg(822)

        objDialogResult = MessageBox.Show(ItemMSG, gApplicationNameShort, MessageBoxButtons.OKCancel, MessageBoxIcon.None)

        ' Choosing Cancel moves focus to ConfigurationLabelUnitName. Choosing OK leaves focus in
        ' the pulse scale box for editing.
        If objDialogResult = System.Windows.Forms.DialogResult.Cancel Then
            ConfigurationLabelUnitName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Unlike most boxes, this handler calls neither SetTextBoxGotFocus nor SetTextBoxFormat. It
    ''' removes the commas itself so the raw number can be edited.
    ''' </summary>
    Private Sub TxtPrmPulseScaleNumerationX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPulseScaleNumerationX.GotFocus
        Try
            SetInputGuide("PRM7", "")

            ' For example, "12,800" becomes "12800". Empty text is left untouched.
            If Not TxtPrmPulseScaleNumerationX.Text = "" Then
                TxtPrmPulseScaleNumerationX.Text = TxtPrmPulseScaleNumerationX.Text.Replace(",", "")
            End If

            ' Assigning Text can move the caret, so it is set explicitly to the start with nothing
            ' selected.
            TxtPrmPulseScaleNumerationX.SelectionStart = 0
            TxtPrmPulseScaleNumerationX.SelectionLength = 0
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPulseScaleNumerationX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPulseScaleNumerationX.KeyPress
        Try
            ' Keys rejected by CheckKeyPress are dropped. This box's value is later parsed as the
            ' first argument of GetDispPositionFormat by every X position handler shown.
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Formats the accepted value with no format string. The X position handlers strip commas
    ''' before Double.Parse when they read this box.
    ''' </summary>
    Private Sub TxtPrmPulseScaleNumerationX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPulseScaleNumerationX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                        TxtPrmPulseScaleNumerationX)
    End Sub

    ''' <summary>
    ''' A value accepted here becomes the numerator that the X position boxes use for their format
    ''' string. With 1000 here and 10 in the denominator box, GetDispPositionFormat receives 1000.0
    ''' and 10.0.
    ''' </summary>
    Private Sub TxtPrmPulseScaleNumerationX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPulseScaleNumerationX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM7", _
                               TxtPrmPulseScaleNumerationX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same prompt as the numerator box: message 822 with OK and Cancel, where Cancel sends focus
    ''' to ConfigurationLabelUnitName.
    ''' </summary>
    Private Sub TxtPrmPulseScaleDenominationX_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtPrmPulseScaleDenominationX.MouseClick
        Dim objDialogResult As DialogResult
        Dim ItemMSG As String = PoPUpJpnEngNameTable.GetPopUpMsg(822)

        objDialogResult = MessageBox.Show(ItemMSG, gApplicationNameShort, MessageBoxButtons.OKCancel, MessageBoxIcon.None)

        If objDialogResult = System.Windows.Forms.DialogResult.Cancel Then
            ConfigurationLabelUnitName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Like the numerator box, this box skips SetTextBoxGotFocus. PRM8 selects its guide, and
    ''' commas are removed directly so the number can be edited.
    ''' </summary>
    Private Sub TxtPrmPulseScaleDenominationX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPulseScaleDenominationX.GotFocus
        Try
            SetInputGuide("PRM8", "")

            ' Only nonempty text is rewritten. "1,000" becomes "1000", which is also the form the
            ' X position handlers parse after their own Replace.
            If Not TxtPrmPulseScaleDenominationX.Text = "" Then
                TxtPrmPulseScaleDenominationX.Text = TxtPrmPulseScaleDenominationX.Text.Replace(",", "")
            End If

            ' Resets the caret to the start with no selection after the Text assignment above.
            TxtPrmPulseScaleDenominationX.SelectionStart = 0
            TxtPrmPulseScaleDenominationX.SelectionLength = 0
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPulseScaleDenominationX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPulseScaleDenominationX.KeyPress
        Try
            ' Keys rejected by CheckKeyPress are dropped, as in the numerator box.
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Formats the accepted denominator without a format string. The position handlers strip commas
    ''' from this box before parsing it.
    ''' </summary>
    Private Sub TxtPrmPulseScaleDenominationX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPulseScaleDenominationX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                        TxtPrmPulseScaleDenominationX)
    End Sub

    ''' <summary>
    ''' Checks the denominator with code PRM8. This value is the second argument of
    ''' GetDispPositionFormat for every X position handler shown.
    ''' </summary>
    Private Sub TxtPrmPulseScaleDenominationX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPulseScaleDenominationX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM8", _
                               TxtPrmPulseScaleDenominationX.Text, _
                               "X")

            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Encoder scale boxes use the common SetTextBoxGotFocus path and are not read by the position
    ''' handlers here, so changing them does not affect position formatting.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleNumerationX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmEncoderScaleNumerationX.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmEncoderScaleNumerationX)
            SetInputGuide("PRM9", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmEncoderScaleNumerationX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Keys rejected by CheckKeyPress are discarded before they reach the box.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleNumerationX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmEncoderScaleNumerationX.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the display format after the PRM9 check has passed.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleNumerationX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmEncoderScaleNumerationX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                         TxtPrmEncoderScaleNumerationX)
    End Sub

    ''' <summary>
    ''' A nonzero PRM9 result keeps focus in the encoder scale numerator box and suppresses its
    ''' Validated handler.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleNumerationX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmEncoderScaleNumerationX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM9", _
                               TxtPrmEncoderScaleNumerationX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same GotFocus sequence as the encoder scale numerator box, with code PRMA selecting the
    ''' guide.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleDenominationX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmEncoderScaleDenominationX.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmEncoderScaleDenominationX)
            SetInputGuide("PRMA", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmEncoderScaleDenominationX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmEncoderScaleDenominationX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmEncoderScaleDenominationX.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the display format after the PRMA check has passed.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleDenominationX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmEncoderScaleDenominationX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                         TxtPrmEncoderScaleDenominationX)
    End Sub

    ''' <summary>
    ''' Skipped when the active control does not cause validation. Otherwise, PRMA decides whether
    ''' focus may leave.
    ''' </summary>
    Private Sub TxtPrmEncoderScaleDenominationX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmEncoderScaleDenominationX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRMA", _
                               TxtPrmEncoderScaleDenominationX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Step-out differential follows the plain cycle: SetTextBoxGotFocus, then guide PRMB, then
    ''' Gotfocus formatting with no format string.
    ''' </summary>
    Private Sub TxtPrmStepOutDifferentialX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmStepOutDifferentialX.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmStepOutDifferentialX)
            SetInputGuide("PRMB", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmStepOutDifferentialX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmStepOutDifferentialX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmStepOutDifferentialX.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmStepOutDifferentialX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmStepOutDifferentialX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                         TxtPrmStepOutDifferentialX)
    End Sub

    ''' <summary>
    ''' A nonzero PRMB result cancels the focus change, so TxtPrmStepOutDifferentialX_Validated does
    ''' not run on that text.
    ''' </summary>
    Private Sub TxtPrmStepOutDifferentialX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmStepOutDifferentialX.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRMB", _
                               TxtPrmStepOutDifferentialX.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' The Y post timers use codes PRM0 to PRM2, below the PRM3 to PRMB used by the X boxes above.
    ''' Their guide is shown with an empty axis argument.
    ''' </summary>
    Private Sub TxtPrmPostTimer1Y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPostTimer1Y.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmPostTimer1Y)
            SetInputGuide("PRM0", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                         TxtPrmPostTimer1Y)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer1Y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPostTimer1Y.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer1Y_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPostTimer1Y.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
             TxtPrmPostTimer1Y)
    End Sub

    ''' <summary>
    ''' The check uses PRM0, the same code passed to SetInputGuide in TxtPrmPostTimer1Y_GotFocus.
    ''' </summary>
    Private Sub TxtPrmPostTimer1Y_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPostTimer1Y.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM0", _
                               TxtPrmPostTimer1Y.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Second post timer, code PRM1, following the same GotFocus order as the first.
    ''' </summary>
    Private Sub TxtPrmPostTimer2Y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPostTimer2Y.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmPostTimer2Y)
            SetInputGuide("PRM1", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                         TxtPrmPostTimer2Y)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer2Y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPostTimer2Y.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer2Y_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPostTimer2Y.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
                     TxtPrmPostTimer2Y)
    End Sub

    ''' <summary>
    ''' A nonzero PRM1 result keeps focus in TxtPrmPostTimer2Y.
    ''' </summary>
    Private Sub TxtPrmPostTimer2Y_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPostTimer2Y.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM1", _
                               TxtPrmPostTimer2Y.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Third post timer, code PRM2, following the same GotFocus order.
    ''' </summary>
    Private Sub TxtPrmPostTimer3Y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPostTimer3Y.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmPostTimer3Y)
            SetInputGuide("PRM2", "")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                         TxtPrmPostTimer3Y)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer3Y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPostTimer3Y.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer3Y_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmPostTimer3Y.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, _
             TxtPrmPostTimer3Y)
    End Sub

    ''' <summary>
    ''' A nonzero PRM2 result keeps focus in TxtPrmPostTimer3Y and prevents its Validated
    ''' formatting.
    ''' </summary>
    Private Sub TxtPrmPostTimer3Y_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPostTimer3Y.Validating
        Dim checkResult As Integer
        Try
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            checkResult = InputCheck("PRM2", _
                               TxtPrmPostTimer3Y.Text, _
                               "X")
            If Not (checkResult = 0) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Y counterpart of the position GotFocus handlers. The format string comes from the Y pulse
    ''' scale boxes, and SetInputGuide receives PRM3 with axis Y.
    ''' </summary>
    Private Sub TxtPrmHomeSearchOffsetY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrmHomeSearchOffsetY.GotFocus
        Dim objComPort As New ComPort
        Try
            ' For example, Y pulse scale texts "2,500" and "5" become 2500.0 and 5.0. Unparseable
            ' text throws before any guide or formatting is applied.
            Dim DsipFormat As String = objComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationY.Text, ",", "")) _
                                                                      , Double.Parse(Replace(TxtPrmPulseScaleDenominationY.Text, ",", "")))

            SetTextBoxGotFocus(TxtPrmHomeSearchOffsetY)
            SetInputGuide("PRM3", _
                          "Y")
            SetTextBoxFormat(FocusMode.Gotfocus, _
                             TxtPrmHomeSearchOffsetY, _
                             DsipFormat)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' Disposed in Finally, as in the X position handlers, even when parsing fails.
            objComPort.Dispose()
        End Try
    End Sub

End Class
