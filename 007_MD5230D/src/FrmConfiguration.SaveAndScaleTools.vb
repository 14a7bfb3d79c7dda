' Saves the configuration screen's settings. SetSaveParameters validates the inputs, then sends
' the configuration commands to the connected device over the serial port while the jog status
' form's main timer and data-received handler are suspended. It then refreshes the kept and
' displayed values and asks for a file to save to. ConfigurationProgramFileSave either hands off
' to the program form's Save As, or writes the configuration through FileAccess and appends the
' program table as CSV through ConfigurationSaveProgramFile and its Y-axis twin. The ToolSet
' methods take pulse and encoder scale values into form fields and text boxes, and the two
' OperationManagementSet helpers copy the held pitch and count into the shared operation settings.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Threading

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '   変数宣言
    '-------------------------------------------------------------------------------

    Function SetSaveParameters() As Integer
        ' Ret is the value the Finally block hands back: 0 on success and 1 on any failure.
        ' Because Finally runs on every Exit Function below, each early exit still returns it.
        Dim Ret As Integer = 0
        ' CP is used only to clear previously received response data and to send the first
        ' configuration command.
        Dim CP As New ComPort
        Try
            'パルススケールの作成
            If CheckApplyInputItem() <> 0 Then
                ' The three checks run in order: input items, speed values, then pulse values. The
                ' first nonzero result stops the save before anything is sent, kept or written to
                ' a file.
                Ret = 1
                Exit Function
            End If
            If SetSpeedValues() <> 0 Then
                Ret = 1
                Exit Function
            End If
            If CheckPulseValue() <> 0 Then
                Ret = 1
                Exit Function
            End If

            '入力値チェック
            '1軸軸目（初期値０）にアクセスする
            If ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) Then

                ' Connected, but not in the state checked by ConnectNoPrgmNoDrive: message 807 is
                ' shown and the method stops without sending, refreshing values or saving a file.
                If Not ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) Then
                    Dim mMessage As String
                    mMessage = PoPUpJpnEngNameTable.GetPopUpMsg(807)
                    System.Windows.Forms.MessageBox.Show(mMessage, Globals.gApplicationNameShort, _
                                                         Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.None)
                    Ret = 1
                    Exit Function
                End If

                '■ コマンドセットの生成

                MakeCommand()

                '■ データの転送
                Globals.gResponseMode = SharedEnum.Response.ConfigurationSet


                ' The jog status form's main timer is stretched to its maximum interval and
                ' stopped. The 200 ms pause gives a tick already in progress time to end before
                ' the data-received handler is detached and the command timer is ended ahead of
                ' the send.
                mfrmJogStatus.TmrMain.Interval = mfrmJogStatus.SendTimerMaxInterval
                mfrmJogStatus.TmrMain.Enabled = False

                Thread.Sleep(200)

                'インターバルタイマーを長くする

                mfrmJogStatus.RemoveHandlerSerialportOnDataReceived()
                mfrmJogStatus.EndCommandRpocTimer()

                '1)Device側とコマンド発生源の間で直列通信ケーブルの断線、あるいは、電源OFFなどが発生）
                '   もう一度「ステータス要求」電文を内部発生し機能を実行する。
                '2)Device側が別の処理で手一杯なので、暫く待つ必要がある）
                '   もう一度「ステータス要求」電文を内部発生し機能を実行する。
                'このループで発生しかつ正常クローズしない場合、(Timer-Error処理)に遷移する。

                mfrmJogStatus.StartProgramULDLThread()

                ' The short pause plus DoEvents lets the newly started thread and pending UI
                ' messages run before the send.
                Thread.Sleep(100)
                Application.DoEvents()

                Dim IsSucess As Boolean = False
                '■ 通信データのクリア
                'ステータスファイル送信後の戻り値をクリア(前のデータが符号している可能性があるので)
                CP.Clear()

                ' Configuration_SendCommand runs on the form's UI thread through Invoke, with the
                ' shared serial port and only the first entry of gConfigurationCommands. The
                ' Boolean it returns decides the outcome.
                IsSucess = CBool(Me.Invoke(New DelegateStringSend(AddressOf CP.Configuration_SendCommand), Globals.gSerialPort, Globals.gConfigurationCommands(0)))
                If IsSucess Then
                    Console.WriteLine("[SetSaveParameters]Send:" & Globals.gConfigurationCommands(0))
                Else
                    ' On a failed send, Ret becomes 1 and the response mode is reset, but
                    ' execution still continues to the value refresh and file save below.
                    Ret = 1
                    Globals.gResponseMode = SharedEnum.Response.None
                    Console.WriteLine("コンフィグレーション送信失敗 ::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                End If
            Else
                Dim mMessage As String
                mMessage = PoPUpJpnEngNameTable.GetPopUpMsg(807)
                System.Windows.Forms.MessageBox.Show(mMessage, Globals.gApplicationNameShort, _
                                                     Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.None)
                ' When the device is not connected at all, the same message is shown and Ret is 1.
                ' Unlike the branch above there is no exit, so the settings are still kept,
                ' displayed and offered for saving.
                Ret = 1
            End If
            ' Reached on every path that did not exit early, so the response mode is None again
            ' after any send attempt.
            Globals.gResponseMode = SharedEnum.Response.None
            '速度値の更新
            KeepConfigurationValue()
            'コンフィグレーション値を画面に表示
            mfrmJogStatus.ShowSpeedInformation()
            '単位を更新
            UpdatePositionFormat()
            mfrmJogStatus.RegenerationProgramConfigParameter() '00.02.06
            '00.06.24
            '◆◆原点復帰／起動時問い合わせに使用している(共用ではだめ！！）
            Globals.gConfigurationPulseScaleEditFlg = False
            Globals.gConfigurationPulseScaleEditFlgY = False
            PulseEncoderScaleCalculation_StepResolution_Display() 'ロジックオーナーの前にしてください)
            ' A cancelled dialog or a failed write sets the result to 1, although the value
            ' refresh above has already been applied by then.
            If ConfigurationProgramFileSave() = False Then
                Ret = 1
                Exit Function
            End If
            '00.06.20
        Catch ue As System.UnauthorizedAccessException
            ' Both catch blocks undo the communication setup. They mark progress as ended, clear
            ' the upload/download flag, reattach the data-received handler, re-enable the main
            ' timer at its base interval and restart the command timer, then rethrow. They do this
            ' even when the exception came from an input check that ran before the setup.
            Console.WriteLine(ue.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            mfrmJogStatus.ProgressEnd = True
            mfrmJogStatus.mProgramULDLFlg = False
            mfrmJogStatus.AddHandlerSerialportOnDataReceived()
            mfrmJogStatus.SetUseFieldsThreadDetail(mfrmJogStatus.TmrMain, True)
            mfrmJogStatus.SetTmrMainInterval(mfrmJogStatus.SendTimerBaseInterval)
            mfrmJogStatus.ReStartCommandRpocTimer()
            Globals.gResponseMode = SharedEnum.Response.None
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            mfrmJogStatus.ProgressEnd = True
            mfrmJogStatus.mProgramULDLFlg = False
            mfrmJogStatus.AddHandlerSerialportOnDataReceived()
            mfrmJogStatus.SetUseFieldsThreadDetail(mfrmJogStatus.TmrMain, True)
            mfrmJogStatus.SetTmrMainInterval(mfrmJogStatus.SendTimerBaseInterval)
            mfrmJogStatus.ReStartCommandRpocTimer()
            Globals.gResponseMode = SharedEnum.Response.None
            Throw
        Finally
            ' Runs after every Exit Function and before a rethrow, so the returned value is the
            ' last Ret assigned.
            SetSaveParameters = Ret
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when a file was written. It returns False on cancel or on any exception,
    ''' which is logged and shown rather than rethrown. When the program form is visible, that
    ''' form's own Save As result is returned instead.
    ''' </summary>
    Function ConfigurationProgramFileSave() As Object

        Dim NumberOfData As Integer  'ファイル行数
        Dim DialogSaveFile As New SaveFileDialog
        Dim FL As New FileAccess

        ConfigurationProgramFileSave = False

        Try
            ' A missing or disposed program form is recreated so the Visible test below cannot
            ' fail. A newly created form is not shown yet, so that case falls through to the
            ' dialog here.
            If mfrmJogStatus.PFrmProgram Is Nothing OrElse mfrmJogStatus.PFrmProgram.IsDisposed Then
                mfrmJogStatus.PFrmProgram = New FrmProgram(mfrmJogStatus)
            End If
            If mfrmJogStatus.PFrmProgram.Visible Then
                ConfigurationProgramFileSave = mfrmJogStatus.PFrmProgram.FileSave(SharedEnum.FileSaveMode.SaveAs)
                Exit Function
            End If

            DialogSaveFile.InitialDirectory = Globals.gOperationManagement.FileOpenFolder
            DialogSaveFile.Filter = "Program File (*.csv)|*.csv|(*.*)|*.*"
            'ダイアログを表示する
            If DialogSaveFile.ShowDialog(Me) = DialogResult.OK Then
                'OKボタンがクリックされたとき
                'ファイル名の表示
                Dim FileName As String
                FileName = DialogSaveFile.FileName
                ' Remembers the folder for the next dialog. For example, "C:\data\a.csv" gives
                ' "C:\data". A dialog file name is a full path, so a directory separator is present.
                Globals.gOperationManagement.FileOpenFolder = FileName.Substring(0, FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))

                'ファイルに書き込む
                If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    '速度によらない項目は、Xファイル先頭に入れる書き込む
                    FL.SaveConfigurationFileY(FileName)
                    '00.05.12
                    NumberOfData = GetGlobals_YProgramEndLine()
                    '00.05.12
                    'プログラムファイル書き込む
                    ConfigurationSaveProgramFileY(FileName, NumberOfData)
                    ' The order matters: the Y program section is appended after the Y
                    ' configuration, and this X configuration comes before the X program section
                    ' written after the If.
                    FL.SaveConfigurationFileX(FileName)
                Else
                    FL.SaveConfigurationFile(FileName)
                End If

                '00.05.12
                NumberOfData = GetGlobals_XProgramEndLine()
                '00.05.12

                'プログラムファイル書き込む
                ConfigurationSaveProgramFile(FileName, NumberOfData)

                ' The program file name is remembered only after both the configuration and
                ' program writes complete.
                Globals.gProgramFileName = FileName
                ConfigurationProgramFileSave = True
            Else
                ConfigurationProgramFileSave = False
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' The dialog and FileAccess are disposed on every path, including the early return
            ' through the program form.
            DialogSaveFile.Dispose()

            FL.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Appends a [Program] header and the X-axis columns of gPrgmTable to FileName in Shift_JIS.
    ''' EndLine is the zero-based index of the last row to write: -1 writes only the header, and 2
    ''' writes rows 0, 1 and 2, then stops even if the table holds more rows.
    ''' </summary>
    Sub ConfigurationSaveProgramFile(ByVal FileName As String, ByVal EndLine As Integer)
        Dim WriteLineBuff As String
        Dim WriteStrData As String
        Dim enc = System.Text.Encoding.GetEncoding("shift_jis")
        Dim wLine As Integer

        ' Passing True opens the file for appending, so the header lands after the configuration
        ' text already written to the same file.
        Dim sw As New System.IO.StreamWriter(FileName, True, enc)
        WriteLineBuff = ""
        Dim PGD As New ProgramGrid
        WriteStrData = ""

        Try
            sw.Write("[Program]" & "," & "CMD" & "," & "DATA" & "," & "SPEED" & "," & "TIMER" & "," & "ENDP")
            sw.Write(ControlChars.CrLf)
            If EndLine = -1 Then
                sw.Close()
                Exit Sub
            End If
            wLine = 0

            ' The rows are typed As Object, so the column lookups by name are late-bound, which
            ' Option Strict Off permits.
            For Each dr As Object In gPrgmTable.Rows
                ' A jump label of "000" counts as blank, and then the row's own Label is written.
                ' Any other jump label replaces the label in the first column.
                If dr("JumpLabel").ToString = "000" OrElse dr("JumpLabel").ToString = "" Then
                    WriteLineBuff = dr("Label").ToString
                Else
                    WriteLineBuff = dr("JumpLabel").ToString
                End If
                ' The field order matches the header: label, CMD, DATA, SPEED, TIMER, ENDP. DATA
                ' comes from the program grid formatter in pulse units rather than straight from
                ' the row.
                WriteStrData = WriteLineBuff & "," & dr("CmdX").ToString & "," & _
                                                PGD.EditProgramGridDataField(("X"), dr, SharedEnum.GetPosDataMode.Pulse) & "," & _
                                                dr("SpeedX").ToString & "," & _
                                                dr("TimerX").ToString & "," & _
                                                dr("EndX").ToString
                sw.Write(WriteStrData)

                '書き込む
                sw.Write(ControlChars.CrLf)
                ' wLine counts the rows already written, so checking it after the write makes
                ' EndLine inclusive.
                If EndLine = wLine Then
                    sw.Close()
                    Exit For
                End If
                wLine += 1 '行の数を増やす
            Next dr
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            sw.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same layout as ConfigurationSaveProgramFile, but under a [ProgramY] header, using the Y
    ''' columns (LabelY, JumpLabelY, CmdY, SpeedY, TimerY, EndY) and formatting the DATA field for
    ''' axis "Y".
    ''' </summary>
    Sub ConfigurationSaveProgramFileY(ByVal FileName As String, ByVal EndLine As Integer)
        Dim WriteLineBuff As String
        Dim WriteStrData As String
        Dim enc = System.Text.Encoding.GetEncoding("shift_jis")

        Dim wLine As Integer

        Dim sw As New System.IO.StreamWriter(FileName, True, enc)
        WriteLineBuff = ""
        Dim PGD As New ProgramGrid
        WriteStrData = ""

        Try
            sw.Write("[ProgramY]" & "," & "CMD" & "," & "DATA" & "," & "SPEED" & "," & "TIMER" & "," & "ENDP")
            sw.Write(ControlChars.CrLf)
            If EndLine = -1 Then
                sw.Close()
                Exit Sub
            End If
            wLine = 0

            For Each dr As Object In gPrgmTable.Rows
                If dr("JumpLabelY").ToString = "000" OrElse dr("JumpLabelY").ToString = "" Then
                    WriteLineBuff = dr("LabelY").ToString
                Else '00.11.22
                    WriteLineBuff = dr("JumpLabelY").ToString
                End If
                WriteStrData = WriteLineBuff & "," & _
                                                dr("CmdY").ToString & "," & _
                                                PGD.EditProgramGridDataField(("Y"), dr, SharedEnum.GetPosDataMode.Pulse) & "," & _
                                                dr("SpeedY").ToString & "," & _
                                                dr("TimerY").ToString & "," & _
                                                dr("EndY").ToString

                sw.Write(WriteStrData)

                '書き込む
                sw.Write(ControlChars.CrLf)
                If EndLine = wLine Then
                    sw.Close()
                    Exit For
                End If
                wLine += 1 '行の数を増やす
            Next dr
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            sw.Close()
        End Try

    End Sub


    'パルススケールの表示とオペレーション変数へのコピー
    Sub PulseScaleToolSetX(ByVal PulseScaleNumeration As String, ByVal PulseScaleDenomination As String, ByVal PulseScalePitch As String)
        ' Takes the numerator, denominator and pitch as strings without validating them. It stores
        ' them in the X fields, sets both X pulse-scale check flags to True and shows the two
        ' fractions in the text boxes.
        Try
            'TextBoxフォーカスを外す
            Me.Focus()
            '分子と分母を取得する
            mPulseScaleNumerationX = PulseScaleNumeration
            mPulseScaleDenominationX = PulseScaleDenomination
            mPulseScaleCheckNX = True
            mPulseScaleCheckDX = True

            TxtPrmPulseScaleNumerationX.Text = PulseScaleNumeration
            TxtPrmPulseScaleDenominationX.Text = PulseScaleDenomination
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPulseScaleNumerationX)
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPulseScaleDenominationX)

            ' Invalidate followed by Update repaints the text boxes synchronously, so the new
            ' values appear at once even while the caller keeps the UI thread busy.
            TxtPrmPulseScaleNumerationX.Invalidate()
            TxtPrmPulseScaleDenominationX.Invalidate()

            TxtPrmPulseScaleNumerationX.Update()
            TxtPrmPulseScaleDenominationX.Update()


            ' The pitch is only held in this field here. PulseScalePitchOperationManagementSet is
            ' the member that copies it into the shared operation settings.
            mPulseScalePitchX = PulseScalePitch

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Errors are logged and shown but not rethrown, so fields assigned before the failure
            ' keep their new values.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Sub PulseScaleToolSetY(ByVal PulseScaleNumeration As String, ByVal PulseScaleDenomination As String, ByVal PulseScalePitch As String)
        ' Y-axis counterpart of PulseScaleToolSetX, writing the Y fields, check flags and text
        ' boxes.
        Try
            'TextBoxフォーカスを外す
            Me.Focus()
            '分子と分母を取得する
            mPulseScaleNumerationY = PulseScaleNumeration
            mPulseScaleDenominationY = PulseScaleDenomination
            mPulseScaleCheckNY = True
            mPulseScaleCheckDY = True

            TxtPrmPulseScaleNumerationY.Text = PulseScaleNumeration
            TxtPrmPulseScaleDenominationY.Text = PulseScaleDenomination
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPulseScaleNumerationY)
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPulseScaleDenominationY)

            TxtPrmPulseScaleNumerationY.Invalidate()
            TxtPrmPulseScaleDenominationY.Invalidate()

            TxtPrmPulseScaleNumerationY.Update()
            TxtPrmPulseScaleDenominationY.Update()


            mPulseScalePitchY = PulseScalePitch

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    'オペレーション変数にコピー
    Private Sub PulseScalePitchOperationManagementSet()
        ' Both axes are copied at once, so the axis that was not just set is overwritten with
        ' whatever its field currently holds.
        gOperationManagement.PulseScalePitchX = mPulseScalePitchX
        gOperationManagement.PulseScalePitchY = mPulseScalePitchY

    End Sub

    Sub EncoderScaleToolSetX(ByVal EncoderScaleNumeration As String, ByVal EncoderScaleDenomination As String, ByVal EncoderScaleCount As String)
        ' Same steps as the pulse-scale setter, applied to the encoder numerator and denominator.
        ' The third argument is a count rather than a pitch and is stored last, after the repaint.
        Try
            'TextBoxフォーカスを外す
            Me.Focus()
            '分子と分母を取得する
            mEncoderScaleNumerationX = EncoderScaleNumeration
            mEncoderScaleDenominationX = EncoderScaleDenomination
            mEncoderScaleCheckNX = True
            mEncoderScaleCheckDX = True

            TxtPrmEncoderScaleNumerationX.Text = EncoderScaleNumeration
            TxtPrmEncoderScaleDenominationX.Text = EncoderScaleDenomination
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEncoderScaleNumerationX)
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEncoderScaleDenominationX)

            TxtPrmEncoderScaleNumerationX.Invalidate()
            TxtPrmEncoderScaleDenominationX.Invalidate()

            TxtPrmEncoderScaleNumerationX.Update()
            TxtPrmEncoderScaleDenominationX.Update()
            mEncoderScaleCountX = EncoderScaleCount

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Sub EncoderScaleToolSetY(ByVal EncoderScaleNumeration As String, ByVal EncoderScaleDenomination As String, ByVal EncoderScaleCount As String)
        ' Y-axis counterpart of EncoderScaleToolSetX.
        Try
            'TextBoxフォーカスを外す
            Me.Focus()
            '分子と分母を取得する
            mEncoderScaleNumerationY = EncoderScaleNumeration
            mEncoderScaleDenominationY = EncoderScaleDenomination
            mEncoderScaleCheckNY = True
            mEncoderScaleCheckDY = True

            TxtPrmEncoderScaleNumerationY.Text = EncoderScaleNumeration
            TxtPrmEncoderScaleDenominationY.Text = EncoderScaleDenomination
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEncoderScaleNumerationY)
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmEncoderScaleDenominationY)

            TxtPrmEncoderScaleNumerationY.Invalidate()
            TxtPrmEncoderScaleDenominationY.Invalidate()

            TxtPrmEncoderScaleNumerationY.Update()
            TxtPrmEncoderScaleDenominationY.Update()
            mEncoderScaleCountY = EncoderScaleCount

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub EncoderScaleCountOperationManagementSet()
        ' As with the pitch, the counts for both axes are copied together.
        gOperationManagement.EncoderScaleCountX = mEncoderScaleCountX
        gOperationManagement.EncoderScaleCountY = mEncoderScaleCountY
    End Sub

    Private Function GetUpButtonBackColor(ByVal ColorMode As Int16) As System.Drawing.Color
        ' RGB packs red, green and blue into an OLE color, which FromOle turns into a Color. Gray
        ' returns Color.Empty, and so does any ColorMode not listed, because an unassigned Color
        ' result defaults to Empty.
        Select Case ColorMode
            Case SharedEnum.BtnColorPattern.Red
                GetUpButtonBackColor = System.Drawing.ColorTranslator.FromOle(RGB(251, 100, 96))
            Case SharedEnum.BtnColorPattern.Blue
                GetUpButtonBackColor = System.Drawing.ColorTranslator.FromOle(RGB(149, 202, 255))
            Case SharedEnum.BtnColorPattern.Green
                GetUpButtonBackColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 255, 128))
            Case SharedEnum.BtnColorPattern.Orange
                GetUpButtonBackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 165, 121))
            Case SharedEnum.BtnColorPattern.Gray
                GetUpButtonBackColor = System.Drawing.Color.Empty
            Case SharedEnum.BtnColorPattern.Yellow
                GetUpButtonBackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 0))
        End Select
    End Function

End Class
