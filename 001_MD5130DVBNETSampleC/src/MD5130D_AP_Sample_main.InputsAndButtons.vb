' Handles keyboard input, focus changes and button presses for the unit 1 axis panel of the form,
' and turns them into commands sent over that unit's serial port. The incremental and speed text
' boxes filter typed and pasted characters and check their values on Enter and on Validated. The
' incremental box calls SetTextBoxGotFocus when it gains focus and SetTextBoxLostFocus when it
' loses focus with a valid value. Each start, stop, speed, home and motor-free action reads shared
' state in gUnit(1). DriveStatus decides whether the action may run, gSerialPort must exist and be
' open, and SpeedEditFlag and MotorFreeActive are written here. Every command goes through a new
' MD5130D_ComPort's SendCommand_Screen_No_1, and an UnauthorizedAccessException from it stops
' Timer_Screen_No_1 and shows a message box.
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "Members"

    '------------------------------------------------------------------------------
    '
    '  Declare Constant Grobal
    '
    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    '
    '  Declare Form Grobal
    '
    '------------------------------------------------------------------------------

#End Region

#Region "Sub Procedure and Function Procedure"


    '=========================
    '   Driver Operation Button Of 軸動作制御
    '=========================


    '-------------------------------------------------------------------------------
    ' Name        Txt_INC_Screen_No1
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    '-------------------------------------------------------------------------------
    Private Sub Txt_INC_Screen_No1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Txt_INC_Screen_No1.KeyDown
        Const UnitNo As Integer = 1

        Dim i As Integer
        Dim Temp As Long
        Dim Temp1 As String
        Dim Temp2 As String = ""

        Try
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    ' Suppressing the Ctrl+V key press stops the box's own paste, so only the
                    ' filtered text built below reaches it.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then 'クリップボード監視
                        Temp1 = Clipboard.GetText() 'クリップボード値の取得
                        If Len(Temp1) = 0 Then Exit Sub
                        Temp2 = ""
                        Temp = 0
                        ' Walks the clipboard text one character at a time. Digits are kept,
                        ' spaces and characters outside every listed range are dropped, and a
                        ' minus is kept only as the first character. Any letter, decimal point or
                        ' other listed punctuation replaces the whole result with "0". For example
                        ' "-1 200" becomes "-1200", while "12.5", "5-3" and "1,000" all become
                        ' "0", because the comma lies inside "!" To "/".
                        For i = 1 To Temp1.Length
                            Select Case Mid$(Temp1, i, 1)
                                Case "0" To "9"
                                    Temp2 = Temp2 & Mid$(Temp1, i, 1)
                                Case "-"
                                    If i <> 1 Then
                                        Temp2 = "0"
                                        Exit For
                                    Else
                                        Temp2 = Temp2 & Mid$(Temp1, i, 1)
                                    End If
                                Case "."
                                    Temp2 = "0"
                                    Exit For
                                Case " "
                                Case ""
                                Case "A" To "Z", "a" To "z"
                                    Temp2 = "0"
                                    Exit For
                                Case "!" To "/", ":" To "@", "[" To "`", "{" To "}"
                                    Temp2 = "0"
                                    Exit For
                                Case Else
                            End Select
                        Next
                        If MD5130D_VbStrings.Right(Temp2, 1) = "." Then Temp2 = Temp2 & "0"
                        ' The filtered result replaces the whole box text rather than being
                        ' inserted at the caret.
                        Txt_INC_Screen_No1.Text = Temp2
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    ' Clipboard.SetText rejects an empty string, so an empty box copies nothing.
                    If Txt_INC_Screen_No1.Text <> "" Then
                        Clipboard.SetText(Txt_INC_Screen_No1.Text) 'クリップボード値の取得
                    End If
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                ' Long.Parse reads the raw box text. Text it cannot read throws, and the Catch
                ' only writes the message to the console, leaving focus where it is. When
                ' CheckMovingPulseValue accepts the value, moving focus to the status label takes
                ' it out of the box, which leads to the Validated handler below.
                If CheckMovingPulseValue(Long.Parse(Txt_INC_Screen_No1.Text)) = False Then
                    Exit Sub
                Else
                    Lab_UnitStatus_Screen_No1.Focus()
                End If
            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then 'Handles "." of number pad
                ' A decimal point from the main keyboard or the number pad is always swallowed,
                ' since the value is read as a whole Long.
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then 'Handles "-" of number pad
                ' A minus key is swallowed only once the text already holds a "-", so the keyboard
                ' can add at most one minus sign. Where the sign may go is left to the KeyPress
                ' check.
                If Txt_INC_Screen_No1.Text.IndexOf("-") <> -1 Then
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            ' Errors in this handler are only logged to the console, with the form type and method
            ' name, and never shown to the user.
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Txt_INC_Screen_No1
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    ' Description 移動量は数値のみの入力を受け付ける
    '-------------------------------------------------------------------------------
    Private Sub Txt_INC_Screen_No1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles Txt_INC_Screen_No1.KeyPress
        Const UnitNo As Integer = 1

        ' While the axis is driving, every typed character is rejected so the incremental value
        ' cannot change mid-move. The KeyDown handling above, including paste, is not gated by
        ' this check.
        If gUnit(UnitNo).DriveStatus = True Then
            e.Handled = True
            Exit Sub
        End If

        Try
            ' CheckKeyPressSignDecimalPoint decides which characters are refused, and setting
            ' e.Handled keeps a refused character out of the box.
            If CheckKeyPressSignDecimalPoint(e) = True Then e.Handled = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Unlike the KeyDown handler, a failure here is both logged and shown in an error box
            ' titled "MD5130D".
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Txt_INC_Screen_No1
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    '                     e：イベントデータ
    ' return      なし
    ' Description 移動量の入力が完了した後に発生します。
    '-------------------------------------------------------------------------------
    Private Sub Txt_INC_Screen_No1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Txt_INC_Screen_No1.Validated

        ' An empty box is left as it is and gets no lost-focus formatting.
        If Txt_INC_Screen_No1.Text = "" Then Exit Sub
        Dim MovingPulse As Long
        ' Commas are removed before parsing, so text such as "12,000" reads as 12000. Text that
        ' still will not parse leaves the box untouched.
        If Not Long.TryParse(Txt_INC_Screen_No1.Text.Replace(",", ""), MovingPulse) Then Exit Sub
        If CheckMovingPulseValue(MovingPulse) = False Then
            Exit Sub
        Else
            ' Only a value that CheckMovingPulseValue accepts is passed to SetTextBoxLostFocus; a
            ' rejected value keeps its text as typed.
            SetTextBoxLostFocus(Txt_INC_Screen_No1, FormattingConst)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Txt_INC_Screen_No1_Enter
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    ' Description フォーカス受領イベント
    '-------------------------------------------------------------------------------
    Private Sub Txt_INC_Screen_No1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Txt_INC_Screen_No1.Enter
        ' Called with the same FormattingConst as the SetTextBoxLostFocus call in the Validated
        ' handler, each time the box takes focus.
        SetTextBoxGotFocus(Txt_INC_Screen_No1, FormattingConst)
    End Sub


    '-------------------------------------------------------------------------------
    ' Name        Txt_RSD_Screen_No1_KeyDown
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    '-------------------------------------------------------------------------------
    Private Sub Txt_RSD_Screen_No1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Txt_RSD_Screen_No1.KeyDown
        Const UnitNo As Integer = 1

        Dim i As Integer
        Dim Temp As Long
        Dim Temp1 As String
        Dim Temp2 As String = ""

        Try
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    ' As in the incremental box, suppressing the key press blocks the box's own
                    ' paste so only the filtered text arrives.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then 'クリップボード監視
                        Temp1 = Clipboard.GetText() 'クリップボード値の取得
                        If Len(Temp1) = 0 Then Exit Sub
                        Temp2 = ""
                        Temp = 0
                        ' Uses the same character filter as the incremental box, so "250 000"
                        ' becomes "250000". A leading minus is still kept, even though the minus
                        ' key is always swallowed for this box. A pasted "-5" therefore reaches
                        ' the box and is caught only by the 1 to 500000 range checks on Enter,
                        ' Validated or the set button.
                        For i = 1 To Temp1.Length
                            Select Case Mid$(Temp1, i, 1)
                                Case "0" To "9"
                                    Temp2 = Temp2 & Mid$(Temp1, i, 1)
                                Case "-"
                                    If i <> 1 Then
                                        Temp2 = "0"
                                        Exit For
                                    Else
                                        Temp2 = Temp2 & Mid$(Temp1, i, 1)
                                    End If
                                Case "."
                                    Temp2 = "0"
                                    Exit For
                                Case " "
                                Case ""
                                Case "A" To "Z", "a" To "z"
                                    Temp2 = "0"
                                    Exit For
                                Case "!" To "/", ":" To "@", "[" To "`", "{" To "}"
                                    Temp2 = "0"
                                    Exit For
                                Case Else
                            End Select
                        Next
                        If MD5130D_VbStrings.Right(Temp2, 1) = "." Then Temp2 = Temp2 & "0"
                        Txt_RSD_Screen_No1.Text = Temp2
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    If Txt_RSD_Screen_No1.Text <> "" Then
                        Clipboard.SetText(Txt_RSD_Screen_No1.Text) 'クリップボード値の取得
                    End If
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                ' An empty speed box simply gives up focus, so no range check is made on it.
                If Txt_RSD_Screen_No1.Text = "" Then
                    Lab_UnitStatus_Screen_No1.Focus()
                    Exit Sub
                End If
                ' Accepts speeds from 1 to 500000 inclusive. A value of 500000 moves focus to the
                ' status label, while 0 or 500001 keeps focus and selects all the text so the next
                ' typing replaces it. Unreadable text makes Long.Parse throw, and the exception is
                ' only logged.
                If Long.Parse(Txt_RSD_Screen_No1.Text) >= 1L AndAlso Long.Parse(Txt_RSD_Screen_No1.Text) <= 500000L Then
                    Lab_UnitStatus_Screen_No1.Focus()
                Else
                    Txt_RSD_Screen_No1.SelectionStart = 0
                    Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength
                End If
            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then 'Handles "." of number pad
                ' Both a decimal point and a minus are always swallowed in the speed box, so a
                ' typed speed carries no sign or fraction.
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then 'Handles "-" of number pad
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Txt_RSD_Screen_No1
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    ' Description 移動量は数値のみの入力を受け付ける
    '-------------------------------------------------------------------------------
    Private Sub Txt_RSD_Screen_No1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles Txt_RSD_Screen_No1.KeyPress
        Try
            ' CheckKeyPressSpeedDecimal decides which typed characters are refused. There is no
            ' DriveStatus check here, unlike the incremental box, so the speed can be edited while
            ' the axis moves.
            If CheckKeyPressSpeedDecimal(e) = True Then e.Handled = True
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Txt_RSD_Screen_No1
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    '                     e：イベントデータ
    ' return      なし
    ' Description Validated
    '             速度の入力が完了した後に発生します。
    '             無効な値は、範囲外の値、数値以外の値とします。
    '-------------------------------------------------------------------------------
    Private Sub Txt_RSD_Screen_No1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Txt_RSD_Screen_No1.Validated
        Const UnitNo As Integer = 1
        Dim Speed As Long
        Try
            ' Emptying the box clears SpeedEditFlag, which the Enter handler set.
            If Txt_RSD_Screen_No1.Text = "" Then
                gUnit(UnitNo).SpeedEditFlag = False
                Exit Sub
            End If
            ' Only a Long from 1 to 500000 passes, and a passing value leaves SpeedEditFlag as the
            ' Enter handler set it. TryParse stops non-numeric text from throwing. Commas are not
            ' removed here, so "1,000" counts as invalid.
            If Long.TryParse(Txt_RSD_Screen_No1.Text, Speed) AndAlso Speed >= 1L AndAlso Speed <= 500000L Then
            Else
                Txt_RSD_Screen_No1.SelectionStart = 0
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength
                ' An out-of-range or unparsable value selects the text and pulls focus back into
                ' the box.
                Txt_RSD_Screen_No1.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Exit Sub
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Txt_RSD_Screen_No1_Enter
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    ' Description フォーカス受領イベント
    '-------------------------------------------------------------------------------
    Private Sub Txt_RSD_Screen_No1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Txt_RSD_Screen_No1.Enter
        Const UnitNo As Integer = 1

        ' Without a created and open port the box cannot be edited: focus is pushed straight to
        ' the status label and SpeedEditFlag is left unchanged. The two checks are separate so
        ' IsOpen is never read on Nothing.
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Lab_UnitStatus_Screen_No1.Focus()
            Exit Sub
        End If

        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Lab_UnitStatus_Screen_No1.Focus()
            Exit Sub
        End If

        ' SpeedEditFlag marks that the speed is being edited. In these handlers it is cleared
        ' again by emptying the box or by the stop button.
        gUnit(UnitNo).SpeedEditFlag = True
        SetTextBoxGotFocus(Txt_RSD_Screen_No1, FormattingConst)
    End Sub


    '-------------------------------------------------------------------------------
    ' Name        Btn_Start_ABS_Screen_No1_Click
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    ' Description スタートボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Start_ABS_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Start_ABS_Screen_No1.Click
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp1 As String
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        ' The status label and gSLMT_Flag are reset before the guards below, so even a press that
        ' sends nothing clears them.
        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        If gUnit(UnitNo).DriveStatus = True Then Exit Sub
        ' The absolute target is range-checked below before it is sent, minus commas.
        If Txt_ABS_Screen_No1.Text = "" Then Exit Sub
        ' The port checks run in this order so IsOpen is never read on a port that is Nothing.
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub

        Dim PulseValue As Long
        ' OrElse skips CheckMovingPulseValue when the text does not parse. Either failure puts
        ' focus back in the box with all its text selected, and nothing is sent.
        If Not Long.TryParse(Txt_ABS_Screen_No1.Text.Replace(",", ""), PulseValue) OrElse CheckMovingPulseValue(PulseValue) = False Then
            Txt_ABS_Screen_No1.Focus()
            Txt_ABS_Screen_No1.SelectionStart = 0
            Txt_ABS_Screen_No1.SelectionLength = Txt_ABS_Screen_No1.TextLength
            Exit Sub
        End If

        Try
            ' The box is disabled before the send, and none of these handlers enables it again.
            Txt_ABS_Screen_No1.Enabled = False
            ' The command is CmdMsgABS followed by the comma-stripped text as typed, not the
            ' parsed number. So "12,345" is sent as CmdMsgABS & "12345", and "007" keeps its
            ' leading zeros.
            Temp1 = CmdMsgABS & Txt_ABS_Screen_No1.Text.Replace(",", "")
            Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, Temp1)

        Catch ex As UnauthorizedAccessException
            ' If access to the port is refused, Timer_Screen_No_1 is stopped and the user is told;
            ' any other error is only logged.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Btn_Start_INC_Screen_No1_Click
    ' Input       sender:イベントをトリガとなったクラスのオブジェクト
    ' return      なし
    ' Description スタートボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Start_INC_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Start_INC_Screen_No1.Click
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp1 As String
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        If gUnit(UnitNo).DriveStatus = True Then Exit Sub
        If Txt_INC_Screen_No1.Text = "" Then Exit Sub
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub

        Dim MovingPulse As Long
        ' The value is checked again at send time because the Validated handler only skips
        ' formatting for a rejected value and leaves it in the box.
        If Not Long.TryParse(Txt_INC_Screen_No1.Text.Replace(",", ""), MovingPulse) OrElse CheckMovingPulseValue(MovingPulse) = False Then
            Txt_INC_Screen_No1.Focus()
            Txt_INC_Screen_No1.SelectionStart = 0
            Txt_INC_Screen_No1.SelectionLength = Txt_INC_Screen_No1.TextLength
            Exit Sub
        End If

        Try
            Txt_INC_Screen_No1.Enabled = False
            ' Sent as CmdMsgINC plus the comma-stripped text, so "-1,500" goes out as CmdMsgINC &
            ' "-1500".
            Temp1 = CmdMsgINC & Txt_INC_Screen_No1.Text.Replace(",", "")
            Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, Temp1)

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Btn_Start_CNTm_Screen_No1_Click
    ' Input       sender:イベントをトリガとするオブジェクト
    ' return      なし
    ' Description スタートボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Start_CNTm_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Start_CNTm_Screen_No1.Click
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        If gUnit(UnitNo).DriveStatus = True Then Exit Sub
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub

        Try
            ' Starting the minus continuous move disables the plus button, and the plus start
            ' handler mirrors this. Only the stop handler enables both again.
            Btn_Start_CNTp_Screen_No1.Enabled = False
            ' A continuous move sends a fixed command with no value, so no text box is read or
            ' checked.
            Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgCNTm)

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Btn_Start_CNTp_Screen_No1_Click
    ' Input       sender:イベントをトリガとたオブジェクト
    ' return      なし
    ' Description スタートボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Start_CNTp_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Start_CNTp_Screen_No1.Click
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        If gUnit(UnitNo).DriveStatus = True Then Exit Sub
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub

        Try
            Btn_Start_CNTm_Screen_No1.Enabled = False
            Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgCNTp)

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Btn_Stop_SST_Screen_No1_Click
    ' Input       sender:イベントをトリガとたオブジェクト
    ' return      なし
    ' Description ストップボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Stop_SST_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Stop_SST_Screen_No1.Click
        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        ' Stop is sent only while DriveStatus shows the axis driving, the reverse of the start
        ' buttons' guard.
        If gUnit(UnitNo).DriveStatus = False Then Exit Sub
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub

        Try
            Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgSST)
            ' The buttons are enabled and SpeedEditFlag is cleared only after the send returns. A
            ' send that throws leaves both continuous-start buttons as they were.
            Btn_Start_CNTp_Screen_No1.Enabled = True
            Btn_Start_CNTm_Screen_No1.Enabled = True
            gUnit(UnitNo).SpeedEditFlag = False
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Btn_Set_SPD_Screen_No1_Click
    ' Input       sender:イベントをトリガとたオブジェクト
    ' return      なし
    ' Description 設定ボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Set_SPD_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Set_SPD_Screen_No1.Click
        '------------------------------------------------
        ' Variable declaration
        '------------------------------------------------
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp1 As String
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        If Txt_RSD_Screen_No1.Text = "" Then Exit Sub
        ' There is no DriveStatus guard here, so a new speed can be sent during a move.
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub

        ' Uses the same 1 to 500000 range as the Validated handler, but reads the text with
        ' Long.Parse. Text it cannot read throws and is only logged, without the focus and
        ' selection that an out-of-range value gets.
        Try
            '------------------------------------------------
            ' Send command.
            '------------------------------------------------
            If Long.Parse(Txt_RSD_Screen_No1.Text) >= 1L AndAlso _
            Long.Parse(Txt_RSD_Screen_No1.Text) <= 500000L Then
                Temp1 = CmdMsgSPD & Txt_RSD_Screen_No1.Text.Replace(",", "")
                Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, Temp1)
            Else
                ' An out-of-range speed such as 0 or 600000 sends nothing and selects the whole
                ' text for retyping.
                Txt_RSD_Screen_No1.Focus()
                Txt_RSD_Screen_No1.SelectionStart = 0
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength
            End If
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Btn_Start_HOM_Screen_No1_Click
    ' Input       sender:イベントをトリガとたオブジェクト
    ' return      なし
    ' Description 復帰ボタン
    '-------------------------------------------------------------------------------
    Private Sub Btn_Start_HOM_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btn_Start_HOM_Screen_No1.Click
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp2 As MD5130D_ComPort

        Temp2 = New MD5130D_ComPort

        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------
        If gUnit(UnitNo).DriveStatus = True Then Exit Sub
        If gUnit(UnitNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then Exit Sub
        Try
            ' Homing sends the fixed CmdMsgHOM after the same guards as the other start buttons,
            ' but disables no control.
            Call Temp2.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgHOM)
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                            "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Name        Chk_MotorFree_Screen_No1_CheckedChanged
    ' Input       sender:イベントをトリガとたオブジェクト
    ' return      なし
    ' Description モーターフリー
    '-------------------------------------------------------------------------------
    Private Sub Chk_MotorFree_Screen_No1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Chk_MotorFree_Screen_No1.CheckedChanged
        '------------------------------------------------
        ' Variable declaration
        '------------------------------------------------
        Const UnitNo As Integer = 1 'unit number '0=x, 1=y, 2=z, ...
        Dim Temp1 As MD5130D_ComPort

        Temp1 = New MD5130D_ComPort

        '------------------------------------------------
        ' Return Process when the following conditions are detected.
        '------------------------------------------------

        If Chk_MotorFree_Screen_No1.Checked = gUnit(UnitNo).MotorFreeActive Then Exit Sub
        ' Each branch that forces Checked back to False raises this handler again. The re-entered
        ' call finds Checked equal to MotorFreeActive at the first guard and returns. For example,
        ' ticking the box with no port sets the flag False, unticks the box, and the nested call
        ' exits at once.
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            gUnit(UnitNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(UnitNo).MotorFreeActive
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            gUnit(UnitNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(UnitNo).MotorFreeActive
            Exit Sub
        Else
            ' While driving, ticking the box is undone by unticking it. Unticking while driving
            ' also just sets the flag False, and no command is sent in either case.
            If gUnit(UnitNo).DriveStatus = True Then
                gUnit(UnitNo).MotorFreeActive = False
                Chk_MotorFree_Screen_No1.Checked = gUnit(UnitNo).MotorFreeActive
                Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " & Chk_MotorFree_Screen_No1.Checked.ToString)
            Else
                Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " & Chk_MotorFree_Screen_No1.Checked.ToString)
                Try
                    ' MotorFreeActive is updated before the send, so the first guard treats the
                    ' new state as current even if the send throws. The box caption changes only
                    ' after the send returns: ticked sends CmdMsgHOF with "Free ON", unticked
                    ' sends CmdMsgHON with "Free OFF".
                    If Chk_MotorFree_Screen_No1.Checked = True Then
                        gUnit(UnitNo).MotorFreeActive = True
                        Call Temp1.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgHOF)
                        Chk_MotorFree_Screen_No1.Text = "Free ON"
                    Else
                        gUnit(UnitNo).MotorFreeActive = False
                        Call Temp1.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgHON)
                        Chk_MotorFree_Screen_No1.Text = "Free OFF"
                    End If
                Catch ex As UnauthorizedAccessException
                    Timer_Screen_No_1.Enabled = False
                    MessageBox.Show(ex.Message & vbCrLf & Me.[GetType]().Name, _
                                    "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Catch ex As Exception
                    Console.WriteLine(ex.Message & " " & Me.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                End Try
            End If
        End If
    End Sub
#End Region

End Class
