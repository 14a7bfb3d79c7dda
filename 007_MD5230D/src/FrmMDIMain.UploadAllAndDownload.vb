' Handles three menu commands that exchange data with the connected unit over the serial port:
' reading back all configuration and program data, sending the edited program, and saving
' configuration parameters. The two transfer handlers follow one sequence. They check that the
' port is connected and that gResponseMode is 0, set gResponseMode to the expected reply kind,
' slow and disable the main timer, detach the normal serial receive handler, stop the command
' processing timer and start the upload/download thread. Every catch block undoes that sequence
' and sets gResponseMode back to 0, so a failure leaves the form ready for the next command.
Imports System.Reflection
Imports System.Resources
Imports System.Management
Imports System.Threading
Imports System.IO.Ports
Imports System.Text


Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form


    '    /////<summary>
    '    /////Change History
    '    /////2020.08.26 New Dock Processing
    '    /////2022.03.23 modified upload all add
    '    /////</summary>
    Private Sub TsmiUploadAllX_Click(sender As Object, e As EventArgs) Handles TsmiUploadAllX.Click
        ' Reads all configuration and program data back from the unit. It exits without a message
        ' if the port is not connected, if a response is already awaited, or if the program form
        ' is running. It also exits if the user declines to save pending program edits, or answers
        ' No when the visible configuration form has input that fails its check. The exchange
        ' itself is started by GetConfigurationValues once gResponseMode is ConfigurationGet.
        Dim WrkString As String
        Dim answer As Integer

        ' The program form is created here if needed, because its OperationMode and save prompt
        ' are queried below even if it was never opened.
        If mFrmProgram Is Nothing Then mFrmProgram = New FrmProgram(mFrmJogStatus)

        If Not ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) Then Exit Sub

        ' gResponseMode is the busy flag shared by all three handlers; a non-zero value means an
        ' exchange is already in progress.
        If gResponseMode <> 0 Then Exit Sub

        If mFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then Exit Sub
        If Not mFrmProgram.ConfirmProgramSave() Then Exit Sub

        If FrmJogStatus.mFrmConfiguration.Visible = True Then
            ' The unsaved configuration fields are checked only while that form is showing. Any
            ' result other than AllInputSuccessful asks the user whether to continue.
            If FrmJogStatus.mFrmConfiguration.CheckInputModified() <> SharedEnum.CheckNumericValueCode.AllInputSuccessful Then
                WrkString = GetPopUpMsg(806)
                answer = MessageBox.Show(WrkString, gApplicationNameShort, MessageBoxButtons.YesNo)
                If answer = System.Windows.Forms.DialogResult.No Then Exit Sub
            End If
        End If

        Try

            gCommandCount = 0

            ' Setting a non-zero response mode blocks the other handlers until the catch or the
            ' exchange clears it. gProgramDownloadMode False marks this exchange as a read-back
            ' rather than a send.
            gResponseMode = SharedEnum.Response.ConfigurationGet
            gProgramDownloadMode = False

            ' The timer is slowed to its maximum interval and then disabled, and the 200 ms sleep
            ' leaves time for any tick already running to finish before the receive handler is
            ' swapped.
            mFrmJogStatus.TmrMain.Interval = mFrmJogStatus.SendTimerMaxInterval '2020.5.14 ADD FOR TEST
            mFrmJogStatus.TmrMain.Enabled = False '2020.7.7 ADD
            Thread.Sleep(200)

            ' The receive handler and command timer are stopped before the transfer thread starts;
            ' the catch blocks restore them afterwards.
            mFrmJogStatus.RemoveHandlerSerialportOnDataReceived()
            mFrmJogStatus.EndCommandRpocTimer()

            mFrmJogStatus.StartProgramULDLThread()

            Thread.Sleep(200)

            ' ReDim discards the previous commands and gives indexes 0 to 1002, 1003 slots.
            ReDim gProgramCommandsX(1002)

            'X Setting Command チェッククリアー
            Dim i As Integer
            ' Rows 0 through 999 are blanked, so gPrgmTable must hold at least 1000 rows;
            ' otherwise Rows(i) throws and the catch restores normal operation.
            For i = 0 To 999 'gPrgmTableの行数分ループ
                gPrgmTable.Rows(i)("Label") = ""
                gPrgmTable.Rows(i)("FirmLabel") = ""
                gPrgmTable.Rows(i)("LabelRowNo") = ""
                gPrgmTable.Rows(i)("JumpLabel") = ""
                gPrgmTable.Rows(i)("RowNo") = ""
                gPrgmTable.Rows(i)("CmdX") = ""
                gPrgmTable.Rows(i)("DataX") = ""
                gPrgmTable.Rows(i)("SpeedX") = ""
                gPrgmTable.Rows(i)("TimerX") = ""
                gPrgmTable.Rows(i)("EndX") = ""
            Next

            ' The Y columns are cleared only in TwoAxes mode; in single-axis mode they keep their
            ' contents.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then

                'Y Setting Command清空
                Dim i2 As Integer
                For i2 = 0 To 999 'gPrgmTableの行数分ループ
                    gPrgmTable.Rows(i2)("LabelY") = ""
                    gPrgmTable.Rows(i2)("FirmLabelY") = ""
                    gPrgmTable.Rows(i2)("LabelRowNoY") = ""
                    gPrgmTable.Rows(i2)("JumpLabelY") = ""
                    gPrgmTable.Rows(i2)("RowNoY") = ""
                    gPrgmTable.Rows(i2)("CmdY") = ""
                    gPrgmTable.Rows(i2)("DataY") = ""
                    gPrgmTable.Rows(i2)("SpeedY") = ""
                    gPrgmTable.Rows(i2)("TimerY") = ""
                    gPrgmTable.Rows(i2)("EndY") = ""
                Next
            End If

            'Label to Program No Suscription from Firmware Label
            mFrmJogStatus.GetConfigurationValues("X", SharedEnum.Response.ConfigurationGet)

            'Show ProgressBar
            mFrmJogStatus.ShowAllCfgPrgProgressDialog()

            'セーブを行った場合、プログラム内容が測長単位の整合性をもたないフラグをリセットする
            mProgramConsistency_CheckFlag = False

        Catch ex As UnauthorizedAccessException
            ' The error is only logged to the console with class and method name; this handler
            ' shows the user no message.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            ' Clearing ProgressEnd and mProgramULDLFlg before reattaching the receive handler
            ' returns the status form to ordinary polling.
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)

            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            ' Resetting gResponseMode last reopens all three menu handlers.
            gResponseMode = 0


        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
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
    ''' Builds the full command list for the program and starts sending it. The X commands are built
    ''' in this order: header commands from ExecuteCommandSet("X", "", 0), an optional "SET F :"
    ''' name line, the program body, and a COMP command carrying the checksum. In TwoAxes mode the
    ''' same steps build the Y list. This handler sends only the first X command itself.
    ''' </summary>
    Private Sub TsmiDownloadProgramX_Click(sender As Object, e As EventArgs) Handles TsmiDownloadProgramX.Click
        Dim WrkStr As String
        Dim WrkCheckSum As Integer
        Dim WrkLen As Integer '2020.9.2 ADD
        Dim RtnVer As Integer

        Try

            ' A disposed form is also replaced, since the form may be shown below.
            If mFrmProgram Is Nothing OrElse mFrmProgram.IsDisposed Then mFrmProgram = New FrmProgram(mFrmJogStatus)
            If Not ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) Then Exit Sub
            If gResponseMode <> 0 Then Exit Sub
            ' A hidden form is shown with its top edge level with this window and its left edge at
            ' this window's right edge, with 100 ms left for it to load. If the form is already
            ' visible, a running program blocks the download.
            If mFrmProgram.Visible = False Then
                mFrmJogStatus.PFrmProgram = mFrmProgram
                mFrmProgram.Moveable = True
                mFrmProgram.Top = Me.Top
                mFrmProgram.Left = Me.Left + Me.Size.Width
                mFrmProgram.Show()
                Thread.Sleep(100) 'Programフォームのロード完了まで待つ
            Else

                If mFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then Exit Sub

            End If

            '2020.9.2 ADD FOR LENGTH NG
            WrkLen = System.Text.Encoding.GetEncoding("utf-8").GetByteCount("SET F :" & mFrmProgram.LblPrg_FileName.Text)

            ' The length is counted in UTF-8 bytes, so non-ASCII names take several bytes per
            ' character. "SET F :" is 7 bytes, so a 107-byte name gives 114 and passes, while a
            ' 108-byte name gives 115 and is rejected. This check runs even if the unit version
            ' would not receive the name line.
            If WrkLen > 114 Then
                WrkStr = GetPopUpMsg(831)
                MessageBox.Show(WrkStr, gApplicationNameShort, MessageBoxButtons.OK)
                mFrmProgram.LblPrg_FileName.Focus()
                Exit Sub

            End If

            ' CheckProgram must return 0. Any other value ends the handler without sending
            ' anything, and gResponseMode stays 0.
            If mFrmProgram.CheckProgram(SharedEnum.ProgramCheckMode.Download) = 0 Then

                'Program Down Load Mode
                gResponseMode = SharedEnum.Response.ProgramSet
                ' gProgramDownloadMode True tells the transfer side that this exchange sends a
                ' program rather than reading one.
                gProgramDownloadMode = True

                mFrmJogStatus.TmrMain.Interval = mFrmJogStatus.SendTimerMaxInterval '2020.5.14 ADD FOR TEST
                mFrmJogStatus.TmrMain.Enabled = False '2020.7.7 ADD
                Thread.Sleep(200)

                mFrmJogStatus.RemoveHandlerSerialportOnDataReceived()
                mFrmJogStatus.EndCommandRpocTimer()

                mFrmJogStatus.StartProgramULDLThread()
                Thread.Sleep(100) 'Serial.ReadTo()の待機

                ' DoEvents lets pending window messages be processed before the command list is
                ' built.
                Application.DoEvents()

                ' mCommandCount is the next free index into the command array, as the name
                ' insertion below shows, so it must start at 0 with the array.
                gCommandCount = 0
                mFrmProgram.mCommandCount = 0

                ReDim gProgramCommandsX(1002)

                mFrmProgram.ExecuteCommandSet("X", "", 0)

                RtnVer = mFrmJogStatus.GetUnitSubVersion()

                ' SET F: Insert at beginning of program
                If RtnVer >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion Then
                    ' The name line is added only when the unit sub-version is at least
                    ' UnitPrgFileNameRegistrationVersion and the name is not empty. It is placed
                    ' right after the header commands and before the program body.
                    ' gUnitProgramName is updated whenever the version qualifies, even if the name
                    ' is empty.
                    gUnitProgramName = mFrmProgram.LblPrg_FileName.Text '2022.1.24 display program name bug
                    If gUnitProgramName <> "" Then
                        gProgramCommandsX(mFrmProgram.mCommandCount) = "SET F :" & gUnitProgramName
                        ' += +1 simply adds 1, moving the index past the name line.
                        mFrmProgram.mCommandCount += +1
                    End If
                End If

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    ' TwoAxes mode builds the X body with ExecuteCommandProgram; every other mode
                    ' uses the MD5130D variant.
                    mFrmProgram.ExecuteCommandProgram("X")
                Else
                    mFrmProgram.ExecuteCommandProgram_MD5130D("X")
                End If

                'Check Summary Calculation
                WrkCheckSum = mFrmProgram.PRG_SET_SumCheckCalculationX()

                'CommandSet X Bufferに保管
                mFrmProgram.StrageDownloadProgramDataX()

                'Set COMP Command
                mFrmProgram.ExecuteCommandSet("X", "COMP", WrkCheckSum)

                'Y Parameter Set
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then

                    ' The X checksum is computed after the body is built and before COMP is
                    ' appended. The Y list then restarts mCommandCount at 0 because it writes to
                    ' its own array.
                    mFrmProgram.mCommandCount = 0

                    ' gProgramCommandsY gets indexes 0 to 1001, one slot fewer than the X array.
                    ReDim gProgramCommandsY(1001)

                    mFrmProgram.ExecuteCommandSet("Y", "", 0)

                    mFrmProgram.ExecuteCommandProgram("Y")

                    'Check Summary Calculation
                    WrkCheckSum = mFrmProgram.PRG_SET_SumCheckCalculationY()

                    'CommandSet Y Bufferに保管
                    mFrmProgram.StrageDownloadProgramDataY()

                    'Set COMP Command
                    mFrmProgram.ExecuteCommandSet("Y", "COMP", WrkCheckSum)

                End If

                'Program Upload
                'Program Uploadを開始する
                ComPort.SendCommand(gSerialPort, gProgramCommandsX(0))
                ' The start time is logged with milliseconds after the first X command is sent.
                ' The progress dialog is shown only after the send has been issued.
                Console.WriteLine("X軸 プログラム登録 開始    :" & Now & ":" & Now.Millisecond)

                'セーブを行った場合、プログラム内容が測長単位の整合性をもたないフラグをリセットする
                mProgramConsistency_CheckFlag = False

                'Show ProgressBar
                mFrmProgram.ShowProgressDialog()

            End If

        Catch ex As UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)

            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)

            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
            ' Unlike the other catch blocks, this one also shows the exception message to the user
            ' after recovery.
            MessageBox.Show(ex.Message, gApplicationNameShort, MessageBoxButtons.OK)
        End Try

    End Sub

    'Configuration ダウンロード処理
    Private Sub TsmiDownloadConfigurationX_Click(sender As Object, e As EventArgs) Handles TsmiDownloadConfigurationX.Click
        ' Saves the configuration parameters. The numerator or denominator of either axis's pulse
        ' scale may differ from the current values. In that case, if the program has unsaved
        ' edits, the user must pass the input checks and confirm a program save, and a flag
        ' records the change for that axis. Both flags are cleared when SetSaveParameters returns
        ' 1.
        Dim WrkReturn As Integer

        If Not ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) Then Exit Sub

        If gResponseMode <> 0 Then Exit Sub

        Try
            ' A hidden configuration form is opened on the Mode tab and minimized, so its fields
            ' can be read without the form coming into view. A 100 ms pause follows.
            If FrmJogStatus.mFrmConfiguration.Visible = False Then
                Call ShowFrmConfiguration(FrmConfigTab.Mode)
                FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Minimized 'PULSE SCALE Form非表示
                Thread.Sleep(100)
            End If

            'パルス/スケール分子 PRM436設定欄に変更があった場合、プログラムの整合性をチェックし、
            'メッセージを出し処理を中止する
            'パルス/スケール分母 PRM437設定欄に変更があった場合、プログラムの整合性をチェックし、
            'メッセージを出し処理を中止する
            Me.Focus() '2020.8.28 ADD FOR TEST

            'PULSE SCALE 編集設定初期化2020.8.11 ADD FOR PULSE SCALE SET PROGRAM FOR PULSE SCALE NUMERATOR/DENOMINATION
            gConfigurationPulseScaleEditFlg = False

            Dim PulseScaleChangedX As Integer = 0
            ' Commas are stripped before parsing, so "1,000" compares as 1000. Empty or
            ' non-numeric text makes Long.Parse throw, and the catch below returns without saving.
            If Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationX.Text.Replace(",", "")) <> PrmPulseScaleNumerationX _
                OrElse Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationX.Text.Replace(",", "")) <> PrmPulseScaleDenominationX Then
                PulseScaleChangedX = 1
            Else
                PulseScaleChangedX = 0
            End If

            If (PulseScaleChangedX <> 0) Then

                ' EventCencelFlg ends up True on every path through this block, whether the save
                ' confirmation succeeds or not.
                If mFrmJogStatus.PFrmProgram.EditFlg = True Then
                    ' Each check must return 0; any other value stops the save with the X flag
                    ' still False.
                    If FrmJogStatus.mFrmConfiguration.CheckApplyInputItem() <> 0 Then Exit Sub
                    If FrmJogStatus.mFrmConfiguration.SetSpeedValues() <> 0 Then Exit Sub
                    If FrmJogStatus.mFrmConfiguration.CheckPulseValue() <> 0 Then Exit Sub
                    mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                    If Not mFrmJogStatus.PFrmProgram.Configuration_ConfirmProgramSave() Then
                        mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                        Exit Sub
                    End If
                    mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                End If

                'PULSE SCALE 編集設定2020.8.11 ADD FOR PULSE SCALE SET PROGRAM FOR PULSE SCALE NUMERATOR/DENOMINATION
                gConfigurationPulseScaleEditFlg = True

            End If

            ' The Y scale is compared only in TwoAxes mode; otherwise
            ' gConfigurationPulseScaleEditFlgY is not touched here.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then

                'PULSE SCALE 編集設定初期化2020.8.11 ADD FOR PULSE SCALE SET PROGRAM FOR PULSE SCALE NUMERATOR/DENOMINATION
                gConfigurationPulseScaleEditFlgY = False

                Dim PulseScaleChangedY As Integer = 0
                If Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleNumerationY.Text.Replace(",", "")) <> PrmPulseScaleNumerationY _
                    OrElse Long.Parse(FrmJogStatus.mFrmConfiguration.TxtPrmPulseScaleDenominationY.Text.Replace(",", "")) <> PrmPulseScaleDenominationY Then
                    PulseScaleChangedY = 1
                Else
                    PulseScaleChangedY = 0
                End If

                If (PulseScaleChangedY <> 0) Then

                    If mFrmJogStatus.PFrmProgram.EditFlg = True Then
                        If FrmJogStatus.mFrmConfiguration.CheckApplyInputItem() <> 0 Then Exit Sub
                        If FrmJogStatus.mFrmConfiguration.SetSpeedValues() <> 0 Then Exit Sub
                        If FrmJogStatus.mFrmConfiguration.CheckPulseValue() <> 0 Then Exit Sub
                        mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                        If Not mFrmJogStatus.PFrmProgram.Configuration_ConfirmProgramSave() Then
                            mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                            Exit Sub
                        End If
                        mFrmJogStatus.PFrmProgram.EventCencelFlg = True
                    End If

                    'PULSE SCALE 編集設定2020.8.11 ADD FOR PULSE SCALE SET PROGRAM FOR PULSE SCALE NUMERATOR/DENOMINATION
                    gConfigurationPulseScaleEditFlgY = True

                End If
            End If

            ' The flags are cleared only when SetSaveParameters returns 1; any other return leaves
            ' them as set above.
            WrkReturn = FrmJogStatus.mFrmConfiguration.SetSaveParameters()
            If WrkReturn = 1 Then
                'PULSE SCALE 初期設定=============================
                gConfigurationPulseScaleEditFlg = False
                gConfigurationPulseScaleEditFlgY = False
            End If

        Catch ex As UnauthorizedAccessException
            ' The same recovery runs here even though this handler starts no transfer thread, so
            ' gResponseMode is 0 again afterwards.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            mFrmJogStatus.ProgressEnd = True
            mFrmJogStatus.mProgramULDLFlg = False
            mFrmJogStatus.AddHandlerSerialportOnDataReceived()
            mFrmJogStatus.SetUseFieldsThreadDetail(mFrmJogStatus.TmrMain, True)

            mFrmJogStatus.SetTmrMainInterval(mFrmJogStatus.SendTimerBaseInterval)
            mFrmJogStatus.ReStartCommandRpocTimer()
            gResponseMode = 0
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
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
