' Two public helpers scan the global program table gPrgmTable from the bottom up and return the
' index of the last row that holds data for the X-axis and the Y-axis column groups.
' TabConfig_Selected hides the Apply button while the unit-name tab is shown.
' FrmConfiguration_Jpn_Language relabels the tabs, labels, group boxes and buttons and swaps the
' split-pulse picture according to the global Language setting. The two scans share no state
' except the table they read, and the language method only writes control properties, so the
' members can be called in any order. With Option Strict Off, the cell-to-string comparisons in
' the scans are late-bound at run time.
Option Strict Off
Option Explicit On
Imports MD5230D.ClassReadConfig
Imports MD5230D.CommonConst
Imports MD5230D.CommonMethod

Partial Public Class FrmConfiguration

#Region "Check Range"

    ''' <summary>
    ''' Returns the zero-based index of the lowest row in gPrgmTable where any of columns 0, 2, 5,
    ''' 6, 7, 8 or 9 is non-empty. Example: with 5 rows where only row 3 has text in column 7, the
    ''' loop tests row 4, finds nothing, then exits at row 3, so 3 is returned. Cells in columns 1,
    ''' 3 and 4 are not tested, so a row whose data sits only there counts as empty.
    ''' </summary>
    Public Function GetGlobals_XProgramEndLine() As Integer
        Dim i As Integer
        Try

            ' This early assignment is always replaced by the Finally block, which returns i
            ' whatever happens in the Try.
            GetGlobals_XProgramEndLine = 0
            ' If no row qualifies, the For loop steps i past 0 and leaves it at -1, so -1 means
            ' "no data". An empty table also gives -1, because i is set to -1 and the loop body
            ' never runs.
            For i = gPrgmTable.Rows.Count - 1 To 0 Step -1
                ' Each test compares an Object cell with "" at run time. The first non-empty
                ' column stops the scan, so later columns in that row are not read.
                If gPrgmTable.Rows(i).Item(0) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(2) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(5) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(6) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(7) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(8) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(9) <> "" Then Exit For
            Next
        Catch exp As Exception
            ' The error is written to the console and also shown in a message box, so the user
            ' sees it. The method then still returns through Finally.
            Console.WriteLine(exp.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(exp.Message + vbCrLf + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' If the exception is raised before the loop assigns i, for example while reading
            ' gPrgmTable.Rows.Count, i keeps its default of 0. That result cannot be told apart
            ' from a real last row at index 0.
            GetGlobals_XProgramEndLine = i
        End Try
    End Function

    ''' <summary>
    ''' Y-axis counterpart of GetGlobals_XProgramEndLine, using the same scan on columns 10, 12 and
    ''' 15 to 19. These are the X columns shifted by ten, so columns 11, 13 and 14 are skipped. The
    ''' -1 result for no data and the 0 result on an early exception are the same as for the X scan.
    ''' </summary>
    Public Function GetGlobals_YProgramEndLine() As Integer
        Dim i As Integer
        Try

            GetGlobals_YProgramEndLine = 0
            ' The scan runs bottom-up so that the first row with data is the last used line. Rows
            ' above it are not inspected, even if they are empty.
            For i = gPrgmTable.Rows.Count - 1 To 0 Step -1
                If gPrgmTable.Rows(i).Item(10) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(12) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(15) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(16) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(17) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(18) <> "" Then Exit For
                If gPrgmTable.Rows(i).Item(19) <> "" Then Exit For
            Next
        Catch exp As Exception
            Console.WriteLine(exp.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(exp.Message + vbCrLf + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' The Finally block is what actually returns the result, overriding the assignment of
            ' 0 made at the start of the Try.
            GetGlobals_YProgramEndLine = i
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Runs after the user switches tabs. Only the unit-name tab hides the shared Apply button;
    ''' that tab has its own unit-name write button.
    ''' </summary>
    Private Sub TabConfig_Selected(ByVal sender As Object, _
                       ByVal e As System.Windows.Forms.TabControlEventArgs) _
                       Handles TabConfig.Selected

        ' The tab index is compared with the ConfigTab.UnitName enum value, so the tab pages must
        ' stay in the order that the enum assumes.
        If (e.TabPageIndex = SharedEnum.ConfigTab.UnitName) Then
            BtnApply.Enabled = False
            BtnApply.Visible = False
        Else
            ' Every other tab re-enables and shows Apply, which undoes the hiding done when the
            ' user leaves the unit-name tab.
            BtnApply.Enabled = True
            BtnApply.Visible = True
        End If

    End Sub


#Region "JPN Language"

    ''' <summary>
    ''' Replaces the caption, fonts and texts of every tab with Japanese when Language is Jpn_Language.
    ''' Labels are only overwritten here; this method never restores English text.
    ''' </summary>
    Public Sub FrmConfiguration_Jpn_Language()

        ' The Japanese texts are applied only when Language is Jpn_Language.
        If (Language = Jpn_Language) Then

            '------------------------------------------------------------
            '	日　本　語
            '------------------------------------------------------------

            ' Title 
            Me.Text = "コンフィグレーション"

            ' TabControl
            TabConfig.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)

            ' ConnectLabel
            LabelCondition.Font = New Font("Verdana", 9, FontStyle.Bold)
            ' The leading full-width space in this text takes part in its layout within the
            ' connection-status label.
            LabelCondition.Text = "　接続状態"
            ' Each control gets its own new Font instance. Fonts created earlier are not disposed
            ' here, so calling this method repeatedly creates more Font objects.
            LblFileLabel.Font = New Font("MS UI Gothic", 9, FontStyle.Bold)
            LblFileLabel.Text = "ファイル名"

            ' ModeLabel
            _SSTabConfig_TabPage0.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            ' Tab page captions are set on the TabPage itself, apart from the TabControl font set
            ' above.
            _SSTabConfig_TabPage0.Text = "モード"
            LabelModeX.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelModeY.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            ' The axis captions use full-width letters, matching the other Japanese texts.
            LabelModeX.Text = "Ｘ軸"
            LabelModeY.Text = "Ｙ軸"
            LabelModeRunCurrent.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            ' The unit in brackets is kept in the caption itself, unlike the home-search low-speed
            ' label, which has a separate unit label.
            LabelModeRunCurrent.Text = "回転時電流 [A]"
            LabelModeRestCurrent.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelModeRestCurrent.Text = "停止時電流 [%]"
            LabelModeStepResolution.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelModeStepResolution.Text = "マイクロステップ分割数"
            LabelModeAutoCurrentReduction.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelModeAutoCurrentReduction.Text = "自動カレントダウン"
            LabelHardwareLimitStopMode.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelHardwareLimitStopMode.Text = "ハードウェアリミット停止モード"
            LabelHardwareLimitActiveLevel.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelHardwareLimitActiveLevel.Text = "ハードウェアリミット信号論理レベル"
            LabelSoftwareLimitEnable.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSoftwareLimitEnable.Text = "ソフトウェアリミット"
            LabelSoftwareLimitStopMode.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSoftwareLimitStopMode.Text = "ソフトウェアリミット停止モード"
            LabelEndPulse.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelEndPulse.Text = "ドライブ終了パルス"
            LabelStepOutDetection.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStepOutDetection.Text = "脱調検出"
            LabelStepOutDetectingTiming.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStepOutDetectingTiming.Text = "脱調検出タイミング"
            LabelPowerOnHomeSearchStart.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelPowerOnHomeSearchStart.Text = "パワーオン原点出し自動スタート"
            LabelPowerOnProgramStart.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelPowerOnProgramStart.Text = "パワーオンプログラム自動スタート"


            ' SpeedLabel
            _SSTabConfig_TabPage1.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            _SSTabConfig_TabPage1.Text = "速度"

            ' The four speed-setting groups each have their own labels, so every caption is
            ' assigned four times, once per group.
            LabelSpeedX.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpeedY.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpeedX.Text = "Ｘ軸"
            LabelSpeedY.Text = "Ｙ軸"
            LabelSpdSpeed1Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed2Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed3Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed4Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            ' The full-width digits 1 to 4 in these captions tell the four speed settings apart.
            LabelSpdSpeed1Dummy.Text = "速度設定１"
            LabelSpdSpeed2Dummy.Text = "速度設定２"
            LabelSpdSpeed3Dummy.Text = "速度設定３"
            LabelSpdSpeed4Dummy.Text = "速度設定４"

            LabelSpdSpeed1Mode.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed2Mode.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed3Mode.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed4Mode.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed1Mode.Text = "加減速モード"
            LabelSpdSpeed2Mode.Text = "加減速モード"
            LabelSpdSpeed3Mode.Text = "加減速モード"
            LabelSpdSpeed4Mode.Text = "加減速モード"

            LabelSpdSpeed1StartSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed2StartSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed3StartSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed4StartSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed1StartSpeed.Text = "初速度"
            LabelSpdSpeed2StartSpeed.Text = "初速度"
            LabelSpdSpeed3StartSpeed.Text = "初速度"
            LabelSpdSpeed4StartSpeed.Text = "初速度"

            LabelSpdSpeed1DriveSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed2DriveSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed3DriveSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed4DriveSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed1DriveSpeed.Text = "ドライブ速度"
            LabelSpdSpeed2DriveSpeed.Text = "ドライブ速度"
            LabelSpdSpeed3DriveSpeed.Text = "ドライブ速度"
            LabelSpdSpeed4DriveSpeed.Text = "ドライブ速度"

            LabelSpdSpeed1AccelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed2AccelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed3AccelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed4AccelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed1AccelerationTime.Text = "加速時間"
            LabelSpdSpeed2AccelerationTime.Text = "加速時間"
            LabelSpdSpeed3AccelerationTime.Text = "加速時間"
            LabelSpdSpeed4AccelerationTime.Text = "加速時間"

            LabelSpdSpeed1DecelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed2DecelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed3DecelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed4DecelerationTime.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSpdSpeed1DecelerationTime.Text = "減速時間"
            LabelSpdSpeed2DecelerationTime.Text = "減速時間"
            LabelSpdSpeed3DecelerationTime.Text = "減速時間"
            LabelSpdSpeed4DecelerationTime.Text = "減速時間"

            ' The range guide group boxes on the speed, parameter and split-pulse tabs all receive
            ' the same caption.
            GbxDsdGuide.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            GbxDsdGuide.Text = "設定範囲"


            ' ParameterLabel
            _SSTabConfig_TabPage2.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            _SSTabConfig_TabPage2.Text = "パラメータ"
            LabelParX.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParY.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParX.Text = "Ｘ軸"
            LabelParY.Text = "Ｙ軸"

            LabelParPostTimer1.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParPostTimer2.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParPostTimer3.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParPostTimer1.Text = "ポストタイマー１"
            LabelParPostTimer2.Text = "ポストタイマー２"
            LabelParPostTimer3.Text = "ポストタイマー３"

            LabelParSoftwareLimitPlus.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParSoftwareLimitPlus.Text = "ソフトウェアリミット＋"
            LabelParSoftwareLimitMinus.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParSoftwareLimitMinus.Text = "ソフトウェアリミット－"

            LabelParEndPulseWidth.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParEndPulseWidth.Text = "ドライブ終了パルス幅"

            LabelParPulseScaleNumeration.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParPulseScaleNumeration.Text = "パルススケール分子"
            LabelParPulseScaleDenomition.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParPulseScaleDenomition.Text = "パルススケール分母"
            LabelEncoderScaleNumeration.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelEncoderScaleNumeration.Text = "エンコーダスケール分子"
            LabelEncoderScaleDenomination.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelEncoderScaleDenomination.Text = "エンコーダスケール分母"

            LabelStepOutDifferential.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStepOutDifferential.Text = "脱調検出偏差"

            LabelHomeSearchLowSpeed.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelHomeSearchLowSpeed.Text = "原点低速サーチ速度"
            ' Only the text of the unit label is set. Its font stays as designed, so it keeps the
            ' font from the designer.
            LabelHomeSearchLowSpeedUnit.Text = "[pps]"

            LabelParHomeSearchOffset.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelParHomeSearchOffset.Text = "原点オフセット移動量"

            GbxPrmGuide.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            GbxPrmGuide.Text = "設定範囲"

            Btn_PulseScaleCalculation.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            ' The leading space in the two tool-button captions is part of the text and shifts it
            ' within the button.
            Btn_PulseScaleCalculation.Text = " パルススケール算出ツール"
            Btn_EncoderScaleCalculation.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            Btn_EncoderScaleCalculation.Text = " エンコーダスケール算出ツール"


            ' HomeSearchModeModeLabel
            _SSTabConfig_TabPage3.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            _SSTabConfig_TabPage3.Text = "自動原点出しモード"

            LabelHomeSearchModeX.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelHomeSearchModeY.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelHomeSearchModeX.Text = "Ｘ軸"
            LabelHomeSearchModeY.Text = "Ｙ軸"

            LabelSenserSignal.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelSenserSignal.Text = "原点検出信号"
            LabelHomeSignalLevel.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelHomeSignalLevel.Text = "原点信号論理レベル"
            LabelZSignalLevel.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelZSignalLevel.Text = "エンコーダZ相信号論理レベル"

            LabelStep1Enable.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStep1Enable.Text = "ステップ１ 実行／不実行 (高速原点サーチ)"
            LabelStep1Direction.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStep1Direction.Text = "ステップ１ サーチ方向"

            LabelStep2Enable.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStep2Enable.Text = "ステップ２ 実行／不実行 (低速原点サーチ)"
            LabelStep2Direction.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStep2Direction.Text = "ステップ２ サーチ方向"

            LabelStep3Enable.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStep3Enable.Text = "ステップ３ 実行／不実行 (エンコーダZ相サーチ)"
            LabelStep3Direction.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelStep3Direction.Text = "ステップ３ サーチ方向"

            Label1Step4Enable.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            Label1Step4Enable.Text = "ステップ４ 実行／不実行 (高速オフセット移動)"

            LabelPositionClear.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelPositionClear.Text = "位置カウンタクリア"


            ' UsmModeLabel
            _SSTabConfig_TabPage4.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            _SSTabConfig_TabPage4.Text = "スプリットパルス"

            LabelOptSplitPulseX.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulseY.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulseX.Text = "Ｘ軸"
            LabelOptSplitPulseY.Text = "Ｙ軸"

            LabelOptSplitPulse1Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            ' vbCrLf splits each split-pulse caption onto two lines inside the label.
            LabelOptSplitPulse1Dummy.Text = "スプリットパルス" & vbCrLf & "設定1"
            LabelOptSplitPulse2Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse2Dummy.Text = "スプリットパルス" & vbCrLf & "設定2"
            LabelOptSplitPulse3Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse3Dummy.Text = "スプリットパルス" & vbCrLf & "設定3"
            LabelOptSplitPulse4Dummy.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse4Dummy.Text = "スプリットパルス" & vbCrLf & "設定4"

            LabelOptSplitPulse1SplitLength.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse1PulseWidth.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse1PulseCount.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse1SplitLength.Text = "スプリット長"
            LabelOptSplitPulse1PulseWidth.Text = "パルス幅"
            LabelOptSplitPulse1PulseCount.Text = "パルス数"
            LabelOptSplitPulse2SplitLength.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse2PulseWidth.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse2PulseCount.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse2SplitLength.Text = "スプリット長"
            LabelOptSplitPulse2PulseWidth.Text = "パルス幅"
            LabelOptSplitPulse2PulseCount.Text = "パルス数"
            LabelOptSplitPulse3SplitLength.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse3PulseWidth.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse3PulseCount.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse3SplitLength.Text = "スプリット長"
            LabelOptSplitPulse3PulseWidth.Text = "パルス幅"
            LabelOptSplitPulse3PulseCount.Text = "パルス数"
            LabelOptSplitPulse4SplitLength.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse4PulseWidth.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse4PulseCount.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelOptSplitPulse4SplitLength.Text = "スプリット長"
            LabelOptSplitPulse4PulseWidth.Text = "パルス幅"
            LabelOptSplitPulse4PulseCount.Text = "パルス数"


            GbxSpdGuide.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            GbxSpdGuide.Text = "設定範囲"

            ' The Japanese split-pulse picture replaces the default one while the Japanese texts
            ' are in use.
            PicSplitPulseJpn.Visible = True
            PicSplitPulse.Visible = False

            ' UnitNameLabel
            _SSTabConfig_TabPage5.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            _SSTabConfig_TabPage5.Text = "ユニット名"

            LabelUnitName.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            LabelUnitName.Text = "ユニット名"
            ' Only the button text changes here; the unit-name write button keeps its designer
            ' font.
            BtnUnitNameDownload.Text = "ユニット名 書込み"
            ' The unit-name caution group box is made visible on this path.
            GroupBox_UnitNameCaution.Visible = True

            ' Command Buttons
            BtnCancel.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
            BtnCancel.Text = "閉じる"

            ' The picture visibility is set again at the end of the Japanese path, with the same
            ' values as above.
            PicSplitPulseJpn.Visible = True
            PicSplitPulse.Visible = False
        Else

            '----------------------------------------------------
            '	英　語
            '----------------------------------------------------
            If (Language = Jpn_Language) Then
                GroupBox_UnitNameCaution.Visible = True
                PicSplitPulseJpn.Visible = False
                PicSplitPulse.Visible = True
            Else

                ' On the non-Japanese path the labels and the caution group box are left as they
                ' are. Only the pictures are swapped so that the non-Japanese split-pulse picture
                ' is shown.
                PicSplitPulseJpn.Visible = False
                PicSplitPulse.Visible = True

            End If

        End If

    End Sub

#End Region

End Class
