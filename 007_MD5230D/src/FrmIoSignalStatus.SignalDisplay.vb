' Resets the form's buttons to their default look, sends the opening serial read commands and
' keeps the I/O signal display current. Two thread-pool timer callbacks hand off to
' IoSignalStatusDispX and IoSignalStatusDispY. Each checks that the form instance held by
' FrmJogStatus is alive and that mMainTimer exists, then queues ShowSignalStatus or
' ShowSignalStatusY onto the UI thread with BeginInvoke. The shared DoWorkEnd flag is cleared when
' a dispatch starts and set again when its Try block finishes. ShowSignalStatusImage decides which
' label of an on/off pair to show, using the active level that GetShowSignalActiveLevel reads from
' Globals for that label's name.
Imports System.Threading

Partial Public Class FrmIoSignalStatus
    Inherits System.Windows.Forms.Form

#Region "Buttonの処理"
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     ボタンのBackColor設定 </summary>
    ''' ----------------------------------------------------------------------
    Private Sub SetButtonBackColor()
        ' Every button gets the Gray pattern, and GetUpButtonBackColor maps Gray to Color.Empty,
        ' so each control falls back to its default background colour rather than a fixed colour.
        Try
            With Me
                .BtnOut0X.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnOut0X.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnOut1X.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnOut1X.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnOut0Y.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnOut0Y.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnOut1Y.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnOut1Y.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnXDriveControl.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnXDriveControl.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnXErrorControl.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnXErrorControl.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnYDriveControl.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnYDriveControl.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnYErrorControl.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnYErrorControl.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnPowerLed.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnPowerLed.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnXDriveErrorLed.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnXDriveErrorLed.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnYDriveErrorLed.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnYDriveErrorLed.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnOk.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnOk.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            End With

        Catch ex As Exception
            ' Every method here logs the message with the class and method name to the console and
            ' then rethrows, so the caller still sees the original exception.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     ボタンEnbale設定 </summary>
    ''' <param name="Bool">[IN]Trueの時Enable。　Falseの時Disable</param>
    ''' ----------------------------------------------------------------------
    Private Sub SetButtonEnable(ByVal Bool As Boolean)

        ' Only the Y-axis controls are switched. X-axis buttons, the power LED and OK keep
        ' whatever Enabled state they already had.
        Try
            With Me
                .BtnOut0Y.Enabled = Bool
                .BtnOut1Y.Enabled = Bool
                .BtnYDriveControl.Enabled = Bool
                .BtnYErrorControl.Enabled = Bool
                .BtnYDriveErrorLed.Enabled = Bool
            End With

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     ボタンの通常時BackColor取得 </summary>
    ''' <param name="ColorMode">[IN]Colorモード</param>
    ''' ----------------------------------------------------------------------
    Private Function GetUpButtonBackColor(ByVal ColorMode As Short) As Color
        ' If ColorMode matches no case, TmpColor stays at its default Color.Empty, so an unknown
        ' mode looks the same as Gray.
        Dim TmpColor As Color

        Try
            Select Case ColorMode
                Case SharedEnum.BtnColorPattern.Red
                    ' RGB packs red into the low byte, green into the next and blue into the
                    ' third, which is the OLE colour layout. For example 251 + 100*256 + 96*65536
                    ' = 6317307, and FromOle turns it back into R=251, G=100, B=96.
                    TmpColor = ColorTranslator.FromOle(RGB(251, 100, 96))
                Case SharedEnum.BtnColorPattern.Blue
                    TmpColor = ColorTranslator.FromOle(RGB(149, 202, 255))
                Case SharedEnum.BtnColorPattern.Green
                    TmpColor = ColorTranslator.FromOle(RGB(128, 255, 128))
                Case SharedEnum.BtnColorPattern.Orange
                    TmpColor = ColorTranslator.FromOle(RGB(255, 165, 121))
                Case SharedEnum.BtnColorPattern.Gray
                    TmpColor = Color.Empty
                Case SharedEnum.BtnColorPattern.Yellow
                    TmpColor = ColorTranslator.FromOle(RGB(255, 255, 0))
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try

        Return TmpColor
    End Function
#End Region

#Region "初期コマンド送信処理"
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     駆動中コマンドのみを送信する </summary>
    ''' ----------------------------------------------------------------------
    Private Sub SendInitCommands()
        Dim OutCmd As String
        Dim objCmn As ICreateCommandCommunication
        Dim wCmdVal As SharedEnum.CommandValues
        Dim bRet As Boolean


        ' When there is no connection, nothing is sent and no flags change.
        Try
            ' コマンドを作成する
            If (gConnectFlg = False) Then Exit Sub

            ' One CommandValues instance is reused for every command. Fields set for one command
            ' carry over to the next unless they are overwritten.
            wCmdVal = New SharedEnum.CommandValues()
            objCmn = New CreateCommand()
            OutCmd = ""
            ' ADD-S  2015/02/18 ------------------------------------------------------------------------------------------------
            bRet = False
            ' 測定器用信号読み込み
            wCmdVal.Command = "RIN"
            ' RIN is built before Axis1 or NoParam1 are assigned, so it goes out with those fields
            ' at their freshly constructed values.
            OutCmd = objCmn.CreateCommandCommunication(wCmdVal)
            bRet = ComPort.SendCommand(gSerialPort, OutCmd)
            ' ADD-E  2015/02/18 ------------------------------------------------------------------------------------------------

            ' I/O Signal Status Read
            wCmdVal.Command = "ROT"
            ' The X read uses axis "X" with parameter "01". The Y read below changes only these
            ' two fields and keeps Command = "ROT" from this step.
            wCmdVal.Axis1 = "X"
            wCmdVal.NoParam1 = "01"
            OutCmd = objCmn.CreateCommandCommunication(wCmdVal)
            bRet = ComPort.SendCommand(gSerialPort, OutCmd)

            ' Y軸
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' The Y-axis read is sent only in TwoAxes mode. In single-axis mode just RIN and
                ' the X read go out.
                wCmdVal.Axis1 = "Y"
                wCmdVal.NoParam1 = "11"
                OutCmd = objCmn.CreateCommandCommunication(wCmdVal)
                bRet = ComPort.SendCommand(gSerialPort, OutCmd)
            End If

        Catch exb As UnauthorizedAccessException
            ' An UnauthorizedAccessException from the port is handled here and not rethrown. The
            ' drive flags and the program-execution flag are cleared, and the error is shown in a
            ' message box. Any other exception is logged and rethrown.
            gDriveFlg = False ' ADD 2009/12/02 カスタムボードの駆動中コマンドを追加
            gDriveFlgX = False ' ADD 2009/12/02 XY独立
            gDriveFlgY = False ' ADD 2009/12/02 XY独立
            gProgramExecFlg = False
            MessageBox.Show(exb.Message & ControlChars.CrLf & _
                                Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
#End Region

#Region "画面表示処理"
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     コンディション表示変更
    ''' </summary>
    ''' ----------------------------------------------------------------------
    Public Sub IOSignal_SetConditionStatus()
        Try
            ' When connected, the On picture turns blue, the Off picture grey and the unit name is
            ' shown. When not connected, On is grey, Off is red and the name is cleared.
            If gConnectFlg Then
                '--------------------------
                ' 接続中の時
                '--------------------------
                PicConditionOn.Image = My.Resources.Resources.ConditionBule
                PicConditionOff.Image = My.Resources.Resources.ConditionGray
                LblUnitName.Text = UnitName
            Else
                '--------------------------
                ' 未接続の時
                '--------------------------
                PicConditionOn.Image = My.Resources.Resources.ConditionGray
                PicConditionOff.Image = My.Resources.Resources.ConditionRed
                LblUnitName.Text = ""
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

#End Region

#Region "個別Show処理"
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     信号Show処理
    '''     (コントロール名から信号のON/OFFパターンを判断し、on/offコントロールの表示設定をするサブルーチン)
    ''' </summary>
    ''' <param name="Status">[IN]信号Status</param>
    ''' ----------------------------------------------------------------------
    Private Sub ShowSignalStatusImage(ByVal ctlOn As Label, ByVal ctlOff As Label, ByVal Status As Integer)

        Try
            ' Exactly one label of the pair ends up visible. The level is looked up by ctlOn's
            ' name, so callers must pass the "...Red" label as ctlOn for the name table to match.
            ' Status counts as active only when it equals 1; any other value is treated as 0.
            If (GetShowSignalActiveLevel(ctlOn.Name) = 1) Then
                ' モータアラーム信号がアクティブ"1"の場合
                If Status = 1 Then
                    ' Active-high case, for example: HomHomeSignalLevelX = 1 and Status = 1 show
                    ' ctlOn. With HomHomeSignalLevelX = 0 and Status = 1, the branch below shows
                    ' ctlOff instead.
                    ctlOn.Visible = True
                    ctlOff.Visible = False
                Else
                    ctlOff.Visible = True
                    ctlOn.Visible = False
                End If
            Else
                ' モータアラーム信号がアクティブ"0"の場合
                If Status = 1 Then
                    ctlOff.Visible = True
                    ctlOn.Visible = False
                Else
                    ctlOn.Visible = True
                    ctlOff.Visible = False
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     信号のActiveレベルを返す </summary>
    ''' <param name="PictureName">[IN]信号名</param>
    '''<returns>信号のActiveレベルを戻す</returns>
    ''' ----------------------------------------------------------------------
    Private Function GetShowSignalActiveLevel(ByVal PictureName As String) As Int16

        Try
            ' The names are matched exactly against the label names. A per-axis setting that is
            ' nonzero (for example 2) is reported as level 1, so only 0 and 1 come out.
            Select Case PictureName
                Case "LblHomeXRed"
                    If Globals.HomHomeSignalLevelX = 0 Then
                        Return 0
                    Else
                        Return 1
                    End If
                Case "LblEczXRed"
                    If Globals.HomZSignalLevelX = 0 Then
                        Return 0
                    Else
                        Return 1
                    End If
                ' The plus and minus limit labels of an axis share one active-level setting, so
                ' changing it flips both.
                Case "LblLmtpXRed", "LblLmtmXRed"
                    If Globals.ModHardwareLimitActiveLevelX = 0 Then
                        Return 0
                    Else
                        Return 1
                    End If
                Case "LblHomeYRed"
                    If Globals.HomHomeSignalLevelY = 0 Then
                        Return 0
                    Else
                        Return 1
                    End If
                Case "LblEczYRed"
                    If Globals.HomZSignalLevelY = 0 Then
                        Return 0
                    Else
                        Return 1
                    End If
                Case "LblLmtpYRed", "LblLmtmYRed"
                    If Globals.ModHardwareLimitActiveLevelY = 0 Then
                        Return 0
                    Else
                        Return 1
                    End If
                ' These signals have no configurable level and always report 0. For them, Status =
                ' 0 shows the on label and Status = 1 shows the off label.
                Case "LblZpXRed", "LblEcaXRed", "LblEcbXRed", "LblIn0XRed", "LblIn1XRed", "LblEmgXRed", _
                     "LblZpYRed", "LblEcaYRed", "LblEcbYRed", "LblIn0YRed", "LblIn1YRed", "LblEmgYRed", _
                     "LblHomeControlRed", "LblStartControlRed", "LblStopControlRed", _
                     "LblPgSel0ControlRed", "LblPgSel1ControlRed", "LblPgSel2ControlRed", "LblPgSel3ControlRed", "LblPgSel4ControlRed", "LblPgSel5ControlRed", _
                     "LblMode0ControlRed", "LblMode1ControlRed", _
                     "LblXControlRed", "LblYControlRed"
                    Return 0

                Case Else
                    ' Any label not listed above, including a misspelled name, is treated as
                    ' active-high.
                    Return 1
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Function
#End Region

#Region "信号Statusの表示 シングルスレッド用"
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     信号Status表示処理 </summary>
    ''' ----------------------------------------------------------------------
    Private Sub IoSignalStatusDispX()
        ' Cleared before any check, so on the early exits below (form gone or mMainTimer Nothing)
        ' the flag stays False until a later dispatch completes.
        DoWorkEnd = False ' ADD 2013/10/07 BeginInvokeによる同時多発を防止する為

        ' The double negation means nothing is done when the form instance referenced from
        ' FrmJogStatus is Nothing or disposed. That shared reference is checked, not Me.
        If Not (Not (FrmJogStatus.mFrmIoSignalStatus Is Nothing) AndAlso FrmJogStatus.mFrmIoSignalStatus.IsDisposed = False) Then ' ADD 2015/09/02


        Else
            ' 追加 2015/06/11 IO表示画面を生かさなかった場合のタイマ動作停止とTimerのDispose -S----------------------------------------------------------------------
            If mMainTimer Is Nothing Then
                ' Without mMainTimer, no display update is queued.
                Exit Sub ' 関数を終了する
            End If
            Try
                ' Invokeを使用してアサインされたスレッドからコール(同期処理)
                ' .BeginInvoke = 非同期、メッセージキューにアサインされたスレッドではない
                ' .Invoke = 同期、メッセージキューにアサインされたスレッドのためアサインされたスレッドからはInvokeを使用しなくてはいけない
                ' ※CPU負荷が高いと実際の状態と違う呼び出し順になり、終了済みのオブジェクトにアクセスするエラーになる
                Me.BeginInvoke(New DelegateSetStatus(AddressOf ShowSignalStatus), SendMessageMode.All)

                Application.DoEvents() ' ADD 2017/09/02
            Catch eEx As ObjectDisposedException
                ' Covers the form being disposed between the check above and BeginInvoke. The
                ' Finally block still runs on this Return.
                Return
            Catch ex As Exception
                ' Unlike the other methods, this logs other exceptions without rethrowing, so a
                ' failed dispatch does not escape the timer callback.
                Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Finally
                ' Set on every path through the Try, including the ObjectDisposedException return.
                ' This only means the call was queued, not that the display has finished updating.
                DoWorkEnd = True ' ADD 2013/10/07 
            End Try


        End If
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     信号Status表示処理 Y軸</summary>
    ''' ----------------------------------------------------------------------
    Private Sub IoSignalStatusDispY()

        DoWorkEnd = False ' ADD 2013/10/07 BeginInvokeによる同時多発を防止する為

        ' Same liveness test as the X-axis path, against the same shared form reference.
        If Not (Not (FrmJogStatus.mFrmIoSignalStatus Is Nothing) AndAlso FrmJogStatus.mFrmIoSignalStatus.IsDisposed = False) Then ' ADD 2015/09/02
        Else
            ' 追加 2015/06/11 IO表示画面を生かさなかった場合のタイマ動作停止とタイマのDispose -S----------------------------------------------------------------------
            If mMainTimer Is Nothing Then
                Exit Sub ' 関数を終了する
            End If


            Try
                ' Invokeを使用してアサインされたスレッドからコール(同期処理)
                ' .BeginInvoke = 非同期、メッセージキューにアサインされたスレッドではない
                ' .Invoke = 同期、メッセージキューにアサインされたスレッドのためアサインされたスレッドからはInvokeを使用しなくてはいけない
                ' ※CPU負荷が高いと実際の状態と違う呼び出し順になり、終了済みのオブジェクトにアクセスするエラーになる
                Me.BeginInvoke(New DelegateSetStatus(AddressOf ShowSignalStatusY), SendMessageMode.All)

                Application.DoEvents() ' ADD 2017/09/02
            Catch eEx As ObjectDisposedException
                Return
            Catch ex As Exception
                Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Finally
                DoWorkEnd = True ' ADD 2013/10/07 
            End Try
        End If
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     X軸タイマ（スレッドプール）：表示はIoSignalStatusDispXでUIスレッドへ渡す</summary>
    ''' ----------------------------------------------------------------------
    Private Sub mMainTimer_Elapsed(ByVal state As Object)
        ' The single Object parameter matches System.Threading.TimerCallback. This runs on a pool
        ' thread and must not touch controls directly.
        IoSignalStatusDispX()
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     Y軸タイマ（スレッドプール）：表示はIoSignalStatusDispYでUIスレッドへ渡す</summary>
    ''' ----------------------------------------------------------------------
    Private Sub mMainTimerY_Elapsed(ByVal state As Object)
        ' Same hand-off as the X timer, for the Y-axis display.
        IoSignalStatusDispY()
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     信号Status表示 X軸 </summary>
    ''' <param name="Mode">[IN]Showを全表示/一部表示するかの指定</param>
    ''' ----------------------------------------------------------------------
    Private Sub ShowSignalStatus(ByVal Mode As Integer)
        ' Mode is ignored, and the full X-axis display is always refreshed.
        ShowSignalStatusAll()
    End Sub
    ''' ----------------------------------------------------------------------
    ''' <summary>
    '''     信号Status表示 Y軸  </summary>
    ''' <param name="Mode">[IN]Showを全表示/一部表示するかの指定</param>
    ''' ----------------------------------------------------------------------
    Private Sub ShowSignalStatusY(ByVal Mode As Integer)
        ' Mode is ignored here too, and the full Y-axis display is always refreshed.
        ShowSignalStatusAllY()
    End Sub
#End Region
End Class
