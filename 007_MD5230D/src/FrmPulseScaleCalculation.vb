' Turns a motor's travel per revolution into a pulse scale fraction for the X and Y axes and hands
' the result to the configuration form. For each axis, Calculate multiplies the base step count by
' the microstep resolution taken from ModStepResolution, divides by the typed pitch, rounds to
' four decimals and writes the value as a whole-number numerator over a power-of-ten denominator.
' The Set button is enabled only after a calculation passes the range check, and any pitch edit or
' resolution change disables it again. Set then invokes PulseScaleToolSetX or PulseScaleToolSetY
' on the owning FrmConfiguration with the three texts. The Y fields are filled only when gExecMode
' is TwoAxes.
Option Explicit On

Imports System.Text.RegularExpressions
''' <summary>
''' Pulse scale calculation
''' </summary>
Partial Public Class FrmPulseScaleCalculation

    ''' <summary>
    ''' Matches the parameter list of PulseScaleToolSetX and PulseScaleToolSetY, so either can be
    ''' passed to Control.Invoke with numerator, denominator and pitch as strings.
    ''' </summary>
    Private Delegate Sub DelegatePulseScale(PulseScaleNumeration As String, PulseScaleDenomination As String, PulseScalePitch As String)
    ''' <summary>
    ''' Owning configuration form given to the constructor; both Set buttons write their results
    ''' into it.
    ''' </summary>
    Private mFrmConfiguration As FrmConfiguration
    ''' <summary>
    ''' Base steps per motor revolution written into both step fields on Shown; the calculations
    ''' read it back from that text, not from this constant.
    ''' </summary>
    Private Const gStep_FixedValue As Integer = 500

    ''' <summary>
    ''' Microstep resolutions indexed by ModStepResolutionX and ModStepResolutionY, so those indexes
    ''' must lie in 0 to 15. The list is not in ascending order, so an index is a position here, not
    ''' a rank; for example index 4 gives 8.
    ''' </summary>
    Private ModStepResolution As Integer() = New Integer() {1, 2, 4, 5, 8, 10, 20, 40, 80, 16, 25, 50, 100, 125, 200, 250}
    ''' <summary>
    ''' Created in the Shown handler; the calculate handlers show errors through it in their Finally
    ''' blocks, so they rely on Shown having run first.
    ''' </summary>
    Dim mMessage As ShowMessage

    ''' <summary>
    ''' Pulse scale calculation tool
    ''' </summary>
    Public Sub New(frm As FrmConfiguration)
        InitializeComponent()
        mFrmConfiguration = frm
        ' The Set buttons are wired here with AddHandler rather than Handles; wiring them a second
        ' way as well would make each click invoke the configuration form twice.
        AddHandler Btn_X_PulseScaleSet.Click, AddressOf Btn_X_PulseScaleSet_Click
        AddHandler Btn_Y_PulseScaleSet.Click, AddressOf Btn_Y_PulseScaleSet_Click
    End Sub

#Region "Form prevent of moving"
    ''' <summary>
    ''' When False, WndProc drops the system Move command, so the form cannot be dragged by its
    ''' title bar or moved from the system menu.
    ''' </summary>
    Private _Moveable As Boolean = True

    <System.ComponentModel.Category("配置 ")>
    <System.ComponentModel.Description("フォームが移動することが可能かどうかを判断します。")>
    <System.ComponentModel.DefaultValue(True)>
    Public Property Moveable() As Boolean
        Get
            Return Me._Moveable
        End Get
        Set(ByVal value As Boolean)
            Me._Moveable = value
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If Not Me.Moveable Then
            ' &H112 is WM_SYSCOMMAND and &HF010 is SC_MOVE; Windows uses the low four bits of
            ' wParam internally, hence the &HFFF0 mask. Returning without calling the base
            ' swallows the move, while every other message still reaches MyBase.
            If (m.Msg = &H112 AndAlso (m.WParam.ToInt32() And &HFFF0) = &HF010) Then
                Return
            End If
        End If
        MyBase.WndProc(m)
    End Sub
#End Region

#Region "Form processing"

    Private Sub FrmPulseScaleCalculation_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Visible = True

        mMessage = New ShowMessage

        ' Both Set buttons start disabled so nothing can be written to the configuration form
        ' before a successful calculation.
        Btn_X_PulseScaleSet.Enabled = False
        Btn_Y_PulseScaleSet.Enabled = False

        ''1軸制御 Y軸未設定
        If (gExecMode = SharedEnum.ExecMode.AnAxis) Then
            ' In this mode the whole Y group is disabled, and the Y fields below are filled only
            ' in TwoAxes.
            Gbx_PulseScaleY.Enabled = False
        End If

        ' Relabels the controls before values are filled in; it changes only texts, fonts and
        ' label layout.
        Call FrmPulseEncoderScaleCalculation_Jpn_Language()

        ' Pitch comes from the shared operation settings, while the step field always starts at
        ' the fixed 500 for each axis.
        Txt_PulseScale_PitchX.Text = gOperationManagement.PulseScalePitchX
        Txt_PulseScale_StepX.Text = gStep_FixedValue.ToString()

        If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
            Txt_PulseScale_PitchY.Text = gOperationManagement.PulseScalePitchY
            Txt_PulseScale_StepY.Text = gStep_FixedValue.ToString()
        End If

        ' Resolution labels are set after the text fields; their TextChanged handlers disable the
        ' Set buttons, which are already off at this point.
        PulseScale_StepResolution_Display()

        PulseScale_UnitDisplay()

        Txt_PulseScale_PitchX.Focus()
        ' Select with a start past the text length puts the caret at the end of the pitch text
        ' with nothing selected; the click handlers below use the same pair.
        Txt_PulseScale_PitchX.Select(100, 0)
    End Sub


    Private Sub FrmPulseScaleCalculation_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the reference here covers every way of closing, including the title-bar close
        ' box; BtnClose also clears it before calling Close.
        FrmConfiguration.mFrmPulseScaleCalculation = Nothing
    End Sub


    Private Sub FrmPulseScaleCalculation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Visible = False
    End Sub

#End Region

#Region "Btn X pulse scale calculation"

    ''' <summary>
    ''' Click on the X-axis pulse scaling button
    ''' </summary>
    Private Sub Btn_X_PulseScaleCalculation_Click(sender As Object, e As EventArgs) Handles Btn_X_PulseScaleCalculation.Click
        Dim wMessage As Integer = 0
        Dim wPitch As Double
        Dim wResultStr As String
        Dim wStepsPerTurn As Double
        Dim lResultDou As Double
        Dim wDecimalCount As Integer

        Try
            Dim wPulseScaleNumerationDou As Double
            Dim IsUnsignedI As Boolean

            ' Colours are reset first so red marks from a previous failed run disappear once the
            ' input is corrected.
            Txt_PulseScale_PitchX.ForeColor = Color.Black
            Txt_PulseScaleNumerationX.ForeColor = Color.Black
            Txt_PulseScaleDenominationX.ForeColor = Color.Black

            ' An empty pitch clears the previous result so stale numbers are not left beside the
            ' error message.
            If (Txt_PulseScale_PitchX.Text = "") Then
                Txt_PulseScaleNumerationX.Text = ""
                Txt_PulseScaleDenominationX.Text = ""

                Txt_PulseScale_PitchX.Focus()

                wMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

            ' A pitch that is only '.' or holds two points makes Double.Parse throw; the Catch
            ' turns that into the same RangeError message.
            wPitch = Double.Parse(Txt_PulseScale_PitchX.Text)

            ' Double division by zero yields Infinity rather than an exception, so this explicit
            ' check is what keeps a zero pitch away from the division below.
            If (wPitch = 0.0) Then
                Txt_PulseScale_PitchX.ForeColor = Color.Red
                Txt_PulseScale_PitchX.Focus()

                wMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

            Txt_PulseScaleDenominationX.Text = "1"

            wPitch = Double.Parse(Txt_PulseScale_PitchX.Text)
            ' Steps per turn is the step field times the resolution label, e.g. 500 × 8 = 4000;
            ' with a pitch of 5 the result is 800, denominator 1.
            wStepsPerTurn = Double.Parse(Txt_PulseScale_StepX.Text) * Double.Parse(Lbl_PStepResolutionX.Text)
            lResultDou = wStepsPerTurn / wPitch
            ' Rounding to at most four decimals bounds the denominator at 10000 and absorbs
            ' floating-point noise; 4000 / 3.2 prints as "1250" even if the quotient is not exact.
            wResultStr = lResultDou.ToString("#0.####")

            ' The denominator is 1 here, so this is just the rounded result parsed back from its
            ' text.
            wPulseScaleNumerationDou = Double.Parse(Txt_PulseScaleDenominationX.Text) * Double.Parse(wResultStr)

            ' The regex accepts only digits, so any '.', minus sign or exponent in the printed
            ' double counts as not a whole number.
            IsUnsignedI = IsUnsignedIntegers(wPulseScaleNumerationDou.ToString())
            If (IsUnsignedI = True) Then
                Txt_PulseScaleNumerationX.Text = wPulseScaleNumerationDou.ToString()
            Else
                ''分母×Resultが整数の場合先頭のパルススケール分子に表示します
                Txt_PulseScaleDenominationX.Text = "1"
                ' With the denominator reset to 1 this yields the same product, so the test below
                ' fails again and control reaches the decimal split whenever the first test
                ' failed.
                wPulseScaleNumerationDou = Double.Parse(Txt_PulseScaleDenominationX.Text) * Double.Parse(wResultStr)

                IsUnsignedI = IsUnsignedIntegers(wPulseScaleNumerationDou.ToString())
                If (IsUnsignedI = True) Then
                    Txt_PulseScaleNumerationX.Text = wPulseScaleNumerationDou.ToString()
                Else
                    'パルススケール分子が整数ではない場合次のテストを追加します
                    ''ピットからパルススケール分子の小数点の桁数をとる
                    Dim array As String() = wPulseScaleNumerationDou.ToString().Split("."c)

                    ' No '.' means the text is not plain digits for another reason, such as
                    ' exponent notation; it is shown as is, and the Long.Parse check below either
                    ' range-checks it or throws into the Catch.
                    If (array.Length) = 1 Then
                        Txt_PulseScaleNumerationX.Text = wPulseScaleNumerationDou.ToString()
                    Else
                        wDecimalCount = array(1).Length
                        ''10の桁数乗を代入しパルススケール分母に表示
                        Txt_PulseScaleDenominationX.Text = (10 ^ wDecimalCount).ToString()
                        ''パルススケール分母×Result2をパルススケール分子に表示
                        Txt_PulseScaleNumerationX.Text = (Double.Parse(Txt_PulseScaleDenominationX.Text) * wPulseScaleNumerationDou).ToString()
                    End If

                End If
            End If

            ' Long.Parse accepts only whole-number text, so a numerator printed with a fraction or
            ' exponent throws into the Catch; otherwise it must lie from
            ' CmdConfPrmPulseScaleMinValue to CmdConfPrmPulseScaleMaxValue inclusive. Only the
            ' numerator is checked here.
            If Long.Parse(Txt_PulseScaleNumerationX.Text) >= CmdConfPrmPulseScaleMinValue AndAlso Long.Parse(Txt_PulseScaleNumerationX.Text) <= CmdConfPrmPulseScaleMaxValue Then
            Else
                Txt_PulseScaleNumerationX.ForeColor = Color.Red
                Txt_PulseScaleDenominationX.ForeColor = Color.Red
                Txt_PulseScaleNumerationX.Focus()
                wMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

        Catch ex As Exception
            ' Any parse failure ends here and is reported as a range error rather than with a
            ' separate message.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            wMessage = SharedEnum.InputStatus.RangeError
        Finally
            ' Each click ends in one outcome: a message on any error, otherwise the Set button is
            ' enabled; an error leaves the button in whatever state it already had.
            If (Not wMessage = 0) Then
                mMessage.ShowMessageBox(wMessage, "", "")
            Else
                Btn_X_PulseScaleSet.Enabled = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Input the X-axis pulse scale pitch
    ''' </summary>
    Private Sub Txt_PulseScale_PitchX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_PulseScale_PitchX.KeyPress
        Try

            ' PulseEncoderScale_CheckKeyPress returns True for disallowed keys, so only digits,
            ' '.' and Backspace reach the box; the Set button is disabled for every key, allowed
            ' or not.
            If PulseEncoderScale_CheckKeyPress(e) Then e.Handled = True

            Btn_X_PulseScaleSet.Enabled = False

        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Input changed the X-axis pulse scale pitch
    ''' </summary>
    Private Sub Txt_PulseScale_PitchX_TextChanged(sender As Object, e As EventArgs) Handles Txt_PulseScale_PitchX.TextChanged
        ' Covers changes that bypass KeyPress, such as pasting or the programmatic fill on Shown,
        ' so a stale result cannot be set.
        Btn_X_PulseScaleSet.Enabled = False
    End Sub
    ''' <summary>
    ''' Click on the basic step number of motor on the X axis
    ''' </summary>
    Private Sub Txt_PulseScale_StepX_Click(sender As Object, e As EventArgs) Handles Txt_PulseScale_StepX.Click
        ' The step field is not edited here: clicking it sends focus back to the pitch field with
        ' the caret at the end.
        Txt_PulseScale_PitchX.Focus()
        Txt_PulseScale_PitchX.Select(100, 0)
    End Sub

    ''' <summary>
    ''' Text changes the maximum step on the X axis
    ''' </summary>
    Private Sub Lbl_PStepResolutionX_TextChanged(sender As Object, e As EventArgs) Handles Lbl_PStepResolutionX.TextChanged
        ' A new resolution invalidates the last result, so Set must wait for another calculation.
        Btn_X_PulseScaleSet.Enabled = False
    End Sub

    ''' <summary>
    ''' Click the X-axis pulse scale numerator
    ''' </summary>
    Private Sub Txt_PulseScaleNumerationX_Click(sender As Object, e As EventArgs) Handles Txt_PulseScaleNumerationX.Click
        ' The numerator is output only; clicking it returns focus to the pitch field.
        Txt_PulseScale_PitchX.Focus()
        Txt_PulseScale_PitchX.Select(100, 0)
    End Sub

    ''' <summary>
    ''' Click the X-axis pulse scale denominator
    ''' </summary>
    Private Sub Txt_PulseScaleDenominationX_Click(sender As Object, e As EventArgs) Handles Txt_PulseScaleDenominationX.Click
        ' Same redirection for the denominator box.
        Txt_PulseScale_PitchX.Focus()
        Txt_PulseScale_PitchX.Select(100, 0)
    End Sub

    ''' <summary>
    ''' Input the numerator on the X axis
    ''' </summary>
    Private Sub Txt_PulseScaleNumerationX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_PulseScaleNumerationX.KeyPress
        ' Swallows every key, so the numerator changes only through the calculation.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Input on the separation on the X axis
    ''' </summary>
    Private Sub Txt_PulseScaleDenominationX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_PulseScaleDenominationX.KeyPress
        ' Swallows every key, so the denominator is written only by the calculation.
        e.Handled = True
    End Sub


#End Region

#Region "Btn Y pulse scale calculation"

    ''' <summary>
    ''' The Y-axis pulse scale pitch button is pressed
    ''' </summary>
    Private Sub Btn_Y_PulseScaleCalculation_Click(sender As Object, e As EventArgs) Handles Btn_Y_PulseScaleCalculation.Click
        Dim wMessage As Integer = 0
        Dim wPitch As Double
        Dim wResultStr As String
        Dim wStepsPerTurn As Double
        Dim lResultDou As Double
        Dim wDecimalCount As Integer

        Try
            Dim wPulseScaleNumerationDou As Double
            Dim IsUnsignedI As Boolean

            Txt_PulseScale_PitchY.ForeColor = Color.Black
            Txt_PulseScaleNumerationY.ForeColor = Color.Black
            Txt_PulseScaleDenominationY.ForeColor = Color.Black

            ' An empty Y pitch clears the old Y result, as on the X side.
            If (Txt_PulseScale_PitchY.Text = "") Then
                Txt_PulseScaleNumerationY.Text = ""
                Txt_PulseScaleDenominationY.Text = ""

                Txt_PulseScale_PitchY.Focus()

                wMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

            wPitch = Double.Parse(Txt_PulseScale_PitchY.Text)

            ' Zero would divide into Infinity rather than throw, so it is rejected here before the
            ' division.
            If (wPitch = 0.0) Then
                Txt_PulseScale_PitchY.ForeColor = Color.Red
                Txt_PulseScale_PitchY.Focus()

                wMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

            Txt_PulseScaleDenominationY.Text = "1"

            wPitch = Double.Parse(Txt_PulseScale_PitchY.Text)
            ' Reads the Y resolution label, which holds a value from ModStepResolution only when
            ' gExecMode is TwoAxes.
            wStepsPerTurn = Double.Parse(Txt_PulseScale_StepY.Text) * Double.Parse(Lbl_PStepResolutionY.Text)
            lResultDou = wStepsPerTurn / wPitch
            wResultStr = lResultDou.ToString("#0.####")

            wPulseScaleNumerationDou = Double.Parse(Txt_PulseScaleDenominationY.Text) * Double.Parse(wResultStr)

            IsUnsignedI = IsUnsignedIntegers(wPulseScaleNumerationDou.ToString())
            If (IsUnsignedI = True) Then
                Txt_PulseScaleNumerationY.Text = wPulseScaleNumerationDou.ToString()
            Else
                ''分母×Resultが整数の場合先頭のパルススケール分子に表示します
                Txt_PulseScaleDenominationY.Text = "1"
                wPulseScaleNumerationDou = Double.Parse(Txt_PulseScaleDenominationY.Text) * Double.Parse(wResultStr)

                IsUnsignedI = IsUnsignedIntegers(wPulseScaleNumerationDou.ToString())
                If (IsUnsignedI = True) Then
                    Txt_PulseScaleNumerationY.Text = wPulseScaleNumerationDou.ToString()
                Else
                    'パルススケール分子が整数ではない場合次のテストを追加します
                    ''ピットからパルススケール分子の小数点の桁数をとる
                    Dim array As String() = wPulseScaleNumerationDou.ToString().Split("."c)

                    If (array.Length) = 1 Then
                        Txt_PulseScaleNumerationY.Text = wPulseScaleNumerationDou.ToString()
                    Else
                        ' Example: 500 × 8 = 4000 steps over a pitch of 3 gives 1333.3333 after
                        ' rounding; its 4 decimals make the denominator 10000.
                        wDecimalCount = array(1).Length
                        ''10の桁数乗を代入しパルススケール分母に表示
                        Txt_PulseScaleDenominationY.Text = (10 ^ wDecimalCount).ToString()
                        ''パルススケール分母×Result2をパルススケール分子に表示
                        Txt_PulseScaleNumerationY.Text = (Double.Parse(Txt_PulseScaleDenominationY.Text) * wPulseScaleNumerationDou).ToString()
                    End If

                End If
            End If

            ' Same inclusive bounds as X; both axes share CmdConfPrmPulseScaleMinValue and
            ' CmdConfPrmPulseScaleMaxValue.
            If Long.Parse(Txt_PulseScaleNumerationY.Text) >= CmdConfPrmPulseScaleMinValue AndAlso Long.Parse(Txt_PulseScaleNumerationY.Text) <= CmdConfPrmPulseScaleMaxValue Then
            Else
                Txt_PulseScaleNumerationY.ForeColor = Color.Red
                Txt_PulseScaleDenominationY.ForeColor = Color.Red
                Txt_PulseScaleNumerationY.Focus()
                wMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            wMessage = SharedEnum.InputStatus.RangeError
        Finally
            ' Set for Y is enabled only when no message is pending.
            If (Not wMessage = 0) Then
                mMessage.ShowMessageBox(wMessage, "", "")
            Else
                Btn_Y_PulseScaleSet.Enabled = True
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Input the Y-axis moving distance of pulse scale
    ''' </summary>
    Private Sub Txt_PulseScale_PitchY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_PulseScale_PitchY.KeyPress
        Try
            ' Same key filter as the X pitch; every key press still disables Y Set.
            If PulseEncoderScale_CheckKeyPress(e) Then e.Handled = True
            Btn_Y_PulseScaleSet.Enabled = False

        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Input the changed Y-axis moving distance of pulse scale
    ''' </summary>
    Private Sub Txt_PulseScale_PitchY_TextChanged(sender As Object, e As EventArgs) Handles Txt_PulseScale_PitchY.TextChanged
        ' Any Y pitch change, typed or pasted, invalidates the Y result.
        Btn_Y_PulseScaleSet.Enabled = False
    End Sub

    ''' <summary>
    ''' The Y-axis base step number of pulse scale clicks
    ''' </summary>
    Private Sub Txt_PulseScale_StepY_Click(sender As Object, e As EventArgs) Handles Txt_PulseScale_StepY.Click
        Txt_PulseScale_PitchY.Focus()
        Txt_PulseScale_PitchY.Select(100, 0)
    End Sub

    ''' <summary>
    ''' The Y-axis maximum micro step division number changed the text
    ''' </summary>
    Private Sub Lbl_PStepResolutionY_TextChanged(sender As Object, e As EventArgs) Handles Lbl_PStepResolutionY.TextChanged
        ' A new Y resolution invalidates the Y result until recalculated.
        Btn_Y_PulseScaleSet.Enabled = False
    End Sub

    ''' <summary>
    ''' The Y-axis numerator of pulse scale textbox clicks
    ''' </summary>
    Private Sub Txt_PulseScaleNumerationY_Click(sender As Object, e As EventArgs) Handles Txt_PulseScaleNumerationY.Click
        ' Output box; clicking returns focus to the Y pitch field.
        Txt_PulseScale_PitchY.Focus()
        Txt_PulseScale_PitchY.Select(100, 0)
    End Sub

    ''' <summary>
    ''' The Y-axis denominator of pulse scale clicks
    ''' </summary>
    Private Sub Txt_PulseScaleDenominationY_Click(sender As Object, e As EventArgs) Handles Txt_PulseScaleDenominationY.Click
        Txt_PulseScale_PitchY.Focus()
        Txt_PulseScale_PitchY.Select(100, 0)
    End Sub

    ''' <summary>
    ''' The Y-axis numerator of pulse scale textbox input handled
    ''' </summary>
    Private Sub Txt_PulseScaleNumerationY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_PulseScaleNumerationY.KeyPress
        ' Swallows every key, so the Y numerator changes only through the calculation.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The Y-axis denominator of pulse scale textbox input handled
    ''' </summary>
    Private Sub Txt_PulseScaleDenominationY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_PulseScaleDenominationY.KeyPress
        ' Swallows every key, so the Y denominator is written only by the calculation.
        e.Handled = True
    End Sub

#End Region

#Region "Btn pulse scale set"
    ''' <summary>
    ''' Writes the calculated X-axis pulse scale and its pitch into the configuration form
    ''' </summary>
    Private Sub Btn_X_PulseScaleSet_Click(sender As Object, e As EventArgs)
        ' Control.Invoke runs PulseScaleToolSetX on the thread that owns the configuration form
        ' and waits for it; the texts go across as shown, numerator first, then denominator, then
        ' pitch.
        mFrmConfiguration.Invoke(New DelegatePulseScale(AddressOf mFrmConfiguration.PulseScaleToolSetX), Txt_PulseScaleNumerationX.Text, Txt_PulseScaleDenominationX.Text, Txt_PulseScale_PitchX.Text)
    End Sub
    ''' <summary>
    ''' Writes the calculated Y-axis pulse scale and its pitch into the configuration form
    ''' </summary>
    Private Sub Btn_Y_PulseScaleSet_Click(sender As Object, e As EventArgs)
        ' Same hand-off for Y through PulseScaleToolSetY, with the Y texts in the same order.
        mFrmConfiguration.Invoke(New DelegatePulseScale(AddressOf mFrmConfiguration.PulseScaleToolSetY), Txt_PulseScaleNumerationY.Text, Txt_PulseScaleDenominationY.Text, Txt_PulseScale_PitchY.Text)
    End Sub
#End Region

#Region "BtnClose"

    ''' <summary>
    ''' btnClose button is pressed
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' Cleared before Close; FormClosing clears it again, which changes nothing further.
        FrmConfiguration.mFrmPulseScaleCalculation = Nothing
        Me.Close()
    End Sub

#End Region


#Region "Function"

    ''' <summary>
    ''' Return pulse scale pitch units
    ''' </summary>
    Public Sub PulseScale_UnitDisplay()
        ' The unit is wrapped in brackets, e.g. mm becomes [mm]; the Y label is updated only in
        ' TwoAxes.
        Lbl_PulseScale_UnitX.Text = "[" + gOperationManagement.PositionUnit + "]"
        If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
            Lbl_PulseScale_UnitY.Text = "[" + gOperationManagement.PositionUnitY + "]"
        End If
    End Sub

    ''' <summary>
    ''' Indicates maximum number of micro step divisions in pulse scale
    ''' </summary>
    Public Sub PulseScale_StepResolution_Display()

        ' ModStepResolutionX is a position in ModStepResolution, e.g. 4 shows 8; an index outside
        ' 0 to 15 throws IndexOutOfRangeException.
        Lbl_PStepResolutionX.Text = ModStepResolution(ModStepResolutionX).ToString()

        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            ' The Y resolution is set only in TwoAxes; otherwise the label keeps its designer
            ' text and the Y calculation has nothing to multiply by.
            Lbl_PStepResolutionY.Text = ModStepResolution(ModStepResolutionY).ToString()
        End If
    End Sub

    ''' <summary>
    ''' Pulse scale input values are checked
    ''' </summary>
    Public Function PulseEncoderScale_CheckKeyPress(e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' Digits, '.' and Backspace return False; True tells the caller to set Handled and drop
        ' the key. Several points can still be typed, and Double.Parse rejects them at calculation
        ' time.
        If (((e.KeyChar >= "0"c) AndAlso (e.KeyChar <= "9"c) _
              OrElse (e.KeyChar = "."c) OrElse (e.KeyChar = vbBack))) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Check data user input when press the button;
    ''' </summary>
    Function IsUnsignedIntegers(ByVal target As String) As Boolean
        ' The anchors with + require the whole string to be one or more digits; an empty string, a
        ' sign, a decimal point or exponent notation fails.
        Return System.Text.RegularExpressions.Regex.IsMatch(target, "^[0-9]+$")
    End Function

    ''' <summary>
    ''' Japan language
    ''' </summary>
    Public Sub FrmPulseEncoderScaleCalculation_Jpn_Language()

        ' Only when Language equals Jpn_Language are labels, fonts and layout changed; otherwise
        ' the designer texts stay.
        If Language = Jpn_Language Then

            Me.Text = "パルススケール算出ツール"

            ' Each control gets a new Font instance; the X and Y groups use matching sizes so both
            ' halves look alike.
            Gbx_PulseScale.Font = New Font("Verdana", 9, FontStyle.Regular)
            Gbx_PulseScale.Text = "パルススケール算出"

            Gbx_PulseScaleX.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Gbx_PulseScaleX.Text = "Ｘ軸パルススケール算出"
            Btn_X_PulseScaleCalculation.Font = New Font("Verdana", 8.5, FontStyle.Bold)
            Btn_X_PulseScaleCalculation.Text = "Ｘ軸パルススケール算出"
            Lbl_PulseScale_PitchX.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_PulseScale_PitchX.Text = "モータ１回転当たりの移動量"
            Lbl_PulseScale_StepX.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_PulseScale_StepX.Text = "モータの基本ステップ数"
            Lbl_PStep_Resolution_X.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_PStep_Resolution_X.Text = "マイクロステップ分割数"
            Lbl_PulseScaleNumerationX.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_PulseScaleNumerationX.Text = "パルススケール分子"
            Lbl_PulseScaleDenominationX.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_PulseScaleDenominationX.Text = "パルススケール分母"
            ' The numerator and denominator labels are right-aligned and lose their border in this
            ' language only.
            Lbl_PulseScaleNumerationX.TextAlign = ContentAlignment.MiddleRight
            Lbl_PulseScaleDenominationX.TextAlign = ContentAlignment.MiddleRight
            Lbl_PulseScaleNumerationX.BorderStyle = BorderStyle.None
            Lbl_PulseScaleDenominationX.BorderStyle = BorderStyle.None
            Btn_X_PulseScaleSet.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Btn_X_PulseScaleSet.Text = "設定"

            ' The Y group is relabeled even when it is disabled in AnAxis mode.
            Gbx_PulseScaleY.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Gbx_PulseScaleY.Text = "Ｙ軸パルススケール算出"
            Btn_Y_PulseScaleCalculation.Font = New Font("Verdana", 8.5, FontStyle.Bold)
            Btn_Y_PulseScaleCalculation.Text = "Ｙ軸パルススケール算出"
            Lbl_PulseScale_PitchY.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_PulseScale_PitchY.Text = "モータ１回転当たりの移動量"
            Lbl_PulseScale_StepY.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_PulseScale_StepY.Text = "モータの基本ステップ数"
            Lbl_PStep_Resolution_Y.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_PStep_Resolution_Y.Text = "マイクロステップ分割数"
            Lbl_PulseScaleNumerationY.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_PulseScaleNumerationY.Text = "パルススケール分子"
            Lbl_PulseScaleDenominationY.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_PulseScaleDenominationY.Text = "パルススケール分母"
            Lbl_PulseScaleNumerationY.TextAlign = ContentAlignment.MiddleRight
            Lbl_PulseScaleDenominationY.TextAlign = ContentAlignment.MiddleRight
            Lbl_PulseScaleNumerationY.BorderStyle = BorderStyle.None
            Lbl_PulseScaleDenominationY.BorderStyle = BorderStyle.None
            Btn_Y_PulseScaleSet.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Btn_Y_PulseScaleSet.Text = "設定"

            ' The close button uses the same 9-point size as the outer group.
            BtnClose.Font = New Font("Verdana", 9, FontStyle.Regular)
            BtnClose.Text = "閉じる"

        End If


    End Sub

#End Region

End Class
