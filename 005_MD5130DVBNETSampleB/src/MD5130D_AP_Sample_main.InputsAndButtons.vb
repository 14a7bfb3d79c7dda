' Handles keyboard, focus and click events for screen No.1: the ABS and INC pulse boxes, the RSD
' speed box and the two start buttons. KeyDown filters Ctrl+V pastes down to digits and a leading
' minus, copies on Ctrl+C, checks the value on Enter and blocks keys the value may not hold, while
' KeyPress passes each typed character to a checker that decides whether to drop it. Enter and
' Validated call SetTextBoxGotFocus and SetTextBoxLostFocus around editing, and the RSD box's
' Validated keeps an out-of-range speed selected in the box. Each start button checks that unit 1
' is not driving and has an open serial port, validates the pulse value, disables the box and
' sends CmdMsgABS or CmdMsgINC plus the digits through MD5130D_ComPort. Unit 1's DriveStatus,
' gSerialPort and SpeedEditFlag, together with gSLMT_Flag, are the state these handlers read or
' set.
Option Compare Binary
Option Explicit On
Option Strict On
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "Screen No.1"

    ''' <summary>
    ''' On Ctrl+V the clipboard text is filtered and replaces the box text, and Ctrl+C copies the
    ''' box only when it is not empty. On Enter, focus moves to the status label only when
    ''' CheckMovingPulseValue accepts the number. Any exception, such as Long.Parse failing on empty
    ''' or comma-formatted text at Enter, is only written to the console, and focus stays in the
    ''' box.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_KeyDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs _
    ) Handles Txt_ABS_Screen_No1.KeyDown

        Dim DecStart As Double = 0
        Dim DecEnd As Double = 0
        Dim pasteString As String
        Dim pasteText As String = ""
        Dim DecLenText As Long
        Dim DecI As Integer

        Dim Port As New MD5130D_ComPort

        Try

            If e.Control = True Then

                If e.KeyCode = Keys.V Then
                    ' Suppressing the keystroke keeps the text box's own paste from running, so
                    ' only the filtered text below is ever inserted. This also holds when the
                    ' clipboard has no text.
                    e.SuppressKeyPress = True

                    'paste
                    If Clipboard.ContainsText = True Then

                        pasteString = Clipboard.GetText

                        ' An empty clipboard string leaves the box unchanged.
                        If Len(pasteString) = 0 Then Exit Sub

                        pasteText = ""
                        DecLenText = 0
                        For DecI = 1 To pasteString.Length
                            'Integer  0:48  9:57
                            'Integer  A:65  Z:90  a:97  z:122
                            'Integer  !:33  /:47:  :58
                            'Integer @:64   [:91   `:96
                            'Integer  {:123   ~:126
                            Select Case Mid(pasteString, DecI, 1)
                                ' Select Case takes the first matching Case and, under Option
                                ' Compare Binary, compares by character code, so '-' and '.' are
                                ' caught by their own Cases before the '!' To '/' range can match
                                ' them. Examples: '12 34' gives '1234' and '-500' gives '-500',
                                ' while '5-0', '1.5' and 'abc' each give '0'. Characters that
                                ' match no Case, such as '~', tab or line breaks, are dropped, so
                                ' '12' followed by a newline gives '12'.
                                Case "0" To "9"
                                    pasteText = pasteText + Mid(pasteString, DecI, 1)
                                Case "-"
                                    If DecI = 1 Then
                                        pasteText = pasteText + Mid(pasteString, DecI, 1)
                                    Else
                                        ' A minus anywhere after the first character rejects the
                                        ' whole paste as '0', even when only spaces come before
                                        ' it: ' -5' gives '0'.
                                        pasteText = "0"
                                        GoTo chk_ok_copy_data
                                    End If
                                Case "."
                                    ' The value is parsed as a Long, so any period rejects the
                                    ' paste.
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                ' Spaces are skipped, so the digits on either side of a space are
                                ' joined.
                                Case " ", ""
                                ' Letters and the listed punctuation ranges throw away everything
                                ' collected so far and store '0' instead.
                                Case "A" To "Z", "a" To "z"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case "!" To "/", ":" To "@"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case "[" To "`", "{" To "}"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                            End Select
                        Next

' Control reaches this label either by a rejection jump or by finishing the loop. The result then
' overwrites the whole box text rather than being inserted at the caret.
chk_ok_copy_data:

                        If MD5130D_VbStrings.Right(pasteText, 1) = "." Then pasteText = pasteText + "0"

                        'Screen No.1
                        Txt_ABS_Screen_No1.Text = pasteText
                    End If
                ElseIf e.KeyCode = Keys.C Then

                    'copy
                    If Txt_ABS_Screen_No1.Text <> "" Then

                        'Screen No.1
                        Clipboard.SetText(Txt_ABS_Screen_No1.Text)
                    End If
                End If

            ElseIf e.KeyCode = Keys.Enter Then

                ' Long.Parse has no comma handling, so pressing Enter on an empty or comma-grouped
                ' value throws into the Catch, and focus stays in the box.
                If CheckMovingPulseValue(Long.Parse(Txt_ABS_Screen_No1.Text)) = False Then Exit Sub

                'Set focus to POSITION label.
                Lab_UnitStatus_Screen_No1.Focus() 'Screen No.1

            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then

                ' Decimal keys never reach the box, since the value must parse as a whole number.
                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then

                ' A minus key is let through only while the text has no '-' yet, so at most one
                ' sign can be typed.
                If Not Txt_ABS_Screen_No1.Text.IndexOf("-") = -1 Then
                    e.SuppressKeyPress = True
                End If

            End If

        Catch ex As Exception

            ' Errors in KeyDown are only logged; no message is shown to the user.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    Private Sub Txt_ABS_Screen_No1_KeyPress( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs _
    ) Handles Txt_ABS_Screen_No1.KeyPress

        Dim DecUnitNo As Integer = 1

        ' While unit 1 is driving, every typed character is discarded, so the target cannot be
        ' edited during a move. This check runs outside the Try.
        If gUnit(DecUnitNo).DriveStatus = True Then

            e.Handled = True

            Exit Sub

        End If

        Try

            ' A True result from CheckKeyPressSignDecimalPoint marks the character as handled, so
            ' it is not inserted.
            If CheckKeyPressSignDecimalPoint(e) = True Then

                e.Handled = True

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            ' Errors in KeyPress are logged and also shown in a message box, unlike errors in
            ' KeyDown.
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub Txt_ABS_Screen_No1_Validated( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Txt_ABS_Screen_No1.Validated

        ' Empty text is skipped, and text that is not a whole number is left as it is.
        If Txt_ABS_Screen_No1.Text = "" Then Exit Sub

        Dim PulseValue As Long
        ' Commas are stripped first, so '1,000' parses as 1000.
        If Not Long.TryParse(Txt_ABS_Screen_No1.Text.Replace(",", ""), PulseValue) Then Exit Sub
        ' A value that CheckMovingPulseValue rejects is left unformatted, so SetTextBoxLostFocus
        ' runs only on accepted numbers.
        If CheckMovingPulseValue(PulseValue) = False Then Exit Sub

        'ON LOST FOCUS
        SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)

    End Sub

    ''' <summary>
    ''' Pairs with Validated: SetTextBoxGotFocus runs on every entry, while SetTextBoxLostFocus runs
    ''' only when the value is accepted.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_Enter( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Txt_ABS_Screen_No1.Enter

        'ON GOT FOCUS
        SetTextBoxGotFocus(Txt_ABS_Screen_No1, FormattingConst)

    End Sub

    ''' <summary>
    ''' Same key handling as the ABS box's KeyDown, applied to the INC box.
    ''' </summary>
    Private Sub Txt_INC_Screen_No1_KeyDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs _
    ) Handles Txt_INC_Screen_No1.KeyDown

        Dim pasteString As String
        Dim pasteText As String = ""
        Dim DecLenText As Long
        Dim DecI As Integer

        Try
            If e.Control = True Then
                'paste
                If e.KeyCode = Keys.V Then
                    e.SuppressKeyPress = True

                    If Clipboard.ContainsText = True Then

                        pasteString = Clipboard.GetText

                        If Len(pasteString) = 0 Then Exit Sub

                        pasteText = ""
                        DecLenText = 0
                        ' Same paste filter as the ABS box: digits and a leading minus are kept,
                        ' spaces and unmatched characters are dropped, and any other listed
                        ' character turns the whole paste into '0'.
                        For DecI = 1 To pasteString.Length
                            'Integer  0:48  9:57
                            'Integer  A:65  Z:90  a:97  z:122
                            'Integer  !:33  /:47:  :58
                            'Integer @:64   [:91   `:96
                            'Integer  {:123   ~:126
                            Select Case Mid(pasteString, DecI, 1)
                                Case "0" To "9"
                                    pasteText = pasteText + Mid(pasteString, DecI, 1)
                                Case "-"
                                    If DecI = 1 Then
                                        pasteText = pasteText + Mid(pasteString, DecI, 1)
                                    Else
                                        pasteText = "0"
                                        GoTo chk_ok_copy_data
                                    End If
                                Case "."
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case " ", ""
                                Case "A" To "Z", "a" To "z"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case "!" To "/", ":" To "@"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case "[" To "`", "{" To "}"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                            End Select
                        Next

chk_ok_copy_data:

                        If MD5130D_VbStrings.Right(pasteText, 1) = "." Then pasteText = pasteText + "0"

                        'Screen No.1
                        Txt_INC_Screen_No1.Text = pasteText
                    End If

                ElseIf e.KeyCode = Keys.C Then

                    'copy
                    If Txt_INC_Screen_No1.Text <> "" Then

                        'Screen No.1
                        Clipboard.SetText(Txt_INC_Screen_No1.Text)
                    End If

                End If

            ElseIf e.KeyCode = Keys.Enter Then

                ' As for the ABS box, a parse failure here only reaches the console log.
                If CheckMovingPulseValue(Long.Parse(Txt_INC_Screen_No1.Text)) = False Then Exit Sub


                'Set focus to POSITION label.
                Lab_UnitStatus_Screen_No1.Focus() 'Screen No.1


            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then

                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then

                If Not Txt_INC_Screen_No1.Text.IndexOf("-") = -1 Then
                    e.SuppressKeyPress = True
                End If

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    Private Sub Txt_INC_Screen_No1_KeyPress( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs _
    ) Handles Txt_INC_Screen_No1.KeyPress

        Dim DecUnitNo As Integer = 1

        ' Typing is blocked while unit 1 is driving, as for the ABS box.
        If gUnit(DecUnitNo).DriveStatus = True Then

            e.Handled = True

            Exit Sub

        End If

        Try

            If CheckKeyPressSignDecimalPoint(e) = True Then

                e.Handled = True

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub Txt_INC_Screen_No1_Validated( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Txt_INC_Screen_No1.Validated

        ' Same checks as the ABS box's Validated: empty, non-numeric and rejected values all skip
        ' the lost-focus formatting.
        If Txt_INC_Screen_No1.Text = "" Then Exit Sub

        Dim PulseValue As Long
        If Not Long.TryParse(Txt_INC_Screen_No1.Text.Replace(",", ""), PulseValue) Then Exit Sub
        If CheckMovingPulseValue(PulseValue) = False Then Exit Sub

        'ON LOST FOCUS
        SetTextBoxLostFocus(Txt_INC_Screen_No1, FormattingConst)

    End Sub

    Private Sub Txt_INC_Screen_No1_Enter( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Txt_INC_Screen_No1.Enter

        'ON GOT FOCUS
        SetTextBoxGotFocus(Txt_INC_Screen_No1, FormattingConst)

    End Sub

    ''' <summary>
    ''' On Enter, an empty box or a speed from 1 to 500000 moves focus to the status label, while an
    ''' out-of-range speed selects the whole text for retyping. For example, 1500 moves focus, but 0
    ''' or 600000 stays selected.
    ''' </summary>
    Private Sub Txt_RSD_Screen_No1_KeyDown( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs _
    ) Handles Txt_RSD_Screen_No1.KeyDown

        Dim pasteString As String
        Dim pasteText As String = ""
        Dim DecLenText As Long
        Dim DecI As Integer

        Try

            If e.Control = True Then
                'paste
                If e.KeyCode = Keys.V Then
                    e.SuppressKeyPress = True

                    If Clipboard.ContainsText = True Then

                        pasteString = Clipboard.GetText

                        If Len(pasteString) = 0 Then Exit Sub

                        pasteText = ""
                        DecLenText = 0
                        For DecI = 1 To pasteString.Length
                            'Integer  0:48  9:57
                            'Integer  A:65  Z:90  a:97  z:122
                            'Integer  !:33  /:47:  :58
                            'Integer @:64   [:91   `:96
                            'Integer  {:123   ~:126
                            Select Case Mid(pasteString, DecI, 1)
                                Case "0" To "9"
                                    pasteText = pasteText + Mid(pasteString, DecI, 1)
                                Case "-"
                                    If DecI = 1 Then
                                        pasteText = pasteText + Mid(pasteString, DecI, 1)
                                    Else
                                        pasteText = "0"
                                        GoTo chk_ok_copy_data
                                    End If
                                Case "."
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case " ", ""
                                Case "A" To "Z", "a" To "z"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case "!" To "/", ":" To "@"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                                Case "[" To "`", "{" To "}"
                                    pasteText = "0"
                                    GoTo chk_ok_copy_data
                            End Select
                        Next

chk_ok_copy_data:

                        If MD5130D_VbStrings.Right(pasteText, 1) = "." Then pasteText = pasteText + "0"

                        'Screen No.1
                        Txt_RSD_Screen_No1.Text = pasteText
                    End If

                ElseIf e.KeyCode = Keys.C Then

                    'copy
                    If Txt_RSD_Screen_No1.Text <> "" Then

                        'Screen No.1
                        Clipboard.SetText(Txt_RSD_Screen_No1.Text)
                    End If

                End If

            ElseIf e.KeyCode = Keys.Enter Then

                ' An empty speed is accepted on Enter without being parsed.
                If Txt_RSD_Screen_No1.Text = "" Then


                    'Set focus to POSITION label.
                    Lab_UnitStatus_Screen_No1.Focus() 'Screen No.1

                    Exit Sub

                End If

                ' Long.Parse runs before the range test, so text that is not a plain integer
                ' throws into the Catch rather than being selected.
                If Not (Long.Parse(Txt_RSD_Screen_No1.Text) < 1 OrElse _
                   Long.Parse(Txt_RSD_Screen_No1.Text) > 500000) Then


                    'Set focus to POSITION label.
                    Lab_UnitStatus_Screen_No1.Focus() 'Screen No.1

                    Exit Sub

                End If

                'TextBox Select
                Txt_RSD_Screen_No1.SelectionStart = 0
                ' Selecting all of the text lets the next keystroke replace the bad speed.
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength

            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then

                ' Decimal and minus keys are always suppressed in this box, so only positive whole
                ' speeds can be typed.
                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then

                e.SuppressKeyPress = True

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the ABS and INC boxes, there is no DriveStatus check, so a speed can be typed while
    ''' unit 1 is driving. CheckKeyPressSpeedDecimal decides which characters are dropped.
    ''' </summary>
    Private Sub Txt_RSD_Screen_No1_KeyPress( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs _
    ) Handles Txt_RSD_Screen_No1.KeyPress

        Try
            If CheckKeyPressSpeedDecimal(e) = True Then

                e.Handled = True

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub Txt_RSD_Screen_No1_Validated( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Txt_RSD_Screen_No1.Validated

        Dim DecUnitNo As Integer = 1
        Dim SpeedValue As Long

        Try

            If Txt_RSD_Screen_No1.Text = "" Then

                ' Emptying the box ends speed editing by clearing the flag that the Enter handler
                ' set.
                gUnit(DecUnitNo).SpeedEditFlag = False

                Exit Sub

            End If

            ' Only an out-of-range or unparsable speed reaches the lines below, which select the
            ' text and pull focus back.
            If Long.TryParse(Txt_RSD_Screen_No1.Text, SpeedValue) AndAlso Not (SpeedValue < 1 OrElse _
               SpeedValue > 500000) Then

                ' A valid speed leaves SpeedEditFlag True; only an emptied box clears it.
                Exit Sub

            End If

            'TextBox Select
            Txt_RSD_Screen_No1.SelectionStart = 0
            Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength
            ' Focus is pulled back so the user stays in the box with the out-of-range speed
            ' selected.
            Txt_RSD_Screen_No1.Focus()

        Catch ex As Exception

            ' Errors here are only logged.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    Private Sub Txt_RSD_Screen_No1_Enter( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Txt_RSD_Screen_No1.Enter

        Dim DecUnitNo As Integer = 1

        ' The Nothing test must come first, since reading IsOpen on a missing port would throw.
        ' Without a port, the box hands focus straight to the status label, so the speed cannot be
        ' edited.
        If gUnit(DecUnitNo).gSerialPort Is Nothing Then

            'Set focus to POSITION label.
            Lab_UnitStatus_Screen_No1.Focus() 'Screen No.1

            Exit Sub

        End If

        ' A closed port also refuses editing. Only an open port leads to SpeedEditFlag being set
        ' and the focus formatting being applied.
        If gUnit(DecUnitNo).gSerialPort.IsOpen = False Then

            'Set focus to POSITION label.
            Lab_UnitStatus_Screen_No1.Focus() 'Screen No.1

            Exit Sub

        End If

        'TextBox Set
        gUnit(DecUnitNo).SpeedEditFlag = True

        'ON GOT FOCUS
        SetTextBoxGotFocus(Txt_RSD_Screen_No1, FormattingConst)

    End Sub

    ''' <summary>
    ''' Checks, in this order, that unit 1 is not driving, the box is not empty, the port exists and
    ''' is open, and the value parses and passes CheckMovingPulseValue. The earlier failures exit
    ''' silently; only a failed value check selects the text for correction.
    ''' </summary>
    Private Sub Btn_Start_ABS_Screen_No1_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Btn_Start_ABS_Screen_No1.Click

        Dim DecUnitNo As Integer = 1
        Dim Port As New MD5130D_ComPort
        Dim Cmd As String

        ' The status label and gSLMT_Flag are cleared before any check, so even a rejected click
        ' resets them.
        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        If gUnit(DecUnitNo).DriveStatus = True Then

            Exit Sub

        End If

        If Txt_ABS_Screen_No1.Text = "" Then

            Exit Sub

        End If

        'gSerial_Port_Connect
        If gUnit(DecUnitNo).gSerialPort Is Nothing Then

            Exit Sub

        End If

        'gSerial_Port_Status = "Open" Or "Close"
        If gUnit(DecUnitNo).gSerialPort.IsOpen = False Then

            Exit Sub

        End If

        Dim PulseValue As Long
        ' OrElse short-circuits, so CheckMovingPulseValue only sees a value that parsed.
        If Not Long.TryParse(Txt_ABS_Screen_No1.Text.Replace(",", ""), PulseValue) OrElse CheckMovingPulseValue(PulseValue) = False Then
            Txt_ABS_Screen_No1.Focus()
            Txt_ABS_Screen_No1.SelectionStart = 0
            Txt_ABS_Screen_No1.SelectionLength = Txt_ABS_Screen_No1.TextLength
            Exit Sub
        End If

        Try

            ' The box is disabled before the send, so it stays disabled if sending throws; this
            ' handler never re-enables it.
            Txt_ABS_Screen_No1.Enabled = False


            ' Commas are removed for the command text: '-1,000' gives CmdMsgABS followed by
            ' '-1000'.
            Cmd = CmdMsgABS + Txt_ABS_Screen_No1.Text.Replace(",", "")
            Port.SendCommand_Screen_No_1(gUnit(DecUnitNo).gSerialPort, Cmd)

        Catch ex As System.UnauthorizedAccessException
            ' An UnauthorizedAccessException from the port stops Timer_Screen_No_1 and is shown
            ' with a hand icon; other errors are only logged.
            Timer_Screen_No_1.Enabled = False

            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Hand)

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the ABS start button, but sends CmdMsgINC with the INC box value instead.
    ''' </summary>
    Private Sub Btn_Start_INC_Screen_No1_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles Btn_Start_INC_Screen_No1.Click

        Dim DecUnitNo As Integer = 1
        Dim Port As New MD5130D_ComPort
        Dim Cmd As String

        Lab_UnitStatus_Screen_No1.Text = ""
        gSLMT_Flag = False

        If gUnit(DecUnitNo).DriveStatus = True Then

            Exit Sub

        End If

        If Txt_INC_Screen_No1.Text = "" Then

            Exit Sub

        End If

        'gSerial_Port_Connect
        If gUnit(DecUnitNo).gSerialPort Is Nothing Then

            Exit Sub

        End If

        'gSerial_Port_Status = "Open" Or "Close"
        If gUnit(DecUnitNo).gSerialPort.IsOpen = False Then

            Exit Sub

        End If

        Dim PulseValue As Long
        If Not Long.TryParse(Txt_INC_Screen_No1.Text.Replace(",", ""), PulseValue) OrElse CheckMovingPulseValue(PulseValue) = False Then
            Txt_INC_Screen_No1.Focus()
            Txt_INC_Screen_No1.SelectionStart = 0
            Txt_INC_Screen_No1.SelectionLength = Txt_INC_Screen_No1.TextLength
            Exit Sub
        End If

        Try

            ' As with the ABS button, the box stays disabled after this handler returns.
            Txt_INC_Screen_No1.Enabled = False


            ' '2,500' is sent as CmdMsgINC followed by '2500'.
            Cmd = CmdMsgINC + Txt_INC_Screen_No1.Text.Replace(",", "")
            Port.SendCommand_Screen_No_1(gUnit(DecUnitNo).gSerialPort, Cmd)

        Catch ex As System.UnauthorizedAccessException
            ' Port access errors stop Timer_Screen_No_1, just as in the ABS start handler.
            Timer_Screen_No_1.Enabled = False

            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Hand)

        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

#End Region

End Class
