' Refreshes the signal-status window by copying status values held elsewhere in the program into
' pairs of red and gray labels, with one pass per axis. ShowSignalStatusAll handles the X axis,
' the parallel-control inputs and the X outputs. ShowSignalStatusAllY does the same for the Y axis
' and also shows the X and Y control inputs. Input values are one-digit characters inside the
' strings gInSignalStatusX, gInSignalStatusY and gInSignalStatusControl, at positions taken from
' SharedEnum, while output values come straight from the gOutSignalStatus array. Each pass stops
' early whenever its timer field is Nothing, writes any exception to the console and rethrows it.
Partial Public Class FrmIoSignalStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 各信号状態取得の設定（Ｘ軸）
    ''' </summary>
    Private Sub ShowSignalStatusAll()
        ' Exits unless the form instance held in FrmJogStatus.mFrmIoSignalStatus exists and is not
        ' disposed. The test is on that shared reference, not on Me, so whether this pass runs
        ' depends on whatever instance the field currently holds.
        If (FrmJogStatus.mFrmIoSignalStatus IsNot Nothing AndAlso Not FrmJogStatus.mFrmIoSignalStatus.IsDisposed) = False Then Exit Sub
        ' The timer field works as the run flag for this pass: while mMainTimer is Nothing, no
        ' label is touched.
        If mMainTimer Is Nothing Then Exit Sub

        ' One handler covers the whole pass, so the first signal that fails ends the refresh, and
        ' the labels after it keep their previous state.
        Try
            ' Inside the With block each label is written as .LblName, and every display call
            ' pairs a Red label with its matching Gray label.
            With Me
                ' The same timer test comes before every label update. If mMainTimer becomes
                ' Nothing partway through, the method returns at the next step, so labels already
                ' updated show new values and the rest are left unchanged.
                If mMainTimer Is Nothing Then Exit Sub
                ' Each input is one character of gInSignalStatusX at the index given by
                ' SharedEnum.InSignalPos. Substring(pos, 1) takes that character, and
                ' Integer.Parse turns it into the number passed to ShowSignalStatusImage with the
                ' signal's red and gray labels. For example, a "1" at the Zp position gives 1 and
                ' a "0" gives 0. A string shorter than pos + 1 makes Substring throw, and a
                ' non-digit character makes Integer.Parse throw; the handler below catches either
                ' one.
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblZpXRed, .LblZpXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Zp, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblHomeXRed, .LblHomeXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Home, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblIn0XRed, .LblIn0XGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.In0, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblIn1XRed, .LblIn1XGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.In1, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblEcaXRed, .LblEcaXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Eca, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblEcbXRed, .LblEcbXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Ecb, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblEczXRed, .LblEczXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Ecz, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    ' Each of the ten X inputs is read independently from its own position, so
                    ' changing one InSignalPos value moves only that signal's character.
                    Call ShowSignalStatusImage(.LblLmtpXRed, .LblLmtpXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Lmtp, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblLmtmXRed, .LblLmtmXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Lmtm, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblEmgXRed, .LblEmgXGray, Integer.Parse(gInSignalStatusX.Substring(SharedEnum.InSignalPos.Emg, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                ' From here on, the parallel-control labels are filled from gInSignalStatusControl
                ' at SharedEnum.CtrlSignalPos indexes. The guard still tests gInSignalStatusX, so
                ' these labels change only while the X string is non-empty, and the control string
                ' must then hold a digit at every index read.
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblHomeControlRed, .LblHomeControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Home, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblStartControlRed, .LblStartControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Start, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblStopControlRed, .LblStopControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Stop, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                ' Pgsel0 through Pgsel5 come from six separate positions of the control string,
                ' and each has its own label pair.
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel0ControlRed, .LblPgSel0ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel0, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel1ControlRed, .LblPgSel1ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel1, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel2ControlRed, .LblPgSel2ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel2, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel3ControlRed, .LblPgSel3ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel3, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel4ControlRed, .LblPgSel4ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel4, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel5ControlRed, .LblPgSel5ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel5, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                ' Mode0 and Mode1 are parsed the same way, one character each, at their own
                ' CtrlSignalPos indexes.
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblMode0ControlRed, .LblMode0ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Mode0, 1)))
                End If
                If mMainTimer Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusX) = False AndAlso gInSignalStatusX <> "" Then
                    Call ShowSignalStatusImage(.LblMode1ControlRed, .LblMode1ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Mode1, 1)))
                End If

                ' Outputs need no string guard or parsing. Each value is read from
                ' gOutSignalStatus at a SharedEnum.OutSignalIndex position and passed on
                ' unchanged.
                If mMainTimer Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblOut0XRed, .LblOut0XGray, gOutSignalStatus(SharedEnum.OutSignalIndex.XOut0))
                ' The same value is also stored in the form's SignalOut0X member, so the form
                ' keeps a copy of the last displayed output state as well as the label display.
                .SignalOut0X = gOutSignalStatus(SharedEnum.OutSignalIndex.XOut0)
                If mMainTimer Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblOut1XRed, .LblOut1XGray, gOutSignalStatus(SharedEnum.OutSignalIndex.XOut1))
                .SignalOut1X = gOutSignalStatus(SharedEnum.OutSignalIndex.XOut1)
                If mMainTimer Is Nothing Then Exit Sub
                ' Drive and error outputs use the control-group label pairs, and their values are
                ' copied into SignalDriveX and SignalErrorX.
                Call ShowSignalStatusImage(.LblXDriveControlRed, .LblXDriveControlGray, gOutSignalStatus(SharedEnum.OutSignalIndex.XDrive))
                .SignalDriveX = gOutSignalStatus(SharedEnum.OutSignalIndex.XDrive)
                If mMainTimer Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblXErrorControlRed, .LblXErrorControlGray, gOutSignalStatus(SharedEnum.OutSignalIndex.XError))
                .SignalErrorX = gOutSignalStatus(SharedEnum.OutSignalIndex.XError)
                If mMainTimer Is Nothing Then Exit Sub
                ' Only the X pass updates the power LED, so it is refreshed only while mMainTimer
                ' is set; the Y pass has nothing that matches it.
                Call ShowSignalStatusImage(.LblPowerLedRed, .LblPowerLedGray, gOutSignalStatus(SharedEnum.OutSignalIndex.XPower))
                .SignalPower = gOutSignalStatus(SharedEnum.OutSignalIndex.XPower)
                If mMainTimer Is Nothing Then Exit Sub
                ' The drive-error LED reads its own gOutSignalStatus entry, separate from XError,
                ' and keeps that value in SignalDriveErrorX.
                Call ShowSignalStatusImage(.LblXDriveErrorLedRed, .LblXDriveErrorLedGray, gOutSignalStatus(SharedEnum.OutSignalIndex.XDriveError))
                .SignalDriveErrorX = gOutSignalStatus(SharedEnum.OutSignalIndex.XDriveError)

            End With
        Catch ex As Exception
            ' The message is written to the console together with the class and method name, taken
            ' by reflection. Throw then rethrows the same exception with its original stack trace,
            ' so the caller still sees the failure.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 各信号状態取得の設定（Ｙ軸）
    ''' </summary>
    Private Sub ShowSignalStatusAllY()
        ' The Y pass mirrors the X pass but is gated on mMainTimerY and reads gInSignalStatusY.
        ' The shared-form check is the same.
        If (FrmJogStatus.mFrmIoSignalStatus IsNot Nothing AndAlso Not FrmJogStatus.mFrmIoSignalStatus.IsDisposed) = False Then Exit Sub
        If mMainTimerY Is Nothing Then Exit Sub

        Try
            With Me
                ' As in the X pass, the timer is checked again before each label, so clearing
                ' mMainTimerY stops the Y refresh at the next step.
                If mMainTimerY Is Nothing Then Exit Sub
                ' This uses the same one-character-per-signal parse and the same InSignalPos
                ' indexes as the X pass, so both axis strings must follow one layout.
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblZpYRed, .LblZpYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Zp, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblHomeYRed, .LblHomeYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Home, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblIn0YRed, .LblIn0YGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.In0, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblIn1YRed, .LblIn1YGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.In1, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblEcaYRed, .LblEcaYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Eca, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblEcbYRed, .LblEcbYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Ecb, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblEczYRed, .LblEczYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Ecz, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblLmtpYRed, .LblLmtpYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Lmtp, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblLmtmYRed, .LblLmtmYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Lmtm, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblEmgYRed, .LblEmgYGray, Integer.Parse(gInSignalStatusY.Substring(SharedEnum.InSignalPos.Emg, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                ' These control labels are the same controls the X pass writes, read from the same
                ' gInSignalStatusControl string, so whichever pass runs later writes the same
                ' values again. In this pass they are gated on the Y string being non-empty.
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblHomeControlRed, .LblHomeControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Home, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblStartControlRed, .LblStartControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Start, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblStopControlRed, .LblStopControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Stop, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel0ControlRed, .LblPgSel0ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel0, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel1ControlRed, .LblPgSel1ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel1, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel2ControlRed, .LblPgSel2ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel2, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel3ControlRed, .LblPgSel3ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel3, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel4ControlRed, .LblPgSel4ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel4, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblPgSel5ControlRed, .LblPgSel5ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Pgsel5, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblMode0ControlRed, .LblMode0ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Mode0, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblMode1ControlRed, .LblMode1ControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Mode1, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                ' Only the Y pass shows the X and Y control inputs, taken from CtrlSignalPos.X and
                ' CtrlSignalPos.Y.
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblXControlRed, .LblXControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.X, 1)))
                End If
                If mMainTimerY Is Nothing Then Exit Sub
                If String.IsNullOrEmpty(gInSignalStatusY) = False AndAlso gInSignalStatusY <> "" Then
                    Call ShowSignalStatusImage(.LblYControlRed, .LblYControlGray, Integer.Parse(gInSignalStatusControl.Substring(SharedEnum.CtrlSignalPos.Y, 1)))
                End If
                ' Y outputs use the Y entries of gOutSignalStatus and are copied into the
                ' SignalOut0Y through SignalDriveErrorY members, as in the X pass.
                If mMainTimerY Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblOut0YRed, .LblOut0YGray, gOutSignalStatus(SharedEnum.OutSignalIndex.YOut0))
                .SignalOut0Y = gOutSignalStatus(SharedEnum.OutSignalIndex.YOut0)
                If mMainTimerY Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblOut1YRed, .LblOut1YGray, gOutSignalStatus(SharedEnum.OutSignalIndex.YOut1))
                .SignalOut1Y = gOutSignalStatus(SharedEnum.OutSignalIndex.YOut1)
                If mMainTimerY Is Nothing Then Exit Sub
                ' The Y drive and error outputs go to their own control-group labels,
                ' LblYDriveControl and LblYErrorControl, separate from the X ones.
                Call ShowSignalStatusImage(.LblYDriveControlRed, .LblYDriveControlGray, gOutSignalStatus(SharedEnum.OutSignalIndex.YDrive))
                .SignalDriveY = gOutSignalStatus(SharedEnum.OutSignalIndex.YDrive)
                If mMainTimerY Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblYErrorControlRed, .LblYErrorControlGray, gOutSignalStatus(SharedEnum.OutSignalIndex.YError))
                .SignalErrorY = gOutSignalStatus(SharedEnum.OutSignalIndex.YError)
                If mMainTimerY Is Nothing Then Exit Sub
                Call ShowSignalStatusImage(.LblYDriveErrorLedRed, .LblYDriveErrorLedGray, gOutSignalStatus(SharedEnum.OutSignalIndex.YDriveError))
                .SignalDriveErrorY = gOutSignalStatus(SharedEnum.OutSignalIndex.YDriveError)
            End With
        Catch ex As Exception
            ' This is the same log-then-rethrow handling as the X pass, and the reflected method
            ' name makes the console line name ShowSignalStatusAllY.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Jpn用の表示を初期化（再設定）
    ''' </summary>
    Public Sub FrmIoSignalStatus_Jpn_Language()
        If False Then
            Me.Text = "入出力信号"
            Me.BtnOk.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.BtnOk.Text = "閉じる"
            Me.GbxXAxis.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxXAxis.Text = "Ｘ軸"
            Me.GbxInputX.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxInputX.Text = "入力信号"
            Me.GbxOutputX.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxOutputX.Text = "出力信号"
            Me.GbxYAxis.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxYAxis.Text = "Ｙ軸"
            Me.GbxInputY.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxInputY.Text = "入力信号"
            Me.GbxOutputY.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxOutputY.Text = "出力信号"
            Me.GbxControl.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxControl.Text = "パラレルコントロール信号"
            Me.GbxInputP.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxInputP.Text = "入力"
            Me.GbxOutputP.Font = New Drawing.Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            Me.GbxOutputP.Text = "出力"
            Me.LabelCondition.Font = New Drawing.Font("Verdana", 9.0!, Drawing.FontStyle.Bold)
            Me.LabelCondition.Text = "　接続状態"
        End If
    End Sub

    ''' <summary>
    ''' Delegate for a Sub that takes one Integer named Mode; any method with that signature can be
    ''' wrapped in it.
    ''' </summary>
    Private Delegate Sub DelegateSetStatus(ByVal Mode As Integer)

    ''' <summary>
    ''' SendMessageMode defines two fixed numbers: One is 1 and All is 26, which is also the highest
    ''' value in SignalStatus1 (DriveErrorX).
    ''' </summary>
    Private Enum SendMessageMode As Integer
        One = 1
        All = 26
    End Enum

    ''' <summary>
    ''' SignalStatus1 numbers 27 signals in order from 0. The ten X inputs ZpX to EmgX are 0 to 9,
    ''' Out0X and Out1X are 10 and 11, the control inputs HomeC to Mode1C are 12 to 22, and DriveX,
    ''' ErrorX, Power and DriveErrorX are 23 to 26. This order puts Out0X and Out1X before the
    ''' control inputs, unlike the update order in ShowSignalStatusAll.
    ''' </summary>
    Private Enum SignalStatus1 As Integer
        ZpX = 0
        HomeX = 1
        In0X = 2
        In1X = 3
        EcaX = 4
        EcbX = 5
        EczX = 6
        LmtpX = 7
        LmtmX = 8
        EmgX = 9
        Out0X = 10
        Out1X = 11
        HomeC = 12
        StartC = 13
        StopC = 14
        Pgsel0C = 15
        Pgsel1C = 16
        Pgsel2C = 17
        Pgsel3C = 18
        Pgsel4C = 19
        Pgsel5C = 20
        Mode0C = 21
        Mode1C = 22
        DriveX = 23
        ErrorX = 24
        Power = 25
        DriveErrorX = 26
    End Enum

End Class
