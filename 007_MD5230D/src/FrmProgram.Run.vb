' Handles the Run button of the program screen. It first refuses to act in boot mode, during
' parallel drive or while an axis error is shown. It then decides what to do from each axis's run
' state, the axis command returned by GetExecuteProgramCommandAxis and the button caption. The
' outcome is a program start, a PRS for a paused axis, or nothing. Program labels are read from
' CmbXAxis and CmbYAxis, packed into a CommandValues, turned into text by CreateCommand and
' written to gSerialPort through ComPort.SendCommand. When an execution flag is already set, the
' click only switches run state and button appearance without sending anything.
Option Explicit On
Option Strict On

Imports MD5230D.SharedEnum
Imports System.Reflection

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "Member variables"
#Disable Warning IDE1006
#Enable Warning IDE1006
#End Region

#Region "Windows Form Designer generated code "
#End Region

#Region "Eventhandler"
#Disable Warning IDE1006
    ''' <summary>
    ''' In two-axis mode the first matching ElseIf wins, so branch order matters. With both axes
    ''' NoRun and Command "XY", the simultaneous-start branch takes the case, and the X-only and
    ''' Y-only "XY" branches are reached only when the other axis is not NoRun. Some branches send
    ''' their own command and exit. Others only fill mSendData and fall through to the shared send
    ''' at the end of the Try.
    ''' </summary>
    Private Sub BtnRunRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRunRun.Click
#Enable Warning IDE1006
        Dim Command As String
        Dim SelectedText As String

        Dim createCommand As ICreateCommandCommunication = New CreateCommand()
        Dim mSendData As CommandValues
        Dim mSendCommandCommunication As String
        Dim mResult As Boolean
        Dim RowIndex As Integer

        ' Boot mode takes no program commands, so the click is ignored.
        If Me.OperationMode = SharedEnum.ProgramMode.Boot Then
            Exit Sub
        End If

        ' Parallel drive on either axis blocks the button. Two-axis mode checks this again after
        ' the I/O panel block.
        If gParallelDriveFlgX = True Or gParallelDriveFlgY = True Then Exit Sub

        ' A non-empty ErrorID in the jog status error table blocks running. The Y table is only
        ' consulted in two-axis mode.
        If Not PFrmJogStatus.mUnitXErrorTbl.ErrorID = "" Then Exit Sub
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            If Not PFrmJogStatus.mUnitYErrorTbl.ErrorID = "" Then
                Exit Sub
            End If
        End If

        Try
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' The branches below compare Command with "X", "Y" and "XY". An empty result ends
                ' the click, and any other value falls to the final Else and exits.
                Command = GetExecuteProgramCommandAxis()
                If Command = "" Then Exit Sub

                'I/O Panel [Start]
                If RunModeStatus = SharedEnum.RunMode.NoRun And RunModeStatusY = SharedEnum.RunMode.NoRun Then
                    ' When both axes are idle but an execution flag is already set, the click only
                    ' marks the flagged axes Run and sets both run flags. It then relabels Pause
                    ' and disables Run and Step, with no serial command. Example: gProgramExecFlg
                    ' True and gProgramExecFlgY False leave X in Run and Y in NoRun, yet both run
                    ' flags become True.
                    If gProgramExecFlg = True Or gProgramExecFlgY = True Then
                        If gParallelDriveFlgX = False And gParallelDriveFlgY = False Then
                            If gProgramExecFlg = True Then RunModeStatus = SharedEnum.RunMode.Run
                            If gProgramExecFlgY = True Then RunModeStatusY = SharedEnum.RunMode.Run

                            gProgramRunFlgX = True
                            gProgramRunFlgY = True
                            BtnRunPause.Font = New Font("Verdana", 8.25F, FontStyle.Regular)
                            BtnRunPause.Text = "Pause"

                            ' BeginInvoke queues the colour change on the UI thread, so it runs
                            ' after this handler returns and after the Enabled changes below.
                            Me.BeginInvoke(New DelegateBtnRunRunBackColor(AddressOf BackColor_BtnRunRunSetting))
                            BtnRunRun.Enabled = False
                            BtnRunStep.Enabled = False

                            BtnRunPause.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                'I/O Panel [End]

                If gParallelDriveFlgX = True Or gParallelDriveFlgY = True Then Exit Sub

                ' The Start caption is accepted in English or Japanese, and every start branch
                ' tests both.
                If RunModeStatus = SharedEnum.RunMode.NoRun AndAlso Command = "X" _
                AndAlso (Me.BtnRunRun.Text = "Start" OrElse Me.BtnRunRun.Text = "開始") Then

                    ' The test mode flag selects PRG STT instead of PRG STA in every two-axis
                    ' start branch.
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "X"
                    SelectedText = Me.CmbXAxis.Text
                    ' Label rules used throughout: an empty label or one starting with J ends
                    ' silently. A label starting with S shows NoSubExecute_521 and ends. Any other
                    ' label goes out as NoParam1. This branch then falls through to the shared
                    ' send.
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                ElseIf (RunModeStatusY = SharedEnum.RunMode.NoRun And Command = "Y") AndAlso _
                (Me.BtnRunRun.Text = "Start" OrElse Me.BtnRunRun.Text = "開始") Then

                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "Y"
                    SelectedText = Me.CmbYAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                ElseIf RunModeStatus = SharedEnum.RunMode.NoRun And RunModeStatusY = SharedEnum.RunMode.NoRun _
                AndAlso Command = "XY" _
                AndAlso (Me.BtnRunRun.Text = "Start" OrElse Me.BtnRunRun.Text = "開始") Then
                    'X＆Y両動作同時動作

                    If Me.CmbXAxis.Text = "" AndAlso Me.CmbYAxis.Text = "" Then
                        Exit Sub
                    End If
                    ' Simultaneous start needs a label beginning with P unless one label is empty.
                    ' X "P1" with Y "Q2" passes, and X "Q1" with Y "Q2" exits. X "" with Y "Q2"
                    ' passes and reaches the Y-only path below.
                    If Microsoft.VisualBasic.Left(CmbXAxis.Text, 1) = "P" OrElse Microsoft.VisualBasic.Left(CmbYAxis.Text, 1) = "P" Then
                    Else
                        If Microsoft.VisualBasic.Left(CmbXAxis.Text, 1) <> "" AndAlso Microsoft.VisualBasic.Left(CmbYAxis.Text, 1) <> "" Then
                            Exit Sub
                        End If
                    End If
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If

                    ' If the X label is empty or a J label, the method falls back to starting Y
                    ' alone. It clears Axis2, unchecks RunX, sends and returns without reaching
                    ' the shared send.
                    SelectedText = Me.CmbXAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        SelectedText = Me.CmbYAxis.Text
                        If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                            Exit Sub
                        End If
                        If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                            mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                            Exit Sub
                        End If
                        mSendData.Axis1 = "Y"
                        mSendData.Axis2 = ""
                        mSendData.NoParam1 = Me.CmbYAxis.Text
                        Me.RunX_CheckBox.Checked = False
                        FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                        mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                        mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                        Console.WriteLine("Send:" & mSendCommandCommunication)

                        Return
                    End If
                    ' SelectedText still holds the X label here, because the fallback above
                    ' returned.
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If

                    mSendData.Axis1 = "X"
                    mSendData.NoParam1 = Me.CmbXAxis.Text
                    ' If the Y label is unusable, only X is started. Axis2 is cleared and RunY is
                    ' unchecked before sending.
                    SelectedText = Me.CmbYAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        mSendData.Axis2 = ""
                        Me.RunY_CheckBox.Checked = False
                        FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                        mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                        mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                        Console.WriteLine("Send:" & mSendCommandCommunication)

                        Return
                    End If

                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    ' With both labels valid, one command carries both axes and both labels and
                    ' falls through to the shared send.
                    mSendData.Axis2 = "Y"
                    mSendData.NoParam2 = Me.CmbYAxis.Text

                ElseIf RunModeStatus = SharedEnum.RunMode.NoRun _
                AndAlso Command = "XY" _
                AndAlso (Me.BtnRunRun.Text = "Start" OrElse Me.BtnRunRun.Text = "開始") Then

                    ' Reached with Command "XY" only when Y is not NoRun, so only the X program is
                    ' started. The next branch is the mirror case for Y.
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "X"
                    SelectedText = Me.CmbXAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                ElseIf RunModeStatusY = SharedEnum.RunMode.NoRun _
                AndAlso Command = "XY" _
                AndAlso (Me.BtnRunRun.Text = "Start" OrElse Me.BtnRunRun.Text = "開始") Then

                    ' Reached with Command "XY" only when X is not NoRun, so only the Y program is
                    ' started.
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "Y"
                    SelectedText = Me.CmbYAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                ElseIf RunModeStatus = SharedEnum.RunMode.NoRun AndAlso Command = "X" AndAlso (Me.BtnRunRun.Text = "Continue" OrElse Me.BtnRunRun.Text = "続行") Then

                    ' Continue-caption branches build the start command and send it at once, then
                    ' exit instead of using the shared send.
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "X"
                    SelectedText = Me.CmbXAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                    FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)

                    Exit Sub
                ElseIf RunModeStatusY = SharedEnum.RunMode.NoRun AndAlso Not gProgramExecFlgY AndAlso Command = "Y" AndAlso (Me.BtnRunRun.Text = "Continue" OrElse Me.BtnRunRun.Text = "続行") Then

                    ' The Y continue branch additionally requires gProgramExecFlgY to be False.
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "Y"
                    SelectedText = Me.CmbYAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If

                    mSendData.NoParam1 = SelectedText
                    FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)
                    Exit Sub

                ElseIf RunModeStatus = SharedEnum.RunMode.Pause And _
                    RunModeStatusY = SharedEnum.RunMode.NoRun _
                    AndAlso Not gProgramExecFlgY AndAlso Command = "XY" Then

                    ' With X paused and Y idle, the X PRS is sent first and then a Y program
                    ' start. The PRS is already out before the Y label is checked, so an empty, J
                    ' or S label on Y still leaves X's PRS sent.
                    mSendData.Axis1 = "X"
                    mSendData.Command = "PRS"
                    FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "Y"
                    SelectedText = Me.CmbYAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText

                    ' mSendData is reused, so fields not reassigned for the Y start keep their
                    ' values from the PRS command.
                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)
                    Exit Sub
                ElseIf RunModeStatus = SharedEnum.RunMode.NoRun And _
                    RunModeStatusY = SharedEnum.RunMode.Pause AndAlso Command = "XY" Then

                    ' This mirrors the previous branch: the Y PRS goes out first, then the X
                    ' program start, again before the X label is checked.
                    mSendData.Axis1 = "Y"
                    mSendData.Command = "PRS"
                    FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)
                    If mProgramTestModeFlag Then
                        mSendData.Command = "PRG STT"
                    Else
                        mSendData.Command = "PRG STA"
                    End If
                    mSendData.Axis1 = "X"
                    SelectedText = Me.CmbXAxis.Text
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                    FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error

                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)
                    Exit Sub
                ElseIf RunModeStatus = SharedEnum.RunMode.Pause _
                AndAlso RunModeStatusY = SharedEnum.RunMode.Pause _
                AndAlso Command = "XY" Then

                    ' With both axes paused, a single PRS carries X as Axis1 and Y as Axis2.
                    mSendData.Axis1 = "X"
                    mSendData.Command = "PRS"
                    FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error
                    mSendData.Axis2 = "Y"
                    mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)
                    mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
                    Console.WriteLine("Send:" & mSendCommandCommunication)
                    Exit Sub

                ElseIf RunModeStatus = SharedEnum.RunMode.Pause AndAlso Command = "X" Then

                    ' These last four PRS branches only fill mSendData and rely on the shared send
                    ' after the If block.
                    mSendData.Axis1 = "X"
                    mSendData.Command = "PRS"

                ElseIf RunModeStatusY = SharedEnum.RunMode.Pause AndAlso Command = "Y" Then

                    mSendData.Axis1 = "Y"
                    mSendData.Command = "PRS"

                ElseIf RunModeStatus = SharedEnum.RunMode.Pause AndAlso RunModeStatusY = SharedEnum.RunMode.Run AndAlso Command = "XY" Then
                    mSendData.Axis1 = "X"
                    mSendData.Command = "PRS"
                ElseIf RunModeStatus = SharedEnum.RunMode.Run AndAlso RunModeStatusY = SharedEnum.RunMode.Pause AndAlso Command = "XY" Then
                    mSendData.Axis1 = "Y"
                    mSendData.Command = "PRS"
                Else                                                                            '運転中（RUN)
                    ' Any other combination, such as an axis already running or an unmatched
                    ' Command, ends without sending.
                    Exit Sub
                End If
            Else
                ' Single-axis mode repeats the I/O panel shortcut for X only: with an execution
                ' flag set, the click switches state and buttons and sends nothing.
                If RunModeStatus = SharedEnum.RunMode.NoRun And gProgramExecFlg = True And gParallelDriveFlgX = False Then
                    RunModeStatus = SharedEnum.RunMode.Run
                    gProgramRunFlgX = True
                    BtnRunPause.Font = New Font("Verdana", 8.25F, FontStyle.Regular)
                    BtnRunPause.Text = "Pause"

                    Me.BeginInvoke(New DelegateBtnRunRunBackColor(AddressOf BackColor_BtnRunRunSetting))
                    BtnRunRun.Enabled = False
                    BtnRunStep.Enabled = False
                    BtnRunPause.Focus()
                    Exit Sub
                End If

                ' An empty X label ends the click before the run state is examined, even when X is
                ' paused and would only need PRS.
                SelectedText = Me.CmbXAxis.Text
                If SelectedText = "" Then
                    Exit Sub
                End If
                mSendData.Axis1 = "X"
                If RunModeStatus = SharedEnum.RunMode.NoRun Then
                    ' Single-axis starts always use PRG STA, whatever the test mode flag says.
                    mSendData.Command = "PRG STA"
                    RowIndex = Me.DgvProgram.CurrentRow.Index
                    If SelectedText = "" OrElse Microsoft.VisualBasic.Left(SelectedText, 1) = "J" Then
                        Exit Sub
                    End If
                    If Microsoft.VisualBasic.Left(SelectedText, 1) = "S" Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.NoSubExecute_521, "", "")
                        Exit Sub
                    End If
                    mSendData.NoParam1 = SelectedText
                ElseIf RunModeStatus = SharedEnum.RunMode.Pause Then
                    ' A paused X gets PRS with no label. A running X falls to the Else and nothing
                    ' is sent.
                    mSendData.Command = "PRS"
                Else
                    Exit Sub
                End If
            End If
            ' The shared send is reached by every branch that does not exit itself. The error
            ' display is cleared first, and the send result is stored in mResult.
            FrmMDIMain.ClearDispMessage(PFrmJogStatus.LblErrorCode, PFrmJogStatus.LblErrorMessage, PFrmJogStatus.TmrError) 'Clear Error
            mSendCommandCommunication = createCommand.CreateCommandCommunication(mSendData)     'Run or Pause Command
            mResult = ComPort.SendCommand(gSerialPort, mSendCommandCommunication)
            Console.WriteLine("Send:" & mSendCommandCommunication)


        Catch ex As Exception
            ' Any exception is written to the console and shown with the class and method name.
            ' Commands sent before the failure stay sent.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "Private Method"
    ''' <summary>
    ''' Called through BeginInvoke from the Run handler. It colours Run blue and Step and Pause
    ''' gray, using colours from GetUpButtonBackColor.
    ''' </summary>
    Private Sub BackColor_BtnRunRunSetting()
        BtnRunRun.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)
        BtnRunStep.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
        BtnRunPause.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
    End Sub
#End Region

#Region "Public Method"
    ''' <summary>
    ''' Lets other code lock or unlock the X program label selector, which the Run handler reads for
    ''' every X start.
    ''' </summary>
    Public Sub ProgramLabel_SelectEnabledX(ByVal SetEnabled As Boolean)
        Me.CmbXAxis.Enabled = SetEnabled
    End Sub

    ''' <summary>
    ''' Same for the Y label selector, the source of every Y program label sent.
    ''' </summary>
    Public Sub ProgramLabel_SelectEnabledY(ByVal SetEnabled As Boolean)
        Me.CmbYAxis.Enabled = SetEnabled
    End Sub
#End Region

End Class
