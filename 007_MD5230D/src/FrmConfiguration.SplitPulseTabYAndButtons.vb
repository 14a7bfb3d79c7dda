' Handles input on the configuration form for the Y-axis split-length, pulse-width and pulse-count
' boxes of speed settings 2 to 4, and for the unit-name download, scale-calculation, Apply and
' Cancel buttons. Each text box goes through GotFocus, KeyPress, Validating and then Validated.
' The handlers call the shared helpers SetTextBoxGotFocus, SetInputGuide, SetTextBoxFormat,
' CheckKeyPress and InputCheck, passing one item code string so that the input guide and the range
' check refer to the same item. The pulse-scale and encoder-scale calculation windows live in the
' fields mFrmPulseScaleCalculation and mFrmEncoderScaleCalculation. Every method here that touches
' them first recreates a window when it is Nothing or disposed. Apply compares the edited scale
' text with the stored Prm values to set the global edit flags, then calls SetSaveParameters, and
' only after that runs the follow-up scale management routines.
#Region "Option入力"
Option Explicit On
#End Region

Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports System.ComponentModel
Imports System.Math
Imports ButtonEx
Imports System.Reflection
Imports PrivateProfileAPI
Imports System.Text.RegularExpressions

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

#Region " フォーム上 入力制御 "

#Region " SETUP SPEED(0)PULSE SCALE (SP2*,SP3*,SP4*)"
    ''' <summary>
    ''' CheckKeyPress decides whether the typed character is rejected. Setting e.Handled stops the
    ''' character from reaching the text box. If CheckKeyPress throws, the exception is only logged,
    ''' so that key is let through.
    ''' </summary>
    Private Sub TxtSpd2PulseWidthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd2PulseWidthY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd2PulseWidthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseWidthY.TextChanged
    End Sub
    ''' <summary>
    ''' Validated fires only when Validating was not cancelled, so the lost-focus format is applied
    ''' only to text that InputCheck accepted.
    ''' </summary>
    Private Sub TxtSpd2PulseWidthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseWidthY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseWidthY)
    End Sub
    ''' <summary>
    ''' When the control taking focus has CausesValidation set to False, the check is skipped and
    ''' the user can leave the box without a valid value. Otherwise InputCheck runs with item code
    ''' "SP21". A result of 0 lets focus move on and Validated runs; any non-zero result, for
    ''' example 1, sets e.Cancel and keeps focus in this box.
    ''' </summary>
    Private Sub TxtSpd2PulseWidthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd2PulseWidthY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP21", TxtSpd2PulseWidthY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' The order is focus handling first, then the input guide for "SP22", then the got-focus
    ''' format. The guide code here matches the code that Validating passes to InputCheck.
    ''' </summary>
    Private Sub TxtSpd2PulseCountY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseCountY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd2PulseCountY)
            SetInputGuide("SP22", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd2PulseCountY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same key filter as the other boxes; a character is dropped only when CheckKeyPress returns
    ''' True.
    ''' </summary>
    Private Sub TxtSpd2PulseCountY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd2PulseCountY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd2PulseCountY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseCountY.TextChanged
    End Sub
    Private Sub TxtSpd2PulseCountY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseCountY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseCountY)
    End Sub
    ''' <summary>
    ''' Uses the same skip-on-CausesValidation rule as the other boxes; a non-zero InputCheck result
    ''' for "SP22" keeps focus here.
    ''' </summary>
    Private Sub TxtSpd2PulseCountY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd2PulseCountY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP22", TxtSpd2PulseCountY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' The speed 3 split-length box uses item code "SP30" for both its guide and its InputCheck,
    ''' following the same four-event sequence as the speed 2 boxes.
    ''' </summary>
    Private Sub TxtSpd3SplitLengthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3SplitLengthY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd3SplitLengthY)
            SetInputGuide("SP30", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd3SplitLengthY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd3SplitLengthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd3SplitLengthY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd3SplitLengthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3SplitLengthY.TextChanged
    End Sub
    Private Sub TxtSpd3SplitLengthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3SplitLengthY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3SplitLengthY)
    End Sub
    ''' <summary>
    ''' Cancelling here blocks focus from leaving until the text passes the "SP30" check, or until
    ''' focus goes to a control that does not cause validation.
    ''' </summary>
    Private Sub TxtSpd3SplitLengthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd3SplitLengthY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP30", TxtSpd3SplitLengthY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' The speed 3 pulse-width box is paired with item code "SP31".
    ''' </summary>
    Private Sub TxtSpd3PulseWidthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseWidthY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd3PulseWidthY)
            SetInputGuide("SP31", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd3PulseWidthY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd3PulseWidthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd3PulseWidthY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd3PulseWidthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseWidthY.TextChanged
    End Sub
    Private Sub TxtSpd3PulseWidthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseWidthY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseWidthY)
    End Sub
    ''' <summary>
    ''' A non-zero "SP31" result keeps focus in this box.
    ''' </summary>
    Private Sub TxtSpd3PulseWidthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd3PulseWidthY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP31", TxtSpd3PulseWidthY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' The speed 3 pulse-count box is paired with item code "SP32".
    ''' </summary>
    Private Sub TxtSpd3PulseCountY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseCountY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd3PulseCountY)
            SetInputGuide("SP32", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd3PulseCountY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd3PulseCountY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd3PulseCountY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd3PulseCountY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseCountY.TextChanged
    End Sub
    Private Sub TxtSpd3PulseCountY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseCountY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseCountY)
    End Sub
    ''' <summary>
    ''' A non-zero "SP32" result keeps focus in this box.
    ''' </summary>
    Private Sub TxtSpd3PulseCountY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd3PulseCountY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP32", TxtSpd3PulseCountY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' The speed 4 boxes repeat the same pattern with codes "SP40", "SP41" and "SP42" for split
    ''' length, pulse width and pulse count.
    ''' </summary>
    Private Sub TxtSpd4SplitLengthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4SplitLengthY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd4SplitLengthY)
            SetInputGuide("SP40", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd4SplitLengthY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd4SplitLengthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd4SplitLengthY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd4SplitLengthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4SplitLengthY.TextChanged
    End Sub
    Private Sub TxtSpd4SplitLengthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4SplitLengthY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4SplitLengthY)
    End Sub
    ''' <summary>
    ''' A non-zero "SP40" result keeps focus in this box.
    ''' </summary>
    Private Sub TxtSpd4SplitLengthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd4SplitLengthY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP40", TxtSpd4SplitLengthY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Item code "SP41" links this box's input guide to its validation.
    ''' </summary>
    Private Sub TxtSpd4PulseWidthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseWidthY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd4PulseWidthY)
            SetInputGuide("SP41", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd4PulseWidthY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd4PulseWidthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd4PulseWidthY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd4PulseWidthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseWidthY.TextChanged
    End Sub
    Private Sub TxtSpd4PulseWidthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseWidthY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseWidthY)
    End Sub
    ''' <summary>
    ''' A non-zero "SP41" result keeps focus in this box.
    ''' </summary>
    Private Sub TxtSpd4PulseWidthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd4PulseWidthY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP41", TxtSpd4PulseWidthY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Item code "SP42" links this box's input guide to its validation.
    ''' </summary>
    Private Sub TxtSpd4PulseCountY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseCountY.GotFocus
        Try
            SetTextBoxGotFocus(TxtSpd4PulseCountY)
            SetInputGuide("SP42", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd4PulseCountY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd4PulseCountY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd4PulseCountY.KeyPress
        Try
            If CheckKeyPress(e) = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub TxtSpd4PulseCountY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseCountY.TextChanged
    End Sub
    Private Sub TxtSpd4PulseCountY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseCountY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseCountY)
    End Sub
    ''' <summary>
    ''' A non-zero "SP42" result keeps focus in this box.
    ''' </summary>
    Private Sub TxtSpd4PulseCountY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd4PulseCountY.Validating
        Dim checkResult As Integer

        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub
            checkResult = InputCheck("SP42", TxtSpd4PulseCountY.Text, "X")
            If checkResult <> 0 Then e.Cancel = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region " UNITNAME DOWNLOAD "
    ''' <summary>
    ''' Sends the unit name to the device only after three guards pass in order. First, the program
    ''' window must not be visible in Run mode (popup 800). Second, the name must not be empty
    ''' (popup 815). Third, the name must match the gUnitNameType02 pattern (popup 816). Each failed
    ''' guard shows its message and returns without sending anything.
    ''' </summary>
    Private Sub BtnUnitNameDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUnitNameDownload.Click
        Dim Command As String
        Dim blnCheckReturn As Boolean = False
        Dim CPO As ComPort
        Dim popmsg As String

        ' A new ComPort is created on every click and serves only as the target of the send
        ' delegate below.
        CPO = New ComPort

        Try
            'Movingの時はなにもしない
            If mfrmJogStatus.PFrmProgram.Visible = True Then
                If mfrmJogStatus.PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                    '運転中
                    popmsg = PoPUpJpnEngNameTable.GetPopUpMsg(800)
                    MessageBox.Show(popmsg,
                                    gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    Exit Sub
                End If
            End If

            'NGであった場合、そこでリターン
            If String.IsNullOrEmpty(TextBoxUnitName.Text) = True Then
                popmsg = PoPUpJpnEngNameTable.GetPopUpMsg(815)
                MessageBox.Show(popmsg,
                                gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If
            ' The pattern is matched against the untrimmed text, while the command below sends the
            ' trimmed text.
            blnCheckReturn = Regex.IsMatch(TextBoxUnitName.Text, gUnitNameType02)


            'NGであった場合、そこでリターン
            If blnCheckReturn = False Then
                popmsg = PoPUpJpnEngNameTable.GetPopUpMsg(816)
                MessageBox.Show(popmsg,
                                gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If

            ' For example, text " AB " passes to the command as "UNA AB".
            Command = "UNA " & Trim(TextBoxUnitName.Text)
            blnCheckReturn = False
            ' Me.Invoke runs Configuration_SendCommand through DelegateStringSend with gSerialPort
            ' and the command, and waits for it to finish. Its Object result is taken as the
            ' Boolean success flag. A failed send is only logged; the user sees no message.
            blnCheckReturn = Me.Invoke(New FrmConfiguration.DelegateStringSend(AddressOf CPO.Configuration_SendCommand), _
                                       gSerialPort, Command)

            If (blnCheckReturn = True) Then
                Console.WriteLine("[" & MethodBase.GetCurrentMethod.Name & "]Send: ""UNA " & Trim(TextBoxUnitName.Text) & """")
            Else
                Console.WriteLine("ユニット名称の送信失敗 ::" & MethodBase.GetCurrentMethod.Name)
            End If

        Catch eUAe As UnauthorizedAccessException
            ' Both catch blocks only log the error and return, so a port error never reaches the
            ' user.
            Console.WriteLine(eUAe.Message & " UnauthorizedAccessException SerialPort.Close " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            Exit Sub

        Catch ex As Exception
            Console.WriteLine(ex.Message & " Exception SerialPort.Close " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            Exit Sub

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Opens the pulse-scale calculation window without blocking this form. The window is
    ''' recreated, with this form passed to its constructor, when it is Nothing or disposed. If it
    ''' is already visible the click does nothing, so its current position is not reset. Otherwise
    ''' it is unlocked for moving, placed at this form's top-left corner, restored to normal state
    ''' and shown.
    ''' </summary>
    Private Sub Btn_PulseScaleCalculation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_PulseScaleCalculation.Click
        Dim blnStatus As Integer

        Try
            If mFrmPulseScaleCalculation Is Nothing OrElse mFrmPulseScaleCalculation.IsDisposed = True Then
                blnStatus = 1
            Else
                blnStatus = 0
            End If
            If blnStatus <> 0 Then
                ' インスタンスを生成
                mFrmPulseScaleCalculation = New FrmPulseScaleCalculation(Me)
            End If

            If mFrmPulseScaleCalculation.Visible = True Then
                '画面が表示されている場合、なにもしない
                Console.WriteLine("パルススケール算出画面が表示されている。")
                Exit Sub
            End If
            mFrmPulseScaleCalculation.Moveable = True            'ロック無効（移動可能）
            mFrmPulseScaleCalculation.Top = Me.Top
            mFrmPulseScaleCalculation.Left = Me.Left
            mFrmPulseScaleCalculation.WindowState = FormWindowState.Normal
            mFrmPulseScaleCalculation.Show()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes the unit display in the pulse-scale window. A missing or disposed window is
    ''' recreated, but a freshly created one is not yet visible, so the refresh runs only when the
    ''' user already has the window open.
    ''' </summary>
    Public Sub PulseEncoderScaleCalculation_PulseScale_UnitDisplay()
        Dim blnStatus As Integer

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'パルススケール仮算出ウインドウ内の単位表示更新
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '-- ウィンドウインスタンスの生成
        If mFrmPulseScaleCalculation Is Nothing OrElse mFrmPulseScaleCalculation.IsDisposed = True Then
            blnStatus = 1
        Else
            blnStatus = 0
        End If
        If blnStatus <> 0 Then
            ' インスタンスを生成
            mFrmPulseScaleCalculation = New FrmPulseScaleCalculation(Me)
        End If

        If mFrmPulseScaleCalculation.Visible = True Then
            mFrmPulseScaleCalculation.PulseScale_UnitDisplay()
        End If

    End Sub
    ''' <summary>
    ''' Works like the pulse-scale button, but places the encoder window 100 pixels right of and
    ''' below this form's corner, so the two windows do not sit exactly on top of each other.
    ''' </summary>
    Private Sub Btn_EncoderScaleCalculation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_EncoderScaleCalculation.Click
        Dim blnStatus As Integer
        Try
            If mFrmEncoderScaleCalculation Is Nothing OrElse mFrmEncoderScaleCalculation.IsDisposed = True Then
                blnStatus = 1
            Else
                blnStatus = 0
            End If
            If blnStatus <> 0 Then
                ' インスタンスを生成
                mFrmEncoderScaleCalculation = New FrmEncoderScaleCalculation(Me)
            End If
            If mFrmEncoderScaleCalculation.Visible = True Then
                '画面が表示されている場合、なにもしない
                Console.WriteLine("エンコーダスケール算出画面が表示されている。")
                Exit Sub
            End If
            mFrmEncoderScaleCalculation.Moveable = True            'ロック無効（移動可能）
            mFrmEncoderScaleCalculation.Top = Me.Top + 100
            mFrmEncoderScaleCalculation.Left = Me.Left + 100
            mFrmEncoderScaleCalculation.WindowState = FormWindowState.Normal
            mFrmEncoderScaleCalculation.Show()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the step-resolution value in both calculation windows, pulse first and then
    ''' encoder. Each window is recreated if needed and refreshed only while it is visible.
    ''' </summary>
    Public Sub PulseEncoderScaleCalculation_StepResolution_Display()
        Dim blnStatus As Integer

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'ステップ分解能値の再表示
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If mFrmPulseScaleCalculation Is Nothing OrElse mFrmPulseScaleCalculation.IsDisposed = True Then
            blnStatus = 1
        Else
            blnStatus = 0
        End If
        If blnStatus <> 0 Then
            ' インスタンスを生成
            mFrmPulseScaleCalculation = New FrmPulseScaleCalculation(Me)
        End If
        If mFrmPulseScaleCalculation.Visible = True Then
            mFrmPulseScaleCalculation.PulseScale_StepResolution_Display()
        End If

        If mFrmEncoderScaleCalculation Is Nothing OrElse mFrmEncoderScaleCalculation.IsDisposed = True Then
            blnStatus = 1
        Else
            blnStatus = 0
        End If
        If blnStatus <> 0 Then
            ' インスタンスを生成
            mFrmEncoderScaleCalculation = New FrmEncoderScaleCalculation(Me)
        End If

        If mFrmEncoderScaleCalculation.Visible = True Then
            mFrmEncoderScaleCalculation.StepResolution_Display()
        End If
    End Sub
#End Region

#Region " APPLYボタン 入力制御 "
    'ADD 2012/06/28
    Private Sub BtnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnApply.Click
        ' The Apply click returns at once, with no message, while gResponseMode is anything other
        ' than None. This differs from the run-mode check below, which does show popup 800.
        Dim intRtn As Integer
        Dim strMsg As String
        Try
            'ADD 2012/09/27 コミュニケーション禁止中のボタン操作は行わない
            'コミュニケーション禁止中フラグチェック
            'クリアされたときのみ操作を行う
            If gResponseMode <> SharedEnum.Response.None Then
                Exit Sub
            End If

            'パルスorエンコーダースケール登録処理(最終処理にて、ON-LINEコマンド発行)
            '運転中(移動中)にLAPID_PITCHの登録を行った場合、移動中の登録は反映しない
            If mfrmJogStatus.PFrmProgram.Visible = True Then
                If mfrmJogStatus.PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                    '運転中
                    strMsg = PoPUpJpnEngNameTable.GetPopUpMsg(800)
                    MessageBox.Show(strMsg,
                                    gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)

                    Exit Sub
                End If
            End If

            'パルススケール分子X、分母Xが変更されたらフラグをON
            gConfigurationPulseScaleEditFlg = False
            ' The flag is reset first, then set True unless both the numerator and denominator
            ' text, with commas removed, equal the stored values. For example, "1,000" parses to
            ' 1000 and is compared with PrmPulseScaleNumerationX. Empty or non-numeric text makes
            ' Long.Parse throw, so the handler jumps to Catch before saving, and the flag is left
            ' False.
            If Long.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")) = PrmPulseScaleNumerationX AndAlso _
               Long.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")) = PrmPulseScaleDenominationX _
               Then
            Else
                gConfigurationPulseScaleEditFlg = True
            End If

            'パルススケール分子Y、分母Yが変更されたらフラグをON
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' The Y flag is evaluated only in two-axis mode; in other modes
                ' gConfigurationPulseScaleEditFlgY keeps whatever value it already had.
                gConfigurationPulseScaleEditFlgY = False
                If Long.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")) = PrmPulseScaleNumerationY AndAlso _
                   Long.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")) = PrmPulseScaleDenominationY _
                   Then
                Else
                    gConfigurationPulseScaleEditFlgY = True
                End If
            End If

            ' A return of 1 from SetSaveParameters clears both edit flags and stops, so neither
            ' scale management routine runs. Any other value goes on to run the pulse-scale
            ' routine and then the encoder-scale routine, in that order.
            intRtn = SetSaveParameters()
            If intRtn = 1 Then
                gConfigurationPulseScaleEditFlg = False
                gConfigurationPulseScaleEditFlgY = False
                Exit Sub
            End If
            '-- PulseScalePitch変更後のOFF LINEコマンド発行等
            PulseScalePitchOperationManagementSet()
            '-- EncoderScalePitch変更後のOFF LINEコマンド発行等
            EncoderScaleCountOperationManagementSet()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try
    End Sub
#Region "関数 パルス単位を入力単位に変換"
    ''' <summary>
    ''' パルスデータを表示分解能単位にして返す
    ''' </summary>
    Private Function ConvPositionToDispValue(ByVal Axis As String, ByVal Value As Long) As Double

        ' Converts a pulse count to display units as Value times denominator divided by numerator,
        ' rounded to 8 decimals away from zero. For example, Value 1000 with denominator 1 and
        ' numerator 200 gives 5.0. The scale values are read live from the text boxes, not from
        ' the saved Prm values. An axis other than "X" or "Y" returns 0.
        Dim dblVal As Double = 0

        Try
            If Axis = "X" Then
                ' The product Value times denominator is a Long multiplication, so an overflow or
                ' an unparsable box throws. The exception is logged and the function returns 0.
                dblVal = Math.Round((Value * Long.Parse(Me.TxtPrmPulseScaleDenominationX.Text.Replace(",", ""))) / CDbl(Long.Parse(Me.TxtPrmPulseScaleNumerationX.Text.Replace(",", ""))), 8, MidpointRounding.AwayFromZero)
            ElseIf Axis = "Y" Then
                dblVal = Math.Round((Value * Long.Parse(Me.TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))) / CDbl(Long.Parse(Me.TxtPrmPulseScaleNumerationY.Text.Replace(",", ""))), 8, MidpointRounding.AwayFromZero)
            End If
        Catch eUAe As UnauthorizedAccessException
            Console.WriteLine(eUAe.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
        Finally
            ' Assigning the result in Finally means every path, including those that caught an
            ' exception, returns dblVal: the computed value, or 0 if nothing was computed.
            ConvPositionToDispValue = dblVal
        End Try
    End Function


#End Region
    ''' <summary>
    ''' Closes this form first, then closes each calculation window that exists, is not disposed and
    ''' is visible.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        'キャンセルでもフォームだす
        Me.Close()
        ' The While True loop with an Exit While on every path runs only once. It serves as a
        ' block that the early Exit While can leave, skipping the close.
        While True

            If mFrmPulseScaleCalculation Is Nothing OrElse mFrmPulseScaleCalculation.IsDisposed = True Then
                Exit While
            End If
            If mFrmPulseScaleCalculation.Visible = True Then
                mFrmPulseScaleCalculation.Close()
            End If
            Exit While
        End While
        ' The same one-pass block is used for the encoder window, so one window being absent does
        ' not stop the other from closing.
        While True

            If mFrmEncoderScaleCalculation Is Nothing OrElse mFrmEncoderScaleCalculation.IsDisposed = True Then
                Exit While
            End If

            If mFrmEncoderScaleCalculation.Visible = True Then
                mFrmEncoderScaleCalculation.Close()
            End If
            Exit While
        End While

    End Sub
#End Region

End Class
