' Drives the X-axis panel of the form, with every handler working on unit index 1 of gUnit. A
' drive-status code is looked up in gEEVTbl to set the status label, re-enable the continuous-move
' buttons and light the soft-limit indicators. The ABS, INC and SPD text boxes filter typed and
' pasted input. They unformat on Enter (SetTextBoxGotFocus) and reformat on Validated
' (SetTextBoxLostFocus) only after a range check. The start buttons check that the unit is not
' busy (DriveStatus), that gSerialPort exists and is open, and that the value is valid. Only then
' do they send the command string through MD5130D_ComPort.SendCommand_Screen_No_1 and clear
' gSLMT_Flag.
Imports System.IO.Ports


Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "定数、変数定義"

#End Region

#Region "ドライブユニット用"

#Region "★ドライブ状態取得★"

    '******************************************************************************
    '　機能　: ドライブユニットの状態を、ステータスバーに表示する。
    '********************************************************************************/
    '★★★　ドライブ状態用ステータス　の表示
    Private Sub CMD_DriveStatusX_EventMSG(ByVal EEV_Code As String)

        ' Walks gEEVTbl from index 0 until an entry whose RspNo is "FF", so the table must end
        ' with such an entry or idx runs past its end; if no entry matches EEV_Code, nothing on
        ' the form changes.
        Dim idx As Integer

        idx = 0
        While gEEVTbl(idx).RspNo <> "FF"
            '----- ドライブレディー状態の応答データ検索 -----
            If gEEVTbl(idx).RspNo = EEV_Code Then

                ' The matched entry's ErrMsg replaces whatever the status label showed, so only
                ' the latest status code is visible.
                Lab_UnitStatus_X.Text = gEEVTbl(idx).ErrMsg

                '------ 減速停止　加速中停止　ソフトリミットで停止 -------
                If (EEV_Code = "10") OrElse (EEV_Code = "20") OrElse (EEV_Code = "21") OrElse (EEV_Code = "22") OrElse (EEV_Code = "23") OrElse (EEV_Code = "25") OrElse (EEV_Code = "35") Then
                    ' Only the listed codes re-enable the continuous start buttons that the CNT
                    ' click handlers disable; any other matching code leaves them as they are.
                    Btn_Start_CNTp_X.Enabled = True
                    Btn_Start_CNTm_X.Enabled = True
                End If

                ' Flag and both limit lamps are reset to the gray state on every matching code, so
                ' a limit shown by an earlier code is cleared; for example code "10" ends with
                ' both lamps gray and gSLMT_Flag False.
                gSLMT_Flag = False
                Lbl_HLMTP_DriveXGray.Visible = True
                Lbl_HLMTP_DriveXRed.Visible = False

                Lbl_HLMTM_DriveXGray.Visible = True
                Lbl_HLMTM_DriveXRed.Visible = False

                '----- ソフトリミット（＋方向）-----
                If (EEV_Code = "20") OrElse (EEV_Code = "22") Then
                    ' Codes "20" and "22" mark the plus side: the gray lamp is hidden, the red one
                    ' shown and gSLMT_Flag set True before leaving the loop.
                    Lbl_HLMTP_DriveXGray.Visible = False
                    Lbl_HLMTP_DriveXRed.Visible = True
                    gSLMT_Flag = True
                    Exit While
                End If

                '----- ソフトリミット（－方向）-----
                If (EEV_Code = "21") OrElse (EEV_Code = "23") Then
                    ' Codes "21" and "23" do the same for the minus side; a code can never light
                    ' both lamps, because each branch exits the loop.
                    Lbl_HLMTM_DriveXGray.Visible = False
                    Lbl_HLMTM_DriveXRed.Visible = True
                    gSLMT_Flag = True
                    Exit While
                End If

                ' Stops at the first matching entry, so a later duplicate RspNo in the table is
                ' never used.
                Exit While
            End If

            ' No match at this index, try the next table entry.
            idx += 1
        End While
    End Sub

#End Region

#Region "KeyDownイベント"

    '------------------------------------------------------------------------------
    'KeyDown : ABS →テキストボックス
    '　機　能：　キー押下を判定
    '　返　値：　無し
    '　機能説明：キー押下を判定し、「Enter」キーのときフォーカスを外す
    '------------------------------------------------------------------------------
    Private Sub Txt_ABS_X_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_ABS_X.KeyDown
        Dim Buff_dbl As Double = 0
        Dim comport As New MD5130D_ComPort
        Dim intLoop As Integer
        Dim sngBuff As Double = 0
        Try
            Dim Buff_long As Long
            Dim strText As String = ""

            ' Ctrl combinations are handled as paste and copy here; every other key falls to the
            ' Else branch.
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    ' The default paste is cancelled so that only the filtered clipboard text
                    ' below reaches the box.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then
                        Dim strClipBoard As String = Clipboard.GetText

                        If Len(strClipBoard) = 0 Then
                            Exit Sub
                        End If

                        strText = ""
                        Buff_long = 0

                        ' Digits are kept, a minus is kept only as the first character, and
                        ' single-byte spaces are skipped. A decimal point, a letter, a listed
                        ' symbol or a later minus turns the whole result into "0" and stops the
                        ' scan, and characters matching no case are dropped. For example, "-12 34"
                        ' becomes "-1234", while "12.5" and "1-2" both become "0".
                        For intLoop = 1 To strClipBoard.Length

                            Select Case Mid(strClipBoard, intLoop, 1)
                                Case "0" To "9"
                                    strText = strText & Mid(strClipBoard, intLoop, 1)
                                Case "-"
                                    If intLoop = 1 Then
                                        strText = strText & Mid(strClipBoard, intLoop, 1)
                                    Else
                                        strText = "0"
                                        Exit For
                                    End If
                                Case "."
                                    strText = "0"
                                    Exit For
                                Case Chr(32)    '1byteスペース
                                    'なにもしない
                                Case ""        '全角スペース
                                    'なにもしない
                                Case "A" To "Z"
                                    strText = "0"
                                    Exit For
                                Case "a" To "z"
                                    strText = "0"
                                    Exit For
                                Case "!" To "/"
                                    strText = "0"
                                    Exit For
                                Case ":" To "@"
                                    strText = "0"
                                    Exit For
                                Case "[" To "`"
                                    strText = "0"
                                    Exit For
                                Case "{" To "}"
                                    strText = "0"
                                    Exit For
                            End Select
                        Next

                        '最終チェック
                        If MD5130D_VbStrings.Right(strText, 1) = "." Then
                            '小数点で終わっていれば'0'を付加
                            strText = strText & "0"
                        End If
                        ' The filtered text replaces the whole box content rather than being
                        ' inserted at the caret.
                        Txt_ABS_X.Text = strText
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    ' Copy only runs when the box has text, so an empty box never puts an empty
                    ' string on the clipboard.
                    If Txt_ABS_X.Text <> "" Then
                        Clipboard.SetText(Txt_ABS_X.Text)
                    End If
                End If
            Else
                ' Focus only leaves the box (moving to the status label) when
                ' CheckMovingPulseValue accepts the number. Long.Parse throws on empty or
                ' non-numeric text, and that exception is caught below, so focus then stays in the
                ' box.
                If e.KeyCode = Keys.Enter Then
                    If CheckMovingPulseValue(Long.Parse(Txt_ABS_X.Text)) = False Then
                        Exit Sub
                    End If

                    Lab_UnitStatus_X.Focus()
                ElseIf e.KeyCode = Keys.OemPeriod _
                        OrElse e.KeyCode = Keys.Decimal Then
                    '':OemPeriodはテンキー以外の「.」キー, Decimalはテンキーの「.」キー
                    e.SuppressKeyPress = True   :'-- キー入力をキャンセル
                ElseIf e.KeyCode = Keys.OemMinus _
                        OrElse e.KeyCode = Keys.Subtract Then
                    ':OemMinusはテンキー以外の「-」キー, Subtractはテンキーの「-」キー
                    If Txt_ABS_X.Text.IndexOf("-") <> -1 Then
                        e.SuppressKeyPress = True   :'-- キー入力をキャンセル
                    End If
                End If
            End If

        Catch ex As System.Exception
            ' Any failure in this handler is only written to the console; the key press itself is
            ' not undone.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "KeyPressイベント"
    '------------------------------------------------------------------------------
    '　機　能：　キー入力時の文字取得
    '　返　値：　無し
    '　機能説明：入力される文字は数値、小数点、マイナス符号に限る
    '------------------------------------------------------------------------------
    Private Sub Txt_ABS_X_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_ABS_X.KeyPress

        ' Index 1 selects this panel's unit in gUnit; every handler in this file uses the same
        ' index.
        Dim drv_No As Integer = 1

        '----- ドライブ状態がBusy中だった場合 -----
        If gUnit(drv_No).DriveStatus = True Then
            ' While the unit reports DriveStatus True, every typed character is discarded, so the
            ' move amount cannot change during a drive.
            e.Handled = True
        Else
            Try
                ' CheckKeyPressSignDecimalPoint returns True for characters to reject; setting
                ' Handled keeps them out of the box.
                If (CheckKeyPressSignDecimalPoint(e) = True) Then
                    e.Handled = True
                End If
            Catch ex As System.Exception
                Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If

    End Sub
#End Region

#Region "Validatedイベント"
    '------------------------------------------------------------------------------
    '　機　能：　ABS X テキストボックスにフォーカスがある時、入力チェック
    '　返　値：　無し
    '　機能説明：未入力の場合を除き、移動量の桁数をチェック
    '------------------------------------------------------------------------------
    Private Sub Txt_ABS_X_Validated(sender As Object, e As EventArgs) Handles Txt_ABS_X.Validated
        '未入力の場合
        If (Txt_ABS_X.Text = "") Then
            ' An empty box is left as it is, without the range check or reformatting.
            Exit Sub
        End If

        Dim pulseValue As Long
        ' Commas are removed before parsing, so a formatted "1,000" parses as 1000. If parsing
        ' fails or CheckMovingPulseValue rejects the value, the text is left unformatted.
        If Long.TryParse(Txt_ABS_X.Text.Replace(",", ""), pulseValue) = False OrElse CheckMovingPulseValue(pulseValue) = False Then
            Exit Sub
        End If
        ' Reformatting happens only for a value that passed both checks.
        Call SetTextBoxLostFocus(Txt_ABS_X, FormattingConst)
    End Sub
#End Region

#Region "Enterイベント"
    '------------------------------------------------------------------------------
    'ABSテキストボックスにフォーカスが当たったとき文字フォーマットの廃止
    '------------------------------------------------------------------------------
    Private Sub Txt_ABS_X_Enter(sender As Object, e As EventArgs) Handles Txt_ABS_X.Enter

        ' Runs on focus entry, pairing with SetTextBoxLostFocus in the Validated handler.
        Call SetTextBoxGotFocus(Txt_ABS_X, FormattingConst)

    End Sub
#End Region

#Region "KeyDownイベント"
    '------------------------------------------------------------------------------
    'KeyDown : INC →テキストボックス
    '　機　能：　キー押下を判定
    '　返　値：　無し
    '　機能説明：キー押下を判定し、「Enter」キーのときフォーカスを外す
    '------------------------------------------------------------------------------
    Private Sub Txt_INC_X_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_INC_X.KeyDown
        Dim Buff_long As Long
        Dim intLoop As Integer
        Try

            Dim strText As String = ""
            Dim strClipBoard As String

            ' Same Ctrl+V filter and Ctrl+C copy as the ABS box, applied to the INC box.
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then
                        strClipBoard = Clipboard.GetText

                        If Len(strClipBoard) = 0 Then
                            Exit Sub
                        End If

                        strText = ""
                        Buff_long = 0

                        ' Same character rules as for ABS; for example " 500" becomes "500" and
                        ' "5a" becomes "0".
                        For intLoop = 1 To strClipBoard.Length

                            Select Case Mid(strClipBoard, intLoop, 1)
                                Case "0" To "9"
                                    strText = strText & Mid(strClipBoard, intLoop, 1)
                                Case "-"
                                    If intLoop = 1 Then
                                        strText = strText & Mid(strClipBoard, intLoop, 1)
                                    Else
                                        strText = "0"
                                        Exit For
                                    End If
                                Case "."
                                    strText = "0"
                                    Exit For
                                Case Chr(32)    '1byteスペース
                                    'なにもしない
                                Case ""        '全角スペース
                                    'なにもしない
                                Case "A" To "Z"
                                    strText = "0"
                                    Exit For
                                Case "a" To "z"
                                    strText = "0"
                                    Exit For
                                Case "!" To "/"
                                    strText = "0"
                                    Exit For
                                Case ":" To "@"
                                    strText = "0"
                                    Exit For
                                Case "[" To "`"
                                    strText = "0"
                                    Exit For
                                Case "{" To "}"
                                    strText = "0"
                                    Exit For
                            End Select
                        Next

                        '最終チェック
                        If MD5130D_VbStrings.Right(strText, 1) = "." Then
                            '小数点で終わっていれば'0'を付加
                            strText = strText & "0"
                        End If
                        ' As with ABS, the filtered clipboard text overwrites the INC box
                        ' completely.
                        Txt_INC_X.Text = strText

                    End If
                ElseIf e.KeyCode = Keys.C Then
                    If Txt_INC_X.Text <> "" Then
                        Clipboard.SetText(Txt_INC_X.Text)
                    End If
                End If
            Else

                If e.KeyCode = Keys.Enter Then
                    ' Enter is checked with the same move-amount rule as ABS; an empty or
                    ' non-numeric box makes Long.Parse throw, which is only logged.
                    If CheckMovingPulseValue(Long.Parse(Txt_INC_X.Text)) = False Then
                        Exit Sub
                    End If

                    Lab_UnitStatus_X.Focus()

                ElseIf e.KeyCode = Keys.OemPeriod _
                    OrElse e.KeyCode = Keys.Decimal Then
                    'OemPeriodはテンキー以外の「.」キー, Decimalはテンキーの「.」キー
                    e.SuppressKeyPress = True   '-- キー入力をキャンセル
                ElseIf e.KeyCode = Keys.OemMinus _
                       OrElse e.KeyCode = Keys.Subtract Then
                    'OemMinusはテンキー以外の「-」キー, Subtractはテンキーの「-」キー
                    If Txt_INC_X.Text.IndexOf("-") <> -1 Then
                        e.SuppressKeyPress = True   '-- キー入力をキャンセル
                    End If
                End If

            End If

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub
#End Region

#Region "KeyPressイベント"
    '------------------------------------------------------------------------------
    '　機　能：　キー入力時の文字取得
    '　返　値：　無し
    '　機能説明：入力される文字は数値、小数点、マイナス符号に限る
    '------------------------------------------------------------------------------
    Private Sub Txt_INC_X_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_INC_X.KeyPress

        Dim drv_No As Integer = 1

        '----- ドライブ状態がBusy中だった場合 -----
        If gUnit(drv_No).DriveStatus = True Then
            ' INC input is frozen during a drive in the same way as ABS input.
            e.Handled = True
        Else
            Try
                ' Same character filter as the ABS box: True from CheckKeyPressSignDecimalPoint
                ' means the character is rejected.
                If (CheckKeyPressSignDecimalPoint(e) = True) Then
                    e.Handled = True
                End If
            Catch ex As System.Exception
                Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If

    End Sub
#End Region

#Region "Validatedイベント"
    ''' <summary>
    ''' Validated for the INC box: skips empty text, strips commas, and reformats only when
    ''' CheckMovingPulseValue accepts the value.
    ''' </summary>
    Private Sub Txt_INC_X_Validated(sender As Object, e As EventArgs) Handles Txt_INC_X.Validated
        '未入力の場合
        If (Txt_INC_X.Text = "") Then
            Exit Sub
        End If
        Dim pulseValue As Long
        If Long.TryParse(Txt_INC_X.Text.Replace(",", ""), pulseValue) = False OrElse CheckMovingPulseValue(pulseValue) = False Then
            Exit Sub
        End If
        Call SetTextBoxLostFocus(Txt_INC_X, FormattingConst)
    End Sub

    '------------------------------------------------------------------------------
    'Incテキストボックスにフォーカスが当たったとき文字フォーマットの廃止
    '------------------------------------------------------------------------------
    Private Sub Txt_INC_X_Enter(sender As Object, e As EventArgs) Handles Txt_INC_X.Enter
        ' Focus entry unformats the INC box before editing.
        Call SetTextBoxGotFocus(Txt_INC_X, FormattingConst)
    End Sub

#End Region

#Region "KeyDownイベント"

    '------------------------------------------------------------------------------
    'KeyDown : SPD →テキストボックス
    '　機　能：　キー押下を判定
    '　返　値：　無し
    '　機能説明：キー押下を判定し、「Enter」キーのとき範囲内ならフォーカスを外す
    '------------------------------------------------------------------------------
    Private Sub Txt_SPD_X_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_SPD_X.KeyDown

        Dim Buff_long As Long
        Dim intLoop As Integer

        Try

            Dim strText As String = ""
            Dim strClipBoard As String

            ' Paste and copy for the speed box use the same filter as the move-amount boxes, so a
            ' pasted leading minus can still get in even though typed minus keys are cancelled
            ' below.
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then
                        strClipBoard = Clipboard.GetText

                        If Len(strClipBoard) = 0 Then
                            Exit Sub
                        End If

                        strText = ""
                        Buff_long = 0

                        For intLoop = 1 To strClipBoard.Length

                            Select Case Mid(strClipBoard, intLoop, 1)
                                Case "0" To "9"
                                    strText = strText & Mid(strClipBoard, intLoop, 1)
                                Case "-"
                                    If intLoop = 1 Then
                                        strText = strText & Mid(strClipBoard, intLoop, 1)
                                    Else
                                        strText = "0"
                                        Exit For
                                    End If
                                Case "."
                                    strText = "0"
                                    Exit For
                                Case Chr(32)    '1byteスペース
                                    'なにもしない
                                Case ""        '全角スペース
                                    'なにもしない
                                Case "A" To "Z"
                                    strText = "0"
                                    Exit For
                                Case "a" To "z"
                                    strText = "0"
                                    Exit For
                                Case "!" To "/"
                                    strText = "0"
                                    Exit For
                                Case ":" To "@"
                                    strText = "0"
                                    Exit For
                                Case "[" To "`"
                                    strText = "0"
                                    Exit For
                                Case "{" To "}"
                                    strText = "0"
                                    Exit For
                            End Select
                        Next

                        '最終チェック
                        If MD5130D_VbStrings.Right(strText, 1) = "." Then
                            '小数点で終わっていれば'0'を付加
                            strText = strText & "0"
                        End If
                        Txt_SPD_X.Text = strText
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    If Txt_SPD_X.Text <> "" Then
                        Clipboard.SetText(Txt_SPD_X.Text)
                    End If
                End If
            Else

                ' Enter leaves an empty box without checks. Otherwise the speed must lie in 1 to
                ' 500000 for focus to move away. The period key is always cancelled, and the minus
                ' key is always cancelled here too, unlike in the ABS and INC boxes.
                If e.KeyCode = Keys.Enter Then

                    If Txt_SPD_X.Text = "" Then
                        Lab_UnitStatus_X.Focus()                               ':フォーカスを外す
                    Else
                        ' Both bounds are inclusive: 1 and 500000 pass, 0 and 500001 do not.
                        ' Non-numeric text makes Long.Parse throw, and that is only logged.
                        If (Long.Parse(Txt_SPD_X.Text) >= 1) AndAlso (Long.Parse(Txt_SPD_X.Text) <= 500000) Then
                            Lab_UnitStatus_X.Focus()                               ':フォーカスを外す
                        Else
                            '----- 速度が範囲外（1～500000）なら全選択 -----'
                            Txt_SPD_X.SelectionStart = 0
                            ' An out-of-range speed stays in the box with all text selected, so
                            ' the next keystroke replaces it.
                            Txt_SPD_X.SelectionLength = Txt_SPD_X.TextLength

                        End If
                    End If

                ElseIf e.KeyCode = Keys.OemPeriod _
                    OrElse e.KeyCode = Keys.Decimal Then
                    'OemPeriodはテンキー以外の「.」キー, Decimalはテンキーの「.」キー
                    e.SuppressKeyPress = True   '-- キー入力をキャンセル
                ElseIf e.KeyCode = Keys.OemMinus _
                    OrElse e.KeyCode = Keys.Subtract Then
                    'OemMinusはテンキー以外の「-」キー, Subtractはテンキーの「-」キー
                    e.SuppressKeyPress = True   '-- キー入力をキャンセル
                End If

            End If

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub
#End Region


#Region "パルスレート　入力チェック"

    '------------------------------------------------------------------------------
    'KeyPress: SPD →テキストボックス
    '　機　能：　キー押下を判定
    '　返　値：　無し
    '　機能説明：
    ''      入力される文字は数値、小数点に限る
    '------------------------------------------------------------------------------
    Private Sub Txt_SPD_X_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_SPD_X.KeyPress

        Try

            ' CheckKeyPressSpeedDecimal returns True for characters to reject. Unlike the ABS and
            ' INC boxes, no DriveStatus check is made here, so speed can be typed during a drive.
            If CheckKeyPressSpeedDecimal(e) Then
                e.Handled = True

                Exit Sub
            End If

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                            "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub
#End Region

#Region "Validatedイベント"

    '------------------------------------------------------------------------------
    'Validated: SPD →テキストボックス
    '　返　値：　無し
    '------------------------------------------------------------------------------
    Private Sub Tx_SPD_X_Validated(sender As Object, e As EventArgs) Handles Txt_SPD_X.Validated

        Dim drv_No As Integer = 1
        Try

            ' Leaving the box empty clears SpeedEditFlag, which the Enter handler sets; a
            ' non-empty box keeps the flag True after this handler.
            If Txt_SPD_X.Text = "" Then
                gUnit(drv_No).SpeedEditFlag = False
                Exit Sub
            End If

            ' In-range values need no action; out-of-range values fall to the Else branch.
            If (Long.Parse(Txt_SPD_X.Text) >= 1) AndAlso (Long.Parse(Txt_SPD_X.Text) <= 500000) Then

            Else
                '▼▼▼　速度が範囲外の場合の表示　▼▼▼
                Txt_SPD_X.SelectionStart = 0
                Txt_SPD_X.SelectionLength = Txt_SPD_X.TextLength
                ' Focus is pulled back into the box, so an out-of-range speed keeps the user in
                ' the field with the text selected.
                Txt_SPD_X.Focus()
                '▲▲▲　速度が範囲外の場合の表示　▲▲▲

            End If

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "Enterイベント"
    '------------------------------------------------------------------------------
    'SPDテキストボックスにフォーカスが当たったとき文字フォーマットの廃止
    '------------------------------------------------------------------------------
    Private Sub Txt_SPD_X_Enter(sender As Object, e As EventArgs) Handles Txt_SPD_X.Enter

        Dim drv_No As Integer = 1

        ' Without a created serial port, focus is pushed to the status label at once, so the speed
        ' box cannot be edited.
        If gUnit(drv_No).gSerialPort Is Nothing Then
            Lab_UnitStatus_X.Focus()          '':フォーカスを外す
            Exit Sub
        End If

        ' Same for a port that exists but is closed.
        If gUnit(drv_No).gSerialPort.IsOpen = False Then
            Lab_UnitStatus_X.Focus()          '':フォーカスを外す
            Exit Sub
        End If

        ' SpeedEditFlag is set only after both port checks pass, then the box is unformatted for
        ' editing.
        gUnit(drv_No).SpeedEditFlag = True
        Call SetTextBoxGotFocus(Txt_SPD_X, FormattingConst)
    End Sub
#End Region
#End Region

#Region "ドライブユニット関連処理"

#Region "ABS "
    ' ************************************************************************************************************/
    ' * 機能：　ABS ボタン
    ' * 引数：　なし
    ' * 戻値：　なし
    ' * 機能説明： ABS スタートボタン(btn_Start)のクリック動作
    ' *  
    ' ************************************************************************************************************/
    Private Sub Btn_Start_ABS_X_Click(sender As Object, e As EventArgs) Handles Btn_Start_ABS_X.Click

        Dim SendData As String
        Dim comport As New MD5130D_ComPort

        ' The previous status text and the soft-limit flag are cleared before any check, so they
        ' are reset even when the click then sends nothing.
        Lab_UnitStatus_X.Text = ""                                  '前の応答を消す
        gSLMT_Flag = False

        '------ドライブ用で使う変数など-------
        Dim drv_No As Integer = 1
        ' Nothing is sent while the unit is busy. The guards below run in order: busy, empty text,
        ' missing port, closed port, invalid value.
        If gUnit(drv_No).DriveStatus = True Then
            Exit Sub
        End If

        ''移動パルスが入力されていればコマンド送信処理を行う
        If Txt_ABS_X.Text = "" Then
            Exit Sub                                                ''未入力の場合は、処理しない
        End If

        ''シリアルポートが空ならそのまま戻す
        If gUnit(drv_No).gSerialPort Is Nothing Then
            Exit Sub
        End If

        ''シリアルポートがオープンされていないならそのまま戻す
        If gUnit(drv_No).gSerialPort.IsOpen = False Then
            Exit Sub
        End If

        Dim pulseValue As Long
        ' Commas are stripped before parsing, as in Validated. On a parse failure or a rejected
        ' value, focus returns to the box with all text selected and no command is sent.
        If Long.TryParse(Txt_ABS_X.Text.Replace(",", ""), pulseValue) = False OrElse CheckMovingPulseValue(pulseValue) = False Then
            Txt_ABS_X.Focus()
            Txt_ABS_X.SelectionStart = 0
            Txt_ABS_X.SelectionLength = Txt_ABS_X.TextLength
            Exit Sub
        End If

        Try
            ' The box is disabled before sending, so the value cannot change while the command
            ' goes out.
            Txt_ABS_X.Enabled = False 'Disable キー入力を受け付けない
            ' The command is CmdMsgABS followed by the box text without commas; for example
            ' "1,000" gives CmdMsgABS & "1000".
            SendData = CmdMsgABS & Txt_ABS_X.Text.Replace(",", "")  ''テキストボックスから、データを取得してセットする
            comport.SendCommand_Screen_No_1(gUnit(drv_No).gSerialPort, SendData)        ':コマンドを送信する
        Catch ex As System.UnauthorizedAccessException
            ' An access error on the port stops Timer_Screen_No_1 and shows a message box; any
            ' other exception is only logged to the console.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Same guards and send sequence as the ABS button, but it reads Txt_INC_X and prefixes
    ''' CmdMsgINC.
    ''' </summary>
    Private Sub Btn_Start_INC_X_Click(sender As Object, e As EventArgs) Handles Btn_Start_INC_X.Click

        Dim SendData As String
        Dim comport As New MD5130D_ComPort

        Lab_UnitStatus_X.Text = ""                                  '前の応答を消す
        gSLMT_Flag = False

        '------ドライブ用で使う変数など-------
        Dim drv_No As Integer = 1
        If gUnit(drv_No).DriveStatus = True Then
            Exit Sub
        End If

        ''移動パルスが入力されていればコマンド送信処理を行う
        If Txt_INC_X.Text = "" Then
            Exit Sub                                                ''未入力の場合は、処理しない
        End If

        ''シリアルポートが空ならそのまま戻す
        If gUnit(drv_No).gSerialPort Is Nothing Then
            Exit Sub
        End If

        ''シリアルポートがオープンされていないならそのまま戻す
        If gUnit(drv_No).gSerialPort.IsOpen = False Then
            Exit Sub
        End If

        Dim pulseValue As Long
        ' A value that fails to parse or that CheckMovingPulseValue rejects sends nothing and
        ' selects the INC text for correction.
        If Long.TryParse(Txt_INC_X.Text.Replace(",", ""), pulseValue) = False OrElse CheckMovingPulseValue(pulseValue) = False Then
            Txt_INC_X.Focus()
            Txt_INC_X.SelectionStart = 0
            Txt_INC_X.SelectionLength = Txt_INC_X.TextLength
            Exit Sub
        End If

        Try
            ' INC input is locked before the command is built and sent.
            Txt_INC_X.Enabled = False 'Disable キー入力を受け付けない
            ' For example "-2,500" gives CmdMsgINC & "-2500".
            SendData = CmdMsgINC & Txt_INC_X.Text.Replace(",", "")  ''テキストボックスから、データを取得してセットする
            comport.SendCommand_Screen_No_1(gUnit(drv_No).gSerialPort, SendData)        ':コマンドを送信する
        Catch ex As System.UnauthorizedAccessException
            ' As with ABS, a port access error stops Timer_Screen_No_1 and is shown to the user.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the fixed CmdMsgCNTm command with no value part, after the same busy and port checks
    ''' as the ABS and INC buttons.
    ''' </summary>
    Private Sub Btn_Start_CNTm_X_Click(sender As Object, e As EventArgs) Handles Btn_Start_CNTm_X.Click

        Dim comport As New MD5130D_ComPort

        Lab_UnitStatus_X.Text = ""                                  '前の応答を消す
        gSLMT_Flag = False
        '------ドライブ用で使う変数など-------
        Dim drv_No As Integer = 1
        If gUnit(drv_No).DriveStatus = True Then
            Exit Sub
        End If
        ''シリアルポートが空ならそのまま戻す
        If gUnit(drv_No).gSerialPort Is Nothing Then
            Exit Sub
        End If

        ''シリアルポートがオープンされていないならそのまま戻す
        If gUnit(drv_No).gSerialPort.IsOpen = False Then
            Exit Sub
        End If

        Try
            ' Btn_Start_CNTp_X is disabled before sending; the drive-status handler re-enables it
            ' when one of its listed stop codes arrives.
            Btn_Start_CNTp_X.Enabled = False 'Disable キー入力を受け付けない
            comport.SendCommand_Screen_No_1(gUnit(drv_No).gSerialPort, CmdMsgCNTm)        ':コマンドを送信する
        Catch ex As System.UnauthorizedAccessException
            ' A port access error stops Timer_Screen_No_1 and shows a message box, as in the other
            ' start buttons.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType().Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#End Region

End Class
