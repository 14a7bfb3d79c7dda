' Runs startup and shutdown for the main form of a serial-connected unit, and holds tables that
' pair two-character hex response codes with Japanese and English messages. On load, each unit
' slot is reset and the system's device list is scanned for names containing ComName. Each port
' found is assigned to a unit and opened, then "RVR" is sent to it and that unit's screen timer is
' enabled. ThreadEnd is shared with the receive side: it is cleared at startup and set on closing,
' and closing waits for it to drop back before it closes every port. The menu handlers close the
' form or show a single version window.
Imports System.IO.Ports
Imports System.Threading
Imports System.Management

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Declared with 51 default entries (indices 0 to 50) and given no values in this file, unlike
    ''' the language-specific tables below.
    ''' </summary>
    Public gCMDRespTbl(50) As CMD_RespStructure    'コマンドレスポンス定義
    ''' <summary>
    ''' Codes are two-character uppercase hex strings, and "00" and "FF" carry empty text. A final
    ''' pair of empty strings closes the list. The English table below has the same 20 codes in the
    ''' same order, so index i means the same code in both tables.
    ''' </summary>
    Public gCMDRespTbl_Jap() As CMD_RespStructure = {
        New CMD_RespStructure("00", ""),
        New CMD_RespStructure("01", "コマンドの実行に失敗しました。"),
        New CMD_RespStructure("02", "プログラム停止中です。"),
        New CMD_RespStructure("03", "動作要求拒否です。"),
        New CMD_RespStructure("04", "モータ回転中です。"),
        New CMD_RespStructure("05", "モータ停止待ちです。"),
        New CMD_RespStructure("06", "コマンドパラメータエラーです。"),
        New CMD_RespStructure("07", "モータ停止中です。"),
        New CMD_RespStructure("08", "プログラム実行中です。"),
        New CMD_RespStructure("09", "未定義コマンドエラーです。"),
        New CMD_RespStructure("0A", "EEPROM書込み失敗です。"),
        New CMD_RespStructure("0B", "EEPROM読込み失敗です。"),
        New CMD_RespStructure("0C", "登録該当プログラム無しです。"),
        New CMD_RespStructure("0D", "ACK応答無しです。"),
        New CMD_RespStructure("0E", "S字加減速モータ回転中でのスピード設定は出来ません。"),
        New CMD_RespStructure("0F", "モータ励磁オフです。"),
        New CMD_RespStructure("50", "脱調エラー発生中です。"),
        New CMD_RespStructure("51", "STOP信号入力中です。"),
        New CMD_RespStructure("FF", ""),
        New CMD_RespStructure("", "")
    }    'コマンドレスポンス定義 Japanese
    Public gCMDRespTbl_Eng() As CMD_RespStructure = {
        New CMD_RespStructure("00", ""),
        New CMD_RespStructure("01", "Command execution failed."),
        New CMD_RespStructure("02", "Command rejected for program stop."),
        New CMD_RespStructure("03", "Action request rejected."),
        New CMD_RespStructure("04", "Command rejected for stepper rotation."),
        New CMD_RespStructure("05", "Command rejected for await stepper stop."),
        New CMD_RespStructure("06", "Command parameter error."),
        New CMD_RespStructure("07", "Command rejected for stepper stop."),
        New CMD_RespStructure("08", "Command rejected for program execution."),
        New CMD_RespStructure("09", "Undefined command."),
        New CMD_RespStructure("0A", "EEPROM write error."),
        New CMD_RespStructure("0B", "EEPROM read error."),
        New CMD_RespStructure("0C", "Prgram not found."),
        New CMD_RespStructure("0D", "No ACK received."),
        New CMD_RespStructure("0E", "Speed setting disabled while S-curve acceleration and deceleration."),
        New CMD_RespStructure("0F", "Motor excitation off."),
        New CMD_RespStructure("50", "Step out error."),
        New CMD_RespStructure("51", "Under stop signal input."),
        New CMD_RespStructure("FF", ""),
        New CMD_RespStructure("", "")
    }    'コマンドレスポンス定義 English
    ''' <summary>
    ''' Same 51-slot shape as gCMDRespTbl, also left unfilled in this file.
    ''' </summary>
    Public gEEVTbl(50) As CMD_RespStructure           'EEV情報定義
    ''' <summary>
    ''' Event codes run from "10" to "35" with a gap from "29" to "2F", and several codes carry
    ''' empty text. "FF" closes this list instead of the empty pair used in the command tables. Both
    ''' EEV tables hold 32 entries in matching order.
    ''' </summary>
    Public gEEVTbl_Jap() As CMD_RespStructure = {
        New CMD_RespStructure("10", "脱調エラー発生"),
        New CMD_RespStructure("11", "指定位置通過待ち[WTP]中にモータ停止が発生又は、既にモータ停止状態"),
        New CMD_RespStructure("12", "位置条件ジャンプ[PJP]でモータ停止中に本コマンドを実行した。"),
        New CMD_RespStructure("13", "STOP信号によるプログラム停止が発生"),
        New CMD_RespStructure("14", "モータ回転中"),
        New CMD_RespStructure("15", "装置内部で異常発生"),
        New CMD_RespStructure("16", "コマンドパラメータエラー"),
        New CMD_RespStructure("17", "モータ停止中"),
        New CMD_RespStructure("18", "[IJP,PJP,JMP,JSR]ジャンプ先ラベルエラー"),
        New CMD_RespStructure("19", "入力条件ジャンプ[IJP]未定義入力ポート番号エラー"),
        New CMD_RespStructure("1A", "EEPROM書込み失敗"),
        New CMD_RespStructure("1B", "EEPROM読込み失敗"),
        New CMD_RespStructure("1C", "[JSR,REP,RED]実行階層スタックオーバーフロー"),
        New CMD_RespStructure("1D", "モータ停止待ち"),
        New CMD_RespStructure("1E", ""),
        New CMD_RespStructure("1F", "プログラム実行ができません。"),
        New CMD_RespStructure("20", "＋方向ソフトウェアリミット発生"),
        New CMD_RespStructure("21", "－方向ソフトウェアリミット発生"),
        New CMD_RespStructure("22", "＋方向ハードウェアリミット発生"),
        New CMD_RespStructure("23", "－方向ハードウェアリミット発生"),
        New CMD_RespStructure("24", ""),
        New CMD_RespStructure("25", "EMG 緊急停止警報"),
        New CMD_RespStructure("26", "自動原点出し実行時異常"),
        New CMD_RespStructure("27", "モータ励磁オフNG"),
        New CMD_RespStructure("28", ""),
        New CMD_RespStructure("30", "無応答タイムアウト"),
        New CMD_RespStructure("31", "プログラムによる、Ｓ字加減速モータ回転中でのSPDコマンドは実行できません。"),
        New CMD_RespStructure("32", "指定位置通過待ち[WTP]で通過位置を既に通過してしまっている。"),
        New CMD_RespStructure("33", ""),
        New CMD_RespStructure("34", ""),
        New CMD_RespStructure("35", "STOP信号によりモータ回転停止が発生"),
        New CMD_RespStructure("FF", "")
    }           'EEV情報定義 Japanese
    Public gEEVTbl_Eng() As CMD_RespStructure = {
        New CMD_RespStructure("10", "Step out error. Click [Reset]."),
        New CMD_RespStructure("11", "Stepper stop while ""WTP"""),
        New CMD_RespStructure("12", "Command execution by ""PJP"" while stepper stop."),
        New CMD_RespStructure("13", "Program stop by STOP signal."),
        New CMD_RespStructure("14", "Stepper rotation."),
        New CMD_RespStructure("15", "Firmware error."),
        New CMD_RespStructure("16", "Parameter error."),
        New CMD_RespStructure("17", "Stepper stop."),
        New CMD_RespStructure("18", "No assigned jump label for IJP,PJP,JMP,JSR"),
        New CMD_RespStructure("19", "No input port number assigned by IJP"),
        New CMD_RespStructure("1A", "EEPROM write error."),
        New CMD_RespStructure("1B", "EEPROM read error."),
        New CMD_RespStructure("1C", "Over nested loops of ""JSR"" or ""REP-RED"""),
        New CMD_RespStructure("1D", "Await stepper stop."),
        New CMD_RespStructure("1E", ""),
        New CMD_RespStructure("1F", "Program execution failed."),
        New CMD_RespStructure("20", "Software limit + error."),
        New CMD_RespStructure("21", "Software limit - error."),
        New CMD_RespStructure("22", "Hardware limit + error."),
        New CMD_RespStructure("23", "Hardware limit - error."),
        New CMD_RespStructure("24", ""),
        New CMD_RespStructure("25", "Emergency error."),
        New CMD_RespStructure("26", "Home search error."),
        New CMD_RespStructure("27", "Motor excitation off."),
        New CMD_RespStructure("28", ""),
        New CMD_RespStructure("30", "Timeout error."),
        New CMD_RespStructure("31", "SPD command disable while programmed S-curve acceleration and deceleration."),
        New CMD_RespStructure("32", "Passed through position before ""WTP"" execution."),
        New CMD_RespStructure("33", ""),
        New CMD_RespStructure("34", ""),
        New CMD_RespStructure("35", "Stepper stop by STOP signal."),
        New CMD_RespStructure("FF", "")
    }           'EEV情報定義 English
    Public gSLMT_Flag As Boolean = False                        ' 0:ソフトリミットなし 1:ソフトリミットあり
    ''' <summary>
    ''' The upper bound is UnitMax (1), so there are two slots, but every loop runs 1 To UnitMax and
    ''' slot 0 is never used.
    ''' </summary>
    Public gUnit(UnitMax) As UnitStructure              ' ユニット定義

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region "フォームOpen("


    ''' <summary>
    ''' Runs after the constructor's InitializeComponent, so the timer and menu controls already
    ''' exist when InitializeForm enables them.
    ''' </summary>
    Private Sub MD5130D_AP_Sample_main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 初期設定
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Raising ThreadEnd and disabling the timer come first, so the receive side sees the shutdown
    ''' request before any port is closed underneath it.
    ''' </summary>
    Private Sub MD5130D_AP_Sample_main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ii As Integer = 0
        Try


            ThreadEnd = True
            Me.Timer_Screen_No_1.Enabled = False
            ' The loop ends when the reader loop sets ThreadEnd back to False; that loop only runs
            ' on an open port. DoEvents keeps the message queue pumping during the wait.
            While gUnit(1).gSerialPort IsNot Nothing AndAlso gUnit(1).gSerialPort.IsOpen
                Application.DoEvents()
                Thread.Sleep(10)
                Application.DoEvents()
                If ThreadEnd = False Then
                    Exit While
                End If
            End While


            ' Every unit that was given a SerialPort object is closed, including ports whose
            ' ConnectOpen failed. Slots left without a port are skipped.
            For ii = 1 To UnitMax
                If gUnit(ii).gSerialPort Is Nothing Then
                    Continue For
                End If
                gUnit(ii).gSerialPort.Close()
            Next

        Catch ex As Exception
            ' A failure is only written to the console. The form still closes because e.Cancel is
            ' never set.
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Application.Exit ends the message loop once this form is gone, which also closes an open
    ''' version window.
    ''' </summary>
    Private Sub MD5130D_AP_Sample_main_FormClosed(sender As [Object], e As FormClosedEventArgs) Handles MyBase.FormClosed
        Application.Exit()
    End Sub

#End Region '"フォームOpen) 
#Region "初期設定("

    ''' <summary>
    ''' The message table and the unit reset come before port discovery, and ThreadEnd is cleared
    ''' before any port is opened or any timer enabled.
    ''' </summary>
    Private Sub InitializeForm()
        ' This one local helper both opens each unit's port and sends its first command.
        Dim m_objComPort As New MD5130D_ComPort()
        Dim i As Integer = 0
        Dim ComNo = ""
        Try

            ' コマンドレスポンス表生成 
            Command_Response_ErrorMessageTable_Creation()

            '
            'ユニット初期設定
            For i = 1 To UnitMax
                gUnit(i).Id = ""
                gUnit(i).UnitName = ""
                gUnit(i).ComNo = ""
                gUnit(i).SpeedEditFlag = False
                gUnit(i).MotorFreeActive = False
            Next

            ThreadEnd = False

            'このプロセスに関するコンピュータを検索
            gPrcSrc = MD5130D_ComPort.GetComNames()

            'このプロセスに関するコンピュータ分繰返し
            i = 1
            ' USB to RS232C Converter Virtual COM Port
            For Each deviceObject As ManagementObject In gPrcSrc
                Dim deviceName As String = deviceObject.Item("Name").ToString()
                ' Matching devices fill unit slots in enumeration order until all UnitMax slots
                ' are used. Devices without ComName in their name are ignored.
                If deviceName.IndexOf(ComName) > -1 Then
                    ' The inner Mid drops the name's last character, and IndexOf searches for
                    ' "COM" from zero-based index 68. The +1 turns that into Mid's one-based
                    ' start. Example: if a name ending in "COM5)" has "COM" at index 70, Mid
                    ' starts at 71 and yields "COM5". If no "COM" appears from index 68 on, the
                    ' start is 0 and Mid throws. A name shorter than 68 characters makes IndexOf
                    ' throw. Either way the Catch below abandons the rest of the setup.
                    ComNo = Mid(Mid(deviceName, 1, deviceName.Length - 1), (deviceName.IndexOf("COM", 68) + 1))
                    gUnit(i).ComNo = ComNo
                    gUnit(i).gSerialPort = New SerialPort(ComNo)
                    ' Only unit 1 gets a DataReceived handler. A port in any other slot would
                    ' open, but no handler in this file would receive its data.
                    If i = 1 Then
                        ' デバイスからのデータ受信用ハンドラ定義　デバイス数だけ作る
                        AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf Me.StartOnDataReceivedDev1
                    End If
                    i += 1
                    If i > UnitMax Then
                        Exit For
                    End If
                End If
            Next
            ' Slots whose ComNo is still empty from the reset had no matching device and are
            ' skipped. A machine without such a device therefore opens no port and starts no
            ' timer.
            For i = 1 To UnitMax
                If gUnit(i).ComNo = "" Then
                    Continue For
                End If
                ' A failed open is only logged, and that unit stays idle: no "RVR" is sent and its
                ' timer is not enabled.
                If (m_objComPort.ConnectOpen(gUnit(i).gSerialPort, gUnit(i).ComNo)) = False Then
                    Console.WriteLine("ConnectOpen 失敗::" + gUnit(i).ComNo)
                    Continue For
                Else
                    Console.WriteLine("ConnectOpen 成功::" + gUnit(i).ComNo)
                    '名前の読込
                    m_objComPort.SendCommand(gUnit(i).gSerialPort, "RVR")

                    '  スレッド生成
                    Timer_Start(i)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region '"初期設定) 
#Region "スレッド("


    ''' <summary>
    ''' Maps a unit number to its screen timer. Only unit 1 has a case, so any other number does
    ''' nothing.
    ''' </summary>
    Private Sub Timer_Start(UnitTbNo As Integer)
        Try
            Select Case UnitTbNo
                Case 1
                    Me.Timer_Screen_No_1.Enabled = True
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region '"スレッド)

    ''' <summary>
    ''' Close raises FormClosing, so exiting from the menu goes through the same port shutdown as
    ''' the window's close button.
    ''' </summary>
    Private Sub TS_MenuItem_File_Exit_Click(sender As Object, e As EventArgs) Handles TS_MenuItem_File_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' At most one version window exists at a time. A new one is created only when none exists or
    ''' the previous one was disposed by closing it.
    ''' </summary>
    Private Sub SampleA_TsmiVersion_Click(sender As Object, e As EventArgs) Handles SampleA_TsmiVersion.Click
        Try
            'バージョン画面が開かれていない場合は開く
            If (mFrmVersion Is Nothing OrElse mFrmVersion.IsDisposed) Then
                mFrmVersion = New MD5130D_Version_Information()
                mFrmVersion.Show()
            Else
                'バージョン画面が開かれている場合は前面に移動
                mFrmVersion.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Unlike the other handlers, this one also shows the failure to the user in an error
            ' box titled with gApplicationNameShort.
            MessageBox.Show(ex.Message + vbCrLf + Me.[GetType]().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
