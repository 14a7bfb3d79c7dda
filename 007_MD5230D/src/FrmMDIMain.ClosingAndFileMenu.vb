' Handles shutdown of the main window and the File menu commands that open, save and upload a
' program or X-axis configuration. Closing runs in passes tracked by mCloseExecuteCnt. FormClosing
' refuses to close while jog, motor-free, test-mode or controller-reset states are active;
' otherwise ClosingForm stops the main timer, detaches serial receive handling and closes the
' shared port. FormClosed then saves operation information to an XML file and exits the
' application. The open and save handlers make sure the program form exists and sits beside this
' window, pumping the message loop with short sleeps between steps. The upload handlers move the
' jog status form from timer polling to its upload/download thread, and restore polling if
' anything fails after the switch begins.
Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Index values for the Win32 GetSystemMetrics call, matching the icon width and cursor width
    ''' metrics.
    ''' </summary>
    Public Const SM_CXICON As Integer = 11
    Public Const SM_CXCURSOR As Integer = 13

    Private Sub FrmMDIMain_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' A count of 3 means the exit sequence has already run. Setting it before AppExit
            ' makes a re-entered FormClosed return at once, and FormClosing cancels any later
            ' close request.
            If mCloseExecuteCnt = 3 Then Exit Sub
            mCloseExecuteCnt = 3
            ' Operation information is saved before Application.Exit, while the global state still
            ' holds the current unit and mode.
            AppExit()
            System.Windows.Forms.Application.Exit()
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Saves operation information to a per-mode folder and a per-unit file. A failure is logged
    ''' and shown in an error box, and does not stop the caller. objFileAccess is disposed in
    ''' Finally either way.
    ''' </summary>
    Private Sub AppExit()
        Dim objFileAccess As New FileAccess
        Try
            Dim operationInfoSaveFolder As String
            ' AnAxis mode writes under the OperationMD51 folder and every other mode under
            ' OperationMD52. Both sit in "Sample Devices" beneath the roaming application data
            ' folder.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                operationInfoSaveFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Sample Devices\" & "OperationMD51" & "\"
            Else
                operationInfoSaveFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Sample Devices\" & "OperationMD52" & "\"
            End If
            ' The Then branch is empty, so the folder is created only when it is missing.
            ' CreateDirectory also creates the intermediate "Sample Devices" folder.
            If System.IO.Directory.Exists(operationInfoSaveFolder) = True Then Else System.IO.Directory.CreateDirectory(operationInfoSaveFolder)
            ' The file name comes from the unit id. If GetUnitIdFromIndex returned "2", the path
            ' would end in "\id2.xml", so each unit keeps its own file.
            Dim unitIndex As String = GetUnitIdFromIndex(gUnitIndex)
            Dim operationInfoFilePath As String = operationInfoSaveFolder & "id" & unitIndex & ".xml"
            objFileAccess.SaveOperationInformation(operationInfoFilePath)
            ' Logs that the operation information file save has completed.
            Console.WriteLine("操作情報ファイル保存が完了しました。")
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objFileAccess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Form	closing処理
    ''' </summary>
    Private Sub FrmMDIMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The checks run in order, and the first blocking condition cancels the close and
            ' leaves the count unchanged, so the user can retry later.
            If Me.mCloseExecuteCnt = 3 Then
                e.Cancel = True
                Exit Sub
            End If
            ' No close while the jog speed pattern is Five.
            If Me.mFrmJogStatus.mSpeedPattern = SharedEnum.SpeedPattern.Five Then
                e.Cancel = True
                Exit Sub
            End If
            If Me.mFrmJogStatus.mJogMotorFreeActiveX = True Then
                e.Cancel = True
                Exit Sub
            End If
            ' The Y-axis motor-free state is only consulted in TwoAxes mode; X is checked in every
            ' mode.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                If Me.mFrmJogStatus.mJogMotorFreeActiveY = True Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If mProgramTestModeFlag = True Then
                e.Cancel = True
                Exit Sub
            End If
            ' During a controller reset, pending window messages are processed before the close is
            ' refused, so the reset can keep progressing.
            If Me.mFrmJogStatus.JogControllerResetStatus = True Then
                e.Cancel = True
                Application.DoEvents()
                Exit Sub
            End If
            ' ClosingForm returns True unless it throws. If it throws, the Catch below reports the
            ' error and e.Cancel stays False, so the close still proceeds.
            If Not ClosingForm() Then e.Cancel = True
            ' Moving the count from 0 to 2 makes a repeated FormClosing skip the shutdown steps in
            ' ClosingForm. FormClosed later raises the count to 3.
            If Me.mCloseExecuteCnt = 0 Then Me.mCloseExecuteCnt = 2
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' ClosingForm
    ''' </summary>
    Private Function ClosingForm() As Boolean
        ' flg is never changed, so the result is True whenever no exception propagates.
        Dim flg As Boolean = True
        Try
            ' A count of 2 means an earlier pass already stopped the timer and closed the port.
            If Me.mCloseExecuteCnt = 2 Then
                Console.WriteLine("ClosingForm:Exit> " & Me.mCloseExecuteCnt.ToString())
                Return True
            End If
            Me.mFrmJogStatus.TmrMain.Enabled = False             'バックグラウンドでのタイマー処理を停止する
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()     'Form	Closeの前にイベントが発生し処理が残っていたら先に処理を完了をする
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()     'Form	Closeの前にイベントが発生し処理が残っていたら先に処理を完了をする
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()     'Form	Closeの前にイベントが発生し処理が残っていたら先に処理を完了をする
            ' Receive handling and the command processing timer are shut down before the port is
            ' closed, after the message pumps, so nothing queued still works on the port once
            ' Close runs.
            Me.mFrmJogStatus.mReceiveEventFlg = True
            Me.mFrmJogStatus.RemoveHandlerSerialportOnDataReceived()
            Me.mFrmJogStatus.EndCommandRpocTimer()
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()     'Form	Closeの前にイベントが発生し処理が残っていたら先に処理を完了をする
            ' Only an open port is closed and disposed. Resetting both axes' run state to NoRun
            ' and the program mode to Run happens in that case only; with a closed port those
            ' states are left as they were.
            If gSerialPort.IsOpen = True Then
                gSerialPort.Close()
                gSerialPort.Dispose()
                Me.mFrmProgram.RunModeStatus = SharedEnum.RunMode.NoRun
                Me.mFrmProgram.RunModeStatusY = SharedEnum.RunMode.NoRun
                Me.mFrmProgram.OperationMode = SharedEnum.ProgramMode.Run
            End If
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            ' Rethrown to FormClosing, which shows the error.
            Throw
        Finally
            ClosingForm = flg
        End Try
    End Function

    ''' <summary>
    ''' ファイル開く処理
    ''' </summary>
    Private Sub TsmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiOpen.Click
        Dim popupMsg As String
        Try
            ' A visible program form may hold edits, so this branch refuses in Edit mode and asks
            ' Drive_ConfirmProgramSave first. A False answer abandons the open.
            If Me.mFrmProgram.Visible = True Then
                If Me.mFrmProgram.OperationMode = SharedEnum.ProgramMode.Edit Then Exit Sub
                If Me.mFrmProgram.Drive_ConfirmProgramSave() Then
                    ' The configuration form is loaded on its Mode tab. It is then set to
                    ' Minimized between message pumps, so it is loaded but out of the way before
                    ' FileOpen runs.
                    ShowMinimizedFrmConfiguration(FrmConfigTab.Mode)
                    System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                    System.Threading.Thread.Sleep(100)
                    System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                    FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Minimized
                    System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                    System.Threading.Thread.Sleep(50)
                    System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                    System.Threading.Thread.Sleep(50)
                    System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                    ' FileOpen(1) gates the follow-up. On False, nothing is regenerated and no
                    ' message is shown.
                    If Me.mFrmProgram.FileOpen(1) Then
                        'メソッドで取得できる情報からコンフィグレーションパラメータを作成
                        Me.mFrmJogStatus.RegenerationProgramConfigParameter(0)
                        ' The undo history is reinitialised after the configuration is rebuilt
                        ' from the newly opened program.
                        Me.mFrmProgram.InitializeUndo()
                        ' Popup message 802 is shown with no icon once an open has succeeded.
                        popupMsg = PoPUpJpnEngNameTable.GetPopUpMsg(802)
                        System.Windows.Forms.MessageBox.Show(popupMsg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                        ' Focus is returned to the main window only in this branch.
                        Me.Focus()
                    End If
                Else
                    Exit Sub
                End If
            Else
                ' The Then branch is empty. An existing program form is reused, and a new one is
                ' built only when the field is Nothing or the form is disposed.
                If Not Me.mFrmProgram Is Nothing AndAlso Not Me.mFrmProgram.IsDisposed() Then Else Me.mFrmProgram = New FrmProgram(Me.mFrmJogStatus)
                ' The jog status form is given the same program form instance, so both forms work
                ' on one object.
                Me.mFrmJogStatus.PFrmProgram = Me.mFrmProgram
                Me.mFrmProgram.Moveable = True
                Me.mFrmProgram.Top = Me.Top
                ' The program form is placed flush to the right edge of this window. With Left 100
                ' and width 400, it gets Left 500 and the same Top.
                Me.mFrmProgram.Left = Me.Left + Me.Size.Width
                Me.mFrmProgram.Show()
                ' This branch shows the program form itself and does not check Edit mode or ask to
                ' save before loading.
                ShowMinimizedFrmConfiguration(FrmConfigTab.Mode)
                System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                System.Threading.Thread.Sleep(100)
                System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Minimized
                System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                System.Threading.Thread.Sleep(50)
                System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                System.Threading.Thread.Sleep(50)
                System.Windows.Forms.Application.DoEvents()             'パラメータ			の読込が完了する前に他の処理をしないように一旦処理をする
                If Me.mFrmProgram.FileOpen(1) Then
                    'メソッドで取得できる情報からコンフィグレーションパラメータを作成
                    Me.mFrmJogStatus.RegenerationProgramConfigParameter(0)
                    Me.mFrmProgram.InitializeUndo()
                    popupMsg = PoPUpJpnEngNameTable.GetPopUpMsg(802)
                    System.Windows.Forms.MessageBox.Show(popupMsg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                End If
            End If
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' ファイル上書き保存処理
    ''' </summary>
    Private Sub TsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiSave.Click
        Try
            ' A visible program form is saved directly. Otherwise the form is created or reused,
            ' shown beside this window and given 100 ms before saving; unlike opening, no messages
            ' are pumped.
            If Me.mFrmProgram.Visible = True Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    ' The fixed configuration is written only while the configuration form is
                    ' visible, and before the program file. The form is closed after both saves;
                    ' a refused value stops the save and leaves the form open.
                    If Not Me.mFrmProgram.FileSave_FixedConfiguration() Then Exit Sub
                End If
                ' Nothing checks what FileSave did, so the configuration form is closed below
                ' after either outcome.
                Me.mFrmProgram.FileSave(SharedEnum.FileSaveMode.Save)
            Else
                If Not Me.mFrmProgram Is Nothing AndAlso Not Me.mFrmProgram.IsDisposed() Then Else Me.mFrmProgram = New FrmProgram(Me.mFrmJogStatus)
                Me.mFrmJogStatus.PFrmProgram = Me.mFrmProgram
                Me.mFrmProgram.Moveable = True
                Me.mFrmProgram.Top = Me.Top
                Me.mFrmProgram.Left = Me.Left + Me.Size.Width
                Me.mFrmProgram.Show()
                System.Threading.Thread.Sleep(100)
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    If Not Me.mFrmProgram.FileSave_FixedConfiguration() Then Exit Sub
                End If
                Me.mFrmProgram.FileSave(SharedEnum.FileSaveMode.Save)
            End If
            ' Reached by both branches, but only when any fixed-configuration write returned True.
            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                FrmJogStatus.mFrmConfiguration.Close()
            End If
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 名前を付けて保存処理
    ''' </summary>
    Private Sub TsmiSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiSaveAs.Click
        Try
            ' Mirrors overwrite save step for step, including the early exit when the fixed
            ' configuration is refused.
            If Me.mFrmProgram.Visible = True Then
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    If Not Me.mFrmProgram.FileSave_FixedConfiguration() Then Exit Sub
                End If
                ' Same flow as overwrite save, using SharedEnum.FileSaveMode.SaveAs.
                Me.mFrmProgram.FileSave(SharedEnum.FileSaveMode.SaveAs)
            Else
                If Not Me.mFrmProgram Is Nothing AndAlso Not Me.mFrmProgram.IsDisposed() Then Else Me.mFrmProgram = New FrmProgram(Me.mFrmJogStatus)
                Me.mFrmJogStatus.PFrmProgram = Me.mFrmProgram
                Me.mFrmProgram.Moveable = True
                Me.mFrmProgram.Top = Me.Top
                Me.mFrmProgram.Left = Me.Left + Me.Size.Width
                Me.mFrmProgram.Show()
                System.Threading.Thread.Sleep(100)
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    If Not Me.mFrmProgram.FileSave_FixedConfiguration() Then Exit Sub
                End If
                Me.mFrmProgram.FileSave(SharedEnum.FileSaveMode.SaveAs)
            End If
            ' As in overwrite save, the configuration form is closed only after both writes have
            ' been attempted.
            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                FrmJogStatus.mFrmConfiguration.Close()
            End If
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' プログラムアップロード処理
    ''' </summary>
    Private Sub TsmiUploadProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiUploadProgram.Click
        Dim beginUploadStr As String = ""
        Dim commandCount As Integer
        ' A form created here is not shown. The Edit-mode and save-confirmation checks below then
        ' run against it.
        If mFrmProgram Is Nothing Then mFrmProgram = New FrmProgram(mFrmJogStatus)

        ' An upload requires an active connection. A nonzero gResponseMode means another response
        ' flow is pending, so only one runs at a time. The Catch blocks reset it to 0.
        If Not CheckActionConditions(SharedEnum.ActionContition.Connect) Then Exit Sub
        If gResponseMode <> 0 Then Exit Sub
        If Me.mFrmProgram.OperationMode = SharedEnum.ProgramMode.Edit Then Exit Sub
        '編集モードでプログラムが変更されている場合は更新処理を行う
        If Not mFrmProgram.ConfirmProgramSave() Then Exit Sub
        Try
            ' From here on, any exception runs the rollback below. Failures before this point
            ' leave polling untouched.
            gResponseMode = SharedEnum.Response.Menu_ProgramGet
            gProgramDownloadMode = False
            ' The interval is raised to its maximum before the timer is disabled. The rollback
            ' restores the base interval and re-enables the timer.
            mFrmJogStatus.TmrMain.Interval = mFrmJogStatus.SendTimerMaxInterval
            mFrmJogStatus.TmrMain.Enabled = False
            System.Threading.Thread.Sleep(200)      'アップロードコマンドと取扱説明書の処理がかち合わないよう対策
            ' The normal receive handler and command timer are stopped, and the upload/download
            ' thread is started, before the command is sent. The unit's reply therefore does not
            ' go through the polling path.
            mFrmJogStatus.RemoveHandlerSerialportOnDataReceived()
            mFrmJogStatus.EndCommandRpocTimer()
            mFrmJogStatus.StartProgramULDLThread()
            System.Threading.Thread.Sleep(200)      'アップロードコマンドと取扱説明書の処理がかち合わないよう対策
            Dim subversion As Integer = mFrmJogStatus.GetUnitSubVersion()
            ' The command depends on the unit's subversion. A subversion at or above
            ' UnitPrgFileNameRegistrationVersion gets "PRG GET X F"; any lower value gets "PRG GET
            ' X".
            If subversion >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion Then
                beginUploadStr = "PRG GET X F"
            Else
                beginUploadStr = "PRG GET X"
            End If
            ' The command count and the X command array are reset before new data arrives. ReDim
            ' gives indexes 0 to 1002 and discards the old contents.
            gCommandCount = 0
            ReDim gProgramCommandsX(1002)
            ' Rows 0 to 999 of the program table are blanked, so the table must hold at least 1000
            ' rows. Y columns are cleared only in TwoAxes mode.
            For commandCount = 0 To 999
                gPrgmTable.Rows(commandCount).Item("Label") = ""
                gPrgmTable.Rows(commandCount).Item("FirmLabel") = ""
                gPrgmTable.Rows(commandCount).Item("LabelRowNo") = ""
                gPrgmTable.Rows(commandCount).Item("JumpLabel") = ""
                gPrgmTable.Rows(commandCount).Item("RowNo") = ""
                gPrgmTable.Rows(commandCount).Item("CmdX") = ""
                gPrgmTable.Rows(commandCount).Item("DataX") = ""
                gPrgmTable.Rows(commandCount).Item("SpeedX") = ""
                gPrgmTable.Rows(commandCount).Item("TimerX") = ""
                gPrgmTable.Rows(commandCount).Item("EndX") = ""
            Next
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                For commandCount = 0 To 999
                    gPrgmTable.Rows(commandCount).Item("LabelY") = ""
                    gPrgmTable.Rows(commandCount).Item("FirmLabelY") = ""
                    gPrgmTable.Rows(commandCount).Item("LabelRowNoY") = ""
                    gPrgmTable.Rows(commandCount).Item("JumpLabelY") = ""
                    gPrgmTable.Rows(commandCount).Item("RowNoY") = ""
                    gPrgmTable.Rows(commandCount).Item("CmdY") = ""
                    gPrgmTable.Rows(commandCount).Item("DataY") = ""
                    gPrgmTable.Rows(commandCount).Item("SpeedY") = ""
                    gPrgmTable.Rows(commandCount).Item("TimerY") = ""
                    gPrgmTable.Rows(commandCount).Item("EndY") = ""
                Next
            End If
            ' Only the X-axis request is sent here. The log line marks the start of the X-axis
            ' program fetch with a millisecond timestamp.
            ComPort.SendCommand(gSerialPort, beginUploadStr)
            Console.WriteLine("X軸 プログラム取得 開始:" & Now & ":" & Now.Millisecond())
            ' The progress dialog is shown after the command is sent. The edit flag and
            ' consistency-check flag are cleared, so the loaded program counts as unedited and
            ' unchecked.
            mFrmProgram.ShowProgressDialog()
            mFrmProgram.EditFlg = False
            mProgramConsistency_CheckFlag = False
        Catch ex As UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)
            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)
            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        End Try
    End Sub

    ''' <summary>
    ''' Uploads the X-axis configuration using the same polling switch and rollback as the program
    ''' upload. It skips the save confirmation and the program table clearing.
    ''' </summary>
    Private Sub TsmiUploadConfigurationX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmiUploadConfigurationX.Click
        If mFrmProgram Is Nothing Then mFrmProgram = New FrmProgram(mFrmJogStatus)
        If Not CheckActionConditions(SharedEnum.ActionContition.Connect) Then Exit Sub
        If gResponseMode <> 0 Then Exit Sub
        If Me.mFrmProgram.OperationMode = SharedEnum.ProgramMode.Edit Then Exit Sub
        Dim dialogStatus As Integer
        Dim message As String
        ' If the visible configuration form has inputs that are not all valid, popup 806 asks
        ' Yes/No. Answering No cancels the upload before any state changes.
        If FrmJogStatus.mFrmConfiguration.Visible Then
            If Not FrmJogStatus.mFrmConfiguration.CheckInputModified() = SharedEnum.CheckNumericValueCode.AllInputSuccessful Then
                message = PoPUpJpnEngNameTable.GetPopUpMsg(806)
                dialogStatus = MessageBox.Show(message, gApplicationNameShort, MessageBoxButtons.YesNo, MessageBoxIcon.None)
                If dialogStatus = DialogResult.No Then Exit Sub
            End If
        End If
        Try
            gResponseMode = SharedEnum.Response.Menu_ConfigurationGet
            mFrmJogStatus.TmrMain.Interval = mFrmJogStatus.SendTimerMaxInterval
            mFrmJogStatus.TmrMain.Enabled = False
            System.Threading.Thread.Sleep(200)      'アップロードコマンドと取扱説明書の処理がかち合わないよう対策
            mFrmJogStatus.RemoveHandlerSerialportOnDataReceived()
            mFrmJogStatus.EndCommandRpocTimer()
            mFrmJogStatus.StartProgramULDLThread()
            System.Threading.Thread.Sleep(200)      'アップロードコマンドと取扱説明書の処理がかち合わないよう対策
            gCommandCount = 0
            ' The X-axis configuration values are requested under the Menu_ConfigurationGet
            ' response mode set above, and then the configuration progress dialog is shown.
            mFrmJogStatus.GetConfigurationValues("X", SharedEnum.Response.Menu_ConfigurationGet)
            Call mFrmJogStatus.ShowConfigurationProgressDialog()
        Catch ex As UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)
            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        Catch ex As System.Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)
            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        End Try
    End Sub

End Class
