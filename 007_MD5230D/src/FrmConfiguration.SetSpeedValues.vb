' Runs the speed and acceleration calculations for up to eight speed presets: four for the X axis,
' and four for the Y axis only in two-axis mode. Each preset loads its times, mode and speeds from
' the form's text boxes and combo boxes into a single CalculateSpeedValues instance. It then calls
' Calculate in a fixed sequence of CalculateMode values, and several results are written back to
' the calculator before the next call reads them. Each result is kept in a per-preset form field;
' an adjusted time is reported through SetCalculateInformation and written back into its box. A
' failed deceleration-rate check shows a message box, switches to the speed tab and focuses the
' offending box.
Imports MD5230D.CalculateSpeedValues
Partial Public Class FrmConfiguration
    Inherits Form

    ''' <summary>
    '''　設定値の速度計算処理を行います。
    ''' </summary>
    Function SetSpeedValues() As Integer
        ' One calculator instance serves all eight presets, so any property a block does not set
        ' again keeps the value left by the previous preset. Returns 0 when every preset passes
        ' the CheckDecelerationRate check and ReturnCode.NG if any preset fails; exceptions are logged and
        ' rethrown.
        Dim calc As New CalculateSpeedValues()
        ' Reused for every preset's mode combo. SelectedItem is assigned to this typed variable by
        ' late conversion, and when a combo has no selection the variable is Nothing, so the
        ' following .Id access throws and the exception goes to the Catch.
        Dim MyCmbitem As MyComboBoxItem
        ' Starts at 0 and is only ever set to ReturnCode.NG, never back to 0, so one failing
        ' preset decides the outcome no matter what later presets return.
        Dim result As Integer = 0

        ' An exception in any preset stops the remaining presets; boxes and fields already updated
        ' by earlier presets keep their new values.
        Try
            ' Every property assignment and every Calculate call below goes to the same calc
            ' instance, so the order of statements inside each preset block is the order the
            ' calculator sees its inputs.
            With calc
                '***********************************************************************************
                'パラメータの取得とチェック 
                '***********************************************************************************
                .AccelerationTime = SetNullToZero(TxtDsd1AccelerationTimeX.Text)    '立上時間
                ' The calculator receives the box values through SetNullToZero, while the time
                ' comparisons further down parse the raw box text with Int32.Parse, so the two
                ' readings of the same box are independent of each other.
                .DecelerationTime = SetNullToZero(TxtDsd1DecelerationTimeX.Text)    '立下時間
                MyCmbitem = CmbDsd1ModeX.SelectedItem
                ' The mode is stored in the calculator before any Calculate call, and the Constant
                ' and Trapezoid3 tests further down read it back through .CalculateSpeedMode
                ' rather than from the combo.
                .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                .DriveSpeed = SetNullToZero(TxtDsd1DriveSpeedX.Text)                '駆動速度

                ' The start speed is seeded from the drive-speed box for Constant, Trapezoid1 and
                ' SCurve1, and from the start-speed box for Trapezoid2, Trapezoid3 and SCurve2. An
                ' Id outside these six matches no branch, so StartSpeed keeps whatever the
                ' calculator already held.
                Select Case MyCmbitem.Id
                    Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                        .StartSpeed = SetNullToZero(TxtDsd1DriveSpeedX.Text)             '駆動速度
                    Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                        .StartSpeed = SetNullToZero(TxtDsd1StartSpeedX.Text)             '開始速度
                End Select

                '加速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                ' Each result is both kept in the form field and written back into the calculator,
                ' so the later CalculateMode calls in this preset see the computed acceleration
                ' rate rather than the previous one.
                mDsd1AccelerationRateX = (.Calculate())
                .AccelerationRate = mDsd1AccelerationRateX
                '減速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                ' The deceleration-rate result goes only into the form field; no calc property is
                ' assigned from it, so the later calls in this preset do not receive it from this
                ' line.
                mDsd1DecelerationRateX = (.Calculate())
                '加速度変化量
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                ' Runs after AccelerationRate has been written back, so the increase is computed
                ' with this preset's rate; it is then written back itself for the StartSpeed and
                ' check modes that follow.
                mDsd1AccelerationIncreaseX = (.Calculate())
                .AccelerationIncrease = mDsd1AccelerationIncreaseX
                '開始速度
                .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                ' The computed start speed replaces the seed from the Select Case above, so the
                ' box value is only an input to the calculations that ran before this line.
                mDsd1StartSpeedX = (.Calculate())
                .StartSpeed = mDsd1StartSpeedX
                '立上時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                ' The field is updated in every mode, including Constant, even though the box
                ' comparison below is skipped for Constant.
                mDsd1AccelerationTimeX = .Calculate()
                If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then
                    ' Commas are stripped so formatted text parses. Example: the box holds
                    ' "1,250", which parses to 1250; if Calculate returned 1248, a message
                    ' carrying "1248ms" is queued and the box becomes "1,248". On the next run
                    ' that text parses back to 1248, which matches, so no further message appears.
                    ' The box must hold integer text, or Int32.Parse throws.
                    If Int32.Parse(TxtDsd1AccelerationTimeX.Text.Replace(",", "")) <> mDsd1AccelerationTimeX Then
                        ' The message text is built from the per-preset table prefix, the caption
                        ' of the matching acceleration-time label, and the calculated value
                        ' followed by "ms".
                        SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode1DsdTimeMsgX & LabelSpdSpeed1AccelerationTime.Text, mDsd1AccelerationTimeX.ToString() & "ms"))
                        ' Rewritten with "#,##0" grouping, the same format the Replace above
                        ' strips, so the written text parses cleanly on the next call.
                        TxtDsd1AccelerationTimeX.Text = mDsd1AccelerationTimeX.ToString("#,##0")
                    End If
                End If

                '立下時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                ' Runs after CheckAccelerationTime, so it sees any acceleration-time adjustment
                ' the calculator made.
                mDsd1DecelerationTimeX = .Calculate()
                ' For preset 1 on X the deceleration time is compared in every speed mode, but
                ' only when the box is non-empty, so a blank box is never passed to Int32.Parse.
                If TxtDsd1DecelerationTimeX.Text <> "" Then
                    If Int32.Parse(TxtDsd1DecelerationTimeX.Text.Replace(",", "")) <> mDsd1DecelerationTimeX Then
                        SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode1DsdTimeMsgX & LabelSpdSpeed1DecelerationTime.Text, mDsd1DecelerationTimeX.ToString() & "ms"))
                        TxtDsd1DecelerationTimeX.Text = mDsd1DecelerationTimeX.ToString("#,##0")
                    End If

                End If
                '速度計算モード
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                ' The check runs with every property set so far in this preset. On NG a message
                ' box is shown for this preset alone, so several failing presets produce several
                ' message boxes in turn.
                If .Calculate() = SharedEnum.ReturnCode.NG Then
                    mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                    ' Switches to the speed tab first so that the Focus call below targets a box
                    ' on the visible page.
                    Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                    ' When several presets fail, each Focus call moves the caret again, so focus
                    ' ends on the last failing preset's box.
                    TxtDsd1DecelerationTimeX.Focus()
                    result = SharedEnum.ReturnCode.NG
                End If

                ' Preset 2 starts. Until the first Calculate below returns, calc still holds
                ' AccelerationRate, AccelerationIncrease and StartSpeed from preset 1, because
                ' only the times, mode, drive speed and seeded start speed are replaced here.
                .AccelerationTime = SetNullToZero(TxtDsd2AccelerationTimeX.Text)    '立上時間
                .DecelerationTime = SetNullToZero(TxtDsd2DecelerationTimeX.Text)    '立下時間
                MyCmbitem = CmbDsd2ModeX.SelectedItem
                .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                .DriveSpeed = SetNullToZero(TxtDsd2DriveSpeedX.Text)                '駆動速度
                Select Case MyCmbitem.Id
                    Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                        .StartSpeed = SetNullToZero(TxtDsd2DriveSpeedX.Text)            '駆動速度
                    Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                        .StartSpeed = SetNullToZero(TxtDsd2StartSpeedX.Text)            '開始速度
                End Select

                '加速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                ' Same sequence as preset 1. This is the call that runs while AccelerationRate and
                ' AccelerationIncrease still carry preset 1's values.
                mDsd2AccelerationRateX = .Calculate()
                .AccelerationRate = mDsd2AccelerationRateX
                '減速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                ' As in preset 1, the deceleration rate is stored only in the form field.
                mDsd2DecelerationRateX = .Calculate()
                '加速度変化量
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                mDsd2AccelerationIncreaseX = .Calculate()
                .AccelerationIncrease = mDsd2AccelerationIncreaseX
                '開始速度
                .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                ' The recalculated start speed overwrites the value seeded by the Select Case
                ' above.
                mDsd2StartSpeedX = .Calculate()
                .StartSpeed = mDsd2StartSpeedX
                '立上時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                mDsd2AccelerationTimeX = .Calculate()
                ' Constant mode leaves the acceleration-time box as typed, whatever Calculate
                ' returned.
                If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then
                    If Int32.Parse(TxtDsd2AccelerationTimeX.Text.Replace(",", "")) <> mDsd2AccelerationTimeX Then
                        SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode2DsdTimeMsgX & LabelSpdSpeed2AccelerationTime.Text, mDsd2AccelerationTimeX.ToString() & "ms"))
                        TxtDsd2AccelerationTimeX.Text = mDsd2AccelerationTimeX.ToString("#,##0")
                    End If
                End If

                '立下時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                mDsd2DecelerationTimeX = .Calculate()
                ' For presets 2 to 4 on X the deceleration time is compared only in Trapezoid3
                ' mode and only with a non-empty box; in any other mode the field is updated but
                ' the box is left alone.
                If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                    If TxtDsd2DecelerationTimeX.Text <> "" Then
                        If Int32.Parse(TxtDsd2DecelerationTimeX.Text.Replace(",", "")) <> mDsd2DecelerationTimeX Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode2DsdTimeMsgX & LabelSpdSpeed2DecelerationTime.Text, mDsd2DecelerationTimeX.ToString() & "ms"))
                            TxtDsd2DecelerationTimeX.Text = mDsd2DecelerationTimeX.ToString("#,##0")
                        End If
                    End If
                End If
                '速度計算モード
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                ' Any SharedEnum.ReturnCode.NG from this check marks the whole call NG, but later presets
                ' are still calculated and may rewrite their boxes.
                If .Calculate = SharedEnum.ReturnCode.NG Then
                    ' Same NG handling as preset 1, with focus going to preset 2's deceleration
                    ' box.
                    mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                    Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                    TxtDsd2DecelerationTimeX.Focus()
                    result = SharedEnum.ReturnCode.NG
                End If

                ' Preset 3 uses the same load-then-calculate order as presets 1 and 2, with its
                ' own boxes and combo.
                .AccelerationTime = SetNullToZero(TxtDsd3AccelerationTimeX.Text)    '立上時間
                .DecelerationTime = SetNullToZero(TxtDsd3DecelerationTimeX.Text)    '立下時間
                MyCmbitem = CmbDsd3ModeX.SelectedItem
                .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                .DriveSpeed = SetNullToZero(TxtDsd3DriveSpeedX.Text)                '駆動速度
                ' As before, a mode Id outside the six listed leaves StartSpeed at the value
                ' computed for preset 2.
                Select Case MyCmbitem.Id
                    Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                        .StartSpeed = SetNullToZero(TxtDsd3DriveSpeedX.Text)            '駆動速度
                    Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                        .StartSpeed = SetNullToZero(TxtDsd3StartSpeedX.Text)            '開始速度
                End Select
                '加速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                mDsd3AccelerationRateX = .Calculate()
                .AccelerationRate = mDsd3AccelerationRateX
                '減速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                mDsd3DecelerationRateX = .Calculate()
                '加速度変化量
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                mDsd3AccelerationIncreaseX = .Calculate()
                .AccelerationIncrease = mDsd3AccelerationIncreaseX
                '開始速度
                .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                ' Calculate written without parentheses is the same call as Calculate().
                mDsd3StartSpeedX = .Calculate
                .StartSpeed = mDsd3StartSpeedX
                '立上時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                mDsd3AccelerationTimeX = .Calculate()
                If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then

                    If Int32.Parse(TxtDsd3AccelerationTimeX.Text.Replace(",", "")) <> mDsd3AccelerationTimeX Then
                        SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode3DsdTimeMsgX & LabelSpdSpeed3AccelerationTime.Text, mDsd3AccelerationTimeX.ToString() & "ms"))
                        TxtDsd3AccelerationTimeX.Text = mDsd3AccelerationTimeX.ToString("#,##0")
                    End If

                End If

                '立下時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                mDsd3DecelerationTimeX = .Calculate()
                ' Trapezoid3 only, with the same empty-text guard as preset 2.
                If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                    If TxtDsd3DecelerationTimeX.Text <> "" Then
                        If Int32.Parse(TxtDsd3DecelerationTimeX.Text.Replace(",", "")) <> mDsd3DecelerationTimeX Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode3DsdTimeMsgX & LabelSpdSpeed3DecelerationTime.Text, mDsd3DecelerationTimeX.ToString() & "ms"))
                            TxtDsd3DecelerationTimeX.Text = mDsd3DecelerationTimeX.ToString("#,##0")
                        End If
                    End If
                End If

                '速度計算モード
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                If .Calculate = SharedEnum.ReturnCode.NG Then
                    mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                    Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                    ' Focus goes to preset 3's deceleration box.
                    TxtDsd3DecelerationTimeX.Focus()
                    result = SharedEnum.ReturnCode.NG
                End If

                ' Preset 4 loads StartSpeed from its own start-speed box before the mode is read,
                ' so for a mode Id outside the six listed this value remains, instead of one
                ' carried over from preset 3.
                .StartSpeed = SetNullToZero(TxtDsd4StartSpeedX.Text)                '開始速度
                .AccelerationTime = SetNullToZero(TxtDsd4AccelerationTimeX.Text)    '立上時間
                .DecelerationTime = SetNullToZero(TxtDsd4DecelerationTimeX.Text)    '立下時間
                MyCmbitem = CmbDsd4ModeX.SelectedItem
                .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                .DriveSpeed = SetNullToZero(TxtDsd4DriveSpeedX.Text)                '駆動速度
                ' For the six listed modes this Select Case overwrites the StartSpeed assigned at
                ' the top of the block.
                Select Case MyCmbitem.Id
                    Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                        .StartSpeed = SetNullToZero(TxtDsd4DriveSpeedX.Text)            '駆動速度
                    Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                        .StartSpeed = SetNullToZero(TxtDsd4StartSpeedX.Text)            '開始速度
                End Select

                '加速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                mDsd4AccelerationRateX = .Calculate()
                .AccelerationRate = mDsd4AccelerationRateX
                '減速度変化
                .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                mDsd4DecelerationRateX = .Calculate()
                '加速度変化量
                .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                mDsd4AccelerationIncreaseX = .Calculate()
                .AccelerationIncrease = mDsd4AccelerationIncreaseX
                '開始速度
                .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                mDsd4StartSpeedX = .Calculate
                .StartSpeed = mDsd4StartSpeedX
                '立上時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                mDsd4AccelerationTimeX = .Calculate()
                If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then

                    ' Same comma-stripping comparison; a calculated value of 900 with box text
                    ' "1,000" would queue a "900ms" message and leave "900" in the box.
                    If Int32.Parse(TxtDsd4AccelerationTimeX.Text.Replace(",", "")) <> mDsd4AccelerationTimeX Then
                        SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode4DsdTimeMsgX & LabelSpdSpeed4AccelerationTime.Text, mDsd4AccelerationTimeX.ToString() & "ms"))
                        TxtDsd4AccelerationTimeX.Text = mDsd4AccelerationTimeX.ToString("#,##0")
                    End If

                End If

                '立下時間
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                mDsd4DecelerationTimeX = .Calculate()
                ' Trapezoid3 only, guarded by the empty-text test like presets 2 and 3.
                If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                    If TxtDsd4DecelerationTimeX.Text <> "" Then
                        If Int32.Parse(TxtDsd4DecelerationTimeX.Text.Replace(",", "")) <> mDsd4DecelerationTimeX Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode4DsdTimeMsgX & LabelSpdSpeed4DecelerationTime.Text, mDsd4DecelerationTimeX.ToString() & "ms"))
                            TxtDsd4DecelerationTimeX.Text = mDsd4DecelerationTimeX.ToString("#,##0")
                        End If
                    End If
                End If

                '速度計算モード
                .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                If .Calculate = SharedEnum.ReturnCode.NG Then
                    mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                    Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                    ' Focus goes to preset 4's X deceleration box.
                    TxtDsd4DecelerationTimeX.Focus()
                    result = SharedEnum.ReturnCode.NG
                End If

                ' The Y presets run only in two-axis mode. Otherwise their fields and boxes are
                ' not touched, and the result reflects the X presets alone. The calculator enters
                ' this block still holding preset 4's X values.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    .AccelerationTime = SetNullToZero(TxtDsd1AccelerationTimeY.Text)    '立上時間
                    .DecelerationTime = SetNullToZero(TxtDsd1DecelerationTimeY.Text)    '立下時間
                    MyCmbitem = CmbDsd1ModeY.SelectedItem
                    ' The Y presets follow the same order as the X presets, reading from the Y
                    ' controls and storing into the Y fields.
                    .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                    .DriveSpeed = SetNullToZero(TxtDsd1DriveSpeedY.Text)                '駆動速度
                    Select Case MyCmbitem.Id
                        Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                            .StartSpeed = SetNullToZero(TxtDsd1DriveSpeedY.Text)            '駆動速度
                        Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                            .StartSpeed = SetNullToZero(TxtDsd1StartSpeedY.Text)            '開始速度
                    End Select
                    '加速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                    mDsd1AccelerationRateY = .Calculate()
                    .AccelerationRate = mDsd1AccelerationRateY
                    '減速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                    mDsd1DecelerationRateY = .Calculate()
                    '加速度変化量
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                    mDsd1AccelerationIncreaseY = .Calculate()
                    .AccelerationIncrease = mDsd1AccelerationIncreaseY
                    '開始速度
                    .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                    mDsd1startSpeedY = .Calculate
                    .StartSpeed = mDsd1startSpeedY
                    '立上時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                    mDsd1AccelerationTimeY = .Calculate()
                    If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then
                        If Int32.Parse(TxtDsd1AccelerationTimeY.Text.Replace(",", "")) <> mDsd1AccelerationTimeY Then
                            ' The message prefix comes from the Y entries of the name table, but
                            ' the label caption is the same LabelSpdSpeed1AccelerationTime caption
                            ' used for X.
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode1DsdTimeMsgY & LabelSpdSpeed1AccelerationTime.Text, mDsd1AccelerationTimeY.ToString() & "ms"))
                            TxtDsd1AccelerationTimeY.Text = mDsd1AccelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '立下時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                    mDsd1DecelerationTimeY = .Calculate()
                    ' For the Y presets the deceleration time is compared only in Trapezoid3 mode.
                    If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                        ' Unlike the X presets, no empty-text test comes before this parse, so in
                        ' Trapezoid3 mode the box must hold integer text or the exception reaches
                        ' the Catch.
                        If Int32.Parse(TxtDsd1DecelerationTimeY.Text.Replace(",", "")) <> mDsd1DecelerationTimeY Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode1DsdTimeMsgY & LabelSpdSpeed1DecelerationTime.Text, mDsd1DecelerationTimeY.ToString() & "ms"))
                            TxtDsd1DecelerationTimeY.Text = mDsd1DecelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '速度計算モード
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                    If .Calculate = SharedEnum.ReturnCode.NG Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                        Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                        ' Focus goes to preset 1's Y deceleration box; the Y presets share the
                        ' speed tab with the X presets.
                        TxtDsd1DecelerationTimeY.Focus()
                        result = SharedEnum.ReturnCode.NG
                    End If

                    ' Preset 2 on Y begins. The calculator still holds preset 1 Y's computed rates
                    ' and start speed until the first Calculate below.
                    .AccelerationTime = SetNullToZero(TxtDsd2AccelerationTimeY.Text)    '立上時間
                    .DecelerationTime = SetNullToZero(TxtDsd2DecelerationTimeY.Text)    '立下時間
                    MyCmbitem = CmbDsd2ModeY.SelectedItem
                    .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                    .DriveSpeed = SetNullToZero(TxtDsd2DriveSpeedY.Text)                '駆動速度
                    Select Case MyCmbitem.Id
                        Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                            .StartSpeed = SetNullToZero(TxtDsd2DriveSpeedY.Text)            '駆動速度
                        Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                            .StartSpeed = SetNullToZero(TxtDsd2StartSpeedY.Text)            '開始速度
                    End Select

                    '加速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                    mDsd2AccelerationRateY = .Calculate()
                    .AccelerationRate = mDsd2AccelerationRateY
                    '減速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                    mDsd2DecelerationRateY = .Calculate()
                    '加速度変化量
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                    mDsd2AccelerationIncreaseY = .Calculate()
                    .AccelerationIncrease = mDsd2AccelerationIncreaseY
                    '開始速度
                    .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                    mDsd2StartSpeedY = .Calculate
                    .StartSpeed = mDsd2StartSpeedY
                    '立上時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                    mDsd2AccelerationTimeY = .Calculate()
                    If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then
                        If Int32.Parse(TxtDsd2AccelerationTimeY.Text.Replace(",", "")) <> mDsd2AccelerationTimeY Then
                            ' Built the same way as the X messages, with the Y table entry for
                            ' preset 2.
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode2DsdTimeMsgY & LabelSpdSpeed2AccelerationTime.Text, mDsd2AccelerationTimeY.ToString() & "ms"))
                            TxtDsd2AccelerationTimeY.Text = mDsd2AccelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '立下時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                    mDsd2DecelerationTimeY = .Calculate()
                    ' Trapezoid3 only, with no empty-text test, as in preset 1 on Y.
                    If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                        If Int32.Parse(TxtDsd2DecelerationTimeY.Text.Replace(",", "")) <> mDsd2DecelerationTimeY Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode2DsdTimeMsgY & LabelSpdSpeed2DecelerationTime.Text, mDsd2DecelerationTimeY.ToString() & "ms"))
                            TxtDsd2DecelerationTimeY.Text = mDsd2DecelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '速度計算モード
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                    If .Calculate = SharedEnum.ReturnCode.NG Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                        Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                        ' Focus goes to preset 2's Y deceleration box.
                        TxtDsd2DecelerationTimeY.Focus()
                        result = SharedEnum.ReturnCode.NG
                    End If

                    ' Preset 3 on Y uses the same load and calculate sequence.
                    .AccelerationTime = SetNullToZero(TxtDsd3AccelerationTimeY.Text)    '立上時間
                    .DecelerationTime = SetNullToZero(TxtDsd3DecelerationTimeY.Text)    '立下時間
                    MyCmbitem = CmbDsd3ModeY.SelectedItem
                    .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                    .DriveSpeed = SetNullToZero(TxtDsd3DriveSpeedY.Text)                '駆動速度
                    Select Case MyCmbitem.Id
                        Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                            .StartSpeed = SetNullToZero(TxtDsd3DriveSpeedY.Text)            '駆動速度
                        Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                            ' Trapezoid2, Trapezoid3 and SCurve2 read the separate start-speed
                            ' box; the other three listed modes reuse the drive speed.
                            .StartSpeed = SetNullToZero(TxtDsd3StartSpeedY.Text)            '開始速度
                    End Select
                    '加速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                    mDsd3AccelerationRateY = .Calculate()
                    .AccelerationRate = mDsd3AccelerationRateY
                    '減速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                    mDsd3DecelerationRateY = .Calculate()
                    '加速度変化量
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                    mDsd3AccelerationIncreaseY = .Calculate()
                    .AccelerationIncrease = mDsd3AccelerationIncreaseY
                    '開始速度
                    .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                    mDsd3StartSpeedY = .Calculate
                    .StartSpeed = mDsd3StartSpeedY
                    '立上時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                    mDsd3AccelerationTimeY = .Calculate()
                    If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then
                        If Int32.Parse(TxtDsd3AccelerationTimeY.Text.Replace(",", "")) <> mDsd3AccelerationTimeY Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode3DsdTimeMsgY & LabelSpdSpeed3AccelerationTime.Text, mDsd3AccelerationTimeY.ToString() & "ms"))
                            TxtDsd3AccelerationTimeY.Text = mDsd3AccelerationTimeY.ToString("#,##0")
                        End If
                    End If


                    '立下時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                    mDsd3DecelerationTimeY = .Calculate()
                    If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                        ' In Trapezoid3 mode this box must parse as an integer after commas are
                        ' removed.
                        If Int32.Parse(TxtDsd3DecelerationTimeY.Text.Replace(",", "")) <> mDsd3DecelerationTimeY Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode3DsdTimeMsgY & LabelSpdSpeed3DecelerationTime.Text, mDsd3DecelerationTimeY.ToString() & "ms"))
                            TxtDsd3DecelerationTimeY.Text = mDsd3DecelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '速度計算モード
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                    If .Calculate = SharedEnum.ReturnCode.NG Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                        Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                        ' Focus goes to preset 3's Y deceleration box.
                        TxtDsd3DecelerationTimeY.Focus()
                        result = SharedEnum.ReturnCode.NG
                    End If

                    ' As with preset 4 on X, the start speed is loaded first so that an unlisted
                    ' mode Id does not inherit preset 3's value.
                    .StartSpeed = SetNullToZero(TxtDsd4StartSpeedY.Text)                '開始速度
                    .AccelerationTime = SetNullToZero(TxtDsd4AccelerationTimeY.Text)    '立上時間
                    .DecelerationTime = SetNullToZero(TxtDsd4DecelerationTimeY.Text)    '立下時間
                    MyCmbitem = CmbDsd4ModeY.SelectedItem
                    .CalculateSpeedMode = MyCmbitem.Id                                  '速度設定モード
                    .DriveSpeed = SetNullToZero(TxtDsd4DriveSpeedY.Text)                '駆動速度
                    Select Case MyCmbitem.Id
                        Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                            .StartSpeed = SetNullToZero(TxtDsd4DriveSpeedY.Text)            '駆動速度
                        Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3, SharedEnum.SpeedMode.SCurve2
                            .StartSpeed = SetNullToZero(TxtDsd4StartSpeedY.Text)            '開始速度
                    End Select
                    '加速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationRate
                    mDsd4AccelerationRateY = .Calculate()
                    .AccelerationRate = mDsd4AccelerationRateY
                    '減速度変化
                    .CalculateMode = SharedEnum.CalculateSpeed.DecelerationRate
                    mDsd4DecelerationRateY = .Calculate()
                    '加速度変化量
                    .CalculateMode = SharedEnum.CalculateSpeed.AccelerationIncrease
                    mDsd4AccelerationIncreaseY = .Calculate()
                    .AccelerationIncrease = mDsd4AccelerationIncreaseY
                    '開始速度
                    .CalculateMode = SharedEnum.CalculateSpeed.StartSpeed
                    mDsd4StartSpeedY = .Calculate
                    .StartSpeed = mDsd4StartSpeedY
                    '立上時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckAccelerationTime
                    mDsd4AccelerationTimeY = .Calculate()
                    If .CalculateSpeedMode <> SharedEnum.SpeedMode.Constant Then
                        ' Skipped for Constant, as in every other preset.
                        If Int32.Parse(TxtDsd4AccelerationTimeY.Text.Replace(",", "")) <> mDsd4AccelerationTimeY Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode4DsdTimeMsgY & LabelSpdSpeed4AccelerationTime.Text, mDsd4AccelerationTimeY.ToString() & "ms"))
                            TxtDsd4AccelerationTimeY.Text = mDsd4AccelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '立下時間
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationTime
                    mDsd4DecelerationTimeY = .Calculate()
                    If .CalculateSpeedMode = SharedEnum.SpeedMode.Trapezoid3 Then
                        ' Trapezoid3 only, with no empty-text test before the parse.
                        If Int32.Parse(TxtDsd4DecelerationTimeY.Text.Replace(",", "")) <> mDsd4DecelerationTimeY Then
                            SetCalculateInformation(mMessage.GetMessage(SharedEnum.InputStatus.RoundNumber, PoPUpJpnEngNameTable.ConfigSpeedMode4DsdTimeMsgY & LabelSpdSpeed4DecelerationTime.Text, mDsd4DecelerationTimeY.ToString() & "ms"))
                            TxtDsd4DecelerationTimeY.Text = mDsd4DecelerationTimeY.ToString("#,##0")
                        End If
                    End If

                    '速度計算モード
                    .CalculateMode = SharedEnum.CalculateSpeed.CheckDecelerationRate
                    If .Calculate = SharedEnum.ReturnCode.NG Then
                        mMessage.ShowMessageBox(SharedEnum.InputStatus.SmallDecelTime, "", "")
                        Me.TabConfig.SelectedIndex = ConfigTab.SPEED
                        ' Focus goes to preset 4's Y deceleration box, the last possible focus
                        ' target in this method.
                        TxtDsd4DecelerationTimeY.Focus()
                        result = SharedEnum.ReturnCode.NG
                    End If
                End If

            End With
        Catch ex As Exception
            ' Writes the exception message followed by the name of the running method, which is
            ' SetSpeedValues.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            ' A bare Throw rethrows with the original stack trace, so the caller gets the
            ' exception instead of a return value.
            Throw
        End Try
        ' Reached only when no exception was thrown; 0 means every preset that ran passed the
        ' deceleration-rate check.
        Return result
    End Function


End Class
