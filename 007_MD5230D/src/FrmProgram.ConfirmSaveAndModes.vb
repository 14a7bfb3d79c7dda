' Handles the program screen's prompt for unsaved changes, switching between program operating
' modes, and disabling and snapshotting the jog status panel's controls. The save prompts show a
' modal FrmMessage repeatedly until a button ends them, and they read and clear the shared
' EditFlg. Drive_ConfirmProgramSave adds a connection-state check in front of ConfirmProgramSave.
' The two mode selectors update the shared OperationMode and both run statuses, then rebuild
' button state, colors and grid editability from the new mode. JogStatus_OperationDisabling and
' JogStatus_ButtonInfoSave both work on PFrmJogStatus controls under the same ready_ButtonInfo
' lock: one grays the controls out, and the other copies their checked, enabled and color values
' into the SaveInfo arrays.
Imports System.ComponentModel
Imports GrapeCity.Win.MultiTouch
Imports System.Reflection

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    '--- RUN実行時ボタンのテキスト・フォントをSAVE/LOAD

    '--- プログラムメモリ情報

    Public Sub StrageDownloadProgramDataY()
        ' Feeds each stored Y program command to PFrmJogStatus.AnalyzeGetProgramCommandY in array
        ' order. Any exception, including a Nothing array, is written to the console with the
        ' class and method name and then rethrown, so parsing stops at the first command that
        ' fails.
        Try
            '---プログラムコマンドの解析
            For lLoopCnt = 1 To gProgramCommandsY.Length() - 2
                ' An empty entry marks the end of the used commands, so later entries are ignored
                ' even if they hold text. In Visual Basic a Nothing entry also compares equal to
                ' "" here, so it ends the loop too.
                If gProgramCommandsY(lLoopCnt) = "" Then
                    Exit For
                End If
                PFrmJogStatus.AnalyzeGetProgramCommandY(gProgramCommandsY(lLoopCnt))
            Next

            Exit Sub
            '---エラー処理
        Catch ex As Exception
            ' The bare Throw rethrows the same exception with its stack trace kept, after the
            ' message has been logged.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' プログラムの保存を確認するメッセージを表示する
    ''' </summary>
    ''' <returns>True ファイル保存してよい / False ファイル保存してはならない</returns>
    Public Function ConfirmProgramSave() As Boolean
        ' Returns True when the caller may go on: when there are no pending edits, after a
        ' successful FileSaveAs, or on any button except 1 and 3. It returns False on button 1 or
        ' on a swallowed exception. The one dialog instance is reused on every pass of the loop
        ' and is disposed in Finally.
        Dim FrmMessage = New FrmMessage
        ' Starts as False, so an exception thrown before any branch below sets a value returns
        ' False.
        Dim ReturnValue As Boolean = False '戻り値

        Try
            ' With EditFlg clear, no dialog is shown and True is returned at once.
            If EditFlg = True Then
                Do   '「はい」か「いいえ」が押されるまで繰り返し
                    ' Reset on each pass, so the loop ends with False unless one of the branches
                    ' below sets True.
                    ReturnValue = False
                    ' カスタム メッセージ ボックスを表示  
                    With FrmMessage
                        ' Only the Japanese setting sets the title here. For any other language
                        ' the form keeps the title it was created with.
                        If Globals.Language = Jpn_Language Then .Text = "プログラム保存の確認"
                        .MessageText = PoPUpJpnEngNameTable.GetPopUpMsg(SharedEnum.InputStatus.ConfirmSaveData)
                        ' ShowDialog blocks until the message form closes. Its PushButton property
                        ' then holds the pressed button, which the branches below read.
                        .ShowDialog()

                        'ボタン取得 Ｙｅｓ と Ｎｏ は「はい」「いいえ」を表示する場合なので、Ｄ５２３０の画面に置き換える
                        If .PushButton = 1 Then
                            ' Button 1 returns False, so the caller must not go on, and EditFlg
                            ' stays set.
                            ReturnValue = False
                            Exit Do
                        ' Button 3 saves through FileSaveAs, and only a True result clears EditFlg
                        ' and ends the loop. A False result leaves EditFlg set and ReturnValue
                        ' False, and Loop While True shows the same prompt again.
                        ElseIf .PushButton = 3 Then
                            If FileSaveAs() Then
                                '保存したとみなす
                                EditFlg = False
                                ReturnValue = True
                                Exit Do
                            End If
                        ElseIf .PushButton = 2 Then
                            ' Button 2 lets the caller go on without saving, and EditFlg is left
                            ' set.
                            ReturnValue = True
                            Exit Do
                        Else
                            ' Any PushButton value other than 1, 2 or 3, for example 0, is treated
                            ' like button 2 and returns True.
                            ReturnValue = True
                            Exit Do
                        End If
                    End With
                Loop While True
            Else
                ReturnValue = True
            End If
        Catch ex As Exception
            '並行動作で動いているキー入力に問題があるため例外は無視
        Finally
            ' Assigning the function name in Finally sets the result on every exit path, including
            ' a swallowed exception. The form is disposed here because it is created outside the
            ' Try.
            ConfirmProgramSave = ReturnValue
            FrmMessage.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' プログラムの保存を確認するメッセージを表示する
    ''' </summary>
    ''' <returns>True ファイル保存してよい / False ファイル保存してはならない</returns>
    Public Function Configuration_ConfirmProgramSave() As Boolean
        ' This follows the same flow as ConfirmProgramSave and differs only in message
        ' SharedEnum.InputStatus.CautionsMessage_823, so changes to the button handling belong in both.
        Dim FrmMessage = New FrmMessage
        Dim ReturnValue As Boolean = False '戻り値

        Try
            If EditFlg = True Then
                Do   '「はい」か「いいえ」が押されるまで繰り返し
                    ' As in ConfirmProgramSave, a FileSaveAs that returns False leaves this False
                    ' and shows the caution message again on the next pass.
                    ReturnValue = False
                    ' カスタム メッセージ ボックスを表示  
                    With FrmMessage
                        If Globals.Language = Jpn_Language Then .Text = "プログラム保存の確認"
                        .MessageText = PoPUpJpnEngNameTable.GetPopUpMsg(SharedEnum.InputStatus.CautionsMessage_823)
                        .ShowDialog()

                        'ボタン取得 Ｙｅｓ と Ｎｏ は「はい」「いいえ」を表示する場合なので、Ｄ５２３０の画面に置き換える
                        If .PushButton = 1 Then
                            ReturnValue = False
                            Exit Do
                        ElseIf .PushButton = 3 Then
                            If FileSaveAs() Then
                                '保存したとみなす
                                EditFlg = False
                                ReturnValue = True
                                Exit Do
                            End If
                        ElseIf .PushButton = 2 Then
                            ReturnValue = True
                            Exit Do
                        Else
                            ReturnValue = True
                            Exit Do
                        End If
                    End With
                Loop While True
            Else
                ReturnValue = True
            End If
        Catch ex As Exception
            '並行動作で動いているキー入力に問題があるため例外は無視
        Finally
            ' Set in Finally, so a swallowed exception returns False and leaves EditFlg as it was.
            Configuration_ConfirmProgramSave = ReturnValue
            FrmMessage.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Shows the save prompt only when ComPort reports either the Connect or the NoConnect action
    ''' condition. In any other state it returns False at once, with no prompt, and EditFlg is
    ''' untouched.
    ''' </summary>
    Public Function Drive_ConfirmProgramSave() As Boolean

        If Not (ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) OrElse
            ComPort.CheckActionConditions(SharedEnum.ActionContition.NoConnect)) Then
            '読込前の保存確認は行わない
            Return False
        End If
        ' From here the result is ConfirmProgramSave's, so it is True at once when there are no
        ' pending edits.
        Return ConfirmProgramSave()
    End Function

    '-----------------------------------------------------------------------------------
    ' 機能   : プログラム運転モード選択
    ' 返り値 : なし
    ' 機能説明：プログラム運転モード選択ボタン選択後の処理を行う
    '
    ' 備考   : なし
    '-----------------------------------------------------------------------------------
    Public Sub SelectProgramMode(ByVal SelectProgramMode As Short)
        ' Picking the mode that is already active does nothing, so a repeated press does not reset
        ' colors, run statuses or grid state.
        If OperationMode = SelectProgramMode Then
            Exit Sub
        End If
        ' Any exception below is caught and discarded without logging, and steps already done,
        ' such as the OperationMode change, stay in effect.
        Try
            ' The new mode's check box is colored while OperationMode still holds the old value,
            ' because the second call needs that old value to uncolor the previous mode's check
            ' box.
            Call SetJogModeChekBoxColor(SelectProgramMode, True)
            Call SetJogModeChekBoxColor(CShort(OperationMode), False)

            OperationMode = SelectProgramMode
            ' Any mode change drops both RunModeStatus and RunModeStatusY to NoRun, whatever was
            ' running before.
            RunModeStatus = SharedEnum.RunMode.NoRun
            RunModeStatusY = SharedEnum.RunMode.NoRun
            ' SetButtonEnable and SetButtonBackColor run after OperationMode and the run statuses
            ' change, so anything they read from these fields already has the new value.
            SetButtonEnable() '各種ボタンの使用可否を判定して指定

            'ボタンカラーを選択に応じて切り替え
            SetButtonBackColor(OperationMode)

            '編集モード時の、表示色を設定
            If OperationMode = SharedEnum.ProgramMode.Run Then 'eProgramMode==1
                ' Only Run mode makes the program grid read-only, and every other mode value
                ' leaves it editable.
                DgvProgram.ReadOnly = True

            Else 'eProgramMode=2以降、または#Else eProgramMode=0以降
                DgvProgram.ReadOnly = False
            End If

            'D5230では、直接入力が無い(消さない)
            If OperationMode = SharedEnum.ProgramMode.Direct Then
                ' Only Direct mode enables the two axis combo boxes here. Other modes do not touch
                ' them, so the combo boxes keep their earlier state.
                CmbXAxis.Enabled = True
                CmbYAxis.Enabled = True
                If Globals.Language = Jpn_Language Then '日本語の場合
                    ' The font and caption follow Language. Jpn_Language gives the Japanese
                    ' caption, and any other value gives the English one.
                    BtnRunStop.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
                    BtnRunStop.Text = "終了"
                Else
                    BtnRunStop.Font = New Font("Verdana", 8.25, FontStyle.Regular)
                    BtnRunStop.Text = "Stop"
                End If

                ' Focus moves to the program grid and the file-name label is enabled, again only
                ' for Direct mode.
                DgvProgram.Focus()
                LblPrg_FileName.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    '-----------------------------------------------------------------------------------
    ' 機能   : テストプログラム運転モード選択
    ' 返り値 : なし
    ' 機能説明：テストプログラム運転モード選択ボタン選択後の処理を行う
    '
    ' 備考   : なし
    '-----------------------------------------------------------------------------------
    Public Sub SelectTestProgramMode(ByVal SelectProgramMode As Short)
        ' Follows the same flow as SelectProgramMode, but check-box colors go through
        ' TestJogModeChekBoxColor. Direct mode here only sets the stop button caption and focuses
        ' the grid, and it leaves the axis combo boxes and file-name label alone.
        If OperationMode = SelectProgramMode Then
            Exit Sub
        End If
        Try
            ' As in SelectProgramMode, the new mode is colored first and the old one second, while
            ' OperationMode still holds the old value.
            Call TestJogModeChekBoxColor(SelectProgramMode, True)
            Call TestJogModeChekBoxColor(CShort(OperationMode), False)

            OperationMode = SelectProgramMode
            ' Both run statuses drop to NoRun on every test mode change, just as in
            ' SelectProgramMode.
            RunModeStatus = SharedEnum.RunMode.NoRun
            RunModeStatusY = SharedEnum.RunMode.NoRun
            SetButtonEnable() '各種ボタンの使用可否を判定して指定

            'ボタンカラーを選択に応じて切り替え
            SetButtonBackColor(OperationMode)

            '編集モード時の、表示色を設定
            If OperationMode = SharedEnum.ProgramMode.Run Then 'eProgramMode==1
                DgvProgram.ReadOnly = True

            Else 'eProgramMode=2以降、または#Else eProgramMode=0以降
                DgvProgram.ReadOnly = False
            End If

            'D5230では、直接入力が無い(消さない)
            If OperationMode = SharedEnum.ProgramMode.Direct Then
                ' Japanese gets MS UI Gothic 9 pt with the Japanese caption, and any other
                ' language gets Verdana 8.25 pt with Stop.
                If Globals.Language = Jpn_Language Then '日本語の場合
                    BtnRunStop.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
                    BtnRunStop.Text = "終了"
                Else
                    BtnRunStop.Font = New Font("Verdana", 8.25, FontStyle.Regular)
                    BtnRunStop.Text = "Stop"
                End If

                DgvProgram.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    '-----------------------------------------------------------------------------------
    ' 機能  : ジョグ画面の操作ボタンを操作不可にする
    ' 返り値: なし
    ' 機能説明：ジョグ画面の各ボタンを無効にし、表示色を設定する
    '
    ' 補足  : なし
    '------------------------------------------------------------------------------------
    Private Sub JogStatus_OperationDisabling()
        ' Disables the jog panel controls listed below and gives them either SystemColors.Control
        ' or the gray pattern from GetUpButtonBackColor. Holding ready_ButtonInfo keeps this from
        ' interleaving with JogStatus_ButtonInfoSave, which copies the same controls under the
        ' same lock.
        SyncLock ready_ButtonInfo
            '-- ジョグドライブ
            PFrmJogStatus.BtnJogRevolutionLeft.Enabled = False
            PFrmJogStatus.BtnJogRevolutionRight.Enabled = False
            ' X position editing is reset in this order on every call, before its check box is
            ' disabled, whatever gExecMode is.
            PFrmJogStatus.ChkJogPositionX.Checked = False
            PFrmJogStatus.mJogPositionEditX = True
            PFrmJogStatus.PositionEditSelectAxis(CmdXAxis, eJogPositionEditSelect.edit)
            PFrmJogStatus.ChkJogPositionX.Enabled = False
            PFrmJogStatus.BtnJogPositionSetting.Enabled = False
            ' Y position editing is reset only in TwoAxes mode, while X is always reset.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                PFrmJogStatus.ChkJogPositionY.Checked = False
                PFrmJogStatus.mJogPositionEditY = True
                PFrmJogStatus.PositionEditSelectAxis(CmdYAxis, eJogPositionEditSelect.edit)
                PFrmJogStatus.ChkJogPositionY.Enabled = False
            End If

            '-- 速度選択
            PFrmJogStatus.CmbDestination.Enabled = False
            PFrmJogStatus.TxtJogPresetX.Enabled = False
            PFrmJogStatus.TxtJogPresetY.Enabled = False
            ' Check boxes go back to SystemColors.Control, while the push buttons further down use
            ' the gray pattern from GetUpButtonBackColor.
            PFrmJogStatus.ChkSpeedSelect1.Enabled = False
            PFrmJogStatus.ChkSpeedSelect1.BackColor = SystemColors.Control
            PFrmJogStatus.ChkSpeedSelect2.Enabled = False
            PFrmJogStatus.ChkSpeedSelect2.BackColor = SystemColors.Control
            PFrmJogStatus.ChkSpeedSelect3.Enabled = False
            PFrmJogStatus.ChkSpeedSelect3.BackColor = SystemColors.Control
            PFrmJogStatus.ChkSpeedSelect4.Enabled = False
            PFrmJogStatus.ChkSpeedSelect4.BackColor = SystemColors.Control
            PFrmJogStatus.ChkSpeedSelect5.Enabled = False
            PFrmJogStatus.ChkSpeedSelect5.BackColor = SystemColors.Control
            PFrmJogStatus.BtnSpeedSelectEdit.Enabled = False
            PFrmJogStatus.BtnSpeedSelectEdit.BackColor = SystemColors.Control

            '-- 論理ロケーションカウンタ
            PFrmJogStatus.BtnPositionClear.Enabled = False
            PFrmJogStatus.BtnPositionClear.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            '-- ホームサーチ
            PFrmJogStatus.ChkHomeSearchX.Enabled = False
            PFrmJogStatus.ChkHomeSearchX.BackColor = SystemColors.Control
            PFrmJogStatus.ChkHomeSearchY.Enabled = False
            PFrmJogStatus.ChkHomeSearchY.BackColor = SystemColors.Control

            PFrmJogStatus.BtnHomeSearchRun.Enabled = False
            PFrmJogStatus.BtnHomeSearchRun.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnHomeSearchStop.Enabled = False
            PFrmJogStatus.BtnHomeSearchStop.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            '-- キーに割り当てられた操作モード
            PFrmJogStatus.ChkJogScan.Enabled = False
            PFrmJogStatus.ChkJogScan.BackColor = SystemColors.Control
            PFrmJogStatus.ChkJogContinuous.Enabled = False
            PFrmJogStatus.ChkJogContinuous.BackColor = SystemColors.Control
            PFrmJogStatus.ChkJogPreset.Enabled = False
            PFrmJogStatus.ChkJogPreset.BackColor = SystemColors.Control

            '-- ジョグ駆動スタートボタン
            PFrmJogStatus.BtnJogUpperLeft.Enabled = False
            PFrmJogStatus.BtnJogUpperLeft.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogUpper.Enabled = False
            PFrmJogStatus.BtnJogUpper.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogUpperRight.Enabled = False
            PFrmJogStatus.BtnJogUpperRight.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogRight.Enabled = False
            PFrmJogStatus.BtnJogRight.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogLowerRight.Enabled = False
            PFrmJogStatus.BtnJogLowerRight.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogLower.Enabled = False
            PFrmJogStatus.BtnJogLower.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogLowerLeft.Enabled = False
            PFrmJogStatus.BtnJogLowerLeft.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogLeft.Enabled = False
            PFrmJogStatus.BtnJogLeft.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            PFrmJogStatus.BtnJogStopX.Enabled = False
            PFrmJogStatus.BtnJogStopX.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogStopY.Enabled = False
            PFrmJogStatus.BtnJogStopY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogStopXY.Enabled = False
            PFrmJogStatus.BtnJogStopXY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            '-- ジョグ機械位置置き換え設定ボタン
            PFrmJogStatus.BtnJogAbsPositionSetX.Enabled = False
            PFrmJogStatus.BtnJogAbsPositionSetX.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogAbsPositionSetY.Enabled = False
            PFrmJogStatus.BtnJogAbsPositionSetY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.BtnJogAbsPositionSetXY.Enabled = False
            PFrmJogStatus.BtnJogAbsPositionSetXY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            '-- ジョグ分割倍率選択
            PFrmJogStatus.ChkJogSplutPulseX.Enabled = False
            PFrmJogStatus.ChkJogSplutPulseX.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.ChkJogSplutPulseY.Enabled = False
            PFrmJogStatus.ChkJogSplutPulseY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.CmbSplitPulse.Enabled = False
            PFrmJogStatus.CmbSplitPulse.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.CmbSplitPulseY.Enabled = False
            PFrmJogStatus.CmbSplitPulseY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            '-- ジョグ免熱Onの設定
            PFrmJogStatus.ChkJogMotorFreeX.Enabled = False
            PFrmJogStatus.ChkJogMotorFreeX.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            PFrmJogStatus.ChkJogMotorFreeY.Enabled = False
            PFrmJogStatus.ChkJogMotorFreeY.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
        End SyncLock
    End Sub
    '-----------------------------------------------------------------------------------
    ' 機能  : ジョグ動作可能時のボタン複数パターンの保存の為の初期化、保存
    ' 返り値: なし
    ' 機能説明：ジョグ動作可能時のボタン複数パターンの保存の為の初期化、保存を行う
    '
    ' 補足  : なし
    '------------------------------------------------------------------------------------
    Public Sub JogStatus_ButtonInfoSave()
        ' Copies the current checked, enabled and color state of the jog panel's controls, plus
        ' some PFrmJogStatus mode fields, into the SaveInfo arrays. A copy taken before
        ' JogStatus_OperationDisabling holds the usable state, and one taken after it records the
        ' disabled, gray values. Exceptions are discarded, so a failure partway leaves the arrays
        ' only partly refreshed.
        Try
            ' Shares the ready_ButtonInfo lock with JogStatus_OperationDisabling, so this copy
            ' sees the controls either before or after that method runs, never halfway through it.
            SyncLock ready_ButtonInfo
                '-- 速度選択
                SpeedSelect_SaveInfo(0).StrSpeedPattern = PFrmJogStatus.mSpeedPattern 'ジョグ動作の速度パターン選択番号
                SpeedSelect_SaveInfo(1).StrChecked = PFrmJogStatus.ChkSpeedSelect1.Checked 'ジョグ動作の速度パターン選択１有無
                SpeedSelect_SaveInfo(1).StrEnabled = PFrmJogStatus.ChkSpeedSelect1.Enabled
                SpeedSelect_SaveInfo(1).StrBackColor = PFrmJogStatus.ChkSpeedSelect1.BackColor
                SpeedSelect_SaveInfo(2).StrChecked = PFrmJogStatus.ChkSpeedSelect2.Checked 'ジョグ動作の速度パターン選択２有無
                SpeedSelect_SaveInfo(2).StrEnabled = PFrmJogStatus.ChkSpeedSelect2.Enabled
                SpeedSelect_SaveInfo(2).StrBackColor = PFrmJogStatus.ChkSpeedSelect2.BackColor
                SpeedSelect_SaveInfo(3).StrChecked = PFrmJogStatus.ChkSpeedSelect3.Checked 'ジョグ動作の速度パターン選択３有無
                SpeedSelect_SaveInfo(3).StrEnabled = PFrmJogStatus.ChkSpeedSelect3.Enabled
                SpeedSelect_SaveInfo(3).StrBackColor = PFrmJogStatus.ChkSpeedSelect3.BackColor
                SpeedSelect_SaveInfo(4).StrChecked = PFrmJogStatus.ChkSpeedSelect4.Checked 'ジョグ動作の速度パターン選択４有無
                SpeedSelect_SaveInfo(4).StrEnabled = PFrmJogStatus.ChkSpeedSelect4.Enabled
                SpeedSelect_SaveInfo(4).StrBackColor = PFrmJogStatus.ChkSpeedSelect4.BackColor
                SpeedSelect_SaveInfo(5).StrChecked = PFrmJogStatus.ChkSpeedSelect5.Checked 'ジョグ動作の速度パターン選択５有無
                SpeedSelect_SaveInfo(5).StrEnabled = PFrmJogStatus.ChkSpeedSelect5.Enabled
                SpeedSelect_SaveInfo(5).StrBackColor = PFrmJogStatus.ChkSpeedSelect5.BackColor
                SpeedSelect_SaveInfo(6).StrEnabled = PFrmJogStatus.BtnSpeedSelectEdit.Enabled 'ジョグ速度選択編集設定ボタン
                SpeedSelect_SaveInfo(6).StrBackColor = PFrmJogStatus.BtnSpeedSelectEdit.BackColor

                '-- 論理ロケーションカウンタ
                LogicLocationCounterPositionClear_SaveInfo.StrEnabled = PFrmJogStatus.BtnPositionClear.Enabled
                LogicLocationCounterPositionClear_SaveInfo.StrBackColor = PFrmJogStatus.BtnPositionClear.BackColor

                '-- ホームサーチ
                HomeSearch_SaveInfo(1).StrHomeSearchActiveX = PFrmJogStatus.mHomeSearchActiveX
                HomeSearch_SaveInfo(1).StrChecked = PFrmJogStatus.ChkHomeSearchX.Checked
                HomeSearch_SaveInfo(1).StrEnabled = PFrmJogStatus.ChkHomeSearchX.Enabled
                HomeSearch_SaveInfo(1).StrBackColor = PFrmJogStatus.ChkHomeSearchX.BackColor
                HomeSearch_SaveInfo(2).StrHomeSearchActiveY = PFrmJogStatus.mHomeSearchActiveY
                HomeSearch_SaveInfo(2).StrChecked = PFrmJogStatus.ChkHomeSearchY.Checked
                HomeSearch_SaveInfo(2).StrEnabled = PFrmJogStatus.ChkHomeSearchY.Enabled
                HomeSearch_SaveInfo(2).StrBackColor = PFrmJogStatus.ChkHomeSearchY.BackColor

                HomeSearch_SaveInfo(3).StrEnabled = PFrmJogStatus.BtnHomeSearchRun.Enabled
                HomeSearch_SaveInfo(3).StrBackColor = PFrmJogStatus.BtnHomeSearchRun.BackColor
                HomeSearch_SaveInfo(4).StrEnabled = PFrmJogStatus.BtnHomeSearchStop.Enabled
                HomeSearch_SaveInfo(4).StrBackColor = PFrmJogStatus.BtnHomeSearchStop.BackColor

                '-- キーに割り当てられた操作モード
                Jog_DriveMode_SaveInfo(0).StrJogMode = PFrmJogStatus.mJogMode
                Jog_DriveMode_SaveInfo(1).StrChecked = PFrmJogStatus.ChkJogScan.Checked
                Jog_DriveMode_SaveInfo(1).StrEnabled = PFrmJogStatus.ChkJogScan.Enabled
                Jog_DriveMode_SaveInfo(1).StrBackColor = PFrmJogStatus.ChkJogScan.BackColor
                Jog_DriveMode_SaveInfo(2).StrChecked = PFrmJogStatus.ChkJogContinuous.Checked
                Jog_DriveMode_SaveInfo(2).StrEnabled = PFrmJogStatus.ChkJogContinuous.Enabled
                Jog_DriveMode_SaveInfo(2).StrBackColor = PFrmJogStatus.ChkJogContinuous.BackColor
                Jog_DriveMode_SaveInfo(3).StrChecked = PFrmJogStatus.ChkJogPreset.Checked
                Jog_DriveMode_SaveInfo(3).StrEnabled = PFrmJogStatus.ChkJogPreset.Enabled
                Jog_DriveMode_SaveInfo(3).StrBackColor = PFrmJogStatus.ChkJogPreset.BackColor

                '-- ジョグ駆動スタートボタン
                Jog_DriveStart_SaveInfo(1).StrEnabled = PFrmJogStatus.BtnJogUpperLeft.Enabled
                Jog_DriveStart_SaveInfo(1).StrBackColor = PFrmJogStatus.BtnJogUpperLeft.BackColor
                Jog_DriveStart_SaveInfo(2).StrEnabled = PFrmJogStatus.BtnJogUpper.Enabled
                Jog_DriveStart_SaveInfo(2).StrBackColor = PFrmJogStatus.BtnJogUpper.BackColor
                Jog_DriveStart_SaveInfo(3).StrEnabled = PFrmJogStatus.BtnJogUpperRight.Enabled
                Jog_DriveStart_SaveInfo(3).StrBackColor = PFrmJogStatus.BtnJogUpperRight.BackColor
                Jog_DriveStart_SaveInfo(4).StrEnabled = PFrmJogStatus.BtnJogRight.Enabled
                Jog_DriveStart_SaveInfo(4).StrBackColor = PFrmJogStatus.BtnJogRight.BackColor
                Jog_DriveStart_SaveInfo(5).StrEnabled = PFrmJogStatus.BtnJogLowerRight.Enabled
                Jog_DriveStart_SaveInfo(5).StrBackColor = PFrmJogStatus.BtnJogLowerRight.BackColor
                Jog_DriveStart_SaveInfo(6).StrEnabled = PFrmJogStatus.BtnJogLower.Enabled
                Jog_DriveStart_SaveInfo(6).StrBackColor = PFrmJogStatus.BtnJogLower.BackColor
                Jog_DriveStart_SaveInfo(7).StrEnabled = PFrmJogStatus.BtnJogLowerLeft.Enabled
                Jog_DriveStart_SaveInfo(7).StrBackColor = PFrmJogStatus.BtnJogLowerLeft.BackColor
                Jog_DriveStart_SaveInfo(8).StrEnabled = PFrmJogStatus.BtnJogLeft.Enabled
                Jog_DriveStart_SaveInfo(8).StrBackColor = PFrmJogStatus.BtnJogLeft.BackColor

                '-- ポジションプリセット
                Jog_Preset_Position_SaveInfo(1).StrEnabled = PFrmJogStatus.TxtJogPresetX.Enabled
                Jog_Preset_Position_SaveInfo(1).StrBackColor = PFrmJogStatus.TxtJogPresetX.BackColor
                Jog_Preset_Position_SaveInfo(2).StrEnabled = PFrmJogStatus.TxtJogPresetY.Enabled
                Jog_Preset_Position_SaveInfo(2).StrBackColor = PFrmJogStatus.TxtJogPresetY.BackColor

                '-- ジョグの停止ボタン
                Jog_DriveStop_SaveInfo(1).StrEnabled = PFrmJogStatus.BtnJogStopX.Enabled
                Jog_DriveStop_SaveInfo(1).StrBackColor = PFrmJogStatus.BtnJogStopX.BackColor
                Jog_DriveStop_SaveInfo(2).StrEnabled = PFrmJogStatus.BtnJogStopY.Enabled
                Jog_DriveStop_SaveInfo(2).StrBackColor = PFrmJogStatus.BtnJogStopY.BackColor
                Jog_DriveStop_SaveInfo(3).StrEnabled = PFrmJogStatus.BtnJogStopXY.Enabled
                Jog_DriveStop_SaveInfo(3).StrBackColor = PFrmJogStatus.BtnJogStopXY.BackColor

                '-- ジョグ機械位置置き換え設定ボタン
                Jog_ABS_PositionSet_SaveInfo(1).StrEnabled = PFrmJogStatus.BtnJogAbsPositionSetX.Enabled
                Jog_ABS_PositionSet_SaveInfo(1).StrBackColor = PFrmJogStatus.BtnJogAbsPositionSetX.BackColor
                Jog_ABS_PositionSet_SaveInfo(2).StrEnabled = PFrmJogStatus.BtnJogAbsPositionSetY.Enabled
                Jog_ABS_PositionSet_SaveInfo(2).StrBackColor = PFrmJogStatus.BtnJogAbsPositionSetY.BackColor
                Jog_ABS_PositionSet_SaveInfo(3).StrEnabled = PFrmJogStatus.BtnJogAbsPositionSetXY.Enabled
                Jog_ABS_PositionSet_SaveInfo(3).StrBackColor = PFrmJogStatus.BtnJogAbsPositionSetXY.BackColor

                '-- ジョグ分割倍率選択
                Jog_SplitPulse_SaveInfo(1).StrJogSplitPulseActiveX = PFrmJogStatus.mJogSplitPulseActiveX
                Jog_SplitPulse_SaveInfo(1).StrEnabled = PFrmJogStatus.ChkJogSplutPulseX.Enabled
                Jog_SplitPulse_SaveInfo(1).StrBackColor = PFrmJogStatus.ChkJogSplutPulseX.BackColor
                Jog_SplitPulse_SaveInfo(2).StrJogSplitPulseActiveY = PFrmJogStatus.mJogSplitPulseActiveY
                Jog_SplitPulse_SaveInfo(2).StrEnabled = PFrmJogStatus.ChkJogSplutPulseY.Enabled
                Jog_SplitPulse_SaveInfo(2).StrBackColor = PFrmJogStatus.ChkJogSplutPulseY.BackColor
                Jog_SplitPulse_SaveInfo(3).StrEnabled = PFrmJogStatus.CmbSplitPulse.Enabled
                Jog_SplitPulse_SaveInfo(3).StrBackColor = PFrmJogStatus.CmbSplitPulse.BackColor
                Jog_SplitPulse_SaveInfo(4).StrEnabled = PFrmJogStatus.CmbSplitPulseY.Enabled
                Jog_SplitPulse_SaveInfo(4).StrBackColor = PFrmJogStatus.CmbSplitPulseY.BackColor

                '-- ジョグ免熱Onの設定
                Jog_MotorFree_SaveInfo(1).StrJogMotorFreeActiveX = PFrmJogStatus.mJogMotorFreeActiveX
                Jog_MotorFree_SaveInfo(1).StrEnabled = PFrmJogStatus.ChkJogMotorFreeX.Enabled
                Jog_MotorFree_SaveInfo(1).StrBackColor = PFrmJogStatus.ChkJogMotorFreeX.BackColor
                Jog_MotorFree_SaveInfo(2).StrJogMotorFreeActiveY = PFrmJogStatus.mJogMotorFreeActiveY
                Jog_MotorFree_SaveInfo(2).StrEnabled = PFrmJogStatus.ChkJogMotorFreeY.Enabled
                Jog_MotorFree_SaveInfo(2).StrBackColor = PFrmJogStatus.ChkJogMotorFreeY.BackColor
            End SyncLock
        Catch ex As Exception
        End Try

    End Sub
End Class
