' Receives replies from the first MD5130D unit and shows them on the form. A timer sends a fixed
' set of query commands to unit 1's serial port on every tick. The port's DataReceived handler
' detaches itself and then loops, reading NUL-terminated replies and passing each one to
' Dev1_AnalyzeReceivedCommand. That method picks a display routine from the reply's first three
' characters and runs it on the UI thread through Invoke, because SerialPort raises DataReceived
' on a secondary thread. The display routines read fixed character positions of the reply and
' update labels, a text box and fields of gUnit(1), while the shared ThreadEnd flag and the port's
' open state decide when the read loop ends.
Imports System.Reflection
Imports System.IO.Ports
Imports System.Threading   'スレッド起動に必要

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    '***********************************************************************/
    'Function_Name	: StartOnDataReceivedDev1()             
    'Outline		: Dataの受信イベント生成処理                              
    'Input 			: なし                               
    'Output			: なし
    'Create			: 2022.07.04                 
    '***********************************************************************/
    Private Sub StartOnDataReceivedDev1(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Dim Received As String
        ' unitIndex is declared outside the Try so the catch blocks can use it to reattach the
        ' handler to the matched unit's port.
        Dim unitIndex As Integer = 0
        ' Records whether this call detached the handler, so the catch blocks reattach it only in
        ' that case.
        Dim handlerRemoved As Boolean = False

        Dim sp As SerialPort
        Try
            sp = CType(sender, SerialPort)

            ' Matches the sending port to a unit by name. Only unit 1 can match: when
            ' gUnit(1).ComNo differs from sp.PortName, the Else branch leaves the handler on the
            ' first pass, so later units are never compared.
            For unitIndex = 1 To UnitMax
                If gUnit(unitIndex).ComNo = sp.PortName Then
                    Console.WriteLine("Dev1 DataReceived " + unitIndex.ToString() + ":" + gUnit(unitIndex).ComNo)
                    ' ThreadEnd is cleared on a match, so a stop request left over from an earlier
                    ' run does not end the read loop that follows.
                    ThreadEnd = False
                    Exit For
                Else
                    If unitIndex = 1 Then
                        Console.WriteLine(" Dev1 Port COM該当無しエラー")
                        ThreadEnd = False
                        Exit Sub
                    End If
                End If
            Next

            ' The handler unsubscribes itself and then drains the port in the loop below, so
            ' DataReceived is not raised into it again while it runs. An exception with the port
            ' still open attaches it again.
            RemoveHandler gUnit(unitIndex).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            handlerRemoved = True

            ' The loop ends when the port closes or ThreadEnd is set. When it ends that way the
            ' handler stays detached, so later DataReceived events reach no handler until
            ' something attaches it again.
            While True      'DataReceivedイベント処理がループされないための処理必要 2022.04.26
                ' The closed-port check comes before BytesToRead, because that property throws
                ' InvalidOperationException on a closed port.
                If gUnit(unitIndex).gSerialPort.IsOpen = False Then       'シリアルポートがアンロードされた時にスレッドを停止する 2022.04.04
                    ThreadEnd = False
                    Exit While
                End If

                ' ThreadEnd is a stop request set outside this loop. It is reset on the way out so
                ' the next run starts with it False.
                If ThreadEnd = True Then
                    ThreadEnd = False
                    Exit While
                End If
                ' With nothing buffered the loop sleeps 1 ms and pumps messages rather than
                ' calling ReadTo, which would block until a terminator arrives or the read timeout
                ' expires.
                Dim bytesToRead = sp.BytesToRead
                If bytesToRead = 0 Then
                    Thread.Sleep(1)
                    Application.DoEvents()
                    Continue While
                End If

                ' ReadTo returns the text before the NUL and removes the NUL from the buffer, so
                ' each reply reaches the analyzer without its terminator. A timeout here raises
                ' TimeoutException, which lands in the general catch and reattaches the handler.
                Received = sp.ReadTo(Chr(0))  'コマンドを読み出し
                Dev1_AnalyzeReceivedCommand(Received)   'Dev1のリプライ内容の解析(文字列とバイナリデータの場合あり)
            End While

        Catch ex As UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' The handler is reattached only if this call detached it and the port is still open,
            ' so a closed port is not given a handler again.
            If handlerRemoved AndAlso gUnit(unitIndex).gSerialPort.IsOpen Then AddHandler gUnit(unitIndex).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' This has the same reattach rule as the catch above, applied to any other exception,
            ' including a read timeout.
            If handlerRemoved AndAlso gUnit(unitIndex).gSerialPort.IsOpen Then AddHandler gUnit(unitIndex).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        End Try

    End Sub


    '/***********************************************************************/
    'Function_Name  : Timer_Screen_No_1_Tick
    'Outline        : Dev1に周期的にコマンドを送りメカのステータス周期的に読む
    '                 MD5130Cが確実にシリアル通信する為のコマンドである                               
    'Argument       : 
    'Return         :  
    'Create			: 2021.06.28             
    '***********************************************************************/
    Private Sub Timer_Screen_No_1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Screen_No_1.Tick

        ' A new MD5130D_ComPort is created on every tick, and only its SendCommand_Screen_No_1 is
        ' used.
        Dim MD5130D As New MD5130D_ComPort
        Dim unitIndex As Integer

        Try
            ' Each tick sends seven queries to unit 1. Their replies are not awaited here; they
            ' arrive through StartOnDataReceivedDev1 and are routed by their first three
            ' characters. "RIN" is sent as a literal, matching the literal case in the analyzer.
            unitIndex = 1
            '----------- Auto reflesh data from unit private area ------------------------
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, CmdMsgSPG)
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, CmdMsgRLP)
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, CmdMsgRRP)
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, CmdMsgRDR)
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, CmdMsgRDT)
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, CmdMsgRSD)
            MD5130D.SendCommand_Screen_No_1(gUnit(unitIndex).gSerialPort, "RIN")
        Catch ex As UnauthorizedAccessException
            ' The timer is disabled before the modal message box appears, so ticks that fire while
            ' it is open do not raise the same error again.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            ' Other failures are only logged and the timer keeps running, so the next tick tries
            ' again.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '***********************************************************************/
    'Function_Name   : Dev1_AnalyzeReceivedCommand
    'Outline		 : Dev1のリプライデータ解析
    'Argument		 : Command - Dev1からのコマンド 
    '	             			 
    'Return			 : None
    'Create			 : 2022.07.04              
    '***********************************************************************/
    Private Sub Dev1_AnalyzeReceivedCommand(ByVal Command As String)
        Dim unitIndex As Integer
        Dim strCmdHead As String
        Try
            ' This analyzer serves unit 1 only, and the RVR case stores its fields in gUnit(1).
            unitIndex = 1
            ' Mid is 1-based and returns a shorter string for short input instead of throwing. A
            ' reply under three characters therefore matches no case and is ignored, like any
            ' other unknown head.
            strCmdHead = Mid(Command, 1, 3)
            Select Case strCmdHead
                Case "RVR"
                    ' RVR replies are split by fixed offsets: two characters from index 4 for Id,
                    ' one at index 7 for Axis, nine from index 9 for Version, and the rest from
                    ' index 19 for UnitName. A shorter reply throws into the catch below, and any
                    ' fields assigned before the failure keep their new values.
                    gUnit(unitIndex).Id = Command.Substring(4, 2)
                    gUnit(unitIndex).Axis = Command.Substring(7, 1)
                    gUnit(unitIndex).Version = Command.Substring(9, 9)
                    gUnit(unitIndex).UnitName = Command.Substring(19)
                    ' Invoke runs the routine on the UI thread and waits for it to finish, so the
                    ' read loop does not read the next reply until the screen has been updated.
                    Invoke(New Delegate_Dev1DispUnitName(AddressOf DispUnitName_Screen_No1))
                Case CmdCommSPG
                    Invoke(New Delegate_DispSPG(AddressOf SPG_ShowDriveSpeed_Screen_No1), New Object() {Command})
                Case CmdCommRLP
                    Invoke(New Delegate_DispRLP(AddressOf RLP_ShowLogicalPosition_Screen_No1), New Object() {Command})
                Case CmdCommRRP
                    Invoke(New Delegate_DispRRP(AddressOf RRP_ShowLogicalPosition_Screen_No1), New Object() {Command})
                Case CmdCommRSD
                    Invoke(New Delegate_DispRSD(AddressOf RSD_ShowLogicalPosition_Screen_No1), New Object() {Command})
                Case CmdCommRDR
                    Invoke(New Delegate_DispRDR(AddressOf RDR_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommRDT
                    Invoke(New Delegate_DispRDT(AddressOf RDT_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommABS
                    Invoke(New Delegate_CtrlCMD(AddressOf ABS_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommINC
                    Invoke(New Delegate_CtrlCMD(AddressOf INC_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommSST
                    Invoke(New Delegate_CtrlCMD(AddressOf SST_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommSAP
                    Invoke(New Delegate_CtrlCMD(AddressOf SAP_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommCNT
                    Invoke(New Delegate_CtrlCMD(AddressOf CNT_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommSPD
                    Invoke(New Delegate_CtrlCMD(AddressOf SPD_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommEEV
                    Invoke(New Delegate_CtrlCMD(AddressOf EEV_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommHOM
                    Invoke(New Delegate_CtrlCMD(AddressOf HOM_DriveStatus_Screen_No1), New Object() {Command})
                Case "RST"
                    Invoke(New Delegate_CtrlCMD(AddressOf RST_DriveStatus_Screen_No1), New Object() {Command})
                ' HOF and HON replies share one routine, which receives the full reply text.
                Case CmdCommHOF
                    Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus_Screen_No1), New Object() {Command})
                Case CmdCommHON
                    Invoke(New Delegate_CtrlCMD(AddressOf HOF_HON_DriveStatus_Screen_No1), New Object() {Command})
                Case "RIN"
                    Invoke(New Delegate_CtrlCMD(AddressOf RIN_InSignalStatus_Screen_No1), New Object() {Command})

            End Select
        Catch ex As UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '***********************************************************************/
    'Function_Name  : DispUnitName_Screen_No1
    'Outline		: ユニットタイトルの表示
    'Argument		: 
    'Return			: 
    'Create			: 2021.06.24
    '***********************************************************************/
    Private Sub DispUnitName_Screen_No1()
        Dim unitIndex As Integer

        Try
            unitIndex = 1

            ' An empty Id means no unit has been identified, so nothing is shown.
            If gUnit(unitIndex).Id <> "" Then

                ' Any Axis other than "1" is refused: polling stops, the port is closed, and ComNo
                ' and Id are cleared. With ComNo empty, StartOnDataReceivedDev1 no longer matches
                ' this port to unit 1.
                If gUnit(unitIndex).Axis <> "1" Then
                    Timer_Screen_No_1.Enabled = False
                    If gUnit(unitIndex).gSerialPort IsNot Nothing Then
                        gUnit(unitIndex).gSerialPort.Close()
                    End If

                    gUnit(unitIndex).ComNo = ""
                    gUnit(unitIndex).Id = ""
                    MessageBox.Show("MD5130Dの装置が見つかりませんでした。" + Chr(13) + Chr(10) + "MD5130D以外のモデルをはずしてください。", _
                                    gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' The title is built as Id:UnitName (ComNo). For example, Id "01", UnitName
                    ' "AB" and ComNo "COM3" give "01:AB (COM3)".
                    Display_screen_No_1.Text = gUnit(unitIndex).Id + ":" + gUnit(unitIndex).UnitName + " (" + gUnit(unitIndex).ComNo + ")"
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '***********************************************************************/
    'Function_Name	:SPG_ShowDriveSpeed_Screen_No1              
    'Outline		: 指定速度で移動中の速度を表示する                                
    'Argument		: なし                               
    'Return			: なし
    'Create			: 2021.06.24             
    'Update			: 2025.05.09　Version 5.0.1　現在のスピードを格納 32bit対応
    '***********************************************************************/
    Private Sub SPG_ShowDriveSpeed_Screen_No1(ByVal Data As String)
        Dim n As Integer
        Dim Speed As String

        Try
            ' IndexOf searches the whole reply, so an "X" anywhere in it lets parsing go ahead,
            ' not only one at the axis position.
            n = Data.IndexOf("X", 0)            '最初の"X"軸が見つからないときは-1が返る
            If n <> -1 Then         '-1の時は見つからない場合
                ' The value is everything from index 6 on; for a reply laid out as "ABC X,1500"
                ' that is "1500".
                Speed = Data.Substring(6)
                ' IsNumeric accepts text such as "1.5" that Int64.Parse rejects. The resulting
                ' FormatException goes to the catch and the label keeps its old text.
                If IsNumeric(Speed) Then
                    Lab_SPG_Screen_No1.Text = Int64.Parse(Data.Substring(6)).ToString(FormattingConst)
                Else
                    System.Console.WriteLine("ドライブ速度異常!!")
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '***********************************************************************/
    'Function_Name	:RLP_ShowLogicalPosition_Screen_No1               
    'Outline		:　論理位置表示                                
    'Argument		:なし
    'Return			:なし
    'Create			:2021.06.24             
    '***********************************************************************/
    Private Sub RLP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Dim n As Integer
        Dim Position As Int64 = 0

        Try
            n = Data.IndexOf("X", 0)            '最初の"X"軸が見つからないときは-1が返る
            If n <> -1 Then         '-1の時は見つからない場合
                If IsNumeric(Data.Substring(6)) Then
                    ' Int64.Parse accepts a leading minus sign. A value outside the Int64 range
                    ' raises OverflowException, which is logged and leaves the label unchanged.
                    Position = Int64.Parse(Data.Substring(6))           '32bit対応 2022.03.23
                    Lab_RLP_Screen_No1.Text = Position.ToString(FormattingConst)
                Else
                    System.Console.WriteLine("論理位置異常!!")
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '***********************************************************************/
    'Function_Name	:RRP_ShowLogicalPosition_Screen_No1               
    'Outline		: 現在位置（実位置）表示                                
    'Argument		: なし                               
    'Return			: なし
    'Create			: 2021.06.24             
    'Update			:　2021.07.19 MD5130Dの負数対策
    '***********************************************************************/
    Private Sub RRP_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Dim n As Integer
        Dim Position As Int64 = 0       'Version 5.0.1 32bit化 2022.01.26

        Try
            n = Data.IndexOf("X", 0)            '最初の"X"軸が見つからないときは-1が返る
            If n <> -1 Then         '-1の時は見つからない場合
                If IsNumeric(Data.Substring(6)) Then
                    ' This parse works like the logical-position one but writes the real position
                    ' to its own label, and negative values keep their sign.
                    Position = Int64.Parse(Data.Substring(6))       'Version 5.0.1 32bit化 2022.01.26
                    Lab_RRP_Screen_No1.Text = Position.ToString(FormattingConst)
                Else
                    System.Console.WriteLine("実位置異常!!")
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '***********************************************************************/
    'Function_Name	:RSD_ShowLogicalPosition_Screen_No1            
    'Outline		: 最後に設定したスピードを表示                                
    'Argument		: なし                               
    'Return			: なし
    'Create			: 2021.06.24             
    'Update			: Verison 5.0　SpeedEditFlagを追加　2024.04.09  
    '                 Version 5.0　アクティブ化されていない場合、更新しないよう変更 2024.11.07
    '***********************************************************************/
    Private Sub RSD_ShowLogicalPosition_Screen_No1(ByVal Data As String)
        Dim n As Integer
        Dim Speed As Int64 = 0        'Version 5.0.1 32bit化 2022.01.26

        Try
            n = Data.IndexOf("X", 0)                                  'Version 4.1　2.3　Status Flagn条件を追加　0:Non Active　1:Active 2022.07.29
            ' While SpeedEditFlag is True the reply is dropped, so Txt_RSD_Screen_No1 and
            ' SettingSpeede are not overwritten by polling.
            If gUnit(1).SpeedEditFlag Then Exit Sub         'Version 5.0 2024.04.09                      'Version 5.0.1　アクティブ時のみ 2022.09.27
            If n <> -1 Then              '-1の時は見つからない場合
                If IsNumeric(Data.Substring(6)) Then
                    Speed = Int64.Parse(Data.Substring(6))                              'Version 5.0.1 32bit化 2022.01.26
                    ' Unlike the labels, the text box gets plain ToString() without
                    ' FormattingConst, and the same text is stored in SettingSpeede.
                    Txt_RSD_Screen_No1.Text = Speed.ToString()
                    gUnit(1).SettingSpeede = Speed.ToString()
                Else
                    System.Console.WriteLine("設定スピード取得異常!!")
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


    '***********************************************************************/
    'Function_Name	:RDR_DriveStatus_Screen_No1          
    'Outline		: X軸ドライブステータスの表示                     
    'Argument		:Command              
    'Return			: なし
    'Create			: 2021.06.24         
    '***********************************************************************/
    Private Sub RDR_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            ' Mid counts from 1, so position 5 is index 4, and only replies with X there reach the
            ' status display.
            If Mid(Data, 5, 1) = "X" Then
                Show_Screen_No1_DriveStatusX(Data)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '***********************************************************************/
    'Function_Name	: Show_Screen_No1_DriveStatusX        
    'Outline		: Status="1":Lbl_Screen_No1DriveXRed=TRUE/Lbl_Screen_No1DriveXGray=FALSE　/ X軸ドライブステータスの表示                         
    '				: Status="0":Lbl_Screen_No1DriveXRed=FALSE/Lbl_Screen_No1DriveXGray=TRUE                               
    'Argument		: Data - "X,0":Drive"X"==No 
    '				: Data - "X,1":Drive"X"=Active 	                               
    'Return			: なし
    'Create			: 2021.06.24             
    '***********************************************************************/
    Private Sub Show_Screen_No1_DriveStatusX(ByVal Data As String)

        Try
            ' The seventh character is the status flag. "1" shows the red marker and sets
            ' DriveStatus True. Any other character, or a reply too short to have one (Mid then
            ' returns an empty string), shows gray and sets DriveStatus False.
            If Mid(Data, 7, 1) = "1" Then
                gUnit(1).DriveStatus = True
                Lbl_Screen_No1DriveXRed.Visible = True
                Lbl_Screen_No1DriveXGray.Visible = False
            Else
                gUnit(1).DriveStatus = False
                Lbl_Screen_No1DriveXRed.Visible = False
                Lbl_Screen_No1DriveXGray.Visible = True
            End If

        Catch ex As UnauthorizedAccessException
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, "MD5130D", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    '***********************************************************************/
    'Function_Name	: RDT_DriveStatus_Screen_No1           
    'Outline		: X軸ドライブステータスの表示                     
    'Argument		:Command              
    'Return			: なし
    'Create			: 2023.09.15         
    '***********************************************************************/
    Private Sub RDT_DriveStatus_Screen_No1(ByVal Data As String)
        Dim n As Integer
        Dim X As String
        Dim Y As String

        Try
            ' A reply with an X anywhere is split into two characters at indices 6 and 7 and the
            ' text from index 9 on. For example, "ABC X,0A,12" gives "0A" and "12". A reply
            ' shorter than 9 characters throws here and nothing is passed on.
            n = Data.IndexOf("X", 0)
            If n <> -1 Then         '-1の時は見つからない場合

                X = Data.Substring(6, 2)
                Y = Data.Substring(9)

                RDT_DriveStatusDisp_Screen_No1(X, Y)

            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


End Class
