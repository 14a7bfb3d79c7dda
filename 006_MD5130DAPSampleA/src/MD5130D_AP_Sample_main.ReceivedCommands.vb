' Polls unit 1 of a serial device and shows its replies on screen. A timer sends a fixed set of
' query commands on each tick. A background thread drains the replies from the unit's circular
' command buffer and routes each one by its three-character key to a handler. The handler runs on
' the UI thread, reads fixed character positions and updates controls. StartCommandRpocTimer must
' clear ThreadEnd and start the worker before replies are consumed, and setting ThreadEnd stops
' both the worker loop and further timer sends. mWtDataCt counts pending buffer entries, and
' mRdBufferDataPt is the read index advanced only by the worker; handlers log failures to the
' console instead of raising them.
Imports System.Reflection
Imports System.Threading

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------------------------
    'デフォルトの文字数フォーマット設定

    'コマンドコンストのマスタ
    ' ＊類似のコマンド名称に意味はありません

    ' ＊類似のコマンド名称に意味はありません

    '---------------------------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------------------------
    'このプロジェクトのスレッド初期化関数
    'Screen No.1のスレッドを起動する。
    Public Sub StartCommandRpocTimer()
        Dim nIndex As Integer = 0
        Try
            ' ThreadEnd is cleared first, because the worker loop checks it on every pass and
            ' would otherwise exit at once.
            ThreadEnd = False
            'Screen No.1 Monitor Thread
            For nIndex = 1 To UnitMax Step 1
                ' Only index 1 starts a thread; any other index up to UnitMax matches no case and
                ' does nothing.
                Select Case nIndex
                    Case 1
                        ScreenNo1_Thread.Start()
                End Select
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            ' The error is logged and then rethrown, so the caller still sees the start failure.
            Throw
        End Try
    End Sub

    'Screen No.1 Thread function.
    Public Sub ScreenNo1_ExecuteReceivedCommandProc1(ByVal state As Object)
        Dim Cmd As String = ""
        Try
            Dim nIndex As Integer

            ' The worker is fixed to unit 1, matching the single thread started above.
            nIndex = 1
            ' The loop ends only when ThreadEnd is set or an exception escapes; each idle case
            ' sleeps 10 ms before polling again.
            Do While True
                If ThreadEnd Then Exit Sub
                ' While the port is missing or closed, buffered entries are left untouched and are
                ' consumed once the port is open.
                If gUnit(nIndex).gSerialPort Is Nothing Then Thread.Sleep(10) : Continue Do
                If gUnit(nIndex).gSerialPort.IsOpen = False Then Thread.Sleep(10) : Continue Do

                'Check whether data has arrived or not.
                If gUnit(nIndex).mWtDataCt = 0 Then Thread.Sleep(10) : Continue Do

                'Received one command. It is deleted from buffer. 
                Cmd = gUnit(nIndex).mCommandBuffer(gUnit(nIndex).mRdBufferDataPt)

                ' The count is shared with the code that fills the buffer, so it is decremented
                ' atomically rather than with a plain subtraction.
                Interlocked.Decrement(gUnit(nIndex).mWtDataCt) 'Decrement the number of data currently in the buffer. 
                gUnit(nIndex).mRdBufferDataPt += 1 'Increment the pointer to the buffer where read data is located.

                ' The read index wraps to the start of the buffer. For example, with a length of
                ' 100, index 99 becomes 100 after the increment and is reset to 0.
                If gUnit(nIndex).mRdBufferDataPt = gUnit(nIndex).mCommandBuffer.Length Then gUnit(nIndex).mRdBufferDataPt = 0

                ' Dispatch runs on this worker thread, and each Me.Invoke inside it waits for the
                ' UI handler, so replies are handled one at a time in buffer order.
                Dev1_AnalyzeReceivedCommand(Cmd)
            Loop

        Catch ex As Threading.ThreadAbortException
            ' Any exception ends the loop, so the worker stops reading the buffer until it is
            ' started again.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub Timer_Screen_No_1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Screen_No_1.Tick
        Dim nUnitCnt As Integer
        ' A new MD5130D_ComPort is created on every tick; only its send method is used here.
        Dim obj As New MD5130D_ComPort()
        Try
            ' No queries are sent once ThreadEnd is set.
            If ThreadEnd Then Exit Sub

            ' All seven queries go to unit 1 in a fixed order; their replies arrive later through
            ' the buffer and the worker, not in this method.
            nUnitCnt = 1
            'SPG: ドライブ速度取得 ****************************************************************
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, CmdMsgSPG)

            'RLP: 論理位置取得 ******************************************************************
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, CmdMsgRLP)

            'RRP: 実位置取得 ******************************************************************
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, CmdMsgRRP)

            'RDR: ドライブステータス取得 ************************************************************
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, CmdMsgRDR)

            'RDT: ドライブステータス 2 ************************************************************
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, CmdMsgRDT)

            'RSD: 設定速度取得 *******************************************************************
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, CmdMsgRSD)

            ' *****************************************************************************
            'RIN: 入力信号の状態
            obj.SendCommand_Screen_No_1(gUnit(nUnitCnt).gSerialPort, "RIN")


        Catch oAccEx As UnauthorizedAccessException
            ' The timer is disabled before the message box is shown, so later ticks don't keep
            ' raising the same access error.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(oAccEx.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '=====================================================================================================

    Private Sub Dev1_AnalyzeReceivedCommand(ByVal Command As String)
        Dim nUnitCnt As Integer
        Try

            nUnitCnt = 1
            Dim sKeyName As String = ""

            ' The routing key is the first three characters of the reply.
            sKeyName = MD5130D_VbStrings.Mid(Command, 1, 3)
            ' RVR replies are read by fixed offsets: two characters from index 4 for Id, one at
            ' index 7 for Axis, nine from index 9 for Version, and the rest from index 19 for
            ' UnitName. A shorter reply throws and is only logged. Keys that match no branch are
            ' ignored.
            If sKeyName = "RVR" Then
                '[機能] ドライブのバージョン及び名称の取得
                gUnit(nUnitCnt).Id = Command.Substring(4, 2)          '機番情報
                gUnit(nUnitCnt).Axis = Command.Substring(7, 1)        '軸番情報
                gUnit(nUnitCnt).Version = Command.Substring(9, 9)     'Ver.情報
                gUnit(nUnitCnt).UnitName = Command.Substring(19)      '名称情報
                ' The unit fields are set on the worker thread before the invoke, so
                ' DispUnitName_Screen_No1 reads the values just parsed.
                Me.Invoke(New Delegate_Dev1DispUnitName(AddressOf DispUnitName_Screen_No1))

            ElseIf sKeyName = CmdCommSPG Then
                ' Control.Invoke marshals the handler to the UI thread and blocks the worker until
                ' it returns.
                Me.Invoke(New Delegate_DispSPG(AddressOf SPG_ShowDriveSpeed_Screen_No1), Command)

            ElseIf sKeyName = CmdCommRLP Then
                Me.Invoke(New Delegate_DispRLP(AddressOf RLP_ShowLogicalPosition_Screen_No1), Command)

            ElseIf sKeyName = CmdCommRRP Then
                Me.Invoke(New Delegate_DispRRP(AddressOf RRP_ShowLogicalPosition_Screen_No1), Command)


            ElseIf sKeyName = CmdCommRSD Then
                Me.Invoke(New Delegate_DispRSD(AddressOf RSD_ShowLogicalPosition_Screen_No1), Command)

            ElseIf sKeyName = CmdCommRDR Then
                Me.Invoke(New Delegate_DispRDR(AddressOf RDR_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommRDT Then
                Me.Invoke(New Delegate_DispRDT(AddressOf RDT_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommABS Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf ABS_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommINC Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf INC_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommSST Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf SST_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommSAP Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf SAP_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommCNT Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf CNT_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommSPD Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf SPD_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommEEV Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf EEV_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommHOM Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf HOM_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = "RST" Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf RST_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommHOF Then
                ' HOF and HON replies share one handler.
                Me.Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus_Screen_No1), Command)

            ElseIf sKeyName = CmdCommHON Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus_Screen_No1), Command)


            ElseIf sKeyName = "RIN" Then
                Me.Invoke(New Delegate_CtrlCMD(AddressOf RIN_InSignalStatus_Screen_No1), Command)

            Else

            End If

        Catch ex As UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    'デフォルト・プロシージャ
#Region " デフォルト・プロシージャ "
    ' ****************************************************
    '処理名：ドライブのバージョン及び名称の取得(デフォルト・プロシージャ)
    ' ****************************************************
    Private Sub DispUnitName_Screen_No1()

        Try
            Dim nCarNo As Integer

            nCarNo = 1
            ' When Id is empty, no unit has reported, and the label is left unchanged.
            If gUnit(nCarNo).Id = "" Then 'Unitの存在確認
                '非表示
            Else
                ' An Axis other than "1" stops polling, shows an error and leaves the label
                ' unchanged.
                If gUnit(nCarNo).Axis <> "1" Then
                    Timer_Screen_No_1.Enabled = False
                    MessageBox.Show("MD5130Dの装置が見つかりませんでした。" & ControlChars.CrLf & "MD5130D以外のモデルをはずしてください。", _
                                    gApplicationNameShort, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                    Exit Sub
                End If
                ' For example, Id "01" and UnitName "ABC" display as "01:ABC".
                Display_screen_No_1.Text = gUnit(nCarNo).Id + ":" + gUnit(nCarNo).UnitName
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ' ****************************************************
    '処理名：コマンド(ドライブ速度)の取得
    ' ****************************************************
    Private Sub SPG_ShowDriveSpeed_Screen_No1(ByVal Data As String)
        Try
            Dim pos As Integer
            Dim sSpeed As String

            ' The reply must contain an "X" somewhere, but the position found is not used. The
            ' value is always taken from index 6 to the end.
            pos = Data.IndexOf("X", 0)
            If pos = -1 Then Exit Sub
            ' A reply of exactly six characters gives an empty string, which fails the numeric
            ' check, while a shorter one throws and is logged.
            sSpeed = Data.Substring(6)
            ' IsNumeric accepts some text that Long.Parse rejects, such as a decimal point. Such
            ' text throws on the next line and reaches the catch.
            If IsNumeric(sSpeed) = True Then
                ' The value is shown with FormattingConst; for example, a reply of twelve
                ' characters is parsed from its last six.
                Lab_SPG_Screen_No1.Text = Long.Parse(Data.Substring(6)).ToString(FormattingConst)
            Else
                Console.WriteLine("ドライブ速度異常!!")
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ' ****************************************************
    '処理名：コマンド(論理位置)の取得
    ' ****************************************************
    Private Sub RLP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Try
            Dim pos As Integer
            Dim num As Long = 0

            pos = Data.IndexOf("X", 0)

            If pos = -1 Then Exit Sub

            ' This follows the same rule as the drive speed: an "X" must be present, and the value
            ' is taken from index 6 onward.
            If IsNumeric(Data.Substring(6)) = True Then
                num = Long.Parse(Data.Substring(6))
                Lab_RLP_Screen_No1.Text = num.ToString(FormattingConst)
            Else
                Console.WriteLine("論理位置異常!!")
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ' ****************************************************
    '処理名：コマンド(実位置)の取得
    ' ****************************************************
    Private Sub RRP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Try
            Dim pos As Integer
            Dim num As Long = 0

            pos = Data.IndexOf("X", 0)

            If pos = -1 Then Exit Sub

            ' The layout and checks are the same as for the logical position; only the target
            ' label differs.
            If IsNumeric(Data.Substring(6)) = True Then
                num = Long.Parse(Data.Substring(6))
                Lab_RRP_Screen_No1.Text = num.ToString(FormattingConst)
            Else
                Console.WriteLine("実位置異常!!")
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ' ****************************************************
    '処理名：コマンド(設定速度)の取得
    ' ****************************************************
    Private Sub RSD_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Try
            Dim pos As Integer
            Dim num As Long = 0

            ' The "X" search runs before the edit check, but a reply that arrives while
            ' SpeedEditFlag is set is dropped, so it doesn't overwrite the speed being edited.
            pos = Data.IndexOf("X", 0)
            '設定中は処理を行わない。
            If gUnit(1).SpeedEditFlag = True Then Exit Sub

            If pos = -1 Then Exit Sub

            If IsNumeric(Data.Substring(6)) = True Then
                num = Long.Parse(Data.Substring(6))
                ' This value is written without FormattingConst, so the text box holds plain
                ' digits.
                Txt_RSD_Screen_No1.Text = num.ToString()
                ' The same value is kept in the unit as a string, alongside what the text box
                ' shows.
                gUnit(1).SettingSpeede = num.ToString()
            Else
                Console.WriteLine("設定スピード取得異常!!")
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region " デフォルト・プロシージャ(ドライブ状態の取得) "
    ' ****************************************************
    '処理名：デフォルト・プロシージャ(ドライブ状態の取得)
    ' ****************************************************
    Private Sub RDR_DriveStatus_Screen_No1(ByVal Data As String)
        Try

            ' An RDR reply is passed on only when its fifth character, as counted by Mid, is "X".
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Show_Screen_No1_DriveStatusX(Data)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ' ****************************************************
    '処理名：X軸のドライブ状態の表示
    ' ****************************************************
    Private Sub Show_Screen_No1_DriveStatusX(ByVal Data As String)
        Dim Sts As String
        Try

            ' The drive state comes from the seventh character, as counted by Mid.
            Sts = MD5130D_VbStrings.Mid(Data, 7, 1)

            ' "1" means the drive is running; any other character, including an empty result,
            ' counts as stopped. Exactly one of the red and gray labels is visible at a time.
            If Sts = "1" Then
                gUnit(1).DriveStatus = True
                Lbl_Screen_No1DriveXRed.Visible = True
                Lbl_Screen_No1DriveXGray.Visible = False

            Else
                gUnit(1).DriveStatus = False
                Lbl_Screen_No1DriveXRed.Visible = False
                Lbl_Screen_No1DriveXGray.Visible = True
            End If

        Catch oUAEx As UnauthorizedAccessException
            MessageBox.Show(oUAEx.Message & vbCrLf & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "デフォルト・プロシージャ(ドライブ状態の取得(RDT))"
    Private Sub RDT_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            Dim pos As Integer
            pos = Data.IndexOf("X", 0)

            If pos = -1 Then Exit Sub

            ' ST1 is the two characters at indices 6 and 7. A reply shorter than 9 characters
            ' throws and is logged.
            Dim ST1 As String = Data.Substring(6, 2)
            ' ST2 runs from index 9 to the end, so index 8 is skipped. For example, in a
            ' 12-character reply ST2 is indices 9 to 11.
            Dim ST2 As String = Data.Substring(9)

            RDT_DriveStatusDisp_Screen_No1(ST1, ST2)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

#End Region

End Class
