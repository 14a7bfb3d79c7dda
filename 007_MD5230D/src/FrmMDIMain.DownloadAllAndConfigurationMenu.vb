' Handles the main window's menu commands for a serial-connected unit: sending the full program
' and configuration, closing the application, enabling or disabling menu items, opening
' configuration tabs and sending clear commands. For the download, the program and configuration
' forms are prepared first and any changed pulse-scale values are checked. The handler then waits
' for the current exchange to end and moves the jog status form from its timer-driven receive path
' to a program transfer thread. Per-axis command arrays are built, each closed by a checksum
' command, and only the first command is sent before a progress dialog opens. State is shared
' through globals such as gResponseMode, gProgramCommandsX/Y, gCommandCount and the pulse-scale
' edit flags. On failure, the receive handler, timers and response mode are put back so normal
' polling resumes.
Imports System.Threading
Imports System.IO.Ports
Imports System.Reflection
Imports GrapeCity.Win.MultiTouch.V10
Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form

    '閉じる処理:実行カウンタ

    'ダウンロード開始:X軸ﾖﾐﾀﾞｳﾝﾛｰﾄﾞ:
#Region "すべて"

    ''' <summary>
    ''' Runs only when connected, no exchange is pending and the program is not running. It
    ''' validates the file name length and pending pulse-scale edits, saves parameters, then builds
    ''' the command arrays and starts the transfer. Every early exit before the CheckProgram call
    ''' leaves the serial handler and timers unchanged.
    ''' </summary>
    Private Sub TsmiDownloadAllX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsmiDownloadAllX.Click
        Dim ret As Integer
        Dim retStr As String
        ' Receives the X checksum from PRG_SET_SumCheckCalculationX and is passed into the closing
        ' COMP command for the X list.
        Dim sumX As Integer        'ﾌﾟﾛｸﾞﾗﾑ加算和(補数）
        ' Filled only in two-axis mode, for the closing COMP command of the Y list.
        Dim sumY As Integer        'ﾌﾟﾛｸﾞﾗﾑ加算和(補数）
        ' UTF-8 byte length of the file-name command, compared against the 114-byte limit below.
        Dim dataByteCount As Integer

        '条件を満たさない場合は中断
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) = False Then Exit Sub

        ' Any nonzero response mode means an exchange is still in progress, so the handler returns
        ' before touching any form or state.
        If gResponseMode <> 0 Then
            '非通信中の場合
            Exit Sub
        End If

        ' Everything up to the CheckProgram call only prepares forms and validates, so a failure
        ' in that part still runs the catch blocks' restore steps.
        Try
            '-------------------------------------------------------------------
            'ﾌﾟﾛｸﾞﾗﾑ編集生成
            '-------------------------------------------------------------------
            If mFrmProgram Is Nothing OrElse mFrmProgram.IsDisposed = True Then
                ' A new program form is created when none exists or the previous one was closed
                ' and disposed, and it is bound to the same jog status form.
                mFrmProgram = New FrmProgram(mFrmJogStatus)
            End If

            '-------------------------------------------------------------------
            'ｺﾝﾌｨｸﾞﾚｰｼｮﾝ編集生成
            '-------------------------------------------------------------------
            If FrmJogStatus.mFrmConfiguration.Visible = False Then
                '非表示の場合のみ処理
                '一旦、表示︙最小化
                Me.ShowFrmConfiguration(FrmConfigTab.Mode)
                ' The configuration form is opened on its mode tab and then minimized, so its
                ' pulse-scale text boxes can be read below without staying in front of the user.
                FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Minimized
            End If

            ' When the jog status form's program form is hidden, the current program form is
            ' attached to it and shown, with its top edge aligned to this window and its left edge
            ' at this window's right edge.
            If mFrmJogStatus.PFrmProgram.Visible = False Then
                mFrmJogStatus.PFrmProgram = mFrmProgram
                mFrmProgram.Moveable = True

                '天端
                mFrmProgram.Top = Me.Top
                '左横位置
                mFrmProgram.Left = Me.Left + Me.Size.Width
                'ﾌﾟﾛｸﾞﾗﾑ編集表示
                mFrmProgram.Show()
            End If

            ' Focus returns to the main window after the program form may have been shown beside
            ' it.
            Me.Focus()

            ' Short pause after the form changes, before the run-mode check reads the program
            ' form.
            System.Threading.Thread.Sleep(100)

            ' No download is allowed while the attached program form is in run mode.
            If mFrmJogStatus.PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                Exit Sub
            End If

            ' Counts the bytes of the exact command that would carry the file name. "SET F :" is 7
            ' bytes, so an ASCII name of 107 characters gives 114 and passes, while 108 characters
            ' give 115 and is rejected. In UTF-8, each kana or kanji character counts as 3 bytes.
            dataByteCount = System.Text.Encoding.GetEncoding("utf-8").GetByteCount("SET F :" & mFrmProgram.LblPrg_FileName.Text)

            ' When the command would exceed 114 bytes, message 831 is shown and focus moves to the
            ' file name label so the name can be shortened.
            If dataByteCount > 114 Then
                retStr = PoPUpJpnEngNameTable.GetPopUpMsg(831)

                MessageBox.Show(retStr, gApplicationNameShort,
                                MessageBoxButtons.OK, MessageBoxIcon.None)
                mFrmProgram.LblPrg_FileName.Focus()
                Exit Sub
            End If

            '-------------------------------------------------------------------
            'ﾙｰﾌﾟ(PULSE DIVIDING RATIO)有：自動保存
            '-------------------------------------------------------------------
            gConfigurationPulseScaleEditFlg = False

            ' Thousands separators are stripped before parsing, so "12,500" compares as 12500
            ' against the stored X numerator or denominator. Empty or non-numeric text makes
            ' Long.Parse throw, which ends in the general catch block.
            If Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")) <> PrmPulseScaleNumerationX OrElse
               Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")) <> PrmPulseScaleDenominationX Then
                '------------------------------------------------------------
                'ﾌﾟﾛｸﾞﾗﾑ：編集中
                '------------------------------------------------------------
                If Me.mFrmJogStatus.PFrmProgram.EditFlg = True Then

                    'ｺﾝﾌｨｸﾞﾚｰｼｮﾝ設定値チェック
                    If FrmJogStatus.mFrmConfiguration.CheckApplyInputItem() <> 0 Then
                        ' Each of the three configuration checks returns nonzero on failure, and
                        ' any failure ends the download before a save prompt is shown.
                        Exit Sub
                    End If

                    'ｺﾝﾌｨｸﾞ設定固有項目
                    If FrmJogStatus.mFrmConfiguration.SetSpeedValues() <> 0 Then
                        Exit Sub
                    End If

                    'ｺﾝﾌｨｸﾞ設定機能ﾁｪｯｸ（ﾊﾟﾙｽ）
                    If FrmJogStatus.mFrmConfiguration.CheckPulseValue() <> 0 Then
                        Exit Sub
                    End If

                    '----------------------------------------------------
                    '保存確認ﾒｯｾｰｼﾞ表示
                    '----------------------------------------------------
                    mFrmJogStatus.PFrmProgram.EventCencelFlg = True

                    ' If the user declines the save confirmation, the download stops and the
                    ' pulse-scale flag stays False.
                    If mFrmJogStatus.PFrmProgram.Configuration_ConfirmProgramSave() = False Then
                        mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                        Exit Sub
                    End If
                    mFrmJogStatus.PFrmProgram.EventCencelFlg = True

                End If
                ' Set whenever the X numerator or denominator differs from the stored value,
                ' whether or not the program was being edited.
                gConfigurationPulseScaleEditFlg = True
            End If
            ' The Y pulse-scale comparison and flag apply only in two-axis mode. In single-axis
            ' mode, gConfigurationPulseScaleEditFlgY keeps whatever value it had before.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                gConfigurationPulseScaleEditFlgY = False

                If Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")) <> PrmPulseScaleNumerationY OrElse
                   Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")) <> PrmPulseScaleDenominationY Then
                    '------------------------------------------------------------
                    'ﾌﾟﾛｸﾞﾗﾑ：編集中
                    '------------------------------------------------------------
                    If Me.mFrmJogStatus.PFrmProgram.EditFlg = True Then

                        'ｺﾝﾌｨｸﾞﾚｰｼｮﾝ設定値チェック
                        If FrmJogStatus.mFrmConfiguration.CheckApplyInputItem() <> 0 Then
                            Exit Sub
                        End If

                        'ｺﾝﾌｨｸﾞ設定固有項目
                        If FrmJogStatus.mFrmConfiguration.SetSpeedValues() <> 0 Then
                            Exit Sub
                        End If

                        'ｺﾝﾌｨｸﾞ設定機能ﾁｪｯｸ（ﾊﾟﾙｽ）
                        If FrmJogStatus.mFrmConfiguration.CheckPulseValue() <> 0 Then
                            Exit Sub
                        End If

                        '----------------------------------------------------
                        '保存確認ﾒｯｾｰｼﾞ表示
                        '----------------------------------------------------
                        mFrmJogStatus.PFrmProgram.EventCencelFlg = True

                        If mFrmJogStatus.PFrmProgram.Configuration_ConfirmProgramSave() = False Then
                            mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                            Exit Sub
                        End If
                        mFrmJogStatus.PFrmProgram.EventCencelFlg = True

                    End If
                    ' Marks the Y pulse scale as changed, in the same way as the X flag above.
                    gConfigurationPulseScaleEditFlgY = True
                End If
            End If

            ' SetSaveParameters runs after both pulse-scale checks. A result of 1 clears both edit
            ' flags and stops the download. Any other result continues.
            ret = FrmJogStatus.mFrmConfiguration.SetSaveParameters()
            If ret = 1 Then
                'PRM情報が初期値になるので、再編集は不可能
                gConfigurationPulseScaleEditFlg = False
                gConfigurationPulseScaleEditFlgY = False
                Exit Sub
            End If

            ' Waits for the response mode to return to 0 while still processing window messages,
            ' so the exchange that resets it can finish. The loop has no timeout.
            While True
                '非通信中の場合
                If gResponseMode = 0 Then
                    Exit While
                End If
                Application.DoEvents()
            End While

            ' The position trace width, write pointer and count are zeroed before the trace
            ' buffers are cleared.
            mFrmJogStatus.PositionTraceWidth = 0
            mFrmJogStatus.mGraphicsPositionTraceWpt = 0
            mFrmJogStatus.mGraphicsPositionTraceCnt = 0
            'ｸﾘｱ
            For i As Integer = 0 To mFrmJogStatus.PositionTraceDataMax
                mFrmJogStatus.mGraphicsPositionTraceData(i, 0) = 0
                mFrmJogStatus.mGraphicsPositionTraceData(i, 1) = 0
                mFrmJogStatus.mGraphicsPositionTraceFlag(i) = 0
            Next

            ' After clearing, both the graphics trace width and the trace width are set to the
            ' command-count width.
            mFrmJogStatus.mGraphicsPositionTraceWidth = mFrmJogStatus.PositionTraceWidthCmdCnt
            mFrmJogStatus.PositionTraceWidth = mFrmJogStatus.PositionTraceWidthCmdCnt

            ' CheckProgram in download mode must return 0. Any other value skips the whole
            ' transfer without further action in this handler.
            If mFrmProgram.CheckProgram(SharedEnum.ProgramCheckMode.Download) = 0 Then

                '---------------------
                'コマンド受信用のコマンド送信することで内部でプログレスバーを表示して待つ
                '---------------------
                '送信モードセット
                gResponseMode = SharedEnum.Response.ProgramSet

                ' Sets the response mode and this download flag before the timer is stopped, so
                ' the rest of the program sees a program transfer in progress.
                gProgramDownloadMode = True

                ' The main timer gets its longest interval and is then disabled. The catch blocks
                ' restore the base interval and enable it again.
                mFrmJogStatus.TmrMain.Interval = mFrmJogStatus.SendTimerMaxInterval
                mFrmJogStatus.TmrMain.Enabled = False

                ' Pause after stopping the timer, before the data-received handler is removed.
                System.Threading.Thread.Sleep(200)

                'データ受信イベント削除
                mFrmJogStatus.RemoveHandlerSerialportOnDataReceived()
                'コマンド受信タイマー停止
                mFrmJogStatus.EndCommandRpocTimer()

                'プログラム送受信専用スレッドスタート
                mFrmJogStatus.StartProgramULDLThread()

                ' The data-received handler and command timer are stopped before the transfer
                ' thread starts, and the pause and DoEvents let the thread start while the UI
                ' keeps running.
                System.Threading.Thread.Sleep(100)

                System.Windows.Forms.Application.DoEvents()

                'プログラムデータロード処理
                gCommandCount = 0

                ' The global and form command counters restart at 0, so the first command built
                ' lands at index 0.
                mFrmProgram.mCommandCount = 0

                ' New String(1002) gives 1003 slots, indices 0 through 1002, for the X command
                ' list.
                gProgramCommandsX = New String(1002) {}

                ' Writes the opening set command for X with an empty mode and zero sum. It uses
                ' the same call as the closing COMP command below.
                mFrmProgram.ExecuteCommandSet("X", "", 0)

                '----------------------------------------------------------
                '取得バージョンが2.0でサポートしているコマンド:SET F :～追加
                '----------------------------------------------------------
                Dim unitSubVersion As Integer = mFrmJogStatus.GetUnitSubVersion()
                ' The file-name command is added only when the unit's sub-version is at least the
                ' registration version and the name is not empty. It is placed at the current
                ' count, and the count is then advanced so program commands follow it.
                If unitSubVersion >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion Then
                    'UNIT NAME設定
                    gUnitProgramName = mFrmProgram.LblPrg_FileName.Text
                    'UNIT NAME[XX]
                    If gUnitProgramName <> "" Then
                        'コマンド登録：１コマンド追加し、　コマンドカウントアップ
                        gProgramCommandsX(mFrmProgram.mCommandCount) = "SET F :" & gUnitProgramName
                        ' In two-axis mode, X data comes from ExecuteCommandProgram. In
                        ' single-axis mode it comes from ExecuteCommandProgram_MD5130D, which puts
                        ' program and positioning on one line.
                        mFrmProgram.mCommandCount += 1
                    End If
                End If
                '----------------------------------------------------------

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    'データ作成
                    mFrmProgram.ExecuteCommandProgram("X")
                Else
                    'ProgramとPositioningを1行に統一したMD5150用のコマンド生成処理
                    'データ作成
                    mFrmProgram.ExecuteCommandProgram_MD5130D("X")
                End If

                'サムチェック:X軸処理
                '(補数）
                sumX = mFrmProgram.PRG_SET_SumCheckCalculationX()

                ' The checksum is computed before the storage call and the COMP command, so it
                ' covers only the commands built up to this point.
                mFrmProgram.StrageDownloadProgramDataX()

                ' Closes the X list with a COMP command that carries the checksum computed above.
                mFrmProgram.ExecuteCommandSet("X", "COMP", sumX)

                ' The Y list is built the same way but always with ExecuteCommandProgram. Its
                ' counter restarts at 0 and it gets a new array of 1002 slots, indices 0 through
                ' 1001.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    mFrmProgram.mCommandCount = 0
                    gProgramCommandsY = New String(1001) {}
                    mFrmProgram.ExecuteCommandSet("Y", "", 0)

                    'データ作成
                    mFrmProgram.ExecuteCommandProgram("Y")

                    'サムチェック:Y軸処理
                    '(補数）
                    sumY = mFrmProgram.PRG_SET_SumCheckCalculationY()

                    mFrmProgram.StrageDownloadProgramDataY()

                    mFrmProgram.ExecuteCommandSet("Y", "COMP", sumY)
                End If

                '----------------------------------------------------------------
                'ｸﾘｱ
                '----------------------------------------------------------------
                'バーツリー パネル、軌跡データの連続配列のクリア
                mFrmJogStatus.PositionTraceWidth = 0
                ' The trace buffers are cleared a second time after the command lists are built,
                ' just before the first command is sent.
                mFrmJogStatus.mGraphicsPositionTraceWpt = 0
                mFrmJogStatus.mGraphicsPositionTraceCnt = 0
                'ｸﾘｱ
                For i As Integer = 0 To mFrmJogStatus.PositionTraceDataMax
                    mFrmJogStatus.mGraphicsPositionTraceData(i, 0) = 0
                    mFrmJogStatus.mGraphicsPositionTraceData(i, 1) = 0
                    mFrmJogStatus.mGraphicsPositionTraceFlag(i) = 0
                Next
                mFrmJogStatus.mGraphicsPositionTraceWidth = mFrmJogStatus.PositionTraceWidthCmdCnt
                mFrmJogStatus.PositionTraceWidth = mFrmJogStatus.PositionTraceWidthCmdCnt

                'コマンド送信
                ComPort.SendCommand(gSerialPort, gProgramCommandsX(0))
                ' Only the first X command is sent here. This handler sends none of the remaining
                ' commands. The console line records the start time with milliseconds.
                Console.WriteLine("X軸 プログラム登録 開始    :" & Now & ":" & Now.Millisecond)

                'プログラム整合性チェックフラグをOFFにする
                mProgramConsistency_CheckFlag = False

                'ﾌﾟﾛｸﾞﾚｽﾀﾞｲｱﾛｸﾞ表示
                mFrmProgram.ShowProgressDialog()

                ' After the progress dialog is shown, the file-open flag is cleared.
                mProgramFileOpenFlag = False

            End If

        Catch e1 As System.UnauthorizedAccessException
            ' Undoes the transfer setup: ends the progress bar, clears the transfer flag,
            ' reattaches the data-received handler, re-enables the main timer at its base
            ' interval, restarts the command timer and resets the response mode to 0 so the next
            ' download's checks can pass.
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            'プログレスバー強制終了
            mFrmJogStatus.ProgressEnd = True
            'プログラム送受信中フラグをクリア
            mFrmJogStatus.mProgramULDLFlg = False
            'データ受信イベント追加
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)
            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0

        Catch e1 As Exception
            ' Any other exception, including parse failures in the pulse-scale comparison, gets
            ' the same restore steps as the access exception above.
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            'プログレスバー強制終了
            mFrmJogStatus.ProgressEnd = True
            'プログラム送受信中フラグをクリア
            mFrmJogStatus.mProgramULDLFlg = False
            'データ受信イベント追加
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)
            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        End Try
    End Sub
#End Region

#Region "終了"

    ''終了
    Private Sub TsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiExit.Click
        ' The close is refused, with a message, while speed pattern Five is active, while the X
        ' motor is free or, in two-axis mode, while the Y motor is free. During program test mode
        ' it returns without a message.
        Dim retStr As String

        Try

            If mFrmJogStatus.mSpeedPattern = SharedEnum.SpeedPattern.Five Then
                'ジョグスピード強制指定中 ：終了ボタンは効かない
                retStr = PoPUpJpnEngNameTable.GetPopUpMsg(829)

                MessageBox.Show(retStr, gApplicationNameShort,
                                MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If

            If mFrmJogStatus.mJogMotorFreeActiveX = True Then
                'モータFRE中 ：終了ボタンは効かない
                retStr = PoPUpJpnEngNameTable.GetPopUpMsg(830)

                MessageBox.Show(retStr, gApplicationNameShort,
                                MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                If mFrmJogStatus.mJogMotorFreeActiveY = True Then
                    'モータFRE中 ：終了ボタンは効かない
                    retStr = PoPUpJpnEngNameTable.GetPopUpMsg(830)

                    MessageBox.Show(retStr, gApplicationNameShort,
                                    MessageBoxButtons.OK, MessageBoxIcon.None)
                    Exit Sub
                End If
            End If

            If mProgramTestModeFlag = True Then
                Exit Sub
            End If

            'プログラム編集画面に設定するので選択ができなくなり、
            '編集画面：ファイル→新規作成してもメッセージは表示されず選択画面になる
            mFrmProgram.RunModeStatus = SharedEnum.RunMode.NoRun
            mFrmProgram.RunModeStatusY = SharedEnum.RunMode.NoRun
            mFrmProgram.OperationMode = SharedEnum.ProgramMode.Edit

            ' Set before Me.Close, so the counter already holds 1 while the form's closing events
            ' run during the call.
            mCloseExecuteCnt = 1

            '閉じる
            Me.Close()

        Catch e1 As System.UnauthorizedAccessException
        Catch e1 As Exception
            ' Access exceptions are absorbed without output. Any other exception is written to the
            ' console and shown in an error box.
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region
    ''' <summary>TsmiFile_Click
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub TsmiFile_Click(ByVal sender As Object,
                               ByVal e As EventArgs) Handles mnuFile.Click, mnuDisplay.Click, mnuConfigure.Click, mnuHelp.Click
        ' Runs on each click of the File, Display, Configure and Help menus, so item states are
        ' recomputed each time one opens. If the connection conditions fail, upload, download,
        ' clear and factory items are disabled, the two parent menus are grayed and the handler
        ' returns.
        Try
            '条件を満たさない場合
            If ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) = False Then
                'サーボドライブインジケータ、プログラム実行インジケータが点滅中は中断
                Me.TsmiShipmentState.Enabled = False

                Me.TsmiProgramClear.Enabled = False

                Me.TsmiConfigrationClear.Enabled = False

                '「ﾌｧｸﾄﾘｰ設定」
                Me.TsmiFactorySetting.Enabled = False

                '--------------------------------------------------------
                'ｸﾘｱ︙： ﾌﾟﾛｸﾞﾗﾑ、ｺﾝﾌｨｸﾞﾛｰｼｮﾝ
                '--------------------------------------------------------
                Me.TsmiUpload.ForeColor = Color.Gray
                Me.TsmiUploadProgram.Enabled = False
                Me.TsmiUploadConfigurationX.Enabled = False
                Me.TsmiUploadAllX.Enabled = False

                '--------------------------------------------------------
                'ﾀﾞｳﾝﾛｰﾄﾞ︙： ﾌﾟﾛｸﾞﾗﾑ、ｺﾝﾌｨｸﾞﾛｰｼｮﾝ
                '--------------------------------------------------------
                Me.TsmiDowmload.ForeColor = Color.Gray
                Me.TsmiDownloadProgramX.Enabled = False
                Me.TsmiDownloadConfigurationX.Enabled = False
                Me.TsmiDownloadAllX.Enabled = False

                Exit Sub
            End If
            ' Once connected, the upload and download parent menus are enabled, and their children
            ' are then set by run mode.
            Me.TsmiUpload.Enabled = True
            Me.TsmiDowmload.Enabled = True

            Me.TsmiShipmentState.Enabled = True

            Me.TsmiProgramClear.Enabled = True

            Me.TsmiConfigrationClear.Enabled = True

            ' Factory setting stays disabled while the drive flag or the program-execution flag is
            ' set, even when connected.
            If gDriveFlg = True OrElse gProgramExecFlg = True Then
                Me.TsmiFactorySetting.Enabled = False
            Else
                Me.TsmiFactorySetting.Enabled = True
            End If

            'ｵﾍﾟﾚｰｼｮﾝモード：実行中：の場合、開く、上書き保存、名前を付けて保存を使用不可とし、文字色を灰色表示にする
            '0:編集可1:実行中:RUN() ： (運転中)     2:一時停止中:PAUSE() ： (一時停止中)
            If Me.mFrmJogStatus.PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then

                '開く
                Me.TsmiOpen.Enabled = False

                '上書き保存
                Me.TsmiSave.Enabled = False

                '名前を付けて保存
                Me.TsmiSaveAs.Enabled = False

                '--------------------------------------------------------
                'ｸﾘｱ︙： ﾌﾟﾛｸﾞﾗﾑ、ｺﾝﾌｨｸﾞﾛｰｼｮﾝ
                '--------------------------------------------------------
                Me.TsmiUpload.ForeColor = Color.Gray
                ' In run mode, open and both saves are disabled, all upload and download children
                ' are disabled and grayed, and shipment state and both clear items are disabled.
                Me.TsmiUploadProgram.Enabled = False
                Me.TsmiUploadConfigurationX.Enabled = False
                Me.TsmiUploadAllX.Enabled = False
                '--------------------------------------------------------
                'ﾀﾞｳﾝﾛｰﾄﾞ︙： ﾌﾟﾛｸﾞﾗﾑ、ｺﾝﾌｨｸﾞﾛｰｼｮﾝ
                '--------------------------------------------------------
                Me.TsmiDowmload.ForeColor = Color.Gray
                Me.TsmiDownloadProgramX.Enabled = False
                Me.TsmiDownloadConfigurationX.Enabled = False
                Me.TsmiDownloadAllX.Enabled = False

                'サーボ工場出荷状態
                Me.TsmiShipmentState.Enabled = False

                'プログラムクリア
                Me.TsmiProgramClear.Enabled = False

                '用紙情報コンフィグレーション
                Me.TsmiConfigrationClear.Enabled = False

            Else
                ' Outside run mode, every item handled here is enabled and the parent menus are
                ' drawn in black.
                Me.TsmiOpen.Enabled = True

                '上書き保存
                Me.TsmiSave.Enabled = True

                '名前を付けて保存
                Me.TsmiSaveAs.Enabled = True
                '--------------------------------------------------------
                'ｸﾘｱ︙： ﾌﾟﾛｸﾞﾗﾑ、ｺﾝﾌｨｸﾞﾛｰｼｮﾝ
                '--------------------------------------------------------
                Me.TsmiUpload.ForeColor = Color.Black
                Me.TsmiUploadProgram.Enabled = True
                Me.TsmiUploadConfigurationX.Enabled = True
                Me.TsmiUploadAllX.Enabled = True

                'サーボ工場出荷状態
                Me.TsmiShipmentState.Enabled = True

                'プログラムクリア
                Me.TsmiProgramClear.Enabled = True

                '用紙情報コンフィグレーション
                Me.TsmiConfigrationClear.Enabled = True
                '--------------------------------------------------------
                'ﾀﾞｳﾝﾛｰﾄﾞ︙： ﾌﾟﾛｸﾞﾗﾑ、ｺﾝﾌｨｸﾞﾛｰｼｮﾝ
                '--------------------------------------------------------
                Me.TsmiDowmload.ForeColor = Color.Black
                Me.TsmiDownloadProgramX.Enabled = True
                Me.TsmiDownloadConfigurationX.Enabled = True
                Me.TsmiDownloadAllX.Enabled = True
            End If

        Catch e1 As Exception
            ' Errors are only written to the console, so a failure partway through can leave some
            ' items in their previous state.
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>TsmiMode_Click
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub TsmiMode_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles TsmiMode.Click
        '機能呼び出し
        Try

            ' Each of these handlers opens the configuration form at one tab. Errors are written
            ' to the console and shown in an error box.
            Me.ShowFrmConfiguration(FrmConfigTab.Mode)
        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>TsmiSpeed_Click
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub TsmiSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiSpeed.Click
        Try

            ' Opens the speed tab.
            Me.ShowFrmConfiguration(FrmConfigTab.Speed)
        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TsmiParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiParameter.Click
        Try
            ' Opens the parameter tab.
            Me.ShowFrmConfiguration(FrmConfigTab.Parameter)
        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TsmiHomeSearchMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiHomeSearchMode.Click
        Try
            ' Opens the home search mode tab.
            Me.ShowFrmConfiguration(FrmConfigTab.HomeSearChMode)
        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TsmiSplitPulse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiSplitPulse.Click
        Try
            ' Opens the split pulse tab.
            Me.ShowFrmConfiguration(FrmConfigTab.SplitPulse)
        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the UNIT NAME tab, with the same error handling as the other tab handlers.
    ''' </summary>
    Private Sub TsmiUnitName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiUnitName.Click
        Try
            'UNIT NAME
            Me.ShowFrmConfiguration(FrmConfigTab.UnitName)
        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' プログラムクリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsmiProgramClear_Click(sender As System.Object, e As System.EventArgs) Handles TsmiProgramClear.Click
        'プログラムクリアコマンド送信
        'CPG "1"
        Dim createCmd As ICreateCommandCommunication = New CreateCommand
        ' Result of the OK/Cancel confirmation. Cancel ends the handler before any global changes.
        Dim ret As DialogResult
        Dim retStr As String
        Dim cmdStruct As SharedEnum.CommandValues
        ' Receives the SendCommand result, which decides whether the local X program list is
        ' flagged empty.
        Dim recvResult As Boolean
        '送信コマンド
        Dim cmd As String
        Try

            ' Any shown error code and message are cleared before the confirmation dialog appears.
            Call ClearDispMessage(mFrmJogStatus.LblErrorCode, mFrmJogStatus.LblErrorMessage, mFrmJogStatus.TmrError)
            'CPG "1"
            '用紙情報、及び、プログラムをクリアします"
            '(ｺﾏﾝﾄﾞ設定前)
            'レター用紙のマージン設定サポート情報をクリアします　　　　“1”
            retStr = PoPUpJpnEngNameTable.GetPopUpMsg(813)
            ' Message 813 asks for confirmation. After OK, CmdCommCPG_Mode is set to 1 before the
            ' command is sent.
            ret = MessageBox.Show(retStr, gApplicationNameShort,
                       MessageBoxButtons.OKCancel, MessageBoxIcon.None)
            If ret = DialogResult.Cancel Then
                Exit Sub
            End If
            '用紙情報及びプログラムを一旦クリアする場合、'1' をセット
            CmdCommCPG_Mode = 1
            ' The command is built from a new structure: CPG on axis X with parameter "1", the
            ' same form as the configuration clear but with "2".
            cmdStruct = New SharedEnum.CommandValues
            cmdStruct.Command = "CPG"
            cmdStruct.Axis1 = "X"
            cmdStruct.NoParam1 = "1"

            'コマンド生成
            cmd = createCmd.CreateCommandCommunication(cmdStruct)
            ' The generated command text is written to the console before it is sent.
            Console.WriteLine("Send:" & cmd)

            ' The local program table is marked empty only when SendCommand reports the send.
            recvResult = ComPort.SendCommand(gSerialPort, cmd)


            '****************************************************************************************
            'ローカルデーター変数：配列クリア
            '****************************************************************************************
            '配列サイズ:ゼロ：NG None
            If recvResult Then gProgramCommandsX_EmptyFlag = True

        Catch e1 As Exception
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally block releases the command builder reference whether the send succeeded,
            ' failed or was cancelled.
            If Not createCmd Is Nothing Then
                createCmd = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Configurationクリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsmiConfigrationClear_Click(sender As System.Object, e As System.EventArgs) Handles TsmiConfigrationClear.Click
        'プログラムクリアコマンド送信
        'CPG "2"
        Dim createCmd As ICreateCommandCommunication = New CreateCommand
        ' Holds the result of the confirmation dialog for message 814.
        Dim ret As DialogResult
        Dim retStr As String
        Dim cmdStruct As SharedEnum.CommandValues
        Dim recvResult As Boolean
        '送信コマンド
        Dim cmd As String
        Try

            ' Any previous error display is cleared before the confirmation dialog appears.
            Call ClearDispMessage(mFrmJogStatus.LblErrorCode, mFrmJogStatus.LblErrorMessage, mFrmJogStatus.TmrError)
            '----------------------------------------------------------------------
            'CPG "2"
            '用紙情報をクリアします"
            '(ｺﾏﾝﾄﾞ設定前)
            '----------------------------------------------------------------------
            retStr = PoPUpJpnEngNameTable.GetPopUpMsg(814)
            ' Cancel ends the handler before CmdCommCPG_Mode changes.
            ret = MessageBox.Show(retStr, gApplicationNameShort,
                        MessageBoxButtons.OKCancel, MessageBoxIcon.None)
            If ret = DialogResult.Cancel Then
                Exit Sub
            End If

            '用紙情報を一旦クリアする場合、'2' をセット
            CmdCommCPG_Mode = 2
            ' Builds CPG on axis X with parameter "2". CmdCommCPG_Mode is set to 2 just before
            ' this.
            cmdStruct = New SharedEnum.CommandValues
            cmdStruct.Command = "CPG"
            cmdStruct.Axis1 = "X"
            cmdStruct.NoParam1 = "2"

            'コマンド生成
            cmd = createCmd.CreateCommandCommunication(cmdStruct)
            ' The generated command text is written to the console before it is sent.
            Console.WriteLine("Send:" & cmd)

            ' Unlike the program clear, the send result here changes no local flag.
            recvResult = ComPort.SendCommand(gSerialPort, cmd)


        Catch e1 As Exception
            ' Exceptions from command creation or sending are written to the console and shown in
            ' an error box.
            Console.WriteLine(e1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            MessageBox.Show(e1.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The command builder reference is released in every path through the handler.
            If Not createCmd Is Nothing Then
                createCmd = Nothing
            End If
        End Try
    End Sub

End Class
