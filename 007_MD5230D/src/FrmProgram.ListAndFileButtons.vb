' Handles the program form's list and file buttons: downloading the edited program to the unit
' over the serial port, uploading a program from the unit, opening and saving program files, and
' the grid's edit menu. Download and upload follow the same sequence. Each sets
' Globals.gResponseMode so further requests are refused, stops the main timer, detaches the serial
' DataReceived handler, stops the command timer and starts the upload/download thread, then sends
' a single command and shows the progress dialog. On an exception they reattach the handler,
' restart both timers and reset gResponseMode to 0. FileSave_FixedConfiguration sets
' mProgramConsistency_CheckFlag after applying configuration edits, and download refuses to run
' while that flag and the file-open flag are both set.
Imports System.Threading
'***************************************************************************
'   機能　　      :プログラムフォーム

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    'メッセージクラス

    '行数制限


    '==============================================================================
    '処  理  名: BtnListDownload_Click
    '機      能: ダウンロード
    ''
    '関      数: ComPort.CheckActionConditions
    '         : CheckProgram
    '         : ExecuteCommandSet
    '         : PRG_SET_SumCheckCalculation
    '         : StrageDownloadProgramData
    '         : ComPort.SendCommand
    '         : Application.DoEvents
    '仮引数  :   sender               イベントソース
    '      :   e                  イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub BtnListDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListDownload.Click
        ' Despite its comment, this holds the UTF-8 byte length of the "SET F :" file-name command
        ' built from the label text.
        Dim ByteCountX As Integer   'X軸のバイト数
        Dim sumCheck As Integer     'チェック値
        Dim message As String       'インフォメーションメッセージ

        '処理中、処理をさせない
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) = False Then Return

        ' Both connection conditions must pass; either failing ends the click with no state
        ' changed.
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then Return

        ' A non-zero response mode means another serial exchange is still running, so the click is
        ' ignored.
        If Globals.gResponseMode <> 0 Then Exit Sub

        '**付加仕様*  新仕様 *****************************
        'プログラムのQuery取得、チェックサム結果確認するフラグのチェック
        If Globals.mProgramConsistency_CheckFlag = True AndAlso Globals.mProgramFileOpenFlag = True Then
            ' When configuration values have been applied and a file is open, popup message 802 is
            ' shown and nothing is sent.
            message = PoPUpJpnEngNameTable.GetPopUpMsg(802)
            MessageBox.Show(message, Globals.gApplicationNameShort, MessageBoxButtons.OK)
            Exit Sub
        End If

        '=================================================================================
        'ファイル名の長さチェック    マルチバイト文字を含めて114byte(utf-8)
        '=================================================================================
        ByteCountX = System.Text.Encoding.GetEncoding("utf-8").GetByteCount("SET F :" & LblPrg_FileName.Text)

        ' The limit covers the whole command, including the 7-byte "SET F :" prefix. An ASCII name
        ' may therefore be up to 107 bytes. A name of 36 characters that take 3 bytes each in
        ' UTF-8 gives 7 + 108 = 115 bytes and is refused.
        If ByteCountX > 114 Then
            message = PoPUpJpnEngNameTable.GetPopUpMsg(831)
            MessageBox.Show(message, Globals.gApplicationNameShort, MessageBoxButtons.OK)
            LblPrg_FileName.Focus()
            Exit Sub
        End If

        ' The steps from here change shared serial and timer state, so both catch blocks below
        ' undo them.
        Try
            'プログラムチェック
            If CheckProgram(SharedEnum.ProgramCheckMode.Download) <> 0 Then
                ' A non-zero result from CheckProgram returns before any state is changed, so
                ' there is nothing to restore.
                Exit Sub
            End If


            ' Setting the response mode first makes the guard at the top reject any further
            ' download or upload clicks until it returns to 0.
            Globals.gResponseMode = SharedEnum.Response.ProgramSet                  'レスポンス用
            Globals.gProgramDownloadMode = True
            '                                                                   'DL
            PFrmJogStatus.TmrMain.Interval = PFrmJogStatus.SendTimerMaxInterval
            ' The interval is raised to its maximum before the timer is disabled. The recovery
            ' path later sets it back to SendTimerBaseInterval.
            PFrmJogStatus.TmrMain.Enabled = False
            Thread.Sleep(200)

            'シリアルポートイベント解除
            PFrmJogStatus.RemoveHandlerSerialportOnDataReceived()

            ' The command timer is stopped before the upload/download thread starts. The short
            ' sleep and DoEvents let pending UI messages run before the buffers are built.
            PFrmJogStatus.EndCommandRpocTimer()
            PFrmJogStatus.StartProgramULDLThread()
            Thread.Sleep(100)
            Application.DoEvents()


            ' mCommandCount is the next free slot in gProgramCommandsX: a command is written at
            ' that index and the count is then incremented.
            Globals.gCommandCount = 0
            Globals.gUnitProgramName = LblPrg_FileName.Text
            mCommandCount = 0
            ' ReDim without Preserve discards the previous buffer and leaves indices 0 to 1002
            ' empty.
            ReDim Globals.gProgramCommandsX(1002)

            'X軸
            '-------------------
            'コマンド発行
            'PRGファイル名設定
            ExecuteCommandSet("X", "", 0)

            'ユニットのコマンドバージョン取得
            Dim unitsubVer As Integer = PFrmJogStatus.GetUnitSubVersion()
            ' Only units at or above this sub-version get a "SET F :" command carrying the file
            ' name. An empty name adds no command.
            If unitsubVer >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion Then
                'プログラム名保持、追加
                Globals.gUnitProgramName = LblPrg_FileName.Text
                If Globals.gUnitProgramName <> "" Then
                    Globals.gProgramCommandsX(mCommandCount) = "SET F :" & Globals.gUnitProgramName
                    mCommandCount += 1
                End If
            End If
            '実行モードにより自軸コマンド作成呼び分け
            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' Two-axis mode builds the X commands with ExecuteCommandProgram. Every other mode
                ' uses the _MD5130D variant.
                ExecuteCommandProgram("X")
            Else
                ExecuteCommandProgram_MD5130D("X")
            End If

            'X軸のSu値を抽出
            sumCheck = PRG_SET_SumCheckCalculationX()

            ' The sum is computed before the buffer is replayed through
            ' StrageDownloadProgramDataX. ExecuteCommandSet is then called with "COMP" and that
            ' sum.
            StrageDownloadProgramDataX()
            ExecuteCommandSet("X", "COMP", sumCheck)

            'Y軸
            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                'Y軸のプログラムセット作成
                mCommandCount = 0
                ' The Y buffer is rebuilt with indices 0 to 1001 and the slot counter restarts at
                ' 0. Unlike X, no file-name command is added for Y.
                ReDim Globals.gProgramCommandsY(1001)

                ExecuteCommandSet("Y", "", 0)

                'プログラムコマンド発行
                ExecuteCommandProgram("Y")

                'Y軸のSu値を抽出
                sumCheck = PRG_SET_SumCheckCalculationY()

                'Y軸のプログラムセット保存
                StrageDownloadProgramDataY()

                ' Y is finished the same way as X: its sum is computed, its buffer is stored, then
                ' ExecuteCommandSet is called with "COMP".
                ExecuteCommandSet("Y", "COMP", sumCheck)

            End If

            ' Only gProgramCommandsX(0) is sent from this method. The later buffer entries are not
            ' sent here.
            Global.System.Console.WriteLine("X軸 プログラム登録 開始    :" & Now & ":" & Now.Millisecond)
            'ダウンロード開始
            ComPort.SendCommand(gSerialPort, gProgramCommandsX(0))

            ' Clearing the flag before the dialog opens means the next download is not blocked by
            ' the check at the top of this handler.
            Globals.mProgramConsistency_CheckFlag = False
            ShowProgressDialog()

        Catch ex As System.UnauthorizedAccessException
            ' Recovery runs in this order: end the progress state, clear the upload/download flag,
            ' reattach the serial handler, re-enable TmrMain at its base interval and restart the
            ' command timer. gResponseMode returns to 0 last, so new requests are accepted.
            ' gProgramDownloadMode stays True.
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                            System.Reflection.MethodBase.GetCurrentMethod.Name)
            PFrmJogStatus.ProgressEnd = True
            PFrmJogStatus.mProgramULDLFlg = False

            'シリアルポートイベント追加
            PFrmJogStatus.AddHandlerSerialportOnDataReceived()

            ' SetUseFieldsThreadDetail is called with True for TmrMain, which was disabled above.
            PFrmJogStatus.SetUseFieldsThreadDetail(PFrmJogStatus.TmrMain, True)
            PFrmJogStatus.SetTmrMainInterval(PFrmJogStatus.SendTimerBaseInterval)

            PFrmJogStatus.ReStartCommandRpocTimer()
            Globals.gResponseMode = 0
        Catch ex As Exception
            ' Any other exception takes exactly the same recovery steps as the access exception
            ' above.
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                            System.Reflection.MethodBase.GetCurrentMethod.Name)
            PFrmJogStatus.ProgressEnd = True
            PFrmJogStatus.mProgramULDLFlg = False

            'シリアルポートイベント追加
            PFrmJogStatus.AddHandlerSerialportOnDataReceived()

            PFrmJogStatus.SetUseFieldsThreadDetail(PFrmJogStatus.TmrMain, True)
            PFrmJogStatus.SetTmrMainInterval(PFrmJogStatus.SendTimerBaseInterval)

            PFrmJogStatus.ReStartCommandRpocTimer()
            Globals.gResponseMode = 0
        End Try
    End Sub

    '==============================================================================
    '処  理  名: BtnListUpload_Click
    '機      能: コントローラへアップロード
    '関      数:  ComPort.CheckActionConditions
    '         : ConfirmProgramSave
    '         : ComPort.SendCommand
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Public Sub BtnListUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListUpload.Click
        Dim Command As String               'コマンド設定値
        Dim commandIX As ICreateCommandProgram      'コマンドワークインターフェース
        Dim setId As SharedEnum.CommandValues          'セットID

        '処理中、処理をさせない
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) = False Then Return
        ' The same busy guard as download. Upload checks only the Connect condition, not the
        ' no-program/no-drive condition.
        If Globals.gResponseMode <> 0 Then Exit Sub
        '==============================================================================
        '現在編集状態で保存してない場合はコントローラからプログラムを取得しない
        '表示の矛盾が発生する為
        If ConfirmProgramSave() = False Then
            ' If the user declines to give up unsaved edits, nothing is changed and no request is
            ' sent.
            Return
        End If

        setId = Nothing
        commandIX = New CreateCommand
        Command = ""

        Try

            'モードセット
            Globals.gResponseMode = SharedEnum.Response.Menu_ProgramGet          'レスポンス用
            ' False marks this exchange as an upload for code that reads gProgramDownloadMode.
            Globals.gProgramDownloadMode = False                        'ダウンロード、アップロードモード(False：ｱｯﾌﾟﾛｰﾄﾞ)
            ' The file-name label is cleared before the request is sent, so a name from an earlier
            ' file is not kept.
            LblPrg_FileName.Text = ""            'ファイル名初期化

            'ウェイトタイマー設定
            PFrmJogStatus.TmrMain.Interval = PFrmJogStatus.SendTimerMaxInterval
            PFrmJogStatus.TmrMain.Enabled = False

            ' Same timer shutdown and 200 ms pause as the download path, done before the serial
            ' handler is detached.
            Thread.Sleep(200)                   '200ミリ秒休止

            'シリアルポートイベント解除
            PFrmJogStatus.RemoveHandlerSerialportOnDataReceived()

            'タイマー停止
            PFrmJogStatus.EndCommandRpocTimer()

            PFrmJogStatus.StartProgramULDLThread()      'スレッド開始


            ''PRG GET {AXIS} ＜プログラム内容の呼び出し＞

            'ユニットのコマンドバージョン取得
            Dim unitsubVer As Integer = PFrmJogStatus.GetUnitSubVersion()

            ' Units at or above the file-name registration sub-version are asked with "PRG GET X
            ' F"; older units get "PRG GET X".
            If unitsubVer >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion Then
                Command = "PRG GET X F"
            Else
                Command = "PRG GET X"
            End If

            Globals.gCommandCount = 0
            ' The receive buffer is recreated empty with indices 0 to 1002 before the request goes
            ' out.
            ReDim Globals.gProgramCommandsX(1002)              'プログラム格納バッファ


            'データクリア
            For i As Integer = 0 To 999
                ' Rows 0 to 999 of gPrgmTable have every X and Y column blanked. If the table has
                ' fewer than 1000 rows, Rows(i) throws and the catch restores the serial state.
                gPrgmTable.Rows(i)("FirmLabel") = ""
                gPrgmTable.Rows(i)("LabelRowNo") = ""
                gPrgmTable.Rows(i)("Label") = ""
                gPrgmTable.Rows(i)("JumpLabel") = ""
                gPrgmTable.Rows(i)("RowNo") = ""
                gPrgmTable.Rows(i)("CmdX") = ""
                gPrgmTable.Rows(i)("DataX") = ""
                gPrgmTable.Rows(i)("SpeedX") = ""
                gPrgmTable.Rows(i)("TimerX") = ""
                gPrgmTable.Rows(i)("EndX") = ""
                gPrgmTable.Rows(i)("LabelY") = ""
                gPrgmTable.Rows(i)("FirmLabelY") = ""
                gPrgmTable.Rows(i)("JumpLabelY") = ""
                gPrgmTable.Rows(i)("LabelRowNoY") = ""
                gPrgmTable.Rows(i)("RowNoY") = ""
                gPrgmTable.Rows(i)("CmdY") = ""
                gPrgmTable.Rows(i)("DataY") = ""
                gPrgmTable.Rows(i)("SpeedY") = ""
                gPrgmTable.Rows(i)("TimerY") = ""
                gPrgmTable.Rows(i)("EndY") = ""
            Next

            ' Only the request command is sent here. It goes out after the table is cleared, so
            ' old rows are not left in the grid.
            ComPort.SendCommand(gSerialPort, Command)

            Global.System.Console.WriteLine("X軸 プログラム取得 開始:" & Now & ":" & Now.Millisecond)


            ShowProgressDialog()

            ' EditFlg and the consistency flag are cleared once the upload has started, so the
            ' freshly fetched program counts as unedited.
            EditFlg = False
            Globals.mProgramConsistency_CheckFlag = False

        Catch ex As System.UnauthorizedAccessException
            ' Same recovery as the download handler: reattach the handler, restart both timers and
            ' reset the response mode to 0.
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
            PFrmJogStatus.ProgressEnd = True
            PFrmJogStatus.mProgramULDLFlg = False

            'シリアルポートイベント追加
            PFrmJogStatus.AddHandlerSerialportOnDataReceived()

            PFrmJogStatus.SetUseFieldsThreadDetail(PFrmJogStatus.TmrMain, True)
            PFrmJogStatus.SetTmrMainInterval(PFrmJogStatus.SendTimerBaseInterval)

            PFrmJogStatus.ReStartCommandRpocTimer()
            Globals.gResponseMode = 0
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
            PFrmJogStatus.ProgressEnd = True
            PFrmJogStatus.mProgramULDLFlg = False

            'シリアルポートイベント追加
            PFrmJogStatus.AddHandlerSerialportOnDataReceived()

            PFrmJogStatus.SetUseFieldsThreadDetail(PFrmJogStatus.TmrMain, True)
            PFrmJogStatus.SetTmrMainInterval(PFrmJogStatus.SendTimerBaseInterval)

            PFrmJogStatus.ReStartCommandRpocTimer()
            Globals.gResponseMode = 0
        End Try
    End Sub

    '==============================================================================
    '処  理  名: BtnFileOpen_Click
    '機      能: オーペン
    '関      数: FileOpen
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub BtnFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileOpen.Click
        '-----------------------------------------------------
        'オープン
        '-----------------------------------------------------
        Dim Msg As String
        Try
            ' Drive_ConfirmProgramSave must return True before anything else happens. The
            ' configuration form is then opened minimized on its Parameter tab.
            If Drive_ConfirmProgramSave() Then
                mFrmMDIMain.ShowMinimizedFrmConfiguration(SharedEnum.ConfigTab.Parameter)
                Application.DoEvents()
                ' The alternating DoEvents and sleeps (about 400 ms in total) let the
                ' configuration form finish showing before its window state is forced to
                ' Minimized. FileOpen runs only after that.
                Thread.Sleep(300)
                Application.DoEvents()
                Thread.Sleep(100)
                Application.DoEvents()
                FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Minimized
                Application.DoEvents()
                '切り離したConfigurationウインドウがテンポラリのParamをもっているので
                '条件を設定してから実行
                If FileOpen(1) = True Then
                    '*      *新仕様*
                    PFrmJogStatus.RegenerationProgramConfigParameter(0)

                    'Undo情報の初期化
                    InitializeUndo()

                    ' Only a successful FileOpen regenerates the configuration parameters, clears
                    ' undo history and shows popup message 802.
                    Msg = PoPUpJpnEngNameTable.GetPopUpMsg(802)
                    MessageBox.Show(Msg, Globals.gApplicationNameShort, MessageBoxButtons.OK)
                End If
            End If
        Catch ex As Exception
            ' Errors are written to the console and also shown to the user with the class and
            ' method name.
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & _
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: FileSave_Click
    '機      能: ファイルセーブ
    '関      数: CreateCheckTable
    '         : FileSaveAs
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub BtnFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileSave.Click

        Dim comPortX As New ComPort         'シリアルポートクラス
        Dim errInfo As ErrorInfo            'エラー情報
        Dim strMaxLimit As String = ""      '上限値
        Dim strMinLimit As String = ""      '下限値
        Dim formatX As String               '書式設定(X)
        Try

            ' CheckDuplicalteLabel returns No = 0 when there is no duplicate. Any other number is
            ' a message id whose cell position is in Row and Col.
            errInfo = CheckDuplicalteLabel()
            If errInfo.No <> 0 Then

                'Xの書式を得る。
                formatX = comPortX.GetDispPositionFormat("X")

                '表示範囲
                strMaxLimit = errInfo.MaxValue.ToString(formatX)     '上限値
                strMinLimit = errInfo.MinValue.ToString(formatX)     '下限値

                'エラーメッセージ表示
                mMessage.ShowMessageBox(errInfo.No, strMinLimit, strMaxLimit)

                '行のフォーカス表示
                DgvProgram.ClearSelection()
                ' The offending cell is selected and made current, so the grid scrolls to it
                ' before the save is abandoned.
                DgvProgram.Item(errInfo.Col, errInfo.Row).Selected = True
                DgvProgram.CurrentCell = DgvProgram.Item(errInfo.Col, errInfo.Row)

                'フォーカスセット
                DgvProgram.Focus()
                Exit Sub
            End If

            '上書き保存の場合、ユーザ定数、コンフィグレーションの値も保存する
            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                ' A visible configuration window has its pending values applied first. A False
                ' result means a message was already shown, so the save stops.
                If Not FileSave_FixedConfiguration() Then Exit Sub
            End If

            'ダイアログ表示
            FileSaveAs()

            'ユーザ定数、コンフィグレーションの値保存後、画面を閉じる
            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                ' The configuration window is closed once FileSaveAs returns.
                FrmJogStatus.mFrmConfiguration.Close()
            End If

        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                    System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & _
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ' Returns False when a value was refused (its message is already shown), so the caller stops its save.
    Public Function FileSave_FixedConfiguration() As Boolean
        ' flg holds the result of the most recent scale comparison and is reused for Y.
        Dim flg As Boolean
        Try

            ' Nothing is applied unless CheckInputModified returns 0. In any other case the
            ' function returns True without changes.
            If FrmJogStatus.mFrmConfiguration.CheckInputModified() = 0 Then
                'パルス1に対する移動量が存在した場合を見て、ConfigurationのPulseScale変更を確認
                Globals.gConfigurationPulseScaleEditFlg = False
                ' The text has its commas removed and is parsed as a Long, so "1,000" compares as
                ' 1000 against the stored scale. Text that does not parse throws; the catch then
                ' shows the error and returns False.
                If Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")) <> Globals.PrmPulseScaleNumerationX OrElse
                    Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")) <> Globals.PrmPulseScaleDenominationX Then
                    flg = True
                Else
                    flg = False
                End If
                If flg = True Then
                    Globals.gConfigurationPulseScaleEditFlg = True
                End If
                ' The Y scale is compared only in two-axis mode. Otherwise
                ' gConfigurationPulseScaleEditFlgY keeps its previous value.
                If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    'パルス1に対する移動量が存在した場合を見て、ConfigurationのPulseScale変更を確認
                    Globals.gConfigurationPulseScaleEditFlgY = False
                    If Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")) <> Globals.PrmPulseScaleNumerationY OrElse
                        Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")) <> Globals.PrmPulseScaleDenominationY Then
                        flg = True
                    Else
                        flg = False
                    End If
                    If flg = True Then
                        Globals.gConfigurationPulseScaleEditFlgY = True
                    End If
                End If

                'コンフィグ項目の反映
                If FrmJogStatus.mFrmConfiguration.CheckApplyInputItem() <> 0 Then
                    ' Each check that returns non-zero stops with False. The scale-edit flags may
                    ' be left True, and KeepConfigurationValue is not reached.
                    Return False
                End If

                'ユニット速度計算、表示、ミニ画面への連携
                If FrmJogStatus.mFrmConfiguration.SetSpeedValues() <> 0 Then
                    Return False
                End If
                'パルス⇔機械値入力可否チェック
                If FrmJogStatus.mFrmConfiguration.CheckPulseValue() <> 0 Then
                    Return False
                End If

                'コンフィグ項目の値をテンポラリからパラメータにバックアップ
                FrmJogStatus.mFrmConfiguration.KeepConfigurationValue()

                ' Speed information is shown and the position format updated only after all three
                ' checks pass and the values are kept.
                PFrmJogStatus.ShowSpeedInformation()    'ユニット速度、速度定数リミットの表示
                FrmJogStatus.mFrmConfiguration.UpdatePositionFormat()    '位置範囲、表示桁数及び、表示書式の都合上、ここで書式を合わせる

                'Inc/Abs設定　ペアリング対応
                PFrmJogStatus.RegenerationProgramConfigParameter(0)

                ' Once everything is applied, the edit flags are cleared. Setting the consistency
                ' flag makes BtnListDownload refuse to download while a file is open.
                Globals.gConfigurationPulseScaleEditFlg = False
                Globals.gConfigurationPulseScaleEditFlgY = False
                Globals.mProgramConsistency_CheckFlag = True
            End If

        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                            System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" &
                                            System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Any exception, including a failed Long.Parse, is reported to the user and treated as
            ' a refused value.
            Return False
        End Try
        Return True

    End Function

    '==============================================================================
    '処  理  名: CheckDuplicalteLabel
    '機      能: 重複ラベルの確認
    '関      数: CheckDuplicalteSubPrgmLabel
    '仮引数  :   なし
    '戻り値  :   エラー時：ErrorInfoを設定
    '           エラーなし：なし
    '==============================================================================
    Private Function CheckDuplicalteLabel() As ErrorInfo
        Dim checkTable As DataTable     'チェックテーブル
        Dim errInfo As New ErrorInfo    'エラー情報

        ' The result starts with No = 0, which callers read as no duplicate.
        errInfo.No = 0
        errInfo.Row = 0
        errInfo.Col = 0

        Try
            ' The check table is built once and shared by the X and Y checks.
            checkTable = CreateCheckTable()

            '*****************************
            '*重複ラベルの確認
            errInfo = CheckDuplicalteSubPrgmLabel("X", checkTable)
            ' Y is checked only in two-axis mode and only when X found nothing, so the first error
            ' reported is always X's. `And` evaluates both operands, but both are cheap
            ' comparisons.
            If errInfo.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then
                errInfo = CheckDuplicalteSubPrgmLabel("Y", checkTable)
            End If

        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                     System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' The exception is rethrown after logging. BtnFileSave_Click's catch then shows it.
            Throw
        Finally
            ' This Finally runs on every path, so callers always receive zero limits.
            errInfo.MaxValue = 0.0
            errInfo.MinValue = 0.0
        End Try
        Return errInfo
    End Function

    '==============================================================================
    '処  理  名: BtnFileClose_Click
    '機      能: ファイルを閉じる
    '関      数: 
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub BtnFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileClose.Click
        Try

            ' Closing the form here runs its normal closing handlers.
            Me.Close()

        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & _
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: TsmiCut_Click
    '機      能: 切り取り
    '関      数: CutDgv
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし

    '==============================================================================
    Private Sub TsmiCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiCut.Click
        Try
            ' Cut and the other edit commands act only in Edit mode. Their errors are logged to
            ' the console and not shown.
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                '切り取り
                CutDgv(True)
            End If
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: TsmiCopy_Click
    '機      能: コピー
    '関      数: 
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub TsmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiCopy.Click
        Try
            ' Copy puts the grid's selected cells on the clipboard in DataGridView's own clipboard
            ' format.
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                'コピー
                Clipboard.SetDataObject(DgvProgram.GetClipboardContent)
            End If
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: TsmiPaste_Click
    '機      能: 貼付
    '関      数: PasteDgv
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub TsmiPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiPaste.Click
        Try
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                ' Paste passes "All" to PasteDgv.
                PasteDgv("All")
            End If
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: TsmiUndo_Click
    '機      能: やり直し
    '関      数: DgvUndo
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub TsmiUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiUndo.Click
        Try
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                ' Undo acts only in Edit mode; in any other mode the menu item does nothing.
                DgvUndo()
            End If
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: TsmiDelete_Click
    '機      能: 削除
    '関      数: DeleteDgv
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub TsmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiDelete.Click
        Try
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                DeleteDgv()
            End If
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: TsmiInsert_Click
    '機      能: 挿入
    '関      数: InsertDgv
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub TsmiInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiInsert.Click
        Try
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                InsertDgv()
            End If
        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                                System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '==============================================================================
    '処  理  名: CmsProgram_Opening
    '機      能: 右クリック表示制御
    '関      数: 
    '仮引数  :   sender     イベントソース
    '      :   e          イベント引数
    '戻り値  :   なし
    '==============================================================================
    Private Sub CmsProgram_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmsProgram.Opening
        ' Cancelling the Opening event keeps the context menu hidden while a program is running.
        If OperationMode = SharedEnum.ProgramMode.Run Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Public entry point that passes Mode unchanged to SetButtonBackColorAbsPositionSet.
    ''' </summary>
    Public Sub SetButtonBackColorAbsPositionSetWrapper(Mode As Integer)
        SetButtonBackColorAbsPositionSet(Mode)
    End Sub

    ''' <summary>
    ''' RGB packs red in the low byte, which is the order FromOle expects, so each color matches its
    ''' RGB arguments. Modes 1 to 5 give fixed colors. Mode 6 returns Color.Empty. Any other value
    ''' falls through and returns the default Color, which is also empty.
    ''' </summary>
    Public Function GetUpButtonBackColor(ColorMode As Short) As Color
        Select Case ColorMode
            Case 1
                Return ColorTranslator.FromOle(RGB(251, 100, 96))
            Case 2
                Return ColorTranslator.FromOle(RGB(149, 202, 255))
            Case 3
                Return ColorTranslator.FromOle(RGB(128, 255, 128))
            Case 4
                Return ColorTranslator.FromOle(RGB(255, 165, 121))
            Case 6
                Return Color.Empty
            Case 5
                Return ColorTranslator.FromOle(RGB(255, 255, 0))
        End Select
    End Function

    '==============================================================================
    '処  理  名: StrageDownloadProgramData
    '機      能: ダウンロードプログラム保存
    '関      数: PRG_SET_Add
    '仮引数  :   なし
    '戻り値  :   なし
    '==============================================================================
    Public Sub StrageDownloadProgramDataX()
        ' The loop replays stored download commands from index 2 through
        ' AnalyzeGetProgramCommandX.
        Dim i As Integer
        Try
            ' With the 1003-slot X buffer, the loop covers indices 2 to 1001. Indices 0 and 1 are
            ' never replayed.
            For i = 2 To gProgramCommandsX.Length - 2
                ' In VB an unfilled slot (Nothing) also equals "", so the first unused slot ends
                ' the loop.
                If (gProgramCommandsX(i) = "") Then
                    Exit For
                End If

                PFrmJogStatus.AnalyzeGetProgramCommandX(gProgramCommandsX(i))
            Next

        Catch ex As Exception
            Global.System.Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" &
                                            System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' The exception is rethrown so BtnListDownload_Click's catch restores the serial
            ' handler and timers.
            Throw
        End Try

    End Sub

End Class
