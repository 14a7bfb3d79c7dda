' Reads replies from the first unit's serial port and shows them on screen No. 1. The first
' DataReceived event starts a loop that reads null-terminated replies. Each reply goes to
' Dev1_AnalyzeReceivedCommand, which picks a display method by the reply's first three characters
' and runs it on the form's thread through Me.Invoke. A timer sends a fixed set of status requests
' to the same port on each tick, so the displays refresh from the replies the loop picks up. The
' loop, the timer and the display methods share gUnit(1), and the loop also watches the ThreadEnd
' flag, which ends it when set.
Imports System.Threading
Imports System.IO.Ports


Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "定数"

    '#### 通信コマンド ####

    '#### 要求コマンド ####
#End Region

#Region "グローバル変数"

#End Region


#Region "スレッド"

    '----------------------------------------------------------------------------
    '
    '	機能:シリアルポートからの受信によるイベントの処理
    '
    ' 引数:	sender	:イベントソースとなるオブジェクト
    '       e : イベントを格納するSerialDataReceivedEventArgsオブジェクト
    '
    ' 戻値:	なし.
    '
    '----------------------------------------------------------------------------
    Private Sub StartOnDataReceivedDev1(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Dim i As Integer = 0
        Dim receivedData As String
        Dim sp As SerialPort
        Dim ibuf As Integer
        Dim handlerRemoved As Boolean = False

        Try
            'データを受信したSerialPortオブジェクトを取得
            sp = CType(sender, SerialPort)

            ' Only unit 1 can match. When its ComNo differs from the port name, the event is
            ' logged and dropped at i = 1, so later units are never compared. On a match, i keeps
            ' the matching index for the rest of the method.
            For i = 1 To UnitMax
                If gUnit(i).ComNo = sp.PortName Then
                    System.Console.WriteLine("Dev1 DataReceived " & i.ToString & ":" & gUnit(i).ComNo)
                    ' Clearing ThreadEnd here drops any stop request left from an earlier loop, so
                    ' the new loop does not end at once.
                    ThreadEnd = False
                    Exit For
                Else
                    If i = 1 Then
                        System.Console.WriteLine(" Dev1 Port COM該当無しエラー")
                        ThreadEnd = False
                        Return
                    End If
                End If
            Next
            ' The handler detaches itself so this loop owns all reading after the first
            ' DataReceived event and no second reader starts. Once the loop exits, nothing here
            ' attaches it again after a close or a stop request; after an exception with the
            ' port still open it is attached again.
            RemoveHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            ' Lets the Catch blocks attach the handler again only when this method itself detached
            ' it.
            handlerRemoved = True
            ' Runs until the port is closed or ThreadEnd is set, and both exits clear ThreadEnd so
            ' the next start begins clean.
            Do
                If Not gUnit(i).gSerialPort.IsOpen Then
                    ThreadEnd = False
                    Exit Do
                End If
                If ThreadEnd Then
                    ThreadEnd = False
                    Exit Do
                End If

                ibuf = sp.BytesToRead
                ' With no bytes waiting, the loop sleeps 1 ms and pumps messages instead of
                ' blocking, so it checks the port state and the stop flag about every millisecond.
                If ibuf = 0 Then
                    Thread.Sleep(1)
                    System.Windows.Forms.Application.DoEvents()
                Else
                    ' ReadTo blocks until a null character arrives and returns the text before it,
                    ' without the terminator. If a read timeout is set and passes first, the
                    ' exception reaches the general Catch, which ends the loop.
                    receivedData = sp.ReadTo(ControlChars.NullChar)
                    ' Each reply is analysed before the next read, and the analysis waits on
                    ' Me.Invoke, so reading pauses while the UI updates.
                    Dev1_AnalyzeReceivedCommand(receivedData)

                End If
            Loop While True
        Catch ex As UnauthorizedAccessException
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
            ' Attaching the handler again lets the next DataReceived event restart the loop. This
            ' is skipped when the port is closed or the handler was never removed.
            If handlerRemoved AndAlso gUnit(i).gSerialPort.IsOpen Then AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
            If handlerRemoved AndAlso gUnit(i).gSerialPort.IsOpen Then AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '
    ' 機能:スクリーン№１用パソコン側状態の監視
    '
    ' 戻値: なし.
    '
    '----------------------------------------------------------------------------
    Private Sub Timer_Screen_No_1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer_Screen_No_1.Tick
        ' A new MD5130D_ComPort is made on every tick, and all requests go to unit 1's port.
        Dim mComPort As New MD5130D_ComPort

        Try
            Dim lAxis As Integer = 1
            ' The seven requests are written one after another without waiting for replies. The
            ' replies return through the read loop and are dispatched by their first three
            ' characters, not by send order.
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, CmdMsgSPG)
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, CmdMsgRLP)
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, CmdMsgRRP)
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, CmdMsgRDR)
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, CmdMsgRDT)
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, CmdMsgRSD)
            'ドライブ制御　入力信号要求
            mComPort.SendCommand_Screen_No_1(gUnit(lAxis).gSerialPort, "RIN")
        Catch ex As UnauthorizedAccessException
            ' Access errors stop polling and show a message. Any other error is only logged, and
            ' the next tick tries again.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '
    '	機能:シリアルポートから受信したデータの解析
    '
    '	引数: Command:シリアルポートから受信したデータの全てを保持している文字列.
    '
    '	戻値:	なし.
    '
    '----------------------------------------------------------------------------
    Private Sub Dev1_AnalyzeReceivedCommand(ByVal Command As String)

        Try
            Dim lAxis As Integer = 1
            Dim mBuf As String

            ' Mid takes a 1-based start, so this gives the first three characters as the reply
            ' code.
            mBuf = MD5130D_VbStrings.Mid(Command, 1, 3)

            Select Case mBuf

                'バージョン情報のセット
                Case "RVR"
                    'Id，軸番号，バージョン名, ユニット名の記録
                    gUnit(lAxis).Id = Command.Substring(4, 2)
                    ' Fields come from fixed 0-based offsets: Id from 4 and 5, Axis at 7, Version
                    ' from 9 through 17, and UnitName from 19 to the end, while characters 3, 6, 8
                    ' and 18 are skipped. A reply shorter than 19 characters throws after the
                    ' earlier fields are already stored, and the error is only logged.
                    gUnit(lAxis).Axis = Command.Substring(7, 1)
                    gUnit(lAxis).Version = Command.Substring(9, 9)
                    gUnit(lAxis).UnitName = Command.Substring(19)

                    ' Invoke runs the display method on the form's thread and waits for it,
                    ' because this method is called from the serial read loop.
                    Me.Invoke(New Delegate_Dev1DispUnitName(AddressOf DispUnitName_Screen_No1))

                ' Each case hands the whole reply, code included, to its display method, which
                ' reads values at fixed offsets from the start.
                Case CmdCommSPG
                    'ドライブ速度のセット
                    Me.Invoke(New Delegate_DispSPG(AddressOf SPG_ShowDriveSpeed_Screen_No1), Command)
                Case CmdCommRLP
                    'ロジカル位置のセット，
                    Me.Invoke(New Delegate_DispRLP(AddressOf RLP_ShowLogicalPosition_Screen_No1), Command)
                Case CmdCommRRP
                    '実位置のセット
                    Me.Invoke(New Delegate_DispRRP(AddressOf RRP_ShowLogicalPosition_Screen_No1), Command)
                Case CmdCommRSD
                    '設定速度のセット，
                    Me.Invoke(New Delegate_DispRSD(AddressOf RSD_ShowLogicalPosition_Screen_No1), Command)
                Case CmdCommRDR
                    'ドライブ状態の要求
                    Me.Invoke(New Delegate_DispRDR(AddressOf RDR_DriveStatus_Screen_No1), Command)
                'コマンド応答
                Case CmdCommRDT
                    '各種設定を行った時の応答表示
                    Me.Invoke(New Delegate_DispRDT(AddressOf RDT_DriveStatus_Screen_No1), Command)
                 'ドライブ制御コマンド-----------------------------------------------------------------------------
                Case CmdCommABS
                    'コマンド(ABS)指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf ABS_DriveStatus_Screen_No1), Command)
                Case CmdCommINC
                    'コマンド（INC）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf INC_DriveStatus_Screen_No1), Command)
                Case CmdCommSST
                    'コマンド（SST）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SST_DriveStatus_Screen_No1), Command)
                Case CmdCommSAP
                    'コマンド(SAP)指示後のステータス表示 
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SAP_DriveStatus_Screen_No1), Command)
                Case CmdCommCNT
                    'コマンド(CNT)指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf CNT_DriveStatus_Screen_No1), Command)
                Case CmdCommSPD
                    'コマンド(SPD)指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SPD_DriveStatus_Screen_No1), Command)
                Case CmdCommEEV
                    'コマンド（EEV）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf EEV_DriveStatus_Screen_No1), Command)
                Case CmdCommHOM
                    'コマンド（HOM）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf HOM_DriveStatus_Screen_No1), Command)
                Case "RST"
                    'コマンド（RST）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf RST_DriveStatus_Screen_No1), Command)
                ' HOF and HON replies share one display method.
                Case CmdCommHOF
                    '原点復帰フィルタ有効無効（HOF）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus_Screen_No1), Command)
                Case CmdCommHON
                    '原点復帰フィルタ有効無効（HON）指示後のステータス表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus_Screen_No1), Command)
                Case "RIN"
                    '入力信号の表示
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf RIN_InSignalStatus_Screen_No1), Command)
                ' Replies with an unknown code are ignored.
                Case Else

            End Select
        Catch ex As UnauthorizedAccessException
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region


    'スクリーン№１　ユニット名表示
    Private Sub DispUnitName_Screen_No1()

        Try
            Dim mAxis As Integer = 1
            ' Id is empty until an RVR reply has been stored, and it is cleared again when a wrong
            ' device is found, so nothing is shown in those states.
            If gUnit(mAxis).Id <> "" Then

                ' A unit that reports an axis other than 1 is rejected. Polling stops, and the
                ' port closes, which also ends the read loop at its next IsOpen check. ComNo and
                ' Id are then cleared before the error is shown.
                If gUnit(mAxis).Axis <> "1" Then
                    Timer_Screen_No_1.Enabled = False
                    If Not gUnit(mAxis).gSerialPort Is Nothing Then
                        gUnit(mAxis).gSerialPort.Close()
                    End If
                    gUnit(mAxis).ComNo = ""
                    gUnit(mAxis).Id = ""

                    MessageBox.Show("MD5130Dの装置が見つかりませんでした。" & ControlChars.CrLf & "MD5130D以外のモデルをはずしてください。", gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Display_screen_No_1.Text = gUnit(mAxis).Id & ":" & gUnit(mAxis).UnitName & " (" & gUnit(mAxis).ComNo & ")"
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    'スクリーン№１　ドライブ速度
    Private Sub SPG_ShowDriveSpeed_Screen_No1(ByVal Data As String)
        Dim index As Integer
        Dim temp As String
        Try
            ' IndexOf looks for X anywhere in the reply, not at a fixed place. When no X is found,
            ' the label is left unchanged.
            index = Data.IndexOf("X", 0)
            If index <> -1 Then
                ' The value is everything from index 6 to the end; for a 10-character reply, that
                ' is its last 4 characters.
                temp = Data.Substring(6)
                If IsNumeric(temp) Then
                    Lab_SPG_Screen_No1.Text = Long.Parse(Data.Substring(6)).ToString(FormattingConst)
                Else
                    System.Console.WriteLine("ドライブ速度異常!!")
                End If
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    'スクリーン№１　論理位置
    Private Sub RLP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Try
            Dim index As Integer
            Dim position As Long = 0

            index = Data.IndexOf("X", 0)
            If index <> -1 Then
                ' Uses the same parsing as the drive speed reply: X anywhere, value from index 6,
                ' shown with FormattingConst.
                If IsNumeric(Data.Substring(6)) Then
                    position = Long.Parse(Data.Substring(6))
                    Lab_RLP_Screen_No1.Text = position.ToString(FormattingConst)
                Else
                    System.Console.WriteLine("論理位置異常!!")
                End If
            End If

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    'スクリーン№１　現在位置
    Private Sub RRP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Try
            Dim index As Integer
            Dim position As Long = 0

            index = Data.IndexOf("X", 0)
            If index <> -1 Then
                ' Uses the same parsing as the logical position but writes its own label.
                If IsNumeric(Data.Substring(6)) Then
                    position = Long.Parse(Data.Substring(6))
                    Lab_RRP_Screen_No1.Text = position.ToString(FormattingConst)
                Else
                    System.Console.WriteLine("実位置異常!!")
                End If
            End If

        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    'スクリーン№１　設定速度
    Private Sub RSD_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Try
            Dim index As Integer
            Dim speed As Long = 0

            index = Data.IndexOf("X", 0)
            ' While SpeedEditFlag is set, the reply is dropped before parsing, so polling does not
            ' overwrite the text box or SettingSpeede.
            If gUnit(1).SpeedEditFlag = True Then
                Exit Sub
            End If
            If index <> -1 Then
                If IsNumeric(Data.Substring(6)) Then
                    speed = Long.Parse(Data.Substring(6))
                    ' Unlike the other labels, the speed is written without FormattingConst, and
                    ' the same plain text is kept in SettingSpeede.
                    Txt_RSD_Screen_No1.Text = speed.ToString()
                    gUnit(1).SettingSpeede = speed.ToString
                Else
                    System.Console.WriteLine("設定スピード取得異常!!")
                End If

            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    'スクリーン№１　軸状態
    Private Sub RDR_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            ' Here X must be the fifth character (1-based Mid), which is stricter than the IndexOf
            ' test in the other handlers; other replies are ignored.
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Show_Screen_No1_DriveStatusX(Data)
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub Show_Screen_No1_DriveStatusX(ByVal Data As String)
        ' The seventh character (1-based) decides the state. A 1 sets DriveStatus and shows the
        ' red label; anything else clears DriveStatus and shows the gray one, so exactly one of
        ' the two labels is visible.
        Try
            'ドライブ状態のステータス(X)
            If MD5130D_VbStrings.Mid(Data, 7, 1) = "1" Then
                gUnit(1).DriveStatus = True
                Lbl_Screen_No1DriveXRed.Visible = True
                Lbl_Screen_No1DriveXGray.Visible = False
            Else
                gUnit(1).DriveStatus = False
                Lbl_Screen_No1DriveXRed.Visible = False
                Lbl_Screen_No1DriveXGray.Visible = True
            End If

        Catch ex As UnauthorizedAccessException
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub
    'スクリーン№１　ドライブ状態変更
    Private Sub RDT_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            Dim ComamndRDT As String
            Dim Status As String
            Dim index As Integer

            index = Data.IndexOf("X", 0)
            If index <> -1 Then
                ' Characters 6 and 7 hold the two-character code, and everything from index 9 on
                ' is the state text; both are passed on to RDT_DriveStatusDisp_Screen_No1.
                ComamndRDT = Data.Substring(6, 2)
                '状態
                Status = Data.Substring(9)
                RDT_DriveStatusDisp_Screen_No1(ComamndRDT, Status)
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub
End Class
