' Restores the jog window's buttons from saved state, sets the run/edit mode check boxes, shows
' configuration values, fills the axis combo boxes from the program grid, and opens CSV program
' files. JogStatus_SpeedSelectButtonInfo_ResetSave writes default values into the *_SaveInfo
' arrays. JogStatus_ButtonInfoReturn later copies those arrays onto the PFrmJogStatus controls.
' Both work under the ready_ButtonInfo lock. A file load runs from FileOpen to OpenFile, which
' reads the lines and hands them to the configuration and program readers. For Mode 1 the grid
' cell status and axis combo boxes are then rebuilt, and DispSetConfigurationData runs last.
' gExecMode decides throughout whether the Y-axis parts take part.
Imports System.IO


Partial Public Class FrmProgram
    Inherits Form

#Region "Log in管理"
#Region "各種操作ボタン有効/無効復帰"
#Region "JOG操作復帰"
    ''' <summary>
    ''' JOG WINDOW OPEN_時の情報復帰
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub JogStatus_SpeedSelectButtonInfo_ResetSave()
        ' An exception stops the remaining writes and is caught with no further action, so callers
        ' get no sign that only some entries were reset.
        Try
            '-----------------------------------------------------------------------------------------
            SyncLock ready_ButtonInfo
                ' Index 0 carries the speed pattern, not a button. Pattern 1 pairs with entry 1
                ' being the only checked, gold entry, while entries 2 to 5 become unchecked with
                ' the control colour. Entry 6, the edit button read back by
                ' JogStatus_ButtonInfoReturn, is not touched here and keeps whatever was last
                ' saved there.
                SpeedSelect_SaveInfo(0).StrSpeedPattern = 1
                SpeedSelect_SaveInfo(1).StrChecked = True
                SpeedSelect_SaveInfo(1).StrEnabled = True
                SpeedSelect_SaveInfo(1).StrBackColor = Color.Gold
                SpeedSelect_SaveInfo(2).StrChecked = False
                SpeedSelect_SaveInfo(2).StrEnabled = True
                SpeedSelect_SaveInfo(2).StrBackColor = SystemColors.Control
                SpeedSelect_SaveInfo(3).StrChecked = False
                SpeedSelect_SaveInfo(3).StrEnabled = True
                SpeedSelect_SaveInfo(3).StrBackColor = SystemColors.Control
                SpeedSelect_SaveInfo(4).StrChecked = False
                SpeedSelect_SaveInfo(4).StrEnabled = True
                SpeedSelect_SaveInfo(4).StrBackColor = SystemColors.Control
                SpeedSelect_SaveInfo(5).StrChecked = False
                SpeedSelect_SaveInfo(5).StrEnabled = True
                SpeedSelect_SaveInfo(5).StrBackColor = SystemColors.Control
                ''----JOG MOTOR FREE_X-----------------------------------------------------------------------------
                Jog_MotorFree_SaveInfo(1).StrJogMotorFreeActiveX = False
                ' Entry 1 is the X axis and entry 2 the Y axis. Both motor-free flags are cleared
                ' and both check boxes are left enabled whatever gExecMode is.
                Jog_MotorFree_SaveInfo(1).StrEnabled = True
                Jog_MotorFree_SaveInfo(1).StrBackColor = SystemColors.Control
                '-----JOG MOTOR FREE_Y----------------------------------------------------------------------------
                Jog_MotorFree_SaveInfo(2).StrJogMotorFreeActiveY = False
                Jog_MotorFree_SaveInfo(2).StrEnabled = True
                Jog_MotorFree_SaveInfo(2).StrBackColor = SystemColors.Control
            End SyncLock
            '-----------------------------------------------------------------------------------------
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' JOG WINDOW CLOSE_時の情報復帰
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub JogStatus_ButtonInfoReturn()
        ' Every assignment copies a saved entry onto a PFrmJogStatus control. The copies run under
        ' the same lock as the reset, so a reset cannot interleave with a restore. An exception
        ' stops the copying part-way and is caught silently, leaving the later controls unchanged.
        Try

            '-----------------------------------------------------------------------------------------
            SyncLock ready_ButtonInfo
                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：Jogスピード選択情報復帰
                ''--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.BtnJogRevolutionLeft.Enabled = True '           【逆転】ﾎﾞﾀﾝ         --(M50)
                ' The direction and position-setting controls are enabled outright instead of
                ' being read from saved info.
                PFrmJogStatus.BtnJogRevolutionRight.Enabled = True '          【正転】ﾎﾞﾀﾝ         --(M51)
                PFrmJogStatus.BtnJogPositionSetting.Enabled = True '          【位置制御】ﾎﾞﾀﾝ     -------------
                PFrmJogStatus.ChkJogPositionX.Enabled = True
                ' The Y position check box is enabled only in two-axis mode. In other modes its
                ' Enabled state is left as it already was.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then PFrmJogStatus.ChkJogPositionY.Enabled = True
                PFrmJogStatus.CmbDestination.Enabled = True
                ' The preset arrays use index 1 for X and index 2 for Y; index 0 is not read.
                PFrmJogStatus.TxtJogPresetX.Enabled = Jog_Preset_Position_SaveInfo(1).StrEnabled
                PFrmJogStatus.TxtJogPresetX.BackColor() = Jog_Preset_Position_SaveInfo(1).StrBackColor
                PFrmJogStatus.TxtJogPresetY.Enabled = Jog_Preset_Position_SaveInfo(2).StrEnabled
                PFrmJogStatus.TxtJogPresetY.BackColor() = Jog_Preset_Position_SaveInfo(2).StrBackColor
                ''------
                PFrmJogStatus.mSpeedPattern = SpeedSelect_SaveInfo(0).StrSpeedPattern
                ' Check boxes 1 to 5 map to SpeedSelect_SaveInfo entries 1 to 5, after index 0 has
                ' set mSpeedPattern. In WinForms, setting Checked to a different value raises the
                ' box's CheckedChanged event.
                PFrmJogStatus.ChkSpeedSelect1.Checked = SpeedSelect_SaveInfo(1).StrChecked
                PFrmJogStatus.ChkSpeedSelect1.Enabled = SpeedSelect_SaveInfo(1).StrEnabled
                PFrmJogStatus.ChkSpeedSelect1.BackColor = SpeedSelect_SaveInfo(1).StrBackColor

                PFrmJogStatus.ChkSpeedSelect2.Checked = SpeedSelect_SaveInfo(2).StrChecked
                PFrmJogStatus.ChkSpeedSelect2.Enabled = SpeedSelect_SaveInfo(2).StrEnabled
                PFrmJogStatus.ChkSpeedSelect2.BackColor = SpeedSelect_SaveInfo(2).StrBackColor

                PFrmJogStatus.ChkSpeedSelect3.Checked = SpeedSelect_SaveInfo(3).StrChecked
                PFrmJogStatus.ChkSpeedSelect3.Enabled = SpeedSelect_SaveInfo(3).StrEnabled
                PFrmJogStatus.ChkSpeedSelect3.BackColor() = SpeedSelect_SaveInfo(3).StrBackColor
                PFrmJogStatus.ChkSpeedSelect4.Checked = SpeedSelect_SaveInfo(4).StrChecked
                PFrmJogStatus.ChkSpeedSelect4.Enabled = SpeedSelect_SaveInfo(4).StrEnabled
                PFrmJogStatus.ChkSpeedSelect4.BackColor = SpeedSelect_SaveInfo(4).StrBackColor
                PFrmJogStatus.ChkSpeedSelect5.Checked = SpeedSelect_SaveInfo(5).StrChecked
                PFrmJogStatus.ChkSpeedSelect5.Enabled = SpeedSelect_SaveInfo(5).StrEnabled
                PFrmJogStatus.ChkSpeedSelect5.BackColor = SpeedSelect_SaveInfo(5).StrBackColor
                ' Index 6 holds the edit button, which only has Enabled and BackColor restored.
                PFrmJogStatus.BtnSpeedSelectEdit.Enabled = SpeedSelect_SaveInfo(6).StrEnabled
                PFrmJogStatus.BtnSpeedSelectEdit.BackColor = SpeedSelect_SaveInfo(6).StrBackColor
                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：Jog位置カウンタクリア情報復帰
                ''--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.BtnPositionClear.Enabled = LogicLocationCounterPositionClear_SaveInfo.StrEnabled
                ' The position-clear button is backed by a single saved record rather than an
                ' indexed array.
                PFrmJogStatus.BtnPositionClear.BackColor = LogicLocationCounterPositionClear_SaveInfo.StrBackColor

                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：原点サーチオプション情報復帰
                ''--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.mHomeSearchActiveX = HomeSearch_SaveInfo(1).StrHomeSearchActiveX '(L2020)
                ' Entries 1 and 2 hold the X and Y options. Each axis flag is copied into the
                ' form's own field before the check box's Checked, Enabled and BackColor are set.
                PFrmJogStatus.ChkHomeSearchX.Checked = HomeSearch_SaveInfo(1).StrChecked
                PFrmJogStatus.ChkHomeSearchX.Enabled = HomeSearch_SaveInfo(1).StrEnabled
                PFrmJogStatus.ChkHomeSearchX.BackColor = HomeSearch_SaveInfo(1).StrBackColor
                PFrmJogStatus.mHomeSearchActiveY = HomeSearch_SaveInfo(2).StrHomeSearchActiveY '(L2010)
                PFrmJogStatus.ChkHomeSearchY.Checked = HomeSearch_SaveInfo(2).StrChecked
                PFrmJogStatus.ChkHomeSearchY.Enabled = HomeSearch_SaveInfo(2).StrEnabled
                PFrmJogStatus.ChkHomeSearchY.BackColor = HomeSearch_SaveInfo(2).StrBackColor

                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：原点サーチ実行情報復帰
                ''--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.BtnHomeSearchRun.Enabled = HomeSearch_SaveInfo(3).StrEnabled '               【原点ｻｰﾁ実行】ﾎﾞﾀﾝ     -------------"C03"
                ' Entries 3 and 4 of the same HomeSearch array hold the run and stop command
                ' buttons. The array therefore mixes option check boxes (1 and 2) with command
                ' buttons (3 and 4).
                PFrmJogStatus.BtnHomeSearchRun.BackColor = HomeSearch_SaveInfo(3).StrBackColor
                PFrmJogStatus.BtnHomeSearchStop.Enabled = HomeSearch_SaveInfo(4).StrEnabled '         【原点ｻｰﾁ中止】ﾎﾞﾀﾝ     -------------'C20"
                PFrmJogStatus.BtnHomeSearchStop.BackColor = HomeSearch_SaveInfo(4).StrBackColor
                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：ドライブモード設定情報復帰
                ''--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.mJogMode = Jog_DriveMode_SaveInfo(0).StrJogMode
                ' Index 0 was just copied into mJogMode. Entries 1 to 3 map to the scan,
                ' continuous and preset check boxes in that order.
                PFrmJogStatus.ChkJogScan.Checked = Jog_DriveMode_SaveInfo(1).StrChecked
                PFrmJogStatus.ChkJogScan.Enabled = Jog_DriveMode_SaveInfo(1).StrEnabled
                PFrmJogStatus.ChkJogScan.BackColor = Jog_DriveMode_SaveInfo(1).StrBackColor
                PFrmJogStatus.ChkJogContinuous.Checked = Jog_DriveMode_SaveInfo(2).StrChecked
                PFrmJogStatus.ChkJogContinuous.Enabled = Jog_DriveMode_SaveInfo(2).StrEnabled
                PFrmJogStatus.ChkJogContinuous.BackColor = Jog_DriveMode_SaveInfo(2).StrBackColor
                PFrmJogStatus.ChkJogPreset.Checked = Jog_DriveMode_SaveInfo(3).StrChecked
                PFrmJogStatus.ChkJogPreset.Enabled = Jog_DriveMode_SaveInfo(3).StrEnabled
                PFrmJogStatus.ChkJogPreset.BackColor = Jog_DriveMode_SaveInfo(3).StrBackColor

                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：ドライブ開始情報復帰
                ''--------------------------------------------------------------------------------------------------------

                PFrmJogStatus.BtnJogUpperLeft.Enabled = Jog_DriveStart_SaveInfo(1).StrEnabled
                ' Entries 1 to 8 go clockwise from the upper-left button: upper-left, upper,
                ' upper-right, right, lower-right, lower, lower-left and left.
                PFrmJogStatus.BtnJogUpperLeft.BackColor = Jog_DriveStart_SaveInfo(1).StrBackColor

                PFrmJogStatus.BtnJogUpper.Enabled = Jog_DriveStart_SaveInfo(2).StrEnabled
                PFrmJogStatus.BtnJogUpper.BackColor = Jog_DriveStart_SaveInfo(2).StrBackColor

                PFrmJogStatus.BtnJogUpperRight.Enabled = Jog_DriveStart_SaveInfo(3).StrEnabled
                PFrmJogStatus.BtnJogUpperRight.BackColor = Jog_DriveStart_SaveInfo(3).StrBackColor

                PFrmJogStatus.BtnJogRight.Enabled = Jog_DriveStart_SaveInfo(4).StrEnabled
                PFrmJogStatus.BtnJogRight.BackColor = Jog_DriveStart_SaveInfo(4).StrBackColor

                PFrmJogStatus.BtnJogLowerRight.Enabled = Jog_DriveStart_SaveInfo(5).StrEnabled
                PFrmJogStatus.BtnJogLowerRight.BackColor = Jog_DriveStart_SaveInfo(5).StrBackColor

                PFrmJogStatus.BtnJogLower.Enabled = Jog_DriveStart_SaveInfo(6).StrEnabled
                PFrmJogStatus.BtnJogLower.BackColor = Jog_DriveStart_SaveInfo(6).StrBackColor

                PFrmJogStatus.BtnJogLowerLeft.Enabled = Jog_DriveStart_SaveInfo(7).StrEnabled
                PFrmJogStatus.BtnJogLowerLeft.BackColor = Jog_DriveStart_SaveInfo(7).StrBackColor

                PFrmJogStatus.BtnJogLeft.Enabled = Jog_DriveStart_SaveInfo(8).StrEnabled
                PFrmJogStatus.BtnJogLeft.BackColor = Jog_DriveStart_SaveInfo(8).StrBackColor

                ''--------------------------------------------------------------------------------------------------------
                ''【用途】：ドライブ停止情報復帰
                ''--------------------------------------------------------------------------------------------------------

                PFrmJogStatus.BtnJogStopX.Enabled = Jog_DriveStop_SaveInfo(1).StrEnabled
                ' Stop entries are 1 for X, 2 for Y and 3 for both axes together.
                PFrmJogStatus.BtnJogStopX.BackColor = Jog_DriveStop_SaveInfo(1).StrBackColor

                PFrmJogStatus.BtnJogStopY.Enabled = Jog_DriveStop_SaveInfo(2).StrEnabled
                PFrmJogStatus.BtnJogStopY.BackColor = Jog_DriveStop_SaveInfo(2).StrBackColor

                PFrmJogStatus.BtnJogStopXY.Enabled = Jog_DriveStop_SaveInfo(3).StrEnabled
                PFrmJogStatus.BtnJogStopXY.BackColor = Jog_DriveStop_SaveInfo(3).StrBackColor

                '--------------------------------------------------------------------------------------------------------
                '【用途】：絶対座標位置指定設定情報復帰
                '--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.BtnJogAbsPositionSetX.Enabled = Jog_ABS_PositionSet_SaveInfo(1).StrEnabled
                ' The absolute-position entries follow the same order as the stop buttons: 1 for
                ' X, 2 for Y, 3 for XY.
                PFrmJogStatus.BtnJogAbsPositionSetX.BackColor = Jog_ABS_PositionSet_SaveInfo(1).StrBackColor

                PFrmJogStatus.BtnJogAbsPositionSetY.Enabled = Jog_ABS_PositionSet_SaveInfo(2).StrEnabled
                PFrmJogStatus.BtnJogAbsPositionSetY.BackColor = Jog_ABS_PositionSet_SaveInfo(2).StrBackColor

                PFrmJogStatus.BtnJogAbsPositionSetXY.Enabled = Jog_ABS_PositionSet_SaveInfo(3).StrEnabled
                PFrmJogStatus.BtnJogAbsPositionSetXY.BackColor = Jog_ABS_PositionSet_SaveInfo(3).StrBackColor

                '--------------------------------------------------------------------------------------------------------
                '【用途】：パルス分割有効設定情報復帰(L2090)
                '--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.mJogSplitPulseActiveX = Jog_SplitPulse_SaveInfo(1).StrJogSplitPulseActiveX
                ' For the split-pulse check boxes only the form field, Enabled and BackColor are
                ' restored; their Checked property is not set here.
                PFrmJogStatus.ChkJogSplutPulseX.Enabled = Jog_SplitPulse_SaveInfo(1).StrEnabled
                PFrmJogStatus.ChkJogSplutPulseX.BackColor = Jog_SplitPulse_SaveInfo(1).StrBackColor

                PFrmJogStatus.mJogSplitPulseActiveY = Jog_SplitPulse_SaveInfo(2).StrJogSplitPulseActiveY
                PFrmJogStatus.ChkJogSplutPulseY.Enabled = Jog_SplitPulse_SaveInfo(2).StrEnabled
                PFrmJogStatus.ChkJogSplutPulseY.BackColor = Jog_SplitPulse_SaveInfo(2).StrBackColor

                '--------------------------------------------------------------------------------------------------------
                '【用途】：分割数(L2091～L2100)
                '--------------------------------------------------------------------------------------------------------
                PFrmJogStatus.CmbSplitPulse.Enabled = Jog_SplitPulse_SaveInfo(3).StrEnabled
                ' Entries 3 and 4 of the split-pulse array hold the X and Y division combo boxes.
                PFrmJogStatus.CmbSplitPulse.BackColor = Jog_SplitPulse_SaveInfo(3).StrBackColor

                PFrmJogStatus.CmbSplitPulseY.Enabled = Jog_SplitPulse_SaveInfo(4).StrEnabled
                PFrmJogStatus.CmbSplitPulseY.BackColor = Jog_SplitPulse_SaveInfo(4).StrBackColor

                '--------------------------------------------------------------------------------------------------------
                '【用途】：突発停止
                '--------------------------------------------------------------------------------------------------------
                ''----JOG MOTOR FREE_X-----------------------------------------------------------------------------
                PFrmJogStatus.mJogMotorFreeActiveX = Jog_MotorFree_SaveInfo(1).StrJogMotorFreeActiveX
                ' These read the same entries the reset writes. After a reset, both motor-free
                ' flags come back False and both check boxes come back enabled.
                PFrmJogStatus.ChkJogMotorFreeX.Enabled = Jog_MotorFree_SaveInfo(1).StrEnabled
                PFrmJogStatus.ChkJogMotorFreeX.BackColor = Jog_MotorFree_SaveInfo(1).StrBackColor
                '-----JOG MOTOR FREE_Y----------------------------------------------------------------------------
                PFrmJogStatus.mJogMotorFreeActiveY = Jog_MotorFree_SaveInfo(2).StrJogMotorFreeActiveY
                PFrmJogStatus.ChkJogMotorFreeY.Enabled = Jog_MotorFree_SaveInfo(2).StrEnabled
                PFrmJogStatus.ChkJogMotorFreeY.BackColor = Jog_MotorFree_SaveInfo(2).StrBackColor
                '-----------------------------------------------------------------------------------------------------------------------------------------
            End SyncLock
            '-----------------------------------------------------------------------------------------
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "RUN&EDIT MODE VIEW"
    ''' <summary>
    ''' RUN&EDIT VIEW SET & RUN MODEのCHECKBOX表示制御
    ''' </summary>
    ''' <param name="SelectProgramMode"></param>
    ''' <param name="Active"></param>
    ''' <remarks></remarks>
    Private Sub SetJogModeChekBoxColor(ByVal SelectProgramMode As Short, ByVal Active As Boolean)
        ' ChkStatus starts as a new CheckBox that is not on the form. If SelectProgramMode is
        ' neither Edit nor Run, the block below changes only that throwaway box and no visible
        ' control.
        Try
            Dim ChkStatus As CheckBox = New CheckBox
            Select Case SelectProgramMode
                Case SharedEnum.ProgramMode.Edit 'EDIT
                    ChkStatus = ChkModeEdit
                Case SharedEnum.ProgramMode.Run  'RUN
                    ChkStatus = ChkModeRun
            End Select
            ' Active True gives a checked, gold box. Active False gives an unchecked box with the
            ' control colour.
            With ChkStatus
                If Active = True Then
                    .Checked = True
                    .BackColor = Color.Gold
                Else
                    .Checked = False
                    .BackColor = SystemColors.Control
                End If
            End With
            ' Whatever the mode and Active value, the test-run box always ends up unchecked with
            ' the control colour. It is enabled only in two-axis mode.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ChkTestModeRun.Enabled = True '【試し運転】
                ChkTestModeRun.Checked = False    '操作不可 
                ChkTestModeRun.BackColor = SystemColors.Control '            【試し運転】
            Else
                ChkTestModeRun.Enabled = False '【試し運転】
                ChkTestModeRun.Checked = False    '操作不可 
                ChkTestModeRun.BackColor = SystemColors.Control '              【試し運転】
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' RUN&EDIT VIEW SET & RUN MODEのCHECKBOX表示制御
    ''' </summary>
    ''' <param name="SelectProgramMode"></param>
    ''' <param name="Active"></param>
    ''' <remarks></remarks>
    Private Sub TestJogModeChekBoxColor(ByVal SelectProgramMode As Short, ByVal Active As Boolean)
        ' This mirrors SetJogModeChekBoxColor, except that Run maps to ChkTestModeRun instead of
        ' ChkModeRun. It also leaves the test-run box's Enabled state alone.
        Try
            Dim ChkStatus As CheckBox = New CheckBox
            Select Case SelectProgramMode
                Case SharedEnum.ProgramMode.Edit 'EDIT
                    ChkStatus = ChkModeEdit
                Case SharedEnum.ProgramMode.Run  'RUN
                    ChkStatus = ChkTestModeRun
            End Select
            If Active = True Then
                ChkStatus.Checked = True
                ChkStatus.BackColor = Color.Gold
            Else
                ChkStatus.Checked = False
                ChkStatus.BackColor = SystemColors.Control
            End If
            '-----------------------------------------------------------------------------------------
        Catch ex As Exception

        End Try
    End Sub
#End Region
#End Region

#Region "運転モードCheckBox状態変更による補正処理"
    ''' <summary>
    ''' 運転モードCheckBox状態変更による補正処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearSpecifyComboBox()
        ' Items and text of both axis combo boxes are emptied so that getSpecifyRowProc can refill
        ' them.
        CmbXAxis.Items.Clear() '' X軸用のコンボボックスをクリアする。
        CmbYAxis.Items.Clear() '' Y軸用のコンボボックスをクリアする。
        CmbXAxis.Text = "" '' X軸用のコンボボックスをクリアする。
        CmbYAxis.Text = "" '' Y軸用のコンボボックスをクリアする。
        ' This test is on AnAxis, while the other methods test TwoAxes. Any mode other than AnAxis
        ' therefore enables the Y combo box with the window colour.
        If gExecMode = SharedEnum.ExecMode.AnAxis Then
            CmbYAxis.Enabled = False
            CmbYAxis.BackColor = SystemColors.Control
        Else
            CmbYAxis.Enabled = True
            CmbYAxis.BackColor = SystemColors.Window
        End If
    End Sub
#End Region

    ''' <summary>
    ''' config.csv値を表示する。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowConfigParameter()
        '▼速度
        '数値ピクチャに表示
        Me.LblDspSpeed1X.Text = "1: " & Dsd1DriveSpeedX.ToString("#,0")
        ' Each label shows its slot number followed by the value formatted with "#,0", which
        ' groups thousands and shows no decimals. A value of 12000 shows as "2: 12,000" under a
        ' culture that groups with commas.
        Me.LblDspSpeed2X.Text = "2: " & Dsd2DriveSpeedX.ToString("#,0")
        Me.LblDspSpeed3X.Text = "3: " & Dsd3DriveSpeedX.ToString("#,0")
        Me.LblDspSpeed4X.Text = "4: " & Dsd4DriveSpeedX.ToString("#,0")
        Me.LblDspTimer1X.Text = "1: " & PrmPostTimer1X.ToString("#,0")
        Me.LblDspTimer2X.Text = "2: " & PrmPostTimer2X.ToString("#,0")
        Me.LblDspTimer3X.Text = "3: " & PrmPostTimer3X.ToString("#,0")
        Me.LblDspEndPX.Text = "1: " & PrmEndPulseWidthX.ToString("#,0")
        'gExecModeがY軸使用でない場合
        If gExecMode = SharedEnum.ExecMode.AnAxis Then '1:X軸単独は
            ' In single-axis mode every Y label is blanked and every Y box and label is greyed.
            ' Both branches set all the Y controls, so calling this again after a mode change
            ' leaves no stale text or colour.
            Me.LblDspSpeed1Y.Text = "" : Me.LblDspSpeed2Y.Text = "" : Me.LblDspSpeed3Y.Text = "" : Me.LblDspSpeed4Y.Text = ""
            Me.LblDspTimer1Y.Text = "" : Me.LblDspTimer2Y.Text = "" : Me.LblDspTimer3Y.Text = ""
            Me.LblDspEndPY.Text = ""
            Me.PicSpeedY.BackColor = SystemColors.Control
            Me.PicTimerY.BackColor = SystemColors.Control
            Me.PicEndPY.BackColor = SystemColors.Control
            Me.LblDspSpeedYTitle.BackColor = SystemColors.Control
            Me.LblDspSpeed1Y.BackColor = SystemColors.Control : Me.LblDspSpeed2Y.BackColor = SystemColors.Control : Me.LblDspSpeed3Y.BackColor = SystemColors.Control : Me.LblDspSpeed4Y.BackColor = SystemColors.Control
            Me.LblDspTimerYTitle.BackColor = SystemColors.Control
            Me.LblDspTimer1Y.BackColor = SystemColors.Control : Me.LblDspTimer2Y.BackColor = SystemColors.Control : Me.LblDspTimer3Y.BackColor = SystemColors.Control
            Me.LblDspEndPYTitle.BackColor = SystemColors.Control
            Me.LblDspEndPY.BackColor = SystemColors.Control
        Else
            ' Any mode other than AnAxis takes this branch and fills the Y side from the Y
            ' configuration values.
            Me.PicSpeedY.BackColor = SystemColors.Window
            Me.PicTimerY.BackColor = SystemColors.Window
            Me.PicEndPY.BackColor = SystemColors.Window
            '数値ピクチャに表示
            Me.LblDspSpeed1Y.Text = "1: " & Dsd1DriveSpeedY.ToString("#,0")
            Me.LblDspSpeed2Y.Text = "2: " & Dsd2DriveSpeedY.ToString("#,0")
            Me.LblDspSpeed3Y.Text = "3: " & Dsd3DriveSpeedY.ToString("#,0")
            Me.LblDspSpeed4Y.Text = "4: " & Dsd4DriveSpeedY.ToString("#,0")
            Me.LblDspTimer1Y.Text = "1: " & PrmPostTimer1Y.ToString("#,0")
            Me.LblDspTimer2Y.Text = "2: " & PrmPostTimer2Y.ToString("#,0")
            Me.LblDspTimer3Y.Text = "3: " & PrmPostTimer3Y.ToString("#,0")
            Me.LblDspEndPY.Text = "1: " & PrmEndPulseWidthY.ToString("#,0")
            Me.LblDspSpeedYTitle.BackColor = SystemColors.Window
            Me.LblDspTimerYTitle.BackColor = SystemColors.Window
            Me.LblDspEndPYTitle.BackColor = SystemColors.Window
            Me.LblDspSpeed1Y.BackColor = SystemColors.Window
            Me.LblDspSpeed2Y.BackColor = SystemColors.Window
            Me.LblDspSpeed3Y.BackColor = SystemColors.Window
            Me.LblDspSpeed4Y.BackColor = SystemColors.Window
            Me.LblDspTimer1Y.BackColor = SystemColors.Window
            Me.LblDspTimer2Y.BackColor = SystemColors.Window
            Me.LblDspTimer3Y.BackColor = SystemColors.Window
            Me.LblDspEndPY.BackColor = SystemColors.Window
        End If
        '▲速度
    End Sub

    ''' <summary>
    ''' X軸及びY軸のコンボボックスに現在のプログラムから、軸指令を取り出して設定する。
    ''' </summary>
    Public Sub getSpecifyRow()
        ' The X combo box is always refilled. The Y combo box is refilled only in two-axis mode;
        ' in other modes it keeps its contents, which ClearSpecifyComboBox empties.
        getSpecifyRowProc("X", CmbXAxis)
        If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
            getSpecifyRowProc("Y", CmbYAxis)
        End If
    End Sub

    ''' <summary>
    ''' 指定された軸に対して、コンボボックスに現在のプログラムから、軸指令を取り出して設定する。
    ''' </summary>
    ''' <param name="Axis">コマンドをセットする軸。"X","Y"を想定</param>
    ''' <param name="Ctl">Axisに対してのコンボボックス</param>
    Public Sub getSpecifyRowProc(ByVal Axis As String, ByVal Ctl As ComboBox)
        ' Collects the label of every grid row that has both a command and a label for the given
        ' axis. The labels are sorted, upper-cased and de-duplicated into Ctl, replacing its
        ' previous items.
        Dim oldValue As String = ""
        Dim labelCol As Short, cmdinf As Short

        Dim myArray As New ArrayList '' ここで定義する

        If Axis = "X" Then '' X軸の場合。
            ' The command and label columns come from SharedEnum.DgvColIndex. Each axis has its
            ' own pair.
            cmdinf = SharedEnum.DgvColIndex.CmdX '' コマンドは、'1'
            labelCol = SharedEnum.DgvColIndex.Label '' 座標は、"空白”
        Else '' Y軸の場合
            cmdinf = SharedEnum.DgvColIndex.CmdY '' コマンドは、'8'
            labelCol = SharedEnum.DgvColIndex.LabelY '' 座標は、G
        End If
        Dim cnt As Integer = 0
        ' Rows 0 to 999 are read directly, so the grid must have at least 1000 rows or the indexer
        ' throws. In VB, a cell whose Value is Nothing compares equal to "", so empty cells are
        ' skipped. The non-short-circuit And reads both cells every time.
        For i As Integer = 0 To 999
            If DgvProgram(cmdinf, i).Value <> "" And DgvProgram(labelCol, i).Value <> "" Then
                myArray.Add(DgvProgram(labelCol, i).Value)
                cnt += 1
            End If
        Next
        ' Duplicates are dropped only when they end up next to each other after sorting. Labels
        ' "B", "A", "B" sort to "A", "B", "B", and Ctl receives "A" and "B". Labels that differ
        ' only in case are merged only where the sort places them side by side.
        myArray.Sort()

        Ctl.Items.Clear()
        For Each ss As String In myArray
            If oldValue <> ss.ToUpper Then
                Ctl.Items.Add(ss.ToUpper)
                oldValue = ss.ToUpper
            End If
        Next
    End Sub

#Region "File Open/Save"
    ''' <summary>
    ''' File Select DialogBoxを表示する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FileOpen(ByVal Mode As Integer) As Boolean
        '■■■「ファイルを開く」ダイアログボックスを表示します
        Dim dialog As New OpenFileDialog()
        ' The result stays False when the dialog is cancelled or the load throws. It becomes True
        ' only after the full load below has completed.
        FileOpen = False
        Try
            ' The starting folder is shared state and is updated after a selection, so the next
            ' dialog opens in the folder last used.
            dialog.InitialDirectory = gOperationManagement.FileOpenFolder
            dialog.Filter = "csv File (*.csv)|*.csv|(*.*)|*.*"
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' EventCencelFlg stays True while the grid is being filled and is set back to
                ' False once the load ends, whether it succeeds or fails.
                EventCencelFlg = True
                '選択されたファイル名を表示します
                Dim retFile As String = dialog.FileName
                ' Both globals get the full path here. gUnitProgramName is later overwritten with
                ' the bare file name.
                gProgramFileName = dialog.FileName
                gUnitProgramName = dialog.FileName
                ' The dialog returns a full path, so a directory separator is present. For
                ' "C:\data\prog.csv" the folder saved for the next dialog is "C:\data".
                gOperationManagement.FileOpenFolder = retFile.Substring(0, retFile.LastIndexOf(IO.Path.DirectorySeparatorChar))
                ' OpenFile throws on a read or parse failure, which jumps straight to the Catch
                ' and skips the grid pass and flags below. The folder and file-name globals set
                ' above still keep their new values.
                OpenFile(Mode, retFile)
                ' Only Mode 1 reapplies cell status for all 1000 rows, using the CmdX and, in
                ' two-axis mode, CmdY column values. It then moves to the top-left cell and
                ' rebuilds the axis combo boxes from the newly loaded grid.
                If Mode = 1 Then
                    For ix As Integer = 0 To 999
                        SetDgvCellStatus("X", DgvProgram("CmdX", ix).Value, ix)
                    Next
                    If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                        For ix As Integer = 0 To 999
                            SetDgvCellStatus("Y", DgvProgram("CmdY", ix).Value, ix)
                        Next
                    End If
                    DgvProgram.CurrentCell = DgvProgram(0, 0)
                    DgvProgram.Focus()
                    getSpecifyRow()
                End If
                '▼▼▼ NOTE !!! 今回は CSVファイルのオープンのみで保存型を取り消す
                ''' Form_Main(Form1)のMenuから File_Open_CSV(Mnu_File_Open)を選択した場合
                Dim pathLength As Integer = retFile.Length '■■■ 文字列長を返す
                Dim nameStart As Integer = (retFile.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) '■■■ 文字列の最後のインデックス番号
                ' For "C:\data\prog.csv", pathLength = 16 and nameStart = 8, so the rightmost 8
                ' characters give "prog.csv".
                gOpenFileName = Strings.Right(retFile, pathLength - nameStart)

                ' The label shows only the file name, not the folder.
                LblPrg_FileName.Text = gOpenFileName
                gUnitProgramName = gOpenFileName
                '▲▲▲ Note!!!
                If IsNothing(FrmJogStatus.mFrmConfiguration) = False AndAlso
                    FrmJogStatus.mFrmConfiguration.IsDisposed = False Then
                    ' The configuration form's label is updated only when that form exists, has
                    ' not been disposed and is visible.
                    If FrmJogStatus.mFrmConfiguration.Visible = True Then
                        FrmJogStatus.mFrmConfiguration.LblPrg_FileName.Text = gOpenFileName
                    End If
                End If
                ' Invoke runs DispSetConfigurationData on the thread that owns this form and
                ' blocks until it returns. It requires the form's window handle to exist.
                Me.Invoke(New DelegateSetInitParameters(AddressOf DispSetConfigurationData))

                ' These four assignments run only when every earlier step has completed without
                ' throwing.
                EventCencelFlg = False
                EditFlg = False
                mProgramConsistency_CheckFlag = True
                mProgramFileOpenFlag = True
                FileOpen = True
            End If
        Catch ex As Exception
            ' The error text goes to the console and to a message box. The function keeps the
            ' False value it was given at the start.
            EventCencelFlg = False
            Console.WriteLine(ex.Message)
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            '■■■ファイルダイアログボックスのインスタンスが不要になった場合
            dialog.Dispose()
        End Try

        ' Returns the same value held by the function-name variable.
        Return FileOpen
    End Function

    ''' <summary>
    ''' ファイル読込時、CONFIGとPROGRAM設定画面表示を同時に行うと不都合が生じるので、Programオープン後に呼出しする。
    ''' レイアウトが適用されている時、この関数の呼出しでフォームがロードされて設定値を読込む
    ''' </summary>
    Public Sub DispSetConfigurationData()
        ' Passes the Id of the current unit, gUnit(gUnitIndex), to the jog form's own loader, then
        ' minimizes the configuration form. If FrmJogStatus.mFrmConfiguration is Nothing, the
        ' WindowState line throws, and that error is only written to the console.
        Try
            PFrmJogStatus.DispSetConfigurationData(gUnit(gUnitIndex).Id)
            '▼▼▼ファイルオープンで設定する必要はないが、VIEWに表示する必要あり NoVisibleにしなければ表示する。
            FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 指定されたファイル入力のパターン番号（様式に対するもの） に応じた保存形態に設定する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Function OpenFile(ByVal Mode As Integer, ByVal FileName As String) As String()

        ' The whole file is read into memory as lines decoded as Shift_JIS. The read happens
        ' before the Try, so I/O errors go straight to FileOpen's handler without this method's
        ' console log.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        Dim strArray As String()

        strArray = File.ReadAllLines(FileName, enc) '指定ファイルのすべての行を読込む

        Try
            ' The same line array goes to all four readers in a fixed order: X configuration, Y
            ' configuration, X program, Y program. The Y steps run only in two-axis mode.
            StrageOpenConfigurationData(strArray)
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then StrageOpenConfigurationDataY(strArray)
            OpenProgramDataReadingX(Mode, strArray)
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then OpenProgramDataReadingY(Mode, strArray)
        Catch ex As Exception
            ' The log names the class and method, then Throw rethrows the original exception so
            ' FileOpen's handler can report it.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            ' The return value is set in Finally. It is only seen on success, when it holds every
            ' line of the file, and FileOpen does not use it.
            OpenFile = strArray
        End Try
    End Function
#End Region ''' File OPen/SAVE
#End Region

End Class
