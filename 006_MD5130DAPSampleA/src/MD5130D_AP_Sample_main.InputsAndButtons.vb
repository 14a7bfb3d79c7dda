' Input and button handlers for screen 1, all driving unit gUnit(1) over its serial port. The
' absolute (ABS) and relative (INC) pulse boxes and the speed (RSD) box each do four things: they
' filter keystrokes and pastes, check values on Enter or when the box is left, and reformat text
' on entry and exit through SetTextBoxGotFocus and SetTextBoxLostFocus. The start buttons check
' that the unit is not driving and that its port exists and is open. They then send a command
' string through a new MD5130D_ComPort. The stop button does the reverse DriveStatus check. State
' shared across handlers lives in gUnit(1). DriveStatus gates editing and starting. SpeedEditFlag
' is set when the speed box is entered and cleared on an empty speed or on stop.
Imports System.IO.Ports
Imports System.Threading
Imports System.Management


Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "Screen 1"
    'Screen 1 :Event
#Region "_KeyPress"
    ''' <summary>
    ''' While unit 1 reports DriveStatus True, every character typed into the absolute target is
    ''' discarded, so the target cannot change during a move. Otherwise
    ''' CheckKeyPressSignDecimalPoint decides, and a True result discards the key.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_ABS_Screen_No1.KeyPress
        '符号・小数点
        Dim Number As Integer = 1
        If gUnit(Number).DriveStatus = True Then
            e.Handled = True
        Else
            Try
                If CheckKeyPressSignDecimalPoint(e) Then
                    e.Handled = True
                End If
            Catch ex As Exception
                ' Errors from the check are logged with the form and method name and also shown in
                ' a dialog, unlike the KeyDown handlers, which only log.
                Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Same filter as the absolute box: locked while driving, otherwise filtered by
    ''' CheckKeyPressSignDecimalPoint.
    ''' </summary>
    Private Sub Txt_INC_Screen_No1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_INC_Screen_No1.KeyPress
        '符号・小数点
        Dim Number As Integer = 1
        If gUnit(Number).DriveStatus = True Then
            e.Handled = True
        Else
            Try
                If CheckKeyPressSignDecimalPoint(e) Then
                    e.Handled = True
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The speed box has no DriveStatus lock, so it accepts typing during a move; only
    ''' CheckKeyPressSpeedDecimal filters characters, and True means discard.
    ''' </summary>
    Private Sub Txt_RSD_Screen_No1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_RSD_Screen_No1.KeyPress
        'Number.No1-No1000
        Try
            If CheckKeyPressSpeedDecimal(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "_KeyDown"
    ''' <summary>
    ''' Handles Ctrl+V, Ctrl+C, Enter, the period keys and the minus keys for the relative-move box.
    ''' Any exception here is only written to the console, so a failed parse on Enter leaves the
    ''' text as it is and shows no message.
    ''' </summary>
    Private Sub Txt_INC_Screen_No1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_INC_Screen_No1.KeyDown
        'Number=1
        Dim Str As String = ""
        Dim i As Integer
        Dim WorkValue As Long
        Dim Clip As String
        Dim Str_i As String

        Try
            If e.Control = True Then 'キー操作
                'ctrl+v/c
                If e.KeyCode = Keys.V Then
                    ' Suppressing the key press stops the text box's own paste, so only the
                    ' filtered text built below reaches the box.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then
                        'クリップボードから貼り付ける
                        Clip = Clipboard.GetText
                        ' Empty clipboard text returns without touching the box; the default paste
                        ' is still blocked by the line above.
                        If Len(Clip) = 0 Then Exit Sub
                        Str = ""
                        WorkValue = 0
                        ' Walks the clipboard one character at a time (Mid is 1-based). Digits are
                        ' kept, and a minus is kept only as the first character. Half- and
                        ' full-width spaces are skipped. A later minus, a period, a letter or the
                        ' listed punctuation replaces the result with "0" and stops the loop.
                        ' Characters that match no branch are dropped. Example: "-7 5" gives
                        ' "-75"; "1.5" and "12-3" both give "0".
                        For i = 1 To Clip.Length
                            Str_i = Mid(Clip, i, 1)
                            If "0" <= Str_i AndAlso Str_i <= "9" Then           '0<=i<=9
                                Str = Str & Mid(Clip, i, 1)
                            ElseIf Str_i = "-" Then
                                If i = 1 Then                               '-7
                                    Str = Str & Mid(Clip, i, 1)
                                Else
                                    Str = "0"
                                    Exit For
                                End If
                            ElseIf Str_i = "." Then                         '(.)
                                Str = "0"
                                Exit For
                            ElseIf Str_i = " " OrElse Str_i = "　" Then
                            ElseIf "A" <= Str_i AndAlso Str_i <= "Z" OrElse "a" <= Str_i AndAlso Str_i <= "z" Then
                                Str = "0"
                                Exit For
                            ElseIf "!" <= Str_i AndAlso Str_i <= "/" OrElse ":" <= Str_i AndAlso Str_i <= "@" Then
                                Str = "0"
                                Exit For
                            ElseIf "[" <= Str_i AndAlso Str_i <= "`" OrElse "{" <= Str_i AndAlso Str_i <= "}" Then
                                Str = "0"
                                Exit For
                            End If
                        Next
                        '文字がNot Number:"0"ならAP.Pulse:"0"
                        If MD5130D_VbStrings.Right(Str, 1) = "." Then
                            Str = Str & "0"
                        End If
                        ' The filtered string replaces the whole box content rather than being
                        ' inserted at the caret; it can be empty if every character was skipped or
                        ' dropped.
                        Txt_INC_Screen_No1.Text = Str
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    ' Ctrl + c
                    If Len(Txt_INC_Screen_No1.Text) > 0 Then
                        'クリップボードにコピーする
                        Clipboard.SetText(Txt_INC_Screen_No1.Text)
                    End If
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                'enter
                If CheckMovingPulseValue(Long.Parse(Txt_INC_Screen_No1.Text)) = False Then
                    ' An out-of-range value keeps focus in the box. A valid one moves focus to the
                    ' status label, which leaves the box so its Validated handler can reformat it.
                    Exit Sub
                Else
                    Lab_UnitStatus_Screen_No1.Focus()
                End If
            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then '(.)
                ' Relative moves are whole pulses, so a decimal point is never let through.
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then '(-)
                ' A minus is blocked only when the text already contains one, so at most one sign
                ' character can be typed.
                If Txt_INC_Screen_No1.Text.IndexOf("-") <> -1 Then
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same paste and copy handling as the relative box, but Enter checks the speed range 1 to
    ''' 500000 directly instead of calling CheckMovingPulseValue. The minus key is always blocked.
    ''' </summary>
    Private Sub Txt_RSD_Screen_No1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_RSD_Screen_No1.KeyDown
        'Number=1
        Dim Str As String = ""
        Dim i As Integer
        Dim WorkValue As Long
        Dim Clip As String
        Dim Str_i As String

        Try
            If e.Control = True Then 'キー操作
                'ctrl+v/c
                If e.KeyCode = Keys.V Then
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then
                        'クリップボードから貼り付ける
                        Clip = Clipboard.GetText
                        If Len(Clip) = 0 Then Exit Sub
                        Str = ""
                        WorkValue = 0
                        ' Same character filter as the relative box, e.g. "12.5" becomes "0"
                        ' because of the period.
                        For i = 1 To Clip.Length
                            Str_i = Mid(Clip, i, 1)
                            If "0" <= Str_i AndAlso Str_i <= "9" Then           '0<=i<=9
                                Str = Str & Mid(Clip, i, 1)
                            ElseIf Str_i = "-" Then
                                If i = 1 Then                               '-7
                                    Str = Str & Mid(Clip, i, 1)
                                Else
                                    Str = "0"
                                    Exit For
                                End If
                            ElseIf Str_i = "." Then                         '(.)
                                Str = "0"
                                Exit For
                            ElseIf Str_i = " " OrElse Str_i = "　" Then
                            ElseIf "A" <= Str_i AndAlso Str_i <= "Z" OrElse "a" <= Str_i AndAlso Str_i <= "z" Then
                                Str = "0"
                                Exit For
                            ElseIf "!" <= Str_i AndAlso Str_i <= "/" OrElse ":" <= Str_i AndAlso Str_i <= "@" Then
                                Str = "0"
                                Exit For
                            ElseIf "[" <= Str_i AndAlso Str_i <= "`" OrElse "{" <= Str_i AndAlso Str_i <= "}" Then
                                Str = "0"
                                Exit For
                            End If
                        Next
                        '文字がNot Number:"0"ならAP.Pulse:"0"
                        If MD5130D_VbStrings.Right(Str, 1) = "." Then
                            Str = Str & "0"
                        End If
                        Txt_RSD_Screen_No1.Text = Str
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    ' Ctrl + c
                    If Len(Txt_RSD_Screen_No1.Text) > 0 Then
                        'クリップボードにコピーする
                        Clipboard.SetText(Txt_RSD_Screen_No1.Text)
                    End If
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                'enter
                If Txt_RSD_Screen_No1.Text = "" Then
                    ' An empty speed is accepted on Enter and simply leaves the box.
                    Lab_UnitStatus_Screen_No1.Focus()
                    Exit Sub
                ElseIf Long.Parse(Txt_RSD_Screen_No1.Text) >= 1 AndAlso Long.Parse(Txt_RSD_Screen_No1.Text) <= 500000 Then
                    Lab_UnitStatus_Screen_No1.Focus()
                    Exit Sub
                End If
                ' For an out-of-range speed such as 600000 or 0, focus stays and the whole text is
                ' selected, so the next keystroke replaces it.
                Txt_RSD_Screen_No1.SelectionStart = 0
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength
            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then '(.)
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then '(-)
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
#Region "_Validated"
    ''' <summary>
    ''' Strips thousands separators before parsing, so "7,500" is read as 7500. Only text that
    ''' parses and passes CheckMovingPulseValue is reformatted by SetTextBoxLostFocus; anything else
    ''' is left as typed.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_ABS_Screen_No1.Validated
        Dim WorkValue As Long
        If Txt_ABS_Screen_No1.Text = "" Then
            Exit Sub
        ElseIf Not Long.TryParse(Txt_ABS_Screen_No1.Text.Replace(",", ""), WorkValue) Then
            Exit Sub
        ElseIf CheckMovingPulseValue(WorkValue) = False Then
            Exit Sub
        Else
            SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)
        End If
    End Sub

    Private Sub Txt_INC_Screen_No1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_INC_Screen_No1.Validated
        Dim WorkValue As Long
        If Txt_INC_Screen_No1.Text = "" Then
            Exit Sub
        ElseIf Not Long.TryParse(Txt_INC_Screen_No1.Text.Replace(",", ""), WorkValue) Then
            Exit Sub
        ElseIf CheckMovingPulseValue(WorkValue) = False Then
            Exit Sub
        Else
            SetTextBoxLostFocus(Txt_INC_Screen_No1, FormattingConst)
        End If
    End Sub
    ''' <summary>
    ''' An empty speed clears SpeedEditFlag, ending the edit begun in the Enter handler, and a speed
    ''' from 1 to 500000 is kept. Anything else, including text TryParse rejects, is selected in
    ''' full and focus is pulled back into the box. Unlike the pulse boxes, commas are not stripped
    ''' here.
    ''' </summary>
    Private Sub Txt_RSD_Screen_No1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_RSD_Screen_No1.Validated
        'Number=1
        Dim Number As Integer = 1
        Dim WorkValue As Long
        Try
            If Txt_RSD_Screen_No1.Text = "" Then
                gUnit(Number).SpeedEditFlag = False
                Exit Sub
            ElseIf Long.TryParse(Txt_RSD_Screen_No1.Text, WorkValue) AndAlso WorkValue >= 1 AndAlso WorkValue <= 500000 Then
                Exit Sub
            Else
                Txt_RSD_Screen_No1.SelectionStart = 0
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength
                Txt_RSD_Screen_No1.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region
#Region "_Enter"
    ''' <summary>
    ''' SetTextBoxGotFocus pairs with SetTextBoxLostFocus in the Validated handlers, both given
    ''' FormattingConst, so text is prepared for editing on entry and reformatted on exit.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_ABS_Screen_No1.Enter
        SetTextBoxGotFocus(Txt_ABS_Screen_No1, FormattingConst)
    End Sub
    Private Sub Txt_INC_Screen_No1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_INC_Screen_No1.Enter
        SetTextBoxGotFocus(Txt_INC_Screen_No1, FormattingConst)
    End Sub
    ''' <summary>
    ''' The speed box can only be entered while unit 1's serial port exists and is open; otherwise
    ''' focus is pushed straight to the status label. Entering sets SpeedEditFlag, which the stop
    ''' button and an empty speed clear again.
    ''' </summary>
    Private Sub Txt_RSD_Screen_No1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_RSD_Screen_No1.Enter
        'Number=1
        Dim Number As Integer = 1
        If gUnit(Number).gSerialPort Is Nothing Then
            Lab_UnitStatus_Screen_No1.Focus()
            Exit Sub
        ElseIf Not gUnit(Number).gSerialPort.IsOpen Then
            Lab_UnitStatus_Screen_No1.Focus()
            Exit Sub
        Else
            gUnit(Number).SpeedEditFlag = True
            SetTextBoxGotFocus(Txt_RSD_Screen_No1, FormattingConst)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Absolute move start. Guards run in order: the unit is not driving, the text is not empty,
    ''' the port is present and open, and the value parses after comma removal and passes
    ''' CheckMovingPulseValue. Any failure returns without sending. Only the last guard moves focus
    ''' back to the box with its text selected.
    ''' </summary>
    Private Sub Btn_Start_ABS_Screen_No1_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                            Handles Btn_Start_ABS_Screen_No1.Click

        '絶対位置決め 7500
        'ABS X 7500

        Dim Str_CMD As String
        Dim MD5130D_ComPort As New MD5130D_ComPort
        ' The status label is cleared before any guard, so even an ignored click empties it.
        Lab_UnitStatus_Screen_No1.Text = ""
        'Number=1
        Dim Number As Integer = 1

        If gUnit(Number).DriveStatus = True Then
            Exit Sub
        End If

        If Txt_ABS_Screen_No1.Text = "" Then
            Exit Sub
        End If

        If gUnit(Number).gSerialPort Is Nothing Then
            Exit Sub
        ElseIf Not gUnit(Number).gSerialPort.IsOpen Then
            Exit Sub
        End If

        Dim WorkValue As Long
        If Not Long.TryParse(Txt_ABS_Screen_No1.Text.Replace(",", ""), WorkValue) OrElse CheckMovingPulseValue(WorkValue) = False Then
            Txt_ABS_Screen_No1.Focus()
            Txt_ABS_Screen_No1.SelectionStart = 0
            Txt_ABS_Screen_No1.SelectionLength = Txt_ABS_Screen_No1.TextLength
            Exit Sub
        End If

        Try
            ' The target box is disabled before sending; nothing in this handler enables it again.
            Txt_ABS_Screen_No1.Enabled = False
            'パラメータ (Parameter) 立てる?
            Str_CMD = CmdMsgABS & Txt_ABS_Screen_No1.Text.Replace(",", "")
            ' The command is CmdMsgABS followed by the digits with commas removed, so "7,500" is
            ' sent as CmdMsgABS & "7500". A new MD5130D_ComPort is created per click, and the port
            ' itself comes from gUnit(1).
            MD5130D_ComPort.SendCommand_Screen_No_1(gUnit(Number).gSerialPort, Str_CMD)
        Catch ex As UnauthorizedAccessException
            ' An UnauthorizedAccessException from the port stops Timer_Screen_No_1 and is reported
            ' in a dialog; any other exception is only logged.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Relative move start, with the same guard order and error handling as the absolute button but
    ''' using the relative box and CmdMsgINC. The value may be negative, since the paste filter and
    ''' the minus-key rule allow a leading sign.
    ''' </summary>
    Private Sub Btn_Start_INC_Screen_No1_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                               Handles Btn_Start_INC_Screen_No1.Click
        Dim Str_CMD As String
        Dim MD5130D_ComPort As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""
        'Number=1
        Dim Number As Integer = 1

        If gUnit(Number).DriveStatus = True Then
            Exit Sub
        End If


        '相対位置決め移動量 0
        If Txt_INC_Screen_No1.Text = "" Then
            Exit Sub
        End If

        If gUnit(Number).gSerialPort Is Nothing Then
            Exit Sub
        ElseIf Not gUnit(Number).gSerialPort.IsOpen Then
            Exit Sub
        End If

        Dim WorkValue As Long
        If Not Long.TryParse(Txt_INC_Screen_No1.Text.Replace(",", ""), WorkValue) OrElse CheckMovingPulseValue(WorkValue) = False Then
            Txt_INC_Screen_No1.Focus()
            Txt_INC_Screen_No1.SelectionStart = 0
            Txt_INC_Screen_No1.SelectionLength = Txt_INC_Screen_No1.TextLength
            Exit Sub
        End If

        Try
            Txt_INC_Screen_No1.Enabled = False
            'パラメータ (Parameter) 立てる?
            Str_CMD = CmdMsgINC & Txt_INC_Screen_No1.Text.Replace(",", "")
            MD5130D_ComPort.SendCommand_Screen_No_1(gUnit(Number).gSerialPort, Str_CMD)
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Sends CmdMsgCNTm on its own, with no value. It checks only DriveStatus and the port, and
    ''' disables Btn_Start_CNTp_Screen_No1 before sending.
    ''' </summary>
    Private Sub Btn_Start_CNTm_Screen_No1_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                              Handles Btn_Start_CNTm_Screen_No1.Click
        Dim MD5130D_ComPort As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""
        'Number=1
        Dim Number As Integer = 1

        If gUnit(Number).DriveStatus = True Then
            Exit Sub
        End If

        If gUnit(Number).gSerialPort Is Nothing Then
            Exit Sub
        ElseIf Not gUnit(Number).gSerialPort.IsOpen Then
            Exit Sub
        End If

        Try
            Btn_Start_CNTp_Screen_No1.Enabled = False
            'パラメータ (Parameter) 立てる?
            MD5130D_ComPort.SendCommand_Screen_No_1(gUnit(Number).gSerialPort, CmdMsgCNTm)
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Sends CmdMsgCNTp and disables Btn_Start_CNTm_Screen_No1. Both continuous buttons are enabled
    ''' again by the stop handler.
    ''' </summary>
    Private Sub Btn_Start_CNTp_Screen_No1_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                              Handles Btn_Start_CNTp_Screen_No1.Click
        Dim MD5130D_ComPort As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""
        'Number=1
        Dim Number As Integer = 1

        If gUnit(Number).DriveStatus = True Then
            Exit Sub
        End If

        If gUnit(Number).gSerialPort Is Nothing Then
            Exit Sub
        ElseIf Not gUnit(Number).gSerialPort.IsOpen Then
            Exit Sub
        End If

        Try
            Btn_Start_CNTm_Screen_No1.Enabled = False
            'パラメータ (Parameter) 立てる?
            MD5130D_ComPort.SendCommand_Screen_No_1(gUnit(Number).gSerialPort, CmdMsgCNTp)
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ''' <summary>
    ''' Stop runs only while DriveStatus is True, the reverse of the start buttons, and still needs
    ''' an open port.
    ''' </summary>
    Private Sub Btn_Stop_SST_Screen_No1_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles Btn_Stop_SST_Screen_No1.Click
        Dim MD5130D_ComPort As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""
        'Number=1
        Dim Number As Integer = 1


        If gUnit(Number).DriveStatus = False Then
            Exit Sub
        End If

        '機器状態
        If gUnit(Number).gSerialPort Is Nothing Then
            Exit Sub
        ElseIf Not gUnit(Number).gSerialPort.IsOpen Then
            Exit Sub
        End If
        Try

            MD5130D_ComPort.SendCommand_Screen_No_1(gUnit(Number).gSerialPort, CmdMsgSST)

            ' Both continuous buttons are re-enabled and SpeedEditFlag is cleared after CmdMsgSST
            ' is sent. If the send throws, these steps are skipped, because they follow the call
            ' inside the Try.
            Btn_Start_CNTp_Screen_No1.Enabled = True
            Btn_Start_CNTm_Screen_No1.Enabled = True
            '移動速度
            gUnit(Number).SpeedEditFlag = False

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
End Class
