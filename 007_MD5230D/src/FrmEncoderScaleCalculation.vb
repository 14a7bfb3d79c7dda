''' <summary>
''' Computes an encoder scale fraction for the X axis and, in two-axis mode, the Y axis, and hands
''' it to the configuration form. Shown fills each axis with its stored pulse count, the fixed step
''' count and a microstep resolution looked up in a table. The Calculation button validates the
''' inputs and sets numerator = (step × resolution) / (count × 4), reduced to a power-of-ten
''' denominator and range-checked. Only then is the matching Set button enabled. Any later edit of
''' the count or resolution disables it again, so Set sends only freshly calculated values. Closing
''' clears the configuration form's shared reference to this form.
''' </summary>
Public Class FrmEncoderScaleCalculation

    ''' <summary>
    ''' Configuration form passed to the constructor; the Set buttons push results into it through
    ''' Invoke.
    ''' </summary>
    Private mFrmConfiguration As FrmConfiguration
    ''' <summary>
    ''' Motor step count written into both step boxes on Shown; the Y step box rejects typing, so Y
    ''' always uses this value.
    ''' </summary>
    Private Const gStep_FixedValue As Integer = 500

    ''' <summary>
    ''' Signature matches EncoderScaleToolSetX and EncoderScaleToolSetY, in the order numerator,
    ''' denominator, pulse count, so they can be called through Invoke.
    ''' </summary>
    Private Delegate Sub DelegateEncoderScale(ByVal EncoderScaleNumeration As String, _
                                         ByVal EncoderScaleDenomination As String, _
                                         ByVal EncoderScaleCount As String)

    ''' <summary>
    ''' Microstep resolutions looked up by position through ModStepResolutionX and
    ''' ModStepResolutionY, not by value. Index 9 gives 16, not the next larger value after 80. An
    ''' index outside 0 to 15 makes StepResolution_Display throw.
    ''' </summary>
    Private ModStepResolution() As Integer = New Integer() {1, 2, 4, 5, 8, 10, 20, 40, 80, 16, 25, 50, 100, 125, 200, 250}
    ''' <summary>
    ''' Created in Shown; both Calculation handlers use it in their Finally blocks to report errors.
    ''' </summary>
    Private mMessage As ShowMessage
    Private _Moveable As Boolean = True

    ''' <summary>
    ''' The Set buttons are wired here rather than with Handles, so each handler runs once per
    ''' click.
    ''' </summary>
    Public Sub New(ByVal frm As FrmConfiguration)
        InitializeComponent()
        mFrmConfiguration = frm
        AddHandler Btn_Y_EncoderScaleSet.Click, AddressOf Btn_Y_EncoderScaleSet_Click
        AddHandler Btn_X_EncoderScaleSet.Click, AddressOf Btn_X_EncoderScaleSet_Click
    End Sub

    ''' <summary>
    ''' WndProc reads this on every message. False blocks moving the window, but other system
    ''' commands still pass.
    ''' </summary>
    <System.ComponentModel.Description("フォームが移動することが可能かどうかを判断します。"), _
     System.ComponentModel.DefaultValue(True), _
     System.ComponentModel.Category("配置 ")> _
    Public Property Moveable() As Boolean
        Get
            Return _Moveable
        End Get
        Set(ByVal value As Boolean)
            _Moveable = value
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If Not Moveable Then
            ' 0x112 is WM_SYSCOMMAND and 0xF010 is SC_MOVE; the low four bits of wParam are masked
            ' off because the system uses them internally. Returning without calling the base
            ' swallows the move request.
            If m.Msg = &H112 AndAlso (m.WParam.ToInt32() And &HFFF0) = &HF010 Then
                Return
            End If
        End If

        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Both Set buttons start disabled and are enabled only by a successful calculation.
    ''' </summary>
    Private Sub FrmEncoderScaleCalculation_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Me.Visible = True

        mMessage = New ShowMessage

        Btn_X_EncoderScaleSet.Enabled = False
        Btn_Y_EncoderScaleSet.Enabled = False

        ' In AnAxis mode only the X axis applies, so the whole Y group is disabled.
        If gExecMode = SharedEnum.ExecMode.AnAxis Then
            Gbx_EncoderScaleY.Enabled = False
        End If

        ' Localised fonts and captions are applied before values are filled in.
        FrmPulseEncoderScaleCalculation_Jpn_Language()

        Txt_EncoderScale_CountX.Text = gOperationManagement.EncoderScaleCountX
        Txt_EncoderScale_StepX.Text = gStep_FixedValue.ToString

        ' Y inputs are filled only in TwoAxes mode. Otherwise the Y count and step boxes stay empty.
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            Txt_EncoderScale_CountY.Text = gOperationManagement.EncoderScaleCountY
            Txt_EncoderScale_StepY.Text = gStep_FixedValue.ToString
        End If

        ' Setting the resolution labels raises their TextChanged handlers, which disable the Set
        ' buttons again.
        StepResolution_Display()

        Txt_EncoderScale_CountX.Focus()
        ' A start beyond the text length puts the caret at the end of the count without selecting
        ' anything.
        Txt_EncoderScale_CountX.Select(100, 0)

    End Sub

    Private Sub FrmEncoderScaleCalculation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears the configuration form's shared reference however the form closes. BtnClose also
        ' clears it before calling Close.
        FrmConfiguration.mFrmEncoderScaleCalculation = Nothing

    End Sub

    Private Sub FrmEncoderScaleCalculation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Trace: count 2500, step 500, resolution 10 gives 5000 / 10000 = 0.5. That is not an integer,
    ''' so the string splits into "0" and "5", the denominator becomes 10 and the numerator 5. With
    ''' count 1000 and resolution 8 the ratio is exactly 1, giving 1/1.
    ''' </summary>
    Private Sub Btn_X_EncoderScaleCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_X_EncoderScaleCalculation.Click

        Dim mStep_X, mTemp, mTemp0, mTemp1 As Double
        Dim mRemTemp As String
        Dim result() As String
        Dim Len As Integer
        Dim RetValue As Boolean
        Dim RetMessage As Integer = 0

        Try

            Txt_EncoderScaleDenominationX.ForeColor = Color.Black
            Txt_EncoderScaleNumerationX.ForeColor = Color.Black

            Txt_EncoderScale_CountX.ForeColor = Color.Black

            ' Empty count clears both results and reports RangeError from the Finally block; Set
            ' stays disabled.
            If Txt_EncoderScale_CountX.Text = "" Then
                Txt_EncoderScaleNumerationX.Text = ""
                Txt_EncoderScaleDenominationX.Text = ""
                Txt_EncoderScale_CountX.Focus()
                RetMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            Else
                ' The key filter allows several dots, so text such as "1.2.3" makes Double.Parse
                ' throw, and the catch reports RangeError.
                mTemp = Double.Parse(Txt_EncoderScale_CountX.Text)
                ' A zero count would make the divisor zero and give an infinite ratio, so it is
                ' rejected and shown in red.
                If mTemp = 0 Then
                    Txt_EncoderScale_CountX.ForeColor = Color.Red
                    Txt_EncoderScale_CountX.Focus()
                    RetMessage = SharedEnum.InputStatus.RangeError
                    Exit Try
                End If
            End If

            If Txt_EncoderScale_StepX.Text = "" Then
                Txt_EncoderScaleNumerationX.Text = ""
                Txt_EncoderScaleDenominationX.Text = ""
                Txt_EncoderScale_StepX.Focus()
                RetMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

            ' The denominator is reset before every calculation so a previous power of ten does
            ' not scale the new result.
            Txt_EncoderScaleDenominationX.Text = "1"
            mStep_X = Double.Parse(Txt_EncoderScale_CountX.Text) * 4
            mTemp0 = Double.Parse(Txt_EncoderScale_StepX.Text) * Double.Parse(Lbl_EStepResolutionX.Text)
            mTemp1 = mTemp0 / mStep_X
            ' Rounds the ratio to at most four decimals. For example, 1/3 becomes 0.3333, so the
            ' denominator can reach 10000.
            mRemTemp = mTemp1.ToString("#0.####")
            mTemp = Double.Parse(Txt_EncoderScaleDenominationX.Text) * Double.Parse(mRemTemp)
            RetValue = IsUnsignedIntegers(mTemp.ToString)
            If RetValue Then
                Txt_EncoderScaleNumerationX.Text = mTemp.ToString
            Else
                Txt_EncoderScaleDenominationX.Text = "1"
                mTemp = Double.Parse(Txt_EncoderScaleDenominationX.Text) * Double.Parse(mRemTemp)
                RetValue = IsUnsignedIntegers(mTemp.ToString)
                If RetValue Then
                    Txt_EncoderScaleNumerationX.Text = mTemp.ToString
                Else

                    ' For a fractional value, the digit count after the point sets the denominator
                    ' to a power of ten. Example: 0.3333 has four digits, giving 10000 and
                    ' numerator 3333.
                    result = mTemp.ToString.Split(New Char() {"."c})
                    ' No decimal point in the string: the value is copied unchanged and left to
                    ' the Int32 range check below.
                    If result.Length = 1 Then
                        Txt_EncoderScaleNumerationX.Text = mTemp.ToString
                    Else
                        Len = result(1).Length
                        Txt_EncoderScaleDenominationX.Text = (10 ^ Len).ToString
                        ' The product is formatted from a Double. If that text is not a whole
                        ' number, Int32.Parse below throws and the catch reports RangeError.
                        Txt_EncoderScaleNumerationX.Text = (Double.Parse(Txt_EncoderScaleDenominationX.Text) * mTemp).ToString
                    End If
                End If
            End If

            ' The numerator must lie within CmdConfPrmMinValue to CmdConfPrmMaxValue inclusive.
            ' Outside that range, both result boxes turn red and Set stays disabled.
            If Int32.Parse(Txt_EncoderScaleNumerationX.Text) >= CmdConfPrmMinValue AndAlso _
               Int32.Parse(Txt_EncoderScaleNumerationX.Text) <= CmdConfPrmMaxValue Then
            Else
                Txt_EncoderScaleNumerationX.ForeColor = Color.Red
                Txt_EncoderScaleDenominationX.ForeColor = Color.Red
                Txt_EncoderScaleNumerationX.Focus()
                RetMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

        Catch ex As System.Exception

            ' Any parse or arithmetic failure is logged to the console and reported to the user as
            ' a range error.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name())
            RetMessage = SharedEnum.InputStatus.RangeError

        Finally

            ' A RetMessage of zero means every check passed, so Set is enabled only in that case.
            If RetMessage <> 0 Then
                mMessage.ShowMessageBox(RetMessage, "", "")
            Else
                Btn_X_EncoderScaleSet.Enabled = True
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Any key press disables Set, even a rejected one, so a changed count must be recalculated
    ''' before it can be sent.
    ''' </summary>
    Private Sub Txt_EncoderScale_CountX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScale_CountX.KeyPress

        Try

            If PulseEncoderScale_CheckKeyPress(e) Then
                e.Handled = True
            End If

            Btn_X_EncoderScaleSet.Enabled = False

        Catch exp As System.Exception
            Console.WriteLine(exp.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name())
        End Try

    End Sub

    ''' <summary>
    ''' Also catches changes that bypass KeyPress, such as pasting or code setting the text.
    ''' </summary>
    Private Sub Txt_EncoderScale_CountX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScale_CountX.TextChanged

        Btn_X_EncoderScaleSet.Enabled = False

    End Sub

    ''' <summary>
    ''' The step box is not meant for editing; clicking it moves focus to the count box with the
    ''' caret at the end.
    ''' </summary>
    Private Sub Txt_EncoderScale_StepX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScale_StepX.Click

        Txt_EncoderScale_CountX.Focus()
        Txt_EncoderScale_CountX.Select(100, 0)

    End Sub

    ''' <summary>
    ''' A new resolution invalidates the last result, so Set is disabled until the next calculation.
    ''' </summary>
    Private Sub Lbl_EStepResolutionX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_EStepResolutionX.TextChanged

        Btn_X_EncoderScaleSet.Enabled = False

    End Sub

    ''' <summary>
    ''' The result boxes only display output; clicking them sends focus back to the count box.
    ''' </summary>
    Private Sub Txt_EncoderScaleNumerationX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScaleNumerationX.Click

        Txt_EncoderScale_CountX.Focus()
        Txt_EncoderScale_CountX.Select(100, 0)

    End Sub

    Private Sub Txt_EncoderScaleDenominationX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScaleDenominationX.Click

        Txt_EncoderScale_CountX.Focus()
        Txt_EncoderScale_CountX.Select(100, 0)

    End Sub

    ''' <summary>
    ''' Rejects every typed character so the numerator can only come from a calculation.
    ''' </summary>
    Private Sub Txt_EncoderScaleNumerationX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScaleNumerationX.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Rejects every typed character so the denominator can only come from a calculation.
    ''' </summary>
    Private Sub Txt_EncoderScaleDenominationX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScaleDenominationX.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same algorithm, checks and error reporting as the X calculation, applied to the Y controls
    ''' and Btn_Y_EncoderScaleSet.
    ''' </summary>
    Private Sub Btn_Y_EncoderScaleCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Y_EncoderScaleCalculation.Click

        Dim mStep_Y, mTemp, mTemp0, mTemp1 As Double
        Dim mRemTemp As String
        Dim result() As String
        Dim Len As Integer
        Dim RetValue As Boolean
        Dim RetMessage As Integer = 0

        Try

            Txt_EncoderScaleDenominationY.ForeColor = Color.Black
            Txt_EncoderScaleNumerationY.ForeColor = Color.Black

            Txt_EncoderScale_CountY.ForeColor = Color.Black

            If Txt_EncoderScale_CountY.Text = "" Then
                Txt_EncoderScaleNumerationY.Text = ""
                Txt_EncoderScaleDenominationY.Text = ""
                Txt_EncoderScale_CountY.Focus()
                RetMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            Else
                mTemp = Double.Parse(Txt_EncoderScale_CountY.Text)
                If mTemp = 0 Then
                    Txt_EncoderScale_CountY.ForeColor = Color.Red
                    Txt_EncoderScale_CountY.Focus()
                    RetMessage = SharedEnum.InputStatus.RangeError
                    Exit Try
                End If
            End If

            If Txt_EncoderScale_StepY.Text = "" Then
                Txt_EncoderScaleNumerationY.Text = ""
                Txt_EncoderScaleDenominationY.Text = ""
                Txt_EncoderScale_StepY.Focus()
                RetMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

            Txt_EncoderScaleDenominationY.Text = "1"
            ' Pulses per revolution times 4 is the divisor of the ratio; a zero count was rejected
            ' above.
            mStep_Y = Double.Parse(Txt_EncoderScale_CountY.Text) * 4
            mTemp0 = Double.Parse(Txt_EncoderScale_StepY.Text) * Double.Parse(Lbl_EStepResolutionY.Text)
            mTemp1 = mTemp0 / mStep_Y
            mRemTemp = mTemp1.ToString("#0.####")
            mTemp = Double.Parse(Txt_EncoderScaleDenominationY.Text) * Double.Parse(mRemTemp)
            RetValue = IsUnsignedIntegers(mTemp.ToString)
            If RetValue Then
                Txt_EncoderScaleNumerationY.Text = mTemp.ToString
            Else
                Txt_EncoderScaleDenominationY.Text = "1"
                mTemp = Double.Parse(Txt_EncoderScaleDenominationY.Text) * Double.Parse(mRemTemp)
                RetValue = IsUnsignedIntegers(mTemp.ToString)
                If RetValue Then
                    Txt_EncoderScaleNumerationY.Text = mTemp.ToString
                Else

                    result = mTemp.ToString.Split(New Char() {"."c})
                    If result.Length = 1 Then
                        Txt_EncoderScaleNumerationY.Text = mTemp.ToString
                    Else
                        Len = result(1).Length
                        Txt_EncoderScaleDenominationY.Text = (10 ^ Len).ToString
                        Txt_EncoderScaleNumerationY.Text = (Double.Parse(Txt_EncoderScaleDenominationY.Text) * mTemp).ToString
                    End If
                End If
            End If

            If Int32.Parse(Txt_EncoderScaleNumerationY.Text) >= CmdConfPrmMinValue AndAlso _
               Int32.Parse(Txt_EncoderScaleNumerationY.Text) <= CmdConfPrmMaxValue Then
            Else
                Txt_EncoderScaleNumerationY.ForeColor = Color.Red
                Txt_EncoderScaleDenominationY.ForeColor = Color.Red
                Txt_EncoderScaleNumerationY.Focus()
                RetMessage = SharedEnum.InputStatus.RangeError
                Exit Try
            End If

        Catch ex As System.Exception

            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name())
            RetMessage = SharedEnum.InputStatus.RangeError

        Finally

            If RetMessage <> 0 Then
                mMessage.ShowMessageBox(RetMessage, "", "")
            Else
                Btn_Y_EncoderScaleSet.Enabled = True
            End If
        End Try

    End Sub

    Private Sub Txt_EncoderScale_CountY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScale_CountY.KeyPress

        Try

            ' The same filter as the X count box: digits, decimal point and backspace.
            If PulseEncoderScale_CheckKeyPress(e) Then
                e.Handled = True
            End If

            Btn_Y_EncoderScaleSet.Enabled = False

        Catch exp As System.Exception
            Console.WriteLine(exp.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name())
        End Try

    End Sub

    Private Sub Txt_EncoderScale_StepY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScale_StepY.KeyPress

        Try

            ' Every key is swallowed, so the Y step count keeps the fixed value set on Shown.
            e.Handled = True

        Catch exp As System.Exception
            Console.WriteLine(exp.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name())
        End Try

    End Sub

    ''' <summary>
    ''' Also catches pasted or programmatic changes to the Y count.
    ''' </summary>
    Private Sub Txt_EncoderScale_CountY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScale_CountY.TextChanged

        Btn_Y_EncoderScaleSet.Enabled = False

    End Sub

    ''' <summary>
    ''' Refreshing the Y resolution invalidates the last Y result.
    ''' </summary>
    Private Sub Lbl_EStepResolutionY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_EStepResolutionY.TextChanged

        Btn_Y_EncoderScaleSet.Enabled = False

    End Sub

    Private Sub Txt_EncoderScaleNumerationY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScaleNumerationY.Click

        Txt_EncoderScale_CountY.Focus()
        Txt_EncoderScale_CountY.Select(100, 0)

    End Sub

    Private Sub Txt_EncoderScaleDenominationY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_EncoderScaleDenominationY.Click

        Txt_EncoderScale_CountY.Focus()
        Txt_EncoderScale_CountY.Select(100, 0)

    End Sub

    Private Sub Txt_EncoderScaleNumerationY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScaleNumerationY.KeyPress

        e.Handled = True

    End Sub

    Private Sub Txt_EncoderScaleDenominationY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_EncoderScaleDenominationY.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Writes the calculated X-axis encoder scale and its count into the configuration form.
    ''' </summary>
    Private Sub Btn_X_EncoderScaleSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Invoke runs the setter on the configuration form's UI thread and waits for it. The three
        ' texts are read at click time; the edit handlers guarantee they match the last successful
        ' calculation.
        mFrmConfiguration.Invoke(New DelegateEncoderScale(AddressOf mFrmConfiguration.EncoderScaleToolSetX), Txt_EncoderScaleNumerationX.Text, Txt_EncoderScaleDenominationX.Text, Txt_EncoderScale_CountX.Text)
    End Sub

    ''' <summary>
    ''' Writes the calculated Y-axis encoder scale and its count into the configuration form.
    ''' </summary>
    Private Sub Btn_Y_EncoderScaleSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The Y counterpart; the button is reachable only in two-axis mode, because the Y group is
        ' disabled in AnAxis mode.
        mFrmConfiguration.Invoke(New DelegateEncoderScale(AddressOf mFrmConfiguration.EncoderScaleToolSetY), Txt_EncoderScaleNumerationY.Text, Txt_EncoderScaleDenominationY.Text, Txt_EncoderScale_CountY.Text)
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click

        ' Cleared before Close, so the reference is already empty when FormClosing runs.
        FrmConfiguration.mFrmEncoderScaleCalculation = Nothing

        Me.Close()

    End Sub

    ''' <summary>
    ''' Public so other code can refresh the displayed resolution after the index changes. The Y
    ''' label is filled only in TwoAxes mode.
    ''' </summary>
    Public Sub StepResolution_Display()

        ' ModStepResolutionX is an index into the table, not a resolution value.
        Lbl_EStepResolutionX.Text = ModStepResolution(ModStepResolutionX).ToString
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            Lbl_EStepResolutionY.Text = ModStepResolution(ModStepResolutionY).ToString
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the key should be rejected. Digits, the decimal point and backspace are
    ''' allowed, so e.Handled stays False for them.
    ''' </summary>
    Private Function PulseEncoderScale_CheckKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse _
           (e.KeyChar = "."c AndAlso e.KeyChar <> ChrW(Keys.Back)) OrElse _
            e.KeyChar = ChrW(Keys.Back) Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Matches only non-empty runs of ASCII digits. "12" passes, while "0.5", "-1" and "" fail.
    ''' </summary>
    Private Function IsUnsignedIntegers(ByVal target As String) As Boolean

        Return System.Text.RegularExpressions.Regex.IsMatch(target, "^[0-9]+$")

    End Function

#Region "Frm Language"

    ''' <summary>
    ''' Runs only when Language is Jpn_Language. Otherwise the English designer text stays as is.
    ''' </summary>
    Public Sub FrmPulseEncoderScaleCalculation_Jpn_Language()

        ' Besides the captions, this branch right-aligns the numerator and denominator labels and
        ' removes their borders, changes applied only for Japanese.
        If Language = Jpn_Language Then

            Me.Text = "エンコーダ スケール算出ツール"

            ' Each control gets its own Font instance; group boxes and labels use 9 or 8.5 point,
            ' and the Calculation buttons are bold.
            Gbx_EncoderScale.Font = New Font("Verdana", 9, FontStyle.Regular)
            Gbx_EncoderScale.Text = "エンコーダスケール算出"

            Gbx_EncoderScaleX.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Gbx_EncoderScaleX.Text = "Ｘ軸エンコーダスケール算出"

            Btn_X_EncoderScaleCalculation.Font = New Font("Verdana", 8.5, FontStyle.Bold)
            Btn_X_EncoderScaleCalculation.Text = "Ｘ軸エンコーダスケール算出"

            Lbl_EncoderScale_CountX.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_EncoderScale_CountX.Text = "エンコーダ１回転当たりのパルス数"

            Lbl_EncoderScale_StepX.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_EncoderScale_StepX.Text = "モータの基本ステップ数"

            Lbl_EStep_Resolution_X.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_EStep_Resolution_X.Text = "マイクロステップ分割数"

            Lbl_EncoderScaleNumerationX.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_EncoderScaleNumerationX.Text = "エンコーダスケール分子"
            Lbl_EncoderScaleDenominationX.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_EncoderScaleDenominationX.Text = "エンコーダスケール分母"
            Lbl_EncoderScaleNumerationX.TextAlign = ContentAlignment.MiddleRight
            Lbl_EncoderScaleDenominationX.TextAlign = ContentAlignment.MiddleRight
            Lbl_EncoderScaleNumerationX.BorderStyle = BorderStyle.None
            Lbl_EncoderScaleDenominationX.BorderStyle = BorderStyle.None

            Btn_X_EncoderScaleSet.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Btn_X_EncoderScaleSet.Text = "設定"

            Lbl_E_X_Multiplication.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_E_X_Multiplication.Text = "逓倍"

            ' Y controls are localised in every mode, even when their group is disabled or empty.
            Gbx_EncoderScaleY.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Gbx_EncoderScaleY.Text = "Ｙ軸エンコーダスケール算出"

            Btn_Y_EncoderScaleCalculation.Font = New Font("Verdana", 8.5, FontStyle.Bold)
            Btn_Y_EncoderScaleCalculation.Text = "Ｙ軸エンコーダスケール算出"

            Lbl_EncoderScale_CountY.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_EncoderScale_CountY.Text = "エンコーダ１回転当たりのパルス数"

            Lbl_EncoderScale_StepY.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_EncoderScale_StepY.Text = "モータの基本ステップ数"

            Lbl_EStep_Resolution_Y.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_EStep_Resolution_Y.Text = "マイクロステップ分割数"

            Lbl_EncoderScaleNumerationY.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_EncoderScaleNumerationY.Text = "エンコーダスケール分子"
            Lbl_EncoderScaleDenominationY.Font = New Font("Verdana", 9, FontStyle.Regular)
            Lbl_EncoderScaleDenominationY.Text = "エンコーダスケール分母"
            Lbl_EncoderScaleNumerationY.TextAlign = ContentAlignment.MiddleRight
            Lbl_EncoderScaleDenominationY.TextAlign = ContentAlignment.MiddleRight
            Lbl_EncoderScaleNumerationY.BorderStyle = BorderStyle.None
            Lbl_EncoderScaleDenominationY.BorderStyle = BorderStyle.None

            Btn_Y_EncoderScaleSet.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Btn_Y_EncoderScaleSet.Text = "設定"

            Lbl_E_Y_Multiplication.Font = New Font("Verdana", 8.5, FontStyle.Regular)
            Lbl_E_Y_Multiplication.Text = "逓倍"

            ' The close button is localised last; it works in every mode.
            BtnClose.Font = New Font("Verdana", 9, FontStyle.Regular)
            BtnClose.Text = "閉じる"

        End If

    End Sub

#End Region

End Class
