''' <summary>
''' Edits the parameters of one program step for the commands IJP, PJP, OUT and OTP. The caller sets
''' Command, Axis, Value, OldCommand and OldValue, shows the form, and reads Value back after it
''' closes. On Shown the form applies its title, creates the ShowMessage helper, lays out the
''' controls for the command, and then splits the existing Value on ';' into the signal, level,
''' position, pulse width or jump controls. TxtValue and TxtJump are validated when focus leaves
''' them, and a non-zero error code keeps focus in the box. OK joins the fields with " ; " into
''' Value, while Cancel copies OldCommand and OldValue back.
''' </summary>
Public Class FrmProgramSub
    '---------------------------------------------------------------------------
    ' クラス：プログラム画面2の命令入力画面
    '   
    ' 機能：命令入力処理を行う
    '
    ' 注意：
    '
    ' 履歴：2010.11.01
    '---------------------------------------------------------------------------
    '---------------------------------------------------------------------------
    ' 定義
    '---------------------------------------------------------------------------    
    Private mFrmProgram As FrmProgram
    ''' <summary>
    ''' Created in the Shown handler and disposed in FormClosing, so it exists only between those
    ''' two events. Both Validating handlers use it to show an error code together with its range
    ''' arguments.
    ''' </summary>
    Private mMessage As ShowMessage

    '---------------------------------------------------------------------------
    ' 変数
    '---------------------------------------------------------------------------    
    ' コマンド
    Private _Command As String
    ''' <summary>
    ''' Every Select or If in this form branches on this value. Only IJP, PJP, OUT and OTP have a
    ''' layout, parser and builder. Any other value leaves the designer layout unchanged and makes
    ''' OK store an empty Value.
    ''' </summary>
    Public Property Command() As String
        Get
            Return _Command
        End Get
        Set(ByVal value As String)
            _Command = value
        End Set
    End Property

    ' 古いコマンド
    Private _OldCommand As String
    ''' <summary>
    ''' Cancel copies this back into Command, so the caller must set it before showing the form. If
    ''' it is left as Nothing, Cancel sets Command to Nothing.
    ''' </summary>
    Public Property OldCommand() As String
        Get
            Return _OldCommand
        End Get
        Set(ByVal value As String)
            _OldCommand = value
        End Set
    End Property

    ' 軸
    Private _Axis As String
    ''' <summary>
    ''' Compared only with "X". Any other text, including Nothing, takes the Y-axis scale in
    ''' TxtValue_Validating. It is also passed to ComPort for the display unit and put in front of
    ''' LblAxis's text.
    ''' </summary>
    Public Property Axis() As String
        Get
            Return _Axis
        End Get
        Set(ByVal value As String)
            _Axis = value
        End Set
    End Property

    ' 値
    Private _Value As String
    ''' <summary>
    ''' Holds both input and output. On Shown it is the step text split into the fields. After OK it
    ''' is replaced by the rebuilt text, or by an empty string if building throws or Command matches
    ''' no case.
    ''' </summary>
    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property
    ' 古い値
    Private _OldValue As String
    ''' <summary>
    ''' Cancel restores this into Value, so after Cancel the caller gets the saved text and nothing
    ''' typed in the dialog.
    ''' </summary>
    Public Property OldValue() As String
        Get
            Return _OldValue
        End Get
        Set(ByVal value As String)
            _OldValue = value
        End Set
    End Property

    '---------------------------------------------------------------------------
    ' メソッド
    '---------------------------------------------------------------------------   
    '---------------------------------------------------------------------------
    ' 機能：コンストラクタ処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Public Sub New(ByVal frm As FrmProgram)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mFrmProgram = frm
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：FormClosingイベント    
    '
    ' 機能説明：
    '           
    ' 備考：  
    '---------------------------------------------------------------------------
    Private Sub FrmProgramSub_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Message 解放   
        mMessage.Dispose()

    End Sub
    '---------------------------------------------------------------------------
    ' 機能：Loadイベント   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub FrmProgramSub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：Shownイベント   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub FrmProgramSub_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' 日本語にする場合に使用
        FrmProgramSub_Jpn_Language()
        ' 定義
        mMessage = New ShowMessage()

        ' フォームをフォーマットする処理
        SetFormFormat()

        ' 入力パラメータ設定
        SetInputParameter()

        ' ボタンバックカラー設定
        SetButtonBackColor()

    End Sub

    '---------------------------------------------------------------------------
    ' 機能：「Ok」ボタンを押された時の処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' EditReturnProgram catches its own errors and always writes Value before closing, so this
        ' Catch only sees failures outside that routine. The form closes on either path.
        Try
            ' プログラムに戻る処理
            EditReturnProgram()

        Catch ex As Exception
            ' Failures are written to the console and shown in a plain message box, and Finally
            ' still closes the form.
            Console.WriteLine(ex.Message)
            MessageBox.Show(ex.Message)
        Finally
            ' 終了する処理
            Me.Close()
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：「Cancel」ボタンを押された時の処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Undo path: the caller's saved values are put back and the fields are not read, so
        ' anything typed is discarded.
        Command = OldCommand

        Value = OldValue

        ' 終了する処理
        Me.Close()
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：「TxtValue」GotFocus処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtValue.GotFocus
        ' A new CheckItem is created and disposed for each focus event. This is the counterpart of
        ' SetTextBoxLostFocus in TxtValue_Validated.
        Dim check As New CheckItem
        check.SetTextBoxGotFocus(Me.TxtValue)
        check.Dispose()
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：「TxtValue」TextChanged処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtValue.TextChanged

    End Sub

    '---------------------------------------------------------------------------
    ' 機能：「TxtValue」Validated処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtValue_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtValue.Validated

        ' Both helpers are disposed in Finally whether formatting succeeds or throws.
        Dim comport As New ComPort
        Dim check As New CheckItem
        Try

            ' Validated only runs after TxtValue_Validating has let focus leave, so the text
            ' formatted here has already passed the range check. Commands other than PJP and OTP
            ' leave the text untouched.
            If Command = "PJP" Then           ' 規定座標ジャンプ
                '移動速度の値エリアの最後に単位を出力する
                Dim unit As String = comport.GetDispPositionFormat(Axis)
                ' PJP appends the unit string that ComPort returns for the current axis. OTP uses
                ' the overload without a unit argument.
                check.SetTextBoxLostFocus(Me.TxtValue, unit)
            ElseIf Command = "OTP" Then       ' 出力信号パルス幅

                ' パルス幅の値エリアの最後に単位を出力する
                check.SetTextBoxLostFocus(Me.TxtValue)
            End If

        Catch ex As Exception
            ' Errors are logged and shown with the class and method name and gApplicationNameShort
            ' as the caption, and the box text stays as it was.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                            gApplicationNameShort, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If comport IsNot Nothing Then
                comport.Dispose()
            End If
            If Not check Is Nothing Then
                check.Dispose()
            End If
        End Try
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：「TxtValue」Validating処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtValue.Validating

        ' マウスをクリックした時にチェックしない
        If Not Me.ActiveControl.CausesValidation Then
            ' コントロールをクリックすると
            Exit Sub
        End If
        ' ComPort is only used here to convert the position limits, and it is disposed in Finally.
        Dim comport As New ComPort

        Try
            ' For commands other than PJP and OTP, both limits stay 0. CheckValueField then has no
            ' matching case and returns 0, so those commands always pass.
            Dim checkret As Integer = 0
            Dim pulse_min As Double = 0
            Dim pulse_max As Double = 0

            ' PJP limits are the shared position minimum and maximum constants, each passed
            ' through ComPort.GetPositionDispValue2 with the axis's pulse scale numerator and
            ' denominator.
            If Command = "PJP" Then                         ' 規定座標ジャンプ
                ' Only "X" picks the X scale. Every other Axis value uses the Y scale.
                If Axis = "X" Then                          ' Ｘ軸
                    pulse_min = comport.GetPositionDispValue2(CmdPrgmPositionMinValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                    pulse_max = comport.GetPositionDispValue2(CmdPrgmPositionMaxValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                Else                                        ' Ｙ軸
                    pulse_min = comport.GetPositionDispValue2(CmdPrgmPositionMinValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                    pulse_max = comport.GetPositionDispValue2(CmdPrgmPositionMaxValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                End If

            ElseIf Command = "OTP" Then
                ' 変数初期化
                pulse_min = 1
                ' OTP accepts 1 to 65535 whatever the axis. These two numbers are also the ones
                ' printed in the error message.
                pulse_max = 65535
            End If
            ' The maximum is passed first, then the minimum, matching CheckValueField's parameter
            ' order.
            checkret = CheckValueField(pulse_max, pulse_min)
            If checkret <> 0 Then
                ' The error code and both limits as text go to ShowMessage. Setting e.Cancel keeps
                ' focus in TxtValue until the value passes. Moving to a control whose
                ' CausesValidation is False skips this handler through the early exit above.
                mMessage.ShowMessageBox(checkret, pulse_min.ToString(), pulse_max.ToString())
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                            gApplicationNameShort, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not comport Is Nothing Then
                comport.Dispose()
            End If
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：「TxtJump」GotFocus処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtJump_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJump.GotFocus
        ' Same focus handling as TxtValue, applied to the jump box.
        Dim check As New CheckItem
        check.SetTextBoxGotFocus(Me.TxtJump)
        check.Dispose()
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：「TxtJump」TextChanged処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtJump_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJump.TextChanged

    End Sub
    '---------------------------------------------------------------------------
    ' 機能：「TxtJump」KeyPress処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtJump_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtJump.KeyPress

        ' 英字は大文字にする
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：「TxtJump」Validating処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub TxtJump_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtJump.Validating

        ' checkret starts at 0, so an empty jump box passes without any check.
        Dim checkret As Integer = 0
        Dim check As New CheckItem
        Try
            '２行目ジャンプです　入力がる場合だけチェックする
            If TxtJump.Text <> "" Then
                check.Value = TxtJump.Text
                ' The category check runs first, and the label check runs only if it returned 0,
                ' so the code shown is the first failing one.
                checkret = check.CheckInputItemJumpLabelCategory()
                If checkret = 0 Then
                    checkret = check.CheckInputItemJmpLabel()
                End If

                If checkret <> 0 Then
                    '最後のエラーコントロールのオブジェクトにフォーカスをセットする
                    mMessage.ShowMessageBox(checkret, "", "")
                    ' The ShowMessage arguments are blank because a jump label has no numeric
                    ' range. Cancelling keeps focus in TxtJump.
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbNewLine & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, _
                            gApplicationNameShort, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposed in Finally so the checker is released even when a check throws.
            check.Dispose()
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：フォームをフォーマットする処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetFormFormat()

        Try

            'Ok,Cancelボタン色エリアをセットする
            BtnOk.ColorMode = SharedEnum.BtnColorPattern.Gray
            ' Both buttons use the Gray pattern here, and SetButtonBackColor later maps Gray to
            ' their background colour.
            BtnCancel.ColorMode = SharedEnum.BtnColorPattern.Gray

            'コマンド編集
            Select Case Command
                ' Each branch sets visibility, positions and combo lists for one command. Errors
                ' here are only written to the console, so the form still opens with whatever
                ' layout was reached.
                Case "IJP"           ' 入力信号条件ジャンプ
                    SetFormFormatIjp()

                Case "PJP"           ' 規定座標ジャンプ
                    SetFormFormatPjp()

                Case "OUT"           ' 信号出力
                    SetFormFormatOut()

                Case "OTP"           ' 出力信号パルス幅
                    SetFormFormatOtp()

            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：IJPコマンドのフォーマット設定
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetFormFormatIjp()

        Try
            With Me

                '「Signal」ラベル、コンボ表示
                .lblSignal.Visible = True
                .CmbSignal.Visible = True

                ' 「Level」ラベル、コンボ表示
                .LblLevel.Visible = True
                .CmbLevel.Visible = True

                ' 「Jump」ラベル、コンボ表示
                .LblJump.Visible = True
                .TxtJump.Visible = True

                ' 「Value」ラベル、コンボ非表示
                .LblValue.Visible = False
                .TxtValue.Visible = False
                .LblValueUnit.Visible = False

                ' コンボセットする
                SetComboBoxHighLow(.CmbLevel)
                ' IJP shows signal, level and jump. The level list is Low/Hi and the signal list
                ' comes from the IJP branch of SetComboBoxOutSignal. TxtValue is hidden, so no
                ' value is entered for this command.
                SetComboBoxOutSignal("IJP")

            End With
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：PJPコマンドのフォーマット設定
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetFormFormatPjp()

        Try
            With Me

                '「Signal」ラベル、コンボ非表示
                .lblSignal.Visible = False
                .CmbSignal.Visible = False

                ' 「Level」ラベル、コンボ非表示
                .LblLevel.Visible = False
                .CmbLevel.Visible = False

                ' 「Jump」ラベル、コンボ表示
                .LblJump.Visible = True
                .TxtJump.Visible = True

                ' 「Value」ラベル表示
                .LblValue.Visible = True
                .LblValue.Text = "Position"
                .TxtValue.Visible = True
                ' PJP has no separate unit label. TxtValue_Validated appends the unit inside the
                ' text box instead.
                .LblValueUnit.Visible = False

                    ' Fixed layout for PJP: labels at x 8 and boxes at x 88, with the position row
                    ' at y 17 and the jump row at y 44.
                    .LblValue.Left = 8
                    .LblValue.Top = 17
                    .TxtValue.Left = 88
                    .TxtValue.Top = 17
                    .LblJump.Left = 8
                    .LblJump.Top = 44
                    .TxtJump.Left = 88
                    .TxtJump.Top = 44

                If False Then
                    .LblValue.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
                    .LblValue.Text = "位置"
                End If
            End With
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：OUTコマンドのフォーマット設定
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetFormFormatOut()

        Try
            With Me

                '「Signal」ラベル、コンボ表示
                .lblSignal.Visible = True
                .CmbSignal.Visible = True

                ' 「Level」ラベル、コンボ表示
                .LblLevel.Visible = True
                .CmbLevel.Visible = True

                ' 「Jump」ラベル、コンボ非表示
                .LblJump.Visible = False
                .TxtJump.Visible = False

                ' 「Value」ラベル、ボックス非表示
                .LblValue.Visible = False
                .TxtValue.Visible = False
                .LblValueUnit.Visible = False

                'コンボセットする
                SetComboBoxOnOff(.CmbLevel)
                ' OUT uses Off/On for the level and hides the value and jump boxes, so its stored
                ' text has only two fields.
                SetComboBoxOutSignal("OUT")

            End With
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：OTPコマンドのフォーマット設定
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetFormFormatOtp()
        Try
            With Me

                '「Signal」ラベル、コンボ表示
                .lblSignal.Visible = True
                .CmbSignal.Visible = True

                ' 「Level」ラベル、Comboボックス非表示
                .LblLevel.Visible = False
                .CmbLevel.Visible = False

                ' 「Jump」ラベル、Txetボックス非表示
                .LblJump.Visible = False
                .TxtJump.Visible = False

                ' 「Value」ラベル、ボックス表示
                .LblValue.Visible = True
                .TxtValue.Visible = True
                ' OTP shows the unit label beside TxtValue and hides the level and jump controls.
                .LblValueUnit.Visible = True
                .LblValue.Text = "Pulse Width"

                ' The signal label sits at y 18 while its combo is at y 17. The value row below
                ' uses y 44, the same as PJP's second row.
                .lblSignal.Left = 8
                .lblSignal.Top = 18
                .CmbSignal.Left = 88
                .CmbSignal.Top = 17

                .LblValue.Left = 8
                .LblValue.Top = 44
                .TxtValue.Left = 88
                .TxtValue.Top = 44

                .LblValueUnit.Left = 178
                .LblValueUnit.Top = 44

                If False Then
                    .LblValue.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
                    .LblValue.Text = "パルス幅"
                End If
            End With
            'コンボセットする

            SetComboBoxOutSignal("OTP")

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：コンボボックス（上位）の項目を設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetComboBoxHighLow(ByVal Ctl As ComboBox)

        ' Items are appended, not replaced. SetFormFormat calls this once per Shown, so the list
        ' holds these two entries in this order. EditReturnProgramIjp writes back the selected
        ' item's Value1, not the displayed text.
        Ctl.Items.Add(New MyComboBoxItem("0", "Low", "", ""))
        Ctl.Items.Add(New MyComboBoxItem("1", "Hi", "", ""))

    End Sub

    '---------------------------------------------------------------------------
    ' 機能：コンボボックス（上位）の項目を設定する処理
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetComboBoxOnOff(ByVal Ctl As ComboBox)

        ' Same shape as SetComboBoxHighLow but with Off/On, and used only for OUT.
        Ctl.Items.Add(New MyComboBoxItem("0", "Off", "", ""))
        Ctl.Items.Add(New MyComboBoxItem("1", "On", "", ""))

    End Sub

    ''' <summary>
    ''' Fills CmbSignal from the command and the global gExecMode. TwoAxes adds a second group of
    ''' codes, so OUT and OTP get 4 entries instead of 2, and IJP gets 18 instead of 12.
    ''' </summary>
    Private Sub SetComboBoxOutSignal(ByVal Cmd As String)
        With Me

            If Cmd = "OUT" OrElse Cmd = "OTP" Then
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    .CmbSignal.Items.Add("01")
                    .CmbSignal.Items.Add("02")
                    .CmbSignal.Items.Add("11")
                    .CmbSignal.Items.Add("12")

                Else
                    .CmbSignal.Items.Add("01")
                    .CmbSignal.Items.Add("02")
                End If

            ElseIf Cmd = "IJP" Then

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    .CmbSignal.Items.Add("01")
                    .CmbSignal.Items.Add("02")
                    .CmbSignal.Items.Add("03")
                    .CmbSignal.Items.Add("04")
                    .CmbSignal.Items.Add("05")
                    .CmbSignal.Items.Add("06")

                    .CmbSignal.Items.Add("11")
                    .CmbSignal.Items.Add("12")
                    .CmbSignal.Items.Add("13")
                    .CmbSignal.Items.Add("14")
                    .CmbSignal.Items.Add("15")
                    .CmbSignal.Items.Add("16")
                Else
                    .CmbSignal.Items.Add("01")
                    .CmbSignal.Items.Add("02")
                    .CmbSignal.Items.Add("03")
                    .CmbSignal.Items.Add("04")
                    .CmbSignal.Items.Add("05")
                    .CmbSignal.Items.Add("06")

                End If

                ' The 21 to 26 group is added for IJP in both modes, after the mode-dependent
                ' entries.
                .CmbSignal.Items.Add("21")
                .CmbSignal.Items.Add("22")
                .CmbSignal.Items.Add("23")
                .CmbSignal.Items.Add("24")
                .CmbSignal.Items.Add("25")
                .CmbSignal.Items.Add("26")
            End If

        End With
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetInputParameter()
        Try

            ' With no Value the fields stay empty, and OK still builds a Value from whatever is
            ' then entered.
            If Value Is Nothing Then
                Exit Sub
            End If

            'コマンド編集
            Select Case Command
                ' SetFormFormat has already shown the right controls and filled their lists,
                ' because the Shown handler calls it first. Unlike SetFormFormat, errors here are
                ' rethrown after logging.
                Case "IJP"           ' 入力信号条件ジャンプ
                    SetInputParameterIjp()
                Case "PJP"           ' 規定座標ジャンプ
                    SetInputParameterPjp()
                Case "OUT"           ' 信号出力
                    SetInputParameterOut()
                Case "OTP"           ' 出力信号パルス幅
                    SetInputParameterOtp()
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetInputParameterIjp()

        Try
            '  例 IN1 ; ON   ; 005
            '　　外部信号
            Dim value_index As Integer
            ' Parsing expects one space on each side of every ';', which is the format the
            ' builders write. Example "01 ; Hi ; L5": the first ';' is at index 3, so the signal
            ' is Substring(0, 2) = "01".
            value_index = Value.IndexOf(";")
            If value_index = -1 Then
                ' With no ';' nothing is filled. A ';' at index 0 gives a length of -1, so
                ' Substring throws, and that is logged and rethrown.
                Exit Sub
            End If

            Me.CmbSignal.Text = Value.Substring(0, value_index - 1)

            ' レベル
            Dim level_index As Integer
            level_index = Value.IndexOf(";", value_index + 1)
            ' If there is no second ';', the signal is set but the level and jump stay empty.
            If level_index = -1 Then
                Exit Sub
            End If
            ' The length is level_index - value_index - 3, which drops the space after the first
            ' ';' and the space before the second. In the example the second ';' is at 8, so
            ' Substring(5, 8 - 3 - 3 = 2) = "Hi", and the jump is Substring(10) = "L5".
            Me.CmbLevel.Text = Value.Substring(value_index + 1 + 1, level_index - value_index - 1 - 1 - 1)

            ' ジャンプ先
            Me.TxtJump.Text = Value.Substring(level_index + 1 + 1)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub


    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetInputParameterPjp()
        Try
            '  例 X = 1234 ; 1000 
            '　　ジャンプ先のポジション
            Dim value_index As Integer
            ' Same spacing rule: "1234 ; L5" puts "1234" in TxtValue and "L5" in TxtJump. With no
            ' ';' both stay empty.
            value_index = Value.IndexOf(";")
            If value_index = -1 Then
                Exit Sub
            End If

            Me.TxtValue.Text = Value.Substring(0, value_index - 1)

            '  ２行目ジャンプ
            Me.TxtJump.Text = Value.Substring(value_index + 1 + 1)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetInputParameterOut()

        Try
            '  例 IN1 ; ON   
            '　　外部信号
            Dim value_index As Integer
            ' Example "01 ; On": the signal is "01" and the level text is everything after "; ",
            ' here "On".
            value_index = Value.IndexOf(";")
            If value_index = -1 Then
                Exit Sub
            End If

            Me.CmbSignal.Text = Value.Substring(0, value_index - 1)

            ' Levelので、ジャンプ先
            Me.CmbLevel.Text = Value.Substring(value_index + 1 + 1)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub


    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetInputParameterOtp()

        Try
            '  例 P1 ; 2000   
            '　　外部信号
            Dim value_index As Integer
            ' Example "01 ; 2000": the signal is "01" and TxtValue receives "2000".
            value_index = Value.IndexOf(";")
            If value_index = -1 Then
                Exit Sub
            End If

            '  信号出力
            Me.CmbSignal.Text = Value.Substring(0, value_index - 1)

            ' パルス幅
            Me.TxtValue.Text = Value.Substring(value_index + 1 + 1)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：プログラムに戻る処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub EditReturnProgram()
        ' buf stays empty if Command matches no case or a builder throws. Finally stores it in
        ' Value either way and then closes the form.
        Dim buf As String = ""


        Try

            'コマンド編集
            Select Case Command
                Case "IJP"           ' 入力信号条件ジャンプ
                    buf = EditReturnProgramIjp()
                Case "PJP"           ' 規定座標ジャンプ
                    buf = EditReturnProgramPjp()
                Case "OUT"           ' 信号出力
                    buf = EditReturnProgramOut()
                Case "OTP"           ' 出力信号パルス幅
                    buf = EditReturnProgramOtp()
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            Value = buf
            Me.Close()
        End Try
    End Sub

    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Function EditReturnProgramIjp() As String
        Dim buf As String = ""

        Try
            If Me.CmbSignal.Text <> "" Then
                buf = Me.CmbSignal.Text
            Else
                buf = ""
            End If
            ' The " ; " separators are written even when a part is empty, which keeps field
            ' positions fixed for the parsers. With nothing entered the result is " ;  ; ".
            buf = buf & " ; "
            ' The level comes from the selected MyComboBoxItem's Value1 and is empty when nothing
            ' is selected. For example, signal "01", a selected level item and jump "L5" give "01
            ' ; " plus that Value1 plus " ; L5".
            If Me.CmbLevel.SelectedIndex <> -1 Then
                Dim cmb As MyComboBoxItem = DirectCast(Me.CmbLevel.SelectedItem, MyComboBoxItem)
                buf = buf & cmb.Value1
            Else
                buf = buf & ""
            End If
            buf = buf & " ; "
            buf = buf & Me.TxtJump.Text

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        Return buf
    End Function


    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Function EditReturnProgramPjp() As String
        Dim buf As String = ""

        Try
            If Me.TxtValue.Text <> "" Then
                ' Commas are removed from the position, so "1,234" with jump "L5" is stored as
                ' "1234 ; L5".
                buf = Me.TxtValue.Text.Replace(",", "")
            Else
                buf = ""
            End If
            buf = buf & " ; "
            buf = buf & Me.TxtJump.Text

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        Return buf
    End Function


    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Function EditReturnProgramOut() As String
        Dim buf As String = ""

        Try
            If Me.CmbSignal.Text <> "" Then
                buf = Me.CmbSignal.Text
            Else
                buf = ""
            End If
            buf = buf & " ; "
            ' Two fields only: the signal, " ; ", then the selected level's Value1, or nothing
            ' when no item is selected.
            If Me.CmbLevel.SelectedIndex <> -1 Then
                Dim cmb As MyComboBoxItem = DirectCast(Me.CmbLevel.SelectedItem, MyComboBoxItem)
                buf = buf & cmb.Value1
            Else
                buf = buf & ""
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        Return buf
    End Function


    '---------------------------------------------------------------------------
    ' 機能：項目のValueを設定する処理  
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Private Function EditReturnProgramOtp() As String
        Dim buf As String = ""

        Try

            If Me.CmbSignal.Text <> "" Then
                buf = Me.CmbSignal.Text
            Else
                buf = ""
            End If
            buf = buf & " ; "
            If Me.TxtValue.Text <> "" Then
                ' Commas are removed as for PJP, so "01" and "2,000" give "01 ; 2000".
                buf = buf & Me.TxtValue.Text.Replace(",", "")
            Else
                buf = buf & ""
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
        Return buf
    End Function
    '---------------------------------------------------------------------------
    ' 機能：Valueのチェック処理
    '
    ' 機能説明：
    ' 引数：
    '   MaxValue As Double  : 最大値
    '   MinValue As Double  : 最小値
    ' 戻り値：エラーコード       
    '
    ' 機能説明：
    '           座標値（パルス値）によって、チェックする
    '   
    ' 備考：  
    '---------------------------------------------------------------------------
    Private Function CheckValueField(ByVal MaxValue As Double, ByVal MinValue As Double) As Integer

        ' checkret defaults to 0, so blank text, or a Command other than PJP and OTP, returns 0
        ' for no error.
        Dim checkret As Integer
        Dim check As New CheckItem
        Dim comport As New ComPort
        Try

            '値エリアはブランクの場合、処理しない
            If TxtValue.Text.Trim <> "" Then

                check.Axis = Axis           ' 軸
                ' The text is handed to CheckItem exactly as typed, together with the axis.
                check.Value = TxtValue.Text ' 座標値

                Select Case Command
                    Case "PJP"          ' "PJP"   例 X = 1234 ; 1000 
                        ' Both commands run the same two steps: a numeric check first, then a
                        ' range check against MinValue and MaxValue, but only if the first check
                        ' returned 0.
                        checkret = check.CheckInputItemMandatoryNumeric("")
                        If checkret = 0 Then
                            checkret = check.CheckInputItemPosition(2, MinValue, MaxValue)
                        End If

                    Case "OTP"          ' "OTP"   例 P1 ; 2000 
                        checkret = check.CheckInputItemMandatoryNumeric("")
                        If checkret = 0 Then
                            checkret = check.CheckInputItemPosition(2, MinValue, MaxValue)
                        End If
                End Select

            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        Finally
            ' The return value is assigned in Finally before the helpers are disposed. On an
            ' exception it is rethrown afterwards, and TxtValue_Validating's Catch handles it.
            CheckValueField = checkret
            If Not comport Is Nothing Then
                comport.Dispose()
            End If
            check.Dispose()
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' 機能：ボタンバックカラー設定   
    '
    ' 機能説明：
    '
    ' 備考：
    '---------------------------------------------------------------------------
    Private Sub SetButtonBackColor()

        'Ok,Cancelボタン色エリアをセットする
        BtnOk.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
        ' Gray maps to Color.Empty, which clears any designer background so the buttons fall back
        ' to the default colour.
        BtnCancel.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

    End Sub
    '---------------------------------------------------------------------------
    ' 機能：上位のボタンバックカラー取得処理   
    '
    ' 処理概要：
    ' 機能説明：
    ' 
    ' 備考：　
    '---------------------------------------------------------------------------
    Private Function GetUpButtonBackColor(ByVal ColorMode As Short) As Color
        ' Each pattern maps to a fixed RGB colour converted through its OLE value. Gray gives
        ' Color.Empty, and an unmatched value also does, because the function result is never
        ' assigned and keeps its default.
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
                GetUpButtonBackColor = Color.Empty
            Case SharedEnum.BtnColorPattern.Yellow
                GetUpButtonBackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 0))
        End Select
    End Function

    '---------------------------------------------------------------------------
    ' 機能：日本語にかえる処理   
    '
    ' 機能説明：
    ' 
    ' 備考：
    '---------------------------------------------------------------------------
    Public Sub FrmProgramSub_Jpn_Language()
        If False Then
            Me.Text = Command + " Data入力"
            Me.LblAxis.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Bold)
            Me.LblAxis.Text = Axis + " 軸"

            Me.lblSignal.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
            Me.lblSignal.Text = "信号"
            Me.LblLevel.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
            Me.LblLevel.Text = "レベル"
            Me.LblJump.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
            Me.LblJump.Text = "ジャンプ先"
            Me.BtnCancel.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
            Me.BtnCancel.Text = "キャンセル"
        Else
            ' Only the Else branch runs. The title becomes Command plus " Data Input", for example
            ' "PJP Data Input", and Axis is put in front of LblAxis's existing text, so each call
            ' adds the axis again.
            Me.Text = Command + " Data Input"
            Me.LblAxis.Text = Axis + Me.LblAxis.Text
        End If
    End Sub

End Class
