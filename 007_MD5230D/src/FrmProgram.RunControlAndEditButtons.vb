Imports MD5230D.SharedEnum
Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "プログラムRUNエリア"
    ''' <summary>
    ''' プログラムステップボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnRunStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRunStep.Click
        '実行コマンド格納変数
        Dim psecd As New CommandValues
        ' retstring holds the axis choice from GetExecuteProgramCommandAxis, which is always "",
        ' "X", "Y" or "XY", so the branches below cover every value it can take.
        Dim retstring As String = ""
        Dim dlgmsg As String
        Dim result As Integer
        Dim writecommand As String
        ' lineNo is the index of the current grid row and is sent as the PSE parameter, so the
        ' first row goes out as 0.
        Dim lineNo As Integer
        '-----------------------------------------------
        '運転中：中断中 は命令を出さない
        '-----------------------------------------------
        '動作中の場合 ')を無視する
        If (ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) = False) Then
            ' When CheckActionConditions reports False for Connect, the click ends before any
            ' status, flag or button is changed.
            Exit Sub
        End If


        'データグリッドビューからコマンドが削除された場合は、実行しない
        If (gProgramCommandsX_EmptyFlag) Then
            ' This flag is tested before the mode checks, so it blocks stepping in two-axis mode
            ' as well as screen mode.
            Exit Sub
        End If
        '並行駆動中は実行しない
        If (gParallelDriveFlgX OrElse gParallelDriveFlgY) Then
            ' These guards sit outside the Try. They only read flags, and each of them ends the
            ' click before anything is sent.
            Exit Sub
        End If
        Try

            ' Edit mode ends the click inside the Try. The connection, empty-program and
            ' parallel-drive checks above have already run by then.
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                Exit Sub
            End If
            '通信モードの場合
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                'AXIS判定
                retstring = GetExecuteProgramCommandAxis()
                'CHK AXIS
                If retstring = "" Then
                    ' No axis selected: popup 508 is shown and no step is sent.
                    dlgmsg = PoPUpJpnEngNameTable.GetPopUpMsg(SharedEnum.InputStatus.SelectAxis_508)
                    ' The popup text comes from PoPUpJpnEngNameTable, so it follows that table's
                    ' language. The caption is gApplicationNameShort, and the dialog offers only
                    ' OK.
                    result = MessageBox.Show(dlgmsg, gApplicationNameShort, MessageBoxButtons.OK)
                    Exit Sub
                ElseIf retstring = "XY" Then
                    ' A step runs one axis only, so selecting both shows popup 828 instead.
                    dlgmsg = PoPUpJpnEngNameTable.GetPopUpMsg(828)
                    result = MessageBox.Show(dlgmsg, gApplicationNameShort, MessageBoxButtons.OK)
                    Exit Sub
                ElseIf retstring = "X" Then
                    ' Status 1 or 2, or status 4 while a program or drive flag is set, leaves the
                    ' X axis alone and sends nothing.
                    If (RunModeStatus = SharedEnum.RunMode.Run OrElse RunModeStatus = SharedEnum.RunMode.StepRun) Then
                        ' At Run or StepRun, X is already advancing, so a new step is refused
                        ' without any message.
                        Exit Sub
                    ElseIf RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg Then
                        ' At NoRun, a set gProgramExecFlg or gDriveFlg still blocks the step. Only
                        ' a stopped axis with neither flag set reaches the step setup.
                        Exit Sub
                    ElseIf RunModeStatus = SharedEnum.RunMode.NoRun And gDriveFlg Then
                        Exit Sub
                    End If
                    ' The axis is marked as stepping (status 2 and run flag) before the command is
                    ' built and sent.
                    psecd.Axis1 = "X"
                    ' Because the status becomes StepRun before sending, a second Step click on
                    ' the same axis exits at the Run/StepRun test until something else resets the
                    ' status.
                    RunModeStatus = SharedEnum.RunMode.StepRun
                    gProgramRunFlgX = True
                ElseIf retstring = "Y" Then
                    ' Same rule as for X, using the Y status and flags.
                    If (RunModeStatusY = SharedEnum.RunMode.Run OrElse RunModeStatusY = SharedEnum.RunMode.StepRun) Then
                        Exit Sub
                    ElseIf RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY Then
                        Exit Sub
                    ElseIf RunModeStatusY = SharedEnum.RunMode.NoRun And gDriveFlgY Then
                        Exit Sub
                    End If
                    psecd.Axis1 = "Y"
                    ' Only the Y status and gProgramRunFlgY change here. RunModeStatus for X keeps
                    ' its value.
                    RunModeStatusY = SharedEnum.RunMode.StepRun
                    gProgramRunFlgY = True
                End If

                ' Run is disabled and turned blue directly here, not through BeginInvoke as in the
                ' Run handler. The Step button itself stays enabled.
                Me.BtnRunRun.Enabled = False
                Me.BtnRunRun.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)

            Else
                '画面操作モードの場合
                If RunModeStatus = SharedEnum.RunMode.Run OrElse RunModeStatus = SharedEnum.RunMode.StepRun Then
                    Exit Sub
                ElseIf RunModeStatus = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlg Then
                    Exit Sub
                ElseIf RunModeStatus = SharedEnum.RunMode.NoRun And gDriveFlg Then
                    Exit Sub
                End If
                ' Screen mode always steps X. The Run check boxes are not consulted on this path.
                psecd.Axis1 = "X"
                Me.BtnRunRun.Enabled = False
                Me.BtnRunRun.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)
                RunModeStatus = SharedEnum.RunMode.StepRun
                gProgramRunFlgX = True
            End If


            ' Every step path arrives here with Axis1 set and that axis already at StepRun, so
            ' only the command and line number remain to fill in.
            psecd.Command = "PSE"
            ' The zero-based index of the current grid row becomes the line parameter of the PSE
            ' step. With no current row the Catch below reports the error.
            lineNo = DgvProgram.CurrentRow.Index
            ' The row index goes out as decimal text. For example, with the third row current,
            ' NoParam1 becomes "2".
            psecd.NoParam1 = lineNo.ToString
            Dim createcomcls As ICreateCommandCommunication
            ' A new CreateCommand is made on each click. Through the interface it turns psecd into
            ' the text that SendCommand writes to gSerialPort.
            createcomcls = New CreateCommand
            writecommand = createcomcls.CreateCommandCommunication(psecd)
            ' If the send throws, the Catch reports it, but the StepRun status and the run flag
            ' set above remain as they are.
            result = ComPort.SendCommand(gSerialPort, writecommand)
            'ログ出力 2008/8/12
            Console.WriteLine("Send:" & writecommand)
        Catch ex As Exception
            ' Errors such as a missing current row are logged and then shown with the form and
            ' method name. They are not rethrown.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' プログラムPauseボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnRunPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRunPause.Click
        ' psecd starts empty. Only Command and the axis fields chosen below are filled before it
        ' is converted to text.
        Dim psecd As New CommandValues
        Dim writecommand As String = Nothing
        Dim createcomcls As ICreateCommandCommunication
        Dim retbl As Boolean
        '-----------------------------------------------
        '運転中：中断中 は命令を出さない
        '-----------------------------------------------
        '動作中の場合 ')を無視する
        If (gParallelDriveFlgX OrElse gParallelDriveFlgY) Then
            ' Parallel drive blocks Pause before the Try, the same as in the Step and Run
            ' handlers.
            Exit Sub
        End If
        Try
            ' Edit mode pauses nothing. Two-axis mode is checked next, and screen mode falls to
            ' the Else.
            If OperationMode = SharedEnum.ProgramMode.Edit Then
                Exit Sub
            ElseIf gExecMode = SharedEnum.ExecMode.TwoAxes Then
                'AXIS判定
                Dim retstring As String = GetExecuteProgramCommandAxis()

                ' Both axes at status 4 means there is nothing to pause.
                If RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun Then
                    Exit Sub
                End If

                '実行中で、pauseボタが押された場合
                If RunModeStatus = SharedEnum.RunMode.Pause AndAlso RunModeStatusY = SharedEnum.RunMode.Pause Then
                    ' A Pause click while the program is already paused sends nothing. It only
                    ' moves the grid cursor to the line where the program stopped.
                    If (retstring = "X" OrElse retstring = "XY") Then
                        ' ProgramPauseLineNoX is used as a row index. A value past the last row
                        ' throws, and the generic Catch below reports it.
                        DgvProgram.CurrentCell = DgvProgram.Rows(ProgramPauseLineNoX).Cells("CmdX")
                    ElseIf (retstring = "Y") Then '2017-11-28 ADD
                        ' With both axes paused and no check box selected, neither branch moves
                        ' the cursor, but the click still ends.
                        DgvProgram.CurrentCell = DgvProgram.Rows(ProgramPauseLineNoY).Cells("CmdY")
                    End If
                    Exit Sub
                ElseIf (RunModeStatus = SharedEnum.RunMode.Pause AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun) Then
                    ' When only one axis is paused, the cursor goes to that axis's pause line,
                    ' whatever the check boxes say.
                    DgvProgram.CurrentCell = DgvProgram.Rows(ProgramPauseLineNoX).Cells("CmdX")
                    Exit Sub
                ElseIf (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.Pause) Then
                    DgvProgram.CurrentCell = DgvProgram.Rows(ProgramPauseLineNoY).Cells("CmdY")
                    Exit Sub
                End If

            Else
                '通信モードじゃない場合
                If RunModeStatus = SharedEnum.RunMode.NoRun Then
                    Exit Sub
                End If

                '実行中で、pauseボタが押された場合
                If RunModeStatus = SharedEnum.RunMode.Pause Then
                    ' Screen mode reuses the X pause line and the CmdX column.
                    DgvProgram.CurrentCell = DgvProgram.Rows(ProgramPauseLineNoX).Cells("CmdX")
                    Exit Sub
                End If
            End If

            'COM port close check
            If (gSerialPort.IsOpen() = False) Then
                ' With the port closed in Run mode, the jog status buttons are restored and the
                ' form returns to Edit, and no PSP is sent.
                If OperationMode = SharedEnum.ProgramMode.Run Then
                    JogStatus_ButtonInfoReturn()
                    SelectProgramMode(SharedEnum.ProgramMode.Edit)
                End If
                Exit Sub
            End If

            '通信モードの場合
            If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
                'AXIS判定
                Dim retstring As String = GetExecuteProgramCommandAxis()

                'Add AXIS check 2014_03_13
                'CHK AXIS
                If retstring = "" Then
                    ' No axis selected means nothing to pause. Unlike Step, no popup is shown.
                    Exit Sub
                End If
                'Add AXIS judge 2014_03_03
                psecd.Command = "PSP"
                'コマンド生成
                If retstring = "X" And RunModeStatus = SharedEnum.RunMode.Run Then
                    ' A single-axis pause applies only at Run. At StepRun in two-axis mode, the
                    ' branches below fall to the final Else and nothing is sent.
                    psecd.Axis1 = "X"
                ElseIf retstring = "Y" And RunModeStatusY = SharedEnum.RunMode.Run Then
                    psecd.Axis1 = "Y"
                ElseIf (retstring = "Y" AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY) Then
                    'Y実行中（NCLのCCload命令より呼ばれたY実行）でstopしている場合Ｙも停止
                    psecd.Axis1 = "Y"
                ElseIf (RunModeStatus = SharedEnum.RunMode.Run AndAlso RunModeStatusY = SharedEnum.RunMode.Run AndAlso retstring = "XY") Then
                    ' Both axes running with both selected: one PSP carrying X and Y pauses them
                    ' together.
                    psecd.Axis1 = "X"
                    psecd.Axis2 = "Y"
                ElseIf (RunModeStatus = SharedEnum.RunMode.Run AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY AndAlso retstring = "XY") Then
                    ' Y at NoRun but with gProgramExecFlgY set is still paused along with X, like
                    ' the single-Y case above.
                    psecd.Axis1 = "X"
                    psecd.Axis2 = "Y"
                ElseIf (RunModeStatus = SharedEnum.RunMode.Run AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso gProgramExecFlgY = False AndAlso retstring = "XY") Then
                    ' Y neither running nor executing, so only X is paused even though both boxes
                    ' are checked.
                    psecd.Axis1 = "X"
                ElseIf (RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.Run AndAlso retstring = "XY") Then
                    ' X is idle here, so only the Axis2 field is filled and Axis1 keeps its
                    ' initial value.
                    psecd.Axis2 = "Y"
                Else
                    '念のため残してあります！！
                    Exit Sub
                End If

            Else
                '画面操作モードの場合
                If RunModeStatus = SharedEnum.RunMode.Run OrElse RunModeStatus = SharedEnum.RunMode.StepRun Then
                    ' In screen mode X can be paused at Run or at StepRun, so a step in progress
                    ' can be paused here, unlike in two-axis mode.
                    psecd.Command = "PSP"
                    psecd.Axis1 = "X"
                    'コマンド生成
                Else
                    'プログラムモードでない場合は終了
                    Exit Sub
                End If
            End If

            createcomcls = New CreateCommand
            writecommand = createcomcls.CreateCommandCommunication(psecd)
            retbl = ComPort.SendCommand(gSerialPort, writecommand)
            'ログ出力 2008/8/12
            Console.WriteLine("Send" & writecommand)

        Catch ex As UnauthorizedAccessException
            ' An UnauthorizedAccessException from the port triggers the same return to Edit as a
            ' closed port. The drive flags and gProgramExecFlg are then cleared.
            If OperationMode = SharedEnum.ProgramMode.Run Then
                JogStatus_ButtonInfoReturn()
                SelectProgramMode(SharedEnum.ProgramMode.Edit)
            End If
            gDriveFlg = False
            gDriveFlgX = False
            gDriveFlgY = False
            gProgramExecFlg = False
            ' This error box uses the application caption and an error icon, unlike the generic
            ' Catch below.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' プログラムSTOPボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnRunStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRunStop.Click
        '実行コマンド格納変数
        Dim psecd As New CommandValues
        Dim writecommand As String = Nothing
        Dim createcomcls As ICreateCommandCommunication
        Dim retbl As Boolean
        '-----------------------------------------------
        '運転中：中断中 は命令を出さない
        '-----------------------------------------------
        '動作中の場合 ')を無視する

        If gExecMode = SharedEnum.ExecMode.TwoAxes AndAlso RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun Then
            ' This runs before the Try whenever both axes are stopped in two-axis mode. Each
            ' checked axis gets its program combo re-enabled, even when the click then sends
            ' nothing.
            If RunX_CheckBox.Checked Then
                CmbXAxis.Enabled = True
            End If
            If RunY_CheckBox.Checked Then
                CmbYAxis.Enabled = True
            End If
        End If

        Try
            If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
                ' With both axes stopped, the only thing to stop is a plain drive without program
                ' execution, and that uses SST, not EDP.
                If RunModeStatus = SharedEnum.RunMode.NoRun AndAlso RunModeStatusY = SharedEnum.RunMode.NoRun Then

                    '単一駆動中にクリアするようにした。
                    If gDriveFlg AndAlso (gProgramExecFlg = False And gProgramExecFlgY = False) Then
                        '但し、並行駆動中は個別で中断が出来ないためコンソールより停止
                        If (gParallelDriveFlgX = False AndAlso gParallelDriveFlgY = False) Then
                            ' With no parallel drive, SST goes out for X and then for Y as two
                            ' separate commands.
                            ProgramStop_SST_Command("X")
                            ProgramStop_SST_Command("Y")
                        ElseIf gDriveFlgX AndAlso gParallelDriveFlgX = False AndAlso gParallelDriveFlgY Then
                            ' When Y is in parallel drive and X is driving alone, only X gets SST.
                            ' The parallel axis is left to the console, as the comment above says.
                            ProgramStop_SST_Command("X")
                        ElseIf gDriveFlgY AndAlso gParallelDriveFlgX AndAlso gParallelDriveFlgY = False Then
                            ProgramStop_SST_Command("Y")
                        End If
                        ' Any drive without program execution ends here, even when none of the SST
                        ' branches matched.
                        Exit Sub
                    ElseIf gDriveFlg = False AndAlso (gProgramExecFlg = False AndAlso gProgramExecFlgY = False) Then
                        ' Nothing driving and nothing executing, so there is nothing to stop.
                        Exit Sub
                    End If
                End If

                ' Same closed-port handling as Pause, and program test mode is also cleared.
                If Not gSerialPort.IsOpen() Then
                    If OperationMode = SharedEnum.ProgramMode.Run Then
                        JogStatus_ButtonInfoReturn()
                        SelectProgramMode(SharedEnum.ProgramMode.Edit)
                        mProgramTestModeFlag = False
                    End If
                    Exit Sub
                End If
                'AXIS判定
                Dim retstring As String = GetExecuteProgramCommandAxis()
                'Add AXIS check 2014_03_13
                'CHK AXIS
                If retstring = "" Then
                    ' No axis selected sends nothing, and unlike Step no popup is shown.
                    Exit Sub
                End If
                '実行中の場合停止
                If gProgramExecFlg OrElse gProgramExecFlgY Then
                    'XY駆動中
                    If retstring = "XY" AndAlso gProgramExecFlg AndAlso gProgramExecFlgY Then
                        ' Both axes executing with both selected: one EDP carries X and Y.
                        psecd.Axis1 = "X"
                        psecd.Axis2 = "Y"
                        '単独駆動中
                    ElseIf retstring = "XY" AndAlso gProgramExecFlg Then
                        ' With XY selected, only the axis whose exec flag is set is stopped. The
                        ' both-set case is tested first, so the order of these branches matters.
                        psecd.Axis1 = "X"
                    ElseIf retstring = "XY" AndAlso gProgramExecFlgY Then
                        psecd.Axis1 = "Y"
                        '固定値が実行中でないととめられない様にする
                    ElseIf retstring = "XY" AndAlso gProgramExecFlg = False AndAlso gProgramExecFlgY = False Then
                        Exit Sub
                        '単一駆動中は止められないので念のため
                    ElseIf retstring = "X" AndAlso gProgramExecFlg Then
                        psecd.Axis1 = "X"
                    ElseIf retstring = "Y" AndAlso gProgramExecFlgY Then
                        psecd.Axis1 = "Y"
                    ElseIf retstring = "X" AndAlso gProgramExecFlg = False AndAlso gParallelDriveFlgX = False Then
                        ' X is selected but not executing a program. A plain drive on X gets SST
                        ' instead of EDP, and the click ends either way.
                        If gDriveFlgX Then
                            ProgramStop_SST_Command("X")
                        End If
                        Exit Sub
                    ElseIf retstring = "Y" AndAlso gProgramExecFlgY = False AndAlso gParallelDriveFlgY = False Then
                        If gDriveFlgY Then
                            ProgramStop_SST_Command("Y")
                        End If
                        Exit Sub
                    Else
                        ' Other combinations send nothing, for example X selected while X is in
                        ' parallel drive and not executing.
                        Exit Sub
                    End If
                Else
                    '実行中以外
                    Exit Sub
                End If
            Else
                ' In screen mode at status 4, a parallel drive is handled by switching back to
                ' mode 2 without a command. Any other drive gets SST on X.
                If RunModeStatus = SharedEnum.RunMode.NoRun Then
                    ' If this condition does not hold at NoRun, the code goes on to the port check
                    ' and sends EDP on X.
                    If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmDrive) Then
                        If (gParallelDriveFlgX) Then
                            JogStatus_ButtonInfoReturn()
                            SelectProgramMode(SharedEnum.ProgramMode.Edit)
                        Else
                            'プログラムモード STOP Command
                            ProgramStop_SST_Command("X")
                        End If
                        Exit Sub
                    End If
                End If

                If Not gSerialPort.IsOpen() Then
                    If OperationMode = SharedEnum.ProgramMode.Run Then
                        JogStatus_ButtonInfoReturn()
                        SelectProgramMode(SharedEnum.ProgramMode.Edit)
                    End If
                    Exit Sub
                End If
                ' Screen mode always stops X with EDP once the port is open.
                psecd.Axis1 = "X"
            End If
            'EDPコマンド生成 
            psecd.Command = "EDP"


            createcomcls = New CreateCommand
            writecommand = createcomcls.CreateCommandCommunication(psecd)
            ' Only EDP reaches this send. Every SST path has already exited through
            ' ProgramStop_SST_Command.
            retbl = ComPort.SendCommand(gSerialPort, writecommand)
            'ログ出力 2008/8/12
            Console.WriteLine("Send:" & writecommand)


        Catch ex As UnauthorizedAccessException
            ' This is the same recovery as in Pause. It also handles the
            ' UnauthorizedAccessException that ProgramStop_SST_Command rethrows.
            If OperationMode = SharedEnum.ProgramMode.Run Then
                JogStatus_ButtonInfoReturn()
                SelectProgramMode(SharedEnum.ProgramMode.Edit)
            End If
            gDriveFlg = False
            gDriveFlgX = False
            gDriveFlgY = False
            gProgramExecFlg = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            ' Other exceptions, including ones rethrown by ProgramStop_SST_Command, are logged and
            ' shown with the method name.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' プログラム中にプログラムを止めるコマンド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProgramStop_SST_Command(ByVal Axis As String)
        Dim writecommand As String
        Dim createcomcls As ICreateCommandCommunication
        Dim psecd As CommandValues
        Dim retbl As Boolean
        ' Errors are written to the console and rethrown, so the Stop button's handler shows them.
        Try
            ' A new CommandValues is built on each call, so no fields carry over from an earlier
            ' stop command.
            psecd = New CommandValues
            psecd.Command = "SST"
            ' Only "X", "Y" and "XY" set an axis. Any other value sends SST with no axis filled
            ' in.
            If Axis = "X" Then
                psecd.Axis1 = "X"
            ElseIf Axis = "Y" Then
                psecd.Axis1 = "Y"
            ElseIf Axis = "XY" Then
                ' "XY" fills both axis fields in one SST. The Stop handler itself passes only "X"
                ' or "Y".
                psecd.Axis1 = "X"
                psecd.Axis2 = "Y"
            End If
            'コマンド生成
            createcomcls = New CreateCommand
            writecommand = createcomcls.CreateCommandCommunication(psecd)
            'データ書き込み
            retbl = ComPort.SendCommand(gSerialPort, writecommand)
            'ログ出力 2008/8/12
            Console.WriteLine("Send:" & writecommand)
        Catch ex As UnauthorizedAccessException
            ' The log line names this method. Throw keeps the original exception for the caller's
            ' Catch, which shows the message box.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Maps the Run check boxes to "X", "Y" or "XY". Callers treat "" (neither box checked) as no
    ''' axis selected and send nothing.
    ''' </summary>
    Private Function GetExecuteProgramCommandAxis() As String
        '2017-01-20
        If RunX_CheckBox.Checked AndAlso (Not RunY_CheckBox.Checked) Then
            ' Each test checks an exact combination of the two boxes, so their order does not
            ' change the result.
            Return "X"
        ElseIf (Not RunX_CheckBox.Checked) AndAlso RunY_CheckBox.Checked Then
            Return "Y"
        ElseIf RunX_CheckBox.Checked AndAlso RunY_CheckBox.Checked Then
            Return "XY"
        End If
        ' This is reached only when neither box is checked.
        Return ""
    End Function

    Private Sub RunX_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunX_CheckBox.Click
        ' Click fires on user input only, so setting Checked in code does not update the global
        ' selection.
        gProgramSlctXAxis = RunX_CheckBox.Checked
    End Sub
    ''' <summary>
    ''' As for X, this copies the Y check box into gProgramSlctYAxis on user clicks only.
    ''' </summary>
    Private Sub RunY_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunY_CheckBox.Click
        gProgramSlctYAxis = RunY_CheckBox.Checked
    End Sub

#End Region

#Region "プログラムタブの編集ボタン"
    ''' <summary>
    ''' 切取ボタンを押す時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditCut.Click
        ' CutDgv(True) performs the cut. Errors are shown with the form and method name.
        Try
            '切取り
            CutDgv(True)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' コピーボタンを押す時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditCopy.Click
        ' Puts the selected cells on the shared system clipboard in the grid's own clipboard
        ' format.
        Clipboard.SetDataObject(DgvProgram.GetClipboardContent())
    End Sub

    ''' <summary>
    ''' 貼付ボタンを押す時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditPaste.Click
        ' PasteDgv is given "All". A paste that throws leaves only a console line.
        Try
            '貼り付け
            PasteDgv("All")
        Catch ex As Exception
            ' Paste failures are only logged. Unlike the other edit buttons, no message box is
            ' shown.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' 元に戻すを押す時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEditUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditUndo.Click
        ' DgvUndo errors are logged and shown with the form and method name, the same as for Cut.
        Try
            'Undo
            DgvUndo()
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' 削除を押す時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditDelete.Click
        Try
            ' Delete and Insert errors show only the exception message, without the form and
            ' method name.
            DeleteDgv()
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' 挿入を押す時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEditInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditInsert.Click
        Try
            InsertDgv()
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub BtnListCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListCheck.Click
        Try
            Dim msg As String
            ' len holds a byte count, not a character count, for the file name with the "SET F :"
            ' prefix.
            Dim len As Integer
            ' The limit is in UTF-8 bytes of the whole "SET F :" line, not in characters. "SET F
            ' :" takes 7 bytes, so an ASCII file name may be up to 108 characters, but a Japanese
            ' name at 3 bytes per character only 36.
            len = System.Text.Encoding.GetEncoding("utf-8").GetByteCount("SET F :" & Me.LblPrg_FileName.Text())
            ' When the name is too long, popup 831 is shown, focus goes to the file name and
            ' CheckProgram is not run.
            If (len > 115) Then
                msg = PoPUpJpnEngNameTable.GetPopUpMsg(831)
                MessageBox.Show(msg, gApplicationNameShort, MessageBoxButtons.OK)
                LblPrg_FileName.Focus()
                Exit Sub
            End If
            ' CheckProgram runs in Check mode only when the prefixed name fits in 115 UTF-8 bytes.
            CheckProgram(SharedEnum.ProgramCheckMode.Check)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

End Class
