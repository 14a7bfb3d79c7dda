' Runs the configuration dialog for one or two axes. On Load it copies the pulse and encoder scale
' values from gOperationManagement and the Prm values into fields, then InitializeForm fills the
' combo boxes and sets up the controls. Shown sets the guidance texts and the language. When the
' user closes the window and CheckInputModified returns 0, FormClosing loops on a save prompt that
' either saves to file or sends the parameters. Both paths reach the program window through the
' FrmJogStatus passed to the constructor. After the prompt, open calculation windows are closed
' and the shared edit flags are cleared; Y-axis combo boxes are filled only in two-axis mode.
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    Public Property Apply As Integer = 0
    Public Property PositionUnit As String
    Public Property PositionUnitY As String
    Public Property UnitId As String
    Public Property UnitName As String

#Region "Initialize"
    ''' <summary>
    ''' The FrmJogStatus is kept in mFrmJogStatus and used only in FormClosing, where the Yes
    ''' branches read mFrmJogStatus.PFrmProgram, so f must not be Nothing if the user can reach
    ''' those branches.
    ''' </summary>
    Public Sub New(ByVal f As FrmJogStatus)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mFrmJogStatus = f
    End Sub


    ''' <summary>
    ''' Everything in this handler is set before InitializeForm runs, so the setup calls made there
    ''' already see the current pulse and encoder values. An exception anywhere stops the remaining
    ''' steps, including InitializeForm, but the form still opens after the error box.
    ''' </summary>
    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The zoom policy is added before any control is filled.
            GcZoom1.ZoomPolicies.Add(New NewComboBoxZoomPolicy())

            ' The X and Y pitch and count values are copied from gOperationManagement on every
            ' load; FormClosing writes them back through PulseScalePitchOperationManagementSet and
            ' EncoderScaleCountOperationManagementSet only after a successful send.
            mPulseScalePitchX = gOperationManagement.PulseScalePitchX
            mPulseScalePitchY = gOperationManagement.PulseScalePitchY
            mEncoderScaleCountX = gOperationManagement.EncoderScaleCountX
            mEncoderScaleCountY = gOperationManagement.EncoderScaleCountY


            ' DeviceParameter
            mPulseScaleCheckNX = False
            mPulseScaleCheckDX = False
            mPulseScaleCheckNY = False
            mPulseScaleCheckDY = False

            ' The four pulse-scale check flags above start False, and each numerator and
            ' denominator is held as the string form of its Prm value.
            mPulseScaleNumerationX = PrmPulseScaleNumerationX.ToString
            mPulseScaleDenominationX = PrmPulseScaleDenominationX.ToString
            mPulseScaleNumerationY = PrmPulseScaleNumerationY.ToString
            mPulseScaleDenominationY = PrmPulseScaleDenominationY.ToString

            ' The encoder-scale check flags and ratio strings are reset in the same way as the
            ' pulse-scale ones, so both groups start each load from the Prm values.
            mEncoderScaleCheckNX = False
            mEncoderScaleCheckDX = False
            mEncoderScaleCheckNY = False
            mEncoderScaleCheckDY = False

            mEncoderScaleNumerationX = PrmEncoderScaleNumerationX.ToString
            mEncoderScaleDenominationX = PrmEncoderScaleDenominationX.ToString
            mEncoderScaleNumerationY = PrmEncoderScaleNumerationY.ToString
            mEncoderScaleDenominationY = PrmEncoderScaleDenominationY.ToString

            ' Called last, so that every field above is assigned before the controls are built
            ' from them.
            InitializeForm()
        Catch ex As Exception
            ' The same two-line report recurs in this class: the message goes to the console and
            ' to an error box that names the class and the current method.
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after Load, so these texts are set on controls that InitializeForm has already
    ''' prepared.
    ''' </summary>
    Private Sub FrmConfiguration_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim SetMsg As String

        'タブページの文字列設定
        '--------------------------------------------------------------
        'パラメータ Ctrl + 1
        '--------------------------------------------------------------
        SetMsg = PoPUpJpnEngNameTable.GetPopUpMsg_NoneMsgNo(SharedEnum.InputStatus.GuidanceMessage_Caution)
        Me.GbxInformationPrm.Text = SetMsg

        SetMsg = PoPUpJpnEngNameTable.GetPopUpMsg_NoneMsgNo(SharedEnum.InputStatus.GuidanceMessage_PulseScale)
        Me.LblPrmInformation.Text = SetMsg

        '--------------------------------------------------------------
        'Ctrl + 2 原点復帰
        '--------------------------------------------------------------
        SetMsg = PoPUpJpnEngNameTable.GetPopUpMsg_NoneMsgNo(SharedEnum.InputStatus.GuidanceMessage_Home)
        Me.LblHomInformation.Text = SetMsg

        ' プログラムファイル名表示
        LblPrg_FileName.Text = gUnitProgramName

        ' Runs after the group box and label texts above are assigned.
        FrmConfiguration_Jpn_Language() ' 言語切り替え
    End Sub


    ''' <summary>
    ''' Prompts only when the user closes the window. Any other CloseReason skips the whole block,
    ''' including closing the calculation windows and clearing the edit flags.
    ''' </summary>
    Private Sub FrmConfiguration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' One message form serves every pass of the prompt loop. The Finally block disposes it on
        ' every path, including the Exit Sub branches inside the Try.
        Dim FrmYesNoCancelMsg As New FrmMessage

        'FormClosing 無効化
        If e.CloseReason <> CloseReason.UserClosing Then
            ' FormClosing無効化
        Else
            Try
                ' The prompt appears only when CheckInputModified returns 0. Any other result goes
                ' straight to closing the calculation windows and clearing the flags.
                If CheckInputModified() = 0 Then
                    ' The loop repeats only through Continue Do, when saving is refused in Run
                    ' mode. Every other branch leaves with Exit Do, which lets the close go ahead,
                    ' or with Exit Sub after setting e.Cancel.
                    Do While True
                        ' When the Connect condition check returns False, the answer Yes saves to
                        ' a file through PFrmProgram. When it returns True, Yes sends the
                        ' parameters with SetSaveParameters.
                        If Not ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) Then

                            FrmYesNoCancelMsg.MessageText = PoPUpJpnEngNameTable.GetPopUpMsg(819)         ' コンフィグレーションデータの変更を保存しますか
                            '表示
                            FrmYesNoCancelMsg.ShowDialog()
                            ' No cancels the close, while Cancel (handled below) leaves the loop
                            ' and lets the window close without saving. Any other PushButton value
                            ' also cancels the close.
                            If FrmYesNoCancelMsg.PushButton = PopUpButtonDefine.PushButtonNo Then
                                e.Cancel = True
                                Exit Sub
                            ElseIf FrmYesNoCancelMsg.PushButton = PopUpButtonDefine.PushButtonYes Then
                                ' While the program window is visible in Run mode, saving
                                ' is refused. Continue Do then asks the same question again
                                ' instead of closing.
                                If mFrmJogStatus.PFrmProgram.Visible = True Then
                                    If mFrmJogStatus.PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                                        Dim msg As String
                                        msg = PoPUpJpnEngNameTable.GetPopUpMsg(833)                 ' 現在開いているマルチアクシスプログラムに指令を行ってから保存して下さい
                                        MessageBox.Show(msg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                                        Continue Do
                                    End If
                                End If


                                ' 既存
                                ' FileSaveAs runs only after FileSave_FixedConfiguration applied the
                                ' values; a refused value keeps the window open, as No does.
                                If Not mFrmJogStatus.PFrmProgram.FileSave_FixedConfiguration() Then
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                mFrmJogStatus.PFrmProgram.FileSaveAs()
                                Exit Do

                            ElseIf FrmYesNoCancelMsg.PushButton = PopUpButtonDefine.PushButtonCancel Then
                                Exit Do

                            Else
                                'キャンセル
                                e.Cancel = True
                                Exit Sub
                            End If
                        Else

                            ' In the connected branch, message 832 is asked in place of 819, with
                            ' the same three answers.
                            FrmYesNoCancelMsg.MessageText = PoPUpJpnEngNameTable.GetPopUpMsg(832)

                            '表示
                            FrmYesNoCancelMsg.ShowDialog()
                            ' As in the other branch, No keeps the window open and Cancel closes
                            ' it without sending.
                            If FrmYesNoCancelMsg.PushButton = PopUpButtonDefine.PushButtonNo Then
                                e.Cancel = True
                                Exit Sub
                            ElseIf FrmYesNoCancelMsg.PushButton = PopUpButtonDefine.PushButtonYes Then


                                ' The Run-mode check works as in the other branch but shows
                                ' message 800. Continue Do then asks message 832 again.
                                If mFrmJogStatus.PFrmProgram.Visible = True Then
                                    If mFrmJogStatus.PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                                        Dim msg As String
                                        msg = PoPUpJpnEngNameTable.GetPopUpMsg(800)                 ' 現在開いているマルチアクシスプログラムに指令を行ってから原点復帰を行って下さい
                                        MessageBox.Show(msg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                                        Continue Do
                                    End If
                                End If

                                '既存
                                Dim RetSaveState As Integer

                                ' FileSave_FixedConfiguration runs before the parameters are sent,
                                ' whatever SetSaveParameters returns. A refused value sends nothing
                                ' and keeps the window open, as No does.
                                If Not mFrmJogStatus.PFrmProgram.FileSave_FixedConfiguration() Then
                                    e.Cancel = True
                                    Exit Sub
                                End If
                                ' SetSaveParameters runs only after FileSave_FixedConfiguration
                                ' succeeds. A result of 1 clears both edit flags; any other value,
                                ' such as 0 or 2, copies the sent pulse and encoder scales into
                                ' gOperationManagement.
                                RetSaveState = SetSaveParameters()
                                If RetSaveState = 1 Then

                                    ' 送信したパルススケール値が装置に設定できない場合
                                    ' 送信前の値に戻す
                                    gConfigurationPulseScaleEditFlg = False
                                    ' The flags are cleared again after the loop, so this branch
                                    ' differs from the other only in not updating
                                    ' gOperationManagement.
                                    gConfigurationPulseScaleEditFlgY = False

                                Else

                                    ' 送信したパルススケール値を設定できる場合
                                    ' パルススケール値を更新する
                                    PulseScalePitchOperationManagementSet()

                                    ' 送信したエンコーダスケール値を設定できる場合
                                    ' エンコーダスケール値を更新する
                                    EncoderScaleCountOperationManagementSet()

                                End If
                                Exit Do

                            ElseIf FrmYesNoCancelMsg.PushButton = PopUpButtonDefine.PushButtonCancel Then
                                Exit Do
                            Else

                                'キャンセル
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                    Loop
                End If

                ' The Nothing test comes first, and OrElse stops there, so IsDisposed is never
                ' read on a window that was never created.
                If (mFrmPulseScaleCalculation Is Nothing) OrElse (mFrmPulseScaleCalculation.IsDisposed = True) Then

                Else
                    ' Only a visible window is closed; one that exists but is hidden is left as it
                    ' is.
                    If mFrmPulseScaleCalculation.Visible = True Then
                        ' 表示している場合は、閉じる
                        mFrmPulseScaleCalculation.Close()
                    End If
                End If

                ' The encoder calculation window is checked in the same order as the pulse one.
                If (mFrmEncoderScaleCalculation Is Nothing) OrElse (mFrmEncoderScaleCalculation.IsDisposed = True) Then

                Else
                    If mFrmEncoderScaleCalculation.Visible = True Then
                        ' 表示している場合は、閉じる
                        mFrmEncoderScaleCalculation.Close()
                    End If
                End If

                ' Reached on every user close that is not cancelled. The Exit Sub paths skip this,
                ' so the flags stay set while the window remains open.
                gConfigurationPulseScaleEditFlg = False
                gConfigurationPulseScaleEditFlgY = False

            Catch ex As Exception
                ' The exception is reported but e.Cancel is left as it was, so the window still
                ' closes after the error box.
                Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                FrmYesNoCancelMsg.Dispose()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' The order is fixed: the ShowMessage helper and the cleared edit flags come first, then
    ''' SetComboBoxItems fills the lists before the other setup calls run, and the speed-mode
    ''' picture is cleared last.
    ''' </summary>
    Private Sub InitializeForm()
        Try

            mMessage = New ShowMessage


            'コンフィグレーションデータ変更有り無し状態(DL)設定
            gConfigurationPulseScaleEditFlg = False
            ' Both axis flags are cleared here as well as on close, so a new form starts with no
            ' pending pulse-scale edit.
            gConfigurationPulseScaleEditFlgY = False


            ' Viewコントロール初期設定
            SetComboBoxItems()
            ' Nothing clears Items before adding, so a second SetComboBoxItems call on the same
            ' form would append a duplicate set of entries to every box.
            SetInitParameters()
            SetButtonBackColor()
            SetInitDisable()
            ConfigSetConditionStatus()

            'プログラムファイル名表示
            LblPrg_FileName.Text = gUnitProgramName

            SetInitTextBoxFormat()

            ' 速度モード図の削除
            If Me.PicSpeedMode.Image IsNot Nothing Then
                ' The image is disposed before the reference is set to Nothing so that its GDI
                ' resources are released, and only when an image is present.
                Me.PicSpeedMode.Image.Dispose()
                Me.PicSpeedMode.Image = Nothing
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub



    ' すべてのコンボボックスに値を設定する
    ' Value起因のパラメータの設定と、Initializeの二ヶ所で呼ぶこと
    '   Initialize     イニシャライズでコントロールだけ初期化
    '   ReadParameter  OpenされたVMEMデータを反映
    '   SetComboBoxItems() ' コンボボックスにアイテムを格納
    '   SetInitParameters ' 各パラメータの初期化

#End Region


#Region "Setup"

    ''' <summary>
    ''' The X-axis boxes and the X speed-mode boxes are filled on every call. The Y boxes are filled
    ''' only in TwoAxes mode and stay empty otherwise.
    ''' </summary>
    Public Sub SetComboBoxItems()

        ' 速度モード
        SetComboBoxSpeedMode()
        SetComboBoxModRunCurrent(Me.CmbModRunCurrentX)
        SetComboBoxModRrestCurrent(Me.CmbModRestCurrentX)
        SetSomboBoxModStepResolution(Me.CmbModStepResolutionX)
        SetComboBoxEnableDisable(Me.CmbModAutoCurrentReductionX)
        SetComboBoxInstantSlow(Me.CmbModHardwareLimitStopModeX)
        SetComboBoxHighLow(Me.CmbModHardwareLimitActiveLevelX)
        SetComboBoxEnableDisable(Me.CmbModSoftwareLimitEnableX)
        SetComboBoxInstantSlow2(Me.CmbModSoftwareLimitStopModeX)
        SetComboBoxEnableDisable(Me.CmbModEndPulseX)
        SetComboBoxEnableDisable(Me.CmbModStepOutDetectionX)
        SetComboBoxStepOut(Me.CmbModStepOutDetectingTimingX)
        SetComboBoxEnableDisable(Me.CmbModPowerOnHomeSearchStartX)
        SetComboBoxEnableDisable(Me.CmbModPowerOnProgramStartX)
        SetComboBoxHomeLimit(Me.CmbHomSenserSignalX)
        SetComboBoxHighLow(Me.CmbHomHomeSignalLevelX)
        SetComboBoxHighLow(Me.CmbHomZSignalLevelX)
        SetComboBoxEnableDisable(Me.CmbHomStep1EnableX)
        SetComboBoxPlusMinus(Me.CmbHomStep1DirectionX)
        SetComboBoxEnableDisable(Me.CmbHomStep2EnableX)
        SetComboBoxPlusMinus(Me.CmbHomStep2DirectionX)
        SetComboBoxEnableDisable(Me.CmbHomStep3EnableX)
        SetComboBoxPlusMinus(Me.CmbHomStep3DirectionX)
        SetComboBoxEnableDisable(Me.CmbHomStep4EnableX)
        SetComboBoxEnableDisable(Me.CmbHomPositionClearX)

        ' In single-axis mode every Y combo box keeps no items.
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then

            SetComboBoxModRunCurrent(Me.CmbModRunCurrentY)
            SetComboBoxModRrestCurrent(Me.CmbModRestCurrentY)
            SetSomboBoxModStepResolution(Me.CmbModStepResolutionY)
            SetComboBoxEnableDisable(Me.CmbModAutoCurrentReductionY)
            SetComboBoxInstantSlow(Me.CmbModHardwareLimitStopModeY)
            SetComboBoxHighLow(Me.CmbModHardwareLimitActiveLevelY)
            SetComboBoxEnableDisable(Me.CmbModSoftwareLimitEnableY)
            SetComboBoxInstantSlow2(Me.CmbModSoftwareLimitStopModeY)
            SetComboBoxEnableDisable(Me.CmbModEndPulseY)
            SetComboBoxEnableDisable(Me.CmbModStepOutDetectionY)
            SetComboBoxStepOut(Me.CmbModStepOutDetectingTimingY)
            SetComboBoxEnableDisable(Me.CmbModPowerOnHomeSearchStartY)
            SetComboBoxEnableDisable(Me.CmbModPowerOnProgramStartY)

            ' 原点復帰パラメータ
            SetComboBoxHomeLimit(Me.CmbHomSenserSignalY)
            SetComboBoxHighLow(Me.CmbHomHomeSignalLevelY)
            SetComboBoxHighLow(Me.CmbHomZSignalLevelY)
            SetComboBoxEnableDisable(Me.CmbHomStep1EnableY)
            SetComboBoxPlusMinus(Me.CmbHomStep1DirectionY)
            SetComboBoxEnableDisable(Me.CmbHomStep2EnableY)
            SetComboBoxPlusMinus(Me.CmbHomStep2DirectionY)
            SetComboBoxEnableDisable(Me.CmbHomStep3EnableY)
            SetComboBoxPlusMinus(Me.CmbHomStep3DirectionY)
            SetComboBoxEnableDisable(Me.CmbHomStep4EnableY)
            SetComboBoxEnableDisable(Me.CmbHomPositionClearY)

        End If

    End Sub

    ''' <summary>
    ''' The same six item objects are shared by all the speed-mode boxes, so any change to one item
    ''' shows in every box. Their ids are the integers 1 to 6, unlike the string ids used in the
    ''' other lists.
    ''' </summary>
    Private Sub SetComboBoxSpeedMode()
        Dim item1 As MyComboBoxItem = New MyComboBoxItem(1, SpeedModeConstant, "", "")
        Dim item2 As MyComboBoxItem = New MyComboBoxItem(2, SpeedModeTrapezoid1, "", "")
        Dim item3 As MyComboBoxItem = New MyComboBoxItem(3, SpeedModeTrapezoid2, "", "")
        Dim item4 As MyComboBoxItem = New MyComboBoxItem(4, SpeedModeTrapezoid3, "", "")
        Dim item5 As MyComboBoxItem = New MyComboBoxItem(5, SpeedModeCurve1, "", "")
        Dim item6 As MyComboBoxItem = New MyComboBoxItem(6, SpeedModeCurve2, "", "")

        Me.CmbDsd1ModeX.Items.Add(item1)
        Me.CmbDsd1ModeX.Items.Add(item2)
        Me.CmbDsd1ModeX.Items.Add(item3)
        Me.CmbDsd1ModeX.Items.Add(item4)
        Me.CmbDsd1ModeX.Items.Add(item5)
        Me.CmbDsd1ModeX.Items.Add(item6)


        Me.CmbDsd2ModeX.Items.Add(item1)
        Me.CmbDsd2ModeX.Items.Add(item2)
        Me.CmbDsd2ModeX.Items.Add(item3)
        Me.CmbDsd2ModeX.Items.Add(item4)
        Me.CmbDsd2ModeX.Items.Add(item5)
        Me.CmbDsd2ModeX.Items.Add(item6)


        Me.CmbDsd3ModeX.Items.Add(item1)
        Me.CmbDsd3ModeX.Items.Add(item2)
        Me.CmbDsd3ModeX.Items.Add(item3)
        Me.CmbDsd3ModeX.Items.Add(item4)
        Me.CmbDsd3ModeX.Items.Add(item5)
        Me.CmbDsd3ModeX.Items.Add(item6)


        Me.CmbDsd4ModeX.Items.Add(item1)
        Me.CmbDsd4ModeX.Items.Add(item2)
        Me.CmbDsd4ModeX.Items.Add(item3)
        Me.CmbDsd4ModeX.Items.Add(item4)
        Me.CmbDsd4ModeX.Items.Add(item5)
        Me.CmbDsd4ModeX.Items.Add(item6)


        ' The Y speed-mode boxes follow the same two-axis rule as the Y boxes in SetComboBoxItems.
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then

            Me.CmbDsd1ModeY.Items.Add(item1)
            Me.CmbDsd1ModeY.Items.Add(item2)
            Me.CmbDsd1ModeY.Items.Add(item3)
            Me.CmbDsd1ModeY.Items.Add(item4)
            Me.CmbDsd1ModeY.Items.Add(item5)
            Me.CmbDsd1ModeY.Items.Add(item6)


            Me.CmbDsd2ModeY.Items.Add(item1)
            Me.CmbDsd2ModeY.Items.Add(item2)
            Me.CmbDsd2ModeY.Items.Add(item3)
            Me.CmbDsd2ModeY.Items.Add(item4)
            Me.CmbDsd2ModeY.Items.Add(item5)
            Me.CmbDsd2ModeY.Items.Add(item6)


            Me.CmbDsd3ModeY.Items.Add(item1)
            Me.CmbDsd3ModeY.Items.Add(item2)
            Me.CmbDsd3ModeY.Items.Add(item3)
            Me.CmbDsd3ModeY.Items.Add(item4)
            Me.CmbDsd3ModeY.Items.Add(item5)
            Me.CmbDsd3ModeY.Items.Add(item6)


            Me.CmbDsd4ModeY.Items.Add(item1)
            Me.CmbDsd4ModeY.Items.Add(item2)
            Me.CmbDsd4ModeY.Items.Add(item3)
            Me.CmbDsd4ModeY.Items.Add(item4)
            Me.CmbDsd4ModeY.Items.Add(item5)
            Me.CmbDsd4ModeY.Items.Add(item6)

        End If
    End Sub

    ''' <summary>
    ''' Sixteen entries, where index n has id "n" and text 0.35 + 0.07·n. For example, index 4 is
    ''' "0.63" and index 15 is "1.40", so the selected index equals the id value.
    ''' </summary>
    Private Sub SetComboBoxModRunCurrent(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "0.35", "", "")
        Dim item2 As MyComboBoxItem = New MyComboBoxItem("1", "0.42", "", "")
        Dim item3 As MyComboBoxItem = New MyComboBoxItem("2", "0.49", "", "")
        Dim item4 As MyComboBoxItem = New MyComboBoxItem("3", "0.56", "", "")
        Dim item5 As MyComboBoxItem = New MyComboBoxItem("4", "0.63", "", "")
        Dim item6 As MyComboBoxItem = New MyComboBoxItem("5", "0.70", "", "")
        Dim item7 As MyComboBoxItem = New MyComboBoxItem("6", "0.77", "", "")
        Dim item8 As MyComboBoxItem = New MyComboBoxItem("7", "0.84", "", "")
        Dim item9 As MyComboBoxItem = New MyComboBoxItem("8", "0.91", "", "")
        Dim item10 As MyComboBoxItem = New MyComboBoxItem("9", "0.98", "", "")
        Dim item11 As MyComboBoxItem = New MyComboBoxItem("10", "1.05", "", "")
        Dim item12 As MyComboBoxItem = New MyComboBoxItem("11", "1.12", "", "")
        Dim item13 As MyComboBoxItem = New MyComboBoxItem("12", "1.19", "", "")
        Dim item14 As MyComboBoxItem = New MyComboBoxItem("13", "1.26", "", "")
        Dim item15 As MyComboBoxItem = New MyComboBoxItem("14", "1.33", "", "")
        Dim item16 As MyComboBoxItem = New MyComboBoxItem("15", "1.40", "", "")

        Ctl.Items.Add(item1) 'index0
        Ctl.Items.Add(item2) 'index1
        Ctl.Items.Add(item3) 'index2
        Ctl.Items.Add(item4) 'index3
        Ctl.Items.Add(item5) 'index4
        Ctl.Items.Add(item6) 'index5
        Ctl.Items.Add(item7) 'index6
        Ctl.Items.Add(item8) 'index7
        Ctl.Items.Add(item9) 'index8
        Ctl.Items.Add(item10) 'index9
        Ctl.Items.Add(item11) 'index10
        Ctl.Items.Add(item12) 'index11
        Ctl.Items.Add(item13) 'index12
        Ctl.Items.Add(item14) 'index13
        Ctl.Items.Add(item15) 'index14
        Ctl.Items.Add(item16) 'index15
    End Sub

    ''' <summary>
    ''' Index n has id "n" and text 25 + 5·n, so index 0 is "25", index 9 is "70" and index 15 is
    ''' "100".
    ''' </summary>
    Private Sub SetComboBoxModRrestCurrent(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "25", "", "")
        Dim item2 As MyComboBoxItem = New MyComboBoxItem("1", "30", "", "")
        Dim item3 As MyComboBoxItem = New MyComboBoxItem("2", "35", "", "")
        Dim item4 As MyComboBoxItem = New MyComboBoxItem("3", "40", "", "")
        Dim item5 As MyComboBoxItem = New MyComboBoxItem("4", "45", "", "")
        Dim item6 As MyComboBoxItem = New MyComboBoxItem("5", "50", "", "")
        Dim item7 As MyComboBoxItem = New MyComboBoxItem("6", "55", "", "")
        Dim item8 As MyComboBoxItem = New MyComboBoxItem("7", "60", "", "")
        Dim item9 As MyComboBoxItem = New MyComboBoxItem("8", "65", "", "")
        Dim item10 As MyComboBoxItem = New MyComboBoxItem("9", "70", "", "")
        Dim item11 As MyComboBoxItem = New MyComboBoxItem("10", "75", "", "")
        Dim item12 As MyComboBoxItem = New MyComboBoxItem("11", "80", "", "")
        Dim item13 As MyComboBoxItem = New MyComboBoxItem("12", "85", "", "")
        Dim item14 As MyComboBoxItem = New MyComboBoxItem("13", "90", "", "")
        Dim item15 As MyComboBoxItem = New MyComboBoxItem("14", "95", "", "")
        Dim item16 As MyComboBoxItem = New MyComboBoxItem("15", "100", "", "")

        Ctl.Items.Add(item1) 'index0
        Ctl.Items.Add(item2) 'index1
        Ctl.Items.Add(item3) 'index2
        Ctl.Items.Add(item4) 'index3
        Ctl.Items.Add(item5) 'index4
        Ctl.Items.Add(item6) 'index5
        Ctl.Items.Add(item7) 'index6
        Ctl.Items.Add(item8) 'index7
        Ctl.Items.Add(item9) 'index8
        Ctl.Items.Add(item10) 'index9
        Ctl.Items.Add(item11) 'index10
        Ctl.Items.Add(item12) 'index11
        Ctl.Items.Add(item13) 'index12
        Ctl.Items.Add(item14) 'index13
        Ctl.Items.Add(item15) 'index14
        Ctl.Items.Add(item16) 'index15
    End Sub


    ''' <summary>
    ''' The entries are sorted by their displayed value, and only the third field equals the index.
    ''' The first field departs from the index from index 6 to 11. For example, index 6 shows "16"
    ''' with id "9", and index 7 shows "20" with id "6". A conversion between index and id must
    ''' therefore go through the item and not the position.
    ''' </summary>
    Private Sub SetSomboBoxModStepResolution(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "1", "0", "")
        Dim item2 As MyComboBoxItem = New MyComboBoxItem("1", "2", "1", "")
        Dim item3 As MyComboBoxItem = New MyComboBoxItem("2", "4", "2", "")
        Dim item4 As MyComboBoxItem = New MyComboBoxItem("3", "5", "3", "")
        Dim item5 As MyComboBoxItem = New MyComboBoxItem("4", "8", "4", "")
        Dim item6 As MyComboBoxItem = New MyComboBoxItem("5", "10", "5", "")
        Dim item7 As MyComboBoxItem = New MyComboBoxItem("9", "16", "6", "")
        Dim item8 As MyComboBoxItem = New MyComboBoxItem("6", "20", "7", "")
        Dim item9 As MyComboBoxItem = New MyComboBoxItem("10", "25", "8", "")
        Dim item10 As MyComboBoxItem = New MyComboBoxItem("7", "40", "9", "")
        Dim item11 As MyComboBoxItem = New MyComboBoxItem("11", "50", "10", "")
        Dim item12 As MyComboBoxItem = New MyComboBoxItem("8", "80", "11", "")
        Dim item13 As MyComboBoxItem = New MyComboBoxItem("12", "100", "12", "")
        Dim item14 As MyComboBoxItem = New MyComboBoxItem("13", "125", "13", "")
        Dim item15 As MyComboBoxItem = New MyComboBoxItem("14", "200", "14", "")
        Dim item16 As MyComboBoxItem = New MyComboBoxItem("15", "250", "15", "")

        Ctl.Items.Add(item1) 'index0
        Ctl.Items.Add(item2) 'index1
        Ctl.Items.Add(item3) 'index2
        Ctl.Items.Add(item4) 'index3
        Ctl.Items.Add(item5) 'index4
        Ctl.Items.Add(item6) 'index5
        Ctl.Items.Add(item7) 'index6
        Ctl.Items.Add(item8) 'index7
        Ctl.Items.Add(item9) 'index8
        Ctl.Items.Add(item10) 'index9
        Ctl.Items.Add(item11) 'index10
        Ctl.Items.Add(item12) 'index11
        Ctl.Items.Add(item13) 'index12
        Ctl.Items.Add(item14) 'index13
        Ctl.Items.Add(item15) 'index14
        Ctl.Items.Add(item16) 'index15

    End Sub
    ''' <summary>
    ''' Id "0" is added first and id "1" second, so in this list and in the other two-entry lists
    ''' the selected index equals the id.
    ''' </summary>
    Private Sub SetComboBoxEnableDisable(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "Disable", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "Enable", "", "")

        Ctl.Items.Add(item1)
    End Sub
    ''' <summary>
    ''' Id 0 is "Instant" and id 1 is "Slow".
    ''' </summary>
    Private Sub SetComboBoxInstantSlow(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "Instant", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "Slow", "", "")

        Ctl.Items.Add(item1)
    End Sub
    ''' <summary>
    ''' The text order is the reverse of SetComboBoxInstantSlow: id 0 is "Slow" and id 1 is
    ''' "Instant". The hardware-limit and software-limit stop-mode boxes therefore map the same text
    ''' to different ids.
    ''' </summary>
    Private Sub SetComboBoxInstantSlow2(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "Slow", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "Instant", "", "")

        Ctl.Items.Add(item1)
    End Sub
    Private Sub SetComboBoxHighLow(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "Low", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "High", "", "")

        Ctl.Items.Add(item1)
    End Sub
    Private Sub SetComboBoxStepOut(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "Drive End", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "While Drive", "", "")

        Ctl.Items.Add(item1)
    End Sub
    Private Sub SetComboBoxHomeLimit(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "Home", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "Limit", "", "")

        Ctl.Items.Add(item1)
    End Sub
    ''' <summary>
    ''' Id 0 is "+" and id 1 is "-". The list is shared by every home-search step direction box on
    ''' both axes.
    ''' </summary>
    Private Sub SetComboBoxPlusMinus(ByVal Ctl As System.Windows.Forms.ComboBox)
        Dim item1 As MyComboBoxItem = New MyComboBoxItem("0", "+", "", "")

        Ctl.Items.Add(item1)

        item1 = New MyComboBoxItem("1", "-", "", "")

        Ctl.Items.Add(item1)
    End Sub

    ''' <summary>
    ''' ColorMode and BackColor are both set to the gray pattern, with BackColor taken from
    ''' GetUpButtonBackColor, so the two stay consistent for the Apply and Close buttons.
    ''' </summary>
    Private Sub SetButtonBackColor()
        ' 適用ボタンの背景色を設定
        BtnApply.ColorMode = SharedEnum.BtnColorPattern.Gray
        BtnApply.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

        ' 閉じるボタンの背景色を設定
        BtnCancel.ColorMode = SharedEnum.BtnColorPattern.Gray
        BtnCancel.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

    End Sub
#End Region

End Class
