' Shows and drives the I/O signal status of a one- or two-axis controller. The form keeps the last
' known state of each output signal and LED as integer properties. The constructor zeroes that
' state, then Load runs InitializeForm to set up controls and reset every signal to Off. Shown
' then starts 50 ms polling timers, the Y timer only in TwoAxes, and FormClosing stops and
' disposes them. Each output button checks the connection, builds an "OUT" command whose parameter
' depends on the matching property, turns it into text through CreateCommand and sends it on
' Globals.gSerialPort. Handler errors go to the console and usually to a message box, while the
' InitializeForm helpers rethrow theirs to Load.
Option Strict On
Option Explicit On

Partial Public Class FrmIoSignalStatus
    Inherits System.Windows.Forms.Form

#Region "MemberVariable"

#End Region

#Region "Property Variable"

#End Region

#Region "Property Access"

    ''' <summary>OUT0のX軸状態取得設定</summary>
    Public Property SignalOut0X() As Integer
        Get
            ' Plain read of the backing field. BtnOut0X_Click compares this value with
            ' SharedEnum.Signal.Off to pick the last digit of its OUT parameter.
            Return Me._SignalOut0X
        End Get
        Set(ByVal value As Integer)
            ' The setter only stores the value. It checks no range and touches no control, so
            ' assigning here changes nothing on screen by itself.
            Me._SignalOut0X = value
        End Set
    End Property

    ''' <summary>OUT1のX軸状態取得設定</summary>
    Public Property SignalOut1X() As Integer
        Get
            ' BtnOut1X_Click reads this value to choose between "02 0" and "02 1".
            Return Me._SignalOut1X
        End Get
        Set(ByVal value As Integer)
            Me._SignalOut1X = value
        End Set
    End Property

    ''' <summary>OUT0のY軸状態取得設定</summary>
    Public Property SignalOut0Y() As Integer
        Get
            ' BtnOut0Y_Click reads this value to choose between "11 0" and "11 1".
            Return Me._SignalOut0Y
        End Get
        Set(ByVal value As Integer)
            Me._SignalOut0Y = value
        End Set
    End Property

    ''' <summary>OUT1のY軸状態取得設定</summary>
    Public Property SignalOut1Y() As Integer
        Get
            ' BtnOut1Y_Click reads this value to choose between "12 0" and "12 1".
            Return Me._SignalOut1Y
        End Get
        Set(ByVal value As Integer)
            Me._SignalOut1Y = value
        End Set
    End Property

    ''' <summary>X軸駆動状態取得設定</summary>
    Public Property SignalDriveX() As Integer
        Get
            ' BtnXDriveControl_Click reads this value to choose between "21 0" and "21 1".
            Return Me._SignalDriveX
        End Get
        Set(ByVal value As Integer)
            Me._SignalDriveX = value
        End Set
    End Property

    ''' <summary>X軸エラーリセット状態取得設定</summary>
    Public Property SignalErrorX() As Integer
        Get
            ' BtnXErrorControl_Click reads this value to choose between "22 0" and "22 1".
            Return Me._SignalErrorX
        End Get
        Set(ByVal value As Integer)
            Me._SignalErrorX = value
        End Set
    End Property

    ''' <summary>Y軸駆動状態取得設定</summary>
    Public Property SignalDriveY() As Integer
        Get
            Return Me._SignalDriveY
        End Get
        Set(ByVal value As Integer)
            Me._SignalDriveY = value
        End Set
    End Property

    ''' <summary>Y軸エラーリセット状態取得設定</summary>
    Public Property SignalErrorY() As Integer
        Get
            Return Me._SignalErrorY
        End Get
        Set(ByVal value As Integer)
            Me._SignalErrorY = value
        End Set
    End Property

    ''' <summary>電源LED取得設定</summary>
    Public Property SignalPower() As Integer
        Get
            ' BtnPowerLed_Click reads this value to choose between "31 0" and "31 1".
            Return Me._SignalPower
        End Get
        Set(ByVal value As Integer)
            Me._SignalPower = value
        End Set
    End Property

    ''' <summary>X軸駆動エラー状態取得設定</summary>
    Public Property SignalDriveErrorX() As Integer
        Get
            Return Me._SignalDriveErrorX
        End Get
        Set(ByVal value As Integer)
            Me._SignalDriveErrorX = value
        End Set
    End Property

    ''' <summary>Y軸駆動エラー状態取得設定</summary>
    Public Property SignalDriveErrorY() As Integer
        Get
            Return Me._SignalDriveErrorY
        End Get
        Set(ByVal value As Integer)
            Me._SignalDriveErrorY = value
        End Set
    End Property

    ''' <summary>ユニットＩＤ取得設定</summary>
    Public Property UnitId() As String
        Get
            ' Stored exactly as given, so Nothing or an empty string is kept unchanged. The setter
            ' does no trimming or checking.
            Return Me._UnitId
        End Get
        Set(ByVal value As String)
            Me._UnitId = value
        End Set
    End Property

    ''' <summary>ユニット名称取得設定</summary>
    Public Property UnitName() As String
        Get
            ' Like UnitId, this is a plain string slot with no validation and no effect on any
            ' control when set.
            Return Me._UnitName
        End Get
        Set(ByVal value As String)
            Me._UnitName = value
        End Set
    End Property

#End Region

#Region "Constructor"

    ''' <summary>コンストラクタ</summary>
    Public Sub New()
        ' Zero is only a starting value here. Load runs InitializeForm, which sets every signal
        ' property to SharedEnum.Signal.Off.
        Me._SignalOut0X = 0
        Me._SignalOut1X = 0
        Me._SignalOut0Y = 0
        Me._SignalOut1Y = 0
        Me._SignalDriveX = 0
        Me._SignalErrorX = 0
        Me._SignalDriveY = 0
        Me._SignalErrorY = 0
        Me._SignalPower = 0
        Me._SignalDriveErrorX = 0
        Me._SignalDriveErrorY = 0

        ' Both flags are set before InitializeComponent, so they already hold False while the
        ' designer code builds the controls.
        Me.mInOutSignalStatusFlg = False

        Me.DoWorkEnd = False
        '呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region "FormEvents"

    '-------------------------------------------------------------------------------
    '　機能：FormClosedイベント
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub FrmIoSignalStatus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

        Catch ex As System.Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：フォームClosingイベント
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub FrmIoSignalStatus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing runs before FormClosed whether the close comes from BtnOk or the window
        ' frame, so the polling timers are stopped while the form and its controls still exist.
        Try
            ' Setting both due time and period to Timeout.Infinite stops any further callback from
            ' being scheduled before Dispose. A callback already running on a thread-pool thread
            ' can still finish after these calls return.
            Me.mMainTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
            Me.mMainTimer.Dispose()
            ' The timer and its delegate are cleared together. If mMainTimer were already Nothing
            ' here, the Change call would throw and the catch would only log it. The Y timer steps
            ' below would then also be skipped, because they share this Try.
            Me.mMainTimer = Nothing
            Me.mMainTimerDelegate = Nothing

            ' This check must match the one in Shown, because mMainTimerY exists only in TwoAxes and
            ' is Nothing otherwise.
            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                'Y軸
                Me.mMainTimerY.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                Me.mMainTimerY.Dispose()
                Me.mMainTimerY = Nothing
                Me.mMainTimerDelegateY = Nothing
            End If

        Catch ex As System.Exception
            ' The catch does not set e.Cancel, so a failure while stopping the timers is only
            ' written to the console and the form still closes.
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)

            '本来なら終了しない
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：Loadイベント
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub FrmIoSignalStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires before Shown, so InitializeForm resets every signal property to Off before
        ' either polling timer exists.
        Try
            '各コントロール初期処理
            Me.InitializeForm()
        Catch ex As Exception
            ' InitializeForm and its helpers rethrow their errors, so those errors arrive here.
            ' They are logged and shown, and the form still opens with whatever setup finished
            ' before the failure.
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：Shownイベント
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub FrmIoSignalStatus_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The timers start here rather than in Load, so polling begins only once the form has been
        ' displayed for the first time.
        Try
            'デリゲート
            mMainTimerDelegate = New System.Threading.TimerCallback(AddressOf mMainTimer_Elapsed)
            ' A due time of 0 makes the first callback run at once on a thread-pool thread, then
            ' again every 50 ms until FormClosing stops it. The delegate is kept in a field next
            ' to the timer, and both are cleared on close.
            mMainTimer = New System.Threading.Timer(mMainTimerDelegate, Nothing, 0, 50)

            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                'Y軸
                'デリゲート
                mMainTimerDelegateY = New System.Threading.TimerCallback(AddressOf mMainTimerY_Elapsed)
                ' The Y axis polls on its own timer with the same 50 ms period. It is created only
                ' in TwoAxes, which matches the disposal in FormClosing.
                mMainTimerY = New System.Threading.Timer(mMainTimerDelegateY, Nothing, 0, 50)
            End If

            ' The language setup runs after both timers are created. If creating a timer throws,
            ' the catch below shows the error and this call is skipped.
            FrmIoSignalStatus_Jpn_Language()

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Button"

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnOut0X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOut0X.Click
        ' Every output button follows the same steps: two connection checks, an OUT command for
        ' one axis, a parameter chosen from the last known state, CreateCommand to build the text,
        ' and ComPort.SendCommand to transmit it.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        ' Both checks must pass, Connect first and then ConnectNoPrgm. If either returns False,
        ' the click returns silently, with no message and nothing sent.
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "X"     '軸
            ' The parameter is the signal number followed by a digit taken from SignalOut0X: any
            ' value other than Off gives "01 0", and Off gives "01 1". Right after InitializeForm,
            ' SignalOut0X is Off, so a first click sends "01 1".
            If SignalOut0X <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "01 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "01 1" '-NO-,ON/OFF
            End If

            ' A new CreateCommand is made on every click. It is used only through
            ' ICreateCommandCommunication, to turn CmdVal into the command text.
            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            ' The command is logged after SendCommand returns, whatever the send reported. A send
            ' that throws skips this line and goes to the catch.
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            ' Errors from building or sending are logged and shown in a message box, and the click
            ' has no other effect. This handler never updates SignalOut0X, whether the send
            ' succeeds or fails.
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnOut1X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOut1X.Click
        ' Toggles X output 2, using the same Connect and ConnectNoPrgm checks as BtnOut0X.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "X"     '軸
            ' The signal number is 02 on axis X, with the digit from SignalOut1X. For example,
            ' SignalOut1X = Off gives NoParam1 "02 1", and any other value gives "02 0".
            If SignalOut1X <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "02 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "02 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            ' As with the other buttons, the property is left as it was after sending, so a second
            ' click before anything else changes SignalOut1X sends the same text again.
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnOut0Y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOut0Y.Click
        ' Toggles Y output 1. Like the X outputs, it checks Connect and ConnectNoPrgm. It makes no
        ' mode check of its own, so in AnAxis it depends on the enable state set in InitializeForm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            ' Axis1 is "Y" here, but the command still goes to the same Globals.gSerialPort as the
            ' X buttons. Only the axis letter and the signal number differ.
            CmdVal.Axis1 = "Y"     '軸
            ' Signal 11 takes its digit from SignalOut0Y: Off gives "11 1", and any other value
            ' gives "11 0".
            If SignalOut0Y <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "11 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "11 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnOut1Y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOut1Y.Click
        ' Toggles Y output 2, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "Y"     '軸
            ' Signal 12 takes its digit from SignalOut1Y. For example, after InitializeForm,
            ' SignalOut1Y is Off, so the text built from "12 1" is sent.
            If SignalOut1Y <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "12 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "12 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnXDriveControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXDriveControl.Click
        ' Toggles the X drive signal, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "X"     '軸
            ' Signal 21 on axis X takes its digit from SignalDriveX: Off gives "21 1", and every
            ' other value gives "21 0".
            If SignalDriveX <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "21 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "21 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnXErrorControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXErrorControl.Click
        ' Toggles the X error reset signal, gated on Connect and ConnectNoPrgm.
        Dim cmd, cmdRes As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            cmdRes = ""
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "X"     '軸
            ' Signal 22 on axis X takes its digit from SignalErrorX: Off gives "22 1", and any
            ' other value gives "22 0".
            If SignalErrorX <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "22 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "22 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnYDriveControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYDriveControl.Click
        ' Toggles the Y drive signal, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "Y"     '軸
            ' Signal 23 on axis Y takes its digit from SignalDriveY: Off gives "23 1", and any
            ' other value gives "23 0".
            If SignalDriveY <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "23 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "23 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnYErrorControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYErrorControl.Click
        ' Toggles the Y error reset signal, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "Y"     '軸
            ' Signal 24 on axis Y takes its digit from SignalErrorY: Off gives "24 1", and any
            ' other value gives "24 0".
            If SignalErrorY <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "24 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "24 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnPowerLed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPowerLed.Click
        ' Toggles the power LED, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            ' The power LED command always uses Axis1 "X", in every execution mode.
            CmdVal.Axis1 = "X"     '軸
            ' Signal 31 takes its digit from SignalPower: Off gives "31 1", and any other value
            ' gives "31 0".
            If SignalPower <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "31 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "31 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnXDriveErrorLed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXDriveErrorLed.Click
        ' Toggles the X drive error LED, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            CmdVal.Axis1 = "X"     '軸
            ' Signal 32 on axis X takes its digit from SignalDriveErrorX: Off gives "32 1", and
            ' any other value gives "32 0".
            If SignalDriveErrorX <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "32 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "32 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnYDriveErrorLed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYDriveErrorLed.Click
        ' Toggles the Y drive error LED, gated on Connect and ConnectNoPrgm.
        Dim cmd As String
        Dim comm As ICreateCommandCommunication
        Dim CmdVal As SharedEnum.CommandValues
        Dim ret, InputMonConditions As Boolean

        'Connect Condition
        InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect)
        If InputMonConditions = True Then
            'Target Init Condition
            InputMonConditions = ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)
            If InputMonConditions = False Then Return
        Else
            Return
        End If

        Try
            CmdVal = New SharedEnum.CommandValues
            CmdVal.Command = "OUT" '-コマンド-
            ' Axis Y with signal 33 takes its digit from SignalDriveErrorY: Off gives "33 1", and
            ' any other value gives "33 0".
            CmdVal.Axis1 = "Y"     '軸
            If SignalDriveErrorY <> SharedEnum.Signal.Off Then
                CmdVal.NoParam1 = "33 0" '-NO-,ON/OFF
            Else
                CmdVal.NoParam1 = "33 1" '-NO-,ON/OFF
            End If

            comm = New CreateCommand

            '電文作成
            cmd = comm.CreateCommandCommunication(CmdVal)
            '送信
            ret = ComPort.SendCommand(Globals.gSerialPort, cmd) '送信
            Console.WriteLine("Send:" + cmd)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：
    '　引数：sender : 発生元
    '　　　：e      : イベント
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Try
            ' Close raises FormClosing, which stops and disposes the polling timers, and then
            ' FormClosed.
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "InitializeForm"
    ''' <summary>各コントロール初期処理</summary>
    Private Sub InitializeForm()
        ' The steps run in order: button enable state, label colours, button colours, I/O
        ' monitoring status, and last the reset of every signal property to Off. A failure in an
        ' earlier step skips all later ones.
        Try
            ' Any mode other than AnAxis gets True here, while the Y timer is created only in
            ' TwoAxes.
            If Globals.gExecMode = SharedEnum.ExecMode.AnAxis Then
                SetButtonEnable(False)
            Else
                SetButtonEnable(True)
            End If

            'Labelの文字色設定
            Me.SetLabelForeColor()

            'Buttonの背景色設定
            Me.SetButtonBackColor()

            'IOを監視する場合のステータス設定
            Me.IOSignal_SetConditionStatus()

            ' Resetting all eleven signal properties to Off makes each button's next send use its
            ' "1" digit, for example "01 1" for BtnOut0X, until another value is stored.
            Me.SignalOut0X = SharedEnum.Signal.Off
            Me.SignalOut1X = SharedEnum.Signal.Off
            Me.SignalDriveX = SharedEnum.Signal.Off
            Me.SignalErrorX = SharedEnum.Signal.Off
            Me.SignalOut0Y = SharedEnum.Signal.Off
            Me.SignalOut1Y = SharedEnum.Signal.Off
            Me.SignalDriveY = SharedEnum.Signal.Off
            Me.SignalErrorY = SharedEnum.Signal.Off
            Me.SignalPower = SharedEnum.Signal.Off
            Me.SignalDriveErrorX = SharedEnum.Signal.Off
            Me.SignalDriveErrorY = SharedEnum.Signal.Off

        Catch ex As Exception
            ' Throw with no argument keeps the original stack trace and passes the error up to
            ' FrmIoSignalStatus_Load, which shows it. The signal reset may not have run in that
            ' case.
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Greys the Y-axis group boxes and input labels in AnAxis mode, so the unused side looks
    ''' inactive. Only ForeColor changes here.
    ''' </summary>
    Private Sub SetLabelForeColor()
        Try
            ' Only AnAxis changes colours. In other modes the designer colours are kept, and a
            ' colour changed elsewhere is not put back here.
            If Globals.gExecMode = SharedEnum.ExecMode.AnAxis Then
                'Y軸
                Me.GbxYAxis.ForeColor = Color.Gray
                Me.GbxInputY.ForeColor = Color.Gray
                Me.LblZpY.ForeColor = Color.Gray
                Me.LblHomeY.ForeColor = Color.Gray
                Me.LblIn0Y.ForeColor = Color.Gray
                Me.LblIn1Y.ForeColor = Color.Gray
                Me.LblEcaY.ForeColor = Color.Gray
                Me.LblEcbY.ForeColor = Color.Gray
                Me.LblEczY.ForeColor = Color.Gray
                Me.LblLmtpY.ForeColor = Color.Gray
                Me.LblLmtmY.ForeColor = Color.Gray
                Me.LblEmgY.ForeColor = Color.Gray
                ' ForeColor is an ambient property in Windows Forms, so greying the group box also
                ' greys any child control that has no ForeColor of its own.
                Me.GbxOutputY.ForeColor = Color.Gray
            End If
        Catch ex As Exception
            ' The error is rethrown to InitializeForm, which rethrows it to Load. Colours set
            ' before the failure stay as they are.
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

#End Region

End Class
