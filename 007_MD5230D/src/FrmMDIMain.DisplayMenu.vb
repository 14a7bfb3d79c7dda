' Handles the main window's menu commands: a confirmed shipment-state command sent over the serial
' port, opening or re-focusing the program, I/O signal and encoder-scale windows, and choosing the
' position unit shown for the X and Y axes. The handlers share state held elsewhere: the
' jog-status form mFrmJogStatus, shared form fields on FrmJogStatus that each keep one live
' window, gOperationManagement for the chosen units, and gSerialPort for outgoing commands. A unit
' choice flows from the menu check marks to the jog-status labels, then to gOperationManagement,
' then to the configuration form, which is created on demand if it is absent or closed. Errors
' raised inside each handler's Try block are written to the console and shown in an error box
' tagged with the class and handler name, so they do not escape the click event.
Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form

#Region " Declare "

#End Region

#Region " Method "

#Region " Menu "

    ''' <summary>
    ''' Asks the user to confirm, then resets the CPG mode flag and sends a CPG command for axis X;
    ''' the X program-commands empty flag is set only after a reported successful send.
    ''' </summary>
    Private Sub TsmiShipmentState_Click(sender As Object, e As EventArgs) Handles TsmiShipmentState.Click
        ' Created before the Try so the Finally block can see it and drop the reference on every
        ' exit path.
        Dim mCreateCommand As ICreateCommandCommunication = New CreateCommand
        Try
            'Display Clear
            ClearDispMessage(mFrmJogStatus.LblErrorCode, mFrmJogStatus.LblErrorMessage, mFrmJogStatus.TmrError)

            ' The jog-status error code and message are cleared before this prompt, so they stay
            ' cleared even if the user cancels; the prompt text is popup message number 812 from
            ' the message table.
            Dim msgText As String = PoPUpJpnEngNameTable.GetPopUpMsg(812)
            Dim dr As DialogResult = MessageBox.Show(msgText, gApplicationNameShort, MessageBoxButtons.OKCancel, MessageBoxIcon.None)
            ' Cancel returns before the mode flag changes or anything is sent; with OK/Cancel
            ' buttons, closing the box with Esc or the close button also returns Cancel.
            If dr = DialogResult.Cancel Then Exit Sub

            'CPG Mode flag
            CmdCommCPG_Mode = 0

            'CPG X
            Dim cmdvValue As SharedEnum.CommandValues
            Dim cmd As String
            Dim cmdResult As Boolean

            ' CmdCommCPG_Mode has already been reset to 0 at this point; the command is described
            ' field by field: name "CPG", first axis "X", and "0" for NoParam1.
            cmdvValue.Command = "CPG"
            cmdvValue.Axis1 = "X"
            cmdvValue.NoParam1 = "0"

            ' CreateCommandCommunication turns the filled fields into the text string that goes
            ' out on the port.
            cmd = mCreateCommand.CreateCommandCommunication(cmdvValue)
            ' The outgoing text is echoed to the console with a "Send:" prefix before sending, so
            ' it is logged even when the send fails.
            Console.WriteLine("Send:" & cmd)
            ' SendCommand reports the outcome on gSerialPort as a Boolean; False leaves the X
            ' empty flag untouched.
            cmdResult = ComPort.SendCommand(gSerialPort, cmd)

            ' This line runs only when building and sending did not throw and the send reported
            ' success. An exception jumps to Catch and leaves this flag as it was.
            If cmdResult Then gProgramCommandsX_EmptyFlag = True

        Catch ex As Exception
            ' The console entry reads message, space, then class and handler, e.g.
            ' "FrmMDIMain::TsmiShipmentState_Click"; GetCurrentMethod names the running handler,
            ' so the identical catch blocks below tag themselves correctly without edits.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            ' The user sees the same text, with a line break between the message and the
            ' class::handler tag.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' Runs after Cancel, after a send, or after a caught exception; it only clears this
            ' local reference to the command builder.
            If mCreateCommand IsNot Nothing Then
                mCreateCommand = Nothing
            End If
        End Try
    End Sub


#Region " Program "
    ''' <summary>
    ''' Opens a new program window only when the current one is not visible; a visible window is
    ''' left as it is and is not brought to the front.
    ''' </summary>
    Private Sub TsmiProgram_Click(sender As Object, e As EventArgs) Handles TsmiProgram.Click
        Dim childForm As Form() = MdiChildren
        Try
            ' Visible is False both for an instance never shown and for one that was closed; the
            ' field must already refer to a form object here, since Visible is read before any new
            ' one is made.
            If mFrmProgram.Visible = False Then
                ' A fresh FrmProgram replaces the field and receives the jog-status form; the next
                ' line hands the same instance back, so each form holds the other.
                mFrmProgram = New FrmProgram(mFrmJogStatus)
                mFrmJogStatus.PFrmProgram = mFrmProgram
                mFrmProgram.Moveable = True
                ' Placed flush against the main window's right edge at the same top: with the main
                ' form at Left 200 and width 900, the program window's Left becomes 1100.
                mFrmProgram.Top = Me.Top
                mFrmProgram.Left = Me.Left + Me.Size.Width
                ' The button-info save below runs only after Show, once the new form's Load has
                ' been raised.
                mFrmProgram.Show()
                'JogStatus_ButtonInfo Save 
                mFrmProgram.JogStatus_ButtonInfoSave()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

#End Region
#Region " IO Signal Status"
    ''' <summary>
    ''' Keeps one I/O signal status window in a shared field of FrmJogStatus: a new one opens when
    ''' none exists or the last was closed, otherwise the open one gets focus.
    ''' </summary>
    Private Sub TsmiInputOutput_Click(sender As Object, e As EventArgs) Handles TsmiInputOutput.Click
        Try
            ' IsDisposed covers a window the user closed, because the field still holds the closed
            ' object rather than Nothing.
            If (FrmJogStatus.mFrmIoSignalStatus Is Nothing OrElse FrmJogStatus.mFrmIoSignalStatus.IsDisposed) Then
                Dim ioForm As New FrmIoSignalStatus
                ' Unit id comes from gUnit at gUnitIndex and the name from the destination combo's
                ' current text; both are set only when a new window is created.
                ioForm.UnitId = gUnit(gUnitIndex).Id
                ioForm.UnitName = mFrmJogStatus.CmbDestination.Text
                FrmJogStatus.mFrmIoSignalStatus = ioForm
                FrmJogStatus.mFrmIoSignalStatus.Show()
            Else
                ' Focus only; the open window's unit id and name are not passed again.
                FrmJogStatus.mFrmIoSignalStatus.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The encoder-scale window follows the same single-instance rule as the I/O window and
    ''' receives both the program form and the jog-status form.
    ''' </summary>
    Private Sub TsmiEncoderScale_Click(sender As Object, e As EventArgs) Handles TsmiEncoderScale.Click
        Try

            If (FrmJogStatus.mfrmShowEncoderScale Is Nothing OrElse FrmJogStatus.mfrmShowEncoderScale.IsDisposed) Then
                ' The program form passed is whatever mFrmProgram holds at this moment.
                FrmJogStatus.mfrmShowEncoderScale = New FrmShowEncoderScale(mFrmProgram, mFrmJogStatus)
                FrmJogStatus.mfrmShowEncoderScale.UnitName = mFrmJogStatus.CmbDestination.Text
                FrmJogStatus.mfrmShowEncoderScale.Show()
                ' Position is set after Show, offset from the main window: with the main form at
                ' Top 100 and Left 300, the window lands at Top 350, Left 320.
                FrmJogStatus.mfrmShowEncoderScale.Top = Me.Top + 250
                FrmJogStatus.mfrmShowEncoderScale.Left = Me.Left + 20
            Else
                FrmJogStatus.mfrmShowEncoderScale.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Common "

    ''' <summary>
    ''' Sets the X-axis position unit to pulse; the other X unit handlers below repeat these steps
    ''' and differ only in the unit text.
    ''' </summary>
    Private Sub TsmiPulse_Click(sender As Object, e As EventArgs) Handles TsmiPulse.Click
        Try
            ' The X unit items act as a radio group kept by hand: each handler checks its own item
            ' and clears the other X items.
            TsmiPulse.Checked = True
            TsmiMm.Checked = False
            TsmiUm.Checked = False
            TsmiInch.Checked = False
            TsmiDeg.Checked = False

            ' Both X scale labels show the unit in brackets, while gOperationManagement gets the
            ' bare word, e.g. "[pulse]" on screen and "pulse" stored.
            mFrmJogStatus.LblAxisScaleDriveStatus.Text = "[pulse]"
            mFrmJogStatus.LblAxisScaleJog.Text = "[pulse]"
            gOperationManagement.PositionUnit = "pulse"

            ' Created here without being shown if absent or closed, so the configuration form
            ' holds the current unit even when nobody has opened it.
            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            ' The configuration form receives the bracketed label text, not the bare word stored
            ' in gOperationManagement.
            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text
            ' Inputs are reloaded and reformatted only while the form is on screen; a hidden
            ' instance just keeps the new unit.
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If

            ' Called whether or not the configuration form is visible.
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the pulse handler, with the X unit set to mm.
    ''' </summary>
    Private Sub TsmiMm_Click(sender As Object, e As EventArgs) Handles TsmiMm.Click
        Try
            TsmiPulse.Checked = False
            TsmiMm.Checked = True
            TsmiUm.Checked = False
            TsmiInch.Checked = False
            TsmiDeg.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatus.Text = "[mm]"
            mFrmJogStatus.LblAxisScaleJog.Text = "[mm]"
            gOperationManagement.PositionUnit = "mm"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If

            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the pulse handler, with the X unit set to um.
    ''' </summary>
    Private Sub TsmiUm_Click(sender As Object, e As EventArgs) Handles TsmiUm.Click
        Try
            TsmiPulse.Checked = False
            TsmiMm.Checked = False
            TsmiUm.Checked = True
            TsmiInch.Checked = False
            TsmiDeg.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatus.Text = "[um]"
            mFrmJogStatus.LblAxisScaleJog.Text = "[um]"
            gOperationManagement.PositionUnit = "um"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If

            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the pulse handler, with the X unit set to inch.
    ''' </summary>
    Private Sub TsmiInch_Click(sender As Object, e As EventArgs) Handles TsmiInch.Click
        Try
            TsmiPulse.Checked = False
            TsmiMm.Checked = False
            TsmiUm.Checked = False
            TsmiInch.Checked = True
            TsmiDeg.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatus.Text = "[inch]"
            mFrmJogStatus.LblAxisScaleJog.Text = "[inch]"
            gOperationManagement.PositionUnit = "inch"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the pulse handler, with the X unit set to deg.
    ''' </summary>
    Private Sub TsmiDeg_Click(sender As Object, e As EventArgs) Handles TsmiDeg.Click
        Try
            TsmiPulse.Checked = False
            TsmiMm.Checked = False
            TsmiUm.Checked = False
            TsmiInch.Checked = False
            TsmiDeg.Checked = True

            mFrmJogStatus.LblAxisScaleDriveStatus.Text = "[deg]"
            mFrmJogStatus.LblAxisScaleJog.Text = "[deg]"
            gOperationManagement.PositionUnit = "deg"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Y-axis counterpart of the pulse handler: it changes only the Y items, the Y labels and
    ''' PositionUnitY, and leaves the X unit as it was.
    ''' </summary>
    Private Sub TsmiPulseY_Click(sender As Object, e As EventArgs) Handles TsmiPulseY.Click
        Try

            ' Only the Y items form this group, so the X check marks are not touched.
            TsmiPulseY.Checked = True
            TsmiMmY.Checked = False
            TsmiUmY.Checked = False
            TsmiInchY.Checked = False
            TsmiDegY.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatusY.Text = "[pulse]"
            mFrmJogStatus.LblAxisScaleJogY.Text = "[pulse]"
            gOperationManagement.PositionUnitY = "pulse"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            ' The unit goes to PositionUnitY on the configuration form, but the reload and the
            ' final unit-display call are the same ones the X handlers use.
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If

            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the Y pulse handler, with the Y unit set to mm.
    ''' </summary>
    Private Sub TsmiMmY_Click(sender As Object, e As EventArgs) Handles TsmiMmY.Click
        Try
            TsmiPulseY.Checked = False
            TsmiMmY.Checked = True
            TsmiUmY.Checked = False
            TsmiInchY.Checked = False
            TsmiDegY.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatusY.Text = "[mm]"
            mFrmJogStatus.LblAxisScaleJogY.Text = "[mm]"
            gOperationManagement.PositionUnitY = "mm"


            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the Y pulse handler, with the Y unit set to um.
    ''' </summary>
    Private Sub TsmiUmY_Click(sender As Object, e As EventArgs) Handles TsmiUmY.Click
        Try
            TsmiPulseY.Checked = False
            TsmiMmY.Checked = False
            TsmiUmY.Checked = True
            TsmiInchY.Checked = False
            TsmiDegY.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatusY.Text = "[um]"
            mFrmJogStatus.LblAxisScaleJogY.Text = "[um]"
            gOperationManagement.PositionUnitY = "um"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the Y pulse handler, with the Y unit set to inch.
    ''' </summary>
    Private Sub TsmiInchY_Click(sender As Object, e As EventArgs) Handles TsmiInchY.Click
        Try
            TsmiPulseY.Checked = False
            TsmiMmY.Checked = False
            TsmiUmY.Checked = False
            TsmiInchY.Checked = True
            TsmiDegY.Checked = False

            mFrmJogStatus.LblAxisScaleDriveStatusY.Text = "[inch]"
            mFrmJogStatus.LblAxisScaleJogY.Text = "[inch]"
            gOperationManagement.PositionUnitY = "inch"

            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            If FrmJogStatus.mFrmConfiguration IsNot Nothing AndAlso Not FrmJogStatus.mFrmConfiguration.IsDisposed Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name())
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name(), gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

#End Region

#End Region

End Class
