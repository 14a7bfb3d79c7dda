' Shows and presets the encoder position of the X axis and, in two-axis mode, the Y axis, in one
' of three display scales chosen in a combo box whose choice is saved in gOperationManagement.
' Each axis has a lock/edit state kept in a public Boolean flag and mirrored by its check box
' colour and check mark. EncoderPositionEditSelectAxis is the only method that flips a flag, so
' handlers force the locked result by setting the flag True before calling it. Clicking a field or
' its check box converts the shown text into device units, stores it and unlocks the field;
' entering the field converts the stored value back to the chosen scale. Enter, the setting button
' and the clear button build SRP commands and write them to gSerialPort, after
' ComPort.CheckActionConditions passes and, for the clear button only while the program form is
' visible, after checking that the program form is not in Run mode.
Imports System
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports System.Data.Odbc

Public Class FrmShowEncoderScale
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Sets the edit flags before InitializeComponent and keeps two forms. The program form is read
    ''' for OperationMode and Visible. The jog status form has its error labels and timer cleared
    ''' when a field is clicked. mEncoderSelctMode starts at -1, which is never a combo index, until
    ''' InitializeForm copies in the saved index.
    ''' </summary>
    Public Sub New(ByVal f As FrmProgram, ByVal pJog As FrmJogStatus)
        MyBase.New()

        mEncoderSelctMode = -1
        mEncoderPositionEditX = False
        mEncoderPositionEditY = False

        '
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        '
        InitializeComponent()

        '
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '
        mfrmProgram = f
        mFrmJogStatus = pJog
    End Sub

#Region " フォームの変数定義 "

    '-----------------------------------------------------------------------
    '   変数定義
    '-----------------------------------------------------------------------
    Private mfrmProgram As FrmProgram
    Private mFrmJogStatus As FrmJogStatus

    ''' <summary>
    ''' Index of the chosen display scale. It is written during load and again when the user commits
    ''' a new choice while X is locked.
    ''' </summary>
    Private mEncoderSelctMode As Integer
    ''' <summary>
    ''' X value in the units sent with SRP, converted from the field according to the scale mode. It
    ''' is captured when editing begins and updated after a send, and TxtEncoderPositionX_Enter
    ''' converts it back for display.
    ''' </summary>
    Private mREncoderPosition As Double
    ''' <summary>
    ''' Y counterpart of mREncoderPosition, used in the same way by the Y handlers.
    ''' </summary>
    Private mREncoderPositionY As Double

    ' カレント位置表示 (Y) の状態(T:変更可, F:変更不可)
    Public mEncoderPositionEditX As Boolean
    ''' <summary>
    ''' For both flags, True draws the axis check box gold and checked, and lets the field keep
    ''' focus and be sent. False draws the box in the control colour, unchecked, and the field's
    ''' Enter handler then moves focus to Label1.
    ''' </summary>
    Public mEncoderPositionEditY As Boolean

    ''' <summary>
    ''' Created in Load and used to report out-of-range presets, so the range checks rely on Load
    ''' having run first.
    ''' </summary>
    Private mMessage As ShowMessage

#End Region
#Region " フォームのロード、クローズ "

    ''' <summary>
    ''' Creates the message helper and builds the form. Any exception is written to the console and
    ''' shown in a box with the class and method name, and loading then carries on.
    ''' </summary>
    Private Sub FrmShowEncoderScale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '
            ' インスタンス生成
            mMessage = New ShowMessage

            InitializeForm()
            '

        Catch ex As Exception
            Dim msg As String

            msg = ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name
            Console.WriteLine(msg)
            msg = ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name
            MessageBox.Show(msg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the language routine once the form has been displayed, after Load has already run
    ''' InitializeForm.
    ''' </summary>
    Private Sub FrmShowEncoderScale_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        FrmShowEncoderScale_Jpn_Language()
    End Sub

#End Region
    ''' <summary>
    ''' Text for the unit name label. InitializeForm copies it once during Load and
    ''' EncoderScaleConditionStatus copies it again, so it needs to be set before the form is shown.
    ''' </summary>
    Public Property UnitName As String
#Region " コントロールのイベント "
    ''' <summary>
    ''' Closes the dialog without sending anything, so a value still being edited is not applied.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the scale combo, restores the saved scale, puts both axes into the locked state and
    ''' colours the two buttons. On any exception the remaining setup steps are skipped, and the
    ''' error is logged and shown.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            With Me
                .EncoderScaleUnitNameLabel.Text = .UnitName
                ' エンコーダスケールのコンボボックスを作成
                SetComboBoxItems(.CmbIndicateScale)

                ' The saved scale is held as text. Anything other than "0", "1" or "2" is replaced
                ' with 0 so that Integer.Parse below gets a valid combo index; for example, a
                ' saved "5" ends up as index 0, the plain Encoder scale.
                If ((gOperationManagement.DispEncoderScale = "0") OrElse _
                    (gOperationManagement.DispEncoderScale = "1") OrElse _
                    (gOperationManagement.DispEncoderScale = "2")) = False Then
                    gOperationManagement.DispEncoderScale = 0
                End If
                ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so
                ' restoring the saved choice does not write the settings file again.
                .CmbIndicateScale.SelectedIndex = Integer.Parse(gOperationManagement.DispEncoderScale)
                mEncoderSelctMode = Integer.Parse(gOperationManagement.DispEncoderScale)

                ' カレント位置表示の Y 軸の状態を変更可に設定
                If gExecMode = SharedEnum.ExecMode.AnAxis Then
                    ' In single-axis mode the Y field and check box are blanked and disabled, and
                    ' the Y flag is left True. The Y call to EncoderPositionEditSelectAxis below
                    ' returns early in this mode, so the flag stays that way.
                    .TxtEncoderPositionY.BackColor = System.Drawing.Color.Empty
                    .TxtEncoderPositionY.Enabled = False
                    .TxtEncoderPositionY.Text = ""
                    .ChkEncoderPositionY.Enabled = False
                    mEncoderPositionEditY = True
                End If
                ' Setting a flag True and then calling EncoderPositionEditSelectAxis toggles it to
                ' False. X therefore always starts locked, control-coloured and unchecked, and in
                ' two-axis mode Y starts the same way.
                mEncoderPositionEditX = True
                EncoderPositionEditSelectAxis("X", 0)
                mEncoderPositionEditY = True
                EncoderPositionEditSelectAxis("Y", 0)

                ' Each button gets its colour pattern and the matching up-state colour from
                ' GetUpButtonBackColor.
                .BtnPositionClear.ColorMode = SharedEnum.BtnColorPattern.Blue
                .BtnPositionClear.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)
                .BtnOk.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnOk.BackColor = GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            End With

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a button colour pattern to its up-state colour. RGB packs red + green*256 + blue*65536,
    ''' the OLE layout that FromOle reads, so the colour keeps the given components; for Blue,
    ''' RGB(149, 202, 255) is 16763541. A pattern not listed leaves the default Color value, which
    ''' equals Color.Empty.
    ''' </summary>
    Private Function GetUpButtonBackColor(ByVal ColorMode As Short) As System.Drawing.Color
        Dim ColorData As System.Drawing.Color

        Try
            'リリース状態をUpとする
            Select Case ColorMode
                Case SharedEnum.BtnColorPattern.Red     ' System Red(Amazon)
                    ColorData = ColorTranslator.FromOle(RGB(251, 100, 96))
                Case SharedEnum.BtnColorPattern.Blue    ' System Blue(パステルブルー)
                    ColorData = ColorTranslator.FromOle(RGB(149, 202, 255))
                Case SharedEnum.BtnColorPattern.Green   ' System Green(屋外灰緑色)
                    ColorData = ColorTranslator.FromOle(RGB(128, 255, 128))
                Case SharedEnum.BtnColorPattern.Orange  ' System Orange(オレンジ)
                    ColorData = ColorTranslator.FromOle(RGB(255, 165, 121))
                ' Gray uses the system control colour instead of a fixed RGB value, so it follows
                ' the Windows colour scheme.
                Case SharedEnum.BtnColorPattern.Gray    ' System Gray(コントロール)
                    ColorData = SystemColors.Control
                Case SharedEnum.BtnColorPattern.Yellow  ' System Dummy(ダミー)
                    ColorData = ColorTranslator.FromOle(RGB(255, 255, 0))
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
        Return ColorData
    End Function
    ''' <summary>
    ''' Adds the three scale choices in the order 0, 1, 2. The order matters because the form uses
    ''' SelectedIndex, not the item value, both for the saved setting and for the Select Case on
    ''' IndicateEncoder members.
    ''' </summary>
    Private Sub SetComboBoxItems(ByVal Ctl As ComboBox)
        Try
            Dim wItem0 As New MyComboBoxItem("0", "Encoder", "", "")
            Dim wItem1 As New MyComboBoxItem("1", "Encoder * Enc.Scale", "", "")
            Dim wItem2 As New MyComboBoxItem("2", "Encoder * Enc.Scale * Pul.Scale", "", "")

            Ctl.Items.Add(wItem0)
            Ctl.Items.Add(wItem1)
            Ctl.Items.Add(wItem2)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Unit表の更新
    ''' </summary>
    Public Sub EncoderScaleConditionStatus()
        ' Shows the unit name only while gConnectFlg is True, and blanks the label otherwise.
        If gConnectFlg = True Then
            EncoderScaleUnitNameLabel.Text = UnitName
        Else
            EncoderScaleUnitNameLabel.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' エンコーダポジション表示編集の選択 (共通)
    ''' </summary>
    ''' <param name="Axis">X,Y</param>
    ''' <param name="Mode">0:Red, 1:Gold</param>
    ''' <remarks></remarks>
    Public Sub EncoderPositionEditSelectAxis(ByVal Axis As String, ByVal Mode As Integer)
        ' Toggles one axis between locked and editable. The flag becomes the opposite of its
        ' current value, the check box turns gold when editable and control-coloured when locked,
        ' and the check mark is made to match. Mode 0 sets Checked directly; Mode 1 goes through
        ' Me.Invoke, which runs EncoderPositionSetCheckBoxChecked on the thread that owns the
        ' form. For example, flag True with Mode 0 gives flag False, the control colour and no
        ' check mark.
        Dim wChk As New System.Windows.Forms.CheckBox
        Dim wNewEditState As Boolean = False

        Try
            If Axis = "X" Then
                wChk = ChkEncoderPositionX
                If mEncoderPositionEditX = True Then
                    wNewEditState = False
                    ChkEncoderPositionX.BackColor = System.Drawing.SystemColors.Control
                Else
                    wNewEditState = True
                    ChkEncoderPositionX.BackColor = System.Drawing.Color.Gold
                End If
                mEncoderPositionEditX = wNewEditState
            ElseIf Axis = "Y" Then
                ' In single-axis mode the Y call returns before touching the flag, colour or check
                ' box, so Y keeps whatever value the caller set.
                If gExecMode = SharedEnum.ExecMode.AnAxis Then
                    Exit Sub
                End If
                wChk = ChkEncoderPositionY
                If mEncoderPositionEditY = True Then
                    wNewEditState = False
                    ChkEncoderPositionY.BackColor = System.Drawing.SystemColors.Control
                Else
                    wNewEditState = True
                    ChkEncoderPositionY.BackColor = System.Drawing.Color.Gold
                End If
                mEncoderPositionEditY = wNewEditState
            End If

            ' The check mark is updated for X always, and for Y only in two-axis mode. A Mode
            ' other than 0 or 1 still changes the flag and colour but leaves Checked as it was.
            If (Axis = "X") OrElse (Axis = "Y" AndAlso gExecMode = SharedEnum.ExecMode.TwoAxes) Then
                If Mode = 0 Then
                    wChk.Checked = wNewEditState
                ElseIf Mode = 1 Then
                    Dim d As New DelegateChecked(AddressOf EncoderPositionSetCheckBoxChecked)
                    ' Invoke waits until the UI thread has set the check mark, so the new Checked
                    ' state is in place when this call returns.
                    Me.Invoke(d, New Object() {wChk, wNewEditState})
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
    Private Delegate Sub DelegateChecked(ByVal c As Object, ByVal Bool As Boolean)
    ''' <summary>
    ''' Target of the Mode 1 path, run on the UI thread. It only sets Checked, and any exception is
    ''' logged and rethrown, which Invoke passes back to its caller.
    ''' </summary>
    Private Sub EncoderPositionSetCheckBoxChecked(ByVal c As CheckBox, ByVal Bool As Boolean)
        Try
            c.Checked = Bool
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' エンコーダーポジション設定
    ''' </summary>
    Private Sub BtnEncoderPositionSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEncoderPositionSetting.Click
        ' Sends the typed preset for each axis in edit state, X first and then Y. Each value is
        ' parsed from its field, converted to device units according to the scale mode, checked
        ' against limits derived from the pulse scale, and sent as its own SRP command; the axis
        ' is then locked again. A range error shows a message, puts focus on that field and stops,
        ' so when only Y is out of range, X has already been sent.
        Dim wCmd As String
        Dim wSerial As ComPort
        Dim wValue As Double
        Dim wCheck As CheckItem
        Dim wFormat As String
        Dim wMode As Integer
        Dim CreateCmd As ICreateCommandCommunication
        Dim MinData As Double = 0
        Dim MaxData As Double = 0
        Dim structCommand As New SharedEnum.CommandValues

        wCheck = New CheckItem
        wSerial = New ComPort
        CreateCmd = New CreateCommand

        ' The guards run in this order: device conditions, Run mode of the program form, then at
        ' least one axis in edit state. Each guard returns without sending.
        If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
            Label1.Focus()
            Exit Sub
        End If

        If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
            ' MDI_MANUAL モードの場合、実行を許可しない
            Exit Sub
        End If

        If mEncoderPositionEditX = False AndAlso mEncoderPositionEditY = False Then
            ' 同時刻表示の他の軸が変更可で無い場合、実行を許可しない
            Label1.Focus()
            Exit Sub
        End If

        Try
            ' The combo index selects the conversion. An index that matches none of the
            ' IndicateEncoder cases, such as -1, keeps the plain read taken just before the
            ' Select.
            wMode = CmbIndicateScale.SelectedIndex

            If mEncoderPositionEditX = True Then
                ' X 軸を変更可の場合
                wFormat = "#,0"
                ' This first read with "#,0" is what remains when no case below matches, since
                ' every listed case reads the field again.
                wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                Select Case wMode
                    ' Encoder scale: the field already holds the value to send, so it is used as
                    ' read.
                    Case SharedEnum.IndicateEncoder.Enocder
                        wFormat = "#,0"
                        wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                    ' Enc.Scale: the displayed number is converted with
                    ' GetDispEncoderToPositionValue before sending.
                    Case SharedEnum.IndicateEncoder.EncoderEScale
                        wFormat = "#,0"
                        wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                        wValue = wSerial.GetDispEncoderToPositionValue("X", wValue)
                    ' Enc.Scale * Pul.Scale: the field goes through SetTextBoxGotFocus with the
                    ' jog-preset format and then with the display format. It is parsed with the
                    ' display format, then converted by GetPositionPulseValue and after that by
                    ' GetDispEncoderToPositionValue.
                    Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                        wFormat = wSerial.GetJogPresetDispPositionFormat("X")
                        wCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                        wFormat = wSerial.GetDispPositionFormat("X")
                        wCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                        wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                        wValue = wSerial.GetPositionPulseValue("X", wValue)
                        wValue = wSerial.GetDispEncoderToPositionValue("X", wValue)
                End Select
                ' The limits are the signed 32-bit extremes, -2147483648 and 2147483647, passed
                ' through GetPositionDispValue2 with the X pulse-scale numerator and denominator.
                ' The message shows both bounds, and a value equal to a bound is accepted.
                MinData = wSerial.GetPositionDispValue2(-2147483648, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                MaxData = wSerial.GetPositionDispValue2(2147483647, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                If wValue < MinData OrElse MaxData < wValue Then
                    Call mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError2, CStr(MinData), CStr(MaxData))
                    TxtEncoderPositionX.Focus()
                    Exit Sub
                End If
                ' Stored before sending, so the next time the field is entered it is redisplayed
                ' from this value.
                mREncoderPosition = wValue
                ' 設定コマンドの作成及び送信

                structCommand.Command = "SRP"
                ' One SRP command per axis: Axis1 names the axis and NoParam1 carries the
                ' converted value. CreateCommandCommunication turns the structure into the text
                ' written to gSerialPort.
                structCommand.Axis1 = "X"
                structCommand.NoParam1 = wValue
                wCmd = CreateCmd.CreateCommandCommunication(structCommand)
                ComPort.SendCommand(gSerialPort, wCmd)
                System.Console.WriteLine("Send:" & wCmd)

                ' Clearing the box, forcing the flag True and toggling it leaves X locked,
                ' control-coloured and unchecked after the send.
                Me.ChkEncoderPositionX.Checked = False
                mEncoderPositionEditX = True

                EncoderPositionEditSelectAxis("X", 0)
            End If
            ' Y is processed independently of X, with the Y field, Y conversions and Y limits, so
            ' one click can send both axes as two separate commands.
            If mEncoderPositionEditY = True Then
                ' Y 軸を変更可の場合
                wFormat = "#,0"
                wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                Select Case wMode
                    Case SharedEnum.IndicateEncoder.Enocder
                        wFormat = "#,0"
                        wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                    Case SharedEnum.IndicateEncoder.EncoderEScale
                        wFormat = "#,0"
                        wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                        wValue = wSerial.GetDispEncoderToPositionValue("Y", wValue)
                    Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                        wFormat = wSerial.GetJogPresetDispPositionFormat("Y")
                        wCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                        wFormat = wSerial.GetDispPositionFormat("Y")
                        wCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                        wValue = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                        wValue = wSerial.GetPositionPulseValue("Y", wValue)
                        wValue = wSerial.GetDispEncoderToPositionValue("Y", wValue)
                End Select
                ' Y limits use the Y pulse-scale pair, so X and Y can have different bounds.
                MinData = wSerial.GetPositionDispValue2(-2147483648, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                MaxData = wSerial.GetPositionDispValue2(2147483647, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                If wValue < MinData OrElse MaxData < wValue Then
                    Call mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError2, CStr(MinData), CStr(MaxData))
                    TxtEncoderPositionY.Focus()
                    Exit Sub
                End If
                mREncoderPositionY = wValue
                ' 設定コマンドの作成及び送信

                structCommand.Command = "SRP"
                structCommand.Axis1 = "Y"
                structCommand.NoParam1 = wValue
                wCmd = CreateCmd.CreateCommandCommunication(structCommand)
                ComPort.SendCommand(gSerialPort, wCmd)
                System.Console.WriteLine("Send:" & wCmd)


                ' Y is locked again in the same way as X above.
                ChkEncoderPositionY.Checked = False
                mEncoderPositionEditY = True

                EncoderPositionEditSelectAxis("Y", 0)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            ' Both helper objects are disposed whether the send succeeded, stopped on a range
            ' error or threw. Exceptions in this handler are only written to the console.
            wSerial.Dispose()
            wCheck.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Handles a click on the X check box. In Run mode, or when the device conditions fail, X is
    ''' forced back to locked. Otherwise the current field text is converted to device units for the
    ''' chosen scale and stored in mREncoderPosition, then the state is toggled. Focus goes to the
    ''' field if it is now editable, and to Label1 if it is now locked.
    ''' </summary>
    Private Sub ChkEncoderPositionX_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChkEncoderPositionX.MouseUp
        Dim wSerial As New ComPort
        Dim wCheck As New CheckItem
        Dim wFormat As String
        Dim wMode As Integer

        Try
            If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                ' MDI_MANUAL モードの場合、実行を許可しない
                ChkEncoderPositionX.Checked = False
                ' Clearing Checked, setting the flag True and toggling gives the locked state
                ' regardless of what the click did to the box.
                mEncoderPositionEditX = True
                EncoderPositionEditSelectAxis("X", 0)
                Exit Sub
            End If

            If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
                ChkEncoderPositionX.Checked = False
                mEncoderPositionEditX = True
                EncoderPositionEditSelectAxis("X", 0)
                Exit Sub
            End If

            wMode = CmbIndicateScale.SelectedIndex
            wFormat = "#,0"
            ' The field value is captured before toggling, so that TxtEncoderPositionX_Enter can
            ' refill the field from mREncoderPosition in the chosen scale.
            mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
            Select Case wMode
                Case SharedEnum.IndicateEncoder.Enocder
                    wFormat = "#,0"
                    mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScale
                    wFormat = "#,0"
                    mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                    mREncoderPosition = wSerial.GetDispEncoderToPositionValue("X", mREncoderPosition)
                ' Here only the display format is used for parsing, while the send paths first
                ' apply the jog-preset format as well.
                Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                    wFormat = wSerial.GetDispPositionFormat("X")
                    mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                    mREncoderPosition = wSerial.GetPositionPulseValue("X", mREncoderPosition)
                    mREncoderPosition = wSerial.GetDispEncoderToPositionValue("X", mREncoderPosition)
            End Select

            ' Mode 0 writes Checked from the new flag, so the box ends in step with the flag
            ' whichever way the click left it.
            EncoderPositionEditSelectAxis("X", 0)

            If mEncoderPositionEditX = True Then
                TxtEncoderPositionX.Focus()
            Else
                Label1.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ChkEncoderPositionX_MouseUp, applied to the Y field, the Y flag and
    ''' mREncoderPositionY.
    ''' </summary>
    Private Sub ChkEncoderPositionY_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChkEncoderPositionY.MouseUp
        Dim wSerial As New ComPort
        Dim wCheck As New CheckItem
        Dim wFormat As String
        Dim wMode As Integer

        Try
            If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                ' MDI_MANUAL モードの場合、実行を許可しない
                ChkEncoderPositionY.Checked = False
                mEncoderPositionEditY = True
                EncoderPositionEditSelectAxis("Y", 0)
                Exit Sub
            End If

            If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
                ChkEncoderPositionY.Checked = False
                mEncoderPositionEditY = True
                EncoderPositionEditSelectAxis("Y", 0)
                Exit Sub
            End If

            wMode = CmbIndicateScale.SelectedIndex
            wFormat = "#,0"
            ' Captured before the toggle for TxtEncoderPositionY_Enter, as on the X side.
            mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
            Select Case wMode
                Case SharedEnum.IndicateEncoder.Enocder
                    wFormat = "#,0"
                    mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScale
                    wFormat = "#,0"
                    mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                    mREncoderPositionY = wSerial.GetDispEncoderToPositionValue("Y", mREncoderPositionY)
                Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                    wFormat = wSerial.GetDispPositionFormat("Y")
                    mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                    mREncoderPositionY = wSerial.GetPositionPulseValue("Y", mREncoderPositionY)
                    mREncoderPositionY = wSerial.GetDispEncoderToPositionValue("Y", mREncoderPositionY)
            End Select

            EncoderPositionEditSelectAxis("Y", 0)

            If mEncoderPositionEditY = True Then
                TxtEncoderPositionY.Focus()
            Else
                Label1.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the reported position to zero. The Run-mode check applies only while the program form
    ''' is visible. After the device check both axes are forced to locked, then a single SRP command
    ''' is sent with X set to 0 and, in two-axis mode, Y set to 0 as the second axis. Errors are
    ''' logged and shown in a message box.
    ''' </summary>
    Private Sub BtnPositionClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPositionClear.Click
        Dim wCmd As String
        Dim CreateCmd As ICreateCommandCommunication
        Dim structCommand As New SharedEnum.CommandValues
        Dim wResult As Boolean

        If mfrmProgram.Visible Then
            If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                Exit Sub
            End If
        End If

        If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then Exit Sub
        ' 同時刻表示の軸が変更可の時はフラグをクリア
        mEncoderPositionEditX = True
        EncoderPositionEditSelectAxis("X", 0)
        mEncoderPositionEditY = True
        EncoderPositionEditSelectAxis("Y", 0)

        Try
            'ポジションをクリア
            structCommand.Command = "SRP"
            structCommand.Axis1 = "X"
            structCommand.NoParam1 = "0"
            ' Single-axis mode fills only Axis1; two-axis mode adds Y, so both axes are cleared by
            ' the same command.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                structCommand.Axis2 = "Y"
                structCommand.NoParam2 = "0"
            End If
            CreateCmd = New CreateCommand
            wCmd = CreateCmd.CreateCommandCommunication(structCommand)
            wResult = ComPort.SendCommand(gSerialPort, wCmd)
            System.Console.WriteLine("Send:" & wCmd)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' A new scale is committed only while X is locked. The index is copied to mEncoderSelctMode
    ''' and, as text, to gOperationManagement.DispEncoderScale, and FileSaveOperation writes the
    ''' settings so InitializeForm restores the choice next time. While X is editable nothing is
    ''' stored and focus returns to the X field.
    ''' </summary>
    Private Sub CmbIndicateScale_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbIndicateScale.SelectionChangeCommitted
        If mEncoderPositionEditX = False Then
            mEncoderSelctMode = CmbIndicateScale.SelectedIndex
            gOperationManagement.DispEncoderScale = CmbIndicateScale.SelectedIndex.ToString
            Dim F As New FileAccess
            F.FileSaveOperation()
        Else
            TxtEncoderPositionX.Focus()
        End If
    End Sub

 
    ''' <summary>
    ''' CheckKeyPressSignDecimalPoint decides which characters are refused; a True result marks the
    ''' key as handled, so it never reaches the field. The helper is disposed in Finally even when
    ''' the check throws.
    ''' </summary>
    Private Sub TxtEncoderPositionX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEncoderPositionX.KeyPress
        Dim WCheck As New CheckItem

        Try
            If WCheck.CheckKeyPressSignDecimalPoint(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim msg As String
            msg = ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name
            Console.WriteLine(msg)
            msg = ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name
            MessageBox.Show(msg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            WCheck.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Handles paste, copy, a repeated sign or decimal point, and Enter. Ctrl+V replaces the field
    ''' with a filtered copy of the clipboard, and Ctrl+C copies any non-empty text. A second "." or
    ''' "-" key is suppressed. Enter runs the same guards, parsing, conversion, range check and SRP
    ''' send as the setting button, for X only.
    ''' </summary>
    Private Sub TxtEncoderPositionX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEncoderPositionX.KeyDown
        Dim wSerial As New ComPort
        Dim WCheck As New CheckItem
        Dim wFormat As String
        Dim wMode As Integer
        Dim wValue As Double
        Dim wCommand As String
        Dim wStrData As String = ""
        Dim Min As Double = 0
        Dim Max As Double = 0
        Dim structCommand As New SharedEnum.CommandValues
        Dim iDotCount As Long
        Dim wReg As String
        Dim iStrPos As Long

        Try
            If e.Control Then 'CTRL+KeyDown
                Select Case e.KeyCode
                    Case Keys.V 'V
                        ' Rules for pasted text: digits are kept, "-" is kept only as the first
                        ' character, and a leading "." gets a "0" in front. A second ".", a later
                        ' "-", a letter or ASCII punctuation turns the whole result into "0".
                        ' Examples: "-12.5" gives "-12.5", ".5" gives "0.5", " 1 2 " gives "12",
                        ' "1.2.3" gives "0", and "1,234" gives "0".
                        If Clipboard.ContainsText = True Then
                            wReg = Clipboard.GetText
                            If Len(wReg) = 0 Then Exit Sub
                            wStrData = ""
                            iDotCount = 0
                            For iStrPos = 1 To wReg.Length
                                Select Case Mid(wReg, iStrPos, 1)
                                    ' The order of the cases matters: "-" and "." also lie in the
                                    ' "!" To "/" punctuation range, so their own cases must come
                                    ' first.
                                    Case "0" To "9"
                                        wStrData &= Mid(wReg, iStrPos, 1)
                                    Case "-"
                                        If iStrPos = 1 Then
                                            wStrData &= Mid(wReg, iStrPos, 1)
                                        Else
                                            wStrData = "0"
                                            Exit For
                                        End If
                                    Case "."
                                        iDotCount += 1
                                        If iDotCount > 1 Then
                                            wStrData = "0"
                                            Exit For
                                        End If
                                        If iStrPos = 1 Then
                                            wStrData = "0" & Mid(wReg, iStrPos, 1)
                                        Else
                                            wStrData &= Mid(wReg, iStrPos, 1)
                                        End If
                                    ' Spaces are skipped. Characters that match no case, such as
                                    ' "~", a tab or non-ASCII text, are dropped as well.
                                    Case " ", ""
                                        'skip
                                    Case "A" To "Z", "a" To "z"
                                        wStrData = "0"
                                        Exit For
                                    Case "!" To "/", ":" To "@", "[" To "`", "{" To "}"
                                        wStrData = "0"
                                        Exit For
                                End Select
                            Next

                            ' A trailing point is completed, so "12." becomes "12.0".
                            If Strings.Right(wStrData, 1) = "." Then wStrData &= "0"
                            ' Assigning Text raises TextChanged, which turns anything
                            ' Double.TryParse cannot read into 0; a lone pasted "-" is left as it
                            ' is.
                            TxtEncoderPositionX.Text = wStrData
                            ' Suppressing the key stops it from reaching the control's default
                            ' handling, so only the filtered text ends up in the field.
                            e.SuppressKeyPress = True
                        End If
                    Case Keys.C 'C
                        If TxtEncoderPositionX.Text <> "" Then Clipboard.SetText(TxtEncoderPositionX.Text)
                End Select
            ElseIf (e.KeyCode = Keys.Decimal) OrElse (e.KeyCode = Keys.OemPeriod) Then
                ' Only the presence of the character is checked, not the caret position: once the
                ' text holds a point, further point keys are dropped. Minus is handled the same
                ' way below.
                If TxtEncoderPositionX.Text.IndexOf(".") <> -1 Then
                    e.SuppressKeyPress = True
                End If
            ElseIf (e.KeyCode = Keys.Subtract) OrElse (e.KeyCode = Keys.OemMinus) Then
                If TxtEncoderPositionX.Text.IndexOf("-") <> -1 Then
                    e.SuppressKeyPress = True
                End If
            ElseIf e.KeyCode = Keys.Enter Then

                ' Enter applies the same three guards as the setting button before sending X.
                If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
                    Label1.Focus()
                    Exit Sub
                End If
                If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                    ' MDI_MANUAL モードの場合、実行を許可しない
                    Exit Sub
                End If
                If mEncoderPositionEditX = False AndAlso mEncoderPositionEditY = False Then
                    ' 同時刻表示の他の軸が変更可で無い場合、実行を許可しない
                    Label1.Focus()
                    Exit Sub
                End If

                wMode = CmbIndicateScale.SelectedIndex
                wFormat = "#,0"

                ' As in the setting button, this first read is kept only when the index matches no
                ' case below.
                wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                Select Case wMode
                    Case SharedEnum.IndicateEncoder.Enocder
                        wFormat = "#,0"
                        wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                    Case SharedEnum.IndicateEncoder.EncoderEScale
                        wFormat = "#,0"
                        wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                        wValue = wSerial.GetDispEncoderToPositionValue("X", wValue)
                    Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                        wFormat = wSerial.GetJogPresetDispPositionFormat("X")
                        WCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                        wFormat = wSerial.GetDispPositionFormat("X")
                        WCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                        wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                        wValue = wSerial.GetPositionPulseValue("X", wValue)
                        wValue = wSerial.GetDispEncoderToPositionValue("X", wValue)
                End Select
                ' Same X limits as the setting button: the 32-bit extremes passed through the X
                ' pulse-scale pair.
                Min = wSerial.GetPositionDispValue2(-2147483648, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                Max = wSerial.GetPositionDispValue2(2147483647, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                If wValue < Min OrElse Max < wValue Then
                    Call mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError2, CStr(Min), CStr(Max))
                    TxtEncoderPositionX.Focus()
                    Exit Sub
                End If
                ' Stored before the send, so the value is redisplayed the next time the field is
                ' entered.
                mREncoderPosition = wValue

                Dim CreateCmd As ICreateCommandCommunication = New CreateCommand()
                structCommand.Command = "SRP"
                structCommand.Axis1 = "X"
                structCommand.NoParam1 = wValue
                wCommand = CreateCmd.CreateCommandCommunication(structCommand)
                ComPort.SendCommand(gSerialPort, wCommand)
                System.Console.WriteLine("Send:" & wCommand)

                ' After the send X returns to the locked state and focus leaves the field. Until X
                ' is unlocked again, entering the field sends focus to Label1.
                ChkEncoderPositionX.Checked = False

                mEncoderPositionEditX = True

                EncoderPositionEditSelectAxis("X", 0)

                Label1.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            wSerial.Dispose()
            WCheck.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the field parseable while typing. A lone "." becomes "0.", a lone "-" is left so the
    ''' user can continue, and empty or unreadable text is replaced with 0; each replacement raises
    ''' TextChanged again, which then parses cleanly. Deleting every character shows "0", and "-."
    ''' also becomes "0". Double.TryParse here accepts group separators, so "#,0" text such as
    ''' "1,234" is kept in a culture that groups with commas.
    ''' </summary>
    Private Sub TxtEncoderPositionX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEncoderPositionX.TextChanged
        Dim wValue As Double
        Dim wResult As Boolean

        Try
            wValue = 0.0
            If TxtEncoderPositionX.Text.Length = 1 Then
                If Strings.Left(TxtEncoderPositionX.Text, 1) = "." Then
                    TxtEncoderPositionX.Text = "0" & TxtEncoderPositionX.Text
                    Exit Sub
                ElseIf Strings.Left(TxtEncoderPositionX.Text, 1) = "-" Then
                    Exit Sub
                End If
            End If
            If TxtEncoderPositionX.Text <> "" Then
                wResult = Double.TryParse(TxtEncoderPositionX.Text, wValue)
            Else
                wResult = False
            End If
            If wResult = False Then
                TxtEncoderPositionX.Text = 0
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the X field while it is locked unlocks it, and a click on an editable field is
    ''' ignored. Run mode or failed device conditions keep it locked instead. Otherwise the jog
    ''' status error display is cleared, the shown value is captured into mREncoderPosition in
    ''' device units, the state is toggled to editable, and focus is requested for the field so that
    ''' TxtEncoderPositionX_Enter can refill it from the stored value.
    ''' </summary>
    Private Sub TxtEncoderPositionX_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtEncoderPositionX.MouseClick
        Dim wSerial As New ComPort
        Dim wCheck As New CheckItem
        Dim wFormat As String
        Dim wMode As Integer

        Try
            If mEncoderPositionEditX = True Then
                Exit Sub
            End If

            If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                ' MDI_MANUAL モードの場合、実行を許可しない
                ChkEncoderPositionX.Checked = False
                mEncoderPositionEditX = True
                EncoderPositionEditSelectAxis("X", 0)
                Exit Sub
            End If

            If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
                ChkEncoderPositionX.Checked = False
                mEncoderPositionEditX = True
                EncoderPositionEditSelectAxis("X", 0)
                Exit Sub
            End If

            ' Clears the error code, message and timer on the jog status form passed to the
            ' constructor.
            FrmMDIMain.ClearDispMessage(mFrmJogStatus.LblErrorCode, mFrmJogStatus.LblErrorMessage, mFrmJogStatus.TmrError)

            wMode = CmbIndicateScale.SelectedIndex
            wFormat = "#,0"
            mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)

            Select Case wMode
                Case SharedEnum.IndicateEncoder.Enocder
                    wFormat = "#,0"
                    mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScale
                    wFormat = "#,0"
                    mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                    mREncoderPosition = wSerial.GetDispEncoderToPositionValue("X", mREncoderPosition)
                Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                    wFormat = wSerial.GetDispPositionFormat("X")
                    mREncoderPosition = wCheck.GetTextBoxDispData(TxtEncoderPositionX, wFormat)
                    mREncoderPosition = wSerial.GetPositionPulseValue("X", mREncoderPosition)
                    mREncoderPosition = wSerial.GetDispEncoderToPositionValue("X", mREncoderPosition)
            End Select

            Console.WriteLine("X_MouseClick EncoderPosition: " & mREncoderPosition)
            EncoderPositionEditSelectAxis("X", 0)

            If mEncoderPositionEditX = True Then
                TxtEncoderPositionX.Focus()
            Else
                Label1.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the X field gains focus. If the field is locked or the device conditions fail,
    ''' focus moves to Label1, so the field cannot be typed in. An editable field is refilled from
    ''' mREncoderPosition in the chosen scale. Mode 0 shows the value unchanged, mode 1 converts it
    ''' with GetPositionDispEncoderValue, and mode 2 also applies GetPositionDispValue2; in each
    ''' case SetTextBoxGotFocus then formats the text.
    ''' </summary>
    Private Sub TxtEncoderPositionX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEncoderPositionX.Enter
        Dim wValue As Double
        Dim wFormat As String
        Dim wMode As Integer
        Dim wCheck As New CheckItem
        Dim wSerial As New ComPort

        If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
            Label1.Focus()
            Exit Sub
        End If

        If mEncoderPositionEditX = False Then
            Label1.Focus()
            Exit Sub
        End If

        Try
            wMode = CmbIndicateScale.SelectedIndex
            wFormat = "#,0"
            Select Case wMode
                Case SharedEnum.IndicateEncoder.Enocder
                    wFormat = "#,0"
                    wValue = mREncoderPosition
                    TxtEncoderPositionX.Text = wValue.ToString
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScale
                    wFormat = "#,0"
                    ' CLng rounds the stored Double to the nearest whole number, with halves going
                    ' to the even one, so 2.5 becomes 2 and 3.5 becomes 4 before conversion.
                    wValue = wSerial.GetPositionDispEncoderValue("X", CLng(mREncoderPosition))
                    TxtEncoderPositionX.Text = wValue.ToString
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                    wValue = wSerial.GetPositionDispEncoderValue("X", CLng(mREncoderPosition))
                    ' The two-step conversion for this mode: GetPositionDispEncoderValue first,
                    ' then GetPositionDispValue2 with the axis name.
                    wValue = wSerial.GetPositionDispValue2("X", wValue)
                    TxtEncoderPositionX.Text = wValue.ToString
                    wFormat = wSerial.GetJogPresetDispPositionFormat("X")
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
                    wFormat = wSerial.GetDispPositionFormat("X")
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionX, wFormat)
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the X Enter handler, using the Y field and mREncoderPositionY; the console line
    ''' records each entry.
    ''' </summary>
    Private Sub TxtEncoderPositionY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEncoderPositionY.Enter
        Dim wValue As Double
        Dim wFormat As String
        Dim wMode As Integer
        Dim wCheck As New CheckItem
        Dim wSerial As New ComPort
        Console.WriteLine("TxtEncoderPositionY_Enter")


        If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
            Label1.Focus()
            Exit Sub
        End If

        If mEncoderPositionEditY = False Then
            Label1.Focus()
            Exit Sub
        End If

        Try
            wMode = CmbIndicateScale.SelectedIndex

            wFormat = "#,0"
            Select Case wMode
                Case SharedEnum.IndicateEncoder.Enocder
                    wFormat = "#,0"
                    wValue = mREncoderPositionY
                    TxtEncoderPositionY.Text = wValue.ToString
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScale
                    wFormat = "#,0"
                    wValue = wSerial.GetPositionDispEncoderValue("Y", CLng(mREncoderPositionY))
                    TxtEncoderPositionY.Text = wValue.ToString
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                    wValue = wSerial.GetPositionDispEncoderValue("Y", CLng(mREncoderPositionY))
                    wValue = wSerial.GetPositionDispValue2("Y", wValue)
                    TxtEncoderPositionY.Text = wValue.ToString
                    wFormat = wSerial.GetJogPresetDispPositionFormat("Y")
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                    wFormat = wSerial.GetDispPositionFormat("Y")
                    wCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
            End Select
        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the X key handler for Y: the same paste filter, copy and duplicate-key suppression.
    ''' On Enter it uses the Y conversions, the Y pulse-scale limits and an SRP command naming Y.
    ''' </summary>
    Private Sub TxtEncoderPositionY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEncoderPositionY.KeyDown
        Dim wSerial As New ComPort
        Dim WCheck As New CheckItem
        Dim wFormat As String
        Dim wMode As Integer
        Dim wValue As Double
        Dim wCommand As String
        Dim wStrData As String = ""
        Dim Min As Double = 0
        Dim Max As Double = 0
        Dim structCommand As New SharedEnum.CommandValues
        Dim iDotCount As Long
        Dim wReg As String
        Dim iStrPos As Long

        Try
            If e.Control Then 'CTRL+KeyDown
                Select Case e.KeyCode
                    Case Keys.V 'V
                        If Clipboard.ContainsText = True Then
                            wReg = Clipboard.GetText
                            If Len(wReg) = 0 Then Exit Sub
                            wStrData = ""
                            iDotCount = 0
                            For iStrPos = 1 To wReg.Length
                                Select Case Mid(wReg, iStrPos, 1)
                                    Case "0" To "9"
                                        wStrData &= Mid(wReg, iStrPos, 1)
                                    Case "-"
                                        If iStrPos = 1 Then
                                            wStrData &= Mid(wReg, iStrPos, 1)
                                        Else
                                            wStrData = "0"
                                            Exit For
                                        End If
                                    Case "."
                                        iDotCount += 1
                                        If iDotCount > 1 Then
                                            wStrData = "0"
                                            Exit For
                                        End If
                                        If iStrPos = 1 Then
                                            wStrData = "0" & Mid(wReg, iStrPos, 1)
                                        Else
                                            wStrData &= Mid(wReg, iStrPos, 1)
                                        End If
                                    Case " ", ""
                                        'skip
                                    Case "A" To "Z", "a" To "z"
                                        wStrData = "0"
                                        Exit For
                                    Case "!" To "/", ":" To "@", "[" To "`", "{" To "}"
                                        wStrData = "0"
                                        Exit For
                                End Select
                            Next

                            If Strings.Right(wStrData, 1) = "." Then wStrData &= "0"
                            TxtEncoderPositionY.Text = wStrData
                            e.SuppressKeyPress = True
                        End If
                    Case Keys.C 'C
                        If TxtEncoderPositionY.Text <> "" Then Clipboard.SetText(TxtEncoderPositionY.Text)
                End Select
            ElseIf (e.KeyCode = Keys.Decimal) OrElse (e.KeyCode = Keys.OemPeriod) Then
                If TxtEncoderPositionY.Text.IndexOf(".") <> -1 Then
                    e.SuppressKeyPress = True
                End If
            ElseIf (e.KeyCode = Keys.Subtract) OrElse (e.KeyCode = Keys.OemMinus) Then
                If TxtEncoderPositionY.Text.IndexOf("-") <> -1 Then
                    e.SuppressKeyPress = True
                End If
            ElseIf e.KeyCode = Keys.Enter Then

                If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
                    Label1.Focus()
                    Exit Sub
                End If
                If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                    ' MDI_MANUAL モードの場合、実行を許可しない
                    Exit Sub
                End If
                If mEncoderPositionEditY = False AndAlso mEncoderPositionEditY = False Then
                    ' 同時刻表示の他の軸が変更可で無い場合、実行を許可しない
                    Label1.Focus()
                    Exit Sub
                End If

                wMode = CmbIndicateScale.SelectedIndex
                wFormat = "#,0"

                wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                Select Case wMode
                    Case SharedEnum.IndicateEncoder.Enocder
                        wFormat = "#,0"
                        wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                    Case SharedEnum.IndicateEncoder.EncoderEScale
                        wFormat = "#,0"
                        wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                        wValue = wSerial.GetDispEncoderToPositionValue("Y", wValue)
                    Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                        wFormat = wSerial.GetJogPresetDispPositionFormat("Y")
                        WCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                        wFormat = wSerial.GetDispPositionFormat("Y")
                        WCheck.SetTextBoxGotFocus(TxtEncoderPositionY, wFormat)
                        wValue = WCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                        wValue = wSerial.GetPositionPulseValue("Y", wValue)
                        wValue = wSerial.GetDispEncoderToPositionValue("Y", wValue)
                End Select
                Min = wSerial.GetPositionDispValue2(-2147483648, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                Max = wSerial.GetPositionDispValue2(2147483647, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                If wValue < Min OrElse Max < wValue Then
                    Call mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError2, CStr(Min), CStr(Max))
                    TxtEncoderPositionY.Focus()
                    Exit Sub
                End If
                ' Stored before sending. Y is then locked again and focus leaves the field, as on
                ' the X side.
                mREncoderPositionY = wValue

                Dim CreateCmd As ICreateCommandCommunication = New CreateCommand()
                structCommand.Command = "SRP"
                structCommand.Axis1 = "Y"
                structCommand.NoParam1 = wValue
                wCommand = CreateCmd.CreateCommandCommunication(structCommand)
                ComPort.SendCommand(gSerialPort, wCommand)
                System.Console.WriteLine("Send:" & wCommand)

                ChkEncoderPositionY.Checked = False

                mEncoderPositionEditY = True

                EncoderPositionEditSelectAxis("Y", 0)

                Label1.Focus()
            End If
        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            wSerial.Dispose()
            WCheck.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same character filter as the X field.
    ''' </summary>
    Private Sub TxtEncoderPositionY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEncoderPositionY.KeyPress
        Dim WCheck As New CheckItem

        Try
            If WCheck.CheckKeyPressSignDecimalPoint(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim msg As String
            msg = ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name
            Console.WriteLine(msg)
            msg = ex.Message & ControlChars.CrLf & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name
            MessageBox.Show(msg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            WCheck.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same unlock flow as the X field click, for Y. The console trace is written before the
    ''' edit-state check, so it also appears for clicks on an editable field.
    ''' </summary>
    Private Sub TxtEncoderPositionY_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtEncoderPositionY.MouseClick
        Dim wSerial As New ComPort
        Dim wCheck As New CheckItem
        Dim wFormat As String
        Dim wMode As Integer

        Try
            Console.WriteLine("TxtEncoderPositionY_MouseClick")

            If mEncoderPositionEditY = True Then
                Exit Sub
            End If

            If mfrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then
                ' MDI_MANUAL モードの場合、実行を許可しない
                ChkEncoderPositionY.Checked = False
                mEncoderPositionEditY = True
                EncoderPositionEditSelectAxis("Y", 0)
                Exit Sub
            End If

            If ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgmNoDrive) = False Then
                ChkEncoderPositionY.Checked = False
                mEncoderPositionEditY = True
                EncoderPositionEditSelectAxis("Y", 0)
                Exit Sub
            End If

            ' Clears the jog status error display, as the X click does.
            FrmMDIMain.ClearDispMessage(mFrmJogStatus.LblErrorCode, mFrmJogStatus.LblErrorMessage, mFrmJogStatus.TmrError)

            wMode = CmbIndicateScale.SelectedIndex
            wFormat = "#,0"
            mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)

            Select Case wMode
                Case SharedEnum.IndicateEncoder.Enocder
                    wFormat = "#,0"
                    mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                Case SharedEnum.IndicateEncoder.EncoderEScale
                    wFormat = "#,0"
                    mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                    mREncoderPositionY = wSerial.GetDispEncoderToPositionValue("Y", mREncoderPositionY)
                Case SharedEnum.IndicateEncoder.EncoderEScalePScale
                    wFormat = wSerial.GetDispPositionFormat("Y")
                    mREncoderPositionY = wCheck.GetTextBoxDispData(TxtEncoderPositionY, wFormat)
                    mREncoderPositionY = wSerial.GetPositionPulseValue("Y", mREncoderPositionY)
                    mREncoderPositionY = wSerial.GetDispEncoderToPositionValue("Y", mREncoderPositionY)
            End Select
            Console.WriteLine("Y_MouseClick EncoderPosition: " & mREncoderPositionY)

            EncoderPositionEditSelectAxis("Y", 0)

            If mEncoderPositionEditY = True Then
                TxtEncoderPositionY.Focus()
            Else
                Label1.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Same rules as the X field: a lone "." becomes "0.", a lone "-" is left as it is, and empty
    ''' or unreadable text becomes 0.
    ''' </summary>
    Private Sub TxtEncoderPositionY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEncoderPositionY.TextChanged
        Dim wValue As Double
        Dim wResult As Boolean

        Try
            wValue = 0.0
            If TxtEncoderPositionY.Text.Length = 1 Then
                If Strings.Left(TxtEncoderPositionY.Text, 1) = "." Then
                    TxtEncoderPositionY.Text = "0" & TxtEncoderPositionY.Text
                    Exit Sub
                ElseIf Strings.Left(TxtEncoderPositionY.Text, 1) = "-" Then
                    Exit Sub
                End If
            End If
            If TxtEncoderPositionY.Text <> "" Then
                wResult = Double.TryParse(TxtEncoderPositionY.Text, wValue)
            Else
                wResult = False
            End If
            If wResult = False Then
                TxtEncoderPositionY.Text = 0
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
#End Region

#Region "Jpn Language "

    ''' <summary>
    ''' Called from the Shown handler once the form is on screen. It has no statements, so the call
    ''' changes nothing on the form.
    ''' </summary>
    Public Sub FrmShowEncoderScale_Jpn_Language()
    End Sub


#End Region

End Class
