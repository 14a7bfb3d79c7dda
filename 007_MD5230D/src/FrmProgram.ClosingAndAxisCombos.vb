' Adds to FrmProgram the closing and mode-switch handlers, plus the axis combo boxes that move the
' program grid to a typed label. Close_ConfirmProgramSave asks whether to save and runs the
' configuration checks before a save-as. It returns 0, 1 or 2 to its caller. The X and Y combo
' handlers search grid column 0 or 7 for a row whose text matches the combo, and select that row.
' The Run, Test and Edit click handlers read and change shared drive and exec flags per axis
' before they call SelectProgramMode or SelectTestProgramMode. Entering Run or Test saves the jog
' button state, and entering Edit restores it.
Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    '追加
    '追加－終

    ''' <summary>
    ''' コンフィグパラメータ／プログラムファイル保存確認
    ''' </summary>
    Private Function Close_ConfirmProgramSave() As Integer
        ' Returns 0 for cancel or any failed step, 1 after a successful save-as, and 2 when the
        ' user declines or nothing needs saving. The value always comes from result, which the
        ' Finally block copies, so every Exit Function inside the Try still returns the current
        ' result.
        Dim frm As FrmMessage = New FrmMessage
        Dim strMaxDisp As String = ""
        Dim strMinDisp As String = ""
        Dim result As Integer = 0 '0:Cancel 1:保存OK 2:保存しない
        Dim sendValue As String
        Dim Err As ErrorInfo
        Dim com As ComPort = New ComPort
        ' This early assignment is overwritten by the Finally block, because the return value
        ' always ends up being result.
        Close_ConfirmProgramSave = 0

        Try
            ' コンフィグ設定値表示
            If FrmJogStatus.mFrmConfiguration Is Nothing OrElse _
               FrmJogStatus.mFrmConfiguration.IsDisposed = True Then
                ' The configuration form is recreated if it was never built or has been disposed,
                ' so the Visible checks further down never run against a null or disposed form.
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(PFrmJogStatus)
            End If
            ' A prompt appears when the grid was edited, or when a program file is open while the
            ' consistency check flag is set. Otherwise the method returns 2 without showing any
            ' dialog.
            If EditFlg = True OrElse _
               (Globals.mProgramConsistency_CheckFlag = True AndAlso _
                Globals.mProgramFileOpenFlag = True) Then ' EditFlg = TrueかDgvProgramの変更されたか確認する
' Target of the GoTo below: a duplicate-label error or a cancelled save-as shows this same prompt
' again until the user saves, declines or cancels.
CONFIRM_SAVE:
                ' 保存確認のメッセージ表示
                frm.MessageText = PoPUpJpnEngNameTable.GetPopUpMsg(SharedEnum.InputStatus.ConfirmSaveData)
                frm.ShowDialog()

                ' The dialog button number sets the outcome: 1 cancels (result 0), 3 saves, 2
                ' means do not save (result 2), and any other value exits with result 0.
                If frm.PushButton = 1 Then
                    '戻る（キャンセル）
                    result = 0
                    Exit Function
                ElseIf frm.PushButton = 3 Then
                    '保存
                    Err = CheckDuplicalteLabel()
                    ' A nonzero error number means CheckDuplicalteLabel found a problem. The
                    ' limits are shown using the X axis position format, and the offending grid
                    ' cell is selected and focused so the user sees it when the prompt reappears.
                    If Err.No <> 0 Then
                        sendValue = com.GetDispPositionFormat("X")
                        strMaxDisp = Err.MaxValue.ToString(sendValue)
                        strMinDisp = Err.MinValue.ToString(sendValue)
                        mMessage.ShowMessageBox(Err.No, strMinDisp, strMaxDisp)
                        Me.DgvProgram.ClearSelection()
                        ' Err.Col and Err.Row must point at an existing cell. An out-of-range
                        ' index throws, and the Catch block then ends the method with result 0.
                        DgvProgram(Err.Col, Err.Row).Selected = True
                        DgvProgram.CurrentCell = DgvProgram(Err.Col, Err.Row)
                        Me.DgvProgram.Focus() 'フォーカス設定
                    Else
                        '保存
                        Dim ansFlg As Boolean          '保存実行結果
                        ansFlg = False
                        ' The configuration-form checks run only while that form is visible. Each
                        ' pulse-scale text box is parsed with commas removed, so "1,000" compares
                        ' as 1000 against the stored value. Text that is not a number throws, and
                        ' the method then returns 0 through the Catch block.
                        If FrmJogStatus.mFrmConfiguration.Visible = True Then
                            ' VISIBLE=TRUEの時 プログラムコンフィグからの保存
                            Globals.gConfigurationPulseScaleEditFlg = False
                            'プルスケールX
                            If (Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationX.Text.Replace(",", Nothing)) <> Globals.PrmPulseScaleNumerationX OrElse _
                                Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationX.Text.Replace(",", Nothing)) <> Globals.PrmPulseScaleDenominationX) Then
                                Globals.gConfigurationPulseScaleEditFlg = True
                            End If
                            ' The Y pulse-scale edit flag is reset and compared only in two-axis
                            ' mode. In single-axis mode it keeps whatever value it had before.
                            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                                'プルスケールY
                                Globals.gConfigurationPulseScaleEditFlgY = False
                                If (Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationY.Text.Replace(",", Nothing)) <> Globals.PrmPulseScaleNumerationY OrElse _
                                    Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationY.Text.Replace(",", Nothing)) <> Globals.PrmPulseScaleDenominationY) Then
                                    Globals.gConfigurationPulseScaleEditFlgY = True
                                End If
                            End If
                            '終了時にコンフィグ設定パラメータ保存
                            If FrmJogStatus.mFrmConfiguration.CheckApplyInputItem() <> 0 Then
                                ' If any of the three configuration checks returns nonzero, the
                                ' method stops with result 0, before any value is kept or any
                                ' save-as runs.
                                Exit Function
                            End If
                            If FrmJogStatus.mFrmConfiguration.SetSpeedValues() <> 0 Then
                                Exit Function
                            End If
                            If FrmJogStatus.mFrmConfiguration.CheckPulseValue() <> 0 Then
                                Exit Function
                            End If
                            ' Runs only after all three checks pass. The stored configuration is
                            ' then updated, and the speed display, position format and program
                            ' configuration parameters are refreshed from it.
                            FrmJogStatus.mFrmConfiguration.KeepConfigurationValue()

                            'スピード表示
                            PFrmJogStatus.ShowSpeedInformation()

                            '表示フォーマット
                            FrmJogStatus.mFrmConfiguration.UpdatePositionFormat()

                            '再生成
                            PFrmJogStatus.RegenerationProgramConfigParameter(0)

                            'プログラムグリッドから更新
                            Globals.gConfigurationPulseScaleEditFlg = False
                            ' Both pulse-scale edit flags are cleared once regeneration is done.
                            ' The consistency check flag is raised so that the grid still counts
                            ' as needing a save.
                            Globals.gConfigurationPulseScaleEditFlgY = False
                            ''コンフィグレーションとプログラムのコンシステンシーチェック中フラグON
                            Globals.mProgramConsistency_CheckFlag = True
                        End If
                        ' The save-as runs whether or not the configuration form was visible. A
                        ' false result, such as the user cancelling the file dialog, leads to the
                        ' GoTo and the prompt appears again.
                        ansFlg = FileSaveAs() '別名保存を実行
                        If ansFlg Then
                            '別名保存したときに条件をそろえて行う
                            EditFlg = False '実行時はプログラム再生条件が修正されていたら保存しないかを判断させるため
                            ' While disconnected, the consistency and file-open flags are cleared
                            ' as well, so that closing later does not ask again for an unchanged
                            ' program.
                            If Globals.gConnectFlg = False Then
                                '何もしないとき
                                '編集すると無条件で確認メッセージ表示してしまう
                                Globals.mProgramConsistency_CheckFlag = False
                                Globals.mProgramFileOpenFlag = False
                            End If

                            ' Success: result becomes 1, and a visible configuration form is
                            ' closed so that its own save prompt is not triggered.
                            result = 1
                            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                                FrmJogStatus.mFrmConfiguration.Close()
                            End If
                            Exit Function

                        End If
                    End If
                    ' Reached after a duplicate-label error or a failed save-as. The dialog is
                    ' shown again with the same form instance.
                    GoTo CONFIRM_SAVE
                ElseIf frm.PushButton = 2 Then
                    '保存しない
                    result = 2
                    Exit Function
                Else
                    ' Any dialog result other than 1, 2 or 3 is treated as cancel: result stays 0.
                    Exit Function
                End If
            Else
                ' Nothing was edited, so the caller gets 2, the same value as declining the save.
                result = 2
            End If
        Catch ex As Exception   '例外が発生した時の処理
            ' Every exception in the flow, including parse failures, ends in this message, and
            ' result keeps its value at the moment of the throw.
            MessageBox.Show(ex.Message, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
        Finally
            ' Runs on every path, including each Exit Function, so the return value always equals
            ' result. The message form is disposed only here.
            Close_ConfirmProgramSave = result
            frm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' After closing, the form is hidden and both pause line numbers are reset to -1.
    ''' </summary>
    Private Sub FrmProgram_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Visible = False
        Me.ProgramPauseLineNoX = -1
        Me.ProgramPauseLineNoY = -1
    End Sub

    ''' <summary>
    ''' Typed letters are made uppercase before they reach the combo text, so the grid lookup in
    ''' TextChanged sees the uppercase form.
    ''' </summary>
    Private Sub CmbXAxis_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CmbXAxis.KeyPress
        '英字は大文字に変換
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    ''' <summary>
    ''' The search in TextChanged scrolls the matching row to the top. This handler then selects the
    ''' Label cell of the first displayed row and makes it current, so the found row becomes the
    ''' selection. If nothing matched, whatever row is at the top gets selected.
    ''' </summary>
    Private Sub CmbXAxis_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbXAxis.SelectedIndexChanged
        Me.CmbXAxis_TextChanged(sender, e)
        'DgvProgramの選択行をCmbXAxisのテキストと同じにする
        DgvProgram("Label", DgvProgram.FirstDisplayedScrollingRowIndex).Selected = True
        DgvProgram.CurrentCell = DgvProgram("Label", DgvProgram.FirstDisplayedScrollingRowIndex)
        DgvProgram.Focus() 'フォーカス設定
    End Sub

    ''' <summary>
    ''' Looks for the first grid row whose column 0 text equals the combo text, makes that cell
    ''' current and scrolls it to the top. Nothing happens before mLoadFlg is set, or when the text
    ''' is empty.
    ''' </summary>
    Private Sub CmbXAxis_TextChanged(sender As Object, e As System.EventArgs) Handles CmbXAxis.TextChanged
        Try
            If mLoadFlg = False Then
                Exit Sub
            End If

            Dim iRow As Integer
            Dim iCnt As Integer

            iRow = 0
            iCnt = 0

            Dim setCurrentCell As Boolean

            setCurrentCell = False

            'txtの中身があれば
            If Not (CmbXAxis.Text = "") Then
                '行数分ループを行う。
                With DgvProgram
                    ' Rows with a null column 0 value are skipped. The loop stops at the first
                    ' match, so with duplicate labels the earliest row wins.
                    For iRow = 0 To .Rows.Count - 1
                        '第0列が空でないときココに入る
                        'セルの文字列と比較する
                        If Not (DgvProgram.Item(0, iRow).Value Is Nothing) AndAlso _
                                (DgvProgram.Item(0, iRow).Value.ToString = CmbXAxis.Text) Then
                            .CurrentCell = DgvProgram.Item(0, iRow)
                            setCurrentCell = True
                            Exit For
                        End If
                    Next

                    If setCurrentCell = True Then
                        ' iRow still holds the matched index because Exit For leaves it unchanged.
                        ' Scrolling happens only on a match, since after a full loop iRow would be
                        ' one past the last row.
                        .FirstDisplayedScrollingRowIndex = iRow
                    End If
                End With
            End If
        Catch ex As Exception
            ' Grid errors, such as scrolling while rows are hidden, are only written to the
            ' console, and the combo stays usable.
            Console.WriteLine(ex.Message)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Same uppercase conversion as for the X combo, applied to Y label input.
    ''' </summary>
    Private Sub CmbYAxis_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CmbYAxis.KeyPress
        '英字は大文字に変換
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Y version of the X handler: the LabelY cell of the first displayed row becomes the selected
    ''' and current cell after the search scrolls.
    ''' </summary>
    Private Sub CmbYAxis_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbYAxis.SelectedIndexChanged
        Me.CmbYAxis_TextChanged(sender, e)
        'DgvProgramの選択行をCmbYAxisのテキストと同じにする
        DgvProgram("LabelY", DgvProgram.FirstDisplayedScrollingRowIndex).Selected = True
        DgvProgram.CurrentCell = DgvProgram("LabelY", DgvProgram.FirstDisplayedScrollingRowIndex)
        DgvProgram.Focus() 'フォーカス設定
    End Sub

    ''' <summary>
    ''' Matches the combo text against column 7 instead of column 0. In every other respect it
    ''' mirrors the X handler, including the mLoadFlg guard and the rule that the first match wins.
    ''' </summary>
    Private Sub CmbYAxis_TextChanged(sender As Object, e As System.EventArgs) Handles CmbYAxis.TextChanged
        Try
            If mLoadFlg = False Then
                Exit Sub
            End If

            Dim iRow As Integer
            Dim iCnt As Integer

            iRow = 0
            iCnt = 0

            Dim setCurrentCell As Boolean

            setCurrentCell = False

            'txtの中身があれば
            If Not (CmbYAxis.Text = "") Then
                '行数分ループを行う。
                With DgvProgram
                    For iRow = 0 To .Rows.Count - 1
                        '第7列が空でないときココに入る
                        'セルの文字列と比較する
                        If Not (DgvProgram.Item(7, iRow).Value Is Nothing) AndAlso _
                                (DgvProgram.Item(7, iRow).Value.ToString = CmbYAxis.Text) Then
                            ' Column 7 is the current cell and the match is scrolled to the top.
                            ' Without a match the grid position does not change.
                            .CurrentCell = DgvProgram.Item(7, iRow)
                            setCurrentCell = True
                            Exit For
                        End If
                    Next

                    If setCurrentCell = True Then
                        .FirstDisplayedScrollingRowIndex = iRow
                    End If
                End With
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the X text search on focus entry, so returning to the combo brings the grid back to
    ''' the label it already holds.
    ''' </summary>
    Private Sub CmbXAxis_Enter(sender As Object, e As System.EventArgs) Handles CmbXAxis.Enter
        Try
            If mLoadFlg = False Then
                Exit Sub
            End If

            Dim iRow As Integer
            Dim iCnt As Integer

            iRow = 0
            iCnt = 0

            Dim setCurrentCell As Boolean

            setCurrentCell = False

            'txtの中身があれば
            If Not (CmbXAxis.Text = "") Then
                '行数分ループを行う。
                With DgvProgram
                    For iRow = 0 To .Rows.Count - 1
                        '第0列が空でないときココに入る
                        'セルの文字列と比較する
                        If Not (DgvProgram.Item(0, iRow).Value Is Nothing) AndAlso _
                                (DgvProgram.Item(0, iRow).Value.ToString = CmbXAxis.Text) Then
                            .CurrentCell = DgvProgram.Item(0, iRow)
                            setCurrentCell = True
                            Exit For
                        End If
                    Next

                    If setCurrentCell = True Then
                        .FirstDisplayedScrollingRowIndex = iRow
                    End If
                End With
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the Y text search on focus entry, using column 7 like CmbYAxis_TextChanged.
    ''' </summary>
    Private Sub CmbYAxis_Enter(sender As Object, e As System.EventArgs) Handles CmbYAxis.Enter
        Try
            If mLoadFlg = False Then
                Exit Sub
            End If

            Dim iRow As Integer
            Dim iCnt As Integer

            iRow = 0
            iCnt = 0

            Dim setCurrentCell As Boolean

            setCurrentCell = False

            'txtの中身があれば
            If Not (CmbYAxis.Text = "") Then
                '行数分ループを行う。
                With DgvProgram
                    For iRow = 0 To .Rows.Count - 1
                        '第7列が空でないときココに入る
                        'セルの文字列と比較する
                        If Not (DgvProgram.Item(7, iRow).Value Is Nothing) AndAlso _
                                (DgvProgram.Item(7, iRow).Value.ToString = CmbYAxis.Text) Then
                            .CurrentCell = DgvProgram.Item(7, iRow)
                            setCurrentCell = True
                            Exit For
                        End If
                    Next

                    If setCurrentCell = True Then
                        .FirstDisplayedScrollingRowIndex = iRow
                    End If
                End With
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the program screen to Run mode after several checks: connection state, a mode
    ''' change already in progress, parallel drive on either axis, unsaved edits, an empty X
    ''' program, and invalid configuration input. Any failed check exits before SelectProgramMode
    ''' runs.
    ''' </summary>
    Private Sub ChkModeRun_Click(sender As Object, e As EventArgs) Handles ChkModeRun.Click

        ' 複数のアプリケーションが起動している場合は、ボタンを無効にする
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
            ' True when the unit is not connected; the mode is then not changed.
            Exit Sub
        End If

        'Runチェックボックスが押されたとき

        Dim popMessage As String

        ' Runモードに移行中は何もしない 2012/06/15
        If OperationMode = SharedEnum.ProgramMode.Run Then
            ' Clicking again while the operation mode is already Run is ignored.
            Exit Sub ' Runモードに変更中
        End If

        ' When X has NoRun status and gProgramExecFlg is set, the Run button is disabled. In every
        ' other case, X running in parallel drive blocks the click entirely.
        If RunModeStatus <> SharedEnum.RunMode.NoRun OrElse gProgramExecFlg = False Then
            If (gDriveFlgX AndAlso gParallelDriveFlgX) Then
                ' 並行動作中は、状態を変えない
                Exit Sub
            End If
        Else
            ' RUNボタンを一時的に非表示にする
            BtnRunRun.Enabled = False
        End If

        ' In two-axis mode the Run button is disabled in both branches. Y in parallel drive exits
        ' first, and that leaves the button's state untouched.
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            If RunModeStatusY <> SharedEnum.RunMode.NoRun OrElse gProgramExecFlgY = False Then
                If (gDriveFlgY AndAlso gParallelDriveFlgY) Then
                    ' 並行動作中は、状態を変えない
                    Exit Sub
                End If
                ' RUNボタンを一時的に非表示にする
                BtnRunRun.Enabled = False
            Else
                ' RUNボタンを一時的に非表示にする
                BtnRunRun.Enabled = False
            End If
        End If

        'プログラム編集中にプログラムを流そうとしていないか
        If mProgramConsistency_CheckFlag = True OrElse EditFlg Then
            ' Unsaved edits, or a pending consistency check, block Run mode, and message 802 is
            ' shown instead.
            popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(802)
            MessageBox.Show(popMessage, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Exit Sub
        End If

        ' Only the X program's empty flag is checked here, and message 808 blocks the switch. Any
        ' Run button change made above stays as it is.
        If gProgramCommandsX_EmptyFlag = True Then
            'プログラムが空の時
            popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(808)
            MessageBox.Show(popMessage, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Exit Sub
        End If

        'フォームコンフィグレーション 画面起動フラグ
        If Not (FrmJogStatus.mFrmConfiguration Is Nothing) AndAlso FrmJogStatus.mFrmConfiguration.IsDisposed = False Then
            'フォームコンフィグレーション 画面起動の時

            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                '且つ、入力項目が変更されている時
                If FrmJogStatus.mFrmConfiguration.CheckInputModified() <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then
                    'メッセージを出す("入力項目にエラーがあります。入力された項目にカーソルに合わせてください。")
                    popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(801)
                    ' Checks apply only while the configuration form exists, is not disposed and
                    ' is visible. Any result other than AllInputSuccessful blocks the mode change.
                    MessageBox.Show(popMessage, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    Exit Sub
                End If
            End If
        End If

        '連続動作中の時は、イベントキャンセルを解除する
        If PFrmJogStatus.mSpeedPattern = SharedEnum.SpeedPattern.Five Then
            ' The speed-pattern Five editor is closed before the mode changes.
            PFrmJogStatus.FrmSpeed5Edit_Close()
        End If
        'RUNボタン状態
        If Language = Jpn_Language Then
            ' The caption language follows Language, and the Japanese caption gets its own
            ' font.
            BtnRunRun.Font = New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)
            BtnRunRun.Text = "開始"
        Else
            ' Font調整
            BtnRunRun.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
            ' The caption and font depend only on Language, and they are set before the mLoadFlg
            ' check, so they change even when the mode switch is skipped.
            BtnRunRun.Text = "Start"
        End If
        'RUNチェックボックス
        If mLoadFlg Then
            'プログラムでボタン情報を変数に入れ、保存する
            JogStatus_ButtonInfoSave()

            ' Runモードに移行 2012/06/04
            ' 　2014/10/14
            mProgramTestModeFlag = False

            ' The jog button states are saved first so that ChkModeEdit_Click can restore them
            ' through JogStatus_ButtonInfoReturn. The test-mode flag is cleared because this is a
            ' normal run.
            SelectProgramMode(SharedEnum.ProgramMode.Run)

            'Start、Pause、Step ボタン無効にする
            If (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg) AndAlso gParallelDriveFlgX Then
                ' While an axis is in parallel drive with NoRun status and its exec flag set,
                ' Start, Step and Pause all stay disabled.
                BtnRunRun.Enabled = False
                BtnRunStep.Enabled = False
                BtnRunPause.Enabled = False
            End If
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                If (RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY) AndAlso gParallelDriveFlgY Then
                    BtnRunRun.Enabled = False
                    BtnRunStep.Enabled = False
                    BtnRunPause.Enabled = False
                End If
            End If

            ' In single-axis mode, an idle X with the exec flag set and no parallel drive is moved
            ' to ManualJogMode. Run and Step are then disabled, and Step is greyed.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                If RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg AndAlso gParallelDriveFlgX = False Then
                    RunModeStatus = SharedEnum.RunMode.ManualJogMode
                    BtnRunRun.Enabled = False
                    BtnRunStep.Enabled = False
                    BtnRunStep.ColorMode = SharedEnum.BtnColorPattern.Gray
                    BtnRunStep.BackColor = GetUpButtonBackColor(BtnRunStep.ColorMode)
                End If

            Else
                'YParallelドライブでないのに ステップがXターミネーションされた後、Yステップが終了していないのに量産同期がかかってしまう事があった。
                'それを回避する為、以下で実行状態を手動ジョグステータスへ変える
                If (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun) Then
                    'X、Yともプログラム実行中でない場合
                    If (gParallelDriveFlgX = False AndAlso gParallelDriveFlgY = False) Then
                        'どちらもプログラムドライブをしていない
                        If (gProgramExecFlg AndAlso gProgramExecFlgY) Then
                            'Xは手動ジョグステータスに変える
                            BtnRunRun.Enabled = False
                            ' Both axes are idle, neither is in parallel drive and both exec flags
                            ' are set: Run and Step are disabled and Step is greyed. The status
                            ' changes below then move each such axis to ManualJogMode.
                            BtnRunStep.Enabled = False
                            BtnRunStep.ColorMode = SharedEnum.BtnColorPattern.Gray
                            BtnRunStep.BackColor = GetUpButtonBackColor(BtnRunStep.ColorMode)
                        End If
                    End If
                End If

                If RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg AndAlso gParallelDriveFlgX = False Then
                    RunModeStatus = SharedEnum.RunMode.ManualJogMode
                End If
                ' Each axis is checked on its own here, so X and Y can reach ManualJogMode
                ' separately.
                If RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY AndAlso gParallelDriveFlgY = False Then
                    RunModeStatusY = SharedEnum.RunMode.ManualJogMode
                End If
            End If

            'ジョグ操作無効
            JogStatus_OperationDisabling()

            ' 2012/07/29 画面情報の整理(Run)
            Me.LblPrg_FileName.Enabled = False
        Else
            ' Before the form has finished loading, only the caption changes and no mode switch
            ' takes place.
            Exit Sub
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Enters test run mode. The guards are stricter than for Run: any drive, exec or parallel flag
    ''' on either axis blocks the click. In two-axis mode the user must confirm, both axes are set
    ''' to motor free, and a TSM ON command is sent before SelectTestProgramMode runs.
    ''' </summary>
    Private Sub ChkTestModeRun_Click(sender As Object, e As EventArgs) Handles ChkTestModeRun.Click

        Dim ICreateCommand_Form As ICreateCommandCommunication = New CreateCommand()

        ' 複数のアプリケーションが起動している場合は、ボタンを無効にする
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
            Exit Sub
        End If


        'Runチェックボックスが押されたとき

        Dim popMessage As String
        Dim resultMsgBox As Integer

        Dim sendOK As Boolean

        Dim sendValue As String
        Dim sendCommand As SharedEnum.CommandValues

        ' Runモードに移行中は何もしない 2012/06/15
        If OperationMode = SharedEnum.ProgramMode.Run Then
            Exit Sub ' Runモードに変更中
        End If

        ' Unlike ChkModeRun_Click, drive and exec flags each block on their own, not only in
        ' combination with parallel drive.
        If gDriveFlgX OrElse gProgramExecFlg OrElse gParallelDriveFlgX Then
            ' 並行動作中は、状態を変えない
            Exit Sub
        End If
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            If gDriveFlgY OrElse gProgramExecFlgY OrElse gParallelDriveFlgY Then
                ' 並行動作中は、状態を変えない
                Exit Sub
            End If
        End If

        'プログラム編集中にプログラムを流そうとしていないか
        If mProgramConsistency_CheckFlag = True OrElse EditFlg Then
            popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(802)
            MessageBox.Show(popMessage, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Exit Sub
        End If

        If gProgramCommandsX_EmptyFlag = True Then
            'プログラムが空の時
            popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(808)
            MessageBox.Show(popMessage, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Exit Sub
        End If

        'フォームコンフィグレーション 画面起動フラグ
        If Not (FrmJogStatus.mFrmConfiguration Is Nothing) AndAlso FrmJogStatus.mFrmConfiguration.IsDisposed = False Then
            'フォームコンフィグレーション 画面起動の時

            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                '且つ、入力項目が変更されている時
                If FrmJogStatus.mFrmConfiguration.CheckInputModified() <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then
                    'メッセージを出す("入力項目にエラーがあります。入力された項目にカーソルに合わせてください。")
                    popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(801)
                    MessageBox.Show(popMessage, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    Exit Sub
                End If
            End If
        End If

        'プログラムテストを行う事で本番データが上書きされるリスクを回避する為、メッセージを表示する
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            ' The Yes/No prompt defaults to No (Button2), so pressing Enter does not start the
            ' test. Any answer except Yes leaves all state unchanged.
            popMessage = PoPUpJpnEngNameTable.GetPopUpMsg(826)
            resultMsgBox = MessageBox.Show(popMessage, Globals.gApplicationNameShort, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            'はい　OK ボタン押下時  resultMsgBox=MsgBoxResult.Yes
            'いいえ　キャンセル　ボタン押下時 resultMsgBox=MsgBoxResult.No
            If resultMsgBox = MsgBoxResult.Yes Then
                '処理を行う
            ElseIf resultMsgBox = MsgBoxResult.No Then
                '処理を行わないのでreturnする
                Exit Sub
            Else
                '上記以外は存在しない
                Exit Sub
            End If

            'MOTOR FREE ON
            PFrmJogStatus.mEventCancelFlg = True
            ' The event cancel flag is set around both ShowMotorFree calls and cleared afterward,
            ' so the X and Y motor-free changes are made while it is set.
            PFrmJogStatus.mJogMotorFreeActiveX = True
            PFrmJogStatus.ShowMotorFree("X", 0)
            PFrmJogStatus.mJogMotorFreeActiveY = True
            PFrmJogStatus.ShowMotorFree("Y", 0)
            PFrmJogStatus.mEventCancelFlg = False

            'プログラムテスト開始 TSM ON
            sendCommand = New SharedEnum.CommandValues
            ' The command is built with empty axis fields and the parameter "ON", sent over the
            ' shared serial port, and then logged.
            sendCommand.Command = "TSM"
            sendCommand.Axis1 = ""
            sendCommand.Axis2 = ""
            sendCommand.NoParam1 = "ON"

            sendValue = ICreateCommand_Form.CreateCommandCommunication(sendCommand)

            ' The send result is stored in sendOK and never checked, so the test-mode flag below
            ' is set whether or not the send succeeded.
            sendOK = ComPort.SendCommand(gSerialPort, sendValue)

            Console.WriteLine("Send:" + sendValue)
            ' Only the two-axis path sets this flag. ChkModeEdit_Click reads it later to decide
            ' whether to send TSM OF.
            mProgramTestModeFlag = True
        End If

        '連続動作中の時は、イベントキャンセルを解除する
        If PFrmJogStatus.mSpeedPattern = SharedEnum.SpeedPattern.Five Then
            ' As in Run mode, the speed-pattern Five editor is closed before the button caption
            ' changes.
            PFrmJogStatus.FrmSpeed5Edit_Close()
        End If
        'Testモード  RUNボタン状態
        If Language = Jpn_Language Then
            BtnRunRun.Font = New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)
            BtnRunRun.Text = "開始"
        Else
            ' Font調整
            BtnRunRun.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
            BtnRunRun.Text = "Start"
        End If

        'TestModeチェックボックス
        If mLoadFlg Then
            'プログラムでボタン情報を変数に入れ、保存する
            JogStatus_ButtonInfoSave()

            ' The button state is saved as in Run mode, but SelectTestProgramMode is called
            ' instead of SelectProgramMode.
            SelectTestProgramMode(SharedEnum.ProgramMode.Run)

            'Start、Pause、Step ボタン無効にする
            If (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg) AndAlso gParallelDriveFlgX Then
                BtnRunRun.Enabled = False
                BtnRunStep.Enabled = False
                BtnRunPause.Enabled = False
                ' Unlike Run mode, Stop is disabled here as well when an axis is in parallel
                ' drive.
                BtnRunStop.Enabled = False
            End If
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                If (RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY) AndAlso gParallelDriveFlgY Then
                    BtnRunRun.Enabled = False
                    BtnRunStep.Enabled = False
                    BtnRunPause.Enabled = False
                    BtnRunStop.Enabled = False
                End If
            End If

            ' The same ManualJogMode changes as in Run mode follow, for one axis or for both.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                If (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg AndAlso gParallelDriveFlgX = False) Then
                    RunModeStatus = SharedEnum.RunMode.ManualJogMode
                    BtnRunRun.Enabled = False
                    BtnRunStep.Enabled = False
                    BtnRunStep.ColorMode = SharedEnum.BtnColorPattern.Gray
                    BtnRunStep.BackColor = GetUpButtonBackColor(BtnRunStep.ColorMode)
                End If
            Else
                'YParallelドライブでないのに ステップがXターミネーションされた後、Yステップが終了していないのに量産同期がかかってしまう事があった。
                'それを回避する為、以下で実行状態を手動ジョグステータスへ変える
                If (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun) Then
                    'X、Yともプログラム実行中でない場合
                    If (gParallelDriveFlgX = False AndAlso gParallelDriveFlgY = False) Then
                        'どちらもプログラムドライブをしていない
                        If (gProgramExecFlg AndAlso gProgramExecFlgY) Then
                            'Xは手動ジョグステータスに変える
                            BtnRunRun.Enabled = False
                            BtnRunStep.Enabled = False
                            BtnRunStep.ColorMode = SharedEnum.BtnColorPattern.Gray
                            BtnRunStep.BackColor = GetUpButtonBackColor(BtnRunStep.ColorMode)
                        End If
                    End If
                End If

                If (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg AndAlso gParallelDriveFlgX = False) Then
                    RunModeStatus = SharedEnum.RunMode.ManualJogMode
                End If
                If (RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY AndAlso gParallelDriveFlgY = False) Then
                    RunModeStatusY = SharedEnum.RunMode.ManualJogMode
                End If
            End If

            'ジョグ操作無効
            JogStatus_OperationDisabling()

            ' 2012/07/29 画面情報の整理(TestMode)
            Me.LblPrg_FileName.Enabled = False
        Else
            ' The caption has already changed, but without mLoadFlg no mode change happens, and
            ' any TSM ON already sent stays in effect.
            Exit Sub
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns to Edit mode when neither axis is executing, when both axes are in parallel drive,
    ''' or when exactly one axis is in parallel drive and executing while the other is fully idle.
    ''' Any other combination leaves the mode as it is.
    ''' </summary>
    Private Sub ChkModeEdit_Click(sender As Object, e As EventArgs) Handles ChkModeEdit.Click

        'プログラム編集チェックボックスが押されたとき
        Dim ICreateCommand_Form As ICreateCommandCommunication = New CreateCommand()

        'EDITチェックボックス
        If Not gProgramExecFlg AndAlso Not gProgramExecFlgY Then
            'プログラム実行中でない時
            If OperationMode <> SharedEnum.ProgramMode.Edit Then
                ' 編集モードに移行
                JogStatus_ButtonInfoReturn()
                ' Restores the jog button state saved when Run or Test mode was entered, and skips
                ' this when the mode is already Edit.
                SelectProgramMode(SharedEnum.ProgramMode.Edit)
            End If
            ' TSM OF is sent only when no axis is in parallel drive, the mode is two-axis and test
            ' mode is active. The flag is cleared before the send, so a failed send is not retried
            ' on the next click.
            If Not (gParallelDriveFlgX OrElse gParallelDriveFlgY) Then
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    'TSM中か 2014/10/24
                    If mProgramTestModeFlag Then
                        mProgramTestModeFlag = False
                        Dim sendValue As String
                        Dim sendCommand As SharedEnum.CommandValues
                        Dim ans As Boolean
                        'プログラムテスト終了 TSM OFF
                        sendCommand = New SharedEnum.CommandValues
                        sendCommand.Command = "TSM"
                        sendCommand.Axis1 = ""
                        sendCommand.Axis2 = ""
                        sendCommand.NoParam1 = "OF"
                        sendValue = ICreateCommand_Form.CreateCommandCommunication(sendCommand)
                        ans = ComPort.SendCommand(gSerialPort, sendValue)
                        Console.WriteLine("Send:" + sendValue)
                    End If
                End If
            End If
        Else
            ' Both axes in parallel drive allows the switch to Edit even while programs are
            ' executing.
            If gParallelDriveFlgX AndAlso gParallelDriveFlgY Then
                If OperationMode <> SharedEnum.ProgramMode.Edit Then
                    ' 編集モードに移行
                    JogStatus_ButtonInfoReturn()
                    SelectProgramMode(SharedEnum.ProgramMode.Edit)
                End If
            Else
                If gParallelDriveFlgX OrElse gParallelDriveFlgY Then
                    'プログラム編集時はプログラム実行中でないかぎりモードの移行はなし
                    If (gParallelDriveFlgX AndAlso gProgramExecFlg) AndAlso (Not (gParallelDriveFlgY OrElse gProgramExecFlgY)) Then
                        If OperationMode <> SharedEnum.ProgramMode.Edit Then
                            ' 編集モードに移行
                            JogStatus_ButtonInfoReturn()
                            SelectProgramMode(SharedEnum.ProgramMode.Edit)
                        End If
                    Else
                        If (gParallelDriveFlgY AndAlso gProgramExecFlgY) AndAlso (Not (gParallelDriveFlgX OrElse gProgramExecFlg)) Then
                            If OperationMode <> SharedEnum.ProgramMode.Edit Then
                                ' 編集モードに移行
                                JogStatus_ButtonInfoReturn()
                                SelectProgramMode(SharedEnum.ProgramMode.Edit)
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

End Class
