Imports System.IO
Imports System.Threading
Imports System.Collections.Concurrent
Imports System.Text.RegularExpressions

''' <summary>
''' ジョグ／ステータス画面（MDI 子画面）
''' ユニットとの接続、状態の周期読出し（TmrMain）、受信応答の解析、ジョグ操作、
''' プログラム／コンフィグレーションの転送スレッドを受け持つ。
''' </summary>
Public Class FrmJogStatus

#Region "他画面の参照"
    Public Shared mFrmConfiguration As FrmConfiguration
    Public Shared mFrmIoSignalStatus As FrmIoSignalStatus
    Public Shared mfrmShowEncoderScale As FrmShowEncoderScale
    Public Shared mfrmSpeed5Edit As FrmSpeed5Edit
    Public mFrmVersion As FrmVersionInformation
    Public Property PFrmProgram As FrmProgram
    Private mFrmMDIMain As FrmMDIMain
#End Region

#Region "エラー情報"
    ''' <summary>
    ''' 軸ごとの発生中エラー（ErrorID が空でなければエラー発生中）
    ''' </summary>
    Public Structure UnitErrorTable
        Dim ErrorID As String
        Dim ErrorMessage As String
    End Structure
    Public mUnitXErrorTbl As UnitErrorTable
    Public mUnitYErrorTbl As UnitErrorTable
#End Region

#Region "状態"
    Public ProgressEnd As Boolean                   '転送終了（進捗ダイアログを閉じる）
    Public mProgramULDLFlg As Boolean               '転送スレッド動作中
    Public mReceiveEventFlg As Boolean              '受信処理停止要求（終了時）
    Public JogControllerResetStatus As Boolean      'コントローラリセット実行中
    Public mEventCancelFlg As Boolean               'コントロールのイベント処理を抑止する
    Public mJogMotorFreeActiveX As Boolean
    Public mJogMotorFreeActiveY As Boolean
    Public mHomeSearchActiveX As Boolean
    Public mHomeSearchActiveY As Boolean
    Public mJogSplitPulseActiveX As Boolean
    Public mJogSplitPulseActiveY As Boolean
    Public mJogPositionEditX As Boolean
    Public mJogPositionEditY As Boolean
    Public mSpeedPattern As Short                   '速度選択 1～5
    Public mJogMode As Short                        'SharedEnum.JogMode

    Public ReadOnly SendTimerBaseInterval As Integer = 100     '状態読出し周期(ms)
    Public ReadOnly SendTimerMaxInterval As Integer = 1000     '転送中の周期(ms)
#End Region

#Region "軌跡表示"
    Public ReadOnly PositionTraceDataMax As Integer = 999
    Public ReadOnly PositionTraceWidthCmdCnt As Integer = 1
    Public PositionTraceWidth As Integer
    Public mGraphicsPositionTraceSwitch As Boolean
    Public mGraphicsPositionTraceWidth As Integer
    Public mGraphicsPositionTraceWpt As Integer
    Public mGraphicsPositionTraceCnt As Integer
    Public mGraphicsPositionTraceData(,) As Integer
    Public mGraphicsPositionTraceFlag() As Integer
    Public OldPositionFlg As Boolean
    Public OldPositionX As Integer
    Public OldPositionY As Integer
#End Region

#Region "受信"
    ''' <summary>
    ''' Replies travel from the serial-port thread to the UI thread through this queue.
    ''' SerialPort_DataReceived enqueues one NUL-terminated reply per item, and ProcessReceiveQueue
    ''' drains it on the UI thread. ReStartCommandRpocTimer empties it, so replies that arrived
    ''' while normal reception was stopped are never analysed.
    ''' </summary>
    Private ReadOnly mReceiveQueue As New ConcurrentQueue(Of String)
    ''' <summary>
    ''' Thread-pool timer that checks the queue every 50 ms and marshals the work to the UI thread.
    ''' It exists only while normal reception is active. EndCommandRpocTimer disposes it and sets it
    ''' back to Nothing, so a restart never leaves two timers running.
    ''' </summary>
    Private mCommandProcTimer As System.Threading.Timer
    ''' <summary>
    ''' The running transfer thread. StartProgramULDLThread checks IsAlive on it to wait for a
    ''' previous transfer before starting a new one.
    ''' </summary>
    Private mULDLThread As Thread
    Private mCreateCommand As ICreateCommandCommunication = New CreateCommand
    Private mComPort As New ComPort
#End Region

    Public Sub New(ByVal owner As FrmMDIMain)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        mFrmMDIMain = owner
        ' The trace ring buffer holds PositionTraceDataMax + 1 = 1000 samples, indexes 0 to 999.
        ' Column 0 holds the X logical position and column 1 holds Y. The flag array marks which
        ' slots have been written.
        ReDim mGraphicsPositionTraceData(PositionTraceDataMax, 1)
        ReDim mGraphicsPositionTraceFlag(PositionTraceDataMax)
        ' Adds the split-pulse choices "1" to "4". ChkJogSplutPulse_Click sends SelectedIndex + 1,
        ' so the item with text "1" sends pattern 1. The saved SplitPulse values are indexes 0 to
        ' 3.
        For i As Integer = 1 To 4
            CmbSplitPulse.Items.Add(i.ToString)
            CmbSplitPulseY.Items.Add(i.ToString)
        Next
    End Sub

#Region "起動・終了"
    Private Sub FrmJogStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Raising mEventCancelFlg makes the control handlers that test it return early.
            ' Setting check boxes and combos from the saved operation information then does not
            ' write those values back or send commands. The Catch block lowers the flag again, so
            ' a failed load cannot leave the form's events suppressed.
            mEventCancelFlg = True
            ConnectUnit()
            LoadOperationInformation()
            ShowOperationInformation()
            ShowSpeedInformation()
            SetAxisControls()
            mEventCancelFlg = False
            ' Reception, periodic reading and the configuration upload start only when a unit
            ' answered. Without a connection the form stays usable offline, with the device
            ' controls disabled by SetAxisControls.
            If gConnectFlg Then
                AddHandlerSerialportOnDataReceived()
                ' The order matters. The DataReceived handler is attached before TmrMain starts
                ' sending, and the queue timer is started (and the queue emptied) before the first
                ' replies arrive.
                SetUseFieldsThreadDetail(TmrMain, True)
                SetTmrMainInterval(SendTimerBaseInterval)
                ReStartCommandRpocTimer()
                '接続したユニットのコンフィグレーションを読む（ファイル > アップロード > コンフィグレーションと同じ）
                mFrmMDIMain.TsmiUploadConfigurationX.PerformClick()
            End If
        Catch ex As Exception
            mEventCancelFlg = False
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' 変換器(Globals.ComName)を WMI で探し、応答したユニットを gUnit に登録する。
    ''' gUnit(0) は未接続を表す。接続できたときは最初のユニットを選択する。
    ''' </summary>
    Private Sub ConnectUnit()
        ' Index 0 of the list is an empty placeholder unit, so gUnit(0) means "not connected".
        ' Real units start at index 1, and entry k-1 of CmbDestination shows gUnit(k).
        Dim units As New List(Of SharedEnum.Unit)
        Dim noUnit As New SharedEnum.Unit
        noUnit.Id = "" : noUnit.ComNo = "" : noUnit.Version = "" : noUnit.Axis = "" : noUnit.SpeedSlctNo = "" : noUnit.UnitName = ""
        units.Add(noUnit)
        gConnectFlg = False
        If gSerialPort Is Nothing Then gSerialPort = New SerialportEx

        Try
            ' Each WMI device whose name contains ComName and ends in "(COMn)" is opened and asked
            ' for its version. Only the first port that answers is kept open and becomes
            ' gSerialPort. Later units that answer are still listed, but their ports are closed
            ' again.
            For Each mo As System.Management.ManagementObject In ComPort.GetComNames()
                Dim deviceName As String = CStr(mo("Name"))
                If deviceName Is Nothing OrElse Not deviceName.Contains(ComName) Then Continue For
                ' Pulls the port name out of the device caption. For example, a name ending in
                ' "(COM7)" gives the group value "COM7". A name without the parenthesised port is
                ' skipped.
                Dim m As Match = Regex.Match(deviceName, "[(](?<name>COM[0-9]+)[)]")
                If Not m.Success Then Continue For
                Dim port As New SerialportEx
                If Not mComPort.Connect(port, m.Groups("name").Value) Then Continue For
                Dim unit As SharedEnum.Unit
                If ReadUnitVersion(port, m.Groups("name").Value, unit) Then
                    units.Add(unit)
                    If Not gConnectFlg Then
                        gSerialPort = port
                        gConnectFlg = True
                        ' Skips the port.Close below, so the first answering port stays open for
                        ' all later communication.
                        Continue For
                    End If
                End If
                port.Close()
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

        gUnit = units.ToArray()
        CmbDestination.Items.Clear()
        For k As Integer = 1 To gUnit.Length - 1
            CmbDestination.Items.Add(gUnit(k).Id & ": " & gUnit(k).UnitName)
        Next
        If gConnectFlg Then
            gUnitIndex = 1
            CmbDestination.SelectedIndex = 0
            ' A unit whose axis field is "1" runs with mode value 1, and any other axis value
            ' gives mode 2. The mode then selects the operation-information folder, the Y-axis
            ' controls and the number of axes in every command.
            gExecMode = CShort(If(gUnit(1).Axis = "1", 1, 2))
            LblConnect.Text = "Connected (" & gUnit(1).ComNo & ")"
        Else
            gUnitIndex = 0
            gExecMode = SharedEnum.ExecMode.TwoAxes
            LblConnect.Text = "Not connected"
        End If
        ComPort.SetApplicationName(CStr(gExecMode))
    End Sub

    ''' <summary>
    ''' RVR の応答「RVR id 軸数 バージョン ユニット名」を読む
    ''' </summary>
    Private Function ReadUnitVersion(ByVal port As SerialportEx, ByVal comNo As String, ByRef unit As SharedEnum.Unit) As Boolean
        Try
            port.DiscardInBuffer()
            port.Write(CmdCommRvr)
            Dim reply As String = port.ReadTo(vbNullChar)
            Dim f As String() = reply.Trim().Split(New Char() {" "c}, 5, StringSplitOptions.RemoveEmptyEntries)
            If f.Length < 4 OrElse f(0) <> CmdCommRvr Then Return False
            unit.Id = f(1)
            unit.Axis = f(2)
            unit.Version = f(3)
            unit.UnitName = If(f.Length > 4, f(4).Trim(), "")
            unit.ComNo = comNo
            unit.SpeedSlctNo = "1"
            Return True
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Any exception gives False, including a ReadTo that ends without a NUL-terminated
            ' reply. ConnectUnit then closes that port and moves on to the next device.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 操作情報ファイル（終了時に FrmMDIMain が保存する）を読み込む。無い場合は初期値。
    ''' </summary>
    Private Sub LoadOperationInformation()
        Dim objFileAccess As New FileAccess
        Try
            ' The operation information is kept per execution mode and per unit id under the
            ' user's application-data folder. A one-axis unit and a two-axis unit with the same id
            ' therefore never share a file.
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sample Devices\" & If(gExecMode = SharedEnum.ExecMode.AnAxis, "OperationMD51", "OperationMD52") & "\"
            Dim fileName As String = folder & "id" & ComPort.GetUnitIdFromIndex(gUnitIndex) & ".xml"
            If File.Exists(fileName) Then
                objFileAccess.LoadOperationInformation(fileName)
            Else
                Dim info As ValueType = gOperationManagement    'Object 型の変数では SetValue が構造体の写しに書かれる
                ' Every field of OperationManagement gets its initial value through reflection.
                ' The struct is boxed into a ValueType first, so each SetValue changes the same
                ' boxed copy. That copy is then unboxed back into gOperationManagement.
                For Each field As Reflection.FieldInfo In GetType(SharedEnum.OperationManagement).GetFields()
                    field.SetValue(info, objFileAccess.GetInitValue(field.Name))
                Next
                gOperationManagement = CType(info, SharedEnum.OperationManagement)
            End If
        Finally
            objFileAccess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 操作情報を画面に反映する
    ''' </summary>
    Private Sub ShowOperationInformation()
        Dim value As Integer
        ' Only patterns 1 to 4 are restored. SelectSpeedPattern never stores pattern 5, so speed 5
        ' is never active at start-up. Missing or out-of-range values fall back to pattern 1, and
        ' jog mode falls back to 1 in the same way.
        If Not Integer.TryParse(gOperationManagement.SpeedPattern, value) OrElse value < 1 OrElse value > 4 Then value = 1
        SelectSpeedPattern(CShort(value))
        If Not Integer.TryParse(gOperationManagement.JogMode, value) OrElse value < 1 OrElse value > 3 Then value = 1
        SelectJogMode(CShort(value))
        TxtJogPresetX.Text = gOperationManagement.PresetValueX
        TxtJogPresetY.Text = gOperationManagement.PresetValueY
        ChkHomeSearchX.Checked = (gOperationManagement.HomeSearchAxisX = "1")
        ChkHomeSearchY.Checked = (gOperationManagement.HomeSearchAxisY = "1")
        ' A saved split-pulse index is applied only if it is between 0 and the item count minus 1
        ' (0 to 3). Otherwise the combo keeps its designer default.
        If Integer.TryParse(gOperationManagement.SplitPulse, value) AndAlso value >= 0 AndAlso value < CmbSplitPulse.Items.Count Then CmbSplitPulse.SelectedIndex = value
        If Integer.TryParse(gOperationManagement.SplitPulseY, value) AndAlso value >= 0 AndAlso value < CmbSplitPulseY.Items.Count Then CmbSplitPulseY.SelectedIndex = value
        ' The unit label text is used later as the unit selector. GetPositionText and
        ' GetPresetPulse compare it with "[" & PositionUnitPulse & "]" to decide whether a value
        ' is already in pulses.
        LblAxisScaleDriveStatus.Text = "[" & gOperationManagement.PositionUnit & "]"
        LblAxisScaleJog.Text = LblAxisScaleDriveStatus.Text
        LblAxisScaleDriveStatusY.Text = "[" & gOperationManagement.PositionUnitY & "]"
        LblAxisScaleJogY.Text = LblAxisScaleDriveStatusY.Text
        With mFrmMDIMain
            .TsmiPulse.Checked = (gOperationManagement.PositionUnit = PositionUnitPulse)
            .TsmiMm.Checked = (gOperationManagement.PositionUnit = PositionUnitMm)
            .TsmiUm.Checked = (gOperationManagement.PositionUnit = PositionUnitUm)
            .TsmiInch.Checked = (gOperationManagement.PositionUnit = PositionUnitInch)
            .TsmiDeg.Checked = (gOperationManagement.PositionUnit = PositionUnitdegree)
            .TsmiPulseY.Checked = (gOperationManagement.PositionUnitY = PositionUnitPulse)
            .TsmiMmY.Checked = (gOperationManagement.PositionUnitY = PositionUnitMm)
            .TsmiUmY.Checked = (gOperationManagement.PositionUnitY = PositionUnitUm)
            .TsmiInchY.Checked = (gOperationManagement.PositionUnitY = PositionUnitInch)
            .TsmiDegY.Checked = (gOperationManagement.PositionUnitY = PositionUnitdegree)
        End With
    End Sub

    ''' <summary>
    ''' 未接続時は装置に指令するコントロールを無効にし、１軸ユニットでは Y 軸のコントロールを無効にする
    ''' </summary>
    Private Sub SetAxisControls()
        Dim online As Boolean = gConnectFlg
        Dim twoAxes As Boolean = (gExecMode = SharedEnum.ExecMode.TwoAxes)
        ' The first group (X-axis and common commands) needs only a connection. The second group
        ' (Y-axis and both-axis commands) also needs a two-axis unit. The third group holds Y
        ' settings and displays, which depend only on the axis count, so they stay enabled offline
        ' for a two-axis layout.
        For Each ctl As Control In New Control() {BtnJogLeft, BtnJogRight, BtnJogStopX, BtnHomeSearchRun, BtnHomeSearchStop,
                                                  BtnPositionClear, BtnJogAbsPositionSetX, ChkJogSplutPulseX, ChkJogMotorFreeX,
                                                  BtnJogRevolutionLeft, BtnJogRevolutionRight, BtnJogPositionSetting}
            ctl.Enabled = online
        Next
        For Each ctl As Control In New Control() {BtnJogUpperLeft, BtnJogUpper, BtnJogUpperRight, BtnJogLowerLeft, BtnJogLower,
                                                  BtnJogLowerRight, BtnJogStopY, BtnJogStopXY, BtnJogAbsPositionSetY,
                                                  BtnJogAbsPositionSetXY, ChkJogSplutPulseY, ChkJogMotorFreeY}
            ctl.Enabled = online AndAlso twoAxes
        Next
        For Each ctl As Control In New Control() {ChkHomeSearchY, TxtJogPresetY, CmbSplitPulseY, ChkJogPositionY,
                                                  LblPositionY, LblSpeedDriveSpeedY, LblDriveStatusY}
            ctl.Enabled = twoAxes
        Next
    End Sub

    Private Sub FrmJogStatus_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'MDI 子画面として単独では閉じない（メイン画面の終了時のみ閉じる）
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub
#End Region

#Region "受信処理"
    Public Sub AddHandlerSerialportOnDataReceived()
        If gSerialPort Is Nothing Then Exit Sub
        ' The handler is removed before it is added. Calling this method again, for example after
        ' each transfer in FinishTransfer, therefore never attaches the handler twice and never
        ' queues each reply twice. Clearing mReceiveEventFlg re-enables the read loop.
        RemoveHandler gSerialPort.DataReceived, AddressOf SerialPort_DataReceived
        AddHandler gSerialPort.DataReceived, AddressOf SerialPort_DataReceived
        mReceiveEventFlg = False
    End Sub

    Public Sub RemoveHandlerSerialportOnDataReceived()
        If gSerialPort Is Nothing Then Exit Sub
        RemoveHandler gSerialPort.DataReceived, AddressOf SerialPort_DataReceived
    End Sub

    ''' <summary>
    ''' 受信した応答（NUL 区切り）を受信キューに入れる
    ''' </summary>
    Private Sub SerialPort_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            ' Reads complete replies while bytes remain. ReadTo returns one reply at a time with
            ' its NUL removed, and the loop stops as soon as mReceiveEventFlg is raised or the
            ' port closes. Exceptions are only logged, so a bad read does not escape the
            ' serial-port event thread.
            While Not mReceiveEventFlg AndAlso gSerialPort.IsOpen AndAlso gSerialPort.BytesToRead > 0
                mReceiveQueue.Enqueue(gSerialPort.ReadTo(vbNullChar))
            End While
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' 受信キューの処理タイマーを止める
    ''' </summary>
    Public Sub EndCommandRpocTimer()
        If mCommandProcTimer IsNot Nothing Then
            mCommandProcTimer.Dispose()
            mCommandProcTimer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 受信キューの処理タイマーを（再）開始する
    ''' </summary>
    Public Sub ReStartCommandRpocTimer()
        EndCommandRpocTimer()
        Dim discard As String = Nothing
        ' Discards every queued reply before the new timer starts. Replies read before a transfer,
        ' or left over from it, are not applied to the display afterwards.
        While mReceiveQueue.TryDequeue(discard)
        End While
        mCommandProcTimer = New System.Threading.Timer(AddressOf CommandProcTimer_Elapsed, Nothing, 50, 50)
    End Sub

    Private Sub CommandProcTimer_Elapsed(state As Object)
        ' Runs on a thread-pool thread. It does nothing when the queue is empty or when the form
        ' has no window handle, because BeginInvoke would fail before the handle exists or after
        ' disposal.
        If mReceiveQueue.IsEmpty OrElse Me.IsDisposed OrElse Not Me.IsHandleCreated Then Exit Sub
        Try
            ' BeginInvoke does not wait, so several ticks can post ProcessReceiveQueue before one
            ' runs. Each call drains whatever is queued at that moment, so the later calls simply
            ' find the queue empty.
            Me.BeginInvoke(New MethodInvoker(AddressOf ProcessReceiveQueue))
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub ProcessReceiveQueue()
        Dim reply As String = Nothing
        While mReceiveQueue.TryDequeue(reply)
            Try
                ' CR, LF and spaces are trimmed from both ends before analysis. Each reply has its
                ' own Try block, so one unparsable reply is logged with its text and the rest of
                ' the queue is still processed.
                AnalyzeReply(reply.Trim(vbCr(0), vbLf(0), " "c))
            Catch ex As Exception
                Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name & ":" & reply)
            End Try
        End While
    End Sub

    Public Sub SetUseFieldsThreadDetail(ByVal Tmr As System.Windows.Forms.Timer, ByVal Use As Boolean)
        If Me.InvokeRequired Then
            ' Invoke waits for the UI thread. Callers on the transfer thread therefore continue
            ' only after the timer state has really changed.
            Me.Invoke(New Action(Of System.Windows.Forms.Timer, Boolean)(AddressOf SetUseFieldsThreadDetail), Tmr, Use)
            Exit Sub
        End If
        Tmr.Enabled = Use
    End Sub

    Public Sub SetTmrMainInterval(ByVal Interval As Integer)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Integer)(AddressOf SetTmrMainInterval), Interval)
            Exit Sub
        End If
        TmrMain.Interval = Interval
    End Sub

    ''' <summary>
    ''' 周期読出し：論理位置、実位置（エンコーダ）、駆動状態、入出力信号
    ''' 続けて送る指令は区切りなしでつなぐ（空白の後の指令名は引数として読まれる）
    ''' </summary>
    Private Sub TmrMain_Tick(sender As Object, e As EventArgs) Handles TmrMain.Tick
        ' Polling pauses while a transfer thread owns the port (mProgramULDLFlg) and while
        ' gResponseMode is non-zero. GetConfigurationValues sets that mode, so no periodic replies
        ' are mixed into a configuration read.
        If Not gConnectFlg OrElse mProgramULDLFlg OrElse gResponseMode <> 0 Then Exit Sub
        Try
            ComPort.SendCommand(gSerialPort, CmdCommRlp & CmdCommRrp & CmdCommRdr & CmdCommRin)
            'プログラム運転モード中は運転状態と実行行も読む（RPE は引数付きなので最後に送る）
            If PFrmProgram IsNot Nothing AndAlso PFrmProgram.OperationMode = SharedEnum.ProgramMode.Run Then ComPort.SendCommand(gSerialPort, CmdCommRpe & " " & If(gExecMode = SharedEnum.ExecMode.TwoAxes, CmdXAxis & "," & CmdYAxis, CmdXAxis))
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' 応答１件を解析して画面とグローバル値に反映する
    ''' </summary>
    Private Sub AnalyzeReply(ByVal reply As String)
        If reply.Length < 3 Then Exit Sub
        ' The first three characters select the reply type, and the rest is the argument text. For
        ' example, "RLP X 1200,Y -300" gives head "RLP" and rest "X 1200,Y -300", split into "X
        ' 1200" and "Y -300". Any head not listed below is treated as a command result.
        Dim head As String = reply.Substring(0, 3)
        Dim rest As String = reply.Substring(3).Trim()
        Select Case head
            Case CmdCommRlp
                For Each part As String In rest.Split(","c)
                    Dim w As String() = part.Trim().Split(" "c)
                    If w.Length < 2 Then Continue For
                    Dim value As Integer
                    If Not Integer.TryParse(w(1), value) Then Continue For
                    If w(0) = CmdXAxis Then
                        m_LogicalPositionX = value
                        LblPositionX.Text = GetPositionText(CmdXAxis, value)
                    ElseIf w(0) = CmdYAxis Then
                        m_LogicalPositionY = value
                        LblPositionY.Text = GetPositionText(CmdYAxis, value)
                    End If
                Next
                ' A trace sample is taken once per RLP reply, after both axes have been updated,
                ' so each sample pairs the X and Y positions from the same reply.
                AddPositionTrace()
            Case CmdCommRrp
                For Each part As String In rest.Split(","c)
                    Dim w As String() = part.Trim().Split(" "c)
                    Dim value As Integer
                    If w.Length < 2 OrElse Not Integer.TryParse(w(1), value) Then Continue For
                    If w(0) = CmdXAxis Then m_ActualPositionX = value
                    If w(0) = CmdYAxis Then m_ActualPositionY = value
                    ' Every parsed axis goes to the encoder scale form. ShowEncoderPosition itself
                    ' skips an axis that is being edited there.
                    ShowEncoderPosition(w(0), value)
                Next
            Case CmdCommRdr
                AnalyzeDriveStatus(rest)
            Case CmdCommRin
                Dim w As String() = rest.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If w.Length >= 3 Then
                    ' The RIN fields are hexadecimal: control inputs, outputs, X inputs and, on
                    ' two-axis units, Y inputs. ToBinary widens each one to a 16-character bit
                    ' string, with bit 0 as the last character.
                    gInSignalStatusControl = ToBinary(w(0))
                    '出力信号：ビット i が gOutSignalStatus(i)
                    Dim outputs As String = ToBinary(w(1))
                    For i As Integer = 0 To gOutSignalStatus.Length - 1
                        ' Output bit i is character 15 - i. For example, "0005" gives
                        ' "0000000000000101", so outputs 0 and 2 become 1 and output 1 becomes 0.
                        ' This relies on gOutSignalStatus having no more than 16 entries.
                        gOutSignalStatus(i) = If(outputs(15 - i) = "1"c, 1, 0)
                    Next
                    gInSignalStatusX = ToBinary(w(2))
                    If w.Length >= 4 Then gInSignalStatusY = ToBinary(w(3))
                End If
            Case CmdCommRvr
                Dim f As String() = rest.Split(New Char() {" "c}, 4, StringSplitOptions.RemoveEmptyEntries)
                ' Updates only the unit currently selected (index 1 or higher). The combo entry is
                ' gUnitIndex - 1 because gUnit(0) is the placeholder. Replacing the item text
                ' refreshes the displayed name after a rename or a factory reset.
                If f.Length >= 3 AndAlso gUnitIndex > 0 Then
                    gUnit(gUnitIndex).Version = f(2)
                    gUnit(gUnitIndex).UnitName = If(f.Length > 3, f(3), "")
                    CmbDestination.Items(gUnitIndex - 1) = gUnit(gUnitIndex).Id & ": " & gUnit(gUnitIndex).UnitName
                    CmbDestination.SelectedIndex = gUnitIndex - 1
                    mFrmMDIMain.FirmwareVersionDisp()
                End If
            Case CmdCommEev
                '「EEV X 022」：コードは [7..8]
                If reply.Length >= 9 Then ShowError(reply.Substring(4, 1), reply.Substring(7, 2))
            Case CmdCommRpe
                '「RPE X s nnn」s：0 停止、1 実行中、2 一時停止、nnn：実行中（一時停止中は次）の行
                Dim w As String() = rest.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim state, line As Integer
                ' The display is updated only when the axis, state and line all parse. A malformed
                ' RPE reply leaves the previous run state in place.
                If w.Length >= 3 AndAlso Integer.TryParse(w(1), state) AndAlso Integer.TryParse(w(2), line) Then ShowProgramRun(w(0), state, line)
            Case Else
                AnalyzeCommandResult(head, rest)
        End Select
    End Sub

    ''' <summary>
    ''' コントローラが報告するプログラムの運転状態を実行中フラグ、プログラム画面の運転状態と実行行に反映する
    ''' </summary>
    Private Sub ShowProgramRun(ByVal Axis As String, ByVal State As Integer, ByVal Line As Integer)
        ' State 0 maps to NoRun and state 2 to Pause. Any other value, normally 1, is treated as
        ' Run.
        Dim status As Integer = If(State = 0, SharedEnum.RunMode.NoRun, If(State = 2, SharedEnum.RunMode.Pause, SharedEnum.RunMode.Run))
        ' The per-axis execution flags are updated even when the program form is closed or not in
        ' run mode. Only the program form's display is skipped in those cases.
        If Axis = CmdYAxis Then gProgramExecFlgY = State <> 0 Else gProgramExecFlg = State <> 0
        Dim f As FrmProgram = PFrmProgram
        If f Is Nothing OrElse f.IsDisposed OrElse f.OperationMode <> SharedEnum.ProgramMode.Run Then Exit Sub
        If Axis = CmdYAxis Then
            f.RunModeStatusY = status
            f.ProgramPauseLineNoY = Line
        Else
            f.RunModeStatus = status
            f.ProgramPauseLineNoX = Line
        End If
        ' The grid row is selected only while running or paused, and only when the line exists in
        ' the grid and the grid has a command column for the axis. For example, for axis "Y" the
        ' column is "CmdY".
        If State <> 0 AndAlso Line < f.DgvProgram.RowCount AndAlso f.DgvProgram.Columns.Contains("Cmd" & Axis) Then f.DgvProgram.CurrentCell = f.DgvProgram.Rows(Line).Cells("Cmd" & Axis)
        '一時停止・終了で開始（再開）とステップを再び押せるようにする（開始とステップの押下で無効になる）
        If State <> 1 Then
            f.BtnRunRun.Enabled = True
            f.BtnRunStep.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 「RDR X d + - h P M f,Y ...」駆動中、＋方向、－方向、原点復帰中、LMT+、LMT-、モータフリー
    ''' </summary>
    Private Sub AnalyzeDriveStatus(ByVal rest As String)
        For Each part As String In rest.Split(","c)
            Dim w As String() = part.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If w.Length < 2 Then Continue For
            ' Flag i is true only when field i exists and equals "1". A short reply therefore
            ' reads its missing flags as 0. Home search takes priority over drive direction, and
            ' the limit and motor-free notes are appended.
            Dim flag = Function(i As Integer) w.Length > i AndAlso w(i) = "1"
            Dim text As String
            If flag(4) Then
                text = "Home search"
            ElseIf flag(1) AndAlso flag(2) Then
                text = "Drive +"
            ElseIf flag(1) AndAlso flag(3) Then
                text = "Drive -"
            ElseIf flag(1) Then
                text = "Drive"
            Else
                text = "Stop"
            End If
            If flag(5) Then text &= "  LMT+"
            If flag(6) Then text &= "  LMT-"
            If flag(7) Then text &= "  Motor free"
            If w(0) = CmdXAxis Then
                gDriveFlgX = flag(1)
                gHomFlgX = flag(4)
                LblDriveStatusX.Text = text
            ElseIf w(0) = CmdYAxis Then
                gDriveFlgY = flag(1)
                gHomFlgY = flag(4)
                LblDriveStatusY.Text = text
            End If
        Next
        ' The combined drive flag is recomputed after each RDR reply. An axis that is missing from
        ' a reply keeps its previous flag.
        gDriveFlg = gDriveFlgX OrElse gDriveFlgY
    End Sub

    ''' <summary>
    ''' 指令の応答「ABS X 00」：末尾２文字が結果。00 以外はエラー表示。
    ''' </summary>
    Private Sub AnalyzeCommandResult(ByVal head As String, ByVal rest As String)
        If rest.Length < 2 Then Exit Sub
        ' The result code is the last two characters. The axis is Y only when the argument starts
        ' with Y. For example, rest "Y 00" gives axis Y and code "00". SPD results go to the speed
        ' 5 form before the error check, so that form also learns of rejected speeds.
        Dim code As String = rest.Substring(rest.Length - 2)
        Dim axis As String = If(rest.StartsWith(CmdYAxis), CmdYAxis, CmdXAxis)
        If head = CmdCommSpd Then ShowSpeed5Result(axis, code)
        If code <> ResOk Then
            ShowError(axis, code)
            Exit Sub
        End If
        Select Case head
            Case CmdCommHof
                ' The motor-free flags change only when the unit accepts HOF or HON. ShowMotorFree
                ' then brings the check box and its colour in line with the confirmed state.
                If axis = CmdXAxis Then mJogMotorFreeActiveX = True Else mJogMotorFreeActiveY = True
                ShowMotorFree(axis, 0)
            Case CmdCommHon
                If axis = CmdXAxis Then mJogMotorFreeActiveX = False Else mJogMotorFreeActiveY = False
                ShowMotorFree(axis, 0)
            Case CmdCommUNA, CmdCommCPG
                'ユニット名称の変更・工場出荷設定の後はユニット名称とバージョンを読み直す
                ComPort.SendCommand(gSerialPort, CmdCommRvr)
            Case CmdCommRst
                ' A successful RST clears both axes' active errors, ends the controller-reset
                ' state and stops the blinking error display.
                mUnitXErrorTbl.ErrorID = ""
                mUnitYErrorTbl.ErrorID = ""
                JogControllerResetStatus = False
                FrmMDIMain.ClearDispMessage(LblErrorCode, LblErrorMessage, TmrError)
        End Select
    End Sub

    ''' <summary>
    ''' 速度５編集画面の SPD の結果：結果コードを渡し、受け付けられた速度（gDriveSpeed5X/Y）を表示する
    ''' </summary>
    Private Sub ShowSpeed5Result(ByVal Axis As String, ByVal Code As String)
        ' Only relevant while the speed 5 edit form is open and pattern 5 is selected. The form
        ' receives the raw code and a completion flag. On success it shows the speed that
        ' SendSpeedPattern stored in gDriveSpeed5X/Y.
        If mfrmSpeed5Edit Is Nothing OrElse mfrmSpeed5Edit.IsDisposed OrElse mSpeedPattern <> SharedEnum.SpeedPattern.Five Then Exit Sub
        mfrmSpeed5Edit.SpdCommandReturnCode = Code
        mfrmSpeed5Edit.SpdCommandReturn = True
        If Code <> ResOk Then Exit Sub
        If Axis = CmdYAxis Then
            mfrmSpeed5Edit.TxtDsd5DriveSpeedY.Text = gDriveSpeed5Y.ToString("#,##0")
            LblSpeedDriveSpeedY.Text = mfrmSpeed5Edit.TxtDsd5DriveSpeedY.Text
        Else
            mfrmSpeed5Edit.TxtDsd5DriveSpeedX.Text = gDriveSpeed5X.ToString("#,##0")
            LblSpeedDriveSpeedX.Text = mfrmSpeed5Edit.TxtDsd5DriveSpeedX.Text
        End If
    End Sub

    ''' <summary>
    ''' エラーコード（16進２桁）とメッセージを表示する
    ''' </summary>
    Private Sub ShowError(ByVal axis As String, ByVal code As String)
        Dim id As Short
        Try
            ' The code is parsed as hexadecimal. For example, the EEV reply "EEV X 022" passes
            ' "22", which becomes id 34 for the message lookup. A code that is not hexadecimal is
            ' ignored and leaves the display unchanged.
            id = Convert.ToInt16(code, 16)
        Catch ex As FormatException
            Exit Sub
        End Try
        Dim message As String = If(gMessage IsNot Nothing, gMessage.GetMessageEventError(id), "")
        ' The program-completed code is shown like an error but is not stored as the axis error
        ' ID. Every other code is recorded on its axis until a successful RST clears it.
        If code = ResEPrgmOk Then
            'プログラムの正常終了は表示のみ（エラーテーブルに残すと次の運転ができない）
        ElseIf axis = CmdYAxis Then
            mUnitYErrorTbl.ErrorID = code
            mUnitYErrorTbl.ErrorMessage = message
        Else
            mUnitXErrorTbl.ErrorID = code
            mUnitXErrorTbl.ErrorMessage = message
        End If
        LblErrorCode.Text = axis & " " & code
        LblErrorMessage.Text = message
        ' Enabling TmrError starts the blink. FrmMDIMain.ClearDispMessage is the path that stops
        ' it, and SendJogCommand calls that before every command.
        TmrError.Enabled = True
    End Sub

    ''' <summary>
    ''' エラー表示の点滅
    ''' </summary>
    Private Sub TmrError_Tick(sender As Object, e As EventArgs) Handles TmrError.Tick
        ' Each tick swaps the code and message text between red and the normal window-text colour,
        ' so the two labels always blink together.
        Dim color As Color = If(LblErrorCode.ForeColor = Color.Red, SystemColors.WindowText, Color.Red)
        LblErrorCode.ForeColor = color
        LblErrorMessage.ForeColor = color
    End Sub

    Private Shared Function ToBinary(ByVal hex As String) As String
        Try
            ' Converts hex to a 16-character bit string. For example, "1A" gives
            ' "0000000000011010". Text that is not hexadecimal gives 16 zeros, so every signal
            ' reads as off.
            Return Convert.ToString(Convert.ToInt32(hex, 16), 2).PadLeft(16, "0"c)
        Catch ex As FormatException
            Return "".PadLeft(16, "0"c)
        End Try
    End Function

    ''' <summary>
    ''' エンコーダスケール画面の表示中の軸（編集中でない軸）に実位置を表示スケールで出す
    ''' </summary>
    Private Sub ShowEncoderPosition(ByVal Axis As String, ByVal Pulse As Integer)
        Dim frm As FrmShowEncoderScale = mfrmShowEncoderScale
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        ' The X or Y box is left alone while the user is editing it. The Y box is never written on
        ' a one-axis unit.
        If (Axis = CmdXAxis AndAlso frm.mEncoderPositionEditX) OrElse (Axis = CmdYAxis AndAlso (frm.mEncoderPositionEditY OrElse gExecMode <> SharedEnum.ExecMode.TwoAxes)) Then Exit Sub
        Dim box As TextBox = If(Axis = CmdYAxis, frm.TxtEncoderPositionY, frm.TxtEncoderPositionX)
        ' Scale index 1 shows the encoder value and index 2 converts that encoder value into the
        ' display unit. Any other index shows raw pulses.
        Select Case frm.CmbIndicateScale.SelectedIndex
            Case 1
                box.Text = mComPort.GetPositionDispEncoderValue(Axis, Pulse).ToString("#,0")
            Case 2
                Dim encoder As Double = mComPort.GetPositionDispEncoderValue(Axis, Pulse)
                box.Text = mComPort.GetPositionDispValue(Axis, CLng(encoder)).ToString(mComPort.GetDispPositionFormat(Axis))
            Case Else
                box.Text = Pulse.ToString("#,0")
        End Select
    End Sub

    ''' <summary>
    ''' パルス値を表示単位の文字列にする
    ''' </summary>
    Private Function GetPositionText(ByVal Axis As String, ByVal Pulse As Integer) As String
        Dim unitLabel As String = If(Axis = CmdXAxis, LblAxisScaleDriveStatus.Text, LblAxisScaleDriveStatusY.Text)
        ' Pulses are shown with thousands separators, for example 12345 as "12,345". Any other
        ' unit goes through the ComPort conversion and that axis's display format.
        If unitLabel = "[" & PositionUnitPulse & "]" Then Return Pulse.ToString("#,0")
        Return mComPort.GetPositionDispValue(Axis, CLng(Pulse)).ToString(mComPort.GetDispPositionFormat(Axis))
    End Function
#End Region

#Region "軌跡表示"
    Private Sub AddPositionTrace()
        If Not mGraphicsPositionTraceSwitch Then Exit Sub
        ' Writes at the write pointer and then advances it modulo 1000. The count stops at 1000.
        ' For example, after 1000 samples the pointer is back at 0 and the next sample overwrites
        ' the oldest.
        mGraphicsPositionTraceData(mGraphicsPositionTraceWpt, 0) = m_LogicalPositionX
        mGraphicsPositionTraceData(mGraphicsPositionTraceWpt, 1) = m_LogicalPositionY
        mGraphicsPositionTraceFlag(mGraphicsPositionTraceWpt) = 1
        mGraphicsPositionTraceWpt = (mGraphicsPositionTraceWpt + 1) Mod (PositionTraceDataMax + 1)
        If mGraphicsPositionTraceCnt <= PositionTraceDataMax Then mGraphicsPositionTraceCnt += 1
        ' Invalidate only queues a repaint, so redrawing happens in PicPositionTrace_Paint at the
        ' UI's pace rather than once per reply.
        PicPositionTrace.Invalidate()
    End Sub

    ''' <summary>
    ''' 記録した位置を、TextGridX/Y のパルス数を１目盛りとして描く（中心が原点）
    ''' </summary>
    Private Sub PicPositionTrace_Paint(sender As Object, e As PaintEventArgs) Handles PicPositionTrace.Paint
        Dim gridX, gridY As Double
        ' A grid value that is not a positive number falls back to 1000 pulses per cell, so the
        ' scale never divides by zero.
        If Not Double.TryParse(TextGridX.Text.Replace(",", ""), gridX) OrElse gridX <= 0 Then gridX = 1000
        If Not Double.TryParse(TextGridY.Text.Replace(",", ""), gridY) OrElse gridY <= 0 Then gridY = 1000
        Dim w As Integer = PicPositionTrace.ClientSize.Width
        Dim h As Integer = PicPositionTrace.ClientSize.Height
        Const cell As Integer = 10
        Using gridPen As New Pen(Color.LightGray)
            ' The grid starts at (width \ 2) Mod 10, so one line always passes through the centre.
            ' For example, with width 405 the lines are at 2, 12 and so on, including 202.
            For x As Integer = (w \ 2) Mod cell To w Step cell
                e.Graphics.DrawLine(gridPen, x, 0, x, h)
            Next
            For y As Integer = (h \ 2) Mod cell To h Step cell
                e.Graphics.DrawLine(gridPen, 0, y, w, y)
            Next
        End Using
        If mGraphicsPositionTraceCnt = 0 Then Exit Sub
        Using tracePen As New Pen(Color.Blue, Math.Max(1, mGraphicsPositionTraceWidth))
            ' Once the buffer has wrapped (count 1000), drawing starts at the write pointer, which
            ' is the oldest sample. Before that it starts at index 0.
            Dim first As Integer = If(mGraphicsPositionTraceCnt > PositionTraceDataMax, mGraphicsPositionTraceWpt, 0)
            Dim previous As Point = Point.Empty
            For n As Integer = 0 To Math.Min(mGraphicsPositionTraceCnt, PositionTraceDataMax + 1) - 1
                Dim i As Integer = (first + n) Mod (PositionTraceDataMax + 1)
                If mGraphicsPositionTraceFlag(i) = 0 Then Continue For
                ' Each sample is scaled so that one grid cell (10 px) equals gridX or gridY
                ' pulses, with Y pointing up. For example, width 400, X 2500 and gridX 1000 give x
                ' = 200 + 2.5 × 10 = 225.
                Dim p As New Point(CInt(w / 2 + mGraphicsPositionTraceData(i, 0) / gridX * cell),
                                   CInt(h / 2 - mGraphicsPositionTraceData(i, 1) / gridY * cell))
                ' The first sample is drawn as a single pixel and every later sample as a line
                ' from the previous point.
                If n > 0 Then e.Graphics.DrawLine(tracePen, previous, p) Else e.Graphics.FillRectangle(Brushes.Blue, p.X, p.Y, 1, 1)
                previous = p
            Next
        End Using
    End Sub
#End Region

#Region "表示"
    ''' <summary>
    ''' 選択中の速度パターンの駆動速度を表示する
    ''' </summary>
    Public Sub ShowSpeedInformation()
        ' Any value other than 2 to 5 (normally 1) shows speed 1. The labels it fills are what
        ' SendSpeedPattern reads back and sends.
        Select Case mSpeedPattern
            Case SharedEnum.SpeedPattern.Two
                LblSpeedDriveSpeedX.Text = Dsd2DriveSpeedX.ToString("#,##0")
                LblSpeedDriveSpeedY.Text = Dsd2DriveSpeedY.ToString("#,##0")
            Case SharedEnum.SpeedPattern.Three
                LblSpeedDriveSpeedX.Text = Dsd3DriveSpeedX.ToString("#,##0")
                LblSpeedDriveSpeedY.Text = Dsd3DriveSpeedY.ToString("#,##0")
            Case SharedEnum.SpeedPattern.Four
                LblSpeedDriveSpeedX.Text = Dsd4DriveSpeedX.ToString("#,##0")
                LblSpeedDriveSpeedY.Text = Dsd4DriveSpeedY.ToString("#,##0")
            Case SharedEnum.SpeedPattern.Five
                LblSpeedDriveSpeedX.Text = Dsd5DriveSpeedX.ToString("#,##0")
                LblSpeedDriveSpeedY.Text = Dsd5DriveSpeedY.ToString("#,##0")
            Case Else
                LblSpeedDriveSpeedX.Text = Dsd1DriveSpeedX.ToString("#,##0")
                LblSpeedDriveSpeedY.Text = Dsd1DriveSpeedY.ToString("#,##0")
        End Select
    End Sub

    ''' <summary>
    ''' モータフリー状態（mJogMotorFreeActiveX/Y）をチェックボックスに表示する
    ''' </summary>
    Public Sub ShowMotorFree(ByVal Axis As String, ByVal Mode As Integer)
        Dim saveCancel As Boolean = mEventCancelFlg
        ' The caller's suppression state is saved and restored instead of being reset to False. A
        ' call made while events are already suppressed, as during form load, therefore leaves
        ' them suppressed.
        mEventCancelFlg = True
        If Axis = CmdYAxis Then
            ChkJogMotorFreeY.Checked = mJogMotorFreeActiveY
            ChkJogMotorFreeY.BackColor = If(mJogMotorFreeActiveY, Color.Gold, SystemColors.Control)
        Else
            ChkJogMotorFreeX.Checked = mJogMotorFreeActiveX
            ChkJogMotorFreeX.BackColor = If(mJogMotorFreeActiveX, Color.Gold, SystemColors.Control)
        End If
        mEventCancelFlg = saveCancel
    End Sub

    ''' <summary>
    ''' 位置編集する軸の選択（ChkJogPositionX/Y と mJogPositionEditX/Y を合わせる）
    ''' </summary>
    Public Sub PositionEditSelectAxis(ByVal Axis As Object, ByVal Mode As Object)
        ' The axis is accepted either as the axis letter or as "1" for Y. The preset box is
        ' writable only while position editing is enabled for that axis.
        If CStr(Axis) = CmdYAxis OrElse CStr(Axis) = "1" Then
            TxtJogPresetY.ReadOnly = Not mJogPositionEditY
        Else
            TxtJogPresetX.ReadOnly = Not mJogPositionEditX
        End If
    End Sub

    ''' <summary>
    ''' ファイルを開いた後などに、読み込んだコンフィグレーションを各画面に反映する
    ''' </summary>
    Public Sub RegenerationProgramConfigParameter(Optional ByVal Mode As Integer = 0)
        ShowSpeedInformation()
        ' The configuration form is refreshed only when it exists, is not disposed and is visible.
        ' A hidden form is left to load its values the next time it is shown.
        If mFrmConfiguration IsNot Nothing AndAlso Not mFrmConfiguration.IsDisposed AndAlso mFrmConfiguration.Visible Then
            mFrmConfiguration.SetInitParameters()
            mFrmConfiguration.SetInitTextBoxFormat()
        End If
    End Sub

    ''' <summary>
    ''' コンフィグレーション画面をロードして設定値を読み込ませる
    ''' </summary>
    Public Sub DispSetConfigurationData(ByVal UnitId As String)
        ' ShowFrmConfiguration must run first, because it is expected to set the shared
        ' mFrmConfiguration that the next line uses.
        mFrmMDIMain.ShowFrmConfiguration(SharedEnum.ConfigTab.Mode)
        mFrmConfiguration.UnitId = UnitId
    End Sub

    Public Sub FrmSpeed5Edit_Close()
        If mfrmSpeed5Edit IsNot Nothing AndAlso Not mfrmSpeed5Edit.IsDisposed Then mfrmSpeed5Edit.Close()
    End Sub
#End Region

#Region "操作"
    Private Sub SelectSpeedPattern(ByVal Pattern As Short)
        Dim checks As CheckBox() = {ChkSpeedSelect1, ChkSpeedSelect2, ChkSpeedSelect3, ChkSpeedSelect4, ChkSpeedSelect5}
        Dim saveCancel As Boolean = mEventCancelFlg
        mEventCancelFlg = True
        For i As Integer = 0 To checks.Length - 1
            ' Exactly one check box is checked and highlighted: the one whose position (1 to 5)
            ' equals the pattern.
            checks(i).Checked = (i + 1 = Pattern)
            checks(i).BackColor = If(i + 1 = Pattern, Color.Gold, SystemColors.Control)
        Next
        mEventCancelFlg = saveCancel
        mSpeedPattern = Pattern
        ' Pattern 5 is never saved. The stored pattern therefore stays between 1 and 4, and
        ' FrmSpeed5Edit_FormClosed and form load can fall back to it.
        If Pattern <> SharedEnum.SpeedPattern.Five Then gOperationManagement.SpeedPattern = Pattern.ToString
        ShowSpeedInformation()
    End Sub

    Private Sub SelectJogMode(ByVal Mode As Short)
        Dim checks As CheckBox() = {ChkJogScan, ChkJogContinuous, ChkJogPreset}
        Dim saveCancel As Boolean = mEventCancelFlg
        mEventCancelFlg = True
        For i As Integer = 0 To checks.Length - 1
            checks(i).Checked = (i + 1 = Mode)
            checks(i).BackColor = If(i + 1 = Mode, Color.Gold, SystemColors.Control)
        Next
        mEventCancelFlg = saveCancel
        mJogMode = Mode
        gOperationManagement.JogMode = Mode.ToString
    End Sub

    Private Sub ChkSpeedSelect_Click(sender As Object, e As EventArgs) Handles ChkSpeedSelect1.Click, ChkSpeedSelect2.Click, ChkSpeedSelect3.Click, ChkSpeedSelect4.Click, ChkSpeedSelect5.Click
        If mEventCancelFlg Then Exit Sub
        ' The pattern is the check box's text, so each speed check box must be captioned "1" to
        ' "5".
        Dim pattern As Short = CShort(CType(sender, CheckBox).Text)
        ' Closing the speed 5 form first matters. Its FormClosed handler reselects and sends the
        ' saved pattern, and the new pattern is then selected and sent after it, so the new choice
        ' is the one that stays in effect.
        If mSpeedPattern = SharedEnum.SpeedPattern.Five AndAlso pattern <> SharedEnum.SpeedPattern.Five Then FrmSpeed5Edit_Close()
        SelectSpeedPattern(pattern)
        SendSpeedPattern()
        If pattern = SharedEnum.SpeedPattern.Five Then ShowSpeed5Edit()
    End Sub

    ''' <summary>
    ''' 選択した速度パターンの駆動速度をユニットに設定する（SPD）。連続・スキャンのジョグはこの速度で動く。
    ''' </summary>
    Private Sub SendSpeedPattern()
        ' Reads the speeds back from the labels with separators removed. For example, "12,000"
        ' gives 12000. Nothing is sent when the X speed is not positive. A Y speed is sent only on
        ' a two-axis unit and only when it is positive.
        Dim x As Integer = CInt(Val(LblSpeedDriveSpeedX.Text.Replace(",", "")))
        Dim y As Integer = CInt(Val(LblSpeedDriveSpeedY.Text.Replace(",", "")))
        If x <= 0 Then Exit Sub
        If mSpeedPattern = SharedEnum.SpeedPattern.Five Then
            ' Under pattern 5 the sent values are stored here. ShowSpeed5Result shows them once
            ' the unit confirms SPD.
            gDriveSpeed5X = x
            gDriveSpeed5Y = y
        End If
        If gExecMode = SharedEnum.ExecMode.TwoAxes AndAlso y > 0 Then
            SendJogCommand(CmdCommSpd, CmdXAxis, x.ToString, CmdYAxis, y.ToString)
        Else
            SendJogCommand(CmdCommSpd, CmdXAxis, x.ToString)
        End If
    End Sub

    Private Sub BtnSpeedSelectEdit_Click(sender As Object, e As EventArgs) Handles BtnSpeedSelectEdit.Click
        mFrmMDIMain.ShowFrmConfiguration(SharedEnum.ConfigTab.Speed)
    End Sub

    Private Sub ShowSpeed5Edit()
        If mfrmSpeed5Edit Is Nothing OrElse mfrmSpeed5Edit.IsDisposed Then
            mfrmSpeed5Edit = New FrmSpeed5Edit(Me)
            ' The close handler is attached only when a new form is created, so a form that is
            ' shown again never restores the speed twice.
            AddHandler mfrmSpeed5Edit.FormClosed, AddressOf FrmSpeed5Edit_FormClosed
        End If
        mfrmSpeed5Edit.Show()
        mfrmSpeed5Edit.Focus()
    End Sub

    ''' <summary>
    ''' 速度５編集画面が閉じたら速度選択を保存値に戻す
    ''' </summary>
    Private Sub FrmSpeed5Edit_FormClosed(sender As Object, e As FormClosedEventArgs)
        Dim value As Integer
        ' Same fallback as form load: a saved pattern outside 1 to 4 becomes 1. The restored speed
        ' is then sent so the unit matches the display.
        If Not Integer.TryParse(gOperationManagement.SpeedPattern, value) OrElse value < 1 OrElse value > 4 Then value = 1
        SelectSpeedPattern(CShort(value))
        SendSpeedPattern()
    End Sub

    Private Sub ChkJogMode_Click(sender As Object, e As EventArgs) Handles ChkJogScan.Click, ChkJogContinuous.Click, ChkJogPreset.Click
        If mEventCancelFlg Then Exit Sub
        If sender Is ChkJogScan Then
            SelectJogMode(SharedEnum.JogMode.Scan)
        ElseIf sender Is ChkJogContinuous Then
            SelectJogMode(SharedEnum.JogMode.Continuous)
        Else
            SelectJogMode(SharedEnum.JogMode.Preset)
        End If
    End Sub

    Private Sub TxtJogPreset_Validated(sender As Object, e As EventArgs) Handles TxtJogPresetX.Validated, TxtJogPresetY.Validated
        ' Both presets are saved with separators removed on every validation, whichever box
        ' triggered the event.
        gOperationManagement.PresetValueX = TxtJogPresetX.Text.Replace(",", "")
        gOperationManagement.PresetValueY = TxtJogPresetY.Text.Replace(",", "")
    End Sub

    Private Sub ChkHomeSearch_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHomeSearchX.CheckedChanged, ChkHomeSearchY.CheckedChanged
        If mEventCancelFlg Then Exit Sub
        gOperationManagement.HomeSearchAxisX = If(ChkHomeSearchX.Checked, "1", "0")
        gOperationManagement.HomeSearchAxisY = If(ChkHomeSearchY.Checked, "1", "0")
    End Sub

    Private Sub CmbSplitPulse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSplitPulse.SelectedIndexChanged, CmbSplitPulseY.SelectedIndexChanged
        If mEventCancelFlg Then Exit Sub
        ' A combo with no selection (-1) leaves its saved value unchanged.
        If CmbSplitPulse.SelectedIndex >= 0 Then gOperationManagement.SplitPulse = CmbSplitPulse.SelectedIndex.ToString
        If CmbSplitPulseY.SelectedIndex >= 0 Then gOperationManagement.SplitPulseY = CmbSplitPulseY.SelectedIndex.ToString
    End Sub
#End Region

#Region "ジョグ指令"
    ''' <summary>
    ''' 通信指令を作って送る。応答は受信処理で表示する。
    ''' </summary>
    Private Sub SendJogCommand(ByVal Command As String, ByVal Axis1 As String, ByVal Param1 As String, Optional ByVal Axis2 As String = "", Optional ByVal Param2 As String = "")
        ' Nothing is sent unless ComPort.CheckActionConditions allows the Connect action.
        If Not ComPort.CheckActionConditions(SharedEnum.ActionContition.Connect) Then Exit Sub
        Dim values As New SharedEnum.CommandValues
        values.Command = Command
        values.Axis1 = Axis1
        values.NoParam1 = Param1
        values.Axis2 = Axis2
        values.NoParam2 = Param2
        ' The speed slot gets the current pattern when it is 1 to 4. Pattern 5 sends "1". The
        ' remaining program fields are fixed at "0" for jog commands.
        values.PrgmSpeed = If(mSpeedPattern >= 1 AndAlso mSpeedPattern <= 4, mSpeedPattern.ToString, "1")
        values.PrgmTimer = "0"
        values.PrgmEndP = "0"
        values.PrgmEndP2 = "0"
        Try
            ' The previous error display is cleared before each command, so an error shown
            ' afterwards belongs to this command's reply.
            FrmMDIMain.ClearDispMessage(LblErrorCode, LblErrorMessage, TmrError)
            Dim text As String = mCreateCommand.CreateCommandCommunication(values)
            ' An empty command text from CreateCommandCommunication means there is nothing to
            ' send.
            If text = "" Then Exit Sub
            ComPort.SendCommand(gSerialPort, text)
            Console.WriteLine("Send:" & text)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' プリセット値（表示単位）をパルス値にする
    ''' </summary>
    Private Function GetPresetPulse(ByVal Axis As String) As Long
        Dim box As TextBox = If(Axis = CmdYAxis, TxtJogPresetY, TxtJogPresetX)
        Dim unitLabel As String = If(Axis = CmdYAxis, LblAxisScaleJogY.Text, LblAxisScaleJog.Text)
        Dim value As Double
        ' A preset that does not parse gives 0 pulses. In pulse units the value is rounded with
        ' CLng (banker's rounding, so 2.5 gives 2). Other units are converted by
        ' ComPort.GetPositionPulseValue.
        If Not Double.TryParse(box.Text.Replace(",", ""), value) Then Return 0
        If unitLabel = "[" & PositionUnitPulse & "]" Then Return CLng(value)
        Return mComPort.GetPositionPulseValue(Axis, value)
    End Function

    ''' <summary>
    ''' 方向ボタン：X, Y の向き（+1, -1, 0）
    ''' </summary>
    Private Function GetJogDirection(ByVal Button As Object, ByRef DirX As Integer, ByRef DirY As Integer) As Boolean
        DirX = 0 : DirY = 0
        If Button Is BtnJogUpperLeft OrElse Button Is BtnJogLeft OrElse Button Is BtnJogLowerLeft Then DirX = -1
        If Button Is BtnJogUpperRight OrElse Button Is BtnJogRight OrElse Button Is BtnJogLowerRight Then DirX = 1
        If Button Is BtnJogUpperLeft OrElse Button Is BtnJogUpper OrElse Button Is BtnJogUpperRight Then DirY = 1
        If Button Is BtnJogLowerLeft OrElse Button Is BtnJogLower OrElse Button Is BtnJogLowerRight Then DirY = -1
        ' Inversion applies after the button mapping. For example, BtnJogUpperLeft gives (-1, 1),
        ' or (1, 1) when JogInvertX is "True". The result is False only for a sender that is not a
        ' direction button.
        If gOperationManagement.JogInvertX = "True" Then DirX = -DirX
        If gOperationManagement.JogInvertY = "True" Then DirY = -DirY
        Return DirX <> 0 OrElse DirY <> 0
    End Function

    ''' <summary>
    ''' 軸と向きの組を (Axis1, Param1, Axis2, Param2) にして送る
    ''' </summary>
    Private Sub SendAxes(ByVal Command As String, ByVal DirX As Integer, ByVal DirY As Integer, ByVal ParamX As String, ByVal ParamY As String)
        ' An axis is included only when its direction is non-zero. The parameter of an axis with
        ' direction 0 is ignored, so callers may pass any text for it.
        If DirX <> 0 AndAlso DirY <> 0 Then
            SendJogCommand(Command, CmdXAxis, ParamX, CmdYAxis, ParamY)
        ElseIf DirX <> 0 Then
            SendJogCommand(Command, CmdXAxis, ParamX)
        ElseIf DirY <> 0 Then
            SendJogCommand(Command, CmdYAxis, ParamY)
        End If
    End Sub

    ''' <summary>
    ''' スキャン：押している間 CNT、連続：押すと CNT（停止ボタンで停止）、プリセット：押すとプリセット量 INC
    ''' </summary>
    Private Sub BtnJog_MouseDown(sender As Object, e As MouseEventArgs) Handles BtnJogUpperLeft.MouseDown, BtnJogUpper.MouseDown, BtnJogUpperRight.MouseDown, BtnJogLeft.MouseDown, BtnJogRight.MouseDown, BtnJogLowerLeft.MouseDown, BtnJogLower.MouseDown, BtnJogLowerRight.MouseDown
        Dim dirX, dirY As Integer
        If e.Button <> MouseButtons.Left OrElse Not GetJogDirection(sender, dirX, dirY) Then Exit Sub
        If mJogMode = SharedEnum.JogMode.Preset Then
            ' Preset mode moves by a signed pulse amount. For example, a 500-pulse X preset with
            ' the left button sends "-500" for X. Other modes send only the sign. Continuous mode
            ' runs until a stop button is pressed, and scan mode until the button is released.
            SendAxes(CmdCommInc, dirX, dirY, (dirX * GetPresetPulse(CmdXAxis)).ToString, (dirY * GetPresetPulse(CmdYAxis)).ToString)
        Else
            SendAxes(CmdCommCnt, dirX, dirY, If(dirX > 0, "+", "-"), If(dirY > 0, "+", "-"))
        End If
    End Sub

    Private Sub BtnJog_MouseUp(sender As Object, e As MouseEventArgs) Handles BtnJogUpperLeft.MouseUp, BtnJogUpper.MouseUp, BtnJogUpperRight.MouseUp, BtnJogLeft.MouseUp, BtnJogRight.MouseUp, BtnJogLowerLeft.MouseUp, BtnJogLower.MouseUp, BtnJogLowerRight.MouseUp
        Dim dirX, dirY As Integer
        ' Only scan mode stops on release. In continuous mode the axis keeps moving after the
        ' button is released.
        If e.Button <> MouseButtons.Left OrElse mJogMode <> SharedEnum.JogMode.Scan OrElse Not GetJogDirection(sender, dirX, dirY) Then Exit Sub
        SendAxes(CmdCommSst, dirX, dirY, "", "")
    End Sub

    Private Sub BtnJogStop_Click(sender As Object, e As EventArgs) Handles BtnJogStopX.Click, BtnJogStopY.Click, BtnJogStopXY.Click, BtnHomeSearchStop.Click
        If sender Is BtnJogStopX Then
            SendJogCommand(CmdCommSst, CmdXAxis, "")
        ElseIf sender Is BtnJogStopY Then
            SendJogCommand(CmdCommSst, CmdYAxis, "")
        ElseIf gExecMode = SharedEnum.ExecMode.TwoAxes Then
            SendJogCommand(CmdCommSst, CmdXAxis, "", CmdYAxis, "")
        Else
            SendJogCommand(CmdCommSst, CmdXAxis, "")
        End If
    End Sub

    Private Sub BtnHomeSearchRun_Click(sender As Object, e As EventArgs) Handles BtnHomeSearchRun.Click
        Dim x As Boolean = ChkHomeSearchX.Checked
        Dim y As Boolean = ChkHomeSearchY.Checked AndAlso gExecMode = SharedEnum.ExecMode.TwoAxes
        ' Y is searched only when its box is checked on a two-axis unit. With neither axis
        ' checked, SendAxes sends nothing.
        SendAxes(CmdCommHom, If(x, 1, 0), If(y, 1, 0), "", "")
    End Sub

    ''' <summary>
    ''' 論理位置を 0 にする（SLP）
    ''' </summary>
    Private Sub BtnPositionClear_Click(sender As Object, e As EventArgs) Handles BtnPositionClear.Click
        SendAxes(CmdCommSlp, 1, If(gExecMode = SharedEnum.ExecMode.TwoAxes, 1, 0), "0", "0")
    End Sub

    ''' <summary>
    ''' プリセット値の絶対位置へ移動する（ABS）
    ''' </summary>
    Private Sub BtnJogAbsPositionSet_Click(sender As Object, e As EventArgs) Handles BtnJogAbsPositionSetX.Click, BtnJogAbsPositionSetY.Click, BtnJogAbsPositionSetXY.Click
        Dim x As Integer = If(sender Is BtnJogAbsPositionSetY, 0, 1)
        Dim y As Integer = If(sender Is BtnJogAbsPositionSetX, 0, 1)
        ' The X button sends only X, the Y button only Y and the XY button both. Each uses the
        ' preset value of its own axis converted to pulses.
        SendAxes(CmdCommAbs, x, y, GetPresetPulse(CmdXAxis).ToString, GetPresetPulse(CmdYAxis).ToString)
    End Sub

    Private Sub ChkJogMotorFree_Click(sender As Object, e As EventArgs) Handles ChkJogMotorFreeX.Click, ChkJogMotorFreeY.Click
        If mEventCancelFlg Then Exit Sub
        Dim chk As CheckBox = CType(sender, CheckBox)
        Dim axis As String = If(sender Is ChkJogMotorFreeY, CmdYAxis, CmdXAxis)
        SendJogCommand(If(chk.Checked, CmdCommHof, CmdCommHon), axis, "")
        '表示は応答で更新する
        ShowMotorFree(axis, 0)
    End Sub

    ''' <summary>
    ''' 分割パルス出力（SSP 軸 パターン、0 で停止）
    ''' </summary>
    Private Sub ChkJogSplutPulse_Click(sender As Object, e As EventArgs) Handles ChkJogSplutPulseX.Click, ChkJogSplutPulseY.Click
        If mEventCancelFlg Then Exit Sub
        Dim isY As Boolean = sender Is ChkJogSplutPulseY
        Dim chk As CheckBox = CType(sender, CheckBox)
        Dim cmb As ComboBox = If(isY, CmbSplitPulseY, CmbSplitPulse)
        If isY Then mJogSplitPulseActiveY = chk.Checked Else mJogSplitPulseActiveX = chk.Checked
        chk.BackColor = If(chk.Checked, Color.Gold, SystemColors.Control)
        ' When the box is checked, the selected combo index + 1 is sent as the pattern. When it is
        ' unchecked, "0" is sent.
        SendJogCommand(CmdCommSsp, If(isY, CmdYAxis, CmdXAxis), If(chk.Checked, (cmb.SelectedIndex + 1).ToString, "0"))
    End Sub
#End Region

#Region "転送（プログラム／コンフィグレーション）"
    ''' <summary>
    ''' 接続中ユニットのバージョン「a.b.cc.ddd」の cc（サブバージョン）
    ''' </summary>
    Public Function GetUnitSubVersion() As Integer
        Try
            Dim f As String() = gUnit(gUnitIndex).Version.Split("."c)
            Dim result As Integer
            If f.Length >= 3 AndAlso Integer.TryParse(f(2), result) Then Return result
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' コンフィグレーション取得指令（PAR GET 軸）を送る。応答は転送スレッドが読む。
    ''' </summary>
    Public Sub GetConfigurationValues(ByVal Axis As String, ByVal Mode As Integer)
        Dim values As New SharedEnum.CommandValues
        values.Command = CmdCommPar & " " & CmdConfGet
        values.Axis1 = Axis
        values.NoParam1 = ""
        ' Setting gResponseMode stops TmrMain_Tick from polling, and ProcessTransferReply uses the
        ' same mode for the transfer. FinishTransfer sets it back to 0.
        gResponseMode = Mode
        Dim text As String = mCreateCommand.CreateCommandCommunication(values)
        ComPort.SendCommand(gSerialPort, text)
        Console.WriteLine("Send:" & text)
    End Sub

    Public Sub ShowConfigurationProgressDialog()
        ShowTransferProgressDialog()
    End Sub

    Public Sub ShowAllCfgPrgProgressDialog()
        ShowTransferProgressDialog()
    End Sub

    Private mfrmProgressDialog As FrmProgressDialog

    ''' <summary>
    ''' 転送が終わる（ProgressEnd）まで進捗ダイアログを表示する
    ''' </summary>
    Private Sub ShowTransferProgressDialog()
        ' No dialog is shown when the transfer has already finished. Otherwise the modal dialog
        ' stays open while ProgressDialog_DoWork runs in the background.
        If ProgressEnd Then Exit Sub
        mfrmProgressDialog = New FrmProgressDialog(gApplicationNameShort, AddressOf ProgressDialog_DoWork, 10)
        mfrmProgressDialog.ShowDialog(Me)
    End Sub

    Private Sub ProgressDialog_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim interval As Integer = CInt(e.Argument)
        ' Sleeps for the argument's number of milliseconds and reports gCommandCount each round.
        ' The loop ends only when FinishTransfer sets ProgressEnd.
        While Not ProgressEnd
            Thread.Sleep(interval)
            worker.ReportProgress(gCommandCount, gCommandCount.ToString & " ")
        End While
    End Sub

    ''' <summary>
    ''' 転送スレッドを開始する。通常の受信処理を外した後に呼ばれ、転送が終わると受信処理と周期読出しを戻す。
    ''' 前の転送（全てのダウンロードのコンフィグレーション）が動作中なら、その終了を待ってから始める。
    ''' </summary>
    Public Sub StartProgramULDLThread()
        ' The mode is captured before waiting, because the previous transfer's FinishTransfer sets
        ' gResponseMode back to 0.
        Dim mode As Integer = gResponseMode
        If mULDLThread IsNot Nothing AndAlso mULDLThread.IsAlive Then
            While mULDLThread.IsAlive OrElse mProgramULDLFlg
                ' FinishTransfer reaches the UI thread through BeginInvoke. DoEvents lets it run
                ' during this wait, so mProgramULDLFlg can clear and the loop can end.
                Application.DoEvents()
                Thread.Sleep(10)
            End While
            '前の転送の終了処理が戻した受信処理と周期読出しを再び外す
            gResponseMode = mode
            TmrMain.Enabled = False
            RemoveHandlerSerialportOnDataReceived()
            EndCommandRpocTimer()
        End If
        mTransferMode = mode
        mTransferError = ""
        ' The counter is reset for every transfer. DownloadNext uses it as the index of the next
        ' line to send, and the progress dialog reports it.
        gCommandCount = 0       '転送ごとに応答数を数え直す（コンフィグレーションのダウンロードは数えずに始める）
        mProgramULDLFlg = True
        ProgressEnd = False
        mULDLThread = New Thread(AddressOf ProgramULDLThread)
        mULDLThread.IsBackground = True
        mULDLThread.Name = "ProgramULDL"
        mULDLThread.Start()
    End Sub

    Private mTransferMode As Integer        '転送の種類（開始時の gResponseMode）
    Private mTransferError As String        '失敗した応答（空なら成功またはタイムアウト）

    Private Sub ProgramULDLThread()
        Dim success As Boolean = False
        Dim axis As String = CmdXAxis
        Try
            While mProgramULDLFlg
                Dim reply As String
                Try
                    ' The transfer thread reads the port directly. The caller has removed the
                    ' DataReceived handler beforehand. A read timeout ends the transfer with an
                    ' empty mTransferError, which FinishTransfer reports as no reply.
                    reply = gSerialPort.ReadTo(vbNullChar).Trim()
                Catch ex As TimeoutException
                    Console.WriteLine("Transfer timeout ::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                    Exit While
                End Try
                '呼出し側が例外で転送を取り止めた（後始末は呼出し側で済んでいる）
                If Not mProgramULDLFlg Then Return
                '周期読出しの残りの応答とイベントは読み捨てる
                If reply.StartsWith(CmdCommRlp) OrElse reply.StartsWith(CmdCommRdr) OrElse reply.StartsWith(CmdCommRin) OrElse reply.StartsWith(CmdCommEev) Then Continue While
                Console.WriteLine("Recv:" & reply)
                Dim done As Boolean = False
                If Not ProcessTransferReply(reply, axis, done, success) Then
                    mTransferError = reply
                    Exit While
                End If
                If done Then Exit While
            End While
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        ' FinishTransfer runs only when the flag is still set, so a transfer that the caller has
        ' already cancelled is not finished twice.
        If mProgramULDLFlg Then FinishTransfer(success)
    End Sub

    ''' <summary>
    ''' 転送中の応答を１件処理する。False で中断、done で完了。
    ''' ・ダウンロード（4 プログラム、2 コンフィグレーション gConfigurationCommands）：応答の結果が 00 なら次の行を送る
    ''' ・アップロード（13 プログラム、11 コンフィグレーション、1 全て）：「SET 軸 …」行を読むごとに ACK を送り、
    ''' 　COMP で次の軸または終了
    ''' </summary>
    Private Function ProcessTransferReply(ByVal reply As String, ByRef axis As String, ByRef done As Boolean, ByRef success As Boolean) As Boolean
        Select Case mTransferMode
            Case SharedEnum.Response.ProgramSet
                Return DownloadNext(reply, axis, done, success, True)
            Case SharedEnum.Response.Menu_ProgramGet
                ' A program-name line such as "SET F :ABC" stores "ABC". Program lines are
                ' counted. Both kinds are acknowledged with ACK for the current axis after the If
                ' block.
                If reply.StartsWith("SET F :") Then
                    gUnitProgramName = reply.Substring(7)
                ElseIf reply.StartsWith(CmdPrgmSet & " ") AndAlso reply.Length > 5 Then
                    If reply.Substring(4, 1) = CmdYAxis Then AnalyzeGetProgramCommandY(reply) Else AnalyzeGetProgramCommandX(reply)
                    gCommandCount += 1
                ElseIf reply.StartsWith(CmdCommPrg & " " & CmdGet & " " & axis & " " & CmdPrgmCmp) Then
                    ' After X completes on a two-axis unit the upload continues with Y. Otherwise
                    ' it is complete. Return True here skips the ACK, because a COMP reply is not
                    ' acknowledged.
                    If axis = CmdXAxis AndAlso gExecMode = SharedEnum.ExecMode.TwoAxes Then
                        axis = CmdYAxis
                        ComPort.SendCommand(gSerialPort, CmdPRG_GET_Y)
                    Else
                        success = True
                        done = True
                    End If
                    Return True
                Else
                    ' Any other reply stops the upload, and that reply becomes the failure text.
                    Return False
                End If
                ComPort.SendCommand(gSerialPort, CmdCommPrg & " " & CmdConfAck & " " & axis)
            Case SharedEnum.Response.ConfigurationGet, SharedEnum.Response.Menu_ConfigurationGet
                If reply.StartsWith(CmdConfSet & " ") Then
                    SetConfigurationValue(reply)
                    gCommandCount += 1
                    ComPort.SendCommand(gSerialPort, CmdCommPar & " " & CmdConfAck & " " & axis)
                ElseIf reply.StartsWith(CmdCommPar & " " & CmdConfGet & " " & axis & " " & CmdConfComp) Then
                    ' The configuration upload moves from X to Y on a two-axis unit. Afterwards,
                    ' in ConfigurationGet mode, it continues as a program upload, with
                    ' gResponseMode updated to match. Units whose sub-version reaches
                    ' UnitPrgFileNameRegistrationVersion get the command CmdPRG_GET_X, older ones
                    ' get the plain GET command.
                    If axis = CmdXAxis AndAlso gExecMode = SharedEnum.ExecMode.TwoAxes Then
                        axis = CmdYAxis
                        GetConfigurationValues(CmdYAxis, gResponseMode)
                    ElseIf mTransferMode = SharedEnum.Response.ConfigurationGet Then
                        '全てのアップロード：コンフィグレーションの後にプログラム
                        mTransferMode = SharedEnum.Response.Menu_ProgramGet
                        gResponseMode = mTransferMode
                        axis = CmdXAxis
                        ComPort.SendCommand(gSerialPort, If(GetUnitSubVersion() >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion, CmdPRG_GET_X, CmdCommPrg & " " & CmdGet & " " & CmdXAxis))
                    Else
                        success = True
                        done = True
                    End If
                Else
                    Return False
                End If
            Case Else
                Return DownloadNext(reply, axis, done, success, False)
        End Select
        Return True
    End Function

    Private Shared Function IsErrorReply(ByVal reply As String) As Boolean
        ' A reply is an error when it is shorter than two characters or does not end in ResOk.
        Return reply.Length < 2 OrElse reply.Substring(reply.Length - 2) <> ResOk
    End Function

    ''' <summary>
    ''' ダウンロード：直前の行の結果が 00 なら次の行を送る。X を送り終えたら Y（２軸）、全て送ったら終了。
    ''' </summary>
    Private Function DownloadNext(ByVal reply As String, ByRef axis As String, ByRef done As Boolean, ByRef success As Boolean, ByVal program As Boolean) As Boolean
        If IsErrorReply(reply) Then Return False
        Dim commandsX As String() = If(program, gProgramCommandsX, gConfigurationCommands)
        Dim commandsY As String() = If(program, gProgramCommandsY, gConfigurationCommandsY)
        Dim countX As Integer = CountCommands(commandsX)
        gCommandCount += 1
        Dim nextCommand As String = Nothing
        If gCommandCount < countX Then
            nextCommand = commandsX(gCommandCount)
        ElseIf gExecMode = SharedEnum.ExecMode.TwoAxes AndAlso gCommandCount - countX < CountCommands(commandsY) Then
            axis = CmdYAxis
            nextCommand = commandsY(gCommandCount - countX)
        End If
        If nextCommand Is Nothing Then
            success = True
            done = True
        Else
            ComPort.SendCommand(gSerialPort, nextCommand)
        End If
        Return True
    End Function

    Private Shared Function CountCommands(ByVal commands As String()) As Integer
        If commands Is Nothing Then Return 0
        Dim n As Integer = 0
        ' Counts up to the first Nothing or empty entry. For example, {"A", "B", "", "C"} counts
        ' as 2. A Nothing array counts as 0.
        While n < commands.Length AndAlso Not String.IsNullOrEmpty(commands(n))
            n += 1
        End While
        Return n
    End Function

    ''' <summary>
    ''' 転送終了：進捗ダイアログを閉じ、受信処理と周期読出しを戻す。失敗は応答のエラーコードとメッセージで知らせる。
    ''' </summary>
    Private Sub FinishTransfer(ByVal success As Boolean)
        If Me.InvokeRequired Then
            ' Marshalled to the UI thread because it touches the timer, the forms and the message
            ' box. StartProgramULDLThread's DoEvents loop lets this posted call run.
            Me.BeginInvoke(New Action(Of Boolean)(AddressOf FinishTransfer), success)
            Exit Sub
        End If
        Dim mode As Integer = mTransferMode
        Dim failure As String = mTransferError
        ' ProgressEnd ends the progress loop. Clearing mProgramULDLFlg lets polling and a waiting
        ' StartProgramULDLThread continue. Reception is then restored, and the queue is emptied
        ' first.
        ProgressEnd = True
        mProgramULDLFlg = False
        gResponseMode = 0
        AddHandlerSerialportOnDataReceived()
        SetUseFieldsThreadDetail(TmrMain, True)
        SetTmrMainInterval(SendTimerBaseInterval)
        ReStartCommandRpocTimer()
        If success Then
            'コントローラがプログラムを持った（運転モードに入れる）
            If mode = SharedEnum.Response.ProgramSet OrElse mode = SharedEnum.Response.Menu_ProgramGet Then gProgramCommandsX_EmptyFlag = False
            If mode = SharedEnum.Response.Menu_ProgramGet AndAlso PFrmProgram IsNot Nothing AndAlso Not PFrmProgram.IsDisposed Then
                PFrmProgram.LblPrg_FileName.Text = gUnitProgramName
                If PFrmProgram.Visible Then
                    'プログラム画面のロードと同じく、表示の書込みでは入力イベントを抑止する
                    Dim saveCancel As Boolean = PFrmProgram.EventCencelFlg
                    PFrmProgram.EventCencelFlg = True
                    Dim grid As New ProgramGrid
                    ' The grid is redrawn only when the program form is visible. Only the file
                    ' name label is updated for a hidden form.
                    grid.ShowProgram(PFrmProgram)
                    If gExecMode = SharedEnum.ExecMode.TwoAxes Then grid.ShowProgramY(PFrmProgram)
                    PFrmProgram.EventCencelFlg = saveCancel
                End If
            End If
            If mode = SharedEnum.Response.Menu_ConfigurationGet OrElse mode = SharedEnum.Response.Menu_ProgramGet Then RegenerationProgramConfigParameter()
        Else
            '失敗：応答の軸とコード（無応答はタイムアウト）を表示する
            Dim w As String() = failure.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' The axis is Y when a Y token appears after the first word of the failed reply, and X
            ' otherwise. An empty failure text (no reply) shows no code and selects the no-reply
            ' message for the mode.
            Dim axis As String = If(Array.IndexOf(w, CmdYAxis) > 0, CmdYAxis, CmdXAxis)
            If failure.Length >= 2 Then ShowError(axis, failure.Substring(failure.Length - 2))
            Dim id As Integer
            Select Case mode
                Case SharedEnum.Response.ProgramSet
                    id = If(failure = "", 48, 805)
                Case SharedEnum.Response.Menu_ProgramGet
                    id = If(failure = "", 13, 201)
                Case SharedEnum.Response.ConfigurationGet, SharedEnum.Response.Menu_ConfigurationGet
                    id = If(failure = "", 13, 203)
                Case Else
                    id = If(failure = "", 48, 803)
            End Select
            MessageBox.Show(PoPUpJpnEngNameTable.GetPopUpMsg(id) & If(failure = "", "", vbCrLf & failure), gApplicationNameShort, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' 「SET X MOD0 1」「SET X PRM7 1」「SET X HOM3 1」「SET X DS12 1000」「SET X SP10 100」を Globals の設定値に入れる
    ''' </summary>
    Private Sub SetConfigurationValue(ByVal reply As String)
        Dim w As String() = reply.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If w.Length < 4 Then Exit Sub
        Dim axis As String = w(1)
        Dim key As String = w(2)
        Dim value As Long
        ' Only replies with at least four fields and an integer value are used. The key's prefix
        ' selects a table of item names, and the rest of the key is a hexadecimal index into it.
        If Not Long.TryParse(w(3), value) Then Exit Sub
        Dim items As String() = Nothing
        Dim prefix As String = ""
        Dim index As String = ""
        If key.StartsWith(CmdConfMod) Then
            prefix = "Mod" : index = key.Substring(3)
            items = {"RunCurrent", "RestCurrent", "StepResolution", "AutoCurrentReduction", "HardwareLimitStopMode", "HardwareLimitActiveLevel",
                     "SoftwareLimitEnable", "SoftwareLimitStopMode", "EndPulse", "PowerOnHomeSearchStart", "PowerOnProgramStart",
                     "StepOutDetection", "StepOutDetectingTiming"}
        ElseIf key.StartsWith(CmdConfPrm) Then
            prefix = "Prm" : index = key.Substring(3)
            items = {"PostTimer1", "PostTimer2", "PostTimer3", "HomeSearchOffset", "SoftwareLimitPlus", "SoftwareLimitMinus",
                     "EndPulseWidth", "PulseScaleNumeration", "PulseScaleDenomination", "EncoderScaleNumeration",
                     "EncoderScaleDenomination", "StepOutDifferential", "HomeSearchLowSpeed"}
        ElseIf key.StartsWith(CmdConfHom) Then
            prefix = "Hom" : index = key.Substring(3)
            items = {"SenserSignal", "HomeSignalLevel", "ZSignalLevel", "Step1Enable", "Step1Direction", "Step2Enable",
                     "Step2Direction", "Step3Enable", "Step3Direction", "Step4Enable", "", "PositionClear"}
        ElseIf key.StartsWith(CmdConfDsd) AndAlso key.Length = 4 Then
            ' Keys here are four characters long. The third character selects the speed number and
            ' the fourth the item. For example, "DS12" gives prefix "Dsd1" and index 2,
            ' "DriveSpeed", so the target field is "Dsd1DriveSpeedX".
            prefix = "Dsd" & key.Substring(2, 1) : index = key.Substring(3)
            items = {"Mode", "StartSpeed", "DriveSpeed", "AccelerationTime", "DecelerationTime", "AccelerationRate", "DecelerationRate", "AccelerationIncrease"}
        ElseIf key.StartsWith(CmdConfSpd) AndAlso key.Length = 4 Then
            prefix = "Spd" & key.Substring(2, 1) : index = key.Substring(3)
            items = {"SplitLength", "PulseWidth", "PulseCount"}
        End If
        If items Is Nothing Then Exit Sub
        Dim n As Integer
        Try
            ' The index is hexadecimal. For example, "MODA" selects item 10, PowerOnProgramStart.
            ' An index past the table, an empty name (Hom index 10) or a Globals field that does
            ' not exist is ignored.
            n = Convert.ToInt32(index, 16)
        Catch ex As FormatException
            Exit Sub
        End Try
        If n >= items.Length OrElse items(n) = "" Then Exit Sub
        Dim field As Reflection.FieldInfo = GetType(Globals).GetField(prefix & items(n) & axis)
        If field Is Nothing Then Exit Sub
        ' The value is converted to the field's own type before it is stored.
        field.SetValue(Nothing, Convert.ChangeType(value, field.FieldType))
    End Sub

    ''' <summary>
    ''' アップロードした１行「SET X ラベル ジャンプ 行 コマンド データ… S速度 T時間 E自モード」を gPrgmTable に入れる
    ''' </summary>
    Public Sub AnalyzeGetProgramCommandX(ByVal Command As String)
        AnalyzeGetProgramCommand(Command, "", "X")
    End Sub

    Public Sub AnalyzeGetProgramCommandY(ByVal Command As String)
        AnalyzeGetProgramCommand(Command, "Y", "Y")
    End Sub

    Private Sub AnalyzeGetProgramCommand(ByVal Command As String, ByVal LabelSuffix As String, ByVal Axis As String)
        'ラベルが空の行（X 軸）は「SET X  000 000 …」となるので、空の欄も数える
        Dim w As String() = Command.Trim().Split(" "c)
        If w.Length < 6 Then Exit Sub
        Dim row As Integer
        ' Lines whose row number does not parse or lies outside gPrgmTable are dropped.
        If Not Integer.TryParse(w(4), row) OrElse row < 0 OrElse row >= gPrgmTable.Rows.Count Then Exit Sub
        Dim r As DataRow = gPrgmTable.Rows(row)
        r("FirmLabel" & LabelSuffix) = w(2)
        r("Label" & LabelSuffix) = w(2)
        r("JumpLabel" & LabelSuffix) = w(3)
        r("RowNo" & LabelSuffix) = w(4)
        r("Cmd" & Axis) = w(5)
        'S速度 T時間 E自モードはデータの後（IST, SST, HOM, HMB はデータなし）。JSR S01 などのデータはそのまま
        Dim withOptions As Boolean = Array.IndexOf({"ABS", "INC", "ABB", "ICB", "ABA", "ICA", "CNT", "LNI", "CWI", "CCW", "IST", "SST", "HOM", "HMB"}, w(5)) >= 0
        ' For commands that carry data, options are looked for only from field 7 onward. The first
        ' data item is therefore never mistaken for a speed, timer or end option. Commands not
        ' listed keep every field as data, such as "S01" for JSR.
        Dim firstOption As Integer = If(Array.IndexOf({"IST", "SST", "HOM", "HMB"}, w(5)) >= 0, 6, 7)
        Dim data As New List(Of String)
        For i As Integer = 6 To w.Length - 1
            Dim item As String = w(i)
            Dim tail As String = If(item.Length > 1, item.Substring(1), "")
            If withOptions AndAlso i >= firstOption AndAlso item.StartsWith("S") Then
                r("Speed" & Axis) = tail
            ElseIf withOptions AndAlso i >= firstOption AndAlso item.StartsWith("T") Then
                r("Timer" & Axis) = tail
            ElseIf withOptions AndAlso i >= firstOption AndAlso item.StartsWith("E") Then
                r("End" & Axis) = tail
            ElseIf item <> "" Then
                data.Add(item)
            End If
        Next
        r("Data" & Axis) = String.Join(" ", data)
    End Sub

    Public Sub ClearProgramCommandX_DataTable()
        ClearProgramCommandDataTable({"Label", "FirmLabel", "LabelRowNo", "JumpLabel", "RowNo", "CmdX", "DataX", "SpeedX", "TimerX", "EndX"})
    End Sub

    Public Sub ClearProgramCommandY_DataTable()
        ClearProgramCommandDataTable({"LabelY", "FirmLabelY", "LabelRowNoY", "JumpLabelY", "RowNoY", "CmdY", "DataY", "SpeedY", "TimerY", "EndY"})
    End Sub

    Private Sub ClearProgramCommandDataTable(ByVal Columns As String())
        ' The program table is created if it does not exist yet. Then each given column is blanked
        ' in every row, leaving the other axis's columns untouched.
        If gPrgmTable Is Nothing Then ProgramGrid.CreateProgramTable()
        For Each r As DataRow In gPrgmTable.Rows
            For Each c As String In Columns
                r(c) = ""
            Next
        Next
    End Sub

    ''' <summary>
    ''' パルススケール変更後、プログラム画面の位置データをパルス値列から表示値に作り直す
    ''' </summary>
    Public Sub RegenerationPositionDataX()
        RegenerationPositionData(CmdXAxis, "DataX", "DataPulseX")
    End Sub

    Public Sub RegenerationPositionDataY()
        RegenerationPositionData(CmdYAxis, "DataY", "DataPulseY")
    End Sub

    Private Sub RegenerationPositionData(ByVal Axis As String, ByVal DataColumn As String, ByVal PulseColumn As String)
        If PFrmProgram Is Nothing OrElse PFrmProgram.IsDisposed Then Exit Sub
        Dim dgv As DataGridView = PFrmProgram.DgvProgram
        If Not dgv.Columns.Contains(DataColumn) OrElse Not dgv.Columns.Contains(PulseColumn) Then Exit Sub
        Dim format As String = mComPort.GetDispPositionFormat(Axis)
        For Each row As DataGridViewRow In dgv.Rows
            Dim pulse As Double
            'プログラム画面が位置として換算するコマンドの行だけ
            If Array.IndexOf({"ABS", "INC", "ABA", "ICA", "ABB", "ICB", "POS", "LNI", "CEN", "CCW", "CWI", "WTP"}, CStr(row.Cells("Cmd" & Axis).Value)) < 0 Then Continue For
            If row.Cells(PulseColumn).Value Is Nothing OrElse Not Double.TryParse(row.Cells(PulseColumn).Value.ToString().Replace(",", ""), pulse) Then Continue For
            row.Cells(DataColumn).Value = mComPort.GetPositionDispValue(Axis, CLng(pulse)).ToString(format)
        Next
    End Sub
#End Region

End Class
