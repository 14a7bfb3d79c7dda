''' <summary>
''' Edits the fifth drive speed for the X axis and, in two-axis mode, the Y axis, keeping the text
''' boxes, the shared values Dsd5DriveSpeedX/Y, gDriveSpeed5X/Y and gOperationManagement, and the
''' speed labels on the owning FrmJogStatus in step. A speed is either typed and confirmed with
''' Enter, or stepped by the Up/Down buttons by the amount chosen in a combo box (1, 10, 100, 1000
''' or 10000), kept within 1 to 500000. When the ConnectNoPrgm condition holds, each new value goes
''' to the device as an SPD command over gSerialPort; when NoConnect holds, ShowDriveSpeedFive
''' updates the values locally instead. SpdMode records the active axis and direction, and every
''' reader uses it to pick X or Y. A MouseDown sets SpdMode and starts TimerCalc, whose ticks keep
''' stepping while the button is held, and the shared MouseUp handler stops the timer and returns
''' SpdMode to None.
''' </summary>
Public Class FrmSpeed5Edit
    Private Const TimerInterval As Integer = 140

    ''' <summary>
    ''' Active axis and direction (PlusX, MinusX, EnterX and the Y equivalents, or None), read by
    ''' the tick, ShowDriveSpeedFive, GetDriveSpeedFive and GetDriveSpeedFiveRate to choose which
    ''' text box and combo they use.
    ''' </summary>
    Property SpdMode() As Integer
        Get
            Return _mSpdMode
        End Get
        Set(ByVal Value As Integer)
            _mSpdMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the X box value as it was when the box got focus; in this class it is only written, by
    ''' the GotFocus handler.
    ''' </summary>
    Property DriveSpeedFocus5X() As Integer
        Get
            Return _mDriveSpeed5FocusX
        End Get
        Set(ByVal Value As Integer)
            _mDriveSpeed5FocusX = Value
        End Set
    End Property
    Property DriveSpeedFocus5Y() As Integer
        Get
            Return _mDriveSpeed5FocusY
        End Get
        Set(ByVal Value As Integer)
            _mDriveSpeed5FocusY = Value
        End Set
    End Property
    ''' <summary>
    ''' Set to False by each MouseDown before its first SPD command is sent.
    ''' </summary>
    Property SpdCommandReturn() As Boolean
        Get
            Return _mSpdCommandReturn
        End Get
        Set(ByVal Value As Boolean)
            _mSpdCommandReturn = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing in this class assigns it. The tick steps the value only when it equals "00", and
    ''' otherwise resends the current value unchanged.
    ''' </summary>
    Property SpdCommandReturnCode() As String
        Get
            Return _mSpdCommandReturnCode
        End Get
        Set(ByVal Value As String)
            _mSpdCommandReturnCode = Value
        End Set
    End Property

    Private _mSpdMode As Integer
    Private _mDriveSpeed5FocusX As Integer
    Private _mDriveSpeed5FocusY As Integer
    Private _mSpdCommandReturn As Boolean
    Public _mSpdCommandReturnCode As String

    ''' <summary>
    ''' Created in Load, after InitializeForm has run; used to report range and input errors for 1
    ''' to 500000.
    ''' </summary>
    Private mMessage As ShowMessage
    ''' <summary>
    ''' Owning form, passed to the constructor; its destination combo and speed labels are read and
    ''' written here.
    ''' </summary>
    Private mFrmJogStatus As FrmJogStatus
    ''' <summary>
    ''' Blocks a second MouseDown while a button is held. The Finally of each MouseDown sets it to
    ''' True on every path, so only the shared MouseUp handler clears it.
    ''' </summary>
    Private mButtonDownFlg As Boolean

    ''' <summary>
    ''' Keeps the owner so InitializeForm, Speed5EditDispUnitName and ShowDriveSpeedFive can reach
    ''' its controls.
    ''' </summary>
    Public Sub New(ByVal f As FrmJogStatus)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mFrmJogStatus = f
    End Sub

    ''' <summary>
    ''' Disposes the instance held in FrmJogStatus.mfrmSpeed5Edit once the form has closed; any
    ''' error is logged and shown but not rethrown.
    ''' </summary>
    Private Sub FrmSpeed5Edit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'メモリ解放する
            FrmJogStatus.mfrmSpeed5Edit.Dispose()
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only when NoConnect holds are the box values copied back into Dsd5DriveSpeedX (and Y in
    ''' two-axis mode). Closing is never cancelled, so a box that does not convert makes CInt throw,
    ''' the error box appears and the form still closes.
    ''' </summary>
    Private Sub FrmSpeed5Edit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            '現在の入力されている値にスケーリング値を更新する(画面消されたとき）
            If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then

                ' The boxes use "#,##0" formatting, so separators are stripped first: "12,345"
                ' becomes 12345.
                Dsd5DriveSpeedX = CInt(Replace(TxtDsd5DriveSpeedX.Text, ",", ""))

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    Dsd5DriveSpeedY = CInt(Replace(TxtDsd5DriveSpeedY.Text, ",", ""))
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
  
    End Sub

    ''' <summary>
    ''' InitializeForm runs before mMessage exists, so nothing it calls may use mMessage.
    ''' </summary>
    Private Sub FrmSpeed5Edit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
     
        Try
            InitializeForm()

            mMessage = New ShowMessage()
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Putting focus on Label1 keeps it off the speed boxes when the form appears, so their
    ''' GotFocus handlers do not run at show time; the captions are then switched according to
    ''' Language.
    ''' </summary>
    Private Sub FrmSpeed5Edit_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'Focus Problem Solve
        Label1.Focus()
        FrmSpeed5Edit_Jpn_Language()
    End Sub

    ''' <summary>
    ''' Validates only the X box, using CheckInputItemDriveSpeed(2) where the Enter path uses 1. It
    ''' then stores the box texts without separators and the combo SelectedIndex values as strings
    ''' in gOperationManagement, which InitializeForm reads back as indexes on the next open.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Dim mcheckItem As New CheckItem()
        Dim aRtn As Integer = 0

        Try

            '入力パラメータチェック
            mcheckItem.Value = Replace(TxtDsd5DriveSpeedX.Text, ",", "")

            aRtn = mcheckItem.CheckInputItemMandatoryNumeric("")
            If aRtn = 0 Then
                aRtn = mcheckItem.CheckInputItemDriveSpeed(2)
            End If

            ' A failed check closes the form without writing, so gOperationManagement keeps its
            ' earlier values; FormClosing still runs either way.
            If aRtn <> 0 Then
                Me.Close()
                Return
            End If

            ' The Y values are stored only in two-axis mode, and the Y box is not checked before
            ' it is stored.
            gOperationManagement.Speed5ValueX = Replace(TxtDsd5DriveSpeedX.Text, ",", "")
            gOperationManagement.Speed5RateX = CStr(CmbDsdSpeed5RateX.SelectedIndex)
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                gOperationManagement.Speed5ValueY = Replace(TxtDsd5DriveSpeedY.Text, ",", "")
                gOperationManagement.Speed5RateY = CStr(CmbDsdSpeed5RateY.SelectedIndex)
            End If


            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The value is parsed only when the box is not blank, so an empty box leaves DriveSpeedFocus5X
    ''' unchanged.
    ''' </summary>
    Private Sub TxtDsd5DriveSpeedX_GotFocus(sender As Object, e As EventArgs) Handles TxtDsd5DriveSpeedX.GotFocus
        Dim mcheckItem As New CheckItem()
        Try
            'テキストボックインフォーカス処理
            mcheckItem.SetTextBoxGotFocus(TxtDsd5DriveSpeedX)

            If TxtDsd5DriveSpeedX.Text.Trim <> "" Then
                DriveSpeedFocus5X = Integer.Parse(TxtDsd5DriveSpeedX.Text)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on Enter. A value that fails CheckInputDriveSpeed has already produced a message,
    ''' so nothing is stored or sent. EnterX makes ShowDriveSpeedFive record the value without
    ''' stepping it, because stepping only happens for the Plus and Minus modes.
    ''' </summary>
    Private Sub TxtDsd5DriveSpeedX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDsd5DriveSpeedX.KeyDown
        Dim mcheckItem As New CheckItem()
        Dim aRtn As Integer = 0
        Dim aSpeedValue As String = ""

        Try

            If e.KeyCode <> Keys.Enter Then
                Exit Sub
            End If
            aSpeedValue = Replace(TxtDsd5DriveSpeedX.Text, ",", "")

            If CheckInputDriveSpeed(aSpeedValue) = 0 Then
                SpdMode = SharedEnum.SpdExecMode.EnterX
                gDriveSpeed5X = Integer.Parse(aSpeedValue)

                ' Both conditions are tested separately, so whichever holds decides between
                ' sending the SPD command and the local update.
                If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) Then
                    ExecuteSpdCommand("X", aSpeedValue)
                End If

                If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
                    ShowDriveSpeedFive()
                End If

            End If
            ' Moving focus off the box makes its Validated handler run; the Y Enter handler does
            ' not do this.
            Label1.Focus()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Shared by both boxes: when CheckKeyPressNumeric returns True the key is marked handled and
    ''' never reaches the box.
    ''' </summary>
    Private Sub TxtDsd5DriveSpeedX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd5DriveSpeedX.KeyPress, TxtDsd5DriveSpeedY.KeyPress
        Dim mcheckItem As New CheckItem()
        Try
            If mcheckItem.CheckKeyPressNumeric(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try

    End Sub

    Private Sub TxtDsd5DriveSpeedX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd5DriveSpeedX.TextChanged

    End Sub

    ''' <summary>
    ''' Paired with the GotFocus handler, so the box look set there is undone when focus leaves.
    ''' </summary>
    Private Sub TxtDsd5DriveSpeedX_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd5DriveSpeedX.Validated
        Dim mcheckItem As New CheckItem()
        Try
            'コントロールが無効状態で赤くならないようにする
            mcheckItem.SetTextBoxLostFocus(TxtDsd5DriveSpeedX)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same as the X handler: the value is recorded only when the box is not blank.
    ''' </summary>
    Private Sub TxtDsd5DriveSpeedY_GotFocus(sender As Object, e As EventArgs) Handles TxtDsd5DriveSpeedY.GotFocus
        Dim mcheckItem As New CheckItem()
        Try
            'テキストボックインフォーカス処理
            mcheckItem.SetTextBoxGotFocus(TxtDsd5DriveSpeedY)

            If TxtDsd5DriveSpeedY.Text.Trim <> "" Then
                DriveSpeedFocus5Y = Integer.Parse(TxtDsd5DriveSpeedY.Text)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the X Enter handler, with EnterY, gDriveSpeed5Y and the "Y" axis; focus stays
    ''' in the box afterwards.
    ''' </summary>
    Private Sub TxtDsd5DriveSpeedY_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDsd5DriveSpeedY.KeyDown
        Dim mcheckItem As New CheckItem()
        Dim aRtn As Integer = 0
        Dim aSpeedValue As String = ""

        Try

            If e.KeyCode <> Keys.Enter Then
                Exit Sub
            End If

            aSpeedValue = Replace(TxtDsd5DriveSpeedY.Text, ",", "")

            If CheckInputDriveSpeed(aSpeedValue) = 0 Then
                SpdMode = SharedEnum.SpdExecMode.EnterY
                gDriveSpeed5Y = Integer.Parse(aSpeedValue)

                If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) Then
                    ExecuteSpdCommand("Y", aSpeedValue)
                End If

                If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
                    ShowDriveSpeedFive()
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try
    End Sub

    Private Sub TxtDsd5DriveSpeedY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd5DriveSpeedY.TextChanged

    End Sub

    Private Sub TxtDsd5DriveSpeedY_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd5DriveSpeedY.Validated
        Dim mcheckItem As New CheckItem()
        Try
            'コントロールが無効状態で赤くならないようにする
            mcheckItem.SetTextBoxLostFocus(TxtDsd5DriveSpeedY)


        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mcheckItem.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' One press computes the first new X value, sets PlusX and starts TimerCalc, which keeps
    ''' stepping until MouseUp. An empty box is treated as 1; the Integer assigned to Text is
    ''' converted to "1".
    ''' </summary>
    Private Sub BtnUpX_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnUpX.MouseDown

        '一時的な処理（重複防止）
        If mButtonDownFlg = True Then
            Return
        End If
        mButtonDownFlg = True

        Try

            Dim aSpeedValue1 As Integer
            Dim aSpeedRate1 As Integer
            If TxtDsd5DriveSpeedX.Text = "" Then
                TxtDsd5DriveSpeedX.Text = 1
            End If


            aSpeedValue1 = CInt(Replace(TxtDsd5DriveSpeedX.Text, ",", ""))

            ' A box value above the limit shows the 1 to 500000 range message and returns before
            ' SpdMode is set or the timer starts.
            If aSpeedValue1 > 500000 Then
                mButtonDownFlg = False
                mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError, 1, 500000)

                Return
            End If

            ' The step is parsed from the combo text; the items added by SetComboBoxItems carry
            ' the steps 1, 10, 100, 1000 and 10000.
            aSpeedRate1 = Integer.Parse(CmbDsdSpeed5RateX.Text)


            '******** POC 22/08/13 ********************************
            If aSpeedValue1 + aSpeedRate1 > 500000 Then
                aSpeedValue1 = 500000
            ElseIf aSpeedValue1 + aSpeedRate1 <= 500000 Then
                aSpeedValue1 = Me.CalculateDriveSpeedUp(aSpeedRate1, TxtDsd5DriveSpeedX.Text)
            End If
            '******************************************************

            gDriveSpeed5X = aSpeedValue1

            ' PlusX must be set before ExecuteSpdCommand, ShowDriveSpeedFive and the first tick,
            ' because all three choose the X box from it.
            SpdMode = SharedEnum.SpdExecMode.PlusX

            SpdCommandReturn = False

            ' Connected: sends the computed value now and lets the tick send the following ones.
            ' Not connected: ShowDriveSpeedFive stores the box value and writes the next one into
            ' the box.
            If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) Then
                TimerCalc.Enabled = True

                Me.ExecuteSpdCommand("X", aSpeedValue1.ToString)

            End If

            If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
                TimerCalc.Enabled = True

                Me.ShowDriveSpeedFive()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even after the early Return above, so the flag ends up True on every path until
            ' MouseUp.
            mButtonDownFlg = True
        End Try
    End Sub

    Private Sub BtnDownX_Click(sender As Object, e As EventArgs) Handles BtnDownX.Click

    End Sub

    ''' <summary>
    ''' Mirror of the X Up handler. It steps down, floors the value at 1 and sets MinusX.
    ''' </summary>
    Private Sub BtnDownX_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnDownX.MouseDown
        '一時的な処理（重複防止）
        If mButtonDownFlg = True Then
            Return
        End If
        mButtonDownFlg = True

        Try
            Dim aSpeedValue1 As Integer
            Dim aSpeedRate1 As Integer
            If TxtDsd5DriveSpeedX.Text = "" Then
                TxtDsd5DriveSpeedX.Text = 1
            End If


            aSpeedValue1 = CInt(Replace(TxtDsd5DriveSpeedX.Text, ",", ""))


            If aSpeedValue1 > 500000 Then
                mButtonDownFlg = False
                mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError, 1, 500000)

                Return
            End If

            aSpeedRate1 = Integer.Parse(CmbDsdSpeed5RateX.Text)

            ' A value already at 1 cannot go lower, so the handler returns without setting a mode
            ' or starting the timer.
            If aSpeedValue1 <= 1 Then
                mButtonDownFlg = False
                Return
                'minus
            ElseIf aSpeedValue1 - aSpeedRate1 < 1 Then
                aSpeedValue1 = 1
                'plus
            ElseIf aSpeedValue1 + aSpeedRate1 >= 1 Then
                aSpeedValue1 = Me.CalculateDriveSpeedDown(aSpeedRate1, TxtDsd5DriveSpeedX.Text)
            End If

            gDriveSpeed5X = aSpeedValue1

            SpdMode = SharedEnum.SpdExecMode.MinusX

            SpdCommandReturn = False

            If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) Then
                TimerCalc.Enabled = True

                Me.ExecuteSpdCommand("X", aSpeedValue1.ToString)

            End If

            If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
                TimerCalc.Enabled = True

                Me.ShowDriveSpeedFive()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mButtonDownFlg = True
        End Try
    End Sub

    Private Sub BtnUpY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpY.Click


    End Sub

    ''' <summary>
    ''' Same as the X Up handler but for the Y box and combo, gDriveSpeed5Y and PlusY; the Y buttons
    ''' are disabled in single-axis mode by InitializeForm.
    ''' </summary>
    Private Sub BtnUpY_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnUpY.MouseDown


        '一時的な処理（重複防止）
        If mButtonDownFlg = True Then
            Return
        End If
        mButtonDownFlg = True

        Try
            Dim aSpeedValue1 As Integer
            Dim aSpeedRate1 As Integer

            If TxtDsd5DriveSpeedY.Text = "" Then
                TxtDsd5DriveSpeedY.Text = 1
            End If


            aSpeedValue1 = CInt(Replace(TxtDsd5DriveSpeedY.Text, ",", ""))


            If aSpeedValue1 > 500000 Then
                mButtonDownFlg = False
                mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError, 1, 500000)

                Return
            End If

            aSpeedRate1 = Integer.Parse(CmbDsdSpeed5RateY.Text)


            ' Clamped at 500000 or snapped up to the next multiple of the step, exactly as for X.
            If aSpeedValue1 + aSpeedRate1 > 500000 Then
                aSpeedValue1 = 500000
            ElseIf aSpeedValue1 + aSpeedRate1 <= 500000 Then
                aSpeedValue1 = Me.CalculateDriveSpeedUp(aSpeedRate1, TxtDsd5DriveSpeedY.Text)
            End If

            gDriveSpeed5Y = aSpeedValue1

            SpdMode = SharedEnum.SpdExecMode.PlusY

            SpdCommandReturn = False

            If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) Then
                TimerCalc.Enabled = True

                Me.ExecuteSpdCommand("Y", aSpeedValue1.ToString)

            End If

            If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
                TimerCalc.Enabled = True

                Me.ShowDriveSpeedFive()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mButtonDownFlg = True
        End Try
    End Sub

    Private Sub BtnDownY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDownY.Click


    End Sub

    ''' <summary>
    ''' Same as the X Down handler but for the Y box and combo, gDriveSpeed5Y and MinusY.
    ''' </summary>
    Private Sub BtnDownY_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnDownY.MouseDown
        '一時的な処理（重複防止）
        If mButtonDownFlg = True Then
            Return
        End If
        mButtonDownFlg = True

        Try
            Dim aSpeedValue1 As Integer
            Dim aSpeedRate1 As Integer

            If TxtDsd5DriveSpeedY.Text = "" Then
                TxtDsd5DriveSpeedY.Text = "1"
            End If


            aSpeedValue1 = CInt(Replace(TxtDsd5DriveSpeedY.Text, ",", ""))

            If aSpeedValue1 > 500000 Then
                mButtonDownFlg = False
                mMessage.ShowMessageBox(SharedEnum.InputStatus.RangeError, 1, 500000)

                Return
            End If

            aSpeedRate1 = Integer.Parse(CmbDsdSpeed5RateY.Text)

            ' Stops at 1, clamps to 1 when the step would go below it, and otherwise snaps down
            ' with CalculateDriveSpeedDown.
            If aSpeedValue1 <= 1 Then
                mButtonDownFlg = False
                Return
                'minus
            ElseIf aSpeedValue1 - aSpeedRate1 < 1 Then
                aSpeedValue1 = 1
                'plus
            ElseIf aSpeedValue1 + aSpeedRate1 >= 1 Then
                aSpeedValue1 = Me.CalculateDriveSpeedDown(aSpeedRate1, TxtDsd5DriveSpeedY.Text)

            End If

            gDriveSpeed5Y = aSpeedValue1

            SpdMode = SharedEnum.SpdExecMode.MinusY

            SpdCommandReturn = False

            If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) Then
                TimerCalc.Enabled = True

                Me.ExecuteSpdCommand("Y", aSpeedValue1.ToString)

            End If

            If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
                TimerCalc.Enabled = True

                Me.ShowDriveSpeedFive()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mButtonDownFlg = True
        End Try
    End Sub

    ''' <summary>
    ''' Handles MouseUp for all four Up/Down buttons, ending any held step whichever button was
    ''' pressed.
    ''' </summary>
    Private Sub BtnUpX_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnUpX.MouseUp, BtnDownX.MouseUp, BtnDownY.MouseUp, BtnUpY.MouseUp
        Try
            'UP/DOWNボタン解放時にTimerクリア
            TimerCalc.Enabled = False
            mButtonDownFlg = False
            ' With SpdMode at None, GetDriveSpeedFive and GetDriveSpeedFiveRate return 0 and no
            ' Plus/Minus branch in the tick or ShowDriveSpeedFive matches.
            Me.SpdMode = SharedEnum.SpdExecMode.None

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while a button is held. Connected: the tick records the current box value for the
    ''' active axis, then, if the last reply code was "00", adds or subtracts the step, clamps it to
    ''' 1..500000, stores it in gDriveSpeed5X/Y and sends it. Not connected: it calls
    ''' ShowDriveSpeedFive.
    ''' </summary>
    Private Sub TimerCalc_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCalc.Tick

        If (CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) = True) Then
            Dim aStrDriveSpeedX, aStrDriveSpeedY As String


            With Me
                ' These are strings used as numbers. The comparisons and the + and - below convert
                ' the text to a number and store the result back as text: "1200" with step 100
                ' becomes "1300".
                aStrDriveSpeedX = Replace(.TxtDsd5DriveSpeedX.Text, ",", "")
                aStrDriveSpeedY = Replace(.TxtDsd5DriveSpeedY.Text, ",", "")

                If .SpdMode = SharedEnum.SpdExecMode.PlusX OrElse .SpdMode = SharedEnum.SpdExecMode.MinusX OrElse .SpdMode = SharedEnum.SpdExecMode.EnterX Then
                    ' The unstepped box value is what Dsd5DriveSpeedX and gOperationManagement
                    ' record, before any step is added.
                    Dsd5DriveSpeedX = Integer.Parse(aStrDriveSpeedX)

                    gOperationManagement.Speed5ValueX = aStrDriveSpeedX

                ElseIf .SpdMode = SharedEnum.SpdExecMode.PlusY OrElse .SpdMode = SharedEnum.SpdExecMode.MinusY OrElse .SpdMode = SharedEnum.SpdExecMode.EnterY Then
                    Dsd5DriveSpeedY = Integer.Parse(aStrDriveSpeedY)

                    gOperationManagement.Speed5ValueY = aStrDriveSpeedY
                End If

                ' The upper limit is checked on the text before stepping, so once the value
                ' reaches 500000 nothing more is sent for PlusX.
                If (.SpdMode = SharedEnum.SpdExecMode.PlusX) AndAlso (aStrDriveSpeedX < 500000) Then
                    If .SpdCommandReturnCode = "00" Then
                        aStrDriveSpeedX = aStrDriveSpeedX + Integer.Parse(.CmbDsdSpeed5RateX.Text)

                        If aStrDriveSpeedX > 500000 Then
                            aStrDriveSpeedX = 500000
                        End If

                        gDriveSpeed5X = aStrDriveSpeedX
                    End If

                    ' Sent even when the reply code is not "00", in which case the unchanged value
                    ' is resent.
                    Me.ExecuteSpdCommand("X", aStrDriveSpeedX)
                ElseIf (.SpdMode = SharedEnum.SpdExecMode.MinusX) AndAlso (aStrDriveSpeedX > 1) Then
                    If SpdCommandReturnCode = "00" Then
                        aStrDriveSpeedX = aStrDriveSpeedX - Integer.Parse(.CmbDsdSpeed5RateX.Text)

                        If aStrDriveSpeedX < 1 Then
                            aStrDriveSpeedX = 1
                        End If

                        gDriveSpeed5X = aStrDriveSpeedX
                    End If

                    Me.ExecuteSpdCommand("X", aStrDriveSpeedX)
                ElseIf (.SpdMode = SharedEnum.SpdExecMode.PlusY) AndAlso (aStrDriveSpeedY < 500000) Then
                    If SpdCommandReturnCode = "00" Then
                        aStrDriveSpeedY = aStrDriveSpeedY + Integer.Parse(.CmbDsdSpeed5RateY.Text)

                        If aStrDriveSpeedY > 500000 Then
                            aStrDriveSpeedY = 500000
                        End If

                        gDriveSpeed5Y = aStrDriveSpeedY
                    End If

                    Me.ExecuteSpdCommand("Y", aStrDriveSpeedY)
                ElseIf (.SpdMode = SharedEnum.SpdExecMode.MinusY) AndAlso (aStrDriveSpeedY > 1) Then
                    If SpdCommandReturnCode = "00" Then
                        aStrDriveSpeedY = aStrDriveSpeedY - Integer.Parse(.CmbDsdSpeed5RateY.Text)
                        If aStrDriveSpeedY < 1 Then
                            aStrDriveSpeedY = 1
                        End If
                        gDriveSpeed5Y = aStrDriveSpeedY
                    End If

                    Me.ExecuteSpdCommand("Y", aStrDriveSpeedY)
                End If

            End With
        End If

        ' Disconnected stepping: each tick writes the next value into the box via
        ' ShowDriveSpeedFive.
        If CheckActionConditions(SharedEnum.ActionContition.NoConnect) Then
            Me.ShowDriveSpeedFive()
        End If
    End Sub

    ''' <summary>
    ''' Fills the boxes and the owner's labels from Dsd5DriveSpeedX/Y in "#,##0" form (12345 shows
    ''' as "12,345"). It then adds the step items and restores the selected indexes from
    ''' gOperationManagement, and enables or disables the Y controls by gExecMode. Errors are only
    ''' written to the console.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            'add source header 22/08/13 --  POC --
            Speed5EditUnitNameLabel.Text = mFrmJogStatus.CmbDestination.Text
            'end 
            TxtDsd5DriveSpeedX.Text = Dsd5DriveSpeedX.ToString("#,##0")
            mFrmJogStatus.LblSpeedDriveSpeedX.Text = Dsd5DriveSpeedX.ToString("#,##0")

            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                TxtDsd5DriveSpeedY.Text = Dsd5DriveSpeedY.ToString("#,##0")
                mFrmJogStatus.LblSpeedDriveSpeedY.Text = Dsd5DriveSpeedY.ToString("#,##0")
            End If

            ' The items must be added before SelectedIndex is set, or the stored index would be
            ' out of range.
            SetComboBoxItems(CmbDsdSpeed5RateX)
            CmbDsdSpeed5RateX.SelectedIndex = Integer.Parse(gOperationManagement.Speed5RateX)
            ' In single-axis mode the Y combo gets no items and is disabled below.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                SetComboBoxItems(CmbDsdSpeed5RateY)
                CmbDsdSpeed5RateY.SelectedIndex = Integer.Parse(gOperationManagement.Speed5RateY)
            End If

            'JoiningMoveモードでは無効
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                TxtDsd5DriveSpeedY.Enabled = False
                BtnUpY.Enabled = False
                BtnDownY.Enabled = False
                SetComboBoxDisable(CmbDsdSpeed5RateY)
            Else
                TxtDsd5DriveSpeedY.Enabled = True
                BtnUpY.Enabled = True
                BtnDownY.Enabled = True
                SetComboBoxEnable(CmbDsdSpeed5RateY)
            End If

            'ButtonEx.ButtonEx
            BtnCancel.ColorMode = SharedEnum.BtnColorPattern.Gray
            BtnCancel.BackColor = Color.Empty

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the owner's destination text while gConnectFlg is True and clears the label otherwise;
    ''' errors are only logged.
    ''' </summary>
    Public Sub Speed5EditDispUnitName()
        Try
            If gConnectFlg = True Then
                Speed5EditUnitNameLabel.Text = mFrmJogStatus.CmbDestination.Text
            Else
                Speed5EditUnitNameLabel.Text = ""
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Disabled combos get the default back colour; enabled ones get the window colour.
    ''' </summary>
    Private Sub SetComboBoxDisable(ByVal Ctl As ComboBox)
        Ctl.Enabled = False
        Ctl.BackColor = System.Drawing.Color.Empty

    End Sub
    Private Sub SetComboBoxEnable(ByVal Ctl As ComboBox)
        Ctl.Enabled = True
        Ctl.BackColor = System.Drawing.SystemColors.Window

    End Sub
    ''' <summary>
    ''' Each item pairs an index string with a step string. Items are appended without clearing, and
    ''' InitializeForm calls this once per combo.
    ''' </summary>
    Private Sub SetComboBoxItems(ByVal Ctl As ComboBox)
        Try

            Dim aMyComboBoxItem As MyComboBoxItem

            '選択値の登録
            aMyComboBoxItem = New MyComboBoxItem("0", "1", "", "")
            Ctl.Items.Add(aMyComboBoxItem)

            aMyComboBoxItem = New MyComboBoxItem("1", "10", "", "")
            Ctl.Items.Add(aMyComboBoxItem)

            aMyComboBoxItem = New MyComboBoxItem("2", "100", "", "")
            Ctl.Items.Add(aMyComboBoxItem)

            aMyComboBoxItem = New MyComboBoxItem("3", "1000", "", "")
            Ctl.Items.Add(aMyComboBoxItem)

            aMyComboBoxItem = New MyComboBoxItem("4", "10000", "", "")
            Ctl.Items.Add(aMyComboBoxItem)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the text is a mandatory number that passes CheckInputItemDriveSpeed(1); any
    ''' other code is shown to the user with the 1 to 500000 range and returned.
    ''' </summary>
    Private Function CheckInputDriveSpeed(ByVal Value As String) As Integer
        Dim mcheckItem As New CheckItem()
        Dim aRtnValue As Integer = 0

        Try
            '入力パラメータチェック
            mcheckItem.Value = Value

            aRtnValue = mcheckItem.CheckInputItemMandatoryNumeric("")
            If aRtnValue = 0 Then
                aRtnValue = mcheckItem.CheckInputItemDriveSpeed(1)
            End If

            If aRtnValue <> 0 Then
                mMessage.ShowMessageBox(aRtnValue, 1, 500000)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            ' Set in Finally so the return value is the check code on normal exit; an exception is
            ' still rethrown to the caller.
            CheckInputDriveSpeed = aRtnValue
            mcheckItem.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 without sending when not connected, 0 after a successful send and -1 when
    ''' SendCommand reports failure. The shown callers ignore the result.
    ''' </summary>
    Public Function ExecuteSpdCommand(ByVal Axis As String, ByVal Value As String, Optional ByVal Axis2 As String = "", Optional ByVal Value2 As String = "") As Integer
        Dim aRtn As Integer = 0
        Dim aCommand As String

        If CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm) = False Then
            Exit Function
        End If

        Try

            Dim mCommand As New SharedEnum.CommandValues


            mCommand.Command = "SPD"

            mCommand.Axis1 = Axis
            mCommand.NoParam1 = Value
            ' The second axis is added only when both its name and its value are given; the shown
            ' callers always pass a single axis.
            If Axis2 <> "" AndAlso Value2 <> "" Then
                mCommand.Axis2 = Axis2
                mCommand.NoParam2 = Value2
            End If


            Dim createcommand As ICreateCommandCommunication = New CreateCommand()
            ' CreateCommand turns the SPD command, axis and value into the text sent over
            ' gSerialPort.
            aCommand = createcommand.CreateCommandCommunication(mCommand)

            If ComPort.SendCommand(gSerialPort, aCommand) Then
                aRtn = 0
                Console.WriteLine("Send5Edit:" & aCommand)
            Else
                aRtn = -1
            End If


        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            ExecuteSpdCommand = aRtn
        End Try

    End Function

    ''' <summary>
    ''' Disconnected path. It records the current box value for the active axis in
    ''' Dsd5DriveSpeedX/Y, gOperationManagement and the owner's label, then for Plus/Minus writes
    ''' the next value into the box. Example: PlusX, box "1,234", step 100 stores 1234 and shows
    ''' "1,334". The step here is a plain add, without snapping to multiples.
    ''' </summary>
    Private Sub ShowDriveSpeedFive()
        Dim dValue, rValue As Integer
        Try

            dValue = GetDriveSpeedFive()
            ' Enter modes get a step of 0 here, and no stepping branch matches them, so for Enter
            ' the value is only recorded.
            rValue = GetDriveSpeedFiveRate()

            With Me
                If .SpdMode = SharedEnum.SpdExecMode.PlusX OrElse .SpdMode = SharedEnum.SpdExecMode.MinusX OrElse .SpdMode = SharedEnum.SpdExecMode.EnterX Then
                    Dsd5DriveSpeedX = dValue

                    gOperationManagement.Speed5ValueX = CStr(dValue)
                    mFrmJogStatus.LblSpeedDriveSpeedX.Text = dValue.ToString("#,##0")

                ElseIf .SpdMode = SharedEnum.SpdExecMode.PlusY OrElse .SpdMode = SharedEnum.SpdExecMode.MinusY OrElse .SpdMode = SharedEnum.SpdExecMode.EnterY Then
                    Dsd5DriveSpeedY = dValue

                    gOperationManagement.Speed5ValueY = CStr(dValue)
                    mFrmJogStatus.LblSpeedDriveSpeedY.Text = dValue.ToString("#,##0")
                End If

                ' The limit is checked before stepping and the result is clamped, so the box never
                ' leaves 1..500000 from here.
                If (.SpdMode = SharedEnum.SpdExecMode.PlusX) AndAlso (dValue < 500000) Then
                    dValue = dValue + rValue
                    If dValue > 500000 Then dValue = 500000
                    .TxtDsd5DriveSpeedX.Text = dValue.ToString("#,##0")
                ElseIf (.SpdMode = SharedEnum.SpdExecMode.MinusX) AndAlso (dValue > 1) Then
                    dValue = dValue - rValue
                    If dValue < 1 Then dValue = 1
                    .TxtDsd5DriveSpeedX.Text = dValue.ToString("#,##0")
                ElseIf (.SpdMode = SharedEnum.SpdExecMode.PlusY) AndAlso (dValue < 500000) Then
                    dValue = dValue + rValue
                    If dValue > 500000 Then dValue = 500000
                    .TxtDsd5DriveSpeedY.Text = dValue.ToString("#,##0")
                ElseIf (.SpdMode = SharedEnum.SpdExecMode.MinusY) AndAlso (dValue > 1) Then
                    dValue = dValue - rValue
                    If dValue < 1 Then dValue = 1
                    .TxtDsd5DriveSpeedY.Text = dValue.ToString("#,##0")
                End If
            End With

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the active axis's box value without separators, or 0 when SpdMode is None because no
    ''' case matches.
    ''' </summary>
    Public Function GetDriveSpeedFive() As Integer
        Dim aResult As Integer

        Try
            With Me
                Select Case .SpdMode
                    Case SharedEnum.SpdExecMode.PlusX, SharedEnum.SpdExecMode.MinusX, SharedEnum.SpdExecMode.EnterX
                        aResult = CInt(Replace(.TxtDsd5DriveSpeedX.Text, ",", ""))
                    Case SharedEnum.SpdExecMode.PlusY, SharedEnum.SpdExecMode.MinusY, SharedEnum.SpdExecMode.EnterY
                        aResult = CInt(Replace(.TxtDsd5DriveSpeedY.Text, ",", ""))
                End Select

            End With

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            GetDriveSpeedFive = aResult
        End Try

    End Function

    ''' <summary>
    ''' Takes the step from Value1 of the selected MyComboBoxItem, and only for the Plus/Minus
    ''' modes; the Enter modes and None return 0.
    ''' </summary>
    Private Function GetDriveSpeedFiveRate() As Integer
        Dim aResult As Integer

        Try
            Dim aMyComboBoxItem As MyComboBoxItem

            With Me
                Select Case .SpdMode
                    Case SharedEnum.SpdExecMode.PlusX, SharedEnum.SpdExecMode.MinusX
                        aMyComboBoxItem = CType(.CmbDsdSpeed5RateX.SelectedItem, MyComboBoxItem)
                        aResult = Integer.Parse(aMyComboBoxItem.Value1)
                    Case SharedEnum.SpdExecMode.PlusY, SharedEnum.SpdExecMode.MinusY
                        aMyComboBoxItem = CType(.CmbDsdSpeed5RateY.SelectedItem, MyComboBoxItem)
                        aResult = Integer.Parse(aMyComboBoxItem.Value1)
                End Select

            End With

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            GetDriveSpeedFiveRate = aResult
        End Try

    End Function


    ''' <summary>
    ''' Step 1 just adds one. Larger steps floor the value to a multiple of the step and add one
    ''' step: 1234 with step 100 gives Int(12.34) = 12, then 12 * 100 + 100 = 1300, and 1300 gives
    ''' 1400. Callers clamp at 500000 before calling.
    ''' </summary>
    Private Function CalculateDriveSpeedUp(ByVal Rate As Integer, ByVal Dspeed As Integer) As Integer
        Dim aResult As Integer

        Select Case Rate
            'Speed5 Rate is 1
            Case 1
                Return Dspeed + Rate
            Case Else
                aResult = CInt(Int(Dspeed / Rate))
                aResult = aResult * Rate + Rate
                Return aResult
        End Select
    End Function

    ''' <summary>
    ''' Step 1 just subtracts one. Larger steps floor to a multiple and subtract one step: 1234 with
    ''' step 100 gives 12 * 100 - 100 = 1100. A result of 0 or less becomes 1: 150 with step 100
    ''' gives 1 * 100 - 100 = 0, which becomes 1.
    ''' </summary>
    Private Function CalculateDriveSpeedDown(ByVal Rate As Integer, ByVal Dspeed As Integer) As Integer
        Dim aResult As Integer

        Select Case Rate
            'Speed5 Rate is 1
            Case 1
                Return Dspeed - Rate
            Case Else
                aResult = CInt(Int(Dspeed / Rate))
                aResult = aResult * Rate - Rate
                If aResult <= 0 Then
                    aResult = 1
                End If
                Return aResult
        End Select
    End Function

    ''' <summary>
    ''' Replaces the captions with Japanese text only when Language is Jpn_Language. Otherwise the
    ''' designer texts stay.
    ''' </summary>
    Public Sub FrmSpeed5Edit_Jpn_Language()

        If Language = Jpn_Language Then

            Me.Text = "速度５編集"
            LblSpeedX.Font = New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)
            LblSpeedX.Text = "Ｘ軸"
            LblSpeedY.Font = New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)
            LblSpeedY.Text = "Ｙ軸"
            LblSpdSpeed5.Font = New System.Drawing.Font("Verdana", 9, System.Drawing.FontStyle.Regular)
            LblSpdSpeed5.Text = "速度５"
            LblSpdSpeed5Speed5Rate.Font = New System.Drawing.Font("Verdana", 9, System.Drawing.FontStyle.Regular)
            LblSpdSpeed5Speed5Rate.Text = "速度５増減"
            BtnCancel.Font = New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)
            BtnCancel.Text = "閉じる"

        End If
    End Sub

End Class
