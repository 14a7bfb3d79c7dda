' Handles the Y-axis controls of unit 1 on a form that talks to its unit over a SerialPort: speed
' entry, absolute and incremental moves, continuous moves in either direction, homing, stop, speed
' set and motor free, plus a reset that covers both axes. The five start handlers clear the Y
' status label and soft-limit flag, refuse to run while DriveStatusY is True or the port is
' missing or closed, and then send a command. That command is a prefix constant, with the entered
' number appended where the move needs one, sent through MD5130D_ComPort.SendCommand_Screen_No_1.
' State is shared through gUnit(1), whose Y-suffixed flags gate the handlers, and through the
' Enabled state of the continuous-move buttons, which stop and reset restore. Helper routines
' filter keystrokes, range-check pulse counts, copy the response message tables up to their FF end
' marker, and add or strip number formatting on text boxes.
Option Strict Off
Option Explicit On
Imports System.IO.Ports

Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
#End Region

#Region "FORM定数、変数定義"
    '-----------------------------------------------------------------
    'Textエリア書式定義
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    '定数定義
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    'CMDコマンド要求メッセージの文字列定義
    '-----------------------------------------------------------------
#End Region

#Region "FORM変数定義"
    '-----------------------------------------------------------------
    'CMD Responceエラーメッセージテーブル構造体定義
    '-----------------------------------------------------------------
    Structure CMD_RespStructure
        ''' <summary>
        ''' Pairs a response code with its message text; in the tables copied by
        ''' Command_Response_ErrorMessageTable_Creation, an entry whose RspNo is "FF" marks the end.
        ''' </summary>
        Dim RspNo As String
        Dim ErrMsg As String
        ''' <summary>
        ''' Lets a table entry be built in one expression from a code and a message.
        ''' </summary>
        Sub New(ByVal RspCode As String, ByVal Emsg As String)
            RspNo = RspCode
            ErrMsg = Emsg
        End Sub
    End Structure
    '-----------------------------------------------------------------
    'Unit構造体定義
    '-----------------------------------------------------------------
    Structure UnitStructure
        ''' <summary>
        ''' One record per unit; fields without a suffix belong to the X axis and their Y-suffixed
        ''' twins to the Y axis, as the reset handler clears each pair separately.
        ''' </summary>
        Dim Id As String
        Dim ComNo As String
        Dim Version As String
        Dim Axis As String
        Dim UnitName As String
        ''' <summary>
        ''' Speed text kept per axis, separate from what the speed text box shows.
        ''' </summary>
        Dim SettingSpeede As String
        Dim SettingSpeedeY As String
        ''' <summary>
        ''' Set True when the speed box gains focus on a connected unit; cleared when the box is
        ''' left empty, on stop and on reset.
        ''' </summary>
        Dim SpeedEditFlag As Boolean
        Dim SpeedEditFlagY As Boolean
        ''' <summary>
        ''' True while the axis is driving; the start handlers return at once when it is True, and
        ''' the stop handler only sends when it is True.
        ''' </summary>
        Dim DriveStatus As Boolean
        Dim DriveStatusY As Boolean
        ''' <summary>
        ''' Mirrors the motor-free check box and is compared with it so that setting Checked from
        ''' code does not resend a command.
        ''' </summary>
        Dim MotorFreeActive As Boolean
        Dim MotorFreeActiveY As Boolean
        ''' <summary>
        ''' One port serves both axes; every Y handler and the reset send through
        ''' gUnit(1).gSerialPort.
        ''' </summary>
        Dim gSerialPort As SerialPort
    End Structure
    '-----------------------------------------------------------------
    'CMD Responceエラーメッセージテーブル
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    'EEV Responceエラーメッセージテーブル
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    'Slmt flag
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    'Unit構造体宣言
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    'Delegate_DispRDR
    '-----------------------------------------------------------------
    Private Delegate Sub Delegate_Dev1DispUnitName()
    ''' <summary>
    ''' Every delegate here except Delegate_Dev1DispUnitName takes one String named Data.
    ''' </summary>
    Private Delegate Sub Delegate_CtrlCMD(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDR(ByVal Data As String)
    Private Delegate Sub Delegate_DispRSD(ByVal Data As String)
    Private Delegate Sub Delegate_DispRRP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRLP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDT(ByVal Data As String)
    Private Delegate Sub Delegate_DispSPG(ByVal Data As String)
#End Region

#Region "信号位置定義定数"
    ''' <summary>
    ''' Each input signal has its own position, running from 15 for Zp down to 6 for Emg; no two
    ''' members share a value.
    ''' </summary>
    Enum InSignalPos
        Zp = 15
        Home = 14
        Ecz = 13
        Eca = 12
        Ecb = 11
        In0 = 10
        In1 = 9
        Lmtp = 8
        Lmtm = 7
        Emg = 6
    End Enum
#End Region

    ' Screen numbers that index gUnit; screen 1 is the one X/Y unit.
    Enum e_MD5230A_Screen_No
        Screen_No_1 = 1
    End Enum

#Region "SPD Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Txt_SPD_Y_KeyDown
    'Purpose          :キーの押し下げイベント処理
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :
    '-----------------------------------------------------------------
    Private Sub Txt_SPD_Y_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Txt_SPD_Y.KeyDown
        ' Filters what reaches the Y speed box: pasted text is cleaned, Ctrl+C copies, Enter
        ' checks the range, and the period and minus keys are swallowed so the speed stays a
        ' positive integer.
        Const UnitNo As Integer = 1
        Dim i As Integer
        Dim data As Long
        Dim s_data As String
        Dim tempText As String
        Dim tempData As String = ""
        Try
            ' Ctrl combinations are handled first, so Ctrl+V is reached here and never falls
            ' through to the plain-key branches below.
            If e.Control = True Then 'CTRLキーが押されているときtrue
                If e.KeyCode = System.Windows.Forms.Keys.V Then 'CTRL + V
                    ' Suppressing the key stops the box's own paste, so only the cleaned text set
                    ' further down reaches the box.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText() Then
                        s_data = Clipboard.GetText()
                        If Len(s_data) = 0 Then
                            Exit Try
                        End If
                        tempData = ""
                        data = 0
                        ' Walks the pasted text one character at a time: digits are kept, spaces
                        ' are dropped, and letters, a period or punctuation reset the result to
                        ' "0" and stop the scan. For example "1 200" becomes "1200", and "12.5" or
                        ' "12a" becomes "0". Characters that match no branch are dropped.
                        For i = 1 To s_data.Length
                            tempText = Mid(s_data, i, 1) 'i番目の文字を取得する
                            If ("0" <= tempText) AndAlso (tempText <= "9") Then
                                tempData = tempData & Mid(s_data, i, 1)

                            ElseIf tempText = "-" Then
                                ' A minus is kept only as the very first character, so "-300"
                                ' survives the scan while "3-00" becomes "0".
                                If i = 1 Then

                                    tempData = tempData & Mid(s_data, i, 1)
                                Else
                                    ' Any rejected character discards every digit collected so far
                                    ' rather than keeping a partial number.
                                    tempData = "0"
                                    Exit For
                                End If
                            ElseIf tempText = "." Then
                                tempData = "0"
                                Exit For
                            ElseIf tempText = " " Then
                            ElseIf tempText = "" Then
                            ElseIf (("A" <= tempText) AndAlso (tempText <= "Z")) OrElse (("a" <= tempText) AndAlso (tempText <= "z")) Then
                                tempData = "0"
                                Exit For
                            ElseIf (("!" <= tempText) AndAlso (tempText <= "/")) OrElse ((":" <= tempText) AndAlso (tempText <= "@")) Then
                                tempData = "0"
                                Exit For
                            ElseIf (("[" <= tempText) AndAlso (tempText <= "`")) OrElse (("{" <= tempText) AndAlso (tempText <= "}")) Then
                                tempData = "0"
                                Exit For
                            End If
                        Next
                        If MD5130D_VbStrings.Right(tempData, 1) = "." Then
                            tempData = tempData & "0"
                        End If

                        ' Replaces the whole box, not just the selection, with the cleaned result.
                        Txt_SPD_Y.Text = tempData
                    End If

                ElseIf e.KeyCode = System.Windows.Forms.Keys.C Then 'CTRL + C
                    If Txt_SPD_Y.Text <> "" Then
                        ' Copies the whole box and not only the selection.
                        Clipboard.SetText(Txt_SPD_Y.Text)
                    End If

                End If
            ElseIf (e.KeyCode = System.Windows.Forms.Keys.Enter) Then 'Enter key pressed event
                '-----------------------------------------------------------------
                If Txt_SPD_Y.Text = "" Then
                    ' An empty box is accepted; moving focus to the status label makes the box run
                    ' its Validated check.
                    Lab_UnitStatus_Y.Focus()
                    Exit Try
                End If
                ' The accepted speed range is 1 to 500000 inclusive. Text that is out of range is
                ' fully selected so the next keystroke overwrites it, and the focus stays in the
                ' box. Text that is not a number makes Long.Parse throw, and the Catch below only
                ' logs it.
                If ((Long.Parse(Txt_SPD_Y.Text) >= 1) AndAlso (Long.Parse(Txt_SPD_Y.Text) <= 500000)) = False Then
                    Txt_SPD_Y.SelectionStart = 0
                    Txt_SPD_Y.SelectionLength = Txt_SPD_Y.TextLength
                Else
                    Lab_UnitStatus_Y.Focus()
                End If
            ElseIf (e.KeyCode = System.Windows.Forms.Keys.Decimal) OrElse (e.KeyCode = System.Windows.Forms.Keys.OemPeriod) Then 'Period
                ' Swallowing the period and minus keys here stops them before KeyPress, so a
                ' pasted minus is the only way one can appear.
                e.SuppressKeyPress = True
            ElseIf (e.KeyCode = System.Windows.Forms.Keys.Subtract) OrElse (e.KeyCode = System.Windows.Forms.Keys.OemMinus) Then 'Hyphen
                e.SuppressKeyPress = True
            Else
                'DoNothing
            End If
        Catch ex As Exception
            ' Errors are only written to the console; the box keeps whatever text it had.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    '-----------------------------------------------------------------
    'Sub ProcedureName:Txt_SPD_Y_KeyPress
    'Purpose          :キー押し下げイベントの処理（少数点）
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Txt_SPD_Y_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_SPD_Y.KeyPress
        Try
            'キーの入力チェック s_num
            If CheckKeyPressSpeedDecimal(e) = True Then
                e.Handled = True
            Else
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '-----------------------------------------------------------------
    'Sub ProcedureName:Tx_SPD_Y_Validated
    'Purpose          :テキストの入力内容チェックを行う
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Tx_SPD_Y_Validated(sender As System.Object, e As System.EventArgs) Handles Txt_SPD_Y.Validated
        ' Runs after focus has left the speed box; it keeps the same 1 to 500000 range as the
        ' Enter key handler.
        Const UnitNo As Integer = 1
        Try
            ' An empty box means the user is no longer editing, so the edit flag is cleared.
            If Txt_SPD_Y.Text = "" Then
                gUnit(UnitNo).SpeedEditFlagY = False
                Exit Try
            End If
            ' A value in range leaves SpeedEditFlagY as it was set on entry; the value is only
            ' sent when Btn_Set_SPD_Y is pressed.
            If ((Long.Parse(Txt_SPD_Y.Text) >= 1) AndAlso (Long.Parse(Txt_SPD_Y.Text) <= 500000)) = True Then
                'check ok
            Else
                ' Out of range, the text is selected and focus is pulled back, so the user cannot
                ' leave the box with a bad value.
                Txt_SPD_Y.SelectionStart = 0
                Txt_SPD_Y.SelectionLength = Txt_SPD_Y.TextLength
                Txt_SPD_Y.Focus()
                Exit Try
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    '-----------------------------------------------------------------
    'Sub ProcedureName:Txt_SPD_Y_Enter
    'Purpose          :テキストの入力内容チェックを行う
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Txt_SPD_Y_Enter(sender As System.Object, e As System.EventArgs) Handles Txt_SPD_Y.Enter
        ' Without an open port, focus is sent straight to the status label, so the speed box
        ' cannot be edited while disconnected.
        Const UnitNo As Integer = 1
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Lab_UnitStatus_Y.Focus()
        Else
            If gUnit(UnitNo).gSerialPort.IsOpen = False Then
                Lab_UnitStatus_Y.Focus()
                Exit Sub
            End If
            ' Marks that the Y speed is being edited, which is only possible on a connected unit.
            gUnit(UnitNo).SpeedEditFlagY = True
            ' Strips any display formatting, such as group commas, and selects all the text so the
            ' user edits the raw number.
            SetTextBoxGotFocus(Txt_SPD_Y, FormattingConst)
        End If
    End Sub
#End Region

#Region "ABS Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Start_ABS_Y_Click
    'Purpose          :移動命令（ABS)
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Start_ABS_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Start_ABS_Y.Click
        ' Sends an absolute Y move to the position typed in Txt_ABS_Y.
        Dim CMD As String
        Dim formatedText As String
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        ' The status label and the Y soft-limit flag are cleared before any check, so even a click
        ' that is then refused resets them.
        Lab_UnitStatus_Y.Text = ""
        gSLMT_FlagY = False
        ' A new move is refused while the Y axis is still driving.
        If gUnit(UnitNo).DriveStatusY = True Then
            Exit Sub
        End If
        '-----------------------------------------------------------------
        'エラーチェック
        '-----------------------------------------------------------------
        If Txt_ABS_Y.Text = "" Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Dim pulse As Long
        ' Commas are removed before parsing, so "12,000" is read as 12000. The move is refused
        ' when the text is not a whole number or falls outside CmdMovingPulseMinValue to
        ' CmdMovingPulseMaxValue, and the text is then selected for correction.
        If Not Long.TryParse(Txt_ABS_Y.Text.Replace(",", ""), pulse) OrElse CheckMovingPulseValue(pulse) = False Then
            Txt_ABS_Y.Focus()
            Txt_ABS_Y.SelectionStart = 0
            Txt_ABS_Y.SelectionLength = Txt_ABS_Y.TextLength
            Exit Sub
        End If
        Try
            ' The position box is disabled before the command goes out, so its text cannot change
            ' while the move is being sent.
            Txt_ABS_Y.Enabled = False
            '-----------------------------------------------------------------
            'コマンド文字列の生成
            '-----------------------------------------------------------------
            formatedText = Txt_ABS_Y.Text.Replace(",", "")
            ' The command is the ABS prefix followed by the comma-free digits; "-1,500" gives
            ' CmdMsgABSY & "-1500".
            CMD = CmdMsgABSY & formatedText
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CMD) 'Start Command send
        Catch ex As UnauthorizedAccessException
            ' Failing to get port access stops the screen timer and reports the error to the user;
            ' other errors are only logged.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "INC Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Start_INC_Y_Click
    'Purpose          :移動命令（INC)
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Start_INC_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Start_INC_Y.Click
        ' Sends a relative Y move by the amount in Txt_INC_Y; the checks and command building
        ' match the absolute move, with the INC prefix.
        Dim CMD As String
        Dim formatedText As String
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        Lab_UnitStatus_Y.Text = ""
        gSLMT_FlagY = False
        If gUnit(UnitNo).DriveStatusY = True Then
            Exit Sub
        End If
        '-----------------------------------------------------------------
        'エラーチェック
        '-----------------------------------------------------------------
        If Txt_INC_Y.Text = "" Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Dim pulse As Long
        ' Same parse and range check as the absolute move, so a relative amount also has to fall
        ' within the moving-pulse limits.
        If Not Long.TryParse(Txt_INC_Y.Text.Replace(",", ""), pulse) OrElse CheckMovingPulseValue(pulse) = False Then
            Txt_INC_Y.Focus()
            Txt_INC_Y.SelectionStart = 0
            Txt_INC_Y.SelectionLength = Txt_INC_Y.TextLength
            Exit Sub
        End If
        Try
            ' The amount box is disabled before sending, in the same way as the absolute position
            ' box.
            Txt_INC_Y.Enabled = False
            '-----------------------------------------------------------------
            'コマンド文字列の生成
            '-----------------------------------------------------------------
            formatedText = Txt_INC_Y.Text.Replace(",", "")
            ' For example "2,000" is sent as CmdMsgINCY & "2000".
            CMD = CmdMsgINCY & formatedText
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CMD) 'Start Command send
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "CNT- Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Start_CNTm_Y_Click
    'Purpose          :連続移動命令（-)
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Start_CNTm_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Start_CNTm_Y.Click
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        ' Starts a continuous Y move in the minus direction; the command carries no value, so no
        ' text box is checked.
        Lab_UnitStatus_Y.Text = ""
        gSLMT_FlagY = False
        If gUnit(UnitNo).DriveStatusY = True Then
            Exit Sub
        End If
        '-----------------------------------------------------------------
        'エラーチェック
        '-----------------------------------------------------------------
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Try
            ' Only the opposite-direction button is disabled, so a plus move cannot be started
            ' over this one; stop and reset turn it back on.
            Btn_Start_CNTp_Y.Enabled = False
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgCNTmY) 'Start Command send
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "CNT+ Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Start_CNTp_Y_Click
    'Purpose          :連続移動命令（+)
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Start_CNTp_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Start_CNTp_Y.Click
        ' Starts a continuous Y move in the plus direction, mirroring the minus handler.
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        Lab_UnitStatus_Y.Text = ""
        gSLMT_FlagY = False
        If gUnit(UnitNo).DriveStatusY = True Then
            Exit Sub
        End If
        '-----------------------------------------------------------------
        'エラーチェック
        '-----------------------------------------------------------------
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Try
            ' Disables the minus-direction button while a plus move is under way; stop and reset
            ' re-enable it.
            Btn_Start_CNTm_Y.Enabled = False
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgCNTpY) 'Start Command send
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "Home Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Start_HOM_Y_Click
    'Purpose          :HOM移動
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Start_HOM_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Start_HOM_Y.Click
        ' Starts a Y home move using the same guards as the other start handlers and a fixed
        ' command with no value.
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        Lab_UnitStatus_Y.Text = ""
        gSLMT_FlagY = False
        If gUnit(UnitNo).DriveStatusY = True Then
            Exit Sub
        End If
        '-----------------------------------------------------------------
        'エラーチェック
        '-----------------------------------------------------------------
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        ' The home command is sent as a constant, so no text is parsed here.
        Try
            '-----------------------------------------------------------------
            'コマンド文字列の生成
            '-----------------------------------------------------------------
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgHOMY) 'Start Command send

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "SST Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Stop_SST_Y_Click
    'Purpose          :運転停止命令
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Stop_SST_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Stop_SST_Y.Click
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        ' Stop is sent only while DriveStatusY reports the Y axis as driving; otherwise the click
        ' does nothing.
        If gUnit(UnitNo).DriveStatusY = False Then
            Exit Sub
        End If
        '-----------------------------------------------------------------
        'エラーチェック
        '-----------------------------------------------------------------
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Try
            ' Once the stop command has gone out, both continuous buttons are re-enabled and Y
            ' speed editing is marked finished.
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgSSTY) 'Stop Command send
            '-------------------------------------------------------------
            Btn_Start_CNTp_Y.Enabled = True
            Btn_Start_CNTm_Y.Enabled = True
            gUnit(UnitNo).SpeedEditFlagY = False
            '-------------------------------------------------------------
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "Speed Set Y Control"

    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Set_SPD_Y_Click
    'Purpose          :速度設定ボタン押下
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Set_SPD_Y_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Set_SPD_Y.Click
        Dim CMD As String
        Dim formatedText As String
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        If Txt_SPD_Y.Text = "" Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Try
            ' The value is sent only when it is in the same 1 to 500000 range that the speed box
            ' enforces. Otherwise focus returns to the box with its text selected. For example
            ' "25000" is sent as CmdMsgSPDY & "25000".
            If ((Long.Parse(Txt_SPD_Y.Text) >= 1) AndAlso (Long.Parse(Txt_SPD_Y.Text) <= 500000)) = True Then
                'set ok
                formatedText = Txt_SPD_Y.Text.Replace(",", "")
                ' The comma-free text is appended to the speed prefix to form the command.
                CMD = CmdMsgSPDY & formatedText
                Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CMD)
            Else
                Txt_SPD_Y.Focus()
                Txt_SPD_Y.SelectionStart = 0
                Txt_SPD_Y.SelectionLength = Txt_SPD_Y.TextLength
            End If
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "MF Y Control"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Chk_MotorFree_Y_CheckedChanged
    'Purpose          :モーターフリーチェック状態変更
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Chk_MotorFree_Y_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_MotorFree_Y.CheckedChanged
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        ' When the box already matches MotorFreeActiveY, nothing is sent. This stops the handler
        ' from firing again when the code below sets Checked to restore the flag.
        If Chk_MotorFree_Y.Checked = gUnit(UnitNo).MotorFreeActiveY Then
            Exit Sub
        End If
        '------------------------------------------------------------
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            ' With no port, or with the port closed, the flag is forced False and the box is
            ' unchecked to match; the nested event returns at the first check.
            gUnit(UnitNo).MotorFreeActiveY = False
            Chk_MotorFree_Y.Checked = gUnit(UnitNo).MotorFreeActiveY
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            gUnit(UnitNo).MotorFreeActiveY = False
            Chk_MotorFree_Y.Checked = gUnit(UnitNo).MotorFreeActiveY
            Exit Sub
            '----------------------------------------------------
        End If
        ' The motor-free state cannot change while the Y axis is driving, so the box is put back
        ' to unchecked.
        If gUnit(UnitNo).DriveStatusY = True Then 'Should be stopped to change 'return setting to original status
            gUnit(UnitNo).MotorFreeActiveY = False
            Chk_MotorFree_Y.Checked = gUnit(UnitNo).MotorFreeActiveY
            Console.WriteLine("Chk_MotorFree_Y_CheckedChanged: " & Chk_MotorFree_Y.Checked.ToString)
            Exit Sub
        End If
        Console.WriteLine("Chk_MotorFree_Y_CheckedChanged: " & Chk_MotorFree_Y.Checked.ToString)
        '-----------------------------------------------------------------
        'コマンド文字列の生成
        '-----------------------------------------------------------------
        Try
            ' The flag is updated before sending, so it follows the box even if the send throws.
            ' Checked sends the motor-free command, and unchecked sends the excitation command.
            If Chk_MotorFree_Y.Checked = True Then 'Check Off - 解放
                gUnit(UnitNo).MotorFreeActiveY = True
                Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgHOFY) 'Motor Free Command send
                ' The gold background shows while motor free is active, and the control colour
                ' returns when it is cleared.
                Chk_MotorFree_Y.BackColor = Color.Gold
            Else 'Check ON - 励磁
                gUnit(UnitNo).MotorFreeActiveY = False
                Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, CmdMsgHONY) 'Motor Excitation Command send
                Chk_MotorFree_Y.BackColor = SystemColors.Control
            End If
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "RST button click"
    '-----------------------------------------------------------------
    'Sub ProcedureName:Btn_Start_RST_Click
    'Purpose          :RST setting 
    'Inputs           :sender 発生イベント
    '                 :e 実行コマンド
    'Outputs          :なし
    '-----------------------------------------------------------------
    Private Sub Btn_Start_RST_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Start_RST.Click
        Dim Command As New MD5130D_ComPort
        Const UnitNo As Integer = 1
        ' Resets the controller through unit 1's port, clears both axes' status labels, and
        ' returns both axes' flags and buttons to their idle state.
        Lab_UnitStatus_X.Text = ""
        Lab_UnitStatus_Y.Text = ""
        If gUnit(UnitNo).gSerialPort Is Nothing Then
            Exit Sub
        End If
        If gUnit(UnitNo).gSerialPort.IsOpen = False Then
            Exit Sub
        End If
        Try
            ' The literal "RST" is sent with no prefix constant or argument.
            Command.SendCommand_Screen_No_1(gUnit(UnitNo).gSerialPort, "RST") 'RST send
            ' The soft-limit flags for both axes are cleared, and all four continuous-move buttons
            ' are re-enabled.
            gSLMT_Flag = False
            gSLMT_FlagY = False
            Btn_Start_CNTp_X.Enabled = True
            Btn_Start_CNTm_X.Enabled = True
            Btn_Start_CNTp_Y.Enabled = True
            Btn_Start_CNTm_Y.Enabled = True
            gUnit(UnitNo).SpeedEditFlag = False
            gUnit(UnitNo).MotorFreeActive = False
            Chk_MotorFree_X.Checked = gUnit(UnitNo).MotorFreeActive
            Chk_MotorFree_X.BackColor = SystemColors.Control
            gUnit(UnitNo).SpeedEditFlagY = False
            ' MotorFreeActiveY is cleared before Chk_MotorFree_Y.Checked is set, so the
            ' CheckedChanged it raises finds the box and the flag equal and sends no excitation
            ' command.
            gUnit(UnitNo).MotorFreeActiveY = False
            Chk_MotorFree_Y.Checked = gUnit(UnitNo).MotorFreeActiveY
            Chk_MotorFree_Y.BackColor = SystemColors.Control
        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "Command_Response_ErrorMessageTable_Creation"
    Sub Command_Response_ErrorMessageTable_Creation()
        Dim i As Integer = 0
        ' Copies gCMDRespTbl_Jap into gCMDRespTbl entry by entry until the entry whose RspNo is
        ' "FF". The lines after the loop then copy that marker entry as well, so the target keeps
        ' its end marker.
        While gCMDRespTbl_Jap(i).RspNo <> "FF"
            gCMDRespTbl(i).RspNo = gCMDRespTbl_Jap(i).RspNo
            gCMDRespTbl(i).ErrMsg = gCMDRespTbl_Jap(i).ErrMsg
            i += 1
        End While
        ' At this point i indexes the "FF" entry.
        gCMDRespTbl(i).RspNo = gCMDRespTbl_Jap(i).RspNo
        gCMDRespTbl(i).ErrMsg = gCMDRespTbl_Jap(i).ErrMsg

        i = 0
        ' The loop stops at the first "FF" entry in gEEVTbl_Eng, while the codes and messages it
        ' copies come from gEEVTbl_Jap at the same index.
        While gEEVTbl_Eng(i).RspNo <> "FF"
            gEEVTbl(i).RspNo = gEEVTbl_Jap(i).RspNo
            gEEVTbl(i).ErrMsg = gEEVTbl_Jap(i).ErrMsg
            i += 1
        End While
        ' Copies the entry at the stopping index, so gEEVTbl also ends with the entry found there.
        gEEVTbl(i).RspNo = gEEVTbl_Jap(i).RspNo
        gEEVTbl(i).ErrMsg = gEEVTbl_Jap(i).ErrMsg
    End Sub
#End Region

#Region "CheckMovingPulseValue"
    '-----------------------------------------------------------------
    'Function Name    :CheckMovingPulseValue
    'Purpose          :Moving Pulse Value
    'Inputs           :data 
    'Outputs          :ret_code
    '-----------------------------------------------------------------
    Function CheckMovingPulseValue(ByVal data As Long) As Boolean
        Dim ret_code As Boolean
        ret_code = True
        ' Both limits are inclusive: a value equal to CmdMovingPulseMinValue or to
        ' CmdMovingPulseMaxValue passes, and one step beyond either fails.
        If (data < CmdMovingPulseMinValue OrElse data > CmdMovingPulseMaxValue) Then
            ret_code = False
        End If
        Return ret_code
    End Function
#End Region

#Region "CheckKeyPressSign_DecimalPoint"

    '-----------------------------------------------------------------
    'Function Name    :CheckKeyPressSignDecimalPoint
    'Purpose          :キーの入力値チェック
    '                 :数値及びバックスペース、分割小数点は許可
    'Inputs           :e 実行コマンド
    'Outputs          :False:ok True:Error
    '-----------------------------------------------------------------
    Function CheckKeyPressSignDecimalPoint(e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' Returns True to reject a character. Digits, backspace, period, minus and carriage return
        ' are accepted, so a signed decimal can be typed. Where a minus or period may appear is
        ' not checked.
        Dim key_data As Boolean
        '-----------------------------------------------------------------
        key_data = False

        'true:improper data   false:right data
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) _
            And ((e.KeyChar <> vbBack)) _
            And (e.KeyChar <> "."c) And (e.KeyChar <> "-") And (e.KeyChar <> vbCr) Then
            key_data = True
        End If
        '-----------------------------------------------------------------
        Return key_data
    End Function
#End Region
#Region "CheckKeyPressSpeed_Decimal"
    '-----------------------------------------------------------------
    'Function Name    :CheckKeyPressSpeedDecimal
    'Purpose          :速度入力項目の入力値チェック
    '                 :数値及びバックスペース、Enterは許可
    'Inputs           :e 実行コマンド
    'Outputs          :False:ok True:Error
    '-----------------------------------------------------------------
    Function CheckKeyPressSpeedDecimal(e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' Returns True to reject a character. Only digits, backspace and carriage return are
        ' accepted, so the speed box can only hold a non-negative integer.
        Dim key_data As Boolean
        '-----------------------------------------------------------------
        key_data = False

        'true:improper data   false:right data
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) _
            And (e.KeyChar <> vbBack) _
            And (e.KeyChar <> vbCr) Then 'Accept only number,back space,return
            ' For example "5" and a backspace pass, while "-", "." and "a" set the reject result.
            key_data = True
        End If

        '-----------------------------------------------------------------
        Return key_data
    End Function
#End Region

#Region "SetTextBoxLostFocus"
    '-----------------------------------------------------------------
    'Function Name    :SetTextBoxLostFocus
    'Purpose          :Text項目の書式設定を実施
    'Inputs           :Control フォーカス移動コントロール
    '                 :format 設定書式
    'Outputs          :なし
    '-----------------------------------------------------------------
    Sub SetTextBoxLostFocus(Control As TextBox, Formatting As String)
        ' Reformats a text box for display when it loses focus. Text that does not parse as a
        ' Double is left unchanged.
        Dim Data As Double = 0
        If Double.TryParse(Control.Text, Data) Then
            ' Re-parses the text and formats it with the given format string; with a format such
            ' as "#,0", "1234" becomes "1,234".
            Control.Text = Double.Parse(Control.Text).ToString(Formatting)
        End If
    End Sub
#End Region

#Region "SetTextBoxGotFocus"
    '-----------------------------------------------------------------
    'Function Name    :SetTextBoxGotFocus
    'Purpose          :Text項目の書式設定をはずす
    'Inputs           :Control フォーカス移動コントロール
    '                 :format 設定書式
    'Outputs          :なし
    '-----------------------------------------------------------------
    Sub SetTextBoxGotFocus(Control As TextBox, Formatting As String)
        ' Undoes the display formatting when a box gains focus, then selects all the text so
        ' typing replaces it.
        Dim Data As Double = 0
        ' An empty box is left alone and nothing is selected.
        If Control.Text = "" Then
            Exit Sub
        End If
        If Double.TryParse(Control.Text, Data) Then
            ' Commas are removed both before parsing and after formatting, so with a format such
            ' as "#,0", "1,234" comes back as "1234" even though the format adds group separators.
            Control.Text = Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", "")
        End If
        ' Selecting everything lets the next keystroke overwrite the whole value.
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength
    End Sub
#End Region

End Class
