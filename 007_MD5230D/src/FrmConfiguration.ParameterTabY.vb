Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH OFFSET (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchOffsetY_Validated(sender As Object, e As EventArgs) Handles TxtPrmHomeSearchOffsetY.Validated

        ' Created before Try, so Finally always has an instance to dispose. One ComPort lives per
        ' event and is used only to compute the display format.
        Dim ComPort As New ComPort

        Try
            ' The display format comes from the Y-axis pulse scale boxes. Commas are stripped
            ' first because accepted values are shown with digit grouping, e.g. "1,000" parses as
            ' 1000. If a scale box is empty or not numeric, Double.Parse throws and the Catch
            ' runs. The box then keeps its text exactly as typed, with no mode 2 formatting.
            Dim strDispFmt As String = ComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationY.Text, ",", "")), Double.Parse(Replace(TxtPrmPulseScaleDenominationY.Text, ",", "")))

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchOffsetY, strDispFmt)

        Catch ex As Exception
            ' Failures are only written to the console with the handler name. The operator sees no
            ' message and the event completes normally.
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        Finally
            If ComPort IsNot Nothing Then ComPort.Dispose()
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH OFFSET (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchOffsetY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmHomeSearchOffsetY.Validating

        ' Validating runs before Validated. Setting e.Cancel keeps focus in the box and suppresses
        ' Validated, so the mode 2 format is applied only to values InputCheck accepted.
        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                ' This leaves e.Cancel False, so focus moves on with the value unchecked. It
                ' happens when the control taking focus has CausesValidation set to False.
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM3", TxtPrmHomeSearchOffsetY.Text, "Y")
            ' InputCheck returns 0 for an accepted value. Any other result cancels, and the
            ' operator cannot leave the box until the text passes or focus goes to a control that
            ' skips validation.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            ' If anything above throws, including a Nothing ActiveControl, e.Cancel stays False
            ' and the value is accepted without a check.
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT PLUS (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitPlusY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmSoftwareLimitPlusY.GotFocus

        ' Assigned before Try, so the unconditional Dispose in Finally always has an instance.
        Dim ComPort As New ComPort

        Try

            ' This parse runs before SetTextBoxGotFocus and SetInputGuide. If a Y pulse scale box
            ' is empty or invalid, the exception skips restoring the box, showing the PRM4 guide
            ' and applying the mode 1 format.
            Dim strDispFmt As String = ComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationY.Text, ",", "")), Double.Parse(Replace(TxtPrmPulseScaleDenominationY.Text, ",", "")))

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmSoftwareLimitPlusY)

            ' Input guide
            SetInputGuide("PRM4", "Y")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmSoftwareLimitPlusY, strDispFmt)

        Catch ex As Exception
            ' Only logged to the console. The box is left in whatever state it had when the
            ' exception occurred.
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name())
        Finally
            ' ComPort cannot be Nothing here because New completed before Try was entered.
            ComPort.Dispose()
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT PLUS (Y) TextChanged event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitPlusY_TextChanged(sender As Object, e As EventArgs) Handles TxtPrmSoftwareLimitPlusY.TextChanged

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT PLUS (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitPlusY_Validated(sender As Object, e As EventArgs) Handles TxtPrmSoftwareLimitPlusY.Validated

        Dim ComPort As New ComPort

        Try

            ' Recomputed from the Y pulse scale on every accept, so a changed scale shows up here
            ' the next time this box is validated. Empty or non-numeric scale text throws and
            ' skips the mode 2 format.
            Dim strDispFmt As String = ComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationY.Text, ",", "")), Double.Parse(Replace(TxtPrmPulseScaleDenominationY.Text, ",", "")))

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmSoftwareLimitPlusY, strDispFmt)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name())
        Finally
            If ComPort IsNot Nothing Then ComPort.Dispose()
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT PLUS (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitPlusY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmSoftwareLimitPlusY.Validating

        ' A cancel here keeps focus in the box and prevents Validated from reformatting it.
        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM4", TxtPrmSoftwareLimitPlusY.Text, "Y")
            ' A nonzero result from InputCheck rejects the value and holds focus in this box.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT MINUS (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitMinusY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmSoftwareLimitMinusY.GotFocus

        ' Assigned before Try so Finally can dispose it without a Nothing check.
        Dim ComPort As New ComPort

        Try

            ' As for the plus limit, this parse runs first. A bad Y pulse scale value skips the
            ' restore, the PRM5 guide and the mode 1 format.
            Dim strDispFmt As String = ComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationY.Text, ",", "")), Double.Parse(Replace(TxtPrmPulseScaleDenominationY.Text, ",", "")))

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmSoftwareLimitMinusY)

            ' Input guide
            SetInputGuide("PRM5", "Y")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmSoftwareLimitMinusY, strDispFmt)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        Finally
            ComPort.Dispose()
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT MINUS (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitMinusY_Validated(sender As Object, e As EventArgs) Handles TxtPrmSoftwareLimitMinusY.Validated

        Dim ComPort As New ComPort

        Try

            ' Empty or non-numeric Y pulse scale text makes this throw, and the accepted value
            ' then stays unformatted.
            Dim strDispFmt As String = ComPort.GetDispPositionFormat(Double.Parse(Replace(TxtPrmPulseScaleNumerationY.Text, ",", "")), Double.Parse(Replace(TxtPrmPulseScaleDenominationY.Text, ",", "")))

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmSoftwareLimitMinusY, strDispFmt)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        Finally
            If ComPort IsNot Nothing Then ComPort.Dispose()
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   SOFTWARE LIMIT MINUS (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmSoftwareLimitMinusY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmSoftwareLimitMinusY.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM5", TxtPrmSoftwareLimitMinusY.Text, "Y")
            ' Rejection keeps focus here, so Validated and its reformat do not run.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   END PULSE WIDTH (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmEndPulseWidthY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmEndPulseWidthY.GotFocus

        ' This value does not depend on the pulse scale, so no ComPort is created and
        ' SetTextBoxFormat is called without a format string.
        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmEndPulseWidthY)

            ' Input guide
            SetInputGuide("PRM6", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEndPulseWidthY)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   END PULSE WIDTH (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmEndPulseWidthY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmEndPulseWidthY.KeyPress

        ' CheckKeyPress returns True for keys to block. e.Handled = True drops the character
        ' before it reaches the text. Pasted text does not pass through KeyPress, so Validating
        ' still checks the whole value. If CheckKeyPress throws, the key is let through.
        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   END PULSE WIDTH (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmEndPulseWidthY_Validated(sender As Object, e As EventArgs) Handles TxtPrmEndPulseWidthY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEndPulseWidthY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   END PULSE WIDTH (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmEndPulseWidthY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmEndPulseWidthY.Validating

        ' e.Cancel set here stops Validated, so the mode 2 format only ever sees accepted text.
        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM6", TxtPrmEndPulseWidthY.Text, "X")
            ' Any nonzero InputCheck result keeps the operator in this box.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE NUMERATION (Y) MouseClick event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleNumerationY_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TxtPrmPulseScaleNumerationY.MouseClick

        ' MouseClick is raised on every click, not just the first one that gives focus. The prompt
        ' therefore appears each time the operator clicks inside this box.
        Dim result As Integer

        Dim strPoPUp As String

        ' Get a pop up message
        strPoPUp = PoPUpJpnEngNameTable.GetPopUpMsg(822)

        ' PoP up a message
        result = MessageBox.Show(strPoPUp, Globals.gApplicationNameShort, MessageBoxButtons.OKCancel, MessageBoxIcon.None)

        ' On Cancel, focus is sent to ConfigurationLabelUnitName. On OK, the box keeps focus for
        ' editing.
        If result = DialogResult.Cancel Then
            ConfigurationLabelUnitName.Focus()
        End If

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE NUMERATION (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleNumerationY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmPulseScaleNumerationY.GotFocus

        ' Unlike most boxes, this one does not call SetTextBoxGotFocus or the mode 1 format on
        ' focus. It strips the commas itself.
        Try

            ' Input guide
            SetInputGuide("PRM7", "")

            ' Remove the comma
            If TxtPrmPulseScaleNumerationY.Text <> "" Then
                ' The box holds ungrouped digits while being edited, e.g. "10,000" becomes
                ' "10000". Empty text is left as it is.
                TxtPrmPulseScaleNumerationY.Text = TxtPrmPulseScaleNumerationY.Text.Replace(",", "")
            End If

            ' Text box start position
            TxtPrmPulseScaleNumerationY.SelectionStart = 0

            ' Text box selection length
            TxtPrmPulseScaleNumerationY.SelectionLength = 0

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE NUMERATION (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleNumerationY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmPulseScaleNumerationY.KeyPress

        ' Blocked keys are dropped through e.Handled. A pasted value still reaches Validating
        ' unfiltered.
        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE NUMERATION (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleNumerationY_Validated(sender As Object, e As EventArgs) Handles TxtPrmPulseScaleNumerationY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPulseScaleNumerationY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE NUMERATION (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleNumerationY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPulseScaleNumerationY.Validating

        ' Cancelling here keeps focus in the box and stops the mode 2 reformat.
        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM7", TxtPrmPulseScaleNumerationY.Text, "X")
            ' The position boxes parse this value to build their display format, so only text
            ' InputCheck accepts should be allowed through.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE DENOMINATION (Y) MouseClick event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleDenominationY_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TxtPrmPulseScaleDenominationY.MouseClick

        ' The same prompt as the numerator box, shown on every click.
        Dim result As Integer

        Dim strPoPUp As String

        ' Get a pop up message
        strPoPUp = PoPUpJpnEngNameTable.GetPopUpMsg(822)

        ' PoP up a message
        result = MessageBox.Show(strPoPUp, Globals.gApplicationNameShort, MessageBoxButtons.OKCancel, MessageBoxIcon.None)

        ' Cancel moves focus to ConfigurationLabelUnitName. OK keeps focus in the box for editing.
        If result = DialogResult.Cancel Then
            ConfigurationLabelUnitName.Focus()
        End If

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE DENOMINATION (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleDenominationY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmPulseScaleDenominationY.GotFocus

        ' Commas are removed directly here instead of through SetTextBoxGotFocus and the mode 1
        ' format.
        Try

            ' Input guide
            SetInputGuide("PRM8", "")

            ' Remove the comma
            If TxtPrmPulseScaleDenominationY.Text <> "" Then
                ' Leaves plain digits for editing, e.g. "2,500" becomes "2500". Empty text is
                ' skipped.
                TxtPrmPulseScaleDenominationY.Text = TxtPrmPulseScaleDenominationY.Text.Replace(",", "")
            End If

            ' Text box start position
            TxtPrmPulseScaleDenominationY.SelectionStart = 0

            ' Text box selection length
            TxtPrmPulseScaleDenominationY.SelectionLength = 0

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE DENOMINATION (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleDenominationY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmPulseScaleDenominationY.KeyPress

        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE DENOMINATION (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleDenominationY_Validated(sender As Object, e As EventArgs) Handles TxtPrmPulseScaleDenominationY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPulseScaleDenominationY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   PULSE SCALE DENOMINATION (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmPulseScaleDenominationY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPulseScaleDenominationY.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM8", TxtPrmPulseScaleDenominationY.Text, "X")
            ' The position boxes divide by nothing here themselves. They pass this text to
            ' GetDispPositionFormat, so an accepted value must parse as a Double.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE NUMERATION (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleNumerationY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmEncoderScaleNumerationY.GotFocus

        ' The encoder scale does not affect any display format shown here, so SetTextBoxFormat is
        ' called without a format string.
        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmEncoderScaleNumerationY)

            ' Input guide
            SetInputGuide("PRM9", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEncoderScaleNumerationY)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE NUMERATION (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleNumerationY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmEncoderScaleNumerationY.KeyPress

        ' A key blocked here never reaches the text. An exception lets the key through.
        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE NUMERATION (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleNumerationY_Validated(sender As Object, e As EventArgs) Handles TxtPrmEncoderScaleNumerationY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEncoderScaleNumerationY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE NUMERATION (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleNumerationY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmEncoderScaleNumerationY.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRM9", TxtPrmEncoderScaleNumerationY.Text, "X")
            ' Nonzero means rejected, and focus stays until the value passes.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE DENOMINATION (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleDenominationY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmEncoderScaleDenominationY.GotFocus

        ' The same focus sequence as the encoder numerator: restore, PRMA guide, then mode 1
        ' format.
        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmEncoderScaleDenominationY)

            ' Input guide
            SetInputGuide("PRMA", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEncoderScaleDenominationY)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE DENOMINATION (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleDenominationY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmEncoderScaleDenominationY.KeyPress

        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE DENOMINATION (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleDenominationY_Validated(sender As Object, e As EventArgs) Handles TxtPrmEncoderScaleDenominationY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmEncoderScaleDenominationY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   ENCODER SCALE DENOMINATION (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmEncoderScaleDenominationY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmEncoderScaleDenominationY.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRMA", TxtPrmEncoderScaleDenominationY.Text, "X")
            ' Rejection keeps focus here, so Validated does not reformat the value.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   STEPOUT DIFFERENTIAL (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmStepOutDifferentialY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmStepOutDifferentialY.GotFocus

        ' SetTextBoxGotFocus runs before the mode 1 format so the format is applied to the
        ' restored text.
        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmStepOutDifferentialY)

            ' Input guide
            SetInputGuide("PRMB", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmStepOutDifferentialY)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   STEPOUT DIFFERENTIAL (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmStepOutDifferentialY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmStepOutDifferentialY.KeyPress

        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   STEPOUT DIFFERENTIAL (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmStepOutDifferentialY_Validated(sender As Object, e As EventArgs) Handles TxtPrmStepOutDifferentialY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmStepOutDifferentialY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   STEPOUT DIFFERENTIAL (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmStepOutDifferentialY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmStepOutDifferentialY.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRMB", TxtPrmStepOutDifferentialY.Text, "X")
            ' A nonzero InputCheck result holds focus in the box.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (X) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedX_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmHomeSearchLowSpeedX.GotFocus

        ' The guide and the check both use key PRMC. Keep the two keys matching if either one
        ' changes.
        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmHomeSearchLowSpeedX)

            ' Input guide
            SetInputGuide("PRMC", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmHomeSearchLowSpeedX)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (X) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmHomeSearchLowSpeedX.KeyPress

        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (X) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedX_Validated(sender As Object, e As EventArgs) Handles TxtPrmHomeSearchLowSpeedX.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchLowSpeedX)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (X) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedX_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmHomeSearchLowSpeedX.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRMC", TxtPrmHomeSearchLowSpeedX.Text, "X")
            ' Rejected values keep focus here and are never passed to the mode 2 format.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (Y) GotFocus event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedY_GotFocus(sender As Object, e As EventArgs) Handles TxtPrmHomeSearchLowSpeedY.GotFocus

        ' This Y box shares the PRMC key with the X box, so both axes show the same guide and go
        ' through the same check.
        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtPrmHomeSearchLowSpeedY)

            ' Input guide
            SetInputGuide("PRMC", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmHomeSearchLowSpeedY)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (Y) KeyPress event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrmHomeSearchLowSpeedY.KeyPress

        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (Y) value validated event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedY_Validated(sender As Object, e As EventArgs) Handles TxtPrmHomeSearchLowSpeedY.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmHomeSearchLowSpeedY)

    End Sub

    '***********************************************************************
    '*
    '*  COMMENTS:   HOME SEARCH LOW SPEED (Y) value validating event
    '*
    '***********************************************************************
    Private Sub TxtPrmHomeSearchLowSpeedY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmHomeSearchLowSpeedY.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("PRMC", TxtPrmHomeSearchLowSpeedY.Text, "X")
            ' The same key and axis argument as the X box, so the X and Y low speeds accept the
            ' same values.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    ''' <summary>
    ''' SP10 is used for both the input guide and InputCheck. The two must stay the same key.
    ''' </summary>
    Private Sub TxtSpd1SplitLengthX_GotFocus(sender As Object, e As EventArgs) Handles TxtSpd1SplitLengthX.GotFocus

        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtSpd1SplitLengthX)

            ' Input guide
            SetInputGuide("SP10", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd1SplitLengthX)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    Private Sub TxtSpd1SplitLengthX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSpd1SplitLengthX.KeyPress

        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    Private Sub TxtSpd1SplitLengthX_TextChanged(sender As Object, e As EventArgs) Handles TxtSpd1SplitLengthX.TextChanged

    End Sub

    ''' <summary>
    ''' Validated is raised only when Validating did not cancel, so this formats accepted text only.
    ''' It has no Try, so an exception from SetTextBoxFormat leaves the handler.
    ''' </summary>
    Private Sub TxtSpd1SplitLengthX_Validated(sender As Object, e As EventArgs) Handles TxtSpd1SplitLengthX.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1SplitLengthX)

    End Sub

    Private Sub TxtSpd1SplitLengthX_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSpd1SplitLengthX.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                ' This skips the check and leaves e.Cancel False when the control taking focus
                ' does not cause validation.
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("SP10", TxtSpd1SplitLengthX.Text, "X")
            ' A nonzero result cancels, and focus stays until the split length passes.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    ''' <summary>
    ''' SP11 drives both the guide here and the check in Validating.
    ''' </summary>
    Private Sub TxtSpd1PulseWidthX_GotFocus(sender As Object, e As EventArgs) Handles TxtSpd1PulseWidthX.GotFocus

        Try

            ' Restore the text box to the state before losing the focus
            SetTextBoxGotFocus(TxtSpd1PulseWidthX)

            ' Input guide
            SetInputGuide("SP11", "")

            ' Set the text box format
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd1PulseWidthX)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    Private Sub TxtSpd1PulseWidthX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSpd1PulseWidthX.KeyPress

        ' A blocked key is swallowed by e.Handled. Pasted text is still checked in Validating.
        Try
            ' Input data check
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

    Private Sub TxtSpd1PulseWidthX_TextChanged(sender As Object, e As EventArgs) Handles TxtSpd1PulseWidthX.TextChanged

    End Sub

    ''' <summary>
    ''' Formatting runs only after Validating accepted the value. Rejected text never gets here.
    ''' </summary>
    Private Sub TxtSpd1PulseWidthX_Validated(sender As Object, e As EventArgs) Handles TxtSpd1PulseWidthX.Validated

        ' Set the text box format
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseWidthX)

    End Sub

    Private Sub TxtSpd1PulseWidthX_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSpd1PulseWidthX.Validating

        Try

            ' Do this procedure only when the Kill Focus button is clicked
            If Not Me.ActiveControl.CausesValidation Then
                Exit Sub
            End If

            Dim IntCheck As Integer

            ' Input data check
            IntCheck = InputCheck("SP11", TxtSpd1PulseWidthX.Text, "X")
            ' A rejected pulse width keeps the operator in this box.
            If IntCheck <> 0 Then e.Cancel = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name())
        End Try

    End Sub

End Class
