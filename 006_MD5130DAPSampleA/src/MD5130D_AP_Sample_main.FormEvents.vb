' Maps two-character hex codes from the device's command responses and events to Japanese or
' English messages, keeps per-unit state in gUnit, and coordinates shutdown of the background
' work. A serial DataReceived event starts StartOnDataReceivedDev1, which detaches itself and then
' loops, storing each null-terminated message in the unit's circular mCommandBuffer while
' advancing mWtBufferDataPt and mWtDataCt. Shutdown relies on the shared ThreadEnd flag: it is
' set, the code waits 100 ms, ScreenNo1_Thread is aborted and joined, and the serial ports are
' closed. The Exit menu and FormClosing share that flag, so the abort and join run only once.
Option Strict Off
Option Explicit On

Imports System
Imports System.Threading
Imports System.Management
Imports Microsoft.VisualBasic

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' The base constructor runs before InitializeComponent, so the designer controls exist before
    ''' the Load event uses them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Declared with bound 50, so it has 51 slots (0 to 50), which is enough for either 20-entry
    ''' command response table below.
    ''' </summary>
    Public gCMDRespTbl(50) As CMD_RespStructure
    ''' <summary>
    ''' Each entry pairs a two-character hex code with a message. "00" and "FF" have empty messages,
    ''' and the last entry has both fields empty.
    ''' </summary>
    Public gCMDRespTbl_Jap() As CMD_RespStructure = { _
        New CMD_RespStructure("00", ""), _
        New CMD_RespStructure("01", "コマンドの実行に失敗しました"), _
        New CMD_RespStructure("02", "プログラム停止中"), _
        New CMD_RespStructure("03", "動作要求拒否"), _
        New CMD_RespStructure("04", "モータ回転中です"), _
        New CMD_RespStructure("05", "モータ停止待ちです"), _
        New CMD_RespStructure("06", "コマンドパラメータエラー"), _
        New CMD_RespStructure("07", "モータ停止中です"), _
        New CMD_RespStructure("08", "プログラム実行中"), _
        New CMD_RespStructure("09", "未定義コマンドエラー"), _
        New CMD_RespStructure("0A", "EEPROM書込み失敗"), _
        New CMD_RespStructure("0B", "EEPROM読込み失敗"), _
        New CMD_RespStructure("0C", "登録該当プログラム無し"), _
        New CMD_RespStructure("0D", "ACK応答無し"), _
        New CMD_RespStructure("0E", "S字加減速モータ回転中でのスピード設定は出来ません"), _
        New CMD_RespStructure("0F", "モータ励磁オフです"), _
        New CMD_RespStructure("50", "脱調エラー発生中"), _
        New CMD_RespStructure("51", "STOP信号入力中"), _
        New CMD_RespStructure("FF", ""), _
        New CMD_RespStructure("", "")}

    ''' <summary>
    ''' Holds the same codes in the same order as the Japanese table, so an index found in one table
    ''' points to the same code in the other.
    ''' </summary>
    Public gCMDRespTbl_Eng() As CMD_RespStructure = { _
        New CMD_RespStructure("00", ""), _
        New CMD_RespStructure("01", "Command execution failed."), _
        New CMD_RespStructure("02", "Command rejected for program stop."), _
        New CMD_RespStructure("03", "Action request rejected."), _
        New CMD_RespStructure("04", "Command rejected for stepper rotation."), _
        New CMD_RespStructure("05", "Command rejected for await stepper stop."), _
        New CMD_RespStructure("06", "Command parameter error."), _
        New CMD_RespStructure("07", "Command rejected for stepper stop."), _
        New CMD_RespStructure("08", "Command rejected for program execution."), _
        New CMD_RespStructure("09", "Undefined command."), _
        New CMD_RespStructure("0A", "EEPROM write error."), _
        New CMD_RespStructure("0B", "EEPROM read error."), _
        New CMD_RespStructure("0C", "Prgram not found."), _
        New CMD_RespStructure("0D", "No ACK received."), _
        New CMD_RespStructure("0E", "Speed setting disabled while S-curve acceleration and deceleration."), _
        New CMD_RespStructure("0F", "Motor excitation off."), _
        New CMD_RespStructure("50", "Step out error."), _
        New CMD_RespStructure("51", "Under stop signal input."), _
        New CMD_RespStructure("FF", ""), _
        New CMD_RespStructure("", "")}

    ''' <summary>
    ''' Has 51 slots, which is enough for either 32-entry event table below.
    ''' </summary>
    Public gEEVTbl(50) As CMD_RespStructure
    ''' <summary>
    ''' Event codes run from 10 to 28 and from 30 to 35, then "FF". Codes 29 to 2F are absent.
    ''' Unlike the command tables, this table has no final entry with empty fields. Codes 1E, 24,
    ''' 28, 33 and 34 have empty texts.
    ''' </summary>
    Public gEEVTbl_Jap() As CMD_RespStructure = { _
        New CMD_RespStructure("10", "脱調エラー発生"), _
        New CMD_RespStructure("11", "指定位置通過待ち[WTP]中にモータ停止が発生又は、既にモータ停止状態"), _
        New CMD_RespStructure("12", "位置条件ジャンプ[PJP]でモータ停止中に本コマンドを実行した"), _
        New CMD_RespStructure("13", "STOP信号によるプログラム停止が発生"), _
        New CMD_RespStructure("14", "モータ回転中"), _
        New CMD_RespStructure("15", "装置内部で異常発生"), _
        New CMD_RespStructure("16", "コマンドパラメータエラー"), _
        New CMD_RespStructure("17", "モータ停止中"), _
        New CMD_RespStructure("18", "[IJP,PJP,JMP,JSR]ジャンプ先ラベルエラー"), _
        New CMD_RespStructure("19", "入力条件ジャンプ[IJP]未定義入力ポート番号エラー"), _
        New CMD_RespStructure("1A", "EEPROM書込み失敗"), _
        New CMD_RespStructure("1B", "EEPROM読込み失敗"), _
        New CMD_RespStructure("1C", "[JSR,REP,RED]実行階層スタックオーバーフロー"), _
        New CMD_RespStructure("1D", "モータ停止待ち"), _
        New CMD_RespStructure("1E", ""), _
        New CMD_RespStructure("1F", "プログラム実行が出来ません"), _
        New CMD_RespStructure("20", "＋方向ソフトウェアリミット発生"), _
        New CMD_RespStructure("21", "－方向ソフトウェアリミット発生"), _
        New CMD_RespStructure("22", "＋方向ハードウェアリミット発生"), _
        New CMD_RespStructure("23", "－方向ハードウェアリミット発生"), _
        New CMD_RespStructure("24", ""), _
        New CMD_RespStructure("25", "EMG 緊急停止警報"), _
        New CMD_RespStructure("26", "自動原点出し実行時異常"), _
        New CMD_RespStructure("27", "モータ励磁オフNG"), _
        New CMD_RespStructure("28", ""), _
        New CMD_RespStructure("30", "無応答タイムアウト"), _
        New CMD_RespStructure("31", "プログラムによる、Ｓ字加減速モータ回転中でのSPDコマンドは実行できません"), _
        New CMD_RespStructure("32", "指定位置通過待ち[WTP]で通過位置を既に通過してしまっている"), _
        New CMD_RespStructure("33", ""), _
        New CMD_RespStructure("34", ""), _
        New CMD_RespStructure("35", "STOP信号によりモータ回転停止が発生"), _
        New CMD_RespStructure("FF", "") _
        }

    ''' <summary>
    ''' Holds the same 32 codes in the same order as gEEVTbl_Jap, so the two tables can be indexed
    ''' the same way.
    ''' </summary>
    Public gEEVTbl_Eng() As CMD_RespStructure = { _
        New CMD_RespStructure("10", "Step out error. Click [Reset]."), _
        New CMD_RespStructure("11", "Stepper stop while ""WTP"""), _
        New CMD_RespStructure("12", "Command execution by ""PJP"" while stepper stop."), _
        New CMD_RespStructure("13", "Program stop by STOP signal."), _
        New CMD_RespStructure("14", "Stepper rotation."), _
        New CMD_RespStructure("15", "Firmware error."), _
        New CMD_RespStructure("16", "Parameter error."), _
        New CMD_RespStructure("17", "Stepper stop."), _
        New CMD_RespStructure("18", "No assigned jump label for IJP,PJP,JMP,JSR"), _
        New CMD_RespStructure("19", "No input port number assigned by IJP"), _
        New CMD_RespStructure("1A", "EEPROM write error."), _
        New CMD_RespStructure("1B", "EEPROM read error."), _
        New CMD_RespStructure("1C", "Over nested loops of ""JSR"" or ""REP-RED"""), _
        New CMD_RespStructure("1D", "Await stepper stop."), _
        New CMD_RespStructure("1E", ""), _
        New CMD_RespStructure("1F", "Program execution failed."), _
        New CMD_RespStructure("20", "Software limit + error."), _
        New CMD_RespStructure("21", "Software limit - error."), _
        New CMD_RespStructure("22", "Hardware limit + error."), _
        New CMD_RespStructure("23", "Hardware limit - error."), _
        New CMD_RespStructure("24", ""), _
        New CMD_RespStructure("25", "Emergency error."), _
        New CMD_RespStructure("26", "Home search error."), _
        New CMD_RespStructure("27", "Motor excitation off."), _
        New CMD_RespStructure("28", ""), _
        New CMD_RespStructure("30", "Timeout error."), _
        New CMD_RespStructure("31", "SPD command disable while programmed S-curve acceleration and deceleration."), _
        New CMD_RespStructure("32", "Passed through position before ""WTP"" execution."), _
        New CMD_RespStructure("33", ""), _
        New CMD_RespStructure("34", ""), _
        New CMD_RespStructure("35", "Stepper stop by STOP signal."), _
        New CMD_RespStructure("FF", "") _
        }

    ''' <summary>
    ''' Has indices 0 to UnitMax, but every loop in this class runs from 1, so slot 0 is never read
    ''' or written here.
    ''' </summary>
    Public gUnit(UnitMax) As UnitStructure

    '/// 通信関連＞＞＞
    Public ScreenNo1_Thread As New Thread(AddressOf ScreenNo1_ExecuteReceivedCommandProc1)

#End Region

    ''' <summary>
    ''' Runs after the constructor, once the controls exist.
    ''' </summary>
    Private Sub MD5130D_AP_Sample_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitializeForm()

    End Sub

    ''' <summary>
    ''' Stops the background work before closing. Me.Close then raises FormClosing, which finds
    ''' ThreadEnd already True, skips a second abort, and only closes the ports.
    ''' </summary>
    Private Sub TS_MenuItem_File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_File_Exit.Click
        Dim i As Integer
        Try
            Timer_Screen_No_1.Enabled = False
            ' The receive loop checks this flag on every pass and closes its port when it sees it.
            ' The 100 ms sleep gives that loop time to react before the abort.
            ThreadEnd = True
            Thread.Sleep(100)

            ' Only the case for unit 1 has an action, so ScreenNo1_Thread is the only thread
            ' stopped, whatever the value of UnitMax.
            For i = 1 To UnitMax
                Select Case i
                    Case 1
                        ' Abort raises ThreadAbortException inside the thread, and Join blocks
                        ' until the thread has actually finished.
                        ScreenNo1_Thread.Abort()
                        ScreenNo1_Thread.Join()
                End Select
            Next

            Me.Close()

        Catch ex As Exception
            ' Errors are only written to the console, tagged with the class name and method name.
            ' Nothing is rethrown.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close path, including the window close button and Me.Close from the Exit menu.
    ''' </summary>
    Private Sub MD5130D_AP_Sample_main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim i As Integer = 0

        Try
            '(注意)フォームのプロパティイベント

            Timer_Screen_No_1.Enabled = False
            ' When Exit has already set ThreadEnd, this block is skipped so the thread is not
            ' aborted and joined a second time.
            If ThreadEnd = False Then
                ThreadEnd = True
                Thread.Sleep(100)

                For i = 1 To UnitMax
                    Select Case i
                        Case 1
                            ScreenNo1_Thread.Abort()
                            ScreenNo1_Thread.Join()
                    End Select

                Next

            End If

            ' Units whose port was never created are skipped. Closing a port makes any later read
            ' on it by the receive loop throw, and the loop's catch then does not reattach the
            ' handler because IsOpen is False.
            For i = 1 To UnitMax
                If gUnit(i).gSerialPort Is Nothing Then
                Else
                    gUnit(i).gSerialPort.Close()
                End If
            Next

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MD5130D_AP_Sample_main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '(注意)フォームのプロパティイベント
        Try

            ' Ends the application's message loops once the main form is gone.
            Application.Exit()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Turns the first DataReceived event into a long-running read loop. This handler keeps running
    ''' on the serial port's event thread until shutdown or an exception.
    ''' </summary>
    Private Sub StartOnDataReceivedDev1(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim str1 As String
        Dim i As Integer = 0
        Dim handlerRemoved As Boolean = False
        Dim mySerialPort As IO.Ports.SerialPort
        Dim cNumCharDataReceived As Integer

        Try
            ' This implicit conversion is allowed because Option Strict is Off.
            mySerialPort = sender

            ' The search stops at unit 1. If unit 1's ComNo differs from the port name, the
            ' handler logs and returns, so in practice this handler serves only unit 1's port.
            For i = 1 To UnitMax
                If gUnit(i).ComNo = mySerialPort.PortName Then
                    Console.WriteLine("Dev1 DataReceived " & i.ToString & ":" & gUnit(i).ComNo)
                    Exit For

                ElseIf i = 1 Then
                    Console.WriteLine(" Dev1 Port COM該当無しエラー")
                    Exit Sub
                End If
            Next

            ' 受信イベント解除
            RemoveHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            ' The catch blocks check this flag so that they reattach the handler only after it has
            ' actually been removed.
            handlerRemoved = True

            ' The handler has just detached itself, so this loop becomes the only reader of the
            ' port until ThreadEnd is set, and later DataReceived events do not start a second
            ' copy. An exception with the port still open attaches it again.
            While (True)           ' loop
                ' Pending input is read and discarded, and the port is closed before the handler
                ' returns.
                If ThreadEnd = True Then
                    str1 = mySerialPort.ReadExisting
                    gUnit(i).gSerialPort.Close()
                    Exit Sub
                End If

                cNumCharDataReceived = mySerialPort.BytesToRead
                ' When nothing is waiting, a 1 ms sleep keeps the loop from spinning at full CPU.
                If cNumCharDataReceived = 0 Then
                    Thread.Sleep(1)

                Else
                    ' ReadTo blocks until a null character arrives and returns the text before it;
                    ' the null itself is consumed. For example, incoming bytes "ABC", null, "DE"
                    ' store "ABC", and "DE" stays in the port until the next null arrives. A read
                    ' timeout throws and ends up in the general catch.
                    str1 = mySerialPort.ReadTo(vbNullChar)
                    ' Stores the message in the slot the write pointer currently points to.
                    gUnit(i).mCommandBuffer(gUnit(i).mWtBufferDataPt) = str1

                    ' The count is incremented atomically. When it reaches the buffer length, the
                    ' code only logs a message: the pointer still advances, so later messages go
                    ' into slots that already hold data.
                    Interlocked.Increment(gUnit(i).mWtDataCt)
                    If gUnit(i).mWtDataCt = gUnit(i).mCommandBuffer.Length Then
                        Console.WriteLine("StartOnDataReceivedDev1:Buff Over Error!")
                    End If

                    ' Circular wrap: with a buffer of length 8, the pointer moves from 7 to 8 and
                    ' is then reset to 0.
                    gUnit(i).mWtBufferDataPt += 1
                    If gUnit(i).mWtBufferDataPt = gUnit(i).mCommandBuffer.Length Then
                        gUnit(i).mWtBufferDataPt = 0
                    End If
                End If
            End While

        Catch ex1 As System.UnauthorizedAccessException
            Console.WriteLine(ex1.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Reattaching while the port is still open lets the next DataReceived event start the
            ' read loop again.
            If handlerRemoved AndAlso gUnit(i).gSerialPort.IsOpen Then AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            If handlerRemoved AndAlso gUnit(i).gSerialPort.IsOpen Then AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
        End Try
    End Sub

End Class
